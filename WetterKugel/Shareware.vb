''' <summary>
''' The licence check. Share marks the Demo; nothing here registers and no key exists, so the
''' program stays the Demo and ShareReg shows its notice.
''' </summary>
Module Shareware
    Public Share As Boolean

    Sub ShareReg()
        msgShare()
    End Sub
End Module
