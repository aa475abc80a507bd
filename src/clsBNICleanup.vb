#Region "Change Log"
'  824 - 04/08/2010 - Background Reports
'  1099 - 06/09/2010 - TravelTime variable in BniCleanup.vb not being reset
' - 23batch - Adds Other choice to GHCS menu
#End Region ' Change Log
''' <summary>
''' Shared reset routines only; the class keeps no state and sets module-level values back to empty
''' strings, False or zero.
''' </summary>
Public Class clsBNICleanup
#Region "CleanUp Variables"
    ''' <summary>
    ''' Clears patient and group values, then always clears the visit values too, so a patient reset
    ''' never leaves a visit selected.
    ''' </summary>
    Public Shared Sub CleanupVariables()
        sPatstr = ""        'patient ssn-last 4 of ssn
        sPatstat = ""       'status (active, protected, etc.)
        nGenCtr = 0         'counter for general use
        sPatSSN = ""            'ssn
        sPatName = ""           'name
        sPatDOB = ""            'date of birth
        sPatChartNo = ""    'chart number
        bPatIEN = False         'is ien loaded?
        sPatIEN = ""            'patient ien
        sPatSex = ""            'gender
        bGrpSave = False        'did they do a group save (sbmxadoss)
        sGrpStat = ""       'status (active, inactive, etc.)
        sGrpDisplay = ""   'what to display on group greeting func
        ' Visit values are cleared last; nGenCtr is zeroed again there.
        CleanUpVisitVariables()
    End Sub
    Public Shared Sub CleanUpVisitVariables()
        nGenCtr = 0            'generic counter used by everyone
        sVisitDateSel = ""      'visit date selected
        ' nBniVien is a string set to "0", unlike the other IEN values here, which are cleared to
        ' "".
        nBniVien = "0"          'ien of file 90002
        bBniVien = False        'is there a current visit ien
        sBniVien = ""           'current visit ien
        sVacuity = ""           'vacuity
        sVactivity = ""         'vactivity name
        sVtravel = ""           'travel time
        sVLoi = ""              'principle dx
        sVSvcCat = ""
        sVLoc = ""
        sVProvider = ""
        sVSProvider = ""
        sVisitDisplayDate = ""  'formatted date and description of visit for display
        sRVisitDisplayDate = "" 'formatted date and description of visit for right click menu
        sVmonth = ""
        sVday = ""
        sVyear = ""
        sVhour = ""
        sVmin = ""
        sVampm = ""
        sRvmonth = ""
        sRvday = ""
        sRvyear = ""
        sEncNotes = ""          'encounter notes
        sHsPick = ""            'which file's records contain the patient
        bfrmEncPick = False     'popup value for encounter selection window
        sLocation = ""
        sIEN = ""               'pieced ien
    End Sub
    ''' <summary>
    ''' Only the date range and provider are cleared; no other report value is touched.
    ''' </summary>
    Public Shared Sub CleanupReportVariables()

        'cphd Reporting variables
        sReportBeginDate = ""               'reporting date range begin date
        sReportEndDate = ""
        sReportProvider = ""

    End Sub
    ''' <summary>
    ''' Clears every value shown in an activity record, including sLocation, which
    ''' CleanUpVisitVariables also clears, and sets bOtherEnabled back to False.
    ''' </summary>
    Public Shared Sub CleanCPHDRecordVariables()
        'Various variables displayed in the CPHD Activity Record
        sCPHDRecordSelected = ""
        sDateofActivity = ""
        sDateCreated = ""
        sCreatedBy = ""
        sLastEditBy = ""
        sDateLastEdit = ""
        sLocationWhereOccurred = ""
        sLocation = ""
        sPersonPerformingActivity = ""
        sTotalTimeSpent = ""
        sGeneralHealthConcern = ""
        sSpecificHealthTopic = ""
        sTypeofActivity = ""
        sGroupServed = ""
        sActivitySetting = ""
        sCommunity = ""
        sTravelTime = ""
        sNumberServed = ""
        sRecordMonth = ""
        sRecordYear = ""
        sOtherGHC = ""
        sOtherSHT = ""
        sOtherToa = ""
        sOtherGs = ""
        sCPHDSiteIEN = ""
        sCPHDSiteName = ""
        sCPHDUserIEN = ""
        sCPHDUserName = ""
        sAdditionalComments = ""
        sGroupPersons = ""
        bOtherEnabled = False

    End Sub
#End Region

End Class
