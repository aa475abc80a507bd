''' <summary>
''' Edits the parameters of the site that frmSiteSelect left in sSiteParameterPick: whether an
''' Activity Setting is required, the site's community taxonomy, the users allowed to see all
''' activity records and the communities the site serves.
''' </summary>
Public Class frmSite

    Private Sub frmSite_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' GlobalSiteVars fills sSitePicked, which frmFormTerm reads for both of its lists.
        GlobalSiteVars(sSiteParameterPick)
        txtSite.Text = GetPiece(sSitePicked, R, 2)
        chkActivitySetting.Checked = bRequireActivitySetting
        LoadTaxonomies()
        cbTaxonomy.Text = sCommunityTaxonomyPicked
    End Sub

    Private Sub LoadTaxonomies()
        Try
            sRPC = "BNI GET COMMUNITY TAXONOMIES^"
            sOption = "Generic"
            sTablePass = "Specific Taxonomies"
            CheckTable(sTablePass, sOption, 2, False)
            cbTaxonomy.Items.Clear()
            cbTaxonomy.Items.Add("")
            ' Each entry reads NAME(access/taxonomy file/parent file); only the name is kept.
            For Each dr As DataRow In dsDataSet.Tables(sTablePass).Rows
                cbTaxonomy.Items.Add(GetPiece(dr(0), "(", 1))
            Next
        Catch ex As Exception
            GenericError(ex, sRPC)
        End Try
    End Sub

    Private Sub cmdUsers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUsers.Click
        DoFormTerm("AUT")
    End Sub

    Private Sub cmdCommunities_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCommunities.Click
        DoFormTerm("COM")
    End Sub

    Private Sub DoFormTerm(ByVal sTerm As String)
        sFormTerm = sTerm
        sParentForm = Text
        Dim frm As New frmFormTerm
        frm.ShowDialog()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim sV As String = ""
        Dim sAs As String = ""
        If chkActivitySetting.Checked Then sAs = "1"
        Try
            sV = BuildUpdateString(sV, 90512.01, ".02", sAs)
            sV = BuildUpdateString(sV, 90512.01, ".03", cbTaxonomy.Text)
            UpdateFileMan("E", "90512.01", sSiteParameterPick, sSiteParameterPick, sSiteParameterPick & C, sV)
            bError = LookForError(sTablePass)
            If bError Then
                MessageBox.Show("Site Parameters were not Saved", "Error", MessageBoxButtons.OK)
                Exit Sub
            End If
            ' The site dialogs and frmCPHAD read the parameters from the reloaded tables.
            LoadSiteParameters()
            Close()
        Catch ex As Exception
            GenericError(ex, sRPC)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub
End Class
