#Region "Change Log"
'  2 - Change screen to a htm help screen
'  824 - 04/08/2010 - Background Reports
'  1099 - 06/09/2010 - TravelTime variable in BniCleanup.vb is not being reset
#End Region ' Change Log
Public Class clsBNIRPMSFunction
#Region "GETTERS"
    ''' <summary>
    ''' Always reloads the topics for sGhc. Returns the first cell of the first row, or "" when the
    ''' table has no rows or no columns.
    ''' </summary>
    Public Shared Function GetSht(ByVal sGhc As String) As String
        sRPC = "BNI GET SPECIFIC HEALTH TOPIC^" & sGhc
        sOption = "Generic"
        sTablePass = "GeneralSpecHealthTopic"
        '2 - means that there is an error of some sort - reload table from mumps
        clsRPMSData.CheckTable(sTablePass, sOption, "2")
        Dim dr As DataRow
        Dim dt As DataTable
        Dim dc As DataColumn
        dt = dsDataSet.Tables(sTablePass)
        For Each dr In dt.Rows
            For Each dc In dt.Columns
                Return CStr(dr(dc))
            Next 'cell
        Next 'row
        Return ""
    End Function
#End Region 'GETTERS
End Class
