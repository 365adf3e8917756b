Imports System.Diagnostics
Imports System.IO
Imports Xunit

' The program's start: vellaLix.exe's own start-up steps, on a fresh machine whose settings point
' at a temporary folder.
Public Class StartTests

    Private Shared ReadOnly ProgramPath As String = GetType(vellaLix.UI.SplashForm).Assembly.Location

    ' The data settings on a machine whose registry says solo and names no database yet: the solo
    ' database the .config names is created, XPO's data layer reads it, and the adapter factory the
    ' .config names (007's, loaded from the program's folder) fills a DataSet from it. The program's
    ' settings are given to a domain of their own.
    <Fact>
    Public Sub DataSettings_CreateTheSoloDatabaseThatXpoReads()
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Dim configFile As String = Path.Combine(folder, "vellaLix.exe.config")
        Dim settings As XElement = XElement.Load(ProgramPath & ".config")
        settings.<connectionStrings>.<add>.@connectionString = "Data Source=" & Path.Combine(folder, "vellaLix.sdf")
        settings.<MPLicense.My.MySettings>.<setting>.<value>.Value = "HKEY_CURRENT_USER\Software\symeLin\vellaLix.Tests.Start"
        settings.Save(configFile)
        Dim domain As AppDomain = AppDomain.CreateDomain("start", Nothing, New AppDomainSetup() With {.ApplicationBase = AppDomain.CurrentDomain.BaseDirectory, .ConfigurationFile = configFile})
        Try
            domain.SetData("database", Path.Combine(folder, "vellaLix.sdf"))
            domain.DoCallBack(AddressOf ConnectData)
            Assert.True(File.Exists(Path.Combine(folder, "vellaLix.sdf")))
            Assert.Equal(False, domain.GetData("network"))
            Assert.Equal("Default", domain.GetData("user"))
            Assert.Equal("vellaLix.MPBF.SQLCE.UsersDataAdapter", domain.GetData("adapter"))
            Assert.Equal("Default", domain.GetData("filled"))
        Finally
            AppDomain.Unload(domain)
            Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\symeLin\vellaLix.Tests.Start", False)
            Directory.Delete(folder, True)
        End Try
    End Sub

    Private Shared Sub ConnectData()
        Microsoft.Win32.Registry.SetValue(MPLicense.Config.RegistryBase_User, MPLicense.Config.gk_IsNetworkVersion, "False")
        Microsoft.Win32.Registry.SetValue(MPLicense.Config.RegistryBase_User, "", AppDomain.CurrentDomain.GetData("database"))
        vellaLix.UI.My.MyApplication.ConnectData()
        AppDomain.CurrentDomain.SetData("network", vellaLix.UI.My.MyApplication.NetworkVersion)
        Using session As New DevExpress.Xpo.Session()
            AppDomain.CurrentDomain.SetData("user", session.GetObjectByKey(Of vellaLix.Data.Users)(1).UserFirstname)
        End Using
        ' The start command runs the program from its own folder, where the .config's factory lies.
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        vellaLix.UI.My.MyApplication.RegisterDataFactories()
        Dim adapter As vellaLix.MPBF.IUsersDataAdapter = vellaLix.MPBF.DataAdapterFactory.GetUsersDataAdapter()
        Dim users As New vellaLix.MPBF.UsersDataSet()
        adapter.Fill(users)
        AppDomain.CurrentDomain.SetData("adapter", adapter.GetType().FullName)
        AppDomain.CurrentDomain.SetData("filled", users.Users.FindByUserID(1).UserFirstname)
    End Sub

    ' The licence check comes first: the start runs the licence manager's check, and when that ends
    ' without a valid licence (here its window is closed by ending it) the program ends before its
    ' data settings, so no database is made.
    <Fact>
    Public Sub LicenceCheck_WithoutAValidLicenceTheProgramEndsBeforeItsData()
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Path.Combine(folder, "home"))
        Dim info As New ProcessStartInfo("mono", """" & ProgramPath & """") With {.UseShellExecute = False, .WorkingDirectory = folder}
        info.EnvironmentVariables("HOME") = Path.Combine(folder, "home")
        info.EnvironmentVariables("MONO_REGISTRY_PATH") = Path.Combine(folder, "machine")
        Using program As Process = Process.Start(info)
            Dim check As Integer = 0
            Dim waited As Integer = 0
            Do While check = 0 AndAlso waited < 60000
                Threading.Thread.Sleep(200)
                waited += 200
                For Each pid As String In Directory.GetDirectories("/proc").Select(Function(d) Path.GetFileName(d)).Where(Function(d) d.All(AddressOf Char.IsDigit))
                    Try
                        Dim commandLine As String = File.ReadAllText("/proc/" & pid & "/cmdline").Replace(ChrW(0), " ")
                        If commandLine.Contains("MPLicenseManager.exe checklicense") AndAlso File.ReadAllText("/proc/" & pid & "/status").Contains("PPid:" & vbTab & program.Id & vbLf) Then check = CInt(pid)
                    Catch ex As IOException
                    End Try
                Next
            Loop
            Assert.NotEqual(0, check)
            Process.GetProcessById(check).Kill()
            Assert.True(program.WaitForExit(60000), "the program went on after the licence check")
            Assert.Equal(0, program.ExitCode)
        End Using
        Assert.False(File.Exists(Path.Combine(folder, "vellaLix.sdf")))
        Directory.Delete(folder, True)
    End Sub

End Class
