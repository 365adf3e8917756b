' Backs an appointment reminders screen. On construction it loads practitioners, clients and SMS
' result codes and hands each list to the view. Later calls load one day's appointments or SMS
' contacts and send reminders by phone, SMS or email. Each send reads the selected appointment and
' its reminder record from the view, fetches the practitioner's template into Message and
' MessageSubject, and personalises the text before sending. It then commits the matching sent flag
' through an XPO unit of work. AppointmentDate must be set before loading by date, and a view
' selection must exist before sending.
Imports System.Windows.Forms
Imports ICSharpCode.SharpZipLib
Imports LumiSoft.Net.SMTP.Client
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports PerceptiveMCAPI
Imports vellaLix.MPBF
Imports vellaLix.Data
<Serializable()> _
Public Class AppointmentRemindersPresenter

#Region "Class Level Declarations"

#Region "View Object and Data Objects"
  Private _view As IAppointmentsReminders
  Private _appointmentList As AppointmentsDataSet
  ''' <summary>
  ''' These factory-created adapters are field initialisers, so they exist before the constructor
  ''' body runs Init, which already calls _clientListAdapter.
  ''' </summary>
  Private _appointmentsDataAdapterAll As IdpAppointmentRemindersAllDataAdapter = DataAdapterFactory.GetdpAppointmentRemindersAllDataAdapter

  Private _appointmentUpdaterAdapter As IAppointmentsDataAdapter1 = DataReaderFactory.GetAppointmentsDataAdapter
  Private _practitionerList As dpPractitionerListDataSet
  Private _reminderType As AppointmentRemindersPresenter.ReminderType
  Private _practitionerID As Integer
  Private _clientList As dpClientListDataSet
  Private _clientListAdapter As IdpClientListDataAdapter = DataAdapterFactory.GetdpClientListDataAdapter

  Private _smsMessageList As ContactsDataSet

  Private _smsMessageListAdapter As IdpSMSResultsDataAdapter = DataAdapterFactory.GetdpSMSResultsDataAdapter

#End Region
  Private _appointmentDate As Date
  Private _appointment As AppointmentsDataSet.AppointmentsRow
  Private _sMSMessage As ContactsDataSet.ContactsRow
#Region " Appointment Email "
  Private _message As String
  Private _messageSubject As String
#End Region

#End Region

#Region " Class Methods "

#Region " Constructors "
  ' Constructor used by the public constructor, when the view does not want to provide data objects.
  Private Sub New(ByVal view As IAppointmentsReminders, ByVal appointmentsList As AppointmentsDataSet, _
    ByVal practitionerList As dpPractitionerListDataSet, _
    ByVal contactsList As ContactsDataSet)
    MyBase.New()
    _view = view
    _appointmentList = appointmentsList
    _practitionerList = practitionerList
    _smsMessageList = contactsList
    ' Init must come after the assignments above, because GetPractitioners fills the
    ' _practitionerList instance stored here and every loader writes to _view.
    Init()
  End Sub

  ' This constructor is used by views wishing the presenter to create the DataSet objects.
  Public Sub New(ByVal _view As IAppointmentsReminders)
    ' Empty datasets are passed, so the lists the view receives during Init are the ones this
    ' presenter keeps filling.
    Me.New(_view, New AppointmentsDataSet, _
     New dpPractitionerListDataSet, _
     New ContactsDataSet)
  End Sub

#End Region

  ''' <summary>
  ''' Each loader assigns its result to the view, so the view must accept these lists while it is
  ''' still constructing the presenter.
  ''' </summary>
  Private Sub Init()
    GetPractitioners()
    GetClients()
    GetSMSResultCodes()
  End Sub

  Public Sub GetClients()
    ' A new dataset on every call means a repeated call replaces the view's client list instead of
    ' adding to the old rows.
    _clientList = New dpClientListDataSet
    _clientListAdapter.Fill(_clientList, 1, 0, MPLicense.Config.IncludeInactiveClientsInClientList, False)
    _view.ClientList = _clientList
  End Sub

  Private Sub GetSMSResultCodes()
    ' The table holds the Int32 value of each code in "ID" and its description in "Value", one row
    ' per entry in SMSResultCodeMetaData.Values.
    Dim smsResults = New DataTable
    With smsResults
      .Columns.Add("ID", Type.GetType("System.Int32"))
      .Columns.Add("Value", Type.GetType("System.String"))
    End With
    Dim enumVal As SMSResultCode
    Dim enumArray As Array = SMSResultCodeMetaData.Values
    Dim row As DataRow
    With smsResults
      ' BeginLoadData turns off notifications, index upkeep and constraints until EndLoadData, so
      ' the rows load as one batch.
      .BeginLoadData()
      For Each enumVal In enumArray
        row = smsResults.NewRow()
        'Add each row's item values. The first column is the 
        'enumeration's integral value, and 
        'the second is the enumeration's description.
        row(0) = enumVal
        row(1) = SMSResultCodeMetaData.GetDescription(enumVal)
        .Rows.Add(row)
        row = Nothing
      Next
      .EndLoadData()
    End With

    _view.SMSResultCodeList = smsResults
  End Sub

  Public Sub GetAppointments()
    ' Clearing first stops rows from the previous date from mixing with the new date's rows.
    _appointmentList.Clear()
    _appointmentsDataAdapterAll.Fill(_appointmentList, AppointmentDate)
    For Each _row As AppointmentsDataSet.AppointmentsRow In _appointmentList.Appointments
      ' Delete only marks the row, so the loop over the same table can go on. AcceptChanges below
      ' then removes the marked rows and resets the states of the rest. Cancelled appointments are
      ' thus dropped from the list alone, and no pending deletion reaches UpdateAppointments.
      If _row.AppointmentCancelled Then
        _row.Delete()
      End If
    Next
    _appointmentList.AcceptChanges()

    _view.AppointmentList = _appointmentList
  End Sub

  ''' <summary>
  ''' DateType 0 passes AppointmentDate as the adapter's last argument and 1 passes it as the middle
  ''' one. Any other value leaves the list empty but still gives it to the view.
  ''' </summary>
  Public Sub GetSMSMessages(ByVal DateType As Integer)
    _smsMessageList.Clear()
    Select Case DateType
      'Case 0 - sent
      Case 0
        _smsMessageListAdapter.Fill(_smsMessageList, Nothing, AppointmentDate)
      'Case 1 - delivered
      Case 1
        _smsMessageListAdapter.Fill(_smsMessageList, AppointmentDate, Nothing)
    End Select

    _view.SMSMessageList = _smsMessageList
  End Sub

  Private Sub GetPractitioners()
    Dim _a As IdpPractitionerListDataAdapter = DataAdapterFactory.GetdpPractitionerListDataAdapter
    ' Fills the same dataset instance passed to the constructor, so the view and the presenter
    ' share it.
    _a.Fill(_practitionerList, False)
    _view.PractitionerList = _practitionerList
  End Sub

  Public Sub UpdateAppointments()
    ' Saves whatever dataset the view now holds, which need not be the _appointmentList instance.
    _appointmentUpdaterAdapter.Update_Override(_view.AppointmentList)
  End Sub

#Region "Application Properties"
  Public Property AppointmentList() As AppointmentsDataSet
    Get
      Return _appointmentList
    End Get
    Set(ByVal Value As AppointmentsDataSet)
      _appointmentList = Value
    End Set
  End Property

  Public Property SMSMessageList() As ContactsDataSet
    Get
      Return _smsMessageList
    End Get
    Set(ByVal Value As ContactsDataSet)
      _smsMessageList = Value
    End Set
  End Property

  ''' <summary>
  ''' GetTemplate converts these values to ContactTypeID, so EMail gives the filter "ContactTypeID =
  ''' 2 AND DefaultTemplate = 1".
  ''' </summary>
  Public Enum ReminderType As Integer
    All = 0
    Phone = 1
    EMail = 2
    SMS = 3
  End Enum

  Public Property ActiveReminderType() As ReminderType
    Get
      Return _reminderType
    End Get
    Set(ByVal Value As ReminderType)
      _reminderType = Value
    End Set
  End Property

  Public Property PractitionerID() As Integer
    Get
      Return _practitionerID
    End Get
    Set(ByVal Value As Integer)
      _practitionerID = Value
    End Set
  End Property

  Public Property AppointmentDate() As Date
    Get
      Return _appointmentDate
    End Get
    Set(ByVal Value As Date)
      _appointmentDate = Value
    End Set
  End Property

  ''' <summary>
  ''' The selected appointment lives in the view, and every send method reads it from there, so a
  ''' selection must exist first.
  ''' </summary>
  Public Property Appointment() As AppointmentsDataSet.AppointmentsRow
    Get
      Return _view.Appointment
    End Get
    Set(ByVal value As AppointmentsDataSet.AppointmentsRow)
      _view.Appointment = value
    End Set
  End Property

  ''' <summary>
  ''' UpdateAppointmentReminderInfo writes through this setter, which replaces the view's reminder
  ''' object with one loaded in its own unit of work.
  ''' </summary>
  Public Property AppointmentReminder() As AppointmentReminder
    Get
      Return _view.AppointmentReminder
    End Get
    Set(ByVal value As AppointmentReminder)
      _view.AppointmentReminder = value
    End Set
  End Property

  Public Property SMSMessage() As ContactsDataSet.ContactsRow
    Get
      Return _view.SMSMessage
    End Get
    Set(ByVal value As ContactsDataSet.ContactsRow)
      _view.SMSMessage = value
    End Set
  End Property

#End Region

  Public Sub SendAppointmentPhone()
    ' A phone reminder only records that it was made, with no message or template.
    UpdateAppointmentReminderInfo(ReminderType.Phone)
  End Sub

  ''' <summary>
  ''' Checks run in this order: SMS account details, connection, already sent, then recipient
  ''' number. When a reminder was already sent and the view gives no override, Exit Function returns
  ''' the Boolean default, False.
  ''' </summary>
  Public Function SendAppointmentSMS(ByVal LANNEVEL As QuadaLia) As Boolean
    Dim mSMS As ISMS = New uSMS(_view.SMSHelper)
    If Not _view.SMSHelper.SMSDetailsEntered Then
      Throw New ApplicationException("SMS Account Information has not been entered in the Options form.")
    End If
    If Not mSMS.CheckInternet() Then
      Throw New ApplicationException("Unable to connect to the SMS Service Provider." & vbCrLf & "Please check your internet connection is active and double check that the SMS Account details (inc username and password) are correctly entered.")
    End If
    If AppointmentReminder.AppointmentSMSReminderSent Then
      If Not _view.SendSMSOverride Then Exit Function
    End If
    ' When the database has no number, the view is asked for one. An empty answer there stops the
    ' send with an exception.
    Dim mobileNumber As String = mSMS.GetMobilePhone(Appointment.ClientGUID)
    Dim msgID As String
    If mobileNumber = String.Empty Then
      mobileNumber = _view.GetMobileNumber
      If mobileNumber = String.Empty Then
        Throw New ApplicationException(String.Format("There is no Mobile Number in the database for Client {0}.", Appointment.ClientFirstLastName))
      End If
    End If
    ' GetTemplate looks up the user by PractitionerID, so it must be set from the appointment
    ' first.
    PractitionerID = Appointment.PractitionerID
    If Not GetTemplate(ReminderType.SMS) Then Return False
    ' The SMS object gets the raw template text, and the call below then replaces Message with the
    ' personalised text that is actually sent.
    mSMS.MessageBody = Message
    Dim messageTransformer As New MessageTransformer
    Message = messageTransformer.ProcessReminderMessage(Message, Appointment.AppointmentGUID, _view.UserName)

    ' Any reply option other than Email2SMS sends through the SMS service. Email2SMS mails the
    ' text to a gateway address built from the mobile number.
    If _view.SMSHelper.ReplyOption <> uSMS.SMSReplyOptions.Email2SMS Then
      msgID = mSMS.SendMessage(Message, mobileNumber, _view.SMSHeader, Appointment.AppointmentGUID, False, _view.SMSHelper.ReplyOption)
    Else
      'use email
      Dim email As New uEmail(LANNEVEL)
      Dim emailAddress As String = String.Format("{0}@email.smsglobal.com", mobileNumber)
      With email
        .MessageBody = Message
        .SMTPConfirmationSubjectLine = "Email2SMS"
        .SMTPSendFromAddress = _view.SendFromEmailAddress
        .SMTPServer = _view.SMTPHostIDAddress
        .Sendername = _view.UserName 'change this to doctor name
        Dim mailRecipients As New List(Of String)
        mailRecipients.Add(emailAddress)
        If Not .SendEmailEx(mailRecipients, Message, uEmail.EmailMessageType.Confirmation, Nothing, False, True, "") Then
          msgID = "ERR"
        Else
          msgID = "EMAIL2SMS_OK"
          mSMS.MessageBody = Message
          ' Contact history is added here only for the email route.
          mSMS.AddToContactHistory(Appointment.AppointmentGUID, mobileNumber, False)
        End If
      End With
    End If

    ' Success is any ID not beginning with "ERR". For example "EMAIL2SMS_OK" marks the reminder
    ' sent, while "ERR" throws with the ID in the text.
    If Left(msgID, 3) <> "ERR" Then
      UpdateAppointmentReminderInfo(ReminderType.SMS)
      Return True
    Else
      Throw New ApplicationException(String.Format("Error sending Reminder to {0}. Error Message Details follow." & vbCrLf & vbCrLf & "{1}", Appointment.ClientFirstLastName, msgID))
    End If
  End Function

  ''' <summary>
  ''' Follows the SMS flow, but a failed send returns False instead of throwing, and the sent flag
  ''' is set only after SendEmailEx succeeds.
  ''' </summary>
  Public Function SendAppointmentEmail(ByVal LANNEVEL As QuadaLia) As Boolean
    Dim _email As uEmail = New uEmail(LANNEVEL)
    If Not _email.CheckInternet() Then
      Throw New ApplicationException("Internet Connection not detected")
    End If
    If AppointmentReminder.AppointmentEmailReminderSent Then
      If Not _view.SendEmailOverride Then Exit Function
    End If
    Dim mailRecipients As List(Of String)
    ' As with SMS, an address missing from the database falls back to the view, and an empty
    ' result throws.
    Dim emailAddress As String = _email.GetEmailAddress(Appointment.ClientGUID)
    If emailAddress = String.Empty Then
      emailAddress = _view.GetEmailAddress
      If emailAddress = String.Empty Then
        Throw New ApplicationException(String.Format("There is no Email Address in the database for Client {0}.", Appointment.ClientFirstLastName))
      End If
    End If
    PractitionerID = Appointment.PractitionerID
    If Not GetTemplate(ReminderType.EMail) Then Return False
    With _email
      .MessageBody = Message
      .SMTPConfirmationSubjectLine = MessageSubject
      .SMTPSendFromAddress = _view.SendFromEmailAddress
      .SMTPServer = _view.SMTPHostIDAddress
      .Sendername = _view.UserName 'change this to doctor name
      Dim messageTransformer As New MessageTransformer
      ' Personalising happens after MessageBody is set, so only the text passed to SendEmailEx
      ' carries the transformed message.
      Message = messageTransformer.ProcessReminderMessage(Message, Appointment.AppointmentGUID, _view.UserName)

      mailRecipients = New List(Of String)
      mailRecipients.Add(emailAddress)

      If .SendEmailEx(mailRecipients, Message, uEmail.EmailMessageType.Confirmation, Nothing, False, False, "") Then
        UpdateAppointmentReminderInfo(ReminderType.EMail)
        Return True
      Else
        Return False
      End If
    End With
  End Function

  Private Sub UpdateAppointmentReminderInfo(ByVal TypeOfReminder As ReminderType)
    ' A fresh unit of work on the default data layer keeps this commit apart from other sessions.
    ' It is committed and then disposed.
    Dim _unitOfWork As New UnitOfWork(XpoDefault.DataLayer)
    AppointmentReminder = _unitOfWork.GetObjectByKey(Of AppointmentReminder)(_view.Appointment.AppointmentGUID)

    With AppointmentReminder
      Select Case TypeOfReminder
        Case ReminderType.EMail
          .AppointmentEmailReminderSent = True
        Case ReminderType.SMS
          .AppointmentSMSReminderSent = True
        Case ReminderType.Phone
          .AppointmentPhoneReminderSent = True
        ' All sets no flag, but the commit below still runs.
        Case ReminderType.All
          'do nothing yet
      End Select
    End With
    _unitOfWork.CommitChanges()
    _unitOfWork.Dispose()
  End Sub

  ''' <summary>
  ''' Loads the practitioner by PractitionerID, picks the user's saved template for this type, or
  ''' the type's default template when none is set, and stores its text. It returns False only when
  ''' no default template exists.
  ''' </summary>
  Private Function GetTemplate(ByVal MessageType As ReminderType) As Boolean
    Dim _messagesUoW As New UnitOfWork
    Dim _user As Users = _messagesUoW.GetObjectByKey(Of Users)(PractitionerID)
    Dim _messageTemplateF As DevExpress.Data.Filtering.CriteriaOperator
    Dim _messageTemplate As Templates = Nothing
    Dim _tempUow As New UnitOfWork
    Try
    ' Builds the default-template filter up front, because both cases fall back to it when the
    ' user has no template id.
    _messageTemplateF = CriteriaOperator.Parse(String.Format("ContactTypeID = {0} AND DefaultTemplate = 1", Convert.ToInt32(MessageType)))
    Select Case MessageType
      Case ReminderType.EMail
        If IsDBNull(_user.UserEmailTemplate) OrElse _user.UserEmailTemplate.Equals(0) Then 'should never happen
          ' With several default templates, the first in collection order is used.
          Dim _tempColl As New XPCollection(Of Templates)(_tempUow, _messageTemplateF)
          If _tempColl.Count = 0 Then
            Return False
          End If
          _messageTemplate = _tempColl(0)
        Else
          Dim _tempF = CriteriaOperator.Parse(String.Format("ContactTypeID = {0} AND TemplateID = {1}", _
                                                            Convert.ToInt32(MessageType), _
                                                            _user.UserEmailTemplate))
          _messageTemplate = _tempUow.FindObject(Of Templates)(_tempF)

          'This just states that the practitioner has been set up with an incorrect template id
          If IsNothing(_messageTemplate) Then
            _user.UserEmailTemplate = 0
            _messagesUoW.CommitChanges()
            Return GetTemplate(MessageType)
          End If
        End If
      Case ReminderType.SMS
        If IsDBNull(_user.UserSMSTemplate) OrElse _user.UserSMSTemplate.Equals(0) Then 'should never happen
          Dim _tempColl As New XPCollection(Of Templates)(_tempUow, _messageTemplateF)
          If _tempColl.Count = 0 Then
            Return False
          End If
          _messageTemplate = _tempColl(0)
        Else
          Dim _tempF = CriteriaOperator.Parse(String.Format("ContactTypeID = {0} AND TemplateID = {1}", _
                                                            Convert.ToInt32(MessageType), _
                                                            _user.UserSMSTemplate))
          _messageTemplate = _tempUow.FindObject(Of Templates)(_tempF)

          'This just states that the practitioner has been set up with an incorrect template id
          If IsNothing(_messageTemplate) Then
            _user.UserSMSTemplate = 0
            _messagesUoW.CommitChanges()
            Return GetTemplate(MessageType)
          End If
        End If
    End Select

    Message = _messageTemplate.TemplateText
    ' Only email templates supply a subject. MessageSubject keeps its earlier value after an SMS
    ' template.
    If MessageType = ReminderType.EMail Then MessageSubject = _messageTemplate.MessageSubjectLine

    Return True
    Finally
      _tempUow.Dispose()
      _messagesUoW.Dispose()
    End Try
  End Function

  ''' <summary>
  ''' Without a connection the provider is not queried, and Unknown is returned.
  ''' </summary>
  Public Function CheckSMSResultCode(ByVal SMSMsgID As String) As SMSResultCode
    Dim mSMS As New uSMS(_view.SMSHelper)
    If mSMS.CheckInternet() Then
      Return mSMS.GetMsgResult(SMSMsgID)
    End If
    Return SMSResultCode.Unknown
  End Function

  Public Sub UpdateContacts()
    Dim _contactsDA As IContactsDataAdapter = DataAdapterFactory.GetContactsDataAdapter
    ' Saves the view's SMS list, so changes made in the view reach the database.
    _contactsDA.Update(_view.SMSMessageList)
  End Sub

#Region " Appointment Email "
  ''' <summary>
  ''' This is state shared between calls. GetTemplate sets it to the template text, and the send
  ''' methods overwrite it with the personalised version.
  ''' </summary>
  Public Property Message() As String
    Get
      Return _message
    End Get
    Set(ByVal value As String)
      _message = value
    End Set
  End Property

  Public Property MessageSubject() As String
    Get
      Return _messageSubject
    End Get
    Set(ByVal value As String)
      _messageSubject = value
    End Set
  End Property
#End Region

#End Region

End Class
