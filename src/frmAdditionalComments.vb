''' <summary>
''' Shows the stored comments for the selected CPHD record and lets the user edit them. Load fetches
''' them through a BMXNet command built from BniLib.sCPHDRecordSelected and writes each returned
''' value into the text box on its own line, with bLoad muting the text-changed handler meanwhile.
''' Any edit marks status panel 1 "Not Saved" and enables Save. Save copies the text into
''' BniLib.sAdditionalComments and closes the form, and closing while the panel reads "Not Saved"
''' asks for confirmation.
''' </summary>
Public Class frmAdditionalComments
#Region "Global Variables"
    ''' <summary>
    ''' Receives the fetched rows in a table named "Comments".
    ''' </summary>
    Dim dsComments As New DataSet("CommentDataSet")
    Dim bLoad As Boolean = False
#End Region
    Public Sub New()
        InitializeComponent()
    End Sub
    Private Sub frmAdditionalComments_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Status panel 1 doubles as the dirty flag: only text changed since load prompts, and
        ' answering No cancels the close.
        If sbrStatus.Panels(1).Text = "Not Saved" Then

            Dim sProc As String = MessageBox.Show("There is Unsaved Data on the Form, Do You Still Wish to Close?", "Unsaved", MessageBoxButtons.YesNo)
            If sProc = vbNo Then e.Cancel = True
        End If
    End Sub
    Private Sub frmAdditionalComments_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' In Add mode, or when the caller is "Group", the fetch is skipped, so the box starts
        ' empty and the status panels are not touched.
        If BniLib.DataMode = "Add" Then Exit Sub 'dont load anything on add
        If BniLib.sCaller = "Group" Then Exit Sub 'dont display any comments
        bLoad = True
        sbrStatus.Panels(0).Text = BniLib.sPatstat
        sbrStatus.Panels(1).Text = ""
        ' The command text is the RPC name followed by a caret and the selected record.
        Dim sBNIStr As String = "BNI GET CPHD COMMENTS^" & BniLib.sCPHDRecordSelected
        'get items from BNI
        LoadEncounterComments(sBNIStr)
        txtComments.SelectedText = ""
        bLoad = False
    End Sub
    Private Sub LoadEncounterComments(ByVal sBNIStr As String)

        Try
            txtComments.Text = ""

            Dim oRow As DataRow
            Dim objTable As DataTable
            Dim objColumn As DataColumn
            ' A fresh connection and adapter replace whatever the shared BniLib fields held
            ' before.
            BniLib.mAdo = New GalvoZa.BMXNet.BMXNetConnection(BniLib.ml.bmxNetLib)
            BniLib.da = New BMXNet.BMXNetDataAdapter
            Dim cmdGet As BMXNet.BMXNetCommand
            cmdGet = BniLib.mAdo.CreateCommand()
            cmdGet.CommandText = sBNIStr
            BniLib.da.SelectCommand = cmdGet
            BniLib.da.Fill(dsComments, "Comments")
            objTable = dsComments.Tables("Comments")
            For Each oRow In objTable.Rows
                For Each objColumn In objTable.Columns
                    ' Each value of every column in every row is followed by CR LF, so the text
                    ' ends with a line break. Each assignment also raises TextChanged, which is
                    ' why bLoad must be set.
                    txtComments.Text = txtComments.Text & oRow(objColumn) & Chr(13) & Chr(10)
                Next
            Next

        Catch
            ' Values already written before the failure stay in the box.
            MsgBox("Error Retrieving Data from Command " & sBNIStr, MsgBoxStyle.Critical)
        End Try

    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' Empty text is refused, so Save never stores an empty comment.
            If txtComments.Text = "" Then
                MsgBox("You Must Enter Comments to Save")
                Exit Sub
            End If
            'BNI ADD CPHD COMMENTS^%CPHDRecordSelected^%MNEMONIC^COMMENTS
            BniLib.sAdditionalComments = txtComments.Text


            ' Set before Close so that FormClosing sees "Saved" and closes without asking.
            sbrStatus.Panels(1).Text = "Saved"
            cmdSave.Enabled = False
            Me.Close()
        Catch ex As Exception
            MsgBox("Error Saving Data with RPC: BNI SAVE COMMENTS, Exception: " & ex.Message)
        End Try
    End Sub

    Private Sub txtComments_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComments.TextChanged
        If bLoad = True Then
            ' Changes while Load fills in the stored comments, a line at a time, come not from the
            ' user; Load clears bLoad when it is done.
            Exit Sub 'while loading we do not want it to change the status, need to avoid a popup
        End If
        sbrStatus.Panels(1).Text = "Not Saved"
        cmdSave.Enabled = True
    End Sub
    Private Sub cmdNoSave_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    Private Sub frmAdditionalComments_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

    End Sub
End Class
