Imports System.Globalization
Imports System.Threading

Public Class WetterTests

    ''' <summary>
    ''' Writes a changed copy of the served rss.php to feed.xml and returns its file URI. loadxml
    ''' then reads it from disk, not through Hilfen's redirect.
    ''' </summary>
    Private Function Feed(ByVal ersetzt As String, ByVal durch As String) As String
        Dim datei = Pfad & "feed.xml"
        File.WriteAllText(datei, File.ReadAllText(Netz("rss.php")).Replace(ersetzt, durch))
        Return New Uri(datei).AbsoluteUri
    End Function

    <Fact>
    Public Sub Refresh_keeps_the_feed_and_adds_the_pressure_to_the_newest_five()
        Anfang()
        ' The redirect serves the file named by the last path segment, so this address loads
        ' Netz's rss.php.
        dropfile = "http://www.rssweather.com/wx/de/berlin-tegel/rss.php"
        ' Five values are already stored. The feed's 1012 is expected to push out the oldest,
        ' 1001, leaving the newest five.
        File.WriteAllLines(Pfad & "Luftdruck.dat", {"1001", "1002", "1003", "1004", "1005"})
        loadxml()
        readxml2()
        Assert.Equal(File.ReadAllText(Netz("rss.php")), File.ReadAllText(Pfad & "wetter.xml"))
        Assert.Equal({"1002", "1003", "1004", "1005", "1012"}, File.ReadAllLines(Pfad & "Luftdruck.dat"))
        Assert.Equal({"3°C", "-1°C", "87%", "WSW"}, {temp, gtemp, feuchte, winddir2})
        Assert.Equal({15, 1012, 250}, {kmh, baro, winddir})
        ' Reading the same feed again adds nothing.
        readxml2()
        Assert.Equal(5, File.ReadAllLines(Pfad & "Luftdruck.dat").Length)
        ' The fourth line is still 1005, which shows the list did not shift.
        Assert.Equal("1005", File.ReadAllLines(Pfad & "Luftdruck.dat")(3))
    End Sub

    <Fact>
    Public Sub A_Slow_Down_answer_goes_to_temp_xml_and_keeps_wetter_xml()
        Anfang()
        File.WriteAllText(Pfad & "wetter.xml", "letzter Feed")
        File.WriteAllText(Pfad & "Luftdruck.dat", "")
        ' A "Slow Down" title is the mark of a refused answer. It is expected in temp.xml, while
        ' wetter.xml and the empty pressure file stay as they were.
        dropfile = Feed("<title>Berlin-tegel Weather</title>", "<title>Slow Down</title>")
        loadxml()
        readxml2()
        Assert.Equal("letzter Feed", File.ReadAllText(Pfad & "wetter.xml"))
        Assert.Contains("<title>Slow Down</title>", File.ReadAllText(Pfad & "temp.xml"))
        Assert.Equal("", File.ReadAllText(Pfad & "Luftdruck.dat"))
    End Sub

    <Fact>
    Public Sub Temperatures_follow_the_unit_c2()
        c1 = 1
        c2 = 0
        Assert.Equal("10°C", temperatur("50°F"))
        ' 26°F is (26 − 32) × 5 / 9 ≈ −3.3, yet −4 is expected, so the conversion is expected to
        ' round down rather than to the nearest degree. 20°C gives 20 × 9 / 5 + 32 = 68°F.
        Assert.Equal("-4°C", temperatur("26°F"))
        Assert.Equal("20°C", temperatur("20°C"))
        c2 = 1
        Assert.Equal("68°F", temperatur("20°C"))
        Assert.Equal("50°F", temperatur("50°F"))
        ' c2 is module state that other tests read, so it is put back to °C.
        c2 = 0
    End Sub

    <Fact>
    Public Sub Cut_takes_the_text_between_the_markers_or_nothing()
        c2 = 0
        Assert.Equal("5", cut("<b>5</b>", "<b>", "</b>"))
        ' If either marker is missing the result is empty, whether it is the start marker here or
        ' the end marker in the next line.
        Assert.Equal("", cut("<b>5</b>", "<i>", "</b>"))
        Assert.Equal("", cut("<b>5", "<b>", "</b>"))
    End Sub

    <Fact>
    Public Sub Pressure_in_inches_becomes_millibars()
        Dim kultur = Thread.CurrentThread.CurrentCulture
        Try
            For Each name In {"de-DE", "en-US"}
                ' de-DE uses a comma as its decimal separator, so "29.92" must give the same 1012
                ' under both cultures.
                Thread.CurrentThread.CurrentCulture = New CultureInfo(name)
                Assert.Equal("1012 mb", luftinmb("29.92 in."))
            Next
        Finally
            ' The thread culture is restored even if an assertion fails, so later tests keep their
            ' own.
            Thread.CurrentThread.CurrentCulture = kultur
        End Try
        ' A value already in millibars passes through unchanged.
        Assert.Equal("1013 mb", luftinmb("1013 mb"))
    End Sub

    <Fact>
    Public Sub German_shows_the_table_text_and_O_for_east()
        Anfang()
        ' Sprache is 0 only while the feed is read, so the German texts are taken. It is set back
        ' to 1 before the asserts so later tests stay in English.
        Sprache = 0
        dropfile = Feed("WSW (250&#176;)", "ESE (110&#176;)")
        loadxml()
        readxml2()
        Sprache = 1
        Assert.Equal({"OSO", "Bedeckt", "Berlin-Tegel"}, {winddir2, bez, city})
        ' The degrees come from the bracket, 110, while the letters become OSO, with O for east.
        Assert.Equal(110, winddir)
    End Sub

    <Fact>
    Public Sub Symbol_table_finds_the_sky_text_or_falls_back_to_no_symbol_at_65()
        Anfang()
        Dim eng As Object = "Partly"
        Dim deu As Object = "", b As Object = "", s As Object = ""
        ' xmls takes its arguments ByRef. The partial "Partly" is expected to match the table's
        ' "Partly Cloudy" and fill in its German text, its symbol "b" and size 65.
        xmls(eng, deu, b, s)
        Assert.Equal({"Partly Cloudy", "Teilweise bewölkt", "b", "65"}, {eng, deu, b, s})
        ' Hail is not in the shipped table, so the fallback is expected: empty German text, no
        ' symbol and size 65.
        eng = "Hail" : deu = "x" : b = "" : s = ""
        xmls(eng, deu, b, s)
        Assert.Equal("", deu)
        Assert.Null(b)
        Assert.Equal(65, s)
    End Sub

    <Fact>
    Public Sub Symbol_update_replaces_the_table_and_says_so()
        Anfang()
        Dim tabelle = File.ReadAllText(Pfad & "wettersymbole.xml")
        ' The served table gets a Hail entry just before the closing Wetter tag, so after the
        ' update xmls can only find it if updatesymbole downloaded it.
        File.WriteAllText(Netz("wettersymbole.xml"), tabelle.Replace("</Wetter>", "<Wettersymbole><eng>Hail</eng><deu>Hagel</deu><symbol>k</symbol><groesse>65</groesse></Wettersymbole></Wetter>"))
        Try
            Assert.Equal({"Update..."}, Quittiert(AddressOf updatesymbole))
            Dim deu As Object = "", b As Object = "", s As Object = ""
            xmls("Hail", deu, b, s)
            Assert.Equal("Hagel", deu)
        Finally
            ' Puts back the table in Pfad so other tests see the shipped symbols.
            File.WriteAllText(Pfad & "wettersymbole.xml", tabelle)
        End Try
    End Sub

    <Fact>
    Public Sub Symbol_update_without_a_connection_says_so_and_keeps_the_table()
        Anfang()
        ' With Verbunden False every redirected request throws a WebException, as with no
        ' connection. Only a "Hint..." box is expected, and the table must stay as it was.
        Verbunden = False
        Dim vorher = File.ReadAllText(Pfad & "wettersymbole.xml")
        Assert.Equal({"Hint..."}, Quittiert(AddressOf updatesymbole))
        Assert.Equal(vorher, File.ReadAllText(Pfad & "wettersymbole.xml"))
    End Sub
End Class
