#Region "Change Log"
'  2 - Change screen to a htm help screen
'  383 - 01/27/2006 Increase the BMXNet timeout period from the default of 30 seconds to 3,000
#End Region ' Change Log
Imports System.Data.SqlClient
Imports GalvoZa.BMXNet

''' <summary>
''' Loads tables from the server into dsDataSet. Callers must set sRPC and sTablePass first:
''' sTableName only decides whether a table is present or removed.
''' </summary>
Public Class clsRPMSData
#Region "BNI - CheckKeys"
    'checks to see if a key value exists in the key table
    'if it exists set a global to let the caller known it is enabled
    'otherwise it is disabled and a global is set
    Public Shared Sub CheckKeys(ByVal sKey As String, ByVal sTab As String)
        ' Starts False, so an absent key leaves the menu disabled. The first matching cell in any
        ' column enables it and ends the search. sTab must already be loaded.
        bMenuEnabled = False
        Dim dr As DataRow
        Dim dt As DataTable
        Dim dc As DataColumn
        dt = dsDataSet.Tables(sTab)
        For Each dr In dt.Rows
            For Each dc In dt.Columns
                If dr(dc) = sKey Then
                    bMenuEnabled = True
                    Exit Sub
                End If
            Next 'cell
        Next 'row
    End Sub
#End Region
#Region "BMXNet Calls"
    'Load the dataset using adodb and the provided call
    Public Shared Sub LoadADOTable(ByVal sBNIStr As String, ByVal dsDataSet As DataSet, ByVal sTable As String)
        ' A new connection is opened for every load and kept in mAdo.
        mAdo = New BMXNet.BMXNetConnection(ml.bmxNetLib)
        Dim adapter As New BMXNet.BMXNetDataAdapter
        Dim oComm As BMXNet.BMXNetCommand
        oComm = CType(mAdo.CreateCommand(), BMXNet.BMXNetCommand)
        'set the command text and the select command
        oComm.CommandText = sBNIStr
        adapter.SelectCommand = oComm
        ' Fill adds rows to an existing table of the same name rather than replacing it.
        ' sReturnValueString receives the row count as a string.
        If sTable = "" Then
            'load one table - generic name
            sReturnValueString = CStr(adapter.Fill(dsDataSet))
        Else
            'load one table - given name
            sReturnValueString = CStr(adapter.Fill(dsDataSet, sTable))
        End If
    End Sub
    'Check the table to see if it already exists in the dataset
    'variables:
    '-sTableName - the name of the table to check
    '-sOptionPass - the option for the load - Generic or Detail
    '-sOverride (default "") - "2" tells system to overwrite existing table with fresh copy from mumps
    '-bShowProgressBar - load the table through the progress bar dialog
    Public Shared Sub CheckTable(ByVal sTableName As Object, ByVal sOptionPass As Object, _
                Optional ByVal sOverride As String = "", _
                Optional ByVal bShowProgressBar As Boolean = False)
        Dim currentTable As DataTable = dsDataSet.Tables.Item(sTableName)
        Dim currentSchema As DataTable = dsDataSet.Tables.Item(sTableName & "Schema")
        'look - is it already there? - true value on condition
        If dsDataSet.Tables.Contains(CStr(sTableName)) Then
            'found it
            'didn't tell us to replace it
            If sOverride = "" Then
                'so if this is the case just reload the table and return
                If bShowProgressBar = False Then
                    ' The table exists and there is no override, so its rows are replaced by the
                    ' server's. With a progress bar requested and no override, nothing is loaded.
                    currentTable.Clear()
                    LoadADOTable(sRPC, dsDataSet, sTablePass)
                    Exit Sub
                End If
            ElseIf CDbl(sOverride) = 2 Then
                'we found it, but we were told to replace it - for an error call
                dsDataSet.Tables.Remove(sTableName)
                ' sOption is set from the argument before either load path runs.
                sOption = CStr(sOptionPass)
                'it is an error call so reload the table
                If bShowProgressBar = False Then
                    LoadADOTable(sRPC, dsDataSet, sTablePass)
                    Exit Sub
                Else
                    Dim progressbar As New frmProgressBar
                    'this will use the inherant values
                    progressbar.ShowDialog()
                    Exit Sub
                End If

            End If
        Else
            ' -not there in the first place - so go ahead and get it
            'set the options and open the dialog - if not small
            sOption = CStr(sOptionPass)
            If bShowProgressBar = False Then
                LoadADOTable(sRPC, dsDataSet, sTablePass)
            Else
                Dim progressbar As New frmProgressBar
                'this will use the inherant values
                progressbar.ShowDialog()
            End If
            Exit Sub
        End If
    End Sub
    'checks the given export table for existance, and destroys it if told to
    Public Shared Sub CheckExportTable(ByVal sTableName As Object, ByVal sOptionPass As Object, Optional ByVal sOverride As String = "")
        ' Export counterpart working on dsExportDataSet. It always loads through the progress
        ' form, and any non-empty override, not only "2", removes and reloads the table.
        Dim currentTable As DataTable = dsExportDataSet.Tables.Item(sTableName)
        Dim currentSchema As DataTable = dsExportDataSet.Tables.Item(sTableName & "Schema")
        'look - is it already there? - true value on condition
        If dsExportDataSet.Tables.Contains(CStr(sTableName)) Then
            'found it
            'didn't tell us to replace it
            If sOverride = "" Then
                'so if this is the case just return
                Exit Sub
            Else
                'we found it, but we were told to replace it - for an error call
                dsExportDataSet.Tables.Remove(sTableName)
                sOption = CStr(sOptionPass)
                Dim progressbar As New frmProgressBar
                'this will use the inherant values
                progressbar.ShowDialog()
                Exit Sub

            End If
        Else
            ' -not there in the first place - so go ahead and get it
            'set the options and open the dialog - if not small
            sOption = CStr(sOptionPass)
            Dim progressbar As New frmProgressBar
            'this will use the inherant values
            progressbar.ShowDialog()
            Exit Sub
        End If
    End Sub
#End Region
#Region "CheckConnectionInfo"
    Public Shared Sub CheckConnection(ByVal Cn As BMXNet.BMXNetConnectInfo)
        Try

            If Cn.Connected = False Then
                Throw New Exception("Not connected to RPMS")
            Else

                Dim o As New BMXNet.BMXNetConnection(ml.bmxNetLib)
                If o.State <> ConnectionState.Open Then
                    Throw New Exception("Not connected to RPMS")
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Not Connected", MessageBoxButtons.OK)
            ' Only a lost connection ends the program.
            Windows.Forms.Application.Exit()
        End Try

    End Sub
#End Region
    ''' <summary>
    ''' Always replaces table sTbp with a fresh copy built from the nsbmxadoss call string.
    ''' </summary>
    Public Shared Sub ReloadTable(ByVal sR As String, ByVal sDaString As String, ByVal sTbp As String, Optional ByVal idx As String = "", Optional ByVal st As String = "", Optional ByVal sp As String = "")
        sRPC = clsRPMSFunction.nsbmxadoss(sR, sDaString, idx, st, sp, "9999999", "", "", "", "", "")
        sTablePass = sTbp
        sOption = "Generic"
        '2 - means that there is an error of some sort - reload table from mumps
        clsRPMSData.CheckTable(sTablePass, sOption, "2")
    End Sub
#Region "BNI API Calls"
    ''' <summary>
    ''' Call string layout: "BNI UPDATE^" mode R file R record R level P DA string P values. From
    ''' DoSaveCommunity the mode is "A". The reply replaces the FileData table on every call.
    ''' </summary>
    Public Shared Sub UpdateFileMan(ByVal sDm As String, ByVal sFNum As String, ByVal sRec As String, _
        ByVal sLev As String, ByVal sDaS As String, ByVal sVal As String)
        Try
            sRPC = "BNI UPDATE^" & sDm & R & sFNum & R & sRec & _
                    R & sLev & P & sDaS & P & sVal
            sOption = "Generic"
            sTablePass = "FileData"
            '2 - means that there is an error of some sort - reload table from mumps
            clsRPMSData.CheckTable(sTablePass, sOption, "2")
        Catch ex As Exception         ' The connection failed.
            clsRPMSUtil.GenericError(ex, sRPC)
        End Try
    End Sub
#End Region 'BNI API Calls
End Class
