<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSite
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
        Me.gbSite = New System.Windows.Forms.GroupBox
        Me.txtSite = New System.Windows.Forms.TextBox
        Me.gbParameters = New System.Windows.Forms.GroupBox
        Me.chkActivitySetting = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cbTaxonomy = New System.Windows.Forms.ComboBox
        Me.cmdUsers = New System.Windows.Forms.Button
        Me.cmdCommunities = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.gbSite.SuspendLayout()
        Me.gbParameters.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbSite
        '
        Me.gbSite.Controls.Add(Me.txtSite)
        Me.gbSite.Location = New System.Drawing.Point(3, 3)
        Me.gbSite.Name = "gbSite"
        Me.gbSite.Size = New System.Drawing.Size(438, 49)
        Me.gbSite.TabIndex = 0
        Me.gbSite.TabStop = False
        Me.gbSite.Text = "Site"
        '
        'txtSite
        '
        Me.txtSite.Location = New System.Drawing.Point(6, 19)
        Me.txtSite.Name = "txtSite"
        Me.txtSite.ReadOnly = True
        Me.txtSite.Size = New System.Drawing.Size(321, 20)
        Me.txtSite.TabIndex = 0
        '
        'gbParameters
        '
        Me.gbParameters.Controls.Add(Me.chkActivitySetting)
        Me.gbParameters.Controls.Add(Me.Label1)
        Me.gbParameters.Controls.Add(Me.cbTaxonomy)
        Me.gbParameters.Controls.Add(Me.cmdUsers)
        Me.gbParameters.Controls.Add(Me.cmdCommunities)
        Me.gbParameters.Location = New System.Drawing.Point(3, 58)
        Me.gbParameters.Name = "gbParameters"
        Me.gbParameters.Size = New System.Drawing.Size(438, 140)
        Me.gbParameters.TabIndex = 1
        Me.gbParameters.TabStop = False
        Me.gbParameters.Text = "Site Parameters"
        '
        'chkActivitySetting
        '
        Me.chkActivitySetting.AutoSize = True
        Me.chkActivitySetting.Location = New System.Drawing.Point(9, 19)
        Me.chkActivitySetting.Name = "chkActivitySetting"
        Me.chkActivitySetting.Size = New System.Drawing.Size(170, 17)
        Me.chkActivitySetting.TabIndex = 0
        Me.chkActivitySetting.Text = "Require Activity Setting"
        Me.chkActivitySetting.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(111, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Community Taxonomy:"
        '
        'cbTaxonomy
        '
        Me.cbTaxonomy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTaxonomy.Location = New System.Drawing.Point(130, 44)
        Me.cbTaxonomy.Name = "cbTaxonomy"
        Me.cbTaxonomy.Size = New System.Drawing.Size(292, 21)
        Me.cbTaxonomy.TabIndex = 2
        '
        'cmdUsers
        '
        Me.cmdUsers.Location = New System.Drawing.Point(9, 77)
        Me.cmdUsers.Name = "cmdUsers"
        Me.cmdUsers.Size = New System.Drawing.Size(413, 23)
        Me.cmdUsers.TabIndex = 3
        Me.cmdUsers.Text = "Users Allowed to See All Activity Records"
        Me.cmdUsers.UseVisualStyleBackColor = True
        '
        'cmdCommunities
        '
        Me.cmdCommunities.Location = New System.Drawing.Point(9, 106)
        Me.cmdCommunities.Name = "cmdCommunities"
        Me.cmdCommunities.Size = New System.Drawing.Size(413, 23)
        Me.cmdCommunities.TabIndex = 4
        Me.cmdCommunities.Text = "Communities Served by the Site"
        Me.cmdCommunities.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(9, 206)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(115, 23)
        Me.cmdSave.TabIndex = 2
        Me.cmdSave.Text = "Save and Close"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(130, 206)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 23)
        Me.cmdClose.TabIndex = 3
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'frmSite
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(449, 240)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.gbParameters)
        Me.Controls.Add(Me.gbSite)
        Me.Location = New System.Drawing.Point(4, 30)
        Me.Name = "frmSite"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Edit Site Parameters"
        Me.gbSite.ResumeLayout(False)
        Me.gbSite.PerformLayout()
        Me.gbParameters.ResumeLayout(False)
        Me.gbParameters.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbSite As System.Windows.Forms.GroupBox
    Friend WithEvents txtSite As System.Windows.Forms.TextBox
    Friend WithEvents gbParameters As System.Windows.Forms.GroupBox
    Friend WithEvents chkActivitySetting As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbTaxonomy As System.Windows.Forms.ComboBox
    Friend WithEvents cmdUsers As System.Windows.Forms.Button
    Friend WithEvents cmdCommunities As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
