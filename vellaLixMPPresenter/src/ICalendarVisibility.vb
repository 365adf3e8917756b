''' <summary>
''' Declares only a read-only integer UserID for calendar visibility.
''' </summary>
Public Interface ICalendarVisibility
    ReadOnly Property UserID() As Integer
End Interface
