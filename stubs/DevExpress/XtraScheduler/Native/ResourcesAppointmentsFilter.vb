' Stand-in for DevExpress.XtraScheduler.Native.ResourcesAppointmentsFilter: keeps the appointments of the given resources.
Namespace DevExpress.XtraScheduler.Native
    Public Class ResourcesAppointmentsFilter
        Private ReadOnly _resources As ResourceBaseCollection

        Public Sub New(ByVal resources As ResourceBaseCollection)
            _resources = resources
        End Sub

        Public ReadOnly Property DestinationCollection As New AppointmentBaseCollection()

        Public Sub Process(ByVal source As AppointmentBaseCollection)
            DestinationCollection.Clear()
            DestinationCollection.AddRange(source.Where(Function(a) _resources.Any(Function(r) Object.Equals(r.Id, a.ResourceId))))
        End Sub
    End Class
End Namespace
