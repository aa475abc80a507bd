<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmGenRetSelector
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    Friend WithEvents gbSelect As System.Windows.Forms.GroupBox
    Friend WithEvents cmdAllDelete As System.Windows.Forms.Button
    Friend WithEvents cmdSingleDelete As System.Windows.Forms.Button
    Friend WithEvents cmdAllAdd As System.Windows.Forms.Button
    Friend WithEvents cmdSingleAdd As System.Windows.Forms.Button
    Friend WithEvents sbrStatus As System.Windows.Forms.StatusBar
    Friend WithEvents gbSelected As System.Windows.Forms.GroupBox
    Friend WithEvents lvwSelected As System.Windows.Forms.ListView
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents gbTable As System.Windows.Forms.GroupBox
    Friend WithEvents lvwTable As System.Windows.Forms.ListView
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.gbSelect = New System.Windows.Forms.GroupBox()
        Me.cmdAllDelete = New System.Windows.Forms.Button()
        Me.cmdSingleDelete = New System.Windows.Forms.Button()
        Me.cmdAllAdd = New System.Windows.Forms.Button()
        Me.cmdSingleAdd = New System.Windows.Forms.Button()
        Me.sbrStatus = New System.Windows.Forms.StatusBar()
        Me.gbSelected = New System.Windows.Forms.GroupBox()
        Me.lvwSelected = New System.Windows.Forms.ListView()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.gbTable = New System.Windows.Forms.GroupBox()
        Me.lvwTable = New System.Windows.Forms.ListView()
        Me.gbSelect.SuspendLayout()
        Me.gbSelected.SuspendLayout()
        Me.gbTable.SuspendLayout()
        Me.SuspendLayout()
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
        Me.gbSelect.Location = New System.Drawing.Point(428, 12)
        Me.gbSelect.Name = "gbSelect"
        Me.gbSelect.Size = New System.Drawing.Size(56, 328)
        Me.gbSelect.TabIndex = 9
        Me.gbSelect.TabStop = False
        Me.gbSelect.Text = "Select"
        '
        'cmdAllDelete
        '
        Me.cmdAllDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAllDelete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdAllDelete.Location = New System.Drawing.Point(8, 296)
        Me.cmdAllDelete.Name = "cmdAllDelete"
        Me.cmdAllDelete.Size = New System.Drawing.Size(40, 23)
        Me.cmdAllDelete.TabIndex = 3
        Me.cmdAllDelete.Text = "<<"
        '
        'cmdSingleDelete
        '
        Me.cmdSingleDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSingleDelete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSingleDelete.Location = New System.Drawing.Point(8, 264)
        Me.cmdSingleDelete.Name = "cmdSingleDelete"
        Me.cmdSingleDelete.Size = New System.Drawing.Size(40, 23)
        Me.cmdSingleDelete.TabIndex = 2
        Me.cmdSingleDelete.Text = "<"
        '
        'cmdAllAdd
        '
        Me.cmdAllAdd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdAllAdd.Location = New System.Drawing.Point(8, 48)
        Me.cmdAllAdd.Name = "cmdAllAdd"
        Me.cmdAllAdd.Size = New System.Drawing.Size(40, 23)
        Me.cmdAllAdd.TabIndex = 1
        Me.cmdAllAdd.Text = ">>"
        '
        'cmdSingleAdd
        '
        Me.cmdSingleAdd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSingleAdd.Location = New System.Drawing.Point(8, 16)
        Me.cmdSingleAdd.Name = "cmdSingleAdd"
        Me.cmdSingleAdd.Size = New System.Drawing.Size(40, 23)
        Me.cmdSingleAdd.TabIndex = 0
        Me.cmdSingleAdd.Text = ">"
        '
        'sbrStatus
        '
        Me.sbrStatus.Location = New System.Drawing.Point(0, 384)
        Me.sbrStatus.Name = "sbrStatus"
        Me.sbrStatus.Size = New System.Drawing.Size(912, 22)
        Me.sbrStatus.TabIndex = 12
        '
        'gbSelected
        '
        Me.gbSelected.Controls.Add(Me.lvwSelected)
        Me.gbSelected.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbSelected.Location = New System.Drawing.Point(488, 12)
        Me.gbSelected.Name = "gbSelected"
        Me.gbSelected.Size = New System.Drawing.Size(416, 328)
        Me.gbSelected.TabIndex = 10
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
        Me.lvwSelected.Size = New System.Drawing.Size(410, 309)
        Me.lvwSelected.TabIndex = 0
        Me.lvwSelected.UseCompatibleStateImageBehavior = False
        Me.lvwSelected.View = System.Windows.Forms.View.Details
        '
        'cmdSave
        '
        Me.cmdSave.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSave.Location = New System.Drawing.Point(8, 348)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(75, 23)
        Me.cmdSave.TabIndex = 11
        Me.cmdSave.Text = "Save"
        '
        'gbTable
        '
        Me.gbTable.Controls.Add(Me.lvwTable)
        Me.gbTable.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbTable.Location = New System.Drawing.Point(8, 12)
        Me.gbTable.Name = "gbTable"
        Me.gbTable.Size = New System.Drawing.Size(416, 328)
        Me.gbTable.TabIndex = 8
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
        Me.lvwTable.Size = New System.Drawing.Size(410, 309)
        Me.lvwTable.TabIndex = 0
        Me.lvwTable.UseCompatibleStateImageBehavior = False
        Me.lvwTable.View = System.Windows.Forms.View.Details
        '
        'frmGenRetSelector
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(912, 406)
        Me.Controls.Add(Me.gbSelect)
        Me.Controls.Add(Me.sbrStatus)
        Me.Controls.Add(Me.gbSelected)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.gbTable)
        Me.Location = New System.Drawing.Point(4, 30)
        Me.Name = "frmGenRetSelector"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmGenRetSelector"
        Me.gbSelect.ResumeLayout(False)
        Me.gbSelected.ResumeLayout(False)
        Me.gbTable.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
