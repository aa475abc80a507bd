''' <summary>
''' Screen for editing a taxonomy's item list. The right list holds the taxonomy's items and the
''' left list holds items available from the parent file; Save sends the right list back to the
''' host.
''' </summary>
Public Class frmTax

    Dim dsTerm As New DataSet("TermDataSet")
    Public sReadWrite As String
    Public nPovCount As Integer = 0

    ''' <summary>
    ''' Disables the edit buttons and loads the taxonomy combo before the user can pick anything.
    ''' </summary>
    Private Sub frmTax_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Startup Subrountine when form loads

        System.Windows.Forms.Cursor.Current = BniLib.CursorWait
        sbrStatus.Panels(0).Text = "Form Selected: " + BniLib.sParentForm
        DisableButtons()
        LoadTerms()

        ' now let's change to the default cursor and take our leave:
        System.Windows.Forms.Cursor.Current = BniLib.CursorDefault

    End Sub

    Private Sub DisableButtons()
        'Initialize Buttons at Form's Load
        cmdSingleAdd.Enabled = False
        cmdSingleDelete.Enabled = False
        cmdSave.Enabled = False
        lvwTermAll.MultiSelect = True
        rbPackage.Checked = True
        rbAll.Checked = False
        rbAll.Enabled = False
        ' All is only offered when no package namespace is set.
        If BniLib.sPackageNameSpace = "" Then rbAll.Enabled = True
    End Sub

    Private Sub LoadTerms()
        'Populate Items List View Box and Term Taxonomy Combo Box
        lvwTermAll.Items.Clear()
        lvwTermSel.Items.Clear()
        lvwTermAll.Tag = ""
        lvwTermSel.Tag = ""
        cbTaxonomy.Items.Clear()
        lvwTermAll.Columns.Add("Term", 400, HorizontalAlignment.Left)
        ' The IEN column is given zero width so it stays hidden but still exists as subitem 1 of
        ' each row; cmdSave_Click reads that column to build the save list.
        lvwTermAll.Columns.Add("IEN", 0, HorizontalAlignment.Left)
        lvwTermSel.Columns.Add("Term", 400, HorizontalAlignment.Left)
        lvwTermSel.Columns.Add("IEN", 0, HorizontalAlignment.Left)
        'Fill Combo Box
        BniLib.sRPC = "BNI GET COMMUNITY TAXONOMIES^"
        BniLib.sOption = "Generic"
        BniLib.sTablePass = "Specific Taxonomies"
        ' The three globals are set just before this call, and PopulateComboBox then reads the
        ' table of that same name from BniLib.dsDataSet.
        clsRPMSData.CheckTable(BniLib.sTablePass, BniLib.sOption, 2, False)
        PopulateComboBox(BniLib.sTablePass, cbTaxonomy)
    End Sub


    Private Sub PopulateComboBox(ByVal sTable As String, ByVal ComboBox As System.Windows.Forms.ComboBox)
        'Subroutine to Populate Combo Boxes from Specific Table
        Try
            Dim rsRecs As DataTable
            Dim Row As DataRow
            Dim Column As DataColumn
            ComboBox.Items.Clear()
            rsRecs = BniLib.dsDataSet.Tables(sTable)
            For Each Row In rsRecs.Rows
                For Each Column In rsRecs.Columns
                    ' Every column of every row becomes its own combo entry.
                    ComboBox.Items.Add(Row(Column))
                Next Column
            Next
        Catch ex As Exception
            MsgBox("Error Loading Data from Table " + sTable + ", Error: " + ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds a list view from the table named sTable in BniLib.dsDataSet, one list column per
    ''' table column.
    ''' </summary>
    Private Sub PopulateListBoxTerm(ByVal sTable As String, ByVal ListView As System.Windows.Forms.ListView)
        'Subroutine to Populate Items ListBox List View
        If (ListView.Tag = sTable) Then ' Table Check
            Return
        End If
        Try
            Dim Column As DataColumn
            Dim Row As DataRow
            Dim rsRecs As DataTable
            Dim count As Integer
            Dim secondCount As Integer
            Dim colCount As Integer
            Dim rowData() As String
            Dim col As DataColumn

            ListView.Columns.Clear()
            ListView.Items.Clear()
            ListView.Tag = sTable

            rsRecs = BniLib.dsDataSet.Tables(sTable)

            For Each Column In rsRecs.Columns
                ' BMXIEN is loaded at zero width so users never see it, while its value stays on
                ' the row for saving.
                If Column.ColumnName = "BMXIEN" Then
                    ListView.Columns.Add(Column.ColumnName, 0, HorizontalAlignment.Left)
                Else
                    ListView.Columns.Add(Column.ColumnName, 200, HorizontalAlignment.Left)
                End If
            Next Column

            ListView.Items.Clear()
            ListView.Tag = sTable

            ' ReDim sets the upper bound, so this gives Columns.Count + 1 slots, one more than any
            ' row fills.
            ReDim rowData(rsRecs.Columns.Count)
            count = 0
            secondCount = 0

            For Each Row In rsRecs.Rows

                For Each col In rsRecs.Columns
                    rowData(count) = Row(col)
                    count = count + 1
                Next col

                ' The first column becomes the item text and the rest become subitems. secondCount
                ' indexes the item just added, which only holds because the list was cleared above
                ' and rows are added in order.
                ListView.Items.Add(rowData(0))

                For colCount = 1 To rsRecs.Columns.Count - 1
                    ListView.Items(secondCount).SubItems.Add(rowData(colCount))
                Next colCount

                ' Resets the slot index so every row fills rowData from 0.
                count = 0
                secondCount = secondCount + 1
            Next Row

        Catch ex As Exception
            MsgBox("Error Loading ListBox, Error: " + ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub PopulateListBoxSel(ByVal sTable As String, ByVal ListView As System.Windows.Forms.ListView)
        'Subroutine to Populate Selected ListBox List View
        If (ListView.Tag = sTable) Then ' Table Check
            Return
        End If
        Try
            Dim Column As DataColumn
            Dim Row As DataRow
            Dim rsRecs As DataTable
            Dim count As Integer
            Dim secondCount As Integer
            Dim colCount As Integer
            Dim rowData() As String
            Dim col As DataColumn

            ListView.Columns.Clear()
            ListView.Items.Clear()
            ListView.Tag = sTable

            rsRecs = BniLib.dsDataSet.Tables(sTable)

            For Each Column In rsRecs.Columns
                If Column.ColumnName = "BMXIEN" Then
                    ListView.Columns.Add(Column.ColumnName, 0, HorizontalAlignment.Left)
                Else
                    ListView.Columns.Add(Column.ColumnName, 200, HorizontalAlignment.Left)
                End If
            Next Column

            ListView.Items.Clear()
            ListView.Tag = sTable

            ReDim rowData(rsRecs.Columns.Count)
            count = 0
            secondCount = 0

            For Each Row In rsRecs.Rows

                For Each col In rsRecs.Columns
                    rowData(count) = Row(col)
                    count = count + 1
                Next col

                ListView.Items.Add(rowData(0))

                For colCount = 1 To rsRecs.Columns.Count - 1
                    ListView.Items(secondCount).SubItems.Add(rowData(colCount))
                Next colCount

                count = 0
                secondCount = secondCount + 1
            Next Row

        Catch ex As Exception
            MsgBox("Error Loading ListBox, Error: " + ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Builds one RPC message from the selected taxonomy plus every item in lvwTermSel and sends
    ''' it.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        'Save Taxonomy
        Dim lvItem As ListViewItem
        Dim sTaxpop As String
        Dim sTaxpop1 As String
        Dim sTaxonomy As String
        Dim sTaxFile As String
        Dim sSaveCall As String

        'Get Selected Taxonomy
        sTaxpop = cbTaxonomy.Text
        sTaxonomy = clsRPMSFunction.GetPiece(sTaxpop, "(", 1, "")
        sTaxpop1 = clsRPMSFunction.GetPiece(sTaxpop, "(", 2, "")
        sTaxFile = clsRPMSFunction.GetPiece(clsRPMSFunction.GetPiece(sTaxpop1, "/", 2, ""), "/", 1, "")
        ' The combo text is split the same way as on selection. For "X(A/B/C)" the taxonomy is
        ' "X" and its file the second slash piece, "B". The message starts as
        ' "ATX SAVE TAXONOMY^X", then P, then the file.
        sSaveCall = "ATX SAVE TAXONOMY^" + sTaxonomy + BniLib.P + sTaxFile

        'Assemble RPC Paramters

        'Read Loop through Taxonomy Terms and append them to the sRPC String which be send to the Save Taxonomy RPC
        Try
            For Each lvItem In lvwTermSel.Items
                ' Reads the hidden second column of every row, so each row in lvwTermSel must
                ' carry at least two columns. Only the text before the first "-" is sent.
                sSaveCall = sSaveCall + BniLib.P + clsRPMSFunction.GetPiece(lvItem.SubItems(1).Text, "-", 1, "")
            Next lvItem

            sbrStatus.Panels(1).Text = "Saving..."

            BniLib.sOption = "Generic"
            BniLib.sTablePass = "Result"
            BniLib.sRPC = sSaveCall
            ' Sends the assembled save message through the same table mechanism used for loading,
            ' with its output going to the table "Result".
            clsRPMSData.CheckTable(BniLib.sTablePass, BniLib.sOption, 2, False)  'Create RPC to Save
        Catch ex As Exception
            clsRPMSUtil.GenericError(ex, BniLib.sRPC)
            Exit Sub
        End Try
        sbrStatus.Panels(1).Text = "Saved"
        cmdSave.Enabled = False 'done for now

    End Sub

    Private Sub lvwTermAll_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwTermAll.SelectedIndexChanged
        'Adjust Buttons Based on Read/Write Access
        If sReadWrite = "Read Only" Then
            cmdSingleDelete.Enabled = False
            cmdAllDelete.Enabled = False
        Else
            cmdSingleDelete.Enabled = True
            cmdAllDelete.Enabled = True
        End If

        ' On the POV form the add-all button is switched off whenever the available list's
        ' selection changes.
        If BniLib.sFormTerm = "POV" Then
            cmdAllAdd.Enabled = False
        End If

    End Sub

    Private Sub lvwTermSel_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwTermSel.SelectedIndexChanged
        'Adjust Buttons Based on Read/Write Access
        If sReadWrite = "Read Only" Then
            cmdSingleDelete.Enabled = False
            cmdAllDelete.Enabled = False
        Else
            cmdSingleDelete.Enabled = True
            cmdAllDelete.Enabled = True
        End If
    End Sub

    Private Sub cmdSingleAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSingleAdd.Click
        'Add Single Item to Selected Taxonomy
        Dim lvItem As ListViewItem
        Dim lvSelItem As ListViewItem
        Dim nCount As Integer
        Dim nItemCount As Integer
        Dim nColCount As Integer
        nItemCount = lvwTermAll.Items.Count
        nColCount = lvwTermAll.Columns.Count
        Dim nCount2 As Integer = 0
        nCount = 0
        Dim Exist As Boolean
        Exist = False


        Try
            'For each selected item in the All ListBox, check for duplicates in the Selected ListBox and Add 'em
            For Each lvItem In lvwTermAll.Items
                Exist = False
                If lvItem.Selected Then
                    ' Duplicates are detected by display text only, not by IEN.
                    For Each lvSelItem In lvwTermSel.Items
                        If lvSelItem.Text = lvItem.Text Then
                            Exist = True
                        End If
                    Next
                    If Exist = False Then
                        lvwTermSel.Items.Add(lvItem.Text)
                        Dim newItem As Integer = lvwTermSel.Items.Count
                        ' Copies columns 1 up to the last column of lvwTermAll, so the hidden IEN
                        ' comes across as well.
                        For nCount = 1 To nColCount - 1
                            lvwTermSel.Items(newItem - 1).SubItems.Add(lvItem.SubItems(nCount).Text)
                        Next nCount
                        nCount2 += 1
                    End If
                End If
            Next lvItem
            'as soon as the item is selected, make the Save button available
            cmdSave.Enabled = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK)
        End Try

    End Sub

    Private Sub cmdAllAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAllAdd.Click
        'Add All Selected Items from Items ListBox to Selected ListBox
        Dim lvitem As ListViewItem
        Dim nItemCount As Integer
        nItemCount = lvwTermAll.Items.Count
        For Each lvitem In lvwTermAll.Items
            ' An item already selected is skipped, as > skips it.
            Dim Exist As Boolean = False
            For Each lvSelItem As ListViewItem In lvwTermSel.Items
                If lvSelItem.Text = lvitem.Text Then Exist = True
            Next
            If Not Exist Then lvwTermSel.Items.Add(CType(lvitem.Clone(), ListViewItem))
        Next lvitem
        'as soon as the item is selected, make the Save button available
        cmdSave.Enabled = True
    End Sub

    Private Sub cmdSingleDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSingleDelete.Click
        'Remove Selected Item from Selected ListBox
        Dim lvItem As ListViewItem
        Dim nItemCount As Integer
        nItemCount = lvwTermSel.Items.Count
        For Each lvItem In lvwTermSel.Items
            If lvItem.Selected Then
                lvItem.Remove()
            End If
        Next lvItem
        cmdSave.Enabled = True 'as soon as you delete be sure to enable that save button
    End Sub

    Private Sub cmdAllDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAllDelete.Click
        'Remove All Selected Items from the Selected Listbox
        lvwTermSel.Items.Clear()
        cmdSave.Enabled = True
    End Sub

    Private Sub lvwTermAll_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwTermAll.MouseDown


    End Sub

    Private Sub lvwTermSel_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvwTermSel.DragDrop
        'Create Drag Events
        If sReadWrite = "Read Only" Then
            'user might draggy dragon it, so let's not let 'em. 
        Else
            Dim lvItem As ListViewItem
            Dim nItemCount As Integer
            Dim lvSelItem As ListViewItem
            Dim nCount As Integer
            Dim nColCount As Integer
            nItemCount = lvwTermAll.Items.Count
            nColCount = lvwTermAll.Columns.Count
            Dim nCount2 As Integer = 0
            nCount = 0
            Dim Exist As Boolean
            Exist = False

            'For each selected item in the All ListBox, check for duplicates in the Selected ListBox and Add 'em
            For Each lvItem In lvwTermAll.Items
                Exist = False
                If lvItem.Selected Then
                    For Each lvSelItem In lvwTermSel.Items
                        If lvSelItem.Text = lvItem.Text Then
                            Exist = True
                        End If
                    Next

                    If Exist = False Then
                        lvwTermSel.Items.Add(lvItem.Text)
                        Dim newItem As Integer = lvwTermSel.Items.Count
                        For nCount = 1 To nColCount - 1
                            lvwTermSel.Items(newItem - 1).SubItems.Add(lvItem.SubItems(nCount).Text)
                        Next nCount
                        nCount2 += 1
                    End If
                End If
            Next lvItem

            'as soon as the item is selected, make the Save button available
            cmdSave.Enabled = True

            Dim lvItem2 As ListViewItem
            Dim lvSelItem2 As ListViewItem

            For Each lvItem2 In lvwTermAll.Items
                Exist = False
                If lvItem2.Selected Then
                    For Each lvSelItem2 In lvwTermSel.Items
                        If lvSelItem2.Text = lvItem2.Text Then
                            Exist = True
                        End If
                    Next
                    If Exist = False Then
                        If lvItem2.Selected Then
                            lvwTermSel.Items.Add(lvItem2.Text)
                        End If
                    End If
                End If
            Next lvItem2
            'as soon as the item is selected, make the Save button available
            cmdSave.Enabled = True
        End If
    End Sub

    Private Sub lvwTermAll_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles lvwTermAll.ItemDrag
        ' Only the first selected item travels as drag data. Both drop handlers ignore it and work
        ' from the current selection instead.
        DoDragDrop(lvwTermAll.SelectedItems.Item(0), DragDropEffects.All)
    End Sub

    Private Sub lvwTermSel_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvwTermSel.DragEnter
        If sReadWrite = "Read Only" Then
            'user might draggy dragon it, so let's not let 'em. 
        Else
            ' If Effect is left at None, the drop is refused and DragDrop never fires. This is
            ' what blocks dragging into a read-only taxonomy.
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    Private Sub lvwTermSel_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles lvwTermSel.ItemDrag
        DoDragDrop(lvwTermSel.SelectedItems.Item(0), DragDropEffects.All)
    End Sub

    Private Sub lvwTermAll_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvwTermAll.DragEnter
        e.Effect = DragDropEffects.Copy
    End Sub

    ''' <summary>
    ''' A drop on the available list removes whatever is selected in lvwTermSel. The dragged data is
    ''' not read.
    ''' </summary>
    Private Sub lvwTermAll_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvwTermAll.DragDrop
        'Remove Drag/Drop Items from Selected ListBox
        Dim lvItem As ListViewItem
        For Each lvItem In lvwTermSel.Items
            If lvItem.Selected Then
                lvItem.Remove()
            End If
        Next
        'as soon as the item is selected, make the Save button available
        cmdSave.Enabled = True
    End Sub

    Private Sub rbPackage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPackage.CheckedChanged
        If rbPackage.Checked Then rbAll.Checked = False
    End Sub

    Private Sub rbAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbAll.CheckedChanged
        If rbAll.Checked Then rbPackage.Checked = False
    End Sub

    Private Sub lvwTaxonomy_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        gbTerm.Height = 300
        gbChooseTerm.Visible = False
        gbSelect.Visible = False
        gbSelTerm.Visible = False
        gbTerm.Refresh()
    End Sub

    Private Sub lvwTaxonomy_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        gbTerm.Height = 56
        gbTerm.Refresh()
        gbChooseTerm.Visible = True
        gbSelect.Visible = True
        gbSelTerm.Visible = True
    End Sub

    Private Sub gbTerm_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles gbTerm.MouseEnter
        ' Hides the lists while the taxonomy box is enlarged to 300 so they don't overlap.
        ' MouseLeave sets the height to 56 and shows them again.
        gbTerm.Height = 300
        gbChooseTerm.Visible = False
        gbSelect.Visible = False
        gbSelTerm.Visible = False
        gbTerm.Refresh()
    End Sub

    Private Sub gbTerm_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles gbTerm.MouseLeave
        gbTerm.Height = 56
        gbTerm.Refresh()
        gbChooseTerm.Visible = True
        gbSelect.Visible = True
        gbSelTerm.Visible = True
    End Sub

    Private Sub cbTaxonomy_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbTaxonomy.SelectedIndexChanged
        'When a Taxonomy is Selected, One Must Populate the List View and Check Read/Write Access of User
        Dim sRPC As String = ""
        Dim sTaxpop As String
        Dim sTaxpop1 As String
        Dim sTaxonomy As String
        Dim sTaxFile As String
        Dim sParentFile As String

        'Initialize Variables
        sTaxpop = cbTaxonomy.Text
        ' An empty combo text stops here, before the access state or the buttons change.
        If sTaxpop = "" Then
            MessageBox.Show("You must select a Taxonomy", "Required", MessageBoxButtons.OK)
            Return
        End If
        sTaxonomy = clsRPMSFunction.GetPiece(sTaxpop, "(", 1, "")
        sTaxpop1 = clsRPMSFunction.GetPiece(sTaxpop, "(", 2, "")
        ' In this handler the access text is the first slash piece after "(", and it sets the
        ' form-level sReadWrite that the selection and drag handlers test.
        sReadWrite = clsRPMSFunction.GetPiece(sTaxpop1, "/", 1, "")
        If sReadWrite = "Read Only" Then
            cmdSingleAdd.Enabled = False
            cmdSingleDelete.Enabled = False
            cmdAllAdd.Enabled = False
            cmdAllDelete.Enabled = False
            ' Read-only taxonomies hide Save entirely rather than just disabling it.
            cmdSave.Visible = False
        Else
            cmdSingleAdd.Enabled = True
            cmdSingleDelete.Enabled = True
            cmdAllAdd.Enabled = True
            cmdAllDelete.Enabled = True
            cmdSave.Visible = True
        End If

        ' The second slash piece is passed on as the taxonomy file, and the third, cut at ")", is
        ' the parent file.
        sTaxFile = clsRPMSFunction.GetPiece(clsRPMSFunction.GetPiece(sTaxpop1, "/", 2, ""), "/", 1, "")
        sParentFile = clsRPMSFunction.GetPiece(clsRPMSFunction.GetPiece(sTaxpop1, "/", 3, ""), ")", 1, "")

        Try

            CallProgressBar(sTaxonomy, sReadWrite, sTaxFile, sParentFile)

        Catch ex As Exception
            clsRPMSUtil.GenericError(ex, sRPC)
        End Try

    End Sub

    ''' <summary>
    ''' The globals set here must be assigned before the RPC string below is built, because that
    ''' string reads them.
    ''' </summary>
    Private Sub CallProgressBar(ByVal sTaxName As String, ByVal sReadWrite As String, ByVal sTaxFile As String, ByVal sParentFile As String)
        ' this subroutine loads in the progress bar, but it ALSO initializes the global file variables used by the RPC functions.

        System.Windows.Forms.Cursor.Current = BniLib.CursorWait

        Try

            UpdateStatusBar("Loading ListView Boxes, Stand By...")
            ' make global vars equal to the parm subroutine variables.
            BniLib.sTaxonomyName = sTaxName
            BniLib.sTaxonomyFile = sTaxFile

            'Populate ListBox All from Package/Parent File
            'Only run if a Package++ Taxonomy

            If sParentFile <> "" Then
                BniLib.sRPC = "BNI GET ALL COMM^"
                BniLib.sTablePass = clsRPMSFunction.FileTableMap(sParentFile)
                BniLib.sOption = "Generic"
                clsRPMSData.CheckTable(BniLib.sTablePass, BniLib.sOption, 2, False)
                PopulateListBoxTerm(BniLib.sTablePass, lvwTermAll)
            Else
                lvwTermAll.Items.Clear()
                ' The next taxonomy's parent file list is loaded again.
                lvwTermAll.Tag = ""
            End If

            'Populate ListBox Selected
            BniLib.sOption = "Generic"
            ' For taxonomy name N, file F and namespace S, this gives "BNI GET TAXONOMY^F", then
            ' P, then "S", then P, then "N".
            BniLib.sRPC = "BNI GET TAXONOMY^" + BniLib.sTaxonomyFile + BniLib.P + BniLib.sPackageNameSpace + BniLib.P + BniLib.sTaxonomyName
            'this uses the name of the Taxonomy COLLECTION for the table name.
            BniLib.sTablePass = BniLib.sTaxonomyName
            clsRPMSData.CheckTable(BniLib.sTablePass, BniLib.sOption, 2, False)
            PopulateListBoxSel(BniLib.sTablePass, lvwTermSel)

            UpdateStatusBar("Load Complete")

        Catch ex As Exception
            clsRPMSUtil.GenericError(ex, "Error Loading List View Boxes")
        End Try

        ' let's change it back...
        System.Windows.Forms.Cursor.Current = BniLib.CursorDefault
    End Sub

    Private Sub UpdateStatusBar(ByVal sStatusBarText As String)
        'Status Bar Updating Procedure
        sbrStatus.Panels(0).Text = sStatusBarText
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp.Click

        ' sHelp is set before frmHelp is created, so the help form opens on this screen's topic.
        BniLib.sHelp = "TAX"
        Dim hlpHelp As frmHelp
        hlpHelp = New frmHelp()
        hlpHelp.Show()

    End Sub

    Private Sub tsbAddTax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAddTax.Click
        ' let's add a taxonomy form.
        Dim addTax As New frmAddTax()

        ' With the create form up, you might well create something new. So let's reload the combobox EVERY time you hit the 
        ' close button, just so that if someone adds one in the create form to refresh properly. 
        addTax.ShowDialog()

        ' Reloads the taxonomy combo every time the dialog closes, whether or not a taxonomy was
        ' added.
        LoadTerms()
    End Sub
End Class
