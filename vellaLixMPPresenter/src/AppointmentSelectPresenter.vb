' Loads one client's appointments as soon as the presenter is built. The constructor stores the
' view and reads its ClientGUID. An adapter from DataAdapterFactory fills a new
' dpClientAppointmentsDataSet, and that same dataset is assigned to the view and kept for
' ClientList. ClientGUID must therefore be set on the view before construction.
Imports vellaLix.MPBF

Public Class AppointmentSelectPresenter

#Region " Private Variables "
    Private _view As IAppointmentSelect
    Private _clientApptList As dpClientAppointmentsDataSet
#End Region

#Region " Constructors "
    Public Sub New(ByVal AppointmentSelectView As IAppointmentSelect)
        _view = AppointmentSelectView
        Init()
    End Sub
#End Region

#Region " Private Methods "
    Private Sub Init()
        GetAppointments()
    End Sub


    Private Sub GetAppointments()
        Dim da As IdpClientAppointmentsDataAdapter
        da = DataAdapterFactory.GetdpClientAppointmentsDataAdapter
        _clientApptList = New dpClientAppointmentsDataSet
        da.Fill(_clientApptList, _view.ClientGUID)
        _view.ClientAppointmentList = _clientApptList
    End Sub

#End Region

#Region " Properties "
    Public Property ClientList() As dpClientAppointmentsDataSet
        Get
            Return _clientApptList
        End Get
        Set(ByVal Value As dpClientAppointmentsDataSet)
            _clientApptList = Value
        End Set
    End Property
#End Region


End Class
