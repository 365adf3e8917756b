''' <summary>
''' Referrer Revenue report: the income of the invoices of referred clients between two dates, by
''' referrer, for medical referrers, referring clients or both.
''' </summary>
Public Class ReferralValueReport
    Inherits CustomReportBase
    Implements MPPresenter.IReferralValueReport

    Private presenter As MPPresenter.ReferralValueReportPresenter
    Private rgrpReportType As New DevExpress.XtraEditors.RadioGroup With {.Width = 260, .Height = 24}

    Public Sub New()
        MyBase.New("Referrer Revenue")
        AddDateRange()
        rgrpReportType.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {
            New DevExpress.XtraEditors.Controls.RadioGroupItem(MPPresenter.CommonEnumerations.ReferralValueReportType.All, "All"),
            New DevExpress.XtraEditors.Controls.RadioGroupItem(MPPresenter.CommonEnumerations.ReferralValueReportType.Medical, "Medical"),
            New DevExpress.XtraEditors.Controls.RadioGroupItem(MPPresenter.CommonEnumerations.ReferralValueReportType.Clients, "Clients")})
        rgrpReportType.EditValue = MPPresenter.CommonEnumerations.ReferralValueReportType.All
        AddToBar(rgrpReportType)
        presenter = New MPPresenter.ReferralValueReportPresenter(Me)
        LoadReport()
    End Sub

    ''' <summary>
    ''' The range runs from the start date up to the day after the end date, so the end day counts.
    ''' </summary>
    Protected Overrides Sub LoadReport()
        presenter.StartDate = CDate(dteStart.EditValue).ToString("yyyy-MM-dd")
        presenter.EndDate = CDate(dteEnd.EditValue).AddDays(1).ToString("yyyy-MM-dd")
        ReferralValueList = presenter.GetReferralValueReport(MPLicense.Config.getDBCommand(), CInt(rgrpReportType.EditValue))
    End Sub

    Public WriteOnly Property ReferralValueList() As DataTable Implements MPPresenter.IReferralValueReport.ReferralValueList
        Set(ByVal value As DataTable)
            ShowData(value)
        End Set
    End Property
End Class
