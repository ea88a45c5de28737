' Creates one new item chosen by was: 1 makes an appointment from datum1 to datum2, 2 makes a task
' with start and due date, and 3 makes a contact. Each item gets a placeholder title, is saved, is
' opened for the user to edit, and is then disposed. Any other value of was creates nothing.
' poLogOut does nothing.
Imports InTheHand.PocketOutlook

Module pOutlook

    Public Sub setNeu(ByVal was, ByVal datum1, ByVal datum2)
        On Error Resume Next

        Dim betreff As String
        ' Language 0 gives the German title, and any other value gives English.
        If ixsara.Sprache = 0 Then
            betreff = "Neu..."
        Else
            betreff = "New..."
        End If

        Select Case was
            Case 1
                Dim dbApp As New OutlookApplication
                Dim appt As Appointment
                appt = dbApp.CreateAppointment()
                appt.Subject = betreff
                appt.Start = datum1
                appt.End = datum2
                ' Saving comes before Display, so the editor opens an item already in the store.
                appt.Save()
                appt.Display()
                appt.Dispose()
                appt = Nothing
                dbApp.Dispose()
                dbApp = Nothing

            Case 2
                Dim dbApp As New OutlookApplication
                Dim appt As Task
                appt = dbApp.CreateTask()
                appt.Subject = betreff
                appt.StartDate = datum1
                appt.DueDate = datum2
                appt.Save()
                appt.Display()
                appt.Dispose()
                appt = Nothing
                dbApp.Dispose()
                dbApp = Nothing

            Case 3
                Dim dbApp As New OutlookApplication
                Dim ct As Contact
                ct = dbApp.CreateContact()
                ' Contacts have no subject, so the placeholder goes into FileAs and FirstName.
                ct.FileAs = betreff
                ct.FirstName = betreff
                ct.Save()
                ct.Display()
                ct.Dispose()
                ct = Nothing
                dbApp.Dispose()
                dbApp = Nothing
        End Select
    End Sub
    Public Sub poLogOut()
        On Error Resume Next
    End Sub


End Module
