Imports System.Windows.Forms
Imports Xunit

' The appointment jobs behind the login, on a fresh solo database.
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

    ' The ribbon's "Appointment Book" opens the book with today's appointments in it.
    <Fact>
    Public Sub AppointmentBook_OpensWithTheStoredAppointments()
        Assert.Equal(New Object() {True, 1}, ProgramDomain.Run(AddressOf OpenTheBook))
    End Sub

    Private Shared Sub OpenTheBook()
        AddAppointment(Today.AddHours(10))
        Dim view As vellaLix.UI.AppointmentBookView = Book()
        ProgramDomain.SetResult(view.Visible, view.schAppointments.GetVisibleAppointments().Length)
    End Sub

    ' An appointment whose client has no first name shows no other client's name in the book.
    <Fact>
    Public Sub AppointmentBook_ClientWithoutAFirstNameShowsNoOtherClientsName()
        Assert.Equal(New Object() {"Jo Bloggs||Jo Bloggs"}, ProgramDomain.Run(AddressOf BookWithAClientWithoutAFirstName))
    End Sub

    Private Shared Sub BookWithAClientWithoutAFirstName()
        AddAppointment(Today.AddHours(9))
        AddAppointment(Today.AddHours(10))
        AddAppointment(Today.AddHours(11))
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            ' The middle appointment's client has only a last name.
            SoloDatabase.Execute(con, "UPDATE [Client] SET [FirstName] = NULL WHERE [ClientGUID] = (SELECT [ClientGUID] FROM [Appointments] WHERE [AppointmentStartTime] = ?)", Today.AddHours(10).ToString("yyyy-MM-dd HH:mm:ss"))
        End Using
        Dim view As vellaLix.UI.AppointmentBookView = Book()
        ProgramDomain.SetResult(String.Join("|", view.schAppointments.GetVisibleAppointments().Select(Function(a) a.Subject)))
    End Sub

    ' A client's hour-long appointment with the first user, as New Appointment stores one (a reminder: its minutes before
    ' the start, and the appointment's reminder settings).
    Private Shared Sub AddAppointment(ByVal start As Date, Optional ByVal reminder As String = Nothing)
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            Dim client As String = Guid.NewGuid().ToString(), appointment As String = Guid.NewGuid().ToString()
            If reminder IsNot Nothing Then SoloDatabase.Execute(con, "INSERT INTO [AppointmentReminder] ([AppointmentGUID], [AppointmentPhoneReminder], [AppointmentPhoneReminderSent], [AppointmentSMSReminder], [AppointmentSMSReminderSent], [AppointmentEmailReminder], [AppointmentEmailReminderSent]) VALUES (?, 0, 0, 0, 0, 0, 0)", appointment)
            SoloDatabase.Execute(con, "INSERT INTO [Client] ([ClientGUID], [FirstName], [LastName], [ClientEntryTypeID]) VALUES (?, 'Jo', 'Bloggs', 1)", client)
            SoloDatabase.Execute(con, "INSERT INTO [Appointments] ([AppointmentGUID], [ClientGUID], [AppointmentDate], [AppointmentStartTime], [AppointmentEndTime], [PractitionerID], [AppointmentNotes], [AppointmentCancelled], [AllDay], [StatusID], [LabelID], [TypeID], [AppointmentTypeID], [AppointmentConfirmationLetterSent], [AppointmentConfirmationLetter], [ReminderSent], [ClientHasArrived], [AppointmentInvoiced], [AppointmentCreatedBy], [AppointmentCreated], [ReminderInfo]) VALUES (?, ?, ?, ?, ?, 1, 'J16', 0, 0, 0, 0, 0, 1, 0, 0, 0, 0, 0, 1, ?, ?)", appointment, client, start.Date.ToString("yyyy-MM-dd"), start.ToString("yyyy-MM-dd HH:mm:ss"), start.AddHours(1).ToString("yyyy-MM-dd HH:mm:ss"), start.Date.ToString("yyyy-MM-dd"), If(reminder, CObj(DBNull.Value)))
        End Using
    End Sub

    ' New Appointment's OK with no client says so and keeps the form open; with the client picked, OK
    ' stores the appointment and closes it.
    <Fact>
    Public Sub NewAppointment_StaysOpenUntilAClientIsPicked()
        Assert.Equal(New Object() {"No Client Selected: You must select a Client before setting the Appointment", True, 1}, ProgramDomain.Run(AddressOf BookWithoutAClient))
    End Sub

    Private Shared Sub BookWithoutAClient()
        Dim client As Guid = Guid.NewGuid()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            SoloDatabase.Execute(con, "INSERT INTO [Client] ([ClientGUID], [FirstName], [LastName], [ClientEntryTypeID]) VALUES (?, 'Jo', 'Bloggs', 1)", client.ToString())
        End Using
        ' Options: appointments may start in the past, whatever the time of the run.
        vellaLix.UI.My.MyApplication.LANNEVEL.AllowPostDatedAppointments = True
        ProgramDomain.Answer = DialogResult.Yes
        Dim stillOpen As Boolean
        Dim presses As Integer = 0
        Dim pressing As Boolean
        Dim press As EventHandler = Sub()
                                        Dim form As vellaLix.UI.AppointmentEditView_Grid = Application.OpenForms.OfType(Of vellaLix.UI.AppointmentEditView_Grid)().FirstOrDefault()
                                        If form Is Nothing OrElse pressing Then Return
                                        presses += 1
                                        If presses = 2 Then
                                            stillOpen = form.Visible
                                            form.cboClients.EditValue = client
                                        End If
                                        If presses <= 2 Then
                                            ' One press at a time, as a user presses: its message is answered before the next.
                                            pressing = True
                                            form.btnOK.PerformClick()
                                            pressing = False
                                        End If
                                    End Sub
        Dim view As vellaLix.UI.AppointmentBookView = Book()
        AddHandler Application.Idle, press
        CType(Application.OpenForms("MainForm"), vellaLix.UI.MainForm).barbtnitmNewAppointment.PerformClick()
        RemoveHandler Application.Idle, press
        ProgramDomain.SetResult(ProgramDomain.Messages.First(Function(m) m.StartsWith("No Client")), stillOpen, Query("SELECT * FROM [Appointments]").Rows.Count)
    End Sub

    ' New Appointment, clicked while a client's record is the open window, books that client.
    <Fact>
    Public Sub NewAppointment_FromAClientsRecordIsForThatClient()
        Assert.Equal(New Object() {RecordClient}, ProgramDomain.Run(AddressOf NewAppointmentFromTheRecord))
    End Sub

    Private Shared ReadOnly RecordClient As New Guid("88888888-8888-8888-8888-888888888888")

    Private Shared Sub NewAppointmentFromTheRecord()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            SoloDatabase.Execute(con, "INSERT INTO [Client] ([ClientGUID], [FirstName], [LastName], [ClientEntryTypeID]) VALUES (?, 'Jo', 'Bloggs', 1)", RecordClient.ToString())
        End Using
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        main.GetClientView(RecordClient)
        ProgramDomain.OpenForm(Of vellaLix.UI.ClientForm)()
        Dim picked As Object = Nothing
        Dim look As EventHandler = Sub()
                                       Dim form As vellaLix.UI.AppointmentEditView_Grid = Application.OpenForms.OfType(Of vellaLix.UI.AppointmentEditView_Grid)().FirstOrDefault()
                                       If form Is Nothing OrElse Not form.Visible Then Return
                                       picked = form.cboClients.EditValue
                                       form.btnCancel.PerformClick()
                                   End Sub
        AddHandler Application.Idle, look
        main.barbtnitmNewAppointment.PerformClick()
        RemoveHandler Application.Idle, look
        ProgramDomain.SetResult(picked)
    End Sub

    ' An appointment moved in the book (dropped at another time, outside the practitioner's hours, which the user
    ' accepts) is stored at its new time, its length kept.
    <Fact>
    Public Sub AppointmentBook_MovedAppointmentIsStored()
        Dim tomorrow As Date = Today.AddDays(1)
        Assert.Equal(New Object() {tomorrow.AddHours(14), tomorrow.AddHours(15)}, ProgramDomain.Run(AddressOf MoveAnAppointment))
    End Sub

    Private Shared Sub MoveAnAppointment()
        Dim tomorrow As Date = Today.AddDays(1)
        AddAppointment(tomorrow.AddHours(10))
        Dim view As vellaLix.UI.AppointmentBookView = Book()
        view.schAppointments.GoToDate(tomorrow)
        ProgramDomain.Answer = DialogResult.Yes
        view.schAppointments.GetVisibleAppointments()(0).Start = tomorrow.AddHours(14)
        Dim row As DataRow = Query("SELECT [AppointmentStartTime], [AppointmentEndTime] FROM [Appointments]").Rows(0)
        ProgramDomain.SetResult(CDate(row(0)), CDate(row(1)))
    End Sub

    ' With appointments in the past not allowed, a date moved into the past in the appointment's form is refused
    ' with a message, and the appointment keeps its stored start.
    <Fact>
    Public Sub EditAppointment_AStartMovedIntoThePastIsRefused()
        Assert.Equal(New Object() {True, Today.AddDays(1).AddHours(10)}, ProgramDomain.Run(AddressOf MoveIntoThePast))
    End Sub

    Private Shared Sub MoveIntoThePast()
        Dim tomorrow As Date = Today.AddDays(1)
        AddAppointment(tomorrow.AddHours(10), "60")
        Dim view As vellaLix.UI.AppointmentBookView = Book()
        vellaLix.UI.My.MyApplication.LANNEVEL.AllowPostDatedAppointments = False
        ProgramDomain.Answer = DialogResult.Yes
        Dim pressed As Boolean
        Dim press As EventHandler = Sub()
                                        Dim form As vellaLix.UI.AppointmentEditView_Grid = Application.OpenForms.OfType(Of vellaLix.UI.AppointmentEditView_Grid)().FirstOrDefault(Function(f) f.Visible)
                                        If form Is Nothing Then Return
                                        If pressed Then
                                            form.btnCancel.PerformClick()
                                        Else
                                            pressed = True
                                            form.dtStart.DateTime = Today.AddDays(-1)
                                            form.btnOK.PerformClick()
                                        End If
                                    End Sub
        AddHandler Application.Idle, press
        view.FindSelectedAppointment(CType(Query("SELECT [ClientGUID] FROM [Appointments]").Rows(0)(0), Guid), tomorrow.AddHours(10), False, True)
        RemoveHandler Application.Idle, press
        ProgramDomain.SetResult(ProgramDomain.Messages.Any(Function(m) m.StartsWith("Invalid Appointment Start Time")), CDate(Query("SELECT [AppointmentStartTime] FROM [Appointments]").Rows(0)(0)))
    End Sub

    ' An appointment whose reminder has come due is listed in the reminders window; Dismiss ends the reminder, which
    ' the book stores (so it is not listed again after a restart), and the window closes with it.
    <Fact>
    Public Sub Reminder_DismissedIsStoredWithoutItsReminder()
        Assert.Equal(New Object() {"1 Reminder", False, True}, ProgramDomain.Run(AddressOf DismissAReminder))
    End Sub

    Private Shared Sub DismissAReminder()
        AddAppointment(Now.AddMinutes(30), "60")
        Dim reminders As vellaLix.UI.AppointmentRemindersView = DueReminders(Book())
        Dim caption As String = reminders.Text
        ' The change falls outside the practitioner's hours (none are set): the user goes on.
        ProgramDomain.Answer = DialogResult.Yes
        ReminderButton(reminders, "Dismiss").PerformClick()
        ProgramDomain.SetResult(caption, reminders.Visible, IsDBNull(Query("SELECT [ReminderInfo] FROM [Appointments]").Rows(0)(0)))
    End Sub

    ' Open Item in the reminders window opens the reminder's appointment.
    <Fact>
    Public Sub Reminder_OpenItemOpensTheAppointment()
        Assert.Equal(New Object() {"Jo Bloggs"}, ProgramDomain.Run(AddressOf OpenAReminder))
    End Sub

    Private Shared Sub OpenAReminder()
        AddAppointment(Now.AddMinutes(30), "60")
        Dim reminders As vellaLix.UI.AppointmentRemindersView = DueReminders(Book())
        Dim opened As String = Nothing
        Dim cancel As EventHandler = Sub()
                                         Dim form As vellaLix.UI.AppointmentEditView_Grid = Application.OpenForms.OfType(Of vellaLix.UI.AppointmentEditView_Grid)().FirstOrDefault(Function(f) f.Visible)
                                         If form Is Nothing Then Return
                                         opened = form.cboClients.Text
                                         form.btnCancel.PerformClick()
                                     End Sub
        ' Opening writes the referral the form starts from, outside the practitioner's hours: the user goes on.
        ProgramDomain.Answer = DialogResult.Yes
        AddHandler Application.Idle, cancel
        ReminderButton(reminders, "Open Item").PerformClick()
        RemoveHandler Application.Idle, cancel
        ProgramDomain.SetResult(opened)
    End Sub

    ' The reminders window the book opens for the reminders come due, as the storage's timer finds them.
    Private Shared Function DueReminders(ByVal view As vellaLix.UI.AppointmentBookView) As vellaLix.UI.AppointmentRemindersView
        GetType(DevExpress.XtraScheduler.SchedulerStorageBase).GetMethod("CheckReminders", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(view.SchedulerStorage1, Nothing)
        Return ProgramDomain.OpenForm(Of vellaLix.UI.AppointmentRemindersView)()
    End Function

    Private Shared Function ReminderButton(ByVal reminders As Form, ByVal text As String) As Button
        Return reminders.Controls.OfType(Of FlowLayoutPanel)().Single().Controls.OfType(Of Button)().Single(Function(b) b.Text = text)
    End Function

    ' The daily list of a practitioner's day lists each appointment with its client's name, a booking with no
    ' referral and no phone reminder (their columns empty) included.
    <Fact>
    Public Sub DailyList_ListsTheDaysClients()
        Assert.Equal(New Object() {True}, ProgramDomain.Run(AddressOf PrintTheDailyList))
    End Sub

    Private Shared Sub PrintTheDailyList()
        AddAppointment(Today.AddHours(10))
        Dim view As vellaLix.UI.AppointmentBookView = Book()
        Dim report As New vellaLix.UI.ApptBook_DailyReport(Today, 1, "Anna", view.SchedulerStorage1)
        report.CreateDocument()
        ProgramDomain.SetResult(report.Lines.Any(Function(l) l.Contains("Jo  Bloggs")))
    End Sub

    ' The book's Print Preview shows the day's page, with no printer on the machine.
    <Fact>
    Public Sub PrintPreview_ShowsTheDaysPageWithoutAPrinter()
        Assert.Equal(New Object() {1, ""}, ProgramDomain.Run(AddressOf PreviewTheDay))
    End Sub

    Private Shared Sub PreviewTheDay()
        AddAppointment(Today.AddHours(10))
        Dim view As vellaLix.UI.AppointmentBookView = Book()
        Dim pages As Integer
        Dim close As EventHandler = Sub()
                                        For Each preview As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToList()
                                            pages = preview.Controls.OfType(Of FlowLayoutPanel)().SelectMany(Function(p) p.Controls.OfType(Of PictureBox)()).Count()
                                            preview.Close()
                                        Next
                                    End Sub
        AddHandler Application.Idle, close
        view.barbtnitmPrintPreview.PerformClick()
        RemoveHandler Application.Idle, close
        ProgramDomain.SetResult(pages, String.Join("|", ProgramDomain.Messages))
    End Sub

    ' The book's waiting list, folded into the strip at its side, opens from its caption there.
    <Fact>
    Public Sub WaitingList_OpensFromItsCaption()
        Assert.Equal(New Object() {False, True}, ProgramDomain.Run(AddressOf OpenTheWaitingList))
    End Sub

    Private Shared Sub OpenTheWaitingList()
        Dim view As vellaLix.UI.AppointmentBookView = Book()
        Dim strip As Control = view.hideContainerRight
        Dim folded As Boolean = view.dockPanelWaitingList.Visible
        ' The captions stand one under the other, Notes first: the user clicks on "Waiting List", the second.
        Dim y As Integer = 2 + TextRenderer.MeasureText(view.dockPanelNotes.Text, strip.Font).Width + 12 + 2 + 10
        GetType(Control).GetMethod("OnMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(strip, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 10, y, 0)})
        ProgramDomain.SetResult(folded, view.dockPanelWaitingList.Visible)
    End Sub

    ' A client added through the waiting list's new-item row is stored with the note typed for them; a new-item
    ' row nothing is entered in is not stored as the focus leaves the list, which saves it.
    <Fact>
    Public Sub WaitingList_OnlyTheRowEnteredIsStored()
        Assert.Equal(New Object() {1, "Prefers mornings"}, ProgramDomain.Run(AddressOf AddToTheWaitingList))
    End Sub

    Private Shared Sub AddToTheWaitingList()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            SoloDatabase.Execute(con, "INSERT INTO [Client] ([ClientGUID], [FirstName], [LastName], [ClientEntryTypeID]) VALUES (?, 'Jo', 'Bloggs', 1)", Guid.NewGuid().ToString())
        End Using
        Dim view As vellaLix.UI.AppointmentBookView = Book()
        view.dockPanelWaitingList.Show()
        Dim grid As DevExpress.XtraGrid.GridControl = view.grdWaitList
        Dim band As New MouseEventArgs(MouseButtons.Left, 1, 40, grid.ColumnHeadersHeight - 4, 0)
        Dim press As Reflection.MethodInfo = GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        press.Invoke(grid, New Object() {band})
        Dim clients As DevExpress.XtraEditors.LookUpEdit = grid.Controls.OfType(Of DevExpress.XtraEditors.LookUpEdit)().Single()
        clients.SelectedIndex = clients.FindStringExact("Jo Bloggs")
        grid.CurrentCell = grid.CurrentRow.Cells(grid.Columns.Cast(Of DataGridViewColumn)().First(Function(c) c.Tag Is view.colWaitingListNotes).Index)
        grid.BeginEdit(True)
        grid.EditingControl.Text = "Prefers mornings"
        press.Invoke(grid, New Object() {band})
        Dim leave As Reflection.MethodInfo = GetType(Control).GetMethod("OnLeave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        leave.Invoke(grid, New Object() {EventArgs.Empty})
        leave.Invoke(view.dockPanelWaitingList, New Object() {EventArgs.Empty})
        Dim stored As DataTable = Query("SELECT [WaitingListNotes] FROM [WaitingList]")
        ProgramDomain.SetResult(stored.Rows.Count, stored.Rows(0)(0))
    End Sub

End Class
