' Date-range prompt whose caption comes from the shared sSelectionOnText. On OK it rejects a begin
' date later than the end date. Otherwise it sets bItemsSelected, converts both dates with
' clsRPMSDate.VBDateConvertertoIFM, joins them with C, stores the result in sSubSelect at row
' sSelectionOn and closes.
#Region " Imports "

Imports Microsoft.Win32
Imports System

#End Region

#Region " GENERAL BEGIN/END DATE "

Public Class frmGenBeginEndDate

#Region " GENERAL BEGIN/END DATE PROCEDURES "

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' Only a strictly later begin date is rejected, so equal dates pass and give a one-day
        ' range.
        If dtpBegin.Value > dtpEnd.Value Then
            MessageBox.Show("Begin Date must be before End Date", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            bItemsSelected = True
            ' GetPiece keeps the first space-delimited piece of each date value's text before it
            ' is converted.
            sSubSelect(sSelectionOn, 1) = clsRPMSDate.VBDateConvertertoIFM(clsRPMSFunction.GetPiece(dtpBegin.Value, " ", 1, "")) & C & clsRPMSDate.VBDateConvertertoIFM(clsRPMSFunction.GetPiece(dtpEnd.Value, " ", 1, ""))
            Me.Close()
        End If
    End Sub

#End Region

#Region " GENERAL BEGIN/END DATE EVENTS "

#Region " FORM EVENTS "

    Private Sub frmGenBeginEndDate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = sSelectionOnText
    End Sub

#End Region

#End Region

End Class
#End Region
