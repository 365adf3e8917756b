' Forwards IAppointmentsDataReader calls to a single AppointmentsDataReader made in the
' constructor. Open and OpenByAppointmentGUID return whatever IDataReader that instance gives, and
' Close goes to the same instance.
Imports vellaLix.MPBF

Namespace MPBF.SQLCE

Public Class myAppointmentsDataReader
    Implements IAppointmentsDataReader
    Private ApptDataReader As AppointmentsDataReader

    Public Sub New()
        ApptDataReader = New AppointmentsDataReader
    End Sub

    Public Sub Close() Implements IAppointmentsDataReader.Close
        ApptDataReader.Close()
    End Sub

    Public Function Open() As IDataReader Implements IAppointmentsDataReader.Open
        Return ApptDataReader.Open
    End Function

    Public Function OpenByAppointmentGUID(ByVal appointmentGUID As System.Guid) As IDataReader Implements IAppointmentsDataReader.OpenByAppointmentGUID
        Return ApptDataReader.OpenByAppointmentGUID(appointmentGUID)
    End Function
End Class

End Namespace
