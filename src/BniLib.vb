' Holds the program's shared state as module-level fields: the BMXNet connection objects,
' selection arrays, patient, visit and report strings, flags, delimiter strings and fonts. Every
' form reads and writes the same instances, so a value set on one form is still there on the next.
' The helper routines open the connection, reset the selection arrays, set the port and context on
' the shared library object, and end the session by closing the connection and exiting. A
' window-search routine walks the desktop z-order through user32 calls, and DisableCloseButton
' uses its result to strip an item from that window's system menu.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports GalvoZa.BMXNet
Module BniLib

    ''' <summary>
    ''' mAdo is declared without New, so a connection object must be assigned to it before this
    ''' runs, or the call raises a NullReferenceException.
    ''' </summary>
    Public Sub mAdoOpen()

        mAdo.Open()

    End Sub

    ''' <summary>
    ''' Resets the shared selection arrays that other forms fill. Because every form reads the same
    ''' arrays, clearing them here affects all of them at once.
    ''' </summary>
    Public Sub CleanGenVars()
        'Initialize the sRecSelect array
        Dim nx As Integer
        Dim ny As Integer
        ' Both loops start at 1, so index 0 of each one-dimensional array, and row 0 and column 0
        ' of sSubSelect, keep whatever they held.
        For nx = 1 To 999
            sRecSelect(nx) = Nothing
            sSortSelect(nx) = Nothing
            sPrintSelect(nx) = Nothing
            For ny = 1 To 99
                sSubSelect(nx, ny) = Nothing
            Next ny
        Next nx

    End Sub

    Public Sub SetIP()
        ' Sets only the port and application context on the shared m object. No address is
        ' assigned here, and the sIPPort field is not read.
        m.MServerPort = 9200
        m.AppContext = "BMXRPC"
    End Sub

    Public Sub MClose()
        ' The Catch has no filter, so any exception from CloseConnection shows the message box
        ' instead of propagating.
        Try
            m.CloseConnection()
        Catch

            MessageBox.Show("Session Has Been Ended", "Session Ended", MessageBoxButtons.OK)

        Finally
            ' Finally runs on both paths, so the shared DataSet's tables are cleared and the
            ' application exits whether or not the close succeeded.
            dsDataSet.Tables.Clear()
            System.Windows.Forms.Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' The user32 declarations pass window and menu handles as 32-bit Integers.
    ''' </summary>
    Public Declare Function GetForegroundWindow Lib "user32" () As Integer
    Public Declare Function GetSystemMenu Lib "user32" (ByVal hWnd As Integer, ByVal bRevert As Boolean) As Integer
    Public Declare Function GetWindow Lib "user32" (ByVal hWnd As Integer, ByVal uCmd As Integer) As Integer
    ''' <summary>
    ''' The ANSI alias copies at most nMaxCount minus one characters plus a terminating null into
    ''' the buffer and returns the count copied.
    ''' </summary>
    Public Declare Function GetWindowText Lib "user32" Alias "GetWindowTextA" (ByVal hWnd As Integer, ByVal lpString As String, ByVal nMaxCount As Integer) As Integer
    Public Declare Function DeleteMenu Lib "user32" (ByVal hMenu As Integer, ByVal uPosition As Integer, ByVal uFlags As Integer) As Boolean

    ''' <summary>
    ''' Returns the handle of the first window, starting at the foreground window and moving down
    ''' the z-order, whose title contains lpstrCaption anywhere. It returns 0 when no window
    ''' matches. For example, searching "Report" returns the handle of a window titled "Monthly
    ''' Report - Edit" if no window above it also contains "Report".
    ''' </summary>
    Public Function ObtainWindowHandle(ByVal lpstrCaption As String) As Integer
        Dim nLenOfWinName As Integer
        Dim hWnd As Integer 'handle to a window
        Dim hWndNext As Integer
        Dim sFrmVar As String
        Dim lpString As String
        Dim retval As Integer
        Const GW_HWNDNEXT = 2 'indicates the next window

        nLenOfWinName = 255

        hWndNext = GetForegroundWindow() 'get handle to active window

        ' GetWindow returns 0 after the last window in the z-order, which ends the walk.
        Do While hWndNext <> 0
            hWnd = hWndNext
            ' A fresh 255-space buffer is made on each pass because GetWindowText writes into the
            ' string it is given.
            lpString = Space(nLenOfWinName)
            retval = GetWindowText(hWnd, lpString, nLenOfWinName)
            sFrmVar = lpString

            ' Windows whose text is blank, or begins with a null character after trimming, are
            ' skipped.
            If Len(Trim(sFrmVar)) <> 0 And Asc(Trim(sFrmVar)) <> 0 Then
                ' Left with the copied length drops the unused padding, so only the real title is
                ' searched. The match is a substring test, not an equality test.
                If InStr(Left(sFrmVar, retval), lpstrCaption) <> 0 Then
                    ObtainWindowHandle = hWnd
                    Exit Function
                End If
            End If

            ' GW_HWNDNEXT moves to the window just below the current one in the z-order.
            hWndNext = GetWindow(hWnd, GW_HWNDNEXT)

        Loop
        ObtainWindowHandle = 0

    End Function

    ''' <summary>
    ''' Finds the window through ObtainWindowHandle and removes an item from that window's system
    ''' menu. Passing False to GetSystemMenu returns the menu in use so that it can be changed.
    ''' </summary>
    Public Sub DisableCloseButton(ByVal sTitleText As String)
        Dim hWnd As Integer
        Dim hSysMenu As Integer

        hWnd = ObtainWindowHandle((sTitleText)) 'get handle to the window
        'we disable the "Close" option in the system men of the form

        hSysMenu = GetSystemMenu(hWnd, False)
        ' The &H400 flag is MF_BYPOSITION, so 6 is a zero-based position in the menu, not a
        ' command identifier.
        DeleteMenu(hSysMenu, 6, &H400)
    End Sub

    ''' <summary>
    ''' Holds a carriage return only, with no line feed.
    ''' </summary>
    Public cRet As Char = Chr(13)

    Public bFormReload As Boolean = False
    Public bSystemAccess As Boolean = True
    Public DataMode As String
    Public sOption As String
    ''' <summary>
    ''' Both strings end in a space, so any text appended to them is already separated by one.
    ''' </summary>
    Public sRead As String = "CMI VIEW "
    Public sWrite As String = "CMI UPDATE "
    Public sHelp As String
    Public sFiscalYearSelected As String
    Public sCRSPick As String
    Public sCyr As String
    Public sCyrF As String
    Public sCyrS As String
    Public sMi As String
    Public sMis As String
    Public bRequireActivitySetting As Boolean = False
    Public bOneOnly As Boolean = False
    Public bPreLoadTable As Boolean = False
    Public bSelectedItemTable As Boolean = False
    Public bText As Boolean = False
    Public bSaved As Boolean = False
    Public sDivisionName As String
    Public PHNMenu As Form

    Public bIndicators As Boolean = False
    Public bSubIndicators As Boolean = False
    Public bSubIndicatorsSelected As Boolean = False
    ''' <summary>
    ''' A bound of 99 gives 100 elements, indexed 0 to 99. The 999-bound arrays below hold 1000.
    ''' </summary>
    Public sIndicators(99) As String
    Public sSubIndicators(99) As String
    Public bFacilities As Boolean = False
    Public sFacilities(999) As String
    Public bFacilitiesSelected As Boolean = False
    Public bIndicatorsSelected As Boolean = False
    Public bPatientList As Boolean = False
    Public sPatientList(99) As String
    Public bPatientListSelected As Boolean = False
    Public sPreviousI As String = ""

    Public bShowIEN As Boolean = False
    Public bDisableSearch As Boolean = False
    Public bError As Boolean = False
    Public bFormSaved As Boolean = False
    Public sIPAddress As String
    Public sIPPort As String = 9201
    Public sMAccess As String
    Public sMVerify As String
    Public sConnectionString As String
    Public sDefaultDirectory As String = "c:\temp\cmi\visual cphd\"   '**30 sep 03
    ''' <summary>
    ''' mAdo and da are Nothing until assigned, unlike m and ml, which are created with New when the
    ''' module initializes.
    ''' </summary>
    Public mAdo As BMXNetConnection
    Public da As BMXNetDataAdapter
    Public sUser As String
    Public sPatstr As String
    Public sPatstat As String
    Public bLoginSuccess As Boolean
    Public bBniVien As Boolean 'Ignore call to BNI Patient once sBniVien has been populated
    Public nGenCtr As Integer 'This counter is divided by 6 to determine which phase (Contact,Appointment,etc) the CPRS Visit form is currently in.
    Public sParentForm As String 'Name of Parent Form
    ''' <summary>
    ''' These hold the stock cursor objects, so setting a form's Cursor to either field swaps it
    ''' without creating a new cursor.
    ''' </summary>
    Public CursorWait As System.Windows.Forms.Cursor = Cursors.WaitCursor
    Public CursorDefault As System.Windows.Forms.Cursor = Cursors.Default
    Public bOtherEnabled As Boolean = False  'set to true when the user selects yes for preparation.
    Public sVmonth As String
    Public sVday As String
    Public sVyear As String
    Public sVhour As String
    Public sVmin As String
    Public sVampm As String
    Public sRvmonth As String
    Public sRvday As String
    Public sRvyear As String
    Public sVacuity As String
    Public sVactivity As String
    Public sVtravel As String
    Public sVLoi As String
    Public sVSvcCat As String
    Public sVLoc As String
    Public sVCln As String
    Public sVProvider As String
    Public sVSProvider As String
    Public sVisitDateSel As String
    Public bfrmEncPick As Boolean
    Public sEncNotes As String
    Public sHsPick As String
    Public sLetterPick As String
    Public sDUZ0 As String
    Public bDUZ0 As Boolean
    Public DUZ As String
    Public DUZ2 As String
    Public DUZ2Location As String
    Public bGrpSave As Boolean
    Public sGrpStat As String
    Public sGrpDisplay As String
    Public sPatSSN As String
    Public sPatName As String
    Public sPatDOB As String
    Public sPatChartNo As String
    Public bPatIEN As Boolean
    Public sPatIEN As String
    Public sPatSex As String
    Public nBniVien As String 'Used to count the number of time PointerWindow procedure is called
    Public sBniVien As String 'Flag used to determine if BNI Patients has been called from BniVien function which is in BniFile
    Public bOK As Boolean
    Public sIEN As String
    Public bMain As Boolean
    Public sFormTerm As String
    Public sVisitDisplayDate As String
    Public sRVisitDisplayDate As String
    Public sReport As String
    Public sReportBeginDate As String
    Public sReportEndDate As String
    Public sReportProvider As String
    Public sHsType As String
    Public sReportPick As String
    Public sRegisterPick As String
    Public sRpmsKeys As String
    Public bRecSelectFirstRun As Boolean = True
    Public bSortSelectFirstRun As Boolean = True
    Public bPrintSelectFirstRun As Boolean = True
    Public bRecRecordsSelected As Boolean = False
    Public bSortRecordsSelected As Boolean = False
    Public bPrintRecordsSelected As Boolean = False
    Public bItemsSelected As Boolean = False
    Public bMenuEnabled As Boolean
    Public sCaller As String
    Public sPackageNameSpace As String
    Public sTaxonomyName As String
    Public sTaxonomyFile As String
    Public sCurrentTaxonomyParentFile As String
    Public sBMXADOSSCall As String
    Public sGenRetItemType As String = ""
    Public sRPC As String
    Public sTablePass As String
    Public sReturnValueString As String
    Public sPopUpTableGroupBoxText As String
    Public sPopUpTableTitle As String
    Public sPopUpTableSelectedItems As String
    Public sTableNameFind As String
    Public pc As PropertyCollection
    Public sMoreData As String
    Public sSelectedItemString As String
    Public sSiteParameterPick As String
    Public sSitePicked As String
    Public sCommunityTaxonomyPicked As String
    Public sGenericSelectorTitle As String
    Public sSelectedItemTable As String
    Public sColumnName As String
    Public sRPMSOptionName As String
    Public sReportIEN As String
    Public sValue As String
    Public sIndicatorPassedIn As String
    Public sTaxChkRtn As String
    Public sAreaReport As String
    Public sReturnStringValue As String
    Public bXbuttonClicked As Boolean
    Public bCancelButton As Boolean
    Public bShowCancelButton As Boolean
    Public sBniPatients As String
    Public bOverride As Boolean
    Public sLookupCrossReference As String
    Public bInitialSave As Boolean
    Public bAllowedToSeeAllCPHDRecords As Boolean
    ''' <summary>
    ''' MClose clears this DataSet's tables when the session ends, and every form shares the same
    ''' instance.
    ''' </summary>
    Public dsDataSet As New DataSet("dsData")
    Public dsExportDataSet As New DataSet("dsExportData")
    Public sCPHDRecordSelected As String
    Public sDateofActivity As String
    Public sDateCreated As String
    Public sCreatedBy As String
    Public sLastEditBy As String
    Public sDateLastEdit As String
    Public sLocationWhereOccurred As String
    Public sLocation As String
    Public sPersonPerformingActivity As String
    Public sTotalTimeSpent As String
    Public sGeneralHealthConcern As String
    Public sSpecificHealthTopic As String
    Public sTypeofActivity As String
    Public sGroupServed As String
    Public sActivitySetting As String
    Public sCommunity As String
    Public sTravelTime As String
    Public sNumberServed As String
    Public sRecordMonth As String
    Public sRecordYear As String
    Public sOtherGHC As String
    Public sOtherSHT As String
    Public sOtherToa As String
    Public sOtherGs As String
    Public sCPHDSiteIEN As String
    Public sCPHDSiteName As String
    Public sCPHDUserIEN As String
    Public sCPHDUserName As String
    Public sGroupPersons As String
    Public sAdditionalComments As String
    ''' <summary>
    ''' sDelim holds the same "|" as P below, so the two are interchangeable as field separators.
    ''' </summary>
    Public sDelim As String = "|"
    Public sGenRetSortSelect As String
    Public sPrintItemOn As String
    Public sPrintItemSCw As String
    Public sPrintItemCw As String
    Public sSortSelected As String
    Public sSortSelectedText As String
    Public sWordVersion As String


    ''' <summary>
    ''' These arrays are indexed 0 to 999, but CleanGenVars resets only 1 to 999.
    ''' </summary>
    Public sRecSelect(999) As String
    Public sSortSelect(999) As String
    Public sPrintSelect(999) As String
    ''' <summary>
    ''' A 1000 by 100 grid. CleanGenVars clears rows 1 to 999 and columns 1 to 99 of it.
    ''' </summary>
    Public sSubSelect(999, 99) As String
    Public sSelectionOn As String
    Public sSelectionOnText As String


    ''' <summary>
    ''' Single-character separator strings shared by every caller. Each is an ordinary variable, so
    ''' assigning one changes it everywhere.
    ''' </summary>
    Public U As String = "^"
    Public P As String = "|"
    Public R As String = "~"
    Public C As String = ","
    Public A As String = "*"
    '----- Visual CPHAD 1.0.2303+ -----
    '   Persistent BmxNet ConnectInfo and Lib
    Public m As New BMXNetLib
    Public ml As New BMXNetConnectInfo

    ''' <summary>
    ''' Each font is created once when the module initializes and shared by every form. Disposing
    ''' one would break any control still using it.
    ''' </summary>
    Public fFont10r As New System.Drawing.Font("Times New Roman", 10, FontStyle.Regular)
    Public fFont12r As New System.Drawing.Font("Times New Roman", 12, FontStyle.Regular)
    Public fFont14r As New System.Drawing.Font("Times New Roman", 14, FontStyle.Regular)
    Public fFont16r As New System.Drawing.Font("Times New Roman", 16, FontStyle.Regular)
    Public fFont10b As New System.Drawing.Font("Times New Roman", 10, FontStyle.Bold)
    Public fFont12b As New System.Drawing.Font("Times New Roman", 12, FontStyle.Bold)
    Public fFont14b As New System.Drawing.Font("Times New Roman", 14, FontStyle.Bold)
    Public fFont16b As New System.Drawing.Font("Times New Roman", 16, FontStyle.Bold)
    Public fAFont10r As New System.Drawing.Font("Arial", 10, FontStyle.Regular)
    Public fAFont12r As New System.Drawing.Font("Arial", 12, FontStyle.Regular)
    Public fAFont14r As New System.Drawing.Font("Arial", 14, FontStyle.Regular)
    Public fAFont16r As New System.Drawing.Font("Arial", 16, FontStyle.Regular)
    Public fAFont10b As New System.Drawing.Font("Arial", 10, FontStyle.Bold)
    Public fAFont12b As New System.Drawing.Font("Arial", 12, FontStyle.Bold)
    Public fAFont14b As New System.Drawing.Font("Arial", 14, FontStyle.Bold)
    Public fAFont16b As New System.Drawing.Font("Arial", 16, FontStyle.Bold)
    Public fAFont8i As New System.Drawing.Font("Arial", 8, FontStyle.Italic)
End Module
