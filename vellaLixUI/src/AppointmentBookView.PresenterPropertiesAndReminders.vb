' Backs the appointment book form's side of the IAppointmentBook and IAppointmentsReminders
' contracts and handles its task grids, notepad grid and appointment context-menu actions. The
' presenter pushes data in through the write side of properties, which bind grids, drop-downs and
' scheduler labels, while read-only members answer from the presenter, from the open MainForm or
' from My.Application.LANNEVEL settings. Menu handlers act on the state they share: the selected
' scheduler appointment `_aptSelected`, the `_appointment` row, `_appointmentGUID` and
' `ClientGUID`. Several handlers reset `ClientGUID` to Guid.Empty when they finish. After a
' reminder is sent, the handler reloads appointments and then runs a MainForm sync, in that order.
' MainForm and InvoiceMasterForm are found by name in OpenForms, so both must be open for the
' calls that use them.
Imports vellaLix.MPPresenter
Imports DevExpress.XtraScheduler
Imports vellaLix.MPBF
Imports devExpress.XtraScheduler.Drawing
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.CheckedComboBoxEdit
Imports DevExpress.XtraEditors.Repository
Imports vellaLix.Data
Imports vellaLix.Data.DataLayer
Imports vellaLix.MPBFSQL
Imports vellaLix.Support.Encryption
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports System.ComponentModel

Imports MPSync

Partial Public Class AppointmentBookView
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Properties"

    ' Part A
    ' Properties matching Presenter


    Public Property TaskList() As DevExpress.Xpo.XPCollection(Of Data.Task) Implements MPPresenter.IAppointmentBook.TaskList
        Get
            Return presenter.TaskList
        End Get
        Set(ByVal value As DevExpress.Xpo.XPCollection(Of Data.Task))
            ' Tasks whose due date is empty show this text in the repoDate editor rather than a
            ' blank cell.
            repoDate.NullText = "Due Date not set"
            ' A new list drops the cached tooltip, which belongs to a row of the old one.
            Me.ttInfo = Nothing

            grdClientTasks.DataSource = value
            ' `UserIDs` is a comma-plus-space list, so the user is matched as a whole token. For
            ' "3, 7, 12", user 3 matches StartsWith '3,', user 7 matches Contains ' 7,', user 12
            ' matches EndsWith ', 12', and "7" alone matches the equality test. Keeping the
            ' delimiters stops user 1 from matching "11, 2".
            gvClientTasks.ActiveFilterString = String.Format("[Client] Is Not Null And ([UserIDs] = '{0}' Or Contains([UserIDs], ' {0},') Or StartsWith([UserIDs], '{0},') Or EndsWith([UserIDs], ', {0}'))", UserID)
            gvClientTasks.ActiveFilterEnabled = True
            ' The filter panel, filter editor and auto-filter row are all turned off, so the user
            ' cannot remove or edit the per-user filter.
            gvClientTasks.OptionsFilter.AllowFilterEditor = False
            gvClientTasks.OptionsView.ShowAutoFilterRow = False
            gvClientTasks.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never

            ' The same collection is bound to a second grid. The only difference is the Client
            ' test: tasks with a client go to the client grid and tasks without one go here.
            grdMyTasks.DataSource = value
            gvMyTasks.ActiveFilterString = String.Format("[Client] Is Null And ([UserIDs] = '{0}' Or Contains([UserIDs], ' {0},') Or StartsWith([UserIDs], '{0},') Or EndsWith([UserIDs], ', {0}'))", UserID)
            gvMyTasks.ActiveFilterEnabled = True
            gvMyTasks.OptionsFilter.AllowFilterEditor = False
            gvMyTasks.OptionsView.ShowAutoFilterRow = False
            gvMyTasks.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never

        End Set
    End Property

    Public Property IncomingSMSList() As DevExpress.Xpo.XPCollection(Of Data.Task) Implements MPPresenter.IAppointmentBook.IncomingSMSList
        Get
            Return presenter.IncomingSMSList
        End Get

        Set(ByVal value As DevExpress.Xpo.XPCollection(Of Data.Task))
            grdIncomingSMS.DataSource = value
            grdIncomingSMS.DataMember = ""

            ' The typed collection is cast to XPBaseCollection to read its Count, and the count
            ' picks the dock panel's image.
            Dim smsCount As Integer = DirectCast(value, DevExpress.Xpo.XPBaseCollection).Count
            ' Zero uses ImageCollection1 image 0. A count of 1 to 9 uses ImagesRedNumeric index
            ' count minus one, so 4 messages use index 3. Ten or more all share index 9.
            Select Case smsCount
                Case 0
                    dockPanelIncomingMessages.Image = ImageCollection1.Images(0)
                Case Is < 10
                    dockPanelIncomingMessages.Image = ImagesRedNumeric.Images(smsCount - 1)
                Case Else
                    dockPanelIncomingMessages.Image = ImagesRedNumeric.Images(9)
            End Select
            ' Runs after the image change, once per assignment of the list.
            DockManager1.ForceInitialize()

        End Set
    End Property

    Private Sub gvNotepad_KeyDown(sender As Object, e As KeyEventArgs) Handles gvNotepad.KeyDown
        ' The Delete key in the notes grid goes through the same confirm-and-delete path as
        ' DeleteNote, never straight to the grid.
        If e.KeyCode = Keys.Delete Then
            DeleteNote()
        End If
    End Sub

    Private Sub DeleteNote()
        ' The flag is True while the confirmation dialog is open and the delete runs, and it is
        ' set back to False afterwards whether the user chose OK or Cancel.
        SuspendNotesUpdate = True
        Select Case XtraMessageBox.Show("Delete Record?", "Confirm Delete", MessageBoxButtons.OKCancel)
            Case Windows.Forms.DialogResult.OK
                ' The focused row identifies the note. Its GUID is read only after OK, so Cancel
                ' touches no row data.
                Dim noteGUID = CType(gvNotepad.GetFocusedRowCellValue(colNoteGUID), Guid)
                ' delete the note from the database
                presenter.DeleteNote(noteGUID)
            Case Windows.Forms.DialogResult.Cancel
                ' do nothing
        End Select
        SuspendNotesUpdate = False
    End Sub

    ''' <summary>
    ''' Every edited row triggers presenter.UpdateNotes, which has no row argument, so the save is
    ''' not limited to the focused row.
    ''' </summary>
    Private Sub gvNotepad_RowUpdated(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles gvNotepad.RowUpdated
        ' grab the GUID of the row that has been updated
        Dim noteGUID = CType(gvNotepad.GetFocusedRowCellValue(colNoteGUID), Guid)
        ' run the update
        presenter.UpdateNotes()
    End Sub

    ''' <summary>
    ''' The editor is cancelled only when all three tests hold: someone else owns the note, the row
    ''' is not the new-item row, and the column is IsPublic. Other columns stay editable, and a new
    ''' row is fully editable.
    ''' </summary>
    Private Sub gvNotepad_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles gvNotepad.ShowingEditor
        ' only allow changes to Public field if you own the Note
        If CInt(gvNotepad.GetFocusedRowCellValue(colUserID)) <> My.MyApplication.UserID And Not gvNotepad.IsNewItemRow(gvNotepad.FocusedRowHandle) And gvNotepad.FocusedColumn Is colIsPublic Then e.Cancel = True
    End Sub


    ''' <summary>
    ''' A plain flag stored in `_SuspendNotesUpdate`. DeleteNote raises it for the length of a
    ''' delete.
    ''' </summary>
    Public Property SuspendNotesUpdate() As Boolean
        Get
            Return _SuspendNotesUpdate
        End Get
        Set(ByVal value As Boolean)
            _SuspendNotesUpdate = value
        End Set
    End Property

    Public ReadOnly Property SelectedDate As Date Implements IAppointmentBook.SelectedDate
        Get
            ' Reads the date from MainForm's DateNavigator1. If no form named "MainForm" is open,
            ' `mf` is Nothing and the next line throws.
            Dim mf As MainForm = CType(My.Application.OpenForms.Item("MainForm"), MainForm)
            Return mf.DateNavigator1.DateTime
        End Get
    End Property

    Private Sub btnNewNote_Click(sender As Object, e As EventArgs) Handles btnNewNote.Click

        ' The dialog opens on the date chosen in MainForm's navigator, and the Using block
        ' disposes it when it closes.
        Using NewNote As New NewNoteView(SelectedDate)
            Dim dr As DialogResult = NewNote.ShowDialog
            If dr = DialogResult.OK Then
                LoadNotes()
            End If
        End Using
        ' The Notepad sync group runs and the notes reload whatever the dialog returned. After OK,
        ' LoadNotes therefore runs twice: once before the sync and once after it.
        CType(My.Application.OpenForms.Item("MainForm"), MainForm).SyncGroup(MPSync.MPSync.ScopeGroup.Notepad)
        LoadNotes()

    End Sub
    ''' <summary>
    ''' Notes load first, then the quick-view calendar.
    ''' </summary>
    Public Sub LoadQuickView()
        LoadNotes()
        LoadQuickViewCalendar()
    End Sub

    ''' <summary>
    ''' Other code sets the Tag to "Goto" or "Create". Any other value does nothing, but
    ''' `ClientGUID` is still cleared.
    ''' </summary>
    Private Sub mnuItmCreateInvoice_Click(sender As Object, e As EventArgs) Handles mnuItmCreateInvoice.Click

        ' mnuItmCreateInvoice.Tag contains the Action (depends on Appointment Status)
        Dim action = CStr(mnuItmCreateInvoice.Tag)

        'Check for default action
        Select Case action
            Case "Goto"
                ' Go direct to the Invoice
                GotoInvoice()
            Case "Create"
                'normal flow
                CreateInvoice()
        End Select

        ClientGUID = Guid.Empty

    End Sub

    Private Sub GotoInvoice()
        Dim mf As MainForm = CType(My.Application.OpenForms.Item("MainForm"), MainForm)
        ' Goes on only if MainForm reports that the invoice view is available. It then checks that
        ' the appointment is invoiced and has a GL GUID before looking up InvoiceMasterForm by
        ' name.
        If mf.GetInvoiceView() Then
            If Not presenter.IsAppointmentInvoiced(_appointmentGUID) Then
                XtraMessageBox.Show("Invoice not found. Please open the Invoice screen and select the Client to navigate to your record", "Invoice not found", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            If presenter.AppointmentGLGUID.ToString.Equals(String.Empty) Then
                XtraMessageBox.Show("Invoice ID not recognised. Please open the Invoice screen and select the Client to navigate to your record", "Invoice not recognised", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            Dim imf As InvoiceMasterForm = CType(My.Application.OpenForms.Item("InvoiceMasterForm"), InvoiceMasterForm)
            ' The invoice window is brought forward only when LoadGLRecord returns True.
            If imf.LoadGLRecord(presenter.AppointmentGLGUID.ToString) Then imf.Activate()
        End If

    End Sub

    Private Sub CreateInvoice()
        ' IsAppointmentItemGUIDNull is tested first, and OrElse skips the GUID read for a null
        ' value, because reading a null column from a typed DataSet row throws. An empty GUID is
        ' rejected as well.
        If _appointment.IsAppointmentItemGUIDNull OrElse _appointment.AppointmentItemGUID = Guid.Empty Then
            XtraMessageBox.Show("No Consultation Type selected for this Appointment.  Cannot automatically create an Invoice.", "Consultation Type not selected", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            ' Counts whole days from today to the appointment. An appointment three days out gives
            ' 3 and shows the warning. Tomorrow gives 1 and a past date gives a negative number,
            ' so neither warns.
            Dim ApptIs As Long = DateDiff(DateInterval.Day, Today, _appointment.AppointmentDate)
            If ApptIs > 1 Then
                Dim dr As DialogResult = XtraMessageBox.Show(String.Format("{0}{1}OK to Continue, Cancel to stop.", String.Format("The Appointment you are about to Invoice is {0} days from today.", ApptIs), vbCrLf), "Warning - future Appointment Selected", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
                If dr = DialogResult.OK Then

                Else
                    Exit Sub
                End If
            End If

            ' The dialog lets the user choose between the client and a third party. Only after OK
            ' are its choice and third-party GUID passed on, and the dialog is disposed afterwards
            ' either way.
            Using newinvoice As New CreateInvoice(_appointment.ClientGUID)

                newinvoice.StartPosition = FormStartPosition.CenterParent
                Dim dr As DialogResult
                dr = newinvoice.ShowDialog

                If dr = DialogResult.OK Then
                    Dim ClientOrThirdParty As ApplicationEnums.ClientType = newinvoice.ClientOrThirdPartyInvoice
                    Dim thirdPartyGuid As Guid = newinvoice.ThirdPartyGUID
                    'Create Invoice
                    CreateAppointmentInvoice(ClientOrThirdParty, thirdPartyGuid)
                End If

            End Using
        End If

    End Sub

    ''' <summary>
    ''' Each of the three guards exits without a message, so a missing selection, an empty
    ''' appointment GUID or absent custom fields produce no invoice and no error.
    ''' </summary>
    Private Sub CreateAppointmentInvoice(ClientOrThirdParty As ApplicationEnums.ClientType, thirdPartyGuid As Guid)
        If _aptSelected Is Nothing Then Exit Sub
        If _appointmentGUID = Guid.Empty Then Exit Sub
        If _aptSelected.CustomFields Is Nothing Then Exit Sub

        Dim apptClientGuid As Guid = CType(_aptSelected.CustomFields("ClientGUID"), Guid)
        Dim mf As MainForm = CType(My.Application.OpenForms.Item("MainForm"), MainForm)
        ' The invoice view must open before InvoiceMasterForm can be found. The invoice is then
        ' built from the `Appointment` row property (`_appointment`), not from the scheduler
        ' appointment.
        If Not mf.GetInvoiceView() Then Exit Sub
        Dim imf As InvoiceMasterForm = CType(My.Application.OpenForms.Item("InvoiceMasterForm"), InvoiceMasterForm)
        imf.Activate()
        imf.CreateAppointmentInvoice(Appointment, ClientOrThirdParty, thirdPartyGuid)

    End Sub

    Private Sub mnuItmPrintAppointmentLetter_Click(sender As Object, e As EventArgs) Handles mnuItmPrintAppointmentLetter.Click

        'Check for first Appointment Letter
        If AppointmentBookPresenter.IsFirstAppointment(ClientGUID) Then
            Dim messg = String.Format("This appears to be {0}'s first Appointment." & vbCrLf & "Do you want to print the Practices Introductory Letter?", ClientFirstLastName)
            Dim dr As DialogResult = XtraMessageBox.Show(messg, "Introductory Letter?",
                                                         MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            Select Case dr
                Case Windows.Forms.DialogResult.Yes
                    Dim PrintLetter = New TemplateEditorDX("Intro Letter", ClientGUID, AppointmentGUID)
                    PrintLetter.Show()
                    ' Show does not wait for the editor, so the sent flag and timestamp are
                    ' written as soon as the editor opens, not when the letter prints.
                    ' PrintAppointmentLetter does the same.
                    _aptSelected.CustomFields("AppointmentConfirmationLetterSent") = True
                    _aptSelected.CustomFields("AppointmentConfirmationLetterDate") = Date.Now()

                Case Windows.Forms.DialogResult.No

                    PrintAppointmentLetter()

                Case Windows.Forms.DialogResult.Cancel
                    Exit Sub
            End Select
        Else
            PrintAppointmentLetter()
        End If

        ClientGUID = Guid.Empty

    End Sub

    Private Sub PrintAppointmentLetter()
        Dim PrintLetter = New TemplateEditorDX("Appointment Letter", ClientGUID, AppointmentGUID)
        PrintLetter.Show()
        _aptSelected.CustomFields("AppointmentConfirmationLetterSent") = True
        _aptSelected.CustomFields("AppointmentConfirmationLetterDate") = Date.Now()
    End Sub

    ''' <summary>
    ''' Only stores the dataset. LoadLocations reads it later to build labels and the drop-down.
    ''' </summary>
    Public WriteOnly Property LocationList() As MPBF.LocationsDataSet Implements MPPresenter.IAppointmentBook.LocationList
        Set(ByVal value As MPBF.LocationsDataSet)
            _locationList = value
        End Set
    End Property

    ''' <summary>
    ''' Returns early when no list has been set. Otherwise the labels on both scheduler storages are
    ''' cleared and re-added in table order, so a label's index follows the row position of its
    ''' location.
    ''' </summary>
    Private Sub LoadLocations()
        If _locationList Is Nothing Then Exit Sub
        Dim LocationsRow As LocationsDataSet.LocationsRow

        With SchedulerStorage1.Appointments
            .Labels.Clear()
            Dim locationCount = _locationList.Locations.Count
            If locationCount > 0 Then
                For lrow = 0 To locationCount - 1
                    LocationsRow = _locationList.Locations(lrow)
                    Dim LocationName = LocationsRow.Location
                    ' Inactive locations still get a label, marked " (Inactive)", but they are
                    ' left out of ddLocations further down.
                    If LocationsRow.LocationInactive = True Then LocationName += " (Inactive)"
                    ' LocationColour holds an ARGB integer, and Color.FromArgb turns it back into
                    ' a colour.
                    .Labels.Add(Color.FromArgb(LocationsRow.LocationColour), LocationName)   'set the colour again, might have been deleted when Filtering/Searching

                Next
            Else
                ' An empty table leaves a single white placeholder label instead of none.
                .Labels.Add(Color.White, "No Locations Defined")
            End If

        End With
        With AvailableHoursSchedulerStorage.Appointments
            .Labels.Clear()
            Dim locationCount = _locationList.Locations.Count
            If locationCount > 0 Then
                For lrow = 0 To locationCount - 1
                    LocationsRow = _locationList.Locations(lrow)
                    Dim LocationName = LocationsRow.Location
                    If LocationsRow.LocationInactive = True Then LocationName += " (Inactive)"
                    .Labels.Add(Color.FromArgb(LocationsRow.LocationColour), LocationName)   'set the colour again, might have been deleted when Filtering/Searching

                Next
            Else
                .Labels.Add(Color.White, "No Locations Defined")
            End If
        End With

        ' Drop-down items are keyed by LocationID. When there are no locations, the list stays
        ' empty and gets no placeholder.
        With ddLocations
            .Items.Clear()
            Dim locationCount = _locationList.Locations.Count

            If locationCount > 0 Then
                For i = 0 To locationCount - 1
                    LocationsRow = _locationList.Locations(i)
                    Dim LocationName = LocationsRow.Location
                    If LocationsRow.LocationInactive Then
                    Else
                        .Items.Add(LocationsRow.LocationID, LocationName)
                    End If
                Next
            End If


        End With
    End Sub

    Public Function GetEmailAddress() As String Implements MPPresenter.IAppointmentsReminders.GetEmailAddress, MPPresenter.IAppointmentBook.GetEmailAddress

        ' InputBox returns an empty string on Cancel or on an empty entry. In that case nothing is
        ' saved and the empty string goes back to the caller, while any other entry is stored
        ' against `ClientGUID` first. GetMobileNumber follows the same pattern.
        Dim strEmailAddress = InputBox("This Client does not have an Email address registered" & vbCrLf & "Please enter one below before continuing.", "Email Address required", "")
        If strEmailAddress <> String.Empty Then presenter.AddEmailAddress(ClientGUID, strEmailAddress)
        Return strEmailAddress

    End Function

    Public Function GetMobileNumber() As String Implements MPPresenter.IAppointmentsReminders.GetMobileNumber, MPPresenter.IAppointmentBook.GetMobileNumber

        Dim strMobileNumber = InputBox("This Client does not have an Mobile number registered" & vbCrLf & "Please enter one below before continuing.", "Mobile Phone number required", "")
        If strMobileNumber <> String.Empty Then presenter.AddMobileNumber(ClientGUID, strMobileNumber)
        Return strMobileNumber


    End Function

    ''' <summary>
    ''' False leaves the decision to the database setting. SendSMSOverride does the same for SMS.
    ''' </summary>
    Public Function SendEmailOverride() As Boolean Implements MPPresenter.IAppointmentsReminders.SendEmailOverride, MPPresenter.IAppointmentBook.SendEmailOverride
        ' Return True to override DB setting
        Return False
    End Function
    Public ReadOnly Property SendFromEmailAddress() As String Implements MPPresenter.IAppointmentsReminders.SendFromEmailAddress, MPPresenter.IAppointmentBook.SendFromEmailAddress
        Get
            ' The sender address is the current user's address from the LANNEVEL settings.
            Return My.Application.LANNEVEL.UserEmailAddress
        End Get
    End Property

    Public Function SendSMSOverride() As Boolean Implements MPPresenter.IAppointmentsReminders.SendSMSOverride, MPPresenter.IAppointmentBook.SendSMSOverride
        ' Return True to override DB setting
        Return False
    End Function

    Public ReadOnly Property UserName() As String Implements MPPresenter.IAppointmentsReminders.UserName, MPPresenter.IAppointmentBook.UserName
        Get
            Return CType(My.Application.OpenForms.Item("MainForm"), MainForm).UserName
        End Get
    End Property


    ''' <summary>
    ''' The data row that CreateInvoice checks and that CreateAppointmentInvoice passes to the
    ''' invoice form.
    ''' </summary>
    Public Property Appointment As AppointmentsDataSet.AppointmentsRow Implements MPPresenter.IAppointmentsReminders.Appointment, MPPresenter.IAppointmentBook.Appointment
        Get
            Return _appointment
        End Get
        Set(value As AppointmentsDataSet.AppointmentsRow)
            _appointment = value
        End Set
    End Property

    ''' <summary>
    ''' This auto-property's backing field is `_AppointmentReminder`, which the phone-reminder
    ''' handler tests.
    ''' </summary>
    Public Property AppointmentReminder As Data.AppointmentReminder Implements MPPresenter.IAppointmentsReminders.AppointmentReminder, MPPresenter.IAppointmentBook.AppointmentReminder

    ''' <summary>
    ''' Both client pickers are bound to the same Client table: the value is ClientGUID and the text
    ''' is the client's first and last name.
    ''' </summary>
    WriteOnly Property ClientList As MPBF.dpClientListDataSet Implements MPPresenter.IAppointmentsReminders.ClientList
        Set(value As MPBF.dpClientListDataSet)
            ddClient.DataSource = value.Client
            ddClient.ValueMember = value.Client.ClientGUIDColumn.ColumnName
            ddClient.DisplayMember = value.Client.ClientFirstLastNameColumn.ColumnName

            repoLUClient.DataSource = value.Client
            repoLUClient.ValueMember = value.Client.ClientGUIDColumn.ColumnName
            repoLUClient.DisplayMember = value.Client.ClientFirstLastNameColumn.ColumnName

        End Set
    End Property

    ''' <summary>
    ''' Both practitioner pickers share the Users table, keyed by UserID and showing the full name.
    ''' </summary>
    WriteOnly Property PractitionerList As MPBF.dpPractitionerListDataSet Implements MPPresenter.IAppointmentsReminders.PractitionerList
        Set(value As MPBF.dpPractitionerListDataSet)

            ddPractitionerID.DataSource = value.Users
            ddPractitionerID.ValueMember = value.Users.UserIDColumn.ColumnName
            ddPractitionerID.DisplayMember = value.Users.UserFullNameColumn.ColumnName

            ddPractitioners.DataSource = value.Users
            ddPractitioners.ValueMember = value.Users.UserIDColumn.ColumnName
            ddPractitioners.DisplayMember = value.Users.UserFullNameColumn.ColumnName


        End Set
    End Property

    ReadOnly Property SMSHeader As String Implements MPPresenter.IAppointmentsReminders.SMSHeader, MPPresenter.IAppointmentBook.SMSHeader
        Get
            Return My.Application.LANNEVEL.SMSHeader
        End Get
    End Property

    ''' <summary>
    ''' The getter returns Nothing and the setter ignores the value, so this view keeps no SMS
    ''' message. SMSMessageList and SMSResultCodeList behave the same way.
    ''' </summary>
    Public Property SMSMessage As ContactsDataSet.ContactsRow Implements MPPresenter.IAppointmentsReminders.SMSMessage, MPPresenter.IAppointmentBook.SMSMessage
        Get
            Return Nothing
        End Get
        Set(value As ContactsDataSet.ContactsRow)
        End Set
    End Property

    Public Property SMSMessageList As ContactsDataSet Implements MPPresenter.IAppointmentsReminders.SMSMessageList, MPPresenter.IAppointmentBook.SMSMessageList
        Get
            Return Nothing
        End Get
        Set(value As ContactsDataSet)
        End Set
    End Property

    Public ReadOnly Property SMSPassword As String Implements MPPresenter.IAppointmentsReminders.SMSPassword, MPPresenter.IAppointmentBook.SMSPassword
        Get
            Return My.Application.LANNEVEL.SMSAUPassword
        End Get
    End Property

    WriteOnly Property SMSResultCodeList As DataTable Implements MPPresenter.IAppointmentsReminders.SMSResultCodeList, MPPresenter.IAppointmentBook.SMSResultCodeList
        Set(value As DataTable)
        End Set
    End Property

    ReadOnly Property SMSUsername As String Implements MPPresenter.IAppointmentsReminders.SMSUsername, MPPresenter.IAppointmentBook.SMSUsername
        Get
            Return My.Application.LANNEVEL.SMSAUUsername
        End Get
    End Property

    ReadOnly Property SMTPHostIDAddress As String Implements MPPresenter.IAppointmentsReminders.SMTPHostIDAddress, MPPresenter.IAppointmentBook.SMTPHostIDAddress
        Get
            Return My.Application.LANNEVEL.SMTPServer
        End Get
    End Property


#End Region

    Private Sub mnuItmSendClientEmailReminder_Click(sender As Object, e As EventArgs) Handles mnuItmSendClientEmailReminder.Click

        ' The user confirms first. Answering No exits before the wait cursor is set. On success,
        ' appointments are reloaded and then a sync runs. A False result and an exception each
        ' show their own error, and the cursor is reset after the Try in every case that gets past
        ' the prompt. Unlike the SMS handler, this one does not clear `ClientGUID`.
        Try
            Dim messg = String.Format("Send Email Reminder to {0}?", ClientFirstLastName)
            Dim dr As DialogResult = XtraMessageBox.Show(messg, "Confirm Email Reminder",
                                          MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If dr <> Windows.Forms.DialogResult.Yes Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            If presenterReminders.SendAppointmentEmail(My.Application.LANNEVEL) Then
                XtraMessageBox.Show("Email successfully sent", "Email sent", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ReloadAppointments()
                ManualUpdateAppointments(True)
            Else
                XtraMessageBox.Show("Email send failed", "Email failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            Dim msg As String = String.Format("Error sending Email Reminder{0}{0}{1}", vbCrLf, ex.Message)
            XtraMessageBox.Show(msg, "Email send failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub mnuItmSendClientSMSReminder_Click(sender As Object, e As EventArgs) Handles mnuItmSendClientSMSReminder.Click

        Try
            Dim messg = String.Format("Send SMS Reminder to {0}?", ClientFirstLastName)
            Dim dr As DialogResult = XtraMessageBox.Show(messg, "Confirm SMS Reminder",
                                          MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If dr <> Windows.Forms.DialogResult.Yes Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            ' Same flow as the email reminder, but it uses the SMS send on presenterReminders.
            If presenterReminders.SendAppointmentSMS(My.Application.LANNEVEL) Then
                XtraMessageBox.Show("SMS successfully sent", "SMS sent", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ReloadAppointments()
                ManualUpdateAppointments(True)
            Else
                XtraMessageBox.Show("SMS send failed", "SMS failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            Dim msg As String = String.Format("Error sending SMS Reminder{0}{0}{1}", vbCrLf, ex.Message)
            XtraMessageBox.Show(msg, "SMS send failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Me.Cursor = Cursors.Default
        ' Cleared after success, failure or a caught exception, but not when the user answers No,
        ' because that path exits earlier.
        ClientGUID = Guid.Empty
    End Sub

    Public Sub ManualUpdateAppointments(ByVal RunSync As Boolean)
        Try
            ' True syncs the Appointments group through MainForm, and False only reloads through
            ' the presenter. Sync exceptions reach the outer Catch and are shown there; load
            ' errors are shown by the inner Catch.
            If RunSync Then
                CType(My.Application.OpenForms.Item("MainForm"), MainForm).SyncGroup(MPSync.MPSync.ScopeGroup.Appointments)
            Else
                Try
                    presenter.GetAppointments()
                Catch ex As Exception
                    Dim msg As String = String.Format("Error loading appointments :{0}{1}", vbCrLf, ex.Message)
                    XtraMessageBox.Show(msg, My.Resources.ApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                End Try
            End If
        Catch ex2 As Exception
            Dim msg As String = String.Format("Error syncing appointments :{0}{1}", vbCrLf, ex2.Message)
            XtraMessageBox.Show(msg, My.Resources.ApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Used for Recurring Appointments
    ''' </summary>
    ''' <returns>Recurrent Appointments yield the pattern GUID, not unique.  </returns>
    ''' <remarks>Design Change: Deprecated, we now store the AppointmentItemGUID in CustomField["ItemGUID"]</remarks>
    Private Function GetAppointmentGUID(ByVal appt As DevExpress.XtraScheduler.Appointment) As Guid
        ' An appointment equal to the current `Appointment` returns the stored `AppointmentGUID`.
        ' Any other appointment is looked up through the storage's bound source row, and
        ' Guid.Empty is returned when there is no row.
        If appt.Equals(Appointment) Then
            Return AppointmentGUID
        Else
            Dim dvr As DataRowView = CType(SchedulerStorage1.GetObjectRow(appt), DataRowView)
            If dvr IsNot Nothing Then
                Return CType(dvr("AppointmentGUID"), Guid)
            End If
        End If
        Return Guid.Empty
    End Function

    Private Sub mnuItmRestoreOccurence_Click(sender As Object, e As EventArgs) Handles mnuItmRestoreOccurence.Click

        ' Does nothing when the selected appointment has no custom fields. Otherwise the selected
        ' occurrence goes back to the form given by its recurrence pattern.
        If _aptSelected.CustomFields Is Nothing Then Exit Sub

        _aptSelected.RestoreOccurrence()

    End Sub

    Private Sub mnuItmEditSeries_Click(sender As Object, e As EventArgs) Handles mnuItmEditSeries.Click

        If _aptSelected.CustomFields Is Nothing Then Exit Sub

        ' Passing True opens the edit form with the recurrence editor, so the whole series is
        ' edited rather than a single occurrence.
        schAppointments.ShowEditAppointmentForm(_aptSelected, True)
    End Sub

    Private Sub mnuItmSendClientPhoneReminder_Click(sender As Object, e As EventArgs) Handles mnuItmSendClientPhoneReminder.Click

        ' Acts only after the presenter has set AppointmentReminder, and then uses the same
        ' reload-then-sync order as the email and SMS reminders. `ClientGUID` is cleared either
        ' way.
        If _AppointmentReminder IsNot Nothing Then
            presenterReminders.SendAppointmentPhone()
            ReloadAppointments()
            ManualUpdateAppointments(True)
        End If

        ClientGUID = Guid.Empty

    End Sub


    ''' <summary>
    ''' Maps a consultation item GUID to an ARGB colour integer. GetApptBackColour reads it while
    ''' appointments are drawn.
    ''' </summary>
    Public Property ConsultColourList As Dictionary(Of System.Guid, Integer) Implements MPPresenter.IAppointmentBook.ConsultColourList

    ''' <summary>
    ''' Returns -1 to mean no colour in three cases: the custom fields are missing, ItemGUID is
    ''' DBNull, or the GUID has no entry in the map.
    ''' </summary>
    Private Function GetApptBackColour(ByVal aptviewinfo As DevExpress.XtraScheduler.Drawing.AppointmentViewInfo) As Integer

        If aptviewinfo.Appointment.CustomFields Is Nothing OrElse
            IsDBNull(aptviewinfo.Appointment.CustomFields("ItemGUID")) Then
            Return -1
        Else
            Dim Apptguid As Guid = CType(aptviewinfo.Appointment.CustomFields("ItemGUID"), Guid)
            If ConsultColourList.ContainsKey(Apptguid) Then Return ConsultColourList.Item(Apptguid)
        End If

        Return -1

    End Function
    'Design change: we could just as easily Set an Appointment colour if we want

    Private Sub schAppointments_AppointmentViewInfoCustomizing(sender As Object, e As DevExpress.XtraScheduler.AppointmentViewInfoCustomizingEventArgs) Handles schAppointments.AppointmentViewInfoCustomizing
        ' Runs only when consult-type colours are switched on. A -1 result leaves the default
        ' appearance. Color.FromArgb(-1) would be opaque white, so a colour stored as -1 looks the
        ' same as no colour.
        If My.Application.LANNEVEL.UseConsultTypeColours Then
            Dim consultcolour As Integer = -1

            consultcolour = GetApptBackColour(e.ViewInfo)

            If consultcolour = -1 Then
            Else
                e.ViewInfo.Appearance.BackColor = Color.FromArgb(consultcolour)
            End If
        End If

    End Sub

    Private Sub barbtnitmSyncAppts_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmSyncAppts.ItemClick
        ' The button stays disabled while the wait list is saved and appointments refresh, so a
        ' second click cannot start the work again. A caption of "Refresh" only reloads; any other
        ' caption runs a full MainForm sync. Notes are reloaded in both cases before the button is
        ' enabled again.
        barbtnitmSyncAppts.Enabled = False

        SaveWaitList()

        If barbtnitmSyncAppts.Caption = "Refresh" Then
            ReloadAppointments()
        Else
            ManualUpdateAppointments(True)
        End If
        LoadNotes()
        barbtnitmSyncAppts.Enabled = True
    End Sub

End Class
