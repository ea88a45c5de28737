''' <summary>
''' City: the address of the weather feed, dropfile. OK takes it, Cancel leaves it as it was; the
''' callers reload the data and save Wetter.ini.
''' </summary>
Public Class Form2

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        initsprache()
        TextBox1.Text = dropfile
    End Sub

    Sub initsprache()
        ' Sprache 0 keeps the German designer texts; any other value switches to English.
        If Sprache = 0 Then Exit Sub
        Me.Text = "City"
        Label1.Text = "Address of the weather feed:"
        MenuItem2.Text = "Cancel"
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        dropfile = TextBox1.Text
        Me.Close()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Me.Close()
    End Sub

End Class
