' Declares what an appointment book screen exposes. It holds appointment, note, user, task,
' waiting-list and schedule collections, the scheduler control and its storage, and the practice's
' SMS and email settings. Members with only a setter are filled in from outside. Read-only members
' such as UserID, SelectedDate and the SMS values are read from the screen. The Sub and Function
' members let outside code tell the screen that calendars, sync or schedule data changed, and ask
' it for balances or contact details.
Imports vellaLix.Data



Public Interface IAppointmentBook
    Property AppointmentList() As MPBF.AppointmentsDataSet
    Property NotesList() As DevExpress.Xpo.XPCollection(Of vellaLix.Data.Notes)

    Property Practitioners() As vwAvailableCalendarsDataSet

    ReadOnly Property UserID() As Integer
    ReadOnly Property SelectedDate() As System.DateTime
    Property AppointmentGUID() As System.Guid
    ReadOnly Property AvailableHoursSchedulerStorage() As DevExpress.XtraScheduler.SchedulerStorage
    Sub CalendarsUpdated()
    WriteOnly Property LocationList() As MPBF.LocationsDataSet
    Property lastFetchedInterval() As DevExpress.XtraScheduler.TimeInterval
    Property UserList() As DevExpress.Xpo.XPCollection(Of Users)
    Property TaskList() As DevExpress.Xpo.XPCollection(Of Task)
    ''' <summary>
    ''' IncomingSMSList is typed as a Task collection, the same element type as TaskList.
    ''' </summary>
    Property IncomingSMSList() As DevExpress.Xpo.XPCollection(Of Task)
    Property WaitingList() As DevExpress.Xpo.XPCollection(Of vellaLix.Data.WaitingList)
    Function ClientHasOutstandingBalance(ByVal clientGUID As Guid) As Boolean
    Function ClientOutstandingBalance(ByVal clientGUID As Guid) As Decimal
    ReadOnly Property schAppointments() As DevExpress.XtraScheduler.SchedulerControl
    Sub UpdateSchedule()
    Sub CheckForNewAppointments()
    Property TimeChecked() As Boolean
    ''' <summary>
    ''' Keys are Guids and values are Integers; reading a missing key through the Dictionary indexer
    ''' throws KeyNotFoundException.
    ''' </summary>
    Property ConsultColourList() As System.Collections.Generic.Dictionary(Of System.Guid, Integer)
    Property ScheduleList() As DevExpress.Xpo.XPCollection(Of PractitionerSchedule)
    Sub SyncCompleted()
    Property ClientGUID() As Guid
    Property ClientFirstLastName() As String
    Property Appointment() As MPBF.AppointmentsDataSet.AppointmentsRow
    Property AppointmentReminder() As AppointmentReminder
    Property SMSMessageList() As MPBF.ContactsDataSet
    Property SMSMessage() As MPBF.ContactsDataSet.ContactsRow
    WriteOnly Property SMSResultCodeList() As System.Data.DataTable
    ReadOnly Property SMTPHostIDAddress() As String
    ReadOnly Property UserName() As String
    ReadOnly Property SMSUsername() As String
    ReadOnly Property SMSPassword() As String
    ReadOnly Property SMSHeader() As String
    ReadOnly Property SendFromEmailAddress() As String
    ReadOnly Property CountryCode() As String
    ReadOnly Property SMSHelper() As ISMSHelper
    Function SendEmailOverride() As Boolean
    Function SendSMSOverride() As Boolean
    Function GetEmailAddress() As String
    Function GetMobileNumber() As String

End Interface
