' Shows and saves one activity record. On load it fills seven single-item lists and their text
' boxes from shared module variables, and outside Add mode it reads the record's comments through
' an RPC. Each pick button fetches choices into a shared dataset table and passes them to
' DoPopUpSingleLvw. That method hands its settings to a modal picker through module-wide
' variables, then puts the chosen item into the list with its id in the hidden first column. The
' picker's third piece sets bOtherEnabled, which the handlers use to switch on the matching Other
' text box or the community button. DoSave checks the required fields, writes one update string
' for the record, then an audit subentry and any comments, and closes the form only when no error
' came back.
Imports System.Data.SqlClient

Public Class frmCPHAD
    ''' <summary>
    ''' True only while cmdCom_Click runs its fallback picker; DoPopUpSingleLvw reads it to decide
    ''' whether to offer adding the picked community to the site parameter file.
    ''' </summary>
    Dim bNewCommunity As Boolean = False
    ''' <summary>
    ''' Runs in this order: clear the saved flag so DoSave is not blocked from the start, set up the
    ''' columns, fill the lists from the shared record variables, then read the stored comments.
    ''' </summary>
    Private Sub frmCPHAD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '---------------------------------------------------
        'Intialize Parameters
        bFormSaved = False

        '---------------------------------------------------
        'Load Headers
        LoadHeaders()

        '---------------------------------------------------
        'Load Data
        LoadData()

        '---------------------------------------------------
        sAdditionalComments = ""
        ' Cleared here because DoSave later refills it from txtComments, so nothing from an
        ' earlier form carries into this record's comment save.
        LoadComments()

    End Sub
    ''' <summary>
    ''' Every list gets a zero-width BMXIEN column that holds the item's id as its Text, and a
    ''' visible column for the name. DoSave sends Items(0).Text, so the id is what gets saved, while
    ''' the user only sees piece 2.
    ''' </summary>
    Private Sub LoadHeaders()
        '------------------------------------------------------------------------
        'Two Columns.  bni.xxx, Name of Xxx
        With lvwPPa.Columns
            .Clear()
            .Add("BMXIEN", 0, HorizontalAlignment.Left)
            .Add("User", 150, HorizontalAlignment.Left)
        End With
        With lvwGhc.Columns
            .Clear()
            .Add("BMXIEN", 0, HorizontalAlignment.Left)
            .Add("Ghc", 350, HorizontalAlignment.Left)
        End With
        With lvwSht.Columns
            .Clear()
            .Add("BMXIEN", 0, HorizontalAlignment.Left)
            .Add("Sht", 350, HorizontalAlignment.Left)
        End With
        With lvwToa.Columns
            .Clear()
            .Add("BMXIEN", 0, HorizontalAlignment.Left)
            .Add("Toa", 350, HorizontalAlignment.Left)
        End With
        With lvwGs.Columns
            .Clear()
            .Add("BMXIEN", 0, HorizontalAlignment.Left)
            .Add("Gs", 350, HorizontalAlignment.Left)
        End With
        With lvwAs.Columns
            .Clear()
            .Add("BMXIEN", 0, HorizontalAlignment.Left)
            .Add("As", 350, HorizontalAlignment.Left)
        End With
        With lvwCom.Columns
            .Clear()
            .Add("BMXIEN", 0, HorizontalAlignment.Left)
            .Add("Com", 350, HorizontalAlignment.Left)
        End With
    End Sub
    ''' <summary>
    ''' Copies the shared record variables into the controls. Each list value is an id and a name
    ''' separated by R, and becomes a single list item.
    ''' </summary>
    Private Sub LoadData()
        '------------------------------------------------------------------------
        'Clear old information
        lvwPPa.Items.Clear()

        'All providers are passed through here so we only show the current User at this point.
        lvwPPa.Items.Add(sCPHDUserIEN)
        lvwPPa.Items(0).SubItems.Add(sCPHDUserName)

        ' Add mode leaves every other list empty and the date picker at its design value, so the
        ' user must pick each required item before DoSave will accept the form.
        If DataMode = "Add" Then
            Exit Sub
        End If

        ' The record's own person and date replace the defaults; a day of 00 is a month-only date,
        ' shown with the box unchecked.
        If sPersonPerformingActivity <> "" Then
            lvwPPa.Items(0).Text = GetPiece(sPersonPerformingActivity, R, 1)
            lvwPPa.Items(0).SubItems(1).Text = GetPiece(sPersonPerformingActivity, R, 2)
        End If
        If sDateofActivity <> "" Then
            ' DateSerial takes the year from piece 3, the month from piece 1 and the day from
            ' piece 2. For a day of "00", Val gives 0 and Math.Max lifts it to 1, so the picker
            ' lands on the first of the month instead of DateSerial rolling back into the previous
            ' month.
            dtpAct.Value = DateSerial(GetPiece(sDateofActivity, "/", 3), GetPiece(sDateofActivity, "/", 1), Math.Max(1, Val(GetPiece(sDateofActivity, "/", 2))))
            dtpAct.Checked = GetPiece(sDateofActivity, "/", 2) <> "00"
        End If
        ' Loaded as stored text; the quarter-step and range checks run only on LostFocus and in
        ' DoSave.
        txtTs.Text = sTotalTimeSpent

        'We can only handle on item in the list box at a time.

        '------------------------------------------------------------------------
        'General Health Concern
        If sGeneralHealthConcern <> "" Then
            lvwGhc.Items.Clear()
            lvwGhc.Items.Add(GetPiece(sGeneralHealthConcern, R, 1))
            lvwGhc.Items(0).SubItems.Add(GetPiece(sGeneralHealthConcern, R, 2))
        End If
        txtGhcO.Text = sOtherGHC

        '------------------------------------------------------------------------
        'Specific Health Topic
        If sSpecificHealthTopic <> "" Then
            lvwSht.Items.Clear()
            lvwSht.Items.Add(GetPiece(sSpecificHealthTopic, R, 1))
            lvwSht.Items(0).SubItems.Add(GetPiece(sSpecificHealthTopic, R, 2))
        End If
        txtShtO.Text = sOtherSHT

        '------------------------------------------------------------------------
        'Type of Activity
        If sTypeofActivity <> "" Then
            lvwToa.Items.Clear()
            lvwToa.Items.Add(GetPiece(sTypeofActivity, R, 1))
            lvwToa.Items(0).SubItems.Add(GetPiece(sTypeofActivity, R, 2))
        End If
        txtToaO.Text = sOtherToa

        '------------------------------------------------------------------------
        'Group Served
        If sGroupServed <> "" Then
            lvwGs.Items.Clear()
            lvwGs.Items.Add(GetPiece(sGroupServed, R, 1))
            lvwGs.Items(0).SubItems.Add(GetPiece(sGroupServed, R, 2))
        End If
        txtGsO.Text = sOtherGs

        '------------------------------------------------------------------------
        'Activity Setting
        If sActivitySetting <> "" Then
            lvwAs.Items.Clear()
            lvwAs.Items.Add(GetPiece(sActivitySetting, R, 1))
            lvwAs.Items(0).SubItems.Add(GetPiece(sActivitySetting, R, 2))
        End If

        '------------------------------------------------------------------------
        'Community
        If sCommunity <> "" Then
            lvwCom.Items.Clear()
            lvwCom.Items.Add(GetPiece(sCommunity, R, 1))
            lvwCom.Items(0).SubItems.Add(GetPiece(sCommunity, R, 2))
            ' A stored community turns the button on, and while it is on, DoSave refuses to save
            ' without a community.
            cmdCom.Enabled = True
        End If
        txtTt.Text = sTravelTime
        txtNs.Text = sNumberServed

    End Sub
    ''' <summary>
    ''' Edit mode only: fetches the record's comment rows by record id and rebuilds the comment box
    ''' from them.
    ''' </summary>
    Private Sub LoadComments()
        '------------------------------------------------------------------------
        'Load Comments filed into CPHD AMC
        If DataMode = "Add" Then Exit Sub
        txtComments.SelectedText = ""
        Try
            txtComments.Text = ""
            sRPC = "BNI GET CPHD COMMENTS^" & sCPHDRecordSelected
            sTablePass = "Comments"
            sOption = "Generic"
            ' CheckTable runs the RPC in sRPC and fills dsDataSet.Tables("Comments"), which the
            ' loop below reads.
            CheckTable(sTablePass, sOption, 2)
            With dsDataSet.Tables(sTablePass)
                Dim row As DataRow
                For Each row In .Rows
                    Dim Column As DataColumn
                    For Each Column In .Columns
                        ' Every column of every row is appended with a line break, so each stored
                        ' value ends up on its own line. When no rows come back, the box stays
                        ' empty.
                        txtComments.Text &= row(Column) & vbNewLine
                    Next
                Next
            End With
        Catch ex As Exception
            ' A failure is reported along with the RPC string that was sent; any lines already
            ' appended stay in the box.
            GenericError(ex, sRPC)
        End Try
    End Sub
    Private Sub CheckForAddComments()
        '--------------------------------------------------
        'If User entered Additional Comments

    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        '----------------------------------------------------------------------
        'Save main data record for CPHD.  Pass data back by Record Selected
        DoSave()
    End Sub
    ''' <summary>
    ''' Validates the form, builds the field string and writes the record, then the audit subentry
    ''' and the comments. It returns early on any failed check, leaving the form open.
    ''' </summary>
    Protected Overridable Sub DoSave()
        '----------------------------------------------------------------------
        'Check to see if we've already done a save
        If bFormSaved Then
            Exit Sub
        End If
        ' Captured before validation, so the comment text is the one typed at the moment Save was
        ' pressed.
        sAdditionalComments = txtComments.Text

        '----------------------------------------------------------------------
        'Required items
        If lvwPPa.Items.Count = 0 Then
            MessageBox.Show("You Must Select the Person Performing Activity", "Required", MessageBoxButtons.OK)
            Exit Sub
        End If
        If txtTs.Text = "" Then
            MessageBox.Show("You Must Enter Time Spent", "Required", MessageBoxButtons.OK)
            Exit Sub
        End If
        If lvwGhc.Items.Count = 0 Then
            MessageBox.Show("You must Select a General Health Concern", "Required", MessageBoxButtons.OK)
            Exit Sub
        End If
        If lvwSht.Items.Count = 0 Then
            MessageBox.Show("You must Select a Specific Health Topic", "Required", MessageBoxButtons.OK)
            Exit Sub
        End If
        If lvwToa.Items.Count = 0 Then
            MessageBox.Show("You must Select a Type of Activity", "Required", MessageBoxButtons.OK)
            Exit Sub
        End If
        ' These Other boxes are enabled only by the pick handlers, when the picked item carried
        ' the Other flag. A disabled box is not required, but its text is still sent.
        If txtGhcO.Enabled And txtGhcO.Text = "" Then
            MessageBox.Show("Other General Health Concern is required when selecting Other", "Required", MessageBoxButtons.OK)
            Exit Sub
        End If
        If txtShtO.Enabled And txtShtO.Text = "" Then
            MessageBox.Show("Other Specific Health Topic is required when selecting Other", "Required", MessageBoxButtons.OK)
            Exit Sub
        End If
        If txtToaO.Enabled And txtToaO.Text = "" Then
            MessageBox.Show("Other Type of Activity is required when selecting Other", "Required", MessageBoxButtons.OK)
            Exit Sub
        End If
        If txtGsO.Enabled And txtGsO.Text = "" Then
            MessageBox.Show("Other Group Served is required when selecting Other", "Required", MessageBoxButtons.OK)
            Exit Sub
        End If
        ' A community is demanded only while cmdCom is enabled, that is, after a flagged activity
        ' setting or when a stored community was loaded.
        If cmdCom.Enabled And lvwCom.Items.Count = 0 Then
            MessageBox.Show("Community is Required", "Required", MessageBoxButtons.OK)
            Exit Sub
        End If
        ' bRequireActivitySetting is only read here; when it is set, an empty Activity Setting
        ' list blocks the save.
        If bRequireActivitySetting And lvwAs.Items.Count = 0 Then
            MessageBox.Show("Activity Setting is Required for this Site", "Required", MessageBoxButtons.OK)
            Exit Sub
        End If
        ' OrElse keeps CDbl from running on text such as "abc", which IsNumeric rejects first. A
        ' value like 10000000 passes IsNumeric and then fails the upper bound.
        If Not IsNumeric(txtTs.Text) OrElse CDbl(txtTs.Text) > 9999999 Then
            MessageBox.Show("Time Spent must be between 0 and 9999999, in .25 increments", "Required", MessageBoxButtons.OK)
            Exit Sub
        End If
        If Not CheckTimeSpent(txtTs.Text) Then
            MessageBox.Show("Time Spent must be in .25 increments", "Required", MessageBoxButtons.OK)
            Exit Sub
        End If

        '----------------------------------------------------------------------
        'Build the update string
        Dim sActDate, sIens, sUpdateString, sFileNumber, sEditIens As String
        ' CStr of the picker value is cut at its first space, keeping only the date part, before
        ' conversion to the server's date form.
        sActDate = VBDateConvertertoIFM(GetPiece(CStr(dtpAct.Value), " ", 1, ""))
        If Not dtpAct.Checked Then
            ' Keeps the first five characters and forces the last two to 00, the day-00 form that
            ' LoadData reads back as an unchecked, month-only date.
            sActDate = Mid(sActDate, 1, 5) & "00"
        End If
        sUpdateString = ""
        sFileNumber = ""
        ' "+1," asks for a new entry. In Edit mode the IENS is the selected record id followed by
        ' C, and only then is sEditIens filled.
        sIens = "+1,"
        sEditIens = ""
        If DataMode = "Edit" Then
            sIens = sCPHDRecordSelected & C
            sEditIens = sIens
        End If

        Try
            ' Each call takes the string built so far and returns it with one more field of file
            ' 90510, so the fields go out in the order written here.
            sUpdateString = BuildUpdateString(sUpdateString, 90510, ".01", sActDate, "", "")
            ' Fields .02 and .03 are written only when the record is created, so later edits keep
            ' their first values. Fields .04 and .05 are rewritten with DUZ and today on every
            ' save.
            If DataMode = "Add" Then
                sUpdateString = BuildUpdateString(sUpdateString, 90510, ".02", VBDateConvertertoIFM(GetPiece(CStr(Today), " ", 1, "")), "", "")
                sUpdateString = BuildUpdateString(sUpdateString, 90510, ".03", DUZ, "", "")
            End If
            sUpdateString = BuildUpdateString(sUpdateString, 90510, ".04", DUZ, "", "")
            sUpdateString = BuildUpdateString(sUpdateString, 90510, ".05", VBDateConvertertoIFM(GetPiece(CStr(Today), " ", 1, "")), "", "")
            sUpdateString = BuildUpdateString(sUpdateString, 90510, ".06", sCPHDSiteIEN, "", "")
            sUpdateString = BuildUpdateString(sUpdateString, 90510, ".07", DUZ2, "", "")
            sUpdateString = BuildUpdateString(sUpdateString, 90510, ".08", lvwPPa.Items(0).Text, "", "")
            sUpdateString = BuildUpdateString(sUpdateString, 90510, ".09", txtTs.Text, "", "")
            sUpdateString = BuildUpdateString(sUpdateString, 90510, ".11", lvwGhc.Items(0).Text, "", "")
            sUpdateString = BuildUpdateString(sUpdateString, 90510, ".12", lvwSht.Items(0).Text, "", "")
            sUpdateString = BuildUpdateString(sUpdateString, 90510, ".13", lvwToa.Items(0).Text, "", "")
            Dim sAs, sCom, sGs As String
            ' Group Served, Activity Setting and Community are optional here, so an empty list
            ' sends an empty value rather than failing on Items(0).
            If lvwGs.Items.Count = 0 Then
                sGs = ""
            Else
                sGs = lvwGs.Items(0).Text
            End If
            sUpdateString = BuildUpdateString(sUpdateString, 90510, ".14", sGs, "", "")
            If lvwAs.Items.Count = 0 Then
                sAs = ""
            Else
                sAs = lvwAs.Items(0).Text
            End If
            sUpdateString = BuildUpdateString(sUpdateString, 90510, ".15", sAs, "", "")
            If lvwCom.Items.Count = 0 Then
                sCom = ""
            Else
                sCom = lvwCom.Items(0).Text
            End If
            sUpdateString = BuildUpdateString(sUpdateString, 90510, ".16", sCom, "", "")
            sUpdateString = BuildUpdateString(sUpdateString, 90510, ".17", txtTt.Text, "", "")
            sUpdateString = BuildUpdateString(sUpdateString, 90510, ".18", txtNs.Text, "", "")
            sUpdateString = BuildUpdateString(sUpdateString, 90510, "1101", txtGhcO.Text, "", "")
            sUpdateString = BuildUpdateString(sUpdateString, 90510, "1102", txtShtO.Text, "", "")
            sUpdateString = BuildUpdateString(sUpdateString, 90510, "1103", txtToaO.Text, "", "")
            sUpdateString = BuildUpdateString(sUpdateString, 90510, "1201", txtGsO.Text, "", "")
            sFileNumber = 90510
            ' The first letter of DataMode, "A" or "E", selects the update mode; the same IENS
            ' built above goes with it.
            UpdateFileMan(Mid(DataMode, 1, 1), sFileNumber, sCPHDRecordSelected, sEditIens, sIens, sUpdateString)
            bError = LookForError(sTablePass)
            If Not bError Then
                tsLabel2.Text = "Saved"
                bFormSaved = True
                ' The id returned by the save replaces sCPHDRecordSelected, so the audit entry and
                ' the comments below attach to the new record in Add mode.
                sCPHDRecordSelected = sReturnStringValue
            End If

            '------------------------------------------------------------------
            'Audit entry
            sUpdateString = ""
            ' The audit entry is written only when the main save succeeded. "+2," adds a new
            ' subentry under the record in file 90510.0115.
            If sCPHDRecordSelected <> "" Then
                ' With a record id, the audit subentry's IENS becomes "+2," followed by that id
                ' and C. Without one, the "+1," or edit IENS from above is used.
                sIens = sCPHDRecordSelected & C
            End If
            ' The timestamp joins the converted date part of Now, a dot, and the converted time
            ' text that follows the first space.
            sUpdateString = BuildUpdateString(sUpdateString, 90510.0115, ".01", VBDateConvertertoIFM(GetPiece(CStr(Now), " ", 1, "")) & "." & VBtoIFMTime(Mid(CStr(Now), InStr(CStr(Now), " ") + 1)), "", "+2," & sIens)
            sUpdateString = BuildUpdateString(sUpdateString, 90510.0115, ".02", DUZ, "", "+2," & sIens)
            sFileNumber = 90510.0115
            If Not bError Then UpdateFileMan("A", sFileNumber, sCPHDRecordSelected, sEditIens, sIens, sUpdateString)

            '------------------------------------------------------------------
            'Additional Comments
            If sAdditionalComments <> "" Then
                ' With no record id, the method returns here: the comments are not saved and the
                ' form stays open.
                If sCPHDRecordSelected = "" Then Exit Sub
                SaveComments(sCPHDRecordSelected, 90510, sAdditionalComments)
            End If

            ' After an error the form stays open with bFormSaved still False, so the user can
            ' press Save again.
            If Not bError Then
                Me.Close()
            End If
        Catch ex As Exception
            GenericError(ex, "Error Updating CPHAD Record")
        End Try

    End Sub
    ''' <summary>
    ''' Sends record id, file number and comment text joined by P in a single RPC string. The result
    ''' lands in the "FileComments" table and is not checked further here.
    ''' </summary>
    Private Sub SaveComments(ByVal sRec As String, ByVal sFl As String, ByVal sAc As String)
        '-----------------------------------------------------------------------------------
        'Save Additional Comments to file
        Try
            sRPC = "BNI SAVE CPHD COMMENTS^" & sRec & P & sFl & P & sAc
            sOption = "Generic"
            sTablePass = "FileComments"
            CheckTable(sTablePass, sOption, 2)
        Catch ex As Exception
            GenericError(ex, sRPC)
        End Try

    End Sub

    ''' <summary>
    ''' Loads every provider into the "Providers" table, then opens the picker on that table through
    ''' the sTableOver argument instead of the name looked up from file 200.
    ''' </summary>
    Protected Overridable Sub cmdPpa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPpa.Click

        '-------------------------------------------------------------------
        'Pull in all providers available
        sRPC = "BNI GET ALL PROVIDERS^" & P
        sOption = "Generic"
        sTablePass = "Providers"
        CheckTable(sTablePass, sOption, 2)

        '-------------------------------------------------------------------
        'Provider
        DoPopUpSingleLvw(200, "Provider", "Provider", "Provider Selected", Me.lvwPPa, True, True, False, "", True, , , False, False, , sTablePass)
    End Sub


    ''' <summary>
    ''' Picks a general health concern. The pick can then replace the specific health topic and
    ''' switches both Other boxes on or off.
    ''' </summary>
    Private Sub cmdGHC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGHC.Click
        '----------------------------------------------------------------
        'General Health Concern
        sRPC = nsbmxadoss("BNI GENERAL HEALTH CONCERN", , "B", , , 9999999)
        sOption = "Generic"
        sTablePass = "GeneralHealthConcern"
        CheckTable(sTablePass, sOption, 2, True)
        DoPopUpSingleLvw(90511.01, "General Health Concern", "General Health Concern", "General Health Concern Selected", Me.lvwGhc, True, True, False, , True, , , False, False, , sTablePass)

        '------------------------------------------------------------------
        'When we choose a general health concern, resort the sht list
        Dim sSht As String = ""
        ' GetSht is asked with the chosen concern's id. A non-empty reply is an id and a name
        ' separated by R.
        If lvwGhc.Items.Count > 0 Then
            sSht = GetSht(lvwGhc.Items(0).Text)
        End If

        ' An empty reply leaves any earlier topic in place.
        If sSht <> "" Then
            lvwSht.Items.Clear()
            lvwSht.Items.Add(GetPiece(sSht, R, 1))
            lvwSht.Items(0).SubItems.Add(GetPiece(sSht, R, 2))
        End If
        '----------------------------------------------------------------
        If bOtherEnabled Then
            txtGhcO.Enabled = True
            txtShtO.Enabled = True
        Else
            txtGhcO.Enabled = False
            txtShtO.Enabled = False
        End If

    End Sub

    Private Sub cmdSht_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSht.Click
        '------------------------------------------------------------------
        'Specific Health Topic
        '----------------------------------------------------------------
        'Sort out those listed by Ghc
        If lvwGhc.Items.Count > 0 Then
            ' With a concern picked, the "AC" lookup is bounded by that concern's id at both ends,
            ' limiting the topics to that concern. Without one, the full "B" list is offered.
            sRPC = nsbmxadoss("BNI SPECIFIC HEALTH TOPIC", , "AC", lvwGhc.Items(0).Text, lvwGhc.Items(0).Text, 9999999)
        Else
            sRPC = nsbmxadoss("BNI SPECIFIC HEALTH TOPIC", , "B", , , 9999999)
        End If
        sOption = "Generic"
        sTablePass = "SpecificHealthTopic"
        CheckTable(sTablePass, sOption, 2, True)
        DoPopUpSingleLvw(90511.02, "Specific Health Topic", "Specific Health Topic", "Specific Health Topic Selected", Me.lvwSht, True, True, False, , True, , , False, False, , sTablePass)
        '------------------------------------------------------------------
        If bOtherEnabled Then
            ' Only the topic's own Other box follows this pick.
            txtShtO.Enabled = True
        Else
            txtShtO.Enabled = False
        End If

    End Sub

    Private Sub cmdToa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdToa.Click
        '------------------------------------------------------------------
        'Type of Activity
        sRPC = nsbmxadoss("BNI TYPE OF ACTIVITY", , "B", , , 9999999)
        sOption = "Generic"
        sTablePass = "TypeofActivity"
        CheckTable(sTablePass, sOption, 2, True)

        DoPopUpSingleLvw(90511.03, "Type of Activity", "Type of Activity", "Type of Activity Selected", Me.lvwToa, True, True, False, , True, , , False, False, , sTablePass)
        '----------------------------------------------------------------
        If bOtherEnabled Then
            txtToaO.Enabled = True
        Else
            txtToaO.Enabled = False
        End If

    End Sub

    Private Sub cmdGs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGs.Click
        '------------------------------------------------------------------
        'Group Served
        sRPC = nsbmxadoss("BNI GROUP SERVED", , "B", , , 9999999)
        sOption = "Generic"
        sTablePass = "GroupServed"
        CheckTable(sTablePass, sOption, 2, True)
        DoPopUpSingleLvw(90511.04, "Group Served", "Group Served", "Group Served Selected", Me.lvwGs, True, True, False, , True, , , False, False, , sTablePass)

        '----------------------------------------------------------------
        If bOtherEnabled Then
            txtGsO.Enabled = True
        Else
            txtGsO.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Picks the activity setting; its Other flag decides whether a community is needed.
    ''' </summary>
    Private Sub cmdAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAs.Click
        sRPC = nsbmxadoss("BNI ACTIVITY SETTING", , "B", , , 9999999)
        sOption = "Generic"
        sTablePass = "ActivitySetting"
        CheckTable(sTablePass, sOption, 2, True)
        DoPopUpSingleLvw(90511.05, "Activity Setting", "Activity Setting", "Activity Setting Selected", Me.lvwAs, True, True, False, , True, , , False, False, , sTablePass)

        '----------------------------------------------------------------
        If bOtherEnabled Then
            ' When the flag is off, the community list is also cleared, so DoSave neither demands
            ' a community nor sends an old one.
            cmdCom.Enabled = True
        Else
            cmdCom.Enabled = False
            lvwCom.Items.Clear()
        End If

    End Sub

    ''' <summary>
    ''' Offers the site's own communities when there are any. Otherwise it offers the wider
    ''' community list and may add the pick to the site file.
    ''' </summary>
    Private Sub cmdCom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCom.Click
        '-------------------------------------------------------------------------
        'Enter New Community
        Dim bDataReturned As Boolean = False
        ' The button is on because the activity setting asks for a community; the popup's pick
        ' replaces bOtherEnabled with the community's own flag.
        Dim bSettingOther As Boolean = cmdCom.Enabled
        Try
            sRPC = "BNI GET SITE COMMUNITIES^" & sCPHDSiteIEN
            sOption = "Generic"
            sTablePass = "SiteCommunities"
            ' Fills the "SiteCommunities" table for the current site id.
            CheckTable(sTablePass, sOption, 2)
            With dsDataSet.Tables(sTablePass)
                ' With no rows, bDataReturned stays False and the fallback picker below runs
                ' instead.
                If .Rows.Count > 0 Then
                    bDataReturned = True
                    DoPopUpSingleLvw(90511.05, "Communities", "Communities", "Communities Selected", _
                                     Me.lvwCom, True, True, False, , True, , , False, False, , sTablePass)
                End If
            End With
        Catch ex As Exception
            ' An exception also leaves bDataReturned False, which sends the user to the fallback
            ' picker.
            GenericError(ex, sRPC)
        End Try

        ' The picker resets bOtherEnabled, so the button is restored from the state captured
        ' before the pick.
        If bDataReturned Then
            If bSettingOther Then
                cmdCom.Enabled = True
            Else
                cmdCom.Enabled = False
            End If
        Else
            ' The fallback picker uses file 9999999.05 with preload off and no table override.
            ' bNewCommunity makes DoPopUpSingleLvw ask whether to add the pick to the site file.
            bNewCommunity = True
            DoPopUpSingleLvw(9999999.05, "Communities", "Communities", "Communities Selected", Me.lvwCom, True, True, False, , False, , , False, False, )
            If bSettingOther Then
                cmdCom.Enabled = True
            Else
                cmdCom.Enabled = False
            End If
            ' Reset so that later pickers on this form do not offer to add communities.
            bNewCommunity = False
        End If

    End Sub
    ''' <summary>
    ''' Copies its arguments into module-wide variables that frmPopUpTableSingle reads, shows that
    ''' form modally, then reads the outcome back from bSaved and sSelectedItemString.
    ''' </summary>
    Private Sub DoPopUpSingleLvw(ByVal sFileNumber As String, ByVal sPutg As String, _
                            ByVal sPutt As String, ByVal sPuts As String, _
                            Optional ByVal sField As ListView = Nothing, _
                            Optional ByVal bT As Boolean = True, Optional ByVal bO As Boolean = False, _
                            Optional ByVal bSit As Boolean = False, Optional ByVal sSit As String = "", _
                            Optional ByVal bPre As Boolean = True, Optional ByVal sCn As String = "", _
                            Optional ByVal sVl As String = "", Optional ByVal bI As Boolean = False, Optional ByVal bSi As Boolean = False, _
                            Optional ByVal bSien As Boolean = False, _
                            Optional ByVal sTableOver As String = "", Optional ByVal sIndP As String = "", Optional ByVal bDs As Boolean = False)
        ' Reset first, so a cancelled picker or a pick without the flag leaves the Other option
        ' off.
        bOtherEnabled = False
        bOneOnly = bO
        bText = bT

        bSelectedItemTable = bSit
        bPreLoadTable = bPre
        '-----------------------------------------------------------
        'Look up table name by site
        sSelectedItemTable = sSit

        sPopUpTableGroupBoxText = sPutg
        sPopUpTableTitle = sPutt
        sPopUpTableSelectedItems = sPuts

        sColumnName = sCn
        bDisableSearch = bDs
        '-----------------------------------------------------------
        'Look up table name by site
        sTableNameFind = GetTableName(sFileNumber)

        If sTableOver <> "" Then
            sTableNameFind = sTableOver
        End If

        ' ShowDialog blocks until the picker closes; nothing below runs before then.
        Dim frmPopUpTableSingle As New frmPopUpTableSingle
        frmPopUpTableSingle.ShowDialog()
        If bSaved Then
            If sField.Name <> Nothing Then
                sField.Items.Clear()
                ' The whole list is replaced by one item: the id from piece 1 as the hidden Text
                ' and the name from piece 2. This matches DoSave reading only Items(0).
                sField.Items.Add(GetPiece(sSelectedItemString, R, 1))
                sField.Items(0).SubItems.Add(GetPiece(sSelectedItemString, R, 2))

                ' Only a third piece of exactly "1" turns bOtherEnabled on; any other value leaves
                ' it False.
                If GetPiece(sSelectedItemString, R, 3) <> "" Then
                    If GetPiece(sSelectedItemString, R, 3) = "1" Then
                        bOtherEnabled = True
                    End If
                End If

                If bNewCommunity Then
                    Dim Result As String = ""
                    Result = MessageBox.Show("Do you wish to add community " & _
                                    GetPiece(sSelectedItemString, R, 2) & _
                                    " to your Site Parameter file taxonomy?", "Add", _
                                    MessageBoxButtons.YesNo)
                    ' Answering No keeps the pick in the list but adds nothing to the site file.
                    If Result = vbNo Then Exit Sub
                    ' DoSaveCommunity leaves DataMode "Add" and bFormSaved True behind; the record
                    ' itself is still to be saved, in its own mode.
                    Dim sMode As String = DataMode
                    DoSaveCommunity(GetPiece(sSelectedItemString, R, 1), 90512.11101)
                    DataMode = sMode : bFormSaved = False
                End If

            End If
        End If

    End Sub
    ''' <summary>
    ''' Empties the shared comment text before opening the comment dialog, so the dialog starts from
    ''' nothing.
    ''' </summary>
    Protected Sub cmdCmt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        sAdditionalComments = ""
        Dim frmAdditionalComments As New frmAdditionalComments
        frmAdditionalComments.ShowDialog()
    End Sub

    ''' <summary>
    ''' Checks quarter steps as soon as the box loses focus and puts focus back on it. DoSave
    ''' repeats the same check.
    ''' </summary>
    Private Sub txtTs_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTs.LostFocus
        If Not CheckTimeSpent(txtTs.Text) Then
            MessageBox.Show("Time Spent must be in .25 increments", "Required", MessageBoxButtons.OK)
            Me.txtTs.Focus()
            Exit Sub
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Opens the "Enter Activity Record.htm" topic from the help file set on HelpProvider1.
    ''' </summary>
    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        Help.ShowHelp(Me, HelpProvider1.HelpNamespace, _
                      HelpNavigator.Topic, "Enter Activity Record.htm")
    End Sub
End Class
