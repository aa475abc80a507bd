''' <summary>
''' Lists the current user's CPHD activity records in a list view and lets the user add, edit,
''' delete or display them. DoRefresh drives every reload: LoadRecordTable sets the shared BniLib
''' request fields and calls clsRPMSData.CheckTable, and then LoadListView rebuilds the rows from
''' the "CPHD Record" table in BniLib.dsDataSet. Editing follows selection, while delete and display
''' act on the checked items. Data passes to the frmCPHAD and frmResult dialogs only through BniLib
''' fields, such as DataMode, sRPC and the record values, which are set before each dialog is
''' created. After the Add, Edit and Delete actions the list is reloaded.
''' </summary>
Public Class frmCPHADSelector

    Private Sub frmCPHADSelector_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Headers must exist before DoRefresh adds sub-items, because the list is rebuilt against
        ' this column layout.
        LoadHeaders()              'load the listview column header
        DoRefresh()                'Load the list view using the LoadList function
    End Sub

    Private Sub LoadHeaders()
        With lvwCPHAD.Columns
            .Clear()
            ' The untitled narrow first column shows the item text, which LoadListView fills with
            ' the record's BMXIEN value; the later handlers read that value back as the record
            ' key.
            .Add("", 20, HorizontalAlignment.Left)
            .Add("Date", 75, HorizontalAlignment.Left)
            .Add("Provider", 50, HorizontalAlignment.Left)
            .Add("Time", 50, HorizontalAlignment.Left)
            .Add("General Health", 180, HorizontalAlignment.Left)
            .Add("Spec Health Topic", 225, HorizontalAlignment.Left)
            .Add("Activity", 175, HorizontalAlignment.Left)
            .Add("Setting", 125, HorizontalAlignment.Left)
        End With
    End Sub

    ''' <summary>
    ''' The table is fetched again before the list is rebuilt, so the list never shows rows older
    ''' than the last server call.
    ''' </summary>
    Private Sub DoRefresh()
        LoadRecordTable()
        LoadListView()
    End Sub


    Private Sub LoadRecordTable() 'This selects the CPH non/visit that needs to be entered or edited
        Try

            'get the cphd activity record for this user
            BniLib.sRPC = "BNI GET ACTIVITY RECORDS" & "^" & BniLib.DUZ2
            BniLib.sOption = "Generic"
            ' LoadListView and the selection handler read the dataset table under this same name.
            BniLib.sTablePass = "CPHD Record"
            clsRPMSData.CheckTable(BniLib.sTablePass, BniLib.sOption, 2, False)

        Catch ex As Exception
            clsRPMSUtil.GenericError(ex, BniLib.sRPC)
        End Try
    End Sub

    Private Sub LoadListView()
        ' Drow is the index of the list item made for the current row. It only advances once per
        ' table row.
        Dim Drow As Integer = 0
        lvwCPHAD.Items.Clear()
        Try

            Dim Tbl As DataTable = BniLib.dsDataSet.Tables("CPHD Record")
            Dim Drw As DataRow
            ' Sub-items are added in the table's column order, not in header order, so columns
            ' line up only if the table lists these fields in the same order as LoadHeaders.
            ' BMXIEN must come before them, because Items(Drow) does not exist until it is added.
            For Each Drw In Tbl.Rows
                Dim Col As DataColumn
                For Each Col In Tbl.Columns
                    If Col.ColumnName = "BMXIEN" Then
                        lvwCPHAD.Items.Add(Drw(Col))
                    ElseIf Col.ColumnName = "Date of Activity" Then
                        lvwCPHAD.Items(Drow).SubItems.Add(clsRPMSDate.IFMtoVBDateConverter(CStr(Drw(Col))))
                    ElseIf Col.ColumnName = "Provider" Then
                        lvwCPHAD.Items(Drow).SubItems.Add(Drw(Col))
                    ElseIf Col.ColumnName = "Total Time Spent" Then
                        lvwCPHAD.Items(Drow).SubItems.Add(Drw(Col))
                    ElseIf Col.ColumnName = "General Health Concern" Then
                        ' Only the second piece of the value, split on BniLib.R, is shown. An
                        ' empty string is the fallback argument passed to GetPiece.
                        lvwCPHAD.Items(Drow).SubItems.Add(clsRPMSFunction.GetPiece(CStr(Drw(Col)), BniLib.R, 2, ""))
                    ElseIf Col.ColumnName = "Specific Health Topic" Then
                        lvwCPHAD.Items(Drow).SubItems.Add(clsRPMSFunction.GetPiece(CStr(Drw(Col)), BniLib.R, 2, ""))
                    ElseIf Col.ColumnName = "Type of Activity" Then
                        lvwCPHAD.Items(Drow).SubItems.Add(clsRPMSFunction.GetPiece(CStr(Drw(Col)), BniLib.R, 2, ""))
                    ElseIf Col.ColumnName = "Activity Setting" Then
                        lvwCPHAD.Items(Drow).SubItems.Add(clsRPMSFunction.GetPiece(CStr(Drw(Col)), BniLib.R, 2, ""))
                    End If
                Next
                Drow = Drow + 1
            Next
        Catch ex As Exception
            clsRPMSUtil.GenericError(ex, BniLib.sRPC)
        End Try
    End Sub

    Private Sub lvwCPHAD_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwCPHAD.SelectedIndexChanged
        Dim objDisplayRecord As frmCPHAD
        Dim Tbl As DataTable = BniLib.dsDataSet.Tables("CPHD Record")
        Dim sid As String = ""
        Dim objItem As ListViewItem

        With lvwCPHAD

            ' If several items are selected, the last one wins. If none are, the shared value
            ' keeps whatever it held before, which is empty after each handled edit.
            For Each objItem In .Items
                If objItem.Selected() Then
                    BniLib.sCPHDRecordSelected = objItem.Text
                End If
            Next

        End With

        If BniLib.sCPHDRecordSelected <> "" Then

            ' GetRow gives the row index as a string for the row whose BMXIEN matches. That index
            ' is then used directly in Tbl.Rows.
            sid = clsRPMSFunction.GetRow(BniLib.sCPHDRecordSelected, Tbl.TableName, "BMXIEN")
            If sid <> "" Then
                Dim drw As DataRow = Tbl.Rows(CInt(sid))
                'within the activity record, set each varible to requested response
                Dim Col As DataColumn
                For Each Col In Tbl.Columns
                    If Col.ColumnName = "Date of Activity" Then
                        BniLib.sDateofActivity = clsRPMSDate.IFMtoVBDateConverter(CStr(drw(Col)))
                    ElseIf Col.ColumnName = "Location" Then
                        BniLib.sLocation = CStr(drw(Col))
                    ElseIf Col.ColumnName = "Person Performing Activity" Then
                        BniLib.sPersonPerformingActivity = CStr(drw(Col))
                    ElseIf Col.ColumnName = "Total Time Spent" Then
                        BniLib.sTotalTimeSpent = CStr(drw(Col))
                    ElseIf Col.ColumnName = "General Health Concern" Then
                        BniLib.sGeneralHealthConcern = CStr(drw(Col))
                    ElseIf Col.ColumnName = "Specific Health Topic" Then
                        BniLib.sSpecificHealthTopic = CStr(drw(Col))
                    ElseIf Col.ColumnName = "Type of Activity" Then
                        BniLib.sTypeofActivity = CStr(drw(Col))
                    ElseIf Col.ColumnName = "Group Served" Then
                        BniLib.sGroupServed = CStr(drw(Col))
                    ElseIf Col.ColumnName = "Activity Setting" Then
                        BniLib.sActivitySetting = CStr(drw(Col))
                    ElseIf Col.ColumnName = "Community" Then
                        BniLib.sCommunity = CStr(drw(Col))
                    ElseIf Col.ColumnName = "Travel Time in Minutes" Then
                        BniLib.sTravelTime = CStr(drw(Col))
                    ElseIf Col.ColumnName = "Number Served" Then
                        BniLib.sNumberServed = CStr(drw(Col))
                    ElseIf Col.ColumnName = "General Health Concern (Other)" Then
                        BniLib.sOtherGHC = CStr(drw(Col))
                    ElseIf Col.ColumnName = "Specific Health Topic (Other)" Then
                        BniLib.sOtherSHT = CStr(drw(Col))
                    ElseIf Col.ColumnName = "Type of Activity (Other)" Then
                        BniLib.sOtherToa = CStr(drw(Col))
                    ElseIf Col.ColumnName = "Group Served (Other)" Then
                        BniLib.sOtherGs = CStr(drw(Col))

                    End If
                Next

            End If

            ' DataMode and the record fields are set on BniLib before frmCPHAD is built, so they
            ' are already in place when the dialog opens.
            BniLib.DataMode = "Edit"
            objDisplayRecord = New frmCPHAD

            objDisplayRecord.ShowDialog()
            ' Clearing the key after the modal dialog closes stops the old record from being
            ' reopened later.
            BniLib.sCPHDRecordSelected = ""
            DoRefresh()
        End If

    End Sub

    Private Sub tsbAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAdd.Click
        Dim objAddRecord As frmCPHAD
        ' Add mode opens the same dialog as editing, but skips loading any record fields.
        BniLib.DataMode = "Add"
        objAddRecord = New frmCPHAD
        objAddRecord.ShowDialog()
        DoRefresh()
    End Sub

    Private Sub tsbExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExit.Click
        Me.Close()
    End Sub

    Private Sub tsbDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDelete.Click
        ' The list refreshes even when the delete is cancelled or nothing was checked.
        DoDelete()
        DoRefresh()
    End Sub

    Private Sub DoDelete()
        Dim objItem As ListViewItem
        Dim checkstring As String = ""
        Dim iret As String
        ' Delete works on checked boxes, not on the selection. Each checked BMXIEN is followed by
        ' BniLib.R, so for checked keys 12 and 15 the list is "12", R, "15", R, with a trailing
        ' delimiter.
        For Each objItem In lvwCPHAD.Items
            If objItem.Checked Then
                checkstring = checkstring & objItem.Text & BniLib.R
            End If
        Next
        If checkstring = "" Then
            MessageBox.Show("You did not check any Records to be deleted", "Required", MessageBoxButtons.OK)
            Exit Sub
        End If
        Try
            iret = MessageBox.Show("Are you sure you want to delete?", "Confirm", MessageBoxButtons.YesNo)
            If iret = System.Windows.Forms.DialogResult.No Then       'if user pressed no, return
                Exit Sub
            Else
                ' All checked records go to the server in one call, after the "^".
                BniLib.sRPC = "BNI DELETE CPHD RECORD" & "^" & checkstring
                BniLib.sTablePass = ("DeleteRecords")
                BniLib.sOption = "Generic"
                clsRPMSData.CheckTable(BniLib.sTablePass, BniLib.sOption, 2, False)
            End If
        Catch ex As Exception
            clsRPMSUtil.GenericError(ex, BniLib.sRPC)
        End Try


    End Sub

    Private Sub tsbDisplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDisplay.Click
        Dim objItem As ListViewItem
        Dim checkstring As String = ""
        Dim checkCount As Integer = 0
        Dim objResult As frmResult
        ' checkCount counts every checked item, while checkstring keeps only the last one. So the
        ' count check must come first, to stop a single key being sent when two are checked.
        For Each objItem In lvwCPHAD.Items
            If objItem.Checked Then
                checkCount = checkCount + 1
                checkstring = objItem.Text
            End If
        Next
        If checkCount > 1 Then
            MessageBox.Show("Only one record can be displayed at a time", "Display", MessageBoxButtons.OK)
            Exit Sub
        ElseIf checkstring = "" Then
            MessageBox.Show("You did not check any Records to be display", "Required", MessageBoxButtons.OK)
            Exit Sub
        End If
        Try
            ' sRPC is set before frmResult is created, and that dialog is shown with no other
            ' input from this form.
            BniLib.sRPC = "BNI DISPLAY CPHD RECORD" & "^" & checkstring
            objResult = New frmResult
            objResult.ShowDialog()
        Catch ex As Exception
            clsRPMSUtil.GenericError(ex, BniLib.sRPC)
        End Try
    End Sub


End Class
