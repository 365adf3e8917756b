' Tests of the XPO stand-in through the program's own persistent classes (MPBF/src/Data) on a
' fresh solo database made from the shipped schema (Config.CreateSoloDatabase) in a temporary folder.
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo
Imports System.Data.SqlServerCe
Imports vellaLix.Data
Imports Xunit

Namespace Xpo

    ''' <summary>
    ''' Tests in the XpoDefault collection run one at a time, because each replaces the process-wide
    ''' XpoDefault.DataLayer and Session.DefaultSession.
    ''' </summary>
    <Collection("XpoDefault")>
    Public Class XpoTests
        Implements IDisposable

        ''' <summary>
        ''' A GUID-named folder per test instance; the N format gives 32 hex digits with no dashes.
        ''' </summary>
        Private ReadOnly _folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "xpo-" & Guid.NewGuid().ToString("N"))
        ''' <summary>
        ''' A direct SQL CE connection, separate from XPO's data layer, that Run uses to seed rows
        ''' and to check what XPO actually stored.
        ''' </summary>
        Private ReadOnly _connection As SqlCeConnection

        Public Sub New()
            IO.Directory.CreateDirectory(_folder)
            Dim file As String = IO.Path.Combine(_folder, "vellaLix.sdf")
            ' Creates the database file from the program's schema with password x; XPO's
            ' connection string below is built from the same file and password.
            MPLicense.Config.CreateSoloDatabase("Data Source=" & file & ";Password=x")
            _connection = New SqlCeConnection("Data Source=" & file)
            _connection.Open()
            ' With AutoCreateOption.None, XPO works with the schema as created and adds no tables
            ' or columns of its own.
            XpoDefault.DataLayer = XpoDefault.GetDataLayer(DevExpress.Xpo.DB.MSSqlCEConnectionProvider.GetConnectionString(file, "x"), AutoCreateOption.None)
            ' Cleared so that no session left from an earlier test instance stays the default.
            Session.DefaultSession = Nothing
        End Sub

        ''' <summary>
        ''' Runs one statement on the direct connection and returns the first column of the first
        ''' row, or Nothing when there is none; it serves both checks and inserts.
        ''' </summary>
        Private Function Run(ByVal sql As String) As Object
            Using command As New SqlCeCommand(sql, _connection)
                Return command.ExecuteScalar()
            End Using
        End Function

        ''' <summary>
        ''' The data layer is dropped and the connection closed before the folder is deleted; an
        ''' IOException from a file still in use is swallowed, and the folder stays in temp.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            XpoDefault.DataLayer = Nothing
            _connection.Dispose()
            Try
                IO.Directory.Delete(_folder, True)
            Catch ex As IO.IOException
            End Try
        End Sub

        <Fact>
        Public Sub NoteIsCreatedFoundChangedAndDeleted()
            Dim key As Guid
            Using uow As New UnitOfWork(XpoDefault.DataLayer)
                ' NoteGUID is not set here; after the commit it is expected to hold a non-empty
                ' key.
                Dim note As New Notes(uow) With {.UserID = 3, .NoteText = "Call back", .NoteDate = #2024-05-06 09:30:00#, .SendAsPopup = True}
                ' Before CommitChanges the new note is the only pending save, and afterwards no
                ' saves remain.
                Assert.Equal(1, uow.GetObjectsToSave().Count)
                uow.CommitChanges()
                key = note.NoteGUID
                Assert.NotEqual(Guid.Empty, key)
                Assert.Equal(0, uow.GetObjectsToSave().Count)
            End Using
            ' These casts show how values are stored: the GUID as its text, the date with no
            ' fractional seconds, the Boolean as 1, and an unset acknowledgement time as NULL.
            Assert.Equal(key.ToString(), Run("SELECT CAST(NoteGUID AS TEXT) FROM Notes"))
            Assert.Equal("2024-05-06 09:30:00", Run("SELECT CAST(NoteDate AS TEXT) FROM Notes"))
            Assert.Equal(1L, Run("SELECT CAST(SendAsPopup AS INTEGER) FROM Notes"))
            Assert.Equal(DBNull.Value, Run("SELECT UserAcknowledgedTime FROM Notes"))

            Using uow As New UnitOfWork(XpoDefault.DataLayer)
                Dim byKey As Notes = uow.GetObjectByKey(Of Notes)(key)
                Assert.Equal("Call back", byKey.NoteText)
                ' A NULL column reads back as Date.MinValue rather than raising an error.
                Assert.Equal(Date.MinValue, byKey.UserAcknowledgedTime)
                ' The text is changed in the database only. FindObject must return the very
                ' instance already held by the session, now showing Moved, and an upper-case GUID
                ' string, the 1 for the Boolean and a date parameter must all match.
                Run("UPDATE Notes SET NoteText = 'Moved'")
                Assert.Same(byKey, uow.FindObject(Of Notes)(CriteriaOperator.Parse("NoteGUID = '" & key.ToString().ToUpper() & "' AND SendAsPopup = 1 AND NoteDate >= ?", #2024-05-06#)))
                Assert.Equal("Moved", byKey.NoteText)
                ' No note has UserID 4, so FindObject returns Nothing rather than throwing.
                Assert.Null(uow.FindObject(Of Notes)(New BinaryOperator("UserID", 4)))
                byKey.UserAcknowledged = True
                uow.CommitChanges()
            End Using
            Assert.Equal(1L, Run("SELECT CAST(UserAcknowledged AS INTEGER) FROM Notes"))

            Using uow As New UnitOfWork(XpoDefault.DataLayer)
                Dim list As New XPCollection(Of Notes)(uow)
                ' IsNull with one argument, compared with True, finds the acknowledged note whose
                ' time is still NULL; it must be the same instance as the first item of the
                ' collection made just before.
                Dim found As Notes = uow.FindObject(Of Notes)(CriteriaOperator.Parse("[UserAcknowledged] = True AND IsNull(UserAcknowledgedTime) = ?", True))
                Assert.Same(found, list(0))
                ' Deleting removes the object from the open collection at once and queues it as
                ' the only pending delete until the commit.
                uow.Delete(found)
                Assert.Equal(0, list.Count)
                Assert.Equal(1, uow.GetObjectsToDelete().Count)
                uow.CommitChanges()
            End Using
            Assert.Equal(0L, Run("SELECT COUNT(*) FROM Notes"))
        End Sub

        <Fact>
        Public Sub ObjectMadeWithoutASessionIsSavedAtOnceThroughTheDefaultSession()
            ' Made with no session, so Save writes straight through the default session, and an
            ' untyped XPCollection given only ObjectType returns that same instance.
            Dim note As New Notes() With {.NoteText = "Ring the lab"}
            note.Save()
            Assert.Equal("Ring the lab", Run("SELECT NoteText FROM Notes"))
            Dim designed As New XPCollection()
            designed.ObjectType = GetType(Notes)
            Assert.Same(note, designed(0))
        End Sub

        <Fact>
        Public Sub ClientCountsItsAppointmentsAndAuditsItsSaves()
            Dim key As Guid
            Using uow As New UnitOfWork(XpoDefault.DataLayer)
                ' ClientLastUpdatedBy 2 becomes the AuditUserID of the audit rows written at
                ' commit.
                Dim client As New Client(uow) With {.FirstName = "Ann", .LastName = "Lee", .ClientLastUpdatedBy = 2}
                For Each start As Date In {#2024-03-04 10:15:00#, #2024-01-02 09:00:00#, #2024-05-06 11:00:00#}
                    ' Only the May appointment is cancelled, so two of the three count as
                    ' attended, and the count already holds before the commit.
                    Dim appointment As New Appointments(uow) With {.AppointmentStartTime = start, .AppointmentCancelled = (start.Month = 5)}
                    appointment.Client = client
                Next
                Assert.Equal(2, client.AppointmentsAttended)
                uow.CommitChanges()
                key = client.ClientGUID
            End Using
            ' Exactly three insert rows for item Client and user 2 are expected from this one
            ' commit.
            Assert.Equal(3L, Run("SELECT COUNT(*) FROM AuditLog WHERE AuditAction = 'I' AND AuditItem = 'Client' AND AuditUserID = 2"))

            Using uow As New UnitOfWork(XpoDefault.DataLayer)
                Dim client As Client = uow.GetObjectByKey(Of Client)(key)
                Assert.Equal(2, client.AppointmentsAttended)
                ' The first and last dates are the earliest and latest start times with the time
                ' dropped, whatever order the appointments were added in; the cancelled May
                ' appointment still counts as the last.
                Assert.Equal(#2024-01-02#, client.FirstAppointmentDate)
                Assert.Equal(#2024-05-06#, client.LastAppointmentDate)
                ' The criteria reaches through the Client reference and compares the start time
                ' with a date string. Sorted descending, the May appointment comes first, and its
                ' Client is the instance loaded above.
                Dim later As New XPCollection(Of Appointments)(uow, CriteriaOperator.Parse("[Client].[FirstName] = ? AND AppointmentStartTime >= '2024-02-01'", "Ann"), New SortProperty("AppointmentStartTime", DevExpress.Xpo.DB.SortingDirection.Descending))
                Assert.Equal(2, later.Count)
                Assert.Equal(#2024-05-06 11:00:00#, later(0).AppointmentStartTime)
                Assert.Same(client, later(0).Client)
                client.LastName = "Lim"
                uow.CommitChanges()
            End Using
            Assert.Equal("Lim", Run("SELECT LastName FROM Client"))
            ' The rename writes exactly one update audit row naming the LastName field.
            Assert.Equal(1L, Run("SELECT COUNT(*) FROM AuditLog WHERE AuditAction = 'U' AND AuditFieldName = 'LastName'"))
        End Sub

        <Fact>
        Public Sub ClientPhonesAreFoundThroughTheGeneratedFieldsOperand()
            Using uow As New UnitOfWork(XpoDefault.DataLayer)
                Dim ann As New Client(uow) With {.FirstName = "Ann"}
                Dim bob As New Client(uow) With {.FirstName = "Bob"}
                For Each owner As Client In {ann, bob, ann}
                    ' Each number ends in its owner's first-name length, which is 3 for both
                    ' names; only the owners matter here: Ann has two phones and Bob one.
                    Dim phone As New Phone(uow) With {.PhoneNo = "0400 000 00" & owner.FirstName.Length}
                    phone.Client = owner
                Next
                uow.CommitChanges()
                ' Phone.Fields builds criteria operands: comparing Client with an object matches
                ' that client, and Client.FirstName reaches through the reference.
                Dim phones As New XPCollection(Of Phone)(uow, Phone.Fields.Client = ann)
                Assert.Equal(2, phones.Count)
                Assert.Equal(1, New XPCollection(Of Phone)(uow, Phone.Fields.Client.FirstName = "Bob").Count)
            End Using
        End Sub

        <Fact>
        Public Sub ClientListSortsByTheComputedLastFirstName()
            Using uow As New UnitOfWork(XpoDefault.DataLayer)
                For Each name As String() In {New String() {"Ann", "Young"}, New String() {"Bob", "Adams"}, New String() {"Cy", "Moss"}}
                    Dim client As New Client(uow) With {.FirstName = name(0), .LastName = name(1)}
                Next
                uow.CommitChanges()
            End Using
            Dim clients As New XPCollection(Of Client)(New UnitOfWork(XpoDefault.DataLayer))
            ' Sorting by the computed ClientLastFirstName and keeping the top 2 gives Adams, then
            ' Moss; Young is left out.
            clients.Sorting.Add(New SortProperty("ClientLastFirstName", DevExpress.Xpo.DB.SortingDirection.Ascending))
            clients.TopReturnedObjects = 2
            Assert.Equal({"Adams", "Moss"}, clients.Select(Function(client) client.LastName).ToArray())
        End Sub

        <Fact>
        Public Sub ClientListGivenZeroEntryTypeAndPractitionerDoesNotFilter()
            Using uow As New UnitOfWork(XpoDefault.DataLayer)
                Dim client As New Client(uow) With {.FirstName = "Ann", .LastName = "Lee", .ClientEntryTypeID = 1, .ClientPractitionerID = 2}
                uow.CommitChanges()
            End Using
            ' Zero for entry type and practitioner means no filter, so the client with entry type
            ' 1 and practitioner 2 is still listed.
            Assert.Equal({"Lee"}, Client.GetClientList(0, 0).Select(Function(client) client.LastName).ToArray())
        End Sub

        <Fact>
        Public Sub PractitionerAppointmentsViewNamesTheClientsInItsWindow()
            Using uow As New UnitOfWork(XpoDefault.DataLayer)
                Dim client As New Client(uow) With {.FirstName = "Ann", .LastName = "Lee"}
                ' Three appointments for practitioner 1 at 9:00, two days back, three days ahead
                ' and thirty days ahead. The view built with 7 and 14 is expected to return two of
                ' them and to name the client first name first.
                For Each days As Integer In {-2, 3, 30}
                    Dim appointment As New Appointments(uow) With {.AppointmentStartTime = Today.AddDays(days).AddHours(9), .PractitionerID = 1}
                    appointment.Client = client
                Next
                uow.CommitChanges()
            End Using
            Dim view As XPView = vwUserAppointments.GetList(1, 7, 14)
            Assert.Equal(2, view.Count)
            Assert.Equal("Ann Lee", view(0)("ClientFirstLastName"))
        End Sub

        <Fact>
        Public Sub UserListIsAViewOfEnabledUsersSortedByFullName()
            ' The fresh database already holds a user shown as Default User. Bob is disabled, so
            ' three enabled users remain, sorted Anna Young, Default User, Zoe Adams, and column 0
            ' of the last row is Zoe's UserID 2.
            Run("INSERT INTO Users (UserID, UserFirstname, UserLastName, UserEnabled) VALUES (2, 'Zoe', 'Adams', 1), (3, 'Anna', 'Young', 1), (4, 'Bob', 'Gone', 0)")
            Dim list As XPView = vwUsers.GetList()
            Assert.Equal(3, list.Count)
            Assert.Equal("Anna Young", list(0)("UserFirstLastName"))
            Assert.Equal("Default User", list(1)("UserFirstLastName"))
            Assert.Equal(2, list(2)(0))
        End Sub

        <Fact>
        Public Sub CYBOCSViewHoldsTheScoresOfTheClientsConsultations()
            Dim client As New Guid("2c3d4e5f-0000-4000-8000-000000000001"), appointment As New Guid("2c3d4e5f-0000-4000-8000-000000000002")
            ' Two appointments, only the first belonging to this client, each with one
            ' consultation; the view returns just the row with score 12, read back as a Decimal.
            Run("INSERT INTO Appointments (AppointmentGUID, ClientGUID) VALUES ('2c3d4e5f-0000-4000-8000-000000000002', '2c3d4e5f-0000-4000-8000-000000000001'), ('2c3d4e5f-0000-4000-8000-000000000003', '2c3d4e5f-0000-4000-8000-000000000009')")
            Run("INSERT INTO Consultation (ConsultationGUID, AppointmentGUID, CNumeric67) VALUES ('2c3d4e5f-0000-4000-8000-000000000004', '2c3d4e5f-0000-4000-8000-000000000002', 12), ('2c3d4e5f-0000-4000-8000-000000000005', '2c3d4e5f-0000-4000-8000-000000000003', 30)")
            Dim view As XPView = vwCYBOCS.GetByClientGUID(client)
            Assert.Equal(1, view.Count)
            Assert.Equal(New Object() {appointment, client, 12D}, New Object() {view(0)("AppointmentGUID"), view(0)("ClientGUID"), view(0)("CNumeric67")})
        End Sub

        <Fact>
        Public Sub ChangingAStoredUserGivesThemOneCalendar()
            Run("INSERT INTO Users (UserID, UserFirstname, UserLastName, UserEnabled) VALUES (5, 'Zoe', 'Adams', 1)")
            Using uow As New UnitOfWork(XpoDefault.DataLayer)
                ' The names are changed but never committed, yet one calendar row with UserID and
                ' PractitionerID both 5 is expected; setting two names must not make two rows.
                Dim user As Users = uow.GetObjectByKey(Of Users)(5)
                user.UserLastName = "Brown"
                user.UserFirstname = "Zoey"
            End Using
            Assert.Equal(1L, Run("SELECT COUNT(*) FROM CalendarVisibility WHERE UserID = 5 AND PractitionerID = 5 AND ShowCalendar = 1"))
        End Sub

        <Fact>
        Public Sub ClientSavedAgainInTheSameSessionAuditsOnlyTheNewChange()
            Using uow As New UnitOfWork(XpoDefault.DataLayer)
                Dim client As New Client(uow) With {.FirstName = "Ann", .LastName = "Lee"}
                ' Two commits in one unit of work give three audit rows in total; the second
                ' commit adds only the LastName update to Lim and does not repeat the insert.
                uow.CommitChanges()
                client.LastName = "Lim"
                uow.CommitChanges()
            End Using
            Assert.Equal(3L, Run("SELECT COUNT(*) FROM AuditLog"))
            Assert.Equal(1L, Run("SELECT COUNT(*) FROM AuditLog WHERE AuditAction = 'U' AND AuditFieldName = 'LastName' AND AuditCurrValue = 'Lim'"))
        End Sub

        <Fact>
        Public Sub ClientWithoutABirthDateHasNoAge()
            ' Inserted with no birth date; the age and the year, month and day of birth must all
            ' read as 0.
            Run("INSERT INTO Client (ClientGUID, FirstName) VALUES ('5a0c8e1e-3f2b-4c6d-9e7f-0a1b2c3d4e5f', 'Ann')")
            Using uow As New UnitOfWork(XpoDefault.DataLayer)
                Dim client As Client = uow.GetObjectByKey(Of Client)(New Guid("5a0c8e1e-3f2b-4c6d-9e7f-0a1b2c3d4e5f"))
                Assert.Equal(New Long() {0, 0, 0, 0}, New Long() {client.ClientAge, client.DOBYear, client.DOBMonth, client.DOBDay})
            End Using
        End Sub

        <Fact>
        Public Sub NumberedRowsMadeTogetherBeforeACommitGetTheirOwnNumbers()
            Using uow As New UnitOfWork(XpoDefault.DataLayer)
                ' Two new rows of each numbered type, saved in one commit, must get consecutive
                ' IDs rather than sharing one.
                Dim permissions As Permissions() = {New Permissions(uow) With {.Description = "Invoices"}, New Permissions(uow) With {.Description = "Reports"}}
                Dim regions As StateRegion() = {New StateRegion(uow) With {.StateRegion = "North"}, New StateRegion(uow) With {.StateRegion = "South"}}
                Dim rows As UserPermissions() = {New UserPermissions(uow), New UserPermissions(uow)}
                uow.CommitChanges()
                Assert.Equal(permissions(0).ID + 1, permissions(1).ID)
                Assert.Equal(regions(0).StateID + 1, regions(1).StateID)
                Assert.Equal(rows(0).ID + 1, rows(1).ID)
            End Using
        End Sub

        <Fact>
        Public Sub EditsOfLoadedRowsAreSaved()
            Dim medication As New Guid("1b2c3d4e-0000-4000-8000-000000000001"), item As New Guid("1b2c3d4e-0000-4000-8000-000000000002")
            Dim expense As New Guid("1b2c3d4e-0000-4000-8000-000000000003"), list As New Guid("1b2c3d4e-0000-4000-8000-000000000004")
            ' The rows are seeded through SQL, so XPO loads them as existing objects; the edits
            ' then go through its update path, and SQL checks the result, including the
            ' integer-keyed Layout row.
            Run("INSERT INTO ClientMedications (ClientMedicationGUID, MedicationCurrent, MedicationPast) VALUES ('1b2c3d4e-0000-4000-8000-000000000001', 0, 0)")
            Run("INSERT INTO CustomListItem (CustomListItemGUID, ItemName) VALUES ('1b2c3d4e-0000-4000-8000-000000000002', 'Red')")
            Run("INSERT INTO Expenses (ExpenseGUID, TotalAmount, GSTAmount) VALUES ('1b2c3d4e-0000-4000-8000-000000000003', 11, 0)")
            Run("INSERT INTO Layout (LayoutID, LayoutDetails) VALUES (1, 'old')")
            Using uow As New UnitOfWork(XpoDefault.DataLayer)
                Dim taken As ClientMedications = uow.GetObjectByKey(Of ClientMedications)(medication)
                taken.MedicationCurrent = True
                taken.MedicationPast = True
                taken.MedicationPastDate = #2024-02-03#
                Dim listItem As CustomListItem = uow.GetObjectByKey(Of CustomListItem)(item)
                listItem.ItemName = "Blue"
                listItem.CustomListGUID = list
                ' GST goes from 0 to 1, which the cast below reads back as 1.
                uow.GetObjectByKey(Of Expenses)(expense).GSTAmount = 1D
                uow.GetObjectByKey(Of Layout)(1).LayoutDetails = "new"
                uow.CommitChanges()
            End Using
            Assert.Equal(1L, Run("SELECT COUNT(*) FROM ClientMedications WHERE MedicationCurrent = 1 AND MedicationPast = 1 AND CAST(MedicationPastDate AS TEXT) = '2024-02-03 00:00:00'"))
            Assert.Equal(1L, Run("SELECT COUNT(*) FROM CustomListItem WHERE ItemName = 'Blue' AND CAST(CustomListGUID AS TEXT) = '1b2c3d4e-0000-4000-8000-000000000004'"))
            Assert.Equal(1L, Run("SELECT CAST(GSTAmount AS INTEGER) FROM Expenses"))
            Assert.Equal("new", Run("SELECT LayoutDetails FROM Layout"))
        End Sub
    End Class
End Namespace
