''' <summary>
''' Colours of Form1: background and text as red, green and blue, 0 to 255, from what lesencolor
''' read. OK writes color.ini in lesencolor's order and applies it through lesencolor.
''' </summary>
Public Class Form6

    Private Sub Form6_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        initsprache()
        NumericUpDown1.Value = cR
        NumericUpDown2.Value = cG
        NumericUpDown3.Value = cB
        NumericUpDown4.Value = dR
        NumericUpDown5.Value = dG
        NumericUpDown6.Value = dB
    End Sub

    Sub initsprache()
        ' Sprache 0 keeps the German designer texts; any other value switches to English.
        If Sprache = 0 Then Exit Sub
        Me.Text = "Colors"
        MenuItem2.Text = "Cancel"
        Label1.Text = "Background (red, green, blue):"
        Label2.Text = "Text (red, green, blue):"
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Dim datei As System.IO.StreamWriter = System.IO.File.CreateText(Pfad & "color.ini")
        datei.WriteLine(NumericUpDown1.Value)
        datei.WriteLine(NumericUpDown2.Value)
        datei.WriteLine(NumericUpDown3.Value)
        datei.WriteLine(NumericUpDown4.Value)
        datei.WriteLine(NumericUpDown5.Value)
        datei.WriteLine(NumericUpDown6.Value)
        datei.Close()
        lesencolor()
        Me.Close()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Me.Close()
    End Sub

End Class
