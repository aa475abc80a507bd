<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSiteSelect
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
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSiteSelect))
      Me.gbSite = New System.Windows.Forms.GroupBox
      Me.lvwSite = New System.Windows.Forms.ListView
      Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
      Me.tsbAdd = New System.Windows.Forms.ToolStripButton
      Me.gbSite.SuspendLayout()
      Me.ToolStrip1.SuspendLayout()
      Me.SuspendLayout()
      '
      'gbSite
      '
      Me.gbSite.Controls.Add(Me.lvwSite)
      Me.gbSite.Location = New System.Drawing.Point(1, 28)
      Me.gbSite.Name = "gbSite"
      Me.gbSite.Size = New System.Drawing.Size(343, 145)
      Me.gbSite.TabIndex = 0
      Me.gbSite.TabStop = False
      Me.gbSite.Text = "Select Site"
      '
      'lvwSite
      '
      Me.lvwSite.Dock = System.Windows.Forms.DockStyle.Fill
      Me.lvwSite.FullRowSelect = True
      Me.lvwSite.GridLines = True
      Me.lvwSite.Location = New System.Drawing.Point(3, 16)
      Me.lvwSite.MultiSelect = False
      Me.lvwSite.Name = "lvwSite"
      Me.lvwSite.Size = New System.Drawing.Size(337, 126)
      Me.lvwSite.TabIndex = 0
      Me.lvwSite.UseCompatibleStateImageBehavior = False
      Me.lvwSite.View = System.Windows.Forms.View.Details
      '
      'ToolStrip1
      '
      Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAdd})
      Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
      Me.ToolStrip1.Name = "ToolStrip1"
      Me.ToolStrip1.Size = New System.Drawing.Size(349, 25)
      Me.ToolStrip1.TabIndex = 1
      Me.ToolStrip1.Text = "ToolStrip1"
      '
      'tsbAdd
      '
      Me.tsbAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
      Me.tsbAdd.Image = CType(resources.GetObject("tsbAdd.Image"), System.Drawing.Image)
      Me.tsbAdd.ImageTransparentColor = System.Drawing.Color.Magenta
      Me.tsbAdd.Name = "tsbAdd"
      Me.tsbAdd.Size = New System.Drawing.Size(51, 22)
      Me.tsbAdd.Text = "Add Site"
      '
      'frmSiteSelect
      '
      Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.ClientSize = New System.Drawing.Size(349, 185)
      Me.Controls.Add(Me.ToolStrip1)
      Me.Controls.Add(Me.gbSite)
      Me.Location = New System.Drawing.Point(4, 30)
      Me.Name = "frmSiteSelect"
      Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
      Me.Text = "Select Site"
      Me.gbSite.ResumeLayout(False)
      Me.ToolStrip1.ResumeLayout(False)
      Me.ToolStrip1.PerformLayout()
      Me.ResumeLayout(False)
      Me.PerformLayout()

   End Sub
   Friend WithEvents gbSite As System.Windows.Forms.GroupBox
   Friend WithEvents lvwSite As System.Windows.Forms.ListView
   Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
   Friend WithEvents tsbAdd As System.Windows.Forms.ToolStripButton
End Class
