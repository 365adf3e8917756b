Partial Class InvoiceView
    Inherits DevExpress.XtraEditors.XtraUserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InvoiceView))
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.DpSaleableItemsDataSet = New vellaLix.MPBF.dpSaleableItemsDataSet()
        Me.InvoicesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.InvoiceDetailsDataSet = New vellaLix.MPBF.InvoiceDetailsDataSet()
        Me.UsersBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DpUserListDataSet = New vellaLix.MPBF.dpUserListDataSet()
        Me.InvoicesItemsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ItemsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.InvoiceDiscountTotalTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.btnEmail = New DevExpress.XtraEditors.SimpleButton()
        Me.InvoicePrivateNotesMemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.LinkToInvoiceOrClientHyperlinkEdit = New DevExpress.XtraEditors.HyperLinkEdit()
        Me.rgrpPartFullPayment = New DevExpress.XtraEditors.RadioGroup()
        Me.rgrpStatus = New DevExpress.XtraEditors.RadioGroup()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.ClientBillableAmountTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.btnEditTemplateSelection = New DevExpress.XtraEditors.ButtonEdit()
        Me.btnAddNewItem = New DevExpress.XtraEditors.SimpleButton()
        Me.btnEdit = New DevExpress.XtraEditors.SimpleButton()
        Me.InvoiceDateDateEdit = New DevExpress.XtraEditors.DateEdit()
        Me.InvoiceLocationIDLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.btnSave = New DevExpress.XtraEditors.SimpleButton()
        Me.chkClientPaymentAutoGenerate = New DevExpress.XtraEditors.CheckEdit()
        Me.ClientPaymentMethodLookupEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.InvoiceIDTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.InvoiceSellPriceTotalTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.grdInvoiceItems = New DevExpress.XtraGrid.GridControl()
        Me.gvInvoiceItems = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colInvoiceID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colInvoiceItemGUID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colInvoiceItemCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colItemGUID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ddItems = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.colInvoiceItemDescription = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colInvoiceItemSellPrice = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ddCurrencyTextEdit = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.colItemDiscount = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colItemGSTAmount = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colItemNettPrice = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colItemQuantity = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colItemTotal = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colInvoiceItemSellPriceTotal = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colItemDiscountTotal = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colItemGSTAmountTotal = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colInvoiceItemAppointmentID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colConsultationTypeColour = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colInvoiceItemAppointmentGUID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ddAppointmentDate = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.colItemSellPriceLessDiscount = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colRemove = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btnRemove = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.btnDelete = New DevExpress.XtraEditors.SimpleButton()
        Me.InvoiceGrandTotalTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.btnPrint = New DevExpress.XtraEditors.SimpleButton()
        Me.btnPrintPreview = New DevExpress.XtraEditors.SimpleButton()
        Me.InvoiceGSTTotalTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.InvoiceCreatedByLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.ClientPractitionerIDLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.InvoiceNotesMemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem22 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem30 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.grpLayoutClientInvoice = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.btnAddNewItemLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem26 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LinkToInvoiceOrClientHyperlinkEditLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.DpClientListDataSet = New vellaLix.MPBF.dpClientListDataSet()
        Me.ClientBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ThirdPartyBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DpClientListDataSet1 = New vellaLix.MPBF.dpClientListDataSet()
        Me.LocationsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.TabbedControlGroup1 = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.DpClientAppointmentsDataSet1 = New vellaLix.MPBF.dpClientAppointmentsDataSet()
        CType(Me.DpSaleableItemsDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InvoicesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InvoiceDetailsDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UsersBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DpUserListDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InvoicesItemsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InvoiceDiscountTotalTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.InvoicePrivateNotesMemoEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LinkToInvoiceOrClientHyperlinkEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rgrpPartFullPayment.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rgrpStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientBillableAmountTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnEditTemplateSelection.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InvoiceDateDateEdit.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InvoiceDateDateEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InvoiceLocationIDLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkClientPaymentAutoGenerate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPaymentMethodLookupEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InvoiceIDTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InvoiceSellPriceTotalTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdInvoiceItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvInvoiceItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddCurrencyTextEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddAppointmentDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnRemove, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InvoiceGrandTotalTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InvoiceGSTTotalTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InvoiceCreatedByLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPractitionerIDLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InvoiceNotesMemoEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpLayoutClientInvoice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnAddNewItemLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LinkToInvoiceOrClientHyperlinkEditLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DpClientListDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ThirdPartyBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DpClientListDataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LocationsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DpClientAppointmentsDataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DpSaleableItemsDataSet
        '
        Me.DpSaleableItemsDataSet.DataSetName = "dpSaleableItemsDataSet"
        '
        'InvoicesBindingSource
        '
        Me.InvoicesBindingSource.DataMember = "GeneralLedger"
        Me.InvoicesBindingSource.DataSource = Me.InvoiceDetailsDataSet
        '
        'InvoiceDetailsDataSet
        '
        Me.InvoiceDetailsDataSet.DataSetName = "InvoiceDetailsDataSet"
        '
        'UsersBindingSource
        '
        Me.UsersBindingSource.DataMember = "Users"
        Me.UsersBindingSource.DataSource = Me.DpUserListDataSet
        '
        'DpUserListDataSet
        '
        Me.DpUserListDataSet.DataSetName = "dpUserListDataSet"
        '
        'InvoicesItemsBindingSource
        '
        Me.InvoicesItemsBindingSource.DataMember = "GeneralLedger_InvoicesItems"
        Me.InvoicesItemsBindingSource.DataSource = Me.InvoicesBindingSource
        '
        'ItemsBindingSource
        '
        Me.ItemsBindingSource.DataMember = "Items"
        Me.ItemsBindingSource.DataSource = Me.DpSaleableItemsDataSet
        '
        'InvoiceDiscountTotalTextEdit
        '
        Me.InvoiceDiscountTotalTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.InvoicesBindingSource, "InvoiceDiscountTotal", True))
        Me.InvoiceDiscountTotalTextEdit.Location = New System.Drawing.Point(624, 283)
        Me.InvoiceDiscountTotalTextEdit.Name = "InvoiceDiscountTotalTextEdit"
        Me.InvoiceDiscountTotalTextEdit.Properties.DisplayFormat.FormatString = "c2"
        Me.InvoiceDiscountTotalTextEdit.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.InvoiceDiscountTotalTextEdit.Properties.EditFormat.FormatString = "c2"
        Me.InvoiceDiscountTotalTextEdit.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.InvoiceDiscountTotalTextEdit.Properties.Mask.EditMask = "c"
        Me.InvoiceDiscountTotalTextEdit.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.InvoiceDiscountTotalTextEdit.Properties.ReadOnly = True
        Me.InvoiceDiscountTotalTextEdit.Size = New System.Drawing.Size(112, 20)
        Me.InvoiceDiscountTotalTextEdit.StyleController = Me.LayoutControl1
        Me.InvoiceDiscountTotalTextEdit.TabIndex = 51
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.btnEmail)
        Me.LayoutControl1.Controls.Add(Me.InvoicePrivateNotesMemoEdit)
        Me.LayoutControl1.Controls.Add(Me.LinkToInvoiceOrClientHyperlinkEdit)
        Me.LayoutControl1.Controls.Add(Me.rgrpPartFullPayment)
        Me.LayoutControl1.Controls.Add(Me.rgrpStatus)
        Me.LayoutControl1.Controls.Add(Me.btnCancel)
        Me.LayoutControl1.Controls.Add(Me.ClientBillableAmountTextEdit)
        Me.LayoutControl1.Controls.Add(Me.btnEditTemplateSelection)
        Me.LayoutControl1.Controls.Add(Me.btnAddNewItem)
        Me.LayoutControl1.Controls.Add(Me.btnEdit)
        Me.LayoutControl1.Controls.Add(Me.InvoiceDateDateEdit)
        Me.LayoutControl1.Controls.Add(Me.InvoiceLocationIDLookUpEdit)
        Me.LayoutControl1.Controls.Add(Me.btnSave)
        Me.LayoutControl1.Controls.Add(Me.InvoiceDiscountTotalTextEdit)
        Me.LayoutControl1.Controls.Add(Me.chkClientPaymentAutoGenerate)
        Me.LayoutControl1.Controls.Add(Me.ClientPaymentMethodLookupEdit)
        Me.LayoutControl1.Controls.Add(Me.InvoiceIDTextEdit)
        Me.LayoutControl1.Controls.Add(Me.InvoiceSellPriceTotalTextEdit)
        Me.LayoutControl1.Controls.Add(Me.grdInvoiceItems)
        Me.LayoutControl1.Controls.Add(Me.btnDelete)
        Me.LayoutControl1.Controls.Add(Me.InvoiceGrandTotalTextEdit)
        Me.LayoutControl1.Controls.Add(Me.btnPrint)
        Me.LayoutControl1.Controls.Add(Me.btnPrintPreview)
        Me.LayoutControl1.Controls.Add(Me.InvoiceGSTTotalTextEdit)
        Me.LayoutControl1.Controls.Add(Me.InvoiceCreatedByLookUpEdit)
        Me.LayoutControl1.Controls.Add(Me.ClientPractitionerIDLookUpEdit)
        Me.LayoutControl1.Controls.Add(Me.InvoiceNotesMemoEdit)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsItemText.TextAlignMode = DevExpress.XtraLayout.TextAlignMode.AlignInGroups
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(738, 534)
        Me.LayoutControl1.TabIndex = 58
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'btnEmail
        '
        Me.btnEmail.Image = CType(resources.GetObject("btnEmail.Image"), System.Drawing.Image)
        Me.btnEmail.Location = New System.Drawing.Point(164, 510)
        Me.btnEmail.Name = "btnEmail"
        Me.btnEmail.Size = New System.Drawing.Size(126, 22)
        Me.btnEmail.StyleController = Me.LayoutControl1
        Me.btnEmail.TabIndex = 72
        Me.btnEmail.Text = "E-mail Invoice"
        '
        'InvoicePrivateNotesMemoEdit
        '
        Me.InvoicePrivateNotesMemoEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.InvoicesBindingSource, "GLTransactionNotes_Private", True))
        Me.InvoicePrivateNotesMemoEdit.Location = New System.Drawing.Point(93, 298)
        Me.InvoicePrivateNotesMemoEdit.Name = "InvoicePrivateNotesMemoEdit"
        Me.InvoicePrivateNotesMemoEdit.Size = New System.Drawing.Size(449, 83)
        Me.InvoicePrivateNotesMemoEdit.StyleController = Me.LayoutControl1
        Me.InvoicePrivateNotesMemoEdit.TabIndex = 71
        Me.InvoicePrivateNotesMemoEdit.ToolTip = "Private notes are not displayed on the Invoice"
        '
        'LinkToInvoiceOrClientHyperlinkEdit
        '
        Me.LinkToInvoiceOrClientHyperlinkEdit.EditValue = "None. Click to add a link."
        Me.LinkToInvoiceOrClientHyperlinkEdit.Location = New System.Drawing.Point(93, 462)
        Me.LinkToInvoiceOrClientHyperlinkEdit.Name = "LinkToInvoiceOrClientHyperlinkEdit"
        Me.LinkToInvoiceOrClientHyperlinkEdit.Size = New System.Drawing.Size(449, 20)
        Me.LinkToInvoiceOrClientHyperlinkEdit.StyleController = Me.LayoutControl1
        Me.LinkToInvoiceOrClientHyperlinkEdit.TabIndex = 70
        '
        'rgrpPartFullPayment
        '
        Me.rgrpPartFullPayment.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.InvoicesBindingSource, "GLFullPartialPayment", True))
        Me.rgrpPartFullPayment.EditValue = 0
        Me.rgrpPartFullPayment.Location = New System.Drawing.Point(93, 433)
        Me.rgrpPartFullPayment.Name = "rgrpPartFullPayment"
        Me.rgrpPartFullPayment.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(0, "Full"), New DevExpress.XtraEditors.Controls.RadioGroupItem(1, "Partial")})
        Me.rgrpPartFullPayment.Size = New System.Drawing.Size(174, 25)
        Me.rgrpPartFullPayment.StyleController = Me.LayoutControl1
        Me.rgrpPartFullPayment.TabIndex = 69
        '
        'rgrpStatus
        '
        Me.rgrpStatus.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.InvoicesBindingSource, "InvoiceStatus", True))
        Me.rgrpStatus.Location = New System.Drawing.Point(565, 2)
        Me.rgrpStatus.Name = "rgrpStatus"
        Me.rgrpStatus.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(0, "Closed"), New DevExpress.XtraEditors.Controls.RadioGroupItem(1, "Open")})
        Me.rgrpStatus.Size = New System.Drawing.Size(171, 25)
        Me.rgrpStatus.StyleController = Me.LayoutControl1
        Me.rgrpStatus.TabIndex = 68
        '
        'btnCancel
        '
        Me.btnCancel.Image = My.Resources.Resources.cancel_16
        Me.btnCancel.Location = New System.Drawing.Point(576, 510)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(82, 22)
        Me.btnCancel.StyleController = Me.LayoutControl1
        Me.btnCancel.TabIndex = 67
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.ToolTip = "Cancel the current edit - Do not save changes"
        Me.btnCancel.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        '
        'ClientBillableAmountTextEdit
        '
        Me.ClientBillableAmountTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.InvoicesBindingSource, "GLAutoGeneratePaymentAmount", True))
        Me.ClientBillableAmountTextEdit.Enabled = False
        Me.ClientBillableAmountTextEdit.Location = New System.Drawing.Point(362, 433)
        Me.ClientBillableAmountTextEdit.Name = "ClientBillableAmountTextEdit"
        Me.ClientBillableAmountTextEdit.Properties.DisplayFormat.FormatString = "c2"
        Me.ClientBillableAmountTextEdit.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ClientBillableAmountTextEdit.Properties.EditFormat.FormatString = "c2"
        Me.ClientBillableAmountTextEdit.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ClientBillableAmountTextEdit.Properties.Mask.EditMask = "c"
        Me.ClientBillableAmountTextEdit.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ClientBillableAmountTextEdit.Properties.Mask.SaveLiteral = False
        Me.ClientBillableAmountTextEdit.Size = New System.Drawing.Size(180, 20)
        Me.ClientBillableAmountTextEdit.StyleController = Me.LayoutControl1
        Me.ClientBillableAmountTextEdit.TabIndex = 64
        '
        'btnEditTemplateSelection
        '
        Me.btnEditTemplateSelection.EditValue = "(Default)"
        Me.btnEditTemplateSelection.Location = New System.Drawing.Point(93, 486)
        Me.btnEditTemplateSelection.Name = "btnEditTemplateSelection"
        Me.btnEditTemplateSelection.Properties.Appearance.Options.UseTextOptions = True
        Me.btnEditTemplateSelection.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.btnEditTemplateSelection.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.btnEditTemplateSelection.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.btnEditTemplateSelection.Size = New System.Drawing.Size(314, 20)
        Me.btnEditTemplateSelection.StyleController = Me.LayoutControl1
        Me.btnEditTemplateSelection.TabIndex = 60
        '
        'btnAddNewItem
        '
        Me.btnAddNewItem.Image = My.Resources.Resources.add_16
        Me.btnAddNewItem.Location = New System.Drawing.Point(2, 31)
        Me.btnAddNewItem.Name = "btnAddNewItem"
        Me.btnAddNewItem.Size = New System.Drawing.Size(734, 48)
        Me.btnAddNewItem.StyleController = Me.LayoutControl1
        Me.btnAddNewItem.TabIndex = 58
        Me.btnAddNewItem.Text = "Add New Item"
        '
        'btnEdit
        '
        Me.btnEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEdit.Image = My.Resources.Resources.document_write_16
        Me.btnEdit.Location = New System.Drawing.Point(399, 510)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(82, 22)
        Me.btnEdit.StyleController = Me.LayoutControl1
        Me.btnEdit.TabIndex = 52
        Me.btnEdit.Text = "&Edit"
        Me.btnEdit.ToolTip = "Edit this Invoice"
        Me.btnEdit.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        '
        'InvoiceDateDateEdit
        '
        Me.InvoiceDateDateEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.InvoicesBindingSource, "GLTransactionDateTime", True))
        Me.InvoiceDateDateEdit.EditValue = Nothing
        Me.InvoiceDateDateEdit.Location = New System.Drawing.Point(348, 2)
        Me.InvoiceDateDateEdit.Name = "InvoiceDateDateEdit"
        Me.InvoiceDateDateEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.InvoiceDateDateEdit.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.InvoiceDateDateEdit.Size = New System.Drawing.Size(173, 20)
        Me.InvoiceDateDateEdit.StyleController = Me.LayoutControl1
        Me.InvoiceDateDateEdit.TabIndex = 33
        '
        'InvoiceLocationIDLookUpEdit
        '
        Me.InvoiceLocationIDLookUpEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.InvoicesBindingSource, "GLLocationID", True))
        Me.InvoiceLocationIDLookUpEdit.Location = New System.Drawing.Point(93, 385)
        Me.InvoiceLocationIDLookUpEdit.Name = "InvoiceLocationIDLookUpEdit"
        Me.InvoiceLocationIDLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.InvoiceLocationIDLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LocationID", "LocationID", 70, DevExpress.Utils.FormatType.Numeric, "", False, DevExpress.Utils.HorzAlignment.Far), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Location", "Location", 46, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Near), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LocationAddressLine1", "LocationAddressLine1", 110, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Near), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LocationAddressLine2", "LocationAddressLine2", 110, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Near), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("PostcodeID", "PostcodeID", 61, DevExpress.Utils.FormatType.Numeric, "", False, DevExpress.Utils.HorzAlignment.Far), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LocationPhone", "LocationPhone", 76, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Near), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LocationEmail", "LocationEmail", 70, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Near), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LocationFax", "LocationFax", 64, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Near), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LocationColour", "LocationColour", 77, DevExpress.Utils.FormatType.Numeric, "", False, DevExpress.Utils.HorzAlignment.Far)})
        Me.InvoiceLocationIDLookUpEdit.Properties.NullText = ""
        Me.InvoiceLocationIDLookUpEdit.Properties.ShowHeader = False
        Me.InvoiceLocationIDLookUpEdit.Size = New System.Drawing.Size(174, 20)
        Me.InvoiceLocationIDLookUpEdit.StyleController = Me.LayoutControl1
        Me.InvoiceLocationIDLookUpEdit.TabIndex = 54
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Image = My.Resources.Resources.diskette_16
        Me.btnSave.Location = New System.Drawing.Point(485, 510)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(87, 22)
        Me.btnSave.StyleController = Me.LayoutControl1
        Me.btnSave.TabIndex = 52
        Me.btnSave.Text = "&Save"
        Me.btnSave.ToolTip = "Save changes"
        Me.btnSave.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        '
        'chkClientPaymentAutoGenerate
        '
        Me.chkClientPaymentAutoGenerate.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.InvoicesBindingSource, "GLAutoGeneratePayment", True))
        Me.chkClientPaymentAutoGenerate.Location = New System.Drawing.Point(2, 409)
        Me.chkClientPaymentAutoGenerate.Name = "chkClientPaymentAutoGenerate"
        Me.chkClientPaymentAutoGenerate.Properties.Caption = "Auto generate Payment"
        Me.chkClientPaymentAutoGenerate.Size = New System.Drawing.Size(265, 19)
        Me.chkClientPaymentAutoGenerate.StyleController = Me.LayoutControl1
        Me.chkClientPaymentAutoGenerate.TabIndex = 55
        Me.chkClientPaymentAutoGenerate.ToolTip = "Automatically create a Payment record to the same value as the Invoice created"
        Me.chkClientPaymentAutoGenerate.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        Me.chkClientPaymentAutoGenerate.ToolTipTitle = "Create Payment"
        '
        'ClientPaymentMethodLookupEdit
        '
        Me.ClientPaymentMethodLookupEdit.Location = New System.Drawing.Point(362, 409)
        Me.ClientPaymentMethodLookupEdit.Name = "ClientPaymentMethodLookupEdit"
        Me.ClientPaymentMethodLookupEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ClientPaymentMethodLookupEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("PaymentTypeID", "PaymentTypeID", 52, DevExpress.Utils.FormatType.Numeric, "", False, DevExpress.Utils.HorzAlignment.Far), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("PaymentType", "PaymentType", 71, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Near)})
        Me.ClientPaymentMethodLookupEdit.Properties.DisplayMember = "PaymentType"
        Me.ClientPaymentMethodLookupEdit.Properties.NullText = ""
        Me.ClientPaymentMethodLookupEdit.Properties.ShowHeader = False
        Me.ClientPaymentMethodLookupEdit.Properties.ValueMember = "PaymentTypeID"
        Me.ClientPaymentMethodLookupEdit.Size = New System.Drawing.Size(180, 20)
        Me.ClientPaymentMethodLookupEdit.StyleController = Me.LayoutControl1
        Me.ClientPaymentMethodLookupEdit.TabIndex = 57
        '
        'InvoiceIDTextEdit
        '
        Me.InvoiceIDTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.InvoicesBindingSource, "GLID", True))
        Me.InvoiceIDTextEdit.Enabled = False
        Me.InvoiceIDTextEdit.Location = New System.Drawing.Point(60, 2)
        Me.InvoiceIDTextEdit.Name = "InvoiceIDTextEdit"
        Me.InvoiceIDTextEdit.Properties.ReadOnly = True
        Me.InvoiceIDTextEdit.Size = New System.Drawing.Size(206, 20)
        Me.InvoiceIDTextEdit.StyleController = Me.LayoutControl1
        Me.InvoiceIDTextEdit.TabIndex = 32
        '
        'InvoiceSellPriceTotalTextEdit
        '
        Me.InvoiceSellPriceTotalTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.InvoicesBindingSource, "InvoiceSellPriceTotal", True))
        Me.InvoiceSellPriceTotalTextEdit.Location = New System.Drawing.Point(624, 259)
        Me.InvoiceSellPriceTotalTextEdit.Name = "InvoiceSellPriceTotalTextEdit"
        Me.InvoiceSellPriceTotalTextEdit.Properties.DisplayFormat.FormatString = "c2"
        Me.InvoiceSellPriceTotalTextEdit.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.InvoiceSellPriceTotalTextEdit.Properties.EditFormat.FormatString = "c2"
        Me.InvoiceSellPriceTotalTextEdit.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.InvoiceSellPriceTotalTextEdit.Properties.Mask.EditMask = "c"
        Me.InvoiceSellPriceTotalTextEdit.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.InvoiceSellPriceTotalTextEdit.Properties.ReadOnly = True
        Me.InvoiceSellPriceTotalTextEdit.Size = New System.Drawing.Size(112, 20)
        Me.InvoiceSellPriceTotalTextEdit.StyleController = Me.LayoutControl1
        Me.InvoiceSellPriceTotalTextEdit.TabIndex = 48
        '
        'grdInvoiceItems
        '
        Me.grdInvoiceItems.DataSource = Me.InvoicesItemsBindingSource
        Me.grdInvoiceItems.EmbeddedNavigator.Buttons.Append.Hint = "Add Item"
        Me.grdInvoiceItems.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.grdInvoiceItems.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.grdInvoiceItems.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.grdInvoiceItems.EmbeddedNavigator.Buttons.First.Visible = False
        Me.grdInvoiceItems.EmbeddedNavigator.Buttons.Last.Visible = False
        Me.grdInvoiceItems.EmbeddedNavigator.Buttons.Next.Visible = False
        Me.grdInvoiceItems.EmbeddedNavigator.Buttons.NextPage.Visible = False
        Me.grdInvoiceItems.EmbeddedNavigator.Buttons.Prev.Visible = False
        Me.grdInvoiceItems.EmbeddedNavigator.Buttons.PrevPage.Visible = False
        Me.grdInvoiceItems.EmbeddedNavigator.Buttons.Remove.Hint = "Remove Item"
        Me.grdInvoiceItems.EmbeddedNavigator.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.None
        Me.grdInvoiceItems.Location = New System.Drawing.Point(2, 83)
        Me.grdInvoiceItems.MainView = Me.gvInvoiceItems
        Me.grdInvoiceItems.Name = "grdInvoiceItems"
        Me.grdInvoiceItems.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ddItems, Me.ddCurrencyTextEdit, Me.ddAppointmentDate, Me.btnRemove})
        Me.grdInvoiceItems.Size = New System.Drawing.Size(734, 172)
        Me.grdInvoiceItems.TabIndex = 29
        Me.grdInvoiceItems.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvInvoiceItems})
        '
        'gvInvoiceItems
        '
        Me.gvInvoiceItems.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colInvoiceID, Me.colInvoiceItemGUID, Me.colInvoiceItemCode, Me.colItemGUID, Me.colInvoiceItemDescription, Me.colInvoiceItemSellPrice, Me.colItemDiscount, Me.colItemGSTAmount, Me.colItemNettPrice, Me.colItemQuantity, Me.colItemTotal, Me.colInvoiceItemSellPriceTotal, Me.colItemDiscountTotal, Me.colItemGSTAmountTotal, Me.colInvoiceItemAppointmentID, Me.colConsultationTypeColour, Me.colInvoiceItemAppointmentGUID, Me.colItemSellPriceLessDiscount, Me.colRemove})
        Me.gvInvoiceItems.GridControl = Me.grdInvoiceItems
        Me.gvInvoiceItems.Name = "gvInvoiceItems"
        Me.gvInvoiceItems.NewItemRowText = "Click here to add a new Item"
        Me.gvInvoiceItems.OptionsCustomization.AllowColumnMoving = False
        Me.gvInvoiceItems.OptionsView.EnableAppearanceEvenRow = True
        Me.gvInvoiceItems.OptionsView.EnableAppearanceOddRow = True
        Me.gvInvoiceItems.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Top
        Me.gvInvoiceItems.OptionsView.ShowGroupPanel = False
        '
        'colInvoiceID
        '
        Me.colInvoiceID.Caption = "InvoiceID"
        Me.colInvoiceID.FieldName = "InvoiceGUID"
        Me.colInvoiceID.Name = "colInvoiceID"
        '
        'colInvoiceItemGUID
        '
        Me.colInvoiceItemGUID.Caption = "InvoiceItemGUID"
        Me.colInvoiceItemGUID.FieldName = "InvoiceItemGUID"
        Me.colInvoiceItemGUID.Name = "colInvoiceItemGUID"
        '
        'colInvoiceItemCode
        '
        Me.colInvoiceItemCode.Caption = "Code"
        Me.colInvoiceItemCode.FieldName = "InvoiceItemCode"
        Me.colInvoiceItemCode.Name = "colInvoiceItemCode"
        Me.colInvoiceItemCode.Visible = True
        Me.colInvoiceItemCode.VisibleIndex = 0
        Me.colInvoiceItemCode.Width = 77
        '
        'colItemGUID
        '
        Me.colItemGUID.Caption = "Item"
        Me.colItemGUID.ColumnEdit = Me.ddItems
        Me.colItemGUID.FieldName = "ItemGUID"
        Me.colItemGUID.Name = "colItemGUID"
        Me.colItemGUID.Width = 143
        '
        'ddItems
        '
        Me.ddItems.AutoHeight = False
        Me.ddItems.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddItems.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ItemGUID", "ItemGUID", 52, DevExpress.Utils.FormatType.Numeric, "", False, DevExpress.Utils.HorzAlignment.Far), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ItemDescription", "ItemDescription", 150, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Near), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ItemLongDescription", "ItemLongDescription", 200, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Near), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("GSTApplicable", "GSTApplicable", 73, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Near), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("IsConsultationType", "IsConsultationType", 99, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Near), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("IsSaleable", "IsSaleable", 55, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Near)})
        Me.ddItems.DataSource = Me.ItemsBindingSource
        Me.ddItems.DisplayMember = "ItemDescription"
        Me.ddItems.Name = "ddItems"
        Me.ddItems.NullText = ""
        Me.ddItems.PopupWidth = 350
        Me.ddItems.ShowHeader = False
        Me.ddItems.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.ddItems.ValueMember = "ItemGUID"
        '
        'colInvoiceItemDescription
        '
        Me.colInvoiceItemDescription.Caption = "Item"
        Me.colInvoiceItemDescription.FieldName = "InvoiceItemDescription"
        Me.colInvoiceItemDescription.Name = "colInvoiceItemDescription"
        Me.colInvoiceItemDescription.Visible = True
        Me.colInvoiceItemDescription.VisibleIndex = 1
        '
        'colInvoiceItemSellPrice
        '
        Me.colInvoiceItemSellPrice.Caption = "Item Price"
        Me.colInvoiceItemSellPrice.ColumnEdit = Me.ddCurrencyTextEdit
        Me.colInvoiceItemSellPrice.DisplayFormat.FormatString = "c"
        Me.colInvoiceItemSellPrice.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colInvoiceItemSellPrice.FieldName = "InvoiceItemSellPrice"
        Me.colInvoiceItemSellPrice.Name = "colInvoiceItemSellPrice"
        Me.colInvoiceItemSellPrice.OptionsColumn.AllowEdit = False
        Me.colInvoiceItemSellPrice.ToolTip = "Price per Item"
        Me.colInvoiceItemSellPrice.Visible = True
        Me.colInvoiceItemSellPrice.VisibleIndex = 3
        Me.colInvoiceItemSellPrice.Width = 73
        '
        'ddCurrencyTextEdit
        '
        Me.ddCurrencyTextEdit.AutoHeight = False
        Me.ddCurrencyTextEdit.DisplayFormat.FormatString = "c"
        Me.ddCurrencyTextEdit.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ddCurrencyTextEdit.Mask.EditMask = "c"
        Me.ddCurrencyTextEdit.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ddCurrencyTextEdit.Name = "ddCurrencyTextEdit"
        '
        'colItemDiscount
        '
        Me.colItemDiscount.Caption = "Discount"
        Me.colItemDiscount.ColumnEdit = Me.ddCurrencyTextEdit
        Me.colItemDiscount.DisplayFormat.FormatString = "c"
        Me.colItemDiscount.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colItemDiscount.FieldName = "ItemDiscount"
        Me.colItemDiscount.Name = "colItemDiscount"
        Me.colItemDiscount.ToolTip = "Discount per Item"
        Me.colItemDiscount.Visible = True
        Me.colItemDiscount.VisibleIndex = 4
        Me.colItemDiscount.Width = 74
        '
        'colItemGSTAmount
        '
        Me.colItemGSTAmount.Caption = "GST"
        Me.colItemGSTAmount.ColumnEdit = Me.ddCurrencyTextEdit
        Me.colItemGSTAmount.DisplayFormat.FormatString = "c"
        Me.colItemGSTAmount.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colItemGSTAmount.FieldName = "ItemGSTAmount"
        Me.colItemGSTAmount.Name = "colItemGSTAmount"
        Me.colItemGSTAmount.OptionsColumn.AllowEdit = False
        Me.colItemGSTAmount.ToolTip = "GST Per Item"
        Me.colItemGSTAmount.Visible = True
        Me.colItemGSTAmount.VisibleIndex = 5
        Me.colItemGSTAmount.Width = 68
        '
        'colItemNettPrice
        '
        Me.colItemNettPrice.Caption = "Nett Price"
        Me.colItemNettPrice.ColumnEdit = Me.ddCurrencyTextEdit
        Me.colItemNettPrice.DisplayFormat.FormatString = "c"
        Me.colItemNettPrice.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colItemNettPrice.FieldName = "ItemNettPrice"
        Me.colItemNettPrice.Name = "colItemNettPrice"
        Me.colItemNettPrice.OptionsColumn.AllowEdit = False
        Me.colItemNettPrice.ToolTip = "Item Nett Price (in. Disc and GST)"
        Me.colItemNettPrice.Visible = True
        Me.colItemNettPrice.VisibleIndex = 6
        Me.colItemNettPrice.Width = 73
        '
        'colItemQuantity
        '
        Me.colItemQuantity.Caption = "Qty"
        Me.colItemQuantity.FieldName = "ItemQuantity"
        Me.colItemQuantity.Name = "colItemQuantity"
        Me.colItemQuantity.ToolTip = "Qty of Items"
        Me.colItemQuantity.Visible = True
        Me.colItemQuantity.VisibleIndex = 7
        Me.colItemQuantity.Width = 52
        '
        'colItemTotal
        '
        Me.colItemTotal.Caption = "Item Total"
        Me.colItemTotal.ColumnEdit = Me.ddCurrencyTextEdit
        Me.colItemTotal.DisplayFormat.FormatString = "c"
        Me.colItemTotal.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colItemTotal.FieldName = "ItemTotal"
        Me.colItemTotal.Name = "colItemTotal"
        Me.colItemTotal.OptionsColumn.AllowEdit = False
        Me.colItemTotal.ToolTip = "Item Total Price (Nett Price x Qty)"
        Me.colItemTotal.Visible = True
        Me.colItemTotal.VisibleIndex = 8
        Me.colItemTotal.Width = 78
        '
        'colInvoiceItemSellPriceTotal
        '
        Me.colInvoiceItemSellPriceTotal.Caption = "InvoiceItemSellPriceTotal"
        Me.colInvoiceItemSellPriceTotal.FieldName = "InvoiceItemSellPriceTotal"
        Me.colInvoiceItemSellPriceTotal.Name = "colInvoiceItemSellPriceTotal"
        '
        'colItemDiscountTotal
        '
        Me.colItemDiscountTotal.Caption = "ItemDiscountTotal"
        Me.colItemDiscountTotal.FieldName = "ItemDiscountTotal"
        Me.colItemDiscountTotal.Name = "colItemDiscountTotal"
        '
        'colItemGSTAmountTotal
        '
        Me.colItemGSTAmountTotal.Caption = "ItemGSTAmountTotal"
        Me.colItemGSTAmountTotal.FieldName = "ItemGSTAmountTotal"
        Me.colItemGSTAmountTotal.Name = "colItemGSTAmountTotal"
        '
        'colInvoiceItemAppointmentID
        '
        Me.colInvoiceItemAppointmentID.Caption = "InvoiceItemAppointmentID"
        Me.colInvoiceItemAppointmentID.FieldName = "InvoiceItemAppointmentID"
        Me.colInvoiceItemAppointmentID.Name = "colInvoiceItemAppointmentID"
        '
        'colConsultationTypeColour
        '
        Me.colConsultationTypeColour.Caption = "ConsultationTypeColour"
        Me.colConsultationTypeColour.FieldName = "ConsultationTypeColour"
        Me.colConsultationTypeColour.Name = "colConsultationTypeColour"
        '
        'colInvoiceItemAppointmentGUID
        '
        Me.colInvoiceItemAppointmentGUID.Caption = "Appt Date"
        Me.colInvoiceItemAppointmentGUID.ColumnEdit = Me.ddAppointmentDate
        Me.colInvoiceItemAppointmentGUID.DisplayFormat.FormatString = "d"
        Me.colInvoiceItemAppointmentGUID.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colInvoiceItemAppointmentGUID.FieldName = "InvoiceItemAppointmentGUID"
        Me.colInvoiceItemAppointmentGUID.Name = "colInvoiceItemAppointmentGUID"
        Me.colInvoiceItemAppointmentGUID.OptionsColumn.AllowEdit = False
        Me.colInvoiceItemAppointmentGUID.Visible = True
        Me.colInvoiceItemAppointmentGUID.VisibleIndex = 2
        '
        'ddAppointmentDate
        '
        Me.ddAppointmentDate.AutoHeight = False
        Me.ddAppointmentDate.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "", Nothing, Nothing, False)})
        Me.ddAppointmentDate.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AppointmentGUID", "AppointmentGUID"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AppointmentStartTime", "AppointmentStartTime", 20, DevExpress.Utils.FormatType.DateTime, "d", True, DevExpress.Utils.HorzAlignment.Default)})
        Me.ddAppointmentDate.DisplayFormat.FormatString = "d"
        Me.ddAppointmentDate.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddAppointmentDate.DisplayMember = "AppointmentStartTime"
        Me.ddAppointmentDate.Name = "ddAppointmentDate"
        Me.ddAppointmentDate.NullText = "N/A"
        Me.ddAppointmentDate.ValueMember = "AppointmentGUID"
        '
        'colItemSellPriceLessDiscount
        '
        Me.colItemSellPriceLessDiscount.Caption = "ItemSellPriceLessDiscount"
        Me.colItemSellPriceLessDiscount.FieldName = "ItemSellPriceLessDiscount"
        Me.colItemSellPriceLessDiscount.Name = "colItemSellPriceLessDiscount"
        '
        'colRemove
        '
        Me.colRemove.AppearanceHeader.Options.UseTextOptions = True
        Me.colRemove.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colRemove.Caption = "Remove"
        Me.colRemove.ColumnEdit = Me.btnRemove
        Me.colRemove.Name = "colRemove"
        Me.colRemove.Visible = True
        Me.colRemove.VisibleIndex = 9
        '
        'btnRemove
        '
        Me.btnRemove.AutoHeight = False
        Me.btnRemove.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.Image = My.Resources.Resources.delete_16
        Me.btnDelete.Location = New System.Drawing.Point(662, 510)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(74, 22)
        Me.btnDelete.StyleController = Me.LayoutControl1
        Me.btnDelete.TabIndex = 52
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.ToolTip = "Delete the Invoice"
        Me.btnDelete.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        '
        'InvoiceGrandTotalTextEdit
        '
        Me.InvoiceGrandTotalTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.InvoicesBindingSource, "InvoiceGrandTotal", True))
        Me.InvoiceGrandTotalTextEdit.Location = New System.Drawing.Point(624, 331)
        Me.InvoiceGrandTotalTextEdit.Name = "InvoiceGrandTotalTextEdit"
        Me.InvoiceGrandTotalTextEdit.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.InvoiceGrandTotalTextEdit.Properties.Appearance.Options.UseFont = True
        Me.InvoiceGrandTotalTextEdit.Properties.DisplayFormat.FormatString = "c2"
        Me.InvoiceGrandTotalTextEdit.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.InvoiceGrandTotalTextEdit.Properties.EditFormat.FormatString = "c2"
        Me.InvoiceGrandTotalTextEdit.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.InvoiceGrandTotalTextEdit.Properties.Mask.EditMask = "c"
        Me.InvoiceGrandTotalTextEdit.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.InvoiceGrandTotalTextEdit.Properties.ReadOnly = True
        Me.InvoiceGrandTotalTextEdit.Size = New System.Drawing.Size(112, 20)
        Me.InvoiceGrandTotalTextEdit.StyleController = Me.LayoutControl1
        Me.InvoiceGrandTotalTextEdit.TabIndex = 50
        '
        'btnPrint
        '
        Me.btnPrint.Image = My.Resources.Resources.printer_16
        Me.btnPrint.Location = New System.Drawing.Point(93, 510)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(67, 22)
        Me.btnPrint.StyleController = Me.LayoutControl1
        Me.btnPrint.TabIndex = 52
        Me.btnPrint.Text = "&Print"
        '
        'btnPrintPreview
        '
        Me.btnPrintPreview.Image = My.Resources.Resources.preview_16
        Me.btnPrintPreview.Location = New System.Drawing.Point(2, 510)
        Me.btnPrintPreview.Name = "btnPrintPreview"
        Me.btnPrintPreview.Size = New System.Drawing.Size(87, 22)
        Me.btnPrintPreview.StyleController = Me.LayoutControl1
        Me.btnPrintPreview.TabIndex = 52
        Me.btnPrintPreview.Text = "&Preview..."
        Me.btnPrintPreview.ToolTip = "Print Preview"
        '
        'InvoiceGSTTotalTextEdit
        '
        Me.InvoiceGSTTotalTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.InvoicesBindingSource, "InvoiceGSTTotal", True))
        Me.InvoiceGSTTotalTextEdit.Location = New System.Drawing.Point(624, 307)
        Me.InvoiceGSTTotalTextEdit.Name = "InvoiceGSTTotalTextEdit"
        Me.InvoiceGSTTotalTextEdit.Properties.DisplayFormat.FormatString = "c2"
        Me.InvoiceGSTTotalTextEdit.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.InvoiceGSTTotalTextEdit.Properties.EditFormat.FormatString = "c2"
        Me.InvoiceGSTTotalTextEdit.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.InvoiceGSTTotalTextEdit.Properties.Mask.EditMask = "c"
        Me.InvoiceGSTTotalTextEdit.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.InvoiceGSTTotalTextEdit.Properties.ReadOnly = True
        Me.InvoiceGSTTotalTextEdit.Size = New System.Drawing.Size(112, 20)
        Me.InvoiceGSTTotalTextEdit.StyleController = Me.LayoutControl1
        Me.InvoiceGSTTotalTextEdit.TabIndex = 46
        '
        'InvoiceCreatedByLookUpEdit
        '
        Me.InvoiceCreatedByLookUpEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.InvoicesBindingSource, "GLEntryCreatedBy", True))
        Me.InvoiceCreatedByLookUpEdit.Enabled = False
        Me.InvoiceCreatedByLookUpEdit.Location = New System.Drawing.Point(502, 486)
        Me.InvoiceCreatedByLookUpEdit.Name = "InvoiceCreatedByLookUpEdit"
        Me.InvoiceCreatedByLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.InvoiceCreatedByLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("UserID", "UserID", 52, DevExpress.Utils.FormatType.Numeric, "", False, DevExpress.Utils.HorzAlignment.Far), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("UserFullName", "UserFullName", 71, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Near)})
        Me.InvoiceCreatedByLookUpEdit.Properties.DataSource = Me.UsersBindingSource
        Me.InvoiceCreatedByLookUpEdit.Properties.DisplayMember = "UserFullName"
        Me.InvoiceCreatedByLookUpEdit.Properties.NullText = ""
        Me.InvoiceCreatedByLookUpEdit.Properties.ReadOnly = True
        Me.InvoiceCreatedByLookUpEdit.Properties.ShowHeader = False
        Me.InvoiceCreatedByLookUpEdit.Properties.ValueMember = "UserID"
        Me.InvoiceCreatedByLookUpEdit.Size = New System.Drawing.Size(234, 20)
        Me.InvoiceCreatedByLookUpEdit.StyleController = Me.LayoutControl1
        Me.InvoiceCreatedByLookUpEdit.TabIndex = 37
        '
        'ClientPractitionerIDLookUpEdit
        '
        Me.ClientPractitionerIDLookUpEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.InvoicesBindingSource, "GLPractitionerID", True))
        Me.ClientPractitionerIDLookUpEdit.Enabled = False
        Me.ClientPractitionerIDLookUpEdit.Location = New System.Drawing.Point(362, 385)
        Me.ClientPractitionerIDLookUpEdit.Name = "ClientPractitionerIDLookUpEdit"
        Me.ClientPractitionerIDLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ClientPractitionerIDLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("UserID", "UserID", 52, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Far), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("UserFullName", "UserFullName", 71, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Near)})
        Me.ClientPractitionerIDLookUpEdit.Properties.DataSource = Me.UsersBindingSource
        Me.ClientPractitionerIDLookUpEdit.Properties.DisplayMember = "UserFullName"
        Me.ClientPractitionerIDLookUpEdit.Properties.NullText = ""
        Me.ClientPractitionerIDLookUpEdit.Properties.ShowHeader = False
        Me.ClientPractitionerIDLookUpEdit.Properties.ValueMember = "UserID"
        Me.ClientPractitionerIDLookUpEdit.Size = New System.Drawing.Size(180, 20)
        Me.ClientPractitionerIDLookUpEdit.StyleController = Me.LayoutControl1
        Me.ClientPractitionerIDLookUpEdit.TabIndex = 39
        '
        'InvoiceNotesMemoEdit
        '
        Me.InvoiceNotesMemoEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.InvoicesBindingSource, "GLTransactionNotes", True))
        Me.InvoiceNotesMemoEdit.Location = New System.Drawing.Point(93, 259)
        Me.InvoiceNotesMemoEdit.Name = "InvoiceNotesMemoEdit"
        Me.InvoiceNotesMemoEdit.Size = New System.Drawing.Size(449, 35)
        Me.InvoiceNotesMemoEdit.StyleController = Me.LayoutControl1
        Me.InvoiceNotesMemoEdit.TabIndex = 35
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem4, Me.LayoutControlItem5, Me.EmptySpaceItem2, Me.LayoutControlItem3, Me.LayoutControlItem2, Me.LayoutControlItem1, Me.LayoutControlItem22, Me.LayoutControlItem7, Me.LayoutControlItem30, Me.grpLayoutClientInvoice, Me.LayoutControlItem23})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(738, 534)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.btnPrint
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(91, 508)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.ShowInCustomizationForm = False
        Me.LayoutControlItem4.AllowHide = False
        Me.LayoutControlItem4.Size = New System.Drawing.Size(71, 26)
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.btnPrintPreview
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 508)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.ShowInCustomizationForm = False
        Me.LayoutControlItem5.AllowHide = False
        Me.LayoutControlItem5.Size = New System.Drawing.Size(91, 26)
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(292, 508)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.ShowInCustomizationForm = False
        Me.EmptySpaceItem2.AllowHide = False
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(105, 26)
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.btnDelete
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(660, 508)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.ShowInCustomizationForm = False
        Me.LayoutControlItem3.AllowHide = False
        Me.LayoutControlItem3.Size = New System.Drawing.Size(78, 26)
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.btnSave
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(483, 508)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.ShowInCustomizationForm = False
        Me.LayoutControlItem2.AllowHide = False
        Me.LayoutControlItem2.Size = New System.Drawing.Size(91, 26)
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.btnEdit
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(397, 508)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.ShowInCustomizationForm = False
        Me.LayoutControlItem1.AllowHide = False
        Me.LayoutControlItem1.Size = New System.Drawing.Size(86, 26)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem22
        '
        Me.LayoutControlItem22.Control = Me.btnEditTemplateSelection
        Me.LayoutControlItem22.CustomizationFormText = "Invoice Template"
        Me.LayoutControlItem22.Location = New System.Drawing.Point(0, 484)
        Me.LayoutControlItem22.Name = "LayoutControlItem22"
        Me.LayoutControlItem22.ShowInCustomizationForm = False
        Me.LayoutControlItem22.AllowHide = False
        Me.LayoutControlItem22.Size = New System.Drawing.Size(409, 24)
        Me.LayoutControlItem22.Text = "Invoice Template:"
        Me.LayoutControlItem22.TextSize = New System.Drawing.Size(86, 13)
        Me.LayoutControlItem22.TextToControlDistance = 5
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.InvoiceCreatedByLookUpEdit
        Me.LayoutControlItem7.CustomizationFormText = "Created By:"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(409, 484)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.ShowInCustomizationForm = False
        Me.LayoutControlItem7.AllowHide = False
        Me.LayoutControlItem7.Size = New System.Drawing.Size(329, 24)
        Me.LayoutControlItem7.Text = "Created By:"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(86, 13)
        Me.LayoutControlItem7.TextToControlDistance = 5
        '
        'LayoutControlItem30
        '
        Me.LayoutControlItem30.Control = Me.btnCancel
        Me.LayoutControlItem30.CustomizationFormText = "LayoutControlItem30"
        Me.LayoutControlItem30.Location = New System.Drawing.Point(574, 508)
        Me.LayoutControlItem30.Name = "LayoutControlItem30"
        Me.LayoutControlItem30.ShowInCustomizationForm = False
        Me.LayoutControlItem30.AllowHide = False
        Me.LayoutControlItem30.Size = New System.Drawing.Size(86, 26)
        Me.LayoutControlItem30.Text = "LayoutControlItem30"
        Me.LayoutControlItem30.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem30.TextToControlDistance = 0
        Me.LayoutControlItem30.TextVisible = False
        '
        'grpLayoutClientInvoice
        '
        Me.grpLayoutClientInvoice.AppearanceTabPage.Header.Options.UseTextOptions = True
        Me.grpLayoutClientInvoice.AppearanceTabPage.Header.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grpLayoutClientInvoice.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.grpLayoutClientInvoice.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.grpLayoutClientInvoice.AppearanceTabPage.HeaderActive.Options.UseTextOptions = True
        Me.grpLayoutClientInvoice.AppearanceTabPage.HeaderActive.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grpLayoutClientInvoice.AppearanceTabPage.HeaderHotTracked.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpLayoutClientInvoice.AppearanceTabPage.HeaderHotTracked.Options.UseFont = True
        Me.grpLayoutClientInvoice.AppearanceTabPage.HeaderHotTracked.Options.UseTextOptions = True
        Me.grpLayoutClientInvoice.AppearanceTabPage.HeaderHotTracked.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grpLayoutClientInvoice.CustomizationFormText = "LayoutControlGroup7"
        Me.grpLayoutClientInvoice.GroupBordersVisible = False
        Me.grpLayoutClientInvoice.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem16, Me.LayoutControlItem15, Me.LayoutControlItem17, Me.LayoutControlItem18, Me.btnAddNewItemLayoutControlItem, Me.LayoutControlItem19, Me.LayoutControlItem14, Me.LayoutControlItem13, Me.LayoutControlItem12, Me.EmptySpaceItem3, Me.LayoutControlItem8, Me.LayoutControlItem26, Me.LayoutControlItem11, Me.LayoutControlItem10, Me.LayoutControlItem9, Me.LayoutControlItem6, Me.LayoutControlItem21, Me.LinkToInvoiceOrClientHyperlinkEditLayoutControlItem, Me.LayoutControlItem20})
        Me.grpLayoutClientInvoice.Location = New System.Drawing.Point(0, 0)
        Me.grpLayoutClientInvoice.Name = "grpLayoutClientInvoice"
        Me.grpLayoutClientInvoice.OptionsItemText.TextToControlDistance = 5
        Me.grpLayoutClientInvoice.Size = New System.Drawing.Size(738, 484)
        Me.grpLayoutClientInvoice.Text = "Client Invoice"
        Me.grpLayoutClientInvoice.TextVisible = False
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.grdInvoiceItems
        Me.LayoutControlItem16.CustomizationFormText = "LayoutControlItem16"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 81)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.ShowInCustomizationForm = False
        Me.LayoutControlItem16.AllowHide = False
        Me.LayoutControlItem16.Size = New System.Drawing.Size(738, 176)
        Me.LayoutControlItem16.Text = "LayoutControlItem16"
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem16.TextToControlDistance = 0
        Me.LayoutControlItem16.TextVisible = False
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem15.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem15.Control = Me.InvoiceSellPriceTotalTextEdit
        Me.LayoutControlItem15.CustomizationFormText = "Sell Price Total:"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(544, 257)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.ShowInCustomizationForm = False
        Me.LayoutControlItem15.AllowHide = False
        Me.LayoutControlItem15.Size = New System.Drawing.Size(194, 24)
        Me.LayoutControlItem15.Text = "Sell Price Total:"
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(73, 13)
        Me.LayoutControlItem15.TextToControlDistance = 5
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.InvoiceIDTextEdit
        Me.LayoutControlItem17.CustomizationFormText = "Invoice ID:"
        Me.LayoutControlItem17.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.ShowInCustomizationForm = False
        Me.LayoutControlItem17.AllowHide = False
        Me.LayoutControlItem17.Size = New System.Drawing.Size(268, 29)
        Me.LayoutControlItem17.Text = "Invoice ID:"
        Me.LayoutControlItem17.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(53, 13)
        Me.LayoutControlItem17.TextToControlDistance = 5
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.rgrpStatus
        Me.LayoutControlItem18.CustomizationFormText = "LayoutControlItem18"
        Me.LayoutControlItem18.Location = New System.Drawing.Point(523, 0)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.ShowInCustomizationForm = False
        Me.LayoutControlItem18.AllowHide = False
        Me.LayoutControlItem18.Size = New System.Drawing.Size(215, 29)
        Me.LayoutControlItem18.Text = "Status:"
        Me.LayoutControlItem18.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(35, 13)
        Me.LayoutControlItem18.TextToControlDistance = 5
        '
        'btnAddNewItemLayoutControlItem
        '
        Me.btnAddNewItemLayoutControlItem.Control = Me.btnAddNewItem
        Me.btnAddNewItemLayoutControlItem.CustomizationFormText = "LayoutControlItem20"
        Me.btnAddNewItemLayoutControlItem.Location = New System.Drawing.Point(0, 29)
        Me.btnAddNewItemLayoutControlItem.MaxSize = New System.Drawing.Size(0, 52)
        Me.btnAddNewItemLayoutControlItem.MinSize = New System.Drawing.Size(111, 52)
        Me.btnAddNewItemLayoutControlItem.Name = "btnAddNewItemLayoutControlItem"
        Me.btnAddNewItemLayoutControlItem.ShowInCustomizationForm = False
        Me.btnAddNewItemLayoutControlItem.AllowHide = False
        Me.btnAddNewItemLayoutControlItem.Size = New System.Drawing.Size(738, 52)
        Me.btnAddNewItemLayoutControlItem.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.btnAddNewItemLayoutControlItem.Text = "btnAddNewItemLayoutControlItem"
        Me.btnAddNewItemLayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.btnAddNewItemLayoutControlItem.TextToControlDistance = 0
        Me.btnAddNewItemLayoutControlItem.TextVisible = False
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.InvoiceDateDateEdit
        Me.LayoutControlItem19.CustomizationFormText = "Invoice Date:"
        Me.LayoutControlItem19.Location = New System.Drawing.Point(268, 0)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.ShowInCustomizationForm = False
        Me.LayoutControlItem19.AllowHide = False
        Me.LayoutControlItem19.Size = New System.Drawing.Size(255, 29)
        Me.LayoutControlItem19.Text = "Invoice Date:"
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(73, 13)
        Me.LayoutControlItem19.TextToControlDistance = 5
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem14.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem14.Control = Me.InvoiceDiscountTotalTextEdit
        Me.LayoutControlItem14.CustomizationFormText = "Discount Total:"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(544, 281)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.ShowInCustomizationForm = False
        Me.LayoutControlItem14.AllowHide = False
        Me.LayoutControlItem14.Size = New System.Drawing.Size(194, 24)
        Me.LayoutControlItem14.Text = "Discount Total:"
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(73, 13)
        Me.LayoutControlItem14.TextToControlDistance = 5
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem13.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem13.Control = Me.InvoiceGSTTotalTextEdit
        Me.LayoutControlItem13.CustomizationFormText = "GST Total:"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(544, 305)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.ShowInCustomizationForm = False
        Me.LayoutControlItem13.AllowHide = False
        Me.LayoutControlItem13.Size = New System.Drawing.Size(194, 24)
        Me.LayoutControlItem13.Text = "GST Total:"
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(73, 13)
        Me.LayoutControlItem13.TextToControlDistance = 5
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem12.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem12.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem12.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem12.Control = Me.InvoiceGrandTotalTextEdit
        Me.LayoutControlItem12.CustomizationFormText = "Grand Total:"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(544, 329)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.ShowInCustomizationForm = False
        Me.LayoutControlItem12.AllowHide = False
        Me.LayoutControlItem12.Size = New System.Drawing.Size(194, 24)
        Me.LayoutControlItem12.Text = "Grand Total:"
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(73, 13)
        Me.LayoutControlItem12.TextToControlDistance = 5
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.CustomizationFormText = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(544, 353)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.ShowInCustomizationForm = False
        Me.EmptySpaceItem3.AllowHide = False
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(194, 131)
        Me.EmptySpaceItem3.Text = "EmptySpaceItem3"
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.chkClientPaymentAutoGenerate
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 407)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.ShowInCustomizationForm = False
        Me.LayoutControlItem8.AllowHide = False
        Me.LayoutControlItem8.Size = New System.Drawing.Size(269, 24)
        Me.LayoutControlItem8.Text = "LayoutControlItem8"
        Me.LayoutControlItem8.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem26
        '
        Me.LayoutControlItem26.Control = Me.ClientBillableAmountTextEdit
        Me.LayoutControlItem26.CustomizationFormText = "Billable Amount:"
        Me.LayoutControlItem26.Location = New System.Drawing.Point(269, 431)
        Me.LayoutControlItem26.Name = "LayoutControlItem26"
        Me.LayoutControlItem26.ShowInCustomizationForm = False
        Me.LayoutControlItem26.AllowHide = False
        Me.LayoutControlItem26.Size = New System.Drawing.Size(275, 29)
        Me.LayoutControlItem26.Text = "Payment Amount:"
        Me.LayoutControlItem26.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem26.TextSize = New System.Drawing.Size(86, 13)
        Me.LayoutControlItem26.TextToControlDistance = 5
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.InvoiceNotesMemoEdit
        Me.LayoutControlItem11.CustomizationFormText = "Notes:"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 257)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(544, 39)
        Me.LayoutControlItem11.Text = "Notes:"
        Me.LayoutControlItem11.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(86, 13)
        Me.LayoutControlItem11.TextToControlDistance = 5
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.InvoiceLocationIDLookUpEdit
        Me.LayoutControlItem10.CustomizationFormText = "Location:"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 383)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.ShowInCustomizationForm = False
        Me.LayoutControlItem10.AllowHide = False
        Me.LayoutControlItem10.Size = New System.Drawing.Size(269, 24)
        Me.LayoutControlItem10.Text = "Location:"
        Me.LayoutControlItem10.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(86, 13)
        Me.LayoutControlItem10.TextToControlDistance = 5
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.ClientPractitionerIDLookUpEdit
        Me.LayoutControlItem9.CustomizationFormText = "Practitioner:"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(269, 383)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.ShowInCustomizationForm = False
        Me.LayoutControlItem9.AllowHide = False
        Me.LayoutControlItem9.Size = New System.Drawing.Size(275, 24)
        Me.LayoutControlItem9.Text = "Practitioner:"
        Me.LayoutControlItem9.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(86, 13)
        Me.LayoutControlItem9.TextToControlDistance = 5
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.ClientPaymentMethodLookupEdit
        Me.LayoutControlItem6.CustomizationFormText = "Payment Method:"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(269, 407)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.ShowInCustomizationForm = False
        Me.LayoutControlItem6.AllowHide = False
        Me.LayoutControlItem6.Size = New System.Drawing.Size(275, 24)
        Me.LayoutControlItem6.Text = "Payment Method:"
        Me.LayoutControlItem6.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(86, 13)
        Me.LayoutControlItem6.TextToControlDistance = 5
        '
        'LayoutControlItem21
        '
        Me.LayoutControlItem21.Control = Me.rgrpPartFullPayment
        Me.LayoutControlItem21.CustomizationFormText = "Payment:"
        Me.LayoutControlItem21.Location = New System.Drawing.Point(0, 431)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.ShowInCustomizationForm = False
        Me.LayoutControlItem21.AllowHide = False
        Me.LayoutControlItem21.Size = New System.Drawing.Size(269, 29)
        Me.LayoutControlItem21.Text = "Payment:"
        Me.LayoutControlItem21.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(86, 13)
        Me.LayoutControlItem21.TextToControlDistance = 5
        '
        'LinkToInvoiceOrClientHyperlinkEditLayoutControlItem
        '
        Me.LinkToInvoiceOrClientHyperlinkEditLayoutControlItem.Control = Me.LinkToInvoiceOrClientHyperlinkEdit
        Me.LinkToInvoiceOrClientHyperlinkEditLayoutControlItem.CustomizationFormText = "Linked to Invoice:"
        Me.LinkToInvoiceOrClientHyperlinkEditLayoutControlItem.Location = New System.Drawing.Point(0, 460)
        Me.LinkToInvoiceOrClientHyperlinkEditLayoutControlItem.Name = "LinkToInvoiceOrClientHyperlinkEditLayoutControlItem"
        Me.LinkToInvoiceOrClientHyperlinkEditLayoutControlItem.ShowInCustomizationForm = False
        Me.LinkToInvoiceOrClientHyperlinkEditLayoutControlItem.AllowHide = False
        Me.LinkToInvoiceOrClientHyperlinkEditLayoutControlItem.Size = New System.Drawing.Size(544, 24)
        Me.LinkToInvoiceOrClientHyperlinkEditLayoutControlItem.Text = "Linked to Invoice:"
        Me.LinkToInvoiceOrClientHyperlinkEditLayoutControlItem.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LinkToInvoiceOrClientHyperlinkEditLayoutControlItem.TextSize = New System.Drawing.Size(86, 13)
        Me.LinkToInvoiceOrClientHyperlinkEditLayoutControlItem.TextToControlDistance = 5
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.Control = Me.InvoicePrivateNotesMemoEdit
        Me.LayoutControlItem20.CustomizationFormText = "Private Notes"
        Me.LayoutControlItem20.Location = New System.Drawing.Point(0, 296)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Size = New System.Drawing.Size(544, 87)
        Me.LayoutControlItem20.Text = "Private Notes"
        Me.LayoutControlItem20.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(86, 13)
        Me.LayoutControlItem20.TextToControlDistance = 5
        '
        'LayoutControlItem23
        '
        Me.LayoutControlItem23.Control = Me.btnEmail
        Me.LayoutControlItem23.CustomizationFormText = "LayoutControlItem23"
        Me.LayoutControlItem23.Location = New System.Drawing.Point(162, 508)
        Me.LayoutControlItem23.Name = "LayoutControlItem23"
        Me.LayoutControlItem23.ShowInCustomizationForm = False
        Me.LayoutControlItem23.AllowHide = False
        Me.LayoutControlItem23.Size = New System.Drawing.Size(130, 26)
        Me.LayoutControlItem23.Text = "LayoutControlItem23"
        Me.LayoutControlItem23.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem23.TextToControlDistance = 0
        Me.LayoutControlItem23.TextVisible = False
        '
        'DpClientListDataSet
        '
        Me.DpClientListDataSet.DataSetName = "dpClientListDataSet"
        '
        'ClientBindingSource
        '
        Me.ClientBindingSource.DataMember = "Client"
        Me.ClientBindingSource.DataSource = Me.DpClientListDataSet
        '
        'ThirdPartyBindingSource
        '
        Me.ThirdPartyBindingSource.DataMember = "Client"
        Me.ThirdPartyBindingSource.DataSource = Me.DpClientListDataSet1
        '
        'DpClientListDataSet1
        '
        Me.DpClientListDataSet1.DataSetName = "dpClientListDataSet"
        '
        'TabbedControlGroup1
        '
        Me.TabbedControlGroup1.CustomizationFormText = "TabbedControlGroup1"
        Me.TabbedControlGroup1.Location = New System.Drawing.Point(0, 31)
        Me.TabbedControlGroup1.Name = "TabbedControlGroup1"
        Me.TabbedControlGroup1.SelectedTabPage = Nothing
        Me.TabbedControlGroup1.SelectedTabPageIndex = -1
        Me.TabbedControlGroup1.Size = New System.Drawing.Size(670, 295)
        Me.TabbedControlGroup1.Text = "TabbedControlGroup1"
        '
        'DpClientAppointmentsDataSet1
        '
        Me.DpClientAppointmentsDataSet1.DataSetName = "dpClientAppointmentsDataSet"
        '
        'InvoiceView
        '
        Me.AutoScroll = True
        Me.AutoSize = True
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "InvoiceView"
        Me.Size = New System.Drawing.Size(738, 534)
        CType(Me.DpSaleableItemsDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InvoicesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InvoiceDetailsDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UsersBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DpUserListDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InvoicesItemsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InvoiceDiscountTotalTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.InvoicePrivateNotesMemoEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LinkToInvoiceOrClientHyperlinkEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rgrpPartFullPayment.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rgrpStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientBillableAmountTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnEditTemplateSelection.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InvoiceDateDateEdit.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InvoiceDateDateEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InvoiceLocationIDLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkClientPaymentAutoGenerate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPaymentMethodLookupEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InvoiceIDTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InvoiceSellPriceTotalTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdInvoiceItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvInvoiceItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddCurrencyTextEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddAppointmentDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnRemove, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InvoiceGrandTotalTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InvoiceGSTTotalTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InvoiceCreatedByLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPractitionerIDLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InvoiceNotesMemoEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpLayoutClientInvoice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnAddNewItemLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LinkToInvoiceOrClientHyperlinkEditLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DpClientListDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ThirdPartyBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DpClientListDataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LocationsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DpClientAppointmentsDataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
