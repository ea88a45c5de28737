' Fills a list view with fourteen weather picture tiles, each showing a bitmap loaded from the
' folder in Pfad and a caption in one of two languages. On load the form sets its captions, shows
' and repaints itself, and only then loads the pictures. That way the window appears before the
' files are read. The image list and list view are filled in the same loop, so each tile can point
' at the image its own pass added. The second menu item sets the shared test flag before closing
' the form.
Imports Microsoft.WindowsMobile.PocketOutlook
Public Class Form7

    Private Sub Form7_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Captions are set before Show so that the first paint already carries the chosen
        ' language.
        initsprache()
        ' Showing and refreshing before bilder lets the form paint while the fourteen files are
        ' still being read.
        Me.Show()
        Me.Refresh()
        bilder()
    End Sub
    Sub initsprache()
        ' With Sprache at 0 the designer captions stay; any other value switches the title and
        ' menu to the text below.
        If Sprache = 0 Then
            Exit Sub
        End If
        Me.Text = "Views"
        MenuItem1.Text = "Close"
    End Sub
    Sub bilder()

        ' From here on, errors are skipped and execution continues with the next statement, so one
        ' unreadable file does not end the loop.
        On Error Resume Next
        mouse(11)
        Dim st As String
        Dim Y As Object
        Dim Jpgstr As String
        Dim Jpgname As String
        Dim enname As String
        ' The tile size follows the screen checks. If both vga and s320 return True, the later
        ' s320 size wins. If neither does, the list keeps its designed size.
        If vga() = True Then
            Dim vgaSize As Size
            vgaSize.Width = 128
            vgaSize.Height = 192
            ImageList1.ImageSize = vgaSize
        End If
        If s320() = True Then
            Dim s320Size As Size
            s320Size.Width = 80
            s320Size.Height = 120
            ImageList1.ImageSize = s320Size
        End If
        ' Every screen size loads the same 240 files, and the image list draws them at its
        ' ImageSize.
        Jpgstr = "240"

        ' Each pass picks one file and two captions by Y. For example, Y = 4 builds Pfad &
        ' "wetterkugel-wolken-teilweise-240.jpg" with the captions Wolken teilw. and Partly
        ' Clouds.
        For Y = 1 To 14

            If Y = 1 Then
                st = Pfad & "wetterkugel-main-" & Jpgstr & ".jpg"
                Jpgname = "Heiter"
                enname = "Fair"
            End If
            If Y = 2 Then
                st = Pfad & "wetterkugel-regen-" & Jpgstr & ".jpg"
                Jpgname = "Regen"
                enname = "Rain"
            End If
            If Y = 3 Then
                st = Pfad & "wetterkugel-wolken-" & Jpgstr & ".jpg"
                Jpgname = "Wolken"
                enname = "Clouds"
            End If
            If Y = 4 Then
                st = Pfad & "wetterkugel-wolken-teilweise-" & Jpgstr & ".jpg"
                Jpgname = "Wolken teilw."
                enname = "Partly Clouds"
            End If
            If Y = 5 Then
                st = Pfad & "wetterkugel-wolken-niesel-" & Jpgstr & ".jpg"
                Jpgname = "Niesel"
                enname = "Drizzle"
            End If
            If Y = 6 Then
                st = Pfad & "wetterkugel-nebel-" & Jpgstr & ".jpg"
                Jpgname = "Nebel"
                enname = "Fog"
            End If
            If Y = 7 Then
                st = Pfad & "wetterkugel-gewitter-" & Jpgstr & ".jpg"
                Jpgname = "Gewitter"
                enname = "Thunderstorm"
            End If
            If Y = 8 Then
                st = Pfad & "wetterkugel-schneeflocken-" & Jpgstr & ".jpg"
                Jpgname = "Schnee"
                enname = "Snow"
            End If
            If Y = 9 Then
                st = Pfad & "wetterkugel-sonnenuntergang-" & Jpgstr & ".jpg"
                Jpgname = "Heiter, Abends"
                enname = "Fair, Sunset"
            End If
            If Y = 10 Then
                st = Pfad & "wetterkugel-wolken-niesel-sonnenuntergang-" & Jpgstr & ".jpg"
                Jpgname = "Niesel, Abends"
                enname = "Drizzle, Sunset"
            End If
            If Y = 11 Then
                st = Pfad & "wetterkugel-wolken-teilweise-sonne-" & Jpgstr & ".jpg"
                Jpgname = "Wolken teilw., Abends"
                enname = "Partly Clouds, Sunset"
            End If
            If Y = 12 Then
                st = Pfad & "wetterkugel-wolken-nacht-" & Jpgstr & ".jpg"
                Jpgname = "Wolken, Nachts"
                enname = "Clouds, Night"
            End If
            If Y = 13 Then
                st = Pfad & "wetterkugel-main-nacht-" & Jpgstr & ".jpg"
                Jpgname = "Heiter, Nachts"
                enname = "Fair, Night"
            End If
            If Y = 14 Then
                st = Pfad & "wetterkugel-nebel-nacht-" & Jpgstr & ".jpg"
                Jpgname = "Nebel, Nachts"
                enname = "Fog, Night"
            End If
            ' img is reset on every pass, so a failed load leaves Nothing rather than the bitmap
            ' from the previous pass.
            Dim img As Bitmap = Nothing
            img = New Bitmap(st)
            ImageList1.Images.Add(img)

            Dim temp As New ListViewItem
            ' Only Sprache = 1 selects the English caption; any other value keeps the first name.
            If Sprache = 1 Then
                Jpgname = enname
            End If
            temp.Text = Jpgname

            ' A tile shows the image its pass added, and none when its file could not be read.
            If img IsNot Nothing Then temp.ImageIndex = ImageList1.Images.Count - 1


            ListView1.Items.Add(temp)
        Next
        mouse(0)
    End Sub


    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Me.Close()
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged


    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' test is set only on this path and not through MenuItem1, so the two ways of closing the
        ' form differ in that flag.
        test = True
        Me.Close()
    End Sub

End Class
