' Stand-in for the Google Calendar v3 service's requests. The service is a host these machines
' lack, so every request, when executed, fails as a call to an unreachable service does.
Imports Google.Apis.Services

Namespace Google.Apis.Calendar.v3

    Public MustInherit Class CalendarRequest(Of TResponse)
        Private ReadOnly service As IClientService

        Protected Sub New(ByVal service As IClientService)
            Me.service = service
        End Sub

        Public Function Execute() As TResponse
            Throw New Google.GoogleApiException(service.Name, "The Google Calendar service cannot be reached from this computer.")
        End Function
    End Class

    Public Class EventsResource
        Private ReadOnly service As IClientService

        Public Sub New(ByVal service As IClientService)
            Me.service = service
        End Sub

        ''' <summary>
        ''' Insert, Update and Get drop their body and ids in this stub, unlike the library, whose
        ''' requests send them, so nothing here tells one request from another.
        ''' </summary>
        Public Function Insert(ByVal body As Data.Event, ByVal calendarId As String) As InsertRequest
            Return New InsertRequest(service)
        End Function

        Public Function Update(ByVal body As Data.Event, ByVal calendarId As String, ByVal eventId As String) As UpdateRequest
            Return New UpdateRequest(service)
        End Function

        Public Function [Get](ByVal calendarId As String, ByVal eventId As String) As GetRequest
            Return New GetRequest(service)
        End Function

        Public Function Delete(ByVal calendarId As String, ByVal eventId As String) As DeleteRequest
            ' DeleteRequest takes the calendar and event ids but keeps neither of them.
            Return New DeleteRequest(service, calendarId, eventId)
        End Function

        Public Class InsertRequest
            Inherits CalendarRequest(Of Data.Event)
            Public Sub New(ByVal service As IClientService)
                MyBase.New(service)
            End Sub
        End Class

        Public Class UpdateRequest
            Inherits CalendarRequest(Of Data.Event)
            Public Sub New(ByVal service As IClientService)
                MyBase.New(service)
            End Sub
        End Class

        Public Class GetRequest
            Inherits CalendarRequest(Of Data.Event)
            Public Sub New(ByVal service As IClientService)
                MyBase.New(service)
            End Sub
        End Class

        Public Class DeleteRequest
            Inherits CalendarRequest(Of String)
            Public Sub New(ByVal service As IClientService, ByVal calendarId As String, ByVal eventId As String)
                MyBase.New(service)
            End Sub
        End Class

        Public Class ListRequest
            Inherits CalendarRequest(Of Data.Events)
            Public Sub New(ByVal service As IClientService, ByVal calendarId As String)
                MyBase.New(service)
            End Sub

            ''' <summary>
            ''' PageToken is only stored here, while in the library it picks the page of results
            ''' that the request fetches.
            ''' </summary>
            Public Property PageToken As String
        End Class
    End Class

    Public Class CalendarListResource
        Private ReadOnly service As IClientService

        Public Sub New(ByVal service As IClientService)
            Me.service = service
        End Sub

        Public Function List() As ListRequest
            Return New ListRequest(service)
        End Function

        Public Class ListRequest
            Inherits CalendarRequest(Of Data.CalendarList)
            Public Sub New(ByVal service As IClientService)
                MyBase.New(service)
            End Sub
        End Class
    End Class
End Namespace
