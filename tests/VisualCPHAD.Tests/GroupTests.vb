''' <summary>
''' The steps of Group Activity Entry.
''' </summary>
Public Module GroupSteps
    Public Const Group As String = "Group Activity Entry"

    ''' <summary>
    ''' Signs on and opens Group Activity Entry for the signed-in site, noting the site dialog's
    ''' site, how many persons it holds and whether its person button is on.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension>
    Public Function OpenGroup(ByVal d As Driver, ByVal oSite As List(Of String)) As Driver
        ' Each call signs on as the same nurse and answers the site dialog before any Group step,
        ' so every test using it starts on the Group form.
        Return d.SignOn("NURSE1", "NURSE1PW") _
            .Menu(Group) _
            .Answer("Select Site/User", Sub(f)
                                            ' Stores one entry: the first site row, the user row
                                            ' count and cmdUser's Enabled flag, joined by spaces;
                                            ' the first test expects "101|CPHAD HEALTH CENTER 0
                                            ' False", so the site has no users and the button is
                                            ' off.
                                            oSite.Add(Driver.Rows(f, "lvwSite")(0) & " " & Driver.Rows(f, "lvwUser").Count & " " & Driver.Find(Of Button)(f, "cmdUser").Enabled)
                                            ' The dialog is read before OK, so the values are the
                                            ' ones it opened with.
                                            Driver.Press(f, "cmdOK")
                                        End Sub)
    End Function

    ''' <summary>
    ''' Chooses the persons performing the activity through frmFormTerm.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension>
    Public Function ChoosePersons(ByVal d As Driver, ByVal ParamArray sPersons() As String) As Driver
        ' cmdPpa on the Group form opens the persons window answered next.
        Return d.Answer(Group, Sub(f) Driver.Press(f, "cmdPpa")) _
            .Answer("Persons Performing Activity", Sub(f)
                                                       For Each sPerson As String In sPersons
                                                           ' Every name is picked before the single
                                                           ' cmdSingleAdd, so the list must keep several rows
                                                           ' picked at once.
                                                           Driver.Pick(f, "lvwTermAll", sPerson)
                                                       Next
                                                       Driver.Press(f, "cmdSingleAdd")
                                                       ' Saving goes back to the Group form, where the
                                                       ' chosen persons show in lvwPPa.
                                                       Driver.Press(f, "cmdSave")
                                                   End Sub)
    End Function
End Module

''' <summary>
''' Group Activity Entry: one activity filed for several persons, from frmMain as the program joins
''' it.
''' </summary>
<Collection("UI")>
Public Class GroupTests

    ''' <summary>
    ''' Also: closing the comments with unsaved text and answering No keeps them open.
    ''' </summary>
    <Fact>
    Public Sub GroupEntryFilesTheActivityWithItsCommentsForEachPerson()
        ' With several names and As New, Visual Basic gives each variable its own list, so the
        ' callbacks fill them apart.
        Dim oSite, oPersons, oRows, oLines As New List(Of String)
        Dim oDriver As New Driver()
        ' The lists are filled only inside callbacks; the asserts after Run read what those
        ' callbacks stored while frmMain ran.
        oDriver.OpenGroup(oSite) _
            .ChoosePersons("EDUCATOR,ELLA", "HEALTHREP,DANIEL", "NUTRITIONIST,FRANK") _
            .Answer(Group, Sub(f)
                               ' lvwPPa rows come back as id|name, e.g. 5|EDUCATOR,ELLA, in the
                               ' order the assert below expects.
                               oPersons.AddRange(Driver.Rows(f, "lvwPPa"))
                               ' .5 is a multiple of .25, so the time check that refuses 1.3 in
                               ' the second test does not stop this save.
                               Driver.Fill(f, "txtTs", ".5")
                           End Sub) _
            .PickFrom("cmdGHC", "General Health Concern", "MATERNAL AND CHILD HEALTH", Group) _
            .PickFrom("cmdToa", "Type of Activity", "PRESENTATION", Group) _
            .PickFrom("cmdGs", "Group Served", "OTHER GROUP", Group) _
            .Answer(Group, Sub(f)
                               ' txtGsO is filled only after OTHER GROUP is chosen, since that
                               ' choice makes the other-group text required.
                               Driver.Fill(f, "txtGsO", "TRIBAL COUNCIL")
                               Driver.Press(f, "cmdComments")
                           End Sub) _
            .Answer("Additional Comments", Sub(f)
                                               Driver.Fill(f, "txtComments", "GROUP NOTE")
                                               ' Closing with typed text raises the unsaved-data
                                               ' question; answering No keeps the window, so the
                                               ' next step can still press cmdSave there.
                                               f.Close()
                                           End Sub) _
            .Reply("There is Unsaved Data on the Form, Do You Still Wish to Close?", "No") _
            .Answer("Additional Comments", Sub(f) Driver.Press(f, "cmdSave")) _
            .Save("Activity Record Saved for 3 of 3 Persons", sForm:=Group) _
            .OpenRecords("") _
            .Answer(Records, Sub(f) oRows.AddRange(Driver.Rows(f, "lvwCPHAD").Where(Function(s) s.Contains("MATERNAL")).Select(Function(s) s.Split("|"c)(2) & " " & s.Split("|"c)(3)))) _
            .Display("6", oLines) _
            .ListAndExit(New List(Of String)) _
            .Run(Function() New frmMain)
        Assert.Equal("101|CPHAD HEALTH CENTER 0 False", oSite(0))
        Assert.Equal({"5|EDUCATOR,ELLA", "4|HEALTHREP,DANIEL", "6|NUTRITIONIST,FRANK"}, oPersons)
        ' Rows mentioning MATERNAL are split on |, keeping cells 2 and 3 (person and time), so one
        ' row per person with the shared .5 hours shows the activity was filed three times.
        Assert.Equal({"EDUCATOR,ELLA .5", "HEALTHREP,DANIEL .5", "NUTRITIONIST,FRANK .5"}, oRows)
        ' The displayed lines must include one of the persons, the other-group text and the
        ' comments block.
        For Each sLine As String In {"PERSON PERFORMING ACTIVITY: HEALTHREP,DANIEL", "GROUP SERVED (OTHER): TRIBAL COUNCIL", "COMMENTS:", "GROUP NOTE"}
            Assert.Contains(sLine, oLines)
        Next
    End Sub

    <Fact>
    Public Sub AGroupSaveNeedsAPersonAndFilesNothingWhileAnActivityCheckFails()
        Dim oSite, oPersons, oRows As New List(Of String)
        Dim oDriver As New Driver()
        ' Each Save is expected to be refused until the last: first no person, then OTHER GROUP
        ' without its text, then 1.3 hours, which is not a multiple of .25.
        oDriver.OpenGroup(oSite) _
            .FillRequired("1.3", Group) _
            .Save("You Must Select the Person Performing Activity", sForm:=Group) _
            .ChoosePersons("EDUCATOR,ELLA", "HEALTHREP,DANIEL") _
            .PickFrom("cmdGs", "Group Served", "OTHER GROUP", Group) _
            .Save("Other Group Served is required when selecting Other", sForm:=Group) _
            .Save("Time Spent must be in .25 increments", "txtGsO", "ELDERS COUNCIL", Group) _
            .Answer(Group, Sub(f) oPersons.AddRange(Driver.Rows(f, "lvwPPa"))) _
            .Save("Activity Record Saved for 2 of 2 Persons", "txtTs", "1", Group) _
            .OpenRecords("") _
            .ListAndExit(oRows) _
            .Run(Function() New frmMain)
        Assert.Equal({"5|EDUCATOR,ELLA", "4|HEALTHREP,DANIEL"}, oPersons)
        ' A record filed by any refused save would push the count above five.
        Assert.Equal(5, oRows.Count)
    End Sub
End Class
