' Declares a reader over appointments: open all rows or one by Guid, then a parameterless Close.
Namespace MPBF

    Public Interface IAppointmentsDataReader
        Function Open() As IDataReader
        Function OpenByAppointmentGUID(ByVal appointmentGUID As Guid) As IDataReader
        Sub Close()
    End Interface

End Namespace
