' Stand-in for the Google Calendar v3 service, whose server these machines lack.
Imports Google.Apis.Services

Namespace Google.Apis.Calendar.v3
    Public Class CalendarService
        Inherits BaseClientService

        Public Sub New(ByVal initializer As BaseClientService.Initializer)
            MyBase.New(initializer)
            Events = New EventsResource(Me)
            CalendarList = New CalendarListResource(Me)
        End Sub

        ''' <summary>The access a program asks the user for.</summary>
        Public Class Scope
            Public Const Calendar As String = "https://www.googleapis.com/auth/calendar"
        End Class

        Public ReadOnly Property Events As EventsResource
        Public ReadOnly Property CalendarList As CalendarListResource

        Public Overrides ReadOnly Property Name As String
            Get
                Return "calendar"
            End Get
        End Property

        Public Overrides ReadOnly Property BaseUri As String
            Get
                ' The service points at the local machine here, not at Google's servers as the
                ' library's service does, so no request can reach Google.
                Return "http://localhost/calendar/v3/"
            End Get
        End Property

        Public Overrides ReadOnly Property BasePath As String
            Get
                Return "calendar/v3/"
            End Get
        End Property

        Public Overrides ReadOnly Property Features As IList(Of String)
            Get
                Return New List(Of String)
            End Get
        End Property
    End Class
End Namespace
