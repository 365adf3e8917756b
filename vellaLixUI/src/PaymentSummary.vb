' A form that reports payments between two dates, lets the user tick payments as banked, and
' saves, prints or exports them. On Load it creates the presenter, which fills the lookup lists
' and the payments table through the interface's write-only setters. Go checks the dates, then
' asks the presenter for records, and the grid shows whatever table the PaymentsList setter last
' bound. Save and Close commit the binding source and then call the presenter's Save. The grid
' layout is read from the registry on Load and written back on every close, under one shared key.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Public Class PaymentSummary
    Implements MPPresenter.IPaymentSummary

#Region "Interface Implementations"
    ''' <summary>
    ''' Stays Nothing until the Load handler runs, so every handler that calls the presenter depends
    ''' on Load having run first.
    ''' </summary>
    Private presenter As MPPresenter.PaymentSummaryPresenter
#End Region

#Region "Declarations"
    ''' <summary>
    ''' Used both to restore the layout in Load and to save it in FormClosing, so changing this path
    ''' leaves any layout saved under the old path unused.
    ''' </summary>
    Private regKey As String = "Software\symeLin\vellaLix\layouts\PaymentSummaryLayout"
    Private TotalIncome As Decimal
#End Region

#Region "Constructors"
    ''' <summary>
    ''' Sets up the find panel on the grid before any data is bound.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        MainForm.GridShowFindPanelAndDisableFilters(gvPayments)
    End Sub
#End Region

#Region "Event Handlers"
    ''' <summary>
    ''' Validation runs before the wait dialog appears, so a bad date range shows only its own
    ''' message box.
    ''' </summary>
    Private Sub btnGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGo.Click
        If Not ValidateInputs() Then Exit Sub

        ' Any exception from the presenter or the grid is shown as a message instead of closing
        ' the form, and the Finally block hides the wait dialog on both paths.
        Try
            MainForm.ShowNewWaitDialog("Generating report...")
            LoadPaymentRecords()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(String.Format("Error retrieving report data.{0}{1}", vbNewLine, ex.Message), "Payment Summary Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            MainForm.HideNewWaitDialog()
        End Try
    End Sub

    ''' <summary>
    ''' The display option goes to the presenter as an integer; a value that cannot convert throws,
    ''' and btnGo_Click reports it. Columns are then re-fitted to the newly loaded content.
    ''' </summary>
    Private Sub LoadPaymentRecords()
        presenter.FillPaymentsList(StartDate, EndDate, CInt(Me.rgrpDisplayOption.EditValue))
        With gvPayments
            Me.gvPayments.BestFitColumns()
        End With
    End Sub

#Region "Interface Implementations"
    Private _paymentList As DataTable
    ''' <summary>
    ''' The setter swaps the table while binding is suspended, so the grid never reads a half-set
    ''' data source.
    ''' </summary>
    Public Property PaymentsList() As DataTable Implements MPPresenter.IPaymentSummary.PaymentsList
        Get
            Return _paymentList
        End Get
        Set(ByVal value As DataTable)
            With Me.PaymentsBindingSource
                .SuspendBinding()
                _paymentList = value
                ' A DataTable is bound directly, so any leftover member name is cleared; otherwise
                ' it would be looked up as a child list of the new table.
                .DataMember = ""
                .DataSource = _paymentList
                .ResumeBinding()
            End With
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Thin wrappers over the two date editors, so validation and loading always read the editors'
    ''' current values.
    ''' </summary>
    Private Property StartDate() As DateTime
        Get
            Return dteFrom.DateTime
        End Get
        Set(ByVal value As DateTime)
            dteFrom.DateTime = value
        End Set
    End Property
    Private Property EndDate() As DateTime
        Get
            Return dteTo.DateTime
        End Get
        Set(ByVal value As DateTime)
            dteTo.DateTime = value
        End Set
    End Property

    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure, which shows one message and
    ''' returns False. Comparing a DateTime to Nothing tests for the default DateTime value.
    ''' </summary>
    Private Function ValidateInputs() As Boolean
        If Me.EndDate = Nothing OrElse Me.EndDate = Nothing Then
            DevExpress.XtraEditors.XtraMessageBox.Show("'To' date is not defined", "Invalid Date Selected.", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        If Me.StartDate = Nothing OrElse Me.StartDate = Nothing Then
            DevExpress.XtraEditors.XtraMessageBox.Show("'From' date is not defined", "Invalid Date Selected.", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        ' Only a To date earlier than the From date is rejected, so a one-day range with both
        ' dates equal passes.
        If Me.EndDate < Me.StartDate Then
            DevExpress.XtraEditors.XtraMessageBox.Show("'From' date must be prior to the 'To' date", "Invalid Date Selected.", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Runs on every close, including the one that btnClose_Click starts, so layout changes are
    ''' always kept.
    ''' </summary>
    Private Sub PaymentSummary_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'save grid layout
        grdPayments.MainView.SaveLayoutToRegistry(regKey)
    End Sub

    ''' <summary>
    ''' The presenter gets this form as its view before anything else, because later steps and
    ''' handlers call it.
    ''' </summary>
    Private Sub PaymentSummary_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        presenter = New MPPresenter.PaymentSummaryPresenter(Me)

        ' The default range is the last seven days: From is seven days before today, and To is
        ' today.
        Me.dteFrom.DateTime = DateAdd(DateInterval.Day, -7, Date.Today)
        Me.dteTo.DateTime = Date.Today

        ' The lookup lists are filled before the layout is restored, so a restored layout applies
        ' to a grid whose editors are already set up.
        FillClientEntryList()

        'restore saved layout
        grdPayments.MainView.RestoreLayoutFromRegistry(regKey)
    End Sub

    ''' <summary>
    ''' Builds a two-row ID/Value table for the entry-type lookup. The IDs 1 and 3 are the stored
    ''' values, and the strings are only what the list displays.
    ''' </summary>
    Private Sub FillClientEntryList()
        'this is a bit of a hack - but allows fo a nicely formatted drop down list
        Dim dt As New DataTable
        With dt
            .Columns.Add("ID", Type.GetType("System.Int32"))
            .Columns.Add("Value", Type.GetType("System.String"))

            Dim row As DataRow

            row = dt.NewRow
            row(0) = 1 'represents client
            row(1) = "Client"
            .Rows.Add(row)

            row = dt.NewRow
            row(0) = 3 'represents Third party
            row(1) = "Third Party"
            .Rows.Add(row)
        End With

        ddClientEntryTypeID.DataSource = dt
    End Sub

    ''' <summary>
    ''' EndEdit first pushes any half-finished cell edit into the data, so the change check below
    ''' can see it. Yes saves and then closes, No closes without saving, and Cancel leaves the form
    ''' open.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        'ensure that changes are saved prior to closing

        Me.PaymentsBindingSource.EndEdit()
        ' Changes are checked both in the designer dataset and in the bound PaymentsList table,
        ' and either one triggers the prompt.
        If PaymentsDataSet.HasChanges OrElse (PaymentsList IsNot Nothing AndAlso PaymentsList.GetChanges() IsNot Nothing) Then
            Dim dlgRes As DialogResult = XtraMessageBox.Show("Save before closing?", "Unsaved Changes", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            Select Case dlgRes
                Case Windows.Forms.DialogResult.Yes
                    SaveChanges()
                Case Windows.Forms.DialogResult.Cancel
                    Exit Sub
            End Select
        End If

        Me.Close()
    End Sub

    ''' <summary>
    ''' AcceptChanges runs only after the presenter's Save returns, so the rows then count as
    ''' unchanged and a later close does not prompt again. If Save throws, the changes stay pending
    ''' and the exception passes to the caller.
    ''' </summary>
    Private Sub SaveChanges()
        Me.PaymentsBindingSource.EndEdit()
        presenter.Save()
        If PaymentsList IsNot Nothing Then PaymentsList.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Each preview builds a fresh document through GetLink, with the current header text, and uses
    ''' this form's look and feel.
    ''' </summary>
    Private Sub btnPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintPreview.Click
        If Me.grdPayments.IsPrintingAvailable Then
            Dim link As DevExpress.XtraPrinting.PrintableComponentLink = GetLink()

            link.ShowRibbonPreview(Me.LookAndFeel)
            '// Invoke the Preview Window with this line of code.
        Else
            XtraMessageBox.Show("Printing subsystem not available: Do you have a printer installed?", "Printing Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Shows the print dialog and then disposes the PrintingSystem that GetLink created for this
    ''' one job.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        If Me.grdPayments.IsPrintingAvailable Then
            Dim link As DevExpress.XtraPrinting.PrintableComponentLink = GetLink()

            link.PrintDlg()
            link.PrintingSystem.Dispose()
        Else
            XtraMessageBox.Show("Printing subsystem not available: Do you have a printer installed?", "Printing Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' For unbanked rows, the banked-date cell is drawn as a centred "N/A". Setting Handled stops
    ''' the grid from also drawing the stored value underneath.
    ''' </summary>
    Private Sub gvPayments_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvPayments.CustomDrawCell
        If e.Column.FieldName = "GLPaymentBankedDate" AndAlso Not CBool(gvPayments.GetRowCellValue(e.RowHandle, "GLPaymentBanked")) Then
            e.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
            e.Appearance.Options.UseTextOptions = True
            e.Appearance.DrawString(e.Cache, "N/A", e.Bounds)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The payment method lookup shows the type name but stores the type GUID.
    ''' </summary>
    Public WriteOnly Property PaymentTypesList() As MPBF.PaymentTypesDataSet Implements MPPresenter.IPaymentSummary.PaymentTypesList
        Set(ByVal value As MPBF.PaymentTypesDataSet)
            With ddPaymentMethod
                .DataSource = value.PaymentTypes
                .DisplayMember = value.PaymentTypes.PaymentTypeColumn.ColumnName
                .ValueMember = value.PaymentTypes.PaymentTypeGUIDColumn.ColumnName
            End With
        End Set
    End Property

    Public WriteOnly Property LocationsList() As MPBF.LocationsDataSet Implements MPPresenter.IPaymentSummary.LocationsList
        Set(ByVal value As MPBF.LocationsDataSet)
            With ddLocation
                .DataSource = value.Locations
                .DisplayMember = value.Locations.LocationColumn.ColumnName
                .ValueMember = value.Locations.LocationIDColumn.ColumnName
            End With
        End Set
    End Property

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveChanges()
    End Sub

    ''' <summary>
    ''' The client lookup always stores the GUID. The application setting chooses which name order
    ''' is shown, and the matching name column is made visible while the other is hidden.
    ''' </summary>
    Public WriteOnly Property ClientList() As MPBF.dpClientListDataSet Implements MPPresenter.IPaymentSummary.ClientList
        Set(ByVal value As MPBF.dpClientListDataSet)
            With ddClient
                .DataSource = value.Client
                .ValueMember = value.Client.ClientGUIDColumn.ColumnName
                If My.MyApplication.LANNEVEL.ClientNameLastFirst Then
                    .DisplayMember = value.Client.ClientLastFirstNameColumn.ColumnName
                    ddClient.Columns("ClientLastFirstName").Visible = True
                    ddClient.Columns("ClientFirstLastName").Visible = False
                Else
                    .DisplayMember = value.Client.ClientFirstLastNameColumn.ColumnName
                    ddClient.Columns("ClientLastFirstName").Visible = False
                    ddClient.Columns("ClientFirstLastName").Visible = True
                End If
            End With
        End Set
    End Property

    ''' <summary>
    ''' PostEditor writes the checkbox state into the row first, so the read below sees the new
    ''' value. Ticking stamps today's date, and unticking clears the date.
    ''' </summary>
    Private Sub ddBanked_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddBanked.CheckedChanged
        gvPayments.PostEditor()
        If CBool(gvPayments.GetFocusedRowCellValue(colPaymentBanked)) Then
            gvPayments.SetFocusedRowCellValue(colPaymentBankedDate, Date.Today)
        Else
            gvPayments.SetFocusedRowCellValue(colPaymentBankedDate, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Draws the empty-data message only when the view has no rows. The font is created per paint
    ''' and disposed by Using.
    ''' </summary>
    Private Sub gvPayments_CustomDrawEmptyForeground(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomDrawEventArgs) Handles gvPayments.CustomDrawEmptyForeground
        'show a Message when the dataset is empty
        Dim emptyText As String = "No data available for the selected timeframe"
        Dim v As GridView = CType(sender, GridView)
        Dim vi As GridViewInfo = CType(v.GetViewInfo(), GridViewInfo)

        If v.RowCount <> 0 Then Exit Sub
        Using emptyFont As New Font("Tahoma", 8, FontStyle.Regular)
            Dim r As Rectangle = vi.ViewRects.EmptyRows
            e.Graphics.DrawString(emptyText, emptyFont, Brushes.Black, r)
        End Using
    End Sub

    ''' <summary>
    ''' Together with the N/A drawing and the banked checkbox handler, this keeps the banked date
    ''' set only through the Banked flag.
    ''' </summary>
    Private Sub gvPayments_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles gvPayments.ShowingEditor
        'don't allow editing of the Banked On date if Payment is tagged as not Banked
        Dim grd As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        If grd.FocusedColumn.Name = colPaymentBankedDate.Name Then
            If Not CBool(gvPayments.GetFocusedRowCellValue(colPaymentBanked)) Then e.Cancel = True
        End If
    End Sub

    Private Sub chkShowNotes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowNotes.CheckedChanged
        gvPayments.OptionsView.ShowPreview = chkShowNotes.Checked
    End Sub

    ''' <summary>
    ''' File name depends on the display option: 0 gives All, 1 Unbanked and 2 Banked. For example,
    ''' option 2 gives "BankedPayments_" followed by the From date as yyyyMMdd, then "_" and the To
    ''' date. Any other value keeps "Report".
    ''' </summary>
    Private Sub btnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel.Click
        Dim title As String = "Report"
        Select Case CInt(Me.rgrpDisplayOption.EditValue)
            Case 0
                title = "AllPayments_" & Format(Me.dteFrom.DateTime, "yyyyMMdd") & "_" & Format(Me.dteTo.DateTime, "yyyyMMdd")
            Case 1
                title = "UnbankedPayments_" & Format(Me.dteFrom.DateTime, "yyyyMMdd") & "_" & Format(Me.dteTo.DateTime, "yyyyMMdd")
            Case 2
                title = "BankedPayments_" & Format(Me.dteFrom.DateTime, "yyyyMMdd") & "_" & Format(Me.dteTo.DateTime, "yyyyMMdd")
        End Select

        MainForm.ExportReportToExcel(CType(Me.grdPayments.DefaultView, GridView), title, Nothing)

    End Sub

    ''' <summary>
    ''' Builds a new PrintingSystem and link on each call. The header and footer handlers are
    ''' attached before CreateDocument, since the document is built at that point and the areas are
    ''' drawn during it. Output is A4 landscape with equal margins of 25.
    ''' </summary>
    Private Function GetLink() As DevExpress.XtraPrinting.PrintableComponentLink
        Dim ps As New DevExpress.XtraPrinting.PrintingSystem
        Dim link As New DevExpress.XtraPrinting.PrintableComponentLink(ps)
        link.Component = grdPayments

        AddHandler link.CreateReportHeaderArea, AddressOf PrintableComponentLink1_CreateReportHeaderArea
        AddHandler link.CreateMarginalFooterArea, AddressOf PrintableComponentLink1_CreateMarginalFooterArea

        link.PaperKind = Drawing.Printing.PaperKind.A4

        With link.Margins
            .Left = 25
            .Right = 25
            .Top = 25
            .Bottom = 25
        End With
        link.Landscape = True
        link.CreateDocument()

        Return link

    End Function

    ''' <summary>
    ''' The title combines the selected option's description with both dates as short dates, drawn
    ''' centred in a band 50 high across the full page width.
    ''' </summary>
    Private Sub PrintableComponentLink1_CreateReportHeaderArea(ByVal sender As Object, ByVal e As DevExpress.XtraPrinting.CreateAreaEventArgs)
        Dim Title As String
        Dim printOption As String = rgrpDisplayOption.Properties.Items(rgrpDisplayOption.SelectedIndex).Description
        Title = "Banking Report - " & printOption & " - " & dteFrom.DateTime.Date.ToShortDateString & " - " & dteTo.DateTime.Date.ToShortDateString
        e.Graph.StringFormat = New DevExpress.XtraPrinting.BrickStringFormat(StringAlignment.Center)
        e.Graph.Font = New Font("Tahoma", 12, FontStyle.Bold)
        Dim New_Rectangle As RectangleF = New RectangleF(0, 0, e.Graph.ClientPageSize.Width, 50)
        e.Graph.DrawString(Title, System.Drawing.Color.Black, New_Rectangle, DevExpress.XtraPrinting.BorderSide.None)
    End Sub

    ''' <summary>
    ''' Both page-info bricks share one zero-width rectangle and use AutoWidth. Far alignment puts
    ''' "Page x of y" at the right, and Near alignment puts the date and time at the left.
    ''' </summary>
    Private Sub PrintableComponentLink1_CreateMarginalFooterArea(ByVal sender As Object, ByVal e As DevExpress.XtraPrinting.CreateAreaEventArgs)
        ' Create a page information brick and set its alignment.
        Dim PageInfo As String = "Page {0} of {1}"
        e.Graph.Font = e.Graph.DefaultFont
        e.Graph.BackColor = Color.Transparent
        Dim physicalRectangle As New RectangleF(0, 0, 0, e.Graph.Font.Height)
        Dim pageInfoBrick As DevExpress.XtraPrinting.PageInfoBrick = e.Graph.DrawPageInfo(DevExpress.XtraPrinting.PageInfo.NumberOfTotal, PageInfo, Color.Black, physicalRectangle, _
            DevExpress.XtraPrinting.BorderSide.None)
        pageInfoBrick.Alignment = DevExpress.XtraPrinting.BrickAlignment.Far
        pageInfoBrick.AutoWidth = True
        ' Create a page information brick that prints the current date.
        pageInfoBrick = e.Graph.DrawPageInfo(DevExpress.XtraPrinting.PageInfo.DateTime, "", Color.Black, physicalRectangle, _
            DevExpress.XtraPrinting.BorderSide.None)
        pageInfoBrick.Alignment = DevExpress.XtraPrinting.BrickAlignment.Near
        pageInfoBrick.AutoWidth = True
    End Sub

    ''' <summary>
    ''' The invoice lookup shows GLID and stores GLGUID. Its first column and its header are hidden.
    ''' </summary>
    Public WriteOnly Property InvoiceList() As MPBF.dpInvoiceListDataSet Implements MPPresenter.IPaymentSummary.InvoiceList
        Set(ByVal value As MPBF.dpInvoiceListDataSet)
            With ddInvoiceID
                .DataSource = value.GeneralLedger
                .DisplayMember = value.GeneralLedger.GLIDColumn.ColumnName
                .ValueMember = value.GeneralLedger.GLGUIDColumn.ColumnName
                .Columns(0).Visible = False
                .ShowHeader = False
            End With
        End Set
    End Property

    ''' <summary>
    ''' The practitioner lookup shows the user's full name and stores the user ID.
    ''' </summary>
    Public WriteOnly Property UserList() As MPBF.dpUserListDataSet Implements MPPresenter.IPaymentSummary.UserList
        Set(ByVal value As MPBF.dpUserListDataSet)
            With ddPractitionerList
                .DataSource = value.Users
                .DisplayMember = value.Users.UserFullNameColumn.ColumnName
                .ValueMember = value.Users.UserIDColumn.ColumnName
            End With
        End Set
    End Property

    ''' <summary>
    ''' Reads the payment GUID and the client GUID from the focused row, then opens that record as a
    ''' Payment transaction.
    ''' </summary>
    Private Sub ddLinkToPayment_OpenLink(sender As Object, e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles ddLinkToPayment.OpenLink
        Dim lGLGUID As Guid = CType(gvPayments.GetFocusedDataRow(Me.colPaymentGUID.FieldName), System.Guid)
        Dim lTransactionType As MPBF.TransactionType = MPBF.TransactionType.Payment
        Dim lClientGUID As Guid = CType(Me.gvPayments.GetFocusedDataRow(Me.colClientGUID.FieldName), System.Guid)

        OpenRecord(lClientGUID, lGLGUID, lTransactionType)
    End Sub

    ''' <summary>
    ''' Uses the default form instance from My.Forms, so opening another payment reuses the same
    ''' invoice form. The form is shown as an MDI child before the record is loaded into it, and
    ''' then brought to the front.
    ''' </summary>
    Private Shared Sub OpenRecord(ByVal lClientGUID As Guid, ByVal lGLGUID As Guid, ByVal lTransactionType As MPBF.TransactionType)
        'Show new child form
        Dim frm As InvoiceMasterForm = My.Forms.InvoiceMasterForm
        With frm
            .MdiParent = MainForm
            .Show()
            .LoadGLRecord(lClientGUID, lGLGUID, lTransactionType)
            .Activate()
        End With
    End Sub

#End Region

    ''' <summary>
    ''' Toggles the grid's auto-filter row, the same way chkShowNotes toggles the notes preview.
    ''' </summary>
    Private Sub chkFilter_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkFilter.CheckedChanged
        Me.gvPayments.OptionsView.ShowAutoFilterRow = chkFilter.Checked
    End Sub


End Class
