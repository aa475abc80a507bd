''' <summary>
''' Shows the rows of the shared "Display" table in a single-column list. On load it prepares the
''' table through clsRPMSData.CheckTable, then copies each cell into the list. bXbuttonClicked
''' records whether the form was closed through OK.
''' </summary>
Public Class frmResult

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub frmResult_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only cmdOK_Click sets this back to False, so it stays True when the form is closed any
        ' other way, such as by the window's X.
        bXbuttonClicked = True
        LoadResult()
    End Sub

    Private Sub LoadResult()
        Try
            ' These shared fields are set before CheckTable, which receives sTablePass; the same
            ' name is then used to read the table from dsDataSet.
            sOption = "Generic"
            sTablePass = "Display"
            clsRPMSData.CheckTable(sTablePass, sOption, 2, False)
            Result(sTablePass)
        Catch ex As Exception
            clsRPMSUtil.GenericError(ex, sRPC)
        End Try
    End Sub

    Private Sub Result(ByVal sResult As String)
        lvwResult.Columns.Add("Result", 700, HorizontalAlignment.Left)
        PopulateListBox(sResult, lvwResult)
    End Sub

    Private Sub PopulateListBox(ByVal sTable As String, ByVal ListView As ListView)
        Dim dt As DataTable = dsDataSet.Tables(sTable)
        ' An empty table leaves one blank item rather than an empty list.
        If dt.Rows.Count = 0 Then
            ListView.Items.Clear()
            ListView.Items.Add("")
            Exit Sub
        End If

        Dim iRow As Integer
        Dim sData(dt.Columns.Count) As String

        iRow = 0
        Try
            ListView.Items.Clear()
            ' Cells go in row by row, each as its own item, so 2 rows of 3 columns give 6 items in
            ' the one column.
            For Each row As DataRow In dt.Rows
                For Each column As DataColumn In dt.Columns
                    ListView.Items.Add(row(column))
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
