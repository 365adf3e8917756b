''' <summary>
''' Shows a client-details DataTable in a grid that sizes columns to their content, hides some
''' columns, and offers Excel export, print preview and close; column settings are applied only
''' after binding, once the table has created the columns.
''' </summary>
Public Class ContactDetailsExportGrid

    Public Sub New(ByVal dtbl As DataTable)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        MainForm.GridShowFindPanelAndDisableFilters(GridView1)

        With GridView1

            Dim c As DevExpress.XtraGrid.Columns.GridColumn

            .OptionsBehavior.AutoPopulateColumns = True
            .OptionsView.ColumnAutoWidth = False
            ' Best fit measures no more than the first 100 rows.
            .BestFitMaxRowCount = 100
            .OptionsPrint.AutoWidth = False

            ' Columns exist only after this binding, so BestFitColumns and the loop below must
            ' follow it.
            GridControl1.DataSource = dtbl

            .BestFitColumns()

            For Each c In .Columns
                If String.Compare(c.ColumnType.Name, "Boolean") = 0 Then
                    c.ColumnEdit = chkBoolean
                End If

                ' Match is case-sensitive, so "clientguid" would stay visible.
                If String.Compare(c.FieldName, "ClientGUID") = 0 OrElse c.FieldName.EndsWith("Type") Then
                    c.Visible = False
                End If
            Next

        End With

    End Sub

    Private Sub btnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel.Click

        ' The export file name ends with today's date as yyyyMMdd digits.
        MainForm.ExportReportToExcel(GridControl1.DefaultView, String.Format("ClientDataExport_{0}", Format(Today, "yyyyMMdd")), Nothing)

    End Sub

    Private Sub btnPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintPreview.Click

        GridControl1.ShowPrintPreview()

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        Close()

    End Sub
End Class
