' Draws status icons on scheduler appointments and builds the appointment book's right-click menu.
' AdjustAppointmentImages clears an appointment's icon collection and refills it in a fixed order,
' using presenter queries (reminder record, red flag, outstanding balance, invoice, incomplete
' tasks) and the appointment's custom fields. The PopupMenuShowing handler hit-tests the cursor to
' decide whether the click landed on an appointment, on the all-day area or a header caption, or
' elsewhere, then adds, removes and reorders items to suit. On the appointment path it keeps the
' selected appointment, its GUIDs and its reminder record in form-level fields so they outlive the
' event. A counter records how far the handler got, and it is written to the log if a step throws.
Imports vellaLix.MPPresenter
Imports vellaLix.Data
Imports vellaLix.MPBF
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraEditors
Imports System.Globalization
Imports DevExpress.XtraScheduler.Drawing
Imports System.Threading
Imports DevExpress.Utils.Menu

Partial Public Class AppointmentBookView
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm
    Implements IAppointmentBook, IAppointmentsReminders, IPractitionerSchedule

    ''' <summary>
    ''' Icons are appended in a fixed order: reminder states, confirmation letter, arrival, the
    ''' standard recurrence and reminder glyphs, red flag, balance, then the task-count badge.
    ''' Numeric indexes refer to CustomImages, which is assigned to c.Images before any index is
    ''' added.
    ''' </summary>
    Private Sub AdjustAppointmentImages(ByVal c As AppointmentImageInfoCollection, ByVal apt As Appointment)

        ' Clearing first means that when the image setting is off the appointment shows no icons
        ' at all, and repeated calls for the same appointment never stack duplicates.
        c.Clear()
        If My.MyApplication.LANNEVEL.ShowImagesInApptBook = False Then
            Exit Sub
        End If

        ' These two lookups sit outside the Try. An exception here, such as a ClientGUID field
        ' that is not a Guid, goes to the caller and is not logged below.
        Dim R As AppointmentReminder = presenter.GetAppointmentReminder(GetAppointmentGUID(apt))
        Dim ClientGUID As Guid = DirectCast(apt.CustomFields("ClientGUID"), Guid)
        Try
            c.Images = CustomImages

            ' Each requested reminder adds one icon from a pair: the lower index while unsent and
            ' the next one once sent (SMS 0/1, email 2/3, phone 7/8). With no reminder record, no
            ' reminder icons are added.
            If IsNothing(R) = False Then
                If R.AppointmentSMSReminder Then
                    If R.AppointmentSMSReminderSent() = True Then
                        AddImageByIndex(c, 1)
                    Else
                        AddImageByIndex(c, 0)
                    End If
                End If
                If R.AppointmentEmailReminder Then
                    If R.AppointmentEmailReminderSent() = True Then
                        AddImageByIndex(c, 3)
                    Else
                        AddImageByIndex(c, 2)
                    End If
                End If
                If R.AppointmentPhoneReminder Then
                    If R.AppointmentPhoneReminderSent() = True Then
                        AddImageByIndex(c, 8)
                    Else
                        AddImageByIndex(c, 7)
                    End If
                End If
            End If

            ' The confirmation letter shows 4 when requested and 5 once sent. If a custom field
            ' holds a value CBool cannot convert, control jumps to the Catch and every icon after
            ' that point is skipped.
            If CBool(apt.CustomFields("AppointmentConfirmationLetter")) = True Then
                If CBool(apt.CustomFields("AppointmentConfirmationLetterSent")) = True Then
                    AddImageByIndex(c, 5)
                Else
                    AddImageByIndex(c, 4)
                End If
            End If
            ' Index 6 marks that the client has arrived.
            If CBool(apt.CustomFields("ClientHasArrived")) = True Then
                If CBool(apt.CustomFields("ClientHasArrived")) = True Then
                    AddImageByIndex(c, 6)

                End If
            End If

            ' These are DevExpress's own glyphs. A changed occurrence of a series gets the
            ' exception glyph and other recurring ones get the recurrence glyph. The bell is added
            ' independently whenever apt.HasReminder is set.
            If apt.IsRecurring = True Then
                If apt.IsException = True Then
                    c.AddStandard(AppointmentImageType.Exception)
                Else
                    c.AddStandard(AppointmentImageType.Recurrence)
                End If
            End If
            If apt.HasReminder = True Then
                c.AddStandard(AppointmentImageType.Reminder)
            End If

            ' Red-flag lookup is by client, so every appointment of a flagged client carries the
            ' icon.
            If ClientHasRedFlag(ClientGUID) Then
                AddImageByIndex(c, AppointmentBookView.RedFlagIndex)
            End If


            ' Create custom image info for the Operation Status custom field.
            If apt.IsRecurring = False Then
                ' Balance icons apply only to non-recurring appointments and only when
                ' _showOutstandingBalance is on. An outstanding balance wins. The paid icon
                ' appears only when there is no balance and this appointment is invoiced. The GUID
                ' for the invoice check is read from the DataRowView bound in SchedulerStorage1,
                ' not through GetAppointmentGUID.
                If _showOutstandingBalance Then
                    If ClientHasOutstandingBalance(ClientGUID) = True Then
                        AddImageByIndex(c, AppointmentBookView.OutstandingBalanceIndex)
                    Else
                        If presenter.IsAppointmentInvoiced(DirectCast(DirectCast(apt.GetRow(SchedulerStorage1), DataRowView)("AppointmentGUID"), Guid)) Then
                            AddImageByIndex(c, AppointmentBookView.OutstandingBalancePaidIndex)
                        End If
                    End If
                End If
            End If
            ' ImagesRedNumeric is indexed by count minus one: 1 task gives image 0 and 9 tasks
            ' give image 8. Any count of 10 or more shares image 9. A count of zero adds no badge.
            Dim incompleteTasks As Integer = ClientHasIncompleteTasks(ClientGUID)
            If incompleteTasks > 0 Then
                Dim imgInfo As AppointmentImageInfo = New AppointmentImageInfo
                If incompleteTasks < 10 Then
                    imgInfo.Image = ImagesRedNumeric.Images(incompleteTasks - 1)

                Else
                    imgInfo.Image = ImagesRedNumeric.Images(9) ' the '+' is numbered 10
                End If
                c.Add(imgInfo)
            End If
        Catch ex As Exception
            ' The log entry carries the client GUID, message and stack trace. Icons added before
            ' the failure remain in c.
            Logger.Log("ApptImages", "C", ClientGUID, ex.Message & ControlChars.NewLine & ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' The form holds no balance data itself, and the balance queries below read from the same
    ''' presenter this call refreshes.
    ''' </summary>
    Public Sub ReloadOutstandingBalanceInfo()
        presenter.LoadOutstandingBalance()
    End Sub

    ''' <summary>
    ''' These two are declared Friend but still fulfil IAppointmentBook, so calls made through the
    ''' interface reach them.
    ''' </summary>
    Friend Function ClientHasOutstandingBalance(ByVal CGuid As Guid) As Boolean Implements IAppointmentBook.ClientHasOutstandingBalance
        Return presenter.ClientHasOutstandingBalance(CGuid)
    End Function
    Friend Function ClientOutstandingBalance(ByVal CGuid As Guid) As Decimal Implements IAppointmentBook.ClientOutstandingBalance
        Return presenter.GetOutstandingBalance(CGuid)
    End Function

    Private Function ClientHasRedFlag(ByVal CGuid As Guid) As Boolean
        Return presenter.ClientHasRedFlag(CGuid)
    End Function

    ''' <summary>
    ''' Returns a count, not a flag. Callers turn it into a badge index by subtracting one.
    ''' </summary>
    Private Function ClientHasIncompleteTasks(ByVal CGuid As Guid) As Integer
        Return presenter.GetIncompleteTasks(CGuid)
    End Function

    ''' <summary>
    ''' breakPtLine is raised as each step completes, and both Catch blocks log it, so the logged
    ''' number shows the last step reached before a failure.
    ''' </summary>
    Sub schAppointments_PreparePopupMenu(sender As Object, e As PopupMenuShowingEventArgs) Handles schAppointments.PopupMenuShowing
        ' in some observations, the error occured one element BEFORE the last element - so we need to
        '    trap line by line

        ' we record a break point for every line, so we can trap the errors line by line
        Dim breakPtLine As Integer = 0

        ' Resetting these first keeps values from a previous right-click from surviving when this
        ' click misses an appointment.
        _appointment = Nothing
        _appointmentGUID = Nothing
        _clientGUID = Nothing

        Try
            ' The hit test uses the live mouse position converted into scheduler client
            ' coordinates, not a position taken from the event arguments.
            Dim pt As Point = New Point(Me.schAppointments.PointToClient(MousePosition).X, Me.schAppointments.PointToClient(MousePosition).Y)
            Dim hi As SchedulerHitInfo = Me.schAppointments.ActiveView.ViewInfo.CalcHitInfo(pt, False)

            breakPtLine = 1
            ' Content, both resize handles and the resource header all count as an appointment
            ' click. Only this branch continues to the appointment items below, and every other
            ' branch ends with Exit Sub.
            If hi.HitTest = SchedulerHitTest.AppointmentContent Or hi.HitTest = SchedulerHitTest.AppointmentBottomResize Or hi.HitTest = SchedulerHitTest.AppointmentTopResize Or hi.HitTest = SchedulerHitTest.ResourceHeader Then
                ' IMPORTANT:
                ' the 2010 'HitTest' for the appointment no longer returns 'SchedulerHitTest.Appointment but what is in the 2012 library as SchedulerHitTest.AppointmentContent
                ' it must have been renamed

                Dim viewInfo As AppointmentViewInfo = DirectCast(hi.ViewInfo, AppointmentViewInfo)
                _aptSelected = viewInfo.Appointment

                Dim ClientHasArrived As Boolean = CBool(_aptSelected.CustomFields("ClientHasArrived"))
                AppointmentGUID = GetAppointmentGUID(_aptSelected)
                _clientGUID = DirectCast(_aptSelected.CustomFields("ClientGUID"), Guid)
                ClientFirstLastName = _aptSelected.Subject

                ' _appointment stays Nothing when no GUID is known, and that suppresses every
                ' client-specific item further down.
                If _appointmentGUID <> Nothing Then
                    _appointment = Me.Appointments.Appointments.FindByAppointmentGUID(_appointmentGUID)
                End If

                ' A new UnitOfWork is created on each popup, so the reminder is read through the
                ' default XPO data layer rather than from an object held by an earlier session.
                Dim uow As New DevExpress.Xpo.UnitOfWork(DevExpress.Xpo.XpoDefault.DataLayer)
                _AppointmentReminder = uow.GetObjectByKey(Of AppointmentReminder) _
                            (_appointmentGUID)
                breakPtLine = 2
            ElseIf ((hi.HitTest = SchedulerHitTest.DayViewAllDayArea AndAlso Me.schAppointments.ActiveViewType = SchedulerViewType.Day) Or hi.HitTest = SchedulerHitTest.HeaderCaption) Then
                ' this piece of code detects that the 'day view' is in use/active which means in this case the
                '   user is not offered the ability to print the currently selected calendar date first in 'week view', they can select
                '   to print an entire week AND it allows a FREE TIME SLOT lookup on the calendar
                '
                Dim HitTestView As SchedulerHitInfo = Me.schAppointments.ActiveView.ViewInfo.CalcHitInfo(pt, True)

                'day appt print
                _apptDayPrintPractitionerid = CInt(Me.schAppointments.ActiveView.SelectedResource.Id)
                ' This branch covers the all-day area in Day view or a header caption in any view.
                ' The practitioner id, date and name are kept in fields so they remain available
                ' after the menu closes. CInt throws if the selected resource has no numeric Id.
                _apptDayPrintSelectedDate = Me.schAppointments.SelectedInterval.Start
                _apptDayPractitionerName = Me.schAppointments.ActiveView.SelectedResource.Caption

                ' upload to google appt calendar
                mnuItmUploadWebCal = Nothing
                ' Every item is created anew on each popup. The field only keeps a reference to
                ' the item currently shown.
                mnuItmUploadWebCal = New DXMenuItem
                With mnuItmUploadWebCal
                    .Caption = "Upload to Google"
                    .Image = My.Resources.google
                    ' Upload is enabled only when the practitioner has Google sync on and MainForm
                    ' reports no sync in progress. If no form named MainForm is open, OpenForms
                    ' returns Nothing, the member call throws and the outer Catch logs it.
                    .Enabled = ((GCalEnabled(_apptDayPrintPractitionerid) = True) AndAlso (DirectCast(My.Application.OpenForms("MainForm"), MainForm).GetGoogleSyncInProgress = False)) 'make appt calendar upload only work once
                End With
                e.Menu.Items.Add(mnuItmUploadWebCal)

                mnuItmDailyApptList = Nothing
                mnuItmDailyApptList = New DXMenuItem
                With mnuItmDailyApptList
                    .BeginGroup = True
                    .Caption = "Daily Appointment List"
                    .Image = My.Resources.location_config_16
                End With
                e.Menu.Items.Add(mnuItmDailyApptList)

                mnuItmEmailDailyApptList = Nothing
                mnuItmEmailDailyApptList = New DXMenuItem
                With mnuItmEmailDailyApptList
                    .BeginGroup = True
                    .Caption = "Email Appointment List to Practitioner"
                    .Image = My.Resources.mail_next_16
                End With
                e.Menu.Items.Add(mnuItmEmailDailyApptList)

                mnuItmFreeTime = Nothing
                mnuItmFreeTime = New DXMenuItem
                With mnuItmFreeTime
                    .Caption = "Find Free Time..."
                    .Image = My.Resources.calendar_search_16
                End With
                ' Insert at 0 places Find Free Time above the scheduler's standard items, while
                ' Add appends to the end.
                e.Menu.Items.Insert(0, mnuItmFreeTime)

                ' No appointment is under the cursor, so Open and Delete are removed. Exit Sub
                ' also skips the custom Open item and the New Appointment removal further down.
                e.Menu.RemoveMenuItem(SchedulerMenuItemId.OpenAppointment)
                e.Menu.RemoveMenuItem(SchedulerMenuItemId.DeleteAppointment)

                Exit Sub
            ElseIf hi.HitTest = SchedulerHitTest.DayViewAllDayArea Then
                ' The all-day area outside Day view offers only Find Free Time, with no print,
                ' email or upload items. The practitioner id and date are still stored for it.
                _apptDayPrintPractitionerid = CInt(Me.schAppointments.ActiveView.SelectedResource.Id)
                _apptDayPrintSelectedDate = Me.schAppointments.SelectedInterval.Start

                mnuItmFreeTime = Nothing
                mnuItmFreeTime = New DXMenuItem
                With mnuItmFreeTime
                    .Caption = "Find Free Time..."
                    .Image = My.Resources.calendar_search_16
                End With
                e.Menu.Items.Insert(0, mnuItmFreeTime)

                e.Menu.RemoveMenuItem(SchedulerMenuItemId.OpenAppointment)
                e.Menu.RemoveMenuItem(SchedulerMenuItemId.DeleteAppointment)

                Exit Sub
            Else
                ' Any other area only loses Open and Delete. The scheduler's New Appointment item
                ' stays because it is removed only on the appointment path.
                breakPtLine = 2
                e.Menu.RemoveMenuItem(SchedulerMenuItemId.OpenAppointment)
                e.Menu.RemoveMenuItem(SchedulerMenuItemId.DeleteAppointment)
                Exit Sub
            End If

            ' Client items are built only for appointments found in Appointments whose type is
            ' Regular. Other types get just the common items that follow this block.
            If _appointment IsNot Nothing Then
                If _appointment.AppointmentTypeID = vellaLix.MPBF.MPConstants.AppointmentTypeIDs.Regular Then
                    mnuItmShowAllClientAppointments = Nothing
                    mnuItmShowAllClientAppointments = New DXMenuItem
                    With mnuItmShowAllClientAppointments
                        .BeginGroup = True
                        .Caption = "Show all Client Appointments..."
                        .Image = My.Resources.calendar_month_16
                    End With
                    e.Menu.Items.Add(mnuItmShowAllClientAppointments)
                    breakPtLine = 3

                    mnuItmGotoClientDetails = Nothing
                    mnuItmGotoClientDetails = New DXMenuItem
                    With mnuItmGotoClientDetails
                        .BeginGroup = True
                        .Caption = "Client Details..."
                        .Image = My.Resources.user_16
                    End With
                    e.Menu.Items.Add(mnuItmGotoClientDetails)
                    breakPtLine = 4

                    ' Send SMS is offered for any regular appointment, whether or not a reminder
                    ' record exists.
                    mnuItmSendClientSMS = Nothing
                    mnuItmSendClientSMS = New DXMenuItem
                    With mnuItmSendClientSMS
                        .Caption = "Send SMS..."
                        .Image = My.Resources.telephone_16
                    End With
                    e.Menu.Items.Add(mnuItmSendClientSMS)

                    ' Needs a reminder record keyed by this appointment's GUID. When
                    ' GetObjectByKey finds none, the reminder items are skipped.
                    If _AppointmentReminder IsNot Nothing AndAlso _AppointmentReminder.AppointmentSMSReminder = True Then
                        mnuItmSendClientSMSReminder = Nothing
                        mnuItmSendClientSMSReminder = New DXMenuItem
                        ' Each sent reminder shows a "Sent" caption and is disabled, so it cannot
                        ' be triggered again from the menu. The ImageCollection1 indexes use the
                        ' same pairs as the icons in AdjustAppointmentImages: 0/1 SMS, 2/3 email,
                        ' 7/8 phone, 4/5 letter.
                        If _AppointmentReminder.AppointmentSMSReminderSent = False Then
                            With mnuItmSendClientSMSReminder
                                .Caption = "Send SMS Reminder..."
                                .Image = ImageCollection1.Images(0)
                            End With
                        Else
                            With mnuItmSendClientSMSReminder
                                .Caption = "SMS Reminder Sent"
                                .Image = ImageCollection1.Images(1)
                                .Enabled = False
                            End With
                        End If
                        e.Menu.Items.Add(mnuItmSendClientSMSReminder)
                    End If
                    breakPtLine = 5

                    If _AppointmentReminder IsNot Nothing AndAlso _AppointmentReminder.AppointmentEmailReminder = True Then
                        mnuItmSendClientEmailReminder = Nothing
                        mnuItmSendClientEmailReminder = New DXMenuItem
                        If _AppointmentReminder.AppointmentEmailReminderSent = False Then
                            With mnuItmSendClientEmailReminder
                                .Caption = "Send Email Reminder..."
                                .Image = ImageCollection1.Images(2)
                            End With
                        Else
                            With mnuItmSendClientEmailReminder
                                .Caption = "Email Reminder Sent"
                                .Image = ImageCollection1.Images(3)
                                .Enabled = False
                            End With
                        End If
                        e.Menu.Items.Add(mnuItmSendClientEmailReminder)
                    End If
                    breakPtLine = 6

                    If _AppointmentReminder IsNot Nothing AndAlso _AppointmentReminder.AppointmentPhoneReminder = True Then
                        mnuItmSendClientPhoneReminder = Nothing
                        ' The phone reminder is a check item, while the SMS and email reminders
                        ' are plain items. The caption and enabled state follow the same
                        ' sent/unsent rule.
                        mnuItmSendClientPhoneReminder = New DXMenuCheckItem
                        With mnuItmSendClientPhoneReminder
                            If _AppointmentReminder.AppointmentPhoneReminderSent = False Then
                                .Caption = "Phone call reminder..."
                                .Image = ImageCollection1.Images(7)
                            Else
                                .Caption = "Phone reminder completed"
                                .Image = ImageCollection1.Images(8)
                                .Enabled = False
                            End If
                            e.Menu.Items.Add(mnuItmSendClientPhoneReminder)
                        End With
                    End If
                    breakPtLine = 7

                    If CBool(_aptSelected.CustomFields("AppointmentConfirmationLetter")) = True Then
                        mnuItmPrintAppointmentLetter = Nothing
                        mnuItmPrintAppointmentLetter = New DXMenuItem
                        If CBool(_aptSelected.CustomFields("AppointmentConfirmationLetterSent")) = False Then
                            mnuItmPrintAppointmentLetter.Caption = "Print confirmation letter..."
                            mnuItmPrintAppointmentLetter.Image = ImageCollection1.Images(4)
                        Else
                            ' The caption embeds the stored letter date as CStr renders it under
                            ' the current culture.
                            mnuItmPrintAppointmentLetter.Caption = "Confirmation letter printed on " & CStr(_aptSelected.CustomFields("AppointmentConfirmationLetterDate"))
                            mnuItmPrintAppointmentLetter.Enabled = False
                            mnuItmPrintAppointmentLetter.Image = ImageCollection1.Images(5)
                        End If
                        e.Menu.Items.Add(mnuItmPrintAppointmentLetter)
                    End If

                    breakPtLine = 8

                    ' a Menu Check Item is used rather than a standard Menu Item with check boxes
                    ' here the check boxes are correct and don't get set wrong as often as with the Menu Item type
                    mnuItmCreateInvoice = Nothing
                    mnuItmCreateInvoice = New DXMenuCheckItem
                    With mnuItmCreateInvoice
                        .BeginGroup = True
                        ' Checked mirrors whether an invoice exists. Tag holds "Goto" or "Create"
                        ' so the click can tell the two states apart without querying again.
                        .Checked = presenter.IsAppointmentInvoiced(_appointmentGUID)
                        If .Checked = True Then
                            .Caption = "Go to Invoice..."
                            .Tag = "Goto"

                        Else
                            .Caption = "Create Invoice..."
                            .Tag = "Create"
                        End If
                    End With
                    e.Menu.Items.Add(mnuItmCreateInvoice)



                    mnuItmClientTasks = Nothing
                    mnuItmClientTasks = New DXMenuItem
                    Dim incompleteTasks As Integer = presenter.GetIncompleteTasks(_clientGUID)
                    With mnuItmClientTasks
                        .Caption = "Tasks..."
                        ' The badge rule matches the appointment icons: 0 shows the cabinet icon,
                        ' 1 to 9 show ImagesRedNumeric(count - 1), and 10 or more show image 9.
                        ' For example, 3 tasks select image 2.
                        Select Case incompleteTasks
                            Case 0
                                .Image = My.Resources.cabinet_16
                            Case Is < 10
                                .Image = ImagesRedNumeric.Images(incompleteTasks - 1)
                            Case Else
                                .Image = ImagesRedNumeric.Images(9) 'the '+' is numbered 10
                        End Select
                    End With
                    e.Menu.Items.Add(mnuItmClientTasks)
                    ' The item is new on every popup, so this handler is attached exactly once to
                    ' each item shown.
                    AddHandler mnuItmClientTasks.Click, AddressOf ShowClientTaskForm
                    breakPtLine = 9

                    ' The arrival check item appears only in the network version. Its checked
                    ' state comes from the ClientHasArrived field read when the appointment was
                    ' hit.
                    If My.MyApplication.NetworkVersion Then

                        mnuItmClientHasArrived = Nothing
                        mnuItmClientHasArrived = New DXMenuCheckItem
                        With mnuItmClientHasArrived
                            .BeginGroup = True
                            .Caption = "Client has arrived"
                            .Checked = ClientHasArrived
                        End With
                        e.Menu.Items.Add(mnuItmClientHasArrived)
                    End If
                    breakPtLine = 10

                    mnuItmCopyAppointment = Nothing
                    mnuItmCopyAppointment = New DXMenuItem
                    With mnuItmCopyAppointment
                        breakPtLine = 11
                        .BeginGroup = True
                        .Caption = "Copy Appointment"
                        .Image = My.Resources.copy_16
                    End With

                    breakPtLine = 12
                    e.Menu.Items.Add(mnuItmCopyAppointment)
                    breakPtLine = 13
                    ' CopyAppointment is wired the same way as Tasks, once per freshly created
                    ' item.
                    AddHandler mnuItmCopyAppointment.Click, AddressOf CopyAppointment
                    breakPtLine = 14
                End If

            End If

            ' Renaming the two submenus is wrapped separately. A failure here is logged with the
            ' message and the current breakPtLine, and menu building continues.
            Try
                e.Menu.GetPopupMenuById(OutstandingBalanceIndex).Caption = "Location"

                e.Menu.GetPopupMenuById(RedFlagIndex).Caption = "Set Status as..."
            Catch ex As Exception
                MPBF.Logger.Log("ApptPreparePopup", "P", _clientGUID, String.Format("ApptGUID: {0} Failed: {1} {2}", _appointmentGUID, breakPtLine, ex.Message))
            End Try


            breakPtLine = 15
            ' A submenu holding a single entry is hidden. This call is outside the inner Try, so a
            ' failure here ends processing through the outer Catch.
            If e.Menu.GetPopupMenuById(OutstandingBalanceIndex).Items.Count = 1 Then
                e.Menu.GetPopupMenuById(OutstandingBalanceIndex).Visible = False
            End If

            breakPtLine = 16
            ' Only reached on the appointment path. New Appointment is removed because the click
            ' targeted an existing appointment.
            e.Menu.RemoveMenuItem(SchedulerMenuItemId.NewAppointment)

            breakPtLine = RedFlagIndex
            ' the "Open" item is put at the end of the list and then moved
            '   to 0 position in the order within the menu

            mnuItmOpenAppointment = Nothing
            ' Open is created with BeginGroup off so no separator is drawn above it once it sits
            ' at the top.
            mnuItmOpenAppointment = New DXMenuItem
            With mnuItmOpenAppointment
                .BeginGroup = False
                .Caption = "Open"
            End With
            breakPtLine = OutstandingBalanceIndex
            e.Menu.Items.Add(mnuItmOpenAppointment)

            breakPtLine = OutstandingBalancePaidIndex
            e.Menu.MoveMenuItem(mnuItmOpenAppointment, 0)
            'it now seems that the MoveMenuItem and its friends move TO the passed position in a +1/-1 'type manner.

            breakPtLine = 20
            ' The scheduler's own recurring items are removed. The custom Edit Series and Restore
            ' Default State items take positions 1 and 2, just below Open.
            e.Menu.RemoveMenuItem(SchedulerMenuItemId.NewRecurringEvent)

            breakPtLine = 21
            e.Menu.RemoveMenuItem(SchedulerMenuItemId.OpenRecurringAppointment)

            breakPtLine = 22
            ' Edit Series is offered only when a recurrence pattern exists and its Type is not
            ' Normal.
            If _aptSelected.RecurrencePattern IsNot Nothing Then
                If _aptSelected.RecurrencePattern.Type <> AppointmentType.Normal Then
                    breakPtLine = 23
                    mnuItmEditSeries = Nothing
                    mnuItmEditSeries = New DXMenuItem
                    With mnuItmEditSeries
                        .Caption = "Edit Series"
                    End With
                    e.Menu.Items.Add(mnuItmEditSeries)
                    breakPtLine = 24
                    e.Menu.MoveMenuItem(mnuItmEditSeries, 1)
                    breakPtLine = 25
                End If
            End If

            breakPtLine = 26
            If _aptSelected.RecurrencePattern IsNot Nothing Then
                ' if so, we create the separate menu item that should work
                If _aptSelected.IsException Then
                    mnuItmRestoreOccurence = Nothing
                    mnuItmRestoreOccurence = New DXMenuItem
                    With mnuItmRestoreOccurence
                        .Caption = "Restore Default State"
                        .BeginGroup = True
                    End With

                    e.Menu.Items.Add(mnuItmRestoreOccurence)
                    e.Menu.MoveMenuItem(mnuItmRestoreOccurence, 2)
                End If
            End If

            ' hide inactive items
            If e.Menu.Id = SchedulerMenuItemId.LabelItems Then
                ' This applies only when the menu being shown is the label menu. Entries whose
                ' caption ends with "(Inactive)" are hidden, not removed, and the EndsWith test is
                ' case-sensitive.
                Dim dxSubMnuItem As DXSubMenuItem = e.Menu.GetPopupMenuById(OutstandingBalanceIndex, True)
                For Each dxMenuItem As DXMenuItem In dxSubMnuItem.Items
                    If dxMenuItem.Caption.EndsWith("(Inactive)") Then
                        dxMenuItem.Visible = False
                    End If
                Next
            End If

            breakPtLine = 27

        Catch ex As Exception
            ' The outer log records the appointment GUID and the last breakPtLine but not the
            ' exception text. The menu still opens with whatever changes were made before the
            ' failure.
            MPBF.Logger.Log("ApptPreparePopup", "P", _clientGUID, String.Format("ApptGUID: {0} Failed: {1}", _appointmentGUID, breakPtLine))
        End Try

    End Sub

    ''' <summary>
    ''' Opens a modal TasksForm for the appointment date and client. Only an OK result reloads the
    ''' incomplete-task counts and the task list, so badges and the Tasks icon reflect any changes.
    ''' Using disposes the form on every path.
    ''' </summary>
    Private Sub ShowClientTaskForm(ByVal sender As Object, ByVal e As System.EventArgs)

        Using c As TasksForm = New TasksForm(Appointment.AppointmentDate, ClientGUID)
            If c.ShowDialog = Windows.Forms.DialogResult.OK Then
                ReloadIncompleteTaskData()
                LoadTasks()
            End If
        End Using

    End Sub


    ''' <summary>
    ''' Returns the practitioner's GoogleSyncEnabled flag from _userList. It is the first condition
    ''' gating the Upload to Google item.
    ''' </summary>
    Private Function GCalEnabled(ByVal apptDayPrintPractitionerid1 As Integer) As Boolean
        Return _userList.Lookup(apptDayPrintPractitionerid1).GoogleSyncEnabled
    End Function


End Class
