Imports System.IO
Imports System.Windows.Forms
Imports Xunit

' The solo version's first start on a fresh machine: a registry with no values yet and the .config
' that ships with the program. The program's settings are given to a domain of their own.
Public Class FreshMachineTests

    Private Shared ReadOnly ProgramConfig As String = GetType(vellaLix.UI.SplashForm).Assembly.Location & ".config"
    Private Const RegistryKey As String = "Software\symeLin\vellaLix.Tests.FreshMachine"

    ' Runs step in a domain whose .config is the program's, with the solo file named dataSource and the
    ' registry base at a key that holds no values.
    Private Shared Function RunOnAFreshMachine(ByVal dataSource As String, ByVal [step] As CrossAppDomainDelegate) As AppDomain
        Dim configFile As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".config")
        Dim settings As XElement = XElement.Load(ProgramConfig)
        settings.<connectionStrings>.<add>.@connectionString = "Data Source=" & dataSource
        settings.<MPLicense.My.MySettings>.<setting>.<value>.Value = "HKEY_CURRENT_USER\" & RegistryKey
        settings.Save(configFile)
        Dim domain As AppDomain = AppDomain.CreateDomain("fresh", Nothing, New AppDomainSetup() With {.ApplicationBase = AppDomain.CurrentDomain.BaseDirectory, .ConfigurationFile = configFile})
        domain.DoCallBack([step])
        File.Delete(configFile)
        Return domain
    End Function

    ' The file name the .config gives (here a path relative to My Documents, which leads to a temporary
    ' folder) is placed by Config, as it is for XPO: the start's solo database, XPO, the solo adapters
    ' with Config as their provider, and the start's settings (the version, the user and document
    ' folders) all agree with no registry value set.
    <Fact>
    Public Sub DataSettings_CreateTheSoloDatabaseWhereXpoTheAdaptersAndConfigLook()
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Dim documents As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        Dim relative As String = String.Concat(Enumerable.Repeat("../", documents.Split({"/"c}, StringSplitOptions.RemoveEmptyEntries).Length)) & Path.Combine(folder, "vellaLix.sdf").TrimStart("/"c)
        Dim domain As AppDomain = Nothing
        Try
            domain = RunOnAFreshMachine(relative, AddressOf SoloDataSteps)
            Assert.True(File.Exists(Path.Combine(folder, "vellaLix.sdf")))
            Assert.Equal(False, domain.GetData("network"))
            Assert.Equal("Default", domain.GetData("xpo"))
            Assert.Equal("Default", domain.GetData("adapters"))
            Assert.Equal(True, domain.GetData("folders"))
            Assert.Equal(False, domain.GetData("syncs"))
        Finally
            If domain IsNot Nothing Then AppDomain.Unload(domain)
            Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(RegistryKey, False)
            Directory.Delete(folder, True)
        End Try
    End Sub

    ' The start's data steps: the version, the solo database (Config's connection string), the solo
    ' adapters' configuration provider and XPO's data layer.
    Private Shared Sub SoloDataSteps()
        Dim settings As New vellaLix.MPPresenter.QuadaLia()
        settings.LoadSettings()
        vellaLix.UI.My.MyApplication.ConnectData()
        Dim network As Boolean = vellaLix.UI.My.MyApplication.NetworkVersion

        AppDomain.CurrentDomain.SetData("network", network)
        AppDomain.CurrentDomain.SetData("folders", Directory.Exists(settings.UserFiles) AndAlso Directory.Exists(MPLicense.Config.getDocumentStorageLocal()) AndAlso Directory.Exists(settings.RemoteDocumentPath))
        AppDomain.CurrentDomain.SetData("syncs", MPLicense.Config.ComputerSyncs)
        Using session As New DevExpress.Xpo.Session()
            AppDomain.CurrentDomain.SetData("xpo", session.GetObjectByKey(Of vellaLix.Data.Users)(1).UserFirstname)
        End Using
        Dim reader As New vellaLix.MPBF.SQLCE.UsersDataReader()
        Dim rows As IDataReader = reader.OpenByUserID(1)
        rows.Read()
        AppDomain.CurrentDomain.SetData("adapters", rows.GetString(6))
        reader.Close()
    End Sub

    ' The start's own data settings (behind the licence check) on a fresh machine run as the solo
    ' version and create its database.
    <Fact>
    Public Sub StartsDataSettings_RunSoloAndCreateTheDatabaseOnAFreshMachine()
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Dim domain As AppDomain = Nothing
        Try
            domain = RunOnAFreshMachine(Path.Combine(folder, "vellaLix.sdf"), AddressOf StartsConnectData)
            Assert.True(File.Exists(Path.Combine(folder, "vellaLix.sdf")))
            Assert.Equal(False, domain.GetData("network"))
        Finally
            If domain IsNot Nothing Then AppDomain.Unload(domain)
            Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(RegistryKey, False)
            Directory.Delete(folder, True)
        End Try
    End Sub

    Private Shared Sub StartsConnectData()
        vellaLix.UI.My.MyApplication.ConnectData()
        AppDomain.CurrentDomain.SetData("network", vellaLix.UI.My.MyApplication.NetworkVersion)
    End Sub

    ' On a fresh machine (no registry value set) the start reaches the main window with no error box.
    <Fact>
    Public Sub FirstStart_ReachesTheMainWindowWithNoErrorBox()
        Assert.Equal(New Object() {True, ""}, ProgramDomain.Run(AddressOf OpenTheMainWindow))
    End Sub

    Private Shared Sub OpenTheMainWindow()
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        ProgramDomain.SetResult(main.Visible, String.Join(" | ", ProgramDomain.Messages))
    End Sub

    ' The spelling dictionary the main window loads on a first start knows a word and flags a
    ' misspelt one.
    <Fact>
    Public Sub FirstStart_TheSpellingDictionaryFlagsAMisspeltWord()
        Assert.Equal(New Object() {True, False}, ProgramDomain.Run(AddressOf CheckTwoWords))
    End Sub

    Private Shared Sub CheckTwoWords()
        Dim dictionary As DevExpress.XtraSpellChecker.SpellCheckerDictionaryBase = ProgramDomain.OpenMainWindow().SharedDict.Dictionaries(0)
        ProgramDomain.SetResult(dictionary.Contains("referral"), dictionary.Contains("referal"))
    End Sub

    ' On a first start a letter is saved as the settings' preferred type, and the backup on
    ' closing goes to the settings' backup folder.
    <Fact>
    Public Sub FirstStart_ALetterHasItsTypeAndTheDatabaseItsBackupFolder()
        Assert.Equal(New Object() {".docx", 1, ""}, ProgramDomain.Run(AddressOf SaveALetterAndBackUp))
    End Sub

    Private Shared Sub SaveALetterAndBackUp()
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        Dim extension As String
        Using save As New vellaLix.UI.LetterSave(Guid.NewGuid(), "Letter")
            extension = save.DocumentTypeExtension
        End Using
        main.BackupLocalOrNetworkDb(False, False, True)
        ProgramDomain.SetResult(extension, Directory.GetFiles(Path.Combine(ProgramDomain.Folder, "Backup"), "mpdb_local_*.bak").Length, String.Join(" | ", ProgramDomain.Messages))
    End Sub

    ' On a first start the letter editor opens with no message box and lists the consultation and
    ' client-history fields of the default client layout.
    <Fact>
    Public Sub FirstStart_TheLetterEditorListsTheDefaultLayoutsFields()
        Assert.Equal(New Object() {"Notes, Plan", "Background", ""}, ProgramDomain.Run(AddressOf OpenTheLetterEditor))
    End Sub

    Private Shared Sub OpenTheLetterEditor()
        ProgramDomain.OpenMainWindow().barbtnitmLetters.PerformClick()
        Dim editor As vellaLix.UI.TemplateEditorDX = ProgramDomain.OpenForm(Of vellaLix.UI.TemplateEditorDX)()
        ProgramDomain.SetResult(String.Join(", ", editor.lstConsultation.Items.Cast(Of Object)()), String.Join(", ", editor.lstClientHistory.Items.Cast(Of Object)()), String.Join(" | ", ProgramDomain.Messages))
    End Sub

    ' The client screen of a psychology practice opens with no message box, its default layout
    ' placing the consultation's notes and the HoNOS panel on a page of the consultation's tabs.
    <Fact>
    Public Sub FirstStart_TheClientScreenPlacesTheDefaultLayoutsFieldsAndPanels()
        Assert.Equal(New Object() {"Notes", False, "HoNOS", ""}, ProgramDomain.Run(AddressOf OpenAPsychologyClient))
    End Sub

    Private Shared Sub OpenAPsychologyClient()
        vellaLix.UI.My.MyApplication.LANNEVEL.PracticeType = DORRATRO.PracticeTypes.Psychology
        Dim client As Guid = Guid.NewGuid()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            SoloDatabase.Execute(con, "INSERT INTO [Client] ([ClientGUID], [FirstName], [LastName], [ClientEntryTypeID]) VALUES (?, ?, ?, ?)", client, "Bob", "Jones", 1)
        End Using
        ProgramDomain.OpenMainWindow().GetClientView(client)
        Dim layout As DevExpress.XtraLayout.LayoutControl = ProgramDomain.OpenForm(Of vellaLix.UI.ClientForm)().cControl.ClientLayout
        Dim honos As DevExpress.XtraLayout.BaseLayoutItem = layout.Items.FindByName("HoNOSLayoutItem")
        ProgramDomain.SetResult(layout.Items.FindByName("CText1").Text, honos.IsHidden, honos.Parent.Text, String.Join(" | ", ProgramDomain.Messages))
    End Sub

    ' On a first start the client screen's upgrade of the default layout adds the Charts page,
    ' holding the measurement charts, and the Body Chart page, hidden for a practice of no particular type;
    ' once Options' Show Body Chart is ticked, the next client window shows that page with the body chart.
    <Fact>
    Public Sub FirstStart_TheClientScreenHasItsChartsAndBodyChartPages()
        Assert.Equal(New Object() {"DietChartsLayoutItem", True, "BodyChartLayoutItem", False, ""}, ProgramDomain.Run(AddressOf OpenAClientsChartPages))
    End Sub

    Private Shared Sub OpenAClientsChartPages()
        Dim client As Guid = Guid.NewGuid()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            SoloDatabase.Execute(con, "INSERT INTO [Client] ([ClientGUID], [FirstName], [LastName], [ClientEntryTypeID]) VALUES (?, ?, ?, ?)", client, "Bob", "Jones", 1)
        End Using
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        main.GetClientView(client)
        Dim first As vellaLix.UI.ClientForm = ProgramDomain.OpenForm(Of vellaLix.UI.ClientForm)()
        Dim charts As DevExpress.XtraLayout.LayoutGroup = first.cControl.tbcClient.TabPages.FindByName("tbpCharts")
        Dim bodyChartHidden As Boolean = first.cControl.tbcClient.TabPages.FindByName("tbpBodyChart").IsHidden
        first.Dispose()
        vellaLix.UI.My.MyApplication.LANNEVEL.ShowBodyChart = True
        main.GetClientView(client)
        Dim bodyChart As DevExpress.XtraLayout.LayoutGroup = ProgramDomain.OpenForm(Of vellaLix.UI.ClientForm)().cControl.tbcClient.TabPages.FindByName("tbpBodyChart")
        ProgramDomain.SetResult(charts.Items(0).Name, bodyChartHidden, bodyChart.Items(0).Name, bodyChart.IsHidden, String.Join(" | ", ProgramDomain.Messages))
    End Sub

    ' On a first start the Data Maintenance group lists a link for each list, and each link opens
    ' its list.
    <Fact>
    Public Sub FirstStart_DataMaintenanceLinksOpenTheirLists()
        Dim result As Object() = ProgramDomain.Run(AddressOf OpenEachMaintenanceList)
        Assert.Equal(33, result(0))
        Assert.Equal("", result(1))
    End Sub

    Private Shared Sub OpenEachMaintenanceList()
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        Dim empty As New List(Of String)
        For Each link As DevExpress.XtraNavBar.NavBarItemLink In main.navgrpDataMaintenance.ItemLinks
            main.NavBarControlMain.ClickLink(link)
            If vellaLix.UI.My.MyProject.Forms.BaseMaintenance.PanelControl1.Controls.Count = 0 Then empty.Add(link.Item.Caption)
        Next
        ProgramDomain.SetResult(main.navgrpDataMaintenance.ItemLinks.Count, String.Join(", ", empty))
    End Sub

    ' After the first-run set-up, Options' User Administration moves to the first user with no
    ' error and offers the permissions to grant.
    <Fact>
    Public Sub FirstStart_UserAdministrationShowsTheFirstUserAndThePermissions()
        Dim result As Object() = ProgramDomain.Run(AddressOf OpenUserAdministration)
        Assert.DoesNotContain("User Record", CStr(result(0)))
        Assert.Equal(28, result(1))
    End Sub

    Private Shared Sub OpenUserAdministration()
        vellaLix.UI.My.MyApplication.UserID = 1
        Using setup As New vellaLix.UI.SoloUsername
            setup.Show()
            setup.txtFirst.Text = "Ann"
            setup.txtLast.Text = "Smith"
            setup.txtPwd1.Text = "secret"
            setup.txtPwd2.Text = "secret"
            setup.btnNext.PerformClick()
        End Using
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        Dim permissions As Integer = -1
        Dim handler As EventHandler = Nothing
        handler = Sub()
                      Dim options As vellaLix.UI.OptionsView = Application.OpenForms.OfType(Of vellaLix.UI.OptionsView)().FirstOrDefault(Function(f) f.Visible)
                      If options Is Nothing Then Return
                      Dim users As vellaLix.UI.UsersView = AllControls(options).OfType(Of vellaLix.UI.UsersView)().FirstOrDefault()
                      If users Is Nothing Then Return
                      RemoveHandler Application.Idle, handler
                      permissions = users.xpcPermissions.Count
                      options.btnCancel.PerformClick()
                  End Sub
        AddHandler Application.Idle, handler
        main.barbtnitmOptions.PerformClick()
        ProgramDomain.SetResult(String.Join(" | ", ProgramDomain.Messages), permissions)
    End Sub

    Private Shared Iterator Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
        For Each child As Control In parent.Controls
            Yield child
            For Each inner As Control In AllControls(child)
                Yield inner
            Next
        Next
    End Function

    ' On a first start the first user's calendar is among the calendars the appointment book shows them.
    <Fact>
    Public Sub FirstStart_TheFirstUsersCalendarIsAvailableToThem()
        Assert.Equal(New Object() {1, True}, ProgramDomain.Run(AddressOf ReadTheAvailableCalendars))
    End Sub

    Private Shared Sub ReadTheAvailableCalendars()
        Dim calendars As New vellaLix.vwAvailableCalendarsDataSet
        calendars.vwAvailableCalendars.Load(vellaLix.MPBF.DataReaderFactory.GetvwAvailableCalendarsDataReader.OpenByUserID(1))
        Dim calendar As DataRow = calendars.vwAvailableCalendars.Rows(0)
        ProgramDomain.SetResult(CInt(calendar("CalendarVisibilityPractitionerID")), CBool(calendar("ShowCalendar")))
    End Sub

    ' The merge fields of a reminder are filled from the appointment on a first start.
    <Fact>
    Public Sub FirstStart_AReminderFillsItsMergeFields()
        Assert.Equal(New Object() {"Hello Bob, see you at Main"}, ProgramDomain.Run(AddressOf FillAReminder))
    End Sub

    Private Shared Sub FillAReminder()
        Dim client As Guid = Guid.NewGuid(), appointment As Guid = Guid.NewGuid()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            SoloDatabase.Execute(con, "INSERT INTO [Client] ([ClientGUID], [FirstName], [LastName], [ClientEntryTypeID]) VALUES (?, ?, ?, ?)", client, "Bob", "Jones", 1)
            SoloDatabase.Execute(con, "INSERT INTO [Appointments] ([AppointmentGUID], [ClientGUID], [AppointmentDate], [AppointmentStartTime], [AppointmentEndTime], [PractitionerID], [LabelID]) VALUES (?, ?, ?, ?, ?, ?, ?)", appointment, client, Date.Today, Date.Today.AddHours(10), Date.Today.AddHours(11), 1, 0)
        End Using
        ProgramDomain.SetResult(New vellaLix.MPPresenter.MessageTransformer().ProcessReminderMessage("Hello [ClientFirstName], see you at [Location]", appointment, "Ann Smith"))
    End Sub

End Class
