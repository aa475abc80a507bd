' Runs the main window of the CPHAD client: on load it logs in over a BMXNet connection, checks
' the CPHAD security key, loads startup tables and site parameters, and builds a tree menu.
' Choosing a tree node opens a modal form. Inputs and results pass through shared module variables
' such as BniLib.sCaller, sReportPick, sCPHDSiteIEN and sSiteParameterPick, which are set before
' each dialog and read after it. Each menu branch then selects the root node again. Exiting goes
' through DoClose, which calls frmMain_Closed to clean the default directory, end the application
' and call MClose.
Imports GalvoZa.BMXNet
#Region " frmMain "

Public Class frmMain

    ''' <summary>
    ''' Visual styles are enabled before InitializeComponent creates the controls.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        System.Windows.Forms.Application.EnableVisualStyles()
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Branches are chosen by exact node text, so each string here must match one added in MainMenu
    ''' or ReportMenu. "CPHAD System" and "CPHAD Reports" match no branch and do nothing.
    ''' AfterSelect fires only when the selection changes, so every branch selects the root node
    ''' again when it finishes. Without that, clicking the same item twice would not reopen its
    ''' form.
    ''' </summary>
    Private Sub tvwMenu_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwMenu.AfterSelect
        Dim oNode As System.Windows.Forms.TreeNode = e.Node
        If oNode.Text = "Edit Site Parameters" Then
            Dim vCPHADSite As New frmSiteSelect()
            ' The pick is cleared first, so a value left over from an earlier run cannot pass the
            ' check below when the dialog sets none.
            BniLib.sSiteParameterPick = ""
            vCPHADSite.ShowDialog()
            ' An empty sSiteParameterPick after the dialog, or "New" when Add Site added none,
            ' means no site was chosen, and the edit form is not opened.
            If BniLib.sSiteParameterPick = "" Or BniLib.sSiteParameterPick = "New" Then
                MessageBox.Show("You must select a site", "Required", MessageBoxButtons.OK)
                oNode.TreeView.SelectedNode = oNode.TreeView.Nodes.Item(0)
                Exit Sub
            End If
            Dim vCPHADSiteEdit As New GalvoZa.VisualCPHAD.frmSite
            vCPHADSiteEdit.ShowDialog()
            oNode.TreeView.SelectedNode = oNode.TreeView.Nodes.Item(0)
        ElseIf oNode.Text = "Enter Activity Record" Then
            ' sCaller marks this as an individual entry ("Ind"), as opposed to "Group" below.
            ' Record variables are cleaned before the site and user dialog fills them again.
            BniLib.sCaller = "Ind"
            clsBNICleanup.CleanCPHDRecordVariables()
            Dim vCPHADSite As New GalvoZa.VisualCPHAD.frmSiteUserSelect()
            vCPHADSite.ShowDialog()
            ' The site/user dialog returns its choices only through sCPHDSiteIEN and sCPHDUserIEN.
            ' An empty string means nothing was chosen, and the selector is not opened.
            If BniLib.sCPHDSiteIEN = "" Then
                MessageBox.Show("You Must Select a Site", "Required", MessageBoxButtons.OK)
                oNode.TreeView.SelectedNode = oNode.TreeView.Nodes.Item(0)
                Exit Sub
            End If
            If BniLib.sCPHDUserIEN = "" Then
                MessageBox.Show("You Must Select a User", "Required", MessageBoxButtons.OK)
                oNode.TreeView.SelectedNode = oNode.TreeView.Nodes.Item(0)
                Exit Sub
            End If
            Dim vCPHADSelector As New GalvoZa.VisualCPHAD.frmCPHADSelector()
            vCPHADSelector.ShowDialog()
            oNode.TreeView.SelectedNode = oNode.TreeView.Nodes.Item(0)
        ElseIf oNode.Text = "Group Activity Entry" Then
            ' The group path needs only a site, with no user check. Unlike the individual path, it
            ' clears sCaller once the group form closes.
            BniLib.sCaller = "Group"
            clsBNICleanup.CleanCPHDRecordVariables()
            Dim vCPHADSite As New GalvoZa.VisualCPHAD.frmSiteUserSelect()
            vCPHADSite.ShowDialog()
            If BniLib.sCPHDSiteIEN = "" Then
                MessageBox.Show("You Must Select a Site", "Required", MessageBoxButtons.OK)
                oNode.TreeView.SelectedNode = oNode.TreeView.Nodes.Item(0)
                Exit Sub
            End If
            Dim vCPHADGroup As New GalvoZa.VisualCPHAD.frmCPHDGroup
            vCPHADGroup.ShowDialog()
            BniLib.sCaller = ""
            oNode.TreeView.SelectedNode = oNode.TreeView.Nodes.Item(0)
        ElseIf oNode.Text = "Table Listing" Then
            Dim vCPHADTableListing As New GalvoZa.VisualCPHAD.frmTableListing
            vCPHADTableListing.ShowDialog()
            oNode.TreeView.SelectedNode = oNode.TreeView.Nodes.Item(0)
        ElseIf oNode.Text = "Update Community Taxonomy" Then
            Dim sMessageBox As String = MessageBox.Show("Loading the Community Table could take a minute, Continue?", "Continue?", MessageBoxButtons.YesNo)
            ' Answering No returns the menu to the root node and leaves before the taxonomy form
            ' is built.
            If sMessageBox = DialogResult.No Then oNode.TreeView.SelectedNode = oNode.TreeView.Nodes.Item(0) : Exit Sub
            Dim vUpdateCommunityTaxonomy As New frmTax
            vUpdateCommunityTaxonomy.ShowDialog()
            oNode.TreeView.SelectedNode = oNode.TreeView.Nodes.Item(0)
        ElseIf oNode.Text = "Time Spent by Public Health Concern" Then
            ' Six reports share frmReportBeginEndDate and are told apart only by this three-letter
            ' code in sReportPick, which must be set before ShowDialog.
            BniLib.sReportPick = "PHC"
            Dim vReportBeginEndDate As New frmReportBeginEndDate
            vReportBeginEndDate.ShowDialog()
            oNode.TreeView.SelectedNode = oNode.TreeView.Nodes.Item(0)
        ElseIf oNode.Text = "Time Spent by Specific Health Topic" Then
            BniLib.sReportPick = "SHT"
            Dim vReportBeginEndDate As New frmReportBeginEndDate
            vReportBeginEndDate.ShowDialog()
            oNode.TreeView.SelectedNode = oNode.TreeView.Nodes.Item(0)
        ElseIf oNode.Text = "Time Spent by Type of Activity" Then
            BniLib.sReportPick = "TOA"
            Dim vReportBeginEndDate As New frmReportBeginEndDate
            vReportBeginEndDate.ShowDialog()
            oNode.TreeView.SelectedNode = oNode.TreeView.Nodes.Item(0)
        ElseIf oNode.Text = "Time Spent by Activity Setting" Then
            BniLib.sReportPick = "ACS"
            Dim vReportBeginEndDate As New frmReportBeginEndDate
            vReportBeginEndDate.ShowDialog()
            oNode.TreeView.SelectedNode = oNode.TreeView.Nodes.Item(0)
        ElseIf oNode.Text = "Time Spent by GPRA Elements" Then
            BniLib.sReportPick = "GPE"
            Dim vReportBeginEndDate As New frmReportBeginEndDate
            vReportBeginEndDate.ShowDialog()
            oNode.TreeView.SelectedNode = oNode.TreeView.Nodes.Item(0)
        ElseIf oNode.Text = "Time Spent by Date of Activity" Then
            BniLib.sReportPick = "TSD"
            Dim vReportBeginEndDate As New frmReportBeginEndDate
            vReportBeginEndDate.ShowDialog()
            oNode.TreeView.SelectedNode = oNode.TreeView.Nodes.Item(0)
        ElseIf oNode.Text = "Time Spent by Person Performing Activity" Then
            ' The person-performing-activity report still sets sReportPick, but it opens its own
            ' form, frmReportPPA, instead of the shared date-range form.
            BniLib.sReportPick = "PPA"
            Dim vReportBeginEndDate As New frmReportPPA
            vReportBeginEndDate.ShowDialog()
            oNode.TreeView.SelectedNode = oNode.TreeView.Nodes.Item(0)
        ElseIf oNode.Text = "CPHAD General Retrieval" Then
            Dim vReportGenRetrieval As New frmGenRetrieval
            vReportGenRetrieval.ShowDialog()
            oNode.TreeView.SelectedNode = oNode.TreeView.Nodes.Item(0)
        End If
    End Sub

    ''' <summary>
    ''' Not wired to an event; both exit prompts call it directly. The default directory is cleaned
    ''' before the application is told to exit.
    ''' </summary>
    Private Sub frmMain_Closed()

        clsRPMSUtil.CleanDefaultDirectory()

        System.Windows.Forms.Application.Exit()
        Call MClose()
    End Sub

    ''' <summary>
    ''' Startup runs in a fixed order: login, access check, table load, directory check, site
    ''' parameters, menu build, then Word version. Later steps rely on the connection and shared
    ''' variables set by Login.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim cphadSplash As New SplashScreenCPHAD

        Call Login()
        ' Application.Exit does not stop this method, so Exit Sub keeps the rest of the load from
        ' running after a failed login or a missing key.
        If bLoginSuccess = False Then
            MessageBox.Show("You must login first, Exiting")
            System.Windows.Forms.Application.Exit()
            Call MClose()
            Exit Sub
        End If

        If bSystemAccess = False Then
            MsgBox("You Do Not Hold the Security Key for the CPHAD System", MsgBoxStyle.Critical)
            System.Windows.Forms.Application.Exit()
            Call MClose()
            Exit Sub
        End If

        ' The wait cursor covers the table load, site parameter load and menu build, and is
        ' restored after the Word version is read.
        System.Windows.Forms.Cursor.Current = CursorWait
        sPackageNameSpace = "BNI"

        Call LoadTableProgress()

        clsRPMSUtil.CheckDefaultDirectory()

        clsBNIRPMSData.LoadSiteParameters()

        Call Menus()
        sWordVersion = clsRPMSOffice.GetWordVersion
        System.Windows.Forms.Cursor.Current = CursorDefault

    End Sub

    Sub LoadTableProgress()
        ' sOption is set to "Startup" before the progress dialog opens, so the shared value is in
        ' place when it shows.
        sOption = "Startup"
        Dim oProgress As New frmProgressBar
        oProgress.ShowDialog()
    End Sub

    ''' <summary>
    ''' Counts failed login attempts across the recursive calls to Login. It starts at 0, and Login
    ''' stops once it is above 3.
    ''' </summary>
    Dim nLoginTries As Integer = 0

    ''' <summary>
    ''' Each failure raises the count and calls Login again. Starting from 0, attempts run at counts
    ''' 0 through 3, so there are four tries; the fifth call sees 4 and returns without setting
    ''' bLoginSuccess. A cancel sets the count to 3 and returns without retrying.
    ''' </summary>
    Private Sub Login()
        If nLoginTries > 3 Then Exit Sub
        Try
            ml.ChangeServerInfo()
            ml.LoadConnectInfo()
            clsRPMSUtil.ChangeDivision()
            ' The application context is set before the library's connection values are read into
            ' DUZ, DUZ2, the division name and the connection string.
            ml.AppContext = "BNIRPC"
            m = ml.bmxNetLib
            DUZ = ml.DUZ
            DUZ2 = ml.DUZ2
            DUZ2Location = ml.DivisionName
            sConnectionString = ml.GetDSN("BNIRPC")
            sRPC = "BNI GET KEYS^BNI"
            sOption = "Generic"
            sTablePass = "Keys"
            ' The "Keys" table is loaded through the BNI GET KEYS RPC before checking for
            ' BNIZMENU. The result of that check comes back through bMenuEnabled.
            clsRPMSData.CheckTable(sRPC, sOption, "", False)
            clsRPMSData.CheckKeys("BNIZMENU", sTablePass)
            ' This only turns access off; it never sets bSystemAccess to True.
            If bMenuEnabled = False Then
                bSystemAccess = False
            End If
            bLoginSuccess = True
        Catch excp As Exception
            ' The comparison is an exact match on the exception text, so only that message ends
            ' the retries without another attempt.
            If excp.Message = "User cancelled." Then
                nLoginTries = 3
                Exit Sub
            End If
            nLoginTries = nLoginTries + 1
            MessageBox.Show("Login Error, Please Try Again, Exception Message: " & excp.Message)
            Call Login()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' MainMenu must run first, because ReportMenu indexes into child nodes that MainMenu creates.
    ''' </summary>
    Private Sub Menus()
        Call MainMenu()
        Call ReportMenu()
    End Sub

    ''' <summary>
    ''' Builds a single root node with six children in a fixed order. ReportMenu relies on index 2
    ''' being "CPHAD Reports", and TableListings relies on index 3 being "Table Listing", so
    ''' reordering these Add calls changes which node gets the submenu.
    ''' </summary>
    Private Sub MainMenu()
        Dim oRS As System.Windows.Forms.TreeNodeCollection
        oRS = tvwMenu.Nodes
        Call oRS.Add("CPHAD System")
        oRS = Nothing

        Dim oCol As System.Windows.Forms.TreeNodeCollection

        oCol = tvwMenu.Nodes.Item(0).Nodes
        Call oCol.Add("Enter Activity Record")
        Call oCol.Add("Group Activity Entry")
        Call oCol.Add("CPHAD Reports")
        Call oCol.Add("Table Listing")
        Call oCol.Add("Edit Site Parameters")
        Call oCol.Add("Update Community Taxonomy")

        oCol = Nothing
    End Sub

    Private Sub ReportMenu()
        Dim oNode As System.Windows.Forms.TreeNode
        ' Index 2 under the root is "CPHAD Reports" in MainMenu's order, so the report entries
        ' become its children.
        oNode = Me.tvwMenu.Nodes.Item(0).Nodes.Item(2)

        Dim oCol As System.Windows.Forms.TreeNodeCollection

        oCol = oNode.Nodes
        Call oCol.Add("CPHAD General Retrieval")
        Call oCol.Add("Time Spent by Person Performing Activity")
        Call oCol.Add("Time Spent by Public Health Concern")
        Call oCol.Add("Time Spent by Specific Health Topic")
        Call oCol.Add("Time Spent by Type of Activity")
        Call oCol.Add("Time Spent by Activity Setting")
        Call oCol.Add("Time Spent by GPRA Elements")
        Call oCol.Add("Time Spent by Date of Activity")
        oCol = Nothing
    End Sub

    Private Sub TableListings()
        Dim oNode As System.Windows.Forms.TreeNode
        ' Index 3 under the root is "Table Listing" in MainMenu's order.
        oNode = Me.tvwMenu.Nodes.Item(0).Nodes.Item(3)

        Dim oCol As System.Windows.Forms.TreeNodeCollection

        oCol = oNode.Nodes
        Call oCol.Add("Table Listing")
        oCol = Nothing
    End Sub

    ''' <summary>
    ''' Sets bPatIEN to False only when no patient IEN is held. When one is held, bPatIEN is left as
    ''' it was.
    ''' </summary>
    Private Sub CheckPat()
        If sPatIEN = "" Then
            MsgBox("You Must Select a Patient First")
            bPatIEN = False
            Exit Sub
        End If
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Variables are cleaned before the prompt, so the cleanup has already happened even when
        ' the user answers No.
        clsBNICleanup.CleanupVariables()

        Dim msg As String, style As MsgBoxStyle, title As String, response As MsgBoxResult

        msg = "Are You Sure You Want to Exit?" 'Define message.
        style = MsgBoxStyle.YesNo
        title = "Quit?"
        response = MsgBox(msg, style, title)
        If response = MsgBoxResult.Yes Then 'Evaluates user's response.
            frmMain_Closed()
        Else
            Exit Sub
        End If
    End Sub

    Private Sub tbrMain_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs)
        ' The clicked button is identified by its tooltip text, not by the button object.
        Call DoNewPat(e.Button.ToolTipText)
    End Sub

    Private Sub DoNewPat(ByVal sButtonText As String)
        Dim sRoot As String = ""

        ' Only the tooltip "Exit Visual DMS" has an action here; any other button text falls
        ' through and does nothing.
        If sButtonText = "Exit Visual DMS" Then
            Call DoClose()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Shared exit path for the toolbar Exit button and DoNewPat. Only a Yes answer closes the
    ''' application.
    ''' </summary>
    Private Sub DoClose()

        Dim msg As String, style As MsgBoxStyle, title As String, response As MsgBoxResult

        msg = "Are You Sure You Want to Exit?" 'Define message.
        style = MsgBoxStyle.YesNo
        title = "Quit?"
        response = MsgBox(msg, style, title)
        If response = MsgBoxResult.Yes Then 'Evaluates user's response.
            frmMain_Closed()
        Else
            Exit Sub
        End If
    End Sub

    Private Sub tsbDivision_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Calls the same division change that Login runs during startup.
        clsRPMSUtil.ChangeDivision()
    End Sub

    Private Sub tsbExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExit.Click
        Call DoClose()
    End Sub

    Private Sub tsbRs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbRs.Click
        Dim oStatusReport As New frmStatus
        oStatusReport.ShowDialog()
    End Sub

    Private Sub tsbAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAbout.Click
        Dim oAbout As New VisualCPHAD.AboutBox1
        oAbout.ShowDialog()
    End Sub

    Private Sub GettingStartedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Each help menu item passes its own short topic code to clsRPMSUtil.Help. The codes for
        ' the report items mirror the report codes used in the tree handler, each with an R
        ' prefix.
        clsRPMSUtil.Help("GS")
    End Sub

    Private Sub EnterActivityRecordToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        clsRPMSUtil.Help("AR")
    End Sub

    Private Sub EnterGroupActivityToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        clsRPMSUtil.Help("GAR")
    End Sub

    Private Sub CPHADGeneralRetrievalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        clsRPMSUtil.Help("RGR")
    End Sub

    Private Sub TimeSpentByPersonPerformingActivityToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        clsRPMSUtil.Help("RPPA")
    End Sub

    Private Sub TimeSpentByPublicHealthConcernToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        clsRPMSUtil.Help("RPHC")
    End Sub

    Private Sub TimeSpentBySpecificHealthTopicToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        clsRPMSUtil.Help("RSHT")
    End Sub

    Private Sub TimeSpentByTypeOfActivityToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        clsRPMSUtil.Help("RTOA")
    End Sub

    Private Sub TimeSpentByActivitySettingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        clsRPMSUtil.Help("RACT")
    End Sub

    Private Sub TimeSpentByGPRAElementsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        clsRPMSUtil.Help("RGPRA")
    End Sub

    Private Sub TimeSpentByDateOfActivityToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        clsRPMSUtil.Help("RDOA")
    End Sub

    Private Sub TableListingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        clsRPMSUtil.Help("TL")
    End Sub

    Private Sub EditSiteParametersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        clsRPMSUtil.Help("ESP")
    End Sub

    Private Sub tsbHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbHelp.Click
        ' Opens the help file named by HelpProvider1.HelpNamespace as a whole, without a topic
        ' code.
        Help.ShowHelp(Me, HelpProvider1.HelpNamespace)
    End Sub

End Class

#End Region
