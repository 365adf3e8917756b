' Loads the client list once, when the presenter is constructed. An adapter from
' DataAdapterFactory fills a new dpClientListDataSet for TypeOfClient.Client, passing
' MPLicense.Config.IncludeInactiveClientsInClientList as one option. The same dataset is given to
' the view and kept for ClientList.
Imports vellaLix.MPBF
Public Class ClientSelectPresenter
#Region " Private Variables "
    Private _view As IClientSelect
    Private _clientList As dpClientListDataSet
#End Region

#Region " Constructors "
    Public Sub New(ByVal ClientSelectView As IClientSelect)
        _view = ClientSelectView
        Init()
    End Sub
#End Region

#Region " Private Methods "
    Private Sub Init()
        GetClients()
    End Sub


    Private Sub GetClients()
        Dim da As IdpClientListDataAdapter
        da = DataAdapterFactory.GetdpClientListDataAdapter
        _clientList = New dpClientListDataSet
        da.Fill(_clientList, TypeOfClient.Client, False, MPLicense.Config.IncludeInactiveClientsInClientList, False)
        _view.ClientList = _clientList
    End Sub

#End Region

#Region " Properties "

    Public Property ClientList() As dpClientListDataSet
        Get
            Return _clientList
        End Get
        Set(ByVal Value As dpClientListDataSet)
            _clientList = Value
        End Set
    End Property
#End Region


End Class
