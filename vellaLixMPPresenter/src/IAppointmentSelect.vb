' Declares the client and appointment Guids plus a client's appointment list.
Imports vellaLix.MPBF

Public Interface IAppointmentSelect
    Property AppointmentGUID() As Guid
    Property ClientGUID() As Guid
    Property ClientAppointmentList() As dpClientAppointmentsDataSet
End Interface
