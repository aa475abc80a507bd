' Stand-in for Microsoft Word automation (Microsoft.Office.Interop.Word and the late-bound
' "Word.Application" object). It is a plain stand-in: there is no window and no Word; it keeps
' the typed text in memory and really reads and writes the files it is given, as plain text.
' Only the members that clsRPMSOffice uses are here.

Namespace Microsoft.Office.Interop.Word

    ' What clsRPMSOffice compiles against.
    Public Interface Application
        Property Caption As String
        ReadOnly Property Documents As Documents
        ReadOnly Property ActiveDocument As Document
        ReadOnly Property Selection As Selection
        ReadOnly Property Version As String
    End Interface

    ' CreateObject("Word.Application") finds this class through its ProgId.
    <System.Runtime.InteropServices.ProgId("Word.Application")>
    Public Class ApplicationClass
        Implements Application

        Private mCaption As String = "Microsoft Word"
        Private mVisible As Boolean = False
        Private mDocuments As Documents
        Private mSelection As Selection

        Public Sub New()
            mDocuments = New Documents()
            mSelection = New Selection(mDocuments)
        End Sub

        Public Property Caption As String Implements Application.Caption
            Get
                Return mCaption
            End Get
            Set(ByVal value As String)
                mCaption = value
            End Set
        End Property

        Public ReadOnly Property Documents As Documents Implements Application.Documents
            Get
                Return mDocuments
            End Get
        End Property

        Public ReadOnly Property ActiveDocument As Document Implements Application.ActiveDocument
            Get
                If mDocuments.Active Is Nothing Then
                    Throw New InvalidOperationException("No document is open.")
                End If
                Return mDocuments.Active
            End Get
        End Property

        Public ReadOnly Property Selection As Selection Implements Application.Selection
            Get
                Return mSelection
            End Get
        End Property

        ' Word 2003 is version 11.0; frmStatus refuses anything older.
        Public ReadOnly Property Version As String Implements Application.Version
            Get
                Return "11.0"
            End Get
        End Property

        ' Only remembered: the stand-in never shows a window.
        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(ByVal value As Boolean)
                mVisible = value
            End Set
        End Property

        ' Drops the open documents without saving them, as Quit does when told not to save.
        Public Sub Quit()
            mDocuments.CloseAll()
        End Sub
    End Class

    Public Class Documents
        Private mList As New List(Of Document)
        Friend Active As Document

        Public Function Add() As Document
            Dim doc As New Document()
            mList.Add(doc)
            Active = doc
            Return doc
        End Function

        ' Reads the file into a new document, which becomes the active one.
        Public Function Open(ByVal FileName As String) As Document
            Dim doc As New Document()
            doc.Load(FileName)
            mList.Add(doc)
            Active = doc
            Return doc
        End Function

        ' Saves every document that already has a file name; new ones have nowhere to go.
        Public Sub Save(Optional ByVal NoPrompt As Object = Nothing, Optional ByVal OriginalFormat As Object = Nothing)
            For Each doc As Document In mList
                If doc.FullName <> "" Then
                    doc.SaveAs(doc.FullName)
                End If
            Next
        End Sub

        Friend Sub CloseAll()
            mList.Clear()
            Active = Nothing
        End Sub
    End Class

    ' A document is its text. Paragraph marks are vbCr, as in Word.
    Public Class Document
        Friend Text As New System.Text.StringBuilder()
        Friend FullName As String = ""

        ' Writes the text as a plain text file, each paragraph mark as a line break.
        ' The format argument is taken but the file is always plain text.
        Public Sub SaveAs(ByVal FileName As Object, Optional ByVal FileFormat As Object = Nothing)
            Dim sName As String = CStr(FileName)
            File.WriteAllText(sName, Text.ToString().Replace(vbCr, vbCrLf))
            FullName = sName
        End Sub

        Friend Sub Load(ByVal FileName As String)
            Dim s As String = File.ReadAllText(FileName)
            s = s.Replace(vbCrLf, vbCr).Replace(vbLf, vbCr)
            Text.Length = 0
            Text.Append(s)
            FullName = FileName
        End Sub
    End Class

    ' The insertion point: typed text goes to the end of the active document.
    Public Class Selection
        Private mDocuments As Documents

        Friend Sub New(ByVal docs As Documents)
            mDocuments = docs
        End Sub

        Public Sub TypeText(ByVal Text As String)
            If mDocuments.Active Is Nothing Then
                Throw New InvalidOperationException("No document is open.")
            End If
            mDocuments.Active.Text.Append(Text)
        End Sub
    End Class

End Namespace
