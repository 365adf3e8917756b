' Applies the editing rules of the appointment form. SetEditable enables, disables, hides and
' clears fields based on four things: cancellation, whether the appointment lies in the past, the
' chosen appointment type, and the client's and sync state. Choosing a referral runs
' UpdateReferralInfo, which fills the remaining-visits, provider number and appointments-this-year
' boxes from the lookup's columns. The referral button and menu handlers reload the referral list
' before reselecting. Other members expose reminder flags and settings to the presenter through
' MPPresenter.IAppointmentEdit, and AppointmentRemindersView reports which appointment the user
' chose to open from the reminders window.
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraScheduler.Native
Imports DevExpress.XtraScheduler.Services
Imports DevExpress.XtraEditors
Imports DevExpress.XtraScheduler.Forms
Imports DevExpress.XtraScheduler.Localization

''' <summary>
''' Appointment Edit View (Enter/Edit an Appointment)
''' </summary>
''' <remarks></remarks>
Partial Public Class AppointmentEditView_Grid
    Inherits DevExpress.XtraEditors.XtraForm
    Implements MPPresenter.IAppointmentEdit

    ''' <summary>
    ''' Recomputes which fields can be edited from the current form state. The early returns for
    ''' cancelled and read-only appointments skip every type-specific rule below, so those rules
    ''' only run for a live appointment that may still be edited. BeginUpdate is matched by
    ''' EndUpdate on each return path, so layout changes are applied once.
    ''' </summary>
    Private Sub SetEditable()
        LayoutControl1.BeginUpdate()

        ' All three flags are read once up front, so every branch below decides from the same
        ' state.
        Dim blnAppointmentCancelled As Boolean = chkAppointmentCancelled.Checked
        Dim blnApptInPast As Boolean = ApptInPast()
        Dim blnAllowApptInPast As Boolean = My.Application.LANNEVEL.AllowPostDatedAppointments

        For Each item As Control In LayoutControl1.Controls
            'Exclude the OK/Cancel buttons, Cancelled Checkbox & recurring appointment button from having its Enabled property modified
            If Not (item Is btnCancel) And Not (item Is chkAppointmentCancelled) AndAlso Not (item Is btnOK) AndAlso Not (item Is dteAppointmentCreated) AndAlso Not item Is cboAppointmentCreatedBy AndAlso Not item Is btnRecurrence AndAlso Not item Is txtAppointmentNotes Then
                ' For example, an appointment that is not cancelled and lies in the past, while
                ' post-dated appointments are disallowed, gives Not (False Or (True And True)) =
                ' False, so the control is disabled. Cancellation alone also disables it.
                item.Enabled = Not (blnAppointmentCancelled Or (blnApptInPast And Not blnAllowApptInPast))
            End If
        Next


        If blnAppointmentCancelled = False Then
            If blnApptInPast And blnAllowApptInPast = False Then
                LayoutControl1.Text = "Read Only - Appointment occurred in the past"
                ' A read-only past appointment loses its referral selection here, and the method
                ' exits before the type rules can re-enable anything.
                ddReferral.EditValue = Nothing
                LayoutControl1.EndUpdate()
                Return
            Else
                LayoutControl1.Text = "Edit Appointment"
                ' The cancellation reason only applies to cancelled appointments, so it is
                ' disabled and emptied for a live one.
                cboCancellationReason.Enabled = False
                cboCancellationReason.EditValue = Nothing
            End If
        ElseIf blnAppointmentCancelled = True Then
            ' A cancelled appointment in the past still shows the read-only caption, but unlike
            ' the live case it always keeps the cancellation reason editable.
            If blnApptInPast And blnAllowApptInPast = False Then
                LayoutControl1.Text = "Read Only - Appointment occurred in the past"
            Else
                LayoutControl1.Text = "Appointment Cancelled"
            End If
            ddReferral.EditValue = Nothing
            cboCancellationReason.Enabled = True
            LayoutControl1.EndUpdate()
            Return
        End If

        ' The appointment type radio group selects the rule set. Values 1, 2 and 3 are handled,
        ' and any other value leaves the controls as the loop above set them.
        Select Case CInt(rgrpApptType.EditValue)
            ' Client appointment: recurrence is turned off and the meeting is cleared. An inactive
            ' client, or a closed case for the two listed practice types, then disables the
            ' controls again and shows the reason on the client box.
            Case 1
                ShowNonCasualItems()
                EnableControls(True)

                cboMeetings.Enabled = False
                btnRecurrence.Enabled = False
                cboMeetings.EditValue = Nothing
                ' Recurrence is removed on the presenter as well as disabled on the button, so a
                ' switch from type 2 does not leave a recurring pattern behind.
                presenter.RemoveRecurrence()
                cboClients.ErrorText = ""
                ' The inactive check runs only when a client is selected. The closed-case check
                ' runs only when the client is not inactive, so at most one error text is shown.
                If Not IsNothing(cboClients.EditValue) AndAlso presenter.Deceased Then
                    EnableControls(False)
                    cboClients.ErrorText = "Client is flagged Inactive - Cannot create Appointment"
                Else
                    'If Case is closed, don't allow an appointment to be made
                    Select Case My.Application.LANNEVEL.PracticeType
                        Case PracticeTypeEnum.HealthProviders, PracticeTypeEnum.OccupationalTherapist
                            If presenter.CaseClosed = True Then
                                EnableControls(False)
                                cboClients.ErrorText = "Case Closed - Cannot create Appointment"
                            End If
                    End Select
                End If

            ' Meeting appointment: client-specific fields (client, consultation type, referral,
            ' reminders, arrival flag) are disabled and cleared, while meetings and recurrence
            ' stay available.
            Case 2
                ShowNonCasualItems()
                EnableControls(True)
                cboClients.ErrorText = ""
                cboClients.Enabled = False
                cboMeetings.Enabled = True
                grdConsultationType.Enabled = False
                ddReferral.Enabled = False
                btnRecurrence.Enabled = True
                lcgReminders.Enabled = False
                txtReferralsRemaining.Enabled = False
                lciReferralThisYear.Control.Enabled = False
                btnNewClient.Enabled = False

                cboClients.EditValue = Nothing
                chkClientHasArrived.Enabled = False
                LayoutControlItem6.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                LayoutControlItem5.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

                picOutstandingBal.Visible = False

                ddReferral.EditValue = Nothing


            ' Third type: the non-casual items are hidden, every client, meeting and consultation
            ' value is cleared, and focus moves to the casual notes box.
            Case 3
                HideNonCasualItems()
                cboClients.EditValue = Nothing
                cboMeetings.EditValue = Nothing
                grdConsultationType.EditValue = Nothing
                grdConsultationType.Enabled = False
                ddReferral.Enabled = False
                LayoutControlItem6.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                LayoutControlItem5.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

                ddReferral.EditValue = Nothing
                meNotesCasual.Focus()
        End Select
        ' Both cancelled paths return earlier, so this always disables the reason when it is
        ' reached.
        cboCancellationReason.Enabled = blnAppointmentCancelled

        'if viewing a synced appointment.. then disable field editing options according to their ability.
        If My.Application.LANNEVEL.ComputerSyncs Then
            ' On a syncing computer, an appointment opened for editing cannot change its type,
            ' client or meeting.
            If _editingAppt = True Then
                rgrpApptType.Enabled = False
                cboClients.Enabled = False
                cboMeetings.Enabled = False
            End If
        End If


        LayoutControl1.EndUpdate()

    End Sub

    ''' <summary>
    ''' The three reminder properties map directly to their checkboxes so the presenter can read and
    ''' set reminder choices.
    ''' </summary>
    Public Property EmailReminder() As Boolean Implements MPPresenter.IAppointmentEdit.EmailReminder
        Get
            Return chkSendEmailReminder.Checked
        End Get
        Set(ByVal value As Boolean)
            chkSendEmailReminder.Checked = value
        End Set
    End Property

    Public Property SMSReminder() As Boolean Implements MPPresenter.IAppointmentEdit.SMSReminder
        Get
            Return chkSendSMSReminder.Checked
        End Get
        Set(ByVal value As Boolean)
            chkSendSMSReminder.Checked = value
        End Set
    End Property

    Public Property PhoneReminder() As Boolean Implements MPPresenter.IAppointmentEdit.PhoneReminder
        Get
            Return chkPhoneReminder.Checked
        End Get
        Set(ByVal value As Boolean)
            chkPhoneReminder.Checked = value
        End Set
    End Property

    ''' <summary>
    ''' The default status comes from application-level settings, not from the form.
    ''' </summary>
    Public ReadOnly Property StatusIDDefault() As Integer Implements MPPresenter.IAppointmentEdit.StatusIDDefault
        Get
            Return My.Application.LANNEVEL.StatusIDDefault
        End Get
    End Property

    Private Sub chkConfirmationLetterSent_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkConfirmationLetterSent.CheckedChanged
        ' Ticking the checkbox stamps the current date and time, and unticking clears the date, so
        ' the date is only filled when a letter is marked sent.
        If chkConfirmationLetterSent.Checked Then
            dteConfirmationLetterSentDate.EditValue = Now()
        Else
            dteConfirmationLetterSentDate.EditValue = Nothing
        End If
    End Sub

    Public ReadOnly Property AllowAppointmentConflicts() As Boolean Implements MPPresenter.IAppointmentEdit.AllowAppointmentConflicts
        Get
            Return _allowApptConflicts
        End Get
    End Property

    Private Sub ddReferral_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddReferral.EditValueChanged
        UpdateReferralInfo()
    End Sub

    Private Sub UpdateReferralInfo()
        ' A cleared lookup has an EditValue of Nothing, which CType turns into Guid.Empty, so
        ' clearing the referral takes the N/A branch.
        If CType(ddReferral.EditValue, Guid) <> Guid.Empty Then
            If IsDBNull(ddReferral.GetColumnValue("ReferralDurationNoOfVisits")) = True Then
                _noOfReferralVisits = 0
            Else
                _noOfReferralVisits = CInt(ddReferral.GetColumnValue("ReferralDurationNoOfVisits"))
            End If

            If IsDBNull(ddReferral.GetColumnValue("EAPReferralQtyUsed")) = True Then
                _qtyOfReferralVisitsUsed = 0
            Else
                _qtyOfReferralVisitsUsed = CInt(ddReferral.GetColumnValue("EAPReferralQtyUsed"))
            End If
            ' Null columns count as 0. For example, 10 allowed visits with 3 used shows "7", and a
            ' referral with no visit limit and 2 used shows "-2".
            txtReferralsRemaining.Text = CStr(_noOfReferralVisits - _qtyOfReferralVisitsUsed)

            If IsDBNull(ddReferral.GetColumnValue("ReferrerProviderID")) = True Then
                txtProviderNo.Text = ""
            Else
                txtProviderNo.Text = CStr(ddReferral.GetColumnValue("ReferrerProviderID"))
            End If

            ' The appointments-this-year count only depends on the client, but it is refreshed
            ' here so it replaces the N/A text written when no referral was chosen.
            RefreshAppointmentsThisYear()

        Else
            _noOfReferralVisits = 0
            _qtyOfReferralVisitsUsed = 0
            txtReferralsRemaining.Text = "N/A"
            txtAppointmentsThisYear.Text = "N/A"
            txtProviderNo.Text = "N/A"
        End If
    End Sub

    Private Sub RefreshAppointmentsThisYear()
        ' With no client selected the text box keeps its previous value.
        If cboClients.EditValue Is Nothing = False Then
            txtAppointmentsThisYear.Text = CStr(MPPresenter.ApplicationEnums.GetAppointmentsThisYear(Nothing, CType(cboClients.EditValue, Guid)))
        End If
    End Sub

    Private Sub ddReferral_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ddReferral.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' Delete closes any open dropdown without applying its selection, then clears the
            ' value. The change handler then resets the referral fields to N/A.
            CType(sender, DevExpress.XtraEditors.LookUpEdit).CancelPopup()
            CType(sender, DevExpress.XtraEditors.LookUpEdit).EditValue = Nothing
        End If
    End Sub

    Private Sub GridLookUpEdit1View_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gvConsultationItems.MouseMove 'Hopefully get the tooltip to pop up
        ' Marking the mouse move as handled stops the grid view from processing it further.
        DevExpress.Utils.DXMouseEventArgs.GetMouseArgs(e).Handled = True
    End Sub
    Private Sub gvConsultationItems_RowStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs) Handles gvConsultationItems.RowStyle
        ' Negative handles are group or special rows, which have no data row to colour.
        If e.RowHandle >= 0 Then
            If IsDBNull(gvConsultationItems.GetRowCellValue(e.RowHandle, gvConsultationItems.Columns("AccountColour"))) = False Then
                ' AccountColour holds a packed ARGB integer, used as the row's background.
                e.Appearance.BackColor = Color.FromArgb(CType(gvConsultationItems.GetRowCellValue(e.RowHandle, gvConsultationItems.Columns("AccountColour")), Integer))
            End If
        End If
    End Sub

    Private Sub grdConsultationType_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdConsultationType.KeyDown
        ' Delete, with or without Ctrl, clears the consultation type after dismissing its popup.
        If e.KeyCode = Keys.Delete Or e.Control And e.KeyCode = Keys.Delete Then
            CType(sender, DevExpress.XtraEditors.GridLookUpEdit).CancelPopup()
            CType(sender, DevExpress.XtraEditors.GridLookUpEdit).EditValue = Nothing
        End If
    End Sub
    Private Sub grdConsultationType_QueryCloseUp(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles grdConsultationType.QueryCloseUp
        ' The end time is only moved when the focused consultation row has a default duration.
        If IsDBNull(gvConsultationItems.GetFocusedRowCellValue(colDefaultConsultationDuration)) = False Then
            If IsNothing(gvConsultationItems.GetFocusedRowCellValue(colDefaultConsultationDuration)) = False Then
                Try
                    Dim defaultConsultationDuration As Integer = CType(gvConsultationItems.GetFocusedRowCellValue(colDefaultConsultationDuration), Integer)
                    ' For example, a start of 09:00 with a 45-minute default gives an end of
                    ' 09:45. A value that fails to convert leaves the end time unchanged.
                    timeEnd.Time = DateAdd(DateInterval.Minute, defaultConsultationDuration, timeStart.Time) 'Adds the Default time onto the end selected

                Catch ex As Exception

                End Try
            End If

        End If

    End Sub

    Private Sub grdConsultationType_QueryPopUp(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles grdConsultationType.QueryPopUp
        gvConsultationItems.BestFitColumns()
        Dim rowCount = dpConsultationItems.Items.Rows.Count
        ' Long lists get a taller popup. For example, 30 rows gives a minimum size of 380 by 750
        ' pixels, while 20 rows or fewer keep the default size.
        If rowCount > 20 Then
            grdConsultationType.Properties.PopupFormMinSize = New Size(380, dpConsultationItems.Items.Rows.Count * 25)
        End If
    End Sub

    Private Sub mnuitmSetCurrentReferral_Click(sender As System.Object, e As System.EventArgs) Handles mnuitmSetCurrentReferral.Click
        Dim referralGuid As Guid = ddReferral.EditValue
        ' The presenter's referral is assigned before the blank check, so choosing a blank
        ' referral still clears it there.
        presenter.AppointmentReferralGUID = referralGuid
        ' A Guid compared with Nothing tests for Guid.Empty.
        If referralGuid = Nothing Then Exit Sub 'User tried to set blank
        presenter.UpdateCurrentReferral(referralGuid)
        ' The list is reloaded after the update so the current marker appears, and
        ' UpdateReferralInfo then recomputes the boxes from the reloaded row.
        GetClientReferrals() 'Refresh referrals to include the current ref marker
        UpdateReferralInfo()
        DevExpress.XtraEditors.XtraMessageBox.Show("Current referral updated.", "Set Current Referral", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Public Function ContinueWithInvalidTime() As Boolean Implements MPPresenter.IAppointmentEdit.ContinueWithInvalidTime
        ' {0} is replaced by a CRLF line break, and {1} and {2} by the short start and end times.
        Dim ValidateMessage As String = "The Appointment time falls outside of the usual Working Hours.{0}{0}Do you wish to continue with these Times?{0}Start : {1}{0}End : {2}"
        Dim lineBreak As String = Chr(13) & Chr(10)

        Dim questionResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(String.Format(ValidateMessage, lineBreak, timeStart.Time.ToShortTimeString, timeEnd.Time.ToShortTimeString), "Validate Start/End Times", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
        ' Only a Yes answer lets the presenter accept the out-of-hours time.
        If questionResult = Windows.Forms.DialogResult.Yes Then
            Return True
        Else
            Return False
        End If
    End Function

    Public ReadOnly Property practitionerSchedule() As DevExpress.XtraScheduler.SchedulerStorage Implements MPPresenter.IAppointmentEdit.practitionerSchedule
        Get
            ' Working hours come from the parent form's availability storage, which the presenter
            ' uses to judge whether times fall inside usual hours.
            Return _parentForm.AvailableHoursSchedulerStorage
        End Get
    End Property

    Private Sub ddReferral_Properties_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles ddReferral.ButtonClick
        ' Button 1 clears the referral and button 2 adds one. Other buttons are ignored here.
        If e.Button.Index.Equals(1) Then
            'Clear Selected
            ddReferral.EditValue = Nothing

        ElseIf e.Button.Index.Equals(2) Then
            'Add Referral
            If cboClients.EditValue Is Nothing Then
                XtraMessageBox.Show("Please Select a Client before adding a Referral", "No Client Selected", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            ' The client is looked up in the presenter's unit of work, so the new referral form
            ' works inside that same unit of work.
            Using theForm As New NewReferralForm(presenter.ClientConsultationTypeUOW, presenter.ClientConsultationTypeUOW.FindObject(Of vellaLix.Data.Client)(DevExpress.Data.Filtering.CriteriaOperator.Parse("ClientGUID = ?", CType(cboClients.EditValue, Guid))))
                theForm.ShowDialog(Me)
                If theForm.DialogResult = Windows.Forms.DialogResult.OK Then
                    If Not theForm.Referral Is Nothing Then 'IE Referral Added
                        'Refresh Referrals and Select Added
                        GetClientReferrals()
                        ' The list is reloaded first so the new referral's GUID exists in the
                        ' lookup's data before it is selected.
                        ddReferral.EditValue = theForm.Referral.ReferralGUID
                    End If
                End If
            End Using
        End If
    End Sub

    Private Sub chkReminder_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkReminder.CheckedChanged
        ' The reminder time is only editable while reminders are on, and turning them off clears
        ' the chosen time.
        ddReminder.Enabled = chkReminder.Checked
        If chkReminder.Checked = False Then ddReminder.EditValue = Nothing
    End Sub


    Private Sub grdConsultationType_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles grdConsultationType.EditValueChanged
        ' The selected consultation type becomes the client's default on the unit-of-work client
        ' object. The change is not committed here.
        ClientID = cboClients.EditValue
        If ClientID <> Nothing Then
            If grdConsultationType.EditValue IsNot Nothing And CType(grdConsultationType.EditValue, Guid) <> Guid.Empty Then
                Dim client = presenter.ClientConsultationTypeUOW.FindObject(Of vellaLix.Data.Client)(DevExpress.Data.Filtering.CriteriaOperator.Parse("ClientGUID = ?", ClientID.ToString))
                client.DefaultConsultationTypeGUID = CType(grdConsultationType.EditValue, Guid)
            End If
        End If
    End Sub

    Private Sub CheckPractitioner()
        Dim theRow As DataRowView = CType(cboClients.GetSelectedDataRow(), DataRowView)
        ' The designated-practitioner warning applies only when the version type is "network" (any
        ' letter case) and a client row is selected.
        If My.Application.LANNEVEL.VersionType.ToLower = "network" AndAlso Not theRow Is Nothing Then
            ClientID = theRow.Row("ClientGUID")
            If Not theRow.Row.IsNull("ClientPractitionerID") Then
                ' A mismatch shows a warning icon, and a match or a client with no designated
                ' practitioner clears it.
                If CInt(cboPractitioner.EditValue) <> CInt(theRow.Row("ClientPractitionerID")) Then
                    DxErrorProvider1.SetError(cboPractitioner, "Not the Clients designated Practitioner", DevExpress.XtraEditors.DXErrorProvider.ErrorType.Warning)
                Else
                    DxErrorProvider1.SetError(cboPractitioner, "", DevExpress.XtraEditors.DXErrorProvider.ErrorType.None)
                End If
            Else
                DxErrorProvider1.SetError(cboPractitioner, "", DevExpress.XtraEditors.DXErrorProvider.ErrorType.None)
            End If
        End If
    End Sub

    Private Sub cboPractitioner_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles cboPractitioner.EditValueChanged
        ' The location is chosen from the practitioner's availability over the combined start and
        ' end date-times, and the practitioner warning is then rechecked.
        Me.SetAppointmentLocation(GetPractitionerAvailabilityLocation(CInt(cboPractitioner.EditValue), dtStart.DateTime + timeStart.Time.TimeOfDay, dtEnd.DateTime + timeEnd.Time.TimeOfDay))
        CheckPractitioner()
    End Sub
End Class

''' <summary>
''' Reminder window whose edit action closes the dialog with OK and exposes the chosen appointment
''' instead of opening an editor.
''' </summary>
Public Class AppointmentRemindersView
    Inherits RemindersForm

    ''' <summary>
    ''' Set by EditAppointment. Callers read it after the dialog returns OK.
    ''' </summary>
    Public OpenApt As Appointment = Nothing 'Item which is clicked on.

    Public Sub New(ByVal storage As SchedulerStorage)
        'Call Inherited One
        MyBase.New(storage)


    End Sub

    Protected Overrides Function CanEditAppointment(ByVal apt As Appointment) As Boolean
        ' Every appointment counts as editable, so the edit action always reaches EditAppointment.
        Return True
    End Function
    Protected Overrides Sub EditAppointment(ByVal apt As Appointment)
        OpenApt = apt
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Singular or plural caption from the item count. For one selected reminder, the subject gets
    ''' " - notes" when notes are non-empty. If the notes field is Nothing, the subject is shown
    ''' alone.
    ''' </summary>
    Protected Overrides Sub UpdateCaptions()
        Dim count As Integer = lbItems.Items.Count
        ' The window caption counts all listed reminders, while the labels below describe only the
        ' selected ones.
        Dim captionResStr As String = (If(count = 1, SchedulerLocalizer.GetString(SchedulerStringId.Caption_Reminder), SchedulerLocalizer.GetString(SchedulerStringId.Caption_Reminders)))
        Text = String.Format(captionResStr, count)
        Dim actualReminderRanges As List(Of ReminderItem) = GetSelectedReminderItems()
        count = actualReminderRanges.Count
        ' With nothing selected, the subject and start labels keep their previous text.
        If count > 0 Then
            If count = 1 Then
                Dim reminderItem As ReminderItem = actualReminderRanges(0)

                Dim notes = reminderItem.Reminder.Appointment.CustomFields("AppointmentNotes")
                If Not IsNothing(notes) AndAlso Not IsDBNull(notes) Then
                    If CStr(notes).Length > 0 Then
                        lblSubject.Text = reminderItem.Reminder.Appointment.Subject + " - " + CStr(notes)
                    Else
                        lblSubject.Text = reminderItem.Reminder.Appointment.Subject
                    End If
                Else
                    lblSubject.Text = reminderItem.Reminder.Appointment.Subject
                End If
                captionResStr = SchedulerLocalizer.GetString(SchedulerStringId.Caption_StartTime)
                lblStart.Text = String.Format(captionResStr, reminderItem.ActualAppointment.Start.ToString)
            Else
                lblSubject.Text = String.Empty
                lblStart.Text = String.Format(SchedulerLocalizer.GetString(SchedulerStringId.Caption_NAppointmentsAreSelected), count)
            End If
        End If
    End Sub


End Class
