' Stand-in for InTheHand.PocketOutlook, the device calendar (see Kalender.vb): only what
' Kalenderset calls. Display would open the item on the device's screen; here it shows nothing.
Imports PocketOutlookStandIn

Namespace InTheHand.PocketOutlook

    Public Class OutlookApplication
        Public ReadOnly Property Calendar As New CalendarFolder

        Public Function CreateAppointment() As Appointment
            Return New Appointment
        End Function

        Public Function CreateTask() As Task
            Return New Task
        End Function

        Public Function CreateContact() As Contact
            Return New Contact
        End Function

        Public Sub Dispose()
        End Sub
    End Class

    Public Class CalendarFolder
        Public ReadOnly Property Items As OutlookItemCollection
            Get
                Return New OutlookItemCollection(Eintrag.Lesen(Of Appointment)())
            End Get
        End Property
    End Class

    Public Class OutlookItemCollection
        Implements IEnumerable
        Private ReadOnly liste As List(Of Appointment)
        ''' <summary>
        ''' This is stored but never read here, so recurring appointments are not expanded into
        ''' occurrences as the library does.
        ''' </summary>
        Public IncludeRecurrences As Boolean

        Friend Sub New(ByVal liste As List(Of Appointment))
            Me.liste = liste
        End Sub

        ''' <summary>
        ''' Only a category match is filtered here, through Eintrag.Auswahl; the library accepts
        ''' full restriction queries.
        ''' </summary>
        Public Function Restrict(ByVal bedingung As String) As OutlookItemCollection
            Return New OutlookItemCollection(Eintrag.Auswahl(liste, bedingung))
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return liste.GetEnumerator()
        End Function

        Public Sub Dispose()
        End Sub
    End Class

    Public Class Appointment
        Inherits Termin
        Public ReminderMinutesBeforeStart As TimeSpan

        Public Sub Save()
            Schreiben()
        End Sub

        Public Sub Display()
        End Sub

        Public Sub Dispose()
        End Sub
    End Class

    Public Class Task
        Inherits Eintrag
        Public Subject As String
        Public StartDate As Date
        Public DueDate As Date

        Public Sub Save()
            Schreiben()
        End Sub

        Public Sub Display()
        End Sub

        Public Sub Dispose()
        End Sub
    End Class

    Public Class Contact
        Inherits Eintrag
        Public FileAs As String
        Public FirstName As String

        Public Sub Save()
            Schreiben()
        End Sub

        Public Sub Display()
        End Sub

        Public Sub Dispose()
        End Sub
    End Class

End Namespace
