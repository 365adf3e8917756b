''' <summary>
''' Lets the user choose a last-appointment filter, load client data, and view, filter,
''' print-preview or export it. The Get Data button creates a ClientReportsPresenter bound to this
''' form as its IClientReports view and asks it for report data. Results reach the grid only through
''' the write-only reportdata property. The filter choice is exposed through filtervalue, and the
''' address export works from whatever rows the grid view currently holds.
''' </summary>
Public Class ClientReports
    Implements MPPresenter.IClientReports

    Private _addressList As DataSet

    Private cde As MPPresenter.ContactDetailExport = Nothing

    Private Sub btnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel.Click
        MainForm.ExportReportToExcel(Me.grdClients.DefaultView, "ClientExport", Nothing)
    End Sub

    Private Sub GetAddresses()
        ' The contact-detail export dialog is skipped when the grid has no rows, so it never opens
        ' on an empty result.
        If gvClients.RowCount = 0 Then Return
        Using cef As New ContactDetailExportForm(Me.gvClients)
            cef.ShowDialog()
        End Using
    End Sub

    Private Sub btnPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintPreview.Click
        Me.grdClients.ShowPrintPreview()
    End Sub

    Private Sub ClientExportExtended_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Applies MainForm's shared find-panel and filter setup to the client grid view when the
        ' form loads.
        MainForm.GridShowFindPanelAndDisableFilters(gView)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub GetData()

        Try
            MainForm.ShowNewWaitDialog("Generating report...")
            Dim clientPresenter As New MPPresenter.ClientReportsPresenter(Me)
            clientPresenter.GetReportData()
        Catch ex As Exception
            ' Any exception from the presenter is shown to the user with its message instead of
            ' propagating, and the Finally block still hides the wait dialog.
            DevExpress.XtraEditors.XtraMessageBox.Show("Error retrieving Client data." & vbCrLf & ex.Message, "Client Report Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            MainForm.HideNewWaitDialog()
        End Try

    End Sub

    Public WriteOnly Property reportdata() As DataSet Implements MPPresenter.IClientReports.reportdata
        Set(ByVal value As DataSet)
            ' DataMember is cleared first so the grid binds directly to the DataTable assigned
            ' below, with no leftover member name.
            Me.grdClients.DataMember = ""
            ' A null dataset or one with no tables empties the grid. Otherwise only Tables(0) is
            ' shown, and its columns are resized to fit.
            If Not value Is Nothing AndAlso value.Tables.Count > 0 Then
                Me.grdClients.DataSource = value.Tables(0)
                Me.gView.BestFitColumns()
            Else
                Me.grdClients.DataSource = Nothing

            End If
        End Set
    End Property
    Public ReadOnly Property filtervalue() As Integer Implements MPPresenter.IClientReports.filtervalue
        Get
            ' If no option is selected, EditValue is Nothing, which CInt converts to 0.
            Return CInt(Me.rgrpLastApptDate.EditValue)
        End Get

    End Property

    Private Sub btnGetData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetData.Click
        GetData()
    End Sub

    Private Sub btnExportAddresses_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportAddresses.Click
        GetAddresses()
    End Sub

    Public Property AddressList() As System.Data.DataSet
        Get
            Return _addressList
        End Get
        Set(ByVal value As System.Data.DataSet)
            _addressList = value
        End Set
    End Property

    Public ReadOnly Property gView() As DevExpress.XtraGrid.Views.Grid.GridView
        Get
            Return gvClients
        End Get
    End Property

    Private Sub chkFilter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFilter.CheckedChanged
        ' The checkbox directly shows or hides the grid's auto-filter row.
        gvClients.OptionsView.ShowAutoFilterRow = chkFilter.Checked
    End Sub
End Class
