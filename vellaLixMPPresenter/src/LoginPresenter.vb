''' <summary>
''' Checks a user's ID and password against the stored encrypted password, fills the view with the
''' user's details on a match, and handles forced password changes. The constructor loads the user
''' list into the view at once. Authenticate then opens that user's record, and when
''' MustChangePasswordAtLogin is set it asks the view for a new password and saves it through
''' ResetPassword before returning True.
''' </summary>
<Serializable()> _
Public Class LoginPresenter
    Private _view As ILogin

    Public Sub New(ByVal view As ILogin)

        _view = view
        _view.UserList = GetUserList()

    End Sub
    Public Function Authenticate(UserID As Integer, Password As String) As Boolean

        Return IsAuthenticated(UserID, Password)

    End Function
    Private Function IsAuthenticated(UserID As Integer, Password As String) As Boolean

        Dim Adapter As MPBF.IdpUserPasswordDataReader = MPBF.DataReaderFactory.GetdpUserPasswordDataReader
        Using User As IDataReader = Adapter.Open(UserID)
        ' One row for UserID is expected; only the first row is read.
        User.Read()


        If User("UserPassword").ToString() = MPLicense.Config.Encrypt(Password, True) Then
            If CBool(User("MustChangePasswordAtLogin")) = True Then
                Dim _strPassword As String = String.Empty
                ' The view is prompted again until it returns a non-empty string, so an empty
                ' entry can't become the new password.
                Do While _strPassword = String.Empty
                    _strPassword = GetUserPassword()
                Loop
                ResetPassword(ILogin.ResetType.User, UserID, _strPassword)
            End If
            _view.AccessLevel = CInt(User("AccessLevelID"))
            _view.UserID = DirectCast(User("UserID"), Integer)
            _view.Username = DirectCast(User("UserFirstName"), String) & " " & DirectCast(User("UserLastName"), String)
            _view.AccessLevel = DirectCast(User("AccessLevelID"), Integer)
            _view.IsAdmin = DirectCast(User("IsAdmin"), Boolean)
            Return True
        Else
            Return False
        End If
        End Using

    End Function

    Private Function GetUserPassword() As String

        Return _view.ChangePassword()

    End Function

    Public Sub ResetPassword(_ResetType As ILogin.ResetType, UserID As Integer, Optional _strPassword As String = "")
        Dim uda As MPBF.IUsersDataAdapter = MPBF.DataAdapterFactory.GetUsersDataAdapter()
        Dim uds As New MPBF.UsersDataSet
        ' Loads only this user's row, which uds.Users(0) requires to exist. Update then writes
        ' back the new encrypted password with the flag cleared.
        uda.Fill(uds, UserID)
        Dim udr As MPBF.UsersDataSet.UsersRow = uds.Users(0)
        udr.MustChangePasswordAtLogin = False
        udr.UserPassword = MPLicense.Config.Encrypt(_strPassword, True)
        uda.Update(uds)

    End Sub

    Public Function GetUserList() As MPBF.dpUserListDataSet

        Dim sqlda As MPBF.IdpUserListDataAdapter = MPBF.DataAdapterFactory.GetdpUserListDataAdapter()
        Dim usr As New MPBF.dpUserListDataSet

        sqlda.Fill(usr, True)
        Return usr

    End Function


End Class
