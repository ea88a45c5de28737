' Books a daily reminder in the device calendar. Main picks the name used as subject and category
' by language, deletes every earlier entry in that category, then reads the settings file into the
' shared public fields. It then books a one-minute appointment at the hour given by the first two
' characters of s1, with a reminder at its start time. del must run after app is set, since app is
' its filter.
Imports InTheHand.PocketOutlook
Module Module1

    Public s1, s2
    Public c1, c2
    Public sx1, sx2, sx4
    Public cx1

    Public dropfile

    Public app

    Sub Main()
        On Error Resume Next
        app = "Wetterstation"
        readSprache()
        ' Language 1 switches app to English; app is both subject and category of the booking.
        If Sprache = 1 Then
            app = "Weather Station"
        End If

        'Daten einlesen...
        del()
        lesen()
        Dim appt As Appointment
        Dim datum As Date
        Dim dbApp As New OutlookApplication
        appt = dbApp.CreateAppointment()
        datum = Now
        Dim a As Date
        ' Takes the hour from s1, e.g. s1 starting "07" gives today 07:00:00.
        a = CDate(FormatDateTime(Now, DateFormat.ShortDate) & " " & Mid(s1, 1, 2) & ":00:00")
        ' Without a readable hour there is no time to book.
        If a = Nothing Then Exit Sub
        ' If that time has already passed today, the booking moves to tomorrow, e.g. now 09:30 and
        ' hour 07 gives tomorrow 07:00.
        If a.Hour < datum.Hour Or (a.Hour = datum.Hour And a.Minute < datum.Minute) Then
            datum = DateAdd(DateInterval.Day, 1, Now)
        End If
        appt.Subject = app
        appt.Start = DateSerial(datum.Year, datum.Month, datum.Day) & " " & TimeSerial(a.Hour, a.Minute, a.Second)
        ' Ends one minute after the start.
        appt.End = DateSerial(datum.Year, datum.Month, datum.Day) & " " & TimeSerial(a.Hour, a.Minute + 1, a.Second)
        appt.Categories = app
        appt.Duration = TimeSpan.FromMinutes(1)
        appt.ReminderSet = True
        appt.ReminderMinutesBeforeStart = TimeSpan.FromMinutes(0)
        appt.Save()

        appt.Dispose()
        dbApp.Dispose()

    End Sub
    Public Sub del()
        On Error Resume Next
        Dim dbApp As New OutlookApplication
        Dim items As OutlookItemCollection
        Dim item As Appointment
        items = dbApp.Calendar.Items
        items.IncludeRecurrences = False
        ' Filters by the quoted category, and the loop checks the category again before deleting.
        items = items.Restrict("[Categories] = " & Chr(34) & app & Chr(34))

        Dim t As Object
        For Each item In items
            t = item.Categories
            If t = app Then
                item.Delete()
            End If
        Next

        item.Dispose()
        items.Dispose()
        dbApp.Dispose()
    End Sub
    Public Sub lesen()
        On Error Resume Next
        Pfad = apath()
        Dim sr As System.IO.StreamReader
        ' The file has nine lines in fixed order, read one per field.
        sr = System.IO.File.OpenText(Pfad & "Wetter.ini")
        dropfile = sr.ReadLine()
        c1 = sr.ReadLine()
        c2 = sr.ReadLine()
        cx1 = sr.ReadLine()
        s1 = sr.ReadLine()
        s2 = sr.ReadLine()
        sx1 = sr.ReadLine()
        sx2 = sr.ReadLine()
        sx4 = sr.ReadLine()
        sr.Close()

        ' An empty first line falls back to a default feed address.
        If dropfile = "" Then
            dropfile = "http://www.rssweather.com/wx/de/berlin-tegel/rss.php"
        End If
    End Sub

End Module
