' Picks a moon image for the current date. mondphase2 takes the full moon date that osterMond
' derives from the Easter calculation of the current year as an anchor. It steps through mean
' lunations around that date and uses WocheX week numbers to find a phase in the current week,
' moving to the next week when that phase has already passed. It then counts the days since a full
' moon and builds the gif path from ixsara.Pfad and that count. ixsara.Sprache 0 selects the
' German texts, and other values select English.
Option Explicit On

Module mond
    Function mondphase2()
        On Error Resume Next
        Dim jahr As Object = Now
        Dim mond As Object
        Dim datum As DateTime
        Dim i As Double

        Dim iOsterMondZeit As Object
        iOsterMondZeit = osterMond(Year(jahr))
        Dim wochentag, xdatum, img As Object
        wochentag = Weekday(jahr, FirstDayOfWeek.Sunday)


        xdatum = WocheX(jahr)
        ' A quarter of the 29.53-day step below, so p2, p3 and p4 fall 7.38, 14.77 and 22.15 days
        ' after p1.
        Dim mondX As Double = 7.3825
        Dim neumond, vollmond, zunehmend, abnehmend As Object
        Dim n31dtage, z31dtage, v31dtage, a31dtage As String
        Dim phasenDatum As DateTime
        Dim mondmobil As String
        Dim p1, p2, p3, p4 As DateTime
        Dim mondDONE As Object = False
        Dim jahrX As Object
        jahrX = DateTime.Now.Year

        If ixsara.Sprache = 0 Then
            neumond = "Vollmond"
            zunehmend = "Abnehmend"
            vollmond = "Neumond"
            abnehmend = "Zunehmend"
        Else
            neumond = "Full moon"
            zunehmend = "Last Quarter"
            vollmond = "New moon"
            abnehmend = "First Quarter"
        End If

        n31dtage = "N"
        z31dtage = "T"
        v31dtage = "m"
        a31dtage = "G"

nowDATE:
        mondDONE = False
        ' Starts four lunations (4 × 29.53 = 118.12 days) before the anchor full moon and runs
        ' about a year past it, so every week of the current year has candidate phases.
        For i = -118.12 To 365 Step 29.53
            ' Offsets are given in hours, so fractional days are kept. Formatting as a short date
            ' and assigning back to a DateTime drops the time of day, so all comparisons are by
            ' calendar date.
            p1 = FormatDateTime(DateAdd("h", i * 24, iOsterMondZeit), DateFormat.ShortDate)
            p2 = FormatDateTime(DateAdd("h", (mondX + i) * 24, iOsterMondZeit), DateFormat.ShortDate)
            p3 = FormatDateTime(DateAdd("h", (mondX * 2 + i) * 24, iOsterMondZeit), DateFormat.ShortDate)
            p4 = FormatDateTime(DateAdd("h", (mondX * 3 + i) * 24, iOsterMondZeit), DateFormat.ShortDate)
            ' datum keeps the last full moon that has come, so a week without a phase counts its
            ' days from there.
            If p1 <= Now() Then datum = p1

            'Wochen aktuell = selbe woche
            If (WocheX(p1) = xdatum) And (jahrX = p1.Year) Then
                ' The year check is needed because week numbers repeat each year. p1 is tested
                ' before p2 to p4, and the first hit ends the search.
                mondDONE = True
                If ixsara.Sprache = 0 Then
                    ' Takes the first two letters of the weekday name, for example weekday 2 gives
                    ' "Mo".
                    mond = Mid(WeekdayNameB(Weekday(p1, FirstDayOfWeek.Sunday)), 1, 2) & ", " & p1 & " " & neumond
                End If
                If ixsara.Sprache = 1 Then
                    mond = Mid(WeekdayNameB(Weekday(p1, FirstDayOfWeek.Sunday)), 1, 2) & ", " & p1 & " " & neumond
                End If

                phasenDatum = p1
                mondmobil = n31dtage
                Exit For
            End If
            If (WocheX(p2) = xdatum) And (jahrX = p2.Year) Then
                mondDONE = True
                If ixsara.Sprache = 0 Then
                    mond = Mid(WeekdayNameB(Weekday(p2, FirstDayOfWeek.Sunday)), 1, 2) & ", " & p2 & " " & zunehmend
                End If
                If ixsara.Sprache = 1 Then
                    mond = Mid(WeekdayNameB(Weekday(p2, FirstDayOfWeek.Sunday)), 1, 2) & ", " & p2 & " " & zunehmend
                End If

                phasenDatum = p2
                mondmobil = z31dtage
                Exit For
            End If
            If (WocheX(p3) = xdatum) And (jahrX = p3.Year) Then
                mondDONE = True
                If ixsara.Sprache = 0 Then
                    mond = Mid(WeekdayNameB(Weekday(p3, FirstDayOfWeek.Sunday)), 1, 2) & ", " & p3 & " " & vollmond
                End If
                If ixsara.Sprache = 1 Then
                    mond = Mid(WeekdayNameB(Weekday(p3, FirstDayOfWeek.Sunday)), 1, 2) & ", " & p3 & " " & vollmond
                End If

                phasenDatum = p3
                mondmobil = v31dtage
                Exit For
            End If
            If (WocheX(p4) = xdatum) And (jahrX = p4.Year) Then
                mondDONE = True
                If ixsara.Sprache = 0 Then
                    mond = Mid(WeekdayNameB(Weekday(p4, FirstDayOfWeek.Sunday)), 1, 2) & ", " & p4 & " " & abnehmend
                End If
                If ixsara.Sprache = 1 Then
                    mond = Mid(WeekdayNameB(Weekday(p4, FirstDayOfWeek.Sunday)), 1, 2) & ", " & p4 & " " & abnehmend
                End If
                phasenDatum = p4
                mondmobil = a31dtage
                Exit For
            End If
        Next
        ' Counts from the full moon that opens the matched lunation, even when the hit was p2, p3
        ' or p4.
        If mondDONE = True Then datum = p1

        If mondDONE = False Then
            If ixsara.Sprache = 0 Then
                ' With no hit, datum keeps the last full moon on or before today.
                mond = "Keine Mondphase in dieser Woche."
            End If
            If ixsara.Sprache = 1 Then
                mond = "No moonphase in this week."
                GoTo weiter5
            End If
            GoTo weiter5
        End If

        ' A positive count means this week's phase is already past, so the search restarts for the
        ' following week. mondDONE is reset at nowDATE.
        Dim x As Object = DateDiff(DateInterval.Day, phasenDatum, Now())
        If x > 0 Then
            xdatum = xdatum + 1
            GoTo nowDATE
        End If

weiter5:
        ' datum holds the full moon of the phase found, else the last one that has come. A day
        ' count of -3 becomes 25.
        xdatum = DateDiff(DateInterval.Day, datum, Now())
        If xdatum < 0 Then
            xdatum = 28 + xdatum
        End If



        ' The day count, passed through farben.lenX, names the image file.
        img = (ixsara.Pfad & "mond") & farben.lenX(xdatum) & ".gif"


        Return img
    End Function
    ''' <summary>
    ''' Pads a one-character string with a leading zero, for example "5" gives "05". Empty or longer
    ''' strings come back unchanged.
    ''' </summary>
    Function lenX2(ByVal x As String)
        If Len(x) = 1 Then
            x = "0" & x
        End If
        Return x
    End Function
    ''' <summary>
    ''' Returns the GregorianCalendar week number, where a week starts on Monday and week 1 is the
    ''' first week with at least four days in the year. Sprache 1 adds one to the number. Because
    ''' mondphase2 uses this function for both the current week and the phase weeks, the shift
    ''' applies equally to both sides of each comparison.
    ''' </summary>
    Function WocheX(ByVal Thisdate)
        Dim Start As System.Globalization.Calendar
        Dim ExpectedWWeek As Object
        Dim CultureThatWeStarWeekFrom As Object
        On Error Resume Next

        Start = (New System.Globalization.GregorianCalendar)
        'Monday is the start of the week. Sunday would be [System.DayOfWeek].Sunday
        CultureThatWeStarWeekFrom = System.DayOfWeek.Monday
        'The results will vary when calculating the  particular week both in the Gregorian and the Judian calendar 

        ExpectedWWeek = Start.GetWeekOfYear(Thisdate, Globalization.CalendarWeekRule.FirstFourDayWeek, CultureThatWeStarWeekFrom)
        If ixsara.Sprache = 1 Then
            ExpectedWWeek = ExpectedWWeek + 1

        End If


        'Return the result (Week).
        Return ExpectedWWeek
    End Function

    ''' <summary>
    ''' Maps a Weekday value counted from Sunday (1) to Saturday (7) to its name. Any other value
    ''' returns Nothing.
    ''' </summary>
    Function WeekdayNameB(w)
        Dim x As String
        If ixsara.Sprache = 0 Then
            If w = 2 Then x = "Montag"
            If w = 3 Then x = "Dienstag"
            If w = 4 Then x = "Mittwoch"
            If w = 5 Then x = "Donnerstag"
            If w = 6 Then x = "Freitag"
            If w = 7 Then x = "Samstag"
            If w = 1 Then x = "Sonntag"
        Else
            If w = 2 Then x = "Monday"
            If w = 3 Then x = "Tuesday"
            If w = 4 Then x = "Wednesday"
            If w = 5 Then x = "Thursday"
            If w = 6 Then x = "Friday"
            If w = 7 Then x = "Saturday"
            If w = 1 Then x = "Sunday"
        End If
        Return x
    End Function
    ''' <summary>
    ''' Uses Gauss's Easter method with the constants 24 and 5, which hold for the Gregorian years
    ''' 1900 to 2099. Subtracting e + 1 from the Easter day leaves 21 + d March. For example, a=10,
    ''' b=0, c=1 give d=4, e=5 and Dat=31, so Easter is 31 March and the result is 25 March.
    ''' </summary>
    Function osterMond(ByVal Jahr)
        On Error Resume Next
        Dim a, b, c, Dat, d, e, x2

        a = Jahr Mod 19
        b = Jahr Mod 4
        c = Jahr Mod 7
        d = (19 * a + 24) Mod 30
        e = (2 * b + 4 * c + 6 * d + 5) Mod 7
        Dat = 22 + d + e
        If Dat < 32 Then
            x2 = 3 'Month
            'März
        Else
            ' Gives the April day of Easter, d + e − 31 + 22.
            Dat = d + e - 9
            If Dat = 26 And d = 28 And e = 6 And a > 10 Then Dat = 18
            ' April 26 becomes 19, the day after the full moon of April 18, so e is 0 there.
            If Dat = 26 Then Dat = 19 : e = 0
            x2 = 4
            'april
        End If
        ' Removes the days from the full moon to Easter Sunday.
        Dat = Dat - e - 1

        osterMond = DateSerial(Jahr, x2, Dat)
    End Function

End Module
