''' <summary>
''' Checks the settings dialogs against the module globals and the files in Pfad. Each test first
''' calls Anfang for a fresh, empty Wetter.ini. It then drives a form by setting its controls and
''' clicking its menu items, clears the globals and reads them back through lesen or lesencolor, so
''' a value can only pass if it was stored on disk. The tests share these globals and files, which
''' is why Hilfen turns off parallel test runs.
''' </summary>
Public Class EinstellungenTests

    <Fact>
    Public Sub Program_folder_ends_with_the_separator()
        ' apath is expected to give the program folder with exactly one trailing separator.
        ' Trimming first makes the expected value the same whether or not BaseDirectory already
        ' ends in one.
        Assert.Equal(AppDomain.CurrentDomain.BaseDirectory.TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar, apath())
    End Sub

    <Fact>
    Public Sub City_OK_takes_the_address_and_Cancel_leaves_it()
        Anfang()
        dropfile = "alt"
        Dim f As New Form2
        f.Show()
        Assert.Equal("alt", f.TextBox1.Text)
        f.TextBox1.Text = "neu"
        ' Cancel on the first Form2 must leave dropfile as "alt". Close ends that form, so OK is
        ' tried on a new instance.
        f.MenuItem2.PerformClick()
        Assert.Equal("alt", dropfile)
        f = New Form2
        f.Show()
        f.TextBox1.Text = "neu"
        f.MenuItem1.PerformClick()
        Assert.Equal("neu", dropfile)
    End Sub

    <Fact>
    Public Sub Common_keeps_what_lesen_reads_back()
        Anfang()
        Dim f As New Form3
        f.Show()
        ' Index 2 is the third interval, 3 × 20 = 60 minutes, which is why the reopened form shows
        ' "60 Min.". Indexes 6 and 22 give "06:00" and "22:00", whose first two characters are the
        ' hours.
        f.ComboBox1.SelectedIndex = 2
        f.CheckBox1.Checked = True
        f.ComboBox2.SelectedIndex = 6
        f.CheckBox2.Checked = True
        f.ComboBox3.SelectedIndex = 22
        f.CheckBox3.Checked = True
        f.CheckBox4.Checked = True
        f.CheckBox5.Checked = True
        f.CheckBox6.Checked = True
        f.ComboBox4.SelectedIndex = 1
        f.MenuItem1.PerformClick()
        ' Every global is cleared before lesen, so the asserts can only pass on what speichern
        ' wrote from Form3's OK.
        c1 = 0 : cx1 = False : s1 = "" : sx1 = False : s2 = "" : sx2 = False : sx4 = False : sx5 = False : sx6 = False : c2 = 0
        lesen()
        Assert.Equal({2, 1}, {c1, c2})
        Assert.Equal({"06:00", "22:00"}, {s1, s2})
        Assert.Equal({True, True, True, True, True, True}, {cx1, sx1, sx2, sx4, sx5, sx6})
        ' The form opens again on what was kept.
        f = New Form3
        f.Show()
        Assert.Equal("60 Min.", f.ComboBox1.Text)
        Assert.Equal("06:00", f.ComboBox2.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub Colours_keep_what_lesencolor_reads_back_and_recolour_Form1()
        Anfang()
        ' A bare form with one label lets the recolouring be checked on BackColor and on the first
        ' control's ForeColor.
        F1 = New Form
        F1.Controls.Add(New Label)
        Dim f As New Form6
        f.Show()
        f.NumericUpDown1.Value = 10
        f.NumericUpDown2.Value = 20
        f.NumericUpDown3.Value = 30
        f.NumericUpDown4.Value = 200
        f.NumericUpDown5.Value = 210
        f.NumericUpDown6.Value = 220
        f.MenuItem1.PerformClick()
        ' Form6's OK already ran lesencolor. Zeroing two values forces this second call to read
        ' them from color.ini again.
        cR = 0 : dB = 0
        lesencolor()
        Assert.Equal({10L, 20L, 30L, 200L, 210L, 220L}, {cR, cG, cB, dR, dG, dB})
        Assert.Equal(Color.FromArgb(10, 20, 30), F1.BackColor)
        Assert.Equal(Color.FromArgb(200, 210, 220), F1.Controls(0).ForeColor)
        ' Copies color.ini back from the project's Daten folder, four levels above the test
        ' binaries, so later tests start with the default colours.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "WetterKugel", "Daten", "color.ini"), Pfad & "color.ini", True)
    End Sub

    <Fact>
    Public Sub Language_falls_to_English_without_the_device()
        ' Sprache is set to 0 first, so a 1 left by an earlier test can't make the assertion pass
        ' on its own.
        Sprache = 0
        readSprache()
        Assert.Equal(1, Sprache)
    End Sub
End Class
