' Handles the scheduler storage's insert, change and delete events for the appointment book form
' and keeps dependent records in step. Each handler reads the affected appointment's bound data
' row to refresh shared form fields such as AppointmentGUID and ClientGUID, reloads data through
' UpdateAppointments and stamps the update time. It then updates the referral, mirrors normal
' appointments to the calendar integration, and starts a background worker for an email
' notification when the practitioner allows it. AppointmentsDeleted depends on AppointmentDeleting
' having first stored the appointment GUID, referral GUID and practitioner ID in form fields. The
' reminder helpers collect what they reset in RemindersUpdated, which ShowRemindersUpdated shows
' once and then clears.
Imports vellaLix.MPBF
Imports vellaLix.MPPresenter
Imports MPGCal
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraScheduler
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports System.Text
Imports vellaLix.MPBF.MPFunctions
Imports DevExpress.XtraScheduler.Services
Imports vellaLix.Data
Imports System.ComponentModel
Imports DevExpress.Utils.Menu

Partial Public Class AppointmentBookView
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    Implements IPractitionerSchedule
    Implements IAppointmentBook
    Implements IAppointmentsReminders

#Region "Properties"

#End Region

    ''' <summary>
    ''' Acts only when the "AppointmentCancelled" custom field is true. It turns off each active
    ''' reminder and the confirmation letter, adding one line ending in "Cancelled" for each. That
    ''' word later makes ShowRemindersUpdated pick the cancellation message. For example, with SMS
    ''' and email on, the text becomes "SMS Reminder Cancelled" and "Email Reminder Cancelled" on
    ''' two lines.
    ''' </summary>
    Private Sub ProcessCancelledReset(ByVal apt As Appointment)
        ' Cleared first so that an appointment which is not cancelled leaves Nothing, which
        ' ShowRemindersUpdated treats as nothing to show.
        RemindersUpdated = Nothing

        If apt Is Nothing Then Exit Sub

        If apt.CustomFields Is Nothing Then Exit Sub

        If CBool(apt.CustomFields("AppointmentCancelled")) = True Then
            Dim [rem] As AppointmentReminder
            Dim remStats As New StringBuilder

            ' The reminder record is looked up by the appointment's GUID. When none is found, only
            ' the letter flag below is reset.
            [rem] = presenter.GetAppointmentReminder(GetAppointmentGUID(apt))

            'Reset Appointment Reminders
            If Not IsNothing([rem]) Then
                If [rem].AppointmentSMSReminder = True Then
                    [rem].AppointmentSMSReminder = False
                    remStats.AppendLine("SMS Reminder Cancelled")
                End If
                If [rem].AppointmentEmailReminder = True Then
                    [rem].AppointmentEmailReminder = False
                    remStats.AppendLine("Email Reminder Cancelled")
                End If
                If [rem].AppointmentPhoneReminder = True Then
                    [rem].AppointmentPhoneReminder = False
                    remStats.AppendLine("Phone Reminder Cancelled")
                End If
                ' Saved through the presenter; the changed [rem] object is not passed to the call.
                presenter.SaveAppointmentReminder()
            End If


            'Reset Appointment Confirmation Letter
            If CBool(apt.CustomFields("AppointmentConfirmationLetter")) = True Then
                ' The letter flag is held in the appointment's own custom fields, not in the
                ' reminder record.
                apt.CustomFields("AppointmentConfirmationLetter") = False
                remStats.AppendLine("Letter Reminder Cancelled")
            End If

            ' One line per reset item; stays empty text when the appointment was cancelled but
            ' nothing was active.
            RemindersUpdated = remStats.ToString
        End If
    End Sub

    ''' <summary>
    ''' Applies only to appointments starting in the future. It compares the appointment's current
    ''' start and end with the times held in its bound data row. If either differs, it clears every
    ''' "sent" flag so the reminders count as unsent, and adds one line per flag to the text already
    ''' in RemindersUpdated. For example, moving a 10:00 appointment to 11:00 after its SMS went out
    ''' clears AppointmentSMSReminderSent and adds "SMS Reminder".
    ''' </summary>
    Private Sub ProcessReminderReset(ByVal apt As Appointment)

        If apt Is Nothing Then Exit Sub

        If apt.CustomFields Is Nothing Then Exit Sub

        ' Past appointments keep their sent flags. Now is local time, so Start is compared as
        ' local time.
        If apt.Start > Now Then
            Dim drv As DataRowView = apt.GetRow(SchedulerStorage1)

            If Not drv Is Nothing Then
                'Reset reminders if start or end times have been changed
                If apt.Start <> CDate(drv("AppointmentStartTime")) OrElse apt.End <> CDate(drv("AppointmentEndTime")) Then
                    Dim remStats As New StringBuilder
                    ' Starts from the existing text so that lines from ProcessCancelledReset are
                    ' kept. If that text is Nothing, AppendLine adds only a line break, which
                    ' ShowRemindersUpdated ignores.
                    remStats.AppendLine(RemindersUpdated)
                    Dim [rem] As AppointmentReminder = presenter.GetAppointmentReminder(GetAppointmentGUID(apt))
                    If Not IsNothing([rem]) Then
                        If [rem].AppointmentSMSReminderSent = True Then
                            [rem].AppointmentSMSReminderSent = False
                            remStats.AppendLine("SMS Reminder")
                        End If
                        If [rem].AppointmentEmailReminderSent = True Then
                            [rem].AppointmentEmailReminderSent = False
                            remStats.AppendLine("Email Reminder")
                        End If
                        If [rem].AppointmentPhoneReminderSent = True Then
                            [rem].AppointmentPhoneReminderSent = False
                            remStats.AppendLine("Phone Reminder")
                        End If
                    End If
                    ' The letter's sent flag is reset on the appointment itself, alongside the
                    ' reminder record.
                    If CBool(apt.CustomFields("AppointmentConfirmationLetterSent")) = True Then
                        apt.CustomFields("AppointmentConfirmationLetterSent") = False
                        remStats.AppendLine("Confirmation Letter Reminder")
                    End If
                    ' Runs even when no reminder record was found, as long as the times changed.
                    presenter.SaveAppointmentReminder()
                    RemindersUpdated = remStats.ToString
                End If
            End If
        End If

        ' Called on every path, including past appointments and unchanged times; empty text makes
        ' it return at once.
        ShowRemindersUpdated()

    End Sub

    ''' <summary>
    ''' Shows at most one message box built from RemindersUpdated, then clears the text so the same
    ''' lines are not shown again on the next event.
    ''' </summary>
    Private Sub ShowRemindersUpdated()
        ' VB string equality treats Nothing as empty, so a Nothing value, or one holding only line
        ' breaks, shows no message.
        ' The line breaks are StringBuilder.AppendLine's, which are the platform's (\n under Mono).
        If Replace(RemindersUpdated, Environment.NewLine, "") = String.Empty Then Exit Sub

        ' Any "Cancelled" line takes priority, so a cancellation combined with a time change shows
        ' only the cancellation message with all lines.
        If RemindersUpdated.Contains("Cancelled") Then
            XtraMessageBox.Show(String.Format("Appointment cancelled.{0}{0}{1}", vbNewLine, Trim(RemindersUpdated)), "Appointment cancelled", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf Appointment.AppointmentTypeID = vellaLix.MPBF.MPConstants.AppointmentTypeIDs.Regular Then
            ' The time-change notice is limited to appointments of the Regular type. For other
            ' types no message is shown, but the text is still cleared below.
            XtraMessageBox.Show(String.Format("Appointment times have changed - Reminder/s need to be re-sent.{0}{0}{1}", vbNewLine, Trim(RemindersUpdated)), "Appointment changed", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ' Reached after either message, or after neither when the type is not Regular.
        RemindersUpdated = String.Empty
    End Sub

    ''' <summary>
    ''' True only for a one-off appointment that starts before the current local time. For example,
    ''' a 9:00 appointment checked at 10:00 gives True. Recurring appointments always give False,
    ''' whatever their start.
    ''' </summary>
    Private Function ApptInPast(ByVal apt As Appointment) As Boolean
        If apt.Start < Now And apt.IsRecurring = False Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Runs after the storage has removed the appointments, but only the first deleted object is
    ''' used. The steps, each behind its own wait dialog, are: notify the practitioner, reload the
    ''' book, delete the consult and reminder, adjust the referral, remove the calendar entry and
    ''' redraw. A failure in one step hides the dialog and the later steps still run.
    ''' </summary>
    Private Sub SchedulerStorage1_AppointmentsDeleted(ByVal sender As Object, ByVal e As DevExpress.XtraScheduler.PersistentObjectsEventArgs) Handles SchedulerStorage1.AppointmentsDeleted
        MainForm.ShowNewWaitDialog("Removing associated Consult record...")

        ' A fresh XPO session on the default data layer is used only to look up the practitioner
        ' and location records.
        Dim s As New Session(XpoDefault.DataLayer)

        'NOTE: Can only handle one Appointment at a time full deletions
        Notification_Appointment = e.Objects(0)

        ' The practitioner is the user whose UserID equals the deleted appointment's resource ID.
        ' No match means no notification.
        Notification_Practitioner = s.FindObject(Of Users)(CriteriaOperator.Parse("[UserID] = ?", e.Objects(0).ResourceId))


        If Notification_Practitioner IsNot Nothing AndAlso Notification_Practitioner.IsAllowSendEmailOnAppointmentChanges = True Then
            'NOTE: Can only handle one Appointment at a time full deletions

            Notification_Location = s.FindObject(Of Data.Locations)(CriteriaOperator.Parse("[LocationID] = ?", Notification_Appointment.LabelId))

            'SENDS A NOTIFICATION OF DELETED APPOINTMENT TO PRACTITONER    
            TypeOfAppointmentChange = AppointmentBookPresenter.AppointmentChangeType.Deleted

            ' A new worker is created for each event. The shared Notification_* fields and
            ' TypeOfAppointmentChange are all set before it starts, and the next appointment event
            ' overwrites them.
            _bgwSendEmailNotification = New BackgroundWorker
            _bgwSendEmailNotification.RunWorkerAsync()
        End If


        MainForm.HideNewWaitDialog()

        MainForm.ShowNewWaitDialog("Updating Appointment Book...")
        Try
            ' The True argument is passed on every event in this file. A failure here only hides
            ' the wait dialog; the last-updated stamp and the deletions below still run.
            UpdateAppointments(True)
        Catch ex As Exception
            MainForm.HideNewWaitDialog()
        End Try
        SetAppointmentsLastUpdated()

        Try
            ' Errors here are shown and logged under ClientGUID, but do not stop the referral and
            ' calendar steps.
            presenter.DeleteConsultation()
            presenter.DeleteAppointmentReminder()
        Catch ex As Exception
            MainForm.HideNewWaitDialog()
            XtraMessageBox.Show(String.Format("Error removing the Consult or Reminder record for this Appointment.{0}Details: {1}", vbNewLine, ex.Message), "Appointment delete error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Logger.Log("Appointments", "E", ClientGUID, String.Format("{0}{1}{2}", ex.Message, vbNewLine, ex.StackTrace))
        End Try
        MainForm.HideNewWaitDialog()

        MainForm.ShowNewWaitDialog("Checking/adjusting Referral record...")
        Try
            ' Uses the referral GUID captured in AppointmentDeleting, because the deleted
            ' appointment's fields are not read again here.
            AppointmentBookPresenter.UpdateReferral(_appointmentReferralGUID)
        Catch ex As Exception
            MainForm.HideNewWaitDialog()
        End Try

        ' Only Normal appointments are removed from the external calendar. It uses _practitionerID
        ' and _appointmentGUID, both stored by AppointmentDeleting, and _appointmentGUID is
        ' refreshed there only for non-recurring appointments.
        If e.Objects(0).Type = DevExpress.XtraScheduler.AppointmentType.Normal AndAlso IsNothing(_practitionerID) = False AndAlso GCalEnabled(_practitionerID) = True Then
            Dim cal = New MPGCal.Main(_practitionerID, MainForm)
            cal.DeleteAppointment(_appointmentGUID)
        End If

        ' Cleared so a later deletion cannot reuse this practitioner for the calendar step.
        _practitionerID = Nothing

        MainForm.HideNewWaitDialog()

        'Update calendar view to reflect changes
        schAppointments.ActiveView.LayoutChanged()
    End Sub

    ''' <summary>
    ''' Processing continues only while AppointmentGUID is still empty, or when the first inserted
    ''' object is recurring. It takes ClientGUID and AppointmentGUID from the new row, reloads the
    ''' book, updates the referral, adds the appointment to the external calendar and sends an
    ''' Inserted notification. A failure in the first three steps shows a message, logs it with its
    ''' code (I2, I5 or I4) and stops.
    ''' </summary>
    Private Sub SchedulerStorage1_AppointmentsInserted(ByVal sender As Object, ByVal e As DevExpress.XtraScheduler.PersistentObjectsEventArgs) Handles SchedulerStorage1.AppointmentsInserted

        If AppointmentGUID <> Guid.Empty AndAlso (e.Objects Is Nothing OrElse e.Objects(0).IsRecurring = False) Then
            'BUG: AppointmentGUID returns Nothing for the first appointment if recurring appointments have been created
            Exit Sub
        End If

        ' ClientGUID is filled from the new row only when it is not already set, so a client
        ' chosen earlier is kept.
        If IsNothing(ClientGUID) OrElse ClientGUID = Guid.Empty Then
            ClientGUID = DirectCast(DirectCast(e.Objects(0).GetRow(SchedulerStorage1), DataRowView)("ClientGUID"), Guid)
        End If

        Try
            ' appointmentGUID Will be unreliable in case of recurring appointment addings
            If Not e.Objects Is Nothing Then
                AppointmentGUID = DirectCast(DirectCast(e.Objects(0).GetRow(SchedulerStorage1), DataRowView)("AppointmentGUID"), Guid)
            End If
        Catch ex As Exception
            XtraMessageBox.Show("Error saving Appointment - This can be due to a computer low on resources." & vbNewLine & "Please close your Appointment Book and/or vellaLix and re-open it before continuing", "Appointment save error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Logger.Log("Appointments", "E", ClientGUID, String.Format("I2 {0}{1}{2}", ex.Message, vbNewLine, ex.StackTrace))
            Exit Sub
        End Try

        Try
            UpdateAppointments(True)
        Catch ex As Exception
            XtraMessageBox.Show("Error updating Appointment - This can be due to a computer low on resources." & vbNewLine & "Please close your Appointment Book and/or vellaLix and re-open it before continuing", "Appointment save error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Logger.Log("Appointments", "E", ClientGUID, String.Format("I5 {0}{1}{2}", ex.Message, vbNewLine, ex.StackTrace))
            Exit Sub
        End Try

        SetAppointmentsLastUpdated()

        Try
            ' For a Guid, Nothing converts to Guid.Empty, so this tests that a GUID was read from
            ' the row.
            If AppointmentGUID <> Nothing Then
                ' The custom field can hold DBNull from the data row, so it is checked before the
                ' DirectCast to Guid.
                If Not IsDBNull(e.Objects(0).CustomFields("AppointmentReferralGUID")) AndAlso DirectCast(e.Objects(0).CustomFields("AppointmentReferralGUID"), Guid) <> Guid.Empty Then
                    AppointmentBookPresenter.UpdateReferral(e.Objects(0).CustomFields("AppointmentReferralGUID"))
                End If
            End If
        Catch ex As Exception
            XtraMessageBox.Show("Error updating Referral Info - This can be due to a computer low on resources." & vbNewLine & "Please close your Appointment Book and/or vellaLix and re-open it before continuing", "Referral Update error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Logger.Log("Appointments", "E", ClientGUID, String.Format("I4 {0}{1}{2}", ex.Message, vbNewLine, ex.StackTrace))
            Exit Sub
        End Try

        ' The resource ID is the practitioner's UserID. It is used both for the calendar check and
        ' for the notification lookup below.
        Dim practID As Object = e.Objects(0).ResourceId
        If e.Objects(0).Type = DevExpress.XtraScheduler.AppointmentType.Normal AndAlso IsNothing(practID) = False AndAlso GCalEnabled(practID) = True Then
            Dim cal = New MPGCal.Main(practID, MainForm)
            cal.AddOrUpdateAppointment(AppointmentGUID)
        End If

        Dim s As New Session(XpoDefault.DataLayer)
        Notification_Practitioner = s.FindObject(Of Users)(CriteriaOperator.Parse("[UserID] = ?", practID))

        If Notification_Practitioner IsNot Nothing AndAlso Notification_Practitioner.IsAllowSendEmailOnAppointmentChanges = True Then
            Notification_Appointment = e.Objects(0)
            Notification_Location = s.FindObject(Of Data.Locations)(CriteriaOperator.Parse("[LocationID] = ?", Notification_Appointment.LabelId))

            'SENDS A NOTIFICATION OF NEW APPOINTMENT TO PRACTITONER    
            TypeOfAppointmentChange = AppointmentBookPresenter.AppointmentChangeType.Inserted

            _bgwSendEmailNotification = New BackgroundWorker
            _bgwSendEmailNotification.RunWorkerAsync()
        End If

    End Sub

    ''' <summary>
    ''' Non-recurring appointments that have an invoice are refused. Others of that kind need an OK
    ''' in a prompt that defaults to Cancel. Recurring appointments skip both checks: result keeps
    ''' its default value, DialogResult.None, so they are not cancelled. The referral GUID and
    ''' practitioner ID are stored afterwards for AppointmentsDeleted, even when the deletion is
    ''' cancelled.
    ''' </summary>
    Private Sub SchedulerStorage1_AppointmentDeleting(ByVal sender As Object, ByVal e As DevExpress.XtraScheduler.PersistentObjectCancelEventArgs) Handles SchedulerStorage1.AppointmentDeleting

        Dim result As DialogResult

        If e.Object.IsRecurring = False Then
            ' Stored in a form field because AppointmentsDeleted later uses it for the calendar
            ' removal.
            _appointmentGUID = DirectCast(e.Object.GetRow(SchedulerStorage1), DataRowView)("AppointmentGUID")
            If presenter.IsAppointmentInvoiced(_appointmentGUID) = True Then
                XtraMessageBox.Show("Invoice has been created for this Appointment - It cannot be deleted.", "Invoice exists", MessageBoxButtons.OK, MessageBoxIcon.Error)
                e.Cancel = True
                Exit Sub
            End If
        End If

        If e.Object.IsRecurring = False Then
            result = XtraMessageBox.Show(String.Format("Delete Appointment?{0}{0}This action cannot be reversed", vbNewLine), "Confirm Deletion", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        End If

        ' Only an explicit Cancel stops the deletion; None from the skipped prompt lets it
        ' proceed.
        If result = Windows.Forms.DialogResult.Cancel Then
            e.Cancel = True
        End If

        _appointmentReferralGUID = e.Object.CustomFields("AppointmentReferralGUID")

        'Weird thing happening with resourceID - it drops the array element value.
        'Appears that the element drops out of the array the first time ResourceId is accessed in both SchedulerStorage1.AppointmentsDeleted and schAppointments.ActiveViewChanging()
        _practitionerID = e.Object.ResourceId

    End Sub

    ''' <summary>
    ''' Detaches the FetchAppointments handler so it does not run while the change is saved and the
    ''' book reloaded. The outer Finally attaches it again on every exit, including the Exit Sub in
    ''' the inner Catch. The handler reloads, checks the referral, updates the external calendar and
    ''' sends a Cancelled or Edited notification.
    ''' </summary>
    Private Sub Appointment_Changed(sender As Object, e As PersistentObjectsEventArgs) Handles SchedulerStorage1.AppointmentsChanged

        RemoveHandler SchedulerStorage1.FetchAppointments, AddressOf SchedulerStorage1_FetchAppointments
        Try

            If IsNothing(ClientGUID) OrElse ClientGUID = Guid.Empty Then
                ClientGUID = DirectCast(DirectCast(e.Objects(0).GetRow(SchedulerStorage1), DataRowView)("ClientGUID"), Guid)
            End If
            Try
                ' The referral GUID is read before the reload, and the presenter compares it with
                ' _initialAppointmentReferralGUID.
                Dim appointmentReferralGUID As Object = e.Objects(0).CustomFields("AppointmentReferralGUID")
                AppointmentGUID = DirectCast(DirectCast(e.Objects(0).GetRow(SchedulerStorage1), DataRowView)("AppointmentGUID"), Guid)
                UpdateAppointments(True)
                presenter.CheckAppointmentReferral(_initialAppointmentReferralGUID, appointmentReferralGUID)
            Catch ex As Exception
                ' After a failed save it returns without the calendar sync, the notification or
                ' the last-updated stamp. The message tells the user that the book will be
                ' refreshed.
                XtraMessageBox.Show(String.Format("An error occurred while saving your changes - It may be that someone else has also edited this appointment while you were editing it.{0}Your changes have not been saved and the Appointment Book will be refreshed{0}Details: {1}", vbNewLine, ex.Message), "Changes not applied", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            Finally
            End Try

            Dim practID As Object = e.Objects(0).ResourceId
            If e.Objects(0).Type = DevExpress.XtraScheduler.AppointmentType.Normal AndAlso IsNothing(practID) = False AndAlso GCalEnabled(practID) = True Then
                Dim cal = New MPGCal.Main(practID, MainForm)
                ' The GUID is read again from the row instead of using the AppointmentGUID field
                ' set above.
                cal.AddOrUpdateAppointment(DirectCast(DirectCast(e.Objects(0).GetRow(SchedulerStorage1), DataRowView)("AppointmentGUID"), Guid))
            End If

            Dim s As New Session(XpoDefault.DataLayer)
            Notification_Practitioner = s.FindObject(Of Users)(CriteriaOperator.Parse("[UserID] = ?", practID))

            If Notification_Practitioner IsNot Nothing AndAlso Notification_Practitioner.IsAllowSendEmailOnAppointmentChanges = True Then
                Notification_Appointment = e.Objects(0)
                Notification_Location = s.FindObject(Of Data.Locations)(CriteriaOperator.Parse("[LocationID] = ?", Notification_Appointment.LabelId))

                ' The notification type comes from the cancellation flag. An edit that sets
                ' "AppointmentCancelled" to true is reported as Cancelled; any other edit is
                ' reported as Edited.
                If CBool(Notification_Appointment.CustomFields("AppointmentCancelled")) = True Then
                    'SENDS A NOTIFICATION OF CANCELLED APPOINTMENT TO PRACTITONER    
                    TypeOfAppointmentChange = AppointmentBookPresenter.AppointmentChangeType.Cancelled
                Else
                    'SENDS A NOTIFICATION OF CHANGED APPOINTMENT TO PRACTITONER    
                    TypeOfAppointmentChange = AppointmentBookPresenter.AppointmentChangeType.Edited
                End If

                _bgwSendEmailNotification = New BackgroundWorker
                _bgwSendEmailNotification.RunWorkerAsync()
            End If

            SetAppointmentsLastUpdated()

            'Update calendar view to reflect changes
            schAppointments.ActiveView.LayoutChanged()
        Catch ex As Exception
            XtraMessageBox.Show(String.Format("Error processing the Appointment change.{0}Details: {1}", vbNewLine, ex.Message), "Appointment change error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Logger.Log("Appointments", "E", ClientGUID, String.Format("{0}{1}{2}", ex.Message, vbNewLine, ex.StackTrace))
        Finally
            AddHandler SchedulerStorage1.FetchAppointments, AddressOf SchedulerStorage1_FetchAppointments
        End Try

    End Sub
    ''' <summary>
    ''' The integer is assigned straight to ActiveViewType, so it must match a scheduler view type
    ''' value. IsToday moves the view start to today's date at midnight.
    ''' </summary>
    Friend Sub ChangeCalendarView(ByVal CalendarViewSelected As Integer, ByVal IsToday As Boolean)
        schAppointments.ActiveViewType = CalendarViewSelected
        If IsToday = True Then schAppointments.Start = Today
    End Sub


    Private Sub barBtnNewAppointment_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)

        CreateNewAppointment()

    End Sub

    ''' <summary>
    ''' Locks the control, the storage, its appointments and their items, outermost first. Every
    ''' call must be matched by SchedulerEndUpdate, which unlocks them in reverse order.
    ''' </summary>
    Private Sub SchedulerBeginUpdate()
        schAppointments.BeginUpdate()
        schAppointments.Storage.BeginUpdate()
        schAppointments.Storage.Appointments.BeginUpdate()
        schAppointments.Storage.Appointments.Items.BeginUpdate()
    End Sub
    Private Sub SchedulerEndUpdate()
        schAppointments.Storage.Appointments.Items.EndUpdate()
        schAppointments.Storage.Appointments.EndUpdate()
        schAppointments.Storage.EndUpdate()
        schAppointments.EndUpdate()
        ' Runs after all levels are unlocked, so it works on the refreshed scheduler.
        SchedularVisibilityManager()
    End Sub

#Region "IPractitionerSchedule, IAppointmentBook and IAppointmentsReminders implementation"
    ''' <summary>
    ''' The getter returns Nothing when the binding source holds something other than an
    ''' AppointmentsDataSet. The setter drops the new data while the user is dragging, resizing,
    ''' editing in place, in a modal form or popup menu, or while an animation runs. A dropped value
    ''' is discarded, not queued.
    ''' </summary>
    Property Appointments() As AppointmentsDataSet Implements IAppointmentBook.AppointmentList, IAppointmentsReminders.AppointmentList
        Get
            Return TryCast(AppointmentsDataSetBindingSource.DataSource, AppointmentsDataSet)
        End Get
        Set(ByVal value As AppointmentsDataSet)

            Dim st As ISchedulerStateService = schAppointments.Services.SchedulerState

            ' Wait for an action to complete before updating the data.
            If st.AreAppointmentsDragged Then
                Return
            End If
            If st.IsAnimationActive Then
                Return
            End If
            If st.IsAppointmentResized Then
                Return
            End If
            If st.IsInplaceEditorOpened Then
                Return
            End If

            If st.IsModalFormOpened Then
                Return
            End If
            If st.IsPopupMenuOpened Then
                Return
            End If

            ' The rebind happens inside the begin/end update pair, so the scheduler refreshes once
            ' for the whole change.
            SchedulerBeginUpdate()

            ' Binding is suspended while the data source is swapped, then resumed before
            ' DataMember is set.
            AppointmentsDataSetBindingSource.SuspendBinding()
            AppointmentsDataSetBindingSource.DataSource = value
            AppointmentsDataSetBindingSource.ResumeBinding()
            ' Mono drops the designer's DataMember when the DataSource is the data set's type, so it is given again.
            AppointmentsDataSetBindingSource.DataMember = "Appointments"

            SchedulerEndUpdate()

        End Set
    End Property
#End Region

    ''' <summary>
    ''' Opens the update lock that schAppointments_ActiveViewChanged closes, so the two events must
    ''' come as a pair.
    ''' </summary>
    Private Sub schAppointments_ActiveViewChanging(sender As Object, e As ActiveViewChangingEventArgs) Handles schAppointments.ActiveViewChanging
        SchedulerBeginUpdate()
    End Sub
    Private Sub schAppointments_ActiveViewChanged(sender As Object, e As EventArgs) Handles schAppointments.ActiveViewChanged
        ' The ruler interval is set while the lock is still held, before the view is redrawn.
        SetRulerTimeInterval()
        SchedulerEndUpdate()
        ' Records the new view type after the update lock is released.
        _activeView = schAppointments.ActiveViewType
    End Sub

End Class
