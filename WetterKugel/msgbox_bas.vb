''' <summary>
''' Hands title, icon and text to mb through public fields, calls mb.Show, then returns mbOK, preset
''' to 3.
''' </summary>
Module msgbox_bas

    Public mb As New msgboxX
    Public mbTitel, mbIcon, mbText, mbOK As Object
    Function MsgBoxB(ByVal Text As Object, ByVal Icon As Object, ByVal Titel As Object)
        mbTitel = Titel
        mbIcon = Icon
        mbText = Text
        mbOK = 3

        mb.Show()

        Return mbOK
    End Function
End Module
