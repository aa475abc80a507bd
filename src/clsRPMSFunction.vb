' Builds request strings for remote calls and for BMX ADO SS queries, reads results back from
' tables in the shared dsDataSet, and maps file numbers to table names. Each builder joins its
' fields with U, P and R by plain concatenation, so the order of the arguments is the order of the
' fields in the string. The result readers look for a column named Error, and LookForError and
' LookForErrorString also leave a value in the shared sReturnStringValue for the caller to read
' after the call. GetPiece wraps BMXNetLib.Piece, and CheckTimeSpent uses it to split a number at
' its decimal point.
Imports System
Imports System.Data
Imports GalvoZa.BMXNet

Public Class clsRPMSFunction
    ''' <summary>
    ''' RPCName comes first, joined by U to DUZ, then sPackageNameSpace, Rdt, Opt and the nine
    ''' optional fields, each joined by P. An omitted optional leaves an empty slot, so every field
    ''' keeps its position whatever is passed.
    ''' </summary>
    Public Shared Function BuildReportRPC(ByVal RPCName As String, ByVal Rdt As String, ByVal Opt As String, Optional ByVal Bd As String = "", Optional ByVal Ed As String = "", Optional ByVal Bn As String = "", Optional ByVal En As String = "", Optional ByVal Pf As String = "", Optional ByVal Pt As String = "", Optional ByVal Yn As String = "", Optional ByVal Code As String = "", Optional ByVal Ary As String = "") As String

        Return RPCName & U & DUZ & P & sPackageNameSpace & P & Rdt & P & Opt & P & Bd & P & Ed & P & Bn & P & En & P & Pf & P & Pt & P & Yn & P & Code & P & Ary

    End Function


    ''' <summary>
    ''' Makes column sCn the primary key of table sTb so that Rows.Find can look up sInd, then
    ''' returns that row's position in Rows. The key stays set on the shared table after the call,
    ''' and setting it throws if the column holds duplicate or null values.
    ''' </summary>
    Public Shared Function GetRow(ByVal sInd As String, ByVal sTb As String, ByVal sCn As String) As Integer

        Dim dtTable As DataTable = dsDataSet.Tables(sTb)
        Dim dcColumn(1) As DataColumn

        dcColumn(0) = dtTable.Columns(sCn)
        dtTable.PrimaryKey = dcColumn

        Dim drRow As DataRow = dtTable.Rows.Find(sInd)

        Return dtTable.Rows.IndexOf(drRow)
    End Function
    ''' <summary>
    ''' Accepts a time with no decimal part or one in quarter steps: "2", "2.0", "2.25", "2.5",
    ''' "2.50" and "2.75" return True, while "2.3" returns False.
    ''' </summary>
    Public Shared Function CheckTimeSpent(ByVal sTs As String) As Boolean
        If GetPiece(sTs, ".", 2, "") = "" Then
            Return True
        End If

        ' Only a numeric zero piece is compared as a number, so "0" and "00" pass. The others are
        ' compared as text, so "05" (five hundredths) and a piece that is no number fail.
        Dim sInc As String = GetPiece(sTs, ".", 2)
        If IsNumeric(sInc) AndAlso sInc = 0 Then
            Return True
        End If
        If sInc = "25" Then
            Return True
        End If
        If sInc = "5" Then
            Return True
        End If
        If sInc = "50" Then
            Return True
        End If
        If sInc = "75" Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Appends one record of five fields, joined by R and closed by P, and returns the whole
    ''' string. sBld is passed ByVal, so callers must assign the result back to chain records.
    ''' </summary>
    Public Shared Function BuildUpdateString(ByVal sBld As String, ByVal sFlNo As String, ByVal sFNo As String, ByVal sFVal As String, Optional ByVal sEi As String = "", Optional ByVal sDao As String = "") As String

        sBld = sBld & sFlNo & R & sFNo & R & sFVal & R & sEi & R & sDao & P
        Return sBld
    End Function

    ''' <summary>
    ''' Only the first row is examined, because both branches return once the Error column is
    ''' reached. A nonzero number there, such as "457", is copied to sReturnStringValue and gives
    ''' False. With no rows or no Error column the loops end without a Return, so the result is the
    ''' default False.
    ''' </summary>
    Public Shared Function LookForError(ByVal sTb As String) As Boolean
        Dim row As DataRow
        Dim col As DataColumn
        Dim dtTable As DataTable = dsDataSet.Tables(sTb)

        For Each row In dtTable.Rows
            For Each col In dtTable.Columns
                If col.ColumnName = "Error" Then
                    ' The comparison is numeric, so "0" and "0.0" both count as an error, and so
                    ' does a message that is not a number.
                    If Not IsNumeric(row.Item(col).ToString) OrElse row.Item(col).ToString = 0 Then
                        Return True
                    Else
                        sReturnStringValue = row.Item(col)
                        Return False
                    End If
                End If
            Next
        Next
    End Function

    ''' <summary>
    ''' Copies each value before the Error column of the first row into sReturnStringValue, then
    ''' returns the Error value. With no Error column, every value passes through
    ''' sReturnStringValue, the last one stays, and the result is "No Error".
    ''' </summary>
    Public Shared Function LookForErrorString(ByVal sTb As String) As String
        Dim row As DataRow
        Dim col As DataColumn
        Dim dtTable As DataTable = dsDataSet.Tables(sTb)

        For Each row In dtTable.Rows
            For Each col In dtTable.Columns
                If col.ColumnName = "Error" Then
                    Return row.Item(col)
                Else
                    sReturnStringValue = row.Item(col)
                End If
            Next
        Next
        Return "No Error"

    End Function

    ''' <summary>
    ''' Returns the Error value of the first row, or an empty string when there are no rows or no
    ''' Error column.
    ''' </summary>
    Public Shared Function GetReturnIEN(ByVal sTb As String) As String
        Dim row As DataRow
        Dim col As DataColumn
        Dim dtTable As DataTable = dsDataSet.Tables(sTb)

        For Each row In dtTable.Rows
            For Each col In dtTable.Columns
                If col.ColumnName = "Error" Then
                    Return row.Item(col)
                End If
            Next
        Next
        Return ""
    End Function

    ''' <summary>
    ''' sReadWrite is joined to sTn with no separator, which is why the default ends in a space.
    ''' </summary>
    Public Shared Function MakeBMXADOSS(Optional ByVal sReadWrite As String = "CMI VIEW ", Optional ByVal sTn As String = "", Optional ByVal sDaString As String = "", Optional ByVal sIndex As String = "", Optional ByVal sStartRecord As String = "", Optional ByVal sStopRecord As String = "", Optional ByVal sMaxRecords As String = "", Optional ByVal sFormat As String = "", Optional ByVal sTag As String = "", Optional ByVal sRoutine As String = "", Optional ByVal sParam As String = "", Optional ByVal sJoin As String = "") As String

        Return "BMX ADO SS^" & sReadWrite & sTn & U & sDaString & U & sIndex & R & sStartRecord & R & sStopRecord & R & sMaxRecords & R & _
                sFormat & R & sTag & R & sRoutine & R & sParam & R & sJoin

    End Function

    ''' <summary>
    ''' Uses the same layout as MakeBMXADOSS with the prefix fixed, so nsbmxadoss("X") equals
    ''' MakeBMXADOSS("CMI ", "X").
    ''' </summary>
    Public Shared Function nsbmxadoss(Optional ByVal sTn As String = "", Optional ByVal sDaString As String = "", Optional ByVal sIndex As String = "", Optional ByVal sStartRecord As String = "", Optional ByVal sStopRecord As String = "", Optional ByVal sMaxRecords As String = "", Optional ByVal sFormat As String = "", Optional ByVal sTag As String = "", Optional ByVal sRoutine As String = "", Optional ByVal sParam As String = "", Optional ByVal sJoin As String = "") As String

        Return "BMX ADO SS^CMI " & sTn & U & sDaString & U & sIndex & R & sStartRecord & R & sStopRecord & R & sMaxRecords & R & _
                sFormat & R & sTag & R & sRoutine & R & sParam & R & sJoin

    End Function
    ''' <summary>
    ''' Tests against number literals convert sFn to Double, while tests against string literals
    ''' compare text. So "60.0" gives "AllLab" but "200.0" matches nothing and returns an empty
    ''' string. Both "200" and "16" give "AllPrv". A non-numeric sFn throws a cast error at the
    ''' first test.
    ''' </summary>
    Public Shared Function FileTableMap(ByVal sFn As String) As String
        If sFn = 60 Then
            Return "AllLab"
        ElseIf sFn = 50 Then
            Return "AllMed"
        ElseIf sFn = 80 Then
            Return "AllIcd"
        ElseIf sFn = 9999999.14 Then
            Return "AllImm"
        ElseIf sFn = 9999999.68 Then
            Return "AllDxp"
        ElseIf sFn = 9999999.15 Then
            Return "AllExam"
        ElseIf sFn = 71 Then
            Return "AllRad"
        ElseIf sFn = 9999999.07 Then
            Return "AllMsr"
        ElseIf sFn = 9999999.28 Then
            Return "AllSkt"
        ElseIf sFn = 9999999.09 Then
            Return "AllEdu"
        ElseIf sFn = 9999999.31 Then
            Return "AllAda"
        ElseIf sFn = 9999999.64 Then
            Return "AllHf"
        ElseIf sFn = "200" Then
            Return "AllPrv"
        ElseIf sFn = "81" Then
            Return "AllCpt"
        ElseIf sFn = 7 Then
            Return "AllPrvClass"
        ElseIf sFn = "9002010.03" Then
            Return "AllDenOps"
        ElseIf sFn = "40.7" Then
            Return "AllCln"
        ElseIf sFn = "80.1" Then
            Return "AllIcdOp"
        ElseIf sFn = "9999999.05" Then
            Return "AllCom"
        ElseIf sFn = "95.3" Then
            Return "AllLabLoinc"
        ElseIf sFn = "16" Then
            Return "AllPrv"
        Else : Return ""
        End If

    End Function

    ''' <summary>
    ''' Copies each row of Files into aryTn and returns the second column of the first row whose
    ''' first column equals sFn as text. aryTn gets one slot more than the column count, because a
    ''' VB array bound is the last index. Any failure shows a message box and gives the same empty
    ''' result as no match.
    ''' </summary>
    Public Shared Function GetTableName(ByVal sFn As String) As String
        Dim sTn As String = "Files"

        Try

            Dim dtTable As DataTable = dsDataSet.Tables(sTn)
            Dim i As Integer = 0
            Dim t As Integer = 0
            Dim row As DataRow
            Dim col As DataColumn
            Dim aryTn(dtTable.Columns.Count) As String
            For Each row In dtTable.Rows
                For Each col In dtTable.Columns
                    aryTn(i) = row.Item(col)
                    i = i + 1
                Next
                If aryTn(0) = sFn Then
                    Return aryTn(1)
                Else
                    i = 0
                    t = t + 1
                End If
            Next
        Catch ex As Exception
            MsgBox("Error Loading ListBox, Error: " & ex.Message, MsgBoxStyle.Critical)
        End Try
        Return ""
    End Function
    ''' <summary>
    ''' Picks the Piece overload by whether nEnd is empty, so an empty end gives the single-piece
    ''' form.
    ''' </summary>
    Public Shared Function GetPiece(ByVal sStr As String, ByVal sDlm As String, ByVal nStart As String, Optional ByVal nEnd As String = "") As String
        If nEnd <> "" Then
            Return BMXNetLib.Piece(sStr, sDlm, nStart, nEnd)
        Else
            Return BMXNetLib.Piece(sStr, sDlm, nStart)
        End If
    End Function
End Class
