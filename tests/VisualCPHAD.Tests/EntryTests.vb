''' <summary>
''' The steps of activity record entry that Enter Activity Record and Group Activity Entry share.
''' </summary>
Public Module ActivitySteps
    ''' <summary>
    ''' Title of the record form. Driver takes a step only when a window's Text equals it exactly,
    ''' so it must match the form's caption character for character.
    ''' </summary>
    Public Const Entry As String = "Computerized Public Health Activity Database (CPHAD)"
    ''' <summary>
    ''' Title of the record list window that Enter Activity Record opens. OnChecked and ListAndExit
    ''' wait for it.
    ''' </summary>
    Public Const Records As String = "Computerized Public Health Activity Database Record"

    ''' <summary>
    ''' Presses a Select button of the window sForm and picks the row sRow of the pick list sList.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension>
    Public Function PickFrom(ByVal d As Driver, ByVal sButton As String, ByVal sList As String, ByVal sRow As String, Optional ByVal sForm As String = Entry) As Driver
        ' Adds two steps. The first presses the Select button on sForm; the second waits for the
        ' pick list titled sList and picks by Driver.Pick's default column 1. So sRow is the row's
        ' text, not its number: a row shown as 3|CANCER| is picked with "CANCER".
        Return d.Answer(sForm, Sub(f) Driver.Press(f, sButton)).Answer(sList, Sub(f) Driver.Pick(f, "lvwTable", sRow))
    End Function

    ''' <summary>
    ''' Signs on and opens Enter Activity Record for the signed-in site and person.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension>
    Public Function OpenRecords(ByVal d As Driver, Optional ByVal sAccess As String = "NURSE1") As Driver
        ' An empty sAccess skips the sign-on, for a caller that has already signed on with steps
        ' of its own. Otherwise the verify code is the access code with PW appended, so NURSE1
        ' signs on with NURSE1PW.
        If sAccess <> "" Then d.SignOn(sAccess, sAccess & "PW")
        ' Pressing OK accepts the site and person the Select Site/User window offers as they
        ' stand.
        Return d.Menu("Enter Activity Record").Answer("Select Site/User", Sub(f) Driver.Press(f, "cmdOK"))
    End Function

    ''' <summary>
    ''' The form's required fields, filled with a time spent, a concern (and its topic) and a type of
    ''' activity.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension>
    Public Function FillRequired(ByVal d As Driver, ByVal sTime As String, Optional ByVal sForm As String = Entry) As Driver
        ' Every step waits on sForm, so the same helper serves the group form too. The time is
        ' filled first, then the concern is picked, then the type.
        Return d.Answer(sForm, Sub(f) Driver.Fill(f, "txtTs", sTime)) _
            .PickFrom("cmdGHC", "General Health Concern", "CHRONIC DISEASE", sForm) _
            .PickFrom("cmdToa", "Type of Activity", "PRESENTATION", sForm)
    End Function

    ''' <summary>
    ''' Gives today's month and year with a day of 00, which the tests expect in the list for a
    ''' record whose activity date was never checked. For month 03 of year Y it gives "03/00/Y".
    ''' </summary>
    Public Function MonthOnly() As String
        Return Format(Today, "MM") & "/00/" & Today.Year
    End Function

    ''' <summary>
    ''' The row of a record list that shows entry sIen.
    ''' </summary>
    Public Function RowOf(ByVal oRows As List(Of String), ByVal sIen As String) As String
        ' Single throws when no row or more than one row matches, so a missing or doubled entry
        ' fails the test. The "|" after the number keeps "5" from matching a row such as "51|...".
        Return oRows.Single(Function(s) s.StartsWith(sIen & "|"))
    End Function

    ''' <summary>
    ''' Checks the rows of the record list whose entry numbers are given, clearing the others.
    ''' </summary>
    Public Sub Check(ByVal f As Form, ByVal ParamArray sIens() As String)
        ' Every row is set, not only the named ones, so checks left from an earlier step are
        ' cleared. With no numbers given, every row ends unchecked.
        For Each oItem As ListViewItem In Driver.Find(Of ListView)(f, "lvwCPHAD").Items
            ' Text is the row's first column, the entry number, so it is compared with the numbers
            ' given.
            oItem.Checked = sIens.Contains(oItem.Text)
        Next
    End Sub

    ''' <summary>
    ''' Displays the checked record and hands back its lines.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension>
    Public Function Display(ByVal d As Driver, ByVal sIen As String, ByVal oLines As List(Of String)) As Driver
        ' Only sIen is checked before Display is pressed. The Display window's step then waits for
        ' that window to open.
        Return d.OnChecked("tsbDisplay", sIen) _
            .Answer("Display", Sub(f)
                                   ' oLines is filled while Run runs the program, so the caller
                                   ' reads it only after Run has returned.
                                   oLines.AddRange(Driver.Rows(f, "lvwResult"))
                                   Driver.Press(f, "cmdOK")
                               End Sub)
    End Function

    ''' <summary>
    ''' Saves the record form, first filling the box sBox with sValue when one is named; sReply is
    ''' the message the save answers with, "" when it saves.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension>
    Public Function Save(ByVal d As Driver, ByVal sReply As String, Optional ByVal sBox As String = "", Optional ByVal sValue As String = "", Optional ByVal sForm As String = Entry) As Driver
        ' The returned Driver is dropped because Answer adds the step to d and hands back d
        ' itself.
        d.Answer(sForm, Sub(f)
                            ' The box is filled before the press, so this save checks the new
                            ' value. Chained Saves use this to mend what the previous save
                            ' complained of, e.g. Save("You must Select a General Health Concern",
                            ' "txtTs", "1.3") fixes the time, then meets the next rule.
                            If sBox <> "" Then Driver.Fill(f, sBox, sValue)
                            Driver.Press(f, "cmdSave")
                        End Sub)
        ' With "" no message box is answered, and the next step waits for whatever window follows
        ' the save. If a message box came up unexpectedly it would stay on top, and the run would
        ' time out.
        Return If(sReply = "", d, d.Reply(sReply))
    End Function

    ''' <summary>
    ''' Checks the records given in the record list and presses the toolbar button sItem.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension>
    Public Function OnChecked(ByVal d As Driver, ByVal sItem As String, ByVal ParamArray sIens() As String) As Driver
        Return d.Answer(Records, Sub(f)
                                     ' Check runs before the press, so the button sees only the
                                     ' records named.
                                     Check(f, sIens)
                                     Driver.PressItem(f, sItem)
                                 End Sub)
    End Function

    ''' <summary>
    ''' Notes the record list's rows, leaves it and ends the program.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension>
    Public Function ListAndExit(ByVal d As Driver, ByVal oRows As List(Of String)) As Driver
        Return d.Answer(Records, Sub(f)
                                     ' The rows are noted before Exit is pressed, while the list
                                     ' is still open.
                                     oRows.AddRange(Driver.Rows(f, "lvwCPHAD"))
                                     ' Leaving the list brings frmMain back on top. ExitProgram
                                     ' then presses its Exit button and answers Yes, so Run can
                                     ' end.
                                     Driver.PressItem(f, "tsbExit")
                                 End Sub).ExitProgram()
    End Function
End Module

''' <summary>
''' Enter Activity Record: the site and person, the record list, add, edit, display, delete and the
''' record form's rules, from frmMain as the program joins them.
''' </summary>
<Collection("UI")>
Public Class EntryTests

    ''' <summary>
    ''' Adds record 5, opens it again to check every loaded field, edits the time, reads the audit
    ''' rows and lists the result.
    ''' </summary>
    <Fact>
    Public Sub AnAddedRecordIsListedAndAnEditLoadsEveryFieldAndSavesOverIt()
        ' With As New, each of the five names gets a list of its own.
        Dim oBefore, oAdded, oEdited, oLoaded, oAudit As New List(Of String)
        Dim oDriver As New Driver()
        oDriver.OpenRecords() _
            .Answer(Records, Sub(f)
                                 oBefore.AddRange(Driver.Rows(f, "lvwCPHAD"))
                                 Driver.PressItem(f, "tsbAdd")
                             End Sub) _
            .Answer(Entry, Sub(f)
                               Driver.Fill(f, "txtTs", "1.25")
                               Driver.Fill(f, "txtComments", "FIRST NOTE")
                           End Sub) _
            .PickFrom("cmdGHC", "General Health Concern", "INJURY PREVENTION") _
            .PickFrom("cmdToa", "Type of Activity", "OTHER ACTIVITY") _
            .Answer(Entry, Sub(f) Driver.Fill(f, "txtToaO", "COOKING CLASS")) _
            .PickFrom("cmdAs", "Activity Setting", "COMMUNITY") _
            .PickFrom("cmdCom", "Communities", "SHIPROCK") _
            .Save("") _
            .Answer(Records, Sub(f)
                                 oAdded.AddRange(Driver.Rows(f, "lvwCPHAD"))
                                 ' Column 0 is the entry number. Selecting the new record 5 opens
                                 ' it on the record form, which the next step answers.
                                 Driver.Pick(f, "lvwCPHAD", "5", 0)
                             End Sub) _
            .Answer(Entry, Sub(f)
                               ' The order of the lists and boxes here sets the order of the
                               ' expected array in the assertion below.
                               For Each sList As String In {"lvwPPa", "lvwGhc", "lvwSht", "lvwToa", "lvwAs", "lvwCom"}
                                   oLoaded.AddRange(Driver.Rows(f, sList))
                               Next
                               For Each sBox As String In {"txtTs", "txtToaO", "txtComments"}
                                   ' Trim, so spaces around a loaded value do not break the
                                   ' compare.
                                   oLoaded.Add(Driver.Find(Of TextBox)(f, sBox).Text.Trim())
                               Next
                               ' Joins the picker's Checked flag with its month and year, e.g.
                               ' "False 03/Y". The expected value says the date was never checked
                               ' and the picker shows the current month.
                               oLoaded.Add(Driver.Find(Of DateTimePicker)(f, "dtpAct").Checked & Format(Driver.Find(Of DateTimePicker)(f, "dtpAct").Value, " MM/yyyy"))
                               Driver.Fill(f, "txtTs", "2.5")
                               Driver.Press(f, "cmdSave")
                           End Sub) _
            .Answer(Records, Sub(f)
                                 ' Runs once the record list is back on top after the edit's save.
                                 ' It loads the audit rows into the shared dataset's Audit table
                                 ' through the same data class the program calls.
                                 clsRPMSData.LoadADOTable("BMX ADO SS^CMI AUDIT^^AC~5~5~", BniLib.dsDataSet, "Audit")
                                 oAudit.AddRange(BniLib.dsDataSet.Tables("Audit").Rows.Cast(Of DataRow).Select(Function(r) CStr(r("USER"))))
                             End Sub) _
            .ListAndExit(oEdited) _
            .Run(Function() New frmMain)
        ' The signed-in person sees three records before the add.
        Assert.Equal(3, oBefore.Count)
        Assert.Equal("5|" & MonthOnly() & "|CPHADNURSE,ANNA|1.25|INJURY PREVENTION|MOTOR VEHICLE SAFETY|OTHER ACTIVITY|COMMUNITY", RowOf(oAdded, "5"))
        ' Each list gives its rows as number|text, in the order they were collected above.
        Assert.Equal({"1|CPHADNURSE,ANNA", "2|INJURY PREVENTION", "4|MOTOR VEHICLE SAFETY", "5|OTHER ACTIVITY", "4|COMMUNITY", "17|SHIPROCK",
                      "1.25", "COOKING CLASS", "FIRST NOTE", "False " & Format(Today, "MM/yyyy")}, oLoaded)
        ' The edit changes only row 5; every other row is the same before and after.
        Assert.Equal(oAdded.Where(Function(s) Not s.StartsWith("5|")), oEdited.Where(Function(s) Not s.StartsWith("5|")))
        Assert.Equal("5|" & MonthOnly() & "|CPHADNURSE,ANNA|2.5|INJURY PREVENTION|MOTOR VEHICLE SAFETY|OTHER ACTIVITY|COMMUNITY", RowOf(oEdited, "5"))
        ' Three earlier rows plus the added one: the edit saved over record 5 rather than adding
        ' another.
        Assert.Equal(4, oEdited.Count)
        ' One audit row for the add and one for the edit, both by the signed-in person.
        Assert.Equal({"CPHADNURSE,ANNA", "CPHADNURSE,ANNA"}, oAudit)
    End Sub

    <Fact>
    Public Sub AnEditKeepsWhoCreatedTheRecordItsPersonAndDateAndDisplayTakesOneCheckedRecord()
        Dim oLines As New List(Of String)
        Dim sLoaded As String = ""
        Dim oDriver As New Driver()
        ' Edits record 2, then presses Display with no record checked and with two checked, each
        ' answered by its message, before displaying record 2 alone.
        oDriver.OpenRecords() _
            .Answer(Records, Sub(f) Driver.Pick(f, "lvwCPHAD", "2", 0)) _
            .Answer(Entry, Sub(f)
                               Dim dtp As DateTimePicker = Driver.Find(Of DateTimePicker)(f, "dtpAct")
                               ' Notes the person row, the Checked flag and the full date of the
                               ' record as it loaded, before the time is changed.
                               sLoaded = Driver.Rows(f, "lvwPPa")(0) & " " & dtp.Checked & Format(dtp.Value, " MM/dd/yyyy")
                               Driver.Fill(f, "txtTs", "1.75")
                               Driver.Press(f, "cmdSave")
                           End Sub) _
            .OnChecked("tsbDisplay") _
            .Reply("You did not check any Records to be display") _
            .OnChecked("tsbDisplay", "1", "2") _
            .Reply("Only one record can be displayed at a time") _
            .Display("2", oLines) _
            .ListAndExit(New List(Of String)) _
            .Run(Function() New frmMain)
        ' The edit keeps the record's own person, not the signed-in one, and its activity date
        ' stays checked.
        Assert.Equal("4|HEALTHREP,DANIEL True 10/15/2026", sLoaded)
        Assert.Equal("ACTIVITY RECORD: 2", oLines(0))
        ' Created-by stays with the record's maker while last-edited-by is the signed-in person,
        ' and the time shows the edit's value.
        For Each sLine As String In {"DATE OF ACTIVITY: 10/15/2026", "DATE CREATED: 10/16/2026", "CREATED BY: HEALTHREP,DANIEL",
                                     "LAST EDITED BY: CPHADNURSE,ANNA", "PERSON PERFORMING ACTIVITY: HEALTHREP,DANIEL", "TOTAL TIME SPENT: 1.75"}
            Assert.Contains(sLine, oLines)
        Next
    End Sub

    <Fact>
    Public Sub DeleteAsksAndRemovesTheCheckedRecords()
        Dim oRows As New List(Of String)
        Dim oDriver As New Driver()
        ' Presses Delete with none checked, then with 1 and 3 checked and answered No, then again
        ' answered Yes. The count noted between the two goes into the list as its text.
        oDriver.OpenRecords() _
            .OnChecked("tsbDelete") _
            .Reply("You did not check any Records to be deleted") _
            .OnChecked("tsbDelete", "1", "3") _
            .Reply("Are you sure you want to delete?", "No") _
            .Answer(Records, Sub(f) oRows.Add(Driver.Rows(f, "lvwCPHAD").Count)) _
            .OnChecked("tsbDelete", "1", "3") _
            .Reply("Are you sure you want to delete?", "Yes") _
            .ListAndExit(oRows) _
            .Run(Function() New frmMain)
        ' "3" shows the No left every row in place; after the Yes only record 2 is listed.
        Assert.Equal({"3", "2|10/15/2026|HEALTHREP,DANIEL|1.5|INJURY PREVENTION|MOTOR VEHICLE SAFETY|SCREENING|SCHOOL"}, oRows)
    End Sub

    <Fact>
    Public Sub AUserOnTheSitesListSeesEveryRecordOfTheLocationAnyOtherOnlyTheirOwn()
        Dim oNurse, oManager As New List(Of String)
        Dim oDriver As New Driver()
        ' First run: the nurse's list, read by the assertions at the end.
        oDriver.OpenRecords() _
            .ListAndExit(oNurse) _
            .Run(Function() New frmMain)
        ' The manager is on the list of location 101 only; location 102 holds a record of another person.
        oDriver = New Driver()
        ' A fresh Driver for the second run, since each Driver keeps its own step position and
        ' failures.
        oDriver.SignOn("MGR1", "MGR1PW") _
            .Answer("Select Division", Sub(f)
                                           ' Index 1 is the second division offered, which the
                                           ' comment above calls location 102.
                                           Driver.Find(Of ListBox)(f, "lstDivision").SelectedIndex = 1
                                           Driver.Press(f, "cmdOK")
                                       End Sub) _
            .OpenRecords("") _
            .Answer(Records, Sub(f)
                                 ' Zero is expected, because 102 holds only another person's
                                 ' record and the manager is not on its list.
                                 oManager.Add(Driver.Rows(f, "lvwCPHAD").Count)
                                 Driver.PressItem(f, "tsbAdd")
                             End Sub) _
            .FillRequired("3") _
            .Save("") _
            .ListAndExit(oManager) _
            .Run(Function() New frmMain)
        ' Column 2 of each row is the person, so the nurse's list also holds another person's
        ' record.
        Assert.Equal({"CPHADNURSE,ANNA", "HEALTHREP,DANIEL", "CPHADNURSE,ANNA"}, oNurse.Select(Function(s) s.Split("|"c)(2)))
        ' The count was added as an Integer and is compared as its text.
        Assert.Equal("0", oManager(0))
        ' After the add, the manager's list holds only their own new record.
        Assert.Equal({"CPHADMANAGER,CARLA"}, oManager.Skip(1).Select(Function(s) s.Split("|"c)(2)))
    End Sub

    ''' <summary>
    ''' Also: a Community setting asks for a community after its list was searched and closed with
    ''' no pick. Find Next goes on past the last hit, and a new search text starts from the top.
    ''' </summary>
    <Fact>
    Public Sub AConcernSetsItsTopicAndAnOtherEntryEnablesItsTextAndMakesItRequired()
        Dim oSeen, oRows As New List(Of String)
        ' Gives the names of the Other boxes that are enabled, joined by commas, or "" when none
        ' is.
        Dim fnBoxes As Func(Of Form, String) = Function(f) String.Join(",", {"txtGhcO", "txtShtO", "txtToaO", "txtGsO"}.Where(Function(s) Driver.Find(Of TextBox)(f, s).Enabled))
        Dim oDriver As New Driver()
        ' Each Save answers the message of the first Other rule still broken, then fills its box,
        ' so the messages come in the order the form checks them.
        oDriver.OpenRecords() _
            .Answer(Records, Sub(f) Driver.PressItem(f, "tsbAdd")) _
            .FillRequired("1") _
            .Answer(Entry, Sub(f)
                               ' With CHRONIC DISEASE the expected value is "1|DIABETES " with
                               ' nothing after the space: its first topic, and no box enabled.
                               oSeen.Add(Driver.Rows(f, "lvwSht")(0) & " " & fnBoxes(f))
                               Driver.Press(f, "cmdSht")
                           End Sub) _
            .Answer("Specific Health Topic", Sub(f)
                                                 oSeen.Add(String.Join(",", Driver.Rows(f, "lvwTable")))
                                                 ' This topic is replaced when the next concern pick
                                                 ' sets its own.
                                                 Driver.Pick(f, "lvwTable", "CANCER")
                                             End Sub) _
            .PickFrom("cmdGHC", "General Health Concern", "OTHER HEALTH CONCERN") _
            .Answer(Entry, Sub(f) oSeen.Add(Driver.Rows(f, "lvwSht")(0) & " " & fnBoxes(f))) _
            .Save("Other General Health Concern is required when selecting Other") _
            .Save("Other Specific Health Topic is required when selecting Other", "txtGhcO", "HOUSING") _
            .PickFrom("cmdToa", "Type of Activity", "OTHER ACTIVITY") _
            .PickFrom("cmdGs", "Group Served", "OTHER GROUP") _
            .PickFrom("cmdGHC", "General Health Concern", "CHRONIC DISEASE") _
            .Answer(Entry, Sub(f) oSeen.Add(fnBoxes(f))) _
            .Save("Other Type of Activity is required when selecting Other") _
            .Save("Other Group Served is required when selecting Other", "txtToaO", "WALK") _
            .PickFrom("cmdAs", "Activity Setting", "COMMUNITY") _
            .Answer(Entry, Sub(f) Driver.Press(f, "cmdCom")) _
            .Answer("Communities", Sub(f)
                                       ' An empty entry leaves "G" in the box, so the third press
                                       ' searches it again. Only one Reply follows, so at most one
                                       ' press may raise the no-match box; that box holds the step
                                       ' until it is answered.
                                       For Each sSearch As String In {"SH", "G", ""}
                                           If sSearch <> "" Then Driver.Fill(f, "txtBeginSearch", sSearch)
                                           Driver.Press(f, "cmdSearch")
                                       Next
                                   End Sub) _
            .Reply("No match for search string") _
            .Answer("Communities", Sub(f) f.Close()) _
            .Save("Community is Required", "txtGsO", "VETERANS") _
            .PickFrom("cmdAs", "Activity Setting", "CLINIC") _
            .Answer(Entry, Sub(f) oSeen.Add(Driver.Find(Of Button)(f, "cmdCom").Enabled)) _
            .Save("") _
            .ListAndExit(oRows) _
            .Run(Function() New frmMain)
        ' The last value is the community button's Enabled after CLINIC is picked, as text;
        ' "False" means the button was switched off.
        Assert.Equal({"1|DIABETES ", "1|DIABETES|,2|HEART DISEASE|,3|CANCER|", "9|OTHER HEALTH TOPIC txtGhcO,txtShtO", "txtToaO,txtGsO", "False"}, oSeen)
        ' The row ends with CLINIC, the last setting picked, and keeps the concern's first topic.
        Assert.Equal("5|" & MonthOnly() & "|CPHADNURSE,ANNA|1|CHRONIC DISEASE|DIABETES|OTHER ACTIVITY|CLINIC", RowOf(oRows, "5"))
    End Sub

    <Fact>
    Public Sub SaveChecksTheTimeSpentAndEachRequiredList()
        Dim oRows As New List(Of String)
        Dim oDriver As New Driver()
        ' Starts from an empty form; each Save meets the next broken rule. "1.3" is not a multiple
        ' of .25, "one" is not a number and gets the message with the range, and ".75" saves.
        oDriver.OpenRecords() _
            .Answer(Records, Sub(f) Driver.PressItem(f, "tsbAdd")) _
            .Save("You Must Enter Time Spent") _
            .Save("You must Select a General Health Concern", "txtTs", "1.3") _
            .PickFrom("cmdGHC", "General Health Concern", "COMMUNICABLE DISEASE") _
            .Save("You must Select a Type of Activity") _
            .PickFrom("cmdToa", "Type of Activity", "SCREENING") _
            .Save("Time Spent must be in .25 increments") _
            .Save("Time Spent must be between 0 and 9999999, in .25 increments", "txtTs", "one") _
            .Save("", "txtTs", ".75") _
            .ListAndExit(oRows) _
            .Run(Function() New frmMain)
        ' The last column is empty because no activity setting was picked.
        Assert.Equal("5|" & MonthOnly() & "|CPHADNURSE,ANNA|.75|COMMUNICABLE DISEASE|TUBERCULOSIS|SCREENING|", RowOf(oRows, "5"))
    End Sub

    <Fact>
    Public Sub ASiteWithoutCommunitiesSearchesThemTenAPageAndOffersToAddThePick()
        Dim oSeen As New List(Of String)
        Dim oDriver As New Driver()
        ' Changes the provider and the location before opening the list; the sForm argument points
        ' PickFrom at the Select Site/User window.
        oDriver.SignOn("NURSE1", "NURSE1PW") _
            .Menu("Enter Activity Record") _
            .PickFrom("cmdUser", "Provider", "EDUCATOR,ELLA", "Select Site/User") _
            .Answer("Select Site/User", Sub(f) Driver.Press(f, "cmdSite")) _
            .Answer("Locations", Sub(f)
                                     oSeen.Add(String.Join(",", Driver.Rows(f, "lvwTable")))
                                     Driver.Pick(f, "lvwTable", "NORTH FIELD CLINIC")
                                 End Sub) _
            .Answer("Select Site/User", Sub(f) Driver.Press(f, "cmdOK")) _
            .Answer(Records, Sub(f) Driver.PressItem(f, "tsbAdd")) _
            .FillRequired("2") _
            .PickFrom("cmdAs", "Activity Setting", "COMMUNITY") _
            .Answer(Entry, Sub(f) Driver.Press(f, "cmdCom")) _
            .Answer("Communities", Sub(f)
                                       ' Two characters are too few, so the message comes back and
                                       ' the window stays open.
                                       Driver.Fill(f, "txtBeginSearch", "SA")
                                       Driver.Press(f, "cmdSearch")
                                   End Sub) _
            .Reply("Search must be at least 3 characters") _
            .Answer("Communities", Sub(f)
                                       Driver.Fill(f, "txtBeginSearch", "SAN")
                                       ' The page size is 10, so the first search shows ten rows
                                       ' and enables More.
                                       Driver.Fill(f, "cbRecords", "10")
                                       Driver.Press(f, "cmdSearch")
                                       oSeen.Add(Driver.Rows(f, "lvwTable").Count & " " & Driver.Find(Of Button)(f, "cmdMore").Enabled)
                                       ' More replaces the rows with the next page; the expected
                                       ' three rows follow the first ten.
                                       Driver.Press(f, "cmdMore")
                                       oSeen.Add(String.Join(",", Driver.Rows(f, "lvwTable")))
                                       ' A community not yet in the site's list asks whether to
                                       ' add it; Yes adds it before the save.
                                       Driver.Pick(f, "lvwTable", "SAN RAFAEL")
                                   End Sub) _
            .Reply("Do you wish to add community SAN RAFAEL to your Site Parameter file taxonomy?", "Yes") _
            .Save("") _
            .Answer(Records, Sub(f) Driver.PressItem(f, "tsbAdd")) _
            .PickFrom("cmdAs", "Activity Setting", "COMMUNITY") _
            .Answer(Entry, Sub(f) Driver.Press(f, "cmdCom")) _
            .Answer("Communities", Sub(f)
                                       ' On the next record, the list opens holding only the
                                       ' community added above.
                                       oSeen.Add(String.Join(",", Driver.Rows(f, "lvwTable")))
                                       ' Closing the list and then the form without saving leaves
                                       ' record 5 as the one saved earlier.
                                       f.Close()
                                   End Sub) _
            .Answer(Entry, Sub(f) f.Close()) _
            .Display("5", oSeen) _
            .ListAndExit(New List(Of String)) _
            .Run(Function() New frmMain)
        ' Take(4) compares only the values noted before Display, which appended the display lines
        ' after them.
        Assert.Equal({"101|CPHAD HEALTH CENTER,102|NORTH FIELD CLINIC", "10 True", "14|SAN PATRICIO|NM,15|SAN RAFAEL|NM,16|SAN YSIDRO|NM", "15|SAN RAFAEL|NM"}, oSeen.Take(4))
        Assert.Contains("LOCATION WHERE OCCURRED: NORTH FIELD CLINIC", oSeen)
        Assert.Contains("PERSON PERFORMING ACTIVITY: EDUCATOR,ELLA", oSeen)
        Assert.Contains("COMMUNITY: SAN RAFAEL", oSeen)
    End Sub
End Class
