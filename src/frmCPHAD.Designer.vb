<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCPHAD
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
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.tsLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.tsLabel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtComments = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.cmdPpa = New System.Windows.Forms.Button
        Me.cmdCom = New System.Windows.Forms.Button
        Me.cmdAs = New System.Windows.Forms.Button
        Me.cmdGs = New System.Windows.Forms.Button
        Me.cmdToa = New System.Windows.Forms.Button
        Me.cmdSht = New System.Windows.Forms.Button
        Me.cmdGHC = New System.Windows.Forms.Button
        Me.txtNs = New System.Windows.Forms.TextBox
        Me.txtTt = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.lvwCom = New System.Windows.Forms.ListView
        Me.lvwAs = New System.Windows.Forms.ListView
        Me.txtGsO = New System.Windows.Forms.TextBox
        Me.lvwGs = New System.Windows.Forms.ListView
        Me.txtToaO = New System.Windows.Forms.TextBox
        Me.lvwToa = New System.Windows.Forms.ListView
        Me.txtShtO = New System.Windows.Forms.TextBox
        Me.lvwSht = New System.Windows.Forms.ListView
        Me.txtGhcO = New System.Windows.Forms.TextBox
        Me.txtTs = New System.Windows.Forms.TextBox
        Me.lvwGhc = New System.Windows.Forms.ListView
        Me.lvwPPa = New System.Windows.Forms.ListView
        Me.dtpAct = New System.Windows.Forms.DateTimePicker
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdHelp = New System.Windows.Forms.Button
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.StatusStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsLabel1, Me.tsLabel2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 559)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(650, 22)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tsLabel1
        '
        Me.tsLabel1.Name = "tsLabel1"
        Me.tsLabel1.Size = New System.Drawing.Size(0, 17)
        '
        'tsLabel2
        '
        Me.tsLabel2.Name = "tsLabel2"
        Me.tsLabel2.Size = New System.Drawing.Size(0, 17)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtComments)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.cmdPpa)
        Me.GroupBox1.Controls.Add(Me.cmdCom)
        Me.GroupBox1.Controls.Add(Me.cmdAs)
        Me.GroupBox1.Controls.Add(Me.cmdGs)
        Me.GroupBox1.Controls.Add(Me.cmdToa)
        Me.GroupBox1.Controls.Add(Me.cmdSht)
        Me.GroupBox1.Controls.Add(Me.cmdGHC)
        Me.GroupBox1.Controls.Add(Me.txtNs)
        Me.GroupBox1.Controls.Add(Me.txtTt)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.lvwCom)
        Me.GroupBox1.Controls.Add(Me.lvwAs)
        Me.GroupBox1.Controls.Add(Me.txtGsO)
        Me.GroupBox1.Controls.Add(Me.lvwGs)
        Me.GroupBox1.Controls.Add(Me.txtToaO)
        Me.GroupBox1.Controls.Add(Me.lvwToa)
        Me.GroupBox1.Controls.Add(Me.txtShtO)
        Me.GroupBox1.Controls.Add(Me.lvwSht)
        Me.GroupBox1.Controls.Add(Me.txtGhcO)
        Me.GroupBox1.Controls.Add(Me.txtTs)
        Me.GroupBox1.Controls.Add(Me.lvwGhc)
        Me.GroupBox1.Controls.Add(Me.lvwPPa)
        Me.GroupBox1.Controls.Add(Me.dtpAct)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(0, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(647, 521)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Update CPHAD Record"
        '
        'txtComments
        '
        Me.txtComments.Location = New System.Drawing.Point(3, 415)
        Me.txtComments.Multiline = True
        Me.txtComments.Name = "txtComments"
        Me.txtComments.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtComments.Size = New System.Drawing.Size(644, 45)
        Me.txtComments.TabIndex = 43
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(34, 377)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(193, 13)
        Me.Label19.TabIndex = 42
        Me.Label19.Text = "The Following Items are Optional"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(305, 25)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(197, 13)
        Me.Label18.TabIndex = 41
        Me.Label18.Text = "***Check the box for precise date"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(218, 76)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(205, 13)
        Me.Label17.TabIndex = 26
        Me.Label17.Text = "(Must be in .25 increments, ie. .25, .5, .75)"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdPpa
        '
        Me.cmdPpa.Location = New System.Drawing.Point(358, 48)
        Me.cmdPpa.Name = "cmdPpa"
        Me.cmdPpa.Size = New System.Drawing.Size(75, 23)
        Me.cmdPpa.TabIndex = 2
        Me.cmdPpa.Text = "Select"
        Me.cmdPpa.UseVisualStyleBackColor = True
        '
        'cmdCom
        '
        Me.cmdCom.Enabled = False
        Me.cmdCom.Location = New System.Drawing.Point(555, 354)
        Me.cmdCom.Name = "cmdCom"
        Me.cmdCom.Size = New System.Drawing.Size(75, 23)
        Me.cmdCom.TabIndex = 19
        Me.cmdCom.Text = "Select"
        Me.cmdCom.UseVisualStyleBackColor = True
        '
        'cmdAs
        '
        Me.cmdAs.Location = New System.Drawing.Point(555, 323)
        Me.cmdAs.Name = "cmdAs"
        Me.cmdAs.Size = New System.Drawing.Size(75, 23)
        Me.cmdAs.TabIndex = 17
        Me.cmdAs.Text = "Select"
        Me.cmdAs.UseVisualStyleBackColor = True
        '
        'cmdGs
        '
        Me.cmdGs.Location = New System.Drawing.Point(555, 267)
        Me.cmdGs.Name = "cmdGs"
        Me.cmdGs.Size = New System.Drawing.Size(75, 23)
        Me.cmdGs.TabIndex = 14
        Me.cmdGs.Text = "Select"
        Me.cmdGs.UseVisualStyleBackColor = True
        '
        'cmdToa
        '
        Me.cmdToa.Location = New System.Drawing.Point(555, 212)
        Me.cmdToa.Name = "cmdToa"
        Me.cmdToa.Size = New System.Drawing.Size(75, 23)
        Me.cmdToa.TabIndex = 11
        Me.cmdToa.Text = "Select"
        Me.cmdToa.UseVisualStyleBackColor = True
        '
        'cmdSht
        '
        Me.cmdSht.Location = New System.Drawing.Point(555, 153)
        Me.cmdSht.Name = "cmdSht"
        Me.cmdSht.Size = New System.Drawing.Size(75, 23)
        Me.cmdSht.TabIndex = 8
        Me.cmdSht.Text = "Select"
        Me.cmdSht.UseVisualStyleBackColor = True
        '
        'cmdGHC
        '
        Me.cmdGHC.Location = New System.Drawing.Point(555, 96)
        Me.cmdGHC.Name = "cmdGHC"
        Me.cmdGHC.Size = New System.Drawing.Size(75, 23)
        Me.cmdGHC.TabIndex = 5
        Me.cmdGHC.Text = "Select"
        Me.cmdGHC.UseVisualStyleBackColor = True
        '
        'txtNs
        '
        Me.txtNs.Location = New System.Drawing.Point(153, 495)
        Me.txtNs.Name = "txtNs"
        Me.txtNs.Size = New System.Drawing.Size(100, 20)
        Me.txtNs.TabIndex = 22
        '
        'txtTt
        '
        Me.txtTt.Location = New System.Drawing.Point(152, 468)
        Me.txtTt.Name = "txtTt"
        Me.txtTt.Size = New System.Drawing.Size(100, 20)
        Me.txtTt.TabIndex = 21
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(63, 502)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(84, 13)
        Me.Label16.TabIndex = 40
        Me.Label16.Text = "Number Served:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(80, 475)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(66, 13)
        Me.Label15.TabIndex = 39
        Me.Label15.Text = "Travel Time:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lvwCom
        '
        Me.lvwCom.Enabled = False
        Me.lvwCom.FullRowSelect = True
        Me.lvwCom.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvwCom.Location = New System.Drawing.Point(152, 354)
        Me.lvwCom.MultiSelect = False
        Me.lvwCom.Name = "lvwCom"
        Me.lvwCom.Size = New System.Drawing.Size(397, 20)
        Me.lvwCom.TabIndex = 18
        Me.lvwCom.UseCompatibleStateImageBehavior = False
        Me.lvwCom.View = System.Windows.Forms.View.Details
        '
        'lvwAs
        '
        Me.lvwAs.Enabled = False
        Me.lvwAs.FullRowSelect = True
        Me.lvwAs.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvwAs.Location = New System.Drawing.Point(152, 326)
        Me.lvwAs.MultiSelect = False
        Me.lvwAs.Name = "lvwAs"
        Me.lvwAs.Size = New System.Drawing.Size(397, 20)
        Me.lvwAs.TabIndex = 16
        Me.lvwAs.UseCompatibleStateImageBehavior = False
        Me.lvwAs.View = System.Windows.Forms.View.Details
        '
        'txtGsO
        '
        Me.txtGsO.Enabled = False
        Me.txtGsO.Location = New System.Drawing.Point(206, 299)
        Me.txtGsO.Name = "txtGsO"
        Me.txtGsO.Size = New System.Drawing.Size(343, 20)
        Me.txtGsO.TabIndex = 15
        '
        'lvwGs
        '
        Me.lvwGs.Enabled = False
        Me.lvwGs.FullRowSelect = True
        Me.lvwGs.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvwGs.Location = New System.Drawing.Point(152, 270)
        Me.lvwGs.MultiSelect = False
        Me.lvwGs.Name = "lvwGs"
        Me.lvwGs.Size = New System.Drawing.Size(397, 20)
        Me.lvwGs.TabIndex = 13
        Me.lvwGs.UseCompatibleStateImageBehavior = False
        Me.lvwGs.View = System.Windows.Forms.View.Details
        '
        'txtToaO
        '
        Me.txtToaO.Enabled = False
        Me.txtToaO.Location = New System.Drawing.Point(206, 243)
        Me.txtToaO.Name = "txtToaO"
        Me.txtToaO.Size = New System.Drawing.Size(343, 20)
        Me.txtToaO.TabIndex = 12
        '
        'lvwToa
        '
        Me.lvwToa.Enabled = False
        Me.lvwToa.FullRowSelect = True
        Me.lvwToa.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvwToa.Location = New System.Drawing.Point(152, 215)
        Me.lvwToa.MultiSelect = False
        Me.lvwToa.Name = "lvwToa"
        Me.lvwToa.Size = New System.Drawing.Size(397, 20)
        Me.lvwToa.TabIndex = 10
        Me.lvwToa.UseCompatibleStateImageBehavior = False
        Me.lvwToa.View = System.Windows.Forms.View.Details
        '
        'txtShtO
        '
        Me.txtShtO.Enabled = False
        Me.txtShtO.Location = New System.Drawing.Point(206, 186)
        Me.txtShtO.Name = "txtShtO"
        Me.txtShtO.Size = New System.Drawing.Size(343, 20)
        Me.txtShtO.TabIndex = 9
        '
        'lvwSht
        '
        Me.lvwSht.Enabled = False
        Me.lvwSht.FullRowSelect = True
        Me.lvwSht.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvwSht.Location = New System.Drawing.Point(152, 156)
        Me.lvwSht.MultiSelect = False
        Me.lvwSht.Name = "lvwSht"
        Me.lvwSht.Size = New System.Drawing.Size(397, 20)
        Me.lvwSht.TabIndex = 7
        Me.lvwSht.UseCompatibleStateImageBehavior = False
        Me.lvwSht.View = System.Windows.Forms.View.Details
        '
        'txtGhcO
        '
        Me.txtGhcO.Enabled = False
        Me.txtGhcO.Location = New System.Drawing.Point(206, 128)
        Me.txtGhcO.Name = "txtGhcO"
        Me.txtGhcO.Size = New System.Drawing.Size(343, 20)
        Me.txtGhcO.TabIndex = 6
        '
        'txtTs
        '
        Me.txtTs.Location = New System.Drawing.Point(152, 73)
        Me.txtTs.Name = "txtTs"
        Me.txtTs.Size = New System.Drawing.Size(53, 20)
        Me.txtTs.TabIndex = 3
        '
        'lvwGhc
        '
        Me.lvwGhc.Enabled = False
        Me.lvwGhc.FullRowSelect = True
        Me.lvwGhc.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvwGhc.Location = New System.Drawing.Point(152, 99)
        Me.lvwGhc.MultiSelect = False
        Me.lvwGhc.Name = "lvwGhc"
        Me.lvwGhc.Size = New System.Drawing.Size(397, 20)
        Me.lvwGhc.TabIndex = 4
        Me.lvwGhc.UseCompatibleStateImageBehavior = False
        Me.lvwGhc.View = System.Windows.Forms.View.Details
        '
        'lvwPPa
        '
        Me.lvwPPa.Enabled = False
        Me.lvwPPa.FullRowSelect = True
        Me.lvwPPa.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvwPPa.Location = New System.Drawing.Point(152, 48)
        Me.lvwPPa.MultiSelect = False
        Me.lvwPPa.Name = "lvwPPa"
        Me.lvwPPa.Size = New System.Drawing.Size(200, 20)
        Me.lvwPPa.TabIndex = 1
        Me.lvwPPa.UseCompatibleStateImageBehavior = False
        Me.lvwPPa.View = System.Windows.Forms.View.Details
        '
        'dtpAct
        '
        Me.dtpAct.Checked = False
        Me.dtpAct.CustomFormat = "MMMM yyyy"
        Me.dtpAct.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpAct.Location = New System.Drawing.Point(152, 21)
        Me.dtpAct.Name = "dtpAct"
        Me.dtpAct.ShowCheckBox = True
        Me.dtpAct.Size = New System.Drawing.Size(132, 20)
        Me.dtpAct.TabIndex = 0
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(38, 399)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(108, 13)
        Me.Label14.TabIndex = 37
        Me.Label14.Text = "Additional Comments:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(85, 361)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(61, 13)
        Me.Label13.TabIndex = 36
        Me.Label13.Text = "Community:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(66, 333)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 13)
        Me.Label12.TabIndex = 35
        Me.Label12.Text = "Activity Setting:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(110, 302)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(87, 13)
        Me.Label10.TabIndex = 34
        Me.Label10.Text = "If Other (specify):"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(70, 277)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(76, 13)
        Me.Label11.TabIndex = 33
        Me.Label11.Text = "Group Served:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(113, 250)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(87, 13)
        Me.Label8.TabIndex = 32
        Me.Label8.Text = "If Other (specify):"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(63, 222)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(83, 13)
        Me.Label9.TabIndex = 31
        Me.Label9.Text = "Type of Activity:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(113, 189)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(87, 13)
        Me.Label6.TabIndex = 30
        Me.Label6.Text = "If Other (specify):"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(34, 163)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(112, 13)
        Me.Label7.TabIndex = 29
        Me.Label7.Text = "Specific Health Topic:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(110, 131)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(87, 13)
        Me.Label5.TabIndex = 28
        Me.Label5.Text = "If Other (specify):"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(22, 106)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(124, 13)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = "General Health Concern:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(13, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(133, 13)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "Person Performing Activity:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(134, 13)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "Total Time Spent In Hours:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(64, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 13)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "Date of Activity:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdSave
        '
        Me.cmdSave.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSave.Location = New System.Drawing.Point(515, 529)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(115, 23)
        Me.cmdSave.TabIndex = 1
        Me.cmdSave.Text = "Save and Close"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdHelp
        '
        Me.cmdHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHelp.Location = New System.Drawing.Point(3, 529)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(28, 23)
        Me.cmdHelp.TabIndex = 3
        Me.cmdHelp.Text = "?"
        Me.cmdHelp.UseVisualStyleBackColor = True
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "C:\Program Files\GalvoZa\Visual CPHAD\bni10.chm"
        '
        'frmCPHAD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(650, 581)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Location = New System.Drawing.Point(4, 0)
        Me.Name = "frmCPHAD"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Computerized Public Health Activity Database (CPHAD)"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tsLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lvwPPa As System.Windows.Forms.ListView
    Friend WithEvents dtpAct As System.Windows.Forms.DateTimePicker
    Friend WithEvents lvwGhc As System.Windows.Forms.ListView
    Friend WithEvents txtToaO As System.Windows.Forms.TextBox
    Friend WithEvents lvwToa As System.Windows.Forms.ListView
    Friend WithEvents txtShtO As System.Windows.Forms.TextBox
    Friend WithEvents lvwSht As System.Windows.Forms.ListView
    Friend WithEvents txtGhcO As System.Windows.Forms.TextBox
    Friend WithEvents txtTs As System.Windows.Forms.TextBox
    Friend WithEvents lvwCom As System.Windows.Forms.ListView
    Friend WithEvents lvwAs As System.Windows.Forms.ListView
    Friend WithEvents txtGsO As System.Windows.Forms.TextBox
    Friend WithEvents lvwGs As System.Windows.Forms.ListView
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents txtNs As System.Windows.Forms.TextBox
    Friend WithEvents txtTt As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmdToa As System.Windows.Forms.Button
    Friend WithEvents cmdSht As System.Windows.Forms.Button
    Friend WithEvents cmdGHC As System.Windows.Forms.Button
    Friend WithEvents cmdPpa As System.Windows.Forms.Button
    Friend WithEvents cmdCom As System.Windows.Forms.Button
    Friend WithEvents cmdAs As System.Windows.Forms.Button
    Friend WithEvents cmdGs As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtComments As System.Windows.Forms.TextBox
    Friend WithEvents cmdHelp As System.Windows.Forms.Button
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
End Class
