' Handles the appointment book's scheduler events. It decides whether appointments may be created,
' moved, resized or deleted, opens the appointment editor, follows up on cancelled appointments
' that were invoiced, and builds the text shown inside each appointment. Create_EditAppointments
' prepares the appointment and the shared fields (OriginalPractitioner, AppointmentGUID,
' openRecurrenceForm, the initial referral GUID) before Create_EditAppointmentsExtracted shows the
' dialog and clears ClientGUID afterwards. Calendar visibility and colours are driven from the
' vwAvailableCalendars data set, whose rows are matched by position to the scheduler resources and
' to the resource check list. AddCustomFieldsMapping registers the custom field keys that the
' other methods read through CustomFields, so those names must stay in step.
Imports vellaLix.MPBF
Imports System.ComponentModel
Imports DevExpress.XtraScheduler

Partial Public Class AppointmentBookView
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm
    Implements MPPresenter.IAppointmentBook, MPPresenter.IAppointmentsReminders, MPPresenter.IPractitionerSchedule

    ''' <summary>
    ''' Serves all three presenter interfaces from one value, taken from the open form named
    ''' MainForm. That form must be open: otherwise the cast yields Nothing and reading UserID
    ''' throws.
    ''' </summary>
    Public ReadOnly Property UserID As Integer Implements MPPresenter.IAppointmentsReminders.UserID, MPPresenter.IPractitionerSchedule.UserID, MPPresenter.IAppointmentBook.UserID
        Get
            Return DirectCast(My.Application.OpenForms("MainForm"), MainForm).UserID
        End Get
    End Property

    ''' <summary>
    ''' Applies the configured ruler scale to whichever of the Day or WorkWeek views is active. For
    ''' example, a TimeRulerScale of 15 gives a 15-minute TimeSpan per slot. Only the first time
    ''' ruler has its minute display set. Other view types get no ruler change, but in every case
    ''' the active view type is saved as the default calendar timespan.
    ''' </summary>
    Public Sub SetRulerTimeInterval()
        Dim dayView As DayView
        Dim wrkweekView As WorkWeekView
        If schAppointments.ActiveViewType = SchedulerViewType.Day Then
            dayView = CType(schAppointments.ActiveView, DayView)
            dayView.TimeScale = New TimeSpan(0, CType(My.MyApplication.LANNEVEL.TimeRulerScale, Integer), 0)
            dayView.TimeRulers(0).ShowMinutes = My.MyApplication.LANNEVEL.TimeRulerScaleShowMinutes
        End If
        If schAppointments.ActiveViewType = SchedulerViewType.WorkWeek Then
            wrkweekView = CType(schAppointments.ActiveView, WorkWeekView)
            wrkweekView.TimeScale = New TimeSpan(0, CType(My.MyApplication.LANNEVEL.TimeRulerScale, Integer), 0)
            wrkweekView.TimeRulers(0).ShowMinutes = My.MyApplication.LANNEVEL.TimeRulerScaleShowMinutes
        End If
        My.MyApplication.LANNEVEL.CalendarTimespanDefault = schAppointments.ActiveViewType
    End Sub


    ''' <summary>
    ''' One handler covers resize, drag, drag between resources and create, so all four follow the
    ''' same past-date rule in AllowAppointmentChanges.
    ''' </summary>
    Private Sub schAppointments_AllowAppointmentChanges(ByVal sender As Object, ByVal e As DevExpress.XtraScheduler.AppointmentOperationEventArgs) Handles schAppointments.AllowAppointmentResize, schAppointments.AllowAppointmentDragBetweenResources, schAppointments.AllowAppointmentCreate, schAppointments.AllowAppointmentDrag
        AllowAppointmentChanges(e)
    End Sub

    ''' <summary>
    ''' When Appointment is Nothing, the GoTo skips everything and leaves e.Allow as the scheduler
    ''' set it. An appointment starting before now is refused unless AllowPostDatedAppointments is
    ''' True; for example, a 09:00 appointment checked at 10:00 the same day is blocked. Otherwise
    ''' the appointment's current resource is recorded as OriginalPractitioner, as it was before the
    ''' change, and the change is allowed.
    ''' </summary>
    Private Sub AllowAppointmentChanges(ByVal e As DevExpress.XtraScheduler.AppointmentOperationEventArgs)
        'Create appointment flow
        If IsNothing(e.Appointment) Then GoTo ExitSub
        If e.Appointment.Start < DateTime.Now AndAlso My.MyApplication.LANNEVEL.AllowPostDatedAppointments = False Then
            e.Allow = False
            Exit Sub
        End If
        OriginalPractitioner = CInt(e.Appointment.ResourceId)
        e.Allow = True
ExitSub:
    End Sub


    ''' <summary>
    ''' Uses the same past-start rule as AllowAppointmentChanges, applied to deletion. A Nothing
    ''' appointment leaves e.Allow untouched, and unlike the change handler no OriginalPractitioner
    ''' is recorded.
    ''' </summary>
    Private Sub schAppointments_AllowAppointmentDeletion(ByVal sender As Object, _
     ByVal e As DevExpress.XtraScheduler.AppointmentOperationEventArgs) Handles schAppointments.AllowAppointmentDelete
        If e.Appointment Is Nothing = False Then
            If e.Appointment.Start < DateTime.Now AndAlso My.MyApplication.LANNEVEL.AllowPostDatedAppointments = False Then
                e.Allow = False
            Else
                e.Allow = True
            End If
        End If
    End Sub

    Private Sub schAppointments_EditAppointmentFormShowing(ByVal sender As Object, ByVal e As DevExpress.XtraScheduler.AppointmentFormEventArgs) Handles schAppointments.EditAppointmentFormShowing
        Create_EditAppointments(e)
    End Sub

    ''' <summary>
    ''' Shows the editor for an appointment that Create_EditAppointments has already prepared; that
    ''' method sets openRecurrenceForm and AppointmentGUID before calling here.
    ''' </summary>
    Private Sub Create_EditAppointmentsExtracted(ByRef e As DevExpress.XtraScheduler.AppointmentFormEventArgs, ByVal apt As DevExpress.XtraScheduler.Appointment)

        ' Unless the appointment was created remotely, the client comes from the appointment
        ' itself. A remote creation keeps the ClientGUID already set on the form. The CType needs
        ' the field to hold a Guid.
        If _createdRemotely = False Then ClientGUID = CType(apt.CustomFields("ClientGUID"), Guid)
        ' A DBNull referral is read as Guid.Empty, so the value written back below is always a
        ' Guid.
        If IsDBNull(apt.CustomFields("AppointmentReferralGUID")) Then
            _initialAppointmentReferralGUID = Guid.Empty
        Else
            _initialAppointmentReferralGUID = CType(apt.CustomFields("AppointmentReferralGUID"), Guid)
        End If
        ' Writes the client and referral back only when a client is known, so an appointment
        ' without one keeps its stored fields.
        If ClientGUID <> Guid.Empty Then
            apt.CustomFields("ClientGUID") = ClientGUID
            apt.CustomFields("AppointmentReferralGUID") = _initialAppointmentReferralGUID
        End If
        ' One-shot override: pending start, end, location label and practitioner replace the
        ' appointment's own values. The flag is then cleared, so the next edit uses the
        ' appointment's own values again.
        If _newApptTimesAreKnown Then
            apt.Start = _newApptStart
            apt.End = _newApptEnd
            apt.LabelId = _newApptLocation
            apt.ResourceId = _newApptPractitioner
            _newApptTimesAreKnown = False
        End If

        ' The dialog is modal, and its result is handed back through e so the scheduler knows
        ' whether the edit was accepted.
        Dim aef As New AppointmentEditView_Grid(Me, apt, openRecurrenceForm)

        e.DialogResult = aef.ShowDialog

        If e.DialogResult = Windows.Forms.DialogResult.OK Then
            ' Only after OK: if the appointment is cancelled and the presenter reports it as
            ' invoiced, the user is asked, and the invoice is deleted only on Yes.
            If CType(apt.CustomFields("AppointmentCancelled"), Boolean) AndAlso presenter.IsAppointmentInvoiced(GetAppointmentGUID(e.Appointment)) Then
                Dim delInv As DialogResult
                delInv = DevExpress.XtraEditors.XtraMessageBox.Show("This Cancelled Appointment has been Invoiced - Do you wish to delete the Invoice?", "Cancelled Appointment has been Invoiced", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If delInv = Windows.Forms.DialogResult.Yes Then
                    presenter.DeleteInvoice(GetAppointmentGUID(e.Appointment))
                End If
            End If
        End If
        ' ClientGUID is cleared whatever the dialog result, so a later edit does not start with a
        ' stale client.
        ClientGUID = Guid.Empty
        ' Marking the event handled keeps the scheduler from showing its own appointment form.
        e.Handled = True
        aef.Dispose()
    End Sub

    ''' <summary>
    ''' Negative values are clamped, so setting -3 stores 0; zero and positive values are kept as
    ''' given.
    ''' </summary>
    Public Property ExportCount As Integer
        Get
            Return _exportCount
        End Get
        Set(ByVal value As Integer)
            If value < 0 Then value = 0
            _exportCount = value
        End Set
    End Property

    ''' <summary>
    ''' Entry point for both creating and editing. It decides which appointment to edit, records the
    ''' original practitioner and the appointment GUID, sets the recurrence flag, and then delegates
    ''' to Create_EditAppointmentsExtracted.
    ''' </summary>
    Public Sub Create_EditAppointments(ByRef e As DevExpress.XtraScheduler.AppointmentFormEventArgs)
        Dim apt As Appointment

        'Create appointment flow
        Try
            ' With no appointment supplied, a new one is built starting now and lasting
            ' AppointmentDefaultDuration minutes; for example, 30 gives now to now plus 30
            ' minutes. OriginalPractitioner is set to -1 because there is no prior resource.
            If e.Appointment Is Nothing = True Then
                apt = New Appointment(Now, DateAdd(DateInterval.Minute, My.MyApplication.LANNEVEL.AppointmentDefaultDuration, Now))
                OriginalPractitioner = -1
            Else
                OriginalPractitioner = CInt(e.Appointment.ResourceId)

                ' A read-only calendar stops here with a message, and Handled stops the scheduler
                ' from opening its own form.
                If presenter.PractitionerIsReadonly(DirectCast(e.Appointment.ResourceId, Integer)) Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Calendar is Read only. Cannot be edited", "Cannot proceed", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    e.Handled = True
                    Exit Sub
                End If
                apt = e.Appointment
                If IsDBNull(apt.CustomFields("AppointmentReferralGUID")) Then
                    _initialAppointmentReferralGUID = Guid.Empty
                Else
                    _initialAppointmentReferralGUID = CType(apt.CustomFields("AppointmentReferralGUID"), Guid)
                End If
            End If

            ' A new appointment gets the user's current location as its label and the default
            ' duration, overriding any duration it had, and has no GUID yet. An existing
            ' appointment has its GUID read for the editor and the invoice check.
            If SchedulerStorage1.Appointments.IsNewAppointment(apt) Then
                apt.LabelId = My.MyApplication.LANNEVEL.UserCurrentLocation
                apt.Duration = TimeSpan.FromMinutes(My.MyApplication.LANNEVEL.AppointmentDefaultDuration)
                AppointmentGUID = Guid.Empty
            Else
                AppointmentGUID = GetAppointmentGUID(apt)
            End If

            ' Only a recurrence pattern, not a single occurrence, asks the editor to open the
            ' recurrence form.
            openRecurrenceForm = apt.IsRecurring AndAlso apt.Type = AppointmentType.Pattern

            Create_EditAppointmentsExtracted(e, apt)

            ' After editing, a pattern appointment is taken out of the scheduler's selection.
            If apt.Type = AppointmentType.Pattern And schAppointments.SelectedAppointments.Contains(apt) Then
                schAppointments.SelectedAppointments.Remove(apt)
            End If

        Catch ex As System.InvalidCastException
            ' A cast failure, such as a custom field not holding the expected type, is logged with
            ' no message to the user but still marks the event handled. Any other error is logged
            ' and also shown.
            Logger.Log("ApptCreateEdit1", "E", Guid.Empty, String.Format("{0} - {1}", ex.Message, ex.StackTrace))
            e.Handled = True
        Catch ex As System.Exception
            Logger.Log("ApptCreateEdit2", "E", Guid.Empty, String.Format("{0} - {1}", ex.Message, ex.StackTrace))
            DevExpress.XtraEditors.XtraMessageBox.Show(String.Format("Error showing Appointment Form{0}{0}{1}", vbNewLine, ex.Message), "vellaLix Error", MessageBoxButtons.OK)
            e.Handled = True
        End Try
    End Sub

    ''' <summary>
    ''' Called when the calendar list changes: it reapplies visibility and colour preferences, then
    ''' the work hours.
    ''' </summary>
    Public Sub CalendarsUpdated() Implements MPPresenter.IAppointmentBook.CalendarsUpdated
        SetVisibleCalendars_UpdateColourPrefs()
        SetWorkHours()
    End Sub

    ''' <summary>
    ''' Walks the vwAvailableCalendars rows by position, relying on row n matching item n in
    ''' ResourcesCheckedListBoxControl1 and resource n in SchedulerStorage1. A different order or
    ''' count would uncheck or colour the wrong calendar, or go out of range. It only ever unchecks
    ''' items, never rechecks them, and leaves check states alone when
    ''' ShowAvailablePractitionersOnly is on.
    ''' </summary>
    Private Sub SetVisibleCalendars_UpdateColourPrefs()
        ' Nothing to do until the binding source has a data set.
        If VwAvailableCalendarsBindingSource.DataSource Is Nothing Then Exit Sub
        Dim vas As vwAvailableCalendarsDataSet = CType(VwAvailableCalendarsBindingSource.DataSource, vwAvailableCalendarsDataSet)
        Dim resCount As Integer = 0
        For Each resource As vwAvailableCalendarsDataSet.vwAvailableCalendarsRow In vas.vwAvailableCalendars
            If My.MyApplication.LANNEVEL.ShowAvailablePractitionersOnly = False Then    ' check userprefs
                If resource.ShowCalendar = False Then
                    ResourcesCheckedListBoxControl1.Items(resCount).CheckState = CheckState.Unchecked
                End If
            End If
            ' CalendarBackColour is taken as a packed ARGB integer.
            SchedulerStorage1.Resources(resCount).Color = Color.FromArgb(vas.vwAvailableCalendars(resCount).CalendarBackColour)
            resCount += 1
        Next resource
        Me.schAppointments.Refresh()
    End Sub

    ''' <summary>
    ''' Holds -1 when the edited appointment had no prior resource, as set in
    ''' Create_EditAppointments.
    ''' </summary>
    Public Property OriginalPractitioner() As Integer
        Get
            Return _originalPractitioner
        End Get
        Set(ByVal value As Integer)
            _originalPractitioner = value
        End Set
    End Property

    ''' <summary>
    ''' Maps the changed item to the storage resource at the same index, saves its visibility
    ''' through the presenter and reloads the appointments. The wait cursor covers the save and the
    ''' reload.
    ''' </summary>
    Private Sub CalendarListCheckedListBoxControl_ItemCheck(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ItemCheckEventArgs)
        Dim thisResourceID As Integer
        Dim isVisible As Boolean
        Me.Cursor = Cursors.WaitCursor
        thisResourceID = CType(SchedulerStorage1.Resources(e.Index).Id, Integer)
        If e.State = CheckState.Checked Then
            isVisible = True
        Else
            isVisible = False
        End If
        presenter.SavePractitioner(thisResourceID, isVisible)
        ReloadAppointmentsDirect()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Shows the scheduler only if at least one filtered resource is visible; otherwise it hides
    ''' the scheduler and brings LabelControl1 to the front.
    ''' </summary>
    Private Sub SchedularVisibilityManager()
        ' The FilterResource handler is detached while the filtered list is built, so
        ' SchedulerStorage1_FilterResource does not run during this call. It is attached again at
        ' the end.
        RemoveHandler SchedulerStorage1.FilterResource, AddressOf SchedulerStorage1_FilterResource
        ' GetFilteredResources is non-public, so it is reached by reflection; if the storage type
        ' has no such member, InvokeMember throws MissingMethodException.
        Dim resources As ResourceBaseCollection = DirectCast(SchedulerStorage1.GetType().InvokeMember("GetFilteredResources", Reflection.BindingFlags.Instance + Reflection.BindingFlags.NonPublic + Reflection.BindingFlags.InvokeMethod, Nothing, SchedulerStorage1, Nothing), ResourceBaseCollection)
        Dim resourceVisible As Boolean = False
        For Each res As Resource In resources
            If res.Visible = True Then
                resourceVisible = True
                Exit For
            End If
        Next res

        If resourceVisible = False Then
            schAppointments.Visible = False
            LabelControl1.BringToFront()
        Else
            schAppointments.Visible = True
            LabelControl1.SendToBack()
        End If
        AddHandler SchedulerStorage1.FilterResource, AddressOf SchedulerStorage1_FilterResource
    End Sub

    ''' <summary>
    ''' Registers the custom fields that the form reads through CustomFields. The first name is the
    ''' key used in code and the second is the data member, so the key ItemGUID reads
    ''' AppointmentItemGUID. Keys used in this file, such as ClientGUID, AppointmentCancelled,
    ''' AppointmentReferralGUID, AppointmentNotes and AppointmentTypeID, must stay registered here.
    ''' BeginUpdate and EndUpdate batch the additions into one storage update.
    ''' </summary>
    Private Sub AddCustomFieldsMapping()
        SchedulerStorage1.BeginUpdate()
        Dim customFieldMapping0 As DevExpress.XtraScheduler.AppointmentCustomFieldMapping = New DevExpress.XtraScheduler.AppointmentCustomFieldMapping("ClientGUID", "ClientGUID")
        Me.SchedulerStorage1.Appointments.CustomFieldMappings.Add(customFieldMapping0)
        Dim customFieldMapping1 As DevExpress.XtraScheduler.AppointmentCustomFieldMapping = New DevExpress.XtraScheduler.AppointmentCustomFieldMapping("AppointmentEmailReminder", "AppointmentEmailReminder")
        Me.SchedulerStorage1.Appointments.CustomFieldMappings.Add(customFieldMapping1)
        Dim customFieldMapping2 As DevExpress.XtraScheduler.AppointmentCustomFieldMapping = New DevExpress.XtraScheduler.AppointmentCustomFieldMapping("AppointmentPhoneReminder", "AppointmentPhoneReminder")
        Me.SchedulerStorage1.Appointments.CustomFieldMappings.Add(customFieldMapping2)
        Dim customFieldMapping2a As DevExpress.XtraScheduler.AppointmentCustomFieldMapping = New DevExpress.XtraScheduler.AppointmentCustomFieldMapping("AppointmentConfirmationLetter", "AppointmentConfirmationLetter")
        Me.SchedulerStorage1.Appointments.CustomFieldMappings.Add(customFieldMapping2a)
        Dim customFieldMapping2b As DevExpress.XtraScheduler.AppointmentCustomFieldMapping = New DevExpress.XtraScheduler.AppointmentCustomFieldMapping("AppointmentSMSReminder", "AppointmentSMSReminder")
        Me.SchedulerStorage1.Appointments.CustomFieldMappings.Add(customFieldMapping2b)

        Dim customFieldMapping2c As DevExpress.XtraScheduler.AppointmentCustomFieldMapping = New DevExpress.XtraScheduler.AppointmentCustomFieldMapping("AppointmentConfirmationLetterSent", "AppointmentConfirmationLetterSent")
        Me.SchedulerStorage1.Appointments.CustomFieldMappings.Add(customFieldMapping2c)
        Dim customFieldMapping2d As DevExpress.XtraScheduler.AppointmentCustomFieldMapping = New DevExpress.XtraScheduler.AppointmentCustomFieldMapping("AppointmentConfirmationLetterDate", "AppointmentConfirmationLetterDate")
        Me.SchedulerStorage1.Appointments.CustomFieldMappings.Add(customFieldMapping2d)
        Dim customFieldMapping3 As DevExpress.XtraScheduler.AppointmentCustomFieldMapping = New DevExpress.XtraScheduler.AppointmentCustomFieldMapping("AppointmentCreated", "AppointmentCreated")
        Me.SchedulerStorage1.Appointments.CustomFieldMappings.Add(customFieldMapping3)
        Dim customFieldMapping4 As DevExpress.XtraScheduler.AppointmentCustomFieldMapping = New DevExpress.XtraScheduler.AppointmentCustomFieldMapping("AppointmentCreatedBy", "AppointmentCreatedBy")
        Me.SchedulerStorage1.Appointments.CustomFieldMappings.Add(customFieldMapping4)
        Dim customFieldMapping5 As DevExpress.XtraScheduler.AppointmentCustomFieldMapping = New DevExpress.XtraScheduler.AppointmentCustomFieldMapping("ReminderSent", "ReminderSent")
        Me.SchedulerStorage1.Appointments.CustomFieldMappings.Add(customFieldMapping5)
        Dim customFieldMapping7 As DevExpress.XtraScheduler.AppointmentCustomFieldMapping = New DevExpress.XtraScheduler.AppointmentCustomFieldMapping("ClientHasArrived", "ClientHasArrived")
        Me.SchedulerStorage1.Appointments.CustomFieldMappings.Add(customFieldMapping7)
        Dim customFieldMapping8 As DevExpress.XtraScheduler.AppointmentCustomFieldMapping = New DevExpress.XtraScheduler.AppointmentCustomFieldMapping("AppointmentCancelled", "AppointmentCancelled")
        Me.SchedulerStorage1.Appointments.CustomFieldMappings.Add(customFieldMapping8)
        Dim customFieldMapping9a As DevExpress.XtraScheduler.AppointmentCustomFieldMapping = New DevExpress.XtraScheduler.AppointmentCustomFieldMapping("AppointmentNotes", "AppointmentNotes")
        Me.SchedulerStorage1.Appointments.CustomFieldMappings.Add(customFieldMapping9a)
        Dim customFieldMapping10 As DevExpress.XtraScheduler.AppointmentCustomFieldMapping = New DevExpress.XtraScheduler.AppointmentCustomFieldMapping("ItemGUID", "AppointmentItemGUID")
        Me.SchedulerStorage1.Appointments.CustomFieldMappings.Add(customFieldMapping10)
        Dim customFieldMapping10b As DevExpress.XtraScheduler.AppointmentCustomFieldMapping = New DevExpress.XtraScheduler.AppointmentCustomFieldMapping("AppointmentSMSReminderSent", "AppointmentSMSReminderSent")
        Me.SchedulerStorage1.Appointments.CustomFieldMappings.Add(customFieldMapping10b)
        Dim customFieldMapping11 As DevExpress.XtraScheduler.AppointmentCustomFieldMapping = New DevExpress.XtraScheduler.AppointmentCustomFieldMapping("AppointmentEmailReminderSent", "AppointmentEmailReminderSent")
        Me.SchedulerStorage1.Appointments.CustomFieldMappings.Add(customFieldMapping11)
        Dim customFieldMapping12 As DevExpress.XtraScheduler.AppointmentCustomFieldMapping = New DevExpress.XtraScheduler.AppointmentCustomFieldMapping("AppointmentPhoneReminderSent", "AppointmentPhoneReminderSent")
        Me.SchedulerStorage1.Appointments.CustomFieldMappings.Add(customFieldMapping12)
        Dim customFieldMapping13 As DevExpress.XtraScheduler.AppointmentCustomFieldMapping = New DevExpress.XtraScheduler.AppointmentCustomFieldMapping("AppointmentTypeID", "AppointmentTypeID")
        Me.SchedulerStorage1.Appointments.CustomFieldMappings.Add(customFieldMapping13)
        Dim customFieldMapping14 As New DevExpress.XtraScheduler.AppointmentCustomFieldMapping("CancellationReasonGUID", "CancellationReasonGUID")
        Me.SchedulerStorage1.Appointments.CustomFieldMappings.Add(customFieldMapping14)
        Dim customFieldMapping15 As DevExpress.XtraScheduler.AppointmentCustomFieldMapping = New DevExpress.XtraScheduler.AppointmentCustomFieldMapping("AppointmentReferralGUID", "AppointmentReferralGUID")               'ref to tblAppointmentReferral
        Me.SchedulerStorage1.Appointments.CustomFieldMappings.Add(customFieldMapping15)
        Dim customFieldMapping16 As DevExpress.XtraScheduler.AppointmentCustomFieldMapping = New DevExpress.XtraScheduler.AppointmentCustomFieldMapping("OutlookEntryID", "OutlookEntryID")
        Me.SchedulerStorage1.Appointments.CustomFieldMappings.Add(customFieldMapping16)
        Dim customFieldMapping17 As DevExpress.XtraScheduler.AppointmentCustomFieldMapping = New DevExpress.XtraScheduler.AppointmentCustomFieldMapping("AppointmentGLGUID", "AppointmentGLGUID")
        Me.SchedulerStorage1.Appointments.CustomFieldMappings.Add(customFieldMapping17)
        Dim customFieldMapping18 As DevExpress.XtraScheduler.AppointmentCustomFieldMapping = New DevExpress.XtraScheduler.AppointmentCustomFieldMapping("AppointmentInvoiced", "AppointmentInvoiced")
        Me.SchedulerStorage1.Appointments.CustomFieldMappings.Add(customFieldMapping18)
        SchedulerStorage1.EndUpdate()
    End Sub

    ''' <summary>
    ''' The description comes from GetCustomDescription. For a non-client appointment with notes,
    ''' the notes also replace the title text.
    ''' </summary>
    Private Sub schAppointments_InitAppointmentDisplayText(ByVal sender As Object, ByVal e As DevExpress.XtraScheduler.AppointmentDisplayTextEventArgs) Handles schAppointments.InitAppointmentDisplayText
        e.Description = GetCustomDescription(e.Appointment)
        If String.IsNullOrEmpty(e.Appointment.CustomFields("AppointmentNotes").ToString) = False AndAlso
         e.Appointment.CustomFields("AppointmentTypeID") = MPPresenter.ApplicationEnums.AppointmentTypes.NonClientAppointment Then
            e.Text = e.Appointment.CustomFields("AppointmentNotes").ToString
        End If
    End Sub

    ''' <summary>
    ''' Builds the description as lines, each added only when its option applies: phone numbers (or
    ''' Cancelled), referral info, notes, a red-flag note prefixed with **, and any outstanding
    ''' balance formatted as currency. For example, a cancelled appointment with the note Late, with
    ''' notes shown, gives Cancelled and then Late on the next line. Each later section has its own
    ''' Try, so one failing lookup is reported and the rest still appear. A failure outside those is
    ''' logged, and whatever text was built so far is returned.
    ''' </summary>
    Private Function GetCustomDescription(ByVal apt As DevExpress.XtraScheduler.Appointment, Optional ByVal IsTooltip As Boolean = False) As String
        Const linefeed As String = vbNewLine
        Dim cds As New System.Text.StringBuilder
        Dim appointmentClientGUID As Guid = Guid.Empty
        Try
            If Not IsNothing(apt.CustomFields) Then
                appointmentClientGUID = CType(apt.CustomFields("ClientGUID"), Guid)
                ' A cancelled appointment shows Cancelled instead of phone numbers. IsTooltip
                ' fetches the phones even when phones are hidden in the book, and is passed on to
                ' GetPhoneNos.
                If CType(apt.CustomFields("AppointmentCancelled"), Boolean) = True Then
                    cds.Append("Cancelled")
                Else
                    If _showClientPhonesInApptBook Or IsTooltip Then
                        cds.Append(presenter.GetPhoneNos(appointmentClientGUID, IsTooltip))
                    End If
                End If

                ' Referral info is skipped when the text so far is exactly Cancelled.
                If cds.ToString <> "Cancelled" Then
                    Dim refInfo As MPPresenter.ReferralInfo
                    If My.MyApplication.LANNEVEL.ShowReferralCount AndAlso Not IsNothing(apt.CustomFields("AppointmentReferralGUID")) AndAlso Not IsDBNull(apt.CustomFields("AppointmentReferralGUID")) Then
                        Dim AppointmentReferralGUID As Guid = Guid.Empty
                        ' Referral info is added only when ShowReferralCount is on and the stored
                        ' referral GUID is present, not DBNull and not equal to Guid.Empty.
                        If AppointmentReferralGUID.Equals(apt.CustomFields("AppointmentReferralGUID")) = False Then
                            Try
                                refInfo = New MPPresenter.ReferralInfo(CType(apt.CustomFields("AppointmentReferralGUID"), Guid), GetAppointmentGUID(apt))
                                cds.AppendFormat(" {0}", refInfo.ReferralInfoString)
                            Catch ex As System.Exception
                                HandledExceptionManager.ReportBug(String.Format("GCD1 {0}{1}{2}", ex.Message, vbNewLine, ex.StackTrace), True)
                            End Try
                        End If
                    End If
                End If

                If _showApptNotesInApptBook Then
                    Try
                        ' Each section starts on a new line unless it is the first text in the
                        ' builder.
                        If cds.Length = 0 Then
                            cds.Append(apt.CustomFields("AppointmentNotes").ToString)
                        Else
                            cds.AppendFormat("{0}{1}", linefeed, apt.CustomFields("AppointmentNotes").ToString())
                        End If
                    Catch ex As System.Exception
                        HandledExceptionManager.ReportBug(String.Format("GCD2 {0}{1}{2}", ex.Message, vbNewLine, ex.StackTrace), True)
                    End Try
                End If
                ' The red-flag check runs even when no other option is on, so every appointment
                ' with a flagged client shows its note.
                If presenter.ClientHasRedFlag(appointmentClientGUID) Then
                    Try
                        If cds.Length = 0 Then
                            cds.AppendFormat("**{0}", presenter.GetClientRedFlagNote(appointmentClientGUID))
                        Else
                            cds.AppendFormat("{0}**{1}", linefeed, presenter.GetClientRedFlagNote(appointmentClientGUID))
                        End If
                    Catch ex As System.Exception
                        HandledExceptionManager.ReportBug(String.Format("GCD3 {0}{1}{2}", ex.Message, vbNewLine, ex.StackTrace), True)
                    End Try
                End If

                If _showOutstandingBalance Then
                    Try
                        If presenter.ClientHasOutstandingBalance(appointmentClientGUID) Then
                            If cds.Length = 0 Then
                                cds.AppendFormat("Balance Owing: {0}", Format(presenter.GetOutstandingBalance(appointmentClientGUID), "c"))
                            Else
                                cds.AppendFormat("{0}Balance Owing: {1}", linefeed, Format(presenter.GetOutstandingBalance(appointmentClientGUID), "c"))
                            End If
                        End If
                    Catch ex As System.Exception
                        HandledExceptionManager.ReportBug(String.Format("GCD4 {0}{1}{2}", ex.Message, vbNewLine, ex.StackTrace), True)
                    End Try
                End If
            End If
        Catch ex As System.Exception
            Logger.Log("Appointments", "E", appointmentClientGUID, "Error showing Appt Book Custom Description")
        End Try
        Return cds.ToString
    End Function


    ''' <summary>
    ''' Images are adjusted only in the Day and WorkWeek views; in other views the image list is
    ''' left as the scheduler built it.
    ''' </summary>
    Private Sub schAppointments_InitAppointmentImages(ByVal sender As Object, ByVal e As DevExpress.XtraScheduler.AppointmentImagesEventArgs) Handles schAppointments.InitAppointmentImages
        If e.Appointment Is Nothing Then Return
        If schAppointments.ActiveViewType = SchedulerViewType.Day OrElse schAppointments.ActiveViewType = SchedulerViewType.WorkWeek Then
            AdjustAppointmentImages(e.ImageInfoList, e.Appointment)
        End If
    End Sub

    Private Const ClientHasArrived As Integer = 6
    Private ReadOnly Property CustomImages() As DevExpress.Utils.ImageCollection
        Get
            Return ImageCollection1
        End Get
    End Property

    ''' <summary>
    ''' Appends to c one entry that selects an image by its index; the index is not range-checked
    ''' here.
    ''' </summary>
    Private Shared Sub AddImageByIndex(ByVal c As DevExpress.XtraScheduler.Drawing.AppointmentImageInfoCollection, ByVal index As Integer)
        Dim imageInfo As New DevExpress.XtraScheduler.Drawing.AppointmentImageInfo()
        imageInfo.ImageIndex = index
        c.Add(imageInfo)
    End Sub


End Class
