''' <summary>
''' Group Activity Entry: one activity for several persons. The fields, pick lists, checks and
''' save are frmCPHAD's; the persons come from frmFormTerm and the comments from
''' frmAdditionalComments, and Save files one activity record for each person.
''' </summary>
Public Class frmCPHDGroup

    Private Sub frmCPHDGroup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' frmCPHAD's Load shows the signed-in person, whom no Group caller has picked.
        lvwPPa.Items.Clear()
        sGroupPersons = ""
        ' frmCPHAD's layout is scaled to the screen's font once its designer has run, so the
        ' persons' list (the free space right of its Select button) and Additional Comments (left
        ' of Save) are placed from its controls.
        lvwPPa.Bounds = Rectangle.FromLTRB(cmdPpa.Right + 6, dtpAct.Bottom + 2, cmdGHC.Right, cmdGHC.Top - 2)
        cmdComments.Bounds = New Rectangle(cmdSave.Left - cmdSave.Width - 12, cmdSave.Top, cmdSave.Width, cmdSave.Height)
    End Sub

    ''' <summary>
    ''' frmFormTerm lists NEW PERSON for a Group caller and hands back sGroupPersons as the count,
    ''' P, then each IEN followed by R.
    ''' </summary>
    Protected Overrides Sub cmdPpa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        sFormTerm = "AUT"
        sParentForm = Text
        Dim frm As New frmFormTerm
        frm.ShowDialog()
        lvwPPa.Items.Clear()
        For Each sIen As String In Split(GetPiece(sGroupPersons, P, 2), R)
            If sIen <> "" Then
                lvwPPa.Items.Add(sIen)
                lvwPPa.Items(lvwPPa.Items.Count - 1).SubItems.Add(dsDataSet.Tables("Users").Rows(GetRow(sIen, "Users", "BMXIEN"))(1))
            End If
        Next
    End Sub

    Private Sub cmdComments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdComments.Click
        cmdCmt_Click(sender, e)
        ' DoSave files the comments from the text box.
        txtComments.Text = sAdditionalComments
    End Sub

    ''' <summary>
    ''' Saves the activity once for each person, each time as a new record with only that person
    ''' in the list. With no person chosen, frmCPHAD's save says that one is required.
    ''' </summary>
    Protected Overrides Sub DoSave()
        Dim oPersons As New List(Of ListViewItem)
        For Each oItem As ListViewItem In lvwPPa.Items
            oPersons.Add(oItem)
        Next
        If oPersons.Count = 0 Then
            MyBase.DoSave()
            Exit Sub
        End If
        Dim nSaved As Integer = 0
        For Each oItem As ListViewItem In oPersons
            lvwPPa.Items.Clear()
            lvwPPa.Items.Add(oItem)
            DataMode = "Add"
            sCPHDRecordSelected = ""
            bFormSaved = False
            MyBase.DoSave()
            If Not bFormSaved Then Exit For
            nSaved += 1
        Next
        lvwPPa.Items.Clear()
        lvwPPa.Items.AddRange(oPersons.ToArray())
        If nSaved > 0 Then
            MessageBox.Show("Activity Record Saved for " & nSaved & " of " & oPersons.Count & " Persons", "Saved", MessageBoxButtons.OK)
        End If
    End Sub
End Class
