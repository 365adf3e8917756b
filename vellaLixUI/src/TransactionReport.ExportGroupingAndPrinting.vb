' Runs the transaction report window. A TransactionsPresenter is created on load with this form,
' and the ITransactions setters bind the lookup editors and the grid, whose main view shows the
' first table of the supplied data set. The radio group rbTransactionDate picks the layout in use:
' 0 is invoice-led, 1 is payment-led and 2 is the extended list. Grouping, export and printing all
' branch on that value. Export and printing also depend on the choice from the export-options
' dialog, which is kept in the shared viewToExport field. They temporarily switch the grid to a
' view over the second table, and grid layouts are kept in the registry between sessions.
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraPrinting
Imports vellaLix.MPBF
Imports vellaLix.MPPresenter
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Partial Public Class TransactionReport
    Inherits DevExpress.XtraEditors.XtraForm
    Implements ITransactions

#Region " ITransactions implementation "
    Public WriteOnly Property ClientList() As dpClientListDataSet Implements ITransactions.ClientList
        Set(ByVal value As dpClientListDataSet)
            ' Binds the client lookup to the Client table. The application setting decides which
            ' of the two name columns is shown and used as display text. Selection always yields
            ' the client GUID, whichever name order is shown.
            With ddClientNames
                .DataSource = value.Client
                ' Exactly one name column stays visible, so the dropdown shows a single name per
                ' client in the chosen order.
                Select Case My.Application.LANNEVEL.ClientNameLastFirst
                    Case False
                        .Columns("ClientLastFirstName").Visible = False
                        .Columns("ClientFirstLastName").Visible = True
                        .DisplayMember = value.Client.ClientFirstLastNameColumn.ColumnName
                    Case True
                        .Columns("ClientLastFirstName").Visible = True
                        .Columns("ClientFirstLastName").Visible = False
                        .DisplayMember = value.Client.ClientLastFirstNameColumn.ColumnName
                End Select
                .ValueMember = value.Client.ClientGUIDColumn.ColumnName
                ' Sorts the dropdown by its first column.
                .SortColumnIndex = 0
                .ShowHeader = False
            End With
        End Set
    End Property

    Public WriteOnly Property PaymentMethodList() As PaymentTypesDataSet Implements ITransactions.PaymentMethodList
        Set(ByVal value As PaymentTypesDataSet)
            With ddPaymentTypes
                .DataSource = value.PaymentTypes
                .DisplayMember = value.PaymentTypes.PaymentTypeColumn.ColumnName
                .ValueMember = value.PaymentTypes.PaymentTypeGUIDColumn.ColumnName
                ' Column 0 is hidden so the list shows only the payment type names, while the GUID
                ' stays available as the value.
                .Columns(0).Visible = False
                .ShowHeader = False
            End With
        End Set
    End Property

    ''' <summary>
    ''' The grid's data source is the backing store, so the getter returns whatever was last set.
    ''' The export and print code reads Tables(0) and Tables(1) from it, so those branches need a
    ''' data set with at least two tables.
    ''' </summary>
    Public Property TransactionList() As DataSet Implements ITransactions.TransactionList
        Set(ByVal value As DataSet)
            grdTransactions.DataSource = value
            ' A Nothing or empty data set leaves DataMember untouched. Otherwise the main view
            ' shows the first table.
            If Not value Is Nothing Then
                If value.Tables.Count > 0 Then
                    grdTransactions.DataMember = value.Tables(0).TableName
                End If
            End If
        End Set
        Get
            Return grdTransactions.DataSource
        End Get
    End Property


#End Region

#Region " Form Load & Closing"
    Private Sub TransactionReport_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Each view's layout goes under its own registry key. The load handler reads back from
        ' these same keys, so the paths must stay in step.
        Me.gvInvoices.SaveLayoutToRegistry("Software\symeLin\vellaLix\layouts\TransactionReport\gvInvoices")
        Me.gvPayments.SaveLayoutToRegistry("Software\symeLin\vellaLix\layouts\TransactionReport\gvPayments")
        Me.gvInvoicePayments.SaveLayoutToRegistry("Software\symeLin\vellaLix\layouts\TransactionReport\gvInvoicePayments")
        Me.gvPaymentInvoices.SaveLayoutToRegistry("Software\symeLin\vellaLix\layouts\TransactionReport\gvPaymentInvoices")
        Me.gvExtendedTransactionList.SaveLayoutToRegistry("Software\symeLin\vellaLix\layouts\TransactionReport\gvExtendedTransactionList")
    End Sub

    Private Sub TransactionReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.mp16
        presenter = New TransactionsPresenter(Me)
        ' Defaults the date range to the last seven days up to today.
        dteFrom.DateTime = DateAdd(DateInterval.Day, -7, Date.Today)
        dteTo.DateTime = Date.Today
        ' ForceInitialize makes the grid create its views and columns first, so the stored layouts
        ' have something to apply to.
        Me.grdTransactions.ForceInitialize()
        Me.gvInvoices.RestoreLayoutFromRegistry("Software\symeLin\vellaLix\layouts\TransactionReport\gvInvoices")
        Me.gvPayments.RestoreLayoutFromRegistry("Software\symeLin\vellaLix\layouts\TransactionReport\gvPayments")
        Me.gvInvoicePayments.RestoreLayoutFromRegistry("Software\symeLin\vellaLix\layouts\TransactionReport\gvInvoicePayments")
        Me.gvPaymentInvoices.RestoreLayoutFromRegistry("Software\symeLin\vellaLix\layouts\TransactionReport\gvPaymentInvoices")
        Me.gvExtendedTransactionList.RestoreLayoutFromRegistry("Software\symeLin\vellaLix\layouts\TransactionReport\gvExtendedTransactionList")
        MainForm.GridShowFindPanelAndDisableFilters(Me.grdTransactions)
    End Sub


#End Region

#Region " ToolTip definitions "

    ''' <summary>
    ''' Supplies tooltips only for cells in the column named colPaymentID3 of the grid's focused
    ''' view.
    ''' </summary>
    Private Sub ttc_GetActiveObjectInfo(ByVal sender As Object, ByVal e As ToolTipControllerGetActiveObjectInfoEventArgs) Handles ttc.GetActiveObjectInfo
        If e.Info Is Nothing AndAlso e.SelectedControl Is grdTransactions Then
            Dim v As GridView = TryCast(grdTransactions.FocusedView, GridView)
            Dim info As GridHitInfo
            info = v.CalcHitInfo(e.ControlMousePosition)
            If info.InRowCell Then
                If info.Column.Name = "colPaymentID3" Then

                    Dim val As String
                    val = Convert.ToString(v.GetRowCellDisplayText(info.RowHandle, info.Column))

                    ' Builds a new tooltip object only when the mouse moves to a different cell.
                    ' Hovering over the same row and column reuses lastinfo, which keeps the
                    ' tooltip stable.
                    If Not (lastRowHandle = info.RowHandle AndAlso Object.Equals(lastcolumn, info.Column)) Then
                        lastcolumn = info.Column
                        lastRowHandle = info.RowHandle
                        Dim msg As String = ""
                        ' A "Multiple*" cell stands for several linked payments, so it gets an
                        ' explanation instead of its raw text.
                        If val = "Multiple*" Then
                            msg = "There are multiple Payments associated with this Invoice - Expand the row to view the details"
                            lastinfo = New ToolTipControlInfo(New GridToolTipInfo(v, New CellToolTipInfo(lastRowHandle, lastcolumn, "Text")), msg)
                        Else
                            lastinfo = New ToolTipControlInfo(New GridToolTipInfo(v, New CellToolTipInfo(lastRowHandle, lastcolumn, "Text")), val.ToString)
                        End If
                    End If
                    ' For the watched column, e.Info is set on every call, including repeat calls
                    ' for the same cell.
                    e.Info = lastinfo
                End If
            End If
        End If
    End Sub
#End Region

#Region " Export Data "
    Private Sub btnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel.Click

        'Ask the user what they want to export
        GetViewToExport()
        'If what is to export is nothing - they cancelled
        If IsNothing(viewToExport) Then Exit Sub
        ' The file name has the form Transactions_yyyyMMdd_yyyyMMdd, built from the From and To
        ' dates.
        Dim fileName As String = "Transactions_" & Format(dteFrom.DateTime, "yyyyMMdd") & "_" & Format(dteTo.DateTime, "yyyyMMdd")
        Dim xso As New XlsxExportOptions
        ' Text mode exports cells as their displayed text rather than their underlying typed
        ' values.
        xso.TextExportMode = TextExportMode.Text
        'If we are grouping by transaction date export invoices & linked payments
        Select Case CInt(rbTransactionDate.EditValue)
            ' Invoice-led mode: invoices come straight from the current main view. Payments need
            ' the linked-payments view over the second table.
            Case 0
                Select Case viewToExport
                    'Invoices only 
                    Case ApplicationEnums.DataToExport.Invoices
                        xso.SheetName = "Invoices"
                        MainForm.ExportReportToExcel(gvInvoices, fileName, xso)
                        'Payments only
                    Case ApplicationEnums.DataToExport.Payments
                        ' The view and data member are switched before exporting and switched back
                        ' to gvInvoices on Tables(0) afterwards, so the screen returns to its
                        ' invoice listing.
                        grdTransactions.MainView = gvInvoicePayments
                        grdTransactions.DataMember = TransactionList.Tables(1).TableName
                        xso.SheetName = "Payments"
                        MainForm.ExportReportToExcel(gvInvoicePayments, fileName, xso)
                        grdTransactions.MainView = gvInvoices
                        grdTransactions.DataMember = TransactionList.Tables(0).TableName
                End Select
            ' Payment-led mode is the mirror case. Payments export directly, and invoices use
            ' gvPaymentInvoices over the second table before the grid is switched back.
            Case 1
                Select Case viewToExport
                    'Payments only
                    Case ApplicationEnums.DataToExport.Payments
                        xso.SheetName = "Payments"
                        MainForm.ExportReportToExcel(gvPayments, fileName, xso)
                        'Invoices only
                    Case ApplicationEnums.DataToExport.Invoices
                        grdTransactions.MainView = Me.gvPaymentInvoices
                        grdTransactions.DataMember = TransactionList.Tables(1).TableName
                        xso.SheetName = "Invoices"
                        MainForm.ExportReportToExcel(gvPaymentInvoices, fileName, xso)
                        grdTransactions.MainView = gvPayments
                        grdTransactions.DataMember = TransactionList.Tables(0).TableName
                End Select
            ' Extended mode exports gvExtendedTransactionList over the first table whatever the
            ' dialog choice was, provided the dialog was not cancelled.
            Case 2
                grdTransactions.MainView = gvExtendedTransactionList
                grdTransactions.DataMember = TransactionList.Tables(0).TableName
                xso.SheetName = "All Transactions"
                MainForm.ExportReportToExcel(gvExtendedTransactionList, fileName, xso)

        End Select
    End Sub


    ''' <summary>
    ''' Shows the export-options dialog and stores the user's choice in viewToExport. Any result
    ''' other than OK sets it to Nothing, which the export and print callers treat as a cancel.
    ''' </summary>
    Private Sub GetViewToExport()
        Using ViewTranOtions As New TransactionReportExportOptions
            If ViewTranOtions.ShowDialog <> Windows.Forms.DialogResult.OK Then
                viewToExport = Nothing
                Exit Sub
            End If
            viewToExport = ViewTranOtions.Export
        End Using

    End Sub
#End Region

    Public WriteOnly Property LocationList() As vellaLix.MPBF.LocationsDataSet Implements ITransactions.LocationList
        Set(ByVal value As vellaLix.MPBF.LocationsDataSet)
            With ddLocations
                .DataSource = value.Locations
                ' The first column is treated as the key and hidden, and the second column
                ' supplies the display text. This relies on the column order of the Locations
                ' table.
                .Columns(0).Visible = False
                .DisplayMember = .Columns.Item(1).FieldName
                .ValueMember = .Columns.Item(0).FieldName
                .ShowHeader = False
            End With
        End Set
    End Property

    Public WriteOnly Property PractitionerList() As vellaLix.MPBF.dpPractitionerListDataSet Implements ITransactions.PractitionerList
        Set(ByVal value As vellaLix.MPBF.dpPractitionerListDataSet)
            With ddPractitioners
                .DataSource = value.Users
                ' Same pattern as the locations lookup: the first column of Users is the hidden
                ' value and the second is the shown name.
                .Columns(0).Visible = False
                .DisplayMember = .Columns.Item(1).FieldName
                .ValueMember = .Columns.Item(0).FieldName
                .ShowHeader = False
            End With

        End Set
    End Property

#Region " Grid Functionality "

    Private Sub btnGroupByMonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupByMonth.Click
        SetGroupInterval(GroupByType.Month)
    End Sub

    ''' <summary>
    ''' Groups the leading view by its date column at the requested granularity. Invoice-led mode
    ''' uses gvInvoices on InvoiceDate, and payment-led mode uses gvPayments on
    ''' GLTransactionDateTime. In extended mode (2) no branch matches and nothing changes.
    ''' </summary>
    Private Sub SetGroupInterval(ByVal GroupType As GroupByType)
        Dim ColNum As Integer
        Select Case CInt(rbTransactionDate.EditValue)
            Case 0
                ColNum = Me.gvInvoices.Columns.IndexOf(Me.gvInvoices.Columns("InvoiceDate"))
                Select Case GroupType
                    Case GroupByType.Month
                        gvInvoices.Columns(ColNum).GroupInterval = ColumnGroupInterval.DateMonth
                    Case GroupByType.Year
                        gvInvoices.Columns(ColNum).GroupInterval = ColumnGroupInterval.DateYear
                    ' DateRange maps to per-day grouping, while Week maps to the DateRange
                    ' interval. The week labelling in CustomDrawGroupRow keys on that DateRange
                    ' interval.
                    Case GroupByType.DateRange
                        gvInvoices.Columns(ColNum).GroupInterval = ColumnGroupInterval.Date
                    Case GroupByType.Week
                        gvInvoices.Columns(ColNum).GroupInterval = ColumnGroupInterval.DateRange
                    ' Clearing removes all grouping and resets every column's interval and sort
                    ' mode. It then exits before the date column is given a group index again.
                    Case GroupByType.None
                        gvInvoices.ClearGrouping()
                        For Each col As GridColumn In gvInvoices.Columns
                            col.GroupInterval = ColumnGroupInterval.Default
                            col.SortMode = ColumnSortMode.Default
                        Next
                        Exit Sub
                End Select
                ' GroupIndex 0 makes the date column the top-level group.
                gvInvoices.Columns(ColNum).GroupIndex = 0
            Case 1
                ColNum = Me.gvPayments.Columns.IndexOf(Me.gvPayments.Columns("GLTransactionDateTime"))
                Select Case GroupType
                    Case GroupByType.Month
                        gvPayments.Columns(ColNum).GroupInterval = ColumnGroupInterval.DateMonth
                    Case GroupByType.Year
                        gvPayments.Columns(ColNum).GroupInterval = ColumnGroupInterval.DateYear
                    Case GroupByType.DateRange
                        gvPayments.Columns(ColNum).GroupInterval = ColumnGroupInterval.Date
                    Case GroupByType.Week
                        gvPayments.Columns(ColNum).GroupInterval = ColumnGroupInterval.DateRange
                    Case GroupByType.None
                        gvPayments.ClearGrouping()
                        For Each col As GridColumn In gvPayments.Columns
                            col.GroupInterval = ColumnGroupInterval.Default
                            col.SortMode = ColumnSortMode.Default
                        Next
                        Exit Sub
                End Select
                gvPayments.Columns(ColNum).GroupIndex = 0
        End Select
    End Sub


    Private Sub btnGroupByYear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupByYear.Click
        SetGroupInterval(GroupByType.Year)
    End Sub


    Private Sub btnClearGrouping_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearGrouping.Click
        SetGroupInterval(GroupByType.None)
    End Sub

    Private Sub btnGroupByDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupByDate.Click
        SetGroupInterval(GroupByType.DateRange)
    End Sub


    ''' <summary>
    ''' Deletes the whole layout subtree under the current user's registry hive. On failure it only
    ''' logs the error, so the form carries on with whatever layout it already has.
    ''' </summary>
    Private Sub RestoreDefaultLayout()
        Try
            My.Computer.Registry.CurrentUser.DeleteSubKeyTree(regLayoutLocation)
        Catch ex As Exception
            Logger.Log("TransactionReport", "U", System.Guid.Empty, "Deleting old layouts from registry failed - TransactionReport" & ControlChars.CrLf & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Serves both custom sorting and custom grouping for InvoiceDate and PaymentDate columns.
    ''' Values are compared by the Monday of their week, so dates in the same Monday-to-Sunday week
    ''' land together. For example, a Wednesday and the following Saturday both map to the same
    ''' Monday and return 0.
    ''' </summary>
    Private Sub gvTransactions_CustomColumnGroup(ByVal sender As Object, ByVal e As CustomColumnSortEventArgs) Handles gvInvoices.CustomColumnSort, _
        gvInvoices.CustomColumnGroup, gvPayments.CustomColumnSort, gvPayments.CustomColumnGroup

        If e.Column.FieldName = "InvoiceDate" Or e.Column.FieldName = "PaymentDate" Then
            Try
                Dim Date1 As Date
                Dim Date2 As Date
                Try
                    ' A value that cannot be converted, such as a null or text cell, becomes
                    ' Date.MinValue. FirstDateInWeek keeps MinValue as-is, so all such rows share
                    ' one group that sorts before every real date.
                    Date1 = CDate(e.Value1)
                Catch ex As Exception
                    Date1 = Date.MinValue
                End Try

                Try
                    Date2 = CDate(e.Value2)
                Catch ex As Exception
                    Date2 = Date.MinValue
                End Try

                ' Identical values are equal without working out their weeks, so the week
                ' calculation is skipped.
                If Date1 = Date2 Then e.Result = 0 : GoTo skipSort
                Date1 = FirstDateInWeek(Date1)
                Date2 = FirstDateInWeek(Date2)
                If Date1 = Date2 Then
                    e.Result = 0
                ElseIf Date1 > Date2 Then
                    e.Result = 1
                Else
                    e.Result = -1
                End If

            Catch ex As Exception
                ' Any other failure orders the first value after the second instead of raising out
                ' of the grid event.
                e.Result = 1
            End Try
skipSort:
            ' Handled is set on every path for these fields, so the grid uses this result instead
            ' of its own comparison.
            e.Handled = True

        End If
    End Sub

    ''' <summary>
    ''' Relabels week groups. For a date column grouped with the DateRange interval, the caption
    ''' becomes the field name, "Week of" and that week's Monday in dd/MM/yyyy, followed by the
    ''' group summary text. For example, a group value on a Thursday is shown as the Monday three
    ''' days earlier.
    ''' </summary>
    Private Sub gvTransactions_CustomDrawGroupRow(ByVal sender As Object, ByVal e As RowObjectCustomDrawEventArgs) Handles gvInvoices.CustomDrawGroupRow, gvPayments.CustomDrawGroupRow
        Dim info As GridGroupRowInfo = CType(e.Info, GridGroupRowInfo)
        If info Is Nothing Then Exit Sub
        If (info.Column.FieldName = "InvoiceDate" Or info.Column.FieldName = "PaymentDate") AndAlso info.Column.GroupInterval = ColumnGroupInterval.DateRange Then
            Dim aDate As Date = CType(sender, GridView).GetGroupRowValue(info.RowHandle)
            aDate = FirstDateInWeek(aDate)
            Dim DateString As String = "Week of " & Format(aDate, "dd/MM/yyyy")
            Dim CountText As String = " " & CType(sender, GridView).GetGroupSummaryText(info.RowHandle)
            info.GroupText = info.Column.FieldName & ": " & DateString & CountText
        End If
    End Sub

    ''' <summary>
    ''' Returns the Monday on or before aDate by stepping back one day at a time, which takes at
    ''' most six steps. A Monday returns itself and a Sunday goes back six days. The time-of-day
    ''' part of the input is kept.
    ''' </summary>
    Private Function FirstDateInWeek(ByVal aDate As Date) As Date

        Try
            ' Stepping back from MinValue would fall below the smallest Date, so MinValue is
            ' returned unchanged. It also marks an unreadable value for the sort handler.
            If aDate = Date.MinValue Then
                FirstDateInWeek = Date.MinValue
                Exit Function
            End If

            ' Calculate the first date of the week

            Do Until aDate.DayOfWeek = DayOfWeek.Monday
                aDate = aDate.AddDays(-1)
            Loop
            FirstDateInWeek = aDate

            Exit Function
        Catch ex As Exception
            FirstDateInWeek = Date.MinValue
        End Try

    End Function

    Private Sub btnGroupbyWeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupbyWeek.Click
        SetGroupInterval(GroupByType.Week)
    End Sub


#End Region

#Region "Print Preview"

    Private Sub btnPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintPreview.Click
        If grdTransactions.IsPrintingAvailable Then
            'Ask the user what they want to Print

            viewToExport = Nothing
            GetViewToExport()
            Dim link As PrintableComponentLink = GetLink()
            If IsNothing(link) Then Exit Sub

            ' The ribbon preview uses the form's look and feel, so its skin matches the window.
            link.ShowRibbonPreview(Me.LookAndFeel)
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show("Printing subsystem not available: Do you have a printer installed?", "Printing Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub
    ''' <summary>
    ''' Builds a printable link over grdTransactions for the chosen data. It returns Nothing when
    ''' the dialog was cancelled or no data set is bound, and both print buttons test for that.
    ''' </summary>
    Private Function GetLink() As PrintableComponentLink

        ' Returning Nothing tells the print buttons the user cancelled or no report is loaded.
        If IsNothing(viewToExport) OrElse IsNothing(TransactionList) Then Return Nothing
        Dim printingSystem1 As PrintingSystem = New PrintingSystem()
        Dim link As PrintableComponentLink = New PrintableComponentLink(printingSystem1)

        ' The link renders whichever view is the grid's main view when CreateDocument runs. Each
        ' branch therefore sets the view and data member first, creates the document, and only
        ' then switches back.
        link.Component = grdTransactions
        Select Case CInt(rbTransactionDate.EditValue)

            Case 0
                Select Case viewToExport
                    'Invoices only 
                    Case ApplicationEnums.DataToExport.Invoices
                        grdTransactions.MainView = gvInvoices
                        grdTransactions.DataMember = TransactionList.Tables(0).TableName
                        CreateDocument(link)
                        'Payments only
                    Case ApplicationEnums.DataToExport.Payments
                        grdTransactions.MainView = gvInvoicePayments
                        grdTransactions.DataMember = TransactionList.Tables(1).TableName
                        CreateDocument(link)
                        grdTransactions.MainView = gvInvoices
                        grdTransactions.DataMember = TransactionList.Tables(0).TableName
                End Select
            Case 1
                Select Case viewToExport
                    'Payments only
                    Case ApplicationEnums.DataToExport.Payments
                        grdTransactions.MainView = gvPayments
                        grdTransactions.DataMember = TransactionList.Tables(0).TableName
                        CreateDocument(link)
                        'Invoices only
                    Case ApplicationEnums.DataToExport.Invoices
                        grdTransactions.MainView = Me.gvPaymentInvoices
                        grdTransactions.DataMember = TransactionList.Tables(1).TableName
                        CreateDocument(link)
                        grdTransactions.MainView = gvPayments
                        grdTransactions.DataMember = TransactionList.Tables(0).TableName
                End Select
        End Select
        Return link
    End Function

    ''' <summary>
    ''' Adds the header and footer handlers and sets A4 landscape with 25-unit margins on every side
    ''' before generating pages. Margins are in hundredths of an inch, so 25 is a quarter inch. The
    ''' handlers are attached on each call, to the link passed in.
    ''' </summary>
    Private Sub CreateDocument(ByVal link As PrintableComponentLink)

        ' Subscribe to the CreateReportHeaderArea and 
        ' CreateMarginalFooterArea event. 
        AddHandler link.CreateReportHeaderArea, AddressOf PrintableComponentLink1_CreateReportHeaderArea
        AddHandler link.CreateMarginalFooterArea, AddressOf PrintableComponentLink1_CreateMarginalFooterArea
        ' Specify Landscape page orientation.
        link.PaperKind = PaperKind.A4
        link.Margins.Left = 25
        link.Margins.Right = 25
        link.Margins.Top = 25
        link.Margins.Bottom = 25
        link.Landscape = True
        ' CreateDocument builds the pages at this point, so the header and footer handlers must
        ' already be attached and the page settings already applied.
        link.CreateDocument()
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        If grdTransactions.IsPrintingAvailable Then
            'Ask the user what they want to Print
            GetViewToExport()
            Dim link As PrintableComponentLink = GetLink()
            If IsNothing(link) Then Exit Sub

            ' After the print dialog closes, the link is not used again, so its printing system is
            ' disposed here.
            link.PrintDlg()
            link.PrintingSystem.Dispose()
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show("Printing subsystem not available: Do you have a printer installed?", "Printing Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub

    ''' <summary>
    ''' Draws the report title and the From–To date range, each date in short date format. The text
    ''' is bold 12-point Tahoma, centred across the full page width in a band 50 units high.
    ''' </summary>
    Private Sub PrintableComponentLink1_CreateReportHeaderArea(ByVal sender As Object, _
        ByVal e As CreateAreaEventArgs)

        Dim leftPart As String = "Transaction Report - "
        Dim reportHeader As String = leftPart & _
            Me.dteFrom.DateTime.Date.ToShortDateString & " - " & Me.dteTo.DateTime.Date.ToShortDateString
        e.Graph.StringFormat = New BrickStringFormat(StringAlignment.Center)
        e.Graph.Font = New Font("Tahoma", 12, FontStyle.Bold)
        Dim r As RectangleF = New RectangleF(0, 0, e.Graph.ClientPageSize.Width, 50)
        e.Graph.DrawString(reportHeader, Color.Black, r, BorderSide.None)

    End Sub

    ' Occurs for every page 
    Private Sub PrintableComponentLink1_CreateMarginalFooterArea(ByVal sender As Object, ByVal e As CreateAreaEventArgs)
        ' {0} and {1} are filled by the printing system with the current page number and the total
        ' page count.
        Dim pageof As String = "Page {0} of {1}"
        e.Graph.Font = e.Graph.DefaultFont
        e.Graph.BackColor = Color.Transparent

        ' The zero width is fine because AutoWidth sizes each brick to its text. Far alignment
        ' puts the page count on the right and Near puts the date and time on the left.
        Dim rec As RectangleF = New RectangleF(0, 0, 0, e.Graph.Font.Height)
        Dim pageinfoBrick As PageInfoBrick = e.Graph.DrawPageInfo(PageInfo.NumberOfTotal, pageof, Color.Black, rec, BorderSide.None)
        pageinfoBrick.Alignment = BrickAlignment.Far
        pageinfoBrick.AutoWidth = True

        Dim pageinfoBrick2 As PageInfoBrick = e.Graph.DrawPageInfo(PageInfo.DateTime, "", Color.Black, rec, BorderSide.None)
        pageinfoBrick2.Alignment = BrickAlignment.Near
        pageinfoBrick2.AutoWidth = True
    End Sub

#End Region

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Closing raises FormClosing, which saves all five grid layouts to the registry.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fires when a stored layout comes from a different layout version of any of the five views.
    ''' All stored layouts for the report are then discarded, and the closing handler writes fresh
    ''' ones.
    ''' </summary>
    Private Sub gvTransactions_LayoutUpgrade(ByVal sender As Object, ByVal e As DevExpress.Utils.LayoutUpgadeEventArgs) Handles gvInvoices.LayoutUpgrade, gvPayments.LayoutUpgrade, gvInvoicePayments.LayoutUpgrade, gvPaymentInvoices.LayoutUpgrade, gvExtendedTransactionList.LayoutUpgrade
        RestoreDefaultLayout()
    End Sub

End Class
