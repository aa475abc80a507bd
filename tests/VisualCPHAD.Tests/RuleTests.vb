''' <summary>
''' The shared rules the jobs rest on: pieces, FileMan dates, time spent, the table loads, the
''' update reply, the file to table map and paged reads.
''' </summary>
<Collection("UI")>
Public Class RuleTests

    <Fact>
    Public Sub GetPieceCountsPiecesFromOne()
        ' Pieces count from 1, so the second piece of "1.25" split on "." is "25".
        Assert.Equal("25", clsRPMSFunction.GetPiece("1.25", ".", 2))
        ' With an end piece given, pieces 2 through 3 come back joined by the same delimiter.
        Assert.Equal("b~c", clsRPMSFunction.GetPiece("a~b~c~d", "~", 2, 3))
        ' Asking for a piece past the last one gives an empty string rather than an error.
        Assert.Equal("", clsRPMSFunction.GetPiece("a~b", "~", 3))
    End Sub

    <Fact>
    Public Sub FileManDatesConvertBothWays()
        ' FileMan keeps the year minus 1700 in the first three digits. So 2023 gives 323, then
        ' month 03 and day 05 follow, making 3230305.
        Assert.Equal("3230305", clsRPMSDate.VBDateConvertertoIFM("3/5/2023"))
        ' On the way back the time after the point is dropped, and month and day get leading
        ' zeros.
        Assert.Equal("03/05/2023", clsRPMSDate.IFMtoVBDateConverter("3230305.1430"))
        ' The hour goes into 24-hour form after the point: 2 PM becomes 14, so the result ends in
        ' .1430.
        Assert.Equal("3230305.1430", clsRPMSDate.ConvertToFMDT("March", "5", "2023", "2", "30", "PM"))
        ' 12 AM is hour 00, so 12:30 AM is stored as .0030.
        Assert.Equal("3230305.0030", clsRPMSDate.ConvertToFMDT("March", "5", "2023", "12", "30", "AM"))
        ' Each time becomes HHMMSS in 24-hour form. 12 PM stays 12, 12 AM becomes 00, 9 gains a
        ' leading zero, and a time already in 24-hour form passes through unchanged.
        Assert.Equal({"143015", "120500", "000500", "090500", "143015"}, From s In {"2:30:15 PM", "12:05:00 PM", "12:05:00 AM", "9:05:00 AM", "14:30:15"} Select clsRPMSDate.VBtoIFMTime(s))
        clsRPMSDate.ConvertToVBNDate("Mar 05, 2023")
        ' ConvertToVBNDate hands its result back through the shared BniLib.sVisitDisplayDate.
        ' There the month has no leading zero but the day keeps one.
        Assert.StartsWith("3/05/2023", BniLib.sVisitDisplayDate)
    End Sub

    <Fact>
    Public Sub TimeSpentGoesInQuarterHours()
        ' Whole hours and quarter hours pass, written with one or two decimal places.
        Assert.True({"1", "1.25", "2.5", "2.50", "3.75"}.All(Function(s) clsRPMSFunction.CheckTimeSpent(s)))
        ' A fraction that is not a quarter hour is refused.
        Assert.False(clsRPMSFunction.CheckTimeSpent("1.3"))
    End Sub

    <Fact>
    Public Sub FileTableMapComparesNumbersAsNumbers()
        Assert.Equal("AllCom", clsRPMSFunction.FileTableMap("9999999.05"))
        ' "60.0" finds the entry for file 60, so the match is by numeric value and not by text.
        Assert.Equal("AllLab", clsRPMSFunction.FileTableMap("60.0"))
        ' A file with no table in the map gives an empty string.
        Assert.Equal("", clsRPMSFunction.FileTableMap("90510"))
    End Sub

    ''' <summary>
    ''' Signed on: a check of the connection leaves the program running; CheckTable reloads a table
    ''' that is there, with or without "2"; LookForError reads the update's Error column, where a
    ''' message is a failure; a paged read hands back the seed of the next page in fmSeed; a failed
    ''' check of a user's rights takes the right to see all records away.
    ''' </summary>
    <Fact>
    Public Sub TablesLoadReloadAndPageThroughTheServer()
        ' These lists collect results inside the signed-on session and are checked only after Run
        ' returns.
        Dim oCounts As New List(Of Integer)
        Dim oErrors As New List(Of String)
        Dim oPages As New List(Of String)
        Dim oDriver As New Driver()
        oDriver.SignOn("NURSE1", "NURSE1PW") _
            .Answer("Visual CPHAD", Sub(f)
                                        clsRPMSData.CheckConnection(BniLib.ml)
                                        BniLib.sRPC = "BNI GET SITE USERS^101"
                                        BniLib.sTablePass = "Users101"
                                        ' The table is loaded three times. The count stays at 2
                                        ' each time, which shows a reload replaces the rows
                                        ' instead of adding to them.
                                        For Each sOverride As String In {"", "", "2"}
                                            clsRPMSData.CheckTable(BniLib.sTablePass, "Generic", sOverride)
                                            oCounts.Add(BniLib.dsDataSet.Tables("Users101").Rows.Count)
                                        Next
                                        ' The update to record 99 is expected to fail and the one
                                        ' to record 2 to succeed. The asserted results are True
                                        ' with an empty return value, then False with 2.
                                        For Each sIens As String In {"99,", "2,"}
                                            clsRPMSData.UpdateFileMan("E", "90510", "", "", sIens, clsRPMSFunction.BuildUpdateString("", "90510", ".09", "2.5"))
                                            oErrors.Add(clsRPMSFunction.LookForError(BniLib.sTablePass) & ":" & BniLib.sReturnStringValue)
                                        Next
                                        ' Putting a message into the Error column by hand shows
                                        ' that LookForError treats any message there as a failure.
                                        BniLib.dsDataSet.Tables("FileData").Rows(0)("Error") = "ENTRY LOCKED"
                                        oErrors.Add(clsRPMSFunction.LookForError("FileData"))
                                        ' An empty seed reads the first page, 10 rows handed back
                                        ' with seed 10. Seed 10 then reads the last 3 rows, which
                                        ' come back with fmSeed 0.
                                        For Each sSeed As String In {"", "10"}
                                            Dim oAdapter As New GalvoZa.BMXNet.BMXNetDataAdapter
                                            oAdapter.SelectCommand = New GalvoZa.BMXNet.BMXNetConnection(BniLib.ml.bmxNetLib).CreateCommand()
                                            oAdapter.SelectCommand.CommandText = clsRPMSFunction.MakeBMXADOSS(BniLib.sRead, "COMMUNITY", sSeed, "B", "SAN", "SANZ", "10")
                                            Dim ds As New DataSet
                                            oAdapter.Fill(ds)
                                            oPages.Add(ds.Tables(0).Rows.Count & ":" & ds.Tables(0).ExtendedProperties("fmSeed") & ":" & ds.Tables(0).Rows(0)("COMMUNITY"))
                                        Next
                                        ' The flag is set to True first, so the False read back in
                                        ' the next step can only come from the failed check.
                                        BniLib.bAllowedToSeeAllCPHDRecords = True
                                        clsBNIRPMSData.CheckUserAllRecords("1", "101")
                                    End Sub) _
            .Reply("Error Processing Command: BNI CHECK USER ALL RECORDS^1|101") _
            .Answer("Visual CPHAD", Sub(f) oErrors.Add(BniLib.bAllowedToSeeAllCPHDRecords)) _
            .ExitProgram() _
            .Run(Function() New frmMain)
        Assert.Equal({2, 2, 2}, oCounts)
        Assert.Equal({"True:", "False:2", "True", "False"}, oErrors)
        ' Each entry is the row count, the returned seed and the first community, for the first
        ' page and then the second.
        Assert.Equal({"10:10:SAN ANTONIO", "3:0:SAN PATRICIO"}, oPages)
    End Sub
End Class
