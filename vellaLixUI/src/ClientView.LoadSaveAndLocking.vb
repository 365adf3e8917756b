' Loads a client record into this view, guards it with a lock column on the database row, and
' writes edits back section by section. LoadClient first saves whatever client is already open,
' with prompts. On networked installations that do not sync computers, it then releases this
' user's lock on the old client, checks the new client's lock and may offer an override, and takes
' the lock before building a new presenter. IsClientLocked fills the shared fields
' LockedByUsername, LockedAtDateTime, LockedClientName and LockedByUserID, and ClientLockOverride
' and SaveClient read them, so it must run just before those. SaveClient finds which of four
' sections (client details, history, consultation, tasks) are dirty, asks about each one, checks
' the lock again and saves only the dirty sections.
Imports DevExpress.XtraEditors
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraSpellChecker
Imports vellaLix.MPPresenter
Imports vellaLix.MPPresenter.ApplicationEnums
Imports vellaLix.MPBF
Imports vellaLix.MPBF.ClientDetailsDataSet
Imports MPLicense

Partial Public Class ClientView
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements MPPresenter.IClient

    ''' <summary>
    ''' Returns False when the user cancels saving the open client, declines a lock override, or an
    ''' exception reaches the outer handler. It returns True only after every step below has run.
    ''' </summary>
    Public Function LoadClient(ByVal MyClientID As System.Guid) As Boolean Implements MPPresenter.IClient.LoadClient
        Try
            Try
                ' Not an autosave and with prompts. A Cancel in any of SaveClient's dialogs
                ' returns False, so the switch is abandoned and the current client stays loaded.
                ' An exception thrown here is only shown, and loading carries on.
                If Not SaveClient(False, True) Then Return False
            Catch ex As Exception
                XtraMessageBox.Show(ex.Message & vbCrLf & ex.StackTrace, "Error loading Client Details - 1", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            ' This is the same condition SaveClient uses to skip its lock check, so locking
            ' happens only where both load and save honour it.
            If Not My.Application.LANNEVEL.ComputerSyncs AndAlso My.Application.LANNEVEL.VersionType <> "Solo" Then
                'make sure only one instance of the same record at a time
                If Not IsNothing(Client) AndAlso IsClientLockedByMe(ClientGUID) Then SetClientRecordLock(ClientGUID, ClientRecordLock.Unlock)
                If IsClientLocked(MyClientID) Then
                    ' A lock taken on an earlier day counts as stale and is locked over without
                    ' asking. For example, a lock from yesterday evening goes straight to the lock
                    ' step, while one from earlier today needs the two-step override.
                    ' LockedAtDateTime was set by IsClientLocked on the line above.
                    If LockedAtDateTime.Date >= Today.Date AndAlso Not ClientLockOverride(MyClientID) Then
                        Return False
                    End If
                End If
                ' Reached when the record is unlocked, the lock is stale, or the override was
                ' accepted. The override has already written a lock, and this rewrites it with a
                ' fresh timestamp.
                SetClientRecordLock(MyClientID, ClientRecordLock.Lock)
            End If

            ' The Finally block below hides this dialog on every exit from the outer Try,
            ' including the early Return False paths.
            MainForm.ShowNewWaitDialog("Loading Client Details...")
            presenter = Nothing
            Client = Nothing
            ' ClientGUID must be set before the presenter is created and loaded, because the later
            ' load steps read it rather than MyClientID.
            ClientGUID = MyClientID
            presenter = New ClientPresenter(Me)

            Dim CanEdit As Boolean
            Try
                presenter.LoadClient(ClientGUID)

                ' Editing the practitioner is allowed when the user holds the permission, the
                ' client has no practitioner, the user is the client's practitioner, or the user
                ' is an admin. Only the practitioner combo and its buttons 1 and 2 follow this
                ' flag.
                If MainForm.PermittedToRun(ApplicationAction.ClientEditExistingPractitioner, True) _
                    OrElse Client.IsClientPractitionerIDNull _
                    OrElse CurrentUserID.Equals(Client.ClientPractitionerID) _
                    OrElse CurrentUserIsAdmin Then CanEdit = True Else CanEdit = False
                cboPractitioner.Properties.ReadOnly = Not CanEdit
                CType(cboPractitioner.Properties, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit).Buttons(1).Enabled = CanEdit
                CType(cboPractitioner.Properties, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit).Buttons(2).Enabled = CanEdit
            Catch ex As Exception
                ' Errors from the presenter load or the permission check are shown, and loading
                ' continues with the remaining steps.
                XtraMessageBox.Show(ex.Message & vbCrLf & ex.StackTrace, "Error loading Client Details - 2", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try


            ' The consultation-type list is bound only when history viewing is allowed. Otherwise
            ' grdConsultationType gets a value in LoadOtherDetails but no list to show it from.
            If presenter.AllowedToViewClientHistoryDetails Then
                Me.GetConsultationItems()
            End If

            ' Depends on presenter.OtherDetailsSession, so it has to come after the new presenter
            ' is created.
            LoadOtherDetails(ClientGUID)
            LoadContacts()
            'Configure Layout
            LoadClientLayoutBasedOnPermissions()
            ' CheckInactive reads the deceased check box. For living clients in DFV or FDR
            ' practices, CheckCaseClosed runs afterwards and its colours replace the ones set
            ' here.
            CheckInactive()
            If Not Client.Deceased Then
                If My.Application.LANNEVEL.PracticeType = PracticeTypeEnum.DFV OrElse My.Application.LANNEVEL.PracticeType = PracticeTypeEnum.FDR Then CheckCaseClosed()
            End If

            ' In the Solo version, a client with no practitioner is given practitioner ID 1.
            If _clientrow.IsClientPractitionerIDNull AndAlso My.Application.VersionType = "Solo" Then
                Client.ClientPractitionerID = 1
            End If

            ' Cleared after loading so that the load itself does not leave reminders flagged as
            ' changed.
            RemindersHaveChanged = False
            If My.Application.LANNEVEL.ShowClientImages Then
                LoadClientImage()
            Else
                PictureEdit1.Image = My.Resources.anonymous
            End If
            ' The count is queried through the presenter's other-details session for the client
            ' being opened.
            txtAppointmentsThisYear.Text = GetAppointmentsThisYear(presenter.OtherDetailsSession, MyClientID)
            ' A new Guid is Guid.Empty, so no appointment is selected before LoadAppointment runs.
            Dim appGuid As New Guid
            AppointmentGUID = appGuid
            LoadAppointment()
            Return True
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message & vbCrLf & ex.StackTrace, "Error loading Client Details", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
            MainForm.HideNewWaitDialog()
        End Try
    End Function


    ''' <summary>
    ''' Looks up the XPO client object by GUID string and keeps it in thisClient, which SaveClient
    ''' later writes the consultation type into. When no object is found, the referred-by and
    ''' consultation-type editors are left exactly as they were.
    ''' </summary>
    Private Sub LoadOtherDetails(ByVal MyClientID As Guid)
        thisClient = presenter.OtherDetailsSession.FindObject(Of Data.Client)(CriteriaOperator.Parse("ClientGUID = ?", MyClientID.ToString))
        If IsNothing(thisClient) Then Exit Sub
        ' The referring client is picked from the practice's clients, listed as the task form lists them.
        With lueReferredBy.Properties
            .ValueMember = "ClientGUID"
            .DisplayMember = "FullName"
            ' Passing Nothing as the criteria loads every client in the session, sorted ascending
            ' by FullName, with ClientGUID as the stored value.
            .DataSource = New DevExpress.Xpo.XPCollection(Of Data.Client)(presenter.OtherDetailsSession, Nothing, New DevExpress.Xpo.SortProperty("FullName", DevExpress.Xpo.DB.SortingDirection.Ascending))
        End With
        lueReferredBy.EditValue = thisClient.ReferredByClient
        grdConsultationType.EditValue = thisClient.DefaultConsultationTypeGUID
    End Sub

    ''' <summary>
    ''' Fetches consultation items from AppointmentEditPresenter and binds them as the
    ''' consultation-type list, showing ItemDescription and storing ItemGUID.
    ''' </summary>
    Public Sub GetConsultationItems() Implements MPPresenter.IClient.GetConsultationItems
        dpConsultationItems = AppointmentEditPresenter.GetConsultationItems()

        With grdConsultationType.Properties
            .DataSource = dpConsultationItems.Items
            .ValueMember = dpConsultationItems.Items.ItemGUIDColumn.ColumnName
            .DisplayMember = dpConsultationItems.Items.ItemDescriptionColumn.ColumnName
        End With
    End Sub

    ''' <summary>
    ''' Returns True only when the client row exists, Locked is non-null and non-zero, and
    ''' LockedByUserID is the current user. An empty GUID returns False without querying. Because of
    ''' the inner join on Users, a row whose locking user has no Users record returns no row, and so
    ''' False.
    ''' </summary>
    Friend Function IsClientLockedByMe(ClientGUID As Guid) As Boolean
        Dim emptyGUID As New Guid

        If emptyGUID.Equals(ClientGUID) Then Return False

        cmd = Config.getDBCommand

        Try
            With cmd
                .CommandText = String.Format("SELECT Client.Locked, Client.LockedByUserID, Client.LockedDateTime, Client.FirstName + ' ' + Client.LastName AS ClientName, Users.UserFirstname + ' ' + Users.UserLastName AS UserName FROM Client  INNER JOIN Users ON Client.LockedByUserID = Users.UserID WHERE ClientGUID = '{0}'", ClientGUID)
                .Connection.Open()

                Dim rdr As IDataReader = .ExecuteReader

                If rdr.Read Then
                    ' OrElse short-circuits, so a null or zero Locked column never reaches the
                    ' LockedByUserID read.
                    If rdr.IsDBNull(0) OrElse CInt(rdr(0)) = 0 OrElse CInt(rdr(1)) <> My.Application.UserID Then
                        rdr.Close()
                        Return False
                    End If
                    rdr.Close()
                    Return True
                Else
                    Return False
                End If
            End With
        Finally
            ' Runs on every return path, including the early Return False from inside the With
            ' block.
            cmd.Connection.Close()
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when the row is locked by a different user, and in that case fills the
    ''' shared lock fields. Those fields are reset first, so a False result never leaves details
    ''' from an earlier check behind.
    ''' </summary>
    Private Function IsClientLocked(ByVal MyClientID As Guid) As Boolean
        Dim emptyGUID As New Guid

        If emptyGUID.Equals(MyClientID) Then Return False

        LockedByUsername = ""
        LockedAtDateTime = Nothing
        LockedClientName = ""
        LockedByUserID = -1

        cmd = Config.getDBCommand

        Try
            With cmd
                .CommandText = String.Format("SELECT Client.Locked, Client.LockedByUserID, Client.LockedDateTime, Client.FirstName + ' ' + Client.LastName AS ClientName, Users.UserFirstname + ' ' + Users.UserLastName AS UserName FROM Client  INNER JOIN Users ON Client.LockedByUserID = Users.UserID WHERE ClientGUID = '{0}'", MyClientID)
                .Connection.Open()

                Dim rdr As IDataReader = .ExecuteReader

                If rdr.Read Then
                    ' A lock held by the current user counts as unlocked, so reopening or saving a
                    ' record you hold raises no prompt.
                    If rdr.IsDBNull(0) OrElse CInt(rdr(0)) = 0 OrElse CInt(rdr(1)) = My.Application.UserID Then
                        rdr.Close()
                        Return False
                    End If
                    ' Columns are read by position: 4 is the user name, 2 the lock time, 3 the
                    ' client name and 1 the user ID, matching the SELECT order above.
                    LockedByUsername = CStr(rdr(4))
                    LockedAtDateTime = CDate(rdr(2))
                    LockedClientName = CStr(rdr(3))
                    LockedByUserID = CInt(rdr(1))
                    Return True
                Else
                    Return False
                End If
            End With
        Finally
            cmd.Connection.Close()
        End Try
    End Function

    ''' <summary>
    ''' Asks twice, with Cancel as the default button both times. Only OK on both dialogs logs an
    ''' "O" entry, writes this user's lock and sends a popup to the previous holder, then returns
    ''' True. Any Cancel returns False and changes nothing. The shared fields must already be filled
    ''' by IsClientLocked.
    ''' </summary>
    Private Function ClientLockOverride(ByVal MyClientID As Guid) As Boolean
        Dim strMessage As String
        Dim result1 As DialogResult
        Dim result2 As DialogResult

        strMessage = String.Format("{0} is currently locked by the following user{1}User: {2}{1}Date/Time Locked: {3}", LockedClientName, vbCrLf, LockedByUsername, LockedAtDateTime)

        result1 = XtraMessageBox.Show(String.Format("{0}{1}{1}If you proceed, {2} will be unable to save any unsaved changes to this record.{1}Click OK to proceed or Cancel to stop the loading of this record", strMessage, vbCrLf, LockedByUsername), "Client record locked", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)

        If result1 = Global.System.Windows.Forms.DialogResult.OK Then
            result2 = XtraMessageBox.Show(String.Format("Please confirm that you wish to proceed by clicking OK.{0}This will invalidate any unsaved changes to this record on {1}'s computer", vbCrLf, LockedByUsername), "FINAL CONFIRMATION", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
            If result2 = Global.System.Windows.Forms.DialogResult.OK Then
                Logger.Log("ClientLock", "O", MyClientID, String.Format("Lock message: {0}", strMessage))

                SetClientRecordLock(MyClientID, ClientRecordLock.Lock)

                Dim strNotification As String = String.Format("Warning - {0}: {1} has opened the Client Record for {2}", Now.ToString, My.Application.UserName, LockedClientName)
                ' The popup goes to the user who held the lock, whose ID is passed as both
                ' arguments.
                MainForm.ApptBook.SendPopup(LockedByUserID, LockedByUserID, strNotification)

                Return True
            End If

        End If
        Return False
    End Function

    ''' <summary>
    ''' CInt of these values is written straight into the Locked column, so 0 means unlocked and 1
    ''' means locked.
    ''' </summary>
    Friend Enum ClientRecordLock
        Unlock = 0
        Lock = 1
    End Enum

    ''' <summary>
    ''' Does nothing on a non-network version or for an empty GUID. Lock and unlock both write the
    ''' current user's ID and the current time, so an unlocked row still records who last touched
    ''' it. The time is written as text in yyyyMMdd HH:mm:ss form.
    ''' </summary>
    Friend Sub SetClientRecordLock(ByVal myClientID As Guid, ByVal LockOrUnlock As ClientRecordLock)
        If Not Config.getIsNetworkVersion Then Exit Sub

        Dim emptyGUID As New Guid

        If emptyGUID.Equals(myClientID) Then Exit Sub

        cmd = Config.getDBCommand

        With cmd
            Try
                ' The connection is opened only if it is not already open, and the Finally block
                ' closes it either way.
                If .Connection.State <> ConnectionState.Open Then .Connection.Open()
                .CommandText = String.Format("UPDATE Client SET Locked = {0}, LockedByUserID = {1}, LockedDateTime = '{2}' WHERE ClientGUID = '{3}'", CInt(LockOrUnlock), My.Application.UserID, Format(DateTime.Now, "yyyyMMdd HH:mm:ss"), myClientID)
                .ExecuteNonQuery()
                Select Case LockOrUnlock
                    Case ClientRecordLock.Lock
                        Logger.Log("ClientLock", "L", myClientID, "Record Locked")
                    Case ClientRecordLock.Unlock
                        Logger.Log("ClientLock", "U", myClientID, "Record Unlocked")
                End Select

            Catch ex As Exception
                ' Errors are shown and swallowed, so callers carry on as if the lock changed. The
                ' log entries above are written only after the update succeeds.
                MsgBox(ex.Message, , "SetClientRecordLock")
            Finally
                .Connection.Close()
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Enables the view, clears the appointment selection so the null text shows, keeps the
    ''' appointments tab usable and disables every consultation tab page.
    ''' </summary>
    Private Sub DisableConsulationTabControl()
        If Me.Enabled = False Then Me.Enabled = True
        AppointmentLookUpEdit.Properties.NullText = "<No Appointment Selected>"
        AppointmentLookUpEdit.EditValue = Nothing
        tbpAppointments.Enabled = True
        For i As Integer = 0 To grpConsultationLayout.TabPages.Count - 1
            grpConsultationLayout.TabPages(i).Enabled = False
        Next
    End Sub

    ''' <summary>
    ''' Deceased clients get red name and title fields with white text. Otherwise every colour is
    ''' reset to its default, including the layout's background.
    ''' </summary>
    Private Sub CheckInactive()
        If DeceasedCheckEdit.Checked Then
            FirstNameTextEdit.BackColor = Color.Red
            LastNameTextEdit.BackColor = Color.Red
            FirstNameTextEdit.ForeColor = Color.White
            LastNameTextEdit.ForeColor = Color.White
            ClientTitleGUIDLookUpEdit.BackColor = Color.Red
            ClientTitleGUIDLookUpEdit.ForeColor = Color.White
        Else
            FirstNameTextEdit.BackColor = Nothing
            LastNameTextEdit.BackColor = Nothing
            FirstNameTextEdit.ForeColor = Nothing
            LastNameTextEdit.ForeColor = Nothing
            ClientLayout.BackColor = Nothing
            ClientTitleGUIDLookUpEdit.BackColor = Nothing
            ClientTitleGUIDLookUpEdit.ForeColor = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Custom check box 1 on the client layout, found by control name, serves as the flag here.
    ''' When checked, the name fields turn orange-red; otherwise the same colours are reset as in
    ''' CheckInactive.
    ''' </summary>
    Private Sub CheckCaseClosed()
        If CType(ClientLayout.Controls("ClientCustomCheck1CheckEdit"), CheckEdit).Checked Then
            FirstNameTextEdit.BackColor = Color.OrangeRed
            LastNameTextEdit.BackColor = Color.OrangeRed
            FirstNameTextEdit.ForeColor = Color.White
            LastNameTextEdit.ForeColor = Color.White
            ClientTitleGUIDLookUpEdit.BackColor = Color.OrangeRed
            ClientTitleGUIDLookUpEdit.ForeColor = Color.White
        Else
            FirstNameTextEdit.BackColor = Nothing
            LastNameTextEdit.BackColor = Nothing
            FirstNameTextEdit.ForeColor = Nothing
            LastNameTextEdit.ForeColor = Nothing
            ClientLayout.BackColor = Nothing
            ClientTitleGUIDLookUpEdit.BackColor = Nothing
            ClientTitleGUIDLookUpEdit.ForeColor = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Returns True when no client is loaded, nothing changed, or the save finished. Returns False
    ''' when the user cancels a prompt or the lock transfer, or when an exception occurs.
    ''' </summary>
    Public Function SaveClient(ByVal IsAutosave As Boolean, PromptUser As Boolean) As Boolean Implements MPPresenter.IClient.SaveClient

        ' saveStep appears in the error dialog to show how far the save got. After the first step
        ' it holds whatever EndClientEdit returned.
        Dim saveStep As Integer = 0
        ' The catch block reads these codes as 0 for saved, -2 for not required, and anything
        ' else, including the starting -1, for failed. For example, if SaveClientHistory throws,
        ' ClientHistorySaveResult stays -1 and the message says the history save failed.
        Dim ConsultationSaveResult As Integer = -1, ClientHistorySaveResult As Integer = -1, ClientSaveResult As Integer = -1
        Dim ClientTasksSaveResult As Integer = -1

        Try
            ' With no client loaded there is nothing to save, and returning True lets LoadClient
            ' go ahead.
            If Client Is Nothing Then Return True
            saveStep = 1
            saveStep = EndClientEdit()


            'save practice specific controls
            saveStep = 2
            If Not IsNothing(PracticeSpecificControls) Then PracticeSpecificControls.Save()

            'run through grids
            saveStep = 3

            'set flags for which sections of the form need to be saved
            Dim val_clienthistoryextendedtables_are_dirty As Boolean = False
            ' History and its extended tables are only checked for changes when the user may view
            ' history.
            Dim val_history_is_allowed As Boolean = presenter.AllowedToViewClientHistoryDetails
            If val_history_is_allowed Then
                val_clienthistoryextendedtables_are_dirty = presenter.ClientHistoryExtendedTablesHaveChanges
            End If
            Dim val_clienttasks_are_dirty As Boolean = False
            val_clienttasks_are_dirty = presenter.ClientResourcesHaveChanges
            'resources seem to need different handling
            Dim val_clientdetails_are_dirty As Boolean = False
            'not correctly detecting change in other dropdown field on Other Details tab so added a loop here
            For Each tbl As DataTable In ClientDataset.Tables
                ' Any single dirty table in ClientDataset marks client details dirty, and the loop
                ' stops at the first one found.
                If My.Application.DataReallyIsDirty(tbl) Then
                    val_clientdetails_are_dirty = True
                    Exit For
                End If
            Next

            ' The consultation type is copied into the XPO object before the session is checked
            ' for pending saves, so a change to that editor alone makes client details dirty.
            If Not IsNothing(thisClient) Then thisClient.DefaultConsultationTypeGUID = CType(grdConsultationType.EditValue, Guid)

            'force client details to save if other Details have changed
            If presenter.OtherDetailsSession.GetObjectsToSave.Count > 0 Or presenter.OtherDetailsSession.GetObjectsToDelete.Count > 0 Then val_clientdetails_are_dirty = True

            'Updates to the db are reported, updates to local memory are not.
            If Not val_clienthistoryextendedtables_are_dirty AndAlso My.Application.AccessLevel = AccessLevels.FullAccess And val_history_is_allowed Then _
                If My.Application.DataReallyIsDirty(CType(ClientHistoryBindingSource1.DataSource, ClientHistoryDataSet).ClientHistory) Then val_clienthistoryextendedtables_are_dirty = True

            ' A consultation counts as dirty only when one is loaded, the user has full access and
            ' history is allowed.
            Dim val_consultation_is_dirty As Boolean = False
            If consultationLoaded AndAlso My.Application.AccessLevel = AccessLevels.FullAccess And val_history_is_allowed Then _
                If My.Application.DataReallyIsDirty(CType(ConsultationBindingSource.DataSource, ConsultationDataSet).Consultation) Then val_consultation_is_dirty = True

            'the client has not been edited
            If Not val_clientdetails_are_dirty And Not val_clienthistoryextendedtables_are_dirty And Not val_consultation_is_dirty And Not val_clienttasks_are_dirty Then
                'raise event to update list to alert user to client record in progress
                RaiseEvent ClientSaveSuccessful()

                'handle the reminders edited only option - in this case we should raise the clientsavesuccessful event and timeline etc will update via objectrecord event
                Return True
            End If

            ' Hides the wait dialog so the prompts below are not covered by it.
            MainForm.HideNewWaitDialog()
            'something has been changed so ask
            If PromptUser Then
                ' Answering No rejects the client row's changes and reloads the XPO objects. The
                ' dirty flag stays True, so the client-details save further down still runs, now
                ' on the reverted data.
                If val_clientdetails_are_dirty Then
                    MainForm.HideNewWaitDialog()
                    Select Case XtraMessageBox.Show("Client Details have changed.  Save Changes?", "Client Details changed", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                        Case Global.System.Windows.Forms.DialogResult.Cancel
                            Return False
                        Case Global.System.Windows.Forms.DialogResult.No
                            Client.RejectChanges()
                            presenter.OtherDetailsSession.ReloadChangedObjects()
                        Case Else
                    End Select
                End If
            End If
            If PromptUser Then
                If val_clienthistoryextendedtables_are_dirty Then
                    Select Case XtraMessageBox.Show("Client History Details have changed.  Save Changes?", "Client History changed", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                        Case Global.System.Windows.Forms.DialogResult.Cancel
                            Return False
                        Case Global.System.Windows.Forms.DialogResult.No
                            ' As with client details, the flag stays True after No, so
                            ' SaveClientHistory is still called on the rejected dataset.
                            CType(ClientHistoryBindingSource1.DataSource, ClientHistoryDataSet).RejectChanges()
                        Case Else
                    End Select
                End If
            End If
            If PromptUser Then
                If val_clienttasks_are_dirty Then
                    ' For tasks, No skips the task save below. Only Cancel stops, and
                    ' there is no rollback.
                    Select Case XtraMessageBox.Show("Client Task Details have changed.  Save Changes?", "Client Tasks changed", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                        Case Global.System.Windows.Forms.DialogResult.Cancel
                            Return False
                        Case Global.System.Windows.Forms.DialogResult.No
                            val_clienttasks_are_dirty = False
                        Case Else
                            'continue with save
                    End Select
                End If
            End If
            If PromptUser Then
                If val_consultation_is_dirty Then
                    Select Case XtraMessageBox.Show("Consultation Details have changed.  Save Changes?", "Consultation Details changed", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                        Case Global.System.Windows.Forms.DialogResult.Cancel
                            Return False
                        Case Global.System.Windows.Forms.DialogResult.No
                            ' The consultation flag also stays True after No, so SaveConsultation
                            ' still runs on the reverted data.
                            CType(ConsultationBindingSource.DataSource, ConsultationDataSet).RejectChanges()
                        Case Else
                    End Select
                End If
            End If

            ' Syncing and Solo installations have no record locking, so the lock check is skipped
            ' for them.
            If My.Application.LANNEVEL.ComputerSyncs OrElse My.Application.LANNEVEL.VersionType = "Solo" Then 'means that there is no record locking so sav anyway
                'continue with autosave no user input
            ElseIf IsClientLocked(ClientGUID) Then
                ' Reached only when another user holds the lock. The two-step confirmation matches
                ' ClientLockOverride, except that here the first dialog defaults to OK. A Cancel
                ' at either step returns False, but any changes rejected by earlier No answers
                ' stay rejected.
                Dim strMessage As String
                Dim result1 As DialogResult
                Dim result2 As DialogResult

                strMessage = String.Format("{0} is currently locked by the following user{1}User: {2}{1}Date/Time Locked: {3}{1}{1}If you continue, the Client lock will be transfered to your login and the other user may not be able to save subsequent changes{1}Click OK to attempt to save your changes, Cancel to abort", LockedClientName, vbCrLf, LockedByUsername, LockedAtDateTime)

                result1 = XtraMessageBox.Show(strMessage, "Client record locked", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)

                If result1 = Global.System.Windows.Forms.DialogResult.OK Then
                    result2 = XtraMessageBox.Show(String.Format("Please confirm that you wish to proceed by clicking OK.{0}This will invalidate any unsaved changes to this record on {1}'s computer", vbCrLf, LockedByUsername), "FINAL CONFIRMATION", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
                    If result2 = Global.System.Windows.Forms.DialogResult.OK Then
                        Logger.Log("ClientLock", "O", ClientGUID, String.Format("Lock message: {0}", strMessage))

                        ' Moves the lock to this user before saving, so the other user's lock is
                        ' replaced.
                        SetClientRecordLock(ClientGUID, ClientRecordLock.Lock)

                        Dim strNotification As String = String.Format("Warning - {0}: {1} has opened the Client Record for {2}", Now.ToString, My.Application.UserName, LockedClientName)

                        MainForm.ApptBook.SendPopup(LockedByUserID, LockedByUserID, strNotification)
                        'user has decided to proceed with save
                    Else
                        'user has decided to abort
                        Return False
                    End If
                Else
                    Return False
                End If
            End If

            ' Sections are saved in this order: consultation, history, client, tasks. Each section
            ' that is skipped records -2.
            MainForm.ShowNewWaitDialog("Saving Client Data...")

            'there seem to be problems with the Details grid detecting changes so instead of updating everything, update only what needs updating
            '******************************************** Consultation ************************************************************************************************

            If val_consultation_is_dirty Then
                ConsultationSaveResult = presenter.SaveConsultation
            Else
                ConsultationSaveResult = -2
            End If

            '******************************************** ClientHistory ************************************************************************************************

            If val_clienthistoryextendedtables_are_dirty Then
                ClientHistorySaveResult = presenter.SaveClientHistory
            Else
                ClientHistorySaveResult = -2
            End If

            '******************************************** Client ************************************************************************************************
            If val_clientdetails_are_dirty Then
                ' Pending XPO other-details objects are committed before the client dataset is
                ' saved. The appointment book's red-flag data is reloaded only when that book
                ' exists.
                Me.presenter.OtherDetailsSession.CommitChanges()
                ClientSaveResult = presenter.SaveClient
                If Not IsNothing(MainForm.ApptBook) Then MainForm.ApptBook.ReloadRedFlagData()
            Else
                ClientSaveResult = -2
            End If

            '******************************************** ClientTasks ************************************************************************************************

            If val_clienttasks_are_dirty Then
                ClientTasksSaveResult = presenter.SaveClientTasks
            Else
                ClientTasksSaveResult = -2
            End If

            'need to force update of deservice and service reminders
            UpdateFutureReminders()
            'update the task count
            UpdateTaskCount()

            ' Only the full-save path calls SyncClients. The no-change path above raises the event
            ' but does not sync.
            RaiseEvent ClientSaveSuccessful()
            SyncClients()
            Return True

        Catch ex As Exception
            ' Builds one line per section from its result code, so the error dialog shows which
            ' sections were saved before the exception.
            Dim msg As String = ""
            If ClientSaveResult = 0 Then
                msg = msg & "Client Details section saved" & vbCrLf
            ElseIf ClientSaveResult = -2 Then
                msg = msg & "Client Details section save not required" & vbCrLf
            Else
                msg = msg & "Client Details section save failed" & vbCrLf
            End If
            If ConsultationSaveResult = 0 Then
                msg = msg & "Consultation section saved" & vbCrLf
            ElseIf ConsultationSaveResult = -2 Then
                msg = msg & "Consultation section save not required" & vbCrLf
            Else
                msg = msg & "Consultation section save failed" & vbCrLf
            End If
            If ClientHistorySaveResult = 0 Then
                msg = msg & "Client History section saved" & vbCrLf
            ElseIf ClientHistorySaveResult = -2 Then
                msg = msg & "Client History section save not required" & vbCrLf
            Else
                msg = msg & "Client History section  save failed" & vbCrLf
            End If
            If ClientTasksSaveResult = 0 Then
                msg = msg & "Client Tasks section saved" & vbCrLf
            ElseIf ClientTasksSaveResult = -2 Then
                msg = msg & "Client Tasks section save not required" & vbCrLf
            Else
                msg = msg & "Client Tasks section  save failed" & vbCrLf
            End If
            MainForm.HideNewWaitDialog()

            XtraMessageBox.Show(String.Format("Error occured saving Client Details{0}{0}Message details:{0}{1}{0}{2}{0}{3}{0}{4}", vbCrLf, ex.Message, saveStep, ex.StackTrace, msg), String.Concat(My.Resources.ApplicationName, "Error"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
            ' Runs on every exit, including the early Return True when no client is loaded and
            ' every Cancel. It refreshes the chart list, hides the wait dialog and resets the main
            ' form's status bar caption.
            PopulateChartList()
            MainForm.HideNewWaitDialog()
            CType(My.Application.OpenForms("MainForm"), MainForm).statBarLeft.Caption = My.Resources.StatusBarReadyCaption
        End Try
    End Function

    Public Sub SaveSpellingMode()
        ' Stores the current mode as the CheckAsYouType value under
        ' SpellCheckerOptionsRegLocation.
        My.Computer.Registry.SetValue(SpellCheckerOptionsRegLocation, "CheckAsYouType", _checkAsYouType)
    End Sub

    ''' <summary>
    ''' Keeps the flag so SaveSpellingMode can write it back, and maps True to as-you-type checking
    ''' and False to on-demand checking.
    ''' </summary>
    Public Sub SetCheckAsYouType(CheckAsYouType As Boolean)
        _checkAsYouType = CheckAsYouType
        If _checkAsYouType Then
            SpellChecker1.SpellCheckMode = SpellCheckMode.AsYouType
        Else
            SpellChecker1.SpellCheckMode = SpellCheckMode.OnDemand
        End If
    End Sub

    ''' <summary>
    ''' Restores the mode that SaveSpellingMode stored (read into _checkAsYouType by the constructor).
    ''' </summary>
    Private Sub LoadSpellingOptions()
        SetCheckAsYouType(_checkAsYouType)
        ' The spell checker always uses Australian English.
        SpellChecker1.Culture = New Globalization.CultureInfo("en-AU")
    End Sub

    ''' <summary>
    ''' The main window loads the dictionaries once into the shared dictionary storage.
    ''' </summary>
    Private Sub LoadDictionaries()
        SpellChecker1.UseSharedDictionaries = True
    End Sub

    ''' <summary>
    ''' F7 checks the spelling of the memo editor that has the focus.
    ''' </summary>
    Private Sub OnEditorKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        ' Only F7 triggers a check; all other keys pass through untouched.
        If e.KeyCode = Keys.F7 Then SpellChecker1.Check(CType(sender, TextBoxBase))
    End Sub

    ''' <summary>
    ''' The caret goes to the end of the note, so entering the editor never selects (and overwrites) it.
    ''' </summary>
    Private Sub OnMemoEditEnter(ByVal sender As Object, ByVal e As EventArgs)
        Dim memo As MemoEdit = CType(sender, MemoEdit)
        memo.SelectionStart = memo.Text.Length
    End Sub

    ''' <summary>
    ''' The photo from the client's folder; a client without one shows the anonymous image.
    ''' </summary>
    Private Sub LoadClientImage()
        _clientImg = presenter.LoadClientImage(My.MyApplication.Online)
        ' When the presenter returns Nothing, the anonymous placeholder is shown instead.
        PictureEdit1.Image = If(_clientImg, My.Resources.anonymous)
    End Sub

    ''' <summary>
    ''' The tasks tab shows how many of the client's tasks are still open.
    ''' </summary>
    Private Sub UpdateTaskCount()
        ' When no task list has been loaded, the tab caption keeps its previous text.
        If _clientTasks Is Nothing Then Exit Sub
        Dim openTasks As Integer = 0
        For Each t As vellaLix.Data.Task In _clientTasks
            ' Counts only tasks not yet completed. For example, 5 tasks with 2 completed gives a
            ' caption of "Tasks (3)".
            If Not t.Completed Then openTasks += 1
        Next
        tbpTasks.Text = String.Format("Tasks ({0})", openTasks)
    End Sub

    ''' <summary>
    ''' The numeric fields (CNumeric, HNumeric) hold measurements and the BMI and waist/hip ratios
    ''' worked out from them, so they show two decimal places.
    ''' </summary>
    Private Sub SetNumericFieldsDecimalPlaces()
        ' Only SpinEdits that are direct children of ClientLayout are changed; spin editors nested
        ' inside other containers are not visited.
        For Each c As Control In ClientLayout.Controls
            If TypeOf c Is SpinEdit Then
                With CType(c, SpinEdit).Properties
                    .IsFloatValue = True
                    .DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                    ' Values display rounded to two places, so 23.456 shows as 23.46.
                    .DisplayFormat.FormatString = "0.00"
                End With
            End If
        Next
    End Sub

    Public Sub PrintClientHistory()
        ' Takes the field list for the history section from the current layout, and the report
        ' uses only the first ClientHistory row.
        Dim fieldList As DataTable = New LayoutProcessor().GetFieldListFromLayoutFile(ClientDetailsSection.ClientHistory, clientDetailsLayout)
        Dim report As New ClientHistoryOutput(ClientFullName, fieldList, ClientHistory.ClientHistory(0))
        report.ShowPreview()
    End Sub

    Public Sub PrintConsultationNotes()
        Dim fieldList As DataTable = New LayoutProcessor().GetFieldListFromLayoutFile(ClientDetailsSection.Consultation, clientDetailsLayout)
        Dim appointments As New dpClientAppointmentsDataSet
        ' The appointments for this report are fetched through a data adapter by ClientGUID, not
        ' taken from the form's bound datasets.
        DataAdapterFactory.GetdpClientAppointmentsDataAdapter.Fill(appointments, ClientGUID)
        Dim report As New ConsultationOutput(ClientFullName, fieldList, appointments.Appointments)
        report.ShowPreview()
    End Sub

    Public Sub PrintClientDetails()
        ' Previews the client layout as it currently appears on screen.
        ClientLayout.ShowPrintPreview()
    End Sub

End Class
