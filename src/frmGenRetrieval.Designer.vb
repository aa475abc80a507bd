<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGenRetrieval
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
        Me.gbSelect = New System.Windows.Forms.GroupBox
        Me.lvwSelect = New System.Windows.Forms.ListView
        Me.cmdSelect = New System.Windows.Forms.Button
        Me.gbSort = New System.Windows.Forms.GroupBox
        Me.txtSort = New System.Windows.Forms.TextBox
        Me.cmdSort = New System.Windows.Forms.Button
        Me.gbPrint = New System.Windows.Forms.GroupBox
        Me.lvwPrint = New System.Windows.Forms.ListView
        Me.cmdPrint = New System.Windows.Forms.Button
        Me.gbOutput = New System.Windows.Forms.GroupBox
        Me.cbOutput = New System.Windows.Forms.ComboBox
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.gbSelect.SuspendLayout()
        Me.gbSort.SuspendLayout()
        Me.gbPrint.SuspendLayout()
        Me.gbOutput.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbSelect
        '
        Me.gbSelect.Controls.Add(Me.lvwSelect)
        Me.gbSelect.Controls.Add(Me.cmdSelect)
        Me.gbSelect.Location = New System.Drawing.Point(3, 3)
        Me.gbSelect.Name = "gbSelect"
        Me.gbSelect.Size = New System.Drawing.Size(438, 120)
        Me.gbSelect.TabIndex = 0
        Me.gbSelect.TabStop = False
        Me.gbSelect.Text = "Record Selection Items"
        '
        'lvwSelect
        '
        Me.lvwSelect.Columns.Add("BMXIEN", 0, System.Windows.Forms.HorizontalAlignment.Left)
        Me.lvwSelect.Columns.Add("Item", 300, System.Windows.Forms.HorizontalAlignment.Left)
        Me.lvwSelect.Location = New System.Drawing.Point(6, 19)
        Me.lvwSelect.Name = "lvwSelect"
        Me.lvwSelect.Size = New System.Drawing.Size(335, 92)
        Me.lvwSelect.TabIndex = 0
        Me.lvwSelect.UseCompatibleStateImageBehavior = False
        Me.lvwSelect.View = System.Windows.Forms.View.Details
        '
        'cmdSelect
        '
        Me.cmdSelect.Location = New System.Drawing.Point(347, 19)
        Me.cmdSelect.Name = "cmdSelect"
        Me.cmdSelect.Size = New System.Drawing.Size(75, 23)
        Me.cmdSelect.TabIndex = 1
        Me.cmdSelect.Text = "Select"
        Me.cmdSelect.UseVisualStyleBackColor = True
        '
        'gbSort
        '
        Me.gbSort.Controls.Add(Me.txtSort)
        Me.gbSort.Controls.Add(Me.cmdSort)
        Me.gbSort.Location = New System.Drawing.Point(3, 129)
        Me.gbSort.Name = "gbSort"
        Me.gbSort.Size = New System.Drawing.Size(438, 49)
        Me.gbSort.TabIndex = 1
        Me.gbSort.TabStop = False
        Me.gbSort.Text = "Sort Item"
        '
        'txtSort
        '
        Me.txtSort.Location = New System.Drawing.Point(6, 19)
        Me.txtSort.Name = "txtSort"
        Me.txtSort.ReadOnly = True
        Me.txtSort.Size = New System.Drawing.Size(335, 20)
        Me.txtSort.TabIndex = 0
        '
        'cmdSort
        '
        Me.cmdSort.Location = New System.Drawing.Point(347, 17)
        Me.cmdSort.Name = "cmdSort"
        Me.cmdSort.Size = New System.Drawing.Size(75, 23)
        Me.cmdSort.TabIndex = 1
        Me.cmdSort.Text = "Select"
        Me.cmdSort.UseVisualStyleBackColor = True
        '
        'gbPrint
        '
        Me.gbPrint.Controls.Add(Me.lvwPrint)
        Me.gbPrint.Controls.Add(Me.cmdPrint)
        Me.gbPrint.Location = New System.Drawing.Point(3, 184)
        Me.gbPrint.Name = "gbPrint"
        Me.gbPrint.Size = New System.Drawing.Size(438, 120)
        Me.gbPrint.TabIndex = 2
        Me.gbPrint.TabStop = False
        Me.gbPrint.Text = "Print Items"
        '
        'lvwPrint
        '
        Me.lvwPrint.Columns.Add("BMXIEN", 0, System.Windows.Forms.HorizontalAlignment.Left)
        Me.lvwPrint.Columns.Add("Item", 200, System.Windows.Forms.HorizontalAlignment.Left)
        Me.lvwPrint.Columns.Add("Width", 60, System.Windows.Forms.HorizontalAlignment.Left)
        Me.lvwPrint.Location = New System.Drawing.Point(6, 19)
        Me.lvwPrint.Name = "lvwPrint"
        Me.lvwPrint.Size = New System.Drawing.Size(335, 92)
        Me.lvwPrint.TabIndex = 0
        Me.lvwPrint.UseCompatibleStateImageBehavior = False
        Me.lvwPrint.View = System.Windows.Forms.View.Details
        '
        'cmdPrint
        '
        Me.cmdPrint.Location = New System.Drawing.Point(347, 19)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(75, 23)
        Me.cmdPrint.TabIndex = 1
        Me.cmdPrint.Text = "Select"
        Me.cmdPrint.UseVisualStyleBackColor = True
        '
        'gbOutput
        '
        Me.gbOutput.Controls.Add(Me.cbOutput)
        Me.gbOutput.Location = New System.Drawing.Point(3, 310)
        Me.gbOutput.Name = "gbOutput"
        Me.gbOutput.Size = New System.Drawing.Size(438, 48)
        Me.gbOutput.TabIndex = 3
        Me.gbOutput.TabStop = False
        Me.gbOutput.Text = "Output Format"
        '
        'cbOutput
        '
        Me.cbOutput.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbOutput.Items.AddRange(New Object() {"Report Only", "Delimited Output", "Report and Delimited Output"})
        Me.cbOutput.Location = New System.Drawing.Point(6, 19)
        Me.cbOutput.Name = "cbOutput"
        Me.cbOutput.Size = New System.Drawing.Size(194, 21)
        Me.cbOutput.TabIndex = 0
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(3, 366)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(110, 23)
        Me.cmdOK.TabIndex = 4
        Me.cmdOK.Text = "Queue Retrieval"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(119, 366)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 23)
        Me.cmdClose.TabIndex = 5
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'frmGenRetrieval
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(449, 396)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.gbOutput)
        Me.Controls.Add(Me.gbPrint)
        Me.Controls.Add(Me.gbSort)
        Me.Controls.Add(Me.gbSelect)
        Me.Location = New System.Drawing.Point(4, 30)
        Me.Name = "frmGenRetrieval"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "CPHAD General Retrieval"
        Me.gbSelect.ResumeLayout(False)
        Me.gbSort.ResumeLayout(False)
        Me.gbSort.PerformLayout()
        Me.gbPrint.ResumeLayout(False)
        Me.gbOutput.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbSelect As System.Windows.Forms.GroupBox
    Friend WithEvents lvwSelect As System.Windows.Forms.ListView
    Friend WithEvents cmdSelect As System.Windows.Forms.Button
    Friend WithEvents gbSort As System.Windows.Forms.GroupBox
    Friend WithEvents txtSort As System.Windows.Forms.TextBox
    Friend WithEvents cmdSort As System.Windows.Forms.Button
    Friend WithEvents gbPrint As System.Windows.Forms.GroupBox
    Friend WithEvents lvwPrint As System.Windows.Forms.ListView
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents gbOutput As System.Windows.Forms.GroupBox
    Friend WithEvents cbOutput As System.Windows.Forms.ComboBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
