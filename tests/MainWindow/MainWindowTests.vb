Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

' The main window (J01's last step, J13) behind the login, on a fresh solo database made from the
' shipped schema. The program's settings are given to a domain of their own.
Public Class MainWindowTests

    Private Shared ReadOnly ProgramPath As String = GetType(vellaLix.UI.MainForm).Assembly.Location

    ' J13: the window loads, and a click on a group of the navigation bar shows that group's ribbon page.
    <Fact>
    Public Sub NavigationGroupClick_ShowsTheGroupsRibbonPage()
        Assert.Equal(New Object() {"Appointments", "Reports"}, InDomain(AddressOf ClickReports))
    End Sub

    Private Shared Sub ClickReports()
        vellaLix.UI.My.MyApplication.UserID = 1
        ' The messages the load shows on a fresh machine (such as the spelling dictionaries missing) are answered.
        AddHandler Application.Idle, Sub()
                                         For Each form As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) Not TypeOf f Is vellaLix.UI.MainForm).ToList()
                                             form.Close()
                                         Next
                                     End Sub
        Using main As New vellaLix.UI.MainForm
            main.Show()
            Dim first As String = main.RibbonControl1.SelectedPage.Text
            Dim header As Button = main.NavBarControlMain.Controls.OfType(Of Button)().First(Function(b) b.Text = "Reports")
            GetType(Control).GetMethod("OnMouseUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(header, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
            AppDomain.CurrentDomain.SetData("result", New Object() {first, main.RibbonControl1.SelectedPage.Text})
        End Using
    End Sub

    ' Runs the step in a domain whose settings name a fresh solo database, on a machine whose registry
    ' says solo, with the settings and data settings made as the start makes them.
    Private Shared Function InDomain(ByVal [step] As CrossAppDomainDelegate) As Object()
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Dim configFile As String = Path.Combine(folder, "vellaLix.exe.config")
        Dim settings As XElement = XElement.Load(ProgramPath & ".config")
        settings.<MPLicense.My.MySettings>.<setting>.<value>.Value = "HKEY_CURRENT_USER\Software\symeLin\vellaLix.Tests.MainWindow"
        settings.Save(configFile)
        Dim domain As AppDomain = AppDomain.CreateDomain("main", Nothing, New AppDomainSetup() With {.ApplicationBase = AppDomain.CurrentDomain.BaseDirectory, .ConfigurationFile = configFile})
        Try
            domain.SetData("database", Path.Combine(folder, "vellaLix.sdf"))
            domain.DoCallBack(AddressOf ConnectData)
            domain.DoCallBack([step])
            Return DirectCast(domain.GetData("result"), Object())
        Finally
            AppDomain.Unload(domain)
            Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\symeLin\vellaLix.Tests.MainWindow", False)
            Directory.Delete(folder, True)
        End Try
    End Function

    Private Shared Sub ConnectData()
        Microsoft.Win32.Registry.SetValue(MPLicense.Config.RegistryBase_User, MPLicense.Config.gk_IsNetworkVersion, "False")
        Microsoft.Win32.Registry.SetValue(MPLicense.Config.RegistryBase_User, "", AppDomain.CurrentDomain.GetData("database"))
        vellaLix.UI.My.MyApplication.LANNEVEL.LoadSettings()
        vellaLix.UI.My.MyApplication.ConnectData()
        vellaLix.UI.My.MyApplication.RegisterDataFactories()
    End Sub

End Class
