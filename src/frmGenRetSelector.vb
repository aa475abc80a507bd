' Lets the user pick rows from a table held in dsDataSet into a second "selected" list, then
' stores the picks in shared selection arrays chosen by sGenRetItemType. On load, shared flags set
' the labels, decide whether Add All is allowed and whether PopulateListBox fills both lists with
' matching columns. Rows are copied across by the add buttons or by dropping on the selected list,
' skipping any whose first column is already there, and every add, delete or drop enables Save.
' cmdSave_Click writes the chosen items from slot 1 upward and clears the rest, then for record
' selections walks each chosen item through a further pop-up or dialog before the form closes.
Partial Public Class frmGenRetSelector

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Each opening resets the three first-run flags and bSaved, so only a later save marks a list
    ''' as chosen; labels come from the shared pop-up texts, and with bOneOnly set Add All is
    ''' disabled so rows can only be picked singly.
    ''' </summary>
    Private Sub frmGenRetSelector_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If sCaller = "GenPrintSelect" Then Text = "Print Items"
        bRecSelectFirstRun = True
        bSortSelectFirstRun = True
        bPrintSelectFirstRun = True
        bSaved = False
        gbTable.Text = sPopUpTableGroupBoxText
        Text = sPopUpTableTitle
        gbSelected.Text = sPopUpTableGroupBoxText & " Selected"
        If bOneOnly = True Then cmdAllAdd.Enabled = False
        ' The table is loaded only when bPreLoadTable is set; otherwise both lists are left as
        ' they are.
        If bPreLoadTable = True Then DoTablePopulate(sPopUpTableTitle, sPopUpTableGroupBoxText)
        If bShowCancelButton = True Then
        Else
        End If

    End Sub

    ''' <summary>
    ''' Builds lvwSelected as a zero-width BMXIEN column plus a 150-wide column named by the group
    ''' box text, then adds one row from pieces 1 and 2 of sPst; an empty sPst returns before
    ''' anything is cleared.
    ''' </summary>
    Private Sub PopulateSelectedTable(ByVal sPst As String)
        If sPst = "" Then Return
        With Me.lvwSelected
            .Columns.Clear()
            .Items.Clear()

            With .Columns                      'Column Header Information
                .Add("BMXIEN", 0, HorizontalAlignment.Left)
                .Add(sPopUpTableGroupBoxText, 150, HorizontalAlignment.Left)
            End With
            .Items.Add(GetPiece(sPst, R, 1, ""))
            .Items(0).SubItems.Add(GetPiece(sPst, R, 2, ""))

        End With
    End Sub


    ''' <summary>
    ''' The title comes from sPtt, but the table loaded is the one named by the shared sTablePass;
    ''' both lvwTable and lvwSelected are rebuilt through PopulateListBox, so any earlier selection
    ''' in the form is lost. Errors go to GenericError with the title.
    ''' </summary>
    Private Sub DoTablePopulate(ByVal sPtt As String, ByVal sPtgn As String)

        Text = sPtt                                            'Set Title Bar
        With Me.lvwTable                                  'Set Table Information Label
            .Text = sPopUpTableGroupBoxText
        End With
        Try
            PopulateListBox(sTablePass, Me.lvwTable, Me.lvwSelected)
        Catch ex As Exception
            GenericError(ex, "Trying to Load Table: " & sPopUpTableTitle)
        End Try

    End Sub


    Private Sub LoadSchema()
    End Sub


    ''' <summary>
    ''' Rebuilds ListView from the DataTable named sTable and, when SelectedListView is given,
    ''' clears it and gives it the same headers, so a row copied from one list to the other lines up
    ''' by subitem index. Tag keeps the table name. Any exception ends in a critical message box and
    ''' leaves the lists as far as they got.
    ''' </summary>
    Private Sub PopulateListBox(ByVal sTable As String, ByVal ListView As ListView, Optional ByVal SelectedListView As ListView = Nothing)

        Try
            With ListView
                .Columns.Clear()
                .Items.Clear()
                .Tag = sTable
            End With
            'Create the DataTable and build headers
            If SelectedListView Is Nothing Then

            Else
                With SelectedListView
                    .Columns.Clear()
                    .Items.Clear()
                End With
            End If
            ' DataTableCollection returns Nothing for a name it does not hold, so an unknown table
            ' makes the loop below throw and the catch reports it.
            Dim Tbl As DataTable = dsDataSet.Tables(sTable)

            ' Headers follow the DataTable's column order; BMXIEN, TYPE, CALL and CW get width 0
            ' so their values stay in each item without being shown, and every other column is 150
            ' wide, the same in both lists.
            For Each col As DataColumn In Tbl.Columns   'Column Header Information
                'Populate the ListView
                If col.ColumnName = "BMXIEN" Then           'Hidden column
                    ListView.Columns.Add(col.ColumnName, 0, HorizontalAlignment.Left)
                    If SelectedListView Is Nothing Then
                    Else
                        SelectedListView.Columns.Add(col.ColumnName, 0, HorizontalAlignment.Left)
                    End If
                ElseIf col.ColumnName = "TYPE" Then           'Hidden column
                    ListView.Columns.Add(col.ColumnName, 0, HorizontalAlignment.Left)
                    If SelectedListView Is Nothing Then
                    Else
                        SelectedListView.Columns.Add(col.ColumnName, 0, HorizontalAlignment.Left)
                    End If
                ElseIf col.ColumnName = "CALL" Then           'Hidden column
                    ListView.Columns.Add(col.ColumnName, 0, HorizontalAlignment.Left)
                    If SelectedListView Is Nothing Then
                    Else
                        SelectedListView.Columns.Add(col.ColumnName, 0, HorizontalAlignment.Left)
                    End If
                ElseIf col.ColumnName = "CW" Then           'Hidden column
                    ListView.Columns.Add(col.ColumnName, 0, HorizontalAlignment.Left)
                    If SelectedListView Is Nothing Then
                    Else
                        SelectedListView.Columns.Add(col.ColumnName, 0, HorizontalAlignment.Left)
                    End If
                Else
                    'All other columns
                    ListView.Columns.Add(col.ColumnName, 150, HorizontalAlignment.Left)
                    If SelectedListView Is Nothing Then
                    Else
                        SelectedListView.Columns.Add(col.ColumnName, 150, HorizontalAlignment.Left)
                    End If
                End If
            Next
            ' A VB array bound is the upper index, so this has Columns.Count + 1 slots; for a
            ' 3-column table indexes 0 to 3 exist and 0 to 2 are used.
            Dim StringArray(Tbl.Columns.Count) As String
            Dim ColNum As Integer = 0, RowNum As Integer = 0
            ' Each row's first column becomes the item text and the rest become subitems in column
            ' order; RowNum indexes the item just added because the list was cleared above and
            ' each row adds exactly one item, and ColNum resets after every row.
            For Each row As DataRow In Tbl.Rows      'Insert Row Data
                For Each col As DataColumn In Tbl.Columns
                    ' A DBNull cell becomes an empty string.
                    StringArray(ColNum) = row(col).ToString
                    ColNum += 1
                Next
                ListView.Items.Add(StringArray(0))
                For intR1 As Integer = 1 To Tbl.Columns.Count - 1
                    ListView.Items(RowNum).SubItems.Add(StringArray(intR1))
                Next
                ColNum = 0 : RowNum += 1
            Next

        Catch ex As Exception
            MsgBox("Error Loading ListBox, Error: " & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub


    ''' <summary>
    ''' These pointer handlers hide all three group boxes while the pointer is over the table or
    ''' term area and show them again when it leaves.
    ''' </summary>
    Private Sub lvwTable_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.gbTable.Visible = False : Me.gbSelect.Visible = False : Me.gbSelected.Visible = False
    End Sub

    Private Sub lvwTable_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.gbTable.Visible = True : Me.gbSelect.Visible = True : Me.gbSelected.Visible = True
    End Sub

    Private Sub gbTerm_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.gbTable.Visible = False : Me.gbSelect.Visible = False : Me.gbSelected.Visible = False
    End Sub

    Private Sub gbTerm_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.gbTable.Visible = True : Me.gbSelect.Visible = True : Me.gbSelected.Visible = True
    End Sub

    ''' <summary>
    ''' A drop copies every row currently selected in lvwTable, not just the dragged one. A row is
    ''' skipped when its item text (first column) already appears in lvwSelected; for example with
    ''' A, B and C selected and B already present, only A and C are appended, each with subitems 1
    ''' to Columns.Count - 1.
    ''' </summary>
    Private Sub lvwSelected_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvwSelected.DragDrop
        Dim Duplicate As Boolean = False, siS As Integer, intC As Integer, intCC As Integer = Me.lvwTable.Columns.Count, intRC As Integer = 0

        For Each item As ListViewItem In lvwTable.Items
            Duplicate = False
            If item.Selected = True Then
                For Each itemTest As ListViewItem In lvwSelected.Items
                    If itemTest.Text = item.Text Then Duplicate = True
                Next
                If Duplicate = True Then

                Else
                    Me.lvwSelected.Items.Add(item.Text)
                    siS = Me.lvwSelected.Items.Count
                    For intC = 1 To intCC - 1
                        Me.lvwSelected.Items(siS - 1).SubItems.Add(item.SubItems(intC).Text)
                    Next
                    intRC += 1
                End If
            End If
        Next
        Me.cmdSave.Enabled = True
    End Sub

    ''' <summary>
    ''' The dragged row is only the drag payload; both drop handlers act on the current selections
    ''' instead.
    ''' </summary>
    Private Sub lvwTable_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles lvwTable.ItemDrag
        DoDragDrop(lvwTable.SelectedItems(0), DragDropEffects.All)
    End Sub

    ''' <summary>
    ''' Copy is the only effect offered, which lets the drop happen; the effect value itself changes
    ''' nothing in either list.
    ''' </summary>
    Private Sub lvwSelected_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvwSelected.DragEnter
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub lvwSelected_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles lvwSelected.ItemDrag
        DoDragDrop(lvwSelected.SelectedItems(0), DragDropEffects.All)
    End Sub

    Private Sub lvwTable_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvwTable.DragEnter
        e.Effect = DragDropEffects.Copy
    End Sub

    ''' <summary>
    ''' Dropping on the table is how rows are taken back out: the rows selected in lvwSelected are
    ''' removed, and nothing is added to lvwTable because it still holds every row.
    ''' </summary>
    Private Sub lvwTable_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvwTable.DragDrop

        For Each item As ListViewItem In lvwSelected.Items
            If item.Selected Then
                item.Remove()
            End If
        Next
        Me.cmdSave.Enabled = True
    End Sub

    ''' <summary>
    ''' Both delete buttons are enabled on any selection change, including one that leaves nothing
    ''' selected.
    ''' </summary>
    Private Sub lvwSelected_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwSelected.SelectedIndexChanged
        Me.cmdSingleDelete.Enabled = True
        Me.cmdAllDelete.Enabled = True
    End Sub

    ''' <summary>
    ''' Same rule as a drop: each selected table row not already present by item text is appended
    ''' with all its subitems, and any error is shown in a message box.
    ''' </summary>
    Private Sub cmdSingleAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSingleAdd.Click
        Dim Duplicate As Boolean = False, siS As Integer, intC As Integer, intCC As Integer = Me.lvwTable.Columns.Count, intRC As Integer = 0
        Try
            For Each item As ListViewItem In lvwTable.Items
                Duplicate = False
                If item.Selected = True Then
                    For Each itemTest As ListViewItem In lvwSelected.Items
                        If itemTest.Text = item.Text Then Duplicate = True
                    Next
                    If Duplicate = True Then

                    Else
                        Me.lvwSelected.Items.Add(item.Text)
                        siS = Me.lvwSelected.Items.Count
                        For intC = 1 To intCC - 1
                            Me.lvwSelected.Items(siS - 1).SubItems.Add(item.SubItems(intC).Text)
                        Next
                        intRC += 1
                    End If
                End If
            Next
            Me.cmdSave.Enabled = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK)
        End Try
    End Sub

    ''' <summary>
    ''' Copies every table row whatever is selected; because present rows are skipped by the check
    ''' below, pressing it a second time adds nothing.
    ''' </summary>
    Private Sub cmdAllAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAllAdd.Click
        Dim siS As Integer, intC As Integer, intCC As Integer = Me.lvwTable.Columns.Count
        Try
            For Each item As ListViewItem In lvwTable.Items
                ' A row already selected is skipped, as > and a drop skip it.
                Dim Duplicate As Boolean = False
                For Each itemTest As ListViewItem In lvwSelected.Items
                    If itemTest.Text = item.Text Then Duplicate = True
                Next
                If Duplicate Then Continue For
                Me.lvwSelected.Items.Add(item.Text)
                siS = Me.lvwSelected.Items.Count
                For intC = 1 To intCC - 1
                    Me.lvwSelected.Items(siS - 1).SubItems.Add(item.SubItems(intC).Text)
                Next
            Next
            Me.cmdSave.Enabled = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK)
        End Try
    End Sub

    ''' <summary>
    ''' Removes the rows selected in lvwSelected and enables Save even when none were selected.
    ''' </summary>
    Private Sub cmdSingleDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSingleDelete.Click
        Dim intIC As Integer = lvwSelected.Items.Count
        For Each item As ListViewItem In lvwSelected.Items
            If item.Selected Then
                item.Remove()
            End If
        Next
        Me.cmdSave.Enabled = True
    End Sub

    ''' <summary>
    ''' Clearing counts as a change, so Save is enabled even though saving an empty list is then
    ''' refused.
    ''' </summary>
    Private Sub cmdAllDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAllDelete.Click
        Me.lvwSelected.Items.Clear()
        Me.cmdSave.Enabled = True
    End Sub


    ''' <summary>
    ''' With bOneOnly, more than one row is refused before sSelectedItemString is reset; an empty
    ''' list is refused after the reset. Each row's text then goes into the array picked by
    ''' sGenRetItemType (S to sRecSelect, R to sSortSelect, P to sPrintSelect), and that type's
    ''' first-run flag is cleared and its selected flag set.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        'In all cases, set text, but if bText is set then build
        'the string from text and pointer value
        If bOneOnly = True Then
            If lvwSelected.Items.Count > 1 Then
                MessageBox.Show("You May Only Select One", "One Only", MessageBoxButtons.OK)
                Exit Sub
            End If
        End If
        sSelectedItemString = ""
        Dim intR As Integer
        With Me.lvwSelected
            If .Items.Count = 0 Then
                MessageBox.Show("You must select one item or click the X to Exit", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            Dim intC As Integer = lvwSelected.Items.Count
            Dim sList(intC - 1) As String
            ' intR is raised before each array write, so the first row lands in slot 1 and intR
            ' ends as the row count; three rows fill slots 1 to 3.
            intR = 0
            For Each Item As ListViewItem In .Items
                sList(intR) = Item.Text
                intR += 1
                ' With bText, sSelectedItemString is overwritten by each row, so it ends as the
                ' last row's text and subitem 1 joined by R.
                If bText = True Then
                    bSaved = True
                    If sGenRetItemType = "S" Then
                        bRecSelectFirstRun = False : bRecRecordsSelected = True
                        sRecSelect(intR) = Item.Text
                    ElseIf sGenRetItemType = "R" Then
                        bSortSelectFirstRun = False : bSortRecordsSelected = True
                        sSortSelect(intR) = Item.Text
                    ElseIf sGenRetItemType = "P" Then
                        bPrintSelectFirstRun = False : bPrintRecordsSelected = True
                        sPrintSelect(intR) = Item.Text
                    End If
                    sSelectedItemString = Item.Text & R & Item.SubItems(1).Text  'Pointer Value

                Else
                    ' Without bText, each row's text is put in front of the string so far, so rows
                    ' A then B give "B" & R & "A" & R; print rows here also keep subitems 1 and 4,
                    ' so a print table needs at least five columns.
                    bSaved = True
                    If sGenRetItemType = "S" Then
                        bRecSelectFirstRun = False : bRecRecordsSelected = True
                        sRecSelect(intR) = Item.Text
                    ElseIf sGenRetItemType = "R" Then
                        bSortSelectFirstRun = False : bSortRecordsSelected = True
                        sSortSelect(intR) = Item.Text
                    ElseIf sGenRetItemType = "P" Then
                        bPrintSelectFirstRun = False : bPrintRecordsSelected = True
                        sPrintSelect(intR) = Item.Text & R & Item.SubItems(1).Text & R & Item.SubItems(4).Text
                    End If
                    sSelectedItemString = Item.Text & R & sSelectedItemString         'Pointer Value
                End If
            Next
            ' The save replaces the earlier list of its type, so slots past this count are cleared.
            For intR = intR + 1 To 999
                ' After three rows, slots 4 to 999 of the active type's array are set to Nothing;
                ' the other two arrays are untouched.
                If sGenRetItemType = "S" Then sRecSelect(intR) = Nothing
                If sGenRetItemType = "R" Then sSortSelect(intR) = Nothing
                If sGenRetItemType = "P" Then sPrintSelect(intR) = Nothing
            Next
        End With

        ' cmdClose_Click compares the status text with this value to tell whether the form was
        ' saved.
        sbrStatus.Text = Text & " Saved"
        ' Record selections go on to a per-item walkthrough that closes the form itself; sort and
        ' print selections close here.
        If sGenRetItemType = "S" Then
            Call GetSubRecItems()
        Else
            Close()        'This form closed, Exit Sub
        End If
    End Sub


    ''' <summary>
    ''' For each non-empty slot 1 to 99 of sRecSelect, GetRow finds the item's row in
    ''' GeneralRetrievalItemsRecordSelect by BMXIEN and its TYPE decides the step: Q and R load a
    ''' table and show a pop-up list, D the begin/end date dialog, N the numeric dialog, any other
    ''' type nothing. Every dialog is modal, so items are handled one after another; a negative row
    ''' stops the walk at once without closing the form.
    ''' </summary>
    Private Sub GetSubRecItems()
        MessageBox.Show("I will now walk you through selecting items for each Record Selection", "Item Selection", MessageBoxButtons.OK)
        ' sTablePass becomes "Value", the name handed to CheckTable and to each pop-up as its
        ' table override.
        sCaller = "GenRecSelect" : sOption = "Generic" : sTablePass = "Value"   '(Draw New Tables, not Static)
        '*****************Table Population***********************************************************
        Dim intR As Integer
        Try
            Dim nR As Integer, GridPop As Boolean = False, intLI As Integer
            For intR = 1 To 99
                If sRecSelect(intR) = "" Then
                Else
                    nR = GetRow(sRecSelect(intR), "GeneralRetrievalItemsRecordSelect", "BMXIEN")
                    If nR < 0 Then
                        Exit Sub                    'No Info for this Record? Exit
                    Else
                        Dim sT As String = GetRowValue(nR, "GeneralRetrievalItemsRecordSelect", "TYPE"), sR As String, sC As String
                        If sT = "Q" Then              'NON-Value Rec Selection, Like Company Exclusion
                            sSelectionOn = GetRowValue(nR, "GeneralRetrievalItemsRecordSelect", "BMXIEN")
                            sSelectionOnText = GetRowValue(nR, "GeneralRetrievalItemsRecordSelect", "ITEMS")
                            sR = GetRowValue(nR, "GeneralRetrievalItemsRecordSelect", "CALL")
                            sC = GetPiece(sR, R, 2, "")
                            ' Piece 1 of CALL picks how sRPC is built from piece 2: F builds a
                            ' request from the table name for that file, S uses it as a subscript,
                            ' R uses it as a call name, adding U and DUZ2 for site communities or
                            ' U and 1 for providers. CheckTable runs only for these three kinds.
                            If GetPiece(sR, R, 1, "") = "F" Then          'Fileman Direct Read
                                sRPC = MakeBMXADOSS(sRead, GetTableName(sC), "", "B", "", "", 9999999, "", "", "", "", "")
                                CheckTable(sTablePass, sOption, 2, False)
                            ElseIf GetPiece(sR, R, 1, "") = "S" Then      'S^Subscript Direct Read
                                sRPC = nsbmxadoss(sC, "", "B", "", "", 9999999, "", "", "", "", "")                                        'Using NS, ^Subscript Nested Loop
                                CheckTable(sTablePass, sOption, 2, False)
                            ElseIf GetPiece(sR, R, 1, "") = "R" Then      'R^RPC
                                sRPC = sC
                                If sRPC = "BNI GET SITE COMMUNITIES" Then
                                    sRPC = sRPC & U & DUZ2
                                ElseIf sRPC = "BNI GET ALL PROVIDERS" Then
                                    sRPC = sRPC & U & 1
                                End If
                                CheckTable(sTablePass, sOption, 2, False)
                            End If
                            For intLI = 1 To 99
                                ' Slots 1 to 99 of this selection's sSubSelect entries are emptied
                                ' before the pop-up, so earlier picks for the same item do not
                                ' remain.
                                sSubSelect(sSelectionOn, intLI) = ""                 'Clear Selected Items
                            Next
                            ' Passing sTablePass as the table override means the pop-up uses the
                            ' "Value" table instead of the one GetTableName finds for the item
                            ' text.
                            DoPopUp(sSelectionOnText, sSelectionOnText, sSelectionOnText, sSelectionOnText & " Selected", Nothing, True, False, False, _
                                    "", True, "", "", False, False, False, sTablePass, "", False)

                        ElseIf sT = "R" Then
                            ' Same flow as Q except that the site-communities call gets "^" and
                            ' sCPHDSiteIEN appended and the providers call gets nothing added.
                            sSelectionOn = GetRowValue(nR, "GeneralRetrievalItemsRecordSelect", "BMXIEN")
                            sSelectionOnText = GetRowValue(nR, "GeneralRetrievalItemsRecordSelect", "ITEMS")
                            sR = GetRowValue(nR, "GeneralRetrievalItemsRecordSelect", "CALL")
                            sC = GetPiece(sR, R, 2, "")
                            If GetPiece(sR, R, 1, "") = "F" Then          'Fileman Direct Read
                                sRPC = MakeBMXADOSS(sRead, GetTableName(sC), "", "B", "", "", 9999999, "", "", "", "", "")
                                CheckTable(sTablePass, sOption, 2, False)
                            ElseIf GetPiece(sR, R, 1, "") = "S" Then      'S^Subscript Direct Read
                                sRPC = nsbmxadoss(sC, "", "B", "", "", 9999999, "", "", "", "", "")                                        'Using NS, ^Subscript Nested Loop
                                CheckTable(sTablePass, sOption, 2, False)
                            ElseIf GetPiece(sR, R, 1, "") = "R" Then      'R^RPC
                                sRPC = sC
                                If sRPC = "BNI GET SITE COMMUNITIES" Then sRPC = sRPC & "^" & sCPHDSiteIEN
                                CheckTable(sTablePass, sOption, 2, False)
                            End If
                            For intLI = 1 To 99
                                sSubSelect(sSelectionOn, intLI) = ""                 'Clear Selected Items
                            Next
                            DoPopUp(sSelectionOnText, sSelectionOnText, sSelectionOnText, sSelectionOnText & " Selected", Nothing, True, False, False, _
                                    "", True, "", "", False, False, False, sTablePass, "", False)

                        ElseIf sT = "D" Then
                            sSelectionOn = GetRowValue(nR, "GeneralRetrievalItemsRecordSelect", "BMXIEN")
                            sSelectionOnText = GetRowValue(nR, "GeneralRetrievalItemsRecordSelect", "ITEMS")
                            ' sSelectionOn and sSelectionOnText are set before the dialog opens,
                            ' and ShowDialog makes the loop wait until it closes.
                            Dim frmBeginEndDate As New frmGenBeginEndDate()
                            frmBeginEndDate.ShowDialog()
                        ElseIf sT = "N" Then
                            sSelectionOn = GetRowValue(nR, "GeneralRetrievalItemsRecordSelect", "BMXIEN")
                            sSelectionOnText = GetRowValue(nR, "GeneralRetrievalItemsRecordSelect", "ITEMS")
                            Dim frmNumeric As New frmGenNumeric()
                            frmNumeric.ShowDialog()

                        End If
                    End If
                End If

            Next intR
            ' Reached only after all 99 slots are walked without a missing row.
            Close()
        Catch ex As Exception
            GenericError(ex, "Error Finding General Retrieval Item Record")
        End Try
    End Sub

    ''' <summary>
    ''' Finds column sCn by name in table sTb and returns row nR's value there, or "" when no column
    ''' has that name; an nR outside the rows throws to the caller.
    ''' </summary>
    Private Function GetRowValue(ByVal nR As Integer, ByVal sTb As String, ByVal sCn As String) As String
        Dim Tbl As DataTable = dsDataSet.Tables(sTb)
        Dim row As DataRow = Tbl.Rows(nR)
        For Each Col As DataColumn In Tbl.Columns
            If Col.ColumnName = sCn Then Return row(Col)
        Next
        Return ""               'Error Trap
    End Function

    ''' <summary>
    ''' Copies its arguments into shared variables and then shows frmPopUpTable modally, so every
    ''' value is in place before ShowDialog and this method returns only when that dialog closes.
    ''' The table name comes from GetTableName(sFileNumber) unless sTableOver is non-empty, which
    ''' replaces it.
    ''' </summary>
    Private Sub DoPopUp(ByVal sFileNumber As String, ByVal sPutg As String, ByVal sPutt As String, ByVal sPuts As String, _
           Optional ByVal sField As ListView = Nothing, _
           Optional ByVal bT As Boolean = True, Optional ByVal bO As Boolean = False, Optional ByVal bSit As Boolean = False, _
           Optional ByVal sSit As String = "", Optional ByVal bPre As Boolean = True, Optional ByVal sCn As String = "", _
           Optional ByVal sVl As String = "", Optional ByVal bI As Boolean = False, _
           Optional ByVal bSi As Boolean = False, Optional ByVal bSien As Boolean = False, _
           Optional ByVal sTableOver As String = "", Optional ByVal sIndP As String = "", Optional ByVal bDs As Boolean = False)

        'Add Text will have subscript value appended to field
        'Just text to  text box will have only text, not appended with subscript value
        bOtherEnabled = False : bOneOnly = bO : bText = bT : bSelectedItemTable = bSit
        bPreLoadTable = bPre
        sSelectedItemTable = sSit : sPopUpTableGroupBoxText = sPutg
        sPopUpTableTitle = sPutt : sPopUpTableSelectedItems = sPuts : sColumnName = sCn
        bDisableSearch = bDs
        sTableNameFind = GetTableName(sFileNumber)
        If sTableOver <> "" Then                     'Gets all entries from file
            sTableNameFind = sTableOver
        End If
        Dim frmPopUpTable As New frmPopUpTable()
        frmPopUpTable.ShowDialog()

    End Sub

    ''' <summary>
    ''' Closes at once when the status text shows this form was saved; otherwise the user is asked
    ''' first.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If sbrStatus.Text = Text & " Saved" Then Close() : Exit Sub     'Changes Saved, close form, otherwise ask
        Dim sAns As String = MessageBox.Show("There is Unsaved Data on the Form, continue?", "Unsaved", MessageBoxButtons.YesNo)
        ' Any answer but No closes the form without saving.
        If sAns = vbNo Then
            'Stay on form
        Else
            Close()
        End If
    End Sub
End Class
