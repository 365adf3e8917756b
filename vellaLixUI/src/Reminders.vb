' Lists appointment reminders and SMS replies for a chosen date, and sends email or SMS reminders
' through a ReminderPresenter. The constructor creates the presenter with this form as its
' IReminders view. The presenter's data comes back through setters such as AppointmentList,
' SMSMessageList, ClientList and SMSResultCodeList. Settings, credentials and user details are
' read through read-only properties drawn from My.Application.LANNEVEL and the open MainForm.
' Before each send, the form stores the target grid row in SelectedRow and then calls a presenter
' send method. After sending, it reloads the appointment book if it is visible and queries the
' appointments again, so the grid's sent flags refresh.
Imports vellaLix.MPPresenter

Public Class Reminders
    Implements IReminders

#Region "Constructor"

    Sub New()
        MyBase.New()
        InitializeComponent()
        ' InitializeComponent has already run, so every control exists before the presenter is
        ' created with this form as its view. The active reminder type starts as Letter.
        presenter = New MPPresenter.ReminderPresenter(Me)
        presenter.ActiveReminderType = MPPresenter.ReminderPresenter.ReminderType.Letter
        ' Only the network version gets an SMS replies tab with an icon and an IncomingSMSReport
        ' filling it; otherwise the tab is hidden and IncomingSMS stays Nothing.
        If My.Application.NetworkVersion Then
            Me.tbpSMSReplies.Image = My.Resources.telephone_info_16
            Me.IncomingSMS = New IncomingSMSReport
            Me.IncomingSMS.Dock = DockStyle.Fill
            Me.tbpSMSReplies.Controls.Add(Me.IncomingSMS)
        Else
            Me.tbpSMSReplies.PageVisible = False
        End If
        ' The sent navigator starts at today here; the reminders navigator is set to today in
        ' Reminders_Load.
        Me.dteSentNav.DateTime = Today
        ' Handle Date Selection changes from both calendar objects
        AddHandler Me.dteRemindersNav.EditDateModified, AddressOf Me.dteReminders_EditDateModified
        AddHandler Me.dteSentNav.EditDateModified, AddressOf Me.dteReminders_EditDateModified
    End Sub

    Private ReadOnly presenter As MPPresenter.ReminderPresenter
    Private ReadOnly IncomingSMS As IncomingSMSReport
#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Sends for the focused row only and does not check the sent columns, unlike ProcessMessages.
    ''' Email is handled first, so a missing mail server ends the whole click before an SMS flagged
    ''' on the same row is sent.
    ''' </summary>
    Private Sub btnSendNow_Click(sender As Object, e As EventArgs) Handles btnSendNow.Click
        'Send message for current row
        Try
            ' SelectedRow is assigned before any send call, so the focused row is the one exposed
            ' to the presenter through IReminders.
            SelectedRow = Me.gvReminders.GetDataRow(Me.gvReminders.FocusedRowHandle)
            If CBool(Me.gvReminders.GetFocusedRowCellValue(Me.colAppointmentEmailReminder)) Then
                ' Both Nothing and an empty string count as no server configured.
                If (SMTPHostIDAddress Is Nothing) OrElse (SMTPHostIDAddress = "") Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("No Outgoing Email Server defined in the Options page.  Please correct this before trying to send emails.", "Email Server not defined", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return
                Else
                    presenter.SendAppointmentEmail(My.Application.LANNEVEL)
                End If
            End If
            If CBool(Me.gvReminders.GetFocusedRowCellValue(Me.colAppointmentSMSReminder)) Then
                presenter.SendAppointmentSMS(My.Application.LANNEVEL)
            End If
            '-------------------  vellaLix Hook --------------------
            If MainForm.ApptBook.Visible Then
                MainForm.ApptBook.ReloadAppointmentsDirect()
            End If
            '-------------------  vellaLix Hook --------------------
            presenter.GetAppointments(My.Application.NetworkVersion)
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show( _
             "Error sending Confirmation Message" & vbCrLf & _
             "Details as follows" & vbCrLf & vbCrLf & _
             ex.Message, "Error sending message", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The sender is cast to DateNavigator; the navigator that fired supplies AppointmentDate, and
    ''' the other navigator is left unchanged. Appointments and SMS messages are then both queried
    ''' again, with the SMS query using the radio group's current value.
    ''' </summary>
    Private Sub dteReminders_EditDateModified(ByVal sender As Object, ByVal e As System.EventArgs)
        If DirectCast(sender, DevExpress.XtraScheduler.DateNavigator).Equals(Me.dteSentNav) Then
            presenter.AppointmentDate = Me.dteSentNav.DateTime
        Else
            presenter.AppointmentDate = Me.dteRemindersNav.DateTime
        End If
        presenter.GetAppointments(My.Application.NetworkVersion)
        presenter.GetSMSMessages(Me.rgrpDate.EditValue)
    End Sub
#End Region

#Region "IReminders Implementation"

    ''' <summary>
    ''' VB's InputBox returns an empty string when the user cancels, so callers get "" both for
    ''' cancel and for an empty entry.
    ''' </summary>
    Public Function GetEmailAddress() As String Implements IReminders.GetEmailAddress
        Return InputBox( _
                "This Client does not have an Email address registered" & vbCrLf & _
                "Please enter one below before continuing.", _
                "Email Address required", "")
    End Function

    ''' <summary>
    ''' Any result other than Yes returns False, so the resend goes ahead only on an explicit Yes.
    ''' </summary>
    Public Function SendEmailOverride() As Boolean Implements IReminders.SendEmailOverride
        Dim MsgResult As DialogResult
        MsgResult = MessageBox.Show( _
                "Email has already been sent to this Client.  Do you wish to send again?", _
                "Message previously sent", _
                MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        Select Case MsgResult
            Case Windows.Forms.DialogResult.Yes
                Return True
            Case Else
                Return False
        End Select
    End Function

    Public Function SendSMSOverride() As Boolean Implements IReminders.SendSMSOverride
        Dim MsgResult As DialogResult
        MsgResult = MessageBox.Show( _
                "SMS has already been sent to this Client.  Do you wish to send again?", _
                "Message previously sent", _
                MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        Select Case MsgResult
            Case Windows.Forms.DialogResult.Yes
                Return True
            Case Else
                Return False
        End Select
    End Function

    Public Function GetMobileNumber() As String Implements IReminders.GetMobileNumber
        Return InputBox( _
                "This Client does not have an Mobile number registered" & vbCrLf & _
                "Please enter one below before continuing.", _
                "Mobile Phone number required", "")
    End Function

    Public WriteOnly Property ClientList() As DevExpress.Xpo.XPView Implements IReminders.ClientList
        Set(ByVal value As DevExpress.Xpo.XPView)
            ddClients.DataSource = value
        End Set
    End Property

    ''' <summary>
    ''' Get and Set are asymmetric: reads come from the presenter's list, while writes bind the
    ''' grid. DataMember is cleared so the grid binds directly to the table.
    ''' </summary>
    Public Property AppointmentList() As DataTable Implements IReminders.AppointmentList
        Get
            Return presenter.AppointmentReminderList
        End Get
        Set(ByVal value As DataTable)
            Me.AppointmentsGridControl.DataSource = value
            Me.AppointmentsGridControl.DataMember = ""
        End Set
    End Property

    Public ReadOnly Property SMSHeader() As String Implements IReminders.SMSHeader
        Get
            Return My.Application.LANNEVEL.SMSHeader
        End Get
    End Property

    Public Property SMSMessage() As MPBF.ContactsDataSet.ContactsRow Implements IReminders.SMSMessage
        Get
            ' The focused row's colContactID value is looked up in the presenter's dataset; the
            ' typed Find method returns Nothing when no contact matches.
            Return Me.SMSMessageList.Contacts.FindByContactGUID(Me.gvSMSResults.GetFocusedRowCellValue(Me.colContactID))
        End Get
        Set(value As MPBF.ContactsDataSet.ContactsRow)
            Dim x = value
        End Set
    End Property

    Public Property SMSMessageList() As MPBF.ContactsDataSet Implements IReminders.SMSMessageList
        Get
            Return presenter.SMSMessageList
        End Get
        Set(value As MPBF.ContactsDataSet)
            ' The grid binds to the Contacts table of the dataset, not to the dataset itself.
            Me.ContactsGridControl.DataSource = value.Contacts
            Me.ContactsGridControl.DataMember = ""
        End Set
    End Property

    Public ReadOnly Property SMSPassword() As String Implements IReminders.SMSPassword
        Get
            Return My.Application.LANNEVEL.SMSAUPassword
        End Get
    End Property

    Public WriteOnly Property SMSResultCodeList As DataTable Implements IReminders.SMSResultCodeList
        Set(value As DataTable)
            ' The table's first column is used as the stored value and its second as the display
            ' text, so the table needs at least two columns or Columns(1) throws.
            With ddSMSResult
                .DataSource = value
                .DisplayMember = value.Columns(1).ColumnName
                .ValueMember = value.Columns(0).ColumnName
                .ShowHeader = False
            End With
        End Set
    End Property


    Public ReadOnly Property SMSUsername() As String Implements IReminders.SMSUsername
        Get
            Return My.Application.LANNEVEL.SMSAUUsername
        End Get
    End Property

    Public ReadOnly Property SMTPHostIDAddress() As String Implements IReminders.SMTPHostIDAddress
        Get
            Return My.Application.LANNEVEL.SMTPServer
        End Get
    End Property

    Public ReadOnly Property UserID() As Integer Implements IReminders.UserID
        Get
            ' The user is read from the open form named "MainForm"; if no such form is open, the
            ' cast yields Nothing and the member access throws.
            Return CType(My.Application.OpenForms.Item("MainForm"), MainForm).UserID
        End Get
    End Property

    Public ReadOnly Property UserName() As String Implements IReminders.UserName
        Get
            Return CType(My.Application.OpenForms.Item("MainForm"), MainForm).UserName
        End Get
    End Property

    Public Property SelectedRow As DataRow Implements IReminders.SelectedRow

    Private Sub btnSendSMS_Click(sender As Object, e As EventArgs) Handles btnSendSMS.Click
        ProcessMessages(Me.colAppointmentSMSReminder.FieldName, Me.colAppointmentSMSReminderSent.FieldName, MPPresenter.ReminderPresenter.ReminderType.SMS)
    End Sub

    ''' <summary>
    ''' Walks visible rows by index converted to row handles, so grid filtering and sort order
    ''' decide which rows are seen. A row is sent when its flag column is true and its sent column
    ''' is not. For example, visible rows with (flag, sent) of (True, False), (True, True) and
    ''' (False, False) send only the first row. Letter type leaves the method at the first matching
    ''' row without sending or refreshing. An exception stops the loop and skips the refresh, while
    ''' rows already sent stay sent.
    ''' </summary>
    Private Sub ProcessMessages(ByVal sFieldName As String, ByVal sSentFieldName As String, ByVal msgType As MPPresenter.ReminderPresenter.ReminderType)
        If Me.gvReminders.RowCount > 0 Then
            Dim RowHandle As Integer
            Try
                For i As Integer = 0 To Me.gvReminders.RowCount - 1
                    RowHandle = gvReminders.GetVisibleRowHandle(i)
                    If CBool(Me.gvReminders.GetRowCellValue(RowHandle, sFieldName)) _
                    AndAlso Not (CBool(Me.gvReminders.GetRowCellValue(RowHandle, sSentFieldName))) Then
                        SelectedRow = Me.gvReminders.GetDataRow(RowHandle)
                        Select Case msgType
                            Case MPPresenter.ReminderPresenter.ReminderType.Letter
                                Exit Sub
                            Case MPPresenter.ReminderPresenter.ReminderType.Email
                                presenter.SendAppointmentEmail(My.Application.LANNEVEL)
                            Case MPPresenter.ReminderPresenter.ReminderType.SMS
                                presenter.SendAppointmentSMS(My.Application.LANNEVEL)
                        End Select
                    End If
                Next
                '-------------------  vellaLix Hook --------------------
                If MainForm.ApptBook.Visible Then
                    MainForm.ApptBook.ReloadAppointmentsDirect()
                End If
                '-------------------  vellaLix Hook --------------------
                presenter.GetAppointments(My.Application.NetworkVersion)
            Catch ex As Exception
                DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Error Sending Reminder", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Sub btnSendEmails_Click(sender As Object, e As EventArgs) Handles btnSendEmails.Click
        ProcessMessages(Me.colAppointmentEmailReminder.FieldName, Me.colAppointmentEmailReminderSent.FieldName, MPPresenter.ReminderPresenter.ReminderType.Email)
    End Sub

    Private Sub chkShowMessageDetail_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowMessageDetail.CheckedChanged
        Me.gvSMSResults.OptionsView.ShowPreview = Me.chkShowMessageDetail.Checked
    End Sub

    ''' <summary>
    ''' Rows whose result is already Considered_Sent, or whose message ID is "1", are skipped. The
    ''' other results are queried one by one, and UpdateContacts saves them once after the loop.
    ''' With no Catch, an exception propagates, but Finally still restores the cursor.
    ''' </summary>
    Private Sub btnCheckAllSMSResults_Click(sender As Object, e As EventArgs) Handles btnCheckAllSMSResults.Click
        Dim curCursor As Cursor = Cursor.Current
        Try
            Cursor.Current = Cursors.WaitCursor
            If Me.gvSMSResults.RowCount > 0 Then
                For i As Integer = 0 To Me.gvSMSResults.RowCount - 1
                    Dim RowHandle As Integer = gvSMSResults.GetVisibleRowHandle(i)
                    Dim Result As MPBF.ContactsDataSet.ContactsRow = CType(gvSMSResults.GetDataRow(RowHandle), MPBF.ContactsDataSet.ContactsRow)
                    If Result.SMSResult <> MPBF.SMSResultCode.Considered_Sent AndAlso Not Result.SMSMsgID.Equals("1") Then
                        Result.SMSResult = presenter.CheckSMSResultCode(Result.SMSMsgID)
                    End If
                Next
                presenter.UpdateContacts()
            End If
        Finally
            Cursor.Current = curCursor
        End Try
    End Sub

    Private Sub btnCheckSMSResult_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnCheckSMSResult.ButtonClick
        Dim curCursor As Cursor = Cursor.Current
        Try
            Cursor.Current = Cursors.WaitCursor
            ' Exit Sub inside the Try still runs the Finally block, so the cursor is restored.
            If CInt(Me.gvSMSResults.GetFocusedRowCellValue(Me.colSMSResult)) = MPBF.SMSResultCode.Considered_Sent Then Exit Sub
            Dim Result As MPBF.ContactsDataSet.ContactsRow = CType(gvSMSResults.GetDataRow(gvSMSResults.FocusedRowHandle), MPBF.ContactsDataSet.ContactsRow)
            Result.SMSResult = presenter.CheckSMSResultCode(CStr(Me.gvSMSResults.GetFocusedRowCellValue(Me.colSMSMsgID)))
            presenter.UpdateContacts()
        Finally
            Cursor.Current = curCursor
        End Try
    End Sub

    ''' <summary>
    ''' Chooses the editor for the check column per row: rows with message ID "1" get the
    ''' Reply2Email button, and all other rows get the normal check button, matching the rows the
    ''' check-all loop skips.
    ''' </summary>
    Private Sub gvSMSResults_CustomRowCellEdit(sender As Object, e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles gvSMSResults.CustomRowCellEdit
        Dim Sheet As DevExpress.XtraGrid.Views.Grid.GridView = DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        If e.Column.Name = "colCheckSMSResult" Then
            If Sheet.GetRowCellValue(e.RowHandle, Me.colSMSMsgID).Equals("1") Then
                e.RepositoryItem = Me.btnCheckSMSResult_Reply2Email
            Else
                e.RepositoryItem = Me.btnCheckSMSResult
            End If
        End If
    End Sub

    Private Sub gvSMSResults_SelectionChanged(sender As Object, e As DevExpress.Data.SelectionChangedEventArgs) Handles gvSMSResults.SelectionChanged
        SMSMessage = CType(gvSMSResults.GetDataRow(gvSMSResults.FocusedRowHandle), MPBF.ContactsDataSet.ContactsRow)
    End Sub

    Public ReadOnly Property SendFromEmailAddress As String Implements IReminders.SendFromEmailAddress
        Get
            Return My.Application.LANNEVEL.UserEmailAddress
        End Get
    End Property

    Private Sub btnSMSTemplate_Click(sender As Object, e As EventArgs) Handles btnSMSTemplate.Click
        ' The template dialog is opened for the "SMS" or "Email" kind and disposed by Using when
        ' it closes.
        Using frmTemplates As New Templates("SMS")
            frmTemplates.ShowDialog()
        End Using
    End Sub

    Private Sub btnEmailTemplate_Click(sender As Object, e As EventArgs) Handles btnEmailTemplate.Click
        Using frmTemplates As New Templates("Email")
            frmTemplates.ShowDialog()
        End Using
    End Sub

    Private Sub Reminders_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The reminders navigator gets today's date here. The radio group handler is attached at
        ' Load instead of in the constructor.
        Me.dteRemindersNav.DateTime = Today
        AddHandler Me.rgrpDate.EditValueChanged, AddressOf rgrpDate_EditValueChanged
    End Sub

    Private Sub rgrpDate_EditValueChanged(sender As Object, e As EventArgs)
        presenter.GetSMSMessages(Me.rgrpDate.EditValue)
    End Sub

    Public ReadOnly Property CountryCode As String Implements IReminders.CountryCode
        Get
            ' CountryCode comes from SMSHelper, so reading it creates the helper on first use.
            Return Me.SMSHelper.CountryID
        End Get
    End Property

    Private _smsHelper As MPPresenter.ISMSHelper
    Public ReadOnly Property SMSHelper As MPPresenter.ISMSHelper Implements IReminders.SMSHelper
        Get
            ' The helper is created on first access and the same instance is returned after that.
            If IsNothing(_smsHelper) Then
                _smsHelper = New SMSHelper
            End If
            Return _smsHelper
        End Get
    End Property

#End Region

End Class
