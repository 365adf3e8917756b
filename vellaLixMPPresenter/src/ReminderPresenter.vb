' Lists a practice's non-cancelled appointments for one day that asked for an SMS or email
' reminder, and sends those reminders to the client of the row selected in the view. Each send
' runs checks (connection, already sent, contact details), loads the practitioner's template
' through XPO, merges it with the appointment, sends it, and then marks the appointment's reminder
' as sent. The view (IReminders) supplies the selected row, SMS settings and sender details, and
' receives the appointment, SMS message, result code and client lists. AppointmentDate must be set
' before GetAppointments or GetSMSMessages is called.
Imports System.Collections.Generic
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraEditors.DXErrorProvider
Imports vellaLix.MPBF
Imports System.CodeDom.Compiler
Imports vellaLix.Data
<Serializable()>
Public Class ReminderPresenter
#Region "Declarations"
    ''' <summary>
    ''' Appointment query for the network edition. {0} takes the ODBC timestamp built in
    ''' GetAppointments. When the client has a non-empty preferred name, it is shown in brackets, as
    ''' in "First (Preferred) Last"; otherwise the result is "First Last". The inner joins drop any
    ''' appointment with no reminder row, client or practitioner.
    ''' </summary>
    Private Const STR_SELECTAppointmentsAppointmentGUIDClientFirstName_NETWORK As String = "SELECT Appointments.AppointmentGUID, Client.FirstName + ( CASE WHEN ISNULL(Client.PreferredName, '') = '' THEN ' ' ELSE ' (' + Client.PreferredName + ') ' END ) + Client.LastName AS ClientFirstLastName, " & _
                                                           "Appointments.ClientGUID, Appointments.AppointmentDate, Appointments.AppointmentStartTime, " & _
                                                           "AppointmentReminder.AppointmentSMSReminder, " & _
                                                           "AppointmentReminder.AppointmentSMSReminderSent, " & _
                                                           "AppointmentReminder.AppointmentEmailReminder, " & _
                                                           "AppointmentReminder.AppointmentEmailReminderSent, " & _
                                                           " Users.UserFirstname + ' ' + Users.UserLastName AS PractitionerName , Users.UserID FROM Appointments " & _
                                                           "INNER JOIN AppointmentReminder ON Appointments.AppointmentGUID = AppointmentReminder.AppointmentGUID " & _
                                                           "INNER JOIN Client ON Appointments.ClientGUID = Client.ClientGUID " & _
                                                           "INNER JOIN Users ON Appointments.PractitionerID = Users.UserID " & _
                                                           "WHERE (Appointments.AppointmentCancelled = 0) AND Appointments.AppointmentDate = {0} AND " & _
                                                                 "(AppointmentReminder.AppointmentSMSReminder = 1 OR " & _
                                                                  "AppointmentReminder.AppointmentEmailReminder = 1)"
#End Region 'Declarations
    ''' <summary>
    ''' Solo edition of the same query. It differs only in giving "First Last" without a preferred
    ''' name.
    ''' </summary>
    Private Const STR_SELECTAppointmentsAppointmentGUIDClientFirstName_SOLO As String = "SELECT Appointments.AppointmentGUID, Client.FirstName + ' ' + Client.LastName AS ClientFirstLastName, " & _
                                                           "Appointments.ClientGUID, Appointments.AppointmentDate, Appointments.AppointmentStartTime, " & _
                                                           "AppointmentReminder.AppointmentSMSReminder, " & _
                                                           "AppointmentReminder.AppointmentSMSReminderSent, " & _
                                                           "AppointmentReminder.AppointmentEmailReminder, " & _
                                                           "AppointmentReminder.AppointmentEmailReminderSent, " & _
                                                           " Users.UserFirstname + ' ' + Users.UserLastName AS PractitionerName , Users.UserID FROM Appointments " & _
                                                           "INNER JOIN AppointmentReminder ON Appointments.AppointmentGUID = AppointmentReminder.AppointmentGUID " & _
                                                           "INNER JOIN Client ON Appointments.ClientGUID = Client.ClientGUID " & _
                                                           "INNER JOIN Users ON Appointments.PractitionerID = Users.UserID " & _
                                                           "WHERE (Appointments.AppointmentCancelled = 0) AND Appointments.AppointmentDate = {0} AND " & _
                                                                 "(AppointmentReminder.AppointmentSMSReminder = 1 OR " & _
                                                                  "AppointmentReminder.AppointmentEmailReminder = 1)"
#Region " Private Fields "
    ''' <summary>
    ''' View that both supplies input (selected row, SMS settings, fallback contact details) and
    ''' receives every list this presenter produces.
    ''' </summary>
    Private _view As IReminders
    ''' <summary>
    ''' Taken from the factory in the constructor and reused by each GetSMSMessages call.
    ''' </summary>
    Private _smsMessageListAdapter As IdpSMSResultsDataAdapter
    ''' <summary>
    ''' Replaced with a new unit of work on every UpdateAppointmentReminderInfo call and disposed at
    ''' the end of that call.
    ''' </summary>
    Private _uowApptReminder As UnitOfWork
#End Region

#Region " Public Properties "
    Private _AppointmentReminderList As DataTable
    ''' <summary>
    ''' Get or set the reminderlist
    ''' </summary>
    Public Property AppointmentReminderList() As DataTable
        Get
            Return _AppointmentReminderList
        End Get
        Set(ByVal value As DataTable)
            _AppointmentReminderList = value
        End Set
    End Property

    Private _SMSMessageList As ContactsDataSet
    ''' <summary>
    ''' Get or set the SMSMessageList
    ''' </summary>
    Public Property SMSMessageList() As ContactsDataSet
        Get
            Return _SMSMessageList
        End Get
        Set(ByVal value As ContactsDataSet)
            _SMSMessageList = value
        End Set
    End Property

    Private _ActiveReminderType As ReminderPresenter.ReminderType
    Public Property ActiveReminderType() As ReminderPresenter.ReminderType
        Get
            Return _ActiveReminderType
        End Get
        Set(ByVal value As ReminderPresenter.ReminderType)
            _ActiveReminderType = value
        End Set
    End Property

    Private _PractitionerID As Integer
    ''' <summary>
    ''' Set from the selected row's UserID just before GetTemplate, which uses it as the key of the
    ''' user whose default template is read.
    ''' </summary>
    Public Property PractitionerID() As Integer
        Get
            Return _PractitionerID
        End Get
        Set(ByVal value As Integer)
            _PractitionerID = value
        End Set
    End Property

    Private _AppointmentDate As Date
    ''' <summary>
    ''' The day filtered on by GetAppointments and passed to the SMS adapter by GetSMSMessages.
    ''' </summary>
    Public Property AppointmentDate() As Date
        Get
            Return _AppointmentDate
        End Get
        Set(ByVal value As Date)
            Me._AppointmentDate = value
        End Set
    End Property

    Private _AppointmentReminder As Data.AppointmentReminder
    ''' <summary>
    ''' Holds the reminder record loaded by the latest UpdateAppointmentReminderInfo call.
    ''' </summary>
    Public Property AppointmentReminder() As Data.AppointmentReminder
        Get
            Return _AppointmentReminder
        End Get
        Set(ByVal value As Data.AppointmentReminder)
            _AppointmentReminder = value
        End Set
    End Property

    Private _SMSMessage As ContactsDataSet.ContactsRow
    Public Property SMSMessage() As ContactsDataSet.ContactsRow
        Get
            Return _SMSMessage
        End Get
        Set(ByVal value As ContactsDataSet.ContactsRow)
            _SMSMessage = value
        End Set
    End Property

    Private _Message As String
    ''' <summary>
    ''' First holds the raw template text set by GetTemplate, then the merged text that the send
    ''' methods produce from it.
    ''' </summary>
    Public Property Message() As String
        Get
            Return Me._Message
        End Get
        Set(ByVal value As String)
            Me._Message = value
        End Set
    End Property
    Private _MessageSubject As String
    ''' <summary>
    ''' Only GetTemplate sets this, and only for email templates, so after an SMS lookup it keeps
    ''' whatever value it held before.
    ''' </summary>
    Public Property MessageSubject() As String
        Get
            Return Me._MessageSubject
        End Get
        Set(ByVal value As String)
            Me._MessageSubject = value
        End Set
    End Property

#End Region

#Region " Enums "
    ''' <summary>
    ''' GetTemplate casts these values into the ContactTypeID template criterion, so EMail matches
    ''' templates of type 2 and SMS matches type 3.
    ''' </summary>
    Public Enum ReminderType As Integer
        All = 0
        Phone = 1
        EMail = 2
        SMS = 3
        Letter = 4
    End Enum
#End Region

#Region " Public Methods "
    ''' <summary>
    ''' NOrmal usage - create presenter with a new, empty dataset
    ''' </summary>
    ''' <param name="_view"></param>
    Public Sub New(ByVal _view As IReminders)
        ' The presenter starts with its own empty ContactsDataSet, which GetSMSMessages later
        ' clears and fills.
        Me.New(_view, New ContactsDataSet)
    End Sub

    ''' <summary>
    ''' The adapter, view and list are assigned before Init, because Init writes straight to the
    ''' view.
    ''' </summary>
    Private Sub New(ByVal _view As IReminders, ByVal contactsList As ContactsDataSet)
        MyBase.New()
        Me._smsMessageListAdapter = DataAdapterFactory.GetdpSMSResultsDataAdapter
        Me._view = _view
        Me.SMSMessageList = contactsList
        Init()
    End Sub

    ''' <summary>
    ''' Runs at construction, so the view must already accept SMSResultCodeList and ClientList when
    ''' the presenter is created.
    ''' </summary>
    Private Sub Init()
        GetSMSResultCodes()
        GetClientList()
    End Sub

    ''' <summary>
    ''' Builds an ID/Value lookup table with one row per SMS result code from the metadata, giving
    ''' each code's description, for the view to display.
    ''' </summary>
    Private Sub GetSMSResultCodes()
        Dim resultcodes As New DataTable
        resultcodes.Columns.Add("ID", System.Type.GetType("System.Int32"))
        resultcodes.Columns.Add("Value", System.Type.GetType("System.String"))
        With resultcodes
            ' Notifications and constraint checks are suspended while rows are added; EndLoadData
            ' turns them back on.
            .BeginLoadData()
            For Each r As SMSResultCode In SMSResultCodeMetaData.Values
                Dim dr As DataRow = resultcodes.NewRow
                ' The enum value is stored in the Int32 ID column, and its description goes in
                ' Value.
                dr(0) = r
                dr(1) = SMSResultCodeMetaData.GetDescription(r)
                .Rows.Add(dr)
                dr = Nothing
            Next
            .EndLoadData()
        End With
        Me._view.SMSResultCodeList = resultcodes

    End Sub

    Private Sub GetClientList()
        ' Explicitly disable the inclusion of terminated clients
        Me._view.ClientList = vwClientList.GetList(False)
    End Sub

#End Region

#Region " Public Functions "


    ''' <summary>
    ''' Chooses the network or solo query, puts the date into it and hands the resulting table to
    ''' the view.
    ''' </summary>
    Public Sub GetAppointments(ByVal Network As Boolean)
        Dim dtb As New DataTableBuilder
        ' Make sure you pass the Query Delivery Date in a format that works with all regional settings. 
        ' "yyyy-MM-dd HH:mm:ss" ensures the correct format and excludes the possibility of a conversion error.
        Dim strSelectDeliveryDate As String = "{ts '" & Me.AppointmentDate.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'}"
        Dim sqlstr As String
        ' For example, a midnight date becomes {ts 'YYYY-MM-DD 00:00:00'}, so only rows whose
        ' stored AppointmentDate equals that exact timestamp match.
        If Network Then
            sqlstr = String.Format(STR_SELECTAppointmentsAppointmentGUIDClientFirstName_NETWORK, strSelectDeliveryDate)
        Else
            sqlstr = String.Format(STR_SELECTAppointmentsAppointmentGUIDClientFirstName_SOLO, strSelectDeliveryDate)

        End If
        ' The table is sent to the view and not kept in AppointmentReminderList.
        Me._view.AppointmentList = dtb.GetDataTable(sqlstr)

    End Sub

    ''' <summary>
    ''' DateType 0 lists sent messages and 1 lists replies. Both use AppointmentDate, passed in a
    ''' different argument position of the adapter's Fill.
    ''' </summary>
    Public Sub GetSMSMessages(ByVal DateType As Integer)
        ' Old rows are cleared first, so any other DateType leaves the list empty.
        Me.SMSMessageList.Clear()
        Select Case DateType
            Case 0 ' Sent
                Me._smsMessageListAdapter.Fill(Me.SMSMessageList, Nothing, Me.AppointmentDate)
            Case 1 ' Reply
                Me._smsMessageListAdapter.Fill(Me.SMSMessageList, Me.AppointmentDate, Nothing)
        End Select
        ' The view gets the same dataset instance, which UpdateContacts later saves through the
        ' view's reference.
        Me._view.SMSMessageList = Me.SMSMessageList
    End Sub

    ''' <summary>
    ''' Sends an SMS reminder for the selected row. It throws when account details, connection,
    ''' mobile number or send result fail. It returns False when there is no template or the user
    ''' declines a resend, and True once sent and marked.
    ''' </summary>
    Public Function SendAppointmentSMS(ByVal LANNEVEL As QuadaLia) As Boolean
        ' This function needs
        ' AppointmentReminderID - From ConfirmationPresenter_SelectedColumn
        ' Temp Filename - from Properties Columns in App Gridcontrol
        ' SMS Mobile Number - The Client Contact table - from Properties Columns in App Gridcontrol

        Dim smsapi As ISMS
        ' Ensure the correct ID is selected
        smsapi = New uSMS(Me._view.SMSHelper)

        ' Check that the SMS fields has been entered.
        If Not Me._view.SMSHelper.SMSDetailsEntered Then
            ' Checked before any network call, so missing account settings are reported first.
            Throw New ApplicationException("SMS Account Information has not been entered in the Options form.")
        End If
        ' Checl we are connected to the internet
        If Not smsapi.CheckInternet Then
            Throw New ApplicationException("Unable to connect to the SMS Service Provider." & vbCrLf & _
                                                        "Please check your internet connection is active " & _
                                                        "and double check that the SMS Account details (inc username and password) are correctly entered.")
        End If

        ' Don't resend if already sent
        If CBool(Me._view.SelectedRow("AppointmentSMSReminderSent")) Then
            ' Resending an already sent reminder needs the user's confirmation. Exit Function
            ' below then returns the Boolean default, False.
            Dim dlgResult As Boolean
            dlgResult = Me._view.SendSMSOverride()
            ' result is not OK then exit the function
            If Not dlgResult Then
                Exit Function ' (UnSent)
            End If
        End If
        Dim ReturnValue As String
        ' The number comes from the client's stored contact details first. The view is asked for
        ' one only if that lookup returns an empty string.
        ReturnValue = smsapi.GetMobilePhone(Me._view.SelectedRow("ClientGUID"))
        If ReturnValue = String.Empty Then
            ReturnValue = Me._view.GetMobileNumber
            If ReturnValue = String.Empty Then
                Throw New ApplicationException(String.Format("There is no Mobile Number in the database for Client {0}.", Me._view.SelectedRow("ClientFirstLastName")))
            End If
        End If
        '
        Me.PractitionerID = CInt(Me._view.SelectedRow("UserID"))
        Dim foundtemplate As Boolean
        foundtemplate = Me.GetTemplate(ReminderType.SMS)
        If foundtemplate = False Then
            ' Exit - need to select a template.
            Return False
        Else
            smsapi.MessageBody = Me.Message

        End If
        ' Transform the selected template into a message
        Dim msgTransform As New MessageTransformer
        ' The merge uses the appointment and user name, so it must run after GetTemplate has put
        ' the raw template into Message.
        Me.Message = msgTransform.ProcessReminderMessage(Me.Message, Me._view.SelectedRow("AppointmentGUID"), Me._view.UserName)

        ' Create Header and check for reply SMS
        Dim MSGHash As String
        ' Any ReplyOption other than 1 goes through the SMS interface. Option 1 sends an email to
        ' the number at the gateway's email-to-SMS domain instead.
        If Not Me._view.SMSHelper.ReplyOption = 1 Then
            MSGHash = smsapi.SendMessage(Me.Message, ReturnValue, Me._view.SMSHeader, Me._view.SelectedRow("AppointmentGUID"), False, Me._view.SMSHelper.ReplyOption)
        Else
            Dim myEmailInterface As New uEmail(LANNEVEL)
            Dim MobileAddress As String
            ' For example, a mobile number M becomes the address M@ followed by the gateway's
            ' email domain.
            MobileAddress = String.Format("{0}@email.smsglobal.com", ReturnValue)
            With myEmailInterface
                .MessageBody = Me.Message
                ' This subject comes from the last email template lookup, because SMS lookups
                ' leave MessageSubject unchanged.
                .SMTPConfirmationSubjectLine = Me.MessageSubject
                .SMTPSendFromAddress = Me._view.SendFromEmailAddress
                .SMTPServer = Me._view.SMTPHostIDAddress
                .Sendername = Me._view.UserName
                Dim recips As New List(Of String)
                recips.Add(MobileAddress)
                ' Only the email's success or failure is known here, so it is turned into a fixed
                ' marker: "ERR" on failure and "EMAIL2SMS_OK" on success.
                If .SendEmailEx(recips, Me.Message, uEmail.EmailMessageType.Confirmation, Nothing, False, True, "") = False Then
                    MSGHash = "ERR"
                Else
                    MSGHash = "EMAIL2SMS_OK"
                    ' Create Contact History Item for SMS that is sent through Email
                    smsapi.MessageBody = Me.Message
                    ' On this path the contact history entry is written here, using the merged
                    ' body set just above.
                    smsapi.AddToContactHistory(Me._view.SelectedRow("AppointmentGUID"), ReturnValue, False)
                End If
            End With
        End If
        ' Check if error occurred when sending sms
        If Left(MSGHash, 3) <> "ERR" Then
            ' Any result not starting with "ERR", such as a message ID or "EMAIL2SMS_OK", counts
            ' as sent and sets the SMS sent flag.
            Me.UpdateAppointmentReminderInfo(ReminderType.SMS)
            Return True ' Reminder successfully Sent
        Else
            ' The full error text from the gateway or email path is included after the client
            ' name.
            Throw New ApplicationException(String.Format("Error sending Reminder to {0}. Error Message Details follow." & vbCrLf & vbCrLf & "{1}", Me._view.SelectedRow("ClientFirstLastName"), MSGHash))
        End If
    End Function
    ''' <summary>
    ''' Sends the email reminder for the selected row in the same order as the SMS path. It throws
    ''' on no connection or no address. It returns False when the user declines a resend, no
    ''' template is found, or the send fails.
    ''' </summary>
    Public Function SendAppointmentEmail(ByVal LANNEVEL As QuadaLia) As Boolean
        ' This function needs
        ' AppointmentReminderID - From ConfirmationPresenter_SelectedColumn
        ' Temp Filename - from Properties Columns in App Gridcontrol
        ' SMS Mobile Number - The Client Contact table - from Properties Columns in App Gridcontrol
        Dim myEmailInterface As New uEmail(LANNEVEL)
        ' Unlike the SMS path, there is no check here that account settings have been entered.
        If Not myEmailInterface.CheckInternet Then
            Throw New ApplicationException("Internet Connection not detected")
        End If

        ' Don't resend if already sent
        If CBool(Me._view.SelectedRow("AppointmentEmailReminderSent")) Then
            Dim dlgResult As Boolean
            dlgResult = Me._view.SendEmailOverride()
            If Not dlgResult Then
                ' The user declined to resend, so nothing is sent or updated.
                Return False  ' NOT Sent
            End If
        End If
        ' Check for a valid Email Address
        Dim emailaddress As String
        ' The stored client address comes first, with the view's address as the fallback. Both
        ' empty throws.
        emailaddress = myEmailInterface.GetEmailAddress(Me._view.SelectedRow("ClientGUID"))
        If emailaddress = String.Empty Then
            emailaddress = Me._view.GetEmailAddress
            If emailaddress = String.Empty Then
                Throw New ApplicationException(String.Format("There is no Email Address in the database for Client {0}.", Me._view.SelectedRow("ClientFirstLastName")))
            End If
        End If
        '
        Me.PractitionerID = CInt(Me._view.SelectedRow("UserID"))
        Dim foundtemplate As Boolean
        foundtemplate = Me.GetTemplate(ReminderType.EMail)
        ' GetTemplate must run before the interface is configured, because it fills Message and
        ' MessageSubject.
        If foundtemplate = False Then
            ' No template found so exit 
            Return False ' No Template
        End If
        Dim result As Boolean
        myEmailInterface.MessageBody = Me.Message
        myEmailInterface.SMTPConfirmationSubjectLine = Me.MessageSubject
        myEmailInterface.SMTPSendFromAddress = Me._view.SendFromEmailAddress
        myEmailInterface.SMTPServer = Me._view.SMTPHostIDAddress
        myEmailInterface.Sendername = Me._view.UserName

        ' process message
        Dim msgTransform As New MessageTransformer
        ' Message and subject are merged separately. The merged body is passed directly to
        ' SendEmailEx below, while MessageBody still holds the raw template.
        Me.Message = msgTransform.ProcessReminderMessage(Me.Message, Me._view.SelectedRow("AppointmentGUID"), Me._view.UserName)
        ' The subject line is a template too, merged as the message is.
        myEmailInterface.SMTPConfirmationSubjectLine = msgTransform.ProcessReminderMessage(Me.MessageSubject, Me._view.SelectedRow("AppointmentGUID"), Me._view.UserName)

        Dim recips As New List(Of String)
        recips.Add(emailaddress)
        ' The single recipient is the address found above. The sent flag is set only when this
        ' returns True.
        result = myEmailInterface.SendEmailEx(recips, Me.Message, uEmail.EmailMessageType.Confirmation, Nothing, False, False, "")
        If result Then
            Me.UpdateAppointmentReminderInfo(ReminderType.EMail)
            Return True ' Reminder successfully been sent
        End If
        ' A failed send leaves the reminder marked as not sent, so it can be tried again.
        Return False
    End Function

    ''' <summary>
    ''' Sets the sent flag of the selected appointment's reminder record for the given type. Other
    ''' types commit without a change.
    ''' </summary>
    Private Sub UpdateAppointmentReminderInfo(ByVal TypeOfReminder As ReminderPresenter.ReminderType)
        ' Each update gets a fresh unit of work on the default data layer, so it cannot pick up
        ' changes pending from an earlier call.
        Me._uowApptReminder = New UnitOfWork(XpoDefault.DataLayer)
        ' Update the AppointmentReminderSMStatus table.
        Me.AppointmentReminder = Me._uowApptReminder.GetObjectByKey(Of Data.AppointmentReminder)(Me._view.SelectedRow("AppointmentGUID"))
        ' The reminder record's key is the AppointmentGUID, matching the join in the appointment
        ' queries.
        Select Case TypeOfReminder
            Case ReminderType.EMail : Me.AppointmentReminder.AppointmentEmailReminderSent = True
            Case ReminderType.SMS : Me.AppointmentReminder.AppointmentSMSReminderSent = True
        End Select
        ' Commit comes before Dispose; disposing first would drop the flag change.
        Me._uowApptReminder.CommitChanges()
        Me._uowApptReminder.Dispose()
    End Sub

    ''' <summary>
    ''' Loads the practitioner's chosen template for email or SMS into Message, plus the subject for
    ''' email. If no choice is stored it falls back to the first default template of that type, and
    ''' returns False when none exists.
    ''' </summary>
    Private Function GetTemplate(ByVal MessageType As ReminderType) As Boolean

        ' get the message template (the user default)
        Dim _uowUsers As New UnitOfWork(XpoDefault.DataLayer)
        ' The user is keyed by PractitionerID, so callers set that property first.
        Dim _userDefault As Data.Users = _uowUsers.GetObjectByKey(Of Data.Users)(Me.PractitionerID)
        Dim _currentTemplate As Data.Templates = Nothing
        Dim uow_settings As New UnitOfWork(XpoDefault.DataLayer)
        Try

        ' Default-template criterion; for SMS it reads "ContactTypeID = 3 AND DefaultTemplate =
        ' 1".
        Dim _criteria1 As CriteriaOperator = CriteriaOperator.Parse(String.Format("ContactTypeID = {0} AND DefaultTemplate = 1", CInt(MessageType)))
        Select Case MessageType
            Case ReminderType.EMail
                ' A null or 0 template ID means the user has no choice of their own, so the first
                ' default template of this type is used.
                If IsDBNull(_userDefault.UserEmailTemplate) OrElse _userDefault.UserEmailTemplate.Equals(0) Then
                    Dim _coll As New XPCollection(Of Data.Templates)(uow_settings, _criteria1, Nothing)
                    If _coll.Count = 0 Then
                        Return False
                    End If
                    _currentTemplate = _coll(0)
                Else
                    Dim _criteria2 As CriteriaOperator = CriteriaOperator.Parse(String.Format("ContactTypeID = {0} AND TemplateID = {1}", CInt(MessageType), _userDefault.UserEmailTemplate))
                    _currentTemplate = uow_settings.FindObject(Of Data.Templates)(_criteria2)
                    ' The stored template ID points to no template of this type, so the choice is
                    ' reset to 0 and saved.
                    If IsNothing(_currentTemplate) Then
                        _userDefault.UserEmailTemplate = 0
                        _uowUsers.CommitChanges()
                        ' The recursive call now sees 0 and takes the default path. The Finally
                        ' block still disposes this call's units of work.
                        Return GetTemplate(ReminderType.EMail)
                    End If
                End If
            Case ReminderType.SMS
                If IsDBNull(_userDefault.UserSMSTemplate) OrElse _userDefault.UserSMSTemplate.Equals(0) Then
                    Dim _coll As New XPCollection(Of Data.Templates)(uow_settings, _criteria1, Nothing)
                    If _coll.Count = 0 Then
                        Return False
                    End If
                    _currentTemplate = _coll(0)
                Else
                    Dim _criteria3 As CriteriaOperator = CriteriaOperator.Parse(String.Format("ContactTypeID = {0} AND TemplateID = {1}", CInt(MessageType), _userDefault.UserSMSTemplate))
                    _currentTemplate = uow_settings.FindObject(Of Data.Templates)(_criteria3)
                    If IsNothing(_currentTemplate) Then
                        _userDefault.UserSMSTemplate = 0
                        _uowUsers.CommitChanges()
                        Return GetTemplate(ReminderType.SMS)
                    End If
                End If
        End Select
        ' The template is read from uow_settings, which must stay open until here; it is disposed
        ' only in Finally.
        Me.Message = _currentTemplate.TemplateText
        If MessageType = ReminderType.EMail Then
            Me.MessageSubject = _currentTemplate.MessageSubjectLine
        End If
        Return True
        Finally
            ' Both units of work are disposed on every exit, including early returns and the
            ' recursive one.
            _uowUsers.Dispose()
            uow_settings.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Asks the SMS service for the delivery result of one message ID. With no internet connection,
    ''' it returns Nothing, which is the enum's default value.
    ''' </summary>
    Public Function CheckSMSResultCode(ByVal SMSMsgID As String) As SMSResultCode
        Dim smsapi As New uSMS(Me._view.SMSHelper)
        If smsapi.CheckInternet Then
            Return smsapi.GetMsgResult(SMSMsgID)
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Saves edits made to the view's SMS message list through the contacts adapter, which is
    ''' created fresh on each call.
    ''' </summary>
    Public Sub UpdateContacts()
        Dim contactadpt As IContactsDataAdapter
        contactadpt = DataAdapterFactory.GetContactsDataAdapter

        contactadpt.Update(Me._view.SMSMessageList)
    End Sub
#End Region

End Class
