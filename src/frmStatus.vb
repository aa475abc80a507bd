' Shows the current user's report jobs in a list view and lets the user open finished ones or
' delete checked ones on the RPMS server. Each server call sets the shared globals sRPC, sOption
' and sTablePass, then calls clsRPMSData.CheckTable, and the code afterwards reads
' dsDataSet.Tables(sTablePass). Loading, the Refresh button and deletion all go through DoRefresh,
' which rebuilds the list with LoadListBox. Selecting a row picks Word output (DoReport), Excel
' output (DoDelimited) or both, based on the row's output-format column.
Imports System.Data
Imports System.Data.SqlClient
Imports GalvoZa.BMXNet
Public Class frmStatus

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmStatus_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DoRefresh()
    End Sub

    Private Sub LoadListBox(ByVal lvw As ListView)

        'TAKES A TABLE _ LISTS THE COLUMN NAMES AS HEADER AND LOADS DATA IN LIST VIEW

        Dim dc As DataColumn
        Dim dr As DataRow
        ' The table is found by the current value of sTablePass, so this must run right after the
        ' CheckTable call that set it, before any other call changes it.
        Dim tbl As DataTable = dsDataSet.Tables(sTablePass)    'dataset was filled in CheckTable above by running RPC
        Dim intRow As Integer

        'LOAD HEADERS
        lvw.Columns.Clear()
        lvw.Items.Clear()

        For Each dc In tbl.Columns
            ' The BMXIEN column keeps its data but gets a blank 20-pixel header, so it stays
            ' narrow; every other column is 150 pixels wide under its own name.
            If dc.ColumnName = "BMXIEN" Then
                lvw.Columns.Add("", 20, HorizontalAlignment.Left)
            Else
                lvw.Columns.Add(dc.ColumnName, 150, HorizontalAlignment.Left)
            End If
        Next

        'LOAD ITEMS(ROWS)
        Dim sa(tbl.Columns.Count) As String
        ' intCount indexes the row buffer sa. intCount2 tracks the list item just added, which
        ' matches the row number because Items was cleared above.
        Dim intCount As Integer = 0
        Dim intCount2 As Integer = 0

        For Each dr In tbl.Rows
            For Each dc In tbl.Columns
                sa(intCount) = dr(dc).ToString
                intCount += 1
            Next
            ' The first column becomes the item text and the remaining columns become subitems.
            ' For example, with 3 columns, sa(0) is the item text and sa(1) and sa(2) are added as
            ' subitems.
            lvw.Items.Add(sa(0))
            For intRow = 1 To tbl.Columns.Count - 1
                lvw.Items(intCount2).SubItems.Add(sa(intRow))
            Next
            intCount = 0
            intCount2 += 1
        Next
    End Sub

    Private Sub DoReport(ByVal sRi As String, ByVal sRp As String, ByVal sFilename As String)

        'RETURNS REPORT OUTPUT

        Try

            Me.Cursor = Cursors.WaitCursor
            ' Word output is refused when sWordVersion is below 11; the cursor is still reset in
            ' Finally.
            If sWordVersion < 11 Then
                MessageBox.Show("You must be running Word 2003 or later", "Required", MessageBoxButtons.OK)
                Exit Sub
            End If

            'THIS IS SENT FOR THE REPORT STRUCTURE
            sReportIEN = sRi
            ' These globals are set before CheckTable, which fetches the report into the
            ' "BNIReport" table. WriteFile then saves that table to sFilename, and the file is
            ' opened in Word.
            sReportPick = "NTL"
            sRPC = "BNI GET REPORT OUTPUT^" & sReportIEN

            'THIS GOES INTO GLOBAL FOR SAVING PURPOSES
            sTablePass = "BNIReport"
            sOption = "Generic"

            'MAKE THE CALL AND GET ALL DOCUMENTS FOR A GIVEN USER
            clsRPMSData.CheckTable(sTablePass, sOption, 2, False)

            'WRITES REPORT TO DISK
            Call clsRPMSOffice.WriteFile(dsDataSet, sTablePass, sFilename)
            Call clsRPMSOffice.OpenWord(sFilename, "Visual CPHAD Reports " & sCyrF)

        Catch e As Exception
            clsRPMSUtil.GenericError(e, sRPC)
        Finally

            Me.Cursor = Cursors.Default

        End Try
    End Sub

    Private Sub DoDelimited(ByVal sReportIEN As String, ByVal sFileName As String)

        'RETURNS REPORT OUTPUT

        Try
            Me.Cursor = Cursors.WaitCursor
            ' Answering No closes the whole form without fetching anything.
            Dim DoExcel As String = MessageBox.Show("Output is delimited, load into Excel?", "Delimited File", MessageBoxButtons.YesNo)
            If DoExcel = vbNo Then
                Me.Close()
                Exit Sub
            End If

            'CREATE GLOBALS FOR WORD
            sRPC = "BNI GET REPORT OUTPUT D^" & sReportIEN
            sTablePass = "CPHAD Report Delimited"
            sOption = "Generic"

            clsRPMSData.CheckTable(sTablePass, sOption, 2, False)
            clsRPMSOffice.WriteFile(dsDataSet, sTablePass, sFileName)

            ' DoExcel runs on the written file before Excel opens sFileName with ".xls" appended.
            Call clsRPMSOffice.DoExcel(sFileName)
            Call clsRPMSOffice.OpenExcel(sFileName & ".xls", "CPHAD Report")

            Me.Cursor = Cursors.Default

        Catch e As Exception
            clsRPMSUtil.GenericError(e, sRPC)
        Finally
            Me.Cursor = Cursors.Default

        End Try
    End Sub

    Private Sub DoXml(ByVal ds As DataSet, ByVal dtName As String)
        'Don't need, no need for XML for now.

    End Sub

    Private Sub DoRefresh()

        Try

            ' DUZ is appended to the status RPC, and the result is stored in the "ReportStatus"
            ' table that LoadListBox then displays.
            sRPC = "BNI CHECK REPORT STATUS^" & DUZ

            sOption = "Generic"
            sTablePass = "ReportStatus"
            clsRPMSData.CheckTable(sTablePass, sOption, 2, False)

            Call LoadListBox(lvwStatus)

        Catch e As Exception
            clsRPMSUtil.GenericError(e, sRPC)
        End Try
    End Sub

    Private Sub tsbRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbRefresh.Click
        DoRefresh()

    End Sub

    Private Sub lvwStatus_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwStatus.SelectedIndexChanged

        'This handles checking of Reports and DIsplaying them to screen.

        Try

            Dim Itm As ListViewItem
            Dim sAnswer As String = ""
            Dim sRi As String
            Dim sOutputFormat As String

            For Each Itm In lvwStatus.Items
                If Itm.Selected = True Then

                    ' Subitem positions follow the server's column order: 4 is empty until the
                    ' report is finished, 5 is passed to DoReport as its second argument, 7 is the
                    ' output format, and 1 is the file name appended to sDefaultDirectory.
                    sAnswer = Itm.SubItems(4).Text 'Report Finished
                    sRi = Itm.SubItems(5).Text 'Report Alias
                    sOutputFormat = Itm.SubItems(7).Text 'Output Format

                    If sAnswer = "" Then
                        MessageBox.Show("Report is not Finished", "Report Not Finished", MessageBoxButtons.OK)
                        Exit Sub
                    End If

                    'Get the desired output
                    If sOutputFormat = "Delimited Output" Then
                        DoDelimited(Itm.Text, sDefaultDirectory & Itm.SubItems(1).Text)
                        Exit Sub
                    ElseIf sOutputFormat = "Report and Delimited Output" Then
                        DoReport(Itm.Text, sRi, sDefaultDirectory & Itm.SubItems(1).Text)
                        DoDelimited(Itm.Text, sDefaultDirectory & Itm.SubItems(1).Text + ".txt")
                        Exit Sub
                    ElseIf sOutputFormat = "Report Only" Then
                        DoReport(Itm.Text, sRi, sDefaultDirectory & Itm.SubItems(1).Text)
                        Me.Close()
                        Exit Sub
                    End If
                End If
            Next
        Catch ex As Exception
            clsRPMSUtil.GenericError(ex, "Error running Report to screen")
        End Try
    End Sub

    Private Sub tsbDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbDelete.Click

        'DELETES CHECKED REPORTS FROM THE RPMS SERVER

        Dim sAns As String = MessageBox.Show("I will now delete reports off of the RPMS Server, this will not delete your Excel or Word files, Continue?", "Continue?", MessageBoxButtons.YesNo)
        If sAns = vbNo Then
            Exit Sub
        End If

        Dim Itm As ListViewItem
        Dim sR As String = ""

        Try
            For Each Itm In lvwStatus.Items

                ' Unfinished rows are unchecked first, so only finished reports can be sent for
                ' deletion.
                If Itm.SubItems(4).Text = "" Then
                    Itm.Checked = False
                End If

                If Itm.Checked = True Then
                    ' Each checked item's text is prefixed with R. For example, checked items 12
                    ' and 15 give R & "12" & R & "15".
                    sR = sR & R & Itm.Text
                End If
            Next

            ' When nothing is checked, the method returns before any RPC or refresh runs.
            If sR = "" Then
                Exit Sub
            End If

            sRPC = "BNI DELETE REPORT^" & sR

            sOption = "Generic"

            sTablePass = "ReportStatus"
            clsRPMSData.CheckTable(sTablePass, sOption, 2, False)

        Catch ex As Exception
            clsRPMSUtil.GenericError(ex, sRPC)
        End Try

        ' The list is reloaded even after an error. LoadListBox then runs a second time on the
        ' same ReportStatus table.
        DoRefresh()
        LoadListBox(lvwStatus)

    End Sub
End Class
