' Exports a table from a DataSet to files and opens files through Excel and Word automation.
' WriteFile writes the values column by column, one per line. DoExcel expects such a text file at
' sFn, parses it with ~ as delimiter and saves it with .xls appended. DoWord types the same
' column-major values into a new document and saves it, while OpenExcel and OpenWord show an
' existing file and leave the application running. Errors raised inside each Try are passed to
' clsRPMSUtil.GenericError.
Imports System
Imports System.Data
Imports System.IO
Imports System.IO.StreamWriter

Public Class clsRPMSOffice

    ''' <summary>
    ''' For columns A and B with two rows, the lines are A1, A2, B1, B2. A missing table throws
    ''' inside the Try, so the error is reported and the file is left empty but closed.
    ''' </summary>
    Public Shared Sub WriteFile(ByVal ds As DataSet, ByVal dtName As String, ByVal sFn As String)
        If File.Exists(sFn) Then
            File.Delete(sFn)
        End If
        Dim sw As StreamWriter = File.CreateText(sFn)
        Try
            Dim dt As DataTable = ds.Tables(dtName)
            Dim dc As DataColumn
            Dim dr As DataRow

            For Each dc In dt.Columns
                For Each dr In dt.Rows
                    sw.WriteLine(dr(dc))
                Next
            Next
        Catch e As System.Exception
            clsRPMSUtil.GenericError(e, "Problem writing to text file: " & sFn)
        End Try
        sw.Close()
    End Sub

    Public Shared Sub DoExcel(ByVal sFn As String)
        ' Declare and set variables.
        Dim oExcel As Object
        Try
            ' The old .xls is removed first so that SaveAs does not meet an existing file of that
            ' name.
            If File.Exists(sFn & ".xls") Then
                File.Delete(sFn & ".xls")
            End If
            oExcel = CreateObject("Excel.Application")
            ' Parses sFn as delimited text with double-quote qualifiers and ~ as the only
            ' delimiter, so a line without ~ stays in one cell.
            oExcel.Workbooks.OpenText(sFn, 437, 1, Microsoft.Office.Interop.Excel.XlTextParsingType.xlDelimited, Microsoft.Office.Interop.Excel.XlTextQualifier.xlTextQualifierDoubleQuote, False, False, False, False, False, True, "~", , , , , True)

            oExcel.ActiveWorkbook.SaveAs(sFn & ".xls", -4143)
            ' Quit closes the Excel instance started here, and clearing the reference and
            ' collecting releases the COM object.
            oExcel.Quit()
            oExcel = Nothing
            System.GC.Collect()
        Catch e As System.Exception
            clsRPMSUtil.GenericError(e, "Error Creating Excel File: " & sFn)
        End Try
    End Sub

    Public Shared Sub OpenExcel(ByVal sFn As String, ByVal sCap As String)
        ' Create object, start Microsoft Excel, and make it visible.
        Dim oExcel As Object
        Dim oRange As Microsoft.Office.Interop.Excel.Range
        Try
            oExcel = CreateObject("Excel.Application")
            oExcel.Workbooks.Open(sFn)
            oRange = oExcel.Range("A1:A65536", "Z1:Z65536")
            oRange = oExcel.Range("A1")

            oRange.Select()
            ' The application is made visible and never quit, so the workbook stays open for the
            ' user after the reference is dropped.
            oExcel.Visible = True
            oExcel = Nothing
            System.GC.Collect()
        Catch e As System.Exception
            clsRPMSUtil.GenericError(e, "Error Opening Excel File: " & sFn)
        End Try

    End Sub

    Public Shared Sub wordtester()
        Dim WORD As Microsoft.Office.Interop.Word.Application = Nothing
        WORD.Caption = ""
        WORD.Documents.Save(True, False)
        WORD.ActiveDocument.SaveAs("", "")
        WORD.Selection.TypeText("")
        WORD.Documents.Add()

    End Sub

    Public Shared Sub DoWord(ByVal ds As DataSet, ByVal dtName As String, ByVal sFn As String)
        Dim dt As DataTable
        Dim oWord As Object
        ' Word is created before the Try, so Quit after it runs whether or not building the
        ' document fails.
        oWord = CreateObject("Word.Application")

        Try
            oWord.Documents.Add()

            dt = ds.Tables(dtName)
            Dim dc As DataColumn
            Dim dr As DataRow

            For Each dc In dt.Columns
                For Each dr In dt.Rows
                    ' Each value is followed by cRet, in the same column-major order as WriteFile.
                    oWord.Selection.TypeText(dr(dc))
                    oWord.Selection.TypeText(cRet)
                Next
            Next


            oWord.ActiveDocument.SaveAs(sFn)

        Catch e As System.Exception
            clsRPMSUtil.GenericError(e, "Error Creating Word Document: " & sFn)
        End Try
        oWord.Quit()
        oWord = Nothing
        System.GC.Collect()
    End Sub

    Public Shared Sub OpenWord(ByVal sFn As String, ByVal sCap As String)
        Dim oWord As Object
        oWord = CreateObject("Word.Application")
        Try

            oWord.Documents.Open(sFn)
            oWord.Visible = True
            oWord = Nothing
            System.GC.Collect()
        Catch e As System.Exception
            clsRPMSUtil.GenericError(e, "Error Creating Word Document: " & sFn)
        End Try
    End Sub
    Public Shared Function GetWordVersion() As String
        Dim WRD As Microsoft.Office.Interop.Word.Application
        WRD = New Microsoft.Office.Interop.Word.ApplicationClass()
        ' The version is also kept in the shared sWordVersion.
        sWordVersion = WRD.Version
        WRD = Nothing
        Return sWordVersion
    End Function
End Class
