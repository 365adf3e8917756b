' Declares the members a reminders screen must provide: lists that are only pushed into it,
' appointment and SMS contact data that can be read and replaced, and settings it exposes
' read-only. Appointment and SMSMessage are typed as rows of the datasets used by AppointmentList
' and SMSMessageList.
Imports vellaLix.MPBF

''' <summary>
''' Reminders screen. The screen supplies the SMS credentials, header, country code, send-from
''' address and user details as read-only values. GetEmailAddress and GetMobileNumber return contact
''' details.
''' </summary>
Public Interface IAppointmentsReminders
    ''' <summary>
    ''' Write-only, like ClientList and SMSResultCodeList, so callers can hand the screen a list but
    ''' cannot read it back through this interface.
    ''' </summary>
    WriteOnly Property PractitionerList() As dpPractitionerListDataSet
    Property AppointmentList() As MPBF.AppointmentsDataSet
    Property Appointment() As AppointmentsDataSet.AppointmentsRow
    Property AppointmentReminder() As Data.AppointmentReminder
    Property SMSMessageList() As ContactsDataSet
    Property SMSMessage() As ContactsDataSet.ContactsRow
    ''' <summary>
    ''' Unlike the other lists, this one is an untyped DataTable.
    ''' </summary>
    WriteOnly Property SMSResultCodeList() As DataTable
    WriteOnly Property ClientList() As dpClientListDataSet
    ReadOnly Property SMTPHostIDAddress() As String
    ReadOnly Property UserName() As String
    ReadOnly Property UserID() As Integer
    ReadOnly Property SMSUsername() As String
    ReadOnly Property SMSPassword() As String
    ReadOnly Property SMSHeader() As String
    ReadOnly Property SendFromEmailAddress() As String
    ReadOnly Property CountryCode() As String
    Function SendEmailOverride() As Boolean
    Function GetEmailAddress() As String
    Function SendSMSOverride() As Boolean
    ReadOnly Property SMSHelper() As ISMSHelper
    Function GetMobileNumber() As String
    Property AppointmentGUID() As System.Guid
    Property ClientGUID() As Guid
    Property ClientFirstLastName() As String
    Sub RefreshClients()

End Interface
