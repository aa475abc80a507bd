' Lets the user pick one or more records from a lookup list and hands the picks back through
' shared variables. The left list, lvwTable, is filled either from a table already held in
' dsDataSet (when bPreLoadTable is set) or by range queries sent through a BMXNet connection,
' paged with the fmSeed value kept in sMoreData. Rows are copied into lvwSelected by the add
' buttons or by drag and drop, and the add paths skip a row whose item text is already there.
' cmdSave turns the selected rows into sSelectedItemString and sSubSelect, sets bSaved and closes;
' Load reads the shared title, mode and flag variables, so callers set them before showing the
' form.
Imports GalvoZa.BMXNet
Partial Public Class frmPopUpTable
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' True only while DoSearchLoadedTable runs; it is set at its start and cleared at its end.
    ''' </summary>
    Private bSearchButtonUsed As Boolean = False
    Private nItemOn As Integer

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub frmPopUpTable_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each showing starts unsaved; cmdSave sets bSaved to True only when at least one row is
        ' saved.
        bSaved = False
        gbTable.Text = sPopUpTableGroupBoxText
        Me.Text = sPopUpTableTitle
        gbSelected.Text = sPopUpTableGroupBoxText & " Selected"
        ' The record-limit box is filled in both modes, so cbRecords.Text has a value even when
        ' the box is hidden.
        LoadRecordBox()
        If bOneOnly = True Then
            ' Single-pick mode: add-all would put every row in the selected list, which cmdSave
            ' would then refuse.
            cmdAllAdd.Enabled = False
        End If
        ' Preload mode: the whole table is already local, so the range, limit and paging controls
        ' are hidden and the list is filled at once from dsDataSet; cmdSearch then only scrolls to
        ' a match.
        If bPreLoadTable = True Then
            lblRecords.Visible = False
            cbRecords.Visible = False
            cmdMore.Visible = False
            lblEndString.Visible = False
            txtEndSearch.Visible = False
            lblSearchDirection.Visible = True
            Me.rbUp.Visible = True
            Me.rbDown.Visible = True
            DoTablePopulate(sPopUpTableTitle, sPopUpTableGroupBoxText)
        End If
        If bShowCancelButton = False Then
        End If
        txtBeginSearch.Focus()
    End Sub

    Private Sub LoadRecordBox()
        With cbRecords
            With .Items
                Call .Add("10")
                Call .Add("25")
                Call .Add("50")
                Call .Add("100")
                Call .Add("200")
                Call .Add("500")
                Call .Add("1000")
                Call .Add("Unlimited")
            End With
            ' Implicit conversion turns 100 into the text "100"; cmdSearch and cmdMore read
            ' cbRecords.Text as the row limit.
            .Text = 100
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds lvwSelected with a single row taken from sPst: piece 1, split by R, becomes the
    ''' item text under a zero-width BMXIEN column, and piece 2 the visible value. An empty sPst
    ''' leaves the list untouched.
    ''' </summary>
    Private Sub PopulateSelectedTable(ByVal sPst As String)
        If sPst = "" Then Exit Sub
        With lvwSelected
            Call .Columns.Clear()
            Call .Items.Clear()
            With .Columns
                Call .Add("BMXIEN", 0, HorizontalAlignment.Left)
                Call .Add(sPopUpTableGroupBoxText, 150, HorizontalAlignment.Left)
            End With
            With .Items
                Call .Add(clsRPMSFunction.GetPiece(sPst, R, 1, ""))
            End With
            Call .Items(0).SubItems.Add(clsRPMSFunction.GetPiece(sPst, R, 2, ""))
        End With
    End Sub

    ''' <summary>
    ''' Fills lvwTable and resets lvwSelected from the dsDataSet table named by the shared
    ''' sTablePass.
    ''' </summary>
    Private Sub DoTablePopulate(ByVal sPtt As String, ByVal sPtgn As String)
        Dim oLv As System.Windows.Forms.ListView
        Dim oLvSel As System.Windows.Forms.ListView

        Me.Text = sPtt
        oLv = Me.lvwTable
        oLvSel = Me.lvwSelected
        oLv.Text = sPopUpTableGroupBoxText
        Try
            Call PopulateListBox(sTablePass, oLv, oLvSel)
        Catch ex As Exception
            Call clsRPMSUtil.GenericError(ex, "Trying to Load Table: " & sPopUpTableTitle)
        End Try
    End Sub

    Private Sub LoadSchema()
    End Sub

    ''' <summary>
    ''' Copies a DataTable from dsDataSet into ListView, giving SelectedListView the same columns so
    ''' rows copied across line up. The BMXIEN column gets zero width, hiding it while keeping it as
    ''' data; every other column is 150 wide. The first column of each row becomes the item text,
    ''' which the add, drop and save code treat as the row's identity. A missing table or any other
    ''' failure is shown in a message box and not passed on, leaving the lists partly filled.
    ''' </summary>
    Private Sub PopulateListBox(ByVal sTable As String, ByVal ListView As System.Windows.Forms.ListView, Optional ByVal SelectedListView As System.Windows.Forms.ListView = Nothing)
        Try
            Dim iCol As DataColumn
            Dim iRw As DataRow
            Dim iTable As DataTable
            Dim nI, nJ As Integer
            Dim sAryItm() As String

            ListView.Columns.Clear()
            ListView.Items.Clear()
            ' Set the var source for this table
            ListView.Tag = sTable
            If SelectedListView Is Nothing Then
            Else
                With SelectedListView
                    .Columns.Clear()
                    .Items.Clear()
                End With
            End If
            iTable = dsDataSet.Tables(sTable)
            For Each iCol In iTable.Columns
                With ListView
                    If iCol.ColumnName = "BMXIEN" Then
                        Call .Columns.Add(iCol.ColumnName, 0, HorizontalAlignment.Left)
                        If SelectedListView Is Nothing Then
                        Else
                            Call SelectedListView.Columns.Add(iCol.ColumnName, 0, HorizontalAlignment.Left)
                        End If
                    Else
                        Call .Columns.Add(iCol.ColumnName, 150, HorizontalAlignment.Left)
                        If SelectedListView Is Nothing Then
                        Else
                            Call SelectedListView.Columns.Add(iCol.ColumnName, 150, HorizontalAlignment.Left)
                        End If
                    End If
                End With
            Next
            ' ReDim takes an upper bound, so the buffer holds one more slot than there are
            ' columns; the last slot is never filled.
            ReDim sAryItm(iTable.Columns.Count)
            nI = 0
            nJ = 0
            For Each iRw In iTable.Rows
                For Each iCol In iTable.Columns
                    ' Load pieces into array; a DBNull cell becomes an empty string
                    sAryItm(nI) = iRw(iCol).ToString
                    nI += 1
                Next
                ' Add the id to the listview
                Call ListView.Items.Add(sAryItm(0))
                ' Load up the rest of the items into listview
                For nI = 1 To iTable.Columns.Count - 1
                    ' Items was cleared above, so row nJ of the table is item nJ of the list.
                    Call ListView.Items(nJ).SubItems.Add(sAryItm(nI))
                Next
                nI = 0
                nJ += 1
            Next
        Catch ex As Exception
            MsgBox("Error Loading ListBox, Error: " & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the three group boxes while the pointer is over the list and brings them back when it
    ''' leaves; the gbTerm pair below does the same.
    ''' </summary>
    Private Sub lvwTable_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        gbTable.Visible = False
        gbSelect.Visible = False
        gbSelected.Visible = False
    End Sub

    Private Sub lvwTable_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        gbTable.Visible = True
        gbSelect.Visible = True
        gbSelected.Visible = True
    End Sub

    Private Sub gbTerm_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        gbTable.Visible = False
        gbSelect.Visible = False
        gbSelected.Visible = False
    End Sub

    Private Sub gbTerm_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        gbTable.Visible = True
        gbSelect.Visible = True
        gbSelected.Visible = True
    End Sub

    ''' <summary>
    ''' Dropping onto lvwSelected ignores the dragged data and copies every row now selected in
    ''' lvwTable, skipping any whose item text is already in lvwSelected.
    ''' </summary>
    Private Sub lvwSelected_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvwSelected.DragDrop
        Dim oLvItem, oLvItemSel As ListViewItem
        Dim nCol, nCols, nI As Integer
        Dim bFound As Boolean

        nCols = lvwTable.Items.Count
        nCol = lvwTable.Columns.Count
        With lvwTable
            nI = 0
            nCols = 0
            bFound = False
            For Each oLvItem In .Items
                bFound = False
                If oLvItem.Selected = True Then
                    For Each oLvItemSel In lvwSelected.Items
                        If oLvItemSel.Text = oLvItem.Text Then bFound = True
                    Next
                    If bFound = False Then
                        With lvwSelected
                            Call .Items.Add(oLvItem.Text)
                            Dim nIdx As Integer = .Items.Count
                            ' The end bound is read once, before nCol changes. With 3 columns the
                            ' bound is 2, subitems 1 and 2 are copied, and the loop leaves nCol at
                            ' 3, so the next row gets the same bound.
                            For nCol = 1 To nCol - 1
                                With .Items(nIdx - 1)
                                    .SubItems.Add(oLvItem.SubItems(nCol).Text)
                                End With
                            Next nCol
                        End With
                        nI = nI + 1
                    End If
                End If
            Next oLvItem
        End With
        ' Save is enabled after any drop, even when every row was already present.
        cmdSave.Enabled = True
    End Sub

    Private Sub lvwTable_ItemDrag(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles lvwTable.ItemDrag
        ' Only the first selected item is passed as drag data; the drop handlers use the Selected
        ' flags, so a multi-row selection is still handled as a whole.
        DoDragDrop(lvwTable.SelectedItems(0), DragDropEffects.All)
    End Sub

    Private Sub lvwSelected_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvwSelected.DragEnter
        ' Accepts any drag as a copy; the drop handler does not inspect what is dragged.
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub lvwSelected_ItemDrag(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles lvwSelected.ItemDrag
        DoDragDrop(lvwSelected.SelectedItems(0), DragDropEffects.All)
    End Sub

    Private Sub lvwTable_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvwTable.DragEnter
        e.Effect = DragDropEffects.Copy
    End Sub

    ''' <summary>
    ''' Dragging back onto lvwTable removes the rows selected in lvwSelected; lvwTable itself is not
    ''' changed.
    ''' </summary>
    Private Sub lvwTable_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvwTable.DragDrop
        Dim oLvItem As ListViewItem
        For Each oLvItem In lvwSelected.Items
            If oLvItem.Selected = True Then
                oLvItem.Remove()
            End If
        Next
        cmdSave.Enabled = True
    End Sub

    Private Sub lvwSelected_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwSelected.SelectedIndexChanged
        ' The delete buttons become usable once the selected list has had a selection change.
        cmdSingleDelete.Enabled = True
        cmdAllDelete.Enabled = True
    End Sub

    ''' <summary>
    ''' Same copy rule as a drop onto lvwSelected, with errors shown in a message box.
    ''' </summary>
    Private Sub cmdSingleAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSingleAdd.Click
        Dim oLvItem, oLvItemSel As ListViewItem
        Dim nIdx, nCol, nCols, nI As Integer
        Dim bFound As Boolean

        Try
            nCols = lvwTable.Items.Count
            nCol = lvwTable.Columns.Count
            With lvwTable
                nI = 0
                nCols = 0
                bFound = False
                For Each oLvItem In .Items
                    bFound = False
                    If oLvItem.Selected = True Then
                        For Each oLvItemSel In lvwSelected.Items
                            If oLvItemSel.Text = oLvItem.Text Then bFound = True
                        Next
                        If bFound = False Then
                            With lvwSelected
                                Call .Items.Add(oLvItem.Text)
                                nIdx = .Items.Count
                                For nCol = 1 To nCol - 1
                                    With .Items(nIdx - 1)
                                        .SubItems.Add(oLvItem.SubItems(nCol).Text)
                                    End With
                                Next nCol
                            End With
                            nI = nI + 1
                        End If
                    End If
                Next oLvItem
            End With
            cmdSave.Enabled = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK)
        End Try
        Exit Sub
    End Sub

    ''' <summary>
    ''' Copies every row of lvwTable, selected or not, into lvwSelected.
    ''' </summary>
    Private Sub cmdAllAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAllAdd.Click
        Dim oLvItem As ListViewItem
        Dim nIdx, nCol, nCols As Integer

        Try
            nCols = lvwTable.Items.Count
            nCol = lvwTable.Columns.Count
            With lvwTable
                For Each oLvItem In .Items
                    ' A row already selected is skipped, as > and a drop skip it.
                    Dim bFound As Boolean = False
                    For Each oLvItemSel As ListViewItem In lvwSelected.Items
                        If oLvItemSel.Text = oLvItem.Text Then bFound = True
                    Next
                    If bFound Then Continue For
                    With lvwSelected
                        Call .Items.Add(oLvItem.Text)
                        nIdx = .Items.Count
                        ' Same one-time bound as the drop handler: the bound is the column count
                        ' minus one, and nCol returns to the count after each row.
                        For nCol = 1 To nCol - 1
                            With .Items(nIdx - 1)
                                .SubItems.Add(oLvItem.SubItems(nCol).Text)
                            End With
                        Next nCol
                    End With
                Next oLvItem
            End With
            cmdSave.Enabled = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK)
        End Try
    End Sub

    Private Sub cmdSingleDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSingleDelete.Click
        Dim oLvItem As ListViewItem

        For Each oLvItem In lvwSelected.Items
            If oLvItem.Selected = True Then
                oLvItem.Remove()
            End If
        Next
        cmdSave.Enabled = True
    End Sub

    Private Sub cmdAllDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAllDelete.Click
        lvwSelected.Items.Clear()
        cmdSave.Enabled = True
    End Sub

    ''' <summary>
    ''' Used only in preload mode: finds the first item whose text or any subitem starts with the
    ''' begin string, scanning from index 0, scrolls it to the top and colours it lime.
    ''' </summary>
    Private Sub DoSearchLoadedTable()
        bSearchButtonUsed = True
        If lvwTable.Items.Count = 0 Then
            MessageBox.Show("There are no items to search", "None", MessageBoxButtons.OK)
            Exit Sub
        ElseIf txtBeginSearch.Text = "" Then
            MessageBox.Show("Search string is empty", "Required", MessageBoxButtons.OK)
            Exit Sub
        Else
            gbTableSearch.Focus()
            Me.lvwTable.Focus()
            ' Clears the colour of whatever item is at the top, which is the last match if the
            ' list has not been scrolled since.
            lvwTable.TopItem.BackColor = Color.White
            Try
                Dim iTable As ListViewItem
                ' Arguments: search subitems too, start at item 0, prefix match. For "ASP", a row
                ' holding "ASPIRIN" in any column matches; repeated clicks return the same first
                ' match.
                iTable = lvwTable.FindItemWithText(txtBeginSearch.Text, True, 0, True)
                If iTable Is Nothing Then
                    MessageBox.Show("No Items Match Search String", "No Items", MessageBoxButtons.OK)
                Else
                    lvwTable.TopItem = iTable
                    lvwTable.TopItem.BackColor = Color.Lime
                End If
            Catch ex As Exception
                ' Failures are reported with sRPC as the context text.
                Call clsRPMSUtil.GenericError(ex, sRPC)
            End Try
        End If
        bSearchButtonUsed = False
    End Sub

    ''' <summary>
    ''' Outside preload mode, queries the server for rows from the begin string to the end string,
    ''' at most the chosen limit, and rebuilds lvwTable from the result.
    ''' </summary>
    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Dim sFrom, sTo, sMax As String
        Dim nAns As Integer

        If bPreLoadTable = True Then
            Call DoSearchLoadedTable()
            Exit Sub
        End If
        If txtBeginSearch.Text = "" Then
            ' nAns stays 0 when a begin string is given, so only an explicit No stops the search.
            nAns = MessageBox.Show("Do you wish to load the entire table, it could take a few moments?", "Are You Sure?", MessageBoxButtons.YesNo)
        End If
        If nAns = vbNo Then
            Exit Sub
        End If
        sFrom = txtBeginSearch.Text
        sTo = txtEndSearch.Text
        If sTo = "" And sFrom <> "" Then
            ' With no end string, the range runs from the begin string to the same text plus "Z".
            ' For example, "ASP" searches "ASP" to "ASPZ". No begin string, confirmed above, loads
            ' the entire table.
            sTo = sFrom & "Z"
        End If
        ' A begin string must be empty or at least 3 characters long.
        If Len(sFrom) < 3 And sFrom <> "" Then
            MessageBox.Show("Search must be at least 3 characters", "Required", MessageBoxButtons.OK)
            Exit Sub
        End If
        ' Only lengths are compared: "ASP" to "AS" is refused, while "ASP" to "ABC" passes this
        ' check.
        If Len(sTo) < Len(sFrom) Then
            MessageBox.Show("End Search string must coincide with Begin Search string", "Error", MessageBoxButtons.OK)
            Exit Sub
        End If
        sMax = cbRecords.Text
        If sMax = "Unlimited" Then
            ' Unlimited is sent as a large numeric limit.
            sMax = 99999999
        End If
        ' Marks the shared table name as the temporary search result.
        sTablePass = "TemporarySearch"
        Try
            Dim cmd As BMXNetCommand
            Dim iCol As DataColumn
            Dim da As BMXNetDataAdapter
            Dim iRw As DataRow
            Dim iDs As DataSet
            Dim iTable As DataTable
            Dim iLv, iSelectedListView As System.Windows.Forms.ListView
            Dim nI, nJ As Integer
            Dim sAryItm() As String

            sBMXADOSSCall = ""
            ' The empty third argument asks for the first page; cmdMore passes sMoreData there
            ' instead.
            sBMXADOSSCall = clsRPMSFunction.MakeBMXADOSS(sRead, sTableNameFind, "", "B", sFrom, sTo, sMax, "", "", "", "", "")
            ' A new connection is built from ml.bmxNetLib on each search.
            mAdo = New BMXNet.BMXNetConnection(ml.bmxNetLib)
            da = New BMXNet.BMXNetDataAdapter
            cmd = mAdo.CreateCommand
            cmd.CommandText = sBMXADOSSCall
            da.SelectCommand = cmd
            iDs = New DataSet
            da.Fill(iDs)
            iTable = iDs.Tables(0)
            pc = iTable.ExtendedProperties
            ' fmSeed in the result's extended properties is kept in sMoreData. A nonzero value
            ' means more rows remain, so More is enabled and Search disabled until paging ends,
            ' the begin text changes or a new limit is picked.
            sMoreData = pc.Item("fmSeed")
            If sMoreData = 0 Then
            Else
                cmdMore.Enabled = True
                cmdSearch.Enabled = False
            End If
            iLv = Me.lvwTable
            iSelectedListView = Me.lvwSelected
            With iLv
                .Columns.Clear()
                .Items.Clear()
                ' Selections survive a new search only when the column count is unchanged;
                ' otherwise lvwSelected is cleared unless bOverride is set.
                If iSelectedListView.Columns.Count = iTable.Columns.Count Then
                Else
                    If bOverride = True Then
                    Else
                        iSelectedListView.Columns.Clear()
                        iSelectedListView.Items.Clear()
                    End If
                End If
                For Each iCol In iTable.Columns
                    With iLv
                        If iCol.ColumnName = "BMXIEN" Then
                            Call .Columns.Add(iCol.ColumnName, 0, HorizontalAlignment.Left)
                            ' Worked case: result columns BMXIEN, NAME, CODE and a cleared
                            ' lvwSelected. BMXIEN is added (0 columns), then NAME (1 is not 3),
                            ' then CODE (2 is not 3); when lvwSelected already had 3 columns, none
                            ' are added.
                            If iSelectedListView.Columns.Count = 0 Then
                                Call iSelectedListView.Columns.Add(iCol.ColumnName, 0, HorizontalAlignment.Left)
                            End If
                        Else
                            Call .Columns.Add(iCol.ColumnName, 150, HorizontalAlignment.Left)
                            If Not iSelectedListView.Columns.Count = iTable.Columns.Count Then
                                Call iSelectedListView.Columns.Add(iCol.ColumnName, 150, HorizontalAlignment.Left)
                            End If
                        End If
                    End With
                Next
                ReDim sAryItm(iTable.Columns.Count)
                nI = 0
                nJ = 0
                For Each iRw In iTable.Rows
                    For Each iCol In iTable.Columns
                        ' Load pieces into array; a DBNull cell becomes an empty string
                        sAryItm(nI) = iRw(iCol).ToString
                        nI += 1
                    Next
                    ' Add the id to the listview
                    Call iLv.Items.Add(sAryItm(0))
                    ' Load up the rest of the items into listview
                    For nI = 1 To iTable.Columns.Count - 1
                        ' Inside With iLv this is iLv.Items, which was cleared above, so nJ
                        ' matches the row.
                        Call .Items(nJ).SubItems.Add(sAryItm(nI))
                    Next
                    nI = 0
                    nJ += 1
                Next
            End With
        Catch ex As Exception
            ' The built query string is passed as error context.
            Call clsRPMSUtil.GenericError(ex, sBMXADOSSCall)
        End Try
    End Sub
    ''' <summary>
    ''' Editing the begin string starts a new range: the end string is cleared, Search is re-enabled
    ''' and More disabled, so an old seed is not reused. Clearing the box to empty changes nothing.
    ''' </summary>
    Private Sub txtBeginSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBeginSearch.TextChanged
        If txtBeginSearch.Text = "" Then
        Else
            txtEndSearch.Text = ""
            cmdSearch.Enabled = True
            cmdMore.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Fetches the next page of the current range by passing the saved seed sMoreData. The page
    ''' replaces lvwTable's rows; lvwSelected is left alone, so picks from earlier pages stay.
    ''' </summary>
    Private Sub cmdMore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMore.Click
        Dim sFrom, sTo, sMax As String
        sFrom = txtBeginSearch.Text
        sTo = txtEndSearch.Text
        ' Unlike cmdSearch, there is no confirmation for an empty begin string, and the length
        ' check runs before the end string is defaulted.
        If Len(sFrom) < 3 And sFrom <> "" Then
            MessageBox.Show("Search must be at least 3 characters", "Required", MessageBoxButtons.OK)
            Exit Sub
        End If
        If sTo = "" And sFrom <> "" Then
            sTo = txtBeginSearch.Text & "Z"
        End If
        If Len(sTo) < Len(sFrom) Then
            MessageBox.Show("End Search string must coincide with Begin Search string", "Error", MessageBoxButtons.OK)
            Exit Sub
        End If
        sMax = cbRecords.Text
        If sMax = "Unlimited" Then sMax = 99999999

        Try
            Dim cmd As BMXNetCommand
            Dim iCol As DataColumn
            Dim da As BMXNetDataAdapter
            Dim iRw As DataRow
            Dim iDs As DataSet
            Dim iTable As DataTable
            Dim iLv, iSelectedListView As System.Windows.Forms.ListView
            Dim nI, nJ As Integer
            Dim sAryItm() As String

            sBMXADOSSCall = ""
            sBMXADOSSCall = clsRPMSFunction.MakeBMXADOSS(sRead, sTableNameFind, sMoreData, "B", sFrom, sTo, sMax, "", "", "", "", "")
            mAdo = New BMXNet.BMXNetConnection(ml.bmxNetLib)
            da = New BMXNet.BMXNetDataAdapter
            cmd = mAdo.CreateCommand
            cmd.CommandText = sBMXADOSSCall
            da.SelectCommand = cmd
            iDs = New DataSet
            da.Fill(iDs)
            iTable = iDs.Tables(0)
            pc = iTable.ExtendedProperties
            'Mod to Fileman 22
            sMoreData = pc.Item("fmSeed")
            ' A zero seed means the range is exhausted: paging ends and Search is usable again.
            If sMoreData = 0 Then
                cmdSearch.Enabled = True
                cmdMore.Enabled = False
            Else
                cmdMore.Enabled = True
            End If
            iLv = Me.lvwTable
            iSelectedListView = Me.lvwSelected
            With iLv
                .Columns.Clear()
                .Items.Clear()
                ' The columns of lvwSelected are not touched here, unlike in cmdSearch.
                For Each iCol In iTable.Columns
                    With iLv
                        If iCol.ColumnName = "BMXIEN" Then
                            Call .Columns.Add(iCol.ColumnName, 0, HorizontalAlignment.Left)
                        Else
                            Call .Columns.Add(iCol.ColumnName, 150, HorizontalAlignment.Left)
                        End If
                    End With
                Next
                ReDim sAryItm(iTable.Columns.Count)
                nI = 0
                nJ = 0
                For Each iRw In iTable.Rows
                    For Each iCol In iTable.Columns
                        ' Load pieces into array; a DBNull cell becomes an empty string
                        sAryItm(nI) = iRw(iCol).ToString
                        nI += 1
                    Next
                    ' Add the id to the listview
                    Call iLv.Items.Add(sAryItm(0))
                    ' Load up the rest of the items into listview
                    For nI = 1 To iTable.Columns.Count - 1
                        Call .Items(nJ).SubItems.Add(sAryItm(nI))
                    Next
                    nI = 0
                    nJ += 1
                Next
            End With
        Catch ex As Exception
            Call clsRPMSUtil.GenericError(ex, sBMXADOSSCall)
        End Try

    End Sub
    ''' <summary>
    ''' Writes the selected rows into the shared results and closes the form. With bOneOnly, more
    ''' than one row is refused.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim oLvItem As ListViewItem
        Dim sItems() As String
        Dim nI As Integer

        If bOneOnly = True Then
            If lvwSelected.Items.Count > 1 Then
                MessageBox.Show("You May Only Select One", "One Only", MessageBoxButtons.OK)
                Exit Sub
            End If
        End If

        sSelectedItemString = ""

        With lvwSelected
            ' An empty selection gives an empty array and an empty result string, and bSaved is
            ' not set.
            ReDim sItems(.Items.Count - 1)
            nI = 0
            For Each oLvItem In .Items
                sItems(nI) = oLvItem.Text
                nI = nI + 1
                ' nI is already incremented, so sSubSelect is filled from index 1.
                If bText = True Then
                    bSaved = True
                    If sCaller = "GenRecSelect" Then
                        bItemsSelected = True
                        sSubSelect(sSelectionOn, nI) = oLvItem.Text
                    End If
                    ' With bText, each pass overwrites the result, so only the last row remains:
                    ' its item text, R, then its first visible column. The row needs at least one
                    ' subitem.
                    sSelectedItemString = oLvItem.Text & R & oLvItem.SubItems(1).Text
                Else
                    ' User hasnt selected enought and clicked on save
                    bSaved = True
                    If sCaller = "GenRecSelect" Then
                        bItemsSelected = True
                        sSubSelect(sSelectionOn, nI) = oLvItem.Text
                    End If
                    ' Otherwise item texts are prepended. For rows A, B, C the result is C, R, B,
                    ' R, A, R, with an ending R left over from the starting empty string.
                    sSelectedItemString = oLvItem.Text & R & sSelectedItemString
                End If
            Next
        End With
        ' cmdClose_Click compares the status text with this exact value to decide whether the form
        ' was saved.
        sbrStatus.Text = Me.Text & " Saved"
        Me.Close()
    End Sub

    ''' <summary>
    ''' Picking a new limit re-enables Search, including while paging had it disabled.
    ''' </summary>
    Private Sub cbRecords_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbRecords.SelectedIndexChanged
        If cmdSearch.Enabled = True Then
        Else
            cmdSearch.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Closes at once when the status text shows this form's save; otherwise asks first and stays
    ''' open on No.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim nAns As String
        If sbrStatus.Text = Me.Text & " Saved" Then
            Me.Close()
            Exit Sub
        Else
            nAns = MessageBox.Show("There is Unsaved Data on the Form, continue?", "Unsaved", MessageBoxButtons.YesNo)
            If nAns = vbNo Then
                Exit Sub
            End If
        End If
        Me.Close()
    End Sub

End Class
