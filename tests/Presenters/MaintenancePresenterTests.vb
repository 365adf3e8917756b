' The presenters' data jobs (006) that run through XPO, on a fresh solo database made from the shipped
' schema in a temporary folder.
Imports DevExpress.Xpo
Imports System.Data.SqlServerCe
Imports vellaLix.Data
Imports vellaLix.MPPresenter
Imports Xunit

Namespace Presenters

    ''' <summary>
    ''' Tests presenters whose data goes through XPO sessions, with this class acting as the view
    ''' for all five presenter interfaces at once. Presenters hand their collections to its
    ''' properties; the tests edit those collections and call the presenter's save method. Each
    ''' instance creates its own solo database file and installs it as XPO's global default data
    ''' layer, which Dispose removes again; the XpoDefault collection keeps these tests from running
    ''' at the same time as other tests that replace that global. Results are checked straight in
    ''' the file through Query rather than through any XPO session.
    ''' </summary>
    <Collection("XpoDefault")>
    Public Class MaintenancePresenterTests
        Implements IDisposable, ITitles, ICalendarManagement, IPractitionerSchedule, IExpensesMasterReport, ITasksMasterReport

        ''' <summary>
        ''' Fresh temp file per test instance; Dispose deletes it after detaching XPO.
        ''' </summary>
        Private ReadOnly _file As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".sdf")
        Private ReadOnly _connectionString As String = "Data Source=" & _file

        Public Sub New()
            MPLicense.Config.CreateSoloDatabase(_connectionString)
            XpoDefault.DataLayer = XpoDefault.GetDataLayer(DevExpress.Xpo.DB.MSSqlCEConnectionProvider.GetConnectionString(_file, ""), AutoCreateOption.None)
            ' Cleared so a later default session is made over this instance's data layer rather
            ' than a previous test's.
            Session.DefaultSession = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Dropped before the file goes, so no later code reaches this database through
            ' XpoDefault.
            XpoDefault.DataLayer = Nothing
            IO.File.Delete(_file)
        End Sub

        ''' <summary>
        ''' Opens a separate SqlCe connection for each check, so it sees only what was committed to
        ''' the file, not what a session holds in memory.
        ''' </summary>
        Private Function Query(ByVal sql As String) As DataTable
            Using con As New SqlCeConnection(_connectionString)
                con.Open()
                Return SoloDatabase.Query(con, sql)
            End Using
        End Function

        Public Property TitlesList As XPCollection(Of Titles) Implements ITitles.TitlesList
        Public Property UserList As XPCollection(Of Users) Implements ICalendarManagement.UserList
        Public Property CalendarList As XPCollection(Of CalendarVisibility) Implements ICalendarManagement.CalendarList
        ''' <summary>
        ''' User 1 is the enabled user the fresh database starts with; the calendar test shows it is
        ''' the only one listed.
        ''' </summary>
        Public ReadOnly Property UserID As Integer = 1 Implements ICalendarManagement.UserID, IPractitionerSchedule.UserID
        Public Property Practitioners As vellaLix.vwAvailableCalendarsDataSet Implements IPractitionerSchedule.Practitioners
        Public Property ScheduleList As XPCollection(Of PractitionerSchedule) Implements IPractitionerSchedule.ScheduleList
        ''' <summary>
        ''' Left empty; the schedule test calls the presenter's UpdateSchedule directly.
        ''' </summary>
        Public Sub UpdateSchedule() Implements IPractitionerSchedule.UpdateSchedule
        End Sub
        ''' <summary>
        ''' Write-only interface properties are copied into public fields like this one so the tests
        ''' can read what the presenter handed over.
        ''' </summary>
        Public Expenses As XPCollection(Of Expenses)
        Public WriteOnly Property ExpensesList As XPCollection(Of Expenses) Implements IExpensesMasterReport.ExpensesList
            Set(value As XPCollection(Of Expenses))
                Expenses = value
            End Set
        End Property
        ''' <summary>
        ''' A rate of 10; the expenses test expects 10 of tax in a GST-inclusive 110, which is 110
        ''' less 110 / 1.1.
        ''' </summary>
        Public ReadOnly Property GSTRate As Double = 10 Implements IExpensesMasterReport.GSTRate
        Public Property StartDate As Date Implements IExpensesMasterReport.StartDate, ITasksMasterReport.StartDate
        Public Property EndDate As Date Implements IExpensesMasterReport.EndDate, ITasksMasterReport.EndDate
        Public Property CategoryExpenses As XPCollection(Of CategoryExpenses) Implements IExpensesMasterReport.CategoryExpenses
        Public Tasks As XPCollection(Of Task)
        Public WriteOnly Property TaskList As XPCollection(Of Task) Implements ITasksMasterReport.TaskList
            Set(value As XPCollection(Of Task))
                Tasks = value
            End Set
        End Property
        ''' <summary>
        ''' Client, practitioner and template lists are accepted and dropped; the tasks test reads
        ''' only TaskList.
        ''' </summary>
        Public WriteOnly Property ClientList As XPCollection(Of Client) Implements ITasksMasterReport.ClientList
            Set(value As XPCollection(Of Client))
            End Set
        End Property
        Public WriteOnly Property PractitionerList As XPCollection(Of Users) Implements ITasksMasterReport.PractitionerList
            Set(value As XPCollection(Of Users))
            End Set
        End Property
        Public WriteOnly Property TaskTemplateList As XPCollection(Of TaskTemplate) Implements ITasksMasterReport.TaskTemplateList
            Set(value As XPCollection(Of TaskTemplate))
            End Set
        End Property

        ' The titles list keeps a new title pending until Update saves it.
        <Fact>
        Public Sub Titles_NewTitleIsPendingUntilUpdateSavesIt()
            Dim presenter As New TitlesPresenter(Me)
            ' The presenter gives the view the same collection it keeps, so additions made through
            ' the view are seen by the presenter.
            Assert.Same(presenter.TitlesList, TitlesList)
            Assert.False(presenter.HasChanges())

            ' Built in the collection's own session, so the presenter's session owns the new
            ' object and HasChanges reports it.
            TitlesList.Add(New Titles(TitlesList.Session) With {.Title = "Dr", .TitleGender = "F"})
            Assert.True(presenter.HasChanges())
            Assert.Equal(0, Query("SELECT * FROM [Titles] WHERE [TitleGender] = 'F'").Rows.Count)

            presenter.Update()
            Assert.False(presenter.HasChanges())
            Assert.Equal("Dr", Query("SELECT [Title] FROM [Titles] WHERE [TitleGender] = 'F'").Rows(0)(0))
            ' A new presenter loads from the file: the one title the fresh database holds plus Dr
            ' makes 2.
            Assert.Equal(2, New TitlesPresenter(Me).TitlesList.Count)
        End Sub

        ' A calendar given to a user is listed for that user with its practitioner, and its
        ' settings are saved with SaveChanges; disabled practitioners are left out of both lists.
        <Fact>
        Public Sub CalendarManagement_GivesAUserAPractitionersCalendarAndSavesItsSettings()
            Using con As New SqlCeConnection(_connectionString)
                con.Open()
                ' User 2 goes in through plain SQL with UserEnabled 0 before the presenter loads,
                ' so its lists must leave it out.
                SoloDatabase.Execute(con, "INSERT INTO [Users] ([UserID], [UserFirstname], [UserLastName], [UserEnabled]) VALUES (2, ?, ?, 0)", "Old", "Hand")
            End Using
            Dim presenter As New CalendarManagementPresenter(Me)
            ' Only user 1 is listed; the disabled user 2 is skipped.
            Assert.Equal({1}, UserList.Cast(Of Users).Select(Function(u) u.UserID).ToArray())

            presenter.AddCV(1, 2)
            presenter.GetCalendars(1)
            ' AddCV leaves two visibility rows for user 1 (counted below), yet GetCalendars lists
            ' only the one whose practitioner, user 1, is enabled.
            Dim calendar As CalendarVisibility = Assert.Single(CalendarList.Cast(Of CalendarVisibility))
            Assert.Equal(1, calendar.Practitioner.UserID)

            calendar.ShowCalendar = True
            ' SaveChanges writes the edited flag; the query reads it back as a bit converted to
            ' Boolean.
            presenter.SaveChanges()
            Assert.True(CBool(Query("SELECT [ShowCalendar] FROM [CalendarVisibility] WHERE [PractitionerID] = 1").Rows(0)(0)))
            Assert.Equal(2, Query("SELECT * FROM [CalendarVisibility] WHERE [UserID] = 1").Rows.Count)
        End Sub

        ' A practitioner's working hours are saved with UpdateSchedule, and taking one out of the
        ' list deletes it at the next save.
        <Fact>
        Public Sub PractitionerSchedule_SavesAddedHoursAndDeletesRemovedOnes()
            Dim presenter As New PractitionerSchedulePresenter(Me)
            ' Created in the presenter's Session so that UpdateSchedule commits it; ResourceID 1
            ' ties it to user 1.
            ScheduleList.Add(New PractitionerSchedule(presenter.Session) With {.ResourceID = 1, .StartDate = #2024-05-06 09:00:00#, .EndDate = #2024-05-06 17:00:00#, .Subject = "Clinic"})
            presenter.UpdateSchedule()
            Assert.Equal("Clinic", Query("SELECT [Subject] FROM [PractitionerSchedule] WHERE [ResourceID] = 1").Rows(0)(0))

            ' Reloads the list so the entry removed next is the one read back from the file, not
            ' the object built above.
            presenter.GetSchedules()
            ' Removing from the collection marks the stored entry for deletion at the next save.
            ScheduleList.Remove(Assert.Single(ScheduleList.Cast(Of PractitionerSchedule)))
            presenter.UpdateSchedule()
            Assert.Equal(0, Query("SELECT * FROM [PractitionerSchedule]").Rows.Count)
        End Sub

        ' The expenses of the chosen days, the last day whole, show the GST their totals hold at
        ' the practice's rate; an expense entered and saved is kept.
        <Fact>
        Public Sub Expenses_ListsTheDaysExpensesWithTheirGst()
            ' Seeded through a separate UnitOfWork so the presenter, with its own session, has to
            ' read them from the file.
            Using uow As New UnitOfWork(XpoDefault.DataLayer)
                ' kept is on the evening of the end day with GST included, free is on the start
                ' day without GST, and later is the day after EndDate and must not be listed.
                Dim kept As New Expenses(uow) With {.ExpenseDate = #2024-05-02 18:00:00#, .TotalAmount = 110D, .IsGSTIncluded = True, .Description = "Rent"}
                Dim free As New Expenses(uow) With {.ExpenseDate = #2024-05-01 09:00:00#, .TotalAmount = 40D, .IsGSTIncluded = False, .Description = "Stamps"}
                Dim later As New Expenses(uow) With {.ExpenseDate = #2024-05-03 09:00:00#, .TotalAmount = 5D, .Description = "Later"}
                uow.CommitChanges()
            End Using
            StartDate = #2024-05-01#
            ' EndDate is midnight of the end day, yet the 18:00 Rent expense on that day must
            ' still appear, so the presenter takes the end day whole.
            EndDate = #2024-05-02#
            ' Save runs inside the Using so the presenter's session is still open when it commits.
            Using presenter As New ExpensesMasterReportPresenter(Me)
                presenter.GetExpenseList()
                Assert.Equal({"Rent", "Stamps"}, Expenses.Cast(Of Expenses).Select(Function(e) e.Description).OrderBy(Function(d) d).ToArray())
                ' Rent's 110 includes GST at the rate of 10: 110 / 1.1 = 100, leaving 10 of tax;
                ' Stamps has no GST included, so 0.
                Assert.Equal(10D, Expenses.Cast(Of Expenses).First(Function(e) e.Description = "Rent").GSTAmount)
                Assert.Equal(0D, Expenses.Cast(Of Expenses).First(Function(e) e.Description = "Stamps").GSTAmount)

                ' Added in the presenter's session so Save commits it.
                Expenses.Add(New Expenses(presenter.Session) With {.ExpenseDate = #2024-05-02#, .TotalAmount = 22D, .Description = "Paper"})
                presenter.Save()
            End Using
            ' The three seeded expenses plus Paper make 4 rows.
            Assert.Equal(4, Query("SELECT * FROM [Expenses]").Rows.Count)
        End Sub

        ' The task list holds the tasks due on the chosen days, the last day whole, and those with
        ' no due date, earliest first, but no SMS replies; a completed task is saved.
        <Fact>
        Public Sub TasksMasterReport_ListsTheTasksDueOnTheDays()
            Using uow As New UnitOfWork(XpoDefault.DataLayer)
                ' Late is on the evening of the end day; the others below are Early on the start
                ' day, Open with no due date, Reply inside the range but an SMS reply, and After
                ' on the day past EndDate.
                Dim late As New Task(uow) With {.Message = "Late", .DateDue = #2024-05-02 18:00:00#}
                Dim early As New Task(uow) With {.Message = "Early", .DateDue = #2024-05-01 08:00:00#}
                Dim open As New Task(uow) With {.Message = "Open"}
                Dim reply As New Task(uow) With {.Message = "Reply", .DateDue = #2024-05-01 09:00:00#, .IsSMSReply = True}
                Dim after As New Task(uow) With {.Message = "After", .DateDue = #2024-05-03 08:00:00#}
                uow.CommitChanges()
            End Using
            StartDate = #2024-05-01#
            EndDate = #2024-05-02#
            ' EndDate is midnight, so Late at 18:00 is listed only if the end day is taken whole.
            Dim presenter As New TasksMasterReportPresenter(Me)
            presenter.GetTaskList()
            ' Exact order: Open, which has no due date, first, then Early and Late by due date;
            ' Reply and After are left out.
            Assert.Equal({"Open", "Early", "Late"}, Tasks.Cast(Of Task).Select(Function(t) t.Message).ToArray())

            ' The first task is Open, so the query below checks Open's Completed flag.
            Tasks.Cast(Of Task).First().Completed = True
            Assert.True(presenter.HasChanges())
            presenter.SaveChanges()
            Assert.True(CBool(Query("SELECT [Completed] FROM [Task] WHERE [Message] = 'Open'").Rows(0)(0)))
        End Sub

    End Class

End Namespace
