''' <summary>
''' The Time Spent reports: a date range and an output format, then the report named by the code
''' in sReportPick is queued on the server.
''' </summary>
Public Class frmReportBeginEndDate

    Private Sub frmReportBeginEndDate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        clsBNICleanup.CleanupReportVariables()
        cbOutput.SelectedIndex = 0
        If sReportPick = "PHC" Then
            Text = "Time Spent by Public Health Concern"
        ElseIf sReportPick = "SHT" Then
            Text = "Time Spent by Specific Health Topic"
        ElseIf sReportPick = "TOA" Then
            Text = "Time Spent by Type of Activity"
        ElseIf sReportPick = "ACS" Then
            Text = "Time Spent by Activity Setting"
        ElseIf sReportPick = "GPE" Then
            Text = "Time Spent by GPRA Elements"
        ElseIf sReportPick = "TSD" Then
            Text = "Time Spent by Date of Activity"
        ElseIf sReportPick = "PPA" Then
            Text = "Time Spent by Person Performing Activity"
        End If
    End Sub

    ''' <summary>
    ''' Sets sReportProvider, the person the report is limited to ("" for all); False stops the
    ''' report.
    ''' </summary>
    Protected Overridable Function CheckProvider() As Boolean
        sReportProvider = ""
        Return True
    End Function

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        If dtpBegin.Value.Date > dtpEnd.Value.Date Then
            MessageBox.Show("Begin Date must be before End Date", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If Not CheckProvider() Then Exit Sub
        sReportBeginDate = VBDateConvertertoIFM(GetPiece(CStr(dtpBegin.Value), " ", 1, ""))
        sReportEndDate = VBDateConvertertoIFM(GetPiece(CStr(dtpEnd.Value), " ", 1, ""))
        QueueReport(BuildReportRPC("BNI CPHAD REPORT", sReportPick, cbOutput.Text, sReportBeginDate, sReportEndDate, "", "", sReportProvider))
        Close()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub
End Class
