' A DevExpress dialog for editing one availability block on a practitioner's scheduler. It copies
' the presenter's label, practitioner, start and end into the editors. Editor changes are pushed
' back into the presenter, and OK writes the final values before asking the presenter to apply
' them. A suspend counter keeps the change handlers from writing back while form code is filling
' the editors. Recurrence editing opens a modal dialog that shares the same presenter, and the
' editors are refreshed from it afterwards.
Imports vellaLix.MPPresenter
Imports vellaLix.MPBF
Imports vellaLix.vwAvailableCalendars_NewApptDataSet
Imports System.Windows.Forms
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.UI
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider


Public Class PractitionerScheduleEditView
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IPractitionerScheduleEditView

    ''' <summary>
    ''' Holds the edited values (start, end, label, resource, recurrence); every editor reads from
    ''' or writes to it rather than touching the appointment directly.
    ''' </summary>
    Dim presenter As PractitionerScheduleEditPresenter
    Private _noOfReferralVisits As Integer
    Private _parentForm As PractitionerSchedule
    Private _qtyOfReferralVisitsUsed As Integer
    ''' <summary>
    ''' Set by the caller to open the recurrence dialog as soon as the form first activates; it is
    ''' cleared on first use.
    ''' </summary>
    Private _openRecurrenceForm As Boolean

    ''' <summary>
    ''' Nesting depth of SuspendUpdate calls; while it is above zero, editor change handlers do not
    ''' write into the presenter.
    ''' </summary>
    Dim suspendUpdateCount As Integer
    ''' <summary>
    ''' While true, FormClosing cancels every close attempt; the Cancel button clears it.
    ''' </summary>
    Dim DisableClose As Boolean

    Protected ReadOnly Property Appointments() As DevExpress.XtraScheduler.AppointmentStorage
        Get
            Return schedular.Storage.Appointments
        End Get
    End Property
    Protected ReadOnly Property IsUpdateSuspended() As Boolean
        Get
            Return suspendUpdateCount > 0
        End Get
    End Property
    ''' <summary>
    ''' The scheduler is taken from the parent before UpdateForm runs, because UpdateForm reads its
    ''' label storage. InitializeComponent runs suspended, so values set by the designer reach no
    ''' presenter setters.
    ''' </summary>
    Public Sub New(practitionerView As PractitionerSchedule, formapt As Appointment, openRecurrenceForm As Boolean)
        _parentForm = practitionerView
        _openRecurrenceForm = openRecurrenceForm
        _apt = formapt
        schedular = practitionerView.SchedulerControl1
        presenter = New PractitionerScheduleEditPresenter(Me)
        ' make a reference to the Appointment Edit Form Controller.
        Me.SuspendUpdate()
        Try
            InitializeComponent()
        Finally
            Me.ResumeUpdate()
        End Try
        Me.UpdateForm()
    End Sub
    ''' <summary>
    ''' edLabel lists labels from the filtered storage, so the chosen label is located again in the
    ''' full storage by IndexOf. For example, with full labels [A, B (Inactive), C] and filtered [A,
    ''' C], picking C gives actual index 2.
    ''' </summary>
    Private Sub edLabel_EditValueChanged(sender As Object, e As EventArgs) Handles edLabel.EditValueChanged
        If Not IsNothing(edLabel.Label) Then
            Dim actualLabelIndex As Integer = GetActualLabelIndex(edLabel.Label)
            presenter.SetLabel(schedular.Storage.Appointments.Labels(actualLabelIndex))
        End If
    End Sub
    ''' <summary>
    ''' Rebuilt on every UpdateForm; it holds only the labels offered in edLabel, plus the edited
    ''' appointment's own label.
    ''' </summary>
    Private filteredStorage As SchedulerStorage
    Private Function GetFilteredLabelIndex(lbl As AppointmentLabel) As Integer
        Return filteredStorage.Appointments.Labels.IndexOf(lbl)
    End Function
    Private Function GetActualLabelIndex(lbl As AppointmentLabel) As Integer
        Return schedular.Storage.Appointments.Labels.IndexOf(lbl)
    End Function
    Dim _apt As New Appointment
    Public Property apt() As DevExpress.XtraScheduler.Appointment Implements MPPresenter.IPractitionerScheduleEditView.apt

        Get

            Return _apt

        End Get

        Set(ByVal value As DevExpress.XtraScheduler.Appointment)

            _apt = value

        End Set

    End Property
    Dim _schedular As DevExpress.XtraScheduler.SchedulerControl
    Public Property schedular() As DevExpress.XtraScheduler.SchedulerControl Implements MPPresenter.IPractitionerScheduleEditView.schedular

        Get

            Return _schedular

        End Get

        Set(ByVal value As DevExpress.XtraScheduler.SchedulerControl)

            _schedular = value

        End Set

    End Property
#Region "Event Methods"
    Private Sub AppointmentEditView_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If DisableClose Then
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Fills the practitioner list; the combo and its first button are usable only when the
    ''' application's version type is "Network".
    ''' </summary>
    Private Sub AppointmentEdit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GetPractitioners()
        CType(cboPractitioner.Properties.Buttons(0), DevExpress.XtraEditors.Controls.EditorButton).Visible = (My.MyApplication.VersionType = "Network")
        cboPractitioner.Enabled = (My.MyApplication.VersionType = "Network")
    End Sub

    Protected Sub SuspendUpdate()
        suspendUpdateCount = suspendUpdateCount + 1
    End Sub
    ''' <summary>
    ''' Never lets the counter drop below zero, so an unmatched resume is harmless.
    ''' </summary>
    Protected Sub ResumeUpdate()
        If suspendUpdateCount > 0 Then
            suspendUpdateCount = suspendUpdateCount - 1
        End If
    End Sub

    Private Sub btnRecurrence_Click(sender As Object, e As EventArgs) Handles btnRecurrence.Click
        OnRecurrenceButton()
    End Sub
    Private Sub OnRecurrenceButton()
        Me.ShowRecurrenceForm()
    End Sub
    ''' <summary>
    ''' Does nothing if the scheduler has no recurrence support. The presenter's copy is captured
    ''' before PrepareToRecurrenceEdit, so after OK it can be compared to see whether the whole form
    ''' must be reloaded. Interval editors are refreshed for every result, Cancel included.
    ''' </summary>
    Private Sub ShowRecurrenceForm()
        If Not schedular.SupportsRecurrence Then
            Return
        End If

        Dim copy As Appointment = presenter.EditedAppointmentCopy
        Dim pattern As Appointment = presenter.EditedPattern
        Dim ptr As Appointment = presenter.PrepareToRecurrenceEdit()

        Dim form As New AppointmentRecurrenceForm(ptr, schedular.OptionsView.FirstDayOfWeek, presenter)
        form.LookAndFeel.ParentLookAndFeel = LookAndFeel.ParentLookAndFeel
        Dim res As DialogResult = form.ShowDialog(Me)
        form.Dispose()

        ' Abort from the recurrence dialog removes the recurrence; OK applies the edited
        ' pattern.
        If res = System.Windows.Forms.DialogResult.Abort Then
            presenter.RemoveRecurrence()
        ElseIf res = System.Windows.Forms.DialogResult.OK Then
            presenter.ApplyRecurrence(ptr)
            ' A changed copy means more than the times may differ, so all editors are reloaded;
            ' otherwise only the interval editors are refreshed below.
            If Object.Equals(presenter.EditedAppointmentCopy, copy) = False Then

                Me.UpdateForm()
            End If
        End If

        UpdateIntervalControls()
    End Sub
    ''' <summary>
    ''' True only when the appointment starts before the current moment and the setting disallows
    ''' post-dated appointments.
    ''' </summary>
    Private Function ApptInPast() As Boolean
        If apt.Start < Date.Now() Then
            If My.MyApplication.LANNEVEL.AllowPostDatedAppointments = False Then
                Return True
            End If
        End If
        Return False
    End Function

#End Region
    ''' <summary>
    ''' Validation runs first; on failure nothing is written. The status is always the third entry
    ''' of the status list, and the subject is built from the label, e.g. label "Clinic" gives
    ''' "Available - Clinic". Close runs before ApplyChanges, and ApplyChanges still runs even if
    ''' FormClosing cancels the close.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If Not Me.DateTimesOK() Then Exit Sub
        Cursor.Current = Cursors.WaitCursor

        presenter.SetStatus(Appointments.Statuses(2))
        presenter.SetLabel(edLabel.Label)
        presenter.Description = txtAppointmentNotes.Text
        presenter.Subject = "Available - " & edLabel.Label.DisplayName
        presenter.ResourceId() = DirectCast(cboPractitioner.EditValue, Integer)
        ' The date editors hold dates only, so adding the time editor's time of day gives, e.g.,
        ' that day at 09:30.
        presenter.Start = dtStart.DateTime + timeStart.Time.TimeOfDay
        presenter.End = dtEnd.DateTime + timeEnd.Time.TimeOfDay
        presenter.AllDay = False
        Me.Close()
        presenter.ApplyChanges()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Availability must sit within a single day, and the start may not be after the end. Equal
    ''' start and end times pass, giving a zero-length block.
    ''' </summary>
    Private Function DateTimesOK() As Boolean
        If Not (dtEnd.DateTime = dtStart.DateTime) Then
            XtraMessageBox.Show("Available hours cannot span multiple days" & vbCrLf & "Start and End dates of the selected time period must be the same.", "Available Hours", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        ' Both time values sit on the same base date, so comparing them compares the time of day
        ' only.
        If timeStart.Time > timeEnd.Time Then
            XtraMessageBox.Show("Start time must be prior to End time", "Available Hours", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' A fresh storage is used and its default labels are cleared, so only labels taken from the
    ''' given storage appear.
    ''' </summary>
    Private Sub PrepareFilteredStorage(storagetmp As SchedulerStorage)
        filteredStorage = New SchedulerStorage
        filteredStorage.Appointments.Labels.Clear()
        For Each lbl As DevExpress.XtraScheduler.AppointmentLabel In storagetmp.Appointments.Labels
            ' Labels whose name ends in "(Inactive)" cannot be picked, but they stay in the full
            ' storage (the edited appointment's own label is added back in UpdateForm).
            If Not lbl.DisplayName.EndsWith("(Inactive)") Then
                filteredStorage.Appointments.Labels.Add(lbl)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Loads every editor from the presenter inside a suspended block, so handlers do not write
    ''' back half-loaded values, such as a new date paired with the old time. UpdateIntervalControls
    ''' is called after resuming because it returns at once while suspended.
    ''' </summary>
    Public Sub UpdateForm()
        Me.SuspendUpdate()
        Try
            PrepareFilteredStorage(schedular.Storage)

            ' LabelId is used as an index into the full label list.
            Dim alabel As DevExpress.XtraScheduler.AppointmentLabel = _
                    schedular.Storage.Appointments.Labels(CInt(presenter.LabelId))

            Dim labelIndex As Integer = GetFilteredLabelIndex(alabel)
            ' An inactive current label is missing from the filtered list, so it is appended. For
            ' example, with B (Inactive) and filtered [A, C], the list becomes [A, C, B] and the
            ' index is 2.
            If labelIndex < 0 Then
                filteredStorage.Appointments.Labels.Add(alabel)
                labelIndex = GetFilteredLabelIndex(alabel)
            End If
            edLabel.Storage = filteredStorage
            edLabel.Label = filteredStorage.Appointments.Labels(labelIndex)
            cboPractitioner.EditValue = presenter.ResourceId()
            dtStart.DateTime = presenter.Start.Date
            dtEnd.DateTime = presenter.End.Date
            ' Puts the time of day on DateTime.MinValue so the time editor holds only the time,
            ' e.g. a 14:15 start becomes MinValue plus 14:15.
            timeStart.Time = DateTime.MinValue.AddTicks(presenter.Start.TimeOfDay.Ticks)
            timeEnd.Time = DateTime.MinValue.AddTicks(presenter.End.TimeOfDay.Ticks)
        Finally
            Me.ResumeUpdate()
        End Try
        Me.UpdateIntervalControls()

    End Sub
    Private Sub AppointmentEditView_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        'This is a hack! An activated event is fired each time the window gets the focus.
        'In this case we must execute the code once only.
        If (Me._openRecurrenceForm) Then
            ' The flag is cleared before the dialog opens, because the form activates again when
            ' the modal dialog closes and would otherwise reopen it.
            Me._openRecurrenceForm = False
            Me.OnRecurrenceButton()
        End If
    End Sub
#Region "Date/Time Functions"
    ''' <summary>
    ''' Rewrites the date and time editors from the presenter and disables them for all-day
    ''' appointments. It suspends updates itself, so its own writes do not re-enter the change
    ''' handlers.
    ''' </summary>
    Public Sub UpdateIntervalControls()
        If Me.IsUpdateSuspended Then Return

        Me.SuspendUpdate()
        Try
            dtStart.DateTime = presenter.Start.Date
            dtEnd.DateTime = presenter.End.Date
            timeStart.Time = DateTime.MinValue.AddTicks(presenter.Start.TimeOfDay.Ticks)
            timeEnd.EditValue = DateTime.MinValue.AddTicks(presenter.End.TimeOfDay.Ticks)
            dtStart.Enabled = Not presenter.AllDay
            dtEnd.Enabled = Not presenter.AllDay
            timeStart.Enabled = Not presenter.AllDay
            timeEnd.Enabled = Not presenter.AllDay
        Finally
            Me.ResumeUpdate()
        End Try
    End Sub

    ''' <summary>
    ''' While not suspended, the date and time editors are recombined into the presenter's start.
    ''' The editors are then refreshed from whatever start and end the presenter now holds.
    ''' </summary>
    Private Sub dtStart_EditValueChanged(sender As Object, e As EventArgs) Handles dtStart.EditValueChanged
        If Not Me.IsUpdateSuspended Then
            presenter.Start = dtStart.DateTime.Date + timeStart.Time.TimeOfDay
        End If
        Me.UpdateIntervalControls()
    End Sub
    Private Sub timeStart_EditValueChanged(sender As Object, e As EventArgs) Handles timeStart.EditValueChanged
        If Not Me.IsUpdateSuspended Then
            presenter.Start = dtStart.DateTime.Date + timeStart.Time.TimeOfDay
        End If
        Me.UpdateIntervalControls()
    End Sub
    ''' <summary>
    ''' An end earlier than the start is rejected by putting the presenter's current end time back
    ''' into the editor. Unlike the start handlers, this handler does not refresh the other editors.
    ''' </summary>
    Private Sub timeEnd_EditValueChanged(sender As Object, e As EventArgs) Handles timeEnd.EditValueChanged
        If Me.IsUpdateSuspended Then Return
        If Me.IsIntervalValid() Then
            presenter.End = dtEnd.DateTime.Date + timeEnd.Time.TimeOfDay
        Else
            timeEnd.EditValue = presenter.End.TimeOfDay
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the end time: an invalid end date reverts to the presenter's stored end date.
    ''' </summary>
    Private Sub dtEnd_EditValueChanged(sender As Object, e As EventArgs) Handles dtEnd.EditValueChanged
        If Me.IsUpdateSuspended Then Return
        If Me.IsIntervalValid() Then
            presenter.End = dtEnd.DateTime.Date + timeEnd.Time.TimeOfDay
        Else
            dtEnd.EditValue = presenter.End.Date
        End If
    End Sub
    ''' <summary>
    ''' Compares the full start and end moments from the editors; equality counts as valid. For
    ''' example, a start of 10:00 and an end of 09:00 on the same day gives false.
    ''' </summary>
    Public Function IsIntervalValid() As Boolean
        Dim dtValue As DateTime = dtStart.DateTime + timeStart.Time.TimeOfDay
        Dim dtEndValue As DateTime = dtEnd.DateTime + timeEnd.Time.TimeOfDay
        Return (dtEndValue >= dtValue)
    End Function
#End Region
#Region "Public Functions"

    ''' <summary>
    ''' Binds the practitioner combo to the presenter's table: the value is the practitioner ID
    ''' column and the displayed text is the full-name column. UpdateForm and OK read and write
    ''' ResourceId through that value.
    ''' </summary>
    Public Sub GetPractitioners() Implements IPractitionerScheduleEditView.GetPractitioners
        Dim bf As vwAvailableCalendars_NewApptDataSet
        bf = presenter.GetPractitioners
        With cboPractitioner.Properties
            .ValueMember = bf.vwAvailableCalendars_NewAppt.CalendarVisibilityPractitionerIDColumn.ColumnName
            .DisplayMember = bf.vwAvailableCalendars_NewAppt.CalendarPractitionerFullNameColumn.ColumnName
            .DataSource = bf.vwAvailableCalendars_NewAppt
            .ShowHeader = False
        End With
    End Sub

    Public ReadOnly Property UserID() As Integer Implements IPractitionerScheduleEditView.UserID
        Get

            Return My.MyApplication.UserID

        End Get

    End Property

    ''' <summary>
    ''' Only the time-of-day part of the configured work-hours end is returned; the date part is
    ''' dropped.
    ''' </summary>
    Public ReadOnly Property WorkHoursEndTime() As System.TimeSpan Implements IPractitionerScheduleEditView.WorkHoursEndTime
        Get
            Return My.MyApplication.LANNEVEL.WorkHoursEnd.TimeOfDay
        End Get
    End Property

    Public ReadOnly Property WorkHoursStartTime() As System.TimeSpan Implements IPractitionerScheduleEditView.WorkHoursStartTime
        Get
            Return My.MyApplication.LANNEVEL.WorkHoursStart.TimeOfDay
        End Get
    End Property

#End Region

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        DisableClose = False
    End Sub


    ''' <summary>
    ''' Supplies the application-wide default status ID to the presenter through the view interface.
    ''' </summary>
    Public ReadOnly Property StatusIDDefault() As Integer Implements IPractitionerScheduleEditView.StatusIDDefault
        Get

            Return My.MyApplication.LANNEVEL.StatusIDDefault

        End Get

    End Property
End Class
