''' <summary>
''' The Time Spent reports, the general retrieval and Report Status, from frmMain's menu and
''' toolbar as the program joins them. Reports are prepared at once unless a test sets a delay.
''' </summary>
<Collection("UI")>
Public Class ReportTests

    Public Sub New()
        ' xUnit builds a new instance for each test, so every test starts with a zero report delay
        ' even after another test sets one through Queue's oBefore.
        Environment.SetEnvironmentVariable("CPHAD_REPORT_DELAY", "0")
    End Sub

    ''' <summary>
    ''' Signs on and files activity records as Enter Activity Record files them, at CPHAD HEALTH
    ''' CENTER beside the seed's 1 to 3 there: date|person|time|concern|topic|type|setting|community|
    ''' travel|served.
    ''' </summary>
    Private Shared Function WithRecords() As Driver
        ' FileMan field numbers of file 90510, in the same order as the |-separated values of each
        ' record below.
        Dim sFields() As String = {".01", ".08", ".09", ".11", ".12", ".13", ".15", ".16", ".17", ".18"}
        Return New Driver().SignOn("NURSE1", "NURSE1PW").Answer("Visual CPHAD", Sub(f)
            ' The dates are FileMan dates: 3261020 shows in the Time Spent by Date of Activity
            ' output as 10/20/2026, where records 1 and 4 give 2 activities and 2 + 0.25 = 2.25
            ' hours.
            For Each sRecord As String In {"3261020|5|2|1|3|1|1|3|20|30", "3261022|4|0.5|1|1|2|1|3|5|20",
                                           "3261027|1|1|2|5|1|2|3|45|15", "3261020|5|0.25|1|1|3|3|3|100|5"}
                ' Every record starts with field .07 set to 101, the site the reports are run for.
                Dim sUpdate As String = clsRPMSFunction.BuildUpdateString("", "90510", ".07", "101")
                For i As Integer = 0 To sFields.Length - 1
                    ' Field i takes the i-th value of the record, so sFields and each record must
                    ' keep the same length and order.
                    sUpdate = clsRPMSFunction.BuildUpdateString(sUpdate, "90510", sFields(i), sRecord.Split("|"c)(i))
                Next
                ' Runs once per record inside the Visual CPHAD step, so the four records are filed
                ' before any later step on the same driver queues a report.
                clsRPMSData.UpdateFileMan("A", "90510", "", "", "+1,", sUpdate)
            Next
        End Sub)
    End Function

    ''' <summary>
    ''' The lines of a report output file in the default directory.
    ''' </summary>
    Private Shared Function Output(ByVal sName As String) As String()
        ' sName carries any extension itself: report-only output has none, delimited output ends
        ' in .xls, or in .txt.xls when the report is also produced.
        Return IO.File.ReadAllLines(BniLib.sDefaultDirectory & sName)
    End Function

    ''' <summary>
    ''' Steps that fill a Time Spent report's form: a date range, format nFormat (0 Report Only,
    ''' 1 Delimited Output, 2 Report and Delimited Output), then Queue Report and the reply.
    ''' </summary>
    Private Shared Function Queue(ByVal d As Driver, ByVal sTitle As String, ByVal dBegin As Date, ByVal dEnd As Date, ByVal nFormat As Integer,
                                  Optional ByVal sReply As String = "Your Report has been Queued", Optional ByVal oBefore As Action(Of Form) = Nothing) As Driver
        Return d.Answer(sTitle, Sub(f)
                                    ' oBefore runs first so it can set options, such as chkAll or
                                    ' the report delay, before cmdOK queues the request.
                                    If oBefore IsNot Nothing Then oBefore(f)
                                    Driver.Find(Of DateTimePicker)(f, "dtpBegin").Value = dBegin
                                    Driver.Find(Of DateTimePicker)(f, "dtpEnd").Value = dEnd
                                    ' nFormat is an index into cbOutput, so the meanings in the
                                    ' summary depend on the combo's item order.
                                    Driver.Find(Of ComboBox)(f, "cbOutput").SelectedIndex = nFormat
                                    Driver.Press(f, "cmdOK")
                                End Sub).Reply(sReply)
    End Function

    ''' <summary>
    ''' Steps that open Report Status and pick the report on row nRow.
    ''' </summary>
    Private Shared Function OpenReport(ByVal d As Driver, ByVal nRow As Integer, Optional ByVal bOpen As Boolean = True) As Driver
        ' Pass bOpen False when Report Status is already open; the steps are added to d either
        ' way, so dropping this Answer's result loses nothing.
        If bOpen Then d.Answer("Visual CPHAD", Sub(f) Driver.PressItem(f, "tsbRs"))
        ' Selecting the row is the step that opens the report; callers answer what the program
        ' asks next, such as the Excel question for delimited output or Report is not Finished.
        Return d.Answer("Report Status Check", Sub(f) Driver.Find(Of ListView)(f, "lvwStatus").Items(nRow).Selected = True)
    End Function

    ''' <summary>
    ''' Steps that choose items in frmGenRetSelector (by name) and save them.
    ''' </summary>
    Private Shared Function Choose(ByVal d As Driver, ByVal sWindow As String, ByVal ParamArray sItems() As String) As Driver
        Return d.Answer(sWindow, Sub(f)
                                     For Each sItem As String In sItems
                                         ' Every item is picked before one cmdSingleAdd, so the
                                         ' list must keep several rows picked.
                                         Driver.Pick(f, "lvwTable", sItem)
                                     Next
                                     Driver.Press(f, "cmdSingleAdd")
                                     Driver.Press(f, "cmdSave")
                                 End Sub)
    End Function

    <Fact>
    Public Sub TimeSpentByConcernRefusesABackwardRangeThenIsQueuedAndOpenedFromReportStatus()
        Dim sStatus As String = ""
        Dim sReport() As String = Nothing
        Dim oDriver As New Driver()
        Dim sMenu As String = "Time Spent by Public Health Concern"
        ' End before begin is refused, so this request queues nothing and only the next one
        ' accounts for the single Queued message asserted below.
        Queue(oDriver.SignOn("NURSE1", "NURSE1PW").Menu(sMenu), sMenu, #11/1/2026#, #10/1/2026#, 0, "Begin Date must be before End Date")
        ' The second request reuses the form still open after the refusal.
        Queue(oDriver, sMenu, #10/1/2026#, #10/15/2026#, 0) _
            .Answer("Visual CPHAD", Sub(f) Driver.PressItem(f, "tsbRs")) _
            .Answer("Report Status Check", Sub(f) sStatus = Driver.Rows(f, "lvwStatus")(0))
        ' Report Status is already open from the step above, hence bOpen False.
        OpenReport(oDriver, 0, False) _
            .Answer("Visual CPHAD", Sub(f) sReport = Output("CPHAD_PHC_1")) _
            .ExitProgram() _
            .Run(Function() New frmMain)
        Assert.Equal(1, oDriver.Messages.Where(Function(s) s.StartsWith("Your Report has been Queued")).Count())
        Dim sCells() As String = sStatus.Split("|"c)
        Assert.Equal({"1", "CPHAD_PHC_1", "TIME SPENT BY PUBLIC HEALTH CONCERN"}, sCells.Take(3))
        ' Cell 4 stays empty while a report is unfinished, as the status test shows, so a value
        ' here means the report completed with delay 0.
        Assert.NotEqual("", sCells(4))
        Assert.Equal({"PHC", "10/01/2026 - 10/15/2026", "Report Only"}, sCells.Skip(5))
        ' No WithRecords here, so only the seed's October records count: 2.00 + 1.50 = 3.50 hours
        ' over 2 activities, with names padded to 40 columns.
        Assert.Equal({"TIME SPENT BY PUBLIC HEALTH CONCERN", "CPHAD HEALTH CENTER", "DATE OF ACTIVITY: 10/01/2026 TO 10/15/2026", "",
                      "PUBLIC HEALTH CONCERN                    ACTIVITIES TIME SPENT",
                      New String("-"c, 40) & " ---------- ----------",
                      "CHRONIC DISEASE                          1          2.00",
                      "INJURY PREVENTION                        1          1.50",
                      New String("-"c, 40) & " ---------- ----------",
                      "TOTAL                                    2          3.50"}, sReport)
    End Sub

    <Fact>
    Public Sub EachTimeSpentReportGroupsTheRecordsInRangeWithTheirTotalsAsDelimitedOutput()
        ' Queued in this order, so the reports are numbered 1 to 5 and named SHT_1, TOA_2, ACS_3,
        ' GPE_4 and TSD_5 below.
        Dim sMenus() As String = {"Specific Health Topic", "Type of Activity", "Activity Setting", "GPRA Elements", "Date of Activity"}
        Dim oSheets As New List(Of String)
        Dim oDriver As Driver = WithRecords()
        For Each sMenu As String In sMenus
            Queue(oDriver.Menu("Time Spent by " & sMenu), "Time Spent by " & sMenu, #10/1/2026#, #10/31/2026#, 1)
        Next
        For i As Integer = 0 To sMenus.Length - 1
            ' i = 0 is True only for the first row, so Report Status is opened once and reused;
            ' each delimited report asks about Excel and gets Yes.
            OpenReport(oDriver, i, i = 0).Reply("Output is delimited, load into Excel?", "Yes")
        Next
        oDriver.Answer("Report Status Check", Sub(f)
                                                  For Each sName As String In {"SHT_1", "TOA_2", "ACS_3", "GPE_4", "TSD_5"}
                                                      ' Skip(1) drops the header row; tabs become ~ and
                                                      ' rows are joined with /, giving the strings
                                                      ' asserted below.
                                                      oSheets.Add(String.Join("/", Output("CPHAD_" & sName & ".xls").Skip(1)).Replace(vbTab, "~"))
                                                  Next
                                                  f.Close()
                                              End Sub) _
            .ExitProgram() _
            .Run(Function() New frmMain)
        ' Four of the five totals are the seed's 2 activities and 3.50 hours plus the new records'
        ' 2 + 0.5 + 1 + 0.25 = 3.75, giving 6 and 7.25; GPRA Elements totals only 4 and 4.25.
        Assert.Equal({"CANCER~1~2.00/DIABETES~3~2.75/FALLS~1~1.00/MOTOR VEHICLE SAFETY~1~1.50/TOTAL~6~7.25",
                      "HEALTH FAIR~1~0.25/PRESENTATION~3~5.00/SCREENING~2~2.00/TOTAL~6~7.25",
                      "CLINIC~3~4.50/HOME~1~0.25/SCHOOL~2~2.50/TOTAL~6~7.25",
                      "DIABETES PREVALENCE~3~2.75/INJURY PREVENTION~1~1.50/TOTAL~4~4.25",
                      "10/01/2026~1~2.00/10/15/2026~1~1.50/10/20/2026~2~2.25/10/22/2026~1~0.50/10/27/2026~1~1.00/TOTAL~6~7.25"}, oSheets)
    End Sub

    <Fact>
    Public Sub TimeSpentByPersonNeedsAPersonOrAllAndGivesReportAndDelimitedOutput()
        Dim oOutput As New List(Of String)
        Dim oDriver As Driver = WithRecords()
        Dim sMenu As String = "Time Spent by Person Performing Activity"
        ' Queued with no person chosen, so it is refused; cmdPerson then opens the person list and
        ' CPHADNURSE,ANNA is picked.
        Queue(oDriver.Menu(sMenu), sMenu, #10/1/2026#, #11/30/2026#, 2, "You Must Select a Person or All Persons") _
            .Answer(sMenu, Sub(f) Driver.Press(f, "cmdPerson")) _
            .Answer("Person Performing Activity", Sub(f) Driver.Pick(f, "lvwTable", "CPHADNURSE,ANNA"))
        ' The still-open form is queued again, now with a person, as report 1 with format 2.
        Queue(oDriver, sMenu, #10/1/2026#, #11/30/2026#, 2)
        ' A second request from the menu checks chkAll before queuing, report only, as report 2.
        Queue(oDriver.Menu(sMenu), sMenu, #10/1/2026#, #11/30/2026#, 0, oBefore:=Sub(f) Driver.Find(Of CheckBox)(f, "chkAll").Checked = True)
        ' Report 1 has delimited output, so opening it asks about Excel.
        OpenReport(oDriver, 0).Reply("Output is delimited, load into Excel?", "Yes")
        OpenReport(oDriver, 1, False) _
            .Answer("Visual CPHAD", Sub(f)
                                       ' Skip(3) drops the title, site and date lines, and dash
                                       ' rules are removed, so only the person line, headings and
                                       ' data rows remain.
                                       oOutput.Add(String.Join("/", Output("CPHAD_PPA_1").Skip(3).Where(Function(s) Not s.StartsWith("-"))))
                                       ' With format 2 the delimited file is named after the
                                       ' report file plus .txt.xls.
                                       oOutput.Add(String.Join("/", Output("CPHAD_PPA_1.txt.xls")).Replace(vbTab, "~"))
                                       oOutput.Add(String.Join("/", Output("CPHAD_PPA_2").Skip(3).Where(Function(s) Not s.StartsWith("-"))))
                                   End Sub) _
            .ExitProgram() _
            .Run(Function() New frmMain)
        ' The ALL total of 7 activities and 8.00 hours is October's 6 and 7.25 plus a 0.75-hour
        ' record on 11/03 that the range to 11/30 takes in.
        Assert.Equal({"PERSON PERFORMING ACTIVITY: CPHADNURSE,ANNA//PERSON PERFORMING ACTIVITY               ACTIVITIES TIME SPENT/" &
                      "CPHADNURSE,ANNA                          3          3.75/TOTAL                                    3          3.75",
                      "PERSON PERFORMING ACTIVITY~ACTIVITIES~TIME SPENT/CPHADNURSE,ANNA~3~3.75/TOTAL~3~3.75",
                      "PERSON PERFORMING ACTIVITY: ALL//PERSON PERFORMING ACTIVITY               ACTIVITIES TIME SPENT/" &
                      "CPHADNURSE,ANNA                          3          3.75/EDUCATOR,ELLA                            2          2.25/" &
                      "HEALTHREP,DANIEL                         2          2.00/TOTAL                                    7          8.00"}, oOutput)
    End Sub

    ''' <summary>
    ''' A step that adds the row sItem, then all rows (each must come once, nRows in all), and
    ''' clears the selected list again.
    ''' </summary>
    Private Shared Function AddAllOnce(ByVal d As Driver, ByVal sWindow As String, ByVal sItem As String, ByVal nRows As Integer) As Driver
        ' Adding the item first and then all checks that cmdAllAdd does not duplicate a row
        ' already selected: the count must be exactly nRows.
        Return d.Answer(sWindow, Sub(f)
                                     Driver.Pick(f, "lvwTable", sItem)
                                     Driver.Press(f, "cmdSingleAdd")
                                     Driver.Press(f, "cmdAllAdd")
                                     Assert.Equal(nRows, Driver.Rows(f, "lvwSelected").Count)
                                     ' Clearing leaves the selected list empty, so the Choose that
                                     ' follows starts from nothing.
                                     Driver.Press(f, "cmdAllDelete")
                                 End Sub)
    End Function

    ''' <summary>
    ''' Steps that sign on with the records, open the general retrieval, see it refused without
    ''' print items, and choose the record selection items, up to the walk through their values.
    ''' </summary>
    Private Shared Function GeneralRetrieval(ByVal ParamArray sSelect() As String) As Driver
        ' In order: OK is refused without print items, cmdSelect opens the items, the duplicate
        ' check runs on all 11 with the first item, then all of sSelect are chosen; afterwards a
        ' window titled by each chosen item is left for the caller to answer.
        Return Choose(AddAllOnce(WithRecords().Menu("CPHAD General Retrieval") _
            .Answer("CPHAD General Retrieval", Sub(f) Driver.Press(f, "cmdOK")) _
            .Reply("You Must Select at least one Print Item") _
            .Answer("CPHAD General Retrieval", Sub(f) Driver.Press(f, "cmdSelect")), "Record Selection Items", sSelect(0), 11), "Record Selection Items", sSelect) _
            .Reply("I will now walk you through")
    End Function

    ''' <summary>
    ''' Steps that choose the sort item, the print items with their widths ("item:width", in the
    ''' order of the items' list), the output format, and queue the retrieval.
    ''' </summary>
    Private Shared Function SortPrintAndQueue(ByVal d As Driver, ByVal sSort As String, ByVal nFormat As Integer, ByVal ParamArray sPrint() As String) As Driver
        ' The chain's result is not kept; the later calls keep adding their steps to d.
        d.Answer("CPHAD General Retrieval", Sub(f) Driver.Press(f, "cmdSort")) _
            .Answer("Sort Item", Sub(f) Driver.Pick(f, "lvwTable", sSort)) _
            .Answer("CPHAD General Retrieval", Sub(f) Driver.Press(f, "cmdPrint"))
        ' Only the item names go to the list; the widths are given one by one afterwards.
        Choose(d, "Print Items", sPrint.Select(Function(s) Split(s, ":")(0)).ToArray())
        For Each sItem As String In sPrint
            d.Answer("Print Items", Sub(f)
                                        ' Each width goes through its own Print Items answer, so
                                        ' sPrint must follow the items' list order, not the order
                                        ' of choosing.
                                        Driver.Fill(f, "txtCw", Split(sItem, ":")(1))
                                        Driver.Press(f, "cmdOK")
                                    End Sub)
        Next
        Return d.Answer("CPHAD General Retrieval", Sub(f)
                                                     ' nFormat indexes cbOutput as in Queue.
                                                     Driver.Find(Of ComboBox)(f, "cbOutput").SelectedIndex = nFormat
                                                     Driver.Press(f, "cmdOK")
                                                 End Sub).Reply("Your Report has been Queued")
    End Function

    <Fact>
    Public Sub GeneralRetrievalSelectsByConcernAndDateSortsByDateAndPrintsAtTheWidths()
        Dim oOutput As New List(Of String)
        Dim oDriver As Driver = GeneralRetrieval("GENERAL HEALTH CONCERN", "DATE OF ACTIVITY")
        ' The date window is answered before the concern window here, though the concern item was
        ' passed first.
        oDriver.Answer("DATE OF ACTIVITY", Sub(f)
                                            Driver.Find(Of DateTimePicker)(f, "dtpBegin").Value = #10/20/2026#
                                            Driver.Find(Of DateTimePicker)(f, "dtpEnd").Value = #11/3/2026#
                                            Driver.Press(f, "cmdOK")
                                        End Sub)
        ' Five concern rows in all; after the duplicate check two concerns are chosen.
        Choose(AddAllOnce(oDriver, "GENERAL HEALTH CONCERN", "CHRONIC DISEASE", 5), "GENERAL HEALTH CONCERN", "CHRONIC DISEASE", "COMMUNICABLE DISEASE")
        ' Widths cut the printed columns: DATE OF ACTIVITY at 10 shows as DATE OF AC, TOTAL TIME
        ' SPENT at 4 as TOTA; the delimited file keeps whole values.
        SortPrintAndQueue(oDriver, "DATE OF ACTIVITY", 2, "DATE OF ACTIVITY:10", "PERSON PERFORMING ACTIVITY:10", "TOTAL TIME SPENT:4")
        OpenReport(oDriver, 0).Reply("Output is delimited, load into Excel?", "Yes") _
            .Answer("Report Status Check", Sub(f)
                                               oOutput.AddRange(Output("CPHAD_GEN_1"))
                                               oOutput.AddRange(Output("CPHAD_GEN_1.txt"))
                                               f.Close()
                                           End Sub) _
            .ExitProgram() _
            .Run(Function() New frmMain)
        ' Four records pass both criteria between 10/20 and 11/03 and are listed by date; the
        ' 10/27 record inside the range is left out by its concern.
        Assert.Equal({"CPHAD GENERAL RETRIEVAL", "CPHAD HEALTH CENTER", "SORTED BY: DATE OF ACTIVITY", "",
                      "DATE OF AC PERSON PER TOTA", "---------- ---------- ----",
                      "10/20/2026 EDUCATOR,E 2", "10/20/2026 EDUCATOR,E 0.25", "10/22/2026 HEALTHREP, 0.5", "11/03/2026 CPHADNURSE 0.75",
                      "", "RECORDS SELECTED: 4",
                      "DATE OF ACTIVITY~PERSON PERFORMING ACTIVITY~TOTAL TIME SPENT", "10/20/2026~EDUCATOR,ELLA~2",
                      "10/20/2026~EDUCATOR,ELLA~0.25", "10/22/2026~HEALTHREP,DANIEL~0.5", "11/03/2026~CPHADNURSE,ANNA~0.75"}, oOutput)
    End Sub

    <Fact>
    Public Sub GeneralRetrievalMeetsEveryCriterionTypeAndSortsNumbersAsNumbers()
        Dim oOutput As New List(Of String)
        ' Criteria of different kinds: two name lists, one community and a numeric range.
        Dim oDriver As Driver = GeneralRetrieval("PERSON PERFORMING ACTIVITY", "SPECIFIC HEALTH TOPIC", "COMMUNITY", "NUMBER SERVED")
        Choose(oDriver, "PERSON PERFORMING ACTIVITY", "CPHADNURSE,ANNA", "EDUCATOR,ELLA")
        Choose(oDriver, "SPECIFIC HEALTH TOPIC", "DIABETES", "CANCER")
        Choose(oDriver, "COMMUNITY", "GALLUP") _
            .Answer("NUMBER SERVED", Sub(f)
                                         Driver.Fill(f, "txtFrom", "10")
                                         Driver.Fill(f, "txtTo", "40")
                                         Driver.Press(f, "cmdOK")
                                     End Sub)
        SortPrintAndQueue(oDriver, "NUMBER SERVED", 1, "DATE OF ACTIVITY:10")
        ' The second retrieval chooses no selection items, so all seven records appear in its
        ' output.
        oDriver.Menu("CPHAD General Retrieval")
        ' Sorting by travel time orders 0, 5, 15, 20, 30, 45, 100 by value; as text, 100 would
        ' sort before 15.
        SortPrintAndQueue(oDriver, "TRAVEL TIME IN MINUTES", 1, "DATE OF ACTIVITY:10", "TRAVEL TIME IN MINUTES:3")
        OpenReport(oDriver, 0).Reply("Output is delimited, load into Excel?", "Yes")
        OpenReport(oDriver, 1, False).Reply("Output is delimited, load into Excel?", "Yes") _
            .Answer("Report Status Check", Sub(f)
                                               oOutput.Add(String.Join("/", Output("CPHAD_GEN_1")))
                                               oOutput.Add(String.Join("/", Output("CPHAD_GEN_2")))
                                               f.Close()
                                           End Sub) _
            .ExitProgram() _
            .Run(Function() New frmMain)
        Assert.Equal({"DATE OF ACTIVITY/10/20/2026",
                      "DATE OF ACTIVITY~TRAVEL TIME IN MINUTES/11/03/2026~0/10/22/2026~5/10/15/2026~15/10/20/2026~20/10/01/2026~30/10/27/2026~45/10/20/2026~100"}, oOutput)
    End Sub

    <Fact>
    Public Sub ReportStatusTellsAnUnfinishedReportAndDeletesTheCheckedFinishedOnes()
        Dim oRows As New List(Of String)
        Dim oDriver As New Driver()
        oDriver.SignOn("NURSE1", "NURSE1PW")
        ' The delay is set through oBefore just before each request is queued: 1 lets the first
        ' report finish within the polling below, 600 keeps the second unfinished throughout.
        For Each sDelay As String In {"1", "600"}
            Dim sMenu As String = If(sDelay = "1", "Time Spent by Type of Activity", "Time Spent by Activity Setting")
            Queue(oDriver.Menu(sMenu), sMenu, #10/1/2026#, #10/31/2026#, 0, oBefore:=Sub(f) Environment.SetEnvironmentVariable("CPHAD_REPORT_DELAY", sDelay))
        Next
        ' Row 1 is the 600 report, so opening it gives Report is not Finished.
        OpenReport(oDriver, 1).Reply("Report is not Finished") _
            .Answer("Report Status Check", Sub(f)
                                               ' Polls every 200 ms with a refresh until row 0's
                                               ' cell 4 is filled, giving up after 20 seconds.
                                               Dim oWatch As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
                                               Do
                                                   Threading.Thread.Sleep(200)
                                                   Driver.PressItem(f, "tsbRefresh")
                                               Loop Until Driver.Rows(f, "lvwStatus")(0).Split("|"c)(4) <> "" OrElse oWatch.Elapsed.TotalSeconds > 20
                                               oRows.AddRange(Driver.Rows(f, "lvwStatus"))
                                               ' Both rows are checked, but the asserts after
                                               ' deletion expect only report 2, the unfinished one,
                                               ' to remain.
                                               For Each oItem As ListViewItem In Driver.Find(Of ListView)(f, "lvwStatus").Items
                                                   oItem.Checked = True
                                               Next
                                               Driver.PressItem(f, "tsbDelete")
                                           End Sub) _
            .Reply("I will now delete reports off of the RPMS Server", "Yes") _
            .Answer("Report Status Check", Sub(f)
                                               oRows.AddRange(Driver.Rows(f, "lvwStatus"))
                                               f.Close()
                                           End Sub) _
            .ExitProgram() _
            .Run(Function() New frmMain)
        ' Two rows read before the delete and one after.
        Assert.Equal(3, oRows.Count)
        Assert.NotEqual("", oRows(0).Split("|"c)(4))
        Assert.Equal("", oRows(1).Split("|"c)(4))
        Assert.StartsWith("2|CPHAD_ACS_2|", oRows(2))
    End Sub
End Class
