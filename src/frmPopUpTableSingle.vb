''' <summary>
''' A pop-up dialog lets the user pick one row from a table and returns the chosen row through
''' shared variables before it closes. In preloaded mode it fills the list view from a table that is
''' already in the shared data set and searches it locally by prefix with Find Next. Otherwise each
''' search sends a begin/end range query over BMXNet and shows one page of rows, and More fetches
''' the following page from the seed the server returned. nItemOn carries the Find Next position
''' between clicks, while sMoreData and sCrossReference carry paging state from Search to More.
''' Selecting a row builds sSelectedItemString, sets bSaved and closes the form.
''' </summary>
Public Class frmPopUpTableSingle
    Private bSearchButtonUsed As Boolean = False
    ''' <summary>
    ''' Index of the row last matched by Find Next in the preloaded list; -1 makes the next search
    ''' start at row 0.
    ''' </summary>
    Private nItemOn As Integer = -1
    ' The cross reference of the last search, which More pages on.
    Private sCrossReference As String = "B"

    Private Sub frmPopUpTableSingle_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' bSaved starts False on each load, and only lvwTable_SelectedIndexChanged sets it True,
        ' so it stays False if the form closes without a pick.
        bSaved = False
        gbTable.Text = sPopUpTableGroupBoxText
        Me.Text = sPopUpTableTitle

        LoadRecordBox()

        ' In preloaded mode the rows already sit in the shared data set, so the range end, page
        ' size and More controls are hidden and the list is filled at once; searching then runs
        ' locally in DoSearchLoadedTable.
        If bPreLoadTable Then
            lblEndString.Visible = False
            txtEndSearch.Visible = False
            cbRecords.Visible = False
            cmdMore.Visible = False
            DoTablePopulate(sPopUpTableTitle, sPopUpTableGroupBoxText)
        End If
        If bShowCancelButton Then
        End If
        txtBeginSearch.Focus()
    End Sub

    ''' <summary>
    ''' Fills the page-size choices that are sent as the record count of each server query;
    ''' assigning 100 to Text makes 100 rows the default, and the search handlers turn Unlimited
    ''' into 99999999.
    ''' </summary>
    Private Sub LoadRecordBox()

        With Me.cbRecords
            With .Items
                .Add("10")
                .Add("25")
                .Add("50")
                .Add("100")
                .Add("200")
                .Add("500")
                .Add("1000")
                .Add("Unlimited")
            End With
            .Text = 100
        End With
    End Sub

    ''' <summary>
    ''' Fills lvwTable from the shared table named by sTablePass and reports any failure with the
    ''' popup title; Load is the only caller, and only in preloaded mode.
    ''' </summary>
    Private Sub DoTablePopulate(ByVal sPtt As String, ByVal sPtgn As String)
        Me.Text = sPtt
        With Me.lvwTable
            .Text = sPopUpTableGroupBoxText
            Try
                PopulateListBox(sTablePass, Me.lvwTable)
            Catch ex As Exception
                clsRPMSUtil.GenericError(ex, "Trying to Load Table: " & sPopUpTableTitle)
            End Try
        End With
    End Sub

    Private Sub LoadSchema()
    End Sub

    ''' <summary>
    ''' Rebuilds the list view from dsDataSet.Tables(sTable): one column per data column, then one
    ''' item per row whose text is the first field and whose sub-items are the rest, in column
    ''' order; Tag keeps the table name.
    ''' </summary>
    Private Sub PopulateListBox(ByVal sTable As String, ByVal ListView As ListView)
        Try
            ListView.Columns.Clear()
            ListView.Items.Clear()
            ListView.Tag = sTable
            Dim t As DataTable = dsDataSet.Tables(sTable)

            ' BMXIEN and Other columns get width 0, so their values stay in each item's sub-items
            ' but are not visible; other columns are 200 wide.
            For Each col As DataColumn In t.Columns
                If col.ColumnName = "BMXIEN" Then
                    ListView.Columns.Add(col.ColumnName, 0, HorizontalAlignment.Left)
                ElseIf col.ColumnName = "Other" Then
                    ListView.Columns.Add(col.ColumnName, 0, HorizontalAlignment.Left)
                Else
                    ListView.Columns.Add(col.ColumnName, 200, HorizontalAlignment.Left)
                End If
            Next

            Dim sOutArray() As String = Nothing
            ' ReDim takes the upper bound, so the buffer has Columns.Count + 1 slots and only the
            ' first Columns.Count are filled per row, e.g. 3 columns fill slots 0 to 2.
            ReDim sOutArray(t.Columns.Count)

            Dim i As Integer = 0
            Dim k As Integer = 0
            Dim j As Integer
            For Each row As DataRow In t.Rows
                For Each col As DataColumn In t.Columns
                    sOutArray(i) = row(col).ToString
                    i += 1
                Next

                ' Items was cleared above, so the k-th row added is Items(k), which is how k finds
                ' the item just created to attach its sub-items.
                ListView.Items.Add(sOutArray(0))
                For j = 1 To (t.Columns.Count - 1)
                    ListView.Items(k).SubItems.Add(sOutArray(j))
                Next
                ' i goes back to 0 so the next row overwrites the buffer from slot 0.
                i = 0
                k += 1
            Next

        Catch ex As Exception
            MsgBox("Error Loading ListBox, Error: " & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Find Next over the preloaded list scans from the row after the last match for the first row
    ''' whose second column (SubItems(1), since SubItems(0) is the item text) starts with the search
    ''' text. It scrolls that row into view and remembers its index without selecting it, because a
    ''' selection would run lvwTable_SelectedIndexChanged and close the form.
    ''' </summary>
    Private Sub DoSearchLoadedTable()
        bSearchButtonUsed = True

        If lvwTable.Items.Count = 0 Then
            MessageBox.Show("There are no items to search", "None", MessageBoxButtons.OK)
            Exit Sub
        End If

        If txtBeginSearch.Text = "" Then
            MessageBox.Show("Search string is empty", "Required", MessageBoxButtons.OK)
            Exit Sub
        Else
            cmdSearch.Text = "Find Next"
        End If

        gbTableSearch.Focus()
        lvwTable.Focus()

        Dim INext As Integer
        Dim nTotalItemCount As Integer
        Dim sSearchedString As String = txtBeginSearch.Text
        Dim nSearchLength As Integer = Len(txtBeginSearch.Text)
        Dim nStartNext As Integer = 0

        ' Find Next resumes one row after the last match, which was deselected so a new match can
        ' be shown. -1 means start from the top.
        If nItemOn >= 0 Then
            nStartNext = (nItemOn + 1)
            If lvwTable.Items(nItemOn).Selected Then
                lvwTable.Items(nItemOn).Selected = False
            End If
        End If

        nTotalItemCount = lvwTable.Items.Count
        Try
            For INext = nStartNext To nTotalItemCount - 1
                ' Prefix test: with search text "SMI", Mid takes the first 3 characters, so
                ' "SMITH" matches and "ASMITH" does not; a cell shorter than the search text
                ' cannot match.
                If Mid(lvwTable.Items(INext).SubItems(1).Text, 1, nSearchLength) = sSearchedString Then
                    lvwTable.Items(INext).EnsureVisible()
                    nItemOn = lvwTable.Items(INext).Index
                    Exit Sub
                End If
            Next
            ' A For loop that runs to the end leaves INext one past the last index, which equals
            ' the item count. The next search starts from the top again.
            If INext = nTotalItemCount Then
                nItemOn = -1
                MessageBox.Show("No match for search string", "None", MessageBoxButtons.OK)
                Exit Sub
            End If
        Catch ex As Exception
            clsRPMSUtil.GenericError(ex, "Error Searching for String")
        End Try

        bSearchButtonUsed = False
    End Sub

    ''' <summary>
    ''' Without a preloaded table, sends a range query for rows from the begin text to the end text
    ''' on the chosen cross reference, asks for at most the selected page size, and replaces the
    ''' list with the first page returned.
    ''' </summary>
    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Dim nAns As Integer
        If bPreLoadTable Then
            DoSearchLoadedTable()
            Exit Sub
        End If

        ' nAns stays 0 unless the begin text is empty, so only an empty search asks for
        ' confirmation; No ends the click, and Yes continues with no lower bound.
        If txtBeginSearch.Text = "" Then
            nAns = MessageBox.Show("Do you wish to load the entire table, it could take a few moments?", "Are You Sure?", MessageBoxButtons.YesNo)
        End If

        If nAns = System.Windows.Forms.DialogResult.No Then Exit Sub

        Dim sBegin As String = txtBeginSearch.Text
        Dim sEnd As String = txtEndSearch.Text

        If sEnd = "" And sBegin <> "" Then
            ' An empty end string becomes the begin string plus "Z", e.g. "ABC" gives the range
            ' "ABC" to "ABCZ". An empty begin string, confirmed above, loads the entire table.
            sEnd = sBegin & "Z"
        End If

        ' A short begin text is refused, e.g. "AB" is rejected and "ABC" passes; an empty begin
        ' text skips this check.
        If Len(sBegin) < 3 And sBegin <> "" Then
            MessageBox.Show("Search must be at least 3 characters", "Required", MessageBoxButtons.OK)
            Exit Sub
        End If

        ' The end text may not be shorter than the begin text, e.g. begin "SMITH" with end "SMI"
        ' is rejected; with both empty the check passes.
        If Len(sEnd) < Len(sBegin) Then
            MessageBox.Show("End Search string must coincide with Begin Search string", "Error", MessageBoxButtons.OK)
            Exit Sub
        End If

        Dim sNumberRecs As String = Me.cbRecords.Text
        If sNumberRecs = "Unlimited" Then
            sNumberRecs = 99999999
        End If

        sTablePass = "TemporarySearch"
        ' An empty shared cross reference falls back to "B" before it is sent.
        If sLookupCrossReference = "" Then
            sLookupCrossReference = "B"
        End If
        sCrossReference = sLookupCrossReference

        Try
            sBMXADOSSCall = ""

            ' The empty third argument asks for the first page; cmdMore_Click passes the seed
            ' returned here instead.
            sBMXADOSSCall = clsRPMSFunction.MakeBMXADOSS(sRead, sTableNameFind, "", sLookupCrossReference, sBegin, sEnd, sNumberRecs, "", "", "", "", "")
            mAdo = New BMXNet.BMXNetConnection(ml.bmxNetLib)
            Dim mDataAdapter As New BMXNet.BMXNetDataAdapter
            Dim mCommand As BMXNet.BMXNetCommand
            mCommand = mAdo.CreateCommand
            mCommand.CommandText = sBMXADOSSCall
            mDataAdapter.SelectCommand = mCommand
            ' This local data set shadows the shared dsDataSet, so server results never replace
            ' the table that preloaded mode reads.
            Dim dsDataSet As New DataSet
            mDataAdapter.Fill(dsDataSet)
            Dim dt As DataTable = dsDataSet.Tables.Item(0)
            pc = dt.ExtendedProperties
            ' The fmSeed extended property gives where the next page starts, and 0 means no rows
            ' remain; a nonzero seed enables More and disables Search, so the user pages with More
            ' until the seed comes back 0.
            sMoreData = pc.Item("fmSeed")
            If sMoreData = 0 Then
            Else
                cmdMore.Enabled = True
                cmdSearch.Enabled = False
            End If

            ' Uses the same row-to-item layout as PopulateListBox, but columns are 150 wide and
            ' only BMXIEN is hidden.
            With lvwTable
                .Columns.Clear()
                .Items.Clear()
                For Each col As DataColumn In dt.Columns
                    If col.ColumnName = "BMXIEN" Then
                        .Columns.Add(col.ColumnName, 0, HorizontalAlignment.Left)
                    Else
                        .Columns.Add(col.ColumnName, 150, HorizontalAlignment.Left)
                    End If
                Next

                Dim sOutArray() As String = Nothing
                ReDim sOutArray(dt.Columns.Count)

                Dim i As Integer = 0
                Dim k As Integer = 0
                Dim j As Integer
                For Each row As DataRow In dt.Rows
                    For Each col As DataColumn In dt.Columns
                        sOutArray(i) = row(col).ToString
                        i += 1
                    Next

                    .Items.Add(sOutArray(0))
                    For j = 1 To (dt.Columns.Count - 1)
                        .Items(k).SubItems.Add(sOutArray(j))
                    Next
                    i = 0
                    k += 1
                Next
            End With

        Catch ex As Exception
            clsRPMSUtil.GenericError(ex, sBMXADOSSCall)
        End Try

        ' The shared cross reference is reset to "B" after every server search, including failed
        ' ones, so a value set elsewhere applies to one search only.
        sLookupCrossReference = "B"

    End Sub

    Private Sub txtBeginSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBeginSearch.TextChanged
        ' A new search text is searched for from the top.
        nItemOn = -1
        ' A non-empty begin text clears the end text, so the end range must be typed after the
        ' begin text; it also turns paging off and lets Search start over.
        If txtBeginSearch.Text <> "" Then
            txtEndSearch.Text = ""
            cmdSearch.Enabled = True
            cmdMore.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Repeats the search checks, with no confirmation for an empty begin text, and asks the server
    ''' for the next page from the seed in sMoreData; the page replaces the list rather than adding
    ''' to it.
    ''' </summary>
    Private Sub cmdMore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMore.Click
        Dim sBegin As String = txtBeginSearch.Text
        Dim sEnd As String = txtEndSearch.Text

        If Len(sBegin) < 3 And sBegin <> "" Then
            MessageBox.Show("Search must be at least 3 characters", "Required", MessageBoxButtons.OK)
            Exit Sub
        End If

        If sEnd = "" And sBegin <> "" Then
            sEnd = txtBeginSearch.Text & "Z"
        End If

        If Len(sEnd) < Len(sBegin) Then
            MessageBox.Show("End Search string must coincide with Begin Search string", "Error", MessageBoxButtons.OK)
            Exit Sub
        End If

        Dim sNumberRecs As String = cbRecords.Text
        ' Unlimited becomes 99999999, which the String variable holds as text.
        If sNumberRecs = "Unlimited" Then sNumberRecs = 99999999

        Try
            sBMXADOSSCall = ""
            ' The next page is read on the cross reference that the search used.
            sBMXADOSSCall = clsRPMSFunction.MakeBMXADOSS(sRead, sTableNameFind, sMoreData, sCrossReference, sBegin, sEnd, sNumberRecs, "", "", "", "", "")
            mAdo = New BMXNet.BMXNetConnection(ml.bmxNetLib)
            Dim mDataAdapter As New BMXNet.BMXNetDataAdapter
            Dim mCommand As BMXNet.BMXNetCommand
            mCommand = mAdo.CreateCommand
            mCommand.CommandText = sBMXADOSSCall
            mDataAdapter.SelectCommand = mCommand
            Dim dsDataSet As New DataSet
            mDataAdapter.Fill(dsDataSet)
            Dim dt As DataTable = dsDataSet.Tables.Item(0)

            pc = dt.ExtendedProperties
            sMoreData = pc.Item("fmSeed")
            ' A zero seed ends paging: More is disabled and Search is enabled again for a new
            ' query.
            If sMoreData = 0 Then
                cmdSearch.Enabled = True
                cmdMore.Enabled = False
            Else
                cmdMore.Enabled = True
            End If

            With Me.lvwTable
                .Columns.Clear()
                .Items.Clear()
                For Each col As DataColumn In dt.Columns
                    If col.ColumnName = "BMXIEN" Then
                        .Columns.Add(col.ColumnName, 0, HorizontalAlignment.Left)
                    Else
                        .Columns.Add(col.ColumnName, 150, HorizontalAlignment.Left)
                    End If
                Next

                Dim sOutArray() As String = Nothing
                ReDim sOutArray(dt.Columns.Count)

                Dim i As Integer = 0
                Dim k As Integer = 0
                Dim j As Integer
                For Each row As DataRow In dt.Rows
                    For Each col As DataColumn In dt.Columns
                        sOutArray(i) = row(col).ToString
                        i += 1
                    Next

                    .Items.Add(sOutArray(0))
                    For j = 1 To (dt.Columns.Count - 1)
                        .Items(k).SubItems.Add(sOutArray(j))
                    Next
                    i = 0
                    k += 1
                Next
            End With

        Catch ex As Exception
            clsRPMSUtil.GenericError(ex, sBMXADOSSCall)
        End Try

    End Sub

    ''' <summary>
    ''' Picking a different page size re-enables Search when paging had disabled it, so a fresh
    ''' first page can be requested; More keeps its state.
    ''' </summary>
    Private Sub cbRecords_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbRecords.SelectedIndexChanged
        If cmdSearch.Enabled = False Then
            cmdSearch.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Each selection change builds the return string from the selected items, sets bSaved and
    ''' closes the form, so the first click on a row ends the dialog; with nothing selected the loop
    ''' is skipped and the string stays empty.
    ''' </summary>
    Private Sub lvwTable_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwTable.SelectedIndexChanged
        Dim itmX As ListViewItem
        Dim srt As Integer
        Dim sOutArray(lvwTable.Items.Count - 1) As String
        Dim nSubItemCount As String

        sSelectedItemString = ""

        srt = 0
        For Each itmX In lvwTable.SelectedItems
            nSubItemCount = itmX.SubItems.Count
            sOutArray(srt) = itmX.Text
            srt += 1
            ' With bText set, the result is the item text followed by every sub-item, each joined
            ' with R; e.g. item "12" with sub-items "SMITH" and "X" gives "12", R, "SMITH", R,
            ' "X", and each further selected item replaces it. Otherwise the item text and R are
            ' put in front of what was built before.
            If bText = True Then
                bSaved = True

                Dim i As Integer = 0

                Dim ssSelectedItemString As String = ""
                sSelectedItemString = itmX.Text
                For i = 1 To (nSubItemCount - 1)
                    ssSelectedItemString = ssSelectedItemString & R & itmX.SubItems(i).Text
                Next
                sSelectedItemString = sSelectedItemString & ssSelectedItemString
            Else
                bSaved = True
                sSelectedItemString = itmX.Text & R & sSelectedItemString
            End If
        Next
        Me.Close()
    End Sub
End Class
