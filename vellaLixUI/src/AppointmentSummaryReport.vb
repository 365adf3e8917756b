''' <summary>
''' Appointment Summary report: the appointments between two dates, all of them or only the
''' ordinary appointments or the meetings.
''' </summary>
Public Class AppointmentSummaryReport
    Inherits CustomReportBase
    Implements MPPresenter.IAppointmentSummaryReport

    ''' <summary>
    ''' Made in the constructor and used by LoadReport to fetch the rows for the chosen type.
    ''' </summary>
    Private presenter As MPPresenter.AppointmentSummaryReportPresenter
    ''' <summary>
    ''' Each item's value is an AppointmentTypes member, so EditValue can be cast straight back to
    ''' that enum in LoadReport.
    ''' </summary>
    Private rgrpAppointmentType As New DevExpress.XtraEditors.RadioGroup With {.Width = 300, .Height = 24}

    Public Sub New()
        MyBase.New("Appointment Summary")
        AddDateRange()
        rgrpAppointmentType.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {
            New DevExpress.XtraEditors.Controls.RadioGroupItem(MPPresenter.ApplicationEnums.AppointmentTypes.All, "All"),
            New DevExpress.XtraEditors.Controls.RadioGroupItem(MPPresenter.ApplicationEnums.AppointmentTypes.Appointments, "Appointments"),
            New DevExpress.XtraEditors.Controls.RadioGroupItem(MPPresenter.ApplicationEnums.AppointmentTypes.Meetings, "Meetings")})
        ' Starts on All, so the first load covers every appointment type.
        rgrpAppointmentType.EditValue = MPPresenter.ApplicationEnums.AppointmentTypes.All
        AddToBar(rgrpAppointmentType)
        ' The presenter is created after the date range and radio group exist and before
        ' LoadReport, which calls through it.
        presenter = New MPPresenter.AppointmentSummaryReportPresenter(Me)
        LoadReport()
    End Sub

    Protected Overrides Sub LoadReport()
        ' The presenter gets this form as its view, and AppointmentList's write-only setter is the
        ' only member here that puts rows on screen.
        presenter.GetAppointmentList(CType(rgrpAppointmentType.EditValue, MPPresenter.ApplicationEnums.AppointmentTypes))
    End Sub

    Public WriteOnly Property AppointmentList() As DataTable Implements MPPresenter.IAppointmentSummaryReport.AppointmentList
        Set(ByVal value As DataTable)
            ShowData(value)
        End Set
    End Property

    Public Property StartDate() As Date Implements MPPresenter.IAppointmentSummaryReport.StartDate
        Get
            Return CDate(dteStart.EditValue)
        End Get
        Set(ByVal value As Date)
            dteStart.EditValue = value
        End Set
    End Property

    Public Property EndDate() As Date Implements MPPresenter.IAppointmentSummaryReport.EndDate
        Get
            Return CDate(dteEnd.EditValue)
        End Get
        Set(ByVal value As Date)
            dteEnd.EditValue = value
        End Set
    End Property
End Class
