''' <summary>
''' Open Invoices report: the invoices still open for posting to, as OpenInvoicesPresenter reads them.
''' </summary>
Public Class OpenInvoices
    Inherits CustomReportBase
    Implements MPPresenter.IOpenInvoices

    Public Sub New()
        MyBase.New("Open Invoices")
        OpenInvoiceList = New MPPresenter.OpenInvoicesPresenter().GetOpenInvoices()
    End Sub

    Public WriteOnly Property OpenInvoiceList() As MPBF.dpOpenInvoicesDataSet Implements MPPresenter.IOpenInvoices.OpenInvoiceList
        Set(ByVal value As MPBF.dpOpenInvoicesDataSet)
            ShowData(value.GeneralLedger)
        End Set
    End Property
End Class
