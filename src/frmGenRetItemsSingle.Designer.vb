<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGenRetItemsSingle
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.gbTable = New System.Windows.Forms.GroupBox
        Me.lvwTable = New System.Windows.Forms.ListView
        Me.gbTableSearch = New System.Windows.Forms.GroupBox
        Me.cmdMore = New System.Windows.Forms.Button
        Me.cbRecords = New System.Windows.Forms.ComboBox
        Me.lblRecords = New System.Windows.Forms.Label
        Me.lblEndString = New System.Windows.Forms.Label
        Me.lblBeginString = New System.Windows.Forms.Label
        Me.txtEndSearch = New System.Windows.Forms.TextBox
        Me.txtBeginSearch = New System.Windows.Forms.TextBox
        Me.cmdSearch = New System.Windows.Forms.Button
        Me.gbTable.SuspendLayout()
        Me.gbTableSearch.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbTable
        '
        Me.gbTable.Controls.Add(Me.lvwTable)
        Me.gbTable.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbTable.Location = New System.Drawing.Point(6, 100)
        Me.gbTable.Name = "gbTable"
        Me.gbTable.Size = New System.Drawing.Size(416, 419)
        Me.gbTable.TabIndex = 5
        Me.gbTable.TabStop = False
        Me.gbTable.Text = "Table"
        '
        'lvwTable
        '
        Me.lvwTable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvwTable.FullRowSelect = True
        Me.lvwTable.GridLines = True
        Me.lvwTable.Location = New System.Drawing.Point(3, 16)
        Me.lvwTable.MultiSelect = False
        Me.lvwTable.Name = "lvwTable"
        Me.lvwTable.Size = New System.Drawing.Size(410, 400)
        Me.lvwTable.TabIndex = 0
        Me.lvwTable.UseCompatibleStateImageBehavior = False
        Me.lvwTable.View = System.Windows.Forms.View.Details
        '
        'gbTableSearch
        '
        Me.gbTableSearch.Controls.Add(Me.cmdMore)
        Me.gbTableSearch.Controls.Add(Me.cbRecords)
        Me.gbTableSearch.Controls.Add(Me.lblRecords)
        Me.gbTableSearch.Controls.Add(Me.lblEndString)
        Me.gbTableSearch.Controls.Add(Me.lblBeginString)
        Me.gbTableSearch.Controls.Add(Me.txtEndSearch)
        Me.gbTableSearch.Controls.Add(Me.txtBeginSearch)
        Me.gbTableSearch.Controls.Add(Me.cmdSearch)
        Me.gbTableSearch.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbTableSearch.Location = New System.Drawing.Point(6, 6)
        Me.gbTableSearch.Name = "gbTableSearch"
        Me.gbTableSearch.Size = New System.Drawing.Size(416, 88)
        Me.gbTableSearch.TabIndex = 4
        Me.gbTableSearch.TabStop = False
        Me.gbTableSearch.Text = "Text to Search For"
        '
        'cmdMore
        '
        Me.cmdMore.Enabled = False
        Me.cmdMore.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdMore.Location = New System.Drawing.Point(346, 56)
        Me.cmdMore.Name = "cmdMore"
        Me.cmdMore.Size = New System.Drawing.Size(56, 23)
        Me.cmdMore.TabIndex = 4
        Me.cmdMore.Text = "More"
        '
        'cbRecords
        '
        Me.cbRecords.FormattingEnabled = True
        Me.cbRecords.Location = New System.Drawing.Point(340, 15)
        Me.cbRecords.Name = "cbRecords"
        Me.cbRecords.Size = New System.Drawing.Size(62, 21)
        Me.cbRecords.TabIndex = 2
        '
        'lblRecords
        '
        Me.lblRecords.Location = New System.Drawing.Point(226, 15)
        Me.lblRecords.Name = "lblRecords"
        Me.lblRecords.Size = New System.Drawing.Size(108, 23)
        Me.lblRecords.TabIndex = 7
        Me.lblRecords.Text = "Number of Records:"
        Me.lblRecords.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEndString
        '
        Me.lblEndString.Location = New System.Drawing.Point(3, 56)
        Me.lblEndString.Name = "lblEndString"
        Me.lblEndString.Size = New System.Drawing.Size(71, 23)
        Me.lblEndString.TabIndex = 6
        Me.lblEndString.Text = "End String:"
        Me.lblEndString.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBeginString
        '
        Me.lblBeginString.Location = New System.Drawing.Point(6, 16)
        Me.lblBeginString.Name = "lblBeginString"
        Me.lblBeginString.Size = New System.Drawing.Size(68, 23)
        Me.lblBeginString.TabIndex = 5
        Me.lblBeginString.Text = "Begin String:"
        Me.lblBeginString.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEndSearch
        '
        Me.txtEndSearch.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtEndSearch.Location = New System.Drawing.Point(82, 56)
        Me.txtEndSearch.Name = "txtEndSearch"
        Me.txtEndSearch.Size = New System.Drawing.Size(138, 20)
        Me.txtEndSearch.TabIndex = 1
        '
        'txtBeginSearch
        '
        Me.txtBeginSearch.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtBeginSearch.Location = New System.Drawing.Point(82, 16)
        Me.txtBeginSearch.Name = "txtBeginSearch"
        Me.txtBeginSearch.Size = New System.Drawing.Size(138, 20)
        Me.txtBeginSearch.TabIndex = 0
        '
        'cmdSearch
        '
        Me.cmdSearch.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSearch.Location = New System.Drawing.Point(284, 56)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(56, 23)
        Me.cmdSearch.TabIndex = 3
        Me.cmdSearch.Text = "Search"
        '
        'frmGenRetItemsSingle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(428, 525)
        Me.Controls.Add(Me.gbTable)
        Me.Controls.Add(Me.gbTableSearch)
        Me.Location = New System.Drawing.Point(4, 30)
        Me.Name = "frmGenRetItemsSingle"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "General Retrieval Item Sort"
        Me.gbTable.ResumeLayout(False)
        Me.gbTableSearch.ResumeLayout(False)
        Me.gbTableSearch.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbTable As System.Windows.Forms.GroupBox
    Friend WithEvents lvwTable As System.Windows.Forms.ListView
    Friend WithEvents gbTableSearch As System.Windows.Forms.GroupBox
    Friend WithEvents cmdMore As System.Windows.Forms.Button
    Friend WithEvents cbRecords As System.Windows.Forms.ComboBox
    Friend WithEvents lblRecords As System.Windows.Forms.Label
    Friend WithEvents lblEndString As System.Windows.Forms.Label
    Friend WithEvents lblBeginString As System.Windows.Forms.Label
    Friend WithEvents txtEndSearch As System.Windows.Forms.TextBox
    Friend WithEvents txtBeginSearch As System.Windows.Forms.TextBox
    Friend WithEvents cmdSearch As System.Windows.Forms.Button
End Class
