''' <summary>
''' Shows a modal dialog where an administrator picks their name and enters a password. Constructing
''' the form creates the presenter, and the presenter fills the admin drop-down through UserList
''' before the form is shown. OK closes the dialog with DialogResult.OK only after the presenter
''' confirms the password; every other way out leaves Cancel.
''' </summary>
Public Class OptionsAdminAuthorise

#Region "Class Level Declarations"
  Dim presenter As OptionsAdminAuthorisePresenter
  Private _userList As MPBF.dpUserListDataSet
#End Region

#Region "Form Control"
  Public Sub New()

    ' This call is required by the designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    Me.Icon = My.Resources.mp16

    presenter = New OptionsAdminAuthorisePresenter(Me)
    ' Cancel is the default, so closing the window by any route other than a successful OK reports
    ' failure to the caller.
    Me.DialogResult = DialogResult.Cancel
    Me.AcceptButton = Me.btnOK
    Me.TopMost = True
  End Sub
#End Region

#Region "Public Interface"
  Public Property UserList() As MPBF.dpUserListDataSet
    Get
      Return _userList
    End Get
    Set(ByVal value As MPBF.dpUserListDataSet)
      _userList = value
      With _userList.Users.DefaultView
        ' Only rows whose IsAdmin is 1 are offered, ordered by full name.
        .RowFilter = "IsAdmin = 1"
        .Sort = "UserFullName"
      End With

      With ddAdmin.Properties
        .ValueMember = "UserID"
        .DisplayMember = "UserFullName"
        ' The editor's EditValue then holds the selected row's UserID, which btnOK_Click converts
        ' with CInt.
        .DataSource = _userList.Users.DefaultView
      End With
    End Set
  End Property
#End Region

#Region "Control Manipulation"
  Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click

    ' A blank password or no selection stops here, before any database lookup, and the dialog
    ' stays open.
    If txtAdminPwd.Text = String.Empty OrElse ddAdmin.EditValue Is Nothing Then
      MessageBox.Show(My.Resources.UsernamePasswordRequired, My.Resources.MessageCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
      Return
    ElseIf AuthenticateMe(CInt(ddAdmin.EditValue), txtAdminPwd.Text) = False Then
      MessageBox.Show(My.Resources.IncorrectPassword, My.Resources.MessageCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
      Return

    Else
      Me.DialogResult = Windows.Forms.DialogResult.OK
      Me.Close()
    End If
  End Sub

  Public Function AuthenticateMe(ByVal UserID As Integer, ByVal Password As String) As Boolean
    Return presenter.Authenticate(UserID, Password)
  End Function

  Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
    Me.DialogResult = DialogResult.Cancel
    Me.Close()
  End Sub

#End Region

End Class
