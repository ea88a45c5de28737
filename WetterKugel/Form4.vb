' Shows current weather as one picture: a background JPEG chosen by screen resolution, with
' temperature, felt temperature and humidity, wind speed, pressure, description, city, wind
' direction, date and time drawn onto it, plus wind sock, moon phase, balloon and compass
' overlays. Loading the form sets the language, reads settings and weather data, paints through
' pic, and starts Timer1 only if cx1 is set. Timer1 counts ticks in the shared nx, reloads data
' when the interval chosen by c1 is reached, and handles calendar entries and power off at the
' hours held in s1 and s2. Timer2, Timer4 and Timer5 run demo sequences that change the shared
' values sfile, bez, kmh and baro, share the counter mx, and restore real data through readxml2
' when done. A changed value appears on screen only after pic runs again.
Imports System.Drawing.Imaging

Public Class Form4

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Me.Close()
    End Sub

    Private Sub Form4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starting the counter at 1190 means that with c1 = 0 the first automatic reload comes ten
        ' ticks after start-up instead of after a full interval.
        nx = 1190
        initSprache()
        display()
        ' The load, read, pic order recurs throughout the form, because pic only draws the values
        ' present when it runs.
        lesen()
        readxml2()
        pic()
        ' Timer1 is also reachable through tx1 and runs only when auto-refresh cx1 is true.
        tx1 = Timer1
        tx1.Enabled = cx1

        Shareware.Share = True
        Shareware.ShareReg()
    End Sub

    ''' <summary>
    ''' Paints the default main background, sized to the form, before any weather values are drawn.
    ''' It also records the screen size in oldx and oldy, which Form4_Resize compares against.
    ''' </summary>
    Sub display()
        Dim mypic2 As Bitmap
        Dim pname2 As String
        Dim x, y As Object
        Dim vgado1 As Object
        Dim s1 As String
        Dim s2 As Object
        Dim z As Double

        x = Screen.PrimaryScreen.Bounds.Width
        y = Screen.PrimaryScreen.Bounds.Height
        oldx = x
        oldy = y

        vgado1 = vga()

        s1 = "240"
        z = 1
        s2 = 250

        If vgado1 = True Then
            s1 = "480"
        End If

        ' s320 is checked after vga, so a 320 screen wins even if vga also returned True.
        If s320() = True Then
            s1 = "320"
        End If

        Me.PictureBox1.Width = Me.Width
        Me.PictureBox1.Height = Me.Height

        pname2 = Pfad & "wetterkugel-main-" & s1 & ".jpg"
        mypic2 = New Bitmap(pname2)
        Me.PictureBox1.Image = mypic2

        Me.Show()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' readSprache sets Sprache; 0 keeps the designer texts, and any other value switches the
    ''' title, menus and help labels to English.
    ''' </summary>
    Sub initSprache()

        readSprache()

        If Sprache = 0 Then Exit Sub

        app = "Weather Globe"
        Me.Text = app

        Me.MenuItem1.Text = "Exit"
        Me.MenuItem2.Text = "Menu"
        Me.MenuItem3.Text = "More data..."
        Me.MenuItem4.Text = "Settings"
        Me.MenuItem5.Text = "Refresh"
        Me.MenuItem6.Text = "City..."
        Me.MenuItem7.Text = "Common..."
        Me.MenuItem8.Text = "Help"
        Me.MenuItem9.Text = "Help"

        Me.MenuItem14.Text = "Miscellaneous"
        Me.MenuItem15.Text = "Weather TV..."
        Me.MenuItem16.Text = "Update: Weather Symbols"
        Me.MenuItem17.Text = "Views..."
        Me.MenuItem18.Text = "Weather Maps..."

        Me.MenuItem21.Text = "Background"
        Me.MenuItem22.Text = "Wind sleeve"
        Me.MenuItem23.Text = "Balloon"

        Me.Label1.Text = "< Refresh time"
        Me.Label2.Text = "Moon phase >"
        Me.Label3.Text = "< Temperature"
        Me.Label4.Text = "< windchill factor, humidity"
        Me.Label6.Text = "< Wind speed"
        Me.Label7.Text = "< Weather description"
        Me.Label8.Text = "< City"
        Me.Label9.Text = "Wind direction >"

    End Sub

    Sub pic()
        ' Any failing step, such as a missing image file, is skipped and drawing carries on with
        ' the next statement.
        On Error Resume Next

        ' mouse(11) here pairs with mouse(0) at the end, and is skipped while a demo timer has
        ' moved mx above 0.
        If mx = 0 Then
            mouse(11)
        End If

        Dim mypic2, mypicmond, mywind As Bitmap
        Dim myFont14Bold, myFont9, myFont7, myfont32Bold As Font
        Dim colorx, colorWhite, colorBlack As SolidBrush
        Dim pname2 As String
        Dim g As Graphics
        Dim vgado1 As Object
        Dim s1 As String
        Dim abstandx, abstandy As Object
        Dim tempPos, tempPosy, gtempPos, windPos, mondPos, BezPos As Integer
        Dim z As Double
        Dim multix As Object

        Dim dst, dst1 As String
        Dim bmpImage As Bitmap
        Dim myimage As Image
        Dim view, view1, imghc, lage As Object

        vgado1 = vga()

        s1 = "240"

        z = 1
        imghc = 250

        ' z scales every position and size: 1 for the 240 image, 2 for 480, 1.3 for 320. For
        ' example, at z = 2 the temperature is drawn at (50, 120).
        If vgado1 = True Then
            s1 = "480"
            z = 2
        End If

        If s320() = True Then
            s1 = "320"
            z = 1.3
        End If

        multix = 1

        view = Screen.PrimaryScreen.Bounds.Width
        view1 = Screen.PrimaryScreen.Bounds.Height
        ' Width divided by height is at least 1 in landscape, which lifts the bottom text block
        ' from y 250 to y 175, before scaling by z. A 320x240 screen gives 1.33, so imghc becomes
        ' 175.
        lage = view / view1

        If lage >= 1 Then
            imghc = 175
        End If

        ' multix ends as 1 on every path, so font sizes are the plain point values.
        If v480() = True Then
            multix = 1
        End If

        If v800() = True Then
            multix = 1
        End If

        If s320() = True Then
            multix = 1
        End If

        Me.PictureBox1.Width = Me.Width
        Me.PictureBox1.Height = Me.Height

        pname2 = Pfad & "wetterkugel-main-" & s1 & ".jpg"

        ' The picture actually loaded is the one named by sfile, which Timer2 sets during the
        ' background demo; the resolution-based name built above is replaced.
        pname2 = sfile

        mypic2 = New Bitmap(pname2)
        Me.PictureBox1.Image = mypic2

        ' Bild für die Draw-, und Schreibbefehle laden
        g = Graphics.FromImage(Me.PictureBox1.Image)

        ' FONTS definieren
        myFont9 = New Font("Digiface", 32 * multix, FontStyle.Bold)
        ' Names don't match sizes: myFont9 (32 bold) draws the temperature, myfont32Bold (14)
        ' draws felt temperature and humidity, and myFont14Bold (9) draws most other text.
        myfont32Bold = New Font("Digiface", 14 * multix, FontStyle.Regular)
        myFont14Bold = New Font("Digiface", 9 * multix, FontStyle.Regular)
        myFont7 = New Font("Digiface", 7 * multix, FontStyle.Regular)

        ' Farben Weiss, Grau, Schwarz definieren
        colorx = New SolidBrush(colorw)
        ' colorBlack holds gray and colorWhite holds black, so every shadow pass below is black
        ' and the main bottom and date texts are gray.
        colorBlack = New SolidBrush(Color.Gray)

        colorWhite = New SolidBrush(Color.Black)

        Dim xbez As String

        ' Festlegung der Abstände des Textes zum Rand abhängig von der Bildschirmauflösung
        xbez = "25°C"

        Dim abstand, kx As Object

        tempPos = 25 * z
        tempPosy = 60 * z
        gtempPos = 45 * z
        mondPos = 105 * z
        windPos = 60 * z
        BezPos = 130 * z

        ' Schatten bei weisser Schrift
        If colorw = Color.White Then
            ' Shadows are drawn first, offset by one scaled pixel, so the white text drawn
            ' afterwards lands on top of them. This happens only for white text.
            g.DrawString(temp, myFont9, colorWhite, tempPos + 1 * z, tempPosy + 1 * z)
            g.DrawString(gtemp & " " & feuchte, myfont32Bold, colorWhite, gtempPos + 1 * z, mondPos + 1 * z)
            g.DrawString(kmh & " km/h", myFont14Bold, colorWhite, windPos + 1 * z, BezPos + 1 * z)
            ' Pressure uses fixed coordinates rather than the position variables set above.
            g.DrawString(baro & " mb", myFont14Bold, colorWhite, 81 * z, 146 * z)
        End If

        ' colorx uses colorw, which Timer2 switches between white and black per background.
        g.DrawString(temp, myFont9, colorx, tempPos, tempPosy)
        g.DrawString(gtemp & " " & feuchte, myfont32Bold, colorx, gtempPos, mondPos)
        g.DrawString(kmh & " km/h", myFont14Bold, colorx, windPos, BezPos)
        g.DrawString(baro & " mb", myFont14Bold, colorx, 80 * z, 145 * z)

        Dim Stadtymoffs As Object

        Stadtymoffs = 0


        If v800() = True Then
            ' On v800 screens the bottom lines move down by a further 80 pixels, which is not
            ' scaled by z. At z = 2 and imghc 250 the city lands at 500 + 80 = 580.
            Stadtymoffs = 80
        End If


        ' Each bottom line is drawn twice: in black one pixel down and right, then in gray on top.
        ' The description sits 10 scaled pixels above the city, and the wind direction is drawn at
        ' x 185.
        g.DrawString(bez, myFont14Bold, colorWhite, 4 * z, ((imghc - 9) * z) + Stadtymoffs)

        g.DrawString(city, myFont14Bold, colorWhite, 4 * z, ((imghc + 1) * z) + Stadtymoffs)

        g.DrawString(winddir2, myFont14Bold, colorWhite, 186 * z, ((imghc + 1) * z) + Stadtymoffs)

        g.DrawString(bez, myFont14Bold, colorBlack, 3 * z, ((imghc - 10) * z) + Stadtymoffs)
        g.DrawString(city, myFont14Bold, colorBlack, 3 * z, (imghc * z) + Stadtymoffs)
        g.DrawString(winddir2, myFont14Bold, colorBlack, 185 * z, (imghc * z) + Stadtymoffs)

        ' Date and time from xDate go in the top-left corner as two short lines.
        g.DrawString(FormatDateTime(xDate, DateFormat.ShortDate), myFont14Bold, colorBlack, (3 * z), (3 * z))
        g.DrawString(FormatDateTime(xDate, DateFormat.ShortTime), myFont14Bold, colorBlack, (3 * z), (15 * z))

        Dim ia As New ImageAttributes

        ' Black pixels in every overlay image become transparent when drawn with ia.
        ia.SetColorKey(Color.Black, Color.Black)


        ' WINDSACK
        If sx5 = True Then
            ' Wind speed picks one of five sock images, from windsack5 for calm to windsack1 for
            ' 57 km/h and above. A speed outside 0 to 300 matches no case, which leaves dst empty;
            ' loading the bitmap then fails and the drawing is skipped.
            Select Case kmh
                Case 0 To 2
                    dst = Pfad & "windsack5.gif"
                Case 3 To 9
                    dst = Pfad & "windsack4.gif"
                Case 10 To 37
                    dst = Pfad & "windsack3.gif"
                Case 38 To 56
                    dst = Pfad & "windsack2.gif"
                Case 57 To 300
                    dst = Pfad & "windsack1.gif"
            End Select

            bmpImage = New Bitmap(dst)
            myimage = bmpImage

            abstandx = 5 * z
            abstandy = 130 * z


            ' Windsack shapes

            kx = (myimage.Height / myimage.Width)
            ' The height is scaled to a fixed 50-pixel width so the aspect ratio is kept. An 80x40
            ' image gives 0.5 * 50 = 25 pixels high at z = 1.
            kx = 50 * kx * z
            g.DrawImage(myimage, New Rectangle(abstandx, abstandy, 50 * z, kx), 0, 0, myimage.Width, myimage.Height, GraphicsUnit.Pixel, ia)
        End If

        ' Mondphasensymbol einfügen

        dst1 = mond.mondphase2()
        mypicmond = New Bitmap(dst1)
        myimage = mypicmond

        ' mond.mondphase2 returns an image path; the moon icon fills a 32*z square in the
        ' top-right corner.
        abstand = mypic2.Width - (32 * z)
        kx = 0

        g.DrawImage(myimage, New Rectangle(abstand, kx, 32 * z, 32 * z), 0, 0, myimage.Width, myimage.Height, GraphicsUnit.Pixel, ia)

        ' Ballon
        If sx6 = True Then
            bmpImage = New Bitmap(CStr(Pfad & "ballon.gif"))
            myimage = bmpImage

            ' The balloon rises with pressure: y = (230 - (baro - 900)) * z. At z = 1, 1000 mb
            ' gives y 130, 900 gives 230 and 1100 gives 30.
            kx = baro - 900
            abstand = 195 * z
            kx = (230 - kx) * z

            g.DrawImage(myimage, New Rectangle(abstand, kx, 15 * z, 20 * z), 0, 0, myimage.Width, myimage.Height, GraphicsUnit.Pixel, ia)
        End If
        ' Kompass einfügen
        mywind = New Bitmap(CStr(Pfad & "kompass.gif"))
        myimage = mywind

        ' The compass fills a 32*z square in the bottom-right corner; windrichtung then draws its
        ' needle from that square's centre.
        abstand = PictureBox1.Width - (32 * z)
        Dim hy As Object
        hy = PictureBox1.Image.Height - (32 * z)
        g.DrawImage(myimage, New Rectangle(abstand, hy, 32 * z, 32 * z), 0, 0, myimage.Width, myimage.Height, GraphicsUnit.Pixel, ia)

        ' The parameters are Integer, so z = 1.3 arrives as 1, while z = 2 stays 2.
        windrichtung(g, z, multix)

        ' g is disposed before collection so the picture's drawing surface is released before the
        ' next repaint.
        g.Dispose()
        GC.Collect()
        mouse(0)
    End Sub

    ''' <summary>
    ''' Draws a red needle of length 14*sx from the compass centre at (width - 16*sx, image height -
    ''' 17*sx), with a 4*sx red dot on the centre. The angle is winddir - 90 because screen y grows
    ''' downward, so 0 points up. For winddir 90, winkel is 0, cos is 1 and sin is 0, so the needle
    ''' points right.
    ''' </summary>
    Sub windrichtung(ByVal gx1 As Graphics, ByVal sx As Integer, ByVal sy As Integer)

        Dim p2 As New Pen(Color.Red, (1 * sx))
        Dim colorred As New SolidBrush(Color.Red)
        Dim colorgrey As New SolidBrush(Color.Gray)
        Dim phi As Object
        Dim winkel As Integer

        Dim insety, insetx As Integer
        Dim lenx, leny As Integer

        phi = Math.PI

        lenx = 14 * sx
        winkel = winddir - 90

        insetx = PictureBox1.Width - (16 * sx)
        insety = PictureBox1.Image.Height - (17 * sx)

        ' leny must be computed before lenx is overwritten, since both use the original length.
        leny = Math.Sin((winkel * phi) / 180) * lenx
        lenx = Math.Cos((winkel * phi) / 180) * lenx

        gx1.DrawLine(p2, insetx, insety, lenx + insetx, leny + insety)

        gx1.FillEllipse(colorred, insetx - (2 * sx), insety - (2 * sx), 4 * sx, 4 * sx)
        p2.Dispose()
        colorred.Dispose()
        colorgrey.Dispose()
    End Sub

    ''' <summary>
    ''' After the city dialog closes, data is reloaded and redrawn, then the settings are saved with
    ''' speichern.
    ''' </summary>
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim frm2 As Form2
        Dim test22 As Object

        test22 = dropfile

        frm2 = New Form2
        frm2.ShowDialog()
        loadxml()
        readxml2()
        pic()
        speichern()
    End Sub


    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Dim frm1 As New Form1
        frm1.ShowDialog()
    End Sub

    ''' <summary>
    ''' nx rises by one per tick, and c1 selects the threshold that triggers a reload. For c1 = 2
    ''' the reload comes when nx reaches 3601; nx then restarts at 0. A reload happens only with cx1
    ''' true, and a c1 outside 0 to 8 never reloads.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error Resume Next

        Dim aktdat As Date
        Dim dauer, xend As Object

        nx = nx + 1

        xend = False

        Select Case c1
            Case 0 ' 20min
                If nx >= (1200) Then xend = True
            Case 1 ' 40 min
                If nx > (2400) Then xend = True
            Case 2 ' 60 min
                If nx > (3600) Then xend = True
            Case 3 ' 80 min
                If nx > (4800) Then xend = True
            Case 4 ' 100 min
                If nx > (6000) Then xend = True
            Case 5 ' 120 min
                If nx > (7200) Then xend = True
            Case 6 ' 140 min
                If nx > (8400) Then xend = True
            Case 7 ' 160 min
                If nx > (9600) Then xend = True
            Case 8 ' 180 min
                If nx > (10800) Then xend = True
        End Select

        If xend = True And cx1 = True Then

            nx = 0

            loadxml()
            readxml2()
            pic()
        End If

        If sx4 = True Then
            noOff()
        End If

        aktdat = Now()

        ' Kalendereinträge nach dem ausschalten löschen 
        If sx1 = True Then
            Dim xt1 As Date
            ' Builds today's date with the hour taken from the first two characters of s1, for
            ' example "22" gives 22:00:00 today. dauer is the number of minutes since then.
            xt1 = FormatDateTime(Now(), DateFormat.ShortDate) & " " & Mid(s1, 1, 2) & ":00:00"
            dauer = DateDiff("n", xt1, Now)

            If dauer > 0 Then

                ' The block runs only in the first six seconds of minute 1 of the s1 hour, so at
                ' most in that short window each day.
                If aktdat.Hour = xt1.Hour And aktdat.Minute = 1 And aktdat.Second < 6 Then
                    kalenderdelete()
                    kalenderset()
                    vorne(Me)
                    Sleep(5000)
                    hinten(Me)
                    loadxml()
                    readxml2()
                    pic()
                    nx = 0
                End If
            End If
        End If

        ' Neue Kalendereinträge und einsamken nach dem anschalten 
        If sx1 = True Then
            Dim xt1, xt2 As Date
            Dim dauer1 As Object
            xt1 = FormatDateTime(Now(), DateFormat.ShortDate) & " " & Mid(s1, 1, 2) & ":00:00"
            xt2 = FormatDateTime(Now(), DateFormat.ShortDate) & " " & Mid(s2, 1, 2) & ":00:00"
            dauer1 = DateDiff("n", xt1, Now)

            If dauer1 > 0 Then

                ' The hour tested is the s2 hour minus the s1 hour, and it must also be later than
                ' the s1 hour. For s1 "02" and s2 "07", this block runs at 05:01.
                If aktdat.Hour = xt2.Hour - xt1.Hour And aktdat.Minute = 1 And aktdat.Second < 6 Then
                    kalenderdelete()
                    kalenderset()
                    Sleep(5000)
                End If
            End If
        End If

        ' Einsamken nach dem anschalten 
        If sx2 = True Then
            Dim xt2 As Date
            Dim dauer1 As Object
            xt2 = FormatDateTime(Now(), DateFormat.ShortDate) & " " & Mid(s2, 1, 2) & ":00:00"

            dauer1 = DateDiff("n", xt2, Now)

            If dauer1 > 0 Then
                ' At minute 1 of the s2 hour, calendar entries are deleted, re-added only if sx1
                ' is set, and the device is powered off.
                If aktdat.Hour = xt2.Hour And aktdat.Minute = 1 And aktdat.Second < 6 Then
                    kalenderdelete()
                    If sx1 = True Then
                        kalenderset()
                    End If
                    Sleep(5000)
                    PowerOff()
                End If
            End If
        End If

    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim frm3 As New Form3
        frm3.ShowDialog()
        ' The dialog may change the interval and auto-refresh, so after it closes the counter
        ' restarts and Timer1 follows the new cx1.
        save = False

        readxml2()
        pic()
        If cx1 = True Then
            nx = 0
        End If
        Me.Timer1.Enabled = cx1
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        loadxml()
        readxml2()
        pic()
        ' A manual refresh restarts the counter, so the next automatic reload waits a full
        ' interval.
        nx = 0
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click

    End Sub

    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click

        Dim WertURL As String

        ' The stream address depends on Sprache; the player path depends on VersionOS, with 2002
        ' or lower using player.exe and anything higher using wmplayer.exe.
        If Sprache = 0 Then WertURL = "http://www.tv1.de/tv1/cms/_vm300/59334/asx.asx"
        If Sprache = 1 Then WertURL = "http://mfile.akamai.com/12908/live/reflector:20885.asx"

        Dim ix As Integer
        ix = VersionOS()

        If ix <= 2002 Then
            Shellx("windows\player.exe", WertURL)
        Else
            Shellx("Windows\wmplayer.exe", WertURL)
        End If

    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        hilfe()
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Programminfo()
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        mailTorvirel()
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        wwwTorvirel()
    End Sub

    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        Dim frm7 As New Form7
        frm7.ShowDialog()
        Me.Refresh()
        ' If Form7 set test, Timer1 stops and the background demo on Timer2 starts.
        If test = True Then
            test = False
            Me.Timer1.Enabled = False
            Me.Timer2.Enabled = True
        End If
    End Sub

    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        Dim frm8 As New Form8
        frm8.ShowDialog()
    End Sub

    Private Sub Form4_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Dim x, y, lage As Object

        x = Screen.PrimaryScreen.Bounds.Width
        y = Screen.PrimaryScreen.Bounds.Height
        lage = x / y

        ' Redraws only when both width and height differ from the stored size, as when a 240x320
        ' screen turns to 320x240.
        If x <> oldx And y <> oldy Then
            oldx = x
            oldy = y
            pic()
        End If

    End Sub

    ''' <summary>
    ''' Background demo: ticks 1 to 14 each pick a background file, a German and an English
    ''' description, and sample wind and pressure values, then repaint. kmh and baro are reset to 12
    ''' and 1000 on every tick before the case-specific values apply.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick

        mx = mx + 1
        Dim wfile As String
        ' test here is a local copy of mx, not the flag checked after Form7.
        Dim test As Object
        Dim bez22 As Object
        Dim bez23 As Object

        test = mx
        Dim s1 As String
        Dim vgado1 As Object

        vgado1 = vga()

        s1 = "240"
        If vgado1 = True Then
            s1 = "480"
        End If

        If s320() = True Then
            s1 = "320"
        End If

        kmh = 12
        baro = 1000

        ' Sonne
        If test = 1 Then
            wfile = Pfad & "wetterkugel-main-" & s1 & ".jpg"
            bez22 = "Heiter"
            bez23 = "Fair"
            baro = 1050
        End If

        ' Regen
        If test = 2 Then
            wfile = Pfad & "wetterkugel-regen-" & s1 & ".jpg"
            bez22 = "Regen"
            bez23 = "Rain"
            kmh = 50
            baro = 950
        End If

        ' Wolken
        If test = 3 Then
            wfile = Pfad & "wetterkugel-wolken-" & s1 & ".jpg"
            bez22 = "Wolken"
            bez23 = "Clouds"
            baro = 980
        End If

        ' Wolken teilweise
        If test = 4 Then
            wfile = Pfad & "wetterkugel-wolken-teilweise-" & s1 & ".jpg"
            bez22 = "Wolken teilw."
            bez23 = "Partly Clouds"
        End If

        ' Niesel
        If test = 5 Then
            wfile = Pfad & "wetterkugel-wolken-niesel-" & s1 & ".jpg"
            bez22 = "Niesel"
            bez23 = "Drizzle"
        End If

        ' Nebel
        If test = 6 Then
            wfile = Pfad & "wetterkugel-nebel-" & s1 & ".jpg"
            bez22 = "Nebel"
            bez23 = "Fog"
        End If

        ' Gewitter
        If test = 7 Then
            wfile = Pfad & "wetterkugel-gewitter-" & s1 & ".jpg"
            bez22 = "Gewitter"
            bez23 = "Thunderstorm"
            kmh = 180
            baro = 900
        End If

        ' Schnee
        If test = 8 Then
            wfile = Pfad & "wetterkugel-schneeflocken-" & s1 & ".jpg"
            bez22 = "Schnee"
            bez23 = "Snow"
        End If

        ' Sonnenuntergang

        If test = 9 Then
            wfile = Pfad & "wetterkugel-sonnenuntergang-" & s1 & ".jpg"
            bez22 = "Heiter, Abends"
            bez23 = "Fair, Sunset"
        End If

        If test = 10 Then
            wfile = Pfad & "wetterkugel-wolken-niesel-sonnenuntergang-" & s1 & ".jpg"
            bez22 = "Niesel, Abends"
            bez23 = "Drizzle, Sunset"
            kmh = 0
        End If

        If test = 11 Then
            wfile = Pfad & "wetterkugel-wolken-teilweise-sonne-" & s1 & ".jpg"
            bez22 = "Wolken teilw., Abends"
            bez23 = "Partly Clouds, Sunset"
            kmh = 0
        End If

        If test = 12 Then
            wfile = Pfad & "wetterkugel-wolken-nacht-" & s1 & ".jpg"
            bez22 = "Wolken, Nachts"
            bez23 = "Clouds, Night"
        End If

        If test = 13 Then
            wfile = Pfad & "wetterkugel-main-nacht-" & s1 & ".jpg"
            bez22 = "Heiter, Nachts"
            bez23 = "Fair, Night"
        End If


        If test = 14 Then
            wfile = Pfad & "wetterkugel-nebel-nacht-" & s1 & ".jpg"
            bez22 = "Nebel, Nachts"
            bez23 = "Fog, Night"
        End If

        ' Steps 6, 8, 10 and 11 get black text, which also turns off the white-text shadow in pic.
        Select Case test
            Case 6, 8, 10, 11
                colorw = Color.Black
            Case Else
                colorw = Color.White
        End Select

        ' pic loads the file named by sfile, and bez supplies the description line; a Sprache
        ' other than 0 or 1 leaves bez unchanged.
        sfile = wfile

        If Sprache = 0 Then bez = bez22
        If Sprache = 1 Then bez = bez23
        pic()
        Me.Refresh()

        ' After the 14th step the demo stops, real data is reread and redrawn, and Timer1 resumes.
        If mx >= 14 Then
            Sleep(3000)
            mx = 0
            Timer2.Enabled = False
            readxml2()
            pic()

            Me.Timer1.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' Shows the help labels that explain each field; Timer3 hides them again after one interval.
    ''' </summary>
    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        Me.Label1.Visible = True
        Me.Label2.Visible = True
        Me.Label3.Visible = True
        Me.Label4.Visible = True
        Me.Label5.Visible = True
        Me.Label6.Visible = True
        Me.Label7.Visible = True
        Me.Label8.Visible = True
        Me.Label9.Visible = True
        Timer3.Enabled = True
    End Sub

    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        Timer3.Enabled = False
        Me.Label1.Visible = False
        Me.Label2.Visible = False
        Me.Label3.Visible = False
        Me.Label4.Visible = False
        Me.Label5.Visible = False
        Me.Label6.Visible = False
        Me.Label7.Visible = False
        Me.Label8.Visible = False
        Me.Label9.Visible = False
    End Sub

    Private Sub MenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem21.Click
        Timer2.Enabled = True
    End Sub

    Private Sub MenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem22.Click
        Timer4.Enabled = True
    End Sub

    ''' <summary>
    ''' Wind sock demo: steps 1 to 5 set kmh to 1, 5, 12, 50 and 100, one value per sock image
    ''' range. vx counts rounds, and after two rounds (ten ticks) real data is restored. mx is
    ''' shared with Timer2 and Timer5, so running two demos at once makes them advance the same
    ''' counter.
    ''' </summary>
    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick

        mx = mx + 1

        If mx = 1 Then kmh = 1
        If mx = 2 Then kmh = 5
        If mx = 3 Then kmh = 12
        If mx = 4 Then kmh = 50
        If mx = 5 Then kmh = 100

        pic()
        If mx >= 5 Then
            mx = 0
            vx = vx + 1
        End If

        If vx >= 2 Then
            vx = 0
            mx = 0
            Timer4.Enabled = False
            readxml2()
            pic()
        End If
    End Sub

    Private Sub MenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem23.Click
        Timer5.Enabled = True
    End Sub

    ''' <summary>
    ''' Balloon demo: steps 1 to 11 raise pressure from 900 to 1100 in steps of 20, moving the
    ''' balloon from y 230 up to y 30 at z = 1. The sequence runs for two rounds, 22 ticks, before
    ''' real data returns.
    ''' </summary>
    Private Sub Timer5_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer5.Tick
        mx = mx + 1

        If mx = 1 Then baro = 900
        If mx = 2 Then baro = 920
        If mx = 3 Then baro = 940
        If mx = 4 Then baro = 960
        If mx = 5 Then baro = 980
        If mx = 6 Then baro = 1000
        If mx = 7 Then baro = 1020
        If mx = 8 Then baro = 1040
        If mx = 9 Then baro = 1060
        If mx = 10 Then baro = 1080
        If mx = 11 Then baro = 1100

        pic()
        If mx >= 11 Then
            mx = 0
            vx = vx + 1
        End If

        If vx >= 2 Then
            vx = 0
            mx = 0
            Timer5.Enabled = False
            readxml2()
            pic()
        End If
    End Sub

    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        ' After the symbols are updated, data is reread and redrawn so the new images show.
        updatesymbole()
        readxml2()
        pic()
    End Sub

    ''' <summary>
    ''' A click on the picture hides the help labels early and stops Timer3 so it does not fire
    ''' later.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Timer3.Enabled = False
        Me.Label1.Visible = False
        Me.Label2.Visible = False
        Me.Label3.Visible = False
        Me.Label4.Visible = False
        Me.Label5.Visible = False
        Me.Label6.Visible = False
        Me.Label7.Visible = False
        Me.Label8.Visible = False
        Me.Label9.Visible = False
    End Sub

End Class
