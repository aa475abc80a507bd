Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
    Friend WithEvents mnuMain As System.Windows.Forms.ContextMenu
    Friend WithEvents gbMenu As System.Windows.Forms.GroupBox
    Friend WithEvents tvwMenu As System.Windows.Forms.TreeView
    Friend WithEvents tltMain As System.Windows.Forms.ToolTip
    Friend WithEvents imlToolBar As System.Windows.Forms.ImageList
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbRs As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ofdLetter As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbAbout As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents tsbHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents sbrStatus As System.Windows.Forms.StatusBar
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.mnuMain = New System.Windows.Forms.ContextMenu
        Me.imlToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.gbMenu = New System.Windows.Forms.GroupBox
        Me.sbrStatus = New System.Windows.Forms.StatusBar
        Me.tvwMenu = New System.Windows.Forms.TreeView
        Me.tltMain = New System.Windows.Forms.ToolTip(Me.components)
        Me.tsMain = New System.Windows.Forms.ToolStrip
        Me.tsbRs = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbExit = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbHelp = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbAbout = New System.Windows.Forms.ToolStripButton
        Me.ofdLetter = New System.Windows.Forms.OpenFileDialog
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.gbMenu.SuspendLayout()
        Me.tsMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'imlToolBar
        '
        Me.imlToolBar.ImageStream = CType(resources.GetObject("imlToolBar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlToolBar.TransparentColor = System.Drawing.Color.Transparent
        Me.imlToolBar.Images.SetKeyName(0, "")
        Me.imlToolBar.Images.SetKeyName(1, "")
        Me.imlToolBar.Images.SetKeyName(2, "")
        Me.imlToolBar.Images.SetKeyName(3, "")
        Me.imlToolBar.Images.SetKeyName(4, "")
        Me.imlToolBar.Images.SetKeyName(5, "")
        Me.imlToolBar.Images.SetKeyName(6, "")
        Me.imlToolBar.Images.SetKeyName(7, "")
        Me.imlToolBar.Images.SetKeyName(8, "")
        '
        'gbMenu
        '
        Me.gbMenu.AutoSize = True
        Me.gbMenu.Controls.Add(Me.sbrStatus)
        Me.gbMenu.Controls.Add(Me.tvwMenu)
        Me.gbMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbMenu.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbMenu.Location = New System.Drawing.Point(0, 25)
        Me.gbMenu.Name = "gbMenu"
        Me.gbMenu.Size = New System.Drawing.Size(535, 517)
        Me.gbMenu.TabIndex = 2
        Me.gbMenu.TabStop = False
        Me.gbMenu.Text = "Menu"
        '
        'sbrStatus
        '
        Me.sbrStatus.Location = New System.Drawing.Point(3, 492)
        Me.sbrStatus.Name = "sbrStatus"
        Me.sbrStatus.Size = New System.Drawing.Size(529, 22)
        Me.sbrStatus.TabIndex = 1
        '
        'tvwMenu
        '
        Me.tvwMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvwMenu.Location = New System.Drawing.Point(3, 16)
        Me.tvwMenu.Name = "tvwMenu"
        Me.tvwMenu.Size = New System.Drawing.Size(529, 498)
        Me.tvwMenu.TabIndex = 0
        '
        'tltMain
        '
        '
        'tsMain
        '
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbRs, Me.ToolStripSeparator3, Me.tsbExit, Me.ToolStripSeparator6, Me.tsbHelp, Me.ToolStripSeparator1, Me.tsbAbout})
        Me.tsMain.Location = New System.Drawing.Point(0, 0)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(535, 25)
        Me.tsMain.TabIndex = 3
        Me.tsMain.Text = "ToolStrip1"
        '
        'tsbRs
        '
        Me.tsbRs.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbRs.Image = CType(resources.GetObject("tsbRs.Image"), System.Drawing.Image)
        Me.tsbRs.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRs.Name = "tsbRs"
        Me.tsbRs.Size = New System.Drawing.Size(78, 22)
        Me.tsbRs.Text = "Report Status"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'tsbExit
        '
        Me.tsbExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbExit.Image = CType(resources.GetObject("tsbExit.Image"), System.Drawing.Image)
        Me.tsbExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExit.Name = "tsbExit"
        Me.tsbExit.Size = New System.Drawing.Size(67, 22)
        Me.tsbExit.Text = "Exit System"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'tsbHelp
        '
        Me.tsbHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbHelp.Image = CType(resources.GetObject("tsbHelp.Image"), System.Drawing.Image)
        Me.tsbHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbHelp.Name = "tsbHelp"
        Me.tsbHelp.Size = New System.Drawing.Size(32, 22)
        Me.tsbHelp.Text = "Help"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tsbAbout
        '
        Me.tsbAbout.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbAbout.Image = CType(resources.GetObject("tsbAbout.Image"), System.Drawing.Image)
        Me.tsbAbout.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAbout.Name = "tsbAbout"
        Me.tsbAbout.Size = New System.Drawing.Size(40, 22)
        Me.tsbAbout.Text = "About"
        '
        'ofdLetter
        '
        Me.ofdLetter.Filter = "Word Documents|*.doc"
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "C:\Program Files\GalvoZa\Visual CPHAD\bni10.chm"
        '
        'frmMain
        '
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(535, 542)
        Me.Controls.Add(Me.gbMenu)
        Me.Controls.Add(Me.tsMain)
        Me.Location = New System.Drawing.Point(4, 4)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Visual CPHAD"
        Me.gbMenu.ResumeLayout(False)
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
