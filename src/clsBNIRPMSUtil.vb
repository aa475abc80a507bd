''' <summary>
''' Finds the row of the loaded "SiteParameters" table whose BMXIEN matches the given key and copies
''' its Site, Activity Setting and Taxonomy values into shared globals used elsewhere.
''' </summary>
Public Class clsBNIRPMSUtil
#Region "GetSite's GLOBAL VARS"
    Public Shared Sub GlobalSiteVars(ByVal sSpp As String)
        bRequireActivitySetting = False
        Dim dr As DataRow
        Dim dt As DataTable
        Dim dc As DataColumn
        Dim pk(1) As DataColumn
        dt = dsDataSet.Tables("SiteParameters")
        pk(0) = dt.Columns("BMXIEN")
        ' Rows.Find needs a primary key, so BMXIEN is set as the key before searching.
        dt.PrimaryKey = pk
        'searches for key - dr contains the row it found
        dr = dt.Rows.Find(sSpp)
        If dr Is Nothing Then
            ' With no matching row, sSitePicked and sCommunityTaxonomyPicked keep their earlier
            ' values.
            Return
        Else
            For Each dc In dt.Columns
                If dc.ColumnName = "Site" Then
                    sSitePicked = CStr(dr(dc))
                ElseIf dc.ColumnName = "Activity Setting" Then
                    ' Any value other than empty or 1 leaves the flag False from the reset above.
                    If dr(dc) = "" Then
                        bRequireActivitySetting = False
                    ElseIf dr(dc) = 1 Then
                        bRequireActivitySetting = True
                    End If
                ElseIf dc.ColumnName = "Taxonomy" Then
                    sCommunityTaxonomyPicked = CStr(dr(dc))
                End If
            Next 'dc
        End If
    End Sub
#End Region ' GLOBALS
End Class
