''' <summary>
''' The program's own message window. msgbox_bas shows its one instance again and again, so each
''' Show takes mbTitel and mbText anew, and closing only hides it.
''' </summary>
Public Class msgboxX

    Public Shadows Sub Show()
        Me.Text = mbTitel
        TextBox1.Text = mbText
        MyBase.Show()
        Me.Activate()
        TextBox1.Select(0, 0)
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Me.Hide()
    End Sub

    Private Sub msgboxX_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        e.Cancel = True
        Me.Hide()
    End Sub

End Class
