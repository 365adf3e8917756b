Imports System.IO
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

End Class
