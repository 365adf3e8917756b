' Moves appointment data between the presenter and the editor controls, and binds the lookup lists
' those controls pick values from. UpdateForm fills every editor from the presenter between
' SuspendUpdate and ResumeUpdate. The change handlers test IsUpdateSuspended, so they write user
' edits back to the presenter but ignore the assignments the form makes itself. Choosing a client
' starts a chain of steps: the presenter's client and preferences, the referral list, editability,
' the red flag and balance indicators, the default consultation type with its end time, and a
' practitioner check. The Get* lookup methods bind data sources whose value members must match the
' values UpdateForm later assigns.
#Region " Imports "


Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.UI
Imports DevExpress.XtraEditors
Imports vellaLix.MPPresenter
Imports DevExpress.XtraEditors.Repository
Imports vellaLix.MPBF
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Data.Filtering
Imports vellaLix.Data


#End Region

Partial Public Class AppointmentEditView_Grid
    Inherits XtraForm
    Implements IAppointmentEdit

#Region " Properties "

    ''' <summary>
    ''' Comes from application-wide state, so every edit form reports the same user.
    ''' </summary>
    Public ReadOnly Property UserID() As Integer Implements IAppointmentEdit.UserID
        Get
            Return My.MyApplication.UserID
        End Get
    End Property

    ''' <summary>
    ''' Backed by _ClientID and written from several places: the client combo handler,
    ''' SetRedFlagAndBalance and the new-client dialog. GetDefaultConsultationType and the balance
    ''' lookups read whichever value was written last.
    ''' </summary>
    Public Property ClientID() As Guid
        Get
            Return _ClientID
        End Get
        Set(ByVal value As Guid)
            _ClientID = value
        End Set
    End Property

    Public ReadOnly Property WorkHoursEndTime() As TimeSpan Implements IAppointmentEdit.WorkHoursEndTime
        Get
            ' TimeOfDay drops the date part of the configured setting, so only the clock time
            ' reaches the interface.
            Return My.MyApplication.LANNEVEL.WorkHoursEnd.TimeOfDay
        End Get
    End Property

    Public ReadOnly Property WorkHoursStartTime() As TimeSpan Implements IAppointmentEdit.WorkHoursStartTime
        Get
            Return My.MyApplication.LANNEVEL.WorkHoursStart.TimeOfDay
        End Get
    End Property

#End Region

#Region " Methods "

    ''' <summary>
    ''' Every assignment runs while updates are suspended, so handlers such as
    ''' dtStart_EditValueChanged don't push half-loaded values back into the presenter.
    ''' UpdateIntervalControls is called after ResumeUpdate because it returns at once while updates
    ''' are suspended.
    ''' </summary>
    Public Sub UpdateForm() Implements IAppointmentEdit.UpdateForm
        SuspendUpdate()

        Try
            _allowApptConflicts = My.MyApplication.LANNEVEL.AllowConflictingAppointments

            edStatus.Storage = schedular.Storage
            ' StatusId is used directly as an index into the scheduler storage's status
            ' collection.
            edStatus.Status = schedular.Storage.Appointments.Statuses(presenter.StatusId)

            ' Builds filteredStorage, whose label list may lack some labels. When the
            ' appointment's own label is missing, GetFilteredLabelIndex returns a negative value,
            ' the label is added, and the index is looked up again so edLabel can still show it.
            PrepareFilteredStorage(schedular.Storage)

            Dim label As AppointmentLabel = schedular.Storage.Appointments.Labels(presenter.LabelId)
            Dim filteredLabelIndex As Integer = GetFilteredLabelIndex(label)
            If filteredLabelIndex < 0 Then
                filteredStorage.Appointments.Labels.Add(label)
                filteredLabelIndex = GetFilteredLabelIndex(label)
            End If
            ' Storage is assigned before Label so the editor resolves the label against the
            ' filtered list.
            edLabel.Storage = filteredStorage
            edLabel.Label = filteredStorage.Appointments.Labels(filteredLabelIndex)
            cboPractitioner.EditValue = presenter.ResourceId
            'Changed on 18/06/2010
            dtStart.DateTime = presenter.Start.Date
            dtEnd.DateTime = presenter.End.Date
            ' Date and time sit in separate editors. The time editors hold Date.MinValue plus the
            ' time-of-day ticks, so a start at 14:30 becomes 14:30 on the minimum date, and the
            ' handlers later combine it again with the date editor's value.
            timeStart.Time = Date.MinValue.AddTicks(presenter.Start.TimeOfDay.Ticks)
            timeEnd.Time = Date.MinValue.AddTicks(presenter.End.TimeOfDay.Ticks)
            checkAllDay.Checked = presenter.AllDay

            rgrpApptType.EditValue = presenter.AppointmentTypeID

            ' Regular puts the client GUID into the clients combo and Meeting puts it into the
            ' meetings combo. Casual shows the notes in meNotesCasual instead. Any other type
            ' leaves all three editors as they were.
            Select Case rgrpApptType.EditValue
                Case vellaLix.MPBF.MPConstants.AppointmentTypeIDs.Regular
                    cboClients.EditValue = presenter.ClientGUID
                Case vellaLix.MPBF.MPConstants.AppointmentTypeIDs.Meeting
                    cboMeetings.EditValue = presenter.ClientGUID
                Case vellaLix.MPBF.MPConstants.AppointmentTypeIDs.Casual
                    meNotesCasual.EditValue = presenter.AppointmentNotes
            End Select

            grdConsultationType.EditValue = presenter.ItemGUID

            ' The reminder flags are loaded only for Regular appointments. For other types these
            ' checkboxes keep their previous state.
            If presenter.AppointmentTypeID = vellaLix.MPBF.MPConstants.AppointmentTypeIDs.Regular Then
                chkSendSMSReminder.Checked = presenter.SMSReminder
                chkSendEmailReminder.Checked = presenter.EmailReminder
                chkSMSRemindersSent.Checked = presenter.SMSReminderSent
                chkEmailReminderSent.Checked = presenter.EmailReminderSent
                chkPhoneReminder.Checked = presenter.PhoneReminder
                chkPhoneReminderSent.Checked = presenter.PhoneReminderSent
            End If
            chkSendConfirmationLetter.Checked = presenter.AppointmentConfirmationLetter
            dteConfirmationLetterSentDate.DateTime = presenter.AppointmentConfirmationLetterDate
            chkConfirmationLetterSent.Checked = presenter.AppointmentConfirmationLetterSent

            cboAppointmentCreatedBy.EditValue = presenter.AppointmentCreatedBy
            dteAppointmentCreated.EditValue = presenter.AppointmentCreated

            txtAppointmentNotes.EditValue = presenter.AppointmentNotes
            chkClientHasArrived.Checked = presenter.ClientHasArrived
            chkAppointmentCancelled.Checked = presenter.AppointmentCancelled
            cboCancellationReason.EditValue = presenter.CancellationReasonGUID
            ddReferral.EditValue = presenter.AppointmentReferralGUID

            ' ddReminder is enabled only when the presenter reports a reminder. Without one, its
            ' value is left unchanged and only disabled.
            If presenter.HasReminder Then
                chkReminder.Checked = True
                ddReminder.EditValue = presenter.ReminderTimeBeforeStart
                ddReminder.Enabled = True
            Else
                chkReminder.Checked = False
                ddReminder.Enabled = False
            End If

        Finally
            ' Resuming in Finally keeps an exception from leaving the form suspended, which would
            ' make every handler ignore later edits.
            ResumeUpdate()
        End Try
        UpdateIntervalControls()
    End Sub

    Private Sub AppointmentEditView_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' The flag is cleared before the recurrence dialog opens, so when the form is activated
        ' again after that dialog closes it doesn't reopen.
        If openRecurrenceForm Then
            openRecurrenceForm = False
            OnRecurrenceButton()
        End If
    End Sub

    ''' <summary>
    ''' Re-reads start and end from the presenter into the four editors, then sets whether they are
    ''' enabled. It suspends updates itself, so its own assignments reach the date handlers while
    ''' IsUpdateSuspended is true. Those handlers then skip the write-back, and their nested calls
    ''' to this method return at once.
    ''' </summary>
    Public Sub UpdateIntervalControls()
        'Disable the start/end/time controls when recurrence enabled.
        If IsUpdateSuspended Then Exit Sub
        SuspendUpdate()
        Try
            dtStart.DateTime = presenter.Start.Date    'Added on 18/06/2010
            dtEnd.DateTime = presenter.End.Date      'Added on 18/06/2010
            timeStart.Time = Date.MinValue.AddTicks(presenter.Start.TimeOfDay.Ticks)
            timeEnd.EditValue = Date.MinValue.AddTicks(presenter.End.TimeOfDay.Ticks)
            ' The editors are locked when the appointment is all-day, or when apt is recurring and
            ' is the pattern itself rather than an occurrence.
            dtStart.Enabled = Not (presenter.AllDay Or (apt.IsRecurring And apt.Type = AppointmentType.Pattern))      'Added on 16/06/2010
            dtEnd.Enabled = Not (presenter.AllDay Or (apt.IsRecurring And apt.Type = AppointmentType.Pattern))        'Added on 16/06/2010
            timeStart.Enabled = Not (presenter.AllDay Or (apt.IsRecurring And apt.Type = AppointmentType.Pattern))
            timeEnd.Enabled = Not (presenter.AllDay Or (apt.IsRecurring And apt.Type = AppointmentType.Pattern))        'Added on 16/06/2010
        Finally
            ResumeUpdate()
        End Try
    End Sub

    Private Sub dtStart_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtStart.EditValueChanged
        If Not IsUpdateSuspended Then
            ' Joins the date from dtStart with the time from timeStart. A date at midnight plus
            ' 09:15 gives 09:15 on that date. Start changes are not checked against End.
            presenter.Start = dtStart.DateTime.Date + timeStart.Time.TimeOfDay
        End If
        ' Runs even while suspended, in which case it returns immediately.
        UpdateIntervalControls()
    End Sub

    Private Sub timeStart_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles timeStart.EditValueChanged
        If Not IsUpdateSuspended Then
            presenter.Start = dtStart.DateTime.Date + timeStart.Time.TimeOfDay
        End If
        UpdateIntervalControls()
    End Sub

    Private Sub timeEnd_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles timeEnd.EditValueChanged
        ' End is accepted only when the editors describe a non-negative interval. Otherwise only
        ' the time editor is reset to the presenter's End time, which raises this handler once
        ' more with the restored value.
        If IsUpdateSuspended Then Exit Sub
        If IsIntervalValid() Then
            presenter.End = dtEnd.DateTime.Date + timeEnd.Time.TimeOfDay
        Else
            timeEnd.EditValue = Date.MinValue.AddTicks(presenter.End.TimeOfDay.Ticks)
        End If
    End Sub

    Private Sub dtEnd_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtEnd.EditValueChanged
        ' Same rule as the end-time handler, but a rejected edit resets only the date part.
        If IsUpdateSuspended Then Exit Sub
        If IsIntervalValid() Then
            presenter.End = dtEnd.DateTime.Date + timeEnd.Time.TimeOfDay
        Else
            dtEnd.EditValue = presenter.End.Date
        End If
    End Sub

    ''' <summary>
    ''' Compares the values shown in the editors, not the presenter's values. An end equal to the
    ''' start counts as valid. An end of 09:30 against a start of 10:00 on the same date returns
    ''' False.
    ''' </summary>
    Public Function IsIntervalValid() As Boolean
        Dim startDate As DateTime = dtStart.DateTime.AddTicks(timeStart.Time.TimeOfDay.Ticks)
        Dim endDate As DateTime = dtEnd.DateTime.AddTicks(timeEnd.Time.TimeOfDay.Ticks)
        Return endDate >= startDate
    End Function

    Private Sub checkAllDay_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles checkAllDay.CheckedChanged
        ' AllDay is written to the presenter even while suspended. During UpdateForm that writes
        ' back the value it just loaded, while the status is recalculated only for user edits.
        presenter.AllDay = checkAllDay.Checked
        If Not IsUpdateSuspended Then
            UpdateAppointmentStatus()
        End If
        UpdateIntervalControls()
    End Sub

    Private Sub UpdateAppointmentStatus()
        Dim currentStatus As AppointmentStatus = edStatus.Status
        ' The presenter decides the status for the new all-day state. Object.Equals copes with
        ' Nothing on either side, and the editor is touched only when the result differs.
        Dim newStatus As AppointmentStatus = presenter.UpdateAppointmentStatus(currentStatus)
        If Not Object.Equals(newStatus, currentStatus) Then
            edStatus.Status = newStatus
        End If
    End Sub

    ''' <summary>
    ''' Splits one client dataset into two lists. Rows with ClientEntryTypeID 2 are copied into an
    ''' empty clone for cboMeetings, and the default view filtered to 1 feeds cboClients. Rows with
    ''' any other type ID appear in neither list.
    ''' </summary>
    Public Sub GetClients() Implements IAppointmentEdit.GetClients

        Dim dvwCl As DataView
        Dim rows() As DataRow
        Dim Clients As dpClientListDataSet = presenter.GetClients
        ' Clone copies the schema only, so tempClients starts with no rows and receives just the
        ' imported ones.
        Dim tempClients As dpClientListDataSet = Clients.Clone
        rows = Clients.Client.Select("ClientEntryTypeID = 2")
        With tempClients.Client
            For Each row As DataRow In rows
                .ImportRow(row)
            Next row
        End With

        'set regular client list.
        dvwCl = Clients.Client.DefaultView
        dvwCl.RowFilter = "ClientEntryTypeID = 1"
        With cboClients.Properties
            .DataSource = dvwCl
            .ValueMember = "ClientGUID"

            ' The name-order setting picks the sort order, the visible column and the display
            ' member together, so the combo's text and order always match.
            If My.MyApplication.LANNEVEL.ClientNameLastFirst Then
                dvwCl.Sort = "ClientLastFirstName ASC"
                .Columns("ClientLastFirstName").Visible = True
                .Columns("ClientFirstLastName").Visible = False
                .DisplayMember = "ClientLastFirstName"
            Else
                dvwCl.Sort = "ClientFirstLastName ASC"
                .Columns("ClientLastFirstName").Visible = False
                .Columns("ClientFirstLastName").Visible = True
                .DisplayMember = "ClientFirstLastName"
            End If
        End With

        'no show name for the next list since it doesn't matter. Just use firstlast
        With cboMeetings.Properties
            ' The meetings combo binds the table itself, so its rows keep their import order with
            ' no sort.
            .DataSource = tempClients.Client
            .ValueMember = "ClientGUID"
            .DisplayMember = "ClientFirstLastName"
        End With

    End Sub

    ''' <summary>
    ''' Clears the selection before rebinding so a value from a previous client doesn't remain.
    ''' </summary>
    Public Sub GetClientReferrals() Implements IAppointmentEdit.GetClientReferrals
        ddReferral.EditValue = System.Guid.Empty
        Dim ReferralsView As DevExpress.Xpo.XPDataView = presenter.GetReferrals
        With ddReferral.Properties
            .ValueMember = "ReferralGUID"
            .DisplayMember = "ReferrerFullName"
            .DataSource = ReferralsView
        End With

        ' For a new appointment, the first record whose column at index 6 equals True is
        ' preselected using its column 0 value. For an existing appointment, the stored referral
        ' is kept only if some record's column 0 matches it. Otherwise the presenter and the
        ' editor are both reset to Guid.Empty, so a referral missing from the list is dropped from
        ' the appointment.
        If presenter.IsNewAppointment Then
            'see if one has been set to default
            For Each row As DevExpress.Xpo.DataViewRecord In ReferralsView
                If row(6).Equals(True) Then
                    ddReferral.EditValue = row(0)
                    Exit For
                End If
            Next row
        Else
            'check to see if the appointment referral is in the list by GUID.
            Dim GUIDfound As Boolean

            For Each row As DevExpress.Xpo.DataViewRecord In ReferralsView
                If row(0).Equals(presenter.AppointmentReferralGUID) Then
                    GUIDfound = True
                    Exit For
                End If
            Next row
            If GUIDfound Then
                ddReferral.EditValue = presenter.AppointmentReferralGUID
            Else
                presenter.AppointmentReferralGUID = Guid.Empty
                ddReferral.EditValue = System.Guid.Empty
            End If
        End If 'is this a new appointment

    End Sub

    Public Sub GetUsers() Implements IAppointmentEdit.GetUsers
        ' Called on the presenter type, not the presenter instance. Column names come from the
        ' typed dataset, so they follow its schema.
        Dim UserDataset As dpUserListDataSet = AppointmentEditPresenter.GetUsers

        With cboAppointmentCreatedBy.Properties
            .ValueMember = UserDataset.Users.UserIDColumn.ColumnName
            .DisplayMember = UserDataset.Users.UserFullNameColumn.ColumnName
            .DataSource = UserDataset.Users
        End With
    End Sub

    Public Sub GetPractitioners() Implements IAppointmentEdit.GetPractitioners
        Dim Dataset As vwAvailableCalendars_NewApptDataSet = presenter.GetPractitioners()
        With cboPractitioner.Properties
            ' UpdateForm assigns presenter.ResourceId to this combo, so ResourceId must match
            ' values in this practitioner ID column.
            .ValueMember = Dataset.vwAvailableCalendars_NewAppt.CalendarVisibilityPractitionerIDColumn.ColumnName
            .DisplayMember = Dataset.vwAvailableCalendars_NewAppt.CalendarPractitionerFullNameColumn.ColumnName
            .DataSource = Dataset.vwAvailableCalendars_NewAppt
            .ShowHeader = False
        End With
    End Sub

    ''' <summary>
    ''' Handles both the clients and meetings combos through the shared BaseEdit type. ClientGUID is
    ''' set before GetClientPrefs so the preferences load for the newly chosen client. Referrals
    ''' reload only for a non-empty client, and the remaining steps then run in a fixed order.
    ''' </summary>
    Private Sub cboClients_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboClients.EditValueChanged, cboMeetings.EditValueChanged
        If IsUpdateSuspended Then Exit Sub
        ClientID = CType(CType(sender, BaseEdit).EditValue, Guid)
        presenter.ClientGUID = ClientID
        presenter.GetClientPrefs()
        If ClientID <> Guid.Empty Then
            GetClientReferrals()
        End If
        SetEditable()
        SetRedFlagAndBalance()
        GetDefaultConsultationType()
        CheckPractitioner()
    End Sub

    ''' <summary>
    ''' Enables or disables the listed controls as one group. Enabling turns ddReminder on whatever
    ''' chkReminder's state, unlike UpdateForm, which ties the two together.
    ''' </summary>
    Private Sub EnableControls(ByVal Enable As Boolean)
        btnOK.Enabled = Enable
        grdConsultationType.Enabled = Enable
        ddReferral.Enabled = Enable
        btnRecurrence.Enabled = Enable
        timeStart.Enabled = Enable
        timeEnd.Enabled = Enable
        dtStart.Enabled = Enable
        dtEnd.Enabled = Enable
        edStatus.Enabled = Enable
        txtAppointmentNotes.Enabled = Enable
        lcgReminders.Enabled = Enable
        txtReferralsRemaining.Enabled = Enable
        lciReferralThisYear.Control.Enabled = Enable
        chkAppointmentCancelled.Enabled = Enable
        cboCancellationReason.Enabled = Enable
        btnNewClient.Enabled = Enable
        chkClientHasArrived.Enabled = Enable
        cboPractitioner.Enabled = Enable
        edLabel.Enabled = Enable
        chkReminder.Enabled = Enable
        ddReminder.Enabled = Enable
        checkAllDay.Enabled = Enable
    End Sub

    Private Sub GetDefaultConsultationType()
        Dim LocalClientRecord As Client
        Dim LocalTimeRecord As Integer
        ' Comparing to Nothing here compares against Guid.Empty, so nothing happens when no client
        ' is chosen.
        If ClientID <> Nothing Then
            grdConsultationType.EditValue = Nothing
            If grdConsultationType.EditValue Is Nothing _
                Or CType(grdConsultationType.EditValue, Guid) = Guid.Empty Then

                ' Looks up the client in the presenter's unit of work and selects that client's
                ' default consultation type.
                LocalClientRecord = presenter.ClientConsultationTypeUOW.FindObject(Of Client)(CriteriaOperator.Parse("ClientGUID = ?", ClientID.ToString))
                grdConsultationType.EditValue = LocalClientRecord.DefaultConsultationTypeGUID
                'Added on 17-03-2010 to set the end time to the duration specified in the item or around the
                'default time in master preferences if it hasn't been assigned a default item yet.
                If Not IsNothing(grdConsultationType.GetSelectedDataRow) _
                    AndAlso Not IsDBNull(CType(grdConsultationType.GetSelectedDataRow, DataRowView)("DefaultConsultationDuration")) Then
                    LocalTimeRecord = CType(grdConsultationType.GetSelectedDataRow, DataRowView)("DefaultConsultationDuration")
                    ' Only the time of day is combined with dtEnd later, so a result past midnight
                    ' wraps. For example, 23:30 plus 45 minutes gives 00:15, which the end-time
                    ' handler rejects unless dtEnd is a later date.
                    timeEnd.Time = DateAdd(DateInterval.Minute, LocalTimeRecord, timeStart.Time)
                Else
                    timeEnd.Time = DateAdd(DateInterval.Minute, My.MyApplication.LANNEVEL.AppointmentDefaultDuration, timeStart.Time)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Reads only the clients combo's selected row. With no selection, the indicators and ClientID
    ''' are left as they were.
    ''' </summary>
    Private Sub SetRedFlagAndBalance()
        Dim drx As DataRowView
        drx = CType(cboClients.GetSelectedDataRow, DataRowView)
        If Not drx Is Nothing Then
            ClientID = CType(drx.Row("ClientGUID"), System.Guid)


            ' The red flag shows only when RedFlag is non-null and True, with the note as its
            ' tooltip. Otherwise the tooltip is cleared and the item hidden.
            If Not drx.Row.IsNull("RedFlag") AndAlso CType(drx("RedFlag"), Boolean) Then
                Me.LayoutControlItem5.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                picRedFlag.ToolTip = drx("RedFlagNote").ToString
            Else
                Me.LayoutControlItem5.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                picRedFlag.ToolTip = ""
            End If
            If _parentForm.ClientHasOutstandingBalance(ClientID) Then
                Me.LayoutControlItem6.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                ' The "c" format renders the balance as currency in the current culture.
                picOutstandingBal.ToolTip = Format(_parentForm.ClientOutstandingBalance(ClientID), "c")
            Else
                Me.LayoutControlItem6.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                picOutstandingBal.ToolTip = ""
            End If
        End If

    End Sub

    Private Sub btnNewClient_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNewClient.Click

        ' Using disposes the registration dialog even when it is cancelled.
        Using ClientRegistrations As New ClientNew
            Dim old As Cursor

            If ClientRegistrations.ShowDialog() = Windows.Forms.DialogResult.OK Then
                old = Cursor.Current
                Try
                    ' The wait cursor covers the reload, and Finally restores the previous cursor
                    ' even if the reload throws.
                    Cursor.Current = Cursors.WaitCursor
                    ClientID = ClientRegistrations.ClientGUID
                    presenter.GetClients()
                    ' Selecting the new client raises cboClients_EditValueChanged, which runs the
                    ' full client chain unless updates are suspended.
                    cboClients.EditValue = ClientID
                Finally
                    Cursor.Current = old
                End Try
            End If
        End Using
    End Sub

    Public Sub GetConsultationItems() Implements IAppointmentEdit.GetConsultationItems
        ' Kept in a field because the combo binds to its Items table. GetDefaultConsultationType
        ' reads DefaultConsultationDuration from the selected row of that table.
        dpConsultationItems = AppointmentEditPresenter.GetConsultationItems


        'set query & display for consultation item
        With grdConsultationType.Properties
            .DataSource = dpConsultationItems.Items
            .ValueMember = dpConsultationItems.Items.ItemGUIDColumn.ColumnName
            .DisplayMember = dpConsultationItems.Items.ItemDescriptionColumn.ColumnName
        End With

    End Sub

    Public Sub GetCancellationReasons() Implements IAppointmentEdit.GetCancellationReasons
        Dim dataset As CancellationReasonDataSet = AppointmentEditPresenter.GetCancellationReasons

        With cboCancellationReason.Properties
            ' Binds the cancellation reasons with their GUID as the value, which matches
            ' presenter.CancellationReasonGUID assigned in UpdateForm.
            .DataSource = dataset.CancellationReason
            .ValueMember = dataset.CancellationReason.CancellationReasonGUIDColumn.ColumnName
            .DisplayMember = dataset.CancellationReason.CancellationReasonColumn.ColumnName
            .ShowHeader = False
        End With
    End Sub

    Public Sub ShowNonCasualItems() Implements IAppointmentEdit.ShowNonCasualItems
        ' Mirrors HideNonCasualItems: it swaps which layout group is visible and re-enables the
        ' same set of controls that method disables.
        lcgAppointmentType.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        lcgNotesForCasualType.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        txtAppointmentNotes.Enabled = True
        lcgReminders.Enabled = True
        ddReferral.Enabled = True
        txtReferralsRemaining.Enabled = True
        lciReferralThisYear.Control.Enabled = True
        chkAppointmentCancelled.Enabled = True
        cboCancellationReason.Enabled = True
        btnNewClient.Enabled = True
        chkClientHasArrived.Enabled = True
    End Sub

    Public Sub HideNonCasualItems() Implements IAppointmentEdit.HideNonCasualItems
        ' Shows the casual notes group, which UpdateForm fills for Casual appointments, and
        ' disables the controls that only apply to other types.
        lcgAppointmentType.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        lcgNotesForCasualType.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        txtAppointmentNotes.Enabled = False
        lcgReminders.Enabled = False
        ddReferral.Enabled = False
        txtReferralsRemaining.Enabled = False
        lciReferralThisYear.Control.Enabled = False
        chkAppointmentCancelled.Enabled = False
        cboCancellationReason.Enabled = False
        btnNewClient.Enabled = False
        chkClientHasArrived.Enabled = False
    End Sub

    Private Sub rgrpApptType_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Recomputes which controls are editable after the appointment type changes.
        SetEditable()
    End Sub

#End Region


    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' DisableClose is cleared before DialogResult is set, because setting DialogResult closes
        ' a modal form.
        DisableClose = False
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub chkAppointmentCancelled_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Added on 12/08/09
        SetEditable()

    End Sub

End Class
