Partial Class frmResult
    Inherits System.Windows.Forms.Form

    Friend WithEvents lvwResult As System.Windows.Forms.ListView
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Private components As System.ComponentModel.IContainer

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose( _
        ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.cmdOK = New System.Windows.Forms.Button
        Me.lvwResult = New System.Windows.Forms.ListView
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdOK.Location = New System.Drawing.Point(0, 337)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(681, 23)
        Me.cmdOK.TabIndex = 0
        Me.cmdOK.Text = "OK"
        '
        'lvwResult
        '
        Me.lvwResult.BackColor = System.Drawing.SystemColors.ControlLight
        Me.lvwResult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvwResult.Font = New System.Drawing.Font("Courier New", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwResult.Location = New System.Drawing.Point(0, 0)
        Me.lvwResult.Name = "lvwResult"
        Me.lvwResult.Size = New System.Drawing.Size(681, 337)
        Me.lvwResult.TabIndex = 1
        Me.lvwResult.UseCompatibleStateImageBehavior = False
        Me.lvwResult.View = System.Windows.Forms.View.Details
        '
        'frmResult
        '
        Me.ClientSize = New System.Drawing.Size(681, 360)
        Me.Controls.Add(Me.lvwResult)
        Me.Controls.Add(Me.cmdOK)
        Me.Name = "frmResult"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Display"
        Me.ResumeLayout(False)

    End Sub

End Class
