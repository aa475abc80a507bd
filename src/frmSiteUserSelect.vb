' Lets the operator pick a site and a person performing activity, each held as a one-row ListView
' with a hidden ID column and a name column, and copies the choices into shared variables on OK.
' Load builds the columns and then fills defaults, and each pick button hands its options to a
' popup form through shared variables and reads the chosen row back. When sCaller is "Group", the
' person part is disabled and not defaulted.
Imports GalvoZa.BMXNet

Public Class frmSiteUserSelect

    Private Sub cmdUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUser.Click
        sRPC = "BNI GET ALL PROVIDERS^" & P
        ' The same "Providers" name is passed as the popup's table override, so the popup uses it
        ' instead of the name looked up for file "200".
        sOption = "Generic" : sTablePass = "Providers"
        CheckTable(sTablePass, sOption, "2", False)
        DoPopUpSingleLvw("200", "Provider", "Provider", "Provider Selected", lvwUser, True, True, False, "", True, "", "", False, False, False, sTablePass)
    End Sub


    Private Sub cmdSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSite.Click
        Dim sGroupBoxText As String = "Locations"
        Dim sTitle As String = "Locations"
        Dim sIndText As String = "Location Selected"
        sTablePass = "SiteParametersAll"
        ' No override is passed here, so the popup's table comes from GetTableName("90512.01").
        DoPopUpSingleLvw("90512.01", sGroupBoxText, sTitle, sIndText, lvwSite, True, True, True, "SiteParametersAll")
    End Sub

    Private Sub DoPopUpSingleLvw(ByVal sFileNumber As String, ByVal sPutg As String, ByVal sPutt As String, ByVal sPuts As String, Optional ByVal sField As ListView = Nothing, _
                                  Optional ByVal bT As Boolean = True, Optional ByVal bO As Boolean = False, Optional ByVal bSit As Boolean = False, _
                                  Optional ByVal sSit As String = "", Optional ByVal bPre As Boolean = True, Optional ByVal sCn As String = "", Optional ByVal sVl As String = "", _
                                  Optional ByVal bI As Boolean = False, Optional ByVal bSi As Boolean = False, Optional ByVal bSien As Boolean = False, _
                                  Optional ByVal sTableOver As String = "", Optional ByVal sIndP As String = "", Optional ByVal bDs As Boolean = False)
        ' frmPopUpTableSingle is created without arguments, so every option has to be stored in
        ' these shared variables before ShowDialog runs.
        bOneOnly = bO
        bText = bT
        bSelectedItemTable = bSit
        bPreLoadTable = bPre
        sSelectedItemTable = sSit
        sPopUpTableGroupBoxText = sPutg
        sPopUpTableTitle = sPutt
        sPopUpTableSelectedItems = sPuts
        sColumnName = sCn
        bDisableSearch = bDs
        sTableNameFind = GetTableName(sFileNumber)
        ' A non-empty override always replaces the looked-up table name.
        If sTableOver <> "" Then sTableNameFind = sTableOver

        Dim frm As New frmPopUpTableSingle
        frm.ShowDialog()
        If bSaved = True Then
            If sField.Name <> Nothing Then
                sField.Items.Clear()
                ' The selection string is split on R. For example, piece 1 "12" becomes the row
                ' text (the ID) and piece 2 "Smith" becomes the name subitem.
                sField.Items.Add(GetPiece(sSelectedItemString, R, "1", ""))
                sField.Items(0).SubItems.Add(GetPiece(sSelectedItemString, R, "2", ""))
            End If
        End If
    End Sub

    Private Sub LoadHeaders()
        With lvwSite.Columns
            .Clear()
            ' A width of 0 hides the ID column, but cmdOK still reads it from the row text.
            .Add("BMXIEN", 0, HorizontalAlignment.Left)
            .Add("Site", 200, HorizontalAlignment.Left)
        End With

        With lvwUser.Columns
            .Clear()
            .Add("BMXIEN", 0, HorizontalAlignment.Left)
            .Add("User", 200, HorizontalAlignment.Left)
        End With
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' Rows with empty text are skipped, which leaves the previous shared values in place. If
        ' there are several rows, the last non-empty one wins.
        For Each lvwitem As ListViewItem In lvwSite.Items
            If lvwitem.Text <> "" Then
                sCPHDSiteIEN = lvwitem.Text
                sCPHDSiteName = lvwitem.SubItems(1).Text
                GlobalSiteVars(sCPHDSiteIEN)
            End If
        Next
        For Each lvwitem As ListViewItem In lvwUser.Items
            If lvwitem.Text <> "" Then
                sCPHDUserIEN = lvwitem.Text
                sCPHDUserName = lvwitem.SubItems(1).Text
            End If
        Next

        If sCPHDUserIEN = "" Then
            ' Group callers have no user button and no default user, so the missing-person prompt
            ' is skipped.
            If sCaller = "Group" Then GoTo Skip
            Dim sAns As String = MessageBox.Show("You did not select a Person Performing Activity, Exit Anyway?", "Required", MessageBoxButtons.YesNo)
            If sAns = vbNo Then Exit Sub
        End If

Skip:
        If sCPHDSiteIEN = "" Then
            Dim sAns As String = MessageBox.Show("You did not select a Site, Exit Anyway?", "Required", MessageBoxButtons.YesNo)
            If sAns = vbNo Then Exit Sub
        End If

        Me.Close()
    End Sub

    Private Sub frmSiteUserSelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Headers are built before defaults so the default subitems fall into the name columns.
        If sCaller = "Group" Then cmdUser.Enabled = False
        LoadHeaders()
        LoadDefaults()
    End Sub

    Private Sub LoadDefaults()
        lvwSite.Items.Clear()
        lvwSite.Items.Add(DUZ2)
        lvwSite.Items(0).SubItems.Add(ml.DivisionName)
        ' Group callers leave lvwUser empty, so cmdOK never overwrites the user variables.
        If sCaller = "Group" Then Exit Sub
        lvwUser.Items.Clear()
        lvwUser.Items.Add(DUZ)
        lvwUser.Items(0).SubItems.Add(ml.UserName)
    End Sub
End Class
