Imports System.Net

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: a fresh start in the program's folder, and the web addresses the code
''' names, served from the test's Netz folder.
''' </summary>
Module Hilfen
    ''' <summary>False answers every request as a missing connection would.</summary>
    Public Verbunden As Boolean = True

    Private Class Umleitung
        Implements IWebRequestCreate

        ' The map's img= value, or the last part of the path, names the file in Netz.
        Public Function Create(ByVal uri As Uri) As WebRequest Implements IWebRequestCreate.Create
            If Not Verbunden Then Throw New WebException("no connection", WebExceptionStatus.NameResolutionFailure)
            Dim name = If(uri.Query.Contains("img="), uri.Query.Substring(uri.Query.IndexOf("img=") + 4), uri.Segments.Last())
            Return WebRequest.Create(New Uri(Netz(name)))
        End Function
    End Class

    Private umgeleitet As Boolean

    Public Function Netz(ByVal name As String) As String
        Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Netz", name)
    End Function

    Sub Anfang(Optional ByVal ini As String = "")
        If Not umgeleitet Then
            WebRequest.RegisterPrefix("http://www.rssweather.com/", New Umleitung)
            WebRequest.RegisterPrefix("http://www.devstudio.example/", New Umleitung)
            umgeleitet = True
        End If
        Verbunden = True
        Pfad = apath()
        readSprache()
        save = False
        File.WriteAllText(Pfad & "Wetter.ini", ini)
        lesen()
    End Sub

    ''' <summary>
    ''' AmTag starts the test program with the part's name under faketime's clock. It prints what
    ''' the part shows then: Form1's moon line, Form4's moon image, or whether Form4's clock timer
    ''' drew the globe anew.
    ''' </summary>
    Sub Main(ByVal args() As String)
        Pfad = apath()
        readSprache()
        lesen()
        Select Case args(0)
            Case "Form1"
                Dim f As New Form1
                f.mondphase()
                Console.Write(f.Label9.Text)
            Case "Form4"
                Console.Write(mondphase2())
            Case "Uhr"
                Dim f As New Form4
                f.GetType().GetMethod("Timer1_Tick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f, EventArgs.Empty})
                Console.Write(f.PictureBox1.Image IsNot Nothing)
        End Select
    End Sub

    Function AmTag(ByVal zeit As String, ByVal teil As String) As String
        Dim p = Process.Start(New ProcessStartInfo("faketime", "'" & zeit & "' mono WetterKugelTests.exe " & teil) With {.UseShellExecute = False, .RedirectStandardOutput = True, .WorkingDirectory = Pfad})
        If Not p.WaitForExit(30000) Then p.Kill() : Return "hangs"
        Return p.StandardOutput.ReadToEnd()
    End Function

    ''' <summary>
    ''' Runs the action and answers every message box it opens with OK; gives their titles.
    ''' </summary>
    Function Quittiert(ByVal aktion As Action) As List(Of String)
        Dim titel As New List(Of String)
        Dim uhr As New Timer With {.Interval = 200}
        AddHandler uhr.Tick, Sub()
                                 For Each f In Application.OpenForms.Cast(Of Form)().ToList()
                                     If f.GetType().Assembly Is GetType(Form).Assembly Then titel.Add(f.Text) : f.Close()
                                 Next
                             End Sub
        uhr.Start()
        aktion()
        uhr.Stop()
        Return titel
    End Function
End Module
