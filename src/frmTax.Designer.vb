<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTax
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTax))
        Me.gbTerm = New System.Windows.Forms.GroupBox
        Me.cbTaxonomy = New System.Windows.Forms.ComboBox
        Me.gbChooseTerm = New System.Windows.Forms.GroupBox
        Me.lvwTermAll = New System.Windows.Forms.ListView
        Me.gbSelTerm = New System.Windows.Forms.GroupBox
        Me.lvwTermSel = New System.Windows.Forms.ListView
        Me.sbrStatus = New System.Windows.Forms.StatusBar
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel2 = New System.Windows.Forms.StatusBarPanel
        Me.tltFormTerm = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdSingleAdd = New System.Windows.Forms.Button
        Me.cmdAllAdd = New System.Windows.Forms.Button
        Me.cmdSingleDelete = New System.Windows.Forms.Button
        Me.cmdAllDelete = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.gbSelect = New System.Windows.Forms.GroupBox
        Me.gbPackage = New System.Windows.Forms.GroupBox
        Me.rbAll = New System.Windows.Forms.RadioButton
        Me.rbPackage = New System.Windows.Forms.RadioButton
        Me.cmdHelp = New System.Windows.Forms.Button
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tsbAddTax = New System.Windows.Forms.ToolStripButton
        Me.gbTerm.SuspendLayout()
        Me.gbChooseTerm.SuspendLayout()
        Me.gbSelTerm.SuspendLayout()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSelect.SuspendLayout()
        Me.gbPackage.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbTerm
        '
        Me.gbTerm.Controls.Add(Me.cbTaxonomy)
        Me.gbTerm.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbTerm.Location = New System.Drawing.Point(8, 28)
        Me.gbTerm.Name = "gbTerm"
        Me.gbTerm.Size = New System.Drawing.Size(408, 48)
        Me.gbTerm.TabIndex = 0
        Me.gbTerm.TabStop = False
        Me.gbTerm.Text = "Select Taxonomy"
        Me.tltFormTerm.SetToolTip(Me.gbTerm, "Choose a Taxonomy to Add/Remove Items")
        '
        'cbTaxonomy
        '
        Me.cbTaxonomy.FormattingEnabled = True
        Me.cbTaxonomy.Location = New System.Drawing.Point(8, 16)
        Me.cbTaxonomy.Name = "cbTaxonomy"
        Me.cbTaxonomy.Size = New System.Drawing.Size(392, 21)
        Me.cbTaxonomy.TabIndex = 0
        Me.tltFormTerm.SetToolTip(Me.cbTaxonomy, "Click to see available Taxonomies")
        '
        'gbChooseTerm
        '
        Me.gbChooseTerm.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbChooseTerm.Controls.Add(Me.lvwTermAll)
        Me.gbChooseTerm.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbChooseTerm.Location = New System.Drawing.Point(8, 82)
        Me.gbChooseTerm.Name = "gbChooseTerm"
        Me.gbChooseTerm.Size = New System.Drawing.Size(320, 325)
        Me.gbChooseTerm.TabIndex = 2
        Me.gbChooseTerm.TabStop = False
        Me.gbChooseTerm.Text = "Items to Choose From"
        '
        'lvwTermAll
        '
        Me.lvwTermAll.AllowDrop = True
        Me.lvwTermAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvwTermAll.FullRowSelect = True
        Me.lvwTermAll.GridLines = True
        Me.lvwTermAll.Location = New System.Drawing.Point(3, 16)
        Me.lvwTermAll.Name = "lvwTermAll"
        Me.lvwTermAll.Size = New System.Drawing.Size(314, 306)
        Me.lvwTermAll.TabIndex = 0
        Me.tltFormTerm.SetToolTip(Me.lvwTermAll, "Select Term(s) to Add")
        Me.lvwTermAll.UseCompatibleStateImageBehavior = False
        Me.lvwTermAll.View = System.Windows.Forms.View.Details
        '
        'gbSelTerm
        '
        Me.gbSelTerm.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbSelTerm.Controls.Add(Me.lvwTermSel)
        Me.gbSelTerm.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbSelTerm.Location = New System.Drawing.Point(384, 82)
        Me.gbSelTerm.Name = "gbSelTerm"
        Me.gbSelTerm.Size = New System.Drawing.Size(320, 325)
        Me.gbSelTerm.TabIndex = 4
        Me.gbSelTerm.TabStop = False
        Me.gbSelTerm.Text = "Taxonomy Items"
        '
        'lvwTermSel
        '
        Me.lvwTermSel.AllowDrop = True
        Me.lvwTermSel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvwTermSel.FullRowSelect = True
        Me.lvwTermSel.GridLines = True
        Me.lvwTermSel.Location = New System.Drawing.Point(3, 16)
        Me.lvwTermSel.Name = "lvwTermSel"
        Me.lvwTermSel.Size = New System.Drawing.Size(314, 306)
        Me.lvwTermSel.TabIndex = 1
        Me.tltFormTerm.SetToolTip(Me.lvwTermSel, "Select Term(s) to Delete")
        Me.lvwTermSel.UseCompatibleStateImageBehavior = False
        Me.lvwTermSel.View = System.Windows.Forms.View.Details
        '
        'sbrStatus
        '
        Me.sbrStatus.Location = New System.Drawing.Point(0, 455)
        Me.sbrStatus.Name = "sbrStatus"
        Me.sbrStatus.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1, Me.StatusBarPanel2})
        Me.sbrStatus.ShowPanels = True
        Me.sbrStatus.Size = New System.Drawing.Size(712, 22)
        Me.sbrStatus.TabIndex = 31
        '
        'StatusBarPanel1
        '
        Me.StatusBarPanel1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.StatusBarPanel1.Name = "StatusBarPanel1"
        Me.StatusBarPanel1.Width = 10
        '
        'StatusBarPanel2
        '
        Me.StatusBarPanel2.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.StatusBarPanel2.Name = "StatusBarPanel2"
        Me.StatusBarPanel2.Text = "Not Saved"
        Me.StatusBarPanel2.Width = 67
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.Enabled = False
        Me.cmdSave.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSave.Location = New System.Drawing.Point(8, 415)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(75, 32)
        Me.cmdSave.TabIndex = 5
        Me.cmdSave.Text = "Save"
        Me.tltFormTerm.SetToolTip(Me.cmdSave, "Click to Save the Terms in the Selected Terms ListBox to the Database")
        '
        'cmdSingleAdd
        '
        Me.cmdSingleAdd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSingleAdd.Location = New System.Drawing.Point(8, 16)
        Me.cmdSingleAdd.Name = "cmdSingleAdd"
        Me.cmdSingleAdd.Size = New System.Drawing.Size(40, 23)
        Me.cmdSingleAdd.TabIndex = 4
        Me.cmdSingleAdd.Text = ">"
        Me.tltFormTerm.SetToolTip(Me.cmdSingleAdd, "Click to Add Selected Items to the Selected Terms ListBox")
        '
        'cmdAllAdd
        '
        Me.cmdAllAdd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdAllAdd.Location = New System.Drawing.Point(8, 48)
        Me.cmdAllAdd.Name = "cmdAllAdd"
        Me.cmdAllAdd.Size = New System.Drawing.Size(40, 23)
        Me.cmdAllAdd.TabIndex = 5
        Me.cmdAllAdd.Text = ">>"
        Me.tltFormTerm.SetToolTip(Me.cmdAllAdd, "Click to Add All Items to the Selected Terms ListBox")
        '
        'cmdSingleDelete
        '
        Me.cmdSingleDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSingleDelete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSingleDelete.Location = New System.Drawing.Point(8, 261)
        Me.cmdSingleDelete.Name = "cmdSingleDelete"
        Me.cmdSingleDelete.Size = New System.Drawing.Size(40, 23)
        Me.cmdSingleDelete.TabIndex = 6
        Me.cmdSingleDelete.Text = "<"
        Me.tltFormTerm.SetToolTip(Me.cmdSingleDelete, "Click to Remove Selected Items from the Selected Terms ListBox")
        '
        'cmdAllDelete
        '
        Me.cmdAllDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAllDelete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdAllDelete.Location = New System.Drawing.Point(8, 293)
        Me.cmdAllDelete.Name = "cmdAllDelete"
        Me.cmdAllDelete.Size = New System.Drawing.Size(40, 23)
        Me.cmdAllDelete.TabIndex = 7
        Me.cmdAllDelete.Text = "<<"
        Me.tltFormTerm.SetToolTip(Me.cmdAllDelete, "Click to Remove All Items from the Seleted Terms ListBox")
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdClose.Location = New System.Drawing.Point(96, 415)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 32)
        Me.cmdClose.TabIndex = 32
        Me.cmdClose.Text = "Close"
        Me.tltFormTerm.SetToolTip(Me.cmdClose, "Click to Save the Terms in the Selected Terms ListBox to the Database")
        '
        'gbSelect
        '
        Me.gbSelect.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gbSelect.Controls.Add(Me.cmdAllDelete)
        Me.gbSelect.Controls.Add(Me.cmdSingleDelete)
        Me.gbSelect.Controls.Add(Me.cmdAllAdd)
        Me.gbSelect.Controls.Add(Me.cmdSingleAdd)
        Me.gbSelect.Location = New System.Drawing.Point(328, 82)
        Me.gbSelect.Name = "gbSelect"
        Me.gbSelect.Size = New System.Drawing.Size(56, 325)
        Me.gbSelect.TabIndex = 3
        Me.gbSelect.TabStop = False
        Me.gbSelect.Text = "Select"
        '
        'gbPackage
        '
        Me.gbPackage.Controls.Add(Me.rbAll)
        Me.gbPackage.Controls.Add(Me.rbPackage)
        Me.gbPackage.Location = New System.Drawing.Point(424, 28)
        Me.gbPackage.Name = "gbPackage"
        Me.gbPackage.Size = New System.Drawing.Size(280, 48)
        Me.gbPackage.TabIndex = 1
        Me.gbPackage.TabStop = False
        Me.gbPackage.Text = "Package Taxonomies/All"
        '
        'rbAll
        '
        Me.rbAll.Location = New System.Drawing.Point(152, 16)
        Me.rbAll.Name = "rbAll"
        Me.rbAll.Size = New System.Drawing.Size(120, 24)
        Me.rbAll.TabIndex = 1
        Me.rbAll.Text = "All"
        '
        'rbPackage
        '
        Me.rbPackage.Location = New System.Drawing.Point(8, 16)
        Me.rbPackage.Name = "rbPackage"
        Me.rbPackage.Size = New System.Drawing.Size(120, 24)
        Me.rbPackage.TabIndex = 0
        Me.rbPackage.Text = "Package"
        '
        'cmdHelp
        '
        Me.cmdHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHelp.Location = New System.Drawing.Point(672, 424)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(32, 23)
        Me.cmdHelp.TabIndex = 33
        Me.cmdHelp.Text = "?"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAddTax})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(712, 25)
        Me.ToolStrip1.TabIndex = 34
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbAddTax
        '
        Me.tsbAddTax.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbAddTax.Image = CType(resources.GetObject("tsbAddTax.Image"), System.Drawing.Image)
        Me.tsbAddTax.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAddTax.Name = "tsbAddTax"
        Me.tsbAddTax.Size = New System.Drawing.Size(83, 22)
        Me.tsbAddTax.Text = "Add Taxonomy"
        '
        'frmTax
        '
        Me.ClientSize = New System.Drawing.Size(712, 477)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.gbPackage)
        Me.Controls.Add(Me.gbSelect)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.sbrStatus)
        Me.Controls.Add(Me.gbSelTerm)
        Me.Controls.Add(Me.gbChooseTerm)
        Me.Controls.Add(Me.gbTerm)
        Me.Location = New System.Drawing.Point(4, 30)
        Me.Name = "frmTax"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Add/Edit Taxonomy"
        Me.gbTerm.ResumeLayout(False)
        Me.gbChooseTerm.ResumeLayout(False)
        Me.gbSelTerm.ResumeLayout(False)
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSelect.ResumeLayout(False)
        Me.gbPackage.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents sbrStatus As System.Windows.Forms.StatusBar
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel2 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents tltFormTerm As System.Windows.Forms.ToolTip
    Friend WithEvents lvwTermAll As System.Windows.Forms.ListView
    Friend WithEvents lvwTermSel As System.Windows.Forms.ListView
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents gbTerm As System.Windows.Forms.GroupBox
    Friend WithEvents gbChooseTerm As System.Windows.Forms.GroupBox
    Friend WithEvents gbSelTerm As System.Windows.Forms.GroupBox
    Friend WithEvents gbSelect As System.Windows.Forms.GroupBox
    Friend WithEvents cmdSingleAdd As System.Windows.Forms.Button
    Friend WithEvents cmdAllAdd As System.Windows.Forms.Button
    Friend WithEvents cmdSingleDelete As System.Windows.Forms.Button
    Friend WithEvents cmdAllDelete As System.Windows.Forms.Button
    Friend WithEvents gbPackage As System.Windows.Forms.GroupBox
    Friend WithEvents rbPackage As System.Windows.Forms.RadioButton
    Friend WithEvents rbAll As System.Windows.Forms.RadioButton
    Friend WithEvents cbTaxonomy As System.Windows.Forms.ComboBox
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdHelp As System.Windows.Forms.Button
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAddTax As System.Windows.Forms.ToolStripButton
End Class
