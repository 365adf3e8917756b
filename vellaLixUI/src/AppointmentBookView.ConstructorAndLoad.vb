' Sets up the appointment book form: scheduler options, work hours, the per-user print styles and
' dock layout, the ribbon tools shown for network or single-computer installs, and the checks run
' before an appointment edit is accepted. The constructor opens batch updates on the scheduler
' control and its storage, and the Load handler closes them after mappings, calendars and view
' settings are in place. Load also attaches the storage's resource filter and appointment fetch
' handlers and links the main form's date navigator. FormClosing detaches these, saves the ruler
' scale and dock layout, and clears the navigator link. AppointmentChanging vetoes edits to past
' appointments and can veto appointments outside available hours.
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.Drawing
Imports DevExpress.XtraEditors
Imports Microsoft.VisualBasic.DateAndTime
Imports DevExpress.XtraEditors.Controls
Imports vellaLix.MPBFSQL
Imports System.Globalization
Imports vellaLix.MPBF
Imports DevExpress.XtraScheduler.Native
Imports System.Linq
Imports System.Drawing
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrintingLinks
Imports System.IO
Imports vellaLix.MPLicense
Imports DevExpress.XtraBars.Alerter
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns

Partial Public Class AppointmentBookView
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm
    Implements MPPresenter.IAppointmentBook, MPPresenter.IAppointmentsReminders, MPPresenter.IPractitionerSchedule

    Private lastRowHandle As Integer = Integer.MinValue
    ''' <summary>
    ''' Red is only the starting value; the constructor replaces it with the cancelled-appointment
    ''' colour from the application settings.
    ''' </summary>
    Private _cancelledColor As Color = ColorTranslator.FromHtml("Red")
    ''' <summary>
    ''' The same key is used to save the dock layout on closing and to restore it during Load, so
    ''' both always address one layout.
    ''' </summary>
    Private regKeyAppointmentBookLayout As String = "Software\symeLin\vellaLix\layouts\AppointmentBookLayout"
    Private alertButton1 As New AlertButton
    Private alertButton2 As New AlertButton
    Private alertButton3 As New AlertButton
    Private alertButton4 As New AlertButton
    ''' <summary>
    ''' Becomes the right-click menu of the email alert control built at the end of Load.
    ''' </summary>
    Private SendEmailAlertPopupMenu As New PopupMenu

    ''' <summary>
    ''' Any exception here is shown with its stack trace instead of being rethrown, so the form can
    ''' still open with whatever settings were applied before the failure.
    ''' </summary>
    Public Sub New()
        Try
            ' With startup debugging on, numbered message boxes mark how far construction got
            ' before a failure.
            If My.Application._debugStartup Then
                MsgBox("Apt1")
            End If
            ' This call is required by the Windows Form Designer.
            InitializeComponent()

            If My.Application._debugStartup Then
                MsgBox("Apt2")
            End If

            Me.MdiParent = My.Application.OpenForms("MainForm")
            _showApptNotesInApptBook = My.MyApplication.LANNEVEL.ShowApptNotesInApptBook
            _showClientPhonesInApptBook = My.MyApplication.LANNEVEL.ShowClientPhonesInApptBook
            _showOutstandingBalance = My.MyApplication.LANNEVEL.ShowOutstandingBalance

            ' These batches stay open until Load: the storage ends its batch after the custom
            ' field mappings are added, and the scheduler ends its batch after view options are
            ' set.
            schAppointments.BeginUpdate()
            SchedulerStorage1.BeginUpdate()

            If My.Application._debugStartup Then
                MsgBox("Apt3")
            End If
            Me.presenter = New MPPresenter.AppointmentBookPresenter(Me, My.Application._debugStartup)
            If My.Application._debugStartup Then
                MsgBox("Apt4")
            End If
            Me.presenterReminders = New MPPresenter.AppointmentRemindersPresenter(Me)
            Me.presenterPractitionerSchedule = New MPPresenter.PractitionerSchedulePresenter(Me)
            schAppointments.Start = DateTime.Now
            schAppointments.DayView.ShowAllDayArea = True
            schAppointments.DayView.ShowAllAppointmentsAtTimeCells = My.MyApplication.LANNEVEL.ShowAllDayAppointmentsInTimeCells
            schAppointments.WorkWeekView.ShowAllAppointmentsAtTimeCells = My.MyApplication.LANNEVEL.ShowAllDayAppointmentsInTimeCells

            If My.Application._debugStartup Then
                MsgBox("Apt5")
            End If

            ' Custom mode leaves each conflict to be decided through the scheduler's conflict
            ' event instead of a fixed allow or deny rule.
            schAppointments.OptionsCustomization.AllowAppointmentConflicts = AppointmentConflictsMode.Custom
            ' Deleting or editing a recurring appointment applies to the single occurrence, so
            ' users are not asked whether to change the whole series.
            schAppointments.OptionsBehavior.RecurrentAppointmentDeleteAction = RecurrentAppointmentAction.Occurrence
            schAppointments.OptionsBehavior.RecurrentAppointmentEditAction = RecurrentAppointmentAction.Occurrence
            schAppointments.OptionsView.EnableAnimation = False
            _cancelledColor = My.MyApplication.LANNEVEL.CancelledAppointmentColor

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message & vbNewLine & ex.StackTrace, "Error on Appt Book startup", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' An unset start or end (DateTime.MinValue) falls back to 7:00 through the hour in
    ''' OutstandingBalancePaidIndex, and any exception falls back to 6:00 to 20:00; both views
    ''' always get the same hours.
    ''' </summary>
    Private Sub SetWorkHours()
        Try
            If My.MyApplication.LANNEVEL.WorkHoursEnd = DateTime.MinValue OrElse My.MyApplication.LANNEVEL.WorkHoursStart = DateTime.MinValue Then
                schAppointments.WorkWeekView.WorkTime.Start = New TimeSpan(7, 0, 0)
                schAppointments.WorkWeekView.WorkTime.End = New TimeSpan(OutstandingBalancePaidIndex, 0, 0)

                schAppointments.DayView.WorkTime.Start = New TimeSpan(7, 0, 0)
                schAppointments.DayView.WorkTime.End = New TimeSpan(OutstandingBalancePaidIndex, 0, 0)
                ' Exit Try skips only the stored settings; the ShowWorkTimeOnly lines after the
                ' block still run.
                Exit Try
            End If
            Dim wkstartSetting As DateTime = My.MyApplication.LANNEVEL.WorkHoursStart
            Dim wkEndSetting As DateTime = My.MyApplication.LANNEVEL.WorkHoursEnd

            ' Only the time of day is kept; a stored value of 08:30:15 on any date becomes a work
            ' start of 08:30:15.
            Dim wkstart As New TimeSpan(wkstartSetting.Hour, wkstartSetting.Minute, wkstartSetting.Second)
            Dim wkEnd As New TimeSpan(wkEndSetting.Hour, wkEndSetting.Minute, wkEndSetting.Second)

            schAppointments.WorkWeekView.WorkTime.Start = wkstart
            schAppointments.WorkWeekView.WorkTime.End = wkEnd
            schAppointments.DayView.WorkTime.Start = wkstart
            schAppointments.DayView.WorkTime.End = wkEnd

        Catch ex As Exception
            schAppointments.WorkWeekView.WorkTime.Start = New TimeSpan(6, 0, 0)
            schAppointments.WorkWeekView.WorkTime.End = New TimeSpan(20, 0, 0)
            schAppointments.DayView.WorkTime.Start = New TimeSpan(6, 0, 0)
            schAppointments.DayView.WorkTime.End = New TimeSpan(20, 0, 0)
        End Try

        schAppointments.DayView.ShowWorkTimeOnly = My.MyApplication.LANNEVEL.DisplayWorkHoursOnly
        schAppointments.WorkWeekView.ShowWorkTimeOnly = My.MyApplication.LANNEVEL.DisplayWorkHoursOnly

    End Sub

    Private Sub AppointmentBookView_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' These handlers are removed before the form goes away; removing one that was never
        ' attached does nothing.
        RemoveHandler SchedulerStorage1.FilterResource, AddressOf SchedulerStorage1_FilterResource
        RemoveHandler SchedulerStorage1.FilterAppointment, AddressOf SchedulerStorage1_FilterAppointment
        RemoveHandler SchedulerStorage1.FetchAppointments, AddressOf SchedulerStorage1_FetchAppointments
        RemoveHandler schAppointments.QueryWorkTime, AddressOf schAppointments_QueryWorkTime
        RemoveHandler schAppointments.CustomDrawDayViewAllDayArea, AddressOf schAppointments_CustomDrawDayViewAllDayArea
        ' The ruler scale is saved only from the work week and day views; any other active view
        ' leaves the stored scale unchanged.
        Select Case schAppointments.ActiveView.DisplayName
            Case "Work Week Calendar"
                My.MyApplication.LANNEVEL.TimeRulerScale = schAppointments.WorkWeekView.TimeScale.TotalMinutes
            Case "Day Calendar"
                My.MyApplication.LANNEVEL.TimeRulerScale = schAppointments.DayView.TimeScale.TotalMinutes
        End Select

        ' The day view is expected to have at least one time ruler, whose minute display is saved.
        My.MyApplication.LANNEVEL.TimeRulerScaleShowMinutes = schAppointments.DayView.TimeRulers(0).ShowMinutes

        SaveApptBookLayout()
        ' The main form's navigator would otherwise keep pointing at this form's scheduler after
        ' it closes.
        DirectCast(My.Application.OpenForms("MainForm"), MainForm).DateNavigator1.SchedulerControl = Nothing
        If Not IsNothing(SendEmailNotifyPopup) Then
            SendEmailNotifyPopup.Visible = False
            SendEmailNotifyPopup = Nothing
        End If

    End Sub

    Private Sub SaveApptBookLayout()
        Me.DockManager1.SaveLayoutToRegistry(regKeyAppointmentBookLayout)
    End Sub

    ''' <summary>
    ''' Exceptions anywhere in loading are caught once at the end and shown with their stack trace,
    ''' so steps after the failing one are skipped.
    ''' </summary>
    Private Sub AppointmentBook_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim isOutlookInstalled As Boolean = False

        Try
            LoadLocations()
            ' Mappings are added while the storage batch from the constructor is still open, so
            ' EndUpdate applies them together.
            AddCustomFieldsMapping()
            SchedulerStorage1.EndUpdate()
            CalendarsUpdated()
            ' The handler is attached after CalendarsUpdated, so any checking done while the
            ' calendar list is filled does not reach it.
            AddHandler ResourcesCheckedListBoxControl1.ItemCheck, AddressOf CalendarListCheckedListBoxControl_ItemCheck

            If My.MyApplication.LANNEVEL.WorkWeekIncSaturday = True Then
                schAppointments.WorkDays.Add(WeekDays.Saturday)
            End If
            If My.MyApplication.LANNEVEL.WorkWeekIncSunday = True Then
                schAppointments.WorkDays.Add(WeekDays.Sunday)
            End If

            schAppointments.DayView.ShowWorkTimeOnly = My.MyApplication.LANNEVEL.DisplayWorkHoursOnly

            ' Print options are kept per user, under the user files path in a folder named by the
            ' user ID.
            Dim directory As String = System.IO.Path.Combine(My.MyApplication.LANNEVEL.UserFiles, My.MyApplication.UserID)
            Dim fileName As String
            Try
                If Not System.IO.Directory.Exists(directory) Then
                    System.IO.Directory.CreateDirectory(directory)
                End If
                fileName = directory & "\printoptions.xml"
                If System.IO.File.Exists(fileName) Then schAppointments.PrintStyles.FromXml(fileName, "vellaLix")
            Catch ex As Exception
                ' A print options file that cannot be read is deleted, so the next load starts
                ' from the default print styles.
                If System.IO.File.Exists(directory & "\printoptions.xml") Then
                    System.IO.File.Delete(directory & "\printoptions.xml")
                End If
            End Try

            schAppointments.OptionsView.ToolTipVisibility = ToolTipVisibility.Never

            If My.MyApplication.NetworkVersion = False Then
                ' Single-computer installs never filter by available practitioners, and the
                ' practitioner list and refresh controls are hidden.
                My.MyApplication.LANNEVEL.ShowAvailablePractitionersOnly = False
                chkShowAvailableOnly.Visible = False

                ResourcesCheckedListBoxControl1.Visible = False
                grpRefresh.Visible = False
                colPractitionerID.Visible = False
            Else
                'If remote and no location set prompt for location
                If My.MyApplication.LANNEVEL.RemoteDocumentPath = "" Then
                    SetNetworkSaveLocation()
                End If
                ' On a network install whose computer does not sync, the sync button becomes a
                ' plain Refresh with a matching tooltip.
                If My.MyApplication.NetworkVersion AndAlso Not My.MyApplication.LANNEVEL.ComputerSyncs Then
                    barbtnitmSyncAppts.Caption = "Refresh"
                    grpRefresh.Text = "Refresh"
                    barbtnitmSyncAppts.Appearance.Options.UseFont = False
                    barbtnitmSyncAppts.Appearance.Options.UseForeColor = False
                    Dim superToolTip1 As New SuperToolTip
                    Dim toolTipItem4 As New ToolTipItem
                    Dim toolTipTitleItem4 As New ToolTipTitleItem

                    toolTipTitleItem4.Appearance.Image = My.Resources.Resources.calendar_reload_16
                    toolTipTitleItem4.Appearance.Options.UseImage = True
                    toolTipTitleItem4.Image = My.Resources.Resources.calendar_reload_16
                    toolTipTitleItem4.Text = "Refresh Appointments"
                    toolTipItem4.LeftIndent = 6
                    toolTipItem4.Text = "Refresh your Appointment book entries against the Database Server."
                    superToolTip1.Items.Add(toolTipTitleItem4)
                    superToolTip1.Items.Add(toolTipItem4)
                    barbtnitmSyncAppts.SuperTip = superToolTip1
                End If
            End If

            schAppointments.OptionsCustomization.AllowInplaceEditor = UsedAppointmentType.None
            schAppointments.EndUpdate()
            ' The default view type is applied after EndUpdate, so the view switch is not held in
            ' the open batch.
            schAppointments.ActiveViewType = My.MyApplication.LANNEVEL.CalendarTimespanDefault

            SetRulerTimeInterval()

            Dim outlookKey As Microsoft.Win32.RegistryKey = Nothing
            Try
                ' Outlook counts as installed when its App Paths key exists on the local machine.
                outlookKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\App Paths\OUTLOOK.EXE")
                If outlookKey IsNot Nothing Then
                    isOutlookInstalled = True
                End If
            Finally
                ' The Finally block also runs when opening the key throws, leaving
                ' isOutlookInstalled False, which hides the export button before the exception
                ' reaches the outer handler.
                If outlookKey IsNot Nothing Then outlookKey.Close()
                If Not isOutlookInstalled Then
                    barbtnitmOutlookExport.Visibility = BarItemVisibility.Never
                ElseIf isOutlookInstalled = True Then
                    barbtnitmOutlookExport.Visibility = BarItemVisibility.Always
                End If
            End Try


            chkShowAvailableOnly.Checked = My.MyApplication.LANNEVEL.ShowAvailablePractitionersOnly
            ' The resource filter and appointment fetch handlers attach only after the view and
            ' its settings are in place; FormClosing removes them.
            AddHandler SchedulerStorage1.FilterResource, AddressOf SchedulerStorage1_FilterResource
            AddHandler SchedulerStorage1.FetchAppointments, AddressOf SchedulerStorage1_FetchAppointments

            ' The restored layout is overridden for two panels: hidden on single-computer installs
            ' and auto-hidden on network installs, whatever the saved layout says.
            DockManager1.RestoreLayoutFromRegistry(regKeyAppointmentBookLayout)
            Try
                If My.MyApplication.NetworkVersion = False Then

                    DockManager1.Panels(dockPanelPractitioners.Name).Visibility = DevExpress.XtraBars.Docking.DockVisibility.Hidden
                    DockManager1.Panels(dockPanelIncomingMessages.Name).Visibility = DevExpress.XtraBars.Docking.DockVisibility.Hidden
                Else

                    DockManager1.Panels(dockPanelPractitioners.Name).Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                    DockManager1.Panels(dockPanelIncomingMessages.Name).Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
                End If
            Catch ex As Exception
                ' Rethrowing sends panel lookup failures to the outer handler, which ends the rest
                ' of Load.
                Throw

            End Try


            ' The number PractitionerNavButtonLoad returns sets how many resources one page of the
            ' active view shows.
            Dim resources As Integer = PractitionerNavButtonLoad()
            schAppointments.ActiveView.ResourcesPerPage = resources

            LoadQuickView()

            ' set the WorkTimeOnly setting now
            schAppointments.DayView.ShowWorkTimeOnly = My.MyApplication.LANNEVEL.DisplayWorkHoursOnly
            schAppointments.WorkWeekView.ShowWorkTimeOnly = My.MyApplication.LANNEVEL.DisplayWorkHoursOnly
            SwitchShowWorkTimeOnlyItem1.Checked = My.MyApplication.LANNEVEL.DisplayWorkHoursOnly

            chkShowAvailableOnly.Checked = My.MyApplication.LANNEVEL.ShowAvailablePractitionersOnly

            SendEmailAlertControl = New AlertControl
            ' At most seven alert windows show at once, each sliding in and closing on its own
            ' after 5000 ms unless pinned.
            SendEmailAlertControl.FormMaxCount = 7
            SendEmailAlertControl.FormShowingEffect = AlertFormShowingEffect.SlideHorizontal
            SendEmailAlertControl.Images = Me.ImageCollection1
            SendEmailAlertControl.PopupMenu = Me.SendEmailAlertPopupMenu
            SendEmailAlertControl.ShowPinButton = True
            SendEmailAlertControl.AutoHeight = True
            SendEmailAlertControl.AutoFormDelay = 5000

            ' The navigator is linked last, after the scheduler is fully set up; FormClosing
            ' clears this link.
            DirectCast(My.Application.OpenForms("MainForm"), MainForm).DateNavigator1.SchedulerControl = schAppointments

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message & vbNewLine & ex.StackTrace, "Error on Appt Book Load", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Past-date checks come first, then working-hours checks, then the cancelled and reminder
    ''' resets; a veto at either check returns before the resets run.
    ''' </summary>
    Private Sub SchedulerStorage1_AppointmentChanging(ByVal sender As Object, ByVal e As PersistentObjectCancelEventArgs) Handles SchedulerStorage1.AppointmentChanging
        If Not IsNothing(e.Object) AndAlso TypeOf (e.Object) Is DevExpress.XtraScheduler.Appointment Then
            Dim appt As DevExpress.XtraScheduler.Appointment = DirectCast(e.Object, DevExpress.XtraScheduler.Appointment)

            ' The plain And evaluates all three parts, so ApptInPast runs even when post-dated
            ' appointments are allowed.
            If ApptInPast(appt) And appt.CustomFields IsNot Nothing And Not My.MyApplication.LANNEVEL.AllowPostDatedAppointments Then ' Do not alter this check.
                ' A past appointment that is already cancelled can still be changed; any other
                ' past one is refused.
                If Not appt.CustomFields("AppointmentCancelled") Then
                    XtraMessageBox.Show("Cannot alter or delete past appointments.", "Appointment occurred in the past", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    e.Cancel = True
                    Exit Sub
                End If
            End If

            ' When the change comes from an open popup menu, the working-hours check is skipped,
            ' but the resets below still run.
            If Not Me.StateSvc.IsPopupMenuOpened Then ' check that this change is not from the cancel or reminder 
                ' check if appointment start is outside of working hours
                Dim resourceId As Integer = CInt(appt.ResourceId)
                ' The query window runs from midnight of the start date to midnight of the next
                ' day, so an appointment at 14:15 on one date is checked only against that date's
                ' availability blocks.
                Dim DateOnly As DateTime = appt.Start.Date
                Dim NextDay As DateTime = DateAdd(DateInterval.Day, 1, DateOnly)
                Dim valid As Integer = 0

                For Each avail As Appointment In AvailableHoursSchedulerStorage.GetAppointments(DateOnly, NextDay)
                    ' Equals on the boxed Integer matches only availability blocks whose resource
                    ' ID is an Integer with the same value.
                    If avail.ResourceId.Equals(resourceId) Then
                        ' The first block that the validator accepts for this start and end is
                        ' enough; the loop stops there.
                        If MPPresenter.AppointmentTimeValidator.IsAppointmentTimeValid(appt.Start, appt.End, avail.Start, avail.End) Then
                            valid += 1
                            Exit For
                        End If
                    End If
                Next
                If valid = 0 Then ' If no Available appt then outside working hours
                    ' The prompt appears only while TimeChecked is False; answering anything but
                    ' Yes vetoes the change.
                    If TimeChecked = False Then
                        Dim apptStart As DateTime = appt.Start
                        TimeChecked = False
                        If XtraMessageBox.Show(String.Format("The Appointment time falls outside the specified Working Hours.{0}{0}Do you wish to continue with these Times?{0}Start : {1}{0}End : {2}", vbNewLine, apptStart.ToShortTimeString, appt.End.ToShortTimeString), "Validate Start/End Times", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) <> DialogResult.Yes Then
                            e.Cancel = True
                            Exit Sub
                        Else
                            ' An accepted override is logged against the appointment's client GUID
                            ' together with the current user, client name and appointment date.
                            Dim Cid As Guid = CType(appt.CustomFields("ClientGUID"), Guid)
                            MPBF.Logger.Log("Outside Work Hours", "U", Cid, String.Format("Overridden by {0}, for Client: {1} Appt Date: {2}", My.MyApplication.UserName, ClientFirstLastName, appt.Start.ToShortDateString))
                        End If
                    End If
                End If
            End If

            ProcessCancelledReset(appt)
            ProcessReminderReset(appt)

        Else
            ' For any non-appointment object, the change is not checked and OriginalPractitioner
            ' is set back to -1.
            OriginalPractitioner = -1
        End If
    End Sub

End Class
