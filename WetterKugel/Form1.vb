''' <summary>
''' Main weather window: it loads stored settings, language and colors, then reads a saved weather
''' page (wetter.xml) by cutting text between fixed markers, and fills the labels with temperature,
''' humidity, wind, pressure, dew point and a sky symbol drawn in the "Weather" font. readxml passes
''' each pressure reading to luftsave, and luftview draws the stored readings from Luftdruck.dat as
''' bars. mondphase then appends this week's moon phase to Label9, using osterMond's date as its
''' anchor. Timer1 counts ticks for automatic reloads, and Timer2 runs the clock timer. Both the
''' reload paths and the menu handlers call loadxml and then readxml, and settle shared module state
''' such as nx, cx1, sx4 and Pfad.
''' </summary>
Public Class Form1

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = app
        ' Module code reaches the form through F1, so it is set before anything else that might
        ' use it.
        F1 = Me
        ' Pfad must be set before lesen and readxml, because readxml and luftview build their file
        ' paths from it.
        Pfad = apath()
        lesen()
        schrift()
        initsprache()
        lesencolor()
        Me.display()
        ' Parses the wetter.xml already on disk; nothing is downloaded at startup.
        Me.readxml()
        ' nx is the tick counter that Timer1 compares with the reload threshold, so it starts from
        ' zero.
        nx = 0
        lx1 = ListBox1
        tx1 = Timer1
        tx1.Enabled = cx1
        Call ShareReg()
    End Sub

    Sub initsprache()
        readSprache()
        ' Sprache 0 keeps the German captions from the designer; any other value switches to
        ' English.
        If Sprache = 0 Then Exit Sub

        app = "Weather Globe"
        Me.Text = app
        MenuItem1.Text = "Close"
        MenuItem2.Text = "Menu"
        MenuItem3.Text = "Refresh"
        MenuItem4.Text = "Settings"
        MenuItem5.Text = "Colors..."
        MenuItem6.Text = "City..."
        MenuItem7.Text = "Common..."
        MenuItem8.Text = "Help"
        MenuItem9.Text = "Help"
        MenuItem14.Text = "Miscellaneous"
        MenuItem15.Text = "Weather TV"
        MenuItem16.Text = "Update: Weather Symbols"
        Label1.Text = "Temperature:"
    End Sub

    Public Sub display()
        ' Compares the form's width with its height. For example, 240x320 gives 0.75, so Label9 is
        ' shown; 320x240 gives 1.33, so it is hidden.
        Dim x As Object = (Me.Width / Me.Height)
        If x >= 1 Then
            Label9.Visible = False
        Else
            Label9.Visible = True
        End If
    End Sub

    Sub readxml()
        Dim datei As String
        Dim gettext As Object
        Dim x19 As Object
        Dim symbol As Object
        Dim symbolsize As Object
        Dim d1 As Object
        Dim tz As Font
        Dim x12 As Object
        Dim xseparator As Object
        Dim x15 As Object
        Dim x1, x13 As Object
        ' With Resume Next, a missing file or marker leaves labels empty or stale instead of
        ' raising an error.
        On Error Resume Next

        datei = Pfad + "wetter.xml"
        Dim file1 As System.IO.StreamReader = System.IO.File.OpenText(datei)
        gettext = file1.ReadToEnd()
        file1.Close()
        Dim x As Object = Chr(13) & Chr(10)
        Dim x3 As Object = Chr(34)

        ' Turns the HTML degree entity into the real sign so that temperatures display correctly.
        gettext = Replace(gettext, "&#176;", "°")

        ' Adding 7 skips the length of "<title>", so x1 points at the first character of the title
        ' text.
        x1 = InStr(gettext, "<title>") + 7
        x13 = InStr(gettext, "</title>")
        x19 = Mid(gettext, x1, x13 - x1)
        x19 = Replace(x19, " Weather", "")
        ' Upper-cases the character after the first hyphen. With "Berlin-mitte", x12 is 7,
        ' xseparator is "m" and the result is "Berlin-Mitte". With no hyphen, x12 is 0, so the
        ' first letter is capitalised instead.
        x12 = InStr(x19, "-")
        xseparator = Mid(x19, x12 + 1, 1)
        x19 = Mid(x19, 1, x12) & UCase(xseparator) & Mid(x19, x12 + 2, Len(x19) - x12 - 1)
        If Sprache = 0 Then
            Label9.Text = "Stadt: " + x19 + x
            ' The file's write time serves as the last refresh, since loadxml rewrites the file.
            Label9.Text += "Letzte Aktualisierung: " & System.IO.File.GetLastWriteTime(datei) & x
        Else
            Label9.Text = "City: " + x19 + x
            Label9.Text += "Last refresh: " & System.IO.File.GetLastWriteTime(datei) & x
        End If

        ' Each value is taken with cut from between an opening and a closing marker of the page.
        x19 = cut(gettext, "<pubDate>", "</pubDate>")
        If Sprache = 0 Then
            Label9.Text += "Datum: " + x19 + x
        End If
        If Sprache = 1 Then
            Label9.Text += "Date: " + x19 + x
        End If

        If Sprache = 0 Then
            ' The clock-timer line appears only when both a start time and an end time are active.
            If sx1 And sx2 Then Label9.Text += "Schaltuhr: " & s1 & " bis " & s2 & x
        End If
        If Sprache = 1 Then
            If sx1 And sx2 Then Label9.Text += "Clock Timer: " & s1 & " to " & s2 & x
        End If

        x19 = cut(gettext, "<img src=" + x3, x3 + " alt=")
        x19 = cut(gettext, "class=" + x3 + "temp" + x3 + ">", "</span>")
        Label2.Text = x19

        x19 = cut(gettext, "<dd id=" + x3 + "humidity" + x3 + " style=" + x3 + "display: inline;" + x3 + ">", "</dd>")
        If Sprache = 0 Then
            Label6.Text = "Feuchtigkeit: " + x19
        End If
        If Sprache = 1 Then
            Label6.Text = "Humidity: " + x19
        End If

        x19 = cut(gettext, "<dd id=" + x3 + "windspeed" + x3 + " style=" + x3 + "display: inline;" + x3 + ">", "</dd>")
        If Sprache = 0 Then
            ' The "KMH" unit text is replaced only for the German display; English shows it
            ' unchanged.
            x19 = Replace(x19, "KMH", "km/h")
            Label8.Text = "Wind: " + x19 + x
        End If
        If Sprache = 1 Then
            Label8.Text = "Windspeed: " + x19 + x
        End If

        x19 = cut(gettext, "<dd id=" + x3 + "winddir" + x3 + " style=" + x3 + "display: inline;" + x3 + ">", "</dd>")
        If Sprache = 0 Then
            ' Every "E" becomes "O" for the German compass letters, for example "ESE" becomes
            ' "OSO".
            x19 = Replace(x19, "E", "O")
        End If
        If Sprache = 0 Then
            Label8.Text += "Richtung: " + x19 + x
        End If
        If Sprache = 1 Then
            Label8.Text += "Winddir: " + x19 + x
        End If

        x19 = cut(gettext, "<dd id=" + x3 + "pressure" + x3 + " style=" + x3 + "display: inline;" + x3 + ">", "</dd>")
        If Sprache = 0 Then
            Label7.Text = "Luftdruck: " + x19
        End If
        If Sprache = 1 Then
            Label7.Text = "Pressure: " + x19
        End If

        x19 = luftinmb(x19)
        x19 = Replace(x19, " mb", "")
        x19 = Replace(x19, " ", "")
        luftsave(x19)

        x19 = cut(gettext, "<dd id=" + x3 + "dewpoint" + x3 + " style=" + x3 + "display: inline;" + x3 + ">", "</dd>")
        If Sprache = 0 Then
            Label8.Text += "Taupunkt: " + x19 + x
        End If
        If Sprache = 1 Then
            Label8.Text += "Dewpoint: " + x19 + x
        End If

        x19 = cut(gettext, "<dd id=" + x3 + "heatindex" + x3 + " style=" + x3 + "display: inline;" + x3 + ">", "</dd>")
        If Sprache = 0 Then
            Label8.Text += "Hitzeindex: " + x19 + x
        End If
        If Sprache = 1 Then
            Label8.Text += "Headindex: " + x19 + x
        End If

        x19 = cut(gettext, "<dd id=" + x3 + "windchill" + x3 + " style=" + x3 + "display: inline;" + x3 + ">", "</dd>")
        If Sprache = 0 Then
            Label5.Text = "Gefühlt: " + x19
        End If
        If Sprache = 1 Then
            Label5.Text = "Windchill: " + x19
        End If

        x19 = cut(gettext, "<dd id=" + x3 + "visibility" + x3 + " style=" + x3 + "display: inline;" + x3 + ">", "</dd>")
        If Sprache = 0 Then
            Label8.Text += "Sichtweite: " + x19
        End If
        If Sprache = 1 Then
            Label8.Text += "Visibility: " + x19
        End If

        x19 = cut(gettext, "<span class=" + x3 + "sky" + x3 + ">", "</span>")
        symbol = ""
        symbolsize = ""
        d1 = ""
        x15 = x19
        ' xmls is handed the sky text together with d1, symbol and symbolsize, which are read
        ' afterwards as the translation, the glyph and its font size.
        xmls(x19, d1, symbol, symbolsize)
        If Sprache = 1 Then
            ' In English the raw sky text is the description, so any translation from xmls is
            ' discarded.
            d1 = x19
        End If

        tz = New Font("Weather", CSng(symbolsize), FontStyle.Regular)
        Label3.Font = tz
        Label3.Text = symbol
        ' Falls back to the page's sky text when no description was produced.
        If d1 = "" Then d1 = x15
        Label4.Text = d1

        ' mondphase appends to Label9 with +=, so it must run after Label9 has been rebuilt above.
        luftview()
        mondphase()
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ' Downloads first, then parses, and resets nx so that the automatic reload interval
        ' restarts.
        Call loadxml()
        Me.readxml()
        nx = 0
    End Sub

    Private Sub Label8_ParentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label8.ParentChanged

    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Dim backnoOff As Object
        Dim f6 As Form6
        ' sx4 is cleared while the color dialog is open so that Timer2 skips noOff, and it is
        ' restored afterwards.
        backnoOff = sx4
        If sx4 Then
            sx4 = False
        End If
        f6 = New Form6()
        f6.ShowDialog()
        ' Redraws the chart so that color1 and color2 from the dialog take effect at once.
        Me.luftview()
        sx4 = backnoOff
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Me.Close()
    End Sub

    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Call display()
    End Sub

    Public Sub luftview()
        Dim x7 As Bitmap
        Dim datei As String
        Dim g1 As Graphics
        Dim ibr As Object
        Dim ix As Object
        Dim xs As Object
        Dim y As Object
        Dim pen1 As Pen
        Dim pen2 As Pen
        Dim x5 As Object()
        Dim x1, y2, x6 As Object
        Dim xy As Object
        Dim n, n1 As Object
        On Error Resume Next
        ' Each call draws on a fresh bitmap sized to the PictureBox, with color1 as the background
        ' and color2 for the bars.
        x7 = New Bitmap(PictureBox1.Width, PictureBox1.Height)
        PictureBox1.Image = x7
        g1 = Graphics.FromImage(x7)
        pen1 = New Pen(color1)
        pen2 = New Pen(color2)
        Dim farbe0 As New SolidBrush(color1)
        Dim farbe1 As New SolidBrush(color2)
        g1.FillRectangle(farbe0, 0, 0, PictureBox1.Width, PictureBox1.Height)
        datei = Pfad + "Luftdruck.dat"
        Dim file1 As System.IO.StreamReader = System.IO.File.OpenText(datei)
        ReDim x5(6)
        ListBox1.Items.Clear()
        ' Reads up to five lines. Blank lines are kept in x5 so that positions stay aligned, but
        ' they are left out of the ListBox.
        For n = 0 To 4
            Dim z1 As String = ""
            z1 = file1.ReadLine()
            If z1 <> "" Then
                ListBox1.Items.Add(z1)
            End If
            x5(n) = z1
        Next
        file1.Close()

        ' On VGA screens the bar offset, bar width and stripe step are doubled.
        If vga() = True Then
            ix = 15
            xs = 24
            x1 = -10
        Else
            ix = 7
            xs = 12
            x1 = -5
        End If
        y2 = 1
        For n = 0 To 4
            ibr = ix + ((PictureBox1.Width * n) / 5)
            y = PictureBox1.Height
            ' Scales a reading so that 900 sits at the bottom and 1010 fills the box. With a
            ' height of 100 and a reading of 1000, xy is -100*100/110, about -90.9.
            xy = Int(x5(n) - 900) * PictureBox1.Height / 110 * y2 * -1
            ' Because xy is negative, the bar starts at y+xy and has height -xy, so it grows
            ' upward from the bottom edge.
            g1.FillRectangle(farbe1, CInt(ibr), CInt(y + xy), CInt(xs), CInt(-xy))
            ' Draws background-colored lines every |x1| pixels from the bottom up, cutting stripes
            ' across the bar.
            For n1 = PictureBox1.Height To 0 Step x1
                g1.DrawLine(pen1, CInt(ibr), CInt(n1), CInt(ibr + xs), CInt(n1))
            Next
        Next
        ' Reference line at a reading of 1000: with a height of 110, x6 = 110 - 100 = 10.
        x6 = PictureBox1.Height - (100 * PictureBox1.Height / 110 * y2)
        g1.DrawLine(pen2, 0, CInt(x6), PictureBox1.Width, CInt(x6))
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim oldfile As Object
        Dim f2 As Form2
        Dim f1 As System.IO.StreamWriter
        Dim datei As Object
        oldfile = dropfile
        f2 = New Form2()
        f2.ShowDialog()
        ' A changed city resets Luftdruck.dat to one blank line, so the bars of the old city are
        ' not shown with the new one.
        If oldfile <> dropfile Then
            ListBox1.Items.Clear()
            datei = Pfad + "Luftdruck.dat"
            f1 = System.IO.File.CreateText(datei)
            f1.WriteLine("")
            f1.Flush()
            f1.Close()
        End If
        Call loadxml()
        Me.readxml()
        ' Settings are saved after the new city's data has been downloaded and parsed.
        Call speichern()
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim f3 As Form3
        f3 = New Form3()
        f3.ShowDialog()
        save = False
        ' Reparses the stored file without downloading, so changed options show up at once.
        Me.readxml()
        ' The counter restarts only when automatic refresh is on, and Timer1 then follows cx1.
        If cx1 = True Then
            nx = 0
        End If
        Timer1.Enabled = cx1
    End Sub

    Sub mondphase()
        Dim thisdate As Object
        Dim mondtext As Object
        Dim result As Object
        Dim jahr As Object
        Dim d1 As Date
        Dim d2 As Object
        Dim d3 As Date
        Dim d10 As Date
        Dim d11 As Date
        Dim treffer As Date
        Dim d4 As Object
        Dim d5 As Object
        Dim d6 As Object
        Dim d7 As Object
        Dim cd As String
        Dim s2 As String
        Dim d8 As String
        Dim n2 As String
        Dim zeichen As String
        Dim tage As Object
        Dim txt As Object
        Dim entdeckt As Object
        Dim n As Double
        Dim d9 As Double
        On Error Resume Next

        thisdate = Now
        ' The date from osterMond anchors every phase offset below.
        result = osterMond(Year(thisdate))
        jahr = Weekday(thisdate)
        ' d2 is the current week number; a phase matches only when it falls in this week.
        d2 = WocheX(thisdate)
        ' A quarter of a 29.53-day lunation, the spacing between the four phases tried at each
        ' step.
        d9 = 7.3825
        entdeckt = False
        jahr = Now.Year
        If Sprache = 0 Then
            d4 = "Vollmond"
            d5 = "Abnehmend"
            d6 = "Neumond"
            d7 = "Zunehmend"
        Else
            d4 = "Full moon"
            d5 = "Last Quarter"
            d6 = "New moon"
            d7 = "First Quarter"
        End If

        cd = "N"
        s2 = "T"
        d8 = "m"
        n2 = "G"

10:
        ' Each search starts without a find, so a following week without a phase says so.
        entdeckt = False
        zeichen = Nothing
        ' Starts four lunations (4 x 29.53) before the anchor date, so that phases early in the
        ' year are covered too.
        n = -118.12
20:
        ' Converting through FormatDateTime drops the time of day, so each candidate is a plain
        ' date.
        d1 = FormatDateTime(DateAdd("h", n * 24, result), DateFormat.ShortDate)
        d3 = FormatDateTime(DateAdd("h", (d9 + n) * 24, result), DateFormat.ShortDate)
        d10 = FormatDateTime(DateAdd("h", (d9 * 2 + n) * 24, result), DateFormat.ShortDate)
        d11 = FormatDateTime(DateAdd("h", (d9 * 3 + n) * 24, result), DateFormat.ShortDate)

        ' Both sides of the week test come from WocheX, so its language offset cancels out. The
        ' year test stops a phase in another year with the same week number from matching.
        If (WocheX(d1) = d2) And (jahr = d1.Year) Then
            entdeckt = True

            If Sprache = 0 Then
                mondtext = "Mond: " & Mid(((WeekdayNameB(Weekday(d1)))), 1, 2) & ", " & d1 & " " & d4
            End If
            If Sprache = 1 Then
                mondtext = "Moon: " & Mid(((WeekdayNameB(Weekday(d1)))), 1, 2) & ", " & d1 & " " & d4
            End If
            treffer = d1
            zeichen = cd
            GoTo 50
        End If

        If (WocheX(d3) = d2) And (jahr = d3.Year) Then
            entdeckt = True

            If Sprache = 0 Then
                mondtext = "Mond: " & Mid((WeekdayNameB(Weekday(d3))), 1, 2) & ", " & d3 & " " & d5
            End If
            If Sprache = 1 Then
                mondtext = "Moon: " & Mid((WeekdayNameB(Weekday(d3))), 1, 2) & ", " & d3 & " " & d5
            End If
            treffer = d3
            zeichen = s2
            GoTo 50
        End If

        If (WocheX(d10) = d2) And (jahr = d10.Year) Then
            entdeckt = True

            If Sprache = 0 Then
                mondtext = "Mond: " & Mid((WeekdayNameB(Weekday(d10))), 1, 2) & ", " & d10 & " " & d6
            End If
            If Sprache = 1 Then
                mondtext = "Moon: " & Mid((WeekdayNameB(Weekday(d10))), 1, 2) & ", " & d10 & " " & d6
            End If
            treffer = d10
            zeichen = d8
            GoTo 50
        End If

        If (WocheX(d11) = d2) And (jahr = d11.Year) Then
            entdeckt = True

            If Sprache = 0 Then
                mondtext = "Mond: " & Mid((WeekdayNameB(Weekday(d11))), 1, 2) & ", " & d11 & " " & d7
            End If
            If Sprache = 1 Then
                mondtext = "Moon: " & Mid((WeekdayNameB(Weekday(d11))), 1, 2) & ", " & d11 & " " & d7
            End If
            treffer = d11
            zeichen = n2
            GoTo 50
        End If

        ' Moves on one lunation; the search gives up once n passes 365 days.
        n += 29.53
        If n <= 365 Then GoTo 20
50:

        If entdeckt = False Then

            If Sprache = 0 Then
                mondtext = "Mond: Keine Mondphase in dieser Woche."
            End If
            If Sprache = 1 Then
                mondtext = "Moon: No moonphase in this week."
            End If

            GoTo 60
        End If

        tage = DateDiff(DateInterval.Day, treffer, Now)
        ' A phase already past this week moves the search to the next week (d2 + 1) and repeats
        ' from 10. A phase today or still to come ends the search.
        If tage > 0 Then
            d2 = d2 + 1
        Else
            GoTo 60
        End If
        GoTo 10

60:
        txt = DateDiff(DateInterval.Day, Now, treffer)
        ' Shifts the phase letter back by the days still to go. For example, a full moon two days
        ' ahead turns "N" into "L".
        zeichen = Chr(Asc(zeichen) - (txt))

        Label9.Text += (mondtext)
        Label10.Text = zeichen
    End Sub

    Public Function WocheX(ByVal Thisdate) As Object
        Dim objCal As System.Globalization.Calendar
        On Error Resume Next
        objCal = New System.Globalization.GregorianCalendar
        Dim firstWeekOfFirstMonth As Object = DayOfWeek.Monday
        ' Weeks start on Monday and week 1 is the first with four days in the new year. If 1
        ' January is a Thursday, it belongs to week 1.
        Dim newDate As Object = objCal.GetWeekOfYear(Thisdate, _
         System.Globalization.CalendarWeekRule.FirstFourDayWeek, firstWeekOfFirstMonth)
        If Sprache = 1 Then
            ' In English the number is one higher.
            newDate = newDate + 1
        End If
        Return newDate
    End Function

    ''' <summary>
    ''' Maps Weekday values (1 = Sunday through 7 = Saturday) to names; any other value returns
    ''' Nothing. mondphase uses only the first two letters.
    ''' </summary>
    Public Function WeekdayNameB(ByVal w) As Object
        Dim tag As String
        If Sprache = 0 Then
            If w = 2 Then tag = "Montag"
            If w = 3 Then tag = "Dienstag"
            If w = 4 Then tag = "Mittwoch"
            If w = 5 Then tag = "Donnerstag"
            If w = 6 Then tag = "Freitag"
            If w = 7 Then tag = "Samstag"
            If w = 1 Then tag = "Sonntag"
        Else
            If w = 2 Then tag = "Monday"
            If w = 3 Then tag = "Tuesday"
            If w = 4 Then tag = "Wednesday"
            If w = 5 Then tag = "Thursday"
            If w = 6 Then tag = "Friday"
            If w = 7 Then tag = "Saturday"
            If w = 1 Then tag = "Sunday"
        End If
        Return tag
    End Function

    Public Function osterMond(ByVal Jahr) As Object
        Dim Monatx As Object
        Dim Tagx As Object
        On Error Resume Next

        ' Gauss's Easter terms. mondTage is the days from 21 March to the paschal full moon, and
        ' sonnTage is the days from there to Easter Sunday minus one.
        Dim zyklus = Jahr Mod 19
        Dim schalt = Jahr Mod 4
        Dim woche = Jahr Mod 7
        Dim mondTage = ((19 * zyklus) + 24) Mod 30
        Dim sonnTage = ((2 * schalt) + (4 * woche) + (6 * mondTage) + 5) Mod 7
        ' As a day in March, Tagx is Easter Sunday; over 31 it moves into April as mondTage +
        ' sonnTage - 9.
        Tagx = 22 + mondTage + sonnTage
        If Tagx < 32 Then
            Monatx = 3
        Else
            Tagx = mondTage + sonnTage - 9
            If Tagx = 26 And mondTage = 28 And sonnTage = 6 And zyklus > 10 Then Tagx = 18
            ' April 26 becomes 19, the day after the full moon of April 18, so sonnTage is 0 there.
            If Tagx = 26 Then Tagx = 19 : sonnTage = 0
            Monatx = 4
        End If
        ' Subtracting sonnTage + 1 returns the full-moon date rather than Easter. For 2024,
        ' mondTage is 4 and sonnTage is 5, so Easter falls on 31 March and the result is 25 March.
        Tagx = Tagx - sonnTage - 1
        Return DateSerial(Jahr, Monatx, Tagx)
    End Function

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim x41 As Object
        nx = nx + 1
        x41 = False
        ' c1 chooses the interval in ticks, from 1200 up to 7200. Case 0 fires on reaching its
        ' limit, the others only after passing it.
        Select Case c1
            Case 0
                If nx >= 1200 Then x41 = True
            Case 1
                If nx > 2400 Then x41 = True
            Case 2
                If nx > 3600 Then x41 = True
            Case 3
                If nx > 4800 Then x41 = True
            Case 4
                If nx > 6000 Then x41 = True
            Case 5
                If nx > 7200 Then x41 = True
        End Select
        ' Counting continues while automatic refresh is off, but a reload happens only when cx1 is
        ' set.
        If x41 = True And cx1 Then
            nx = 0
            Call loadxml()
            Me.readxml()
        End If
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Dim x42 As Date
        Dim zzat As Date
        Dim zzat1 As Object
        Dim zzat2 As Date
        Dim zzat3 As Date
        Dim zzat4 As Object
        Dim zzat5 As Date
        On Error Resume Next
        ' noOff is called on every tick while sx4 is set.
        If sx4 Then Call noOff()
        x42 = Now
        If sx1 Then
            ' The start hour is the first two characters of s1, combined with today's date at
            ' minute zero.
            zzat = (FormatDateTime(Now, DateFormat.ShortDate)) + " " + Mid(s1, 1, 2) + ":00:00"
            zzat1 = DateDiff(DateInterval.Minute, zzat, Now)
            ' Acts only within the first seconds of minute 1 of the start hour: it resets the
            ' calendar entries, brings the form to the front, pauses, sends it back and then
            ' reloads the weather.
            If zzat1 > 0 And x42.Hour = zzat.Hour And x42.Minute = 1 And x42.Second < 6 Then
                Call kalenderdelete()
                Call kalenderset()
                Call vorne(Me)
                Call Sleep(5000)
                Call hinten(Me)
                Call loadxml()
                Me.readxml()
                nx = 0
            End If
        End If

        If sx1 Then
            zzat2 = (FormatDateTime(Now, DateFormat.ShortDate)) + " " + Mid(s1, 1, 2) + ":00:00"
            zzat3 = (FormatDateTime(Now, DateFormat.ShortDate)) + " " + Mid(s2, 1, 2) + ":00:00"
            zzat4 = DateDiff(DateInterval.Minute, zzat2, Now)
            ' This check uses the difference between the end and start hours as its target hour.
            If zzat4 > 0 And x42.Hour = zzat3.Hour - zzat2.Hour And x42.Minute = 1 And x42.Second < 6 Then
                Call kalenderdelete()
                Call kalenderset()
                Call Sleep(5000)
            End If
        End If


        If sx2 Then
            zzat5 = (FormatDateTime(Now, DateFormat.ShortDate)) + " " + Mid(s2, 1, 2) + ":00:00"
            zzat1 = DateDiff(DateInterval.Minute, zzat5, Now)
            ' At minute 1 of the end hour it removes the calendar entries, sets them again if a
            ' start time exists, and then calls PowerOff.
            If zzat1 > 0 And x42.Hour = zzat5.Hour And x42.Minute = 1 And x42.Second < 6 Then
                Call kalenderdelete()
                If sx1 Then Call kalenderset()
                Call Sleep(5000)
                Call PowerOff()
            End If
        End If

    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Call Programminfo()

    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        Call mailTorvirel()
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        Call wwwTorvirel()
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        Call hilfe()
    End Sub

    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        Call copyright()
    End Sub


    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        Dim tv1 As String
        Dim x1 As Integer
        If Sprache = 0 Then tv1 = "http://www.tv1.de/tv1/cms/_vm300/59334/asx.asx"
        If Sprache = 1 Then tv1 = "http://mfile.akamai.com/12908/live/reflector:20885.asx"
        ' VersionOS values up to 2002 use the older player's path; higher values use wmplayer.
        x1 = VersionOS()
        If x1 <= 2002 Then
            Call Shellx("windows\player.exe", tv1)
        Else
            Call Shellx("Windows\wmplayer.exe", tv1)
        End If
    End Sub
    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        Call updatesymbole()
    End Sub

    Private Sub Label3_ParentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label3.ParentChanged

    End Sub
End Class
