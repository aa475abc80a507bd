' Stand-in for Microsoft Excel automation (Microsoft.Office.Interop.Excel and the late-bound
' "Excel.Application" object). It is a plain stand-in: there is no window and no Excel; a
' workbook is a list of rows of text cells, and it really reads and writes the files it is
' given (a saved workbook is a text file, one row a line, cells separated by tabs).
' Only the members that clsRPMSOffice uses are here.

Namespace Microsoft.Office.Interop.Excel

    Public Enum XlTextParsingType
        xlDelimited = 1
        xlFixedWidth = 2
    End Enum

    Public Enum XlTextQualifier
        xlTextQualifierDoubleQuote = 1
        xlTextQualifierNone = -4142
        xlTextQualifierSingleQuote = 2
    End Enum

    ' What clsRPMSOffice compiles against.
    Public Interface Range
        Sub [Select]()
    End Interface

    ' CreateObject("Excel.Application") finds this class through its ProgId.
    <System.Runtime.InteropServices.ProgId("Excel.Application")>
    Public Class ApplicationClass
        Private mWorkbooks As New Workbooks()
        Private mVisible As Boolean = False

        Public ReadOnly Property Workbooks As Workbooks
            Get
                Return mWorkbooks
            End Get
        End Property

        ' Nothing when no workbook is open, as in Excel.
        Public ReadOnly Property ActiveWorkbook As Workbook
            Get
                Return mWorkbooks.Active
            End Get
        End Property

        ' A range of the active workbook, named by one cell or area (e.g. "A1" or "A1:A65536"),
        ' or by two corners.
        Public Function Range(ByVal Cell1 As Object, Optional ByVal Cell2 As Object = Nothing) As Microsoft.Office.Interop.Excel.Range
            If mWorkbooks.Active Is Nothing Then
                Throw New InvalidOperationException("No workbook is open.")
            End If
            Dim sCell2 As String = ""
            If Workbooks.Given(Cell2) Then
                sCell2 = CStr(Cell2)
            End If
            Return New CellRange(mWorkbooks.Active, CStr(Cell1), sCell2)
        End Function

        ' Only remembered: the stand-in never shows a window.
        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(ByVal value As Boolean)
                mVisible = value
            End Set
        End Property

        ' Drops the open workbooks without saving them.
        Public Sub Quit()
            mWorkbooks.CloseAll()
        End Sub
    End Class

    Public Class Workbooks
        Private mList As New List(Of Workbook)
        Friend Active As Workbook

        ' Reads a text file into a new workbook, which becomes the active one. The optional
        ' arguments are Objects because omitted ones arrive as System.Reflection.Missing when
        ' the call is late bound. Origin above 3 is taken as a code page (437 is the DOS one).
        ' Only delimited text is read; FieldInfo, TextVisualLayout, the separators and
        ' TrailingMinusNumbers are taken but not used, since every cell is kept as text.
        Public Sub OpenText(ByVal Filename As String,
                            Optional ByVal Origin As Object = Nothing,
                            Optional ByVal StartRow As Object = Nothing,
                            Optional ByVal DataType As Object = Nothing,
                            Optional ByVal TextQualifier As Object = Nothing,
                            Optional ByVal ConsecutiveDelimiter As Object = Nothing,
                            Optional ByVal Tab As Object = Nothing,
                            Optional ByVal Semicolon As Object = Nothing,
                            Optional ByVal Comma As Object = Nothing,
                            Optional ByVal Space As Object = Nothing,
                            Optional ByVal Other As Object = Nothing,
                            Optional ByVal OtherChar As Object = Nothing,
                            Optional ByVal FieldInfo As Object = Nothing,
                            Optional ByVal TextVisualLayout As Object = Nothing,
                            Optional ByVal DecimalSeparator As Object = Nothing,
                            Optional ByVal ThousandsSeparator As Object = Nothing,
                            Optional ByVal TrailingMinusNumbers As Object = Nothing,
                            Optional ByVal Local As Object = Nothing)

            If Given(DataType) AndAlso CInt(DataType) = XlTextParsingType.xlFixedWidth Then
                Throw New NotSupportedException("Fixed width text is not read by this stand-in.")
            End If

            Dim enc As System.Text.Encoding = System.Text.Encoding.UTF8
            If Given(Origin) AndAlso IsNumeric(Origin) AndAlso CInt(Origin) > 3 Then
                enc = System.Text.Encoding.GetEncoding(CInt(Origin))
            End If

            Dim iStart As Integer = 1
            If Given(StartRow) Then
                iStart = CInt(StartRow)
            End If

            Dim sQuote As String = """"
            If Given(TextQualifier) Then
                Select Case CInt(TextQualifier)
                    Case XlTextQualifier.xlTextQualifierNone
                        sQuote = ""
                    Case XlTextQualifier.xlTextQualifierSingleQuote
                        sQuote = "'"
                End Select
            End If

            Dim sDelims As String = ""
            If Flag(Tab) Then sDelims &= vbTab
            If Flag(Semicolon) Then sDelims &= ";"
            If Flag(Comma) Then sDelims &= ","
            If Flag(Space) Then sDelims &= " "
            If Flag(Other) AndAlso Given(OtherChar) AndAlso CStr(OtherChar) <> "" Then
                sDelims &= CStr(OtherChar).Substring(0, 1)
            End If

            Dim book As New Workbook()
            Dim lines() As String = File.ReadAllLines(Filename, enc)
            For i As Integer = iStart - 1 To lines.Length - 1
                book.Rows.Add(SplitLine(lines(i), sDelims, sQuote, Flag(ConsecutiveDelimiter)))
            Next
            mList.Add(book)
            Active = book
        End Sub

        ' Reads a workbook saved by Workbook.SaveAs (tab-separated text) as the active workbook.
        Public Function Open(ByVal Filename As String) As Workbook
            Dim book As New Workbook()
            For Each sLine As String In File.ReadAllLines(Filename)
                book.Rows.Add(sLine.Split(CChar(vbTab)))
            Next
            book.FullName = Filename
            mList.Add(book)
            Active = book
            Return book
        End Function

        Friend Sub CloseAll()
            mList.Clear()
            Active = Nothing
        End Sub

        ' False for an argument that was left out.
        Friend Shared Function Given(ByVal o As Object) As Boolean
            Return Not (o Is Nothing OrElse TypeOf o Is System.Reflection.Missing)
        End Function

        Private Shared Function Flag(ByVal o As Object) As Boolean
            Return Given(o) AndAlso CBool(o)
        End Function

        ' Splits one line into cells on any of the delimiter characters. A cell that starts
        ' with the quote character runs to the closing quote; a doubled quote inside is one quote.
        Private Shared Function SplitLine(ByVal sLine As String, ByVal sDelims As String, ByVal sQuote As String, ByVal bConsecutive As Boolean) As String()
            Dim cells As New List(Of String)
            Dim cell As New System.Text.StringBuilder()
            Dim bInQuote As Boolean = False
            Dim bCellStart As Boolean = True
            Dim i As Integer = 0
            Do While i < sLine.Length
                Dim c As String = sLine.Substring(i, 1)
                If bInQuote Then
                    If c = sQuote Then
                        If i + 1 < sLine.Length AndAlso sLine.Substring(i + 1, 1) = sQuote Then
                            cell.Append(c)
                            i += 1
                        Else
                            bInQuote = False
                        End If
                    Else
                        cell.Append(c)
                    End If
                ElseIf bCellStart AndAlso sQuote <> "" AndAlso c = sQuote Then
                    bInQuote = True
                    bCellStart = False
                ElseIf sDelims.Contains(c) Then
                    cells.Add(cell.ToString())
                    cell.Length = 0
                    bCellStart = True
                    If bConsecutive Then
                        Do While i + 1 < sLine.Length AndAlso sDelims.Contains(sLine.Substring(i + 1, 1))
                            i += 1
                        Loop
                    End If
                Else
                    cell.Append(c)
                    bCellStart = False
                End If
                i += 1
            Loop
            cells.Add(cell.ToString())
            Return cells.ToArray()
        End Function
    End Class

    ' A workbook is its rows of text cells.
    Public Class Workbook
        Friend Rows As New List(Of String())
        Friend FullName As String = ""
        Friend Selected As CellRange

        ' Writes the rows as text lines, cells separated by tabs. The format argument
        ' (e.g. -4143, xlWorkbookNormal) is taken but the file is always this text.
        Public Sub SaveAs(ByVal Filename As Object, Optional ByVal FileFormat As Object = Nothing)
            Dim sName As String = CStr(Filename)
            Dim lines As New List(Of String)
            For Each row As String() In Rows
                lines.Add(String.Join(vbTab, row))
            Next
            File.WriteAllLines(sName, lines.ToArray())
            FullName = sName
        End Sub
    End Class

    ' The object Range returns. Select makes it the workbook's selection; nothing is shown.
    Friend Class CellRange
        Implements Microsoft.Office.Interop.Excel.Range

        Private mBook As Workbook
        Friend Cell1 As String
        Friend Cell2 As String

        Friend Sub New(ByVal book As Workbook, ByVal sCell1 As String, ByVal sCell2 As String)
            mBook = book
            Cell1 = sCell1
            Cell2 = sCell2
        End Sub

        Public Sub [Select]() Implements Microsoft.Office.Interop.Excel.Range.Select
            mBook.Selected = Me
        End Sub
    End Class

End Namespace
