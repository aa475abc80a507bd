''' <summary>
''' Shows the shared "Display" table as plain text in a rich text box. On load it prepares the table
''' through clsRPMSData.CheckTable, then writes each cell on its own line. bXbuttonClicked records
''' whether the form was closed through OK.
''' </summary>
Public Class frmResultText

    Private Sub frmResultText_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only cmdOK_Click resets this to False, so it stays True when the form closes any other
        ' way.
        bXbuttonClicked = True
        LoadResult()
    End Sub

    Private Sub LoadResult()
        Try
            sOption = "Generic"
            sTablePass = "Display"
            clsRPMSData.CheckTable(sTablePass, sOption, 2, False)
            Result(sTablePass)
        Catch ex As Exception
            clsRPMSUtil.GenericError(ex, sRPC)
        End Try
    End Sub

    Private Sub Result(ByVal sResult As String)
        PopulatetextBox(sResult, txtResult)
    End Sub

    Private Sub PopulatetextBox(ByVal sTable As String, ByVal txtbox As Windows.Forms.RichTextBox)
        Dim dt As DataTable = dsDataSet.Tables(sTable)

        Dim iRow As Integer
        Dim sData(dt.Columns.Count) As String

        iRow = 0
        Try
            ' Each cell is appended with a trailing CrLf, row by row, so 2 rows of 3 columns give
            ' 6 lines; an empty table leaves the box empty.
            txtResult.Clear()
            For Each row As DataRow In dt.Rows
                For Each column As DataColumn In dt.Columns
                    txtResult.Text = txtResult.Text & row(column) & ControlChars.CrLf
                Next
            Next
        Catch ex As Exception
            'If there is an error tell the user.
            MessageBox.Show("Error Retrieving Data from Command, Error: " & ex.Message, "Error", MessageBoxButtons.OK)
        End Try
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        bXbuttonClicked = False
        Close()
    End Sub
End Class
