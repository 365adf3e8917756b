''' <summary>
''' Outstanding Balance report: what each client owes, split into calendar-month bands (report
''' type 0) or 30/60/90-day bands (type 1).
''' </summary>
Public Class OutstandingBalance
    Inherits CustomReportBase
    Implements MPPresenter.IOutstandingBalance

    Private _clientList As MPBF.dpClientListDataSet
    Private presenter As MPPresenter.OutstandingBalancePresenter
    ''' <summary>
    ''' Its EditValue is the report type passed to the presenter: 0 gives the calendar-month bands
    ''' and 1 the 30/60/90-day bands.
    ''' </summary>
    Private WithEvents rgrpReportType As New DevExpress.XtraEditors.RadioGroup With {.Width = 260, .Height = 24}

    Public Sub New()
        MyBase.New("Outstanding Balance")
        rgrpReportType.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {
            New DevExpress.XtraEditors.Controls.RadioGroupItem(0, "Monthly"), New DevExpress.XtraEditors.Controls.RadioGroupItem(1, "30/60/90 days")})
        ' Setting the default can raise EditValueChanged while presenter is still Nothing. The
        ' handler skips that case, and the first load happens at the end of this constructor.
        rgrpReportType.EditValue = 0
        AddToBar(rgrpReportType)
        presenter = New MPPresenter.OutstandingBalancePresenter(Me)
        LoadReport()
    End Sub

    Private Sub rgrpReportType_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rgrpReportType.EditValueChanged
        ' The Nothing check stops changes made during construction from loading before the
        ' presenter exists.
        If presenter IsNot Nothing Then LoadReport()
    End Sub

    Protected Overrides Sub LoadReport()
        OutstandingInvoiceList = presenter.GetOutstandingBalance(MPLicense.Config.getDBCommand(), CInt(rgrpReportType.EditValue))
    End Sub

    Public WriteOnly Property ClientList() As MPBF.dpClientListDataSet Implements MPPresenter.IOutstandingBalance.ClientList
        Set(ByVal value As MPBF.dpClientListDataSet)
            _clientList = value
        End Set
    End Property

    Public WriteOnly Property OutstandingInvoiceList() As DataTable Implements MPPresenter.IOutstandingBalance.OutstandingInvoiceList
        Set(ByVal value As DataTable)
            ShowData(value)
            ' The client lookup is applied again after each new table is shown. When ClientList
            ' has not been set, the null-conditional passes Nothing here rather than throwing.
            SetLookup("ClientGUID", _clientList?.Client, "ClientGUID", "ClientFirstLastName")
        End Set
    End Property
End Class
