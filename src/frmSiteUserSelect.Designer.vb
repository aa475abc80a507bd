<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmSiteUserSelect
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
        Me.gbUser = New System.Windows.Forms.GroupBox()
        Me.lvwUser = New System.Windows.Forms.ListView()
        Me.cmdUser = New System.Windows.Forms.Button()
        Me.gbSite = New System.Windows.Forms.GroupBox()
        Me.lvwSite = New System.Windows.Forms.ListView()
        Me.cmdSite = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.gbUser.SuspendLayout()
        Me.gbSite.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbUser
        '
        Me.gbUser.Controls.Add(Me.lvwUser)
        Me.gbUser.Controls.Add(Me.cmdUser)
        Me.gbUser.Location = New System.Drawing.Point(3, 58)
        Me.gbUser.Name = "gbUser"
        Me.gbUser.Size = New System.Drawing.Size(438, 49)
        Me.gbUser.TabIndex = 1
        Me.gbUser.TabStop = False
        Me.gbUser.Text = "Person Who Performed the Activity"
        '
        'lvwUser
        '
        Me.lvwUser.Enabled = False
        Me.lvwUser.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvwUser.Location = New System.Drawing.Point(6, 16)
        Me.lvwUser.Name = "lvwUser"
        Me.lvwUser.Size = New System.Drawing.Size(321, 23)
        Me.lvwUser.TabIndex = 3
        Me.lvwUser.UseCompatibleStateImageBehavior = False
        Me.lvwUser.View = System.Windows.Forms.View.Details
        '
        'cmdUser
        '
        Me.cmdUser.Location = New System.Drawing.Point(347, 16)
        Me.cmdUser.Name = "cmdUser"
        Me.cmdUser.Size = New System.Drawing.Size(75, 23)
        Me.cmdUser.TabIndex = 1
        Me.cmdUser.Text = "Select"
        Me.cmdUser.UseVisualStyleBackColor = True
        '
        'gbSite
        '
        Me.gbSite.Controls.Add(Me.lvwSite)
        Me.gbSite.Controls.Add(Me.cmdSite)
        Me.gbSite.Location = New System.Drawing.Point(3, 3)
        Me.gbSite.Name = "gbSite"
        Me.gbSite.Size = New System.Drawing.Size(438, 49)
        Me.gbSite.TabIndex = 0
        Me.gbSite.TabStop = False
        Me.gbSite.Text = "Site"
        '
        'lvwSite
        '
        Me.lvwSite.Enabled = False
        Me.lvwSite.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvwSite.Location = New System.Drawing.Point(6, 16)
        Me.lvwSite.Name = "lvwSite"
        Me.lvwSite.Size = New System.Drawing.Size(321, 23)
        Me.lvwSite.TabIndex = 2
        Me.lvwSite.UseCompatibleStateImageBehavior = False
        Me.lvwSite.View = System.Windows.Forms.View.Details
        '
        'cmdSite
        '
        Me.cmdSite.Location = New System.Drawing.Point(347, 16)
        Me.cmdSite.Name = "cmdSite"
        Me.cmdSite.Size = New System.Drawing.Size(75, 23)
        Me.cmdSite.TabIndex = 1
        Me.cmdSite.Text = "Select"
        Me.cmdSite.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(9, 115)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 2
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'frmSiteUserSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(449, 150)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.gbUser)
        Me.Controls.Add(Me.gbSite)
        Me.Location = New System.Drawing.Point(4, 30)
        Me.Name = "frmSiteUserSelect"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Select Site/User"
        Me.gbUser.ResumeLayout(False)
        Me.gbSite.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbUser As System.Windows.Forms.GroupBox
    Friend WithEvents lvwUser As System.Windows.Forms.ListView
    Friend WithEvents cmdUser As System.Windows.Forms.Button
    Friend WithEvents gbSite As System.Windows.Forms.GroupBox
    Friend WithEvents lvwSite As System.Windows.Forms.ListView
    Friend WithEvents cmdSite As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
End Class
