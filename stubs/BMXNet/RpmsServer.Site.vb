' Stand-in for the RPMS server: the calls of Update Community Taxonomy and Table Listing, computed
' from the taxonomies (file 9002226 and its member subfile), the communities and the lookup files.

Partial Friend Class RpmsServer

    ''' <summary>
    ''' The tables of Table Listing, and the lookup file each lists.
    ''' </summary>
    Private Shared ReadOnly sListingFiles(,) As String = {
        {"General Public Health Concern", "90511.01"}, {"Specific Health Topic", "90511.02"},
        {"Type of Activity", "90511.03"}, {"Group Served", "90511.04"}, {"Activity Setting", "90511.05"}}

    ''' <summary>
    ''' BNI GET TABLE LISTING^table|T or C: a title line, then a line for each entry of the table's
    ''' lookup file, its code (hidden field 1) and name, and a topic's concern; sorted by name (T)
    ''' or by code (C).
    ''' </summary>
    Private Function GetTableListing(ByVal sParams As String) As DataTable
        Dim sTable As String = Piece(sParams, "|", 1)
        Dim sOrder As String = Piece(sParams, "|", 2)
        Dim sFile As String = ""
        For i As Integer = 0 To sListingFiles.GetUpperBound(0)
            If sListingFiles(i, 0) = sTable Then sFile = sListingFiles(i, 1)
        Next
        If sFile = "" Then Throw New Exception("No table listing " & sTable)
        Dim oFile As RpmsFile = File(sFile)
        Dim oRows As IEnumerable(Of DataRow) = oFile.Rows().OrderBy(Function(r) r(".01"), StringComparer.Ordinal)
        If sOrder = "C" Then oRows = oFile.Rows().OrderBy(Function(r) Val(r("1"))).ThenBy(Function(r) r("1"), StringComparer.Ordinal)
        Dim dt As DataTable = NewTable("Display")
        dt.Rows.Add(UCase(sTable) & " BY " & If(sOrder = "C", "CODE", "NAME"))
        For Each dr As DataRow In oRows
            Dim sLine As String = dr("1").PadRight(8) & dr(".01")
            If oFile.Pointers.ContainsKey("PARENT") Then sLine &= " (" & Name(oFile.Pointers("PARENT"), dr("PARENT")) & ")"
            dt.Rows.Add(sLine)
        Next
        Return dt
    End Function

    ''' <summary>
    ''' The taxonomy of file sFile (9002226) named sName, or Nothing.
    ''' </summary>
    Private Function Taxonomy(ByVal sFile As String, ByVal sName As String) As DataRow
        Return File(sFile).Rows().FirstOrDefault(Function(r) r(".01") = sName)
    End Function

    ''' <summary>
    ''' BNI GET COMMUNITY TAXONOMIES: the taxonomies whose entries are communities, by name, each
    ''' NAME(access/taxonomy file/file of entries); access is Read Only where field 5 is 1.
    ''' </summary>
    Private Function GetCommunityTaxonomies() As DataTable
        Dim dt As DataTable = NewTable("Taxonomy")
        For Each dr As DataRow In File("9002226").Rows().Where(Function(r) r(".15") = "9999999.05").OrderBy(Function(r) r(".01"), StringComparer.Ordinal)
            dt.Rows.Add(dr(".01") & "(" & If(dr("5") = "1", "Read Only", "Read Write") & "/9002226/" & dr(".15") & ")")
        Next
        Return dt
    End Function

    ''' <summary>
    ''' The entries sIens of file sFile as rows of name and entry number, by name.
    ''' </summary>
    Private Function EntryList(ByVal sFile As String, ByVal sIens As IEnumerable(Of String)) As DataTable
        Dim dt As DataTable = NewTable(File(sFile).Titles(".01"), "BMXIEN")
        For Each sIen As String In sIens.OrderBy(Function(s) Name(sFile, s), StringComparer.Ordinal)
            dt.Rows.Add(Name(sFile, sIen), sIen)
        Next
        Return dt
    End Function

    ''' <summary>
    ''' BNI GET ALL COMM: every community.
    ''' </summary>
    Private Function GetAllCommunities() As DataTable
        Return EntryList("9999999.05", File("9999999.05").Rows().Select(Function(r) CStr(r("IEN"))))
    End Function

    ''' <summary>
    ''' BNI GET TAXONOMY^file|namespace|name: the members of the taxonomy, entries of its file of
    ''' entries; no rows when there is no such taxonomy.
    ''' </summary>
    Private Function GetTaxonomy(ByVal sParams As String) As DataTable
        Dim sFile As String = Piece(sParams, "|", 1)
        Dim dr As DataRow = Taxonomy(sFile, Piece(sParams, "|", 3))
        If dr Is Nothing Then Return EntryList("9999999.05", New String() {})
        Return EntryList(dr(".15"), File(sFile & ".02101").Rows().Where(Function(r) r("PARENT") = dr("IEN")).Select(Function(r) CStr(r(".01"))))
    End Function

    ''' <summary>
    ''' ATX SAVE TAXONOMY^name|file|ien|ien...: the entries given become the taxonomy's members.
    ''' Result holds the taxonomy's number, 0 when there is no such taxonomy or it is Read Only.
    ''' </summary>
    Private Function SaveTaxonomy(ByVal sParams As String) As DataTable
        Dim dt As DataTable = NewTable("Result")
        Dim sPart() As String = sParams.Split("|"c)
        Dim dr As DataRow = If(sPart.Length < 2, Nothing, Taxonomy(sPart(1), sPart(0)))
        If dr Is Nothing OrElse dr("5") = "1" Then
            dt.Rows.Add("0")
            Return dt
        End If
        Dim oMembers As RpmsFile = File(sPart(1) & ".02101")
        For Each drOld As DataRow In oMembers.Rows().Where(Function(r) r("PARENT") = dr("IEN"))
            oMembers.Entries.Rows.Remove(drOld)
        Next
        For Each sIen As String In sPart.Skip(2).Where(Function(s) s <> "").Distinct()
            Dim drNew As DataRow = oMembers.Add("")
            drNew("PARENT") = dr("IEN")
            drNew(".01") = sIen
        Next
        dt.Rows.Add(dr("IEN"))
        Return dt
    End Function
End Class
