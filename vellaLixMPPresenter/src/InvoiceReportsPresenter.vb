''' <summary>
''' Fills the invoice report view's location, client and user lookup lists in the constructor, each
''' from a data adapter supplied by DataAdapterFactory; nothing reloads them afterwards.
''' </summary>
Public Class InvoiceReportsPresenter

   Private _view As IInvoiceReportsBase

   Public Sub New(view As IInvoiceReportsBase)
      _view = view
      Init()
   End Sub

   Private Sub Init()
      GetLocationsList()
      GetClientList()
      GetUserList()
   End Sub

   Private Sub GetUserList()

      Dim dpUserListDataAdapter As MPBF.IdpUserListDataAdapter = MPBF.DataAdapterFactory.GetdpUserListDataAdapter
      Dim dpUserListDataSet As New MPBF.dpUserListDataSet
      dpUserListDataAdapter.Fill(dpUserListDataSet, False)
      _view.Userlist = dpUserListDataSet

   End Sub

   Private Sub GetClientList()

      Dim dpClientListDataAdapter As MPBF.IdpClientListDataAdapter = MPBF.DataAdapterFactory.GetdpClientListDataAdapter
      Dim dpClientListDataSet As New MPBF.dpClientListDataSet
      ' Whether inactive clients appear follows the IncludeInactiveClientsInClientList licence
      ' configuration setting.
      dpClientListDataAdapter.Fill(dpClientListDataSet, 0, 0, MPLicense.Config.IncludeInactiveClientsInClientList, True)
      _view.ClientList = dpClientListDataSet

   End Sub

   ' Client Location
   Private Sub GetLocationsList()
      Dim locationsAdapater As MPBF.ILocationsDataAdapter = MPBF.DataAdapterFactory.GetLocationsDataAdapter
      Dim locationsList As New MPBF.LocationsDataSet
      locationsAdapater.Fill(locationsList)
      _view.LocationList = locationsList
   End Sub

End Class
