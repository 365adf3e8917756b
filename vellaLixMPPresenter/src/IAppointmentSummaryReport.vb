' Declares a date range and a write-only table of report appointments.
Imports vellaLix.MPBF

Public Interface IAppointmentSummaryReport
    WriteOnly Property AppointmentList() As DataTable
    Property StartDate() As Date
    Property EndDate() As Date
End Interface
