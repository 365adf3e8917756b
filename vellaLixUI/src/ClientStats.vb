' Shows client statistics for the field chosen in cboFilter and the period chosen in
' rgrpLastApptDate, both as a grid and as a pie chart. Get Data creates a ClientStatsPresenter
' with the form as its IClientStats view and calls GetReportData; the form exposes the filter
' through filtertype and filtervalue and takes the result through the write-only reportdata
' setter, which binds grid and chart. Excel export, print preview and the legend toggle work on
' whatever is bound at the time. The chart's hot-track and selection handlers limit what can be
' picked, and picking the chart title while the full series is hidden reloads the full chart.
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting

Imports DevExpress.XtraGrid

Public Class ClientStats

    Implements IClientStats

    Private Sub btnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel.Click
        ' The export name follows the filter text; for example, a filter of "Gender" gives
        ' "ClientDataExport_Gender".
        Dim filename As String = String.Format("ClientDataExport_{0}", cboFilter.Text)
        MainForm.ExportReportToExcel(GridControl1.DefaultView, filename, Nothing)
    End Sub

    Private Sub ClientExportExtended_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MainForm.GridShowFindPanelAndDisableFilters(Me.GridView1)
        ' Sets the starting legend state from an application setting; the state is applied each
        ' time data is bound and is changed by chkShowLegend.
        _showLegend = My.MyApplication.LANNEVEL.ShowLegendInStatsCharts
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub GetSeriesFullChart()
        ' With no filter chosen nothing is loaded and no wait dialog appears.
        If cboFilter.Text = String.Empty Then Exit Sub
        MainForm.ShowNewWaitDialog("Generating report...")
        Try
            Dim presenter As New ClientStatsPresenter(Me)
            presenter.GetReportData()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(String.Format("Error retrieving Clients Statistics data.{0}{1}", vbCrLf, ex.Message), "Client Statistics Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs in Finally so the wait dialog closes even when loading fails; the error is
            ' shown in a message box and is not rethrown.
            MainForm.HideNewWaitDialog()
        End Try
        Return

    End Sub

    Public WriteOnly Property reportdata() As DataSet Implements IClientStats.reportdata
        Set(ByVal value As DataSet)
            ' Clears the columns so the grid rebuilds them from the new table's schema, since each
            ' filter field gives a table with different columns.
            GridView1.Columns.Clear()
            ' A Nothing result unbinds both grid and chart, so the old figures do not stay on
            ' screen beside the message.
            If value Is Nothing Then
                GridControl1.DataSource = Nothing
                ChartControl1.DataSource = Nothing

                XtraMessageBox.Show("No data available for the selected field and time period", "No data available", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                GridControl1.DataMember = ""
                ' Only the first table of the DataSet is shown.
                GridControl1.DataSource = value.Tables(0)

                ' The argument member is cleared before the data source changes and is set again
                ' below to the column named after the filter text, so the table needs a column
                ' with that name plus a "Quantity" column.
                SeriesFull.ArgumentDataMember = ""
                ChartControl1.DataSource = value.Tables(0)

                With SeriesFull
                    .ArgumentScaleType = ScaleType.Qualitative
                    .ArgumentDataMember = cboFilter.Text
                    .ValueScaleType = ScaleType.Numerical
                    .ValueDataMembers.AddRange(New String() {"Quantity"})

                    'Percents as pie labels!
                    CType(.Label.PointOptions, PiePointOptions).PointView = PointView.Values
                    CType(.Label, PieSeriesLabel).Position = PieSeriesLabelPosition.TwoColumns

                    CType(.Label.PointOptions, PiePointOptions).PercentOptions.ValueAsPercent = True
                    .Label.PointOptions.ValueNumericOptions.Format = NumericFormat.Percent
                    .Label.PointOptions.ValueNumericOptions.Precision = 1

                    ' The legend shows only the argument, meaning the filter value of each slice.
                    .LegendPointOptions.Pattern = "{A}"


                    .Label.ResolveOverlappingMode = ResolveOverlappingMode.Default
                    ' A Top N of 0 shows every slice. With 5, only the five largest slices are
                    ' drawn, and the rest are merged into one extra slice if chkIncludeOther is
                    ' checked.
                    If CInt(txtShowTopN.EditValue) = 0 Then
                        .TopNOptions.Enabled = False
                    Else
                        .TopNOptions.Enabled = True
                        .TopNOptions.ShowOthers = chkIncludeOther.Checked
                        .TopNOptions.Count = CInt(txtShowTopN.EditValue)
                    End If
                    ' Making SeriesFull visible makes IsCategoriesChart true, and that decides
                    ' what the selection handlers allow.
                    .Visible = True
                End With

                ' Runtime selection and hit testing raise the ObjectHotTracked and ObjectSelected
                ' events handled in the drill-down region.
                ChartControl1.RuntimeSelection = True
                ChartControl1.RuntimeSeriesSelectionMode = DevExpress.XtraCharts.SeriesSelectionMode.Single
                ChartControl1.RuntimeHitTesting = True
                ChartControl1.Legend.Visible = _showLegend
                ' The title stays hidden on the full chart and is shown only by
                ' GetSeriesItemChart, where it serves as the object to click to return.
                ChartControl1.Titles(0).Visible = False

            End If
        End Set
    End Property

    Public ReadOnly Property filtervalue() As Integer Implements IClientStats.filtervalue
        Get
            ' Gives the period in months; the print header maps 1, 3, 6 and 12 to names and treats
            ' any other value as all history.
            Return CInt(rgrpLastApptDate.EditValue)
        End Get
    End Property

    Private Sub btnGetData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetData.Click
        GetSeriesFullChart()
    End Sub

    Public ReadOnly Property filtertype() As String Implements IClientStats.filtertype
        Get
            Return CStr(cboFilter.EditValue)
        End Get
    End Property


    Private Sub btnPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintPreview.Click
        ' Preview is offered only when the chart reports printing is available; otherwise the user
        ' is warned.
        If ChartControl1.IsPrintingAvailable Then

            Dim compositeLink As DevExpress.XtraPrinting.PrintableComponentLink = GetLink()
            compositeLink.ShowRibbonPreview(Me.LookAndFeel)

        Else
            XtraMessageBox.Show("Printing subsystem not available: Do you have a printer installed?", "Printing Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Function GetLink() As PrintableComponentLink
        ' A new printing system and link are built on each call, so no print state carries over
        ' between previews.
        Dim ps As DevExpress.XtraPrinting.PrintingSystem = New DevExpress.XtraPrinting.PrintingSystem()

        Dim pcl As PrintableComponentLink = New PrintableComponentLink(ps)

        'Assigning PrintableComponentLink to the current instance of ChartControl.
        pcl.Component = ChartControl1

        'SHOW TITLE ON PRINTOUT
        AddHandler pcl.CreateReportHeaderArea, AddressOf PrintableComponentLink1_CreateReportHeaderArea

        'Specifying the text to be displayed as a page link footer.
        AddHandler pcl.CreateMarginalFooterArea, AddressOf PrintableComponentLink1_CreateMarginalFooterArea
        pcl.PaperKind = System.Drawing.Printing.PaperKind.A4

        'Set the Printing options
        With pcl.Margins
            .Left = 25
            .Right = 25
            .Top = 25
            .Bottom = 25
        End With
        ' Prints on landscape A4 with 25-unit margins on all sides.
        pcl.Landscape = True

        pcl.CreateDocument()
        Return pcl

    End Function

    Private Sub PrintableComponentLink1_CreateReportHeaderArea(ByVal sender As Object, ByVal e As CreateAreaEventArgs)
        Dim reportTitle As String = String.Empty
        Dim cycleType As String = String.Empty

        ' The radio group value picks the period wording; for example, 3 with filter "Gender"
        ' gives the title "Gender - Last 3 Months".
        Select Case CInt(rgrpLastApptDate.EditValue)

            Case 1      'Last Month
                cycleType = "Last Month"

            Case 3      'Last 3 Months
                cycleType = "Last 3 Months"

            Case 6      '6 Months
                cycleType = "Last 6 Months"

            Case 12     'Last year
                cycleType = "Last Year"

            Case Else   'All
                cycleType = "All history"

        End Select

        reportTitle = cboFilter.Text & " - " & cycleType
        e.Graph.StringFormat = New DevExpress.XtraPrinting.BrickStringFormat(StringAlignment.Center)
        e.Graph.Font = New Font("Tahoma", 12, FontStyle.Bold)
        ' The title is centred across the full printable width in a band 50 units high.
        Dim r As New RectangleF(0, 0, e.Graph.ClientPageSize.Width, 50)
        e.Graph.DrawString(reportTitle, Color.Black, r, DevExpress.XtraPrinting.BorderSide.None)
    End Sub

    ''' <summary>
    ''' Add a footer to each page with the page number
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub PrintableComponentLink1_CreateMarginalFooterArea(ByVal sender As Object, ByVal e As CreateAreaEventArgs)
        Dim pib As DevExpress.XtraPrinting.PageInfoBrick
        Dim pagetext As String

        pagetext = "Page {0} of {1}"
        e.Graph.Font = e.Graph.DefaultFont
        e.Graph.BackColor = Color.Transparent
        ' A zero-width rectangle with AutoWidth lets each brick size itself to its text; Far puts
        ' "Page x of y" at the right and Near puts the print date and time at the left.
        Dim rec As New RectangleF(0, 0, 0, e.Graph.Font.Height)
        pib = e.Graph.DrawPageInfo(DevExpress.XtraPrinting.PageInfo.NumberOfTotal, pagetext, Color.Black, rec, Nothing)
        pib.Alignment = DevExpress.XtraPrinting.BrickAlignment.Far
        pib.AutoWidth = True
        pib = e.Graph.DrawPageInfo(DevExpress.XtraPrinting.PageInfo.DateTime, "", Color.Black, rec, Nothing)
        pib.Alignment = DevExpress.XtraPrinting.BrickAlignment.Near
        pib.AutoWidth = True

    End Sub

    ''' <summary>
    ''' Holds the legend state between form load, data binding and the checkbox, so a reload keeps
    ''' the user's choice.
    ''' </summary>
    Dim _showLegend As Boolean
    Private Sub chkShowLegend_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowLegend.CheckedChanged
        _showLegend = chkShowLegend.Checked
        ' Applies the change at once, and it is kept for the next data load.
        ChartControl1.Legend.Visible = _showLegend

    End Sub

#Region " For drill down "

    ''' <summary>
    ''' Selection state kept by ObjectSelected; UpdateControls reads selectedAnotherObject to decide
    ''' whether to reload.
    ''' </summary>
    Protected seriesSelected As DevExpress.XtraCharts.Series = Nothing
    Protected pointSelected As DevExpress.XtraCharts.SeriesPoint = Nothing
    Protected selectedAnotherObject As Object = Nothing

    Private ReadOnly Property SeriesSelection() As Boolean
        Get
            ' Series can be selected only while the full pie series is showing.
            Return Me.IsCategoriesChart
        End Get
    End Property

    Private Function AllowSelectAnotherObject(ByVal obj As Object) As Boolean
        ' The chart title can be selected only when the full series is hidden, which gives a way
        ' back from the item chart.
        Return Not Me.IsCategoriesChart AndAlso TypeOf obj Is ChartTitle
    End Function

    Private Sub ChartControl1_ObjectHotTracked(ByVal sender As Object, ByVal e As HotTrackEventArgs) Handles ChartControl1.ObjectHotTracked

        If TypeOf e.Object Is Series Then
            ' Cancels hot-tracking for anything that a click would not be allowed to select, so no
            ' highlight appears where selection would be refused.
            e.Cancel = Not Me.SeriesSelection
        Else
            e.Cancel = Not Me.AllowSelectAnotherObject(e.Object)
        End If
    End Sub

    Private ReadOnly Property SeriesFull() As DevExpress.XtraCharts.Series
        Get
            ' The series are looked up by name on every access and are Nothing if the chart has no
            ' series with that name.
            Return ChartControl1.GetSeriesByName("SeriesFull")
        End Get
    End Property

    Private ReadOnly Property SeriesItem() As DevExpress.XtraCharts.Series
        Get
            Return ChartControl1.GetSeriesByName("SeriesItem")
        End Get
    End Property

    Private ReadOnly Property IsCategoriesChart() As Boolean
        Get
            Return Me.SeriesFull IsNot Nothing AndAlso Me.SeriesFull.Visible
        End Get
    End Property


    Private Sub ChartControl1_ObjectSelected(ByVal sender As Object, ByVal e As HotTrackEventArgs) Handles ChartControl1.ObjectSelected

        If TypeOf e.Object Is Series Then
            ' Keeps the clicked series and point only when series selection is allowed.
            e.Cancel = Not Me.SeriesSelection
            If Me.SeriesSelection Then
                seriesSelected = DirectCast(e.Object, Series)
                pointSelected = TryCast(e.AdditionalObject, SeriesPoint)
            End If

        Else
            ' Any other object is kept only if it is an allowed title; otherwise the selection is
            ' refused and the chart's current selection is cleared.
            If Me.AllowSelectAnotherObject(e.Object) Then

                selectedAnotherObject = e.Object
                e.Cancel = False
            Else
                selectedAnotherObject = Nothing
                e.Cancel = True
                ChartControl1.ClearSelection(False)
            End If
            If Me.SeriesSelection Then
                seriesSelected = Nothing
                pointSelected = Nothing
            End If
        End If
        ' Every selection event ends here, so picking the title takes effect straight away.
        Me.UpdateControls()
    End Sub

    Public Sub UpdateControls()
        ' While the full chart is showing nothing happens; when a title was picked,
        ' GetSeriesFullChart reloads the data and makes SeriesFull visible again.
        If Me.IsCategoriesChart Then
        ElseIf TypeOf selectedAnotherObject Is ChartTitle Then
            Me.GetSeriesFullChart()
        Else

        End If
    End Sub

    Private Sub GetSeriesItemChart(ByVal point As SeriesPoint)
        If Me.SeriesFull IsNot Nothing AndAlso Me.SeriesItem IsNot Nothing Then
            ' Hiding SeriesFull makes IsCategoriesChart false, which turns off series selection
            ' and makes the title selectable.
            Me.SeriesFull.Visible = False
            Me.SeriesItem.LegendText = point.Argument
            ' The axis settings apply only when the item series uses an XY diagram view; other
            ' views keep their defaults.
            If TypeOf SeriesItem.View Is XYDiagramSeriesViewBase Then
                With DirectCast(SeriesItem.View, XYDiagramSeriesViewBase).AxisX
                    .Label.Angle = 30
                    .Label.EnableAntialiasing = DevExpress.Utils.DefaultBoolean.True
                End With
                With DirectCast(SeriesItem.View, XYDiagramSeriesViewBase).AxisY
                    .Title.Text = "Price, USD"
                    .Title.Visible = True
                End With
            End If
            Me.ChartControl1.Legend.AlignmentHorizontal = LegendAlignmentHorizontal.Left
            Me.ChartControl1.Legend.AlignmentVertical = LegendAlignmentVertical.Top

            Me.ChartControl1.Titles(0).Visible = True
        End If
    End Sub


#End Region

End Class
