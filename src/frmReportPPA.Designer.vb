<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportPPA
    Inherits frmReportBeginEndDate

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
        Me.gbPerson = New System.Windows.Forms.GroupBox
        Me.lvwPerson = New System.Windows.Forms.ListView
        Me.cmdPerson = New System.Windows.Forms.Button
        Me.chkAll = New System.Windows.Forms.CheckBox
        Me.gbPerson.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbPerson
        '
        Me.gbPerson.Controls.Add(Me.lvwPerson)
        Me.gbPerson.Controls.Add(Me.cmdPerson)
        Me.gbPerson.Controls.Add(Me.chkAll)
        Me.gbPerson.Location = New System.Drawing.Point(3, 138)
        Me.gbPerson.Name = "gbPerson"
        Me.gbPerson.Size = New System.Drawing.Size(300, 70)
        Me.gbPerson.TabIndex = 2
        Me.gbPerson.TabStop = False
        Me.gbPerson.Text = "Person Performing Activity"
        '
        'lvwPerson
        '
        Me.lvwPerson.Columns.Add("BMXIEN", 0, System.Windows.Forms.HorizontalAlignment.Left)
        Me.lvwPerson.Columns.Add("Person", 190, System.Windows.Forms.HorizontalAlignment.Left)
        Me.lvwPerson.Enabled = False
        Me.lvwPerson.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvwPerson.Location = New System.Drawing.Point(6, 19)
        Me.lvwPerson.Name = "lvwPerson"
        Me.lvwPerson.Size = New System.Drawing.Size(200, 20)
        Me.lvwPerson.TabIndex = 0
        Me.lvwPerson.UseCompatibleStateImageBehavior = False
        Me.lvwPerson.View = System.Windows.Forms.View.Details
        '
        'cmdPerson
        '
        Me.cmdPerson.Location = New System.Drawing.Point(215, 17)
        Me.cmdPerson.Name = "cmdPerson"
        Me.cmdPerson.Size = New System.Drawing.Size(75, 23)
        Me.cmdPerson.TabIndex = 1
        Me.cmdPerson.Text = "Select"
        Me.cmdPerson.UseVisualStyleBackColor = True
        '
        'chkAll
        '
        Me.chkAll.AutoSize = True
        Me.chkAll.Location = New System.Drawing.Point(6, 45)
        Me.chkAll.Name = "chkAll"
        Me.chkAll.Size = New System.Drawing.Size(80, 17)
        Me.chkAll.TabIndex = 2
        Me.chkAll.Text = "All Persons"
        Me.chkAll.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(3, 215)
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(109, 215)
        '
        'frmReportPPA
        '
        Me.ClientSize = New System.Drawing.Size(308, 245)
        Me.Controls.Add(Me.gbPerson)
        Me.Name = "frmReportPPA"
        Me.gbPerson.ResumeLayout(False)
        Me.gbPerson.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbPerson As System.Windows.Forms.GroupBox
    Friend WithEvents lvwPerson As System.Windows.Forms.ListView
    Friend WithEvents cmdPerson As System.Windows.Forms.Button
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
End Class
