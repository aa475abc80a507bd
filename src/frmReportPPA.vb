''' <summary>
''' Time Spent by Person Performing Activity: frmReportBeginEndDate's range and format, for one
''' person or for all.
''' </summary>
Public Class frmReportPPA

    ''' <summary>
    ''' Lets the user pick one person for the Time Spent report through the single-choice pop-up.
    ''' The base form's OK handler calls CheckProvider before it builds the request, so the pick
    ''' reaches the server as sReportProvider, or as "" for all persons.
    ''' </summary>
    Private Sub cmdPerson_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPerson.Click
        sRPC = "BNI GET ALL PROVIDERS^" & P
        sOption = "Generic"
        sTablePass = "Providers"
        CheckTable(sTablePass, sOption, 2)
        bOneOnly = True
        bText = True
        bPreLoadTable = True
        sPopUpTableGroupBoxText = "Person Performing Activity"
        sPopUpTableTitle = "Person Performing Activity"
        Dim frm As New frmPopUpTableSingle
        frm.ShowDialog()
        ' The list changes only when bSaved is set; otherwise the earlier pick and the All box
        ' stay as they were.
        If bSaved Then
            lvwPerson.Items.Clear()
            lvwPerson.Items.Add(GetPiece(sSelectedItemString, R, 1))
            lvwPerson.Items(0).SubItems.Add(GetPiece(sSelectedItemString, R, 2))
            ' Picking a person clears All, so CheckProvider sends this person instead of "".
            chkAll.Checked = False
        End If
    End Sub

    Protected Overrides Function CheckProvider() As Boolean
        sReportProvider = ""
        If chkAll.Checked Then Return True
        If lvwPerson.Items.Count = 0 Then
            MessageBox.Show("You Must Select a Person or All Persons", "Required", MessageBoxButtons.OK)
            Return False
        End If
        ' This is piece 1 of the pop-up's selection string, which was stored as the item's text.
        sReportProvider = lvwPerson.Items(0).Text
        Return True
    End Function
End Class
