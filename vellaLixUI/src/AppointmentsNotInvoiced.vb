''' <summary>
''' Appointments Not Invoiced report: past client appointments that no invoice item refers to.
''' </summary>
Public Class AppointmentsNotInvoiced
    Inherits CustomReportBase
    Implements MPPresenter.IAppointmentsNotInvoiced

    ''' <summary>
    ''' Reruns the query on demand, because the list only loads when the report opens.
    ''' </summary>
    Private WithEvents btnReload As New DevExpress.XtraEditors.SimpleButton With {.Text = "Refresh", .Width = 75}

    Public Sub New()
        MyBase.New("Appointments Not Invoiced")
        AddToBar(btnReload)
        LoadReport()
    End Sub

    Private Sub btnReload_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReload.Click
        LoadReport()
    End Sub

    Protected Overrides Sub LoadReport()
        ' Each load creates a fresh presenter with no view, and its table goes through the setter
        ' below to ShowData.
        AppointmentsNotInvoicedList = New MPPresenter.AppointmentsNotInvoicedPresenter().GetAppointmentsNotInvoiced()
    End Sub

    Public WriteOnly Property AppointmentsNotInvoicedList() As DataTable Implements MPPresenter.IAppointmentsNotInvoiced.AppointmentsNotInvoicedList
        Set(ByVal value As DataTable)
            ShowData(value)
        End Set
    End Property
End Class
