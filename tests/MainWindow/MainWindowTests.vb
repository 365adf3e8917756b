Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

' The main window behind the login (the first-user set-up's last step, the recent clients), on a fresh solo database made from the
' shipped schema.
Public Class MainWindowTests

    ' After the login the main window opens on the appointments page.
    <Fact>
    Public Sub Start_TheMainWindowOpensAfterTheLogin()
        Assert.Equal(New Object() {True, "Appointments"}, ProgramDomain.Run(AddressOf OpenTheMainWindow))
    End Sub

    Private Shared Sub OpenTheMainWindow()
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        ProgramDomain.SetResult(main.Visible, main.RibbonControl1.SelectedPage.Text)
    End Sub

    ' Once the main window shows, it opens the appointment book, as the settings ask at startup
    ' (the other screens then reach the book as MainForm.ApptBook).
    <Fact>
    Public Sub Start_TheAppointmentBookIsOpenOnceTheMainWindowShows()
        Assert.Equal(New Object() {True}, ProgramDomain.Run(AddressOf ShowTheMainWindow))
    End Sub

    Private Shared Sub ShowTheMainWindow()
        vellaLix.UI.My.MyApplication.LANNEVEL.ShowAppointmentBookOnStartup = True
        ProgramDomain.OpenMainWindow()
        ProgramDomain.SetResult(vellaLix.UI.MainForm.ApptBook IsNot Nothing AndAlso vellaLix.UI.MainForm.ApptBook.Visible)
    End Sub

    ' A client just opened is on top of the recent clients; a click on it opens the client again.
    <Fact>
    Public Sub RecentClients_ListTheClientJustOpened()
        Assert.Equal(New Object() {"Jane Doe", True}, ProgramDomain.Run(AddressOf OpenAClient))
    End Sub

    Private Shared Sub OpenAClient()
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        Dim jane As Guid
        Using uow As New DevExpress.Xpo.UnitOfWork(DevExpress.Xpo.XpoDefault.DataLayer)
            Dim client As New vellaLix.Data.Client(uow) With {.ClientGUID = Guid.NewGuid(), .FirstName = "Jane", .LastName = "Doe", .ClientEntryTypeID = 1}
            uow.CommitChanges()
            jane = client.ClientGUID
        End Using
        main.GetClientView(jane)
        Dim recent As vellaLix.UI.AppMenuFileLabel = main.pnlMRUClients.Controls.OfType(Of vellaLix.UI.AppMenuFileLabel)().Single()
        ProgramDomain.OpenForm(Of vellaLix.UI.ClientForm)().Close()
        Dim label As Label = recent.Controls.OfType(Of Label)().Single()
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(label, New Object() {EventArgs.Empty})
        ProgramDomain.SetResult(recent.Text, ProgramDomain.OpenForm(Of vellaLix.UI.ClientForm)()?.ClientGUID = jane)
    End Sub

    ' A previous appointment of the client, double-clicked in the navigation pane, opens that visit in the
    ' client's window.
    <Fact>
    Public Sub PreviousAppointment_OpensTheVisitInTheClientsWindow()
        Assert.Equal(New Object() {True, True}, ProgramDomain.Run(AddressOf OpenAPreviousAppointment))
    End Sub

    Private Shared Sub OpenAPreviousAppointment()
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        Dim jane, visit As Guid
        Using uow As New DevExpress.Xpo.UnitOfWork(DevExpress.Xpo.XpoDefault.DataLayer)
            Dim client As New vellaLix.Data.Client(uow) With {.ClientGUID = Guid.NewGuid(), .FirstName = "Jane", .LastName = "Doe", .ClientEntryTypeID = 1}
            Dim appointment As New vellaLix.Data.Appointments(uow) With {.AppointmentGUID = Guid.NewGuid(), .Client = client, .PractitionerID = 1,
                                                                         .AppointmentStartTime = Today.AddDays(-1).AddHours(9), .AppointmentEndTime = Today.AddDays(-1).AddHours(10)}
            uow.CommitChanges()
            jane = client.ClientGUID
            visit = appointment.AppointmentGUID
        End Using
        main.GetClientView(jane)
        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main.grdClientAppt, New Object() {EventArgs.Empty})
        Dim view As vellaLix.UI.ClientView = ProgramDomain.OpenForm(Of vellaLix.UI.ClientForm)().cControl
        ProgramDomain.SetResult(view.tbcClient.SelectedTabPage Is view.tbpAppointments, visit.Equals(view.AppointmentLookUpEdit.EditValue))
    End Sub

    ' A click on a group of the navigation bar shows that group's ribbon page.
    <Fact>
    Public Sub NavigationGroupClick_ShowsTheGroupsRibbonPage()
        Assert.Equal(New Object() {"Reports"}, ProgramDomain.Run(AddressOf ClickReports))
    End Sub

    Private Shared Sub ClickReports()
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        Dim header As Button = main.NavBarControlMain.Controls.OfType(Of Button)().First(Function(b) b.Text = "Reports")
        GetType(Control).GetMethod("OnMouseUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(header, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
        ProgramDomain.SetResult(main.RibbonControl1.SelectedPage.Text)
    End Sub

End Class
