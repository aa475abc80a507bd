' Lets the user pick a table listing category and a text or code option, builds the listing RPC
' string in the shared sRPC, and then shows frmResult modally.
Imports System.Data.SqlClient
Imports GalvoZa.BMXNet

Public Class frmTableListing

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        If cbTableListing.Text = "" Then
            MessageBox.Show("You Must Select a Table Listing")
            Exit Sub
        End If

        Dim frmT As frmResult
        Dim sNt As String = "T"

        If rbCode.Checked = True Then
            ' The flag sent after P is "T" by default and "C" when rbCode is checked.
            sNt = "C"
        End If

        sRPC = "BNI GET TABLE LISTING^" & cbTableListing.Text & P & sNt

        frmT = New frmResult
        frmT.ShowDialog()

    End Sub

    Private Sub frmTableListing_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call LoadTable()

    End Sub

    Private Sub LoadTable()

        With cbTableListing.Items
            .Clear()
            ' The blank first entry is the one cmdOk_Click rejects, so the user must make a real
            ' choice.
            .Add("")
            .Add("General Public Health Concern")
            .Add("Specific Health Topic")
            .Add("Type of Activity")
            .Add("Group Served")
            .Add("Activity Setting")
        End With

    End Sub
End Class
