''' <summary>
''' Converts dates and times between display text and FileMan-style strings, where the year minus
''' 1700 is followed by a two-digit month and day and, for date-times, a "." and a four-digit
''' hour-and-minute part. The ConvertToFMD* methods build that form from separate parts: the plain
''' versions take full month names, as returned by FullMonthConvert, and the "N" versions take month
''' numbers. ConvertFullFMDT splits a "m/d/yyyy h:mm:ss AM" timestamp and hands the parts to
''' ConvertToFMDTN. ConvertToVBNDate returns nothing; it writes its results into shared BniLib
''' fields that other code reads. The remaining methods convert single values in either direction
''' and keep no state of their own.
''' </summary>
Public Class clsRPMSDate
    ''' <summary>
    ''' Example: "March", "5", "2023", "5", "30", "PM" gives "3230305.1730".
    ''' </summary>
    Public Shared Function ConvertToFMDT(ByVal BNIMon As String, ByVal BNIDay As String, ByVal BNIYear As String, ByVal BNIHour As String, ByVal BNIMin As String, ByVal BNIAmpm As String) As String

        Dim BNImonth As String = Nothing
        Dim BNIdate As String = Nothing
        Dim BNItime As String = Nothing

        ' Names must match exactly, including case; any other value leaves BNImonth as Nothing,
        ' which concatenates as an empty string.
        If BNIMon = "January" Then
            BNImonth = "01"
        ElseIf BNIMon = "February" Then
            BNImonth = "02"
        ElseIf BNIMon = "March" Then
            BNImonth = "03"
        ElseIf BNIMon = "April" Then
            BNImonth = "04"
        ElseIf BNIMon = "May" Then
            BNImonth = "05"
        ElseIf BNIMon = "June" Then
            BNImonth = "06"
        ElseIf BNIMon = "July" Then
            BNImonth = "07"
        ElseIf BNIMon = "August" Then
            BNImonth = "08"
        ElseIf BNIMon = "September" Then
            BNImonth = "09"
        ElseIf BNIMon = "October" Then
            BNImonth = "10"
        ElseIf BNIMon = "November" Then
            BNImonth = "11"
        ElseIf BNIMon = "December" Then
            BNImonth = "12"
        End If

        BNIdate = BNIDay
        If Len(BNIDay) = 1 Then
            BNIdate = "0" + BNIDay
        End If

        If Len(BNIHour) = 1 Then
            BNIHour = "0" + BNIHour
        End If

        ' And does not short-circuit, so both tests convert the hour to a number whatever the
        ' AM/PM value is; the hour must therefore be numeric text.
        If BNIAmpm = "AM" And BNIHour = 12 Then
            BNIHour = "00"
        End If

        If BNIAmpm = "PM" And BNIHour < 12 Then
            ' A string plus a number is numeric addition here, so "05" becomes 17, which is stored
            ' back as the text "17".
            BNIHour = BNIHour + 12
        End If

        ' Both operands are strings, so + concatenates, as in "17" and "30" giving "1730". Minutes
        ' are appended as given, so callers supply two digits.
        BNItime = BNIHour + BNIMin

        ' The year text is converted for the subtraction, so "2023" gives 323, and & then joins
        ' the parts.
        Return BNIYear - 1700 & BNImonth & BNIdate & "." & BNItime

    End Function
    ''' <summary>
    ''' Date-only form of ConvertToFMDT; "March", "5", "2023" gives "3230305".
    ''' </summary>
    Public Shared Function ConvertToFMD(ByVal BNIMon As String, ByVal BNIDay As String, ByVal BNIYear As String) As String

        Dim BNImonth As String = Nothing

        If BNIMon = "January" Then
            BNImonth = "01"
        ElseIf BNIMon = "February" Then
            BNImonth = "02"
        ElseIf BNIMon = "March" Then
            BNImonth = "03"
        ElseIf BNIMon = "April" Then
            BNImonth = "04"
        ElseIf BNIMon = "May" Then
            BNImonth = "05"
        ElseIf BNIMon = "June" Then
            BNImonth = "06"
        ElseIf BNIMon = "July" Then
            BNImonth = "07"
        ElseIf BNIMon = "August" Then
            BNImonth = "08"
        ElseIf BNIMon = "September" Then
            BNImonth = "09"
        ElseIf BNIMon = "October" Then
            BNImonth = "10"
        ElseIf BNIMon = "November" Then
            BNImonth = "11"
        ElseIf BNIMon = "December" Then
            BNImonth = "12"
        End If

        If Len(BNIDay) = 1 Then
            BNIDay = "0" + BNIDay
        End If

        Return BNIYear - 1700 & BNImonth & BNIDay

    End Function
    ''' <summary>
    ''' Same steps as ConvertToFMDT, but the month arrives as a number and is zero-padded, so "3"
    ''' becomes "03".
    ''' </summary>
    Public Shared Function ConvertToFMDTN(ByVal BNIMon As String, ByVal BNIDay As String, ByVal BNIYear As String, ByVal BNIHour As String, ByVal BNIMin As String, ByVal BNIAmpm As String) As String

        Dim BNImonth As String
        Dim BNIdate As String
        Dim BNItime As String

        If Len(BNIMon) = 1 Then
            BNImonth = "0" & BNIMon
        Else
            BNImonth = BNIMon
        End If

        BNIdate = BNIDay
        If Len(BNIDay) = 1 Then
            BNIdate = "0" + BNIDay
        End If

        If Len(BNIHour) = 1 Then
            BNIHour = "0" + BNIHour
        End If

        If BNIAmpm = "AM" And BNIHour = 12 Then
            BNIHour = "00"
        End If

        If BNIAmpm = "PM" And BNIHour < 12 Then
            BNIHour = BNIHour + 12
        End If

        BNItime = BNIHour + BNIMin

        Return BNIYear - 1700 & BNImonth & BNIdate & "." & BNItime
    End Function
    ''' <summary>
    ''' Date-only form with a numeric month; "3", "5", "2023" gives "3230305".
    ''' </summary>
    Public Shared Function ConvertToFMDN(ByVal BNIMon As String, ByVal BNIDay As String, ByVal BNIYear As String) As String
        Dim BNImonth As String

        If Len(BNIMon) = 1 Then
            BNImonth = "0" & BNIMon
        Else
            BNImonth = BNIMon
        End If


        If Len(BNIDay) = 1 Then
            BNIDay = "0" + BNIDay
        End If

        Return BNIYear - 1700 & BNImonth & BNIDay
    End Function

    ''' <summary>
    ''' Accepts only the exact three-letter, case-sensitive abbreviations; anything else returns
    ''' Nothing.
    ''' </summary>
    Public Shared Function FullMonthConvert(ByVal Month As String) As String
        Dim FullMonth As String = Nothing
        If Month = "Jan" Then
            FullMonth = "January"
        ElseIf Month = "Feb" Then
            FullMonth = "February"
        ElseIf Month = "Mar" Then
            FullMonth = "March"
        ElseIf Month = "Apr" Then
            FullMonth = "April"
        ElseIf Month = "May" Then
            FullMonth = "May"
        ElseIf Month = "Jun" Then
            FullMonth = "June"
        ElseIf Month = "Jul" Then
            FullMonth = "July"
        ElseIf Month = "Aug" Then
            FullMonth = "August"
        ElseIf Month = "Sep" Then
            FullMonth = "September"
        ElseIf Month = "Oct" Then
            FullMonth = "October"
        ElseIf Month = "Nov" Then
            FullMonth = "November"
        ElseIf Month = "Dec" Then
            FullMonth = "December"
        End If
        FullMonthConvert = FullMonth
    End Function
    ''' <summary>
    ''' The numbers are stored as unpadded text "1" to "12", which suits the m/d/yyyy display built
    ''' by ConvertToVBNDate. Unknown abbreviations return Nothing.
    ''' </summary>
    Public Shared Function FullMonthConvertN(ByVal Month As String) As String
        Dim FullMonth As String = Nothing
        If Month = "Jan" Then
            FullMonth = 1
        ElseIf Month = "Feb" Then
            FullMonth = 2
        ElseIf Month = "Mar" Then
            FullMonth = 3
        ElseIf Month = "Apr" Then
            FullMonth = 4
        ElseIf Month = "May" Then
            FullMonth = 5
        ElseIf Month = "Jun" Then
            FullMonth = 6
        ElseIf Month = "Jul" Then
            FullMonth = 7
        ElseIf Month = "Aug" Then
            FullMonth = 8
        ElseIf Month = "Sep" Then
            FullMonth = 9
        ElseIf Month = "Oct" Then
            FullMonth = 10
        ElseIf Month = "Nov" Then
            FullMonth = 11
        ElseIf Month = "Dec" Then
            FullMonth = 12
        End If
        FullMonthConvertN = FullMonth
    End Function

    ''' <summary>
    ''' Example: "3/15/2023 5:30:00 PM" splits into "3", "15", "2023", "5", "30" and "PM", which
    ''' ConvertToFMDTN turns into "3230315.1730".
    ''' </summary>
    Public Shared Function ConvertFullFMDT(ByVal sTimeValue As String) As String
        Dim m1 As String
        Dim d1 As String
        Dim y1 As String
        Dim h1 As String
        Dim mn1 As String
        Dim ampm1 As String

        'convert timevalue to FMDate
        Dim sDate As String = clsRPMSFunction.GetPiece(sTimeValue, " ", 1, "")
        Dim sTime As String = clsRPMSFunction.GetPiece(sTimeValue, " ", 2, "")
        ' A date with no time is treated as midnight, so "3/15/2023" ends as "3230315.0000".
        If sTime = "" Then sTime = "12:00:00 AM"

        m1 = clsRPMSFunction.GetPiece(sDate, "/", 1, "")
        d1 = clsRPMSFunction.GetPiece(sDate, "/", 2, "")
        y1 = clsRPMSFunction.GetPiece(sDate, "/", 3, "")

        Dim sPart As String = clsRPMSFunction.GetPiece(sTime, " ", 1, "")
        ' The marker is read from the whole input rather than from sTime, so a date-only value
        ' finds none here and falls back to "AM", matching the default time.
        ampm1 = clsRPMSFunction.GetPiece(sTimeValue, " ", 3, "")
        If ampm1 = "" Then ampm1 = "AM"
        h1 = clsRPMSFunction.GetPiece(sPart, ":", 1, "")
        mn1 = clsRPMSFunction.GetPiece(sPart, ":", 2, "")

        Return ConvertToFMDTN(m1, d1, y1, h1, mn1, ampm1)

    End Function


    ''' <summary>
    ''' Expects a visit such as "Mar 15, 2023@17:30" and an optional revisit such as "Apr 1, 2023".
    ''' The month, day, year, hour, minute and AM/PM parts, along with the assembled display
    ''' strings, go into shared BniLib fields.
    ''' </summary>
    Public Shared Sub ConvertToVBNDate(ByVal VisitDt As String, Optional ByVal RVisitDt As String = "")
        Dim p1 As String
        Dim d1 As String
        Dim d2 As String
        Dim t1 As String

        'convert visit date
        d2 = clsRPMSFunction.GetPiece(VisitDt, "@", 1, "")
        d1 = clsRPMSFunction.GetPiece(d2, ",", 1, "")
        BniLib.sVmonth = FullMonthConvertN(clsRPMSFunction.GetPiece(d1, " ", 1, ""))
        BniLib.sVday = clsRPMSFunction.GetPiece(d1, " ", 2, "")
        p1 = clsRPMSFunction.GetPiece(d2, ",", 2, "")
        ' The text after the comma begins with a space, so the year is the second space-separated
        ' piece.
        BniLib.sVyear = clsRPMSFunction.GetPiece(p1, " ", 2, "")

        t1 = clsRPMSFunction.GetPiece(VisitDt, "@", 2, "")
        BniLib.sVhour = clsRPMSFunction.GetPiece(t1, ":", 1, "")
        BniLib.sVmin = clsRPMSFunction.GetPiece(t1, ":", 2, "")

        ' Hours from 12 to 23 become PM, and 13 to 23 are brought back to 1 to 11. An hour of "00"
        ' stays as it is and becomes AM, as does a date with no time.
        If Val(BniLib.sVhour) > 11 Then
            BniLib.sVampm = "PM"
            If BniLib.sVhour > 12 Then BniLib.sVhour = BniLib.sVhour - 12
        Else
            BniLib.sVampm = "AM"
        End If
        ' Example: "Mar 15, 2023@17:30" gives "3/15/2023 5:30 PM".
        BniLib.sVisitDisplayDate = BniLib.sVmonth & "/" & BniLib.sVday & "/" & BniLib.sVyear & " " & BniLib.sVhour & ":" & BniLib.sVmin & " " & BniLib.sVampm

        'convert revisit date
        If RVisitDt = "" Then Exit Sub
        Dim r1 As String
        Dim r2 As String
        r1 = clsRPMSFunction.GetPiece(RVisitDt, ",", 1, "")
        BniLib.sRvmonth = FullMonthConvertN(clsRPMSFunction.GetPiece(r1, " ", 1, ""))
        BniLib.sRvday = clsRPMSFunction.GetPiece(r1, " ", 2, "")
        r2 = clsRPMSFunction.GetPiece(RVisitDt, ",", 2, "")
        BniLib.sRvyear = clsRPMSFunction.GetPiece(r2, " ", 2, "")
        BniLib.sRVisitDisplayDate = BniLib.sRvmonth & "/" & BniLib.sRvday & "/" & BniLib.sRvyear
        ' When no month, day or year could be found, only the two slashes remain, and the current
        ' date and time is stored as text instead.
        If BniLib.sRVisitDisplayDate = "//" Then
            BniLib.sRVisitDisplayDate = Now
        End If


    End Sub
    ''' <summary>
    ''' Example: "3230315" or "3230315.1730" gives "03/15/2023". Only the first seven characters are
    ''' read, so any time part is ignored, and month and day keep their leading zeros.
    ''' </summary>
    Public Shared Function IFMtoVBDateConverter(ByVal sDate As String) As String
        ' This function converts Internal FileMan Date to VB Date for Display
        Dim mYear As String
        Dim mMonth As String
        Dim mDay As String

        If sDate = "" Then IFMtoVBDateConverter = "" : Exit Function

        mYear = Mid(sDate, 1, 3)
        ' The three-character string plus 1700 is numeric addition, so "323" becomes 2023.
        mYear = mYear + 1700

        mMonth = Mid(sDate, 4, 2)
        mDay = Mid(sDate, 6, 2)
        IFMtoVBDateConverter = mMonth & "/" & mDay & "/" & mYear
    End Function
    ''' <summary>
    ''' Example: "3/5/2023" gives "3230305". The third piece must be a bare year, because it is
    ''' converted to a number for the subtraction.
    ''' </summary>
    Public Shared Function VBDateConvertertoIFM(ByVal sVbDate As String) As String
        ' This function converts VB Date to FileMan Date
        Dim Y1 As String
        Dim M1 As String
        Dim d1 As String

        M1 = clsRPMSFunction.GetPiece(sVbDate, "/", 1, "")
        If Len(M1) = 1 Then M1 = "0" & M1
        d1 = clsRPMSFunction.GetPiece(sVbDate, "/", 2, "")
        If Len(d1) = 1 Then d1 = "0" & d1
        Y1 = clsRPMSFunction.GetPiece(sVbDate, "/", 3, "")
        Y1 = Y1 - 1700

        VBDateConvertertoIFM = Y1 & M1 & d1
    End Function
    ''' <summary>
    ''' Example: "5:30:15 PM" gives "173015", and "12:05:00 AM" gives "000500". Input with no marker
    ''' is taken as a 24-hour time.
    ''' </summary>
    Public Shared Function VBtoIFMTime(ByVal sTimeStamp As String) As String


        Dim sHr As String
        Dim sMin As String
        Dim sSecs As String
        Dim sAmPm As String

        sHr = clsRPMSFunction.GetPiece(sTimeStamp, ":", 1, "")
        sMin = clsRPMSFunction.GetPiece(sTimeStamp, ":", 2, "")
        ' The seconds end at the space before an AM/PM marker.
        sSecs = clsRPMSFunction.GetPiece(clsRPMSFunction.GetPiece(sTimeStamp, ":", 3, ""), " ", 1, "")
        sAmPm = clsRPMSFunction.GetPiece(sTimeStamp, " ", 2, "")


        ' 12 PM is noon and 12 AM midnight, hour 00.
        If sAmPm = "PM" AndAlso sHr < 12 Then
            sHr = sHr + 12
        ElseIf sAmPm = "AM" AndAlso sHr = 12 Then
            sHr = 0
        End If

        ' Only the hour is padded, through Format; minutes and seconds are appended as they were
        ' given.
        VBtoIFMTime = Format(Val(sHr), "00") & sMin & sSecs


    End Function
    ''' <summary>
    ''' The month must be two-digit text such as "02"; an unpadded "2" matches no test and falls
    ''' through to 31.
    ''' </summary>
    Public Shared Function DaysInMonth(ByVal sM As String, ByVal sY As Integer) As Integer
        'Catches February leap year

        If sM = "01" Then Return 31
        If sM = "03" Then Return 31
        If sM = "05" Then Return 31
        If sM = "07" Then Return 31
        If sM = "08" Then Return 31
        If sM = "10" Then Return 31
        If sM = "12" Then Return 31

        If sM = "04" Then Return 30
        If sM = "06" Then Return 30
        If sM = "09" Then Return 30
        If sM = "11" Then Return 30

        If sM = "02" Then
            ' Leap years are taken as years divisible by 4, so 2024 gives 29 and 2023 gives 28.
            If sY Mod 4 = 0 Then
                Return 29
            Else
                Return 28
            End If
        End If
        ' Reached only for month text that matched none of the tests above.
        Return 31
    End Function
End Class
