Partial Public Class frmPopUpTable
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents rbUp As System.Windows.Forms.RadioButton
    Friend WithEvents lblSearchDirection As System.Windows.Forms.Label
    Friend WithEvents rbDown As System.Windows.Forms.RadioButton

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.gbTableSearch = New System.Windows.Forms.GroupBox
        Me.rbUp = New System.Windows.Forms.RadioButton
        Me.cmdMore = New System.Windows.Forms.Button
        Me.cbRecords = New System.Windows.Forms.ComboBox
        Me.lblRecords = New System.Windows.Forms.Label
        Me.lblEndString = New System.Windows.Forms.Label
        Me.lblBeginString = New System.Windows.Forms.Label
        Me.txtEndSearch = New System.Windows.Forms.TextBox
        Me.txtBeginSearch = New System.Windows.Forms.TextBox
        Me.cmdSearch = New System.Windows.Forms.Button
        Me.gbTable = New System.Windows.Forms.GroupBox
        Me.lvwTable = New System.Windows.Forms.ListView
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdHelp = New System.Windows.Forms.Button
        Me.gbSelected = New System.Windows.Forms.GroupBox
        Me.lvwSelected = New System.Windows.Forms.ListView
        Me.sbrStatus = New System.Windows.Forms.StatusBar
        Me.gbSelect = New System.Windows.Forms.GroupBox
        Me.cmdAllDelete = New System.Windows.Forms.Button
        Me.cmdSingleDelete = New System.Windows.Forms.Button
        Me.cmdAllAdd = New System.Windows.Forms.Button
        Me.cmdSingleAdd = New System.Windows.Forms.Button
        Me.tltForm = New System.Windows.Forms.ToolTip(Me.components)
        Me.rbDown = New System.Windows.Forms.RadioButton
        Me.lblSearchDirection = New System.Windows.Forms.Label
        Me.gbTableSearch.SuspendLayout()
        Me.gbTable.SuspendLayout()
        Me.gbSelected.SuspendLayout()
        Me.gbSelect.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbTableSearch
        '
        Me.gbTableSearch.Controls.Add(Me.lblSearchDirection)
        Me.gbTableSearch.Controls.Add(Me.rbDown)
        Me.gbTableSearch.Controls.Add(Me.rbUp)
        Me.gbTableSearch.Controls.Add(Me.cmdMore)
        Me.gbTableSearch.Controls.Add(Me.cbRecords)
        Me.gbTableSearch.Controls.Add(Me.lblRecords)
        Me.gbTableSearch.Controls.Add(Me.lblEndString)
        Me.gbTableSearch.Controls.Add(Me.lblBeginString)
        Me.gbTableSearch.Controls.Add(Me.txtEndSearch)
        Me.gbTableSearch.Controls.Add(Me.txtBeginSearch)
        Me.gbTableSearch.Controls.Add(Me.cmdSearch)
        Me.gbTableSearch.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbTableSearch.Location = New System.Drawing.Point(8, 8)
        Me.gbTableSearch.Name = "gbTableSearch"
        Me.gbTableSearch.Size = New System.Drawing.Size(632, 88)
        Me.gbTableSearch.TabIndex = 0
        Me.gbTableSearch.TabStop = False
        Me.gbTableSearch.Text = "Text to Search For"
        Me.tltForm.SetToolTip(Me.gbTableSearch, "Select Number of Records to See")
        '
        'rbUp
        '
        Me.rbUp.AutoSize = True
        Me.rbUp.Location = New System.Drawing.Point(464, 54)
        Me.rbUp.Name = "rbUp"
        Me.rbUp.Size = New System.Drawing.Size(39, 17)
        Me.rbUp.TabIndex = 8
        Me.rbUp.TabStop = True
        Me.rbUp.Text = "Up"
        Me.rbUp.UseVisualStyleBackColor = True
        Me.rbUp.Visible = False
        '
        'cmdMore
        '
        Me.cmdMore.Enabled = False
        Me.cmdMore.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdMore.Location = New System.Drawing.Point(568, 48)
        Me.cmdMore.Name = "cmdMore"
        Me.cmdMore.Size = New System.Drawing.Size(56, 23)
        Me.cmdMore.TabIndex = 4
        Me.cmdMore.Text = "More"
        Me.tltForm.SetToolTip(Me.cmdMore, "Click for More Matches")
        '
        'cbRecords
        '
        Me.cbRecords.FormattingEnabled = True
        Me.cbRecords.Location = New System.Drawing.Point(464, 16)
        Me.cbRecords.Name = "cbRecords"
        Me.cbRecords.Size = New System.Drawing.Size(96, 21)
        Me.cbRecords.TabIndex = 2
        '
        'lblRecords
        '
        Me.lblRecords.Location = New System.Drawing.Point(344, 16)
        Me.lblRecords.Name = "lblRecords"
        Me.lblRecords.Size = New System.Drawing.Size(112, 23)
        Me.lblRecords.TabIndex = 7
        Me.lblRecords.Text = "Number of Records:"
        Me.lblRecords.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEndString
        '
        Me.lblEndString.Location = New System.Drawing.Point(8, 56)
        Me.lblEndString.Name = "lblEndString"
        Me.lblEndString.Size = New System.Drawing.Size(112, 23)
        Me.lblEndString.TabIndex = 6
        Me.lblEndString.Text = "End String:"
        Me.lblEndString.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBeginString
        '
        Me.lblBeginString.Location = New System.Drawing.Point(8, 16)
        Me.lblBeginString.Name = "lblBeginString"
        Me.lblBeginString.Size = New System.Drawing.Size(112, 23)
        Me.lblBeginString.TabIndex = 5
        Me.lblBeginString.Text = "Begin String:"
        Me.lblBeginString.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEndSearch
        '
        Me.txtEndSearch.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtEndSearch.Location = New System.Drawing.Point(128, 56)
        Me.txtEndSearch.Name = "txtEndSearch"
        Me.txtEndSearch.Size = New System.Drawing.Size(208, 20)
        Me.txtEndSearch.TabIndex = 1
        Me.tltForm.SetToolTip(Me.txtEndSearch, "Type in End Search String")
        '
        'txtBeginSearch
        '
        Me.txtBeginSearch.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtBeginSearch.Location = New System.Drawing.Point(128, 16)
        Me.txtBeginSearch.Name = "txtBeginSearch"
        Me.txtBeginSearch.Size = New System.Drawing.Size(208, 20)
        Me.txtBeginSearch.TabIndex = 0
        Me.tltForm.SetToolTip(Me.txtBeginSearch, "Type in Search Begin String")
        '
        'cmdSearch
        '
        Me.cmdSearch.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSearch.Location = New System.Drawing.Point(568, 16)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(56, 23)
        Me.cmdSearch.TabIndex = 3
        Me.cmdSearch.Text = "Search"
        Me.tltForm.SetToolTip(Me.cmdSearch, "Click to Search")
        '
        'gbTable
        '
        Me.gbTable.Controls.Add(Me.lvwTable)
        Me.gbTable.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbTable.Location = New System.Drawing.Point(8, 96)
        Me.gbTable.Name = "gbTable"
        Me.gbTable.Size = New System.Drawing.Size(416, 248)
        Me.gbTable.TabIndex = 1
        Me.gbTable.TabStop = False
        Me.gbTable.Text = "Table"
        '
        'lvwTable
        '
        Me.lvwTable.AllowDrop = True
        Me.lvwTable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvwTable.FullRowSelect = True
        Me.lvwTable.GridLines = True
        Me.lvwTable.Location = New System.Drawing.Point(3, 16)
        Me.lvwTable.Name = "lvwTable"
        Me.lvwTable.Size = New System.Drawing.Size(410, 229)
        Me.lvwTable.TabIndex = 0
        Me.tltForm.SetToolTip(Me.lvwTable, "Items Found")
        Me.lvwTable.UseCompatibleStateImageBehavior = False
        Me.lvwTable.View = System.Windows.Forms.View.Details
        '
        'cmdSave
        '
        Me.cmdSave.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSave.Location = New System.Drawing.Point(8, 352)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(75, 23)
        Me.cmdSave.TabIndex = 4
        Me.cmdSave.Text = "Save"
        Me.tltForm.SetToolTip(Me.cmdSave, "Click to Save")
        '
        'cmdHelp
        '
        Me.cmdHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHelp.Location = New System.Drawing.Point(872, 352)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(32, 23)
        Me.cmdHelp.TabIndex = 4
        Me.cmdHelp.Text = "?"
        '
        'gbSelected
        '
        Me.gbSelected.Controls.Add(Me.lvwSelected)
        Me.gbSelected.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbSelected.Location = New System.Drawing.Point(488, 96)
        Me.gbSelected.Name = "gbSelected"
        Me.gbSelected.Size = New System.Drawing.Size(416, 248)
        Me.gbSelected.TabIndex = 3
        Me.gbSelected.TabStop = False
        Me.gbSelected.Text = "Selected Items"
        '
        'lvwSelected
        '
        Me.lvwSelected.AllowDrop = True
        Me.lvwSelected.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvwSelected.FullRowSelect = True
        Me.lvwSelected.GridLines = True
        Me.lvwSelected.Location = New System.Drawing.Point(3, 16)
        Me.lvwSelected.Name = "lvwSelected"
        Me.lvwSelected.Size = New System.Drawing.Size(410, 229)
        Me.lvwSelected.TabIndex = 0
        Me.tltForm.SetToolTip(Me.lvwSelected, "Items Selected")
        Me.lvwSelected.UseCompatibleStateImageBehavior = False
        Me.lvwSelected.View = System.Windows.Forms.View.Details
        '
        'sbrStatus
        '
        Me.sbrStatus.Location = New System.Drawing.Point(0, 384)
        Me.sbrStatus.Name = "sbrStatus"
        Me.sbrStatus.Size = New System.Drawing.Size(912, 22)
        Me.sbrStatus.TabIndex = 6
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
        Me.gbSelect.Location = New System.Drawing.Point(428, 96)
        Me.gbSelect.Name = "gbSelect"
        Me.gbSelect.Size = New System.Drawing.Size(56, 248)
        Me.gbSelect.TabIndex = 2
        Me.gbSelect.TabStop = False
        Me.gbSelect.Text = "Select"
        '
        'cmdAllDelete
        '
        Me.cmdAllDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAllDelete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdAllDelete.Location = New System.Drawing.Point(8, 216)
        Me.cmdAllDelete.Name = "cmdAllDelete"
        Me.cmdAllDelete.Size = New System.Drawing.Size(40, 23)
        Me.cmdAllDelete.TabIndex = 3
        Me.cmdAllDelete.Text = "<<"
        Me.tltForm.SetToolTip(Me.cmdAllDelete, "Click to Remove All Items")
        '
        'cmdSingleDelete
        '
        Me.cmdSingleDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSingleDelete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSingleDelete.Location = New System.Drawing.Point(8, 184)
        Me.cmdSingleDelete.Name = "cmdSingleDelete"
        Me.cmdSingleDelete.Size = New System.Drawing.Size(40, 23)
        Me.cmdSingleDelete.TabIndex = 2
        Me.cmdSingleDelete.Text = "<"
        Me.tltForm.SetToolTip(Me.cmdSingleDelete, "Click to Remove One Item")
        '
        'cmdAllAdd
        '
        Me.cmdAllAdd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdAllAdd.Location = New System.Drawing.Point(8, 48)
        Me.cmdAllAdd.Name = "cmdAllAdd"
        Me.cmdAllAdd.Size = New System.Drawing.Size(40, 23)
        Me.cmdAllAdd.TabIndex = 1
        Me.cmdAllAdd.Text = ">>"
        Me.tltForm.SetToolTip(Me.cmdAllAdd, "Click to Add All Items")
        '
        'cmdSingleAdd
        '
        Me.cmdSingleAdd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSingleAdd.Location = New System.Drawing.Point(8, 16)
        Me.cmdSingleAdd.Name = "cmdSingleAdd"
        Me.cmdSingleAdd.Size = New System.Drawing.Size(40, 23)
        Me.cmdSingleAdd.TabIndex = 0
        Me.cmdSingleAdd.Text = ">"
        Me.tltForm.SetToolTip(Me.cmdSingleAdd, "Click to Add One Item")
        '
        'rbDown
        '
        Me.rbDown.AutoSize = True
        Me.rbDown.Location = New System.Drawing.Point(509, 54)
        Me.rbDown.Name = "rbDown"
        Me.rbDown.Size = New System.Drawing.Size(53, 17)
        Me.rbDown.TabIndex = 9
        Me.rbDown.TabStop = True
        Me.rbDown.Text = "Down"
        Me.rbDown.UseVisualStyleBackColor = True
        Me.rbDown.Visible = False
        '
        'lblSearchDirection
        '
        Me.lblSearchDirection.AutoSize = True
        Me.lblSearchDirection.Location = New System.Drawing.Point(367, 56)
        Me.lblSearchDirection.Name = "lblSearchDirection"
        Me.lblSearchDirection.Size = New System.Drawing.Size(89, 13)
        Me.lblSearchDirection.TabIndex = 10
        Me.lblSearchDirection.Text = "Search Direction:"
        Me.lblSearchDirection.Visible = False
        '
        'frmPopUpTable
        '
        Me.AcceptButton = Me.cmdSearch
        Me.ClientSize = New System.Drawing.Size(912, 406)
        Me.Controls.Add(Me.gbSelect)
        Me.Controls.Add(Me.sbrStatus)
        Me.Controls.Add(Me.gbSelected)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.gbTable)
        Me.Controls.Add(Me.gbTableSearch)
        Me.Location = New System.Drawing.Point(8, 60)
        Me.Name = "frmPopUpTable"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmPopUpTable"
        Me.gbTableSearch.ResumeLayout(False)
        Me.gbTableSearch.PerformLayout()
        Me.gbTable.ResumeLayout(False)
        Me.gbSelected.ResumeLayout(False)
        Me.gbSelect.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbTableSearch As System.Windows.Forms.GroupBox
    Friend WithEvents gbTable As System.Windows.Forms.GroupBox
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdSearch As System.Windows.Forms.Button
    Friend WithEvents lvwTable As System.Windows.Forms.ListView
    Friend WithEvents cmdHelp As System.Windows.Forms.Button
    Friend WithEvents lblBeginString As System.Windows.Forms.Label
    Friend WithEvents lblEndString As System.Windows.Forms.Label
    Friend WithEvents gbSelect As System.Windows.Forms.GroupBox
    Friend WithEvents cmdAllDelete As System.Windows.Forms.Button
    Friend WithEvents cmdSingleDelete As System.Windows.Forms.Button
    Friend WithEvents cmdAllAdd As System.Windows.Forms.Button
    Friend WithEvents cmdSingleAdd As System.Windows.Forms.Button
    Friend WithEvents sbrStatus As System.Windows.Forms.StatusBar
    Friend WithEvents gbSelected As System.Windows.Forms.GroupBox
    Friend WithEvents lvwSelected As System.Windows.Forms.ListView
    Friend WithEvents txtEndSearch As System.Windows.Forms.TextBox
    Friend WithEvents txtBeginSearch As System.Windows.Forms.TextBox
    Friend WithEvents lblRecords As System.Windows.Forms.Label
    Friend WithEvents cbRecords As System.Windows.Forms.ComboBox
    Friend WithEvents cmdMore As System.Windows.Forms.Button
    Friend WithEvents tltForm As System.Windows.Forms.ToolTip

End Class
