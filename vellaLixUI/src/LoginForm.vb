''' <summary>
''' Login dialog where the user picks a name from a bound lookup, types a password and, for
''' "Network" or "Solo" installs, can point the program at a different database. Load creates a
''' LoginPresenter with this form as its ILogin view, then reads UserList straight away, so the list
''' must already be set by then. The UserList setter binds the combo, and the combo's
''' EditValueChanged keeps UserID in step. OK either saves a changed database setting and ends the
''' process, or validates the input, authenticates through the presenter, copies the user's admin
''' flag and access level, stores the last user and closes with DialogResult.OK.
''' </summary>
Public Class LoginForm
    Inherits DevExpress.XtraEditors.XtraForm
    Implements MPPresenter.ILogin
    ''' <summary>
    ''' Created in Load; AuthenticateMe goes through it, so calling that before Load has run throws
    ''' a NullReferenceException.
    ''' </summary>
    Protected presenter As MPPresenter.LoginPresenter = Nothing
    ''' <summary>
    ''' Set only when the setup in Load throws, which makes Load cancel and close the form instead
    ''' of continuing.
    ''' </summary>
    Private CloseForm As Boolean = False
    Private _IsFirstLogin As Boolean = False
    ''' <summary>
    ''' Returned by ChangePassword; every read of Password overwrites it with the editor's current
    ''' value.
    ''' </summary>
    Private _password As String = String.Empty
    Private _username As String = String.Empty
    Private _accessLevel As Integer = 0
    Private _isAdmin As Boolean = False
    ''' <summary>
    ''' Kept equal to the combo's EditValue by cboUsers_EditValueChanged.
    ''' </summary>
    Private _userID As Integer
    Private _authenticated As Boolean = False
    ''' <summary>
    ''' Also the data source of cboUsers; the setter rebinds the combo each time it is assigned.
    ''' </summary>
    Private _userList As MPBF.dpUserListDataSet

    ''' <summary>
    ''' Comes from a separate UsersDataSet query, not from the row in _userList.
    ''' </summary>
    Private _userSelected As MPBF.UsersDataSet.UsersRow


    Public Sub New()
        Me.InitializeComponent()
        ' These switches change process-wide DevExpress and WinForms defaults, so later forms are
        ' also drawn without skins, animation, shadows or visual styles.
        If My.Settings.MPLiveHosted = True Then
            DevExpress.Skins.SkinManager.DisableFormSkins()
            DevExpress.Skins.SkinManager.DisableMdiFormSkins()
            DevExpress.XtraBars.BarAndDockingController.Default.PropertiesBar.MenuAnimationType = DevExpress.XtraBars.AnimationType.None
            DevExpress.XtraBars.BarAndDockingController.Default.PropertiesBar.SubmenuHasShadow = False
            DevExpress.XtraBars.BarAndDockingController.Default.PropertiesBar.AllowLinkLighting = False
            Windows.Forms.Application.VisualStyleState = System.Windows.Forms.VisualStyles.VisualStyleState.NoneEnabled
            DevExpress.LookAndFeel.UserLookAndFeel.Default.SetStyle3D()
        End If
    End Sub

#Region " EVENT HANDLERS"

#Region " BUTTONS CLICKED"

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Dim dbChanged As Boolean = False
        Dim myusers As MPBF.dpUserListDataSet.UsersRow

        ' The comparison is against VersionType's string name, so any version type other than
        ' these two skips the database check entirely.
        Select Case My.Application.LANNEVEL.VersionType.ToString()
            Case "Network"
                ' CStr turns a Nothing EditValue into an empty string, so clearing the box counts
                ' as a change unless the stored name is also empty.
                If My.Application.LANNEVEL.NetworkDBName <> CStr(txtNetworkDB.EditValue) Then
                    My.Application.LANNEVEL.NetworkDBName = txtNetworkDB.EditValue
                    dbChanged = True
                End If

            Case "Solo"
                If My.Application.LANNEVEL.SoloDB <> CStr(txtSoloDB.EditValue) Then
                    My.Application.LANNEVEL.SoloDB = txtSoloDB.EditValue
                    dbChanged = True
                End If
        End Select

        ' Settings are saved before the process is terminated because the new database is only
        ' picked up on the next start.
        If dbChanged Then
            My.Application.LANNEVEL.SaveSettings()
            Me.SendToBack()
            DevExpress.XtraEditors.XtraMessageBox.Show("Please restart vellaLix to connect to your chosen Database", "Program restart required", MessageBoxButtons.OK, MessageBoxIcon.Information)
            KillApp()
            System.Windows.Forms.Application.Exit()
            Exit Sub
        End If

        ' Checks txtPassword.Text directly rather than the Password property, and treats a combo
        ' with no selection as missing input.
        If txtPassword.Text = String.Empty OrElse cboUsers.EditValue Is Nothing Then
            MessageBox.Show(My.Resources.UsernamePasswordRequired, My.Resources.MessageCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' The application-wide UserID is assigned before authentication, so it holds the chosen ID
        ' even when the password is then rejected.
        My.Application.UserID = UserID
        If Not AuthenticateMe(UserID, txtPassword.Text) Then
            MessageBox.Show(My.Resources.IncorrectPassword, My.Resources.MessageCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' If no list row matches UserID, UserSelected, IsAdmin and AccessLevel keep whatever
        ' values they had before.
        For Each myusers In UserList.Users.Rows
            If myusers.UserID = UserID Then
                UserSelected = GetUserRow(UserID)
                IsAdmin = myusers.IsAdmin
                AccessLevel = myusers.AccessLevelID
                Exit For
            End If
        Next

        ' Read back in Load to preselect this user on non-Solo installs.
        My.Settings.LastUser = UserID
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    ''' <summary>
    ''' Fills a new UsersDataSet for the one ID and returns its first row; Users(0) throws if the
    ''' query returns no rows.
    ''' </summary>
    Private Function GetUserRow(ByVal userID As Integer) As MPBF.UsersDataSet.UsersRow
        Dim taUsers As MPBF.IUsersDataAdapter = MPBF.DataAdapterFactory.GetUsersDataAdapter
        Dim dsUsers As New MPBF.UsersDataSet
        taUsers.FillByUserID(dsUsers, userID)
        Return dsUsers.Users(0)
    End Function

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
#End Region

#End Region

#Region " FUNCTIONS & METHODS "

    ''' <summary>
    ''' The getter reads the editor each time, so a value assigned through the setter lasts only
    ''' until the next read; an empty editor whose EditValue is Nothing yields Nothing.
    ''' </summary>
    Public Property Password() As String Implements MPPresenter.ILogin.Password
        Get
            _password = DirectCast(txtPassword.EditValue, String)
            Return _password
        End Get
        Set(ByVal Value As String)
            _password = Value
        End Set
    End Property

    Public Property Username() As String Implements MPPresenter.ILogin.Username
        Get
            Return _username
        End Get
        Set(ByVal Value As String)
            _username = Value
        End Set
    End Property

    ''' <summary>
    ''' Caches the presenter's answer in _authenticated, which the Authenticated property then
    ''' exposes.
    ''' </summary>
    Public Function AuthenticateMe(ByVal UserID As Integer, ByVal Password As String) As Boolean Implements MPPresenter.ILogin.AuthenticateMe
        _authenticated = presenter.Authenticate(UserID, Password)
        Return _authenticated
    End Function

    Public Property AccessLevel() As Integer Implements MPPresenter.ILogin.AccessLevel
        Get
            Return _accessLevel
        End Get
        Set(ByVal Value As Integer)
            _accessLevel = Value
        End Set
    End Property

    Public Property IsAdmin() As Boolean Implements MPPresenter.ILogin.IsAdmin
        Get
            Return _isAdmin
        End Get
        Set(ByVal Value As Boolean)
            _isAdmin = Value
        End Set
    End Property

    Public Property UserID() As Integer Implements MPPresenter.ILogin.UserID
        Get
            Return _userID
        End Get
        Set(ByVal value As Integer)
            _userID = value
        End Set
    End Property

    ''' <summary>
    ''' Shows a modal child form owned by this one and disposes it on return; the returned value is
    ''' _password, which changes only if the Password setter runs while the dialog is open.
    ''' </summary>
    Public Function ChangePassword() As String Implements MPPresenter.ILogin.ChangePassword
        'use a child form to handle this

        Dim updateForm As PasswordUpdateForm = New PasswordUpdateForm

        With updateForm
            .StartPosition = FormStartPosition.CenterScreen
            .Owner = Me
            Me.SendToBack()
            .ShowDialog()
            .Dispose()
        End With

        Return _password

    End Function

    Public Property Authenticated() As Boolean Implements MPPresenter.ILogin.Authenticated
        Get
            Return _authenticated
        End Get
        Set(ByVal value As Boolean)
            _authenticated = value
        End Set

    End Property

    ''' <summary>
    ''' The combo shows UserFullName but uses UserID as its value, so cboUsers.EditValue always
    ''' holds a user ID; assigning Nothing here throws when the setter reaches _userList.Users.
    ''' </summary>
    Public Property UserList() As MPBF.dpUserListDataSet Implements MPPresenter.ILogin.UserList
        Get
            Return _userList
        End Get
        Set(ByVal value As MPBF.dpUserListDataSet)
            _userList = value
            With cboUsers.Properties
                .DataSource = _userList.Users
                .DisplayMember = _userList.Users.UserFullNameColumn.ColumnName
                .ValueMember = _userList.Users.UserIDColumn.ColumnName
            End With
        End Set
    End Property

#End Region

    Private Sub LoginForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            presenter = New MPPresenter.LoginPresenter(Me)

            Select Case My.Application.LANNEVEL.VersionType.ToString()
                Case "Network"
                    txtNetworkDB.EditValue = My.Application.LANNEVEL.NetworkDBName

                    ' On Network installs the database box is still filled so that the comparison
                    ' on OK sees no change, but the whole group is hidden.
                    LayoutGroupDatabase.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

                Case "Solo"
                    txtSoloDBLayoutItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    LayoutGroupDatabase.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    txtNetworkDBLayoutItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    txtSoloDB.EditValue = My.Application.LANNEVEL.SoloDB
            End Select
            ' Starts collapsed on either install type, which triggers GroupExpandChanged and the
            ' height adjustment.
            LayoutGroupDatabase.Expanded = False

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message & " " & ex.Source & " " & ex.StackTrace)
            CloseForm = True
        End Try

        ' Stops Load here so the first-login and user lookup steps never run against a presenter
        ' that failed to initialise.
        If CloseForm Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
            Exit Sub
        End If

        'Check if this is the very first login - no users exist.
        If UserList.Users(0).UserFullName = "Default User" Then
            ' A first row named "Default User" together with a single record in the users table
            ' marks a fresh system.
            _IsFirstLogin = True
            Dim taUsers As MPBF.IUsersDataAdapter = MPBF.DataAdapterFactory.GetUsersDataAdapter
            ' When only the default user exists, the user is asked for a username and the process
            ' then ends whether or not that dialog returns OK.
            If taUsers.GetRecordCount() = 1 Then
                My.Application.UserID = UserList.Users(0).UserID
                'Prompt for the Username for Solo users - this is because the DefaultUser is not editted or deleted as it is also the SysAdmin.
                Dim SoloUname As New SoloUsername
                With SoloUname
                    .StartPosition = FormStartPosition.CenterParent
                    .TopMost = True
                    If .ShowDialog() = DialogResult.OK Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Please restart vellaLix for your Username and Password to take effect.", "First Login on this system", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                    KillApp()
                    System.Windows.Forms.Application.Exit()
                    Exit Sub
                End With

            End If
        End If

        'Lock down the UserID
        If My.Application.VersionType = "Solo" Then
            ' Solo installs are locked to the first user in the list, with the combo disabled and
            ' its dropdown button hidden.
            cboUsers.EditValue = UserList.Users(0).UserID
            cboUsers.Enabled = False
            cboUsers.Properties.Buttons(0).Visible = False
        Else
            'remember last user
            If My.Settings.LastUser <> 0 Then cboUsers.EditValue = My.Settings.LastUser
        End If

        Me.BringToFront()
        ' Focus goes to the password box because the user is usually already chosen at this point.
        txtPassword.Select()
        Me.Activate()

    End Sub

    ''' <summary>
    ''' Offers the current database plus one other. "vellaLix" adds "vellaLix_Demo", and a name
    ''' ending in "Demo" adds "vellaLix".
    ''' </summary>
    Private Sub PopulateNetworkDBNames()
        With txtNetworkDB
            .Properties.Items.Add(My.Application.LANNEVEL.NetworkDBName)
            'Add the Demo to the list as well if not already on demo.
            If Not My.Application.LANNEVEL.NetworkDBName.EndsWith("Demo") Then
                .Properties.Items.Add("vellaLix_Demo")
            Else
                .Properties.Items.Add("vellaLix")
            End If
        End With
    End Sub

    Private Sub KillApp()
        Dim MPsql As System.Diagnostics.Process
        MPsql = System.Diagnostics.Process.GetCurrentProcess
        MPsql.Kill()
    End Sub

    Public ReadOnly Property SecurityKey() As String Implements MPPresenter.ILogin.SecurityKey
        Get
            Return "SECURITY_KEY_PLACEHOLDER"
        End Get
    End Property

    Private Sub cboUsers_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboUsers.EditValueChanged
        UserID = cboUsers.EditValue
    End Sub

    Public Property UserSelected() As MPBF.UsersDataSet.UsersRow Implements MPPresenter.ILogin.UserSelected
        Get
            Return _userSelected
        End Get
        Set(ByVal value As MPBF.UsersDataSet.UsersRow)
            _userSelected = value
        End Set
    End Property

    Private Sub LayoutControl1_GroupExpandChanged(ByVal sender As Object, ByVal e As DevExpress.XtraLayout.Utils.LayoutGroupEventArgs) Handles LayoutControl1.GroupExpandChanged
        Dim lc As DevExpress.XtraLayout.LayoutControl = DirectCast(sender, DevExpress.XtraLayout.LayoutControl)
        ' Resizes the form so its client area matches the layout's minimum height; e.g. Height
        ' 300, ClientSize.Height 270 and MinSize.Height 180 give 180 + 30 = 210.
        Me.Height = lc.Root.MinSize.Height + (Me.Height - Me.ClientSize.Height)
    End Sub

    Private Sub txtSoloDB_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSoloDB.ButtonClick
        Dim openFileDialog As New OpenFileDialog
        With openFileDialog
            ' The dialog opens in the folder of the current Solo database, falling back to
            ' UserFiles when that folder name is empty.
            Dim _dir As String = My.Computer.FileSystem.GetFileInfo(My.Application.LANNEVEL.SoloDB).DirectoryName
            If String.IsNullOrEmpty(_dir) Then _dir = My.Application.LANNEVEL.UserFiles
            .InitialDirectory = _dir
            .Multiselect = False
            .FileName = ""
            .Filter = "vellaLix Database (*.SDF)|*.sdf"
            .Title = "Please select a file..."
            .SupportMultiDottedExtensions = False
            .ShowReadOnly = False
            .ShowHelp = False
            ' Only a confirmed, non-empty selection replaces the box value; the setting itself
            ' changes only when OK is pressed.
            If .ShowDialog = Windows.Forms.DialogResult.OK And .FileName <> "" Then
                txtSoloDB.EditValue = .FileName
            End If
        End With


    End Sub
End Class
