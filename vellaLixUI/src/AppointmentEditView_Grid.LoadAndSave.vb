' Edits one scheduler appointment by moving values between the form's controls and an
' AppointmentEditPresenter. The constructor stores the appointment book, the appointment and its
' scheduler, and creates the presenter. Load fills the lookup lists, then either loads the
' client's details or picks a location label from the practitioner's available hours. The OK click
' runs checks, copies the control values into the presenter, then applies and commits them. Any
' failed check sets DisableClose, which the FormClosing handler uses to keep the form open.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.UI
Imports vellaLix.MPPresenter

Partial Public Class AppointmentEditView_Grid
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IAppointmentEdit

    ''' <summary>
    ''' The presenter is created before InitializeComponent. SuspendUpdate raises the counter so
    ''' IsUpdateSuspended is true while the designer sets up the controls. The Finally block brings
    ''' the counter back down even if that setup throws.
    ''' </summary>
    Public Sub New(apptBookView As vellaLix.MPPresenter.IAppointmentBook, formApt As Appointment, openRecurrenceForm As Boolean)

        _parentForm = apptBookView
        Me.openRecurrenceForm = openRecurrenceForm

        _apt = formApt
        schedular = apptBookView.schAppointments
        presenter = New AppointmentEditPresenter(CType(Me, IAppointmentEdit), apptBookView.AppointmentGUID)
        ' This call is required by the Windows Form Designer.
        SuspendUpdate()
        Try
            InitializeComponent()
        Finally
            ResumeUpdate()
        End Try
        ' Add any initialization after the InitializeComponent() call.
        AddHandler rgrpApptType.EditValueChanged, AddressOf rgrpApptType_EditValueChanged
        ' Mono closes a modal form as soon as a button sets its DialogResult, before the button's Click
        ' handler runs (Windows closes it after), so OK's checks could not keep it open: OK and Cancel set
        ' the result in their handlers.
        btnOK.DialogResult = DialogResult.None
        btnCancel.DialogResult = DialogResult.None
        UpdateForm()
    End Sub
    ''' <summary>
    ''' Leaves every field unset and can only be called from inside the class.
    ''' </summary>
    Private Sub New()
    End Sub
    ''' <summary>
    ''' The selected label is looked up by position in the scheduler's full label collection, and
    ''' the scheduler's own label object at that position goes to the presenter. This relies on the
    ''' selected label being present in that collection.
    ''' </summary>
    Private Sub edLabel_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles edLabel.EditValueChanged
        If Not IsNothing(edLabel.Label) Then
            Dim LabelIndex As Integer = GetActualLabelIndex(edLabel.Label)
            presenter.SetLabel(schedular.Storage.Appointments.Labels(LabelIndex))
        End If
    End Sub
    ''' <summary>
    ''' Gives the label's position among the non-inactive labels built by PrepareFilteredStorage.
    ''' That position can differ from the one GetActualLabelIndex returns for the same label.
    ''' </summary>
    Private Function GetFilteredLabelIndex(ByVal lbl As AppointmentLabel) As Integer
        Return filteredStorage.Appointments.Labels.IndexOf(lbl)
    End Function
    Private Function GetActualLabelIndex(ByVal lbl As AppointmentLabel) As Integer
        Return schedular.Storage.Appointments.Labels.IndexOf(lbl)
    End Function

    Private _apt As New Appointment
    Property apt() As Appointment Implements IAppointmentEdit.apt
        Get
            Return _apt
        End Get
        Set(ByVal value As Appointment)
            _apt = value
        End Set
    End Property


    Property aptReminder() As vellaLix.Data.AppointmentReminder Implements IAppointmentEdit.aptReminder
        Get
            Return _aptReminder
        End Get
        Set(ByVal value As vellaLix.Data.AppointmentReminder)
            _aptReminder = value
        End Set
    End Property


    Property schedular() As DevExpress.XtraScheduler.SchedulerControl Implements IAppointmentEdit.schedular
        Get
            Return _schedular
        End Get
        Set(ByVal value As DevExpress.XtraScheduler.SchedulerControl)
            _schedular = value
        End Set
    End Property


    Protected ReadOnly Property Appointments() As AppointmentStorage
        Get
            Return schedular.Storage.Appointments
        End Get
    End Property
    ''' <summary>
    ''' True while at least one SuspendUpdate has no matching ResumeUpdate.
    ''' </summary>
    Protected ReadOnly Property IsUpdateSuspended() As Boolean
        Get
            Return suspendUpdateCount > 0
        End Get
    End Property


    ''' <summary>
    ''' The OK checks set DisableClose when they fail. CheckAppointmentConflicts clears it when no
    ''' conflict blocks the save.
    ''' </summary>
    Private Sub AppointmentEditView_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If DisableClose = True Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Falls back to the presenter's label when the interval is invalid or the start year is 1753
    ''' or earlier. Otherwise it scans the practitioner's availability blocks. A block counts if it
    ''' contains the start or lies wholly inside the appointment. Example with a 10:00–10:30
    ''' appointment: a 9:00–12:00 block matches, and so does 10:15–10:20, but 10:15–11:00 does not.
    ''' </summary>
    Private Function GetPractitionerAvailabilityLocation(practitionerID As Integer, appStart As Date, appEnd As Date) As Integer
        Dim pracAvailLocation As Integer

        If IsIntervalValid = False Then
            Return presenter.LabelId
        End If
        If appStart.Year <= 1753 Then
            Return presenter.LabelId
        End If

        ' check if practitioner has hours set
        Try
            ' The search window is the 24 hours after the start, not the calendar day.
            Dim EndDate As Date = appStart.AddDays(1)
            For Each pApt As DevExpress.XtraScheduler.Appointment In AppointmentBookView.AvailableHoursSchedulerStorage.GetAppointments(appStart, EndDate)
                ' A ResourceId that cannot convert to Integer throws here. The empty Catch then
                ' sends control to the default location.
                If CInt(pApt.ResourceId) = practitionerID Then
                    If (pApt.Start <= appStart And pApt.End >= appStart) OrElse (appStart <= pApt.Start And appEnd >= pApt.End) Then
                        pracAvailLocation = pApt.LabelId
                        ' Jumps past the default return so the block's label is returned.
                        GoTo ReturnPracAvailLoc
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
' Reached when no block matched or the scan threw.
ReturnDefault:
        Return My.MyApplication.LANNEVEL.UserCurrentLocation
ReturnPracAvailLoc:
        Return pracAvailLocation
    End Function

    ''' <summary>
    ''' locationID is used as a position in the scheduler's label collection, so a location value
    ''' must equal its label's index. Setting edLabel may raise edLabel_EditValueChanged, which sets
    ''' the same label again.
    ''' </summary>
    Private Sub SetAppointmentLocation(locationID As Integer)
        presenter.SetLabel(schedular.Storage.Appointments.Labels.Item(locationID))
        edLabel.EditValue = schedular.Storage.Appointments.Labels.Item(locationID)
    End Sub

    ''' <summary>
    ''' Lookup lists are filled first because later steps read these combos, such as
    ''' cboPractitioner.EditValue.
    ''' </summary>
    Private Sub AppointmentEdit_Load(sender As Object, e As EventArgs) Handles Me.Load
        GetClients()
        GetUsers()
        GetPractitioners()
        GetConsultationItems()
        GetCancellationReasons()

        ' The practitioner picker is only usable, and its button only shown, when the version type
        ' is "Network".
        cboPractitioner.Properties.Buttons(0).Visible = (My.MyApplication.VersionType = "Network")
        cboPractitioner.Enabled = (My.MyApplication.VersionType = "Network")

        ' An appointment is being edited, not created, when the storage does not treat it as new.
        Me._editingAppt = schedular.Storage.Appointments.IsNewAppointment(apt) = False
        ' A new appointment that already has a client loads that client's preferences. It then
        ' jumps straight to the client details, skipping the clearing step below.
        If Not _editingAppt Then
            If CType(apt.CustomFields("ClientGUID"), Guid) <> Guid.Empty Then
                presenter.GetClientPrefs()
                GoTo LoadClientDetails
            End If
        End If
        If CType(apt.CustomFields("ClientGUID"), Guid) = Guid.Empty Then
            cboClients.EditValue = Nothing
        End If
LoadClientDetails:
        ' With a client, referral, flag, balance and practitioner details are loaded. Without one,
        ' the location comes from the practitioner's availability, using the date and time entered
        ' on the form.
        If CType(apt.CustomFields("ClientGUID"), Guid) <> Guid.Empty Then
            GetClientReferrals()
            UpdateReferralInfo()
            SetRedFlagAndBalance()
            CheckPractitioner()
        Else
            Dim location As Integer = GetPractitionerAvailabilityLocation(cboPractitioner.EditValue, dtStart.DateTime + timeStart.Time.TimeOfDay, dtEnd.DateTime + timeEnd.Time.TimeOfDay)
            SetAppointmentLocation(location)
        End If

        lcgNotesForCasualType.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

        SetEditable()

        ' Attached only here, so setting the checkbox during load does not run the handler.
        AddHandler chkAppointmentCancelled.CheckedChanged, AddressOf chkAppointmentCancelled_CheckedChanged


    End Sub

    Protected Sub SuspendUpdate()
        suspendUpdateCount += 1
    End Sub
    ''' <summary>
    ''' The count never goes below zero, so an extra ResumeUpdate leaves it at zero.
    ''' </summary>
    Protected Sub ResumeUpdate()
        If suspendUpdateCount > 0 Then
            suspendUpdateCount -= 1
        End If
    End Sub

    Private Sub btnRecurrence_Click(sender As Object, e As EventArgs) Handles btnRecurrence.Click
        OnRecurrenceButton()
    End Sub

    Private Sub OnRecurrenceButton()
        ShowRecurrenceForm()
    End Sub

    ''' <summary>
    ''' The edited copy's reference is saved before the dialog. After OK, a different object from
    ''' the presenter means the copy was replaced, so the form is refreshed. Abort removes
    ''' recurrence. Cancel changes nothing. The interval controls are updated in every case.
    ''' </summary>
    Private Sub ShowRecurrenceForm()
        If schedular.SupportsRecurrence = False Then
            Return
        End If
        Dim editedAptCopy As Appointment = presenter.EditedAppointmentCopy
        Dim updatedApt As Appointment = presenter.PrepareToRecurrenceEdit()
        Dim recurrenceForm As New AppointmentRecurrenceForm(updatedApt, schedular.OptionsView.FirstDayOfWeek, presenter)
        recurrenceForm.LookAndFeel.ParentLookAndFeel = Me.LookAndFeel.ParentLookAndFeel
        Dim result As DialogResult = recurrenceForm.ShowDialog(Me)
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        recurrenceForm.Dispose()
        If result = System.Windows.Forms.DialogResult.Abort Then
            presenter.RemoveRecurrence()
        ElseIf result = System.Windows.Forms.DialogResult.OK Then
            presenter.ApplyRecurrence(updatedApt)
            If presenter.EditedAppointmentCopy IsNot editedAptCopy Then
                UpdateForm()
            End If
        End If

        UpdateIntervalControls()
    End Sub

    ''' <summary>
    ''' Uses the stored appointment's start, unlike CheckAllowPostDatedAppointments, which uses the
    ''' start entered on the form.
    ''' </summary>
    Private Function ApptInPast() As Boolean
        If apt.Start < Date.Now Then
            If My.MyApplication.LANNEVEL.AllowPostDatedAppointments = False Then
                Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Checks run in order: conflicts, past start, time validity, then type-specific fields. Each
    ''' failed check sets DisableClose and exits before anything is committed. DialogResult is set
    ''' to OK only at the very end.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Cursor.Current = Cursors.WaitCursor

        CheckAppointmentConflicts()
        If Me.DisableClose = True Then
            Exit Sub
        End If
        CheckAllowPostDatedAppointments()
        If Me.DisableClose = True Then
            Exit Sub
        End If

        ' A cancelled appointment skips the time-validity check.
        If presenter.IsAppointmentTimeValid = False And Me.chkAppointmentCancelled.Checked = False Then
            Me.DisableClose = True
            Exit Sub
        Else
            _parentForm.TimeChecked = True
        End If
        Cursor.Current = Cursors.WaitCursor
        Me.DisableClose = False


        Select Case CInt(rgrpApptType.EditValue)
            Case 1
                If cboClients.EditValue Is Nothing Then
                    Cursor.Current = Cursors.Default
                    XtraMessageBox.Show("You must select a Client before setting the Appointment", "No Client Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.DisableClose = True
                    Exit Sub
                Else
                    presenter.ClientGUID = cboClients.EditValue
                End If
            ' A meeting type's value is stored in the presenter's ClientGUID.
            Case 2
                If cboMeetings.EditValue Is Nothing Then
                    Cursor.Current = Cursors.Default
                    If CType(cboMeetings.Properties.DataSource, DataTable).Rows.Count = 0 Then
                        XtraMessageBox.Show("No Meeting Types exist in the list.  Please go to System > Data Maintenance and add a Meeting Type.", "No Meeting Type Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        XtraMessageBox.Show("You must select a Meeting Type before setting the Appointment", "No Meeting Type Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                    Me.DisableClose = True
                    Exit Sub
                Else
                    presenter.ClientGUID = cboMeetings.EditValue
                End If
            Case 3
                If meNotesCasual.EditValue Is Nothing OrElse meNotesCasual.Text.Equals(String.Empty) Then
                    Cursor.Current = Cursors.Default
                    XtraMessageBox.Show("You must enter significant notes before setting the Casual Appointment", "Notes Should Be Filled Up", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.DisableClose = True
                    meNotesCasual.Focus()
                    Exit Sub
                Else
                    ' A fixed, non-empty GUID lets casual appointments pass the empty-client check
                    ' below.
                    presenter.ClientGUID = New Guid("11111111-1111-1111-1111-111111111111")
                End If
        End Select

        ' For a type outside 1–3, nothing above sets ClientGUID, so this check decides.
        If presenter.ClientGUID = Guid.Empty Then
            Cursor.Current = Cursors.Default
            XtraMessageBox.Show("Must select a Client before setting the Appointment", "No Client Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.DisableClose = True
            Exit Sub
        End If

        Select Case CInt(rgrpApptType.EditValue)
            Case 1
                presenter.Subject = cboClients.Text
            Case 2
                presenter.Subject = cboMeetings.Text
            ' The subject is left unchanged for casual appointments.
            Case 3

        End Select

        presenter.SetStatus(edStatus.Status)
        presenter.SetLabel(edLabel.Label)


        If Not IsNothing(grdConsultationType.EditValue) Then
            presenter.ItemGUID = grdConsultationType.EditValue

        End If
        presenter.AppointmentCreatedBy = DirectCast(cboAppointmentCreatedBy.EditValue, Integer)
        presenter.AppointmentCreated = dteAppointmentCreated.DateTime.Date

        ' Reads the presenter's type before the radio group's value is assigned further down, so
        ' the reminder flags follow the type the appointment had before this save.
        If presenter.AppointmentTypeID = vellaLix.MPBF.MPConstants.AppointmentTypeIDs.Regular Then
            presenter.SMSReminder = chkSendSMSReminder.Checked
            presenter.EmailReminder = chkSendEmailReminder.Checked
            presenter.SMSReminderSent = chkSMSRemindersSent.Checked
            presenter.EmailReminderSent = chkEmailReminderSent.Checked
            presenter.PhoneReminder = chkPhoneReminder.Checked
            presenter.PhoneReminderSent = chkPhoneReminderSent.Checked
        End If


        presenter.AppointmentConfirmationLetter = chkSendConfirmationLetter.Checked
        presenter.AppointmentConfirmationLetterDate = dteConfirmationLetterSentDate.DateTime.Date
        presenter.AppointmentConfirmationLetterSent = chkConfirmationLetterSent.Checked
        presenter.AppointmentNotes = txtAppointmentNotes.Text
        presenter.ClientHasArrived = chkClientHasArrived.Checked
        presenter.AppointmentCancelled = chkAppointmentCancelled.Checked
        presenter.CancellationReasonGUID = CType(cboCancellationReason.EditValue, Guid)
        presenter.ResourceId = DirectCast(cboPractitioner.EditValue, Integer)
        presenter.Start = dtStart.DateTime + timeStart.Time.TimeOfDay
        presenter.End = dtEnd.DateTime + timeEnd.Time.TimeOfDay
        presenter.AllDay = checkAllDay.Checked
        presenter.AppointmentTypeID = CInt(rgrpApptType.EditValue)
        presenter.AppointmentReferralGUID = CType(ddReferral.EditValue, Guid)

        ' For casual appointments, the casual notes replace the notes copied from
        ' txtAppointmentNotes.
        Select Case CInt(rgrpApptType.EditValue)
            Case vellaLix.MPBF.MPConstants.AppointmentTypeIDs.Casual
                presenter.AppointmentNotes = meNotesCasual.Text
                presenter.AppointmentTypeID = vellaLix.MPBF.MPConstants.AppointmentTypeIDs.Casual
        End Select


        ' check referral not expired
        If schedular.Storage.Appointments.IsNewAppointment(apt) = True Then
            ' Applies only to new appointments whose referral has a positive visit count. Example:
            ' 5 allowed and 5 used gives 0, which blocks; 4 used gives 1, which passes.
            If _noOfReferralVisits > 0 Then
                If _noOfReferralVisits - _qtyOfReferralVisitsUsed <= 0 Then
                    Cursor.Current = Cursors.Default
                    XtraMessageBox.Show(String.Format("The selected Referral has expired.{0}Referral Qty: {1}{0}Referral visits used: {2}", vbNewLine, _noOfReferralVisits, _qtyOfReferralVisitsUsed), "Referral visits completed", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    DisableClose = True
                    Exit Sub
                End If
            End If
        End If

        ' check if appointment has reminder set
        If apt.IsRecurring = False Then
            ' A one-off appointment has its reminders cleared, then one is requested only if the
            ' box is checked. An occurrence keeps its existing reminders. A recurring series has
            ' its reminder settings left untouched.
            apt.Reminders.Clear()
            If chkReminder.Checked = True Then
                presenter.HasReminder = True
                presenter.ReminderTimeBeforeStart = ddReminder.EditValue
            End If
        ElseIf apt.IsOccurrence Then
            If chkReminder.Checked = True Then
                presenter.HasReminder = True
                presenter.ReminderTimeBeforeStart = ddReminder.EditValue
            End If
        End If

        ' finally save
        If presenter.ClientConsultationTypeUOW.GetObjectsToSave.Count > 0 Then presenter.ClientConsultationTypeUOW.CommitChanges()

        ' ApplyChanges runs only when the presenter reports a change.
        If presenter.IsAppointmentChanged Then
            presenter.ApplyChanges()
        End If

        ' The reminder is tied to the appointment book's GUID, then committed, and its unit of
        ' work is disposed.
        presenter.SetAppointmentReminderGUID(_parentForm.AppointmentGUID)
        presenter.AppointmentReminderUOW.CommitChanges()
        presenter.AppointmentReminderUOW.Dispose()


        ' DisableClose was last set to False before the type checks, so FormClosing lets this
        ' close go through.
        Me.DialogResult = DialogResult.OK
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Cancelled appointments are exempt from the past-start rule.
    ''' </summary>
    Private Sub CheckAllowPostDatedAppointments()
        If My.MyApplication.LANNEVEL.AllowPostDatedAppointments = False Then
            ' The start entered on the form is checked, not the stored one.
            If dtStart.DateTime + timeStart.Time.TimeOfDay < Date.Now And Me.chkAppointmentCancelled.Checked = False Then
                Cursor.Current = Cursors.Default
                XtraMessageBox.Show("The Appointment cannot be in the past. Please select a date and start time in the future", "Invalid Appointment Start Time", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.DisableClose = True
                Exit Sub
            End If
        End If
    End Sub
    ''' <summary>
    ''' Skipped when conflicts are allowed. When a conflict blocks the save, DisableClose is set and
    ''' the method returns before the flag is cleared.
    ''' </summary>
    Private Sub CheckAppointmentConflicts()
        If Not AllowAppointmentConflicts Then
            If Not presenter.IsConflictResolved() Then
                Cursor.Current = Cursors.Default
                XtraMessageBox.Show("The Appointment conflicts with an existing Appointment. Please select an alternate date or start time.", "Appointment Conflict", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.DisableClose = True
                Exit Sub
            End If
        End If
        Me.DisableClose = False
    End Sub



    ''' <summary>
    ''' Clear removes whatever labels the new storage starts with. The copied labels are the same
    ''' objects as in the source, minus those whose name ends in "(Inactive)", so their positions
    ''' differ from the scheduler's.
    ''' </summary>
    Private Sub PrepareFilteredStorage(ByVal storagetmp As SchedulerStorage)
        filteredStorage = New SchedulerStorage()

        filteredStorage.Appointments.Labels.Clear()
        For Each label As AppointmentLabel In storagetmp.Appointments.Labels
            If Not label.DisplayName.EndsWith("(Inactive)") Then
                filteredStorage.Appointments.Labels.Add(label)
            End If
        Next label
    End Sub
End Class
