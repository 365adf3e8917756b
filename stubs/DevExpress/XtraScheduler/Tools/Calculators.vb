' Stand-in for DevExpress.XtraScheduler.Tools: the free time left between a resource's appointments, and the time
' appointments take up within an interval.
Namespace DevExpress.XtraScheduler.Tools
    Public Class FreeTimeCalculator
        Private ReadOnly _storage As SchedulerStorageBase

        Public Sub New(ByVal storage As SchedulerStorageBase)
            _storage = storage
        End Sub

        ' The resource's appointments that overlap the interval (all of them when the resource is Nothing).
        Protected Overridable Function GetAppointments(ByVal interval As TimeInterval, ByVal resource As Resource) As AppointmentBaseCollection
            Dim result As New AppointmentBaseCollection()
            For Each apt As Appointment In _storage.GetAppointments(interval)
                If resource Is Nothing OrElse Object.Equals(apt.ResourceId, resource.Id) Then result.Add(apt)
            Next
            Return result
        End Function

        ' The first gap of the given length in the interval, searched from its start (forward) or its end; an empty
        ' interval at Date.MinValue when there is none.
        Public Function FindFreeTimeInterval(ByVal interval As TimeInterval, ByVal resource As Resource, ByVal duration As TimeSpan, ByVal forward As Boolean) As TimeInterval
            Dim busy As List(Of Appointment) = GetAppointments(interval, resource).OrderBy(Function(a) a.Start).ToList()
            Dim gaps As New List(Of TimeInterval)()
            Dim cursor As Date = interval.Start
            For Each apt As Appointment In busy
                If apt.Start > cursor Then gaps.Add(New TimeInterval(cursor, If(apt.Start < interval.End, apt.Start, interval.End)))
                If apt.End > cursor Then cursor = apt.End
            Next
            If cursor < interval.End Then gaps.Add(New TimeInterval(cursor, interval.End))
            Dim fits As IEnumerable(Of TimeInterval) = gaps.Where(Function(g) g.Duration >= duration)
            If forward Then
                Dim g As TimeInterval = fits.FirstOrDefault()
                If g IsNot Nothing Then Return New TimeInterval(g.Start, duration)
            Else
                Dim g As TimeInterval = fits.LastOrDefault()
                If g IsNot Nothing Then Return New TimeInterval(g.End - duration, duration)
            End If
            Return New TimeInterval(Date.MinValue, Date.MinValue)
        End Function
    End Class

    Public Class IntervalLoadRatioCalculator
        Private ReadOnly _interval As TimeInterval
        Private ReadOnly _appointments As IEnumerable(Of Appointment)

        Public Sub New(ByVal interval As TimeInterval, ByVal appointments As IEnumerable(Of Appointment))
            _interval = interval
            _appointments = appointments
        End Sub

        Public Property TotalUsedTime As TimeSpan

        ' Adds up the time the appointments cover within the interval (overlaps counted once).
        Public Sub Calculate()
            Dim total As TimeSpan = TimeSpan.Zero
            Dim cursor As Date = _interval.Start
            For Each apt As Appointment In _appointments.OrderBy(Function(a) a.Start)
                Dim s As Date = If(apt.Start > cursor, apt.Start, cursor)
                Dim e As Date = If(apt.End < _interval.End, apt.End, _interval.End)
                If e > s Then
                    total += e - s
                    cursor = e
                End If
            Next
            TotalUsedTime = total
        End Sub
    End Class
End Namespace
