Imports InTheHand.PocketOutlook

Public Class KalenderTests

    ''' <summary>
    ''' The InTheHand Items property reads Kalender.txt again on each call, so every call sees what
    ''' was booked since.
    ''' </summary>
    Private Function Alle() As List(Of Appointment)
        Return New OutlookApplication().Calendar.Items.Cast(Of Appointment)().ToList()
    End Function

    Private Sub Leer()
        Anfang()
        ' Anfang has set Pfad first. These tests expect Kalender.txt there, so deleting it starts
        ' each one with no items.
        File.Delete(Pfad & "Kalender.txt")
    End Sub

    <Fact>
    Public Sub Kalenderset_books_at_s1s_hour_and_removes_the_earlier_reminder()
        Leer()
        ' Without an hour in Wetter.ini nothing is booked.
        Kalenderset.Module1.Main()
        Assert.Empty(Alle())
        ' setNeu's appointment has the subject "New..." and is not in the weather category. Two
        ' items in the end means Main kept it and added exactly one of its own.
        Kalenderset.pOutlook.setNeu(1, Now, Now.AddHours(1))
        Dim stunde = Now.Hour + 1
        Anfang("x" & vbCrLf & "0" & vbCrLf & "0" & vbCrLf & "False" & vbCrLf & Format(stunde Mod 24, "00"))
        Kalenderset.Module1.Main()
        ' Main runs twice to show the earlier reminder is removed; a second booking would make
        ' three items.
        Kalenderset.Module1.Main()
        Dim termine = Alle()
        Assert.Equal(2, termine.Count)
        Dim t = termine.Single(Function(x) x.Categories = "Weather Station")
        ' The hour to come is booked today; at 23 o'clock that is tomorrow's 00.
        Assert.Equal(Today.AddHours(stunde), t.Start)
        Assert.Equal(TimeSpan.FromMinutes(1), t.Duration)
        Assert.True(t.ReminderSet)
        ' The reminder is a one-minute appointment whose alarm rings at its start.
        Assert.Equal(TimeSpan.Zero, t.ReminderMinutesBeforeStart)
    End Sub

    <Fact>
    Public Sub Kalenderset_books_a_passed_hour_tomorrow()
        Leer()
        ' At exactly 00:00 the hour 00 might not count as passed yet. Waiting a minute keeps the
        ' expected start at tomorrow's midnight.
        If Now.Hour = 0 And Now.Minute = 0 Then Threading.Thread.Sleep(60000)
        Anfang("x" & vbCrLf & "0" & vbCrLf & "0" & vbCrLf & "False" & vbCrLf & "00")
        Kalenderset.Module1.Main()
        Assert.Equal(Today.AddDays(1), Alle().Single().Start)
    End Sub

    <Fact>
    Public Sub WetterKugel_renews_its_reminder_in_the_same_calendar()
        Leer()
        ' app is the category WetterKugel books under, as the Restrict on "Wetterkugel" below
        ' expects.
        app = "Wetterkugel"
        Dim stunde = Now.Hour + 1
        s1 = Format(stunde Mod 24, "00")
        kalenderdelete()
        ' Delete-then-book runs twice; a single item must remain, so renewing replaces the
        ' reminder and doesn't add one.
        ixsara.kalenderset()
        kalenderdelete()
        ixsara.kalenderset()
        Dim t = New Microsoft.WindowsMobile.PocketOutlook.OutlookSession().Appointments.Items.Restrict("[Categories] = ""Wetterkugel""")
        Assert.Equal(1, t.Count)
        Assert.Equal(Today.AddHours(stunde), t(0).Start)
        Assert.Equal(Today.AddHours(stunde).AddMinutes(1), t(0).End)
        ' The WindowsMobile class holds these minutes as an Integer, while the InTheHand class
        ' reads the same field as a TimeSpan. Lesen converts by the field's type.
        Assert.Equal(0, t(0).ReminderMinutesBeforeStart)
        ' Kalenderset finds what WetterKugel booked.
        Assert.Equal("Wetterkugel", Alle().Single().Subject)
        ' A minute past the start hour the clock timer reloads the feed and draws the globe anew.
        Anfang("x" & vbCrLf & "0" & vbCrLf & "0" & vbCrLf & "False" & vbCrLf & "07:00" & vbCrLf & "22:00" & vbCrLf & "True" & vbCrLf & "False")
        ' The served feed is put into wetter.xml so the child process has weather to draw from.
        File.Copy(Netz("rss.php"), Pfad & "wetter.xml", True)
        Assert.Equal("True", AmTag("2026-12-16 07:01:02", "Uhr"))
    End Sub

    <Fact>
    Public Sub SetNeu_creates_an_appointment_a_task_and_a_contact()
        Leer()
        Dim beginn = Today.AddHours(9)
        Kalenderset.pOutlook.setNeu(1, beginn, beginn.AddHours(1))
        Kalenderset.pOutlook.setNeu(2, beginn, beginn.AddDays(1))
        Kalenderset.pOutlook.setNeu(3, beginn, beginn)
        ' There are four calls but the next asserts expect exactly three lines, so kind 4 is
        ' expected to store nothing.
        Kalenderset.pOutlook.setNeu(4, beginn, beginn)
        Assert.Equal("New...", Alle().Single().Subject)
        Assert.Equal(beginn.AddHours(1), Alle().Single().End)
        Dim zeilen = File.ReadAllLines(Pfad & "Kalender.txt")
        Assert.Equal({"Appointment", "Task", "Contact"}, zeilen.Select(Function(z) z.Split(ControlChars.Tab)(0)))
        ' Schreiben writes each public field as name=value, so the contact's line carries
        ' FileAs=New....
        Assert.Contains("FileAs=New...", zeilen(2))
    End Sub
End Class
