''' <summary>
''' Loads and saves invoice settings for an options view. The constructor takes an invoices data
''' adapter from a factory, copies each setting from it into the view, and fills a locations data
''' set for the view. The adapter must be assigned first because every getter uses it. Each public
''' Set method writes one value straight through the adapter, and the presenter keeps no copy of the
''' settings.
''' </summary>
Public Class InvoiceOptionsPresenter
    Private _invDA As MPBF.IGeneralLedgerDataAdapter1
    Private _view As IInvoiceOptions

    Public Sub New(view As IInvoiceOptions)
        _view = view
        _invDA = MPBF.DataReaderFactory.GetInvoicesDataAdapter
        GetInvoiceNumberingPerLocation()
        GetAllowInvoicePriceEditing()
        GetConfirmInvoicePrintedOK()
        GetMultipleClientsPerInvoice()
        GetMYOBDepositAccNo()
        SetLocations()
    End Sub

    Private Sub GetMYOBDepositAccNo()
        _view.MYOBDepositAccNo = _invDA.GetMYOBDepositAccNo
    End Sub


    Public Sub SetInvoiceNumberingPerLocation(Value As Boolean)
        _invDA.SetInvoiceNumberingPerLocation(Value)
    End Sub

    Private Sub GetInvoiceNumberingPerLocation()
        _view.InvoiceNumberingPerLocation = _invDA.GetInvoiceNumberingPerLocation
    End Sub

    Private Sub GetConfirmInvoicePrintedOK()
        _view.ConfirmInvoicePrintedOK = _invDA.GetConfirmInvoicePrintedOK
    End Sub

    Private Sub GetAllowInvoicePriceEditing()
        _view.AllowInvoicePriceEditing = _invDA.GetAllowInvoicePriceEditing
    End Sub

    Private Sub GetMultipleClientsPerInvoice()
        _view.AllowMultipleClientsPerInvoice = _invDA.GetMultipleClientsPerInvoice
    End Sub

    Public Sub SetAllowInvoicePriceEditing(value As Boolean)
        _invDA.SetAllowInvoicePriceEditing(value)

    End Sub

    Private Sub SetLocations()
        ' Locations come from a different factory and a fresh data set filled once at
        ' construction, so later location changes are not reloaded into the view.
        Dim locsDa As MPBF.ILocationsDataAdapter = MPBF.DataAdapterFactory.GetLocationsDataAdapter
        Dim dsLocs As New MPBF.LocationsDataSet
        locsDa.Fill(dsLocs)
        _view.Locations = dsLocs
    End Sub

    ''' <summary>
    ''' Writes the same setting that GetMultipleClientsPerInvoice reads into
    ''' AllowMultipleClientsPerInvoice.
    ''' </summary>
    Public Sub SetMultipleClientsPerThirdPartyInvoice(allowMultipleClientsPerInvoice As Boolean)
        _invDA.SetMultipleClientsPerInvoice(allowMultipleClientsPerInvoice)
    End Sub

    Public Sub SetConfirmInvoicePrintedOK(confirmInvoicePrintedOK As Boolean)
        _invDA.SetConfirmInvoicePrintedOK(confirmInvoicePrintedOK)
    End Sub

    Public Sub SetMYOBDepositAccNo(AccountNo As String)
        _invDA.SetMYOBDepositAccNo(AccountNo)
    End Sub
End Class
