' Tests of the XPO stand-in through the program's own persistent classes (001_vellaLix/src/Data) on a
' fresh SQLite database in a temporary folder.
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo
Imports System.Data.SqlServerCe
Imports vellaLix.Data
Imports Xunit

Namespace Xpo

    <Collection("XpoDefault")>
    Public Class XpoTests
        Implements IDisposable

        Private ReadOnly _folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "xpo-" & Guid.NewGuid().ToString("N"))
        Private ReadOnly _connection As SqlCeConnection

        Public Sub New()
            IO.Directory.CreateDirectory(_folder)
            Dim file As String = IO.Path.Combine(_folder, "solo.sdf")
            _connection = New SqlCeConnection("Data Source=" & file)
            _connection.Open()
            Run("CREATE TABLE Notes (NoteGUID TEXT PRIMARY KEY, UserID INTEGER, NoteText TEXT, NoteCreated TEXT, IsPublic INTEGER, NoteDate TEXT, SendToUserID INTEGER, SendAsPopup INTEGER, UserAcknowledged INTEGER, UserAcknowledgedTime TEXT)")
            Run("CREATE TABLE Medications (MedicationGUID TEXT PRIMARY KEY, Medication TEXT)")
            Run("CREATE TABLE ClientMedications (ClientMedicationGUID TEXT PRIMARY KEY, MedicationGUID TEXT, MedicationNotes TEXT, ClientGUID TEXT, MedicationCurrent INTEGER, MedicationPast INTEGER, MedicationPastDate TEXT)")
            XpoDefault.DataLayer = XpoDefault.GetDataLayer(DevExpress.Xpo.DB.MSSqlCEConnectionProvider.GetConnectionString(file, ""), AutoCreateOption.None)
            Session.DefaultSession = Nothing
        End Sub

        Private Function Run(ByVal sql As String) As Object
            Using command As New SqlCeCommand(sql, _connection)
                Return command.ExecuteScalar()
            End Using
        End Function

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
                Dim note As New Notes(uow) With {.UserID = 3, .NoteText = "Call back", .NoteDate = #2024-05-06 09:30:00#, .SendAsPopup = True}
                Assert.Equal(1, uow.GetObjectsToSave().Count)
                uow.CommitChanges()
                key = note.NoteGUID
                Assert.NotEqual(Guid.Empty, key)
                Assert.Equal(0, uow.GetObjectsToSave().Count)
            End Using
            Assert.Equal(key.ToString(), Run("SELECT NoteGUID FROM Notes"))
            Assert.Equal("2024-05-06 09:30:00", Run("SELECT NoteDate FROM Notes"))
            Assert.Equal(1L, Run("SELECT SendAsPopup FROM Notes"))
            Assert.Equal(DBNull.Value, Run("SELECT UserAcknowledgedTime FROM Notes"))

            Using uow As New UnitOfWork(XpoDefault.DataLayer)
                Dim byKey As Notes = uow.GetObjectByKey(Of Notes)(key)
                Assert.Equal("Call back", byKey.NoteText)
                Assert.Equal(Date.MinValue, byKey.UserAcknowledgedTime)
                Assert.Same(byKey, uow.FindObject(Of Notes)(CriteriaOperator.Parse("NoteGUID = '" & key.ToString().ToUpper() & "' AND SendAsPopup = 1 AND NoteDate >= ?", #2024-05-06#)))
                Assert.Null(uow.FindObject(Of Notes)(New BinaryOperator("UserID", 4)))
                byKey.UserAcknowledged = True
                uow.CommitChanges()
            End Using
            Assert.Equal(1L, Run("SELECT UserAcknowledged FROM Notes"))

            Using uow As New UnitOfWork(XpoDefault.DataLayer)
                Dim list As New XPCollection(Of Notes)(uow)
                Dim found As Notes = uow.FindObject(Of Notes)(CriteriaOperator.Parse("[UserAcknowledged] = True AND IsNull(UserAcknowledgedTime) = ?", True))
                Assert.Same(found, list(0))
                uow.Delete(found)
                Assert.Equal(0, list.Count)
                Assert.Equal(1, uow.GetObjectsToDelete().Count)
                uow.CommitChanges()
            End Using
            Assert.Equal(0L, Run("SELECT COUNT(*) FROM Notes"))
        End Sub

        <Fact>
        Public Sub AssociationCollectionLoadsItemsAndAggregates()
            Dim aspirin As Guid = Guid.NewGuid()
            Run("INSERT INTO Medications VALUES ('" & aspirin.ToString() & "', 'Aspirin')")
            Using uow As New UnitOfWork(XpoDefault.DataLayer)
                Dim medication As Medications = uow.GetObjectByKey(Of Medications)(aspirin)
                For Each current As Boolean In {True, False, True}
                    Dim item As New ClientMedications(uow) With {.MedicationCurrent = current, .MedicationNotes = If(current, "daily", "stopped")}
                    item.Medications = medication
                Next
                Assert.Equal(3, medication.ClientMedications.Count)
                uow.CommitChanges()
            End Using
            Using uow As New UnitOfWork(XpoDefault.DataLayer)
                Dim medication As Medications = uow.FindObject(Of Medications)(CriteriaOperator.Parse("Medication = ?", "Aspirin"))
                Assert.Equal(aspirin, medication.MedicationGUID)
                Assert.Equal(3, medication.ClientMedications.Count)
                Assert.Same(medication, medication.ClientMedications(0).Medications)
                Assert.Equal(2, medication.Evaluate(New AggregateOperand("ClientMedications", Aggregate.Count, CriteriaOperator.Parse("MedicationCurrent = True"))))
                Dim current As New XPCollection(Of ClientMedications)(uow, CriteriaOperator.Parse("Medications.Medication = 'Aspirin' AND MedicationCurrent = 1"))
                Assert.Equal(2, current.Count)
            End Using
        End Sub

        <Fact>
        Public Sub UserListIsAViewOfEnabledUsersSortedByFullName()
            Run("CREATE TABLE Users (UserID int PRIMARY KEY, UserFirstname nvarchar(40), UserLastName nvarchar(40), UserEnabled bit)")
            Run("INSERT INTO Users VALUES (1, 'Zoe', 'Adams', 1), (2, 'Anna', 'Young', 1), (3, 'Bob', 'Gone', 0)")
            Dim list As XPView = vwUsers.GetList()
            Assert.Equal(2, list.Count)
            Assert.Equal("Anna Young", list(0)("UserFirstLastName"))
            Assert.Equal(1, list(1)(0))
        End Sub
    End Class
End Namespace
