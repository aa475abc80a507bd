<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCPHDGroup
    Inherits frmCPHAD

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
        Me.cmdComments = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lvwPPa
        '
        Me.lvwPPa.Enabled = True
        '
        'txtComments
        '
        Me.txtComments.ReadOnly = True
        '
        'cmdComments
        '
        Me.cmdComments.Location = New System.Drawing.Point(360, 529)
        Me.cmdComments.Name = "cmdComments"
        Me.cmdComments.Size = New System.Drawing.Size(140, 23)
        Me.cmdComments.TabIndex = 2
        Me.cmdComments.Text = "Additional Comments"
        Me.cmdComments.UseVisualStyleBackColor = True
        '
        'frmCPHDGroup
        '
        Me.Controls.Add(Me.cmdComments)
        Me.Name = "frmCPHDGroup"
        Me.Text = "Group Activity Entry"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdComments As System.Windows.Forms.Button
End Class
