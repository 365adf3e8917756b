' Keeps the appointment book's scheduler filled and drawn, and runs the waiting-list and
' availability panels beside it. ReloadAppointments passes through ReloadAppointmentsDirect to
' ManualUpdateAppointments, then asks the presenters for the waiting list, notes and practitioner
' schedules. SchedulerStorage1_FetchAppointments widens the cached _lastFetchedInterval and
' reloads only when the scheduler asks for dates outside it. The schedules end up in
' AvailableHoursSchedulerStorage, which QueryWorkTime reads to shade each practitioner's working
' hours. The ReloadInProgress flag, the cached interval and the client and date fields read by the
' FindAppointment predicate are shared between these methods.
Imports vellaLix.Data
Imports vellaLix.MPPresenter
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.iCalendar
Imports DevExpress.XtraScheduler.Services
Imports DevExpress.XtraScheduler.Drawing
Imports DevExpress.XtraReports.UI
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Xpo
Imports vellaLix.MPBF
Imports System.IO
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraBars

Partial Public Class AppointmentBookView : Inherits DevExpress.XtraBars.Ribbon.RibbonForm : Implements IAppointmentBook, IAppointmentsReminders, IPractitionerSchedule

    Private Sub SchedulerStorage1_AppointmentCollectionAutoReloading(ByVal sender As Object, _
        ByVal e As DevExpress.XtraScheduler.CancelListChangedEventArgs) _
        Handles SchedulerStorage1.AppointmentCollectionAutoReloading

        ' Auto-reloads are cancelled for item moves, for the three property-descriptor (schema)
        ' changes, and whenever the scheduler state disallows a data refresh. Item additions,
        ' deletions and changes still reload when a refresh is allowed.
        If e.ListChangedType = System.ComponentModel.ListChangedType.ItemMoved _
        Or e.ListChangedType = System.ComponentModel.ListChangedType.PropertyDescriptorAdded _
        Or e.ListChangedType = System.ComponentModel.ListChangedType.PropertyDescriptorChanged _
        Or e.ListChangedType = System.ComponentModel.ListChangedType.PropertyDescriptorDeleted _
        Or Me.schAppointments.Services.SchedulerState.IsDataRefreshAllowed = False Then
            e.Cancel = True
            Exit Sub
        End If

    End Sub

    Private Sub mnuItmOpenAppointment_Click(ByVal sender As System.Object, _
                                            ByVal e As System.EventArgs) Handles mnuItmOpenAppointment.Click
        ' _aptSelected is set elsewhere, so with no appointment under the menu nothing opens.
        If Not IsNothing(_aptSelected) Then schAppointments.ShowEditAppointmentForm(_aptSelected)
    End Sub

    Public Sub ReloadAppointments()
        ReloadAppointmentsDirect()
    End Sub


    ''' <summary>
    ''' Runs one full refresh at a time, showing a wait dialog and a status-bar message while
    ''' ManualUpdateAppointments reloads the storage.
    ''' </summary>
    Public Sub ReloadAppointmentsDirect()

        ' The flag stops re-entry, because the DoEvents calls below pump messages, and those
        ' messages can start another reload before this one ends.
        If ReloadInProgress Then Exit Sub
        ReloadInProgress = True

        MainForm.ShowNewWaitDialog("Refreshing Appointment Book...")
        Dim objState As ISchedulerStateService = Me.StateSvc

        Dim batchID As Guid
        ' When the scheduler forbids a data refresh, only the view layout is redrawn. This branch
        ' must clear the flag and hide the dialog itself, because it exits before the Try/Finally
        ' that does so otherwise.
        If objState.IsDataRefreshAllowed = False Then
            CType(My.Application.OpenForms("MainForm"), MainForm).statBarLeft.Caption = "Refreshing Appointment Book..."
            schAppointments.ActiveView.LayoutChanged()
            ReloadInProgress = False
            MainForm.HideNewWaitDialog()
            CType(My.Application.OpenForms("MainForm"), MainForm).statBarLeft.Caption = "Ready..."

            Exit Sub
        End If

        objState = Nothing

        Try

            CType(My.Application.OpenForms("MainForm"), MainForm).statBarLeft.Caption = "Refreshing Appointment Book..."
            ' DoEvents lets the status caption repaint before the blocking reload starts.
            System.Windows.Forms.Application.DoEvents()

            ManualUpdateAppointments(False)


            CType(My.Application.OpenForms("MainForm"), MainForm).SetAppointmentsLastUpdated()

            'Added for mobile updates 4.2.1
            CheckForNewAppointments()

            CType(My.Application.OpenForms("MainForm"), MainForm).statBarLeft.Caption = "Ready..."
            System.Windows.Forms.Application.DoEvents()
            ReloadInProgress = False

        Catch ex As Exception
            ' The flag is cleared here too, so one failed reload does not block every later one.
            Logger.Log("ApptReload", "R", batchID, $"{ex.Message} {ex.StackTrace}")
            ReloadInProgress = False
        Finally
            ' The wait dialog is hidden on both the success and the failure path.
            MainForm.HideNewWaitDialog()
        End Try

        ' These presenter calls run after the Try whether the reload succeeded or failed. They are
        ' skipped only by the early exits above.
        presenter.GetWaitingList()
        presenter.GetNotes()
        presenterPractitionerSchedule.GetSchedules()

    End Sub


    Property lastFetchedInterval() As TimeInterval Implements IAppointmentBook.lastFetchedInterval
        Get
            Return _lastFetchedInterval
        End Get
        Set(ByVal value As TimeInterval)
            _lastFetchedInterval = value
        End Set
    End Property

    ''' <summary>
    ''' The handler is attached with AddHandler rather than Handles. It keeps _lastFetchedInterval
    ''' as the span already loaded and reloads only when the requested interval falls outside it.
    ''' </summary>
    Private Sub SchedulerStorage1_FetchAppointments(sender As Object, e As DevExpress.XtraScheduler.TimeIntervalEventArgs)
        ' Nothing is fetched before the presenter exists, or for intervals starting in year 1 or
        ' year 1900.
        If presenter Is Nothing OrElse e.Interval.Start.Year = 1900 OrElse e.Interval.Start.Year = 1 Then
            Return
        End If

        ' The handler detaches itself so that ManualUpdateAppointments, which reloads the storage,
        ' cannot raise this event again mid-fetch. The Finally always reattaches it.
        RemoveHandler SchedulerStorage1.FetchAppointments, New DevExpress.XtraScheduler.FetchAppointmentsEventHandler(AddressOf Me.SchedulerStorage1_FetchAppointments)
        Try
            Dim refetchNeeded As Boolean = False
            Dim needFetchStart As DateTime = e.Interval.Start
            Dim needFetchEnd As DateTime = e.Interval.End

            If _lastFetchedInterval Is Nothing Then
                ' The first fetch is padded to one month before and two months after the view. A
                ' view of day 10 to day 17 of one month loads from day 10 of the previous month to
                ' day 17 two months later.
                _lastFetchedInterval = New DevExpress.XtraScheduler.TimeInterval(DateAdd(DateInterval.Month, -1, e.Interval.Start), DateAdd(DateInterval.Month, 2, e.Interval.End))
                refetchNeeded = True
            End If

            ' needFetchStart/End become the hull of the cached span and the request. For example,
            ' with a cached span of day 10 of month 2 to day 17 of month 5 and a request for days
            ' 5 to 12 of month 1, the start is earlier, so a refetch happens and the new span runs
            ' from day 5 of month 1 to day 17 of month 5.
            If _lastFetchedInterval.Start <= needFetchStart Then
                ' A cached start equal to the default DateTime is not copied, so the requested
                ' start is kept.
                If _lastFetchedInterval.Start <> Nothing Then
                    needFetchStart = _lastFetchedInterval.Start
                End If
            Else
                refetchNeeded = True
            End If

            If _lastFetchedInterval.End >= needFetchEnd Then
                needFetchEnd = _lastFetchedInterval.End
            Else
                refetchNeeded = True
            End If

            ' On the first call the hull equals the padded interval. On later calls a reload
            ' happens only if either end moved.
            If refetchNeeded Then
                _lastFetchedInterval = New DevExpress.XtraScheduler.TimeInterval(needFetchStart, needFetchEnd)
                ManualUpdateAppointments(False)
            End If

        Finally
            AddHandler SchedulerStorage1.FetchAppointments, New DevExpress.XtraScheduler.FetchAppointmentsEventHandler(AddressOf Me.SchedulerStorage1_FetchAppointments)
        End Try
    End Sub

    ''' <summary>
    ''' Cancelled appointments get a rounded rectangle in _cancelledColor. All other appointments
    ''' fall through to the default drawing.
    ''' </summary>
    Private Sub schAppointments_CustomDrawAppointmentBackground(ByVal sender As Object, ByVal e As DevExpress.XtraScheduler.CustomDrawObjectEventArgs) Handles schAppointments.CustomDrawAppointmentBackground
        If e.ObjectInfo Is Nothing Then Exit Sub
        Dim view As AppointmentViewInfo = DirectCast(e.ObjectInfo, AppointmentViewInfo)
        ' An appointment disposed by a concurrent reload throws when its CustomFields are read, so
        ' drawing is skipped.
        Try
            If view.Appointment.CustomFields Is Nothing Then Exit Sub
        Catch ex As ObjectDisposedException
            Exit Sub
        End Try

        ' A Nothing field converts to False, so such appointments draw normally.
        If CBool(view.Appointment.CustomFields("AppointmentCancelled")) = True Then
            'Create a Rectangle for the Drawing work
            Dim aptRect As Rectangle = e.Bounds
            ' The fill is inset by 2 pixels on every side: a 100x40 box at (0,0) becomes 96x36 at
            ' (2,2).
            aptRect.Inflate(-2, -2)

            'The brush comes from the Cache class so that it is disposed correctly
            Dim brush As Brush = e.Cache.GetSolidBrush(_cancelledColor)

            FillRoundedRect(e.Graphics, brush, aptRect, 5)

            ' Setting Handled suppresses the default background, so only the rounded fill shows.
            e.Handled = True
        End If


    End Sub

    Private Sub FillRoundedRect(ByVal gr As Graphics, ByVal br As Brush, ByVal r As Rectangle, ByVal roundRadius As Integer)
        ' The path is converted to a Region for FillRegion. Both objects are disposed when the
        ' fill ends.
        Using gp As Drawing2D.GraphicsPath = CreateRoundedRectPath(r, roundRadius), path As New Region(gp)
            gr.FillRegion(br, path)
        End Using
    End Sub

    ''' <summary>
    ''' Builds the outline clockwise from the top edge, using corner arcs of diameter 2*radius.
    ''' GraphicsPath joins each segment to the previous one. For r=(0,0,96,36) and radius 5: the top
    ''' line runs x=5..86, arc box (86,0,10,10), right line y=5..26, arc (86,26,10,10), bottom line
    ''' x=86..5, arc (0,26,10,10), left line y=26..5, arc (0,0,10,10).
    ''' </summary>
    Public Shared Function CreateRoundedRectPath(ByVal r As Rectangle, ByVal radius As Integer) As Drawing2D.GraphicsPath
        Dim path As New Drawing2D.GraphicsPath()
        path.AddLine(r.Left + radius, r.Top, r.Left + r.Width - (radius * 2), r.Top)
        path.AddArc(r.Left + r.Width - (radius * 2), r.Top, radius * 2, radius * 2, 270, 90)
        path.AddLine(r.Left + r.Width, r.Top + radius, r.Left + r.Width, r.Top + r.Height - (radius * 2))
        path.AddArc(r.Left + r.Width - (radius * 2), r.Top + r.Height - (radius * 2), radius * 2, radius * 2, 0, 90)
        path.AddLine(r.Left + r.Width - (radius * 2), r.Top + r.Height, r.Left + radius, r.Top + r.Height)
        path.AddArc(r.Left, r.Top + r.Height - (radius * 2), radius * 2, radius * 2, 90, 90)
        path.AddLine(r.Left, r.Top + r.Height - (radius * 2), r.Left, r.Top + radius)
        path.AddArc(r.Left, r.Top, radius * 2, radius * 2, 180, 90)
        path.CloseFigure()
        Return path
    End Function

    ''' <summary>
    ''' Moves the view to a client's appointment on a given day and selects it, optionally opening
    ''' its edit form. The client and date are stored in fields because the List.Find predicate
    ''' FindAppointment takes only the appointment.
    ''' </summary>
    Public Sub FindSelectedAppointment(ByVal ClientGUID As System.Guid, _
                                       ByVal AppointmentDate As DateTime, _
                                       ByVal CreateInvoice As Boolean, _
                                       Optional ByVal OpenApt As Boolean = False)

        Dim apt As Appointment
        tmpClientGUIDToFind = ClientGUID
        tmpAppointmentDate = AppointmentDate
        Dim appts As AppointmentBaseCollection
        Dim StartDateEnsureValid As New Date
        Dim EndDateEnsureValid As New Date

        StartDateEnsureValid = DateAdd(DateInterval.Day, -1, AppointmentDate)
        EndDateEnsureValid = DateAdd(DateInterval.Day, 1, AppointmentDate)
        Dim viewIntervalToGoto As New TimeInterval()
        viewIntervalToGoto.Start = AppointmentDate.Date
        viewIntervalToGoto.End = AppointmentDate.Date

        ' Storage is queried from midnight the day before to midnight the day after. For day D at
        ' 14:30, the window is D-1 00:00 to D+1 00:00.
        appts = SchedulerStorage1.GetAppointments(New DateTime(StartDateEnsureValid.Year, StartDateEnsureValid.Month, StartDateEnsureValid.Day), New DateTime(EndDateEnsureValid.Year, EndDateEnsureValid.Month, EndDateEnsureValid.Day))
        Dim view = Me.schAppointments.ActiveView
        ' The view goes to the appointment's day; start and end are both that date at midnight.
        view.GotoTimeInterval(viewIntervalToGoto)

        ' Find returns the first matching item, or Nothing, in which case the selection is left
        ' unchanged.
        apt = SchedulerStorage1.Appointments.Items.Find(AddressOf FindAppointment)

        If Not apt Is Nothing Then
            Me.schAppointments.SelectedAppointments.Clear()
            Me.schAppointments.ActiveView.SelectAppointment(apt)
            ' The form's ClientGUID is updated only when a match was found.
            Me.ClientGUID = ClientGUID
            If OpenApt Then
                schAppointments.ShowEditAppointmentForm(apt)
            End If
        End If

    End Sub

    Private Function FindAppointment(ByVal apt As Appointment) As Boolean
        Dim blnReturn As Boolean = False

        ' Only the date part of the start is compared, so any time on the target day matches.
        If CType(apt.CustomFields("ClientGUID"), System.Guid) = tmpClientGUIDToFind AndAlso _
             apt.Start.Date = tmpAppointmentDate.Date Then

            blnReturn = True
        Else
            blnReturn = False
        End If

        Return blnReturn
    End Function

    Private Sub barbtnitmOutlookExport_ItemClick(ByVal sender As System.Object, _
                                                 ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmOutlookExport.ItemClick

        Dim objOLSync As New MPPresenter.OutlookSynchroniser

        Dim strOutlookCalendarPath As String = My.MyApplication.LANNEVEL.OutlookCalendarPath

        ' Export is refused until an Outlook calendar path is configured.
        If IsDBNull(strOutlookCalendarPath) OrElse strOutlookCalendarPath = String.Empty Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Please select your Outlook Calendar in Options > Outlook before Exporting to Outlook.", "Outlook calendar not selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim apptsUpdated As Integer

        Dim objCursor As Cursor = Cursor.Current

        Dim answer As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(String.Format("You are about to Export your Appointments to Outlook.  This process will take considerable time the first time it is run - Please be patient.{0}{0}Do you wish to continue?", Environment.NewLine), "Export to Outlook", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If answer = System.Windows.Forms.DialogResult.No Then Exit Sub

        Try
            Cursor.Current = Cursors.WaitCursor
            ' ExportUpdate exports appointments within the configured days before and after, and
            ' returns how many it updated.
            apptsUpdated = objOLSync.ExportUpdate(SchedulerStorage1, My.MyApplication.UserID, _
                                              strOutlookCalendarPath, My.MyApplication.LANNEVEL.OutlookSyncDaysBefore, My.MyApplication.LANNEVEL.OutlookSyncDaysAfter)

            ' The appointment book reloads from the presenter only when the export changed
            ' something.
            If apptsUpdated > 0 Then presenter.GetAppointments()
            DevExpress.XtraEditors.XtraMessageBox.Show(String.Format("Export completed - {0} Appointments updated", apptsUpdated), "Export to Outlook", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
        Finally
            ' The cursor is restored on every path, including exceptions.
            Cursor.Current = objCursor
        End Try

    End Sub

    '2.895.2 
    Public ReadOnly Property StateSvc() As ISchedulerStateService
        Get
            ' The state service is looked up from the scheduler once and cached for later calls.
            If _statesvc Is Nothing Then
                _statesvc = Me.schAppointments.GetService(GetType(ISchedulerStateService))
            End If
            Return _statesvc
        End Get
    End Property

    Public Sub CheckForNewAppointments() Implements IAppointmentBook.CheckForNewAppointments
        CType(My.Application.OpenForms("MainForm"), MainForm).CheckForNewAppointments()
    End Sub


    Private Sub mnuItmDailyApptList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuItmDailyApptList.Click
        ' The daily report needs both a selected date and a practitioner, both set elsewhere.
        If IsNothing(_apptDayPrintSelectedDate) Then Exit Sub

        If _apptDayPrintPractitionerid = Nothing Then Exit Sub

        ' Formatting then converting with CDate drops the time of day from the selected date.
        Dim rpt = New ApptBook_DailyReport(CDate(Format(_apptDayPrintSelectedDate, "yyyy-MM-dd")), _
                                           _apptDayPrintPractitionerid, _apptDayPractitionerName, _
                                           Me.SchedulerStorage1)

        ' A per-user layout at UserFiles\UserID\ApptBook_DailyReport.repx replaces the built-in
        ' report layout when that file exists.
        Dim strReportUserTemplate As String = IO.Path.Combine(String.Format("{0}\{1}", My.MyApplication.LANNEVEL.UserFiles, _
                                                                            My.MyApplication.UserID), "ApptBook_DailyReport.repx")
        If My.Computer.FileSystem.FileExists(strReportUserTemplate) Then rpt.LoadLayout(strReportUserTemplate)
        ' The parameters are set after LoadLayout, so they apply whichever layout is in use.
        rpt.Parameters("AppointmentDate").Value = Format(_apptDayPrintSelectedDate, "yyyy-MM-dd")
        rpt.Parameters("PractitionerID").Value = _apptDayPrintPractitionerid
        rpt.Parameters("PractitionerName").Value = _apptDayPractitionerName
        rpt.CreateDocument()
        rpt.ShowRibbonPreview()

    End Sub

    Public ReadOnly Property CountryCode As String Implements MPPresenter.IAppointmentBook.CountryCode, MPPresenter.IAppointmentsReminders.CountryCode
        Get
            Return SMSHelper.CountryID
        End Get
    End Property

    Public ReadOnly Property SMSHelper As ISMSHelper Implements MPPresenter.IAppointmentBook.SMSHelper, MPPresenter.IAppointmentsReminders.SMSHelper
        Get
            ' When _smsHelper is not set, each access returns a new SMSHelper that is not stored.
            If IsNothing(_smsHelper) Then
                Return New SMSHelper
            Else
                Return _smsHelper
            End If
        End Get
    End Property

    Property WaitingList() As XPCollection(Of vellaLix.Data.WaitingList) Implements IAppointmentBook.WaitingList
        Get
            Return _waitingList
        End Get
        Set(ByVal value As XPCollection(Of vellaLix.Data.WaitingList))
            _waitingList = value
            ' Assigning the collection rebinds the waiting-list grid immediately.
            grdWaitList.DataSource = _waitingList
        End Set
    End Property

    Property ScheduleList() As XPCollection(Of vellaLix.Data.PractitionerSchedule) Implements IAppointmentBook.ScheduleList, IPractitionerSchedule.ScheduleList
        Get
            Return _scheduleList
        End Get
        Set(ByVal value As XPCollection(Of vellaLix.Data.PractitionerSchedule))
            _scheduleList = value
            ' The availability storage is what QueryWorkTime reads to mark working hours.
            Me.AvailableHoursSchedulerStorage.Appointments.DataSource = _scheduleList
        End Set
    End Property

    ''' <summary>
    ''' A new waiting-list row gets its ID and today's date as its added date before the user edits
    ''' it.
    ''' </summary>
    Private Sub gvWaitList_InitNewRow(sender As Object, e As DevExpress.XtraGrid.Views.Grid.InitNewRowEventArgs) Handles gvWaitList.InitNewRow
        gvWaitList.SetFocusedRowCellValue(colID, New Guid)
        gvWaitList.SetFocusedRowCellValue(colDateAdded, Today)
    End Sub

    Private Sub gvWaitList_KeyDown(sender As Object, e As KeyEventArgs) Handles gvWaitList.KeyDown
        ' The Delete key removes the focused row only after the user confirms with OK. Unlike
        ' btnRemoveClient, no save is made here.
        If e.KeyCode = Keys.Delete Then
            Dim response As DialogResult = XtraMessageBox.Show("Delete Record?", "Confirm Delete", MessageBoxButtons.OKCancel)

            Select Case response

                Case Windows.Forms.DialogResult.OK

                    'delete row on curent form

                    Dim grid As GridView = CType(sender, GridView)
                    grid.DeleteRow(grid.FocusedRowHandle)
                Case Windows.Forms.DialogResult.Cancel

                    Exit Sub

            End Select

        End If
    End Sub

    Private Sub ddCreateAppointment_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles ddCreateAppointment.ButtonClick
        Dim ClientGUID As Guid
        ' Negative row handles, such as the new-item row, are ignored.
        If gvWaitList.FocusedRowHandle >= 0 Then
            ClientGUID = gvWaitList.GetFocusedRowCellValue(colClientGUID)
            Call CreateNewAppointment(ClientGUID, True)
        End If
    End Sub

    Private Sub btnRemoveClient_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles btnRemoveClient.ButtonClick
        ' The row is deleted and the waiting list saved at once, with no confirmation.
        gvWaitList.DeleteRow(gvWaitList.FocusedRowHandle)
        Call presenter.SaveWaitList()
    End Sub

    Private Sub gvWaitList_ShowingEditor(sender As Object, e As CancelEventArgs) Handles gvWaitList.ShowingEditor
        Dim View As GridView = CType(sender, GridView)
        ' The client column can be edited only on the new-item row, so existing entries keep their
        ' client.
        If View.FocusedColumn.Equals(colClientGUID) AndAlso (Not View.IsNewItemRow(View.FocusedRowHandle)) Then
            e.Cancel = True
        End If

        System.Windows.Forms.Application.DoEvents()

    End Sub

    Friend Sub ReloadRedFlagData()
        presenter.LoadRedFlagData()
    End Sub

    Friend Sub ReloadIncompleteTaskData()
        presenter.LoadIncompleteTaskData()
    End Sub

    Public Sub RefreshClients() Implements MPPresenter.IAppointmentsReminders.RefreshClients
        presenterReminders.GetClients()
    End Sub

    Private Sub ddClient_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles ddClient.ButtonClick
        ' Only the button at index 1 reloads the client list.
        If e.Button.Index.Equals(1) Then RefreshClients()
    End Sub

    Private Sub barbtnitmPractitionerAvailability_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barbtnitmPractitionerAvailability.ItemClick
        ' After the modal availability dialog closes, the schedule is reloaded and the scheduler
        ' repainted so new hours show.
        Using frm = New PractitionerSchedule(Me)
            frm.ShowDialog()
        End Using
        UpdateSchedule()
        schAppointments.Refresh()
    End Sub

    Public Sub UpdateSchedule() Implements MPPresenter.IPractitionerSchedule.UpdateSchedule, MPPresenter.IAppointmentBook.UpdateSchedule
        presenterPractitionerSchedule.UpdateSchedule()
    End Sub

    ''' <summary>
    ''' Builds each resource's working hours for a day from the availability appointments that
    ''' belong to that resource.
    ''' </summary>
    Private Sub schAppointments_QueryWorkTime(sender As Object, e As QueryWorkTimeEventArgs) Handles schAppointments.QueryWorkTime
        If Not SchedulerStorage1.Resources Is Nothing Then

            ' Intervals starting on 1900-01-01 are skipped.
            If e.Interval.Start = CDate("1900-1-1") Then Exit Sub

            Dim resourceId As Integer

            Try
                ' Only resources with a numeric Id are looked up, since availability entries are
                ' matched by integer ResourceId.
                If IsNumeric(e.Resource.Id) Then
                    resourceId = CInt(e.Resource.Id)

                    Dim appt As DevExpress.XtraScheduler.Appointment
                    Dim IntervalFirstDay As DateTime = e.Interval.Start.Date
                    Dim LastDay As DateTime = DateAdd(DateInterval.Day, 1, e.Interval.Start.Date)
                    Dim liveSlots As Integer = 0
                    ' Availability entries from midnight of the interval's day to the next
                    ' midnight are scanned.
                    For Each appt In AvailableHoursSchedulerStorage.GetAppointments(IntervalFirstDay, LastDay)
                        If appt.ResourceId.Equals(resourceId) Then
                            Try
                                ' Only the time of day is used: a slot from 09:15 to 17:30 becomes
                                ' 555 to 1050 minutes.
                                e.WorkTimes.Add(New TimeOfDayInterval(TimeSpan.FromMinutes(appt.Start.Hour * 60 + appt.Start.Minute), _
                                                                      TimeSpan.FromMinutes(appt.End.Hour * 60 + appt.End.Minute)))
                                liveSlots += 1
                            Catch ex As Exception

                            End Try

                        End If
                    Next appt
                    ' With no slots for the day, a zero-length 00:00 to 00:00 interval is added so
                    ' WorkTimes is not left empty.
                    If liveSlots = 0 Then e.WorkTimes.Add(New TimeOfDayInterval(TimeSpan.FromHours(0), TimeSpan.FromHours(0)))

                End If

            Catch ex As Exception
                ' Failures are reported with the QWT1 prefix and the stack trace.
                HandledExceptionManager.ReportBug(String.Format("QWT1 - {0}{1}", ex.Message, ex.StackTrace), True)
            End Try
        End If

    End Sub

    Private Sub schAppointments_AllowAppointmentConflicts(sender As Object, e As AppointmentConflictEventArgs) Handles schAppointments.AllowAppointmentConflicts
        ' When conflicting appointments are allowed, every conflict is cleared, so any overlap can
        ' be booked.
        If My.MyApplication.LANNEVEL.AllowConflictingAppointments = True Then
            e.Conflicts.Clear()
        Else
            Dim apptToCheck As Appointment = e.Appointment
            Dim aptsCol As AppointmentBaseCollection = e.Conflicts
            Dim aptsToElimiate As New AppointmentBaseCollection

            For i As Integer = 0 To aptsCol.Count - 1
                Dim apptCancelled As Appointment = aptsCol(i)
                ' Only conflicts whose AppointmentCancelled field equals False are kept, so
                ' cancelled appointments never block a booking. A non-Boolean or Nothing value is
                ' dropped.
                If Object.Equals(apptCancelled.CustomFields("AppointmentCancelled"), False) Then
                    aptsToElimiate.Add(apptCancelled)
                End If
            Next

            ' The conflict list is replaced by the kept subset, and an empty result lets the
            ' booking go ahead.
            e.Conflicts.Clear()
            e.Conflicts.AddRange(aptsToElimiate)

        End If

    End Sub

    ''' <summary>
    ''' These explicit interface members expose the scheduler control and the availability storage
    ''' to the presenter through IAppointmentBook.
    ''' </summary>
    Private ReadOnly Property IAppointmentBook_schAppointments() As SchedulerControl Implements IAppointmentBook.schAppointments
        Get
            Return Me.schAppointments
        End Get
    End Property

    Private ReadOnly Property IAppointmentBook_AvailableHoursSchedulerStorage() As SchedulerStorage Implements IAppointmentBook.AvailableHoursSchedulerStorage
        Get
            Return Me.AvailableHoursSchedulerStorage
        End Get
    End Property

End Class
