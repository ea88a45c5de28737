' Shows a weather map chosen by region and map type, with labels in German when Sprache is 0 and
' English otherwise. On load it fills both combo boxes and shows the map last saved as temp.jpg
' under Pfad, if that file exists. Button1 builds an image URL from the two selected indexes, pic
' downloads it into PictureBox1, picsize fits it into Panel1, and the result is saved back to
' temp.jpg for the next load. MenuItem2 saves the shown map and opens it with Shellx.
Imports System.IO

Public Class Form8

    Private Sub Form8_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        initsprache()
        If VersionOS() <= 2003 Then
            MenuItem2.Enabled = False
        End If
        loadpic()
    End Sub
    Sub loadpic()
        Dim datei As String = Pfad & "temp.jpg"
        If File.Exists(datei) Then
            ' A Bitmap made from a file keeps that file in use while the image lives, so pic
            ' disposes this image before Button1_Click overwrites temp.jpg.
            Dim bild As New Bitmap(datei)
            PictureBox1.Image = bild
            picsize(bild)
        End If
    End Sub
    Sub initsprache()
        If Sprache = 0 Then
            combo1()
        Else
            Me.Text = "Weather Maps"
            MenuItem1.Text = "Close"
            combo2()
        End If
    End Sub
    ''' <summary>
    ''' Region order here must match the index-to-code table in Button1_Click, and map types must
    ''' match the URL choice there.
    ''' </summary>
    Sub combo1()

        ComboBox1.Items.Add("Europa")
        ComboBox1.Items.Add("USA")
        ComboBox1.Items.Add("Süd Amerika")
        ComboBox1.Items.Add("Kanada")
        ComboBox1.Items.Add("Karibik")
        ComboBox1.Items.Add("Nord Asien")
        ComboBox1.Items.Add("Süd Asien")
        ComboBox1.Items.Add("Afrika")
        ComboBox1.Items.Add("Australien")

        ComboBox1.SelectedIndex = 0
        ComboBox2.Items.Add("Temperatur")
        ComboBox2.Items.Add("Luftdruck")
        ComboBox2.Items.Add("Wind")
        ComboBox2.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Same order as combo1, so each index picks the same region and map type in either language.
    ''' </summary>
    Sub combo2()

        ComboBox1.Items.Add("Europe")
        ComboBox1.Items.Add("USA")
        ComboBox1.Items.Add("South America")
        ComboBox1.Items.Add("Canada")
        ComboBox1.Items.Add("Caribbean")
        ComboBox1.Items.Add("North Asia")
        ComboBox1.Items.Add("South Asia")
        ComboBox1.Items.Add("Africa")
        ComboBox1.Items.Add("Australia")

        ComboBox1.SelectedIndex = 0
        ComboBox2.Items.Add("Temperatures")
        ComboBox2.Items.Add("Pressure")
        ComboBox2.Items.Add("Windspeed")
        ComboBox2.SelectedIndex = 0
    End Sub
    Sub pic(ByVal url As String)
        ' Any error, such as a timeout or unreadable data, moves on to the next statement, so
        ' mouse(0) still runs after a failed download.
        On Error Resume Next
        mouse(11)
        ' Cleared first so that after a failed download Image stays Nothing and Button1_Click
        ' skips saving. The map shown so far is let go, which frees temp.jpg for the new one.
        If PictureBox1.Image IsNot Nothing Then PictureBox1.Image.Dispose()
        PictureBox1.Image = Nothing
        PictureBox1.Visible = False
        Me.Refresh()
        Dim bild As Image
        Dim listen As IO.Stream
        Dim requestX As System.Net.WebRequest = System.Net.WebRequest.Create(url)
        ' Timeout is in milliseconds, so 20000 means 20 seconds.
        requestX.Timeout = 20000
        Dim myResponse As System.Net.WebResponse = requestX.GetResponse() 'Download
        listen = myResponse.GetResponseStream()
        bild = New Bitmap(listen)
        PictureBox1.Image = bild
        picsize(bild)
        PictureBox1.Visible = True
        listen.Close()
        myResponse.Close()
        mouse(0)
    End Sub
    Sub picsize(ByVal image As Image)
        ' Width divided by height as a Double; a 640 x 480 map gives about 1.333.
        Dim BILDSV = image.Width / image.Height
        'Beispiel Bild 160 x 106 > 1,509
        PictureBox1.Top = 0
        PictureBox1.Left = 0

        PictureBox1.Width = Panel1.Width
        ' Fits the width first; with a 320 wide panel and ratio 1.333 the height is 240.
        PictureBox1.Height = PictureBox1.Width / BILDSV
        ' If the fitted height is taller than the panel, it is clamped; a 200 high panel cuts 240
        ' down to 200.
        If PictureBox1.Height > Panel1.Height - PictureBox1.Top Then
            PictureBox1.Height = Panel1.Height - PictureBox1.Top
        End If
        Dim rsv = Me.Width / Me.Height
        ' Only when the form is wider than tall is the width recomputed from the clamped height to
        ' keep the ratio, then centred: 200 x 1.333 gives 267, left about 26 in a 320 panel.
        If rsv > 1 Then
            PictureBox1.Width = PictureBox1.Height * BILDSV
            PictureBox1.Left = (Panel1.Width - PictureBox1.Width) / 2
        End If

        ' A square map is sized to the full panel height and centred horizontally.
        If BILDSV = 1 Then
            PictureBox1.Height = Panel1.Height - PictureBox1.Top
            PictureBox1.Width = PictureBox1.Height
            PictureBox1.Left = (Panel1.Width - PictureBox1.Width) / 2
        End If

    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim t As Object = ComboBox1.SelectedIndex
        Dim s As Object = ComboBox2.SelectedIndex
        Dim w As String
        Dim k As Object
        ' k stays unset if no region index matches.
        If t = 0 Then k = "eur" 'EUR
        If t = 1 Then k = "us" 'US
        If t = 2 Then k = "sam" 'SUD
        If t = 3 Then k = "ca" 'Kanada
        If t = 4 Then k = "crb" 'Karibik
        If t = 5 Then k = "nas" 'Nord Asien ok
        If t = 6 Then k = "sas" 'Süd Asien ok
        If t = 7 Then k = "afr" 'Afrika
        If t = 8 Then k = "aus" 'Australien


        If s = 0 Then w = "http://www.rssweather.com/imagefetch.php?size=640x480&type=currents&img=" & k & "_temperature_wxicon_i5_points_metric.png"
        If s = 1 Then w = "http://www.rssweather.com/imagefetch.php?size=640x480&type=currents&img=" & k & "_pressure_i4.png"
        If s = 2 Then w = "http://www.rssweather.com/imagefetch.php?size=640x480&type=currents&img=" & k & "_windspeed_i5_points_metric.png"


        pic(w)
        ' Image is Nothing here when pic's download failed, because pic clears it first.
        If PictureBox1.Image IsNot Nothing Then
            Dim datei As String = Pfad & "temp.jpg"
            PictureBox1.Image.Save(datei, Imaging.ImageFormat.Jpeg)
        End If
    End Sub

    Private Sub Panel1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1.GotFocus

    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' With no map shown there is nothing to save or open.
        If PictureBox1.Image Is Nothing Then Exit Sub
        Dim datei As String = Pfad & "temp.jpg"
        PictureBox1.Image.Save(datei, Imaging.ImageFormat.Jpeg)
        ' The map was just written to temp.jpg, so Shellx is given the file for the map now on
        ' screen.
        Shellx("\windows\pimg.exe", datei)
    End Sub

End Class
