' Stand-in for Microsoft.WindowsMobile.PocketOutlook, the device calendar (see Kalender.vb): only
' what WetterKugel calls.
Imports PocketOutlookStandIn

Namespace Microsoft.WindowsMobile.PocketOutlook

    Public Class OutlookSession
        Public ReadOnly Property Appointments As New AppointmentFolder
    End Class

    Public Class AppointmentFolder
        Public ReadOnly Property Items As AppointmentCollection
            Get
                Return New AppointmentCollection(Eintrag.Lesen(Of Appointment)())
            End Get
        End Property
    End Class

    Public Class AppointmentCollection
        Private ReadOnly liste As List(Of Appointment)

        Friend Sub New(ByVal liste As List(Of Appointment))
            Me.liste = liste
        End Sub

        Public Sub Add(ByVal item As Appointment)
            item.Update()
            liste.Add(item)
        End Sub

        ''' <summary>
        ''' Only a category match is filtered, through Eintrag.Auswahl, whereas the library accepts
        ''' full comparison queries on any field.
        ''' </summary>
        Public Function Restrict(ByVal bedingung As String) As AppointmentCollection
            Return New AppointmentCollection(Eintrag.Auswahl(liste, bedingung))
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return liste.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As Appointment
            Get
                Return liste(index)
            End Get
        End Property
    End Class

    Public Class Appointment
        Inherits Termin
        Public ReminderRepeat As Boolean
        Public ReminderLed As Boolean
        Public ReminderMinutesBeforeStart As Integer

        Public Sub Update()
            Schreiben()
        End Sub
    End Class

End Namespace
