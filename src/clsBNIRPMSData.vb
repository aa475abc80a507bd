#Region "Change Log"
'  2 - Change screen to a htm help screen
'  143 - 05/25/2010 - Set bmxNet to Timeout = 0 instead of default of 30 seconds
'  733 - 05/25/2010 - Add security to RPMS
'  743 - 06/02/2010 - Restrict user's access
#End Region ' Change Log
Imports System.Data.SqlClient
Imports GalvoZa.BMXNet

''' <summary>
''' Each call sets the shared sRPC, sOption and sTablePass before CheckTable, because the load reads
''' those values rather than its own arguments.
''' </summary>
Public Class clsBNIRPMSData
#Region "Check User's Rights to All Visit Records"
    Public Shared Sub CheckUserAllRecords(ByVal sUs As String, ByVal sLoc As String)
        ' No right is kept from an earlier check: only a cell of 1 grants it.
        bAllowedToSeeAllCPHDRecords = False
        Try
            'check whether the user may see all records at the location
            sRPC = "BNI CHECK USER ALL RECORDS^" & _
                  sUs & P & sLoc
            ' User and location are joined with P after the ^ in the call string.
            sOption = "Generic"
            sTablePass = "UserRecords"
            '2 - means that there is an error of some sort - reload table from mumps
            clsRPMSData.CheckTable(sTablePass, sOption, "2")
            'the requested data is now in memory
            Dim dr As DataRow
            Dim dt As DataTable
            Dim dc As DataColumn
            dt = dsDataSet.Tables(sTablePass)
            ' Every cell overwrites the flag, so the last cell read decides it. A table with no
            ' rows leaves it False.
            For Each dr In dt.Rows
                For Each dc In dt.Columns
                    If dr(dc) = 1 Then
                        bAllowedToSeeAllCPHDRecords = True
                    Else
                        bAllowedToSeeAllCPHDRecords = False
                    End If
                Next 'cell
            Next 'row
        Catch ex As Exception         ' The connection failed.

            ' On failure the flag stays False.
            clsRPMSUtil.GenericError(ex, sRPC)

        End Try
    End Sub
#End Region
#Region "Get Site Parameters"
    ''' <summary>
    ''' Loads SiteParameters and SiteParametersAll in separate Try blocks, so a failure in the first
    ''' still lets the second run. GlobalSiteVars needs SiteParameters loaded first.
    ''' </summary>
    Public Shared Sub LoadSiteParameters()
        Dim i As Integer = 0
        Try
            'Get the site parameters
            sRPC = "BNI GET SITE PARAMETERS^"
            sTablePass = "SiteParameters"
            sOption = "Generic"
            '2 - means that there is an error of some sort - reload table from mumps
            clsRPMSData.CheckTable(sTablePass, sOption, "2")
        Catch ex As Exception         ' The connection failed.
            clsRPMSUtil.GenericError(ex, sRPC)
        End Try
        Try
            'Get all the site parameters
            sRPC = "BNI GET ALL SITE PARAMETERS^"
            sTablePass = "SiteParametersAll"
            sOption = "Generic"
            '2 - means that there is an error of some sort - reload table from mumps
            clsRPMSData.CheckTable(sTablePass, sOption, "2")
        Catch ex As Exception         ' The connection failed.
            clsRPMSUtil.GenericError(ex, sRPC)
        End Try
    End Sub
#End Region
#Region "BNI Update Calls"
    ''' <summary>
    ''' Adds a community named sStr to file sFl. The first R piece of sSitePicked is used as both
    ''' record and level, and becomes the DA string "?+2," followed by that piece and C.
    ''' </summary>
    Public Shared Sub DoSaveCommunity(ByVal sStr As String, ByVal sFl As String)
        Dim s As String
        Dim fIEN As String = "" 'variable for file ien
        Dim sDAF As String = "" 'variable for da string
        s = "?+2," & clsRPMSFunction.GetPiece(sSitePicked, R, 1, "") & C
        ' Only the first letter, "A", is passed to UpdateFileMan.
        DataMode = "Add"
        Try
            'STR=.01^NAME
            fIEN = clsRPMSFunction.BuildUpdateString(fIEN, sFl, ".01", sStr, "", "")
            sDAF = sFl
            clsRPMSData.UpdateFileMan(Mid(DataMode, 1, 1), sDAF, clsRPMSFunction.GetPiece(sSitePicked, R, 1, ""), _
                 clsRPMSFunction.GetPiece(sSitePicked, R, 1, ""), s, fIEN)
            ' UpdateFileMan left sTablePass as "FileData", so that is the table checked.
            ' bFormSaved is only ever set True here, never reset.
            bError = clsRPMSFunction.LookForError(sTablePass)
            'was it successful?
            If bError = False Then
                bFormSaved = True
            End If
        Catch ex As Exception         ' The connection failed.
            clsRPMSUtil.GenericError(ex, sRPC)
        End Try
    End Sub
#End Region
#Region "Background Reports"
    ''' <summary>
    ''' Queues a report that BuildReportRPC built; the server prepares it in the background and
    ''' Report Status fetches it.
    ''' </summary>
    Public Shared Sub QueueReport(ByVal sCall As String)
        Try
            sRPC = sCall
            sOption = "Generic"
            sTablePass = "ReportQueued"
            clsRPMSData.CheckTable(sTablePass, sOption, "2")
            MessageBox.Show("Your Report has been Queued, check Report Status for its Output", "Queued", MessageBoxButtons.OK)
        Catch ex As Exception
            clsRPMSUtil.GenericError(ex, sRPC)
        End Try
    End Sub
#End Region
End Class
