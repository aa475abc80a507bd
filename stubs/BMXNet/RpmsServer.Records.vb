' Stand-in for the RPMS server: the calls of Enter Activity Record and Group Activity Entry,
' computed from the activity records (file 90510), the lookup files and the site parameters.

Partial Friend Class RpmsServer

    ''' <summary>
    ''' The column of the activity record list, and the field it shows.
    ''' </summary>
    Private Shared ReadOnly sRecordColumns(,) As String = {
        {"Date of Activity", ".01"}, {"Provider", ".08"}, {"Total Time Spent", ".09"},
        {"General Health Concern", ".11"}, {"Specific Health Topic", ".12"}, {"Type of Activity", ".13"},
        {"Activity Setting", ".15"}, {"Group Served", ".14"}, {"Location", ".06"},
        {"Person Performing Activity", ".08"}, {"Travel Time in Minutes", ".17"}, {"Number Served", ".18"},
        {"Community", ".16"}, {"General Health Concern (Other)", "1101"}, {"Specific Health Topic (Other)", "1102"},
        {"Type of Activity (Other)", "1103"}, {"Group Served (Other)", "1201"}}

    ''' <summary>
    ''' BNI GET ALL PROVIDERS: every person of NEW PERSON by name.
    ''' </summary>
    Private Function GetProviders() As DataTable
        Dim dt As DataTable = NewTable("BMXIEN", "NAME")
        For Each dr As DataRow In File("200").Rows().OrderBy(Function(r) r(".01"), StringComparer.Ordinal)
            dt.Rows.Add(dr("IEN"), dr(".01"))
        Next
        Return dt
    End Function

    ''' <summary>
    ''' The entries of a site's subfile (communities served, users who see all records).
    ''' </summary>
    Private Function SiteEntries(ByVal sFile As String, ByVal sSite As String) As IEnumerable(Of DataRow)
        Return File(sFile).Rows().Where(Function(r) r("PARENT") = sSite)
    End Function

    ''' <summary>
    ''' BNI GET ACTIVITY RECORDS^location: the location's records, by date of activity. A user on
    ''' the site's list of users who see all records gets every record, any other user only those
    ''' where they are the person performing the activity.
    ''' </summary>
    Private Function GetActivityRecords(ByVal sLocation As String) As DataTable
        Dim dt As DataTable = NewTable("BMXIEN")
        For i As Integer = 0 To sRecordColumns.GetUpperBound(0)
            dt.Columns.Add(sRecordColumns(i, 0)).DefaultValue = ""
        Next
        Dim bAll As Boolean = SiteEntries("90512.11201", sLocation).Any(Function(r) r(".01") = sDuz)
        Dim oFile As RpmsFile = File("90510")
        For Each dr As DataRow In oFile.Rows().OrderBy(Function(r) r(".01"), StringComparer.Ordinal)
            If dr(".07") <> sLocation OrElse Not (bAll OrElse dr(".08") = sDuz) Then Continue For
            Dim drOut As DataRow = dt.Rows.Add(dr("IEN"))
            For i As Integer = 0 To sRecordColumns.GetUpperBound(0)
                Dim sField As String = sRecordColumns(i, 1)
                If sRecordColumns(i, 0) = "Provider" OrElse sRecordColumns(i, 0) = "Location" Then
                    drOut(i + 1) = Name(oFile.Pointers(sField), dr(sField))
                ElseIf oFile.Pointers.ContainsKey(sField) Then
                    drOut(i + 1) = IenName(oFile.Pointers(sField), dr(sField))
                Else
                    drOut(i + 1) = dr(sField)
                End If
            Next
        Next
        Return dt
    End Function

    ''' <summary>
    ''' BNI DELETE CPHD RECORD^ien~ien~: deletes the records with their audit entries.
    ''' </summary>
    Private Function DeleteRecords(ByVal sParams As String) As DataTable
        Dim dt As DataTable = NewTable("BMXIEN")
        For Each sIen As String In sParams.Split("~"c)
            Dim dr As DataRow = File("90510").Find(sIen)
            If sIen = "" OrElse dr Is Nothing Then Continue For
            For Each drAudit As DataRow In File("90510.0115").Rows().Where(Function(r) r("PARENT") = sIen)
                File("90510.0115").Entries.Rows.Remove(drAudit)
            Next
            File("90510").Entries.Rows.Remove(dr)
            dt.Rows.Add(sIen)
        Next
        Return dt
    End Function

    ''' <summary>
    ''' A FileMan date as MM/DD/YYYY, or MM/YYYY when it holds no day.
    ''' </summary>
    Friend Shared Function ExternalDate(ByVal sDate As String) As String
        If Len(sDate) < 7 Then Return sDate
        Dim sYear As String = CStr(Val(Left(sDate, 3)) + 1700)
        If Mid(sDate, 6, 2) = "00" Then Return Mid(sDate, 4, 2) & "/" & sYear
        Return Mid(sDate, 4, 2) & "/" & Mid(sDate, 6, 2) & "/" & sYear
    End Function

    ''' <summary>
    ''' BNI DISPLAY CPHD RECORD^ien: a line for each field that holds a value, then the comments.
    ''' </summary>
    Private Function DisplayRecord(ByVal sIen As String) As DataTable
        Dim dt As DataTable = NewTable("Display")
        Dim oFile As RpmsFile = File("90510")
        Dim dr As DataRow = oFile.Find(sIen)
        If dr Is Nothing Then Throw New Exception("Activity record " & sIen & " not found")
        dt.Rows.Add("ACTIVITY RECORD: " & sIen)
        For Each sField As String In oFile.Fields
            Dim sValue As String = dr(sField)
            If sValue = "" OrElse oFile.Hidden.Contains(sField) Then Continue For
            If oFile.Pointers.ContainsKey(sField) Then
                sValue = Name(oFile.Pointers(sField), sValue)
            ElseIf oFile.Titles(sField).StartsWith("DATE") Then
                sValue = ExternalDate(sValue)
            End If
            dt.Rows.Add(oFile.Titles(sField) & ": " & sValue)
        Next
        If dr("1301") <> "" Then dt.Rows.Add("COMMENTS:")
        For Each sLine As String In CommentLines(dr("1301"))
            dt.Rows.Add(sLine)
        Next
        Return dt
    End Function

    Private Shared Function CommentLines(ByVal sText As String) As String()
        Return sText.Replace(vbCrLf, vbLf).TrimEnd(CChar(vbLf)).Split(CChar(vbLf)).Where(Function(s) s <> "").ToArray()
    End Function

    ''' <summary>
    ''' BNI GET CPHD COMMENTS^ien: the record's comments, a line a row.
    ''' </summary>
    Private Function GetComments(ByVal sIen As String) As DataTable
        Dim dt As DataTable = NewTable("Comments")
        Dim dr As DataRow = File("90510").Find(sIen)
        If dr Is Nothing Then Return dt
        For Each sLine As String In CommentLines(dr("1301"))
            dt.Rows.Add(sLine)
        Next
        Return dt
    End Function

    ''' <summary>
    ''' BNI SAVE CPHD COMMENTS^ien|file|text: the text replaces the record's comments. Error holds
    ''' the record's number, or 0 when there is no such record.
    ''' </summary>
    Private Function SaveComments(ByVal sParams As String) As DataTable
        Dim dt As DataTable = NewTable("Error")
        Dim dr As DataRow = File(Piece(sParams, "|", 2)).Find(Piece(sParams, "|", 1))
        If dr Is Nothing Then
            dt.Rows.Add("0")
        Else
            dr("1301") = BMXNetLib.Piece(sParams, "|", 3, Integer.MaxValue)
            dt.Rows.Add(dr("IEN"))
        End If
        Return dt
    End Function

    ''' <summary>
    ''' BNI GET SPECIFIC HEALTH TOPIC^concern: the concern's first topic, "ien~name".
    ''' </summary>
    Private Function GetConcernTopic(ByVal sConcern As String) As DataTable
        Dim dt As DataTable = NewTable("Specific Health Topic")
        Dim dr As DataRow = File("90511.02").Rows().FirstOrDefault(Function(r) r("PARENT") = sConcern)
        If dr IsNot Nothing Then dt.Rows.Add(dr("IEN") & "~" & dr(".01"))
        Return dt
    End Function

    ''' <summary>
    ''' BNI GET SITE COMMUNITIES^site: the communities the site serves, by name.
    ''' </summary>
    Private Function GetSiteCommunities(ByVal sSite As String) As DataTable
        Dim dt As DataTable = NewTable("BMXIEN", "Community", "State")
        For Each dr As DataRow In SiteEntries("90512.11101", sSite).Select(Function(r) File("9999999.05").Find(r(".01"))).Where(Function(r) r IsNot Nothing).OrderBy(Function(r) r(".01"), StringComparer.Ordinal)
            dt.Rows.Add(dr("IEN"), dr(".01"), dr(".02"))
        Next
        Return dt
    End Function

    ''' <summary>
    ''' BNI GET SITE USERS^site: the users who see all of the site's activity records.
    ''' </summary>
    Private Function GetSiteUsers(ByVal sSite As String) As DataTable
        Dim dt As DataTable = NewTable("BMXIEN", "Users")
        For Each dr As DataRow In SiteEntries("90512.11201", sSite)
            dt.Rows.Add(dr(".01"), Name("200", dr(".01")))
        Next
        Return dt
    End Function
End Class
