' Builds a read-only view of the calendars one user may see, one row per visibility record,
' holding only rows whose practitioner is still enabled. The view runs over the visibility records
' and reaches into the practitioner for the ID and the display name. Rows come back in the stored
' calendar order. The caller gets the view together with the session created here, which the view
' keeps using.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

Namespace Data
Public Class vwAvailableCalendars
	Public Shared Function GetList(UserID As Integer) As XPView
		Dim uow As New Session(XpoDefault.DataLayer)
		Dim returnClientPhone As XPView = New XPView(uow, GetType(CalendarVisibility))

		' UserID is an Integer, so it goes straight into the text. For UserID 5 the filter reads
		' "[UserID] = 5 AND [Practitioner].[UserEnabled] = 1".
		returnClientPhone.CriteriaString = "[UserID] = " & UserID & " AND [Practitioner].[UserEnabled] = 1"

		' The full name joins first and last name with one space, so "Ann" and "Lee" give "Ann
		' Lee". CalendarOrder is the only column with a sort direction, so it alone fixes the row
		' order.
		returnClientPhone.Properties.AddRange(New ViewProperty() {New ViewProperty("CalendarVisibilityUserID", DevExpress.Xpo.SortDirection.None, CalendarVisibility.Fields.UserID.PropertyName.ToString, False, True), New ViewProperty("CalendarVisibilityPractitionerID", DevExpress.Xpo.SortDirection.None, CalendarVisibility.Fields.Practitioner.UserID.PropertyName.ToString, False, True), New ViewProperty("CalendarPractitionerFullName", DevExpress.Xpo.SortDirection.None, "Practitioner.UserFirstname + ' '  + Practitioner.UserLastName", False, True), New ViewProperty("CalendarBackColour", DevExpress.Xpo.SortDirection.None, CalendarVisibility.Fields.CalendarBackColour.PropertyName.ToString, False, True), New ViewProperty("ShowCalendar", DevExpress.Xpo.SortDirection.None, CalendarVisibility.Fields.ShowCalendar.PropertyName.ToString, False, True), New ViewProperty("CalendarOrder", DevExpress.Xpo.SortDirection.Ascending, CalendarVisibility.Fields.CalendarOrder.PropertyName.ToString, False, True), New ViewProperty("CalendarReadOnly", DevExpress.Xpo.SortDirection.None, CalendarVisibility.Fields.CalendarReadOnly.PropertyName.ToString, False, True)})
		Return returnClientPhone

	End Function

End Class
End Namespace
