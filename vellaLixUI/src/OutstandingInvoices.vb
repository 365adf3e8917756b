''' <summary>
''' Outstanding Invoices report: every invoice with a balance still owing, with the client,
''' practitioner and location shown by name.
''' </summary>
Public Class OutstandingInvoices
    Inherits CustomReportBase
    Implements MPPresenter.IOutstandingInvoices

    Private _clientList As MPBF.dpClientListDataSet
    Private _userList As MPBF.dpUserListDataSet
    Private _locationList As MPBF.LocationsDataSet
    Private presenter As MPPresenter.OutstandingInvoicesPresenter

    Public Sub New()
        MyBase.New("Outstanding Invoices")
        ' btnReload is declared further down with an initializer, but VB runs field initializers
        ' right after MyBase.New, so the button already exists when it is added to the bar.
        AddToBar(btnReload)
        presenter = New MPPresenter.OutstandingInvoicesPresenter(Me)
        LoadReport()
    End Sub

    Private WithEvents btnReload As New DevExpress.XtraEditors.SimpleButton With {.Text = "Refresh", .Width = 75}

    Private Sub btnReload_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReload.Click
        LoadReport()
    End Sub

    Protected Overrides Sub LoadReport()
        ' The invoices come from a Shared method on the presenter class. The table goes to the
        ' write-only OutstandingInvoiceList, whose setter shows it, and each Refresh click repeats
        ' this.
        OutstandingInvoiceList = MPPresenter.OutstandingInvoicesPresenter.GetOutstandingInvoices()
    End Sub

    Public WriteOnly Property ClientList() As MPBF.dpClientListDataSet Implements MPPresenter.IOutstandingInvoices.ClientList
        Set(ByVal value As MPBF.dpClientListDataSet)
            _clientList = value
        End Set
    End Property

    Public WriteOnly Property Userlist() As MPBF.dpUserListDataSet Implements MPPresenter.IOutstandingInvoices.Userlist
        Set(ByVal value As MPBF.dpUserListDataSet)
            _userList = value
        End Set
    End Property

    Public WriteOnly Property LocationList() As MPBF.LocationsDataSet Implements MPPresenter.IOutstandingInvoices.LocationList
        Set(ByVal value As MPBF.LocationsDataSet)
            _locationList = value
        End Set
    End Property

    Public WriteOnly Property OutstandingInvoiceList() As DataTable Implements MPPresenter.IOutstandingInvoices.OutstandingInvoiceList
        Set(ByVal value As DataTable)
            ShowData(value)
            ' Two columns, the invoice's client and the ledger's referenced client, both turn
            ' GUIDs into names from the same client table.
            SetLookup("ClientGUID", _clientList?.Client, "ClientGUID", "ClientFirstLastName")
            SetLookup("GLReferenceToClientGUID", _clientList?.Client, "ClientGUID", "ClientFirstLastName")
            ' Practitioner IDs and location IDs are turned into names the same way. Any list that
            ' has not been set is passed as Nothing through the null-conditional rather than
            ' throwing.
            SetLookup("InvoicePractitionerID", _userList?.Users, "UserID", "UserFullName")
            SetLookup("LocationID", _locationList?.Locations, "LocationID", "Location")
        End Set
    End Property
End Class
