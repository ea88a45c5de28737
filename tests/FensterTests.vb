''' <summary>
''' Opens the program's windows on a fresh Wetter.ini and checks what they show: Form4 and Form1
''' drawing the last weather, the message window, the program info, the maps and the views.
''' LetzterFeed takes the place of an earlier refresh by copying the served rss.php to wetter.xml
''' and writing two pressure values. Show is run inside Quittiert wherever it raises message boxes;
''' that helper closes them and returns their titles, so the demo notice can be asserted. Moon
''' results that depend on the date run in a child process under faketime through AmTag.
''' </summary>
Public Class FensterTests

    Private Sub LetzterFeed()
        File.Copy(Netz("rss.php"), Pfad & "wetter.xml", True)
        ' 950 is the bar the chart test below looks at. 1012 matches the pressure the feed itself
        ' carries, as the refresh test reads it.
        File.WriteAllLines(Pfad & "Luftdruck.dat", {"950", "1012"})
    End Sub

    <Fact>
    Public Sub Start_draws_the_last_feed_behind_the_demo_notice()
        Anfang()
        LetzterFeed()
        Dim f As New Form4
        Dim titel = Quittiert(Sub() f.Show())
        Assert.Contains("Demo...", titel)
        Assert.Equal("Berlin-Tegel", city)
        Assert.Equal("3°C", temp)
        Assert.Equal("Overcast", bez)
        ' The night variant is expected from 22:00 through 06:59. At 05:30 that is
        ' wetterkugel-wolken-nacht-240.jpg; at 12:00 it is wetterkugel-wolken-240.jpg.
        Assert.EndsWith("wetterkugel-wolken-" & If(Now.Hour >= 22 Or Now.Hour <= 6, "nacht-", "") & "240.jpg", sfile)
        f.Close()
        ' This week's phase has passed and the next week has none: the days count from the last
        ' full moon, 12 December 2027.
        Assert.Equal(Pfad & "mond17.gif", AmTag("2027-12-29 12:00", "Form4"))
        Assert.Equal(#4/18/2076#, osterMond(2076))
    End Sub

    <Fact>
    Public Sub More_data_lists_the_values_the_schedule_the_chart_and_the_moon()
        ' Going by the asserts below, the fifth and sixth lines are s1 and s2, which the schedule
        ' line shows as 06:00 to 22:00.
        Anfang("x" & vbCrLf & "0" & vbCrLf & "0" & vbCrLf & "False" & vbCrLf & "06:00" & vbCrLf & "22:00" & vbCrLf & "True" & vbCrLf & "True")
        LetzterFeed()
        Shareware.Share = True ' as Form4 sets it before Form1 opens
        Dim f As New Form1
        Dim titel = Quittiert(Sub() f.Show())
        Assert.Contains("Demo...", titel)
        Assert.Equal("3°C", f.Label2.Text)
        Assert.Contains("City: Berlin-Tegel" & vbCrLf, f.Label9.Text)
        Assert.Contains("Clock Timer: 06:00 to 22:00", f.Label9.Text)
        Assert.Contains("Moon: ", f.Label9.Text)
        ' One entry is expected for each of the two pressure values LetzterFeed wrote.
        Assert.Equal(2, f.ListBox1.Items.Count)
        ' The first bar, 950 mb, rises from the bottom edge in the text colour.
        Dim chart = CType(f.PictureBox1.Image, Bitmap)
        Assert.Equal(color2.ToArgb(), chart.GetPixel(8, chart.Height - 2).ToArgb())
        ' Near the top edge the same column keeps the background colour, so the 950 mb bar is
        ' expected not to reach the full height.
        Assert.Equal(color1.ToArgb(), chart.GetPixel(8, 2).ToArgb())
        Assert.Equal(#4/18/2076#, f.osterMond(2076))
        f.Close()
        ' Form1 is run under faketime on the same date as the Form4 case. It is expected to say in
        ' words that the week has no phase.
        Assert.EndsWith("Moon: No moonphase in this week.", AmTag("2027-12-29 12:00", "Form1"))
    End Sub

    <Fact>
    Public Sub Help_and_Copyright_show_in_the_one_message_window_again_and_again()
        Anfang()
        hilfe()
        Assert.True(mb.Visible)
        Assert.Equal("Help...", mb.Text)
        Assert.Equal(File.ReadAllText(Pfad & "Weather.txt"), mb.TextBox1.Text)
        mb.Close()
        Assert.False(mb.Visible)
        copyright()
        Assert.True(mb.Visible)
        Assert.Equal("Copyright...", mb.Text)
        mb.MenuItem1.PerformClick()
        Assert.False(mb.Visible)
    End Sub

    <Fact>
    Public Sub Info_stays_the_Demo_and_dates_the_program_file()
        Anfang()
        app = "Wetterkugel" : ver = "1.3" : exe = "wetterkugel.exe" ' as Sub main sets them
        Shareware.Share = True
        Programminfo()
        Dim zeilen = File.ReadAllLines(Pfad & "About.ini")
        Assert.Equal("Wetterkugel [Demo]", zeilen(0))
        Assert.Equal("1.3 Time: " & File.GetCreationTime(Pfad & "wetterkugel.exe").ToShortDateString(), zeilen(1))
        ' File.GetCreationTime gives a date in 1601 for a file that doesn't exist. This line makes
        ' sure the date comes from a real wetterkugel.exe in Pfad.
        Assert.DoesNotContain("1601", zeilen(1))
    End Sub

    <Fact>
    Public Sub Weather_maps_go_downloads_keeps_and_shows_the_map_again()
        Anfang()
        ' Without temp.jpg the first Form8 starts with no map, so the image that appears after
        ' Button1 must come from the download.
        File.Delete(Pfad & "temp.jpg")
        Dim f As New Form8
        f.Show()
        Assert.Null(f.PictureBox1.Image)
        f.Button1.PerformClick()
        Assert.NotNull(f.PictureBox1.Image)
        Assert.True(File.Exists(Pfad & "temp.jpg"))
        f.Close()
        Dim wieder As New Form8
        wieder.Show()
        ' The second Form8 is expected to load the kept temp.jpg on its own; 640 is the width of
        ' the served map file.
        Assert.Equal(640, wieder.PictureBox1.Image.Width)
        wieder.Close()
    End Sub

    <Fact>
    Public Sub Views_shows_the_14_backgrounds_and_Simulation_asks_for_the_demo()
        Anfang()
        ' test is cleared first, so only the Simulation click can make it True.
        test = False
        Dim f As New Form7
        f.Show()
        Assert.Equal(14, f.ListView1.Items.Count)
        ' Index 13 is the last of the 14 backgrounds.
        Assert.Equal("Fog, Night", f.ListView1.Items(13).Text)
        f.MenuItem2.PerformClick()
        Assert.True(test)
    End Sub
End Class
