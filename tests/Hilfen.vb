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
