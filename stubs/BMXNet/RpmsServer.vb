' Stand-in for the RPMS server (a FileMan database with the package's server routines) that
' BMXNet talks to. It loads its files from a data file at sign-on (the seed rpms-seed.txt beside
' this library, or the file the setting CPHAD_RPMS_DATA names), holds every change in memory
' while the program runs, and computes each answer from that data and the call's arguments.

''' <summary>
''' One FileMan file: its fields and its entries. Every value is a string; IEN is the entry
''' number and PARENT the entry above (a subfile's parent, a topic's concern).
''' </summary>
Friend Class RpmsFile
    Public Number As String
    Public Names As New List(Of String)
    Public Dinum As Boolean
    Public Fields As New List(Of String)
    Public Titles As New Dictionary(Of String, String)
    Public Hidden As New HashSet(Of String)
    Public Pointers As New Dictionary(Of String, String)
    Public Entries As New DataTable()
    Public LastIen As Integer

    Public Function Find(ByVal sIen As String) As DataRow
        For Each dr As DataRow In Entries.Rows
            If dr("IEN") = sIen Then Return dr
        Next
        Return Nothing
    End Function

    Public Function Add(ByVal sIen As String) As DataRow
        If sIen = "" Then
            LastIen += 1
            sIen = CStr(LastIen)
        ElseIf Val(sIen) > LastIen Then
            LastIen = CInt(Val(sIen))
        End If
        Dim dr As DataRow = Entries.NewRow()
        dr("IEN") = sIen
        Entries.Rows.Add(dr)
        Return dr
    End Function

    ''' <summary>
    ''' The entries in entry-number order.
    ''' </summary>
    Public Function Rows() As List(Of DataRow)
        Return Entries.Rows.Cast(Of DataRow).OrderBy(Function(dr) Val(dr("IEN"))).ToList()
    End Function
End Class

Friend Class ReportJob
    Public Ien As String
    Public Duz As String
    Public Division As String
    Public Params As String
    Public Title As String
    Public FileName As String
    Public Queued As String
    Public Finished As String = ""
    Public Format As String
    Public Lines As New List(Of String)
    Public Delimited As New List(Of String)
End Class

Partial Friend Class RpmsServer
    Private ReadOnly oFiles As New Dictionary(Of String, RpmsFile)
    Private ReadOnly oLock As New Object
    Private sDuz As String = ""
    Private sDuz2 As String = ""

    Public Sub New(ByVal sDataFile As String)
        Dim oFile As RpmsFile = Nothing
        For Each sLine As String In IO.File.ReadAllLines(sDataFile)
            If sLine.Trim() = "" OrElse sLine.StartsWith("#") Then Continue For
            Dim sPart() As String = sLine.Split("|"c)
            If sLine.StartsWith("[") Then
                sPart = sLine.Trim("["c, "]"c).Split("|"c)
                oFile = New RpmsFile With {.Number = sPart(1), .Dinum = (sPart(0) = "DINUM")}
                oFile.Names.AddRange(sPart(2).Split(";"c))
                oFile.Entries.Columns.Add("IEN")
                For Each sSpec As String In sPart.Skip(3)
                    Dim sField As String = Piece(sSpec, " ", 1)
                    Dim sTitle As String = Mid(sSpec, Len(sField) + 2)
                    If sTitle.EndsWith("*") Then oFile.Hidden.Add(sField) : sTitle = sTitle.TrimEnd("*"c)
                    If sTitle.Contains(">") Then oFile.Pointers(sField) = Piece(sTitle, ">", 2) : sTitle = Piece(sTitle, ">", 1)
                    oFile.Fields.Add(sField)
                    oFile.Titles(sField) = sTitle
                    oFile.Entries.Columns.Add(sField).DefaultValue = ""
                Next
                oFiles(oFile.Number) = oFile
            Else
                Dim dr As DataRow = oFile.Add(sPart(0))
                For i As Integer = 1 To Math.Min(sPart.Length - 1, oFile.Fields.Count)
                    dr(oFile.Fields(i - 1)) = sPart(i)
                Next
            End If
        Next
    End Sub

    Private Shared Function Piece(ByVal s As String, ByVal sDelim As String, ByVal n As Integer) As String
        Return BMXNetLib.Piece(s, sDelim, n)
    End Function

    Friend Function File(ByVal sNumber As String) As RpmsFile
        Return oFiles(sNumber)
    End Function

    ''' <summary>
    ''' The .01 of entry sIen of file sNumber, or "" when there is no such entry.
    ''' </summary>
    Friend Function Name(ByVal sNumber As String, ByVal sIen As String) As String
        Dim dr As DataRow = File(sNumber).Find(sIen)
        Return If(dr Is Nothing, "", dr(".01"))
    End Function

    ''' <summary>
    ''' "ien~name" of a pointer value, or "" when it is empty.
    ''' </summary>
    Friend Function IenName(ByVal sNumber As String, ByVal sIen As String) As String
        If sIen = "" Then Return ""
        Return sIen & "~" & Name(sNumber, sIen)
    End Function

    Friend Shared Function NewTable(ByVal ParamArray sColumns() As String) As DataTable
        Dim dt As New DataTable()
        For Each sColumn As String In sColumns
            dt.Columns.Add(sColumn).DefaultValue = ""
        Next
        Return dt
    End Function

    ''' <summary>
    ''' Checks the access and verify codes against NEW PERSON; returns the user's entry.
    ''' </summary>
    Public Function SignOn(ByVal sAccess As String, ByVal sVerify As String) As DataRow
        For Each dr As DataRow In File("200").Rows()
            ' Each code is matched as plain text against the stored field in upper case, unlike
            ' Kernel, which keeps access and verify codes in NEW PERSON only as hashes and
            ' compares the hash of what is typed.
            If sAccess <> "" AndAlso dr("2") = sAccess.ToUpper() AndAlso dr("11") = sVerify.ToUpper() Then Return dr
        Next
        Throw New Exception("Not a valid ACCESS CODE/VERIFY CODE pair.")
    End Function

    ''' <summary>
    ''' The user's divisions (LOCATION entries), the default first.
    ''' </summary>
    Public Function Divisions(ByVal sUser As String) As DataTable
        Dim dt As DataTable = NewTable("BMXIEN", "DIVISION")
        ' In this stub, field 16 holds the division numbers as one comma-separated value, whereas
        ' in Kernel's NEW PERSON file it is a multiple with a subentry for each division; an empty
        ' field gives no rows.
        For Each sIen As String In File("200").Find(sUser)("16").Split(","c)
            If sIen <> "" Then dt.Rows.Add(sIen, Name("9999999.06", sIen))
        Next
        Return dt
    End Function

    Public Sub SetSession(ByVal sUser As String, ByVal sDivision As String)
        sDuz = sUser
        sDuz2 = sDivision
    End Sub

    ''' <summary>
    ''' Answers one call, "NAME^PARAMS", with a table.
    ''' </summary>
    Public Function Execute(ByVal sCall As String) As DataTable
        Dim sName As String = Piece(sCall, "^", 1)
        Dim sParams As String = Mid(sCall, Len(sName) + 2)
        SyncLock oLock
            Select Case sName
                Case "BMX ADO SS" : Return AdoSS(sParams)
                Case "BNI UPDATE" : Return Update(sParams)
                Case "BNI GET KEYS" : Return GetKeys()
                Case "BNI GET SITE PARAMETERS" : Return GetSiteParameters()
                Case "BNI GET ALL SITE PARAMETERS" : Return GetAllSiteParameters()
                ' Enter Activity Record and Group Activity Entry (RpmsServer.Records.vb)
                Case "BNI GET ALL PROVIDERS" : Return GetProviders()
                Case "BNI GET ACTIVITY RECORDS" : Return GetActivityRecords(sParams)
                Case "BNI DELETE CPHD RECORD" : Return DeleteRecords(sParams)
                Case "BNI DISPLAY CPHD RECORD" : Return DisplayRecord(sParams)
                Case "BNI GET CPHD COMMENTS" : Return GetComments(sParams)
                Case "BNI SAVE CPHD COMMENTS" : Return SaveComments(sParams)
                Case "BNI GET SPECIFIC HEALTH TOPIC" : Return GetConcernTopic(sParams)
                Case "BNI GET SITE COMMUNITIES" : Return GetSiteCommunities(sParams)
                Case "BNI GET SITE USERS" : Return GetSiteUsers(sParams)
                ' Site parameters, taxonomies and table listings (RpmsServer.Site.vb)
                Case "BNI GET TABLE LISTING" : Return GetTableListing(sParams)
                Case "BNI GET COMMUNITY TAXONOMIES" : Return GetCommunityTaxonomies()
                Case "BNI GET ALL COMM" : Return GetAllCommunities()
                Case "BNI GET TAXONOMY" : Return GetTaxonomy(sParams)
                Case "ATX SAVE TAXONOMY" : Return SaveTaxonomy(sParams)
                ' Reports, general retrieval and report status (RpmsServer.Reports.vb)
                Case "BNI CPHAD REPORT" : Return QueueReport(sParams)
                Case "BNI CHECK REPORT STATUS" : Return ReportStatus(sParams)
                Case "BNI GET REPORT OUTPUT" : Return ReportOutput(sParams, False)
                Case "BNI GET REPORT OUTPUT D" : Return ReportOutput(sParams, True)
                Case "BNI DELETE REPORT" : Return DeleteReports(sParams)
                Case Else
                    Throw New Exception("Remote procedure '" & sName & "' doesn't exist on the server.")
            End Select
        End SyncLock
    End Function

    Private Function GetKeys() As DataTable
        Dim dt As DataTable = NewTable("KEY")
        ' The keys also sit in field 51 as one comma-separated value here, unlike Kernel, where
        ' field 51 of NEW PERSON is a multiple holding one key in each subentry.
        For Each sKey As String In File("200").Find(sDuz)("51").Split(","c)
            If sKey <> "" Then dt.Rows.Add(sKey)
        Next
        Return dt
    End Function

    Private Function GetSiteParameters() As DataTable
        Dim dt As DataTable = NewTable("BMXIEN", "Site", "Activity Setting", "Taxonomy")
        For Each dr As DataRow In File("90512.01").Rows()
            dt.Rows.Add(dr("IEN"), IenName("9999999.06", dr(".01")), dr(".02"), dr(".03"))
        Next
        Return dt
    End Function

    Private Function GetAllSiteParameters() As DataTable
        Dim dt As DataTable = NewTable("BMXIEN", "SITE")
        For Each dr As DataRow In File("90512.01").Rows()
            dt.Rows.Add(dr("IEN"), Name("9999999.06", dr(".01")))
        Next
        Return dt
    End Function

    ''' <summary>
    ''' BMX ADO SS: SCHEMA^DA^INDEX~START~STOP~MAX. Reads the file named by SCHEMA (after a CMI
    ''' prefix): index B ranges over .01 (pointers by their name), AC over PARENT; DA is the seed of
    ''' the page, and fmSeed the seed of the next page, 0 when no rows are left.
    ''' </summary>
    Private Function AdoSS(ByVal sParams As String) As DataTable
        Dim sSchema As String = Piece(sParams, "^", 1)
        Dim nSeed As Integer = CInt(Val(Piece(sParams, "^", 2)))
        Dim sRange As String = Piece(sParams, "^", 3)
        Dim sIndex As String = Piece(sRange, "~", 1)
        Dim sStart As String = Piece(sRange, "~", 2)
        Dim sStop As String = Piece(sRange, "~", 3)
        Dim nMax As Integer = If(Val(Piece(sRange, "~", 4)) > 0, CInt(Math.Min(Val(Piece(sRange, "~", 4)), Integer.MaxValue)), Integer.MaxValue)
        Dim dt As DataTable
        Dim oRows As New List(Of String())
        If sSchema = "FILEMAN FILES" Then
            dt = NewTable("NUMBER", "NAME")
            For Each oFile As RpmsFile In oFiles.Values.OrderBy(Function(f) Val(f.Number))
                oRows.Add(New String() {oFile.Number, oFile.Names(0)})
            Next
        Else
            For Each sPrefix As String In New String() {"CMI VIEW ", "CMI UPDATE ", "CMI "}
                If sSchema.StartsWith(sPrefix) Then sSchema = Mid(sSchema, Len(sPrefix) + 1) : Exit For
            Next
            Dim oFile As RpmsFile = oFiles.Values.FirstOrDefault(Function(f) f.Names.Contains(sSchema))
            If oFile Is Nothing Then Throw New Exception("Schema " & sSchema & " not found")
            Dim sShown As List(Of String) = oFile.Fields.Where(Function(f) Not oFile.Hidden.Contains(f)).ToList()
            dt = NewTable(New String() {"BMXIEN"}.Concat(sShown.Select(Function(f) oFile.Titles(f))).ToArray())
            For Each dr As DataRow In oFile.Rows()
                Dim sValues As New List(Of String) From {dr("IEN")}
                For Each sField As String In sShown
                    sValues.Add(If(oFile.Pointers.ContainsKey(sField), Name(oFile.Pointers(sField), dr(sField)), dr(sField)))
                Next
                Dim sKey As String = If(sIndex = "AC", dr("PARENT"), sValues(1))
                If sIndex = "AC" AndAlso Val(sKey) >= Val(sStart) AndAlso (sStop = "" OrElse Val(sKey) <= Val(sStop)) Then
                    oRows.Add(sValues.ToArray())
                ElseIf sIndex <> "AC" AndAlso String.CompareOrdinal(sKey, sStart) >= 0 AndAlso (sStop = "" OrElse String.CompareOrdinal(sKey, sStop) <= 0) Then
                    oRows.Add(sValues.ToArray())
                End If
            Next
            If sIndex = "B" Then oRows = oRows.OrderBy(Function(r) r(1), StringComparer.Ordinal).ThenBy(Function(r) Val(r(0))).ToList()
        End If
        For Each sRow As String() In oRows.Skip(nSeed).Take(nMax)
            dt.Rows.Add(sRow)
        Next
        dt.ExtendedProperties("fmSeed") = If(nSeed + dt.Rows.Count < oRows.Count, CStr(nSeed + dt.Rows.Count), "0")
        Return dt
    End Function

    ''' <summary>
    ''' BNI UPDATE: MODE~FILE~RECORD~LEVEL|IENS|file~field~value~~DA|... Fields are filed into the
    ''' entry their own DA names, else the call's IENS: "+1," adds an entry, "+2,N," a subentry under
    ''' N, "?+2,N," finds the subentry under N with that .01 or adds it, "N," edits entry N, and a
    ''' .01 of "@" deletes it. The table FileData answers with Error: the first entry's number, 0
    ''' when nothing was filed.
    ''' </summary>
    Private Function Update(ByVal sParams As String) As DataTable
        Dim dt As DataTable = NewTable("Error")
        Dim sIens As String = Piece(sParams, "|", 2)
        Dim oTargets As New List(Of String)
        Dim oFields As New List(Of String())
        For Each sField As String In sParams.Split("|"c).Skip(2)
            If sField = "" Then Continue For
            Dim sPart() As String = sField.Split("~"c)
            ReDim Preserve sPart(4)
            If sPart(4) = "" Then sPart(4) = sIens
            Dim sTarget As String = sPart(0) & "|" & sPart(4)
            If Not oTargets.Contains(sTarget) Then oTargets.Add(sTarget)
            oFields.Add(sPart)
        Next
        Dim sResult As String = "0"
        Try
            For Each sTarget As String In oTargets
                Dim oFile As RpmsFile = File(Piece(sTarget, "|", 1))
                Dim sDa As String = Piece(sTarget, "|", 2)
                Dim oMine As List(Of String()) = oFields.Where(Function(f) f(0) & "|" & f(4) = sTarget).ToList()
                For Each sPart As String() In oMine
                    If Not oFile.Fields.Contains(sPart(1)) Then Throw New Exception("Field " & sPart(1) & " not in file " & oFile.Number)
                    If oFile.Pointers.ContainsKey(sPart(1)) AndAlso sPart(2) <> "" AndAlso sPart(2) <> "@" AndAlso File(oFile.Pointers(sPart(1))).Find(sPart(2)) Is Nothing Then
                        Throw New Exception("Pointer " & sPart(2) & " not in file " & oFile.Pointers(sPart(1)))
                    End If
                Next
                Dim sFirst As String = Piece(sDa, ",", 1)
                Dim sParent As String = Piece(sDa, ",", 2)
                Dim sOne As String = oMine.Where(Function(f) f(1) = ".01").Select(Function(f) f(2)).FirstOrDefault()
                Dim dr As DataRow = Nothing
                If sFirst.StartsWith("?+") Then
                    dr = oFile.Rows().FirstOrDefault(Function(r) r(".01") = sOne AndAlso (sParent = "" OrElse r("PARENT") = sParent))
                End If
                If sFirst.StartsWith("+") OrElse (sFirst.StartsWith("?+") AndAlso dr Is Nothing) Then
                    If sOne = "" Then Throw New Exception("A new entry needs its .01")
                    If oFile.Dinum AndAlso oFile.Find(sOne) IsNot Nothing Then Throw New Exception("Entry " & sOne & " already exists")
                    dr = oFile.Add(If(oFile.Dinum, sOne, ""))
                    If sParent <> "" Then dr("PARENT") = sParent
                ElseIf dr Is Nothing Then
                    dr = oFile.Find(sFirst)
                    If dr Is Nothing Then Throw New Exception("Entry " & sDa & " not in file " & oFile.Number)
                End If
                If sResult = "0" Then sResult = dr("IEN")
                If sOne = "@" Then
                    ' Only this row is removed. Entries of its subfiles are kept in their own
                    ' files under PARENT and stay behind, unlike FileMan, where deleting an entry
                    ' also deletes its multiples.
                    oFile.Entries.Rows.Remove(dr)
                    Continue For
                End If
                For Each sPart As String() In oMine
                    dr(sPart(1)) = sPart(2)
                Next
            Next
        Catch ex As Exception
            sResult = "0"
        End Try
        dt.Rows.Add(sResult)
        Return dt
    End Function
End Class
