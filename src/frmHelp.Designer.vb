<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHelp
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents rtbHelp As System.Windows.Forms.WebBrowser
    Friend WithEvents gbHelp As System.Windows.Forms.GroupBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
     Private Sub InitializeComponent()
        Me.gbHelp = New System.Windows.Forms.GroupBox
        Me.rtbHelp = New System.Windows.Forms.WebBrowser
        Me.gbHelp.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbHelp
        '
        Me.gbHelp.Controls.Add(Me.rtbHelp)
        Me.gbHelp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbHelp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbHelp.Location = New System.Drawing.Point(0, 0)
        Me.gbHelp.Name = "gbHelp"
        Me.gbHelp.Size = New System.Drawing.Size(773, 529)
        Me.gbHelp.TabIndex = 0
        Me.gbHelp.TabStop = False
        Me.gbHelp.Text = "Help"
        '
        'rtbHelp
        '
        Me.rtbHelp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtbHelp.Location = New System.Drawing.Point(3, 16)
        Me.rtbHelp.MinimumSize = New System.Drawing.Size(20, 20)
        Me.rtbHelp.Name = "rtbHelp"
        Me.rtbHelp.Size = New System.Drawing.Size(767, 510)
        Me.rtbHelp.TabIndex = 0
        '
        'frmHelp
        '
        Me.ClientSize = New System.Drawing.Size(773, 529)
        Me.Controls.Add(Me.gbHelp)
        Me.Name = "frmHelp"
        Me.Text = "Help"
        Me.TopMost = True
        Me.gbHelp.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
