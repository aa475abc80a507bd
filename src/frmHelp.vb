''' <summary>
''' On load, the form reads the help code that BniLib.sHelp holds, maps it to a topic title, and
''' passes that title to Help, which builds an .htm path from it and shows the page in the rtbHelp
''' browser control. The code is read only in the Load handler, so it must be set before the form
''' opens. A code with no matching branch leaves the control blank and shows no message.
''' </summary>
Public Class frmHelp

    Private Sub frmHelp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If BniLib.sHelp = "GS" Then
            Call Help("Getting Started")
        ElseIf BniLib.sHelp = "AR" Then
            Call Help("Enter Activity Record")
        ElseIf BniLib.sHelp = "GAR" Then
            Call Help("Group Activity Record")
        ElseIf BniLib.sHelp = "RGR" Then
            Call Help("CPHAD General Retrieval")
        ElseIf BniLib.sHelp = "RPPA" Then
            Call Help("Time Spent by Person Performing Activity")
        ElseIf BniLib.sHelp = "RPHC" Then
            Call Help("Time Spent by Public Health Concern")
        ElseIf BniLib.sHelp = "RSHT" Then
            Call Help("Time Spent by Specific Health Topic")
        ElseIf BniLib.sHelp = "RTOA" Then
            Call Help("Time Spent by Type of Activity")
        ElseIf BniLib.sHelp = "RACT" Then
            Call Help("Time Spent by Activity Setting")
        ElseIf BniLib.sHelp = "RGPRA" Then
            Call Help("Time Spent by GPRA Elements")
        ElseIf BniLib.sHelp = "RDOA" Then
            Call Help("Time Spent by Date of Activity")
        ElseIf BniLib.sHelp = "TL" Then
            Call Help("Table Listing")
        ElseIf BniLib.sHelp = "ESP" Then
            Call Help("Edit Site Parameters")
        End If
    End Sub

    Private Sub Help(ByVal sFile As String)
        ' For example, code "GS" gives c:\program files\GalvoZa\Visual CPHAD\BNI Getting
        ' Started.htm; the folder is fixed and does not follow the install location.
        Dim sLn As String = "c:\program files\GalvoZa\Visual CPHAD\BNI " & sFile & ".htm"

        Try
            ' Drops and link clicks are blocked so that the page loaded here stays in the control.
            rtbHelp.AllowWebBrowserDrop = False
            rtbHelp.AllowNavigation = False
            rtbHelp.Url = New System.Uri(sLn)
        Catch ex As Exception
            ' The message shows the full path that was built, which is useful when the fixed
            ' folder does not match where the files actually are.
            MessageBox.Show("Error Opening File: " & sLn, "Error", MessageBoxButtons.OK)
        End Try
    End Sub
End Class
