Partial Class frmFormTerm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents sbrStatus As System.Windows.Forms.StatusBar
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel2 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents tltFormTerm As System.Windows.Forms.ToolTip
    Friend WithEvents lvwTermAll As System.Windows.Forms.ListView
    Friend WithEvents lvwTermSel As System.Windows.Forms.ListView
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents gbTerm As System.Windows.Forms.GroupBox
    Friend WithEvents txtTerm As System.Windows.Forms.TextBox
    Friend WithEvents gbChooseTerm As System.Windows.Forms.GroupBox
    Friend WithEvents gbSelTerm As System.Windows.Forms.GroupBox
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents gbSelect As System.Windows.Forms.GroupBox
    Friend WithEvents cmdSingleAdd As System.Windows.Forms.Button
    Friend WithEvents cmdAllAdd As System.Windows.Forms.Button
    Friend WithEvents cmdSingleDelete As System.Windows.Forms.Button
    Friend WithEvents cmdAllDelete As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents imlToolBar As System.Windows.Forms.ImageList
    Friend WithEvents cmdHelp As System.Windows.Forms.Button
    Friend WithEvents gbSearch As System.Windows.Forms.GroupBox
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents cmdSearch As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFormTerm))
        Me.gbTerm = New System.Windows.Forms.GroupBox()
        Me.txtTerm = New System.Windows.Forms.TextBox()
        Me.gbChooseTerm = New System.Windows.Forms.GroupBox()
        Me.lvwTermAll = New System.Windows.Forms.ListView()
        Me.gbSelTerm = New System.Windows.Forms.GroupBox()
        Me.lvwTermSel = New System.Windows.Forms.ListView()
        Me.sbrStatus = New System.Windows.Forms.StatusBar()
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel()
        Me.StatusBarPanel2 = New System.Windows.Forms.StatusBarPanel()
        Me.tltFormTerm = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdSingleAdd = New System.Windows.Forms.Button()
        Me.cmdAllAdd = New System.Windows.Forms.Button()
        Me.cmdSingleDelete = New System.Windows.Forms.Button()
        Me.cmdAllDelete = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.gbSelect = New System.Windows.Forms.GroupBox()
        Me.cmdHelp = New System.Windows.Forms.Button()
        Me.imlToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.gbSearch = New System.Windows.Forms.GroupBox()
        Me.cmdSearch = New System.Windows.Forms.Button()
        Me.gbTerm.SuspendLayout()
        Me.gbChooseTerm.SuspendLayout()
        Me.gbSelTerm.SuspendLayout()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSelect.SuspendLayout()
        Me.gbSearch.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbTerm
        '
        Me.gbTerm.Controls.Add(Me.txtTerm)
        Me.gbTerm.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbTerm.Location = New System.Drawing.Point(7, 56)
        Me.gbTerm.Name = "gbTerm"
        Me.gbTerm.Size = New System.Drawing.Size(408, 48)
        Me.gbTerm.TabIndex = 2
        Me.gbTerm.TabStop = False
        Me.gbTerm.Text = "Term to Add"
        '
        'txtTerm
        '
        Me.txtTerm.Location = New System.Drawing.Point(8, 16)
        Me.txtTerm.MaxLength = 60
        Me.txtTerm.Name = "txtTerm"
        Me.txtTerm.Size = New System.Drawing.Size(392, 20)
        Me.txtTerm.TabIndex = 0
        Me.tltFormTerm.SetToolTip(Me.txtTerm, "Enter a New Term to Be Added to the Database")
        '
        'gbChooseTerm
        '
        Me.gbChooseTerm.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbChooseTerm.Controls.Add(Me.lvwTermAll)
        Me.gbChooseTerm.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbChooseTerm.Location = New System.Drawing.Point(7, 110)
        Me.gbChooseTerm.Name = "gbChooseTerm"
        Me.gbChooseTerm.Size = New System.Drawing.Size(320, 258)
        Me.gbChooseTerm.TabIndex = 4
        Me.gbChooseTerm.TabStop = False
        Me.gbChooseTerm.Text = "Terms to Choose From"
        '
        'lvwTermAll
        '
        Me.lvwTermAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvwTermAll.FullRowSelect = True
        Me.lvwTermAll.GridLines = True
        Me.lvwTermAll.HideSelection = False
        Me.lvwTermAll.Location = New System.Drawing.Point(3, 16)
        Me.lvwTermAll.Name = "lvwTermAll"
        Me.lvwTermAll.Size = New System.Drawing.Size(314, 239)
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
        Me.gbSelTerm.Location = New System.Drawing.Point(383, 110)
        Me.gbSelTerm.Name = "gbSelTerm"
        Me.gbSelTerm.Size = New System.Drawing.Size(320, 258)
        Me.gbSelTerm.TabIndex = 5
        Me.gbSelTerm.TabStop = False
        Me.gbSelTerm.Text = "Selected Terms"
        '
        'lvwTermSel
        '
        Me.lvwTermSel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvwTermSel.FullRowSelect = True
        Me.lvwTermSel.GridLines = True
        Me.lvwTermSel.Location = New System.Drawing.Point(3, 16)
        Me.lvwTermSel.Name = "lvwTermSel"
        Me.lvwTermSel.Size = New System.Drawing.Size(314, 239)
        Me.lvwTermSel.TabIndex = 1
        Me.tltFormTerm.SetToolTip(Me.lvwTermSel, "Select Term(s) to Delete")
        Me.lvwTermSel.UseCompatibleStateImageBehavior = False
        Me.lvwTermSel.View = System.Windows.Forms.View.Details
        '
        'sbrStatus
        '
        Me.sbrStatus.Location = New System.Drawing.Point(0, 414)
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
        Me.cmdSave.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSave.Location = New System.Drawing.Point(8, 374)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(75, 32)
        Me.cmdSave.TabIndex = 6
        Me.cmdSave.Text = "Save"
        Me.tltFormTerm.SetToolTip(Me.cmdSave, "Click to Save the Terms in the Selected Terms ListBox to the Database")
        '
        'cmdSingleAdd
        '
        Me.cmdSingleAdd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSingleAdd.Location = New System.Drawing.Point(8, 24)
        Me.cmdSingleAdd.Name = "cmdSingleAdd"
        Me.cmdSingleAdd.Size = New System.Drawing.Size(40, 23)
        Me.cmdSingleAdd.TabIndex = 4
        Me.cmdSingleAdd.Text = ">"
        Me.tltFormTerm.SetToolTip(Me.cmdSingleAdd, "Click to Add Selected Items to the Selected Terms ListBox")
        '
        'cmdAllAdd
        '
        Me.cmdAllAdd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdAllAdd.Location = New System.Drawing.Point(8, 56)
        Me.cmdAllAdd.Name = "cmdAllAdd"
        Me.cmdAllAdd.Size = New System.Drawing.Size(40, 23)
        Me.cmdAllAdd.TabIndex = 5
        Me.cmdAllAdd.Text = ">>"
        Me.tltFormTerm.SetToolTip(Me.cmdAllAdd, "Click to Add All Items to the Selected Terms ListBox")
        Me.cmdAllAdd.Visible = False
        '
        'cmdSingleDelete
        '
        Me.cmdSingleDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSingleDelete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSingleDelete.Location = New System.Drawing.Point(8, 226)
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
        Me.cmdAllDelete.Location = New System.Drawing.Point(8, 194)
        Me.cmdAllDelete.Name = "cmdAllDelete"
        Me.cmdAllDelete.Size = New System.Drawing.Size(40, 23)
        Me.cmdAllDelete.TabIndex = 7
        Me.cmdAllDelete.Text = "<<"
        Me.tltFormTerm.SetToolTip(Me.cmdAllDelete, "Click to Remove All Items from the Seleted Terms ListBox")
        Me.cmdAllDelete.Visible = False
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdClose.Location = New System.Drawing.Point(96, 374)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 32)
        Me.cmdClose.TabIndex = 7
        Me.cmdClose.Text = "Close"
        Me.tltFormTerm.SetToolTip(Me.cmdClose, "Click to Save the Terms in the Selected Terms ListBox to the Database")
        '
        'txtSearch
        '
        Me.txtSearch.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSearch.Location = New System.Drawing.Point(8, 16)
        Me.txtSearch.MaxLength = 60
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(302, 20)
        Me.txtSearch.TabIndex = 0
        Me.tltFormTerm.SetToolTip(Me.txtSearch, "Enter a New Term to Be Added to the Database")
        '
        'cmdAdd
        '
        Me.cmdAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAdd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdAdd.Location = New System.Drawing.Point(421, 65)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(75, 32)
        Me.cmdAdd.TabIndex = 3
        Me.cmdAdd.Text = "Add"
        '
        'gbSelect
        '
        Me.gbSelect.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gbSelect.Controls.Add(Me.cmdAllDelete)
        Me.gbSelect.Controls.Add(Me.cmdSingleDelete)
        Me.gbSelect.Controls.Add(Me.cmdAllAdd)
        Me.gbSelect.Controls.Add(Me.cmdSingleAdd)
        Me.gbSelect.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbSelect.Location = New System.Drawing.Point(327, 110)
        Me.gbSelect.Name = "gbSelect"
        Me.gbSelect.Size = New System.Drawing.Size(56, 258)
        Me.gbSelect.TabIndex = 8
        Me.gbSelect.TabStop = False
        Me.gbSelect.Text = "Select"
        '
        'cmdHelp
        '
        Me.cmdHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdHelp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHelp.ImageIndex = 8
        Me.cmdHelp.ImageList = Me.imlToolBar
        Me.cmdHelp.Location = New System.Drawing.Point(672, 372)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(32, 32)
        Me.cmdHelp.TabIndex = 9
        Me.cmdHelp.Text = "?"
        '
        'imlToolBar
        '
        Me.imlToolBar.ImageStream = CType(resources.GetObject("imlToolBar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlToolBar.TransparentColor = System.Drawing.Color.Transparent
        Me.imlToolBar.Images.SetKeyName(0, "")
        Me.imlToolBar.Images.SetKeyName(1, "")
        Me.imlToolBar.Images.SetKeyName(2, "")
        Me.imlToolBar.Images.SetKeyName(3, "")
        Me.imlToolBar.Images.SetKeyName(4, "")
        Me.imlToolBar.Images.SetKeyName(5, "")
        Me.imlToolBar.Images.SetKeyName(6, "")
        Me.imlToolBar.Images.SetKeyName(7, "")
        Me.imlToolBar.Images.SetKeyName(8, "")
        '
        'gbSearch
        '
        Me.gbSearch.Controls.Add(Me.txtSearch)
        Me.gbSearch.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbSearch.Location = New System.Drawing.Point(8, 2)
        Me.gbSearch.Name = "gbSearch"
        Me.gbSearch.Size = New System.Drawing.Size(316, 48)
        Me.gbSearch.TabIndex = 0
        Me.gbSearch.TabStop = False
        Me.gbSearch.Text = "Term to Search For"
        '
        'cmdSearch
        '
        Me.cmdSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSearch.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSearch.Location = New System.Drawing.Point(335, 11)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(75, 32)
        Me.cmdSearch.TabIndex = 1
        Me.cmdSearch.Text = "Search"
        '
        'frmFormTerm
        '
        Me.ClientSize = New System.Drawing.Size(712, 436)
        Me.Controls.Add(Me.cmdSearch)
        Me.Controls.Add(Me.gbSearch)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.gbSelect)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.sbrStatus)
        Me.Controls.Add(Me.gbSelTerm)
        Me.Controls.Add(Me.gbChooseTerm)
        Me.Controls.Add(Me.gbTerm)
        Me.Name = "frmFormTerm"
        Me.Text = "Add/Delete Form Term"
        Me.gbTerm.ResumeLayout(False)
        Me.gbTerm.PerformLayout()
        Me.gbChooseTerm.ResumeLayout(False)
        Me.gbSelTerm.ResumeLayout(False)
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSelect.ResumeLayout(False)
        Me.gbSearch.ResumeLayout(False)
        Me.gbSearch.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
