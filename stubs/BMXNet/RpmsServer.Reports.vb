' Stand-in for the RPMS server: the background reports. A queued report (a Time Spent report or
' the general retrieval) waits as a TaskMan job would, then is prepared from the activity records
' (file 90510) of the division it was queued in; Report Status lists, fetches and deletes it.

Partial Friend Class RpmsServer
    ''' <summary>
    ''' The environment variable with the seconds a queued report waits before it is prepared
    ''' (5 when unset; 0 prepares it at once).
    ''' </summary>
    Public Const ReportDelaySetting As String = "CPHAD_REPORT_DELAY"
    Private ReadOnly oJobs As New List(Of ReportJob)
    Private nLastJob As Integer

    ''' <summary>
    ''' Each Time Spent report: its code, the heading of its items, the record field it groups on.
    ''' </summary>
    Private Shared ReadOnly sTimeSpent(,) As String = {
        {"PHC", "PUBLIC HEALTH CONCERN", ".11"}, {"SHT", "SPECIFIC HEALTH TOPIC", ".12"},
        {"TOA", "TYPE OF ACTIVITY", ".13"}, {"ACS", "ACTIVITY SETTING", ".15"},
        {"GPE", "GPRA ELEMENT", ".12"}, {"TSD", "DATE OF ACTIVITY", ".01"},
        {"PPA", "PERSON PERFORMING ACTIVITY", ".08"}}

    Private Shared Function TimeSpentRow(ByVal sCode As String) As Integer
        For i As Integer = 0 To sTimeSpent.GetUpperBound(0)
            If sTimeSpent(i, 0) = sCode Then Return i
        Next
        Throw New Exception("Unknown report " & sCode)
    End Function

    ''' <summary>
    ''' BNI CPHAD REPORT^DUZ|BNI|Rdt|Opt|Bd|Ed|Bn|En|Pf|Pt|Yn|Code|Ary: queues the report Rdt in
    ''' the output format Opt; ReportQueued names the job.
    ''' </summary>
    Private Function QueueReport(ByVal sParams As String) As DataTable
        Dim sCode As String = Piece(sParams, "|", 3)
        nLastJob += 1
        Dim oJob As New ReportJob With {.Ien = CStr(nLastJob), .Duz = Piece(sParams, "|", 1), .Params = sParams,
            .Division = sDuz2, .Format = Piece(sParams, "|", 4), .Queued = Now.ToString("MM/dd/yyyy HH:mm:ss"),
            .FileName = "CPHAD_" & sCode & "_" & nLastJob,
            .Title = If(sCode = "GEN", "CPHAD GENERAL RETRIEVAL", "TIME SPENT BY " & sTimeSpent(TimeSpentRow(sCode), 1))}
        oJobs.Add(oJob)
        Dim nDelay As Double = Val(If(Environment.GetEnvironmentVariable(ReportDelaySetting), "5"))
        If nDelay <= 0 Then
            RunReport(oJob)
        Else
            Threading.Tasks.Task.Delay(CInt(nDelay * 1000)).ContinueWith(Sub(t) RunReport(oJob))
        End If
        Dim dt As DataTable = NewTable("BMXIEN", "FILE NAME")
        dt.Rows.Add(oJob.Ien, oJob.FileName)
        Return dt
    End Function

    ''' <summary>
    ''' The TaskMan job: prepares the report's lines and delimited lines, then marks it finished.
    ''' </summary>
    Private Sub RunReport(ByVal oJob As ReportJob)
        SyncLock oLock
            Dim oRecords As List(Of DataRow) = File("90510").Rows().Where(Function(r) r(".07") = oJob.Division).ToList()
            oJob.Lines.Add(oJob.Title)
            oJob.Lines.Add(Name("9999999.06", oJob.Division))
            If Piece(oJob.Params, "|", 3) = "GEN" Then
                GeneralRetrieval(oJob, oRecords)
            Else
                TimeSpent(oJob, oRecords)
            End If
            oJob.Finished = Now.ToString("MM/dd/yyyy HH:mm:ss")
        End SyncLock
    End Sub

    ''' <summary>
    ''' A row of the report, each value cut or padded to its width, and of the delimited output.
    ''' </summary>
    Private Shared Sub AddRow(ByVal oJob As ReportJob, ByVal sValues As IList(Of String), ByVal nWidths As IList(Of Integer))
        oJob.Lines.Add(String.Join(" ", sValues.Select(Function(s, i) Left(s, nWidths(i)).PadRight(nWidths(i)))).TrimEnd())
        oJob.Delimited.Add(String.Join("~", sValues))
    End Sub

    Private Shared Sub AddRule(ByVal oJob As ReportJob, ByVal nWidths As IList(Of Integer))
        oJob.Lines.Add(String.Join(" ", nWidths.Select(Function(n) New String("-"c, n))))
    End Sub

    ''' <summary>
    ''' A Time Spent report: the records whose date of activity lies in Bd to Ed (and of person Pf
    ''' when given), per item the number of activities and the time spent, then the total. GPRA
    ''' Elements groups on the element of the record's topic and leaves out topics without one.
    ''' </summary>
    Private Sub TimeSpent(ByVal oJob As ReportJob, ByVal oRecords As List(Of DataRow))
        Dim sCode As String = Piece(oJob.Params, "|", 3)
        Dim sBegin As String = Piece(oJob.Params, "|", 5)
        Dim sEnd As String = Piece(oJob.Params, "|", 6)
        Dim sPerson As String = Piece(oJob.Params, "|", 9)
        Dim sField As String = sTimeSpent(TimeSpentRow(sCode), 2)
        Dim oItems As New SortedDictionary(Of String, Double())(StringComparer.Ordinal)
        For Each dr As DataRow In oRecords
            Dim nDate As Double = Int(Val(dr(".01")))
            If nDate < Val(sBegin) OrElse nDate > Val(sEnd) OrElse (sPerson <> "" AndAlso dr(".08") <> sPerson) Then Continue For
            Dim sItem As String
            If sCode = "TSD" Then
                sItem = CStr(nDate)
            ElseIf sCode = "GPE" Then
                Dim drTopic As DataRow = File("90511.02").Find(dr(".12"))
                sItem = If(drTopic Is Nothing, "", drTopic(".04"))
            Else
                sItem = Name(File("90510").Pointers(sField), dr(sField))
            End If
            If sItem = "" Then Continue For
            If Not oItems.ContainsKey(sItem) Then oItems(sItem) = New Double() {0, 0}
            oItems(sItem)(0) += 1
            oItems(sItem)(1) += Val(dr(".09"))
        Next
        oJob.Lines.Add("DATE OF ACTIVITY: " & ExternalDate(sBegin) & " TO " & ExternalDate(sEnd))
        If sCode = "PPA" Then oJob.Lines.Add("PERSON PERFORMING ACTIVITY: " & If(sPerson = "", "ALL", Name("200", sPerson)))
        oJob.Lines.Add("")
        Dim nWidths() As Integer = {40, 10, 10}
        AddRow(oJob, {sTimeSpent(TimeSpentRow(sCode), 1), "ACTIVITIES", "TIME SPENT"}, nWidths)
        AddRule(oJob, nWidths)
        For Each oItem As KeyValuePair(Of String, Double()) In oItems
            AddRow(oJob, {If(sCode = "TSD", ExternalDate(oItem.Key), oItem.Key), CStr(oItem.Value(0)), Hours(oItem.Value(1))}, nWidths)
        Next
        AddRule(oJob, nWidths)
        AddRow(oJob, {"TOTAL", CStr(oItems.Values.Sum(Function(v) v(0))), Hours(oItems.Values.Sum(Function(v) v(1)))}, nWidths)
    End Sub

    Private Shared Function Hours(ByVal nHours As Double) As String
        Return nHours.ToString("0.00", Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' The value of a general retrieval item (file 90512.03, field .05 names the record field) in a
    ''' record: a pointer's name, a date as shown when bShown, else as filed.
    ''' </summary>
    Private Function ItemValue(ByVal dr As DataRow, ByVal drItem As DataRow, ByVal bShown As Boolean) As String
        Dim sField As String = drItem(".05")
        If drItem(".02") = "D" Then Return If(bShown, ExternalDate(dr(sField)), dr(sField))
        If File("90510").Pointers.ContainsKey(sField) Then Return Name(File("90510").Pointers(sField), dr(sField))
        Return dr(sField)
    End Function

    ''' <summary>
    ''' The general retrieval. Ary is the selection items "ien~value,value..." joined by "*" (IENs
    ''' for Q and R, "from,to" for D and N), "^", then the print items "ien~width" joined by "*";
    ''' Code is the sort item. The records that meet every criterion, sorted, at the print widths.
    ''' </summary>
    Private Sub GeneralRetrieval(ByVal oJob As ReportJob, ByVal oRecords As List(Of DataRow))
        Dim oGenRet As RpmsFile = File("90512.03")
        Dim sAry As String = Piece(oJob.Params, "|", 13)
        For Each sCriterion As String In Piece(sAry, "^", 1).Split("*"c).Where(Function(s) s <> "")
            Dim drItem As DataRow = oGenRet.Find(Piece(sCriterion, "~", 1))
            Dim sValues As String = Piece(sCriterion, "~", 2)
            Dim sField As String = drItem(".05")
            If drItem(".02") = "D" OrElse drItem(".02") = "N" Then
                Dim fValue As Func(Of DataRow, Double) = Function(r) If(drItem(".02") = "D", Int(Val(r(sField))), Val(r(sField)))
                oRecords = oRecords.Where(Function(r) fValue(r) >= Val(Piece(sValues, ",", 1)) AndAlso fValue(r) <= Val(Piece(sValues, ",", 2))).ToList()
            Else
                oRecords = oRecords.Where(Function(r) sValues.Split(","c).Contains(r(sField))).ToList()
            End If
        Next
        Dim drSort As DataRow = oGenRet.Find(Piece(oJob.Params, "|", 12))
        If drSort IsNot Nothing AndAlso drSort(".02") = "N" Then
            oRecords = oRecords.OrderBy(Function(r) Val(r(CStr(drSort(".05"))))).ToList()
        ElseIf drSort IsNot Nothing Then
            oRecords = oRecords.OrderBy(Function(r) ItemValue(r, drSort, False), StringComparer.Ordinal).ToList()
        End If
        Dim sPrint() As String = Piece(sAry, "^", 2).Split("*"c).Where(Function(s) s <> "").ToArray()
        Dim oItems As List(Of DataRow) = sPrint.Select(Function(s) oGenRet.Find(Piece(s, "~", 1))).ToList()
        Dim nWidths As List(Of Integer) = sPrint.Select(Function(s) CInt(Val(Piece(s, "~", 2)))).ToList()
        oJob.Lines.Add("SORTED BY: " & If(drSort Is Nothing, "ENTRY", drSort(".01")))
        oJob.Lines.Add("")
        AddRow(oJob, oItems.Select(Function(i) CStr(i(".01"))).ToList(), nWidths)
        AddRule(oJob, nWidths)
        For Each dr As DataRow In oRecords
            AddRow(oJob, oItems.Select(Function(i) ItemValue(dr, i, True)).ToList(), nWidths)
        Next
        oJob.Lines.Add("")
        oJob.Lines.Add("RECORDS SELECTED: " & oRecords.Count)
    End Sub

    ''' <summary>
    ''' BNI CHECK REPORT STATUS^DUZ: the user's reports. Date Finished is empty while a report is
    ''' being prepared; Report Alias is its code.
    ''' </summary>
    Private Function ReportStatus(ByVal sUser As String) As DataTable
        Dim dt As DataTable = NewTable("BMXIEN", "File Name", "Report", "Date Queued", "Date Finished", "Report Alias", "Date Range", "Output Format")
        For Each oJob As ReportJob In oJobs.Where(Function(j) j.Duz = sUser)
            Dim sBegin As String = Piece(oJob.Params, "|", 5)
            dt.Rows.Add(oJob.Ien, oJob.FileName, oJob.Title, oJob.Queued, oJob.Finished, Piece(oJob.Params, "|", 3),
                        If(sBegin = "", "", ExternalDate(sBegin) & " - " & ExternalDate(Piece(oJob.Params, "|", 6))), oJob.Format)
        Next
        Return dt
    End Function

    ''' <summary>
    ''' BNI GET REPORT OUTPUT^ien and BNI GET REPORT OUTPUT D^ien: the report's lines, or its
    ''' delimited lines ("~" between fields), a line a row.
    ''' </summary>
    Private Function ReportOutput(ByVal sIen As String, ByVal bDelimited As Boolean) As DataTable
        Dim oJob As ReportJob = oJobs.FirstOrDefault(Function(j) j.Ien = sIen)
        If oJob Is Nothing Then Throw New Exception("Report " & sIen & " not found")
        Dim dt As DataTable = NewTable("REPORT")
        For Each sLine As String In If(bDelimited, oJob.Delimited, oJob.Lines)
            dt.Rows.Add(sLine)
        Next
        Return dt
    End Function

    ''' <summary>
    ''' BNI DELETE REPORT^~ien~ien: deletes the user's finished reports among those; answers with
    ''' the user's reports left.
    ''' </summary>
    Private Function DeleteReports(ByVal sParams As String) As DataTable
        Dim sIens() As String = sParams.Split("~"c)
        oJobs.RemoveAll(Function(j) j.Duz = sDuz AndAlso j.Finished <> "" AndAlso sIens.Contains(j.Ien))
        Return ReportStatus(sDuz)
    End Function
End Class
