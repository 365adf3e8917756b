' Declares XPO user and calendar-visibility collections plus a read-only UserID.
Imports DevExpress.Xpo
Imports vellaLix.Data

Public Interface ICalendarManagement
    Property UserList() As XPCollection(Of Users)
    Property CalendarList() As XPCollection(Of CalendarVisibility)
    ReadOnly Property UserID() As Integer
End Interface
