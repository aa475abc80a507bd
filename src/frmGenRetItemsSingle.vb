''' <summary>
''' Pop-up picker that lets the user find one row of a lookup table and hands the chosen row back
''' through shared fields on BniLib. In pre-load mode the rows come from a table already held in
''' BniLib.dsDataSet, and Search steps through them locally with Find Next. Otherwise Search sends a
''' Begin/End range and a row limit to the server over BMXNet and shows the page that comes back. A
''' nonzero fmSeed on that result enables More, which passes the seed and the saved cross reference
''' back to get the following page. Picking a row copies its text and columns into BniLib, sets
''' bSaved and closes the form.
''' </summary>
Public Class frmGenRetItemsSingle
    Private bSearchButtonUsed As Boolean = False
    ''' <summary>
    ''' Index of the last Find Next hit in lvwTable, or -1 so that the next local search starts at
    ''' the first row; it is reset whenever the Begin text changes or a search finds nothing.
    ''' </summary>
    Private nItemOn As Integer = -1
    ' The cross reference of the last search, which More pages on.
    Private sCrossReference As String = "B"

    ''' <summary>
    ''' Reads the pop-up settings the caller left in BniLib. bSaved starts False and only a row
    ''' selection sets it True, so closing the form any other way leaves it False.
    ''' </summary>
    Private Sub frmGenRetItemsSingle_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BniLib.bSaved = False
        Me.gbTable.Text = BniLib.sPopUpTableGroupBoxText
        Me.Text = BniLib.sPopUpTableTitle
        LoadRecordBox()

        ' Pre-load mode searches rows already held locally, so the server range, the row limit and
        ' the paging controls are hidden.
        If BniLib.bPreLoadTable Then
            Me.lblEndString.Visible = False
            Me.txtEndSearch.Visible = False
            Me.cbRecords.Visible = False
            Me.cmdMore.Visible = False
            DoTablePopulate(BniLib.sPopUpTableTitle, BniLib.sPopUpTableGroupBoxText)
        End If

        Me.gbTableSearch.Visible = False

        If BniLib.bShowCancelButton Then
        End If
        Me.txtBeginSearch.Focus()
    End Sub

    ''' <summary>
    ''' Fills the row-limit choices that are sent as the maximum with each server search. The
    ''' default of 100 is assigned as a number and shown as the text "100"; "Unlimited" is turned
    ''' into 99999999 when the call is built.
    ''' </summary>
    Private Sub LoadRecordBox()
        With Me.cbRecords.Items
            .Add("10")
            .Add("25")
            .Add("50")
            .Add("100")
            .Add("200")
            .Add("500")
            .Add("1000")
            .Add("Unlimited")
        End With
        Me.cbRecords.Text = 100
    End Sub

    ''' <summary>
    ''' Do pre-load population
    ''' </summary>
    Private Sub DoTablePopulate(ByVal sPtt As String, ByVal sPtgn As String)
        Me.Text = sPtt
        With Me.lvwTable
            .Text = BniLib.sPopUpTableGroupBoxText
            Try
                ' PopulateListBox catches and reports its own errors in a message box, so a
                ' missing table shows that message rather than the one below.
                PopulateListBox(BniLib.sTablePass, Me.lvwTable)
            Catch ex As Exception
                clsRPMSUtil.GenericError(ex, "Trying to Load Table: " & BniLib.sPopUpTableTitle)
            End Try
        End With
    End Sub


    Private Sub LoadSchema()
    End Sub

    ''' <summary>
    ''' Rebuilds the list view from a DataTable in BniLib.dsDataSet. Each row's first column becomes
    ''' the item text and the other columns become its subitems in column order, so subitem 1 is the
    ''' second column. A table name that is not in the dataset gives Nothing here and ends in the
    ''' error message below.
    ''' </summary>
    Private Sub PopulateListBox(ByVal sTable As String, ByVal ListView As ListView)
        Try
            ListView.Columns.Clear()
            ListView.Items.Clear()

            ListView.Tag = sTable  ''Setting table name to Tag property
            Dim oCol As DataColumn
            Dim oRow As DataRow
            Dim oTable As DataTable
            oTable = BniLib.dsDataSet.Tables(sTable)

            For Each oCol In oTable.Columns
                ' The BMXIEN, Other, TYPE, CALL and CW columns get width 0, so they stay in each
                ' row but cannot be seen; all other columns are 200 wide.
                If oCol.ColumnName = "BMXIEN" Then
                    ListView.Columns.Add(oCol.ColumnName, 0, HorizontalAlignment.Left)
                ElseIf oCol.ColumnName = "Other" Then
                    ListView.Columns.Add(oCol.ColumnName, 0, HorizontalAlignment.Left)
                ElseIf oCol.ColumnName = "TYPE" Then
                    ListView.Columns.Add(oCol.ColumnName, 0, HorizontalAlignment.Left)
                ElseIf oCol.ColumnName = "CALL" Then
                    ListView.Columns.Add(oCol.ColumnName, 0, HorizontalAlignment.Left)
                ElseIf oCol.ColumnName = "CW" Then
                    ListView.Columns.Add(oCol.ColumnName, 0, HorizontalAlignment.Left)
                Else
                    ListView.Columns.Add(oCol.ColumnName, 200, HorizontalAlignment.Left)  ''Populating Columns of Listview with DataTable Columns and widths
                End If
            Next
            '       Populate the records into the Listview
            Dim oArr(oTable.Columns.Count) As String  ''To contain number of columns.
            ' oArr has one more slot than there are columns, because a VB array size is an upper
            ' index. iRowCtr fills it for each row and is reset afterwards. Items(iRecordCtr)
            ' finds the row just added only because the list was cleared above, which keeps item
            ' indexes equal to the row counter.
            Dim iRowCtr As Integer = 0
            Dim iRecordCtr As Integer = 0
            For Each oRow In oTable.Rows
                For Each oCol In oTable.Columns
                    ' A DBNull cell becomes an empty string.
                    oArr(iRowCtr) = oRow(oCol).ToString '     ''Adding Datarow items into Array -- with index (iRowCtr)
                    iRowCtr = iRowCtr + 1        ''Increment iRowCtr while adding array items.
                Next
                ListView.Items.Add(oArr(0))    ''Adding the DataTable item ( whole row) into ListView
                For iCtr As Integer = 1 To oTable.Columns.Count - 1 '' Adding Subitems in Listview
                    ListView.Items(iRecordCtr).SubItems.Add(oArr(iCtr))  ''Adding Array items into Listview Subitems
                Next
                iRowCtr = 0
                iRecordCtr = iRecordCtr + 1
            Next
        Catch ex As Exception
            MsgBox("Error Loading ListBox, Error: " & ex.Message, vbCritical)
        End Try
    End Sub

    ''' <summary>
    ''' Local Find Next over the pre-loaded rows. It compares the start of subitem 1, the table's
    ''' second column, with the Begin text. Example: Begin "ASP" matches "ASPIRIN" because Mid takes
    ''' its first 3 characters; a cell shorter than the search text cannot match.
    ''' </summary>
    Private Sub DoSearchLoadedTable() ''Searches through Listview 
        bSearchButtonUsed = True

        If Me.lvwTable.Items.Count = 0 Then
            MessageBox.Show("There are no items to search", "None", MessageBoxButtons.OK)
            Exit Sub
        End If
        If Me.txtBeginSearch.Text = "" Then
            MessageBox.Show("Search string is empty", "Required", MessageBoxButtons.OK)
            Exit Sub
        End If

        ' The caption change shows that further clicks continue the same search instead of
        ' starting over.
        cmdSearch.Text = "Find Next"
        gbTableSearch.Focus()
        lvwTable.Focus()
        Dim idx, csv, cnt, st As Integer
        Dim sSearchMatch As String = Me.txtBeginSearch.Text
        csv = Len(Me.txtBeginSearch.Text)
        st = 0
        ' Find Next resumes one row past the last hit. -1 means start from the top.
        If nItemOn >= 0 Then
            st = nItemOn + 1
            ' Clears the highlight left on the previous hit before the scan moves past it.
            If lvwTable.Items(nItemOn).Selected Then
                lvwTable.Items(nItemOn).Selected = False
            End If
        End If
        cnt = lvwTable.Items.Count
        Try
            For idx = st To cnt - 1
                ' A row with only one column has no subitem 1; the exception that follows is
                ' reported by GenericError below.
                If Mid(lvwTable.Items(idx).SubItems(1).Text, 1, csv) = sSearchMatch Then
                    ' The hit is scrolled into view and remembered but not selected. Selecting a
                    ' row runs lvwTable_SelectedIndexChanged, which records the row and closes the
                    ' form.
                    lvwTable.Items(idx).EnsureVisible()
                    nItemOn = lvwTable.Items(idx).Index
                    Exit Sub
                End If

            Next idx
            ' A completed loop leaves idx equal to cnt, so reaching here means no row matched. The
            ' next search starts from the top again.
            If idx >= cnt Then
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
    ''' With a pre-loaded table this only searches locally. Otherwise it checks the range, calls the
    ''' server and replaces the list with the page that comes back.
    ''' </summary>
    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click

        If BniLib.bPreLoadTable Then
            DoSearchLoadedTable()
            Exit Sub
        End If

        If Me.txtBeginSearch.Text = "" Then
            ' MessageBox.Show returns a DialogResult, and its No value equals vbNo, so this
            ' comparison works.
            Dim ans As Integer = MessageBox.Show("Do you wish to load the entire table, it could take a few moments?", "Are You Sure?", MessageBoxButtons.YesNo)
            If ans = vbNo Then
                Exit Sub
            End If

        End If
        Dim sBseed As String = Me.txtBeginSearch.Text
        Dim sEseed As String = Me.txtEndSearch.Text
        If sEseed = "" And sBseed <> "" Then
            ' An empty End defaults to Begin plus "Z" to bound the range. Example: "ASP" searches
            ' "ASP" through "ASPZ". An empty Begin, confirmed above, loads the entire table.
            sEseed = sBseed & "Z"
        End If
        ' This check runs after the prompt above, so every search sent to the server has a Begin
        ' of at least 3 characters, or none for the entire table.
        If Len(sBseed) < 3 And sBseed <> "" Then
            MessageBox.Show("Search must be at least 3 characters", "Required", MessageBoxButtons.OK)
            Exit Sub
        End If
        If Len(sEseed) < Len(sBseed) Then
            MessageBox.Show("End Search string must coincide with Begin Search string", "Error", MessageBoxButtons.OK)
            Exit Sub
        Else

            Dim sMax As String = Me.cbRecords.Text
            If sMax = "Unlimited" Then
                sMax = "99999999"
            End If
            BniLib.sTablePass = "TemporarySearch"
            ' An unset cross reference falls back to "B". The value is copied into sCrossReference
            ' because the shared field is put back to "B" when the search ends, and More must page
            ' on the same cross reference.
            If BniLib.sLookupCrossReference = "" Then
                BniLib.sLookupCrossReference = "B"
            End If
            sCrossReference = BniLib.sLookupCrossReference
            Try
                BniLib.sBMXADOSSCall = ""

                ' The third argument, empty here, is the resume seed; More passes the saved fmSeed
                ' in that place to get the later pages.
                BniLib.sBMXADOSSCall = clsRPMSFunction.MakeBMXADOSS(BniLib.sRead, BniLib.sTableNameFind, "", BniLib.sLookupCrossReference, sBseed, sEseed, sMax, "", "", "", "", "")

                BniLib.mAdo = New GalvoZa.BMXNet.BMXNetConnection(BniLib.ml.bmxNetLib)
                Dim oda As New GalvoZa.BMXNet.BMXNetDataAdapter
                Dim ocmd As GalvoZa.BMXNet.BMXNetCommand = BniLib.mAdo.CreateCommand
                ocmd.CommandText = BniLib.sBMXADOSSCall
                oda.SelectCommand = ocmd
                Dim ds As New Data.DataSet
                oda.Fill(ds)
                Dim dT As DataTable = ds.Tables(0)
                ' The server reports whether more rows remain through the fmSeed extended
                ' property. A nonzero value enables More and disables Search, so the user pages on
                ' until a change to the Begin text or the row limit enables Search again.
                BniLib.pc = dT.ExtendedProperties
                BniLib.sMoreData = BniLib.pc("fmSeed")
                If BniLib.sMoreData <> 0 Then
                    Me.cmdMore.Enabled = True
                    Me.cmdSearch.Enabled = False
                End If
                With Me.lvwTable
                    .Columns.Clear()
                    .Items.Clear()

                    For Each oCol As DataColumn In dT.Columns
                        ' BMXIEN stays as a hidden column of width 0; the other columns are 150
                        ' wide, not the 200 used for pre-loaded tables.
                        If oCol.ColumnName = "BMXIEN" Then
                            .Columns.Add(oCol.ColumnName, 0, HorizontalAlignment.Left)
                        Else
                            .Columns.Add(oCol.ColumnName, 150, HorizontalAlignment.Left)
                        End If

                    Next
                    'Populate the records into the Listview
                    Dim oArr(dT.Columns.Count) As String  ''To contain number of columns.
                    ' Same row copy as in PopulateListBox: column 0 becomes the item text and the
                    ' rest become subitems. Items(iRecordCtr) matches the row just added because
                    ' the list was cleared above.
                    Dim iRowCtr As Integer = 0
                    Dim iRecordCtr As Integer = 0
                    For Each oRow As DataRow In dT.Rows
                        For Each oCol As DataColumn In dT.Columns
                            oArr(iRowCtr) = oRow(oCol).ToString '     ''Adding Datarow items into Array -- with index (iRowCtr)
                            iRowCtr = iRowCtr + 1        ''Increment iRowCtr while adding array items.
                        Next
                        .Items.Add(oArr(0))    ''Adding the DataTable item ( whole row) into ListView
                        For iCtr As Integer = 1 To dT.Columns.Count - 1 '' Adding Subitems in Listview
                            .Items(iRecordCtr).SubItems.Add(oArr(iCtr))  ''Adding Array items into Listview Subitems
                        Next
                        iRowCtr = 0
                        iRecordCtr = iRecordCtr + 1
                    Next
                End With
            Catch ex As Exception
                clsRPMSUtil.GenericError(ex, BniLib.sBMXADOSSCall)
            End Try
        End If
        ' Runs after every server search, failed ones included, so the next lookup starts on "B"
        ' unless the caller sets another. The validation exits above skip this line.
        BniLib.sLookupCrossReference = "B"
    End Sub

    Private Sub txtBeginSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBeginSearch.TextChanged
        ' A new search text is searched for from the top.
        nItemOn = -1
        ' Typing a new Begin clears End, so the default Begin-plus-Z range applies again, and
        ' drops any paging from the last search. Clearing Begin to empty leaves the buttons as
        ' they were.
        If Me.txtBeginSearch.Text <> "" Then
            txtEndSearch.Text = ""
            Me.cmdSearch.Enabled = True
            Me.cmdMore.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Fetches the next page of the last server search. It repeats the Search checks on the current
    ''' text boxes, then passes the saved fmSeed and sCrossReference.
    ''' </summary>
    Private Sub cmdMore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMore.Click
        Dim sBseed As String = Me.txtBeginSearch.Text
        Dim sEseed As String = Me.txtEndSearch.Text
        If Len(sBseed) < 3 And sBseed <> "" Then
            MessageBox.Show("Search must be at least 3 characters", "Required", MessageBoxButtons.OK)
            Exit Sub
        End If
        If sEseed = "" And sBseed <> "" Then
            sEseed = Me.txtBeginSearch.Text & "Z"
        End If
        If Len(sEseed) < Len(sBseed) Then
            MessageBox.Show("End Search string must coincide with Begin Search string", "Error", MessageBoxButtons.OK)
            Exit Sub
        End If
        Dim sMax As String = Me.cbRecords.Text
        If sMax = "Unlimited" Then sMax = "99999999"
        Try
            BniLib.sBMXADOSSCall = ""

            ' The saved fmSeed is passed back so the server resumes after the last page, on the
            ' search's cross reference. Each page replaces the list, so earlier rows are not kept.
            BniLib.sBMXADOSSCall = clsRPMSFunction.MakeBMXADOSS(BniLib.sRead, BniLib.sTableNameFind, BniLib.sMoreData, sCrossReference, sBseed, sEseed, sMax, "", "", "", "", "")

            BniLib.mAdo = New GalvoZa.BMXNet.BMXNetConnection(BniLib.ml.bmxNetLib)
            Dim oda As New GalvoZa.BMXNet.BMXNetDataAdapter
            Dim ocmd As GalvoZa.BMXNet.BMXNetCommand = BniLib.mAdo.CreateCommand
            ocmd.CommandText = BniLib.sBMXADOSSCall
            oda.SelectCommand = ocmd
            Dim ds As New Data.DataSet
            oda.Fill(ds)
            Dim dT As DataTable = ds.Tables(0)
            BniLib.pc = dT.ExtendedProperties
            BniLib.sMoreData = BniLib.pc("fmSeed")
            ' When fmSeed comes back as 0, no rows remain, so More is turned off and Search is
            ' turned back on.
            If BniLib.sMoreData <> 0 Then
                Me.cmdMore.Enabled = True
            Else
                Me.cmdSearch.Enabled = True
                Me.cmdMore.Enabled = False
            End If
            With Me.lvwTable
                .Columns.Clear()
                .Items.Clear()

                For Each oCol As DataColumn In dT.Columns
                    If oCol.ColumnName = "BMXIEN" Then
                        .Columns.Add(oCol.ColumnName, 0, HorizontalAlignment.Left)
                    Else
                        .Columns.Add(oCol.ColumnName, 150, HorizontalAlignment.Left)
                    End If

                Next
                ''Populate the records into the Listview
                Dim oArr(dT.Columns.Count) As String  ''To contain number of columns.
                Dim iRowCtr As Integer = 0
                Dim iRecordCtr As Integer = 0
                For Each oRow As DataRow In dT.Rows
                    For Each oCol As DataColumn In dT.Columns
                        oArr(iRowCtr) = oRow(oCol).ToString '     ''Adding Datarow items into Array -- with index (iRowCtr)
                        iRowCtr = iRowCtr + 1        ''Increment iRowCtr while adding array items.
                    Next
                    .Items.Add(oArr(0))    ''Adding the DataTable item ( whole row) into ListView
                    For iCtr As Integer = 1 To dT.Columns.Count - 1 '' Adding Subitems in Listview
                        .Items(iRecordCtr).SubItems.Add(oArr(iCtr))  ''Adding Array items into Listview Subitems
                    Next
                    iRowCtr = 0
                    iRecordCtr = iRecordCtr + 1
                Next
            End With
        Catch ex As Exception
            clsRPMSUtil.GenericError(ex, BniLib.sBMXADOSSCall)
        End Try

    End Sub

    ''' <summary>
    ''' A new row limit enables Search again, even while paging with More, so the search can be run
    ''' again with that limit.
    ''' </summary>
    Private Sub cbRecords_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbRecords.SelectedIndexChanged
        If Me.cmdSearch.Enabled = False Then
            Me.cmdSearch.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' Runs whenever the selection changes, so a single click on a row ends the pop-up. For each
    ''' selected row it sets bSaved and bSortRecordsSelected, copies the item text into
    ''' sGenRetSortSelect and sSortSelected, and copies subitem 1 into sSortSelectedText, which
    ''' needs at least two columns.
    ''' </summary>
    Private Sub lvwTable_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwTable.SelectedIndexChanged
        BniLib.sSelectedItemString = ""
        Dim SelItem As ListViewItem
        Dim iCtr As Integer
        Dim sSelItemIen As String

        With Me.lvwTable

            Dim arr(.Items.Count - 1) As String
            iCtr = 0
            For Each SelItem In .SelectedItems
                ' SubItems.Count includes the item's own text, so the loop below covers subitems 1
                ' to Count-1, the row's other columns.
                sSelItemIen = SelItem.SubItems.Count
                arr(iCtr) = SelItem.Text
                iCtr = iCtr + 1
                ' With bText set, sSelectedItemString is the whole row joined by BniLib.R.
                ' Example: item "12" with subitems "ASPIRIN" and "TAB" gives "12", R, "ASPIRIN",
                ' R, "TAB". Each selected row overwrites the string.
                If BniLib.bText = True Then
                    BniLib.bSaved = True
                    Dim nCnt As Integer = 0
                    Dim sSelectedItem As String = ""
                    BniLib.bSortRecordsSelected = True
                    BniLib.sSelectedItemString = SelItem.Text()
                    BniLib.sGenRetSortSelect = SelItem.Text()
                    BniLib.sSortSelected = SelItem.Text()
                    BniLib.sSortSelectedText = SelItem.SubItems.Item(1).Text()
                    For nCnt = 1 To sSelItemIen - 1
                        sSelectedItem = sSelectedItem & BniLib.R & SelItem.SubItems.Item(nCnt).Text()
                    Next nCnt
                    BniLib.sSelectedItemString = BniLib.sSelectedItemString & sSelectedItem
                Else
                    ' Otherwise only the item text is kept, followed by BniLib.R and whatever the
                    ' string already held. With one selected row that is empty after the reset
                    ' above, so "12" gives "12" then R.
                    BniLib.bSaved = True
                    BniLib.bSortRecordsSelected = True
                    BniLib.sGenRetSortSelect = SelItem.Text()
                    BniLib.sSortSelected = SelItem.Text()
                    BniLib.sSortSelectedText = SelItem.SubItems.Item(1).Text()

                    BniLib.sSelectedItemString = SelItem.Text() & BniLib.R & BniLib.sSelectedItemString
                End If


            Next
        End With

        ' The form closes even when the change left no row selected; in that case the loop does
        ' nothing and bSaved stays False.
        Me.Close()

    End Sub

End Class
