<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PaymentSummary
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PaymentSummary))
        Me.grdPayments = New DevExpress.XtraGrid.GridControl()
        Me.PaymentsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.PaymentsDataSet = New System.Data.DataSet()
        Me.gvPayments = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colPaymentGUID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colClientGUID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ddClient = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.colPaidAmount = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPaymentDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPaymentAcceptedBy = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ddPractitionerList = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.colPaymentTypeGUID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ddPaymentMethod = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.colPaymentNotes = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPaymentsInvoiceGUID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPaymentID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ddLinkToPayment = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit()
        Me.colLocationID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ddLocation = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.colPaymentBanked = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ddBanked = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.colPaymentBankedDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ddBankedOn = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.colGLPractitionerID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ddInvoiceID = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.ddClientEntryTypeID = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.CurrencyTotal = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.BarAndDockingController1 = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.chkFilter = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.btnExcel = New DevExpress.XtraEditors.SimpleButton()
        Me.rgrpDisplayOption = New DevExpress.XtraEditors.RadioGroup()
        Me.chkShowNotes = New DevExpress.XtraEditors.CheckEdit()
        Me.btnSave = New DevExpress.XtraEditors.SimpleButton()
        Me.btnGo = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.btnPrint = New DevExpress.XtraEditors.SimpleButton()
        Me.btnPrintPreview = New DevExpress.XtraEditors.SimpleButton()
        Me.dteTo = New DevExpress.XtraEditors.DateEdit()
        Me.dteFrom = New DevExpress.XtraEditors.DateEdit()
        CType(Me.grdPayments, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PaymentsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PaymentsDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvPayments, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddClient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddPractitionerList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddPaymentMethod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddLinkToPayment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddLocation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddBanked, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddBankedOn.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddBankedOn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddInvoiceID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddClientEntryTypeID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CurrencyTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarAndDockingController1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.chkFilter.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rgrpDisplayOption.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkShowNotes.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteTo.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteTo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteFrom.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteFrom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdPayments
        '
        Me.grdPayments.DataSource = Me.PaymentsBindingSource
        Me.grdPayments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdPayments.Location = New System.Drawing.Point(0, 0)
        Me.grdPayments.MainView = Me.gvPayments
        Me.grdPayments.Name = "grdPayments"
        Me.grdPayments.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ddBanked, Me.ddPaymentMethod, Me.ddLocation, Me.ddBankedOn, Me.ddClient, Me.ddInvoiceID, Me.ddClientEntryTypeID, Me.ddPractitionerList, Me.ddLinkToPayment})
        Me.grdPayments.Size = New System.Drawing.Size(781, 363)
        Me.grdPayments.TabIndex = 0
        Me.grdPayments.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvPayments})
        '
        'PaymentsBindingSource
        '
        Me.PaymentsBindingSource.DataSource = Me.PaymentsDataSet
        Me.PaymentsBindingSource.Position = 0
        '
        'PaymentsDataSet
        '
        Me.PaymentsDataSet.DataSetName = "PaymentsDataSet"
        '
        'gvPayments
        '
        Me.gvPayments.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colPaymentGUID, Me.colClientGUID, Me.colPaidAmount, Me.colPaymentDate, Me.colPaymentAcceptedBy, Me.colPaymentTypeGUID, Me.colPaymentNotes, Me.colPaymentsInvoiceGUID, Me.colPaymentID, Me.colLocationID, Me.colPaymentBanked, Me.colPaymentBankedDate, Me.colGLPractitionerID})
        Me.gvPayments.CustomizationFormBounds = New System.Drawing.Rectangle(706, 111, 208, 323)
        Me.gvPayments.GridControl = Me.grdPayments
        Me.gvPayments.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "GLAmount", Nothing, "Paid: {0:c2}")})
        Me.gvPayments.Name = "gvPayments"
        Me.gvPayments.OptionsLayout.LayoutVersion = "2.21.3.0"
        Me.gvPayments.OptionsPrint.PrintPreview = True
        Me.gvPayments.OptionsView.EnableAppearanceEvenRow = True
        Me.gvPayments.OptionsView.EnableAppearanceOddRow = True
        Me.gvPayments.OptionsView.ShowFooter = True
        Me.gvPayments.PreviewFieldName = "GLTransactionNotes"
        '
        'colPaymentGUID
        '
        Me.colPaymentGUID.Caption = "PaymentGUID"
        Me.colPaymentGUID.FieldName = "GLGUID"
        Me.colPaymentGUID.Name = "colPaymentGUID"
        '
        'colClientGUID
        '
        Me.colClientGUID.Caption = "Client"
        Me.colClientGUID.ColumnEdit = Me.ddClient
        Me.colClientGUID.FieldName = "ClientGUID"
        Me.colClientGUID.Name = "colClientGUID"
        Me.colClientGUID.OptionsColumn.AllowEdit = False
        Me.colClientGUID.Visible = True
        Me.colClientGUID.VisibleIndex = 3
        '
        'ddClient
        '
        Me.ddClient.AutoHeight = False
        Me.ddClient.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddClient.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ClientGUID", "Name6", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ClientFirstLastName", "Name7"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ClientLastFirstName", "Name8", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default])})
        Me.ddClient.Name = "ddClient"
        Me.ddClient.NullText = ""
        '
        'colPaidAmount
        '
        Me.colPaidAmount.AppearanceCell.Options.UseTextOptions = True
        Me.colPaidAmount.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.colPaidAmount.AppearanceHeader.Options.UseTextOptions = True
        Me.colPaidAmount.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.colPaidAmount.Caption = "Paid Amount"
        Me.colPaidAmount.DisplayFormat.FormatString = "c2"
        Me.colPaidAmount.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colPaidAmount.FieldName = "GLAmount"
        Me.colPaidAmount.Name = "colPaidAmount"
        Me.colPaidAmount.OptionsColumn.AllowEdit = False
        Me.colPaidAmount.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "GLAmount", "Total: {0:C2}")})
        Me.colPaidAmount.Visible = True
        Me.colPaidAmount.VisibleIndex = 6
        '
        'colPaymentDate
        '
        Me.colPaymentDate.Caption = "Payment Date"
        Me.colPaymentDate.FieldName = "GLTransactionDateTime"
        Me.colPaymentDate.Name = "colPaymentDate"
        Me.colPaymentDate.OptionsColumn.AllowEdit = False
        Me.colPaymentDate.Visible = True
        Me.colPaymentDate.VisibleIndex = 1
        '
        'colPaymentAcceptedBy
        '
        Me.colPaymentAcceptedBy.Caption = "Accepted By"
        Me.colPaymentAcceptedBy.ColumnEdit = Me.ddPractitionerList
        Me.colPaymentAcceptedBy.FieldName = "GLEntryCreatedBy"
        Me.colPaymentAcceptedBy.Name = "colPaymentAcceptedBy"
        Me.colPaymentAcceptedBy.OptionsColumn.AllowEdit = False
        '
        'ddPractitionerList
        '
        Me.ddPractitionerList.AutoHeight = False
        Me.ddPractitionerList.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddPractitionerList.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("UserID", "Name17", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("UserFullName", 150, "Name18")})
        Me.ddPractitionerList.Name = "ddPractitionerList"
        Me.ddPractitionerList.NullText = "<N/A>"
        '
        'colPaymentTypeGUID
        '
        Me.colPaymentTypeGUID.Caption = "Payment Method"
        Me.colPaymentTypeGUID.ColumnEdit = Me.ddPaymentMethod
        Me.colPaymentTypeGUID.FieldName = "GLPaymentTypeGUID"
        Me.colPaymentTypeGUID.Name = "colPaymentTypeGUID"
        Me.colPaymentTypeGUID.OptionsColumn.AllowEdit = False
        Me.colPaymentTypeGUID.Visible = True
        Me.colPaymentTypeGUID.VisibleIndex = 5
        '
        'ddPaymentMethod
        '
        Me.ddPaymentMethod.AutoHeight = False
        Me.ddPaymentMethod.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddPaymentMethod.Name = "ddPaymentMethod"
        Me.ddPaymentMethod.NullText = ""
        '
        'colPaymentNotes
        '
        Me.colPaymentNotes.Caption = "Notes"
        Me.colPaymentNotes.FieldName = "GLTransactionNotes"
        Me.colPaymentNotes.Name = "colPaymentNotes"
        '
        'colPaymentsInvoiceGUID
        '
        Me.colPaymentsInvoiceGUID.AppearanceCell.Options.UseTextOptions = True
        Me.colPaymentsInvoiceGUID.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.colPaymentsInvoiceGUID.AppearanceHeader.Options.UseTextOptions = True
        Me.colPaymentsInvoiceGUID.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.colPaymentsInvoiceGUID.Caption = "*Invoice No"
        Me.colPaymentsInvoiceGUID.FieldName = "InvoiceID"
        Me.colPaymentsInvoiceGUID.Name = "colPaymentsInvoiceGUID"
        Me.colPaymentsInvoiceGUID.OptionsColumn.AllowEdit = False
        Me.colPaymentsInvoiceGUID.Visible = True
        Me.colPaymentsInvoiceGUID.VisibleIndex = 2
        '
        'colPaymentID
        '
        Me.colPaymentID.AppearanceCell.Options.UseTextOptions = True
        Me.colPaymentID.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.colPaymentID.AppearanceHeader.Options.UseTextOptions = True
        Me.colPaymentID.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.colPaymentID.Caption = "Payment No"
        Me.colPaymentID.ColumnEdit = Me.ddLinkToPayment
        Me.colPaymentID.FieldName = "GLID"
        Me.colPaymentID.Name = "colPaymentID"
        Me.colPaymentID.Visible = True
        Me.colPaymentID.VisibleIndex = 0
        '
        'ddLinkToPayment
        '
        Me.ddLinkToPayment.AutoHeight = False
        Me.ddLinkToPayment.Name = "ddLinkToPayment"
        Me.ddLinkToPayment.SingleClick = True
        '
        'colLocationID
        '
        Me.colLocationID.Caption = "Location"
        Me.colLocationID.ColumnEdit = Me.ddLocation
        Me.colLocationID.FieldName = "GLLocationID"
        Me.colLocationID.Name = "colLocationID"
        Me.colLocationID.OptionsColumn.AllowEdit = False
        '
        'ddLocation
        '
        Me.ddLocation.AutoHeight = False
        Me.ddLocation.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddLocation.Name = "ddLocation"
        Me.ddLocation.NullText = ""
        '
        'colPaymentBanked
        '
        Me.colPaymentBanked.AppearanceHeader.Options.UseTextOptions = True
        Me.colPaymentBanked.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.colPaymentBanked.Caption = "Banked"
        Me.colPaymentBanked.ColumnEdit = Me.ddBanked
        Me.colPaymentBanked.FieldName = "GLPaymentBanked"
        Me.colPaymentBanked.Name = "colPaymentBanked"
        Me.colPaymentBanked.Visible = True
        Me.colPaymentBanked.VisibleIndex = 7
        '
        'ddBanked
        '
        Me.ddBanked.AutoHeight = False
        Me.ddBanked.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.Image
        Me.ddBanked.Name = "ddBanked"
        '
        'colPaymentBankedDate
        '
        Me.colPaymentBankedDate.Caption = "Banked On..."
        Me.colPaymentBankedDate.ColumnEdit = Me.ddBankedOn
        Me.colPaymentBankedDate.FieldName = "GLPaymentBankedDate"
        Me.colPaymentBankedDate.Name = "colPaymentBankedDate"
        Me.colPaymentBankedDate.Visible = True
        Me.colPaymentBankedDate.VisibleIndex = 8
        '
        'ddBankedOn
        '
        Me.ddBankedOn.AutoHeight = False
        Me.ddBankedOn.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddBankedOn.Name = "ddBankedOn"
        Me.ddBankedOn.NullDate = "<Not banked>"
        Me.ddBankedOn.NullText = "<Not banked>"
        Me.ddBankedOn.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        '
        'colGLPractitionerID
        '
        Me.colGLPractitionerID.Caption = "Practitioner"
        Me.colGLPractitionerID.ColumnEdit = Me.ddPractitionerList
        Me.colGLPractitionerID.FieldName = "InvoicePractitionerID"
        Me.colGLPractitionerID.Name = "colGLPractitionerID"
        Me.colGLPractitionerID.OptionsColumn.AllowEdit = False
        Me.colGLPractitionerID.Visible = True
        Me.colGLPractitionerID.VisibleIndex = 4
        '
        'ddInvoiceID
        '
        Me.ddInvoiceID.AutoHeight = False
        Me.ddInvoiceID.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddInvoiceID.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("GLGuid", "InvoiceGuid"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("GLID", "Invoice No")})
        Me.ddInvoiceID.DisplayMember = "InvoiceID"
        Me.ddInvoiceID.Name = "ddInvoiceID"
        Me.ddInvoiceID.NullText = ""
        Me.ddInvoiceID.ValueMember = "InvoiceGUID"
        '
        'ddClientEntryTypeID
        '
        Me.ddClientEntryTypeID.AutoHeight = False
        Me.ddClientEntryTypeID.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("SerializableAppearanceObject1.Image"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "", Nothing, Nothing, False)})
        Me.ddClientEntryTypeID.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ID", "Name1", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Value", "Name2")})
        Me.ddClientEntryTypeID.DisplayMember = "Value"
        Me.ddClientEntryTypeID.Name = "ddClientEntryTypeID"
        Me.ddClientEntryTypeID.NullText = ""
        Me.ddClientEntryTypeID.ShowFooter = False
        Me.ddClientEntryTypeID.ShowHeader = False
        Me.ddClientEntryTypeID.ValueMember = "ID"
        '
        'CurrencyTotal
        '
        Me.CurrencyTotal.AutoHeight = False
        Me.CurrencyTotal.DisplayFormat.FormatString = "c"
        Me.CurrencyTotal.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.CurrencyTotal.Name = "CurrencyTotal"
        '
        'BarAndDockingController1
        '
        Me.BarAndDockingController1.PropertiesBar.AllowLinkLighting = False
        Me.BarAndDockingController1.PropertiesBar.DefaultGlyphSize = New System.Drawing.Size(16, 16)
        Me.BarAndDockingController1.PropertiesBar.DefaultLargeGlyphSize = New System.Drawing.Size(32, 32)
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Horizontal = False
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        Me.SplitContainerControl1.Panel1.CaptionLocation = DevExpress.Utils.Locations.Left
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.chkFilter)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.LabelControl3)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.btnExcel)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.rgrpDisplayOption)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.chkShowNotes)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.btnSave)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.btnGo)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.LabelControl2)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.LabelControl1)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.btnCancel)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.btnPrint)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.btnPrintPreview)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.dteTo)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.dteFrom)
        Me.SplitContainerControl1.Panel1.MinSize = 95
        Me.SplitContainerControl1.Panel1.ShowCaption = True
        Me.SplitContainerControl1.Panel1.Text = "Payments Report"
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.grdPayments)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(781, 466)
        Me.SplitContainerControl1.SplitterPosition = 95
        Me.SplitContainerControl1.TabIndex = 1
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'chkFilter
        '
        Me.chkFilter.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.chkFilter.Location = New System.Drawing.Point(623, 73)
        Me.chkFilter.Name = "chkFilter"
        Me.chkFilter.Properties.Caption = "Show/Hide Autofilter Row"
        Me.chkFilter.Size = New System.Drawing.Size(155, 19)
        Me.chkFilter.TabIndex = 14
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(3, 75)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(473, 13)
        Me.LabelControl3.TabIndex = 13
        Me.LabelControl3.Text = "*A value of 'Multiple' in the Invoice ID field indicates that the Payment referen" & _
    "ced Multiple Invoices"
        '
        'btnExcel
        '
        Me.btnExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExcel.Image = My.Resources.Resources.excel16
        Me.btnExcel.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnExcel.Location = New System.Drawing.Point(497, 4)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(75, 23)
        Me.btnExcel.TabIndex = 12
        '
        'rgrpDisplayOption
        '
        Me.rgrpDisplayOption.EditValue = 0
        Me.rgrpDisplayOption.Location = New System.Drawing.Point(1, 4)
        Me.rgrpDisplayOption.Name = "rgrpDisplayOption"
        Me.rgrpDisplayOption.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(0, "All"), New DevExpress.XtraEditors.Controls.RadioGroupItem(1, "Not Banked"), New DevExpress.XtraEditors.Controls.RadioGroupItem(2, "Banked")})
        Me.rgrpDisplayOption.Size = New System.Drawing.Size(100, 65)
        Me.rgrpDisplayOption.TabIndex = 11
        '
        'chkShowNotes
        '
        Me.chkShowNotes.Location = New System.Drawing.Point(320, 36)
        Me.chkShowNotes.Name = "chkShowNotes"
        Me.chkShowNotes.Properties.Caption = "Show Notes"
        Me.chkShowNotes.Size = New System.Drawing.Size(99, 19)
        Me.chkShowNotes.TabIndex = 10
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Image = My.Resources.Resources.diskette_16
        Me.btnSave.Location = New System.Drawing.Point(578, 42)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(114, 23)
        Me.btnSave.TabIndex = 7
        Me.btnSave.Text = "Save"
        '
        'btnGo
        '
        Me.btnGo.Image = My.Resources.Resources.next_16
        Me.btnGo.Location = New System.Drawing.Point(322, 4)
        Me.btnGo.Name = "btnGo"
        Me.btnGo.Size = New System.Drawing.Size(82, 23)
        Me.btnGo.TabIndex = 6
        Me.btnGo.Text = "Go"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(123, 39)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(24, 13)
        Me.LabelControl2.TabIndex = 5
        Me.LabelControl2.Text = "To..."
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(123, 9)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(36, 13)
        Me.LabelControl1.TabIndex = 5
        Me.LabelControl1.Text = "From..."
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Image = My.Resources.Resources.close_16
        Me.btnCancel.Location = New System.Drawing.Point(698, 42)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Close"
        Me.btnCancel.ToolTip = "Close without saving changes"
        '
        'btnPrint
        '
        Me.btnPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrint.Image = My.Resources.Resources.printer_16
        Me.btnPrint.Location = New System.Drawing.Point(698, 4)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(75, 23)
        Me.btnPrint.TabIndex = 3
        Me.btnPrint.Text = "Print"
        '
        'btnPrintPreview
        '
        Me.btnPrintPreview.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrintPreview.Image = My.Resources.Resources.preview_16
        Me.btnPrintPreview.Location = New System.Drawing.Point(578, 4)
        Me.btnPrintPreview.Name = "btnPrintPreview"
        Me.btnPrintPreview.Size = New System.Drawing.Size(114, 23)
        Me.btnPrintPreview.TabIndex = 2
        Me.btnPrintPreview.Text = "Preview"
        '
        'dteTo
        '
        Me.dteTo.EditValue = Nothing
        Me.dteTo.Location = New System.Drawing.Point(195, 36)
        Me.dteTo.Name = "dteTo"
        Me.dteTo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dteTo.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dteTo.Size = New System.Drawing.Size(121, 20)
        Me.dteTo.TabIndex = 1
        '
        'dteFrom
        '
        Me.dteFrom.EditValue = Nothing
        Me.dteFrom.Location = New System.Drawing.Point(195, 6)
        Me.dteFrom.Name = "dteFrom"
        Me.dteFrom.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dteFrom.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dteFrom.Size = New System.Drawing.Size(121, 20)
        Me.dteFrom.TabIndex = 1
        '
        'PaymentSummary
        '
        Me.ClientSize = New System.Drawing.Size(781, 466)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "PaymentSummary"
        Me.Text = "Payments"
        CType(Me.grdPayments, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PaymentsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PaymentsDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvPayments, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddClient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddPractitionerList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddPaymentMethod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddLinkToPayment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddLocation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddBanked, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddBankedOn.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddBankedOn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddInvoiceID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddClientEntryTypeID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CurrencyTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarAndDockingController1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.chkFilter.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rgrpDisplayOption.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkShowNotes.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteTo.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteTo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteFrom.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteFrom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grdPayments As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvPayments As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents BarAndDockingController1 As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents dteTo As DevExpress.XtraEditors.DateEdit
    Friend WithEvents dteFrom As DevExpress.XtraEditors.DateEdit
    Friend WithEvents btnPrint As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnPrintPreview As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnGo As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CurrencyTotal As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents PaymentsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents colPaymentGUID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colClientGUID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPaidAmount As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPaymentDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPaymentAcceptedBy As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPaymentTypeGUID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPaymentNotes As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPaymentsInvoiceGUID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPaymentID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colLocationID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPaymentBanked As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPaymentBankedDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ddBanked As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents btnSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ddPaymentMethod As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents ddLocation As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents ddBankedOn As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents ddClient As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents chkShowNotes As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents rgrpDisplayOption As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents btnExcel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ddInvoiceID As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents ddClientEntryTypeID As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents colGLPractitionerID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ddPractitionerList As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Private WithEvents PaymentsDataSet As System.Data.DataSet
    Friend WithEvents ddLinkToPayment As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Friend WithEvents chkFilter As DevExpress.XtraEditors.CheckEdit
End Class
