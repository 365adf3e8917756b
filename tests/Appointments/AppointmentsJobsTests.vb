Imports System.Windows.Forms
Imports Xunit

' The appointment jobs (J16..J24) behind the login, on a fresh solo database.
Public Class AppointmentsJobsTests

    Private Shared Function Book() As vellaLix.UI.AppointmentBookView
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        main.barbtnitmAppointments.PerformClick()
        Return ProgramDomain.OpenForm(Of vellaLix.UI.AppointmentBookView)()
    End Function

    Private Shared Function Query(ByVal sql As String) As DataTable
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            Return SoloDatabase.Query(con, sql)
        End Using
    End Function

    ' J16: the ribbon's "Appointment Book" opens the book with today's appointments in it.
    <Fact>
    Public Sub AppointmentBook_OpensWithTheStoredAppointments()
        Assert.Equal(New Object() {True, 1}, ProgramDomain.Run(AddressOf OpenTheBook))
    End Sub

    Private Shared Sub OpenTheBook()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            Dim client As String = Guid.NewGuid().ToString()
            SoloDatabase.Execute(con, "INSERT INTO [Client] ([ClientGUID], [FirstName], [LastName]) VALUES (?, 'Jo', 'Bloggs')", client)
            SoloDatabase.Execute(con, "INSERT INTO [Appointments] ([AppointmentGUID], [ClientGUID], [AppointmentDate], [AppointmentStartTime], [AppointmentEndTime], [PractitionerID], [AppointmentNotes], [AppointmentCancelled], [AllDay], [StatusID], [LabelID], [TypeID], [AppointmentTypeID]) VALUES (?, ?, ?, ?, ?, 1, 'J16', 0, 0, 0, 0, 0, 1)", Guid.NewGuid().ToString(), client, Today.ToString("yyyy-MM-dd"), Today.AddHours(10).ToString("yyyy-MM-dd HH:mm:ss"), Today.AddHours(11).ToString("yyyy-MM-dd HH:mm:ss"))
        End Using
        Dim view As vellaLix.UI.AppointmentBookView = Book()
        ProgramDomain.SetResult(view.Visible, view.schAppointments.GetVisibleAppointments().Length)
    End Sub

End Class
