Imports vellaLix.Data



''' <summary>
''' Contract for the appointment book. The screen supplies UserID, SelectedDate and the scheduler
''' objects as read-only values. The appointment, practitioner, user, task, note and waiting lists
''' can be read and written.
''' </summary>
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
    ''' This is typed as a Task collection, the same type as TaskList.
    ''' </summary>
    Property IncomingSMSList() As DevExpress.Xpo.XPCollection(Of Task)
    Property WaitingList() As DevExpress.Xpo.XPCollection(Of vellaLix.Data.WaitingList)
    ''' <summary>
    ''' Both balance queries take the client's Guid.
    ''' </summary>
    Function ClientHasOutstandingBalance(ByVal clientGUID As Guid) As Boolean
    Function ClientOutstandingBalance(ByVal clientGUID As Guid) As Decimal
    ReadOnly Property schAppointments() As DevExpress.XtraScheduler.SchedulerControl
    Sub UpdateSchedule()
    Sub CheckForNewAppointments()
    Property TimeChecked() As Boolean
    Property ConsultColourList() As System.Collections.Generic.Dictionary(Of System.Guid, Integer)

End Interface
