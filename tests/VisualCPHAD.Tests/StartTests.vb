''' <summary>
''' Start, sign-on, About and Exit, from frmMain as the program starts it.
''' </summary>
<Collection("UI")>
Public Class StartTests

    <Fact>
    Public Sub SignOnShowsTheMenuAndExitEndsTheProgram()
        Dim oMenu As New List(Of String)
        Dim oTables As New List(Of String)
        Dim oDriver As New Driver()
        ' Codes typed in lower case still sign on.
        oDriver.SignOn("nurse1", "nurse1pw") _
            .Answer("Visual CPHAD", Sub(f)
                                        ' Records the root node, then each top-level entry with
                                        ' its count of child nodes.
                                        Dim tvw As TreeView = Driver.Find(Of TreeView)(f, "tvwMenu")
                                        oMenu.Add(tvw.Nodes(0).Text)
                                        For Each oNode As TreeNode In tvw.Nodes(0).Nodes
                                            oMenu.Add(oNode.Text & "(" & oNode.Nodes.Count & ")")
                                        Next
                                        ' Counts which of the four tables hold rows at sign-on;
                                        ' all four are expected to.
                                        oTables.AddRange(New String() {"Files", "GenRet", "SiteParameters", "SiteParametersAll"}.Where(Function(t) BniLib.dsDataSet.Tables(t).Rows.Count > 0))
                                        ' An empty left.txt is written to the default directory,
                                        ' and after exit it must be gone.
                                        IO.File.WriteAllText(BniLib.sDefaultDirectory & "left.txt", "")
                                    End Sub) _
            .Answer("Visual CPHAD", Sub(f) Driver.PressItem(f, "tsbExit")) _
            .Reply("Are You Sure You Want to Exit?", "No") _
            .ExitProgram() _
            .Run(Function() New frmMain)
        ' Take(6) limits the check to the root and the first five entries, of which only the
        ' reports entry has children, 8 of them.
        Assert.Equal(New String() {"CPHAD System", "Enter Activity Record(0)", "Group Activity Entry(0)", "CPHAD Reports(8)", "Table Listing(0)", "Edit Site Parameters(0)"}, oMenu.Take(6))
        Assert.Equal(4, oTables.Count)
        Assert.False(IO.File.Exists(BniLib.sDefaultDirectory & "left.txt"))
        ' Answering No to the exit question keeps the program running until ExitProgram ends it.
        ' After the run the connection is closed.
        Assert.False(BniLib.ml.Connected)
        ' DUZ and DUZ2 keep the user number 1 and the division 101 after the program ends.
        Assert.Equal("1", BniLib.DUZ)
        Assert.Equal("101", BniLib.DUZ2)
    End Sub

    <Fact>
    Public Sub WrongCodesAreRefusedAndASecondTrySignsOn()
        Dim oDriver As New Driver()
        ' The first attempt is refused with a message, and the sign-on form comes back for a
        ' second try.
        oDriver.SignOn("NURSE1", "WRONG") _
            .Reply("Login Error, Please Try Again") _
            .SignOn("NURSE1", "NURSE1PW") _
            .ExitProgram() _
            .Run(Function() New frmMain)
        ' The first recorded message carries the server's reason for the refusal.
        Assert.Contains("Not a valid ACCESS CODE/VERIFY CODE pair.", oDriver.Messages(0))
    End Sub

    <Fact>
    Public Sub CancelEndsTheProgram()
        Dim oDriver As New Driver()
        ' Cancelling sign-on ends the program after the message, so no ExitProgram step follows.
        oDriver.Answer("RPMS Sign On", Sub(f) Driver.Press(f, "cmdCancel")) _
            .Reply("You must login first, Exiting") _
            .Run(Function() New frmMain)
    End Sub

    <Fact>
    Public Sub AUserWithoutTheKeyIsTurnedAway()
        Dim oDriver As New Driver()
        ' Without the security key the program stops after the message, with no menu shown.
        oDriver.SignOn("CLERK1", "CLERK1PW") _
            .Reply("You Do Not Hold the Security Key for the CPHAD System") _
            .Run(Function() New frmMain)
    End Sub

    <Fact>
    Public Sub AUserWithTwoDivisionsPicksOneAndTheSiteDefaultsToIt()
        Dim sSite As String = ""
        Dim oDriver As New Driver()
        oDriver.SignOn("MGR1", "MGR1PW") _
            .Answer("Select Division", Sub(f)
                                           ' Index 1 picks the second division, 102, which then is
                                           ' the first site offered.
                                           Driver.Find(Of ListBox)(f, "lstDivision").SelectedIndex = 1
                                           Driver.Press(f, "cmdOK")
                                       End Sub) _
            .Menu("Enter Activity Record") _
            .Answer("Select Site/User", Sub(f)
                                            sSite = Driver.Rows(f, "lvwSite")(0)
                                            ' Closing without picking a site is refused with the
                                            ' message below.
                                            f.Close()
                                        End Sub) _
            .Reply("You Must Select a Site") _
            .ExitProgram() _
            .Run(Function() New frmMain)
        Assert.Equal("102|NORTH FIELD CLINIC", sSite)
    End Sub

    <Fact>
    Public Sub AboutShowsTheAssemblysTitleProductAndVersion()
        Dim sAbout As String = ""
        Dim oDriver As New Driver()
        oDriver.SignOn("NURSE1", "NURSE1PW") _
            .Answer("Visual CPHAD", Sub(f) Driver.PressItem(f, "tsbAbout")) _
            .Answer("About Visual CPHAD", Sub(f)
                                              ' The product name and version label are read
                                              ' together and compared after the run.
                                              sAbout = Driver.Find(Of Label)(f, "LabelProductName").Text & "|" & Driver.Find(Of Label)(f, "LabelVersion").Text
                                              Driver.Press(f, "OKButton")
                                          End Sub) _
            .ExitProgram() _
            .Run(Function() New frmMain)
        Assert.Equal("Visual CPHAD|Version 1.0.2303.0", sAbout)
    End Sub
End Class
