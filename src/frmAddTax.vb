' Adds one taxonomy entry. OK first requires both the name box and the brief description box to be
' filled. DoAddTax then builds every field into one update string and sends it as a single add
' request. The shared BniLib.bError flag carries the outcome back to the click handler, which
' keeps the form open after a failure.
Option Strict Off
Option Explicit On
Public Class frmAddTax
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        If txtTax.Text = "" Then
            MessageBox.Show("You must enter a taxonomy name", "Required", MessageBoxButtons.OK)
            Exit Sub
        End If
        If txtBd.Text = "" Then
            MessageBox.Show("You must enter a brief description", "Required", MessageBoxButtons.OK)
            Exit Sub
        End If
        Call DoAddTax()
        ' DoAddTax closes the form once the taxonomy is added; after an error it stays open.
        If Not BniLib.bError Then Me.Close()
    End Sub
    Private Sub DoAddTax()
        Try
            '#5 NAME (FREE TEXT): .01 Required X(30)
            Dim Data As String = ""

            Dim fileNumber As String = "9002226"

            Dim iens As String

            iens = "+1,"


            ' Each call takes the string built so far and its result replaces Data, so every field
            ' below goes out in the same request.
            Data = clsRPMSFunction.BuildUpdateString(Data, fileNumber, ".01", txtTax.Text, "", "")
            Data = clsRPMSFunction.BuildUpdateString(Data, fileNumber, ".02", txtBd.Text, "", "")
            ' Takes the first space-separated piece of today's date as text and converts it with
            ' VBDateConvertertoIFM before it is stored.
            Data = clsRPMSFunction.BuildUpdateString(Data, fileNumber, ".09", clsRPMSDate.VBDateConvertertoIFM(clsRPMSFunction.GetPiece(Today, " ", 1, "")), "", "")
            Data = clsRPMSFunction.BuildUpdateString(Data, fileNumber, ".12", "32", "", "")
            Data = clsRPMSFunction.BuildUpdateString(Data, fileNumber, ".14", "B", "", "") 'SC?
            Data = clsRPMSFunction.BuildUpdateString(Data, fileNumber, ".15", "9999999.05", "", "")

            clsRPMSData.UpdateFileMan("A", fileNumber, "", "", iens, Data)

            ' Success or failure is judged from BniLib.sTablePass after the update call; on
            ' success the shared bFormSaved flag is also set.
            BniLib.bError = clsRPMSFunction.LookForError(BniLib.sTablePass)

            If BniLib.bError = False Then
                BniLib.bFormSaved = True
                Me.Close()
            Else
                MessageBox.Show("Error Adding Taxonomy", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            ' bError is forced True so that cmdOK_Click leaves the form open; the message quotes
            ' the command text held in BniLib.sRPC.
            clsRPMSUtil.GenericError(ex, BniLib.sRPC)
            BniLib.bError = True
        End Try
    End Sub
End Class
