''' <summary>
''' Edit Site Parameters, Update Community Taxonomy and Table Listing, from frmMain as the program
''' starts them.
''' </summary>
<Collection("UI")>
Public Class SiteTests
    ''' <summary>
    ''' Title of the activity entry form, which several Answer steps below wait for.
    ''' </summary>
    Private Const CPHAD As String = "Computerized Public Health Activity Database (CPHAD)"

    ''' <summary>
    ''' Adds to the script the pick of the row sText in the popup titled sTitle.
    ''' </summary>
    Private Shared Function PickIn(ByVal oDriver As Driver, ByVal sTitle As String, ByVal sText As String) As Driver
        ' The row is matched by its text in lvwTable, the list that each of these popups shows.
        Return oDriver.Answer(sTitle, Sub(f) Driver.Pick(f, "lvwTable", sText))
    End Function

    ''' <summary>
    ''' Adds the rows sPicks of lvwTermAll (by the text of column nColumn) to the selected list.
    ''' </summary>
    Private Shared Sub AddTerms(ByVal f As Form, ByVal nColumn As Integer, ByVal ParamArray sPicks() As String)
        ' Every pick is made before a single press of cmdSingleAdd. The asserted lists hold every
        ' picked name, so that one press moves the whole selection.
        For Each sPick As String In sPicks
            Driver.Pick(f, "lvwTermAll", sPick, nColumn)
        Next
        Driver.Press(f, "cmdSingleAdd")
    End Sub

    ''' <summary>
    ''' Adds to the script: Update Community Taxonomy, answered Yes, then oStep on frmTax, which closes.
    ''' </summary>
    Private Shared Function OpenTaxonomies(ByVal oDriver As Driver, ByVal oStep As Action(Of Form)) As Driver
        ' Each call reopens frmTax and reloads the community table, so a second call sees only
        ' what an earlier call saved. The form is closed after oStep so the script returns to
        ' frmMain.
        Return oDriver.Menu("Update Community Taxonomy") _
            .Reply("Loading the Community Table could take a minute, Continue?", "Yes") _
            .Answer("Add/Edit Taxonomy", Sub(f)
                                             oStep(f)
                                             f.Close()
                                         End Sub)
    End Function

    Private Shared Sub PickTaxonomy(ByVal f As Form, ByVal sName As String)
        Dim cb As ComboBox = Driver.Find(Of ComboBox)(f, "cbTaxonomy")
        ' Taxonomies are found by their name followed by "(", so a longer name that begins the
        ' same way is not matched. When nothing matches, FindString gives -1 and the selection is
        ' cleared.
        cb.SelectedIndex = cb.FindString(sName & "(")
    End Sub

    ''' <summary>
    ''' Also: a user taken off the site's list is no longer on it once saved, and closing the list
    ''' with the change unsaved asks first.
    ''' </summary>
    <Fact>
    Public Sub AnAddedSiteRequiresAnActivitySettingAndOffersItsCommunities()
        ' Holds the row count of the first search page and of the page after More, expected to be
        ' 10 and then 1.
        Dim nPages As New List(Of Integer)
        Dim oUsers, oCommunities As List(Of String)
        Dim sParameters As String = ""
        Dim oDriver As New Driver()
        oDriver.SignOn("NURSE1", "NURSE1PW").Menu("Edit Site Parameters") _
            .Answer("Select Site", Sub(f) Driver.PressItem(f, "tsbAdd")) _
            .Answer("Locations", Sub(f)
                                     ' Ten rows per page: the RIV search fills one page of 10, and
                                     ' More shows the single row left, RIVERTON CHAPTER HOUSE,
                                     ' which is picked there.
                                     Driver.Fill(f, "cbRecords", "10")
                                     ' Two letters are refused with the message below, because the
                                     ' search needs at least three.
                                     Driver.Fill(f, "txtBeginSearch", "RI")
                                     Driver.Press(f, "cmdSearch")
                                 End Sub) _
            .Reply("Search must be at least 3 characters") _
            .Answer("Locations", Sub(f)
                                     Driver.Fill(f, "txtBeginSearch", "RIV")
                                     Driver.Press(f, "cmdSearch")
                                     nPages.Add(Driver.Rows(f, "lvwTable").Count)
                                     Driver.Press(f, "cmdMore")
                                     nPages.Add(Driver.Rows(f, "lvwTable").Count)
                                     Driver.Pick(f, "lvwTable", "RIVERTON CHAPTER HOUSE")
                                 End Sub) _
            .Reply("Do you wish to Add Site RIVERTON CHAPTER HOUSE ?", "Yes") _
            .Answer("Edit Site Parameters", Sub(f)
                                                ' The activity setting flag and taxonomy set here
                                                ' are saved as 1 and the taxonomy name, as
                                                ' sParameters shows at the end.
                                                Driver.Find(Of CheckBox)(f, "chkActivitySetting").Checked = True
                                                Driver.Find(Of ComboBox)(f, "cbTaxonomy").Text = "BNI SAN JUAN COMMUNITIES"
                                                Driver.Press(f, "cmdCommunities")
                                            End Sub) _
            .Answer("Update the list of Communities you Service", Sub(f)
                                                                      ' On these pick lists the names are in column 1. The
                                                                      ' saved list later reads CROWNPOINT (2) before ZUNI
                                                                      ' (20).
                                                                      AddTerms(f, 1, "ZUNI", "CROWNPOINT")
                                                                      Driver.Press(f, "cmdSave")
                                                                      Driver.Press(f, "cmdClose")
                                                                  End Sub) _
            .Answer("Edit Site Parameters", Sub(f) Driver.Press(f, "cmdUsers")) _
            .Answer("Update those users allowed to see all Activity Records", Sub(f)
                                                                                  ' The next opening reads these two users back as
                                                                                  ' 5|EDUCATOR,ELLA and 4|HEALTHREP,DANIEL, ordered by
                                                                                  ' name and not by number.
                                                                                  AddTerms(f, 1, "EDUCATOR,ELLA", "HEALTHREP,DANIEL")
                                                                                  Driver.Press(f, "cmdSave")
                                                                                  Driver.Press(f, "cmdClose")
                                                                              End Sub) _
            .Answer("Edit Site Parameters", Sub(f) Driver.Press(f, "cmdUsers")) _
            .Answer("Update those users allowed to see all Activity Records", Sub(f)
                                                                                  ' oUsers first takes the list as it was saved,
                                                                                  ' before anything is removed.
                                                                                  oUsers = Driver.Rows(f, "lvwTermSel")
                                                                                  Driver.Pick(f, "lvwTermSel", "HEALTHREP,DANIEL")
                                                                                  Driver.Press(f, "cmdSingleDelete")
                                                                                  ' Closing with the removal unsaved raises the
                                                                                  ' question below. Answering No keeps this same form
                                                                                  ' open for the next step, which saves.
                                                                                  f.Close()
                                                                              End Sub) _
            .Reply("There is Unsaved Data on the Form, Do You Still Wish to Close the Form?", "No") _
            .Answer("Update those users allowed to see all Activity Records", Sub(f)
                                                                                  Driver.Press(f, "cmdSave")
                                                                                  Driver.Press(f, "cmdClose")
                                                                              End Sub) _
            .Answer("Edit Site Parameters", Sub(f) Driver.Press(f, "cmdUsers")) _
            .Answer("Update those users allowed to see all Activity Records", Sub(f)
                                                                                  ' After that save only EDUCATOR,ELLA is left, the
                                                                                  ' third entry asserted.
                                                                                  oUsers.AddRange(Driver.Rows(f, "lvwTermSel"))
                                                                                  f.Close()
                                                                              End Sub) _
            .Answer("Edit Site Parameters", Sub(f) Driver.Press(f, "cmdSave")) _
            .Menu("Enter Activity Record") _
            .Answer("Select Site/User", Sub(f)
                                            ' The new site is looked up by its number 105 in the
                                            ' shared SiteParameters table. Its Site column holds
                                            ' the number and the name joined by ~.
                                            Dim dr As DataRow = BniLib.dsDataSet.Tables("SiteParameters").Select("BMXIEN = '105'")(0)
                                            sParameters = dr("Site") & "|" & dr("Activity Setting") & "|" & dr("Taxonomy")
                                            Driver.Press(f, "cmdSite")
                                        End Sub)
        ' The script continues from Select Site/User, where cmdSite opened the Locations popup.
        PickIn(oDriver, "Locations", "RIVERTON CHAPTER HOUSE") _
            .Answer("Select Site/User", Sub(f) Driver.Press(f, "cmdOK")) _
            .Answer("Computerized Public Health Activity Database Record", Sub(f) Driver.PressItem(f, "tsbAdd")) _
            .Answer(CPHAD, Sub(f)
                               ' One hour is a valid quarter-hour value, so the save below fails
                               ' only for the missing activity setting.
                               Driver.Fill(f, "txtTs", "1")
                               Driver.Press(f, "cmdGHC")
                           End Sub)
        PickIn(oDriver, "General Health Concern", "CHRONIC DISEASE").Answer(CPHAD, Sub(f) Driver.Press(f, "cmdToa"))
        ' The site was saved with the activity setting flag on, so a record without a setting is
        ' refused on save.
        PickIn(oDriver, "Type of Activity", "HEALTH FAIR").Answer(CPHAD, Sub(f) Driver.Press(f, "cmdSave")) _
            .Reply("Activity Setting is Required for this Site") _
            .Answer(CPHAD, Sub(f) Driver.Press(f, "cmdAs"))
        ' Once the setting is chosen, cmdCom lists the site's saved communities, CROWNPOINT and
        ' ZUNI, each with its code and state.
        PickIn(oDriver, "Activity Setting", "COMMUNITY").Answer(CPHAD, Sub(f) Driver.Press(f, "cmdCom")) _
            .Answer("Communities", Sub(f)
                                       oCommunities = Driver.Rows(f, "lvwTable")
                                       f.Close()
                                   End Sub) _
            .Answer(CPHAD, Sub(f) f.Close()) _
            .Answer("Computerized Public Health Activity Database Record", Sub(f) Driver.PressItem(f, "tsbExit")) _
            .ExitProgram() _
            .Run(Function() New frmMain, 150)
        ' A first page of 10 rows, then a second page of 1 row.
        Assert.Equal(New Integer() {10, 1}, nPages)
        ' The list as first saved, then the list after HEALTHREP,DANIEL was removed and saved.
        Assert.Equal(New String() {"5|EDUCATOR,ELLA", "4|HEALTHREP,DANIEL", "5|EDUCATOR,ELLA"}, oUsers)
        Assert.Equal(New String() {"2|CROWNPOINT|NM", "20|ZUNI|NM"}, oCommunities)
        ' Number 105 and the name joined by ~, the activity setting saved as 1, then the taxonomy.
        Assert.Equal("105~RIVERTON CHAPTER HOUSE|1|BNI SAN JUAN COMMUNITIES", sParameters)
    End Sub

    <Fact>
    Public Sub APickedSiteShowsItsParametersAndALaterCloseOrDeclinedAddIsRefused()
        Dim sShown As String = ""
        Dim oDriver As New Driver()
        ' Edit Site Parameters is opened four times: once to pick a site, then to close the list,
        ' decline an add and close Locations. Each of the last three is refused with the same
        ' message.
        oDriver.SignOn("NURSE1", "NURSE1PW").Menu("Edit Site Parameters") _
            .Answer("Select Site", Sub(f) Driver.Pick(f, "lvwSite", "CPHAD HEALTH CENTER")) _
            .Answer("Edit Site Parameters", Sub(f)
                                                ' Reads what the form shows for an existing site:
                                                ' the name, the activity setting flag and the
                                                ' taxonomy.
                                                sShown = Driver.Find(Of TextBox)(f, "txtSite").Text & "|" & Driver.Find(Of CheckBox)(f, "chkActivitySetting").Checked & "|" & Driver.Find(Of ComboBox)(f, "cbTaxonomy").Text
                                                Driver.Press(f, "cmdClose")
                                            End Sub) _
            .Menu("Edit Site Parameters") _
            .Answer("Select Site", Sub(f) f.Close()) _
            .Reply("You must select a site") _
            .Menu("Edit Site Parameters") _
            .Answer("Select Site", Sub(f) Driver.PressItem(f, "tsbAdd")) _
            .Answer("Locations", Sub(f)
                                     Driver.Fill(f, "txtBeginSearch", "RIVER B")
                                     Driver.Press(f, "cmdSearch")
                                     ' Answering No to the add question below ends in the same
                                     ' refusal as closing without a pick.
                                     Driver.Pick(f, "lvwTable", "RIVER BEND OUTREACH")
                                 End Sub) _
            .Reply("Do you wish to Add Site RIVER BEND OUTREACH ?", "No") _
            .Reply("You must select a site") _
            .Menu("Edit Site Parameters") _
            .Answer("Select Site", Sub(f) Driver.PressItem(f, "tsbAdd")) _
            .Answer("Locations", Sub(f) f.Close()) _
            .Reply("You must select a site") _
            .ExitProgram() _
            .Run(Function() New frmMain)
        ' False, because this site was stored without the activity setting flag.
        Assert.Equal("CPHAD HEALTH CENTER|False|BNI SAN JUAN COMMUNITIES", sShown)
    End Sub

    <Fact>
    Public Sub TableListingListsATableByNameAndByCodeAndNeedsATable()
        Dim oLists As New List(Of String)
        Dim oDriver As New Driver()
        ' Shared by both Display steps, this records the listed rows joined with "/" and presses
        ' OK, which returns to the Table Listing form.
        Dim oList As Action(Of Form) = Sub(f)
                                           oLists.Add(String.Join("/", Driver.Rows(f, "lvwResult")))
                                           Driver.Press(f, "cmdOK")
                                       End Sub
        ' OK with no table chosen is refused, and the form stays open for the next step.
        oDriver.SignOn("NURSE1", "NURSE1PW").Menu("Table Listing") _
            .Answer("Table Listing", Sub(f) Driver.Press(f, "cmdOk")) _
            .Reply("You Must Select a Table Listing") _
            .Answer("Table Listing", Sub(f)
                                         ' The table is chosen by typing its name into the combo
                                         ' box, and the first listing comes out in name order.
                                         Driver.Fill(f, "cbTableListing", "Type of Activity")
                                         Driver.Press(f, "cmdOk")
                                     End Sub) _
            .Answer("Display", oList) _
            .Answer("Table Listing", Sub(f)
                                         ' With rbCode checked, the same table is listed sorted by
                                         ' code instead of by name.
                                         Driver.Find(Of RadioButton)(f, "rbCode").Checked = True
                                         Driver.Press(f, "cmdOk")
                                     End Sub) _
            .Answer("Display", oList) _
            .Answer("Table Listing", Sub(f) f.Close()) _
            .ExitProgram() _
            .Run(Function() New frmMain)
        ' Each listing starts with a heading row, then each code and name separated by six spaces.
        ' By name the rows run alphabetically, by code from 10 up to 99.
        Assert.Equal({"TYPE OF ACTIVITY BY NAME/40      HEALTH FAIR/20      HOME VISIT/99      OTHER ACTIVITY/30      PRESENTATION/10      SCREENING",
                      "TYPE OF ACTIVITY BY CODE/10      SCREENING/20      HOME VISIT/30      PRESENTATION/40      HEALTH FAIR/99      OTHER ACTIVITY"}, oLists)
    End Sub

    ''' <summary>
    ''' Also: the taxonomy shown before Add Taxonomy lists its members again when picked again.
    ''' </summary>
    <Fact>
    Public Sub AnAddedTaxonomyIsListedAndKeepsTheCommunitiesSaved()
        Dim oMembers As New List(Of String)
        Dim oDriver As New Driver()
        oDriver.SignOn("NURSE1", "NURSE1PW").Menu("Update Community Taxonomy") _
            .Reply("Loading the Community Table could take a minute, Continue?", "Yes") _
            .Answer("Add/Edit Taxonomy", Sub(f)
                                             ' A taxonomy is shown before Add Taxonomy so the
                                             ' later re-pick can check it still lists its members.
                                             PickTaxonomy(f, "BNI SAN JUAN COMMUNITIES")
                                             Driver.PressItem(f, "tsbAddTax")
                                         End Sub) _
            .Answer("Add Community Taxonomy", Sub(f) Driver.Press(f, "cmdOK")) _
            .Reply("You must enter a taxonomy name") _
            .Answer("Add Community Taxonomy", Sub(f)
                                                  ' An empty name was refused first. With a name but
                                                  ' no description, the next check refuses.
                                                  Driver.Fill(f, "txtTax", "BNI NORTH COMMUNITIES")
                                                  Driver.Press(f, "cmdOK")
                                              End Sub) _
            .Reply("You must enter a brief description") _
            .Answer("Add Community Taxonomy", Sub(f)
                                                  Driver.Fill(f, "txtBd", "NORTH AREA")
                                                  Driver.Press(f, "cmdOK")
                                              End Sub) _
            .Answer("Add/Edit Taxonomy", Sub(f)
                                             ' Picking the first taxonomy again lists its two
                                             ' members, SAN JUAN (9) and SAN RAFAEL (15).
                                             PickTaxonomy(f, "BNI SAN JUAN COMMUNITIES")
                                             oMembers.AddRange(Driver.Rows(f, "lvwTermSel"))
                                             PickTaxonomy(f, "BNI NORTH COMMUNITIES")
                                             ' On frmTax the community name is in column 0.
                                             AddTerms(f, 0, "ALBUQUERQUE", "CROWNPOINT", "GALLUP")
                                             ' After the save, OpenTaxonomies reopens the form and
                                             ' reloads it, and the three added members come back
                                             ' with their codes 1, 2 and 3.
                                             Driver.Press(f, "cmdSave")
                                             f.Close()
                                         End Sub)
        OpenTaxonomies(oDriver, Sub(f)
                                    PickTaxonomy(f, "BNI NORTH COMMUNITIES")
                                    oMembers.AddRange(Driver.Rows(f, "lvwTermSel"))
                                End Sub).ExitProgram().Run(Function() New frmMain)
        Assert.Equal(New String() {"SAN JUAN|9", "SAN RAFAEL|15", "ALBUQUERQUE|1", "CROWNPOINT|2", "GALLUP|3"}, oMembers)
    End Sub

    <Fact>
    Public Sub AReadOnlyTaxonomyIsLockedAndASaveKeepsTheNewMemberList()
        Dim sLock As String = ""
        Dim oMembers As New List(Of String)
        Dim oDriver As New Driver()
        OpenTaxonomies(oDriver.SignOn("NURSE1", "NURSE1PW"), Sub(f)
                                                                 ' BGP GPRA COMMUNITIES is locked. With a member
                                                                 ' picked, all four move buttons stay disabled and
                                                                 ' Save is hidden, giving five False values.
                                                                 PickTaxonomy(f, "BGP GPRA COMMUNITIES")
                                                                 Driver.Pick(f, "lvwTermSel", "ALBUQUERQUE", 0)
                                                                 sLock = String.Join("|", From s In {"cmdSingleAdd", "cmdAllAdd", "cmdSingleDelete", "cmdAllDelete"} Select Driver.Find(Of Button)(f, s).Enabled) & "|" & Driver.Find(Of Button)(f, "cmdSave").Visible
                                                                 ' The editable taxonomy swaps SAN RAFAEL for TAOS
                                                                 ' and is saved. The reopened list shows only SAN
                                                                 ' JUAN and TAOS.
                                                                 PickTaxonomy(f, "BNI SAN JUAN COMMUNITIES")
                                                                 Driver.Pick(f, "lvwTermSel", "SAN RAFAEL", 0)
                                                                 Driver.Press(f, "cmdSingleDelete")
                                                                 AddTerms(f, 0, "TAOS")
                                                                 Driver.Press(f, "cmdSave")
                                                             End Sub)
        OpenTaxonomies(oDriver, Sub(f)
                                    PickTaxonomy(f, "BNI SAN JUAN COMMUNITIES")
                                    oMembers = Driver.Rows(f, "lvwTermSel")
                                End Sub).ExitProgram().Run(Function() New frmMain)
        Assert.Equal("False|False|False|False|False", sLock)
        Assert.Equal(New String() {"SAN JUAN|9", "TAOS|18"}, oMembers)
    End Sub

    ''' <summary>
    ''' Add all lists each community once, also those the taxonomy holds already.
    ''' </summary>
    <Fact>
    Public Sub AddAllPutsEveryCommunityInTheTaxonomy()
        Dim nMembers As New List(Of Integer)
        Dim oDriver As New Driver()
        OpenTaxonomies(oDriver.SignOn("NURSE1", "NURSE1PW"), Sub(f)
                                                                 PickTaxonomy(f, "BNI SAN JUAN COMMUNITIES")
                                                                 ' cmdAllAdd fills the list with every community, 20
                                                                 ' rows, without adding the two the taxonomy already
                                                                 ' holds a second time.
                                                                 Driver.Press(f, "cmdAllAdd")
                                                                 nMembers.Add(Driver.Rows(f, "lvwTermSel").Count)
                                                                 Driver.Press(f, "cmdSave")
                                                             End Sub)
        ' After the save and a reload the taxonomy still holds 20 members, so nothing was doubled
        ' by saving.
        OpenTaxonomies(oDriver, Sub(f)
                                    PickTaxonomy(f, "BNI SAN JUAN COMMUNITIES")
                                    nMembers.Add(Driver.Rows(f, "lvwTermSel").Count)
                                End Sub).ExitProgram().Run(Function() New frmMain)
        Assert.Equal({20, 20}, nMembers)
    End Sub
End Class
