' Declares the appointment editor's contract: the DevExpress appointment and reminder being
' edited, the work-hour and conflict settings it reads, reminder flags, and Get calls that load
' its lookup lists.
Imports DevExpress.XtraScheduler

Public Interface IAppointmentEdit
    ReadOnly Property UserID() As Integer
    Function ContinueWithInvalidTime() As Boolean
    Sub GetClients()
    Sub GetUsers()
    Sub GetPractitioners()
    ReadOnly Property StatusIDDefault() As Integer
    Sub GetConsultationItems()
    ''' <summary>
    ''' Work-hour bounds are TimeSpans measured from midnight, so 9:00 is TimeSpan.FromHours(9).
    ''' </summary>
    ReadOnly Property WorkHoursStartTime() As TimeSpan
    ReadOnly Property WorkHoursEndTime() As TimeSpan
    ReadOnly Property AllowAppointmentConflicts() As Boolean
    Property SMSReminder() As Boolean
    Property EmailReminder() As Boolean
    Property PhoneReminder() As Boolean
    Property schedular() As DevExpress.XtraScheduler.SchedulerControl
    ReadOnly Property practitionerSchedule() As DevExpress.XtraScheduler.SchedulerStorage
    Property apt() As DevExpress.XtraScheduler.Appointment
    Property aptReminder() As vellaLix.Data.AppointmentReminder
    Sub UpdateForm()
    Sub GetClientReferrals()
    Sub GetCancellationReasons()
    Sub ShowNonCasualItems()
    Sub HideNonCasualItems()
End Interface
