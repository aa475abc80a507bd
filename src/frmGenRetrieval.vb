''' <summary>
''' CPHAD General Retrieval: the record selection items with their values, a sort item, the print
''' items with their widths and an output format; the retrieval is then queued on the server.
''' </summary>
Public Class frmGenRetrieval

    Private Sub frmGenRetrieval_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CleanGenVars()
        sSortSelected = ""
        sSortSelectedText = ""
        cbOutput.SelectedIndex = 0
        ' frmGenRetSelector's walk through the selection values reads the items under this name.
        If Not dsDataSet.Tables.Contains("GeneralRetrievalItemsRecordSelect") Then
            Dim dtItems As DataTable = dsDataSet.Tables("GenRet").Copy()
            dtItems.TableName = "GeneralRetrievalItemsRecordSelect"
            dsDataSet.Tables.Add(dtItems)
        End If
    End Sub

    ''' <summary>
    ''' Opens the item selector on the startup table GenRet; each dialog reads the table that
    ''' sTablePass names.
    ''' </summary>
    Private Sub DoSelector(ByVal sType As String, ByVal sTable As String, ByVal sTitle As String)
        sGenRetItemType = sType
        sTablePass = sTable
        bOneOnly = False
        bText = (sType = "S")
        bPreLoadTable = True
        sPopUpTableGroupBoxText = sTitle
        sPopUpTableTitle = sTitle
        Dim frm As New frmGenRetSelector
        frm.ShowDialog()
    End Sub

    Private Sub cmdSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelect.Click
        For nx As Integer = 1 To 999
            sRecSelect(nx) = Nothing
        Next
        DoSelector("S", "GeneralRetrievalItemsRecordSelect", "Record Selection Items")
        lvwSelect.Items.Clear()
        For nx As Integer = 1 To 999
            If sRecSelect(nx) <> "" Then
                lvwSelect.Items.Add(sRecSelect(nx))
                lvwSelect.Items(lvwSelect.Items.Count - 1).SubItems.Add(ItemName(sRecSelect(nx)))
            End If
        Next
    End Sub

    Private Sub cmdSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSort.Click
        sTablePass = "GenRet"
        bText = True
        bPreLoadTable = True
        sPopUpTableGroupBoxText = "Sort Item"
        sPopUpTableTitle = "Sort Item"
        Dim frm As New frmGenRetItemsSingle
        frm.ShowDialog()
        txtSort.Text = sSortSelectedText
    End Sub

    ''' <summary>
    ''' Each print item, "ien~name~width", goes through frmGenPrintCol for its column width.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        For nx As Integer = 1 To 999
            sPrintSelect(nx) = Nothing
        Next
        DoSelector("P", "GenRet", "Print Items")
        lvwPrint.Items.Clear()
        For nx As Integer = 1 To 999
            If sPrintSelect(nx) <> "" Then
                sPrintItemOn = GetPiece(sPrintSelect(nx), R, 2)
                sPrintItemSCw = GetPiece(sPrintSelect(nx), R, 3)
                sPrintItemCw = sPrintItemSCw
                Dim frm As New frmGenPrintCol
                frm.ShowDialog()
                sPrintSelect(nx) = GetPiece(sPrintSelect(nx), R, 1, 2) & R & sPrintItemCw
                lvwPrint.Items.Add(GetPiece(sPrintSelect(nx), R, 1))
                lvwPrint.Items(lvwPrint.Items.Count - 1).SubItems.Add(sPrintItemOn)
                lvwPrint.Items(lvwPrint.Items.Count - 1).SubItems.Add(sPrintItemCw)
            End If
        Next
    End Sub

    Private Function ItemName(ByVal sIen As String) As String
        Dim nRow As Integer = GetRow(sIen, "GenRet", "BMXIEN")
        If nRow < 0 Then Return ""
        Return dsDataSet.Tables("GenRet").Rows(nRow)("ITEMS")
    End Function

    ''' <summary>
    ''' The criteria go in Ary: items joined by A, each "ien~value,value", then U and the print
    ''' items "ien~width" joined by A. The sort item goes in Code.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim sSelect As String = ""
        Dim sPrint As String = ""
        For nx As Integer = 1 To 999
            If sRecSelect(nx) <> "" Then
                Dim sValues As String = ""
                For ny As Integer = 1 To 99
                    If sSubSelect(sRecSelect(nx), ny) <> "" Then sValues &= C & sSubSelect(sRecSelect(nx), ny)
                Next
                sSelect &= A & sRecSelect(nx) & R & Mid(sValues, 2)
            End If
            If sPrintSelect(nx) <> "" Then
                sPrint &= A & GetPiece(sPrintSelect(nx), R, 1) & R & GetPiece(sPrintSelect(nx), R, 3)
            End If
        Next
        If sPrint = "" Then
            MessageBox.Show("You Must Select at least one Print Item", "Required", MessageBoxButtons.OK)
            Exit Sub
        End If
        QueueReport(BuildReportRPC("BNI CPHAD REPORT", "GEN", cbOutput.Text, "", "", "", "", "", "", "", sSortSelected, Mid(sSelect, 2) & U & Mid(sPrint, 2)))
        Close()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub
End Class
