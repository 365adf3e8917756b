Imports System.IO
Imports System.Windows.Forms
Imports Xunit

' The login and the first-run user set-up of the start, on a fresh solo database made from
' the shipped schema. The program's settings are given to a domain of their own.
Public Class LoginTests

    Private Shared ReadOnly ProgramPath As String = GetType(vellaLix.UI.LoginForm).Assembly.Location

    ' On the first start the only user is "Default User"; the set-up screen gives that user the
    ' practitioner's name and a password, which the login then accepts, and a wrong one it refuses.
    <Fact>
    Public Sub FirstRun_TheDefaultUserGetsANameAndAPasswordThatTheLoginAccepts()
        Dim result As Object() = InDomain(AddressOf FirstRun)
        Assert.Equal(New Object() {"Ann Smith", True, False}, result)
    End Sub

    Private Shared Sub FirstRun()
        ' The login form opens the set-up for the one user it lists.
        vellaLix.UI.My.MyApplication.UserID = 1
        Using setup As New vellaLix.UI.SoloUsername
            setup.Show()
            setup.txtFirst.Text = "Ann"
            setup.txtLast.Text = "Smith"
            setup.txtPwd1.Text = "secret"
            setup.txtPwd2.Text = "secret"
            setup.btnNext.PerformClick()
        End Using
        Dim presenter As New vellaLix.MPPresenter.LoginPresenter(New vellaLix.UI.LoginForm)
        AppDomain.CurrentDomain.SetData("result", New Object() {presenter.GetUserList().Users(0).UserFullName, presenter.Authenticate(1, "secret"), presenter.Authenticate(1, "wrong")})
    End Sub

    ' The set-up's OK with the names left empty says so and keeps it open; with the names typed in,
    ' OK saves them and closes it as accepted.
    <Fact>
    Public Sub FirstRun_EmptyNamesKeepTheSetUpOpen()
        Assert.Equal(New Object() {"Name Validation: Please enter your First and Last names before continuing", True, DialogResult.OK, "Bea Jones"}, ProgramDomain.Run(AddressOf SetUpWithoutNames))
    End Sub

    Private Shared Sub SetUpWithoutNames()
        Dim stillOpen As Boolean
        Dim presses As Integer = 0
        Dim pressing As Boolean
        Dim press As EventHandler = Sub()
                                        Dim setup As vellaLix.UI.SoloUsername = Application.OpenForms.OfType(Of vellaLix.UI.SoloUsername)().FirstOrDefault()
                                        If setup Is Nothing OrElse pressing Then Return
                                        presses += 1
                                        If presses = 1 Then
                                            setup.txtPwd1.Text = "secret"
                                            setup.txtPwd2.Text = "secret"
                                        ElseIf presses = 2 Then
                                            stillOpen = setup.Visible
                                            setup.txtFirst.Text = "Bea"
                                            setup.txtLast.Text = "Jones"
                                        End If
                                        If presses <= 2 Then
                                            ' One press at a time, as a user presses: its message is answered before the next.
                                            pressing = True
                                            setup.btnNext.PerformClick()
                                            pressing = False
                                        End If
                                    End Sub
        AddHandler Application.Idle, press
        Dim result As DialogResult
        Using setup As New vellaLix.UI.SoloUsername
            result = setup.ShowDialog()
        End Using
        RemoveHandler Application.Idle, press
        ProgramDomain.SetResult(ProgramDomain.Messages.Single(), stillOpen, result, New vellaLix.MPPresenter.LoginPresenter(New vellaLix.UI.LoginForm).GetUserList().Users(0).UserFullName)
    End Sub

    ' The start's login step shows the login; a wrong password is refused, the right one lets the
    ' user in, and the user, their rights and details are what every screen reads on My.Application.
    <Fact>
    Public Sub LogIn_RefusesAWrongPasswordAndGivesTheUserToTheProgram()
        Dim result As Object() = InDomain(AddressOf LogIn)
        Assert.Equal(New Object() {True, True, 1, "Ann Smith", True, 2, "Ann"}, result)
    End Sub

    Private Shared Sub LogIn()
        ' The state after the first-run set-up: the one user has a name and a password.
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            SoloDatabase.Execute(con, "UPDATE [Users] SET [UserFirstname] = ?, [UserLastName] = ?, [UserPassword] = ? WHERE [UserID] = 1", "Ann", "Smith", MPLicense.Config.Encrypt("secret", True))
        End Using
        Dim refused As Boolean = False
        AddHandler Application.Idle, Sub()
                                         For Each form As vellaLix.UI.LoginForm In Application.OpenForms.OfType(Of vellaLix.UI.LoginForm)().ToList()
                                             refused = Not form.AuthenticateMe(1, "wrong")
                                             form.txtPassword.Text = "secret"
                                             form.btnOK.PerformClick()
                                         Next
                                     End Sub
        Dim loggedIn As Boolean = vellaLix.UI.My.MyApplication.LogIn()
        AppDomain.CurrentDomain.SetData("result", New Object() {refused, loggedIn, vellaLix.UI.My.MyApplication.UserID, vellaLix.UI.My.MyApplication.UserName, vellaLix.UI.My.MyApplication.IsAdmin, vellaLix.UI.My.MyApplication.AccessLevel, vellaLix.UI.My.MyApplication.UserDetails.UserFirstname})
    End Sub

    ' The login opens with the database choice folded away and its OK button within the window.
    <Fact>
    Public Sub LogIn_ShowsItsOKButtonWithTheDatabaseFolded()
        Assert.Equal(New Object() {True, False}, InDomain(AddressOf ShowLogIn))
    End Sub

    Private Shared Sub ShowLogIn()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            SoloDatabase.Execute(con, "UPDATE [Users] SET [UserFirstname] = ?, [UserLastName] = ?, [UserPassword] = ? WHERE [UserID] = 1", "Ann", "Smith", MPLicense.Config.Encrypt("secret", True))
        End Using
        Dim result As Object() = Nothing
        AddHandler Application.Idle, Sub()
                                         For Each form As vellaLix.UI.LoginForm In Application.OpenForms.OfType(Of vellaLix.UI.LoginForm)().ToList()
                                             result = {form.LayoutControl1.ClientRectangle.Contains(form.btnOK.Bounds), form.txtSoloDB.Visible}
                                             form.txtPassword.Text = "secret"
                                             form.btnOK.PerformClick()
                                         Next
                                     End Sub
        vellaLix.UI.My.MyApplication.LogIn()
        AppDomain.CurrentDomain.SetData("result", result)
    End Sub

    ' Runs the step in a domain whose settings name a fresh solo database, on a fresh machine (the
    ' settings that ship), with the data settings made as the start makes them.
    Private Shared Function InDomain(ByVal [step] As CrossAppDomainDelegate) As Object()
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Dim configFile As String = Path.Combine(folder, "vellaLix.exe.config")
        Dim settings As XElement = XElement.Load(ProgramPath & ".config")
        settings.<MPLicense.My.MySettings>.<setting>.<value>.Value = "HKEY_CURRENT_USER\Software\symeLin\vellaLix.Tests.Login"
        settings.Save(configFile)
        Dim domain As AppDomain = AppDomain.CreateDomain("login", Nothing, New AppDomainSetup() With {.ApplicationBase = AppDomain.CurrentDomain.BaseDirectory, .ConfigurationFile = configFile})
        Try
            domain.SetData("database", Path.Combine(folder, "vellaLix.sdf"))
            domain.DoCallBack(AddressOf ConnectData)
            domain.DoCallBack([step])
            Return DirectCast(domain.GetData("result"), Object())
        Finally
            AppDomain.Unload(domain)
            Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\symeLin\vellaLix.Tests.Login", False)
            Directory.Delete(folder, True)
        End Try
    End Function

    Private Shared Sub ConnectData()
        Microsoft.Win32.Registry.SetValue(MPLicense.Config.RegistryBase_User, "", AppDomain.CurrentDomain.GetData("database"))
        vellaLix.UI.My.MyApplication.LANNEVEL.LoadSettings()
        vellaLix.UI.My.MyApplication.ConnectData()
        vellaLix.UI.My.MyApplication.RegisterDataFactories()
    End Sub

End Class
