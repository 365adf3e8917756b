''' <summary>
''' Loads the user list into the view during construction and checks a user's password against the
''' stored value on request.
''' </summary>
Public Class OptionsAdminAuthorisePresenter

#Region "Class Level Declarations"
  Private _view As OptionsAdminAuthorise
#End Region

  Public Sub New(ByVal view As OptionsAdminAuthorise)
    _view = view
    Init()
  End Sub

  Private Sub Init()
    Dim UserListAdapter As MPBF.IdpUserListDataAdapter
    Dim dsuserList As New MPBF.dpUserListDataSet
    UserListAdapter = MPBF.DataAdapterFactory.GetdpUserListDataAdapter()
    UserListAdapter.Fill(dsuserList, True)
    _view.UserList = dsuserList

  End Sub

  Public Function Authenticate(ByVal userID As Integer, ByVal password As String) As Boolean
    Dim UserPasswordReader As MPBF.IdpUserPasswordDataReader = MPBF.DataReaderFactory.GetdpUserPasswordDataReader
    Using DataReader As IDataReader = UserPasswordReader.Open(userID)
    DataReader.Read()
    ' The typed password is encrypted with Config.Encrypt and compared as a string with the stored
    ' UserPassword, so the stored value is never decrypted.
    Return (DataReader("UserPassword").ToString = MPLicense.Config.Encrypt(password, True))
    End Using

  End Function
End Class
