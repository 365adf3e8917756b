' Checks the solo data layer against SQL Server Compact. The constructor creates a solo database
' for each test. Tests seed rows either with raw INSERTs through the open connection or through
' typed datasets, read them back through the factory's adapters and readers, and assert on counts,
' keys and column values. The constructor must run before any adapter is requested, because it
' assigns the configuration provider carrying the connection string and the adapter factory on the
' types themselves. Saves that write to the audit log run in a second application domain through
' InProgramSettings, and Dispose closes the connection and deletes the database's directory after
' each test.
Imports System.Data.SqlServerCe
Imports System.IO
Imports Xunit
Imports vellaLix.MPBF
Imports vellaLix.MPBF.SQLCE

' The solo version's data layer (007, MPBFSQLCE) on the Deklarit stand-in, over a fresh solo database made
' from the shipped schema, with the adapters handed out by the factory the program registers.
Public Class SqlCeDataLayerTests
    Implements IDisposable

    ''' <summary>
    ''' Field initializers run before the constructor body, so the string exists before the database
    ''' is created from it. xUnit builds a new instance for each test, so NewConnectionString is
    ''' called again every time.
    ''' </summary>
    Private ReadOnly connectionString As String = SoloDatabase.NewConnectionString()
    ''' <summary>
    ''' Used only for the tests' own INSERTs and queries. The adapters are never handed this
    ''' connection.
    ''' </summary>
    Private ReadOnly con As New SqlCeConnection(connectionString)

    Public Sub New()
        ' The database file is built from the shipped schema before Open, because SQL Server
        ' Compact cannot open a file that doesn't exist yet.
        MPLicense.Config.CreateSoloDatabase(connectionString)
        con.Open()
        ' Provider and factory are assigned on the types, so they stay set for later tests in this
        ' domain. Each test reassigns them to reach its own database.
        Dim provider As New DefaultConfigurationProvider()
        provider.SetConnectionString(connectionString)
        Configuration.ConfigurationProvider = provider
        DataAdapterFactory.Provider = New SimpleDataAdapterFactory()
    End Sub

    ' Runs save in a domain whose settings are the program's .config (the audit log of a save reads the
    ' last user there), pointed at this test's database, handing it key.
    Private Sub InProgramSettings(ByVal save As CrossAppDomainDelegate, ByVal key As Guid)
        ' Starts from the settings file shipped beside the program's assembly, so the other domain
        ' sees the program's settings, including the last user's entry, with only the connection
        ' string changed.
        Dim settings As XElement = XElement.Load(GetType(vellaLix.UI.SplashForm).Assembly.Location & ".config")
        settings.<connectionStrings>.<add>.@connectionString = connectionString
        ' Written into the directory holding this test's database, taken from Data Source, so
        ' Dispose removes it together with the database.
        Dim configFile As String = Path.Combine(Path.GetDirectoryName(CStr(New System.Data.Common.DbConnectionStringBuilder() With {.ConnectionString = connectionString}("Data Source"))), "vellaLix.exe.config")
        settings.Save(configFile)
        ' ApplicationBase is this domain's so the same assemblies load there, and
        ' ConfigurationFile makes ConfigurationManager in the new domain read the rewritten
        ' settings.
        Dim setup As New AppDomainSetup() With {.ApplicationBase = AppDomain.CurrentDomain.BaseDirectory, .ConfigurationFile = configFile}
        Dim domain As AppDomain = AppDomain.CreateDomain("program", Nothing, setup)
        Try
            ' CrossAppDomainDelegate takes no arguments, so the key travels as domain data and the
            ' callback reads it back with GetData("key").
            domain.SetData("key", key)
            domain.DoCallBack(save)
        Finally
            ' Unloading in Finally drops the domain and its static state even when the save
            ' throws; nothing here catches the exception.
            AppDomain.Unload(domain)
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The connection is closed before the directory goes, since the open database file would
        ' block the delete.
        con.Close()
        Dim builder As New System.Data.Common.DbConnectionStringBuilder() With {.ConnectionString = connectionString}
        ' Deletes recursively the directory named by Data Source, taking the database and any
        ' settings file InProgramSettings wrote there.
        Directory.Delete(Path.GetDirectoryName(CStr(builder("Data Source"))), True)
    End Sub

    ''' <summary>
    ''' Fills a new dataset with every row of the table through a new adapter, so assertions see
    ''' what the database holds rather than the dataset that was saved.
    ''' </summary>
    Private Function Stored() As MaritalStatusDataSet
        Dim data As New MaritalStatusDataSet()
        Dim adapter As IMaritalStatusDataAdapter = DataAdapterFactory.GetMaritalStatusDataAdapter()
        adapter.Fill(data)
        Return data
    End Function

    <Fact>
    Public Sub ReaderOpensTheRowOfItsKey()
        Dim married As Guid = Guid.NewGuid()
        ' Two rows go in so the key filter has one to leave out; values follow the column order
        ' key, then name.
        SoloDatabase.Execute(con, "INSERT INTO [MaritalStatus] VALUES (?, ?)", Guid.NewGuid(), "Single")
        SoloDatabase.Execute(con, "INSERT INTO [MaritalStatus] VALUES (?, ?)", married, "Married")

        Dim reader As New MaritalStatusDataReader()
        Dim rows As IDataReader = reader.OpenByMaritalStatusGUID(married)
        Assert.True(rows.Read())
        ' Column 1 is the name because the key comes first, as in the INSERT; the second Read
        ' returning False shows only one row matched.
        Assert.Equal("Married", rows.GetString(1))
        Assert.False(rows.Read())
        reader.Close()
    End Sub

    <Fact>
    Public Sub AllReferrersCarryTheirAtapsCode()
        ' Only the key and code columns are given, and the code is read back by column name.
        SoloDatabase.Execute(con, "INSERT INTO [Referrers] ([ReferrerGUID], [ReferrerATAPSCode]) VALUES (?, ?)", Guid.NewGuid(), 7)
        Dim reader As New ReferrersDataReader()
        Dim rows As IDataReader = reader.Open()
        Assert.True(rows.Read())
        Assert.Equal(7, CInt(rows("ReferrerATAPSCode")))
        reader.Close()
    End Sub

    <Fact>
    Public Sub AddedRowsAreSavedAndFilledBack()
        Dim data As New MaritalStatusDataSet()
        ' The key is read off the new row before any save, so the dataset assigns it. The later
        ' lookup shows the save keeps that key.
        Dim married As Guid = data.MaritalStatus.AddMaritalStatusRow("Married").MaritalStatusGUID
        data.MaritalStatus.AddMaritalStatusRow("Single")
        Dim adapter As IMaritalStatusDataAdapter = DataAdapterFactory.GetMaritalStatusDataAdapter()
        adapter.Update(data)

        Dim one As New MaritalStatusDataSet()
        Assert.True(adapter.FillByMaritalStatusGUID(one, married))
        Assert.Equal("Married", one.MaritalStatus(0).MaritalStatus)
        Assert.Equal(married, one.MaritalStatus(0).MaritalStatusGUID)
        ' A full fill and GetRecordCount are two routes that must agree on 2.
        Assert.Equal(2, Stored().MaritalStatus.Count)
        Assert.Equal(2, adapter.GetRecordCount())
    End Sub

    <Fact>
    Public Sub ChangedAndDeletedRowsAreSaved()
        Dim widowed As Guid = Guid.NewGuid()
        Dim unmarried As Guid = Guid.NewGuid()
        SoloDatabase.Execute(con, "INSERT INTO [MaritalStatus] VALUES (?, ?)", widowed, "Widow")
        SoloDatabase.Execute(con, "INSERT INTO [MaritalStatus] VALUES (?, ?)", unmarried, "Single")
        Dim data As MaritalStatusDataSet = Stored()
        ' One row is changed and the other deleted in the same dataset, so a single Update has to
        ' send both an update and a delete.
        data.MaritalStatus.FindByMaritalStatusGUID(widowed).MaritalStatus = "Widowed"
        data.MaritalStatus.FindByMaritalStatusGUID(unmarried).Delete()
        Dim adapter As IMaritalStatusDataAdapter = DataAdapterFactory.GetMaritalStatusDataAdapter()
        adapter.Update(data)

        Dim saved As MaritalStatusDataSet = Stored()
        ' Only the changed row remains, carrying its new text.
        Assert.Equal(1, saved.MaritalStatus.Count)
        Assert.Equal("Widowed", saved.MaritalStatus(0).MaritalStatus)
    End Sub

    <Fact>
    Public Sub FillPageSkipsAndLimitsInKeyOrder()
        Dim keys As New List(Of Guid)
        For i As Integer = 1 To 5
            keys.Add(Guid.NewGuid())
            SoloDatabase.Execute(con, "INSERT INTO [MaritalStatus] VALUES (?, ?)", keys(i - 1), "Status " & i)
        Next
        ' Sorts keys by ordinal comparison of their string form, the order the test expects
        ' FillPage to follow. With five keys, FillPage(data, 1, 2) skips index 0 and returns
        ' indexes 1 and 2 in that order.
        keys.Sort(Function(a, b) String.CompareOrdinal(a.ToString(), b.ToString()))
        Dim data As New MaritalStatusDataSet()
        Dim adapter As IMaritalStatusDataAdapter = DataAdapterFactory.GetMaritalStatusDataAdapter()
        adapter.FillPage(data, 1, 2)

        Assert.Equal(2, data.MaritalStatus.Count)
        Assert.Equal(keys(1), data.MaritalStatus(0).MaritalStatusGUID)
        Assert.Equal(keys(2), data.MaritalStatus(1).MaritalStatusGUID)
    End Sub

    <Fact>
    Public Sub MissingKeyIsNotFound()
        Dim adapter As IMaritalStatusDataAdapter = DataAdapterFactory.GetMaritalStatusDataAdapter()
        Dim data As New MaritalStatusDataSet()
        ' An unknown key makes FillByMaritalStatusGUID return False. Fill with a key instead
        ' throws the adapter's not-found exception, whose message carries the table's readable
        ' name.
        Assert.False(adapter.FillByMaritalStatusGUID(data, Guid.NewGuid()))
        Dim refused = Assert.Throws(Of MaritalStatusDataAdapter.MaritalStatusNotFoundException)(Sub() adapter.Fill(data, Guid.NewGuid()))
        Assert.Contains("Marital Status", refused.Message)
    End Sub

    <Fact>
    Public Sub DuplicateKeyIsRefusedAndTheWholeSaveRolledBack()
        Dim married As Guid = Guid.NewGuid()
        SoloDatabase.Execute(con, "INSERT INTO [MaritalStatus] VALUES (?, ?)", married, "Married")
        Dim data As New MaritalStatusDataSet()
        ' The valid row comes first. The second row carries the key of the row already stored.
        data.MaritalStatus.AddMaritalStatusRow("Single")
        data.MaritalStatus.AddMaritalStatusRow("Married again").MaritalStatusGUID = married
        Dim adapter As IMaritalStatusDataAdapter = DataAdapterFactory.GetMaritalStatusDataAdapter()

        Assert.Throws(Of MaritalStatusDataAdapter.MaritalStatusDuplicateKeyException)(Sub() adapter.Update(data))
        Dim saved As MaritalStatusDataSet = Stored()
        ' Only the row stored beforehand remains, with its text, so the valid row added before the
        ' clash was not kept either.
        Assert.Equal(1, saved.MaritalStatus.Count)
        Assert.Equal("Married", saved.MaritalStatus(0).MaritalStatus)
    End Sub

    <Fact>
    Public Sub PlainDataSetIsRefusedAsNoDataSetToSave()
        ' Through the plain IDataAdapter interface, Update accepts any DataSet. One that isn't the
        ' adapter's typed dataset is refused with ArgumentException.
        Dim adapter As IDataAdapter = DataAdapterFactory.GetMaritalStatusDataAdapter()
        Assert.Throws(Of ArgumentException)(Sub() adapter.Update(New DataSet()))
    End Sub

    <Fact>
    Public Sub ContactTypesAreSavedBesideTheShippedOnesAndTheirKeysKept()
        Dim adapter As IContactTypesDataAdapter = DataAdapterFactory.GetContactTypesDataAdapter()
        Dim data As New ContactTypesDataSet()
        adapter.Fill(data)
        ' A fresh database already holds the shipped contact types, so the expected total is
        ' measured here rather than assumed.
        Dim shipped As Integer = data.ContactTypes.Count
        Dim fax As ContactTypesDataSet.ContactTypesRow = data.ContactTypes.NewContactTypesRow()
        ' Unlike marital status rows, the key is set by hand and must come back unchanged as 90.
        fax.ContactTypeID = 90
        fax.ContactType = "Fax"
        data.ContactTypes.AddContactTypesRow(fax)
        adapter.Update(data)

        Dim one As New ContactTypesDataSet()
        Assert.True(adapter.FillByContactTypeID(one, 90))
        Assert.Equal("Fax", one.ContactTypes(0).ContactType)
        Assert.Equal(shipped + 1, adapter.GetRecordCount())

        Dim again As New ContactTypesDataSet()
        Dim clash As ContactTypesDataSet.ContactTypesRow = again.ContactTypes.NewContactTypesRow()
        clash.ContactTypeID = 90
        clash.ContactType = "Telefax"
        again.ContactTypes.AddContactTypesRow(clash)
        ' A new dataset with the same key 90 clashes with the stored row and is refused as a
        ' duplicate.
        Assert.Throws(Of ContactTypesDataAdapter.ContactTypesDuplicateKeyException)(Sub() adapter.Update(again))
    End Sub

    <Fact>
    Public Sub ClientListKeepsTheEntryTypePractitionerAndLivingClientsAskedFor()
        Dim insert As String = "INSERT INTO [Client] ([ClientGUID], [FirstName], [LastName], [ClientEntryTypeID], [ClientPractitionerID], [Deceased]) VALUES (?, ?, ?, ?, ?, ?)"
        ' Three clients: entry type 1, practitioner 5, living; entry type 1, no practitioner,
        ' deceased; entry type 2, practitioner 7, living.
        SoloDatabase.Execute(con, insert, Guid.NewGuid(), "Ann", "Lee", 1, 5, False)
        SoloDatabase.Execute(con, insert, Guid.NewGuid(), "Bob", "Ray", 1, DBNull.Value, True)
        SoloDatabase.Execute(con, insert, Guid.NewGuid(), "Cy", "Orr", 2, 7, False)
        Dim adapter As IdpClientListDataAdapter = DataAdapterFactory.GetdpClientListDataAdapter()

        Dim living As New dpClientListDataSet()
        ' With the first Boolean False only the first client qualifies. Its list name is last
        ' name, comma, space, first name.
        adapter.Fill(living, 1, 5, False, False)
        Assert.Equal(1, living.Client.Count)
        Assert.Equal("Lee, Ann", living.Client(0).ClientLastFirstName)

        Dim all As New dpClientListDataSet()
        ' With True the deceased entry type 1 client joins, giving 2 even though it has no
        ' practitioner; the entry type 2 client stays out.
        adapter.Fill(all, 1, 5, True, False)
        Assert.Equal(2, all.Client.Count)
    End Sub

    ''' <summary>Ann, seen by the default user, and Bob, seen by a practitioner with no last name.</summary>
    Friend Shared Sub AddClientsSeenByTwoPractitioners(ByVal con As SqlCeConnection)
        Dim ann As Guid = Guid.NewGuid()
        Dim bob As Guid = Guid.NewGuid()
        SoloDatabase.Execute(con, "INSERT INTO [Users] ([UserID], [UserFirstname]) VALUES (2, ?)", "Solo")
        SoloDatabase.Execute(con, "INSERT INTO [Client] ([ClientGUID], [FirstName], [ClientEntryTypeID]) VALUES (?, ?, ?)", ann, "Ann", 1)
        SoloDatabase.Execute(con, "INSERT INTO [Client] ([ClientGUID], [FirstName], [ClientEntryTypeID]) VALUES (?, ?, ?)", bob, "Bob", 1)
        SoloDatabase.Execute(con, "INSERT INTO [Appointments] ([AppointmentGUID], [ClientGUID], [PractitionerID], [AppointmentDate]) VALUES (?, ?, ?, ?)", Guid.NewGuid(), ann, 1, #3/2/2026#)
        SoloDatabase.Execute(con, "INSERT INTO [Appointments] ([AppointmentGUID], [ClientGUID], [PractitionerID], [AppointmentDate]) VALUES (?, ?, ?, ?)", Guid.NewGuid(), bob, 2, #3/3/2026#)
    End Sub

    <Fact>
    Public Sub ClientExportNamesThePractitionerSeen()
        AddClientsSeenByTwoPractitioners(con)
        Dim adapter As dpClientExportDataAdapter = DirectCast(DataAdapterFactory.GetdpClientExportDataAdapter(), dpClientExportDataAdapter)
        ' Ordering by first name puts the client seen by practitioner 1 first and the one seen by
        ' practitioner 2 second, so the asserts can use fixed indexes.
        adapter.Order.Add(New dpClientExportDataAdapter.OrderAttribute(dpClientExportDataAdapter.Attribute.FirstName))
        Dim data As New dpClientExportDataSet()
        adapter.Fill(data, 1, Date.MinValue, Date.MinValue)
        ' Both date arguments are Date.MinValue. User 1's name comes from the fresh database,
        ' since the helper never inserts that user.
        Assert.Equal("Default User", data.Appointments(0).PractitionerFullName)
        ' Bob's practitioner has no last name, so Bob's row names no one rather than Ann's practitioner.
        Assert.Equal("", data.Appointments(1).PractitionerFullName)
    End Sub

    <Fact>
    Public Sub SmsResultsOfADayAreTheTextMessagesSentThatDay()
        Dim insert As String = "INSERT INTO [Contacts] ([ContactGUID], [ContactTypeID], [ContactDate], [MessageDetail]) VALUES (?, ?, ?, ?)"
        ' Two contacts of type 3 on consecutive days and one of type 2 on the first day.
        SoloDatabase.Execute(con, insert, Guid.NewGuid(), 3, #3/2/2026#, "Reminder for Tuesday")
        SoloDatabase.Execute(con, insert, Guid.NewGuid(), 3, #3/3/2026#, "Reminder for Wednesday")
        SoloDatabase.Execute(con, insert, Guid.NewGuid(), 2, #3/2/2026#, "An e-mail")
        Dim adapter As IdpSMSResultsDataAdapter = DataAdapterFactory.GetdpSMSResultsDataAdapter()

        Dim data As New ContactsDataSet()
        ' Filling for the first day, with Date.MinValue as the second date, keeps only the type 3
        ' contact of that day, dropping both the other day and the other type.
        adapter.Fill(data, #3/2/2026#, Date.MinValue)
        Assert.Equal(1, data.Contacts.Count)
        Assert.Equal("Reminder for Tuesday", data.Contacts(0).MessageDetail)
    End Sub

    <Fact>
    Public Sub PhonesOfAClientAreSavedChangedAndRemoved()
        Dim ann As Guid = Guid.NewGuid()
        Dim mobile As Guid = Guid.NewGuid()
        Dim adapter As IPhoneDataAdapter = DataAdapterFactory.GetPhoneDataAdapter()
        Dim data As New PhoneDataSet()
        ' Two phones for one client, one of them primary, and a third for another client, so the
        ' per-client count must be 2, not 3.
        data.Phone.AddPhoneRow(ann, mobile, "0400 000 000", "", True, "")
        data.Phone.AddPhoneRow(ann, mobile, "9555 1234", "12", False, "work")
        data.Phone.AddPhoneRow(Guid.NewGuid(), mobile, "9555 9999", "", True, "")
        adapter.Update(data)
        Assert.Equal(2, adapter.GetRecordCountByClientGUID(ann))

        Dim hers As New PhoneDataSet()
        adapter.FillByClientGUID(hers, ann)
        Assert.Equal(2, hers.Phone.Count)
        ' The rows are told apart by the PrimaryPhone flag rather than by position. The work
        ' number is then changed and the primary deleted in one save.
        Dim work As PhoneDataSet.PhoneRow = If(hers.Phone(0).PrimaryPhone, hers.Phone(1), hers.Phone(0))
        Dim primary As PhoneDataSet.PhoneRow = If(hers.Phone(0).PrimaryPhone, hers.Phone(0), hers.Phone(1))
        work.PhoneNo = "9555 4321"
        primary.Delete()
        adapter.Update(hers)

        Dim saved As New PhoneDataSet()
        adapter.FillByClientGUID(saved, ann)
        Assert.Equal(1, saved.Phone.Count)
        Assert.Equal("9555 4321", saved.Phone(0).PhoneNo)
        ' The extension stored at the first save survives the later change of number.
        Assert.Equal("12", saved.Phone(0).PhoneExtension)
    End Sub

    <Fact>
    Public Sub ClientHistoryOfAClientIsSavedWithAllItsColumns()
        Dim ann As Guid = Guid.NewGuid()
        ' The save runs in the program-settings domain because it writes to the audit log; the row
        ' is read back here through this domain's factory.
        InProgramSettings(AddressOf SaveClientHistory, ann)

        Dim saved As New ClientHistoryDataSet()
        DataAdapterFactory.GetClientHistoryDataAdapter().FillByClientGUID(saved, ann)
        Assert.Equal(1, saved.ClientHistory.Count)
        Assert.Equal("Allergic to penicillin", saved.ClientHistory(0).HText80)
        Assert.Equal(#3/2/2026#, saved.ClientHistory(0).HDate40)
    End Sub

    ''' <summary>
    ''' Runs inside the other domain, where fields set by this class's constructor don't exist.
    ''' </summary>
    Private Shared Sub SaveClientHistory()
        ' Each application domain has its own static fields, so the factory is assigned again
        ' here.
        DataAdapterFactory.Provider = New SimpleDataAdapterFactory()
        Dim data As New ClientHistoryDataSet()
        Dim history As ClientHistoryDataSet.ClientHistoryRow = data.ClientHistory.NewClientHistoryRow()
        history.ClientHistoryGUID = Guid.NewGuid()
        history.ClientGUID = CType(AppDomain.CurrentDomain.GetData("key"), Guid)
        history.HText80 = "Allergic to penicillin"
        history.HDate40 = #3/2/2026#
        data.ClientHistory.AddClientHistoryRow(history)
        DataAdapterFactory.GetClientHistoryDataAdapter().Update(data)
    End Sub

    <Fact>
    Public Sub ConsultationOfAnAppointmentIsSavedWithAllItsColumns()
        Dim visit As Guid = Guid.NewGuid()
        ' An appointment row with this key and a random client is stored first, so the
        ' consultation saved next refers to an existing appointment.
        SoloDatabase.Execute(con, "INSERT INTO [Appointments] ([AppointmentGUID], [ClientGUID]) VALUES (?, ?)", visit, Guid.NewGuid())
        InProgramSettings(AddressOf SaveConsultation, visit)

        Dim saved As New ConsultationDataSet()
        DataAdapterFactory.GetConsultationDataAdapter().FillByAppointmentGUID(saved, visit)
        Assert.Equal(1, saved.Consultation.Count)
        Assert.Equal("Review in two weeks", saved.Consultation(0).CText40)
        ' A text column and a Boolean column saved in the other domain must both come back.
        Assert.True(saved.Consultation(0).CBool140)
    End Sub

    Private Shared Sub SaveConsultation()
        DataAdapterFactory.Provider = New SimpleDataAdapterFactory()
        Dim data As New ConsultationDataSet()
        Dim consultation As ConsultationDataSet.ConsultationRow = data.Consultation.NewConsultationRow()
        consultation.ConsultationGUID = Guid.NewGuid()
        consultation.AppointmentGUID = CType(AppDomain.CurrentDomain.GetData("key"), Guid)
        consultation.CText40 = "Review in two weeks"
        consultation.CBool140 = True
        data.Consultation.AddConsultationRow(consultation)
        DataAdapterFactory.GetConsultationDataAdapter().Update(data)
    End Sub

    <Fact>
    Public Sub SaveInsideATransactionIsUndoneByItsRollback()
        Dim data As New MaritalStatusDataSet()
        data.MaritalStatus.AddMaritalStatusRow("Married")
        ' The Update runs inside the transaction's scope and is rolled back before the Using block
        ' ends, so Stored must find no rows.
        Using transaction As New DeklaritTransaction()
            DataAdapterFactory.GetMaritalStatusDataAdapter().Update(data)
            transaction.Rollback()
        End Using
        Assert.Equal(0, Stored().MaritalStatus.Count)
    End Sub

    ' A save is audited under user 1 while the last user's setting is present but empty.
    <Fact>
    Public Sub SaveWithAnEmptyLastUserIsAuditedUnderTheFirstUser()
        ' The key is random, because this test checks only the audit log, not the saved row.
        InProgramSettings(AddressOf SaveClientHistoryWithEmptyLastUser, Guid.NewGuid())

        ' The audit row written for the ClientHistory save must carry user 1.
        Assert.Equal(1, SoloDatabase.Query(con, "SELECT [AuditUserID] FROM [AuditLog] WHERE [AuditItem] = 'ClientHistory'").Rows(0)(0))
    End Sub

    Private Shared Sub SaveClientHistoryWithEmptyLastUser()
        ' Clears the LastUser value in the section ConfigurationManager holds in memory for this
        ' domain, so later reads there see the setting present but empty. The file on disk is not
        ' rewritten.
        CType(System.Configuration.ConfigurationManager.GetSection("userSettings/vellaLix.UI.My.MySettings"), System.Configuration.ClientSettingsSection).Settings.Get("LastUser").Value.ValueXml.InnerText = ""
        ' Reuses the ordinary client-history save, which also reassigns the factory in this
        ' domain.
        SaveClientHistory()
    End Sub

    <Fact>
    Public Sub AddressesOfAClientAreThatClientsAlone()
        Dim ann As Guid = Guid.NewGuid()
        Dim darwin As Guid = Guid.NewGuid()
        ' One postcode row is shared by two addresses, one for the client under test and one for
        ' another client.
        SoloDatabase.Execute(con, "INSERT INTO [Postcode] VALUES (?, ?, ?, ?)", darwin, "Darwin", "0800", 1)
        Dim insert As String = "INSERT INTO [Address] ([AddressGUID], [AddressLine1], [ClientGUID], [PostcodeGUID]) VALUES (?, ?, ?, ?)"
        SoloDatabase.Execute(con, insert, Guid.NewGuid(), "1 Smith St", ann, darwin)
        SoloDatabase.Execute(con, insert, Guid.NewGuid(), "2 Mitchell St", Guid.NewGuid(), darwin)
        Dim adapter As IdpClientAddressDataAdapter = DataAdapterFactory.GetdpClientAddressDataAdapter()

        Dim data As New dpClientAddressDataSet()
        ' Only that client's address may come back, and GetRecordCount with the same key must
        ' agree.
        adapter.Fill(data, ann)
        Assert.Equal(1, data.Address.Count)
        Assert.Equal("1 Smith St", data.Address(0).AddressLine1)
        Assert.Equal(1, adapter.GetRecordCount(ann))
        Dim reader As New dpClientAddressDataReader()
        Dim rows As IDataReader = reader.Open(ann)
        Assert.True(rows.Read())
        ' In the reader's rows the address line sits at column 5.
        Assert.Equal("1 Smith St", rows.GetString(5))
        Assert.False(rows.Read())
        reader.Close()
    End Sub

    <Fact>
    Public Sub InvoicesOfAClientAreThatClientsInvoicesAlone()
        Dim ann As Guid = Guid.NewGuid()
        Dim bob As Guid = Guid.NewGuid()
        SoloDatabase.Execute(con, "INSERT INTO [Client] ([ClientGUID]) VALUES (?)", ann)
        SoloDatabase.Execute(con, "INSERT INTO [Client] ([ClientGUID]) VALUES (?)", bob)
        Dim insert As String = "INSERT INTO [GeneralLedger] ([GLGUID], [ClientGUID], [GLID], [GLTransactionTypeID]) VALUES (?, ?, ?, ?)"
        ' The first client has GLID 11 of transaction type 2 and 12 of type 1; the second has 13
        ' of type 2. Filling for the first client and type 2 leaves only 11.
        SoloDatabase.Execute(con, insert, Guid.NewGuid(), ann, 11, 2)
        SoloDatabase.Execute(con, insert, Guid.NewGuid(), ann, 12, 1)
        SoloDatabase.Execute(con, insert, Guid.NewGuid(), bob, 13, 2)
        Dim adapter As IdpClientInvoicesDataAdapter = DataAdapterFactory.GetdpClientInvoicesDataAdapter()

        Dim data As New dpClientInvoicesDataSet()
        adapter.Fill(data, ann, 2)
        Assert.Equal(1, data.GeneralLedger.Count)
        Assert.Equal(11, data.GeneralLedger(0).GLID)
        Assert.Equal(1, adapter.GetRecordCount(ann, 2))
        Dim reader As New dpClientInvoicesDataReader()
        Dim rows As IDataReader = reader.Open(ann, 2)
        Assert.True(rows.Read())
        ' The reader's column 2 holds GLID, and a second Read returning False shows no other row
        ' matched.
        Assert.Equal(11, rows.GetInt32(2))
        Assert.False(rows.Read())
        reader.Close()
    End Sub

End Class
