Imports System.IO
Imports System.Windows.Forms

' The program behind its licence check, for the job tests: a domain of its own with the program's
' settings (its .config) naming a fresh solo database, the data settings made as the start makes them,
' the first user logged in as the login lets them in, and the main window opened as the start opens it.
' A step runs inside that domain and hands its result back with SetResult.
Public Module ProgramDomain

    Private ReadOnly ProgramPath As String = GetType(vellaLix.UI.MainForm).Assembly.Location

    ' Mono fails on the spelling package's classes (which the main window's dictionary loads) in a domain
    ' made after one that used them was unloaded, unless the tests' own domain has used them first.
    Private ReadOnly SpellingClasses As Object = WeCantSpell.Hunspell.WordList.CreateFromWords({"a"})

    ''' <summary>Runs the steps, in order, in a fresh program domain, and gives what the last one set with SetResult.</summary>
    Public Function Run(ByVal ParamArray steps() As CrossAppDomainDelegate) As Object()
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Dim key As String = "vellaLix.Tests." & Path.GetFileName(folder)
        Dim configFile As String = Path.Combine(folder, "vellaLix.exe.config")
        Dim settings As XElement = XElement.Load(ProgramPath & ".config")
        settings.<MPLicense.My.MySettings>.<setting>.<value>.Value = "HKEY_LOCAL_MACHINE\Software\symeLin\" & key
        settings.<connectionStrings>.<add>.@connectionString = "Data Source=" & Path.Combine(folder, "vellaLix.sdf")
        settings.Save(configFile)
        Dim domain As AppDomain = AppDomain.CreateDomain(key, Nothing, New AppDomainSetup() With {.ApplicationBase = AppDomain.CurrentDomain.BaseDirectory, .ConfigurationFile = configFile})
        Try
            domain.SetData("folder", folder)
            domain.DoCallBack(AddressOf ConnectData)
            For Each [step] As CrossAppDomainDelegate In steps
                domain.DoCallBack([step])
            Next
            Return DirectCast(domain.GetData("result"), Object())
        Finally
            AppDomain.Unload(domain)
            Microsoft.Win32.Registry.LocalMachine.DeleteSubKeyTree("Software\symeLin\" & key, False)
            Directory.Delete(folder, True)
        End Try
    End Function

    ''' <summary>The folder the domain's database and files lie in.</summary>
    Public ReadOnly Property Folder As String
        Get
            Return CStr(AppDomain.CurrentDomain.GetData("folder"))
        End Get
    End Property

    ''' <summary>The message boxes the program showed in this domain, as "caption: text", each answered with Answer.</summary>
    Public ReadOnly Messages As New List(Of String)

    ''' <summary>The button the next message boxes are answered with.</summary>
    Public Answer As DialogResult = DialogResult.OK

    Private Sub AnswerMessageBoxes(ByVal sender As Object, ByVal e As EventArgs)
        For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().FullName = "System.Windows.Forms.MessageBox+MessageBoxForm").ToList()
            Messages.Add(box.Text & ": " & CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)))
            box.DialogResult = Answer
        Next
    End Sub

    Public Sub SetResult(ByVal ParamArray values() As Object)
        AppDomain.CurrentDomain.SetData("result", values)
    End Sub

    ' The start's settings and data settings on a fresh machine whose user keeps their files in the
    ' domain's folder, then the login of user 1.
    Private Sub ConnectData()
        For Each folderSetting As String In {MPLicense.Config.gK_UserFiles, MPLicense.Config.gK_LocalDocumentStorage, MPLicense.Config.gK_RemoteDocumentStorage}
            Microsoft.Win32.Registry.SetValue(MPLicense.Config.RegistryBase_User, folderSetting, Folder)
        Next
        vellaLix.UI.My.MyApplication.LANNEVEL.LoadSettings()
        ' The user's option "Show Appointment Book on Startup" unticked: the tests that need the book open it.
        vellaLix.UI.My.MyApplication.LANNEVEL.ShowAppointmentBookOnStartup = False
        vellaLix.UI.My.MyApplication.ConnectData()
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        vellaLix.UI.My.MyApplication.RegisterDataFactories()
        AddHandler Application.Idle, AddressOf AnswerMessageBoxes
        ' The login form, as the start shows it: user 1 with a password.
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            SoloDatabase.Execute(con, "UPDATE [Users] SET [UserFirstname] = ?, [UserLastName] = ?, [UserPassword] = ? WHERE [UserID] = 1", "Ann", "Smith", MPLicense.Config.Encrypt("secret", True))
        End Using
        Dim logIn As EventHandler = Sub()
                                        For Each form As vellaLix.UI.LoginForm In Application.OpenForms.OfType(Of vellaLix.UI.LoginForm)().ToList()
                                            form.txtPassword.Text = "secret"
                                            form.btnOK.PerformClick()
                                        Next
                                    End Sub
        AddHandler Application.Idle, logIn
        vellaLix.UI.My.MyApplication.LogIn()
        RemoveHandler Application.Idle, logIn
    End Sub

    ''' <summary>The main window, opened and loaded as the start opens it after the login.</summary>
    Public Function OpenMainWindow() As vellaLix.UI.MainForm
        Dim main As vellaLix.UI.MainForm = vellaLix.UI.My.MyProject.Forms.MainForm
        main.Show()
        Application.DoEvents()
        Return main
    End Function

    ''' <summary>The open window of the given type (an MDI child of the main window, or a window of its own).</summary>
    Public Function OpenForm(Of T As Form)() As T
        Application.DoEvents()
        Dim main As vellaLix.UI.MainForm = vellaLix.UI.My.MyProject.Forms.MainForm
        Return Application.OpenForms.OfType(Of T)().Concat(main.MdiChildren.OfType(Of T)()).FirstOrDefault()
    End Function

End Module
