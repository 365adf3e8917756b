' Lets the user view and edit practitioner availability in a DevExpress scheduler bound to the
' appointment book's available-hours storage. The constructor binds that storage, subscribes to
' its change events and applies work hours and weekend days from application settings. Any insert,
' change or delete in the storage calls the book's UpdateSchedule, and those subscriptions are
' removed when the form closes. Editing goes through PractitionerScheduleEditView instead of the
' built-in form, and the weekend checkboxes both persist the user's choice and rebuild the
' scheduler's work days.
Imports DevExpress.XtraScheduler

Public Class PractitionerSchedule

    Private _apptBook As vellaLix.MPPresenter.IAppointmentBook
    Private openRecurrenceForm As Boolean
    Dim availabilityPresenter As vellaLix.MPPresenter.PractitionerSchedulePresenter

    Public Sub New(ByRef ApptBook As MPPresenter.IAppointmentBook)
        InitializeComponent()
        Me.StartPosition = FormStartPosition.CenterScreen

        _apptBook = ApptBook
        Me.Icon = My.Resources.mp16
        Text = "Practitioner Schedule"

        ' The form displays the appointment book's storage rather than owning one, so every edit
        ' made here lands directly in the book's data.
        SchedulerControl1.Storage = ApptBook.AvailableHoursSchedulerStorage
        ' All three storage events share one handler, so any insert, change or delete triggers the
        ' same schedule refresh.
        AddHandler ApptBook.AvailableHoursSchedulerStorage.AppointmentsChanged, AddressOf SchedulerStorage1_AppointmentsChanged
        AddHandler ApptBook.AvailableHoursSchedulerStorage.AppointmentsDeleted, AddressOf SchedulerStorage1_AppointmentsChanged
        AddHandler ApptBook.AvailableHoursSchedulerStorage.AppointmentsInserted, AddressOf SchedulerStorage1_AppointmentsChanged

        SetWorkHours()


        ' Item 0 stands for Saturday and item 1 for Sunday, matching how the ItemCheck handler
        ' reads them.
        If My.MyApplication.LANNEVEL.WorkWeekIncSaturday Then CheckedListBoxControl1.Items(0).CheckState = CheckState.Checked
        If My.MyApplication.LANNEVEL.WorkWeekIncSunday Then CheckedListBoxControl1.Items(1).CheckState = CheckState.Checked
        'Focus on Today
        SchedulerControl1.Start = Today


    End Sub

    Private Sub SchedulerStorage1_AppointmentsChanged(ByVal sender As Object, ByVal e As DevExpress.XtraScheduler.PersistentObjectsEventArgs) Handles AvailableHoursSchedulerStorage.AppointmentsChanged, AvailableHoursSchedulerStorage.AppointmentsDeleted, AvailableHoursSchedulerStorage.AppointmentsInserted
        _apptBook.UpdateSchedule()
    End Sub

    Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
        ' The storage belongs to the appointment book and can outlive this form, so unsubscribing
        ' here stops it from calling back into a closed form.
        RemoveHandler _apptBook.AvailableHoursSchedulerStorage.AppointmentsChanged, AddressOf SchedulerStorage1_AppointmentsChanged
        RemoveHandler _apptBook.AvailableHoursSchedulerStorage.AppointmentsDeleted, AddressOf SchedulerStorage1_AppointmentsChanged
        RemoveHandler _apptBook.AvailableHoursSchedulerStorage.AppointmentsInserted, AddressOf SchedulerStorage1_AppointmentsChanged
        MyBase.OnFormClosed(e)
    End Sub

    Private Sub SchedulerControl1_AllowAppointmentConflicts(ByVal sender As System.Object, ByVal e As DevExpress.XtraScheduler.AppointmentConflictEventArgs) Handles SchedulerControl1.AllowAppointmentConflicts
    End Sub


    Private Sub SchedulerControl1_EditAppointmentFormShowing(ByVal sender As System.Object, ByVal e As DevExpress.XtraScheduler.AppointmentFormEventArgs) Handles SchedulerControl1.EditAppointmentFormShowing
        Try

            Dim apt As Appointment
            ' Without an appointment in the event, a one-hour "Available" slot starting now is
            ' built so the edit form always has something to show.
            If e.Appointment Is Nothing Then
                apt = New Appointment(Now, DateAdd(DateInterval.Minute, 60, Now), "Available")
                apt.StatusId = 2
            Else
                apt = e.Appointment
            End If

            ' New appointments take the current location as their label and the configured default
            ' duration, replacing the initial hour; a default of 30 gives a 30-minute slot.
            If SchedulerControl1.Storage.Appointments.IsNewAppointment(apt) Then
                apt.LabelId = My.MyApplication.LANNEVEL.UserCurrentLocation
                apt.Duration = TimeSpan.FromMinutes(My.MyApplication.LANNEVEL.AppointmentDefaultDuration)
            End If

            openRecurrenceForm = e.OpenRecurrenceForm
            Using Form As New PractitionerScheduleEditView(Me, apt, openRecurrenceForm)
                Form.LookAndFeel.ParentLookAndFeel = Me.LookAndFeel.ParentLookAndFeel

                ' The dialog result goes back to the scheduler so it can act on OK or Cancel.
                e.DialogResult = Form.ShowDialog()
            End Using
            ' Setting Handled stops the scheduler from also opening its built-in appointment form.
            e.Handled = True
        Catch ex As InvalidCastException
            ' A cast failure is marked handled without a message, so neither form appears.
            e.Handled = True
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show("Error showing Appointment Form" + vbNewLine + vbNewLine + ex.Message, "vellaLix Error", MessageBoxButtons.OK)
            e.Handled = True
        End Try
    End Sub

    Private Sub SetWorkHours()
        Try
            ' The fallback of 06:00 to 20:00 is used when either configured bound is unset
            ' (Date.MinValue), and also in the Catch block when reading the settings throws.
            If My.MyApplication.LANNEVEL.WorkHoursEnd = Date.MinValue OrElse My.MyApplication.LANNEVEL.WorkHoursStart = Date.MinValue Then
                SchedulerControl1.WorkWeekView.WorkTime.Start = New TimeSpan(6, 0, 0)
                SchedulerControl1.WorkWeekView.WorkTime.End = New TimeSpan(20, 0, 0)
                SchedulerControl1.DayView.WorkTime.Start = New TimeSpan(6, 0, 0)
                SchedulerControl1.DayView.WorkTime.End = New TimeSpan(20, 0, 0)
            Else
                Dim endTime As DateTime = My.MyApplication.LANNEVEL.WorkHoursEnd
                Dim StartTime As DateTime = My.MyApplication.LANNEVEL.WorkHoursStart

                ' Only the time of day is kept; a stored start of 08:30 on any date becomes
                ' 08:30:00.
                Dim startTOD As New TimeSpan(StartTime.Hour, StartTime.Minute, StartTime.Second)
                Dim endTOD As New TimeSpan(endTime.Hour, endTime.Minute, endTime.Second)

                SchedulerControl1.WorkWeekView.WorkTime.Start = startTOD
                SchedulerControl1.WorkWeekView.WorkTime.End = endTOD
                SchedulerControl1.DayView.WorkTime.Start = startTOD
                SchedulerControl1.DayView.WorkTime.End = endTOD
            End If
        Catch
            SchedulerControl1.WorkWeekView.WorkTime.Start = New TimeSpan(6, 0, 0)
            SchedulerControl1.WorkWeekView.WorkTime.End = New TimeSpan(20, 0, 0)
            SchedulerControl1.DayView.WorkTime.Start = New TimeSpan(6, 0, 0)
            SchedulerControl1.DayView.WorkTime.End = New TimeSpan(20, 0, 0)
        End Try
        ' Both views hide rows outside the work time chosen above.
        SchedulerControl1.DayView.ShowWorkTimeOnly = True
        SchedulerControl1.WorkWeekView.ShowWorkTimeOnly = True
    End Sub

    Private Sub btnViewToggle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewToggle.Click
        ' Only Day and WorkWeek swap with each other; any other active view is left unchanged.
        Select Case SchedulerControl1.ActiveViewType
            Case SchedulerViewType.Day
                SchedulerControl1.ActiveViewType = SchedulerViewType.WorkWeek
            Case SchedulerViewType.WorkWeek
                SchedulerControl1.ActiveViewType = SchedulerViewType.Day
        End Select

    End Sub

    Private Sub CheckedListBoxControl1_ItemCheck(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ItemCheckEventArgs) Handles CheckedListBoxControl1.ItemCheck
        ' WorkDays is cleared first so exactly one flag combination, built below, remains.
        SchedulerControl1.WorkDays.Clear()

        ' Each checkbox state is also stored in the application settings, so the next form opened
        ' starts with the same weekend choice.
        My.MyApplication.LANNEVEL.WorkWeekIncSaturday = CheckedListBoxControl1.Items(0).CheckState = CheckState.Checked
        My.MyApplication.LANNEVEL.WorkWeekIncSunday = CheckedListBoxControl1.Items(1).CheckState = CheckState.Checked

        If CheckedListBoxControl1.Items(0).CheckState = CheckState.Checked Then
            If CheckedListBoxControl1.Items(1).CheckState = CheckState.Checked Then
                SchedulerControl1.WorkDays.Add(WeekDays.EveryDay)
            Else
                ' With Saturday checked and Sunday unchecked, the work week becomes Monday through
                ' Saturday.
                SchedulerControl1.WorkDays.Add(WeekDays.WorkDays Or WeekDays.Saturday)
            End If
        Else
            If CheckedListBoxControl1.Items(1).CheckState = CheckState.Checked Then
                SchedulerControl1.WorkDays.Add(WeekDays.WorkDays Or WeekDays.Sunday)
            Else
                SchedulerControl1.WorkDays.Add(WeekDays.WorkDays)
            End If
        End If
    End Sub

    Private Sub SchedulerControl1_PopupMenuShowing(ByVal sender As System.Object, ByVal e As DevExpress.XtraScheduler.PopupMenuShowingEventArgs) Handles SchedulerControl1.PopupMenuShowing
        ' Removing these menu items leaves no context-menu route to create all-day or recurring
        ' entries.
        e.Menu.RemoveMenuItem(SchedulerMenuItemId.NewAllDayEvent)
        e.Menu.RemoveMenuItem(SchedulerMenuItemId.NewRecurringEvent)
    End Sub
End Class
