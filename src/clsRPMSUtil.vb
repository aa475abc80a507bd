' Shared helpers that the forms call without an instance. Error and help display use a message
' box, or a new frmHelp opened after BniLib.sHelp is set. The directory helpers create or empty
' the folder named by BniLib.sDefaultDirectory.
Imports System
Imports System.IO
Public Class clsRPMSUtil
    Public Shared Sub GenericError(ByVal ex As Exception, ByVal sRpcCall As String)
        System.Windows.Forms.MessageBox.Show("Error Processing Command: " & sRpcCall & " Error: " & _
            ex.Message, "Error", System.Windows.Forms.MessageBoxButtons.OK)
    End Sub
    Public Shared Sub DoHelp(ByVal sH As String)
        BniLib.sHelp = sH
        Dim frm As New frmHelp()
        frm.Show()
    End Sub
    Public Shared Sub ChangeDivision()
        ' With zero or one division row, nothing happens, so a user with a single division is
        ' never offered a change.
        If BniLib.ml.UserDivisions.Rows.Count > 1 Then
            BniLib.ml.ChangeDivision(Form.ActiveForm)
        End If
    End Sub
    Public Shared Sub CheckDefaultDirectory()
        If My.Computer.FileSystem.DirectoryExists(BniLib.sDefaultDirectory) Then
            'It exists
        Else
            My.Computer.FileSystem.CreateDirectory(BniLib.sDefaultDirectory)
        End If
    End Sub
    Public Shared Sub CleanDefaultDirectory()

        ' Only files directly in the folder are deleted, and they skip the recycle bin; a dialog
        ' appears only if a delete fails.
        For Each FileName As String In My.Computer.FileSystem.GetFiles(BniLib.sDefaultDirectory)
            FileIO.FileSystem.DeleteFile(FileName, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
        Next

    End Sub
    Public Shared Sub Help(ByVal sHelpIn As String)
        BniLib.sHelp = sHelpIn
        Dim frm As New frmHelp()
        frm.Show()
    End Sub
End Class
