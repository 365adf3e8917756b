' A dialog that creates, edits or answers a note stored through XPO, with its own UnitOfWork on
' the default data layer. The constructor either makes a new Notes or loads one by key. The Load
' handler fills the user dropdown, then either builds a reply note, sets defaults for a new note,
' or copies the loaded note into the controls. The OK handler validates, writes the control values
' back by popup/public choice and commits; Cancel closes without committing.
Imports vellaLix.Data
Imports DevExpress.Xpo
Imports DevExpress.XtraEditors

Public Class NewNoteView
    ''' <summary>
    ''' Always belongs to _uowNote; Load swaps it for a fresh object when replying, so OK saves the
    ''' reply, not the received note.
    ''' </summary>
    Dim _note As Notes
    Public Property NoteDate() As DateTime
        Get
            Return NoteDateDateEdit.DateTime
        End Get
        Set(ByVal value As DateTime)
            NoteDateDateEdit.DateTime = value
        End Set
    End Property

    Private _NoteGUID As Guid
    Public Property NoteGUID() As Guid
        Get
            Return _NoteGUID
        End Get
        Set(ByVal value As Guid)
            _NoteGUID = value
        End Set
    End Property

    ''' <summary>
    ''' Set only by the Guid constructor and read once, in Load.
    ''' </summary>
    Dim _popupReply As Boolean
    Dim _noteslist As XPCollection(Of Notes)
    Dim _uowNote As UnitOfWork

    Public Sub New(ByVal lNoteDate As Date)

        InitializeComponent()
        _uowNote = New DevExpress.Xpo.UnitOfWork(DevExpress.Xpo.XpoDefault.DataLayer)
        _note = New Notes(_uowNote)

        NoteDate = lNoteDate
        ' Guid.Empty is what Load tests to treat the note as new and apply defaults.
        _NoteGUID = Guid.Empty
    End Sub

    Public Sub New(ByVal lNoteGuid As Guid, ByVal IsReply As Boolean)

        InitializeComponent()
        _uowNote = New DevExpress.Xpo.UnitOfWork(DevExpress.Xpo.XpoDefault.DataLayer)
        _note = _uowNote.GetObjectByKey(Of Notes)(lNoteGuid)

        NoteDate = _note.NoteDate
        _NoteGUID = lNoteGuid

        _popupReply = IsReply

    End Sub

    Public Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If String.IsNullOrEmpty(NoteTextMemoEdit.Text) Then
            XtraMessageBox.Show("No text entered in the Note" & vbCrLf & "Please enter a message or press 'Cancel'", "Empty Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If chkSendAsPopup.Checked = True Then
            ' UpdateControlVisibility sets the dropdown to -1 whenever popup is off, so a user
            ' that was never picked (-1) or a DBNull value fails here.
            If IsDBNull(ddUsers.EditValue) OrElse CInt(ddUsers.EditValue) <= 0 Then
                XtraMessageBox.Show("When sending a popup message, you must specify a User to send it to", "User not Selected", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        _note.NoteText = NoteTextMemoEdit.Text
        _note.NoteDate = NoteDateDateEdit.DateTime

        ' Three outcomes: popup makes a private note for the chosen user, stamped with the current
        ' time; private sets both owner and recipient to the current user; public sends to -1.
        If chkSendAsPopup.Checked Then
            With _note
                .IsPublic = False
                .SendToUserID = CInt(ddUsers.EditValue)
                .UserID = .SendToUserID
                .SendAsPopup = True
                .NoteDate = Now
            End With
        Else
            If Not IsPublicCheckEdit.Checked Then
                With _note
                    .UserID = My.MyApplication.UserID
                    .SendToUserID = .UserID
                    .IsPublic = False
                    .SendAsPopup = False

                End With
            Else

                With _note
                    .UserID = My.MyApplication.UserID
                    .SendToUserID = -1
                    .IsPublic = True
                    .SendAsPopup = False

                End With
            End If
        End If

        DialogResult = Windows.Forms.DialogResult.OK

        ' Commit happens only here; closing by any other path leaves the unit of work uncommitted.
        If Not (IsNothing(_uowNote)) Then _uowNote.CommitChanges()

        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
        Exit Sub
    End Sub

    Private Sub NewNoteView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'Setup the User's dropdown for popup messages

        Select Case My.MyApplication.VersionType
            ' Solo versions hide all sharing controls, so notes stay with the defaults set below.
            Case "Solo"
                IsPublicCheckEdit.Visible = False
                chkSendAsPopup.Visible = False
                ddUsers.Visible = False
            Case Else
                Dim UserListAdapter As MPBF.IdpUserListDataAdapter = MPBF.DataAdapterFactory.GetdpUserListDataAdapter
                Dim UserList As New MPBF.dpUserListDataSet
                UserListAdapter.Fill(UserList, True)
                With ddUsers.Properties
                    .DisplayMember = UserList.Users.UserFullNameColumn.ColumnName
                    .ValueMember = UserList.Users.UserIDColumn.ColumnName
                    .ShowHeader = False
                    .DataSource = UserList.Users
                End With
        End Select


        ' For a reply, the received text is shown and a new popup note is built in the same unit
        ' of work, with owner and recipient swapped from the received note.
        If _popupReply Then
            txtReceived.Text = _note.NoteText
            Dim receivedNote As Notes = _note
            _note = New Notes(_uowNote)

            With _note
                .UserID = receivedNote.SendToUserID
                .NoteText = String.Empty
                .NoteCreated = DateTime.Now
                .IsPublic = False
                .NoteDate = System.DateTime.Now
                .SendToUserID = receivedNote.UserID
                .UserAcknowledgedTime = Nothing
                .SendAsPopup = True
                .UserAcknowledged = False
            End With
        Else
            layoutGrpReceived.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            ' A new note defaults to public, owned by the current user, on the date passed to the
            ' constructor.
            If NoteGUID = Guid.Empty Then
                With _note
                    .UserID = My.MyApplication.UserID
                    .NoteText = String.Empty
                    .NoteCreated = DateTime.Now
                    .IsPublic = True
                    .NoteDate = NoteDate
                    .SendToUserID = 0
                    .UserAcknowledgedTime = Nothing
                    .SendAsPopup = False
                    .UserAcknowledged = False
                End With
            Else
                With _note
                    ' Setting the checkbox fires CheckedChanged, which may reset ddUsers to -1 or
                    ' untick IsPublic; the following lines run afterwards and restore the stored
                    ' values.
                    chkSendAsPopup.Checked = .SendAsPopup
                    NoteDateDateEdit.EditValue = .NoteDate
                    NoteTextMemoEdit.Text = .NoteText
                    ddUsers.EditValue = .SendToUserID
                    IsPublicCheckEdit.Checked = .IsPublic

                End With
            End If
        End If
        ' Runs again after the values are loaded, so a stored popup note ends with IsPublic
        ' unticked and the date locked.
        UpdateControlVisibility()

    End Sub

    Private Sub chkSendAsPopup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSendAsPopup.CheckedChanged
        UpdateControlVisibility()

    End Sub

    ''' <summary>
    ''' Popup mode enables the user choice and locks the date and public flag. Turning it off clears
    ''' the user to -1, which the OK check rejects if popup is turned back on.
    ''' </summary>
    Private Sub UpdateControlVisibility()
        If chkSendAsPopup.Checked Then
            ddUsers.Enabled = True
            IsPublicCheckEdit.Checked = False
            IsPublicCheckEdit.Enabled = False
            NoteDateDateEdit.Enabled = False
        Else
            ddUsers.EditValue = -1
            ddUsers.Enabled = False
            IsPublicCheckEdit.Enabled = True
            NoteDateDateEdit.Enabled = True
        End If
    End Sub
End Class
