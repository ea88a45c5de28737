' Stand-in for Pocket Outlook, the device calendar: a host program that can't be had here.
' It keeps the appointments, tasks and contacts of both namespaces in one text file, Kalender.txt,
' beside the programs: one item a line, its kind, its number and its fields, split by tabs. So what
' one program books, the other finds.
Imports System.Globalization
Imports System.IO

Namespace PocketOutlookStandIn

    Public MustInherit Class Eintrag
        Friend Nr As Integer

        Friend Shared Function Datei() As String
            Return Path.Combine(Path.GetDirectoryName(New Uri(GetType(Eintrag).Assembly.CodeBase).LocalPath), "Kalender.txt")
        End Function

        Private Shared Function Zeilen() As List(Of String)
            Dim liste As New List(Of String)
            If File.Exists(Datei()) Then liste.AddRange(File.ReadAllLines(Datei()))
            Return liste
        End Function

        ''' <summary>
        ''' The items of T's kind; a field that both namespaces' items share is read by either.
        ''' </summary>
        Friend Shared Function Lesen(Of T As {Eintrag, New})() As List(Of T)
            Dim liste As New List(Of T)
            For Each zeile In Zeilen()
                Dim teile = zeile.Split(ControlChars.Tab)
                If teile(0) <> GetType(T).Name Then Continue For
                Dim item As New T
                item.Nr = CInt(teile(1))
                For Each teil In teile.Skip(2)
                    Dim paar = teil.Split("="c)
                    Dim feld = GetType(T).GetField(paar(0))
                    If feld Is Nothing Then Continue For
                    ' Minutes are kept as a number, whether the item holds them as one or as a TimeSpan.
                    If feld.FieldType Is GetType(TimeSpan) Then
                        feld.SetValue(item, TimeSpan.FromMinutes(Double.Parse(paar(1), CultureInfo.InvariantCulture)))
                    Else
                        feld.SetValue(item, Convert.ChangeType(paar(1), feld.FieldType, CultureInfo.InvariantCulture))
                    End If
                Next
                liste.Add(item)
            Next
            Return liste
        End Function

        ''' <summary>
        ''' Keeps the items whose category is the one named in [Categories] = "...", the only
        ''' condition the programs pass.
        ''' </summary>
        Friend Shared Function Auswahl(Of T As Termin)(ByVal liste As List(Of T), ByVal bedingung As String) As List(Of T)
            Dim wert = bedingung.Substring(bedingung.IndexOf(""""c) + 1).TrimEnd(""""c)
            Return liste.FindAll(Function(e) e.Categories = wert)
        End Function

        Friend Sub Schreiben()
            Dim liste = Zeilen()
            If Nr = 0 Then
                For Each zeile In liste
                    Nr = Math.Max(Nr, CInt(zeile.Split(ControlChars.Tab)(1)))
                Next
                Nr += 1
            End If
            Entfernen(liste)
            Dim text = Me.GetType().Name & ControlChars.Tab & Nr
            For Each feld In Me.GetType().GetFields()
                Dim wert = feld.GetValue(Me)
                If TypeOf wert Is TimeSpan Then wert = CType(wert, TimeSpan).TotalMinutes
                text &= ControlChars.Tab & feld.Name & "=" & Convert.ToString(wert, CultureInfo.InvariantCulture)
            Next
            liste.Add(text)
            File.WriteAllLines(Datei(), liste)
        End Sub

        Friend Sub Entfernen()
            Dim liste = Zeilen()
            Entfernen(liste)
            File.WriteAllLines(Datei(), liste)
        End Sub

        Private Sub Entfernen(ByVal liste As List(Of String))
            liste.RemoveAll(Function(zeile) zeile.Split(ControlChars.Tab)(1) = CStr(Nr))
        End Sub
    End Class

    ''' <summary>
    ''' What the appointments of both namespaces share.
    ''' </summary>
    Public MustInherit Class Termin
        Inherits Eintrag
        Public Subject As String
        Public Start As Date
        Public [End] As Date
        Public Categories As String
        Public ReminderSet As Boolean

        Public Property Duration As TimeSpan
            Get
                Return [End] - Start
            End Get
            Set(ByVal value As TimeSpan)
                [End] = Start + value
            End Set
        End Property

        Public Sub Delete()
            Entfernen()
        End Sub
    End Class

End Namespace
