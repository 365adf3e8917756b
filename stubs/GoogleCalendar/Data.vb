' Stand-in for the Google Calendar v3 data: the calendars and events the service holds.
Namespace Google.Apis.Calendar.v3.Data

    Public Class [Event]
        Public Property Id As String
        Public Property Summary As String
        Public Property Description As String
        Public Property Location As String
        Public Property Start As EventDateTime
        Public Property [End] As EventDateTime
        Public Property ColorId As String
        Public Property Status As String
        Public Property Sequence As Integer?
    End Class

    ''' <summary>A start or end time, as RFC 3339 text.</summary>
    Public Class EventDateTime
        Public Property DateTime As String
    End Class

    Public Class Events
        Public Property Items As IList(Of [Event])
        Public Property NextPageToken As String
    End Class

    Public Class CalendarListEntry
        Public Property Id As String
    End Class

    Public Class CalendarList
        Public Property Items As IList(Of CalendarListEntry)
    End Class
End Namespace
