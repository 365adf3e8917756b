' The presenters and helpers (006) that work through the program's data settings (Config, the data
' adapters the .config names), on a fresh solo database that the program's .config names, in a domain of
' their own as the start tests do.
Imports System.IO
Imports Xunit

Namespace Presenters

    ''' <summary>
    ''' Runs each test body inside a separate AppDomain whose configuration file is a copy of the
    ''' program's .config. The copy points the connection string at a new solo database in a temp
    ''' folder and points the MPLicense setting at a fresh HKCU registry key. InProgramSettings
    ''' builds that domain, passes the database path and key in as domain data, runs the Shared
    ''' body, and fails the test unless the body handed back an empty failure text. Every body
    ''' starts with Connect, which writes registry values and runs the program's data start-up, then
    ''' seeds rows with plain SQL before using the presenter. The private view classes implement
    ''' presenter interfaces with properties the bodies read back.
    ''' </summary>
    Public Class ProgramDataPresenterTests

        ''' <summary>
        ''' The UI assembly's path; the .config beside it is the template each test's settings are
        ''' built from.
        ''' </summary>
        Private Shared ReadOnly ProgramPath As String = GetType(vellaLix.UI.SplashForm).Assembly.Location
        ''' <summary>
        ''' Each run adds a subkey named after its temp folder under this root; ForgetSettings
        ''' deletes it.
        ''' </summary>
        Private Const RegistryRoot As String = "Software\symeLin\vellaLix.Tests.Presenters"

        ' Runs check in a domain whose settings are the program's, pointed at a new solo database.
        Private Shared Sub InProgramSettings(ByVal check As CrossAppDomainDelegate)
            ' Random folder holding the rewritten config, the database and anything a body writes,
            ' such as exports and backups; all of it is deleted at the end.
            Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
            Directory.CreateDirectory(folder)
            Dim configFile As String = Path.Combine(folder, "vellaLix.exe.config")
            Dim settings As XElement = XElement.Load(ProgramPath & ".config")
            ' Points the program's connection string at vellaLix.sdf inside the new folder.
            settings.<connectionStrings>.<add>.@connectionString = "Data Source=" & Path.Combine(folder, "vellaLix.sdf")
            Dim registryKey As String = RegistryRoot & "\" & Path.GetFileName(folder)
            ' The MPLicense setting becomes the HKCU path of a per-run key, so settings read and
            ' written inside the domain land there.
            settings.<MPLicense.My.MySettings>.<setting>.<value>.Value = "HKEY_CURRENT_USER\" & registryKey
            settings.Save(configFile)
            ' The domain loads assemblies from the test folder but reads the rewritten config, so
            ' static program state starts fresh in it and is discarded when it unloads.
            Dim domain As AppDomain = AppDomain.CreateDomain("presenters", Nothing, New AppDomainSetup() With {.ApplicationBase = AppDomain.CurrentDomain.BaseDirectory, .ConfigurationFile = configFile})
            Try
                ' Domain data is the only way to pass values to the bodies, because a
                ' CrossAppDomainDelegate takes no arguments.
                domain.SetData("database", Path.Combine(folder, "vellaLix.sdf"))
                domain.SetData("registry", registryKey)
                ' Asserts inside the body throw in the other domain, so each body catches every
                ' exception and stores its text as "failure" instead.
                domain.DoCallBack(check)
                ' An empty string means the body finished; otherwise the assert shows the full
                ' exception text from the domain.
                Assert.Equal("", domain.GetData("failure"))
            Finally
                ' The settings are taken out of the registry inside the domain, whose registry keys
                ' would otherwise still write them back when the domain goes.
                domain.DoCallBack(AddressOf ForgetSettings)
                ' Unloading discards the domain's statics before the folder with the database and
                ' config is deleted.
                AppDomain.Unload(domain)
                Directory.Delete(folder, True)
            End Try
        End Sub

        ''' <summary>
        ''' Runs inside the test domain, where the registry key path was stored as domain data.
        ''' </summary>
        Private Shared Sub ForgetSettings()
            ' The False argument means nothing is thrown when the key was never created.
            Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(CStr(AppDomain.CurrentDomain.GetData("registry")), False)
        End Sub

        ''' <summary>
        ''' Points the program at the run's database through the registry, then runs its data
        ''' start-up.
        ''' </summary>
        Private Shared Sub Connect()
            ' Written to the user key that Config now resolves from the rewritten config, marking
            ' this as not the network version.
            Microsoft.Win32.Registry.SetValue(MPLicense.Config.RegistryBase_User, MPLicense.Config.gk_IsNetworkVersion, "False")
            ' The key's default value, named by the empty string, holds the database file path.
            Microsoft.Win32.Registry.SetValue(MPLicense.Config.RegistryBase_User, "", AppDomain.CurrentDomain.GetData("database"))
            ' The registry values above are written before ConnectData runs, so they are there
            ' when it starts; RegisterDataFactories follows it.
            vellaLix.UI.My.MyApplication.ConnectData()
            vellaLix.UI.My.MyApplication.RegisterDataFactories()
        End Sub

        ''' <summary>
        ''' Seeds rows with plain SQL outside XPO and the program's adapters, opening a new
        ''' connection per statement to the path in domain data.
        ''' </summary>
        Private Shared Sub Execute(ByVal sql As String)
            Using con As New System.Data.SqlServerCe.SqlCeConnection("Data Source=" & CStr(AppDomain.CurrentDomain.GetData("database")))
                con.Open()
                Using command As New System.Data.SqlServerCe.SqlCeCommand(sql, con)
                    command.ExecuteNonQuery()
                End Using
            End Using
        End Sub

        ' Past appointments of clients that no invoice item names are listed, newest first, with
        ' the client's and the practitioner's names joined.
        <Fact>
        Public Sub AppointmentsNotInvoiced_ListsThePastAppointmentsNoInvoiceNames()
            ' Each Fact passes a Shared body so the delegate carries no test instance across the
            ' domain boundary.
            InProgramSettings(AddressOf AppointmentsNotInvoiced)
        End Sub

        Private Shared Sub AppointmentsNotInvoiced()
            ' Starts empty; any exception below, assert failures included, replaces it, and it is
            ' handed back as the last step.
            Dim failure As String = ""
            Try
                Connect()
                ' One client with three appointments: a past one, a later past one that an invoice
                ' item names, and one far in the future.
                Execute("INSERT INTO Client (ClientGUID, FirstName, LastName, ClientEntryTypeID) VALUES ('3f2504e0-4f89-11d3-9a0c-0305e82c3301', 'Ann', 'Lee', 1)")
                Execute("INSERT INTO Appointments (AppointmentGUID, AppointmentDate, ClientGUID, PractitionerID, AppointmentCancelled) VALUES ('3f2504e0-4f89-11d3-9a0c-0305e82c3311', '2024-03-01 09:00:00', '3f2504e0-4f89-11d3-9a0c-0305e82c3301', 1, 0)")
                Execute("INSERT INTO Appointments (AppointmentGUID, AppointmentDate, ClientGUID, PractitionerID, AppointmentCancelled) VALUES ('3f2504e0-4f89-11d3-9a0c-0305e82c3312', '2024-04-01 09:00:00', '3f2504e0-4f89-11d3-9a0c-0305e82c3301', 1, 0)")
                Execute("INSERT INTO Appointments (AppointmentGUID, AppointmentDate, ClientGUID, PractitionerID, AppointmentCancelled) VALUES ('3f2504e0-4f89-11d3-9a0c-0305e82c3313', '2099-01-01 09:00:00', '3f2504e0-4f89-11d3-9a0c-0305e82c3301', 1, 0)")
                ' The invoice item names only the second appointment through
                ' InvoiceItemAppointmentGUID, which takes that one off the list.
                Execute("INSERT INTO InvoicesItems (InvoiceItemGUID, InvoiceItemAppointmentGUID) VALUES ('3f2504e0-4f89-11d3-9a0c-0305e82c3321', '3f2504e0-4f89-11d3-9a0c-0305e82c3312')")

                Dim list As DataTable = New vellaLix.MPPresenter.AppointmentsNotInvoicedPresenter().GetAppointmentsNotInvoiced()
                ' Exactly one row: the uninvoiced past appointment; the invoiced one and the
                ' future one are both excluded.
                Dim row As DataRow = Assert.Single(list.Rows.Cast(Of DataRow))
                Assert.Equal(New Guid("3f2504e0-4f89-11d3-9a0c-0305e82c3311"), row("AppointmentGUID"))
                ' Client names are joined both ways, first last and last, first; the practitioner
                ' is user 1 of the fresh database, Default User.
                Assert.Equal("Ann Lee", row("ClientFirstLastName"))
                Assert.Equal("Lee, Ann", row("ClientLastFirstName"))
                Assert.Equal("Default User", row("PractitionerFullName"))
            Catch ex As Exception
                failure = ex.ToString()
            End Try
            ' Set on every path, since the outer assert compares it with an empty string.
            AppDomain.CurrentDomain.SetData("failure", failure)
        End Sub

        ' The refresh check reads when the appointments last changed, all of them or one.
        <Fact>
        Public Sub ClientState_ReadsWhenTheAppointmentsLastChanged()
            InProgramSettings(AddressOf LastAppointmentUpdate)
        End Sub

        Private Shared Sub LastAppointmentUpdate()
            Dim failure As String = ""
            Try
                Connect()
                ' With no appointments at all the time reads as Date.MinValue instead of raising.
                Assert.Equal(Date.MinValue, vellaLix.MPPresenter.ClientState.getLastAppointmentUpdateTime())
                Execute("INSERT INTO Appointments (AppointmentGUID, AppointmentLastUpdated) VALUES ('3f2504e0-4f89-11d3-9a0c-0305e82c3311', '2024-03-01 09:15:00')")
                Execute("INSERT INTO Appointments (AppointmentGUID, AppointmentLastUpdated) VALUES ('3f2504e0-4f89-11d3-9a0c-0305e82c3312', '2024-05-02 10:30:00')")
                ' With no argument the latest AppointmentLastUpdated over all rows wins, here the
                ' second appointment's.
                Assert.Equal(#2024-05-02 10:30:00#, vellaLix.MPPresenter.ClientState.getLastAppointmentUpdateTime())
                ' With a GUID only that appointment's time counts, here the earlier one.
                Assert.Equal(#2024-03-01 09:15:00#, vellaLix.MPPresenter.ClientState.getLastAppointmentUpdateTime(New Guid("3f2504e0-4f89-11d3-9a0c-0305e82c3311")))
            Catch ex As Exception
                failure = ex.ToString()
            End Try
            AppDomain.CurrentDomain.SetData("failure", failure)
        End Sub

        ' Finding a client by any part of the name, ID or phone lists each matching client once,
        ' with the phone number without its spaces.
        <Fact>
        Public Sub FindClient_ListsEachClientMatchingTheText()
            InProgramSettings(AddressOf FindClient)
        End Sub

        Private Shared Sub FindClient()
            Dim failure As String = ""
            Try
                Connect()
                Execute("INSERT INTO Client (ClientGUID, FirstName, LastName, FriendlyClientID, ClientEntryTypeID) VALUES ('3f2504e0-4f89-11d3-9a0c-0305e82c3301', 'Ann', 'Lee', 'MP_00001', 1)")
                Execute("INSERT INTO Client (ClientGUID, FirstName, LastName, FriendlyClientID, ClientEntryTypeID) VALUES ('3f2504e0-4f89-11d3-9a0c-0305e82c3302', 'Bob', 'Stone', 'MP_00002', 1)")
                ' Only Ann has a phone, stored with spaces.
                Execute("INSERT INTO Phone (PhoneGUID, ClientGUID, PrimaryPhone, PhoneNo) VALUES ('3f2504e0-4f89-11d3-9a0c-0305e82c3321', '3f2504e0-4f89-11d3-9a0c-0305e82c3301', 1, '0412 345 678')")
                ' Built with no view; the search methods return their DataTables directly.
                Dim presenter As New vellaLix.MPPresenter.ClientSearchPresenterNew(Nothing, vellaLix.MPPresenter.ClientSearchPresenterNew.SearchByOption.All, "")
                ' Each search below takes this settings object, its VersionType set to Solo to
                ' match the database built here.
                Dim settings As New vellaLix.MPPresenter.QuadaLia() With {.VersionType = "Solo"}

                ' Lower-case "lee" finds LastName Lee; Ann comes back once despite the phone join,
                ' with PhoneNo 0412345678, the spaces removed.
                Dim found As DataRow = Assert.Single(presenter.GetClientsByAll("lee", settings).Rows.Cast(Of DataRow))
                Assert.Equal("Ann", found("FirstName"))
                Assert.Equal("0412345678", found("PhoneNo"))
                ' "00002" matches part of Bob's FriendlyClientID MP_00002, and only his.
                Assert.Equal("Bob", Assert.Single(presenter.GetClientsByAll("00002", settings).Rows.Cast(Of DataRow))("FirstName"))
                ' A phone search on the leading digits 0412 finds Ann through her number.
                Assert.Equal("Lee", Assert.Single(presenter.GetClientsByNameOrPhone(vellaLix.MPPresenter.ClientSearchPresenterNew.SearchByOption.Phone, "0412", settings).Rows.Cast(Of DataRow))("LastName"))
            Catch ex As Exception
                failure = ex.ToString()
            End Try
            AppDomain.CurrentDomain.SetData("failure", failure)
        End Sub

        ' The MYOB item sales export writes a tab-separated file of the invoice items of the
        ' chosen days, one block per invoice number.
        <Fact>
        Public Sub MyobItemSales_ExportsTheInvoiceItemsOfTheDays()
            InProgramSettings(AddressOf MyobItemSales)
        End Sub

        Private Shared Sub MyobItemSales()
            Dim failure As String = ""
            Try
                Connect()
                Execute("INSERT INTO Client (ClientGUID, FirstName, LastName, ClientEntryTypeID) VALUES ('3f2504e0-4f89-11d3-9a0c-0305e82c3301', 'Ann', 'Lee', 1)")
                ' Two ledger entries of type 2 for Ann: GLID 17 inside the chosen month, GLID 18 a
                ' month later.
                Execute("INSERT INTO GeneralLedger (GLGUID, GLID, GLTransactionTypeID, GLTransactionDateTime, ClientGUID, GLAmount) VALUES ('3f2504e0-4f89-11d3-9a0c-0305e82c3331', 17, 2, '2024-05-02 10:00:00', '3f2504e0-4f89-11d3-9a0c-0305e82c3301', 80)")
                Execute("INSERT INTO GeneralLedger (GLGUID, GLID, GLTransactionTypeID, GLTransactionDateTime, ClientGUID, GLAmount) VALUES ('3f2504e0-4f89-11d3-9a0c-0305e82c3332', 18, 2, '2024-06-02 10:00:00', '3f2504e0-4f89-11d3-9a0c-0305e82c3301', 50)")
                ' Each invoice item hangs off a ledger entry by GLGUID: C1 on the entry inside the
                ' range, C2 on the later one.
                Execute("INSERT INTO InvoicesItems (InvoiceItemGUID, GLGUID, InvoiceItemCode, InvoiceItemDescription, ItemQuantity, InvoiceItemSellPrice, ItemDiscount) VALUES ('3f2504e0-4f89-11d3-9a0c-0305e82c3341', '3f2504e0-4f89-11d3-9a0c-0305e82c3331', 'C1', 'Consultation', 1, 80, 0)")
                Execute("INSERT INTO InvoicesItems (InvoiceItemGUID, GLGUID, InvoiceItemCode, InvoiceItemDescription, ItemQuantity, InvoiceItemSellPrice, ItemDiscount) VALUES ('3f2504e0-4f89-11d3-9a0c-0305e82c3342', '3f2504e0-4f89-11d3-9a0c-0305e82c3332', 'C2', 'Review', 1, 50, 0)")

                ' Only C1's ledger entry falls in the range, so one sale row.
                Dim sales As DataTable = vellaLix.MPPresenter.MYOB.GetItemSales(#2024-05-01#, #2024-05-31#)
                Dim sale As DataRow = Assert.Single(sales.Rows.Cast(Of DataRow))
                Assert.Equal("C1", sale("Item Number"))
                Dim file As String = Path.Combine(Path.GetDirectoryName(CStr(AppDomain.CurrentDomain.GetData("database"))), "itemsales.txt")
                ' Shared setting read by the export; with dd/MM/yyyy the sale's day is written as
                ' 02/05/2024.
                vellaLix.MPPresenter.MYOB.DateFormat = "dd/MM/yyyy"
                vellaLix.MPPresenter.MYOB.ExportItemSales(file, sales.DefaultView)
                Dim lines As String() = IO.File.ReadAllLines(file)
                ' The first line is the tab-separated header.
                Assert.StartsWith("Co./Last Name" & vbTab & "First Name" & vbTab & "Invoice No.", lines(0))
                ' The last line carries the sale, its date and item code each between tabs.
                Assert.Contains(vbTab & "02/05/2024" & vbTab & "C1" & vbTab, lines.Last())
            Catch ex As Exception
                failure = ex.ToString()
            End Try
            AppDomain.CurrentDomain.SetData("failure", failure)
        End Sub

        ' A new client's screen offers the enabled practitioners, lists the clients whose surname
        ' holds what is typed as possible duplicates, refuses a client ID already given, and saves the
        ' client in its session.
        <Fact>
        Public Sub NewClient_OffersPractitionersFindsDuplicatesAndSaves()
            InProgramSettings(AddressOf NewClient)
        End Sub

        Private Shared Sub NewClient()
            Dim failure As String = ""
            Try
                Connect()
                ' The surname O'Lee holds an apostrophe, doubled inside the SQL literal.
                Execute("INSERT INTO Client (ClientGUID, FirstName, LastName, FriendlyClientID, ClientEntryTypeID) VALUES ('3f2504e0-4f89-11d3-9a0c-0305e82c3301', 'Ann', 'O''Lee', 'MP_00001', 1)")
                Dim view As New NewClientView()
                ' The presenter fills the view while being constructed; the practitioner list is
                ' read straight after.
                Dim presenter As New vellaLix.MPPresenter.ClientNewPresenter(view)
                ' Only the enabled Default User is offered.
                Assert.Equal("Default User", Assert.Single(view.PractitionerList.Cast(Of vellaLix.Data.Users)).UserFirstLastName)

                ' The typed text holds an apostrophe and differs in case from O'Lee, yet the match
                ' is still found.
                presenter.GetMatches("o'l")
                ' ClientName is formatted last name, comma, first name.
                Assert.Equal("O'Lee, Ann", Assert.Single(view.PossibleMatches.Rows.Cast(Of DataRow))("ClientName"))
                ' False for an ID a stored client already has, true for an unused one.
                Assert.False(presenter.ValidateClientID("MP_00001"))
                Assert.True(presenter.ValidateClientID("MP_00002"))

                ' Made in the presenter's own Session and committed there; the same ID is then
                ' refused.
                Dim client As New vellaLix.Data.Client(presenter.Session) With {.FirstName = "Bo", .LastName = "Olsen", .FriendlyClientID = "MP_00002", .ClientEntryTypeID = 1}
                presenter.Session.CommitChanges()
                Assert.False(presenter.ValidateClientID("MP_00002"))
            Catch ex As Exception
                failure = ex.ToString()
            End Try
            AppDomain.CurrentDomain.SetData("failure", failure)
        End Sub

        ' The appointment summary lists the appointments of the days chosen, the last day whole,
        ' with their client, practitioner and location, and keeps only client appointments when asked.
        <Fact>
        Public Sub AppointmentSummary_ListsTheDaysAppointments()
            InProgramSettings(AddressOf AppointmentSummary)
        End Sub

        Private Shared Sub AppointmentSummary()
            Dim failure As String = ""
            Try
                Connect()
                Execute("INSERT INTO Client (ClientGUID, FirstName, LastName, ClientEntryTypeID) VALUES ('3f2504e0-4f89-11d3-9a0c-0305e82c3301', 'Ann', 'Lee', 1)")
                ' Each entry is GUID suffix, time, AppointmentTypeID: 11 on the end day's evening
                ' with type 1, 12 at noon on the end day with type 2, 13 the next day with type 1.
                For Each appointment As String() In {New String() {"11", "2024-05-02 17:30:00", "1"}, New String() {"12", "2024-05-02 12:00:00", "2"}, New String() {"13", "2024-05-03 09:00:00", "1"}}
                    ' The suffix completes the GUID, so 11 gives the GUID asserted below.
                    Execute("INSERT INTO Appointments (AppointmentGUID, AppointmentDate, ClientGUID, PractitionerID, LabelID, AppointmentTypeID, TypeID) VALUES ('3f2504e0-4f89-11d3-9a0c-0305e82c33" & appointment(0) & "', '" & appointment(1) & "', '3f2504e0-4f89-11d3-9a0c-0305e82c3301', 1, 0, " & appointment(2) & ", 0)")
                Next
                ' EndDate is midnight of the end day, yet 17:30 on that day must still be listed.
                Dim view As New SummaryView With {.StartDate = #2024-05-01#, .EndDate = #2024-05-02#}
                Dim presenter As New vellaLix.MPPresenter.AppointmentSummaryReportPresenter(view)

                presenter.GetAppointmentList(vellaLix.MPPresenter.ApplicationEnums.AppointmentTypes.All)
                ' All types gives 11 and 12, both on the end day; 13, after the range, is left
                ' out.
                Assert.Equal(2, view.AppointmentList.Rows.Count)
                ' Appointments only keeps 11, the type 1 appointment in range.
                presenter.GetAppointmentList(vellaLix.MPPresenter.ApplicationEnums.AppointmentTypes.Appointments)
                Dim row As DataRow = Assert.Single(view.AppointmentList.Rows.Cast(Of DataRow))
                Assert.Equal(New Guid("3f2504e0-4f89-11d3-9a0c-0305e82c3311"), row("AppointmentGUID"))
                Assert.Equal("Lee, Ann", row("ClientLastFirstName"))
                Assert.Equal("Default User", row("PractitionerFullName"))
            Catch ex As Exception
                failure = ex.ToString()
            End Try
            AppDomain.CurrentDomain.SetData("failure", failure)
        End Sub

        ' The log-in lists the users; once a password is set for one, that password lets the user
        ' in with their name, access level and admin right, and another does not.
        <Fact>
        Public Sub Login_ListsTheUsersAndLetsInTheRightPasswordOnly()
            InProgramSettings(AddressOf Login)
        End Sub

        Private Shared Sub Login()
            Dim failure As String = ""
            Try
                Connect()
                Dim view As New LoginView()
                Dim presenter As New vellaLix.MPPresenter.LoginPresenter(view)
                ' The fresh database holds the single user Default User.
                Assert.Equal("Default User", Assert.Single(view.UserList.Users.Rows.Cast(Of vellaLix.MPBF.dpUserListDataSet.UsersRow)).UserFullName)

                ' ResetType.User with user 1 sets that user's password to "secret".
                presenter.ResetPassword(vellaLix.MPPresenter.ILogin.ResetType.User, 1, "secret")
                ' Differs only in case and is refused.
                Assert.False(presenter.Authenticate(1, "Secret"))
                ' A successful Authenticate also fills the view's user fields read below.
                Assert.True(presenter.Authenticate(1, "secret"))
                Assert.Equal(1, view.UserID)
                Assert.Equal("Default User", view.Username)
                ' Default User has access level 2 and the admin right in the fresh database.
                Assert.Equal(2, view.AccessLevel)
                Assert.True(view.IsAdmin)
            Catch ex As Exception
                failure = ex.ToString()
            End Try
            AppDomain.CurrentDomain.SetData("failure", failure)
        End Sub

        ' The Options screen numbers a new location after the stored ones and saves the
        ' practice's division of general practice; the database and the documents are backed up under
        ' the names the backup list reads, and each backup puts back what it holds.
        <Fact>
        Public Sub Options_SavesPracticeOptionsAndBacksUpAndRestores()
            InProgramSettings(AddressOf Options)
        End Sub

        Private Shared Sub Options()
            Dim failure As String = ""
            Try
                Connect()
                ' Everything the Options view points at lies under the run's temp folder, so
                ' backups and documents are deleted with it.
                Dim folder As String = Path.GetDirectoryName(CStr(AppDomain.CurrentDomain.GetData("database")))
                Dim view As New OptionsView With {.Folder = folder, .DivisionOfGeneralPractice = "Northern"}
                ' The document folder must exist and hold a file, so the document backup and
                ' restore have something to carry.
                Directory.CreateDirectory(view.DocumentStorageLocal)
                File.WriteAllText(Path.Combine(view.DocumentStorageLocal, "letter.txt"), "Dear Ann")
                Dim presenter As New vellaLix.MPPresenter.OptionsPresenter(view)
                Assert.Equal(1, presenter.GetNextLocationID())
                ' No division of general practice is stored yet; Update_DivisionOfGP saves the
                ' view's value.
                Assert.Equal(0, presenter.ModelDBOptionsDivisionOfGP.DBOptions.Rows.Count)
                presenter.Update_DivisionOfGP()
                ' A second presenter loads from the database, so Northern here was saved.
                Assert.Equal("Northern", New vellaLix.MPPresenter.OptionsPresenter(view).ModelDBOptionsDivisionOfGP.DBOptions(0).DBOptionValue)

                ' Backs up into view.BackupLocation; the files are found below by the
                ' mpdb_local_*.bak and mpdocs_local_*.zip patterns.
                presenter.DatabaseBackup(view.BackupLocation, "Solo", False, False)
                presenter.DocumentBackup(view.DocumentStorageLocal, "Local")
                Dim database As String = Assert.Single(Directory.GetFiles(view.BackupLocation, "mpdb_local_*.bak"))
                ' Changing the stored value after the backup gives the restore something to undo.
                view.DivisionOfGeneralPractice = "Southern"
                presenter.Update_DivisionOfGP()
                ' Restoring the database backup brings back Northern.
                Assert.True(presenter.RestoreFile(database, "Local", "Databases"))
                Assert.Equal("Northern", New vellaLix.MPPresenter.OptionsPresenter(view).ModelDBOptionsDivisionOfGP.DBOptions(0).DBOptionValue)
                Dim documents As String = Assert.Single(Directory.GetFiles(view.BackupLocation, "mpdocs_local_*.zip"))
                ' The letter is deleted so the document restore can be seen to bring it back.
                File.Delete(Path.Combine(view.DocumentStorageLocal, "letter.txt"))
                Assert.True(presenter.RestoreFile(documents, "Local", "Documents"))
                Assert.Equal("Dear Ann", File.ReadAllText(Path.Combine(view.DocumentStorageLocal, "letter.txt")))
            Catch ex As Exception
                failure = ex.ToString()
            End Try
            AppDomain.CurrentDomain.SetData("failure", failure)
        End Sub

        Private Class OptionsView
            Implements vellaLix.MPPresenter.IOptions

            ''' <summary>
            ''' Root for the document and backup folders; set before the presenter is made.
            ''' </summary>
            Public Folder As String
            Public ReadOnly Property UserID As Integer = 1 Implements vellaLix.MPPresenter.IOptions.UserID
            Public ReadOnly Property ShowUserAdmin As Boolean Implements vellaLix.MPPresenter.IOptions.ShowUserAdmin
            Public ReadOnly Property BackupLocation As String Implements vellaLix.MPPresenter.IOptions.BackupLocation
                Get
                    ' Among the documents, as a fresh machine keeps its backups.
                    Return Path.Combine(Folder, "documents", "Backup")
                End Get
            End Property
            Public ReadOnly Property UserList As vellaLix.MPBF.dpUserListDataSet.UsersDataTable Implements vellaLix.MPPresenter.IOptions.UserList
            Public ReadOnly Property DocumentStorageLocal As String Implements vellaLix.MPPresenter.IOptions.DocumentStorageLocal
                Get
                    Return Path.Combine(Folder, "documents")
                End Get
            End Property
            Public ReadOnly Property DocumentStorageNetwork As String Implements vellaLix.MPPresenter.IOptions.DocumentStorageNetwork
            Public ReadOnly Property SettingsAndTemplatesLocation As String Implements vellaLix.MPPresenter.IOptions.SettingsAndTemplatesLocation
            ''' <summary>
            ''' Write-only members the presenter fills are accepted and dropped, as with
            ''' StatusBarText below.
            ''' </summary>
            Public WriteOnly Property PostcodeList As vellaLix.MPBF.PostcodeDataSet Implements vellaLix.MPPresenter.IOptions.PostcodeList
                Set(value As vellaLix.MPBF.PostcodeDataSet)
                End Set
            End Property
            Public WriteOnly Property StatusBarText As String Implements vellaLix.MPPresenter.IOptions.StatusBarText
                Set(value As String)
                End Set
            End Property
            Public Property MyCalendarViewerList As vellaLix.MPBF.CalendarVisibilityDataSet Implements vellaLix.MPPresenter.IOptions.MyCalendarViewerList
            Public Property MyCalendarViewer As vellaLix.MPBF.CalendarVisibilityDataSet.CalendarVisibilityRow Implements vellaLix.MPPresenter.IOptions.MyCalendarViewer
            Public Property CalendarList As vellaLix.MPBF.CalendarVisibilityDataSet Implements vellaLix.MPPresenter.IOptions.CalendarList
            Public Property Calendar As vellaLix.MPBF.CalendarVisibilityDataSet.CalendarVisibilityRow Implements vellaLix.MPPresenter.IOptions.Calendar
            Public Property PractitionerProviders As vellaLix.MPBF.ProviderDetailsDataSet Implements vellaLix.MPPresenter.IOptions.PractitionerProviders
            Public Property AllPractitionersCanViewAllClients As Boolean Implements vellaLix.MPPresenter.IOptions.AllPractitionersCanViewAllClients
            Public Property DivisionOfGeneralPractice As String Implements vellaLix.MPPresenter.IOptions.DivisionOfGeneralPractice
        End Class

        ' The main window gets the practice's locations, and pops up today's unacknowledged
        ' note sent to the user until it is acknowledged.
        <Fact>
        Public Sub Main_ListsLocationsAndPopsUpTodaysNoteUntilAcknowledged()
            InProgramSettings(AddressOf MainWindow)
        End Sub

        Private Shared Sub MainWindow()
            Dim failure As String = ""
            Try
                Connect()
                ' Each note is committed in its own UnitOfWork over XPO's default data layer as
                ' Connect leaves it, and its GUID is returned for the acknowledgement below.
                Dim noteFor As Func(Of Integer, String, Guid) = Function(user, text)
                                                                   Using uow As New DevExpress.Xpo.UnitOfWork(DevExpress.Xpo.XpoDefault.DataLayer)
                                                                       Dim note As New vellaLix.Data.Notes(uow) With {.SendToUserID = user, .NoteText = text, .NoteDate = Now, .SendAsPopup = True}
                                                                       uow.CommitChanges()
                                                                       Return note.NoteGUID
                                                                   End Using
                                                               End Function
                ' A note for user 2, which must never reach user 1's notifier.
                noteFor(2, "For someone else")
                Dim callBack As Guid = noteFor(1, "Call Ann back")
                Dim view As New MainView()
                Dim presenter As New vellaLix.MPPresenter.MainPresenter(view)
                ' The fresh database's first location is Main.
                Assert.Equal("Main", view.LocationList.Locations(0).Location)

                presenter.GetNotification(1)
                ' Only user 1's note reaches ShowNotifier.
                Assert.Equal("Call Ann back", Assert.Single(view.Shown).NoteText)
                ' Acknowledges the note; the next GetNotification then adds nothing, so Shown
                ' still holds one entry.
                presenter.UpdateNotification(callBack, False)
                presenter.GetNotification(1)
                Assert.Single(view.Shown)
            Catch ex As Exception
                failure = ex.ToString()
            End Try
            AppDomain.CurrentDomain.SetData("failure", failure)
        End Sub

        Private Class MainView
            Implements vellaLix.MPPresenter.IMain

            ''' <summary>
            ''' Every note the presenter pops up, in order.
            ''' </summary>
            Public ReadOnly Shown As New List(Of vellaLix.Data.Notes)
            Public ReadOnly Property PracticeName As String Implements vellaLix.MPPresenter.IMain.PracticeName
            Public ReadOnly Property CountryCode As Integer Implements vellaLix.MPPresenter.IMain.CountryCode
            Public ReadOnly Property UserID As Integer = 1 Implements vellaLix.MPPresenter.IMain.UserID
            Public ReadOnly Property UserName As String Implements vellaLix.MPPresenter.IMain.UserName
            Public ReadOnly Property AccessLevel As Integer Implements vellaLix.MPPresenter.IMain.AccessLevel
            Public Property LocationList As vellaLix.MPBF.LocationsDataSet Implements vellaLix.MPPresenter.IMain.LocationList
            Public Property AlertFormShowing As Boolean Implements vellaLix.MPPresenter.IMain.AlertFormShowing
            Public Sub ShowNotifier(Note As vellaLix.Data.Notes) Implements vellaLix.MPPresenter.IMain.ShowNotifier
                Shown.Add(Note)
            End Sub
        End Class

        ' User administration lists the users with their access levels, numbers a new user after
        ' the stored ones, and saves changes to a user.
        <Fact>
        Public Sub Users_ListsNumbersAndSavesUsers()
            InProgramSettings(AddressOf UserAdministration)
        End Sub

        Private Shared Sub UserAdministration()
            Dim failure As String = ""
            Try
                Connect()
                Dim view As New UsersView()
                Dim presenter As New vellaLix.MPPresenter.UsersPresenter(view)
                ' Init fills the view's lists; nothing below works on an uninitialised presenter.
                presenter.Init()
                ' The fresh database holds two access levels.
                Assert.Equal(2, view.AccessList.AccessLevels.Rows.Count)
                ' Next ID after the one stored user, 1, is 2.
                Assert.Equal(2, presenter.GetNextUserID())
                ' Puts user 1 into view.User, which is edited in place and saved.
                presenter.SelectUser(1)
                view.User.UserFirstname = "Ann"
                presenter.Save()
                ' A new Session has its own object cache, so user 1 is read back from the
                ' database.
                Using session As New DevExpress.Xpo.Session()
                    Assert.Equal("Ann", session.GetObjectByKey(Of vellaLix.Data.Users)(1).UserFirstname)
                End Using
            Catch ex As Exception
                failure = ex.ToString()
            End Try
            AppDomain.CurrentDomain.SetData("failure", failure)
        End Sub

        Private Class UsersView
            Implements vellaLix.MPPresenter.IUsers

            Public Property UserList As DevExpress.Xpo.XPCollection(Of vellaLix.Data.Users) Implements vellaLix.MPPresenter.IUsers.UserList
            Public Property User As vellaLix.Data.Users Implements vellaLix.MPPresenter.IUsers.User
            Public Property TitleList As vellaLix.MPBF.TitlesDataSet Implements vellaLix.MPPresenter.IUsers.TitleList
            Public Property AccessList As vellaLix.MPBF.AccessLevelsDataSet Implements vellaLix.MPPresenter.IUsers.AccessList
            Public WriteOnly Property SMSTemplateList As vellaLix.MPBF.TemplatesDataSet Implements vellaLix.MPPresenter.IUsers.SMSTemplateList
                Set(value As vellaLix.MPBF.TemplatesDataSet)
                End Set
            End Property
            Public WriteOnly Property EmailTemplateList As vellaLix.MPBF.TemplatesDataSet Implements vellaLix.MPPresenter.IUsers.EmailTemplateList
                Set(value As vellaLix.MPBF.TemplatesDataSet)
                End Set
            End Property
            Public Property PermissionsList As DevExpress.Xpo.XPCollection(Of vellaLix.Data.Permissions) Implements vellaLix.MPPresenter.IUsers.PermissionsList
        End Class

        ' A clinical list kept in a DataSet (medications) saves an added entry through the data
        ' adapters and shows it when opened again.
        <Fact>
        Public Sub Medications_SavesAnAddedMedication()
            InProgramSettings(AddressOf Medications)
        End Sub

        Private Shared Sub Medications()
            Dim failure As String = ""
            Try
                Connect()
                Dim view As New MedicationsView()
                Dim presenter As New vellaLix.MPPresenter.MedicationsPresenter(view)
                ' The fresh database holds no medications.
                Assert.Equal(0, view.MedicationsList.Medications.Rows.Count)
                Dim row As vellaLix.MPBF.MedicationsDataSet.MedicationsRow = view.MedicationsList.Medications.NewMedicationsRow()
                ' The GUID key is set by hand before the row is added.
                row.MedicationGUID = Guid.NewGuid()
                row.Medication = "Metformin"
                view.MedicationsList.Medications.AddMedicationsRow(row)
                ' Update writes the DataSet's new row through the program's data adapters.
                presenter.Update()

                Dim reopened As New MedicationsView()
                ' A second presenter fills the new view while being constructed; the variable is
                ' only kept to build it.
                Dim unused As New vellaLix.MPPresenter.MedicationsPresenter(reopened)
                Assert.Equal("Metformin", Assert.Single(reopened.MedicationsList.Medications.Rows.Cast(Of vellaLix.MPBF.MedicationsDataSet.MedicationsRow)).Medication)
            Catch ex As Exception
                failure = ex.ToString()
            End Try
            AppDomain.CurrentDomain.SetData("failure", failure)
        End Sub

        Private Class MedicationsView
            Implements vellaLix.MPPresenter.IMedications

            Public Property MedicationsList As vellaLix.MPBF.MedicationsDataSet Implements vellaLix.MPPresenter.IMedications.MedicationsList
        End Class

        Private Class LoginView
            Implements vellaLix.MPPresenter.ILogin

            Public Property UserList As vellaLix.MPBF.dpUserListDataSet Implements vellaLix.MPPresenter.ILogin.UserList
            Public Property Password As String Implements vellaLix.MPPresenter.ILogin.Password
            Public Property UserID As Integer Implements vellaLix.MPPresenter.ILogin.UserID
            Public Property Username As String Implements vellaLix.MPPresenter.ILogin.Username
            Public Property AccessLevel As Integer Implements vellaLix.MPPresenter.ILogin.AccessLevel
            Public Property Authenticated As Boolean Implements vellaLix.MPPresenter.ILogin.Authenticated
            Public Property IsAdmin As Boolean Implements vellaLix.MPPresenter.ILogin.IsAdmin
            Public ReadOnly Property SecurityKey As String Implements vellaLix.MPPresenter.ILogin.SecurityKey
            Public Property UserSelected As vellaLix.MPBF.UsersDataSet.UsersRow Implements vellaLix.MPPresenter.ILogin.UserSelected
            Public Function ChangePassword() As String Implements vellaLix.MPPresenter.ILogin.ChangePassword
                Return "changed"
            End Function
            ''' <summary>
            ''' Throws, so the login test fails if the presenter calls back into the view to
            ''' authenticate.
            ''' </summary>
            Public Function AuthenticateMe(UserID As Integer, Password As String) As Boolean Implements vellaLix.MPPresenter.ILogin.AuthenticateMe
                Throw New NotSupportedException()
            End Function
        End Class

        Private Class SummaryView
            Implements vellaLix.MPPresenter.IAppointmentSummaryReport

            ''' <summary>
            ''' The interface member is write-only, so its value is kept in this field for the
            ''' asserts; Implements ties the differently named property to it.
            ''' </summary>
            Public AppointmentList As DataTable
            Public WriteOnly Property AppointmentListSet As DataTable Implements vellaLix.MPPresenter.IAppointmentSummaryReport.AppointmentList
                Set(value As DataTable)
                    AppointmentList = value
                End Set
            End Property
            Public Property StartDate As Date Implements vellaLix.MPPresenter.IAppointmentSummaryReport.StartDate
            Public Property EndDate As Date Implements vellaLix.MPPresenter.IAppointmentSummaryReport.EndDate
        End Class

        Private Class NewClientView
            Implements vellaLix.MPPresenter.IClientNew

            ''' <summary>
            ''' Receives the duplicate matches through the write-only PossibleMatchesList below.
            ''' </summary>
            Public PossibleMatches As DataTable
            Public Property ClientGUID As Guid Implements vellaLix.MPPresenter.IClientNew.ClientGUID
            Public WriteOnly Property PostalCodeList As DevExpress.Xpo.XPCollection(Of vellaLix.Data.Postcode) Implements vellaLix.MPPresenter.IClientNew.PostalCodeList
                Set(value As DevExpress.Xpo.XPCollection(Of vellaLix.Data.Postcode))
                End Set
            End Property
            Public WriteOnly Property MaritalStatusList As DevExpress.Xpo.XPCollection(Of vellaLix.Data.MaritalStatus) Implements vellaLix.MPPresenter.IClientNew.MaritalStatusList
                Set(value As DevExpress.Xpo.XPCollection(Of vellaLix.Data.MaritalStatus))
                End Set
            End Property
            Public WriteOnly Property ClientTitleList As DevExpress.Xpo.XPCollection(Of vellaLix.Data.Titles) Implements vellaLix.MPPresenter.IClientNew.ClientTitleList
                Set(value As DevExpress.Xpo.XPCollection(Of vellaLix.Data.Titles))
                End Set
            End Property
            Public WriteOnly Property OccupationList As DevExpress.Xpo.XPCollection(Of vellaLix.Data.Occupations) Implements vellaLix.MPPresenter.IClientNew.OccupationList
                Set(value As DevExpress.Xpo.XPCollection(Of vellaLix.Data.Occupations))
                End Set
            End Property
            Public WriteOnly Property EthnicityList As DevExpress.Xpo.XPCollection(Of vellaLix.Data.Ethnicity) Implements vellaLix.MPPresenter.IClientNew.EthnicityList
                Set(value As DevExpress.Xpo.XPCollection(Of vellaLix.Data.Ethnicity))
                End Set
            End Property
            Public WriteOnly Property HelthFundList As DevExpress.Xpo.XPCollection(Of vellaLix.Data.HealthFund) Implements vellaLix.MPPresenter.IClientNew.HelthFundList
                Set(value As DevExpress.Xpo.XPCollection(Of vellaLix.Data.HealthFund))
                End Set
            End Property
            Public WriteOnly Property PreferredPaymentTypeList As DevExpress.Xpo.XPCollection(Of vellaLix.Data.PaymentTypes) Implements vellaLix.MPPresenter.IClientNew.PreferredPaymentTypeList
                Set(value As DevExpress.Xpo.XPCollection(Of vellaLix.Data.PaymentTypes))
                End Set
            End Property
            ''' <summary>
            ''' Read and write so the test can see which practitioners the presenter offers.
            ''' </summary>
            Public Property PractitionerList As DevExpress.Xpo.XPCollection(Of vellaLix.Data.Users) Implements vellaLix.MPPresenter.IClientNew.PractitionerList
            Public Property PhoneTypes As DevExpress.Xpo.XPCollection(Of vellaLix.Data.PhoneType) Implements vellaLix.MPPresenter.IClientNew.PhoneTypes
            Public WriteOnly Property PossibleMatchesList As DataTable Implements vellaLix.MPPresenter.IClientNew.PossibleMatchesList
                Set(value As DataTable)
                    PossibleMatches = value
                End Set
            End Property
        End Class

    End Class

End Namespace
