' Runs the appointment book form's side panels and helpers: the quick-view grid of today's
' appointments, the wait list, notes, tasks, reminder alerts, the iCal upload and a row of
' practitioner navigation buttons above the scheduler. Loading and saving mostly go through the
' presenter objects, and the handlers here connect grid, scheduler and button events to them.
' Practitioner buttons are built from the shown rows of Practitioners.vwAvailableCalendars in the
' same order NavigateToPractitioner counts them, so a button's Tag leads to a resource index.
' E-mail notices run on a background worker that leaves a pipe-separated "status|message|details"
' string in a shared field, which the completion handler splits into resultList and the alert
' click reads again.
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraLayout
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.Drawing
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraScheduler.Reporting
Imports vellaLix.MPPresenter
Imports vellaLix.vwAvailableCalendarsDataSet
Imports vellaLix.UI.FormMessages
Imports System.ComponentModel
Imports System.IO

Partial Public Class AppointmentBookView
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm
    Implements IAppointmentBook, IAppointmentsReminders, IPractitionerSchedule

#Region "quickview_calendar"


    ''' <summary>
    ''' Paints a "No appointments" placeholder into the grid's empty-rows rectangle. The font is
    ''' created on each paint and disposed before the handler returns.
    ''' </summary>
    Private Sub gvAppointmentsQuickview_CustomDrawEmptyForeground(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomDrawEventArgs) Handles gvAppointmentsQuickview.CustomDrawEmptyForeground
        Dim _text As String = "No appointments"
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        Dim vi As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridViewInfo = DirectCast(view.GetViewInfo, DevExpress.XtraGrid.Views.Grid.ViewInfo.GridViewInfo)
        Dim f As Font = New Font("Tahoma", 8, FontStyle.Regular)
        Dim r As Rectangle = vi.ViewRects.EmptyRows
        ' Text is drawn only while the view has zero rows, so a populated grid gets nothing
        ' painted here.
        If view.RowCount = 0 Then e.Graphics.DrawString(_text, f, Brushes.Black, r)
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Loads today's appointments into the appts field and binds the quick-view grid to them.
    ''' DataMember is cleared so the grid binds to the collection itself, and RefreshDataSource
    ''' makes the view read it again.
    ''' </summary>
    Private Sub LoadQuickViewCalendar()

        appts = LoadQuickViewCalendarForSelectedDate(Today)

        grdAppointmentsQuickview.DataSource = appts
        grdAppointmentsQuickview.DataMember = ""
        grdAppointmentsQuickview.RefreshDataSource()

    End Sub

    ''' <summary>
    ''' Opens the client record for the focused quick-view appointment through the open form named
    ''' "MainForm". Negative row handles, meaning no data row is focused, are skipped. Any exception
    ''' is swallowed, so a failed lookup leaves the screen as it was.
    ''' </summary>
    Private Sub ddClientNameLink_OpenLink(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles ddClientNameLink.OpenLink
        Try
            Dim rowHandle As Integer = gvAppointmentsQuickview.FocusedRowHandle
            If rowHandle >= 0 Then
                Dim anAppointment As Appointment = DirectCast(gvAppointmentsQuickview.GetFocusedRow, Appointment)
                Dim objClientGUID As Object = anAppointment.CustomFields("ClientGUID")
                ' A missing ClientGUID custom field becomes a default Guid, which equals
                ' Guid.Empty, so the next check returns without opening anything.
                Dim clientGUID As Guid = If(objClientGUID Is Nothing, Nothing, DirectCast(objClientGUID, Guid))

                If clientGUID = Nothing OrElse clientGUID = Guid.Empty Then Return

                DirectCast(My.Application.OpenForms("MainForm"), MainForm).GetClientView(clientGUID, False)
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region


#Region "WaitingList"

    ''' <summary>
    ''' Saving when focus leaves the wait-list panel keeps edits made there from staying only in the
    ''' grid.
    ''' </summary>
    Private Sub dockPanelWaitingList_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dockPanelWaitingList.Leave
        SaveWaitList()
    End Sub

    Private Sub SaveWaitList()
        Try
            ' PostEditor pushes a value still held in an open cell editor into the row before the
            ' presenter saves. A failure here is ignored so the save still runs.
            gvWaitList.PostEditor()
        Catch ex As Exception
        End Try
        presenter.SaveWaitList()
    End Sub
#End Region


#Region "notes"

    ''' <summary>
    ''' Button index 1 on the note-details editor deletes the note. Every other index, including 0,
    ''' opens the note for editing.
    ''' </summary>
    Private Sub ddNoteDetails_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles ddNoteDetails.ButtonClick


        Select Case e.Button.Index
            Case 1 '  delete button
                DeleteNote()

            Case Else
                NoteEdit()

        End Select

    End Sub

    ''' <summary>
    ''' Notes are fetched first, then the main form refreshes its status and notes indicators and
    ''' the scheduler's visibility is applied again, so both refreshes see the new notes.
    ''' </summary>
    Public Sub LoadNotes()
        presenter.GetNotes()
        DirectCast(My.Application.OpenForms("MainForm"), MainForm).UpdateStatusAndNotesPostSQLCheck()
        SchedularVisibilityManager()
    End Sub
#End Region


#Region "wait list clients"

    Public Sub LoadWaitListClients()
        presenterReminders.GetClients()
    End Sub

#End Region

#Region "tasks"

    Public Sub LoadTasks()
        presenter.GetTasks()
    End Sub

#End Region

#Region "appointment reminders"

    ''' <summary>
    ''' Runs when a reminder form opened by ReminderAlert closes. If an appointment was left open on
    ''' it, the scheduler moves to that appointment using its ClientGUID custom field and its start
    ''' time.
    ''' </summary>
    Private Sub ApptReminderFrm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        ' Unhooks this form's close handler so the form that closed keeps no
        ' subscription after closing.
        Dim closedFrm As AppointmentRemindersView = DirectCast(sender, AppointmentRemindersView)
        RemoveHandler closedFrm.FormClosed, AddressOf ApptReminderFrm_FormClosed

        If Not IsNothing(closedFrm.OpenApt) Then
            Dim xform As AppointmentBookView = Me
            Dim X = DirectCast(closedFrm.OpenApt, PersistentObject).CustomFields("ClientGUID")
            ' A missing ClientGUID becomes Guid.Empty instead of raising an error.
            Dim ClientGUID As Guid = If(X Is Nothing, Nothing, DirectCast(X, Guid))
            xform.FindSelectedAppointment(ClientGUID, closedFrm.OpenApt.Start, False, True)
        End If

    End Sub

    ''' <summary>
    ''' Keeps only the reminders whose appointment resource is the signed-in user and shows them in
    ''' a topmost reminder form.
    ''' </summary>
    Private Sub SchedulerStorage1_ReminderAlert(ByVal sender As Object, ByVal e As DevExpress.XtraScheduler.ReminderEventArgs) Handles SchedulerStorage1.ReminderAlert
        ' SchedulerStorage1_AppointmentChanging is unhooked while the alerts are filtered and
        ' hooked again afterwards, so it does not run during this step.
        RemoveHandler SchedulerStorage1.AppointmentChanging, AddressOf SchedulerStorage1_AppointmentChanging

        ' Walking backwards keeps the indexes valid while items are removed. For example, with
        ' three alerts where index 1 is removed, index 0 is still visited next.
        For i As Integer = e.AlertNotifications.Count - 1 To 0 Step -1
            ' An alert is dropped when its appointment has no resource or when its resource ID
            ' differs from My.Application.UserID. A resource ID therefore has to equal a user ID
            ' for the alert to stay.
            If e.AlertNotifications(i).ActualAppointment.ResourceId Is DevExpress.XtraScheduler.Resource.Empty.Id _
            OrElse CType(e.AlertNotifications(i).ActualAppointment.ResourceId, Integer) <> My.Application.UserID Then
                e.AlertNotifications.RemoveAt(i)
            End If
        Next i

        AddHandler SchedulerStorage1.AppointmentChanging, AddressOf SchedulerStorage1_AppointmentChanging

        ' No form is created when every alert was filtered out.
        If e.AlertNotifications.Count > 0 Then
            ApptReminderFrm = New AppointmentRemindersView(DirectCast(sender, SchedulerStorage))
            ApptReminderFrm.TopMost = True

            ' The close handler is attached before the form receives the alerts, so closing it
            ' reaches ApptReminderFrm_FormClosed.
            AddHandler ApptReminderFrm.FormClosed, AddressOf ApptReminderFrm_FormClosed
            ApptReminderFrm.OnReminderAlert(e)
        End If
    End Sub


#End Region


#Region "upload webcall"

    Public Property TimeChecked As Boolean Implements IAppointmentBook.TimeChecked

    ''' <summary>
    ''' After an OK confirmation, exports the scheduler's appointments to iCal for the practitioner
    ''' held in _apptDayPrintPractitionerid. Cancel or closing the box returns without exporting.
    ''' </summary>
    Private Sub mnuItmUploadWebCal_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuItmUploadWebCal.Click
        Dim ans As DialogResult = XtraMessageBox.Show("This action will upload the Appointment Book entries for the selected Practitioner to their nominated Google Calendar account." & vbNewLine &
                                             "Do you wish to continue", "Upload Appointments to Google", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
        If ans <> DialogResult.OK Then Return

        Dim apptItems As New AppointmentBaseCollection
        ' The window runs from 14 days before now to 90 days after. For example, on the 20th it
        ' starts on the 6th.
        apptItems = SchedulerStorage1.GetAppointments(Now.AddDays(-14), Now.AddDays(90))
        Dim iCalendExport = New iCalExporter(SchedulerStorage1, apptItems)
        ExportiCalForUserID(_apptDayPrintPractitionerid, iCalendExport, 1)

    End Sub

    ''' <summary>
    ''' Called once a sync finishes, so the scheduler shows the synced appointments.
    ''' </summary>
    Public Sub SyncCompleted() Implements IAppointmentBook.SyncCompleted
        ReloadAppointments()
    End Sub

#End Region


#Region "WaitList"

    Private Sub chkShowFilterRow_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkShowFilterRow.CheckedChanged
        gvWaitList.OptionsView.ShowAutoFilterRow = chkShowFilterRow.Checked
    End Sub

    ''' <summary>
    ''' On the wait list's new-item row, the create-appointment, remove-client and phone columns get
    ''' disabled repository items, and existing rows get the active ones. Columns are matched by
    ''' Name, not by field name.
    ''' </summary>
    Private Sub gvWaitList_CustomRowCellEdit(ByVal sender As Object, ByVal e As CustomRowCellEditEventArgs) Handles gvWaitList.CustomRowCellEdit
        Dim view As GridView
        view = DirectCast(sender, GridView)

        If e.Column.Name = "colCreateAppointment" Then
            If view.IsNewItemRow(e.RowHandle) Then
                e.RepositoryItem = DirectCast(ddCreateAppointmentDisabled, RepositoryItem)
            Else
                e.RepositoryItem = DirectCast(ddCreateAppointment, RepositoryItem)
            End If
        End If

        If e.Column.Name = "colRemoveClient" Then
            If view.IsNewItemRow(e.RowHandle) Then
                e.RepositoryItem = DirectCast(btnRemoveClientDisabled, RepositoryItem)
            Else
                e.RepositoryItem = DirectCast(btnRemoveClient, RepositoryItem)
            End If
        End If

        If e.Column.Name = "colPhone" Then
            If view.IsNewItemRow(e.RowHandle) Then
                e.RepositoryItem = DirectCast(ddPhoneDisabled, RepositoryItem)
            Else
                e.RepositoryItem = DirectCast(ddPhone, RepositoryItem)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The Tag holds the practitioner ID stored by PractitionerNavButtonLoad, and CInt unboxes it.
    ''' The Reset button has its own handler, so its Tag, a count, never reaches this method.
    ''' </summary>
    Private Sub PractitionerNavigate_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lSenderTag As Integer
        lSenderTag = CInt(DirectCast(sender, DevExpress.XtraEditors.SimpleButton).Tag)
        NavigateToPractitioner(lSenderTag)
    End Sub

    ''' <summary>
    ''' Finds a practitioner's resource position by counting only rows with ShowCalendar set, then
    ''' shows that one resource per page. Example: rows A (shown), B (hidden), C (shown), where C's
    ''' tag gives index 1. When no shown row matches, the view is left unchanged. The index points
    ''' at the right resource only while the scheduler's resources are in the same order as the
    ''' shown rows.
    ''' </summary>
    Private Sub NavigateToPractitioner(ByVal lSenderTag As Integer)
        Dim rowIndex As Integer = 0

        For Each aRow As vwAvailableCalendarsRow In Practitioners.vwAvailableCalendars
            If aRow.ShowCalendar Then
                If aRow.CalendarVisibilityPractitionerID.Equals(lSenderTag) Then
                    schAppointments.ActiveView.ResourcesPerPage = 1
                    schAppointments.ActiveView.FirstVisibleResourceIndex = rowIndex
                    Return
                End If
                rowIndex += 1
            End If

        Next aRow

    End Sub


    ''' <summary>
    ''' Adds one button per shown calendar plus a Reset button to PracBtnGrp and returns how many
    ''' were added. Outside the network version, or with one resource or none, nothing is added and
    ''' 0 is returned.
    ''' </summary>
    Private Function PractitionerNavButtonLoad() As Integer

        Dim lButtonsLoaded As Integer = 0

        If My.Application.NetworkVersion Then
            If SchedulerStorage1.Resources.Items.Count > 1 Then
                schLayoutControl.SuspendLayout()
                PracBtnGrp.Padding = New DevExpress.XtraLayout.Utils.Padding(1)

                Dim isLessCharInBtn As Boolean = False
                Dim countOfButtons As Integer = 0

                For Each aRow As vwAvailableCalendarsRow In Practitioners.vwAvailableCalendars
                    If aRow.ShowCalendar Then countOfButtons += 1
                Next aRow

                ' With more than 10 shown calendars, labels shrink to the first initial and the
                ' surname, for example "J Smith" instead of the full name.
                If countOfButtons > 10 Then
                    isLessCharInBtn = True
                End If

                For Each aRow As vwAvailableCalendarsRow In Practitioners.vwAvailableCalendars
                    If aRow.ShowCalendar Then
                        With PracBtnGrp
                            ' Item and button names carry the practitioner ID. The ID also goes
                            ' into the Tag, which the click handler reads.
                            Dim ctlItem As LayoutControlItem = New LayoutControlItem With {.Name = "ctl" & aRow.CalendarVisibilityPractitionerID}
                            Dim ctlButton As New SimpleButton()
                            ctlButton.Name = "btn" & aRow.CalendarVisibilityPractitionerID.ToString()
                            If isLessCharInBtn = True Then
                                ctlButton.Text = String.Format("{0} {1}", Strings.Left(aRow.UserFirstname, 1), aRow.UserLastName)
                            Else
                                ctlButton.Text = aRow.CalendarPractitionerFullName
                            End If
                            ctlButton.Tag = aRow.CalendarVisibilityPractitionerID
                            ctlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(1)
                            ctlItem.Control = ctlButton
                            ctlItem.TextVisible = False
                            ctlItem.Text = ctlItem.Name
                            ctlItem.Visibility = LayoutVisibility.Always
                            ctlItem.CustomizationFormText = ctlItem.Name
                            AddHandler ctlButton.Click, AddressOf PractitionerNavigate_Click

                            ' Each item is inserted to the right of the previous one, so the
                            ' buttons form a single row.
                            .AddItem(ctlItem, Nothing, InsertType.Right)

                            lButtonsLoaded += 1
                        End With
                    End If
                Next aRow

                'remove any empty space items
                For i As Integer = PracBtnGrp.Items.Count() - 1 To 0 Step -1
                    ' Walking backwards keeps the indexes valid while items are removed.
                    Dim c As LayoutControlItem = DirectCast(PracBtnGrp.Items.Item(i), LayoutControlItem)
                    If TypeOf c Is EmptySpaceItem Then
                        PracBtnGrp.Remove(c)
                    End If
                Next

                With PracBtnGrp
                    ' The Reset button goes last. Its Tag holds the number of practitioner buttons
                    ' before it.
                    Dim ctlItem As LayoutControlItem = New LayoutControlItem With {.Name = "ctlReload"}
                    Dim ctlButton As New SimpleButton()
                    ctlButton.Name = "btnReset"
                    ctlButton.Text = "Reset"
                    ctlButton.Tag = lButtonsLoaded
                    ctlItem.Padding = New DevExpress.XtraLayout.Utils.Padding(1)
                    ctlItem.Control = ctlButton
                    ctlItem.TextVisible = False
                    ctlItem.Text = ctlItem.Name
                    ctlItem.Visibility = LayoutVisibility.Always
                    ctlItem.CustomizationFormText = ctlItem.Name
                    AddHandler ctlButton.Click, AddressOf btnReset_Click

                    .AddItem(ctlItem, Nothing, InsertType.Right)

                    lButtonsLoaded += 1
                End With

                Dim layItem As LayoutItem
                For Each layItem In PracBtnGrp.Items
                    ' Every item gets an equal share of the layout control's width. For example, a
                    ' width of 900 with four practitioner buttons plus Reset (five items) gives
                    ' 180 each. CInt rounds an uneven quotient to the nearest whole number.
                    layItem.Size = New System.Drawing.Size(CInt(schLayoutControl.ClientSize.Width / lButtonsLoaded), layItem.Height)
                Next

                schLayoutControl.ResumeLayout()
            End If
        End If


        ' The count includes the Reset button, so it is one more than the number of practitioners
        ' shown.
        Return lButtonsLoaded

    End Function

    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ResetCalendarButtons()
    End Sub

    ''' <summary>
    ''' The rebuild sits between BeginUpdate and EndUpdate so the scheduler redraws once. It reloads
    ''' practitioners, applies visible calendars and colours again, removes the old buttons and
    ''' builds new ones. ResourcesPerPage takes the returned count, which includes Reset, so three
    ''' practitioners give 4.
    ''' </summary>
    Private Sub ResetCalendarButtons()

        schAppointments.BeginUpdate()
        presenter.GetPractitioners()
        SetVisibleCalendars_UpdateColourPrefs()
        PractitionerNavButtonClear()
        Dim lButtonsLoaded As Integer = PractitionerNavButtonLoad()
        schAppointments.ActiveView.ResourcesPerPage = lButtonsLoaded
        schAppointments.EndUpdate()
    End Sub

    ''' <summary>
    ''' Walks the group backwards and removes each item whose control is a SimpleButton from its
    ''' parent and from the layout control's Controls, then disposes the button. Items without a
    ''' button stay. Refresh repaints once layout resumes.
    ''' </summary>
    Private Sub PractitionerNavButtonClear()
        schLayoutControl.SuspendLayout()
        With PracBtnGrp
            For i As Integer = PracBtnGrp.Items.Count() - 1 To 0 Step -1
                Dim c As LayoutControlItem = TryCast(PracBtnGrp.Items.Item(i), LayoutControlItem)
                If c IsNot Nothing Then
                    Dim ctlButton As SimpleButton = TryCast(c.Control, SimpleButton)
                    If ctlButton IsNot Nothing Then
                        c.Parent.Remove(c)
                        schLayoutControl.Controls.Remove(c.Control)
                        ctlButton.Dispose()
                    End If
                End If
            Next
        End With
        schLayoutControl.ResumeLayout()
        schLayoutControl.Refresh()

    End Sub




    ''' <summary>
    ''' Each committed wait-list row edit saves the whole wait list through the presenter.
    ''' </summary>
    Private Sub gvWaitList_RowUpdated(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles gvWaitList.RowUpdated
        presenter.SaveWaitList()
    End Sub
    Private Sub dockPanelQuickView_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles dockPanelQuickView.Layout
        ' Rebinds the quick view to today's appointments whenever the panel lays out. Unlike
        ' LoadQuickViewCalendar, this does not update the appts field.
        grdAppointmentsQuickview.DataSource = LoadQuickViewCalendarForSelectedDate(Today)
    End Sub

    ''' <summary>
    ''' Ctrl+1 to Ctrl+6 jump forward 1 to 6 weeks from the start of the selected interval. For
    ''' example, Ctrl+3 with the 1st selected goes to the 22nd. Other keys pass through untouched.
    ''' </summary>
    Private Sub schAppointments_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles schAppointments.KeyDown
        If e.Control = True Then
            If e.KeyCode = Keys.D1 Then
                schAppointments.GoToDate(DateAdd(DateInterval.Day, 7, schAppointments.SelectedInterval.Start))
                ' SuppressKeyPress stops the digit from also reaching the scheduler as typed
                ' input.
                e.SuppressKeyPress = True
            End If
            If e.KeyCode = Keys.D2 Then
                schAppointments.GoToDate(DateAdd(DateInterval.Day, 14, schAppointments.SelectedInterval.Start))
                e.SuppressKeyPress = True
            End If
            If e.KeyCode = Keys.D3 Then
                schAppointments.GoToDate(DateAdd(DateInterval.Day, 21, schAppointments.SelectedInterval.Start))
                e.SuppressKeyPress = True
            End If
            If e.KeyCode = Keys.D4 Then
                schAppointments.GoToDate(DateAdd(DateInterval.Day, 28, schAppointments.SelectedInterval.Start))
                e.SuppressKeyPress = True
            End If
            If e.KeyCode = Keys.D5 Then
                schAppointments.GoToDate(DateAdd(DateInterval.Day, 35, schAppointments.SelectedInterval.Start))
                e.SuppressKeyPress = True
            End If
            If e.KeyCode = Keys.D6 Then
                schAppointments.GoToDate(DateAdd(DateInterval.Day, 42, schAppointments.SelectedInterval.Start))
                e.SuppressKeyPress = True
            End If
        End If
    End Sub

    Private Sub SwitchShowWorkTimeOnlyItem1_CheckedChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles SwitchShowWorkTimeOnlyItem1.CheckedChanged
        ' The toggle is stored in My.Application.LANNEVEL.DisplayWorkHoursOnly, not kept only on
        ' the view.
        My.Application.LANNEVEL.DisplayWorkHoursOnly = DirectCast(sender, DevExpress.XtraScheduler.UI.SwitchShowWorkTimeOnlyItem).Checked
    End Sub

#End Region

    ''' <summary>
    ''' Runs on the worker thread and reads Notification_Appointment, Notification_Location and the
    ''' other Notification fields, so these must be set before the worker starts. The result is
    ''' preset to a failed message, so any exception other than Win32Exception escapes DoWork and
    ''' the completion handler still shows "failed".
    ''' </summary>
    Private Sub _bgwSendEmailNotification_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles _bgwSendEmailNotification.DoWork
        IsEmailNotificationSuccessfullySent = "failed|Email notification failed"

        Try
            IsEmailNotificationSuccessfullySent = presenter.Send_Email_On_AppointmentChange(My.Application.LANNEVEL, TypeOfAppointmentChange,
                                                                                            Notification_Practitioner,
                                                                                            String.Format("{0} {1}", Notification_Appointment.Start.ToShortDateString(), Notification_Appointment.Start.ToShortTimeString()),
                                                                                            String.Format("{0} {1}", Notification_Appointment.End.ToShortDateString(), Notification_Appointment.End.ToShortTimeString()),
                                                                                            Notification_Appointment.Subject, Notification_Location.Location, UserName,
                                                                                            My.Application.UserID,
                                                                                            OriginalPractitioner, My.Application.LANNEVEL.VersionType)
        Catch ex As ComponentModel.Win32Exception
            ' Splitting this on pipes gives "error", then "Error:" with the code, then the
            ' message. The message is the third part, so it appears as details on click.
            IsEmailNotificationSuccessfullySent = String.Format("error|Error:   {0}|{1}", ex.ErrorCode, ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Returns an icon built from a bitmap copy of the image.
    ''' </summary>
    Public Function ConvertImageToIcon(theImage As Image) As Icon
        ' There is no icon encoder, so the icon is made from the bitmap's icon handle.
        Using bmp As New Bitmap(theImage)
            Return Icon.FromHandle(bmp.GetHicon())
        End Using
    End Function

    ''' <summary>
    ''' Runs on the UI thread after the send. Part 0 is the status, uppercased for the title and
    ''' used to pick the error icon. Part 1 is the alert's caption and text, so the result must
    ''' contain at least one pipe. For example, "failed|Email notification failed" shows "E-mail
    ''' Notifier (FAILED)" with the error icon.
    ''' </summary>
    Private Sub _bgwSendEmailNotification_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles _bgwSendEmailNotification.RunWorkerCompleted
        If String.IsNullOrEmpty(IsEmailNotificationSuccessfullySent) Then Return

        Dim iconImage As Bitmap = My.Resources.mpAppIcon

        resultList = IsEmailNotificationSuccessfullySent.Split("|"c)
        Select Case resultList(0).ToUpper
            Case "FAILED", "ERROR"
                iconImage = My.Resources.data_error
        End Select

        SendEmailAlertControl.Show(Me.FindForm, String.Format("E-mail Notifier ({0})", resultList(0).ToUpper), resultList(1), resultList(1), iconImage)
        Application.DoEvents()

        ' The field has Handles clauses, so setting it to Nothing detaches these handlers. A new
        ' worker must be assigned before the next send.
        _bgwSendEmailNotification = Nothing
    End Sub

    Private Sub SendEmailAlertControl_AlertClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Alerter.AlertClickEventArgs) Handles SendEmailAlertControl.AlertClick
        ' Shows the third part as details when the result had one; otherwise the details stay
        ' empty.
        Dim details As String = If(resultList.Length > 2, resultList(2), String.Empty)
        XtraMessageBox.Show(String.Format("{0}" & vbNewLine & vbNewLine & vbNewLine & "Details:" & vbNewLine & vbNewLine & "{1}", resultList(1), details), String.Format("E-mail Notifier ({0})", resultList(0).ToUpper), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub btnTaskNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTaskNew.Click
        ' A task form built without a GUID goes through the same CreateEditTasks path used for
        ' editing.
        Dim frm = New NewTaskView
        CreateEditTasks(frm)
    End Sub

    ''' <summary>
    ''' Builds an edit form for the focused row's TaskGUID. A Nothing cell value gives Guid.Empty to
    ''' the constructor.
    ''' </summary>
    Private Function GetSelectedTask(ByVal gv As GridView) As NewTaskView
        Dim X = gv.GetFocusedRowCellValue("TaskGUID")
        Dim taskGUID As Guid = If(X Is Nothing, Nothing, DirectCast(X, Guid))
        Return New NewTaskView(taskGUID)
    End Function

    ''' <summary>
    ''' Opens the focused task of the given grid, so any task grid can share this path.
    ''' </summary>
    Private Sub ProcessTask(ByVal gv As GridView)
        Dim task = GetSelectedTask(gv)
        CreateEditTasks(task)
    End Sub

End Class
