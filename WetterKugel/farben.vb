''' <summary>
''' Keeps the shared color settings for one form and applies them to it. lesencolor reads six
''' numbers from color.ini in the folder given by apath, stores them in cR through dB, builds color1
''' and color2 from them, and then calls controlcolor. controlcolor needs F1 to be set first.
''' FarbeRGBtoHTML builds a "#RRGGBB" string, and lenX pads each channel to two digits.
''' </summary>
Module farben
    Public colory
    Public colorx As System.Drawing.Color
    Public color1 As System.Drawing.Color
    Public color2 As System.Drawing.Color
    Public colorz As System.Drawing.Color
    Public colorw As System.Drawing.Color
    Public cR As Long
    Public cG As Long
    Public cB As Long
    Public dR As Long
    Public dG As Long
    Public dB As Long
    Public bx1 As Button
    Public bx2 As Button
    Public b1 As Button
    Public b2 As Button
    Public b3 As Button
    Public F1 As Form
 
    Public Function FarbeRGBtoHTML(ByVal rr As Integer, ByVal gg As Integer, ByVal bb As Integer) As String

        ' Hex gives no leading zero, so for (255, 10, 0) the parts are "FF", "A" and "0", which
        ' lenX turns into "#FF0A00".
        Dim r = Hex(rr)
        Dim g = Hex(gg)
        Dim b = Hex(bb)
        Dim code As String = "#" & lenX(r.ToString) & lenX(g.ToString) & lenX(b.ToString)

        Return code

    End Function

    Public Function lenX(ByVal x As String) As String
        ' *RGB-Farben bestehen aus je zwei Stellen
        'nach der Umrechnung können die Farben jedoch drei stellig werden.
        '  Diese Farben sind jedoch nicht als RGB-Farben verwendbar.
        'Man muß daher die Stellen auf jeden Fall zweistellig halten und auffüllen
        If Len(x) = 1 Then
            x = "0" & x
        End If

        Return x
    End Function
    Public Sub controlcolor()
        ' An unset Color equals Nothing, so a missing color falls back to black.
        If color1 = Nothing Then

            color1 = Color.Black
        End If
        If color2 = Nothing Then

            color2 = Color.Black
        End If
        F1.BackColor = color1
        F1.ForeColor = color2
        Dim a As Object
        ' Only the direct children of F1 are recolored. Controls inside containers keep their
        ' colors.
        For a = 0 To F1.Controls.Count - 1
            F1.Controls(a).BackColor = color1
            F1.Controls(a).ForeColor = color2
        Next
    End Sub
    Public Sub lesencolor()
        ' If the file is missing or a line is not a number, the failing statement is skipped and
        ' execution goes on.
        On Error Resume Next

        Pfad = apath()
        Pfad = apath()

        Dim R1 As Object
        Dim G1 As Object
        Dim B1 As Object
        Dim R2 As Object
        Dim G2 As Object
        Dim B2 As Object

        Dim ReadFileStr As System.IO.StreamReader
        ReadFileStr = System.IO.File.OpenText(Pfad & "color.ini")

        ' Lines one to three hold the background RGB, and lines four to six hold the foreground
        ' RGB.
        R1 = ReadFileStr.ReadLine
        G1 = ReadFileStr.ReadLine
        B1 = ReadFileStr.ReadLine
        R2 = ReadFileStr.ReadLine
        G2 = ReadFileStr.ReadLine
        B2 = ReadFileStr.ReadLine

        ReadFileStr.Close()

        cR = R1
        cG = G1
        cB = B1
        dR = R2
        dG = G2
        dB = B2

        ' Color.FromArgb accepts only values from 0 to 255 for each channel.
        color1 = Color.FromArgb(CInt(R1), CInt(G1), CInt(B1))
        color2 = Color.FromArgb(CInt(R2), CInt(G2), CInt(B2))

        controlcolor()

    End Sub


End Module
