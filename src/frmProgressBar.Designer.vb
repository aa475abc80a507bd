Option Strict Off
Option Explicit On
Partial Class frmProgressBar
#Region "Windows Form Designer generated code "
    Inherits System.Windows.Forms.Form
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
        LoadTables()
    End Sub
    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents sbrStatus As System.Windows.Forms.StatusBar
    Friend WithEvents pbLoadTable As System.Windows.Forms.ProgressBar
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.sbrStatus = New System.Windows.Forms.StatusBar
        Me.pbLoadTable = New System.Windows.Forms.ProgressBar
        Me.SuspendLayout()
        '
        'sbrStatus
        '
        Me.sbrStatus.Location = New System.Drawing.Point(0, 40)
        Me.sbrStatus.Name = "sbrStatus"
        Me.sbrStatus.Size = New System.Drawing.Size(344, 22)
        Me.sbrStatus.TabIndex = 0
        '
        'pbLoadTable
        '
        Me.pbLoadTable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbLoadTable.Location = New System.Drawing.Point(0, 0)
        Me.pbLoadTable.Name = "pbLoadTable"
        Me.pbLoadTable.Size = New System.Drawing.Size(344, 40)
        Me.pbLoadTable.TabIndex = 1
        '
        'frmProgressBar
        '
        Me.ClientSize = New System.Drawing.Size(344, 62)
        Me.Controls.Add(Me.pbLoadTable)
        Me.Controls.Add(Me.sbrStatus)
        Me.Name = "frmProgressBar"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Stand By, Loading Tables for Session"
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
