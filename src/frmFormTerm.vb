' Lets the user build a list of chosen entries, such as users or communities, for the site in
' BniLib.sSitePicked, and save it. Load picks a loader from BniLib.sFormTerm; each loader fills
' lvwTermAll with every available entry and lvwTermSel with those already chosen, keeping each
' entry's key as the item text. The add and delete buttons move entries between the two lists,
' record removed keys in sRemoved, and set status panel 1 to "Not Saved", which the close handlers
' check. Save either packs the chosen keys into BniLib.sGroupPersons or writes them to the site
' one by one, deleting the removed ones first.
Imports System.ComponentModel

Public Class frmFormTerm
    Dim dsTerm As New DataSet("TermDataSet")
    Public nPovCount As Integer = 0
    Dim nItemOn As Integer = 0
    ' The entries taken off the selected list since the last save, each followed by R.
    Dim sRemoved As String = ""

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub frmFormTerm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = BniLib.CursorWait
        sbrStatus.Panels(0).Text = "Form Selected: " & BniLib.sParentForm
        ' Runs before the loader so that a loader can turn Save back on when the site already has
        ' selections.
        DisableButtons()
        LoadTerms(BniLib.sFormTerm)
        ' Nothing is unsaved until the user changes the selected list.
        sbrStatus.Panels(1).Text = ""
        Cursor.Current = BniLib.CursorDefault
    End Sub

    ''' <summary>
    ''' MultiSelect on the full list lets one click of cmdSingleAdd copy several highlighted
    ''' entries.
    ''' </summary>
    Private Sub DisableButtons()
        cmdSingleAdd.Enabled = False
        cmdSingleDelete.Enabled = False
        cmdSave.Enabled = False
        lvwTermAll.MultiSelect = True
    End Sub

    ''' <summary>
    ''' Only the exact codes below load anything; any other value leaves both lists empty. The GEN
    ''' codes reach methods with no body.
    ''' </summary>
    Private Sub LoadTerms(ByVal Term As String)
        If Term = "AUT" Then
            User()
        ElseIf Term = "COM" Then
            Com()
        ElseIf Term = "GENSELECT" Then
            GenSelect()
        ElseIf Term = "GENPRINT" Then
            GenPrint()
        ElseIf Term = "GENSORT" Then
            GenSort()
        End If
    End Sub

    Private Sub GenSelect()

    End Sub

    Private Sub GenPrint()

    End Sub

    Private Sub GenSort()

    End Sub

    Private Sub Com()

        Dim drComs As DataRow
        Dim dtComs As DataTable
        Dim nRow As Integer
        Dim dcCom As DataColumn
        Dim drComsSel As DataRow
        Dim dtComsSel As DataTable
        Dim nRowSel As Integer
        Dim dcComSel As DataColumn

        Try
            lvwTermAll.Items.Clear()
            lvwTermSel.Items.Clear()
            ' The zero-width first column hides the key, which becomes each item's Text; Listed,
            ' the duplicate check in cmdSingleAdd and DoSave all work from that Text.
            lvwTermAll.Columns.Add("BMXIEN", 0, HorizontalAlignment.Left)
            lvwTermSel.Columns.Add("BMXIEN", 0, HorizontalAlignment.Left)
            lvwTermAll.Columns.Add("Community", 150, HorizontalAlignment.Left)
            lvwTermAll.Columns.Add("State", 150, HorizontalAlignment.Left)
            lvwTermSel.Columns.Add("Community", 150, HorizontalAlignment.Left)
            lvwTermSel.Columns.Add("State", 150, HorizontalAlignment.Left)

            If BniLib.sFormTerm = "COM" Then
                gbChooseTerm.Text = "Communities to Choose From"
                gbSelTerm.Text = "Communities Selected"
                Text = "Update the list of Communities you Service"

                gbTerm.Visible = False
                txtTerm.Visible = False
                cmdAdd.Visible = False

                ' CheckTable reads BniLib.sRPC, sTablePass and sOption, so all three must be set
                ' before it runs; its result is read back from BniLib.dsDataSet under the name in
                ' sTablePass.
                BniLib.sRPC = clsRPMSFunction.MakeBMXADOSS(BniLib.sRead, _
                "COMMUNITY", "", "B", "", "", _
                9999999, "", "", "", "", "")
                BniLib.sTablePass = "Communities"
                BniLib.sOption = "Generic"
                clsRPMSData.CheckTable(BniLib.sTablePass, BniLib.sOption, 2, False)
                ' nRow points at the item just added for this row, so the sub-items attach to it.
                ' This depends on the BMXIEN column coming before COMMUNITY and STATE in the
                ' table's column order.
                nRow = 0
                dtComs = BniLib.dsDataSet.Tables("Communities")
                For Each drComs In dtComs.Rows
                    For Each dcCom In dtComs.Columns
                        If dcCom.ColumnName = "BMXIEN" Then
                            lvwTermAll.Items.Add(drComs(dcCom))
                        ElseIf dcCom.ColumnName = "COMMUNITY" Then
                            lvwTermAll.Items(nRow).SubItems.Add(drComs(dcCom))
                        ElseIf dcCom.ColumnName = "STATE" Then
                            lvwTermAll.Items(nRow).SubItems.Add(drComs(dcCom))
                        End If
                    Next dcCom
                    nRow += 1
                Next drComs
                ' The site key is the first R-delimited piece of BniLib.sSitePicked, the same
                ' piece the save code sends.
                BniLib.sRPC = "BNI GET SITE COMMUNITIES^" & _
                    clsRPMSFunction.GetPiece(BniLib.sSitePicked, _
                    BniLib.R, 1, "")
                BniLib.sTablePass = "CommunitiesSelected"
                BniLib.sOption = "Generic"
                clsRPMSData.CheckTable(BniLib.sTablePass, BniLib.sOption, 2, False)
                nRowSel = 0
                dtComsSel = BniLib.dsDataSet.Tables(BniLib.sTablePass)

                ' Save starts enabled when the site already has chosen communities.
                If dtComsSel.Rows.Count > 0 Then
                    cmdSave.Enabled = True
                End If
                For Each drComsSel In dtComsSel.Rows
                    For Each dcComSel In dtComsSel.Columns
                        If dcComSel.ColumnName = "BMXIEN" Then
                            lvwTermSel.Items.Add(drComsSel(dcComSel))
                        ElseIf dcComSel.ColumnName = "Community" Then
                            lvwTermSel.Items(nRowSel).SubItems.Add(drComsSel(dcComSel))
                        ElseIf dcComSel.ColumnName = "State" Then
                            lvwTermSel.Items(nRowSel).SubItems.Add(drComsSel(dcComSel))
                        End If
                    Next dcComSel
                    nRowSel += 1
                Next drComsSel
            End If
        Catch exc As Exception
            ' Any failure shows one error, and the lists may be left partly filled.
            clsRPMSUtil.GenericError(exc, "Error Loading Communities")
        End Try

    End Sub
    Private Sub User()

        ' Columns are cleared as well as items, so this loader starts from an empty layout each
        ' time it runs.
        lvwTermAll.Columns.Clear()
        lvwTermSel.Columns.Clear()
        lvwTermAll.Items.Clear()
        lvwTermSel.Items.Clear()
        lvwTermAll.Columns.Add("BMXIEN", 0, HorizontalAlignment.Left)
        lvwTermSel.Columns.Add("BMXIEN", 0, HorizontalAlignment.Left)
        lvwTermAll.Columns.Add("User", 400, HorizontalAlignment.Left)
        lvwTermSel.Columns.Add("User", 400, HorizontalAlignment.Left)

        gbChooseTerm.Text = "Users to Choose From"
        gbSelTerm.Text = "Users Selected"
        ' A "Group" caller is choosing persons for an activity; for that caller no site list is
        ' fetched below, so the selected list starts empty.
        If BniLib.sCaller = "Group" Then
            Text = "Persons Performing Activity"
        Else
            Text = "Update those users allowed to see all Activity Records"
        End If

        gbTerm.Visible = False
        txtTerm.Visible = False
        cmdAdd.Visible = False

        Try
            BniLib.sRPC = clsRPMSFunction.MakeBMXADOSS(BniLib.sRead, _
                          "NEW PERSON", "", "B", "", "", _
            9999999, "", "", "", "", "")
            BniLib.sTablePass = "Users"
            BniLib.sOption = "Generic"
            clsRPMSData.CheckTable(BniLib.sTablePass, BniLib.sOption, 2, False)
        Catch exc As Exception
            clsRPMSUtil.GenericError(exc, BniLib.sRPC)
            ' Leaves without touching the lists when the fetch fails.
            Exit Sub
        End Try

        Dim drUsers As DataRow
        Dim dtUsers As DataTable
        Dim nRow As Integer
        Dim dcUser As DataColumn

        'Fill the ListBox with the Term Table
        dtUsers = BniLib.dsDataSet.Tables("Users")
        nRow = 0
        ' Every column other than the key becomes a sub-item, in the table's column order.
        For Each drUsers In dtUsers.Rows
            For Each dcUser In dtUsers.Columns
                If dcUser.ColumnName = "BMXIEN" Then
                    lvwTermAll.Items.Add(drUsers(dcUser))
                Else
                    lvwTermAll.Items(nRow).SubItems.Add(drUsers(dcUser))
                End If
            Next dcUser
            nRow += 1
        Next drUsers

        'Now get the entries that have already been picked (if any) for this user
        If BniLib.sCaller <> "Group" Then

            Dim drUsersSel As DataRow
            Dim dtUsersSel As DataTable
            Dim nRowSel As Integer
            Dim dcUserSel As DataColumn

            Try
                BniLib.sRPC = "BNI GET SITE USERS^" & _
                    clsRPMSFunction.GetPiece(BniLib.sSitePicked, _
                    BniLib.R, 1, "")
                BniLib.sOption = "Generic"
                BniLib.sTablePass = "LocalUser"
                clsRPMSData.CheckTable(BniLib.sTablePass, BniLib.sOption, 2, False)
                nRowSel = 0
                dtUsersSel = BniLib.dsDataSet.Tables(BniLib.sTablePass)
                ' Save starts enabled when the site already has chosen users.
                If dtUsersSel.Rows.Count > 0 Then
                    cmdSave.Enabled = True
                End If
                For Each drUsersSel In dtUsersSel.Rows
                    For Each dcUserSel In dtUsersSel.Columns
                        If dcUserSel.ColumnName = "BMXIEN" Then
                            lvwTermSel.Items.Add(drUsersSel(dcUserSel))
                        ElseIf dcUserSel.ColumnName = "Users" Then
                            lvwTermSel.Items(nRowSel).SubItems.Add(drUsersSel(dcUserSel))
                        End If
                    Next dcUserSel
                    nRowSel += 1
                Next drUsersSel
            Catch exc As Exception
                clsRPMSUtil.GenericError(exc, BniLib.sRPC)
            End Try
        End If

    End Sub
    ''' <summary>
    ''' A "Group" caller gets the chosen keys back in memory; any other caller writes the list to
    ''' the site.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim nAddedItems As Integer
        Dim sFieldToCheck As String
        Dim sStr As String
        Dim sFl As String
        Dim nItem As Integer

        If BniLib.sCaller = "Group" Then
            nItem = lvwTermSel.Items.Count
            If nItem = 0 Then
                MessageBox.Show("You Must Select at least One", "Required", MessageBoxButtons.OK)
                Exit Sub
            Else
                Dim slistviewitem As ListViewItem
                ' Packs the count, then P, then each key followed by R. Two chosen keys 12 and 45
                ' give "2" & P & "12" & R & "45" & R.
                BniLib.sGroupPersons = CStr(nItem) & BniLib.P
                For Each slistviewitem In lvwTermSel.Items
                    BniLib.sGroupPersons += slistviewitem.Text & BniLib.R
                Next
                ' Setting "Saved" before Close keeps the Closing handler from asking about unsaved
                ' data.
                sbrStatus.Panels(1).Text = "Saved"
                Me.Close()
            End If
        Else
            Cursor = BniLib.CursorWait
            nAddedItems = lvwTermSel.Items.Count
            Dim nAddedItemsIndex As Integer
            sStr = ""
            sFieldToCheck = ""
            nAddedItemsIndex = 0
            sFl = ""

            'Set up the file number
            If BniLib.sFormTerm = "AUT" Then
                sFl = "90512.11201"
            ElseIf BniLib.sFormTerm = "COM" Then
                sFl = "90512.11101"
            End If

            ' Each selected item is sent as its own update; DoSave finds it under the site or adds
            ' it. An entry taken off the list is found the same way and then deleted, its .01 set
            ' to "@".
            Dim sSite As String = clsRPMSFunction.GetPiece(BniLib.sSitePicked, BniLib.R, 1, "")
            ' DoSave sets this to True after any update that reports no error, so it ends True if
            ' at least one went through.
            BniLib.bFormSaved = False
            ' sRemoved ends with R, so Split gives an empty last piece, which the test skips. A
            ' key removed and then added back is still listed and is not deleted: with sRemoved
            ' "12" & R & "45" & R and 45 back in the list, only 12 is deleted.
            For Each sStr In Split(sRemoved, BniLib.R)
                If sStr <> "" AndAlso Not Listed(sStr) Then
                    DoSave(sStr, sFl)
                    ' The delete first runs DoSave to find the entry, then builds its address from
                    ' BniLib.sReturnStringValue followed by the site key.
                    If Not BniLib.bError Then clsRPMSData.UpdateFileMan("E", sFl, sSite, sSite, BniLib.sReturnStringValue & BniLib.C & sSite & BniLib.C, clsRPMSFunction.BuildUpdateString("", sFl, ".01", "@"))
                End If
            Next
            ' Cleared so that a later save does not send the same deletions again.
            sRemoved = ""
            If lvwTermSel.Items.Count > 0 Then
                Dim tlistviewitem As ListViewItem
                For Each tlistviewitem In lvwTermSel.Items
                    sStr = tlistviewitem.Text
                    ' Every entry still listed is sent again, not only new ones.
                    DoSave(sStr, sFl)
                Next
            End If

            Cursor = BniLib.CursorDefault

            ' The status and the Save button change only when at least one update succeeded.
            If BniLib.bFormSaved = True Then
                sbrStatus.Panels(1).Text = "Saved"
                cmdSave.Enabled = False
            End If
            Try
                ' This check runs after the updates, so when the list is empty the removals have
                ' already been sent before the message shows.
                If lvwTermSel.Items.Count = 0 Then
                    MessageBox.Show("You must select at least one", "Required", MessageBoxButtons.OK)
                    Exit Sub
                End If
            Catch exc As Exception
                clsRPMSUtil.GenericError(exc, "Error Saving Data")
            End Try

        End If

    End Sub
    ''' <summary>
    ''' True when the selected list holds the entry sIen.
    ''' </summary>
    Private Function Listed(ByVal sIen As String) As Boolean
        ' Linear scan comparing the key held in each item's Text.
        For Each slvw As ListViewItem In lvwTermSel.Items
            If slvw.Text = sIen Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Sends one add-or-find update for the key in sStr to file sFl under the chosen site, and sets
    ''' BniLib.bError and BniLib.bFormSaved from the result.
    ''' </summary>
    Private Sub DoSave(ByVal sStr As String, ByVal sFl As String)
        Dim DR As String
        Dim sData As String
        Dim IENS As String

        'FILE 90512.11 ADD/DELETE
        IENS = "?+2," & clsRPMSFunction.GetPiece(BniLib.sSitePicked, BniLib.R, 1, "") & BniLib.C

        sData = ""
        DR = ""
        ' UpdateFileMan gets only the first letter of DataMode, "A" here.
        BniLib.DataMode = "Add"
        Try
            sData = clsRPMSFunction.BuildUpdateString(sData, sFl, ".01", sStr, "", "")
            DR = sFl
            clsRPMSData.UpdateFileMan(Mid(BniLib.DataMode, 1, 1), DR, clsRPMSFunction.GetPiece(BniLib.sSitePicked, BniLib.R, 1, ""), clsRPMSFunction.GetPiece(BniLib.sSitePicked, BniLib.R, 1, ""), IENS, sData)
            ' The error check reads the table named in BniLib.sTablePass, which still holds
            ' whatever name the last loader set.
            BniLib.bError = clsRPMSFunction.LookForError(BniLib.sTablePass)
            If BniLib.bError = False Then
                BniLib.bFormSaved = True
            End If
        Catch exc As Exception
            clsRPMSUtil.GenericError(exc, BniLib.sRPC)
        End Try

    End Sub

    ''' <summary>
    ''' Choosing anything in either list enables that list's buttons.
    ''' </summary>
    Private Sub lvwTermAll_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwTermAll.SelectedIndexChanged
        cmdSingleAdd.Enabled = True
        cmdAllAdd.Enabled = True
    End Sub
    Private Sub lvwTermSel_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwTermSel.SelectedIndexChanged
        cmdSingleDelete.Enabled = True
        cmdAllDelete.Enabled = True
    End Sub

    ''' <summary>
    ''' Adds the typed text as a new key; both loaders hide this button and its text box.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        If txtTerm.Text = "" Then
            MsgBox("Term TextBox Must Contain Data")
            Exit Sub
        End If
        lvwTermSel.Items.Add(txtTerm.Text)
        cmdSave.Enabled = True
        sbrStatus.Panels(1).Text = "Not Saved"
    End Sub

    ''' <summary>
    ''' Copies each highlighted entry of the full list whose key is not yet chosen, with its
    ''' sub-items. In the community layout, three columns mean sub-items 1 and 2 (community and
    ''' state) are copied after the key.
    ''' </summary>
    Private Sub cmdSingleAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSingleAdd.Click
        Dim nItems As Integer
        Dim nColumns As Integer
        Dim nCol As Integer
        Dim nItemCount As Integer
        Dim slvw As ListViewItem
        Dim bFound As Boolean
        Dim salvw As ListViewItem
        Dim ntSel As Integer

        nItems = lvwTermAll.Items.Count
        nColumns = lvwTermAll.Columns.Count
        nItemCount = 0
        nCol = 0
        bFound = False

        Try
            For Each slvw In lvwTermAll.Items
                bFound = False
                If slvw.Selected = True Then
                    For Each salvw In lvwTermSel.Items
                        ' Duplicates are judged by key text only.
                        If salvw.Text = slvw.Text Then
                            bFound = True
                        End If
                    Next salvw
                    If bFound = False Then
                        lvwTermSel.Items.Add(slvw.Text)
                        ntSel = lvwTermSel.Items.Count
                        For nCol = 1 To nColumns - 1
                            lvwTermSel.Items(ntSel - 1).SubItems.Add(slvw.SubItems(nCol).Text)
                        Next nCol
                        nItemCount = nItemCount + 1
                    End If
                End If
            Next slvw
            ' Save turns on and the status changes even when every highlighted entry was already
            ' chosen.
            cmdSave.Enabled = True
            sbrStatus.Panels(1).Text = "Not Saved"
        Catch exc As Exception
            MessageBox.Show(exc.Message, "Error", MessageBoxButtons.OK)
        End Try

    End Sub

    ''' <summary>
    ''' Copies every entry's key text only; no sub-items and no check against keys already chosen.
    ''' </summary>
    Private Sub cmdAllAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAllAdd.Click
        Dim nItems As Integer
        Dim slistitem As ListViewItem

        nItems = lvwTermAll.Items.Count
        For Each slistitem In lvwTermAll.Items
            lvwTermSel.Items.Add(slistitem.Text)
        Next slistitem
        cmdSave.Enabled = True
        sbrStatus.Panels(1).Text = "Not Saved"
    End Sub

    ''' <summary>
    ''' Takes the highlighted entries off the chosen list and records their keys so Save can delete
    ''' them.
    ''' </summary>
    Private Sub cmdSingleDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSingleDelete.Click
        Dim nItems As Integer
        Dim slistitem As ListViewItem

        nItems = lvwTermSel.Items.Count
        For Each slistitem In lvwTermSel.Items
            If slistitem.Selected = True Then
                ' Each key is followed by R to match the Split in cmdSave_Click.
                sRemoved &= slistitem.Text & BniLib.R
                slistitem.Remove()
            End If
        Next slistitem
        cmdSave.Enabled = True
        sbrStatus.Panels(1).Text = "Not Saved"
        ' When nothing remains chosen, Save is turned off again.
        If lvwTermSel.Items.Count = 0 Then
            cmdSave.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Records every chosen key for deletion before the list is emptied.
    ''' </summary>
    Private Sub cmdAllDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAllDelete.Click
        For Each slistitem As ListViewItem In lvwTermSel.Items
            sRemoved &= slistitem.Text & BniLib.R
        Next
        lvwTermSel.Items.Clear()
        cmdSave.Enabled = True
        sbrStatus.Panels(1).Text = "Not Saved"
    End Sub

    ''' <summary>
    ''' Asks before closing only while the status shows "Not Saved"; answering No keeps the form
    ''' open.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Dim sMsg As String

        If sbrStatus.Panels(1).Text = "Not Saved" Then
            sMsg = (MsgBox("There is Unsaved Data on the Form, Do You Still Wish to Close the Form?", MsgBoxStyle.YesNo))
            If sMsg = vbNo Then
                Me.DialogResult = DialogResult.None
                Exit Sub
            End If
            ' Answered: the close below asks no more.
            sbrStatus.Panels(1).Text = ""
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Catches closes that bypass cmdClose with the same question; answering No cancels the close.
    ''' After cmdClose has cleared the status, this asks nothing.
    ''' </summary>
    Private Sub frmFormTerm_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
        'This code is Necessary for Double Clicks that Close Forms
        Dim sMsg As String
        If sbrStatus.Panels(1).Text = "Not Saved" Then
            sMsg = (MsgBox("There is Unsaved Data on the Form, Do You Still Wish to Close the Form?", MsgBoxStyle.YesNo))
            If sMsg = vbNo Then
                e.Cancel = True
                Exit Sub
            End If
        End If

    End Sub

    ''' <summary>
    ''' The term code is handed to the help form through BniLib.sHelp, so it must be set before
    ''' Show.
    ''' </summary>
    Private Sub cmdHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        BniLib.sHelp = BniLib.sFormTerm
        Dim frmHlp As New frmHelp
        frmHlp.Show()
    End Sub

    Private Sub cmdSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        If lvwTermAll.Items.Count = 0 Then
            MessageBox.Show("There are no items to search", "None", MessageBoxButtons.OK)
            Exit Sub
        End If
        If txtSearch.Text = "" Then
            MessageBox.Show("Search string is empty", "Required", MessageBoxButtons.OK)
            Exit Sub
        End If
        'give the lvwTermAll control the focus
        gbChooseTerm.Focus()
        lvwTermAll.Focus()
        ' change the TopItem backcolor with TopItem property 
        lvwTermAll.TopItem.BackColor = Color.White
        Try
            ' Searches from the first item, looking at sub-items too, and matches text that starts
            ' with the search string; "Al" would match "Alpha" in any column.
            Dim item As ListViewItem = lvwTermAll.FindItemWithText(txtSearch.Text, True, 0, True)
            If Not IsNothing(item) Then
                ' The match is scrolled to the top and highlighted so the user can find it.
                lvwTermAll.TopItem = item
                lvwTermAll.TopItem.BackColor = Color.Lime
            Else
                MessageBox.Show("No Items Match Search String", "No Items", MessageBoxButtons.OK)

            End If
        Catch exc As Exception
            clsRPMSUtil.GenericError(exc, BniLib.sRPC)
        End Try

    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        ' Resets the button caption whenever the search text changes.
        cmdSearch.Text = "Search"
    End Sub

    Private Sub gbSearch_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles gbSearch.Enter

    End Sub

End Class
