''' <summary>
''' Gives the item sales report view its category (account), practitioner and location lists at
''' construction, and reloads the item sales data for the view's date range on each GetItemSalesList
''' call.
''' </summary>
Public Class ItemsSalesPresenter

   Private _view As IItemSalesReport

   Private _itemSalesList As MPBF.dpItemSalesReportDataSet

   ''' <summary>
   ''' Created once with the presenter and reused by every GetItemSalesList call.
   ''' </summary>
   Private _itemSalesListAdapter As MPBF.IdpItemSalesReportDataAdapter = MPBF.DataAdapterFactory.GetdpItemSalesReportDataAdapter

   Public Sub New(view As IItemSalesReport)
      _view = view
      Init()
   End Sub

   Private Sub Init()
      GetCategoryList()
      GetPractitionerList()
      GetLocationList()
   End Sub

   Private Sub GetPractitionerList()
      Dim PractitionerDataSet As New MPBF.dpPractitionerListDataSet
      Dim PractitionerDataAdapter As MPBF.IdpPractitionerListDataAdapter = MPBF.DataAdapterFactory.GetdpPractitionerListDataAdapter
      PractitionerDataAdapter.Fill(PractitionerDataSet, False)
      _view.PractitionerList = PractitionerDataSet
   End Sub

   Private Sub GetLocationList()
      Dim LocationsDataSet As New MPBF.LocationsDataSet
      Dim LocationsDataAdapter As MPBF.ILocationsDataAdapter = MPBF.DataAdapterFactory.GetLocationsDataAdapter
      LocationsDataAdapter.Fill(LocationsDataSet)
      _view.LocationList = LocationsDataSet
   End Sub

   Public Sub GetItemSalesList()
      ' A new data set on each call, so results from an earlier range are not mixed in.
      _itemSalesList = New MPBF.dpItemSalesReportDataSet
      ' The end bound is EndDate plus 86399 seconds, i.e. 23:59:59 of that day when EndDate is
      ' midnight.
      _itemSalesListAdapter.Fill(_itemSalesList, _view.StartDate, DateAdd(DateInterval.Second, 86399, _view.EndDate))
      _view.ItemsSalesList = _itemSalesList
   End Sub

   Private Sub GetCategoryList()
      Dim AccountDataSet As New MPBF.AccountDataSet
      Dim AccountDataAdapter As MPBF.IAccountDataAdapter = MPBF.DataAdapterFactory.GetAccountDataAdapter
      AccountDataAdapter.Fill(AccountDataSet)
      _view.CategoryList = AccountDataSet
   End Sub

End Class
