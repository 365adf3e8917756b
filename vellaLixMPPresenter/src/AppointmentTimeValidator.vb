' Decides whether an appointment lies inside a working-hours window, with three overloads: one
' compares times of day, one compares plain TimeSpans and one compares full date-times. Each
' starts from True and turns False if the start or the end falls before the window's start or
' after its end, so both bounds are inclusive. The start and the end are tested separately, and
' their order relative to each other is not compared.
Imports DevExpress.XtraScheduler

Public Class AppointmentTimeValidator

    ''' <summary>
    ''' Checks if appointment time falls within the working hours
    ''' </summary>
    ''' <param name="StartTime"></param>
    ''' <param name="EndTime"></param>
    ''' <param name="WorkHoursStartTime"></param>
    ''' <param name="WorkHoursEndTime"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function IsAppointmentTimeValid(ByVal StartTime As Date, ByVal EndTime As Date, ByVal WorkHoursStartTime As TimeSpan, ByVal WorkHoursEndTime As TimeSpan) As Boolean
        ' Only the TimeOfDay of each Date is used, so the calendar date plays no part; with hours
        ' 09:00 to 17:00, a start of 08:30 fails, and an end of exactly 17:00 passes because the
        ' test is > rather than >=.
        Dim oReturn As Boolean = True

        'Check Start Time
        If StartTime.TimeOfDay < WorkHoursStartTime Or StartTime.TimeOfDay > WorkHoursEndTime Then _
           oReturn = False
        If EndTime.TimeOfDay > WorkHoursEndTime Or EndTime.TimeOfDay < WorkHoursStartTime Then _
           oReturn = False
        Return oReturn

    End Function

    Public Shared Function IsAppointmentTimeValid(ByVal StartTime As TimeSpan, ByVal EndTime As TimeSpan, ByVal WorkHoursStartTime As TimeSpan, ByVal WorkHoursEndTime As TimeSpan) As Boolean
        Dim oReturn As Boolean = True

        'Check Start Time
        If StartTime < WorkHoursStartTime Or StartTime > WorkHoursEndTime Then _
           oReturn = False
        If EndTime > WorkHoursEndTime Or EndTime < WorkHoursStartTime Then _
           oReturn = False
        Return oReturn

    End Function
    ''' <summary>
    ''' Here whole date-time values are compared, so a window only matches if it carries the same
    ''' date as the appointment.
    ''' </summary>
    Public Shared Function IsAppointmentTimeValid(ByVal StartTime As Date, ByVal EndTime As Date, ByVal WorkHoursStartTime As Date, ByVal WorkHoursEndTime As Date) As Boolean

        Dim oReturn As Boolean = True

        'Check Start Time
        If StartTime < WorkHoursStartTime Or StartTime > WorkHoursEndTime Then _
           oReturn = False
        If EndTime > WorkHoursEndTime Or EndTime < WorkHoursStartTime Then _
           oReturn = False
        Return oReturn
    End Function


End Class
