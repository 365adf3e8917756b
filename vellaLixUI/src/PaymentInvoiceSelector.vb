Public Class PaymentInvoiceSelector
    Private _clientOutstandingInvoices As DataSet
    Private Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = My.Resources.mp16

    End Sub
    Sub New(ByRef clientOutstandingInvoices As DataSet)
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        _clientOutstandingInvoices = clientOutstandingInvoices
        grdOutstandingInvoices.DataSource = _clientOutstandingInvoices
        ' Needs at least one table. Ticks in Selected are written back into the caller's DataSet.
        grdOutstandingInvoices.DataMember = _clientOutstandingInvoices.Tables(0).TableName
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The designer gives btnOK a Cancel result; setting OK here lets ShowDialog return OK.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
