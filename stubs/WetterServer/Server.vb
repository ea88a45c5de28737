' Stand-in for the weather site (the feed at dropfile, the maps of Form8) and the symbol download
' (updatesymbole): servers that can't be had here. It listens on the loopback port named first on
' its command line and answers GET for any host from a data folder, Daten beside it or the one
' named second: the request's path names the file, and for imagefetch.php the img= value does.
' What is missing gets a 404. The programs reach it as their proxy through http_proxy, so no
' address in their code changes.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text.RegularExpressions

Module Server

    Sub Main(ByVal args() As String)
        Dim ordner = If(args.Length > 1, args(1), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Daten"))
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Console.WriteLine("WetterServer: 127.0.0.1:" & args(0) & ", " & ordner)
        Do
            Using client = listener.AcceptTcpClient(), stream = client.GetStream()
                Try
                    Antworten(stream, ordner)
                Catch ex As IOException
                    Console.WriteLine(ex.Message)
                End Try
            End Using
        Loop
    End Sub

    Sub Antworten(ByVal stream As Stream, ByVal ordner As String)
        Dim reader As New StreamReader(stream)
        ' A proxy is asked for the whole address: GET http://host/path?query HTTP/1.1
        Dim zeile = reader.ReadLine()
        Do While reader.ReadLine() <> ""
        Loop
        Dim teile = zeile.Split(" "c)
        Dim adresse As New Uri(New Uri("http://localhost/"), teile(1))
        Dim name = Uri.UnescapeDataString(adresse.AbsolutePath.TrimStart("/"c))
        If name.EndsWith("imagefetch.php") Then name = Regex.Match(adresse.Query, "img=([^&]*)").Groups(1).Value
        Dim datei = Path.Combine(ordner, name)
        Dim inhalt As Byte() = {}
        Dim status = "404 Not Found"
        If teile(0) = "GET" AndAlso name <> "" AndAlso File.Exists(datei) Then
            inhalt = File.ReadAllBytes(datei)
            status = "200 OK"
        End If
        Console.WriteLine(zeile & " -> " & status)
        Dim kopf = Text.Encoding.ASCII.GetBytes("HTTP/1.0 " & status & vbCrLf & "Content-Length: " & inhalt.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
        stream.Write(kopf, 0, kopf.Length)
        stream.Write(inhalt, 0, inhalt.Length)
    End Sub

End Module
