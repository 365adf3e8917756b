Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid

''' <summary>
''' A report window: a grid of the report's rows under a bar with Print, Excel and Close. A custom
''' report shows the table its query returned; the fixed reports derive from it, add a date range
''' where they have one, and reload through LoadReport.
''' </summary>
Public Class CustomReportBase
    Inherits DevExpress.XtraEditors.XtraForm

    Protected WithEvents grdReport As New GridControl With {.Dock = DockStyle.Fill}
    Protected WithEvents gvReport As New GridView
    Protected pnlTop As New PanelControl With {.Dock = DockStyle.Top, .Height = 34}
    Protected WithEvents dteStart As New DateEdit With {.Width = 110}
    Protected WithEvents dteEnd As New DateEdit With {.Width = 110}
    Private WithEvents btnRefresh As New SimpleButton With {.Text = "Refresh", .Width = 75}
    Private WithEvents btnPrint As New SimpleButton With {.Text = "Print", .Width = 75}
    Private WithEvents btnExcel As New SimpleButton With {.Text = "Excel", .Width = 75}
    Private WithEvents btnClose As New SimpleButton With {.Text = "Close", .Width = 75}

    Public Sub New(ByVal ReportCaption As String, ByVal ReportData As DataTable)
        Me.New(ReportCaption)
        ShowData(ReportData)
    End Sub

    Protected Sub New(ByVal ReportCaption As String)
        Text = ReportCaption
        Size = New Size(900, 600)
        grdReport.MainView = gvReport
        gvReport.OptionsBehavior.Editable = False
        Controls.Add(grdReport)
        Controls.Add(pnlTop)
        AddToBar(btnPrint, btnExcel, btnClose)
    End Sub

    ''' <summary>
    ''' Puts the controls on the bar from left to right after those already there.
    ''' </summary>
    Protected Sub AddToBar(ByVal ParamArray BarControls() As Control)
        For Each c As Control In BarControls
            c.Location = New Point(If(pnlTop.Controls.Count = 0, 4, pnlTop.Controls(pnlTop.Controls.Count - 1).Right + 6), 6)
            pnlTop.Controls.Add(c)
        Next
    End Sub

    ''' <summary>
    ''' Shows From/To dates, a week back from today to today, and a Refresh button that reloads.
    ''' </summary>
    Protected Sub AddDateRange()
        dteStart.EditValue = Date.Today.AddDays(-7)
        dteEnd.EditValue = Date.Today
        pnlTop.Controls.Clear()
        AddToBar(New LabelControl With {.Text = "From", .AutoSize = True}, dteStart, New LabelControl With {.Text = "To", .AutoSize = True}, dteEnd, btnRefresh, btnPrint, btnExcel, btnClose)
    End Sub

    ''' <summary>
    ''' Binds the rows and makes a column for each of their fields.
    ''' </summary>
    Protected Sub ShowData(ByVal ReportData As Object)
        grdReport.DataSource = ReportData
        gvReport.PopulateColumns()
        gvReport.BestFitColumns()
    End Sub

    ''' <summary>
    ''' Shows the values of a column as the matching display text of a lookup list.
    ''' </summary>
    Protected Sub SetLookup(ByVal FieldName As String, ByVal List As Object, ByVal ValueMember As String, ByVal DisplayMember As String)
        Dim col As DevExpress.XtraGrid.Columns.GridColumn = gvReport.Columns(FieldName)
        If col Is Nothing OrElse List Is Nothing Then Exit Sub
        col.ColumnEdit = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit With {.DataSource = List, .ValueMember = ValueMember, .DisplayMember = DisplayMember}
    End Sub

    Protected Overridable Sub LoadReport()
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Dim previousCursor As Cursor = Cursor.Current
        Try
            Cursor.Current = Cursors.WaitCursor
            LoadReport()
        Catch ex As Exception
            XtraMessageBox.Show(String.Format("Error retrieving report data.{0}{1}", vbNewLine, ex.Message), Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Cursor.Current = previousCursor
        End Try
    End Sub

    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        grdReport.ShowPrintPreview()
    End Sub

    Private Sub btnExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExcel.Click
        Using dlgSave As New SaveFileDialog With {.Title = "Save to location...", .AddExtension = True, .DefaultExt = "xls",
                                                  .FileName = Text.Replace(" ", "") & ".xls", .Filter = "Excel files (*.xls)|*.xls"}
            If dlgSave.ShowDialog() = DialogResult.OK AndAlso Not String.IsNullOrEmpty(dlgSave.FileName) Then
                gvReport.ExportToXls(dlgSave.FileName)
            End If
        End Using
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub
End Class
