' Downloads a weather feed, keeps it as wetter.xml under Pfad, and then reads it by plain string
' search into shared values (city, temp, feuchte, kmh, winddir, winddir2, baro, gtemp, bez,
' xDate), together with a background image path sfile and a text colour colorw. loadxml has to run
' before readxml2: it writes the file and sets the shared save flag, and luftsave checks that flag
' before it records a pressure reading. updatesymbole fetches wettersymbole.xml, which xmls uses
' to map the feed's sky text to a German text, a letter code and a size. cut does every field
' extraction and passes each result through temperatur, whose output unit depends on c2. Sprache 0
' selects German texts and Sprache 1 English.
Imports System.Xml
Imports System.IO
Imports System.Net
Imports System.Text

Module wetter
    Public lx1 As New System.Windows.Forms.ListBox
    ''' <summary>
    ''' Reads the whole response from the address in dropfile as ASCII text. Errors are resumed, so
    ''' if the request fails strXML stays unset, nothing is written and save ends up False.
    ''' </summary>
    Public Sub loadxml() ' lädt die xml datei

        On Error Resume Next

        Dim wfile As Object = Pfad & "wetter.xml"
        Dim tfile As Object = Pfad & "temp.xml"

        mouse(11)

        Dim sEncode As Encoding
        Dim oWebRSS As WebRequest
        Dim oWebResp As WebResponse
        Dim strmWeb As Stream
        Dim strmRead As StreamReader
        Dim strXML As String

        oWebRSS = WebRequest.Create(dropfile)
        oWebResp = oWebRSS.GetResponse()
        strmWeb = oWebResp.GetResponseStream()

        ' ASCII decoding drops the degree sign, which is why readxml2 rebuilds it from the &#176;
        ' entity.
        sEncode = System.Text.Encoding.GetEncoding("ascii")
        strmRead = New StreamReader(strmWeb, sEncode)
        strXML = strmRead.ReadToEnd
        strmRead.Close()
        sEncode = Nothing
        strmWeb.Close()
        oWebResp.GetResponseStream.Close()
        oWebResp.Close()
        oWebResp = Nothing
        oWebRSS = Nothing

        ' save is cleared before the result is checked, so it can only be True when this run wrote
        ' a new wetter.xml.
        save = False

        If strXML <> "" Then
            ' A response whose title is "Slow Down" goes to temp.xml instead. wetter.xml then
            ' keeps the last good feed, and save stays False so luftsave records nothing.
            If InStr(strXML, "<title>Slow Down</title>") = 0 Then
                Dim write As System.IO.StreamWriter = System.IO.File.CreateText(wfile)
                write.Write(strXML)
                write.Flush()
                write.Close()
                save = True
            Else
                Dim write As System.IO.StreamWriter = System.IO.File.CreateText(tfile)
                write.Write(strXML)
                write.Flush()
                write.Close()
                save = False
            End If
        End If
        GC.Collect()
        mouse(0)
    End Sub
    ''' <summary>
    ''' Loads the symbol table from the web with XmlDocument.Load and saves it as wettersymbole.xml,
    ''' the file xmls reads.
    ''' </summary>
    Public Sub updatesymbole()

        On Error Resume Next
        Dim wfile As Object = Pfad & "wettersymbole.xml"
        mouse(11)

        Dim xmldoc As New Xml.XmlDocument
        xmldoc.Load("http://www.devstudio.example/download/radio/wettersymbole.xml")

        ' Only error 5 is treated as a missing connection. The message appears in the current
        ' language, and the sub exits before saving, so the old symbol file stays in place.
        If Err.Number = 5 Then
            mouse(0)
            If Sprache = 0 Then MsgBox("Es besteht keine Internetverbindung. Stellen Sie eine Verbindung über WLAN, GPRS, UMTS oder Active Sync (PC) her.", MsgBoxStyle.Information, "Hinweis...")
            If Sprache = 1 Then MsgBox("You are not connect with the Internet. Please connect via WLAN, GPRS, UMTS or Active Sync (PC).", MsgBoxStyle.Information, "Hint...")
            Exit Sub
        End If

        xmldoc.Save(wfile)

        Dim tagfile As Object = wfile
        Dim tageingabe As System.IO.StreamReader = System.IO.File.OpenText(tagfile)
        Dim definition As Object = tageingabe.ReadToEnd
        tageingabe.Close()
        mouse(0)

        If Sprache = 0 Then
            MsgBox("Es wurde ein Update der Wettersymbole erfolgreich durchgeführt.", MsgBoxStyle.Information, "Update...")
        End If
        If Sprache = 1 Then
            MsgBox("Update of the Weather Symbols successful.", MsgBoxStyle.Information, "Update...")
        End If
    End Sub


    ''' <summary>
    ''' Parses the wetter.xml that loadxml saved and sets the shared display values. Each field is
    ''' located by its surrounding markup.
    ''' </summary>
    Public Sub readxml2() ' liest aus der XML datei die werte aus und wandelt sie in lesbare zahlen um.

        On Error Resume Next
        mouse(11)
        Dim file As Object = Pfad & "wetter.xml"

        Dim tageingabe As System.IO.StreamReader = System.IO.File.OpenText(file)
        Dim definition As Object = tageingabe.ReadToEnd
        tageingabe.Close()

        Dim lz As Object = Chr(13) & Chr(10) 'neue zeile
        Dim a As Object = Chr(34)            'anführungszeichen "
        Dim ort1 As Object
        definition = Replace(definition, "&#176;", "°")

        '###################################################
        'Ort feststellen
        Dim a1 As Object = InStr(definition, "<title>") + 7 'hintere position
        Dim a2 As Object = InStr(definition, "</title>") 'vordere position

        Dim ort As String = Mid(definition, a1, a2 - a1)      'text auslesen
        ort = Replace(ort, " Weather", "")                    'kürzen
        Dim a2d As Object = InStr(ort, "-")
        Dim a2e As String = Mid(ort, a2d + 1, 1)
        ort = Mid(ort, 1, a2d) & UCase(a2e) & Mid(ort, a2d + 2, Len(ort) - a2d + 2)
        city = ort

        If Sprache = 0 Then

        End If

        ' xDate is the time the file was last written, which is when loadxml last saved it, not
        ' the feed's own publication time.
        xDate = System.IO.File.GetLastWriteTime(file)


        '###################################################

        ort = cut(definition, "<pubDate>", "</pubDate>")
        '#####################################
        'bild auslesen

        ort = cut(definition, "<img src=" & a, a & " alt=")
        '#####################################
        'temperatur auslesen

        ort = cut(definition, "class=" & a & "temp" & a & ">", "</span>")

        temp = ort

        '#####################################
        'luftfeuchte auslesen
        ort = cut(definition, "<dd id=" & a & "humidity" & a & " style=" & a & "display: inline;" & a & ">", "</dd>")

        feuchte = ort

        '#####################################
        'windstärke auslesen
        ort = cut(definition, "<dd id=" & a & "windspeed" & a & " style=" & a & "display: inline;" & a & ">", "</dd>")
        ' The unit text and spaces are removed so that kmh holds only the number.
        ort = Replace(ort, "KMH", "")
        ort = Replace(ort, " ", "")
        kmh = ort

        '#####################################
        'windrichtung auslesen

        ort = cut(definition, "<dd id=" & a & "winddir" & a & " style=" & a & "display: inline;" & a & ">", "</dd>")

        ' In German the east letter E becomes O in the direction text.
        If Sprache = 0 Then ort = Replace(ort, "E", "O")

        ' Padding before "(" keeps the three-character slice clear of the bracket. "ENE (68°)"
        ' gives winddir2 "ENE" and winddir "68", while "NE (45°)" gives "NE " with a trailing
        ' space.
        ort = Replace(ort, "(", "  (")
        winddir2 = Mid(ort, 1, 3)
        ort = cut(ort, "(", "°)")
        winddir = ort

        '#####################################
        'luftdruck auslesen

        ort = cut(definition, "<dd id=" & a & "pressure" & a & " style=" & a & "display: inline;" & a & ">", "</dd>")
        ' Example: "29.92 in." becomes "1012 mb" and then "1012". luftsave stores it before baro
        ' is set.
        ort = luftinmb(ort)
        ort = Replace(ort, " mb", "")
        ort = Replace(ort, " ", "")
        luftsave(ort)

        baro = ort

        '#####################################
        'taupunkt auslesen

        ort = cut(definition, "<dd id=" & a & "dewpoint" & a & " style=" & a & "display: inline;" & a & ">", "</dd>")

        '#####################################
        'gefuehlte temperatur

        ort = cut(definition, "<dd id=" & a & "heatindex" & a & " style=" & a & "display: inline;" & a & ">", "</dd>")

        '#####################################
        'kälteeinfluss

        ort = cut(definition, "<dd id=" & a & "windchill" & a & " style=" & a & "display: inline;" & a & ">", "</dd>")
        gtemp = ort

        '#####################################
        'sichtweite

        ort = cut(definition, "<dd id=" & a & "visibility" & a & " style=" & a & "display: inline;" & a & ">", "</dd>")

        '#####################################
        'wetterzustand auslesen

        ort = cut(definition, "<span class=" & a & "sky" & a & ">", "</span>")
        Dim ort0 As Object = ""
        Dim icon As Object = ""
        Dim z As String = ""
        ort1 = ort
        ' ort is passed ByRef as eng, so the lookup overwrites it with the table's English text,
        ' while ort1 keeps the raw feed text. z receives the German text, ort0 the letter code and
        ' icon the size.
        xmls(ort, z, ort0, icon)

        If Sprache = 1 Then z = ort

        Dim f1 As Font = New Font("Weather", CSng(icon), FontStyle.Regular)

        ' If the lookup produced no text, the raw feed wording is shown.
        If z = "" Then z = ort1

        ' rahmenx selects the image width suffix. s320 is checked last, so it overrides the VGA
        ' choice.
        Dim isVga As Object = vga()
        Dim rahmenx As String = "240"
        If isVga = True Then rahmenx = "480"
        If s320() = True Then rahmenx = "320"

        bez = z

        Dim Time As DateTime = Now
        Dim sonnenuntergang As Object = 18  'spätester sonnenuntergang
        ' The time checks run in order, so later ones override earlier ones. For case "a" at
        ' 23:00, hour >= 18 first picks the sunset image, and then the 22-to-6 check replaces it
        ' with the night image. Between 07:00 and 17:59 the main image remains. An empty or
        ' unknown code falls to Case Else.
        Select Case ort0

            Case Is = "a", "D", "C", "A"
                sfile = Pfad & "wetterkugel-main-" & rahmenx & ".jpg"
                colorw = Color.White
                If Time.Hour >= sonnenuntergang Then
                    sfile = Pfad & "wetterkugel-sonnenuntergang-" & rahmenx & ".jpg"
                    colorw = Color.White
                End If
                If Time.Hour >= 22 Or Time.Hour <= 6 Then
                    sfile = Pfad & "wetterkugel-main-nacht-" & rahmenx & ".jpg"
                    colorw = Color.White
                End If
            Case "d"
                sfile = Pfad & "wetterkugel-wolken-" & rahmenx & ".jpg"
                colorw = Color.White
                If Time.Hour >= 22 Or Time.Hour <= 6 Then
                    sfile = Pfad & "wetterkugel-wolken-nacht-" & rahmenx & ".jpg"
                    colorw = Color.White
                End If
            Case "b"
                sfile = Pfad & "wetterkugel-wolken-teilweise-" & rahmenx & ".jpg"
                colorw = Color.White
                If Time.Hour >= sonnenuntergang Then
                    sfile = Pfad & "wetterkugel-wolken-teilweise-sonne-" & rahmenx & ".jpg"
                    colorw = Color.Black
                End If
                If Time.Hour >= 22 Or Time.Hour <= 6 Then
                    sfile = Pfad & "wetterkugel-wolken-nacht-" & rahmenx & ".jpg"
                    colorw = Color.White
                End If
            Case "h"
                sfile = Pfad & "wetterkugel-regen-" & rahmenx & ".jpg"
                colorw = Color.LightBlue
            Case "w"
                sfile = Pfad & "wetterkugel-gewitter-" & rahmenx & ".jpg"
                colorw = Color.White
            Case "g"
                ' Drizzle and light rain wordings under code "g" get the drizzle image. Any other
                ' "g" text gets fog.
                If LCase(z) = "light drizzle" Or z = "Drizzle" Or z = "Nieselregen" Or z = "Leichter Regen" Or z = "Light Rain" Or z = "Light rain" Then
                    sfile = Pfad & "wetterkugel-wolken-niesel-" & rahmenx & ".jpg"
                    colorw = Color.White
                    If Time.Hour >= sonnenuntergang Then
                        sfile = Pfad & "wetterkugel-wolken-niesel-sonnenuntergang-" & rahmenx & ".jpg"
                        colorw = Color.Black
                    End If
                Else
                    sfile = Pfad & "wetterkugel-nebel-" & rahmenx & ".jpg"
                    colorw = Color.Black
                    If Time.Hour >= 22 Or Time.Hour <= 6 Then
                        sfile = Pfad & "wetterkugel-nebel-nacht-" & rahmenx & ".jpg"
                        colorw = Color.White
                    End If
                End If
            Case "k"
                sfile = Pfad & "wetterkugel-schneeflocken-" & rahmenx & ".jpg"
                colorw = Color.Black
            Case Else
                sfile = Pfad & "wetterkugel-main-" & rahmenx & ".jpg"
                colorw = Color.White
        End Select
        mouse(0)
    End Sub
    ''' <summary>
    ''' Keeps a rolling history of pressure readings in Luftdruck.dat. It does nothing unless
    ''' loadxml has just saved a fresh feed.
    ''' </summary>
    Public Sub luftsave(ByVal x) 'speichert den luftdruck
        On Error Resume Next
        If save = False Then Exit Sub

        Dim xdatei As Object
        Dim ldatei As Object = Pfad & "Luftdruck.dat"
        Dim wert As System.IO.StreamReader = System.IO.File.OpenText(ldatei)

        ' lx1 serves as the list storage: the module's own, or Form1's list once Form1 hands it on.
        ' The file holds at most five readings, oldest first, and empty lines are skipped.
        lx1.Items.Clear()
        ' At end of file ReadLine returns Nothing, which compares equal to "", so files with fewer
        ' than five lines load without blanks.
        For xdatei = 0 To 4
            Dim lx As Object = ""
            lx = wert.ReadLine()
            If lx <> "" Then lx1.Items.Add(lx)
        Next
        wert.Close()

        lx1.Items.Add(x)
        ' Example: five stored readings plus the new one make six, so the oldest one at index 0 is
        ' dropped.
        If lx1.Items.Count > 5 Then lx1.Items.RemoveAt(0)

        ' CreateText replaces the whole file with the trimmed list.
        Dim datei As System.IO.StreamWriter = System.IO.File.CreateText(ldatei)
        For xdatei = 0 To lx1.Items.Count - 1
            datei.WriteLine(lx1.Items.Item(xdatei))
        Next xdatei
        datei.Flush()    'wird benötigt, wenn es nicht regelmäßig geschlossen wird
        datei.Close()
        ' The reading is kept once: a later reread of the same feed adds nothing.
        save = False

    End Sub
    ''' <summary>
    ''' Looks up the sky text eng in wettersymbole.xml and writes the results back through the ByRef
    ''' parameters. Columns are read by position: English text, German text, letter code and size.
    ''' </summary>
    Public Sub xmls(ByRef eng, ByRef deu, ByRef b, ByRef s)
        On Error Resume Next
        Dim dCount, dtxml, cw, dw, w
        Dim ds As DataSet
        Dim dt As DataTable
        Dim dv As DataView
        Dim sfile As String = Pfad & "wettersymbole.xml"

        ds = New DataSet
        ds.ReadXml(sfile)

        dv = New DataView
        dt = ds.Tables("Wettersymbole")

        dv.Table = dt
        ' Single quotes are doubled so that feed text cannot break the filter expression. LIKE
        ' with % matches rows that begin with the text, and the first matching row in table order
        ' is used.
        dv.RowFilter = "eng LIKE '" & Replace(CStr(eng), "'", "''") & "%'"
        dv.AllowNew = True
        dv.AllowDelete = True

        dCount = dv.Count

        w = CStr(dv(0).Row(0))
        cw = CStr(dv(0).Row(1))
        dw = CStr(dv(0).Row(2))
        dtxml = CStr(dv(0).Row(3))

        eng = w
        deu = cw
        b = dw
        s = dtxml

        ' A row without German text gives an empty deu and the default size 65.
        If cw = "" Then
            deu = ""
            s = 65
        End If

        ' When no row matches, the German text is cleared, so readxml2 falls back to the feed
        ' wording.
        If dCount = 0 Then deu = ""
    End Sub
    ''' <summary>
    ''' Turns a pressure given in inches of mercury into whole millibars.
    ''' </summary>
    Public Function luftinmb(ByVal x)
        If InStr(x, " in.") <> 0 Then
            Dim h As Object = Mid(x, 1, Len(x) - 4)
            h = Replace(h, ".", ",", Compare:=CompareMethod.Binary)
            ' Example: "29.92 in." loses its last four characters to "29.92", becomes "29,92", and
            ' 29.92 * 33.85 = 1012.79 truncates to "1012 mb". The comma form is read as German
            ' text, whatever the current culture. Values without " in." pass through unchanged.
            luftinmb = Int(Double.Parse(h, New System.Globalization.CultureInfo("de-DE")) * 33.85) & " mb"
        Else
            luftinmb = x
        End If
    End Function
    ''' <summary>
    ''' Returns the text between the first str1 and the next str2 after it. Example:
    ''' cut("&lt;b&gt;21°C&lt;/b&gt;", "&lt;b&gt;", "&lt;/b&gt;") finds pos1 = 1 and pos2 = 8, and
    ''' Mid from 4 with length 4 gives "21°C".
    ''' </summary>
    Public Function cut(ByVal strx As String, ByVal str1 As String, ByVal str2 As String)
        On Error Resume Next

        Dim pos1 As Object = InStr(strx, str1)
        Dim pos2 As Object = InStr(pos1, strx, str2)
        Dim x As Object = Mid(strx, pos1 + Len(str1), pos2 - pos1 - Len(str1))
        ' If either marker is missing, the result is "". The empty string still passes through
        ' temperatur unchanged.
        If pos1 <= 0 Or pos2 <= 0 Then x = ""
        ' Every extracted field passes through temperatur, so any °F or °C value is converted to
        ' the unit chosen by c2.
        x = temperatur(x)
        cut = x
    End Function
    ''' <summary>
    ''' Expects the unit as the last two characters. Mid strips them and leaves the number text for
    ''' the arithmetic.
    ''' </summary>
    Public Function temperatur(ByVal x)
        If InStr(x, "°F") <> 0 Then
            If c2 = 0 Then
                Dim h As Object = Mid(x, 1, Len(x) - 2)
                ' With c2 = 0, Fahrenheit becomes Celsius, e.g. "50°F" gives (50 - 32) * 5 / 9 =
                ' 10, so "10°C". Int rounds down, so -3.3 becomes -4.
                x = Int((((h - 32) * 5) / 9)) & "°C"
            Else
                x = x
            End If
        End If

        If InStr(x, "°C") <> 0 Then
            If c2 = 1 Then
                Dim h As Object = Mid(x, 1, Len(x) - 2)
                ' With c2 = 1, Celsius becomes Fahrenheit, e.g. "20°C" gives 20 * 9 / 5 + 32 = 68,
                ' so "68°F". A value converted just above is never converted back, because c2
                ' cannot be both 0 and 1.
                x = Int(((h * 9) / 5) + 32) & "°F"
            Else
                x = x
            End If
        End If

        temperatur = x
    End Function
    ''' <summary>
    ''' Shows the help text file for the current language.
    ''' </summary>
    Public Sub hilfe()

        On Error Resume Next

        ' Pfad is shared by the whole module, so resetting it here also changes the folder that
        ' later loads and saves use.
        Pfad = apath() ' Original Path holen
        Dim dateipfad As Object
        Dim datei As System.IO.StreamReader
        Dim hilfetext As Object
        If Sprache = 0 Then dateipfad = Pfad & "Wetter.txt"
        If Sprache = 1 Then dateipfad = Pfad & "Weather.txt"
        datei = System.IO.File.OpenText(dateipfad)
        hilfetext = datei.ReadToEnd()
        datei.Close()
        If Sprache = 0 Then MsgBoxB(hilfetext, 32, "Hilfe...")
        If Sprache = 1 Then MsgBoxB(hilfetext, 32, "Help...")
    End Sub
    ''' <summary>
    ''' Builds a two-paragraph program and data notice in the current language and shows it with
    ''' MsgBoxB.
    ''' </summary>
    Public Sub copyright()
        Dim msg As Object, lz As Object
        lz = Chr(13) & Chr(10) 'neue zeile
        If Sprache = 0 Then
            msg = "Programm: © devstudio.example"
            msg = msg + (lz & lz)
            msg = msg + "Daten: © www.rssweather.com, www.hamweather.com"
        Else
            msg = "Program: © devstudio.example"
            msg = msg + (lz & lz)
            msg = msg + "Data: © www.rssweather.com, www.hamweather.com"
        End If
        MsgBoxB(msg, 64, "Copyright...")
    End Sub

End Module
