''' <summary>
''' Referral report: the referrals dated between two dates. A second listing handed in through
''' ReferralList1 shows under the first.
''' </summary>
Public Class ReferralReport
    Inherits CustomReportBase
    Implements IReferralReport

    ''' <summary>
    ''' Second grid, docked along the bottom and hidden until ReferralList1 receives a table.
    ''' </summary>
    Private grdReferrals1 As New DevExpress.XtraGrid.GridControl With {.Dock = DockStyle.Bottom, .Height = 200, .Visible = False}

    Public Sub New()
        MyBase.New("Referral Report")
        AddDateRange()
        Controls.Add(grdReferrals1)
        ' LoadReport reads the date editors through StartDate and EndDate, so the first load uses
        ' whatever dates they hold after AddDateRange.
        LoadReport()
    End Sub

    Protected Overrides Sub LoadReport()
        Dim ds As New MPBF.dpReferralListDataSet
        ' Adding 86399 seconds, one day less one second, moves the end from midnight to 23:59:59
        ' of the same day, so referrals dated any time on the end day are included.
        MPBF.DataAdapterFactory.GetdpReferralListDataAdapter().Fill(ds, StartDate, DateAdd(DateInterval.Second, 86399, EndDate))
        ReferralList = ds.Referral
    End Sub

    Public WriteOnly Property ReferralList() As DataTable Implements IReferralReport.ReferralList
        Set(ByVal value As DataTable)
            ShowData(value)
        End Set
    End Property

    Public WriteOnly Property ReferralList1() As DataTable Implements IReferralReport.ReferralList1
        Set(ByVal value As DataTable)
            grdReferrals1.DataSource = value
            ' Passing Nothing unbinds the grid and hides it again.
            grdReferrals1.Visible = value IsNot Nothing
        End Set
    End Property

    Public Property StartDate() As Date Implements IReferralReport.StartDate
        Get
            Return CDate(dteStart.EditValue)
        End Get
        Set(ByVal value As Date)
            dteStart.EditValue = value
        End Set
    End Property

    Public Property EndDate() As Date Implements IReferralReport.EndDate
        Get
            Return CDate(dteEnd.EditValue)
        End Get
        Set(ByVal value As Date)
            dteEnd.EditValue = value
        End Set
    End Property
End Class
