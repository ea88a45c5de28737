''' <summary>
''' Common settings: refresh interval and auto refresh, start and end hour with their switches,
''' keep awake, windsock, balloon and temperature unit. OK stores them in Wetter.ini, since neither
''' caller saves afterwards.
''' </summary>
Public Class Form3

    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        initsprache()
        ' c1 is the index of the interval, 20 to 180 minutes, as Form4.Timer1_Tick counts them.
        For i = 1 To 9
            ComboBox1.Items.Add(i * 20 & " Min.")
        Next
        ' Only the first two characters of s1 and s2 are read, as the hour.
        For i = 0 To 23
            ComboBox2.Items.Add(Format(i, "00") & ":00")
            ComboBox3.Items.Add(Format(i, "00") & ":00")
        Next
        ' c2 is the unit wetter.temperatur converts to: 0 °C, 1 °F.
        ComboBox4.Items.Add("°C")
        ComboBox4.Items.Add("°F")
        ComboBox1.SelectedIndex = c1
        ComboBox2.SelectedIndex = Val(Mid(s1, 1, 2))
        ComboBox3.SelectedIndex = Val(Mid(s2, 1, 2))
        ComboBox4.SelectedIndex = c2
        CheckBox1.Checked = cx1
        CheckBox2.Checked = sx1
        CheckBox3.Checked = sx2
        CheckBox4.Checked = sx4
        CheckBox5.Checked = sx5
        CheckBox6.Checked = sx6
    End Sub

    Sub initsprache()
        ' Sprache 0 keeps the German designer texts; any other value switches to English.
        If Sprache = 0 Then Exit Sub
        Me.Text = "Common"
        MenuItem2.Text = "Cancel"
        Label1.Text = "Refresh:"
        CheckBox1.Text = "Auto refresh"
        CheckBox2.Text = "Start:"
        CheckBox3.Text = "End:"
        CheckBox4.Text = "Keep the device awake"
        CheckBox5.Text = "Wind sleeve"
        CheckBox6.Text = "Balloon"
        Label2.Text = "Temperature:"
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        c1 = ComboBox1.SelectedIndex
        cx1 = CheckBox1.Checked
        s1 = ComboBox2.Text
        sx1 = CheckBox2.Checked
        s2 = ComboBox3.Text
        sx2 = CheckBox3.Checked
        sx4 = CheckBox4.Checked
        sx5 = CheckBox5.Checked
        sx6 = CheckBox6.Checked
        c2 = ComboBox4.SelectedIndex
        speichern()
        Me.Close()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Me.Close()
    End Sub

End Class
