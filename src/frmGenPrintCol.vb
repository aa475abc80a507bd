Public Class frmGenPrintCol

#Region " GENERAL COLUMN WIDTH PROCEDURES "

    Private Sub LoadTextBoxes()
        txtPrintItem.Text = sPrintItemOn
        txtScw.Text = sPrintItemSCw
        ' The column width starts at the column's current width, which the caller sets (for a new
        ' column, the suggested width), so pressing OK without an edit keeps it.
        txtCw.Text = sPrintItemCw
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' The width is stored as the typed text.
        sPrintItemCw = txtCw.Text
        Close()
    End Sub

#End Region

#Region " GENERAL COLUMN WIDTH EVENTS "

#Region " FORM EVENTS "

    Private Sub frmGenPrintCol_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadTextBoxes()
    End Sub

#End Region

#End Region

End Class
