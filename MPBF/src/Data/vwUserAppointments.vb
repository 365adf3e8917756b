' Returns an XPView of one practitioner's appointments whose date falls within a window around
' today, exposing six columns from Appointments.
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Namespace Data
Public Class vwUserAppointments
    ''' <summary>
    ''' If DaysBack is negative and larger in size than DaysFwd, the start falls after the end and
    ''' nothing matches; DaysBack -3 with DaysFwd 1 gives today+3 to today+1.
    ''' </summary>
    Public Shared Function GetList(UserID As Integer, DaysBack As Integer, DaysFwd As Integer) As XPView
        ' Each call opens its own Session on the default data layer, and the returned view stays
        ' tied to it.
        Dim Session As New Session(XpoDefault.DataLayer)
        ' Both ends are inclusive. With DaysBack 7 and DaysFwd 14 the window spans 22 calendar
        ' days.
        Dim StartDate As Date = DateAdd(DateInterval.Day, -DaysBack, Today.Date)
        Dim EndDate As Date = DateAdd(DateInterval.Day, DaysFwd, Today.Date)

        Dim view As New XPView(Session, GetType(Appointments))
        ' Each column maps to the same-named property, unsorted and ungrouped, with fetching on.
        view.Properties.AddRange(New ViewProperty() {New ViewProperty("AppointmentGUID", SortDirection.None, "[AppointmentGUID]", False, True),
            New ViewProperty("AppointmentStartTime", SortDirection.None, "[AppointmentStartTime]", False, True),
            New ViewProperty("AppointmentEndTime", SortDirection.None, "[AppointmentEndTime]", False, True),
            New ViewProperty("AppointmentNotes", SortDirection.None, "[AppointmentNotes]", False, True),
            New ViewProperty("AppointmentCancelled", SortDirection.None, "[AppointmentCancelled]", False, True),
            New ViewProperty("ClientFirstLastName", SortDirection.None, "[ClientFirstLastName]", False, True)})

        ' Dates are written as year-month-day so the culture setting does not change the criteria
        ' string.
        view.CriteriaString = String.Format("[PractitionerID] = {0} AND [AppointmentDate] >= '{1}' AND [AppointmentDate] <= '{2}'", UserID, Format(StartDate, "yyyy-MM-dd"), Format(EndDate, "yyyy-MM-dd"))
        Return view
    End Function
End Class
End Namespace
