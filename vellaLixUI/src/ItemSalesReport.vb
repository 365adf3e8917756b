''' <summary>
''' Item Sales report: the invoice items sold between two dates, with category, practitioner and
''' location shown by name.
''' </summary>
Public Class ItemSalesReport
    Inherits CustomReportBase
    Implements MPPresenter.IItemSalesReport

    ''' <summary>
    ''' Kept only to turn IDs in the sales rows into names, so a list must be set before
    ''' ItemsSalesList; a list set afterwards is not used until the next ItemsSalesList set.
    ''' </summary>
    Private _categoryList As MPBF.AccountDataSet
    Private _practitionerList As MPBF.dpPractitionerListDataSet
    Private _locationList As MPBF.LocationsDataSet
    Private presenter As MPPresenter.ItemsSalesPresenter

    Public Sub New()
        MyBase.New("Item Sales")
        AddDateRange()
        ' The presenter is created before LoadReport runs, because LoadReport calls through it.
        presenter = New MPPresenter.ItemsSalesPresenter(Me)
        LoadReport()
    End Sub

    Protected Overrides Sub LoadReport()
        presenter.GetItemSalesList()
    End Sub

    Public Property StartDate() As Date Implements MPPresenter.IItemSalesReport.StartDate
        Get
            Return CDate(dteStart.EditValue)
        End Get
        Set(ByVal value As Date)
            dteStart.EditValue = value
        End Set
    End Property

    Public Property EndDate() As Date Implements MPPresenter.IItemSalesReport.EndDate
        Get
            Return CDate(dteEnd.EditValue)
        End Get
        Set(ByVal value As Date)
            dteEnd.EditValue = value
        End Set
    End Property

    ''' <summary>
    ''' The dataset is only stored here; it is applied as the category lookup when ItemsSalesList is
    ''' next set.
    ''' </summary>
    Public WriteOnly Property CategoryList() As MPBF.AccountDataSet Implements MPPresenter.IItemSalesReport.CategoryList
        Set(ByVal value As MPBF.AccountDataSet)
            _categoryList = value
        End Set
    End Property

    Public WriteOnly Property PractitionerList() As MPBF.dpPractitionerListDataSet Implements MPPresenter.IItemSalesReport.PractitionerList
        Set(ByVal value As MPBF.dpPractitionerListDataSet)
            _practitionerList = value
        End Set
    End Property

    Public WriteOnly Property LocationList() As MPBF.LocationsDataSet Implements MPPresenter.IItemSalesReport.LocationList
        Set(ByVal value As MPBF.LocationsDataSet)
            _locationList = value
        End Set
    End Property

    Public WriteOnly Property ItemsSalesList() As MPBF.dpItemSalesReportDataSet Implements MPPresenter.IItemSalesReport.ItemsSalesList
        Set(ByVal value As MPBF.dpItemSalesReportDataSet)
            ' The rows are shown first, then each ID column gets a lookup from the stored lists. A
            ' list that was never set reaches SetLookup as Nothing through the ?. operator,
            ' instead of throwing here.
            ShowData(value.InvoicesItems)
            SetLookup("AccountGUID", _categoryList?.Account, "AccountGUID", "AccountName")
            SetLookup("GLPractitionerID", _practitionerList?.Users, "UserID", "UserFullName")
            SetLookup("GLLocationID", _locationList?.Locations, "LocationID", "Location")
        End Set
    End Property
End Class
