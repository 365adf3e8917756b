' Exposes an AppointmentsDataReader through IAppointmentsDataReader by passing each call straight
' through. One inner reader is created with the wrapper and reused, so Close acts on the same
' reader that Open or OpenByAppointmentGUID used.
Option Explicit On 

Namespace MPBF.SQL
Public Class myAppointmentsDataReader
    Implements vellaLix.MPBF.IAppointmentsDataReader

    Private ApptDataReader As New vellaLix.MPBF.SQL.AppointmentsDataReader

    Public Sub Close() Implements MPBF.IAppointmentsDataReader.Close
        ApptDataReader.Close()
    End Sub

    Public Function Open() As System.Data.IDataReader Implements MPBF.IAppointmentsDataReader.Open
        Return ApptDataReader.Open()
    End Function

    Public Function OpenByAppointmentGUID(ByVal appointmentGUID As System.Guid) As System.Data.IDataReader Implements MPBF.IAppointmentsDataReader.OpenByAppointmentGUID
        Return ApptDataReader.OpenByAppointmentGUID(appointmentGUID)
    End Function

End Class
End Namespace
