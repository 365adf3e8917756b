' Handles the appointment book's context-menu actions, print setup and appointment tooltips, and
' binds practitioners, users and notes to the form's scheduler and grids. Most menu handlers act
' on the selected appointment in _aptSelected, or on the client in ClientGUID. They then reset
' ClientGUID to Nothing, so each action has to find ClientGUID already set for its client. Copies
' and new appointments go through the scheduler storage first and then through the presenter,
' which records a consultation and reminders against the new appointment's GUID. The tooltip code
' builds its text from the appointment's custom fields, one optional status line for each reminder
' channel.
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.Printing
Imports vellaLix.MPPresenter
Imports vellaLix.MPBF
Imports System.IO

Partial Public Class AppointmentBookView
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm
    Implements IAppointmentBook, IAppointmentsReminders, IPractitionerSchedule

#Region " Local Variables "
#End Region

#Region " Initialization"
#End Region

    ''' <summary>
    ''' Handles a copy request from the menu. The dialog opens on the selected appointment's start
    ''' and returns a day interval (Duration) and a count (Occurences); nothing is copied unless the
    ''' dialog returns OK and both are above zero.
    ''' </summary>
    Private Sub CopyAppointment(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'MakeCopy will copy the selected appointment to a date specified by the user. It will check to see if the user wishes to repeat the 
        'appointment and if so add that amount of occurences
        Using AppointmentCopy As New AppointmentCopy(_aptSelected.Start)

            With AppointmentCopy

                Dim _dr As Windows.Forms.DialogResult = AppointmentCopy.ShowDialog

                If _dr = Windows.Forms.DialogResult.OK And .Duration > 0 And .Occurences > 0 Then

                    Dim durationSpan As Long = .Duration

                    ' Each copy is offset from the original, not from the previous copy. With
                    ' Duration 7 and Occurences 3, the copies start 7, 14 and 21 days after the
                    ' selected appointment.
                    For counter As Integer = 1 To .Occurences
                        MainForm.ShowNewWaitDialog(String.Format("Copying Appointment/s... {0} of {1}", counter, .Occurences))

                        ' Each copy is added between its own BeginUpdate/EndUpdate pair, so the
                        ' storage is closed before the GUID is read and the presenter is called
                        ' for that copy.
                        schAppointments.Storage.BeginUpdate()
                        schAppointments.Storage.Appointments.BeginUpdate()

                        Dim apt = _aptSelected.Copy
                        With apt
                            AppointmentGUID = Guid.Empty
                            ' The copy keeps the original's time of day and fields. The flags
                            ' below reset it to a fresh, unconfirmed, unarrived, uninvoiced
                            ' booking, created now by the current user.
                            .Start = _aptSelected.Start.AddDays(durationSpan * counter)
                            .CustomFields("AppointmentConfirmationLetterSent") = False
                            .CustomFields("AppointmentCreated") = Now
                            .CustomFields("AppointmentCreatedBy") = My.MyApplication.UserID
                            .CustomFields("ClientHasArrived") = False
                            .CustomFields("AppointmentCancelled") = False
                            .CustomFields("CancellationReasonGUID") = Nothing
                            .CustomFields("OutlookEntryID") = Nothing
                            .CustomFields("AppointmentInvoiced") = False
                            .StatusId = My.MyApplication.LANNEVEL.StatusIDDefault
                        End With
                        schAppointments.Storage.Appointments.Add(apt)
                        schAppointments.Storage.Appointments.EndUpdate()
                        schAppointments.Storage.EndUpdate()

                        ' The GUID is read only after the copy is in storage. The consultation and
                        ' the reminders are then tied to it, with reminder flags taken from the
                        ' AppointmentReminder settings.
                        Dim aptGUID = GetAppointmentGUID(apt)

                        presenter.AddConsultation(aptGUID)
                        AppointmentBookPresenter.AddAppointmentReminder(aptGUID, AppointmentReminder.AppointmentSMSReminder, AppointmentReminder.AppointmentEmailReminder, AppointmentReminder.AppointmentPhoneReminder)
                        MainForm.HideNewWaitDialog()
                    Next

                End If
            End With
        End Using
        ClientGUID = Nothing
    End Sub

    ''' <summary>
    ''' The menu item's checked state is written straight into the appointment's ClientHasArrived
    ''' field. Only a check, not an uncheck, sends a notice.
    ''' </summary>
    Private Sub ClientHasArrived_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuItmClientHasArrived.Click

        If _aptSelected IsNot Nothing Then
            ' The handler does nothing unless an appointment is selected, has a GUID and has
            ' custom fields.
            If Not _appointmentGUID = Nothing Then
                If _aptSelected.CustomFields Is Nothing Then Exit Sub
                _aptSelected.CustomFields("ClientHasArrived") = mnuItmClientHasArrived.Checked

                If mnuItmClientHasArrived.Checked = True Then

                    ' Sender and recipient are both the appointment's resource, so the
                    ' practitioner is notifying themself.
                    Dim _fromuser As Integer = _aptSelected.ResourceId
                    Dim _touser As Integer = _aptSelected.ResourceId
                    ' {1} appears twice, so the subject is followed by a blank line. For subject
                    ' "J Smith" the note reads "J Smith", an empty line, then "Has arrived".
                    Dim _note As String = String.Format("{0}{1}{1}Has arrived", _aptSelected.Subject, vbCrLf)

                    SendPopup(_fromuser, _touser, _note)

                    ClientGUID = Nothing
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Saves a private note flagged as a popup for ToUserID. It uses its own UnitOfWork on the
    ''' default XPO data layer, so the commit holds only this note.
    ''' </summary>
    Public Sub SendPopup(ByVal FromUserID As Integer, ByVal ToUserID As Integer, ByVal NoteText As String)
        Dim _uow As New DevExpress.Xpo.UnitOfWork(DevExpress.Xpo.XpoDefault.DataLayer)
        Dim _noteSend As New Data.Notes(_uow)

        With _noteSend
            .UserID = FromUserID
            .IsPublic = False
            .SendAsPopup = True
            .SendToUserID = ToUserID
            ' NoteDate holds the day only, while NoteCreated holds the full timestamp.
            .NoteDate = Date.Today
            .NoteCreated = Date.Now
            .NoteText = NoteText
        End With

        _uow.CommitChanges()

    End Sub

    Private Sub GotoClientDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuItmGotoClientDetails.Click
        ' The cursor is saved and restored in Finally, so it returns to its previous shape even if
        ' GotoClient throws.
        Dim currentCursor = Windows.Forms.Cursor.Current
        Try
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor


            GotoClient()


        Finally
            Windows.Forms.Cursor.Current = currentCursor
        End Try
        ClientGUID = Nothing

    End Sub

    Private Sub ShowAllClientAppointments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuItmShowAllClientAppointments.Click

        Dim currentCursor = Windows.Forms.Cursor.Current
        Try
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

            SHowAllClientAppointments()
        Finally
            Windows.Forms.Cursor.Current = currentCursor
        End Try
        ClientGUID = Nothing
    End Sub

    Private Sub SHowAllClientAppointments()

        ' The client comes from the selected appointment's ClientGUID custom field, not from the
        ' form's ClientGUID property.
        Dim xclientGUID = CType(_aptSelected.CustomFields("ClientGUID"), Guid)
        Dim _frm As New ClientAppointmentsView(presenterPractitionerSchedule.Session, xclientGUID.ToString, _aptSelected.Subject)
        _frm.ShowDialog()
        ' OK means the user chose one of the client's appointments. The main form's appointment
        ' book is brought up and moved to that client's appointment on the chosen date.
        If _frm.DialogResult = Windows.Forms.DialogResult.OK Then
            Try

                MainForm.ShowNewWaitDialog("Loading Appointment...")

                CType(My.Application.OpenForms("MainForm"), MainForm).GetAppointmentBook()
                MainForm.ApptBook.FindSelectedAppointment(xclientGUID, _frm.AppointmentDate, False, False)

            Catch ex As Exception
                Throw ex
            Finally
                MainForm.HideNewWaitDialog()
            End Try

        End If
        ' Ignore is a separate result from OK, so a dialog can trigger either the navigate branch
        ' or the reload branch, never both.
        If _frm.DialogResult = Windows.Forms.DialogResult.Ignore Then
            MainForm.ShowNewWaitDialog("Reloading Appointment...")
            CType(My.Application.OpenForms("MainForm"), MainForm).GetAppointmentBook()
            ' The open book is only brought forward there, so it reloads what the dialog deleted here.
            ReloadAppointmentsDirect()
            MainForm.HideNewWaitDialog()
        End If
    End Sub

    ''' <summary>
    ''' Opens the client form as an MDI child of the main form, showing and activating it before the
    ''' details for the selected appointment's client are loaded.
    ''' </summary>
    Private Sub GotoClient()
        If _aptSelected IsNot Nothing Then
            If Not _appointmentGUID = Nothing Then
                ' CustomFields is checked before the ClientGUID field is read, so an appointment
                ' without custom fields opens nothing.
                If _aptSelected.CustomFields Is Nothing Then Exit Sub
                Dim xclientGUID = CType(_aptSelected.CustomFields("ClientGUID"), Guid)
                MainForm.ShowNewWaitDialog("Loading Client Details...")
                Dim _frm = MainForm.GetClientForm
                _frm.MdiParent = CType(My.Application.OpenForms("MainForm"), Form)
                _frm.Show()
                _frm.Activate()
                _frm.LoadClientDetails(xclientGUID, Appointment)
                _frm = Nothing

            End If

        End If
    End Sub

    Private Sub SendClientSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuItmSendClientSMS.Click

        ' The SMS dialog gets the current ClientGUID and name with two empty strings; Using
        ' disposes it when it closes.
        Using _frm As New SMSSingle(ClientGUID, "", "", ClientFirstLastName)
            _frm.ShowDialog()
        End Using
        ClientGUID = Nothing

    End Sub

    Private Sub SendClientEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuItmSendClientEmail.Click
        Dim _uEmail As New uEmail(My.MyApplication.LANNEVEL)
        ' Len returns 0 for both Nothing and an empty string, so either case shows the message.
        ' That path exits before ClientGUID is reset.
        Dim xclientEmailAddress As String = _uEmail.GetEmailAddress(ClientGUID)
        If Len(xclientEmailAddress) = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Client has no Email Address recorded", "No Email Address found", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' The mailto URI is handed to the shell, which opens the default mail program with the
        ' address filled in.
        System.Diagnostics.Process.Start("mailto:" + xclientEmailAddress)
        ClientGUID = Nothing
    End Sub

    ''' <summary>
    ''' One backing field serves both interfaces, so a GUID set through one is what the other reads.
    ''' </summary>
    Public Property AppointmentGUID As System.Guid Implements IAppointmentBook.AppointmentGUID, IAppointmentsReminders.AppointmentGUID
        Get
            Return _appointmentGUID
        End Get
        Set(ByVal value As System.Guid)
            _appointmentGUID = value
        End Set
    End Property


    ''' <summary>
    ''' Print preview follows the active scheduler view. Day, month and week views print the main
    ''' form's date navigator selection instead of the style's default range.
    ''' </summary>
    Private Sub barbtnitmPrintPreview_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmPrintPreview.ItemClick
        Dim _style As SchedulerPrintStyleKind
        Select Case schAppointments.ActiveViewType
            Case SchedulerViewType.Day
                _style = SchedulerPrintStyleKind.Daily
                Dim dailyStyle As DailyPrintStyle = CType(schAppointments.PrintStyles(_style), DailyPrintStyle)
                dailyStyle.UseDefaultRange = False
                dailyStyle.StartRangeDate = CType(My.Application.OpenForms("MainForm"), MainForm).DateNavigator1.SelectionStart
                dailyStyle.EndRangeDate = CType(My.Application.OpenForms("MainForm"), MainForm).DateNavigator1.SelectionEnd

                Dim visibleIntervals = schAppointments.ActiveView.GetVisibleIntervals()
                ' The printed hours match what is on screen. For example, a top row of 08:00 with
                ' 20 visible rows at a 15-minute scale gives an end of 13:00.
                dailyStyle.PrintTime.Start = schAppointments.DayView.TopRowTime
                dailyStyle.PrintTime.End = schAppointments.DayView.TopRowTime + New TimeSpan(schAppointments.DayView.ViewInfo.VisibleRows.Count * schAppointments.DayView.TimeScale.Ticks)
                schAppointments.ShowPrintPreview(dailyStyle)
                Exit Sub

            Case SchedulerViewType.Month
                _style = SchedulerPrintStyleKind.Monthly
                Dim monthlyStyle As MonthlyPrintStyle = CType(schAppointments.PrintStyles(_style), MonthlyPrintStyle)

                monthlyStyle.UseDefaultRange = False
                monthlyStyle.StartRangeDate = CType(My.Application.OpenForms("MainForm"), MainForm).DateNavigator1.SelectionStart
                monthlyStyle.EndRangeDate = CType(My.Application.OpenForms("MainForm"), MainForm).DateNavigator1.SelectionEnd
                schAppointments.ShowPrintPreview(monthlyStyle)
                Exit Sub
            ' Timeline has no custom range, so it falls through to the preview call after the
            ' Select with the CalendarDetails style as stored.
            Case SchedulerViewType.Timeline
                _style = SchedulerPrintStyleKind.CalendarDetails

            Case SchedulerViewType.Week, SchedulerViewType.WorkWeek
                _style = SchedulerPrintStyleKind.Weekly
                Dim weeklyStyle As WeeklyPrintStyle = CType(schAppointments.PrintStyles(_style), WeeklyPrintStyle)

                weeklyStyle.UseDefaultRange = False
                weeklyStyle.StartRangeDate = CType(My.Application.OpenForms("MainForm"), MainForm).DateNavigator1.SelectionStart
                weeklyStyle.EndRangeDate = CType(My.Application.OpenForms("MainForm"), MainForm).DateNavigator1.SelectionEnd
                schAppointments.ShowPrintPreview(weeklyStyle)
                Exit Sub

        End Select
        schAppointments.ShowPrintPreview(schAppointments.PrintStyles(_style))

    End Sub

    ''' <summary>
    ''' Opens the page setup dialog with its Resources tab renamed to Practitioners and grouping
    ''' fixed to resources, then saves all print styles for the current user.
    ''' </summary>
    Private Sub barbtnitmPageSetup_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmPageSetup.ItemClick
        Dim oldValue As SchedulerPrintStyle = schAppointments.ActivePrintStyle
        Using frm As New DevExpress.XtraScheduler.Forms.PageSetupForm(schAppointments)
            ' The tab control and the Resources page are found by control key, so this depends on
            ' the dialog's internal control names.
            Dim TabControlIndex As Integer = frm.Controls.IndexOfKey("xtraTabControl")
            Dim TabPageResourceIndex As Integer = frm.Controls(TabControlIndex).Controls.IndexOfKey("tabPageResources")
            Dim TabPageResource As DevExpress.XtraTab.XtraTabPage = frm.Controls(TabControlIndex).Controls(TabPageResourceIndex)
            TabPageResource.Text = "Practitioners"

            'The following disables the Group By combobox
            Try
                ' The group-by editor is set inside an empty Try, so a missing control or a failed
                ' cast leaves the dialog usable.
                CType(TabPageResource.Controls(0).Controls("cbgroupby"), DevExpress.XtraEditors.ImageComboBoxEdit).EditValue = "Resources"
            Catch ex As Exception
            End Try
            CType(TabPageResource.Controls(0).Controls("chkUseActiveViewGroupType"), DevExpress.XtraEditors.CheckEdit).Checked = True
            ProcessControls(TabPageResource)

            frm.ShowDialog(schAppointments)
        End Using
        ' ActivePrintStyle is restored after the dialog, so choices made there don't change which
        ' style the scheduler uses. The style settings themselves are still saved.
        schAppointments.ActivePrintStyle = oldValue
        ' The styles are written as XML to printoptions.xml in a folder named after the user ID
        ' under the shared user files path.
        schAppointments.PrintStyles.ToXml(Path.Combine(My.MyApplication.LANNEVEL.UserFiles, My.MyApplication.UserID) + "\printoptions.xml", "vellaLix")

    End Sub

    ''' <summary>
    ''' Walks the control tree recursively. Labels and check boxes are renamed, and any other
    ''' control with children is searched further down.
    ''' </summary>
    Private Sub ProcessControls(ByVal ctlParent As Control)
        ' rename resource labels to practitioner and disable the group by controls
        Dim ctlChild As Control
        For Each ctlChild In ctlParent.Controls
            If TypeOf (ctlChild) Is DevExpress.XtraEditors.LabelControl Or TypeOf (ctlChild) Is DevExpress.XtraEditors.CheckEdit Then
                ' The test ignores case, but only the spellings "resource" and "Resource" are
                ' replaced. For example, "Use resource colors" becomes "Use Practitioner colors".
                If ctlChild.Text.ToLower.Contains("resource") Then
                    ctlChild.Text = ctlChild.Text.Replace("resource", "Practitioner")
                    ctlChild.Text = ctlChild.Text.Replace("Resource", "Practitioner")
                End If

            ElseIf ctlChild.Controls.Count > 0 Then
                ProcessControls(ctlChild)
            End If
            ' The disable-by-name test runs for every control at every depth, including labels and
            ' check boxes that were also renamed.
            If ctlChild.Name = "cbGroupBy" Or ctlChild.Name = "lblgroupby" Or ctlChild.Name = "chkUseActiveViewGroupType" Then
                ctlChild.Enabled = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' The client and remote flag are stored in fields before the scheduler is asked for a new,
    ''' non-all-day, non-recurring appointment, so they already hold these values during creation.
    ''' </summary>
    Public Sub CreateNewAppointment(ByVal ClientID As Guid, ByVal CreatedRemotely As Boolean)
        _clientGUID = ClientID
        _createdRemotely = CreatedRemotely

        schAppointments.CreateAppointment(False, False)

    End Sub

    Public Sub CreateNewAppointment()
        'This will cause a blank clientGUID field on the appointment
        _clientGUID = Guid.Empty
        _createdRemotely = False
        schAppointments.CreateAppointment(False, False)
    End Sub

    ''' <summary>
    ''' Shared state for the menu actions. Hovering an appointment clears it, and most handlers
    ''' clear it again once they finish.
    ''' </summary>
    Public Property ClientGUID As Guid Implements IAppointmentBook.ClientGUID, IAppointmentsReminders.ClientGUID
        Get
            Return _clientGUID
        End Get
        Set(ByVal value As Guid)
            _clientGUID = value
        End Set
    End Property


    Public Property ClientFirstLastName As String Implements IAppointmentBook.ClientFirstLastName, IAppointmentsReminders.ClientFirstLastName
        Get
            Return _ClientFirstLastName
        End Get
        Set(ByVal value As String)
            _ClientFirstLastName = value
        End Set
    End Property

    ''' <summary>
    ''' Clears ClientGUID on every tooltip, then builds custom text only for appointments drawn in
    ''' vertical (day or week style) views.
    ''' </summary>
    Private Sub ToolTipController1_BeforeShow(ByVal sender As Object, ByVal e As DevExpress.Utils.ToolTipControllerShowEventArgs) Handles ToolTipController1.BeforeShow
        Dim tip As DevExpress.Utils.ToolTipController = CType(sender, DevExpress.Utils.ToolTipController)
        ClientGUID = Nothing
        Try
            If TypeOf (tip.ActiveObject) Is DevExpress.XtraScheduler.Drawing.VerticalAppointmentViewInfo Then
                GetAppointmentToolTip(e, tip)

            End If
        Catch ex As Exception
            Logger.Log("Appointments", "T", Nothing, "Tooltip: " + ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The hovered appointment's tooltip: its subject as the title, then its description (phone
    ''' numbers included) and one line for each reminder, letter or arrival status it has.
    ''' </summary>
    Private Sub GetAppointmentToolTip(ByVal e As DevExpress.Utils.ToolTipControllerShowEventArgs, ByVal tip As DevExpress.Utils.ToolTipController)
        Dim apt As Appointment = DirectCast(tip.ActiveObject, DevExpress.XtraScheduler.Drawing.AppointmentViewInfo).Appointment
        ' Each status function returns an empty string when its flag is off. For example, an
        ' unsent SMS on an arrived client gives the description, "SMS: Reminder Required" and "Has
        ' arrived".
        Dim lines As New List(Of String) From {GetCustomDescription(apt, True), GetSMSStatus(apt), GetEMailStatus(apt), GetLetterStatus(apt), GetPhoneStatus(apt), GetHasArrivedStatus(apt)}
        e.Title = apt.Subject
        ' Empty entries are filtered out before joining, so missing statuses leave no blank lines.
        e.ToolTip = String.Join(vbNewLine, lines.Where(Function(l) l <> String.Empty))
    End Sub

    ''' <summary>
    ''' Each status function reads a pair of flags: a first flag that the item is wanted, and a
    ''' second flag that it has been done. CBool turns each field into a Boolean first.
    ''' </summary>
    Private Function GetSMSStatus(ByVal Appt As Appointment) As String
        If CBool(Appt.CustomFields("AppointmentSMSReminder")) Then
            If CBool(Appt.CustomFields("AppointmentSMSReminderSent")) Then
                Return "SMS: Reminder Sent"
            Else
                Return "SMS: Reminder Required"
            End If
        End If
        Return String.Empty
    End Function

    Private Function GetEMailStatus(ByVal Appt As Appointment) As String
        If CBool(Appt.CustomFields("AppointmentEmailReminder")) Then
            If CBool(Appt.CustomFields("AppointmentEmailReminderSent")) Then
                Return "Email: Reminder Sent"
            Else
                Return "Email: Reminder Required"
            End If
        End If
        Return String.Empty
    End Function

    Private Function GetLetterStatus(ByVal Appt As Appointment) As String
        If CBool(Appt.CustomFields("AppointmentConfirmationLetter")) Then
            If CBool(Appt.CustomFields("AppointmentConfirmationLetterSent")) Then
                ' The letter date is shown as two-digit day, month and year.
                Return "Letter: Created " + Format(Appt.CustomFields("AppointmentConfirmationLetterDate"), "dd/MM/yy")
            Else
                Return "Letter: Required"
            End If
        End If
        Return String.Empty
    End Function

    Private Function GetPhoneStatus(ByVal Appt As Appointment) As String
        If CBool(Appt.CustomFields("AppointmentPhoneReminder")) Then
            If CBool(Appt.CustomFields("AppointmentPhoneReminderSent")) Then
                Return "Phone: Call completed"
            Else
                Return "Phone: Call Required"
            End If
        End If
        Return String.Empty
    End Function

    Private Function GetHasArrivedStatus(ByVal Appt As Appointment) As String
        If CBool(Appt.CustomFields("ClientHasArrived")) Then
            Return "Has arrived"
        End If
        Return String.Empty
    End Function

    ''' <summary>
    ''' The setter rebinds the calendar binding source and the available-hours resource storage to
    ''' the view's table. Scheduler layout and storage updates are suspended in between, so both
    ''' rebinds take effect together.
    ''' </summary>
    Public Property Practitioners() As vwAvailableCalendarsDataSet Implements IAppointmentBook.Practitioners, IPractitionerSchedule.Practitioners
        Get
            Return _practitioners
        End Get
        Set(ByVal value As vwAvailableCalendarsDataSet)
            _practitioners = value
            schAppointments.SuspendLayout()
            SchedulerStorage1.BeginUpdate()
            Me.VwAvailableCalendarsBindingSource.SuspendBinding()
            Me.VwAvailableCalendarsBindingSource.DataSource = _practitioners
            Me.VwAvailableCalendarsBindingSource.DataMember = _practitioners.vwAvailableCalendars.TableName
            Me.VwAvailableCalendarsBindingSource.ResumeBinding()
            AvailableHoursSchedulerStorage.Resources.DataSource = _practitioners
            AvailableHoursSchedulerStorage.Resources.DataMember = _practitioners.vwAvailableCalendars.TableName
            SchedulerStorage1.EndUpdate()
            schAppointments.ResumeLayout()
        End Set
    End Property

    ''' <summary>
    ''' The lookup editor stores UserID as its value and shows UserFirstLastName.
    ''' </summary>
    Public Property UserList() As DevExpress.Xpo.XPCollection(Of Data.Users) Implements IAppointmentBook.UserList
        Get
            Return _userList
        End Get
        Set(ByVal value As DevExpress.Xpo.XPCollection(Of Data.Users))
            _userList = value
            repoCCBEUsers.DataSource = _userList
            repoCCBEUsers.ValueMember = "UserID"
            repoCCBEUsers.DisplayMember = "UserFirstLastName"
        End Set
    End Property

    ''' <summary>
    ''' EndEdit pushes any pending grid edit into the dataset before the presenter saves. A
    ''' consultation is then added for the current AppointmentGUID, and the server group is synced
    ''' only when RunSync is True.
    ''' </summary>
    Private Sub UpdateAppointments(ByVal RunSync As Boolean)
        AppointmentsDataSetBindingSource.EndEdit()
        presenter.UpdateAppointments()
        presenter.AddConsultation(AppointmentGUID)
        If RunSync Then
            'get changes to webservice
            CType(My.Application.OpenForms("MainForm"), MainForm).SyncGroup(MPSync.MPSync.ScopeGroup.ServerGroup_W2_2)
        End If

    End Sub

    Private Function LoadQuickViewCalendarForSelectedDate(ByVal SelectedDate As Date) As AppointmentBaseCollection
        ' The range runs from SelectedDate to one day later. The result is also kept in the
        ' apptList field.
        apptList = SchedulerStorage1.GetAppointments(SelectedDate, DateAdd(DateInterval.Day, 1, SelectedDate))
        apptList.BeginUpdate()

        ' Users with FullAccess are limited to appointments whose resource is their own user ID.
        If My.MyApplication.AccessLevel = MPPresenter.ApplicationEnums.AccessLevels.FullAccess Then
            Dim _CurrentUserID = My.MyApplication.UserID
            ' Both loops run backwards, so removing an item doesn't shift the items still to be
            ' checked.
            For i = apptList.Count - 1 To 0 Step -1
                If CType(apptList(i).ResourceId, Integer) <> _CurrentUserID Then
                    apptList.Remove(apptList(i))
                End If
            Next
        End If


        For i = apptList.Count - 1 To 0 Step -1
            ' Appointments with AppointmentTypeID 2 are always left out of the quick view.
            If CType(apptList(i).CustomFields("AppointmentTypeID"), Integer) = 2 Then
                apptList.Remove(apptList(i))
            End If
        Next
        apptList.EndUpdate()
        Return apptList

    End Function

#Region "Notes"
    Private Sub gvNotepad_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvNotepad.DoubleClick
        Dim pt As Point = gvNotepad.GridControl.PointToClient(Control.MousePosition)
        Dim _hitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = gvNotepad.CalcHitInfo(pt)

        ' Only a double-click on a row or cell opens the editor; headers and empty space are
        ' ignored.
        If _hitInfo.InRow Or _hitInfo.InRowCell Then
            NoteEdit()
        End If
    End Sub

    Private Sub NoteEdit()
        ' Edits the note in the focused row, identified by its NoteGUID cell.
        Dim _selectedNoteGUID As Guid = gvNotepad.GetFocusedRowCellValue(colNoteGUID)
        Using _newNote As New NewNoteView(_selectedNoteGUID, False)
            ' SuspendNotesUpdate stays True while the dialog is open and goes back to False after
            ' it is disposed. Notes are saved and reloaded only when the user clicks OK.
            SuspendNotesUpdate = True
            Dim _Result As Windows.Forms.DialogResult = _newNote.ShowDialog()
            If _Result = Windows.Forms.DialogResult.OK Then
                presenter.UpdateNotes()
                LoadNotes()
            End If
        End Using
        SuspendNotesUpdate = False
    End Sub

    Private Sub Notes_CreateNew(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.InitNewRowEventArgs) Handles gvNotepad.InitNewRow
        ' New grid rows start with the current user and the creation time.
        gvNotepad.SetFocusedRowCellValue(colUserID, My.MyApplication.UserID)
        gvNotepad.SetFocusedRowCellValue(colNoteCreated, Date.Now)

    End Sub

    ''' <summary>
    ''' The getter reads the presenter's collection, while the setter binds whatever collection it
    ''' is given to the grid.
    ''' </summary>
    Public Property NotesList() As DevExpress.Xpo.XPCollection(Of Data.Notes) Implements IAppointmentBook.NotesList
        Get
            Return presenter.NotesList
        End Get
        Set(ByVal value As DevExpress.Xpo.XPCollection(Of Data.Notes))
            ' Binding is suspended during the swap so the grid doesn't refresh against a half-set
            ' data source.
            NotesBindingSource.SuspendBinding()
            NotesBindingSource.DataSource = value
            NotesBindingSource.ResumeBinding()
        End Set
    End Property


#End Region


End Class
