Partial Class TransactionReport
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim StyleFormatCondition1 As DevExpress.XtraGrid.StyleFormatCondition = New DevExpress.XtraGrid.StyleFormatCondition()
        Dim StyleFormatCondition2 As DevExpress.XtraGrid.StyleFormatCondition = New DevExpress.XtraGrid.StyleFormatCondition()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        ToolTipItem1 = New DevExpress.Utils.ToolTipItem()
        SuperToolTip2 = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        ToolTipItem2 = New DevExpress.Utils.ToolTipItem()
        Me.gcolTransactionType = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gvPaymentInvoices = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ddClientNames = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ddLocations = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ddPractitioners = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn20 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ddgvPaymentInvoicesLinkToInvoice = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit()
        Me.GridColumn21 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTotalAmountPaid = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colGSTPaid = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPaymentID2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ddgvPaymentInvoicesLinkToPayment = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit()
        Me.grdTransactions = New DevExpress.XtraGrid.GridControl()
        Me.gvExtendedTransactionList = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcolGLGUID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcolTransactionID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.glnkTransactionID = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit()
        Me.gcolTransactionDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcolTransactionAmount = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcolInvoiceGST = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcolPaymentMethod = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcolBillTo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcolClient = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcolLocation = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcolPractitioner = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcolPaymentGST = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ddPaymentTypes = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.ddgvInvoiceToGLRecord = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit()
        Me.ddgvInvoicePaymentsLinkToInvoice = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit()
        Me.ddgvInvoicePaymentsLinkToPayment = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit()
        Me.ddgvPaymentToGLRecord = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit()
        Me.chkPrinted = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.gvInvoices = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colInvoiceGUID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colInvoiceID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colInvoiceDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colClientGUID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colGLReferenceToClientGUID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLocationID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colInvoicePractitionerID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colInvoiceTotal = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colInvoiceGSTTotal = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colInvoicePrinted = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPaymentID3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPaymentDate1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPaymentAmount2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPaymentMethod1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gvPayments = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colPaymentGUID1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colClientGUID2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLocation1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPractitioner1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPaymentID1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPaymentAmount1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colBanked = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colBankedDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPaymentMethod = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colChequeNo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPaymentForGLGUID1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPaymentDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPaymentGSTAmount = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gvInvoicePayments = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colPaymentGUID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colClientGUID1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLocationID1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPractitionerID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPaymentID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPaymentAmount = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPaymentBanked = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPaymentBankedDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPaymentTypeGUID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colChequeNumber = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPaymentForGLGUID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPaymentGSTAmount1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPaymentInvoiceID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPaidOffInvoice = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.chkAutoFilter = New DevExpress.XtraEditors.CheckEdit()
        Me.btnSwitchView = New DevExpress.XtraEditors.SimpleButton()
        Me.btnRestoreDefaultLayout = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCollapse = New DevExpress.XtraEditors.SimpleButton()
        Me.btnExpand = New DevExpress.XtraEditors.SimpleButton()
        Me.rbTransactionDate = New DevExpress.XtraEditors.RadioGroup()
        Me.btnClose = New DevExpress.XtraEditors.SimpleButton()
        Me.btnPrintPreview = New DevExpress.XtraEditors.SimpleButton()
        Me.btnPrint = New DevExpress.XtraEditors.SimpleButton()
        Me.btnGroupbyWeek = New DevExpress.XtraEditors.SimpleButton()
        Me.btnClearGrouping = New DevExpress.XtraEditors.SimpleButton()
        Me.dteFrom = New DevExpress.XtraEditors.DateEdit()
        Me.dteTo = New DevExpress.XtraEditors.DateEdit()
        Me.btnLoad = New DevExpress.XtraEditors.SimpleButton()
        Me.btnExcel = New DevExpress.XtraEditors.SimpleButton()
        Me.btnGroupByDate = New DevExpress.XtraEditors.SimpleButton()
        Me.btnGroupByYear = New DevExpress.XtraEditors.SimpleButton()
        Me.btnGroupByMonth = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lcgGroupingOptions = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.SimpleLabelItem1 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lcibtnExpand = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lcibtnCollapse = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lciSwitchView = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.gvPaymentInvoices, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddClientNames, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddLocations, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddPractitioners, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddgvPaymentInvoicesLinkToInvoice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddgvPaymentInvoicesLinkToPayment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdTransactions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvExtendedTransactionList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.glnkTransactionID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddPaymentTypes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddgvInvoiceToGLRecord, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddgvInvoicePaymentsLinkToInvoice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddgvInvoicePaymentsLinkToPayment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddgvPaymentToGLRecord, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkPrinted, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvInvoices, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvPayments, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvInvoicePayments, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.chkAutoFilter.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rbTransactionDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteFrom.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteFrom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteTo.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteTo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lcgGroupingOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lcibtnExpand, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lcibtnCollapse, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lciSwitchView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gcolTransactionType
        '
        Me.gcolTransactionType.AppearanceCell.Options.UseTextOptions = True
        Me.gcolTransactionType.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.gcolTransactionType.AppearanceHeader.Options.UseTextOptions = True
        Me.gcolTransactionType.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.gcolTransactionType.Caption = "Type"
        Me.gcolTransactionType.FieldName = "TransactionType"
        Me.gcolTransactionType.Name = "gcolTransactionType"
        Me.gcolTransactionType.OptionsColumn.AllowEdit = False
        Me.gcolTransactionType.Visible = True
        Me.gcolTransactionType.VisibleIndex = 0
        Me.gcolTransactionType.Width = 61
        '
        'gvPaymentInvoices
        '
        Me.gvPaymentInvoices.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.gvPaymentInvoices.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.gvPaymentInvoices.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.gvPaymentInvoices.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.gvPaymentInvoices.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.gvPaymentInvoices.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.gvPaymentInvoices.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.gvPaymentInvoices.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.gvPaymentInvoices.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.gvPaymentInvoices.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.gvPaymentInvoices.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.gvPaymentInvoices.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.gvPaymentInvoices.Appearance.Empty.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.gvPaymentInvoices.Appearance.Empty.BackColor2 = System.Drawing.Color.White
        Me.gvPaymentInvoices.Appearance.Empty.Options.UseBackColor = True
        Me.gvPaymentInvoices.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.gvPaymentInvoices.Appearance.EvenRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.gvPaymentInvoices.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.gvPaymentInvoices.Appearance.EvenRow.Options.UseBackColor = True
        Me.gvPaymentInvoices.Appearance.EvenRow.Options.UseBorderColor = True
        Me.gvPaymentInvoices.Appearance.EvenRow.Options.UseForeColor = True
        Me.gvPaymentInvoices.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.gvPaymentInvoices.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.gvPaymentInvoices.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.gvPaymentInvoices.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.gvPaymentInvoices.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.gvPaymentInvoices.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.gvPaymentInvoices.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.gvPaymentInvoices.Appearance.FilterPanel.BackColor2 = System.Drawing.Color.White
        Me.gvPaymentInvoices.Appearance.FilterPanel.ForeColor = System.Drawing.Color.Black
        Me.gvPaymentInvoices.Appearance.FilterPanel.Options.UseBackColor = True
        Me.gvPaymentInvoices.Appearance.FilterPanel.Options.UseForeColor = True
        Me.gvPaymentInvoices.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.gvPaymentInvoices.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.gvPaymentInvoices.Appearance.FocusedCell.Options.UseBackColor = True
        Me.gvPaymentInvoices.Appearance.FocusedCell.Options.UseForeColor = True
        Me.gvPaymentInvoices.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.gvPaymentInvoices.Appearance.FocusedRow.ForeColor = System.Drawing.Color.Black
        Me.gvPaymentInvoices.Appearance.FocusedRow.Options.UseBackColor = True
        Me.gvPaymentInvoices.Appearance.FocusedRow.Options.UseForeColor = True
        Me.gvPaymentInvoices.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.gvPaymentInvoices.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.gvPaymentInvoices.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.gvPaymentInvoices.Appearance.FooterPanel.Options.UseBackColor = True
        Me.gvPaymentInvoices.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.gvPaymentInvoices.Appearance.FooterPanel.Options.UseForeColor = True
        Me.gvPaymentInvoices.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.gvPaymentInvoices.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.gvPaymentInvoices.Appearance.GroupButton.Options.UseBackColor = True
        Me.gvPaymentInvoices.Appearance.GroupButton.Options.UseBorderColor = True
        Me.gvPaymentInvoices.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.gvPaymentInvoices.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.gvPaymentInvoices.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.gvPaymentInvoices.Appearance.GroupFooter.Options.UseBackColor = True
        Me.gvPaymentInvoices.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.gvPaymentInvoices.Appearance.GroupFooter.Options.UseForeColor = True
        Me.gvPaymentInvoices.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.gvPaymentInvoices.Appearance.GroupPanel.BackColor2 = System.Drawing.Color.White
        Me.gvPaymentInvoices.Appearance.GroupPanel.ForeColor = System.Drawing.Color.Black
        Me.gvPaymentInvoices.Appearance.GroupPanel.Options.UseBackColor = True
        Me.gvPaymentInvoices.Appearance.GroupPanel.Options.UseForeColor = True
        Me.gvPaymentInvoices.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.gvPaymentInvoices.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.gvPaymentInvoices.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.gvPaymentInvoices.Appearance.GroupRow.Options.UseBackColor = True
        Me.gvPaymentInvoices.Appearance.GroupRow.Options.UseBorderColor = True
        Me.gvPaymentInvoices.Appearance.GroupRow.Options.UseForeColor = True
        Me.gvPaymentInvoices.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.gvPaymentInvoices.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.gvPaymentInvoices.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.gvPaymentInvoices.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.gvPaymentInvoices.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.gvPaymentInvoices.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.gvPaymentInvoices.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.gvPaymentInvoices.Appearance.HideSelectionRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.gvPaymentInvoices.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(124, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.gvPaymentInvoices.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.gvPaymentInvoices.Appearance.HideSelectionRow.Options.UseBorderColor = True
        Me.gvPaymentInvoices.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.gvPaymentInvoices.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.gvPaymentInvoices.Appearance.HorzLine.BorderColor = System.Drawing.Color.FromArgb(CType(CType(124, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.gvPaymentInvoices.Appearance.HorzLine.Options.UseBackColor = True
        Me.gvPaymentInvoices.Appearance.HorzLine.Options.UseBorderColor = True
        Me.gvPaymentInvoices.Appearance.OddRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.gvPaymentInvoices.Appearance.OddRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.gvPaymentInvoices.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.gvPaymentInvoices.Appearance.OddRow.Options.UseBackColor = True
        Me.gvPaymentInvoices.Appearance.OddRow.Options.UseBorderColor = True
        Me.gvPaymentInvoices.Appearance.OddRow.Options.UseForeColor = True
        Me.gvPaymentInvoices.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvPaymentInvoices.Appearance.Preview.BorderColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvPaymentInvoices.Appearance.Preview.Font = New System.Drawing.Font("Verdana", 7.5!)
        Me.gvPaymentInvoices.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(124, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.gvPaymentInvoices.Appearance.Preview.Options.UseBackColor = True
        Me.gvPaymentInvoices.Appearance.Preview.Options.UseBorderColor = True
        Me.gvPaymentInvoices.Appearance.Preview.Options.UseFont = True
        Me.gvPaymentInvoices.Appearance.Preview.Options.UseForeColor = True
        Me.gvPaymentInvoices.Appearance.Row.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.gvPaymentInvoices.Appearance.Row.BorderColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.gvPaymentInvoices.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.gvPaymentInvoices.Appearance.Row.Options.UseBackColor = True
        Me.gvPaymentInvoices.Appearance.Row.Options.UseBorderColor = True
        Me.gvPaymentInvoices.Appearance.Row.Options.UseForeColor = True
        Me.gvPaymentInvoices.Appearance.RowSeparator.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.gvPaymentInvoices.Appearance.RowSeparator.BackColor2 = System.Drawing.Color.White
        Me.gvPaymentInvoices.Appearance.RowSeparator.Options.UseBackColor = True
        Me.gvPaymentInvoices.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.gvPaymentInvoices.Appearance.SelectedRow.ForeColor = System.Drawing.Color.Black
        Me.gvPaymentInvoices.Appearance.SelectedRow.Options.UseBackColor = True
        Me.gvPaymentInvoices.Appearance.SelectedRow.Options.UseForeColor = True
        Me.gvPaymentInvoices.Appearance.TopNewRow.BackColor = System.Drawing.Color.White
        Me.gvPaymentInvoices.Appearance.TopNewRow.Options.UseBackColor = True
        Me.gvPaymentInvoices.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.gvPaymentInvoices.Appearance.VertLine.Options.UseBackColor = True
        Me.gvPaymentInvoices.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn13, Me.GridColumn14, Me.GridColumn15, Me.GridColumn16, Me.GridColumn17, Me.GridColumn18, Me.GridColumn19, Me.GridColumn20, Me.GridColumn21, Me.colTotalAmountPaid, Me.colGSTPaid, Me.colPaymentID2})
        Me.gvPaymentInvoices.CustomizationFormBounds = New System.Drawing.Rectangle(901, 606, 208, 189)
        Me.gvPaymentInvoices.DetailTabHeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Left
        Me.gvPaymentInvoices.GridControl = Me.grdTransactions
        Me.gvPaymentInvoices.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "InvoiceTotal", Nothing, "Invoice Total: {0:c2}"), New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "InvoiceGSTTotal", Nothing, "GST: {0:c2}"), New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "PaidAmount", Nothing, "Paid: {0:c2}")})
        Me.gvPaymentInvoices.Name = "gvPaymentInvoices"
        Me.gvPaymentInvoices.OptionsCustomization.AllowGroup = False
        Me.gvPaymentInvoices.OptionsFind.AlwaysVisible = True
        Me.gvPaymentInvoices.OptionsFind.ShowCloseButton = False
        Me.gvPaymentInvoices.OptionsLayout.LayoutVersion = "2.21.2.7"
        Me.gvPaymentInvoices.OptionsLayout.StoreAllOptions = True
        Me.gvPaymentInvoices.OptionsPrint.ExpandAllGroups = False
        Me.gvPaymentInvoices.OptionsView.EnableAppearanceEvenRow = True
        Me.gvPaymentInvoices.OptionsView.EnableAppearanceOddRow = True
        Me.gvPaymentInvoices.OptionsView.ShowGroupPanel = False
        '
        'GridColumn13
        '
        Me.GridColumn13.Caption = "InvoiceGUID"
        Me.GridColumn13.FieldName = "InvoiceGUID"
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.OptionsColumn.AllowEdit = False
        '
        'GridColumn14
        '
        Me.GridColumn14.Caption = "Bill to"
        Me.GridColumn14.ColumnEdit = Me.ddClientNames
        Me.GridColumn14.FieldName = "ClientGUID"
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.OptionsColumn.AllowEdit = False
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 2
        '
        'ddClientNames
        '
        Me.ddClientNames.AutoHeight = False
        Me.ddClientNames.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddClientNames.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ClientGUID", "Name11", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ClientFirstLastName", "Name12"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ClientLastFirstName", "Name13", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FirstName", "Name14", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LastName", "Name15", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("IsAppointmentType", "Name16", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default])})
        Me.ddClientNames.Name = "ddClientNames"
        Me.ddClientNames.NullText = ""
        '
        'GridColumn15
        '
        Me.GridColumn15.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn15.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn15.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn15.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn15.Caption = "Invoice Date"
        Me.GridColumn15.FieldName = "InvoiceDate"
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.OptionsColumn.AllowEdit = False
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 1
        '
        'GridColumn16
        '
        Me.GridColumn16.Caption = "Location"
        Me.GridColumn16.ColumnEdit = Me.ddLocations
        Me.GridColumn16.FieldName = "LocationID"
        Me.GridColumn16.Name = "GridColumn16"
        Me.GridColumn16.OptionsColumn.AllowEdit = False
        Me.GridColumn16.Visible = True
        Me.GridColumn16.VisibleIndex = 3
        '
        'ddLocations
        '
        Me.ddLocations.AutoHeight = False
        Me.ddLocations.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddLocations.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LocationID", "Name6", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Location", "Name7")})
        Me.ddLocations.Name = "ddLocations"
        Me.ddLocations.NullText = ""
        '
        'GridColumn17
        '
        Me.GridColumn17.Caption = "Practitioner"
        Me.GridColumn17.ColumnEdit = Me.ddPractitioners
        Me.GridColumn17.FieldName = "InvoicePractitionerID"
        Me.GridColumn17.Name = "GridColumn17"
        Me.GridColumn17.OptionsColumn.AllowEdit = False
        Me.GridColumn17.Visible = True
        Me.GridColumn17.VisibleIndex = 4
        '
        'ddPractitioners
        '
        Me.ddPractitioners.AutoHeight = False
        Me.ddPractitioners.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddPractitioners.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("UserID", "Name3", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("UserFullName", "Name4")})
        Me.ddPractitioners.Name = "ddPractitioners"
        Me.ddPractitioners.NullText = ""
        '
        'GridColumn18
        '
        Me.GridColumn18.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn18.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn18.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn18.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn18.Caption = "Invoice Total"
        Me.GridColumn18.DisplayFormat.FormatString = "c"
        Me.GridColumn18.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn18.FieldName = "InvoiceTotal"
        Me.GridColumn18.Name = "GridColumn18"
        Me.GridColumn18.OptionsColumn.AllowEdit = False
        Me.GridColumn18.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "InvoiceTotal", "{0:c2}")})
        Me.GridColumn18.Visible = True
        Me.GridColumn18.VisibleIndex = 5
        '
        'GridColumn19
        '
        Me.GridColumn19.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn19.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn19.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn19.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn19.Caption = "GST Total"
        Me.GridColumn19.DisplayFormat.FormatString = "c"
        Me.GridColumn19.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn19.FieldName = "InvoiceGSTTotal"
        Me.GridColumn19.Name = "GridColumn19"
        Me.GridColumn19.OptionsColumn.AllowEdit = False
        Me.GridColumn19.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "InvoiceGSTTotal", "{0:c2}")})
        Me.GridColumn19.Visible = True
        Me.GridColumn19.VisibleIndex = 6
        '
        'GridColumn20
        '
        Me.GridColumn20.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn20.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn20.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn20.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn20.Caption = "Invoice ID"
        Me.GridColumn20.ColumnEdit = Me.ddgvPaymentInvoicesLinkToInvoice
        Me.GridColumn20.FieldName = "InvoiceID"
        Me.GridColumn20.Name = "GridColumn20"
        Me.GridColumn20.Visible = True
        Me.GridColumn20.VisibleIndex = 0
        '
        'ddgvPaymentInvoicesLinkToInvoice
        '
        Me.ddgvPaymentInvoicesLinkToInvoice.AutoHeight = False
        Me.ddgvPaymentInvoicesLinkToInvoice.Name = "ddgvPaymentInvoicesLinkToInvoice"
        Me.ddgvPaymentInvoicesLinkToInvoice.SingleClick = True
        '
        'GridColumn21
        '
        Me.GridColumn21.Caption = "Printed"
        Me.GridColumn21.FieldName = "InvoicePrinted"
        Me.GridColumn21.Name = "GridColumn21"
        Me.GridColumn21.OptionsColumn.AllowEdit = False
        '
        'colTotalAmountPaid
        '
        Me.colTotalAmountPaid.AppearanceCell.Options.UseTextOptions = True
        Me.colTotalAmountPaid.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTotalAmountPaid.AppearanceHeader.Options.UseTextOptions = True
        Me.colTotalAmountPaid.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTotalAmountPaid.Caption = "Amount Paid"
        Me.colTotalAmountPaid.DisplayFormat.FormatString = "c"
        Me.colTotalAmountPaid.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colTotalAmountPaid.FieldName = "AmountPaid"
        Me.colTotalAmountPaid.Name = "colTotalAmountPaid"
        Me.colTotalAmountPaid.OptionsColumn.AllowEdit = False
        Me.colTotalAmountPaid.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "AmountPaid", "{0:c2}")})
        Me.colTotalAmountPaid.Visible = True
        Me.colTotalAmountPaid.VisibleIndex = 7
        '
        'colGSTPaid
        '
        Me.colGSTPaid.AppearanceCell.Options.UseTextOptions = True
        Me.colGSTPaid.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colGSTPaid.AppearanceHeader.Options.UseTextOptions = True
        Me.colGSTPaid.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colGSTPaid.Caption = "GST Paid"
        Me.colGSTPaid.DisplayFormat.FormatString = "c"
        Me.colGSTPaid.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colGSTPaid.FieldName = "GeneralLedgerPaymentGST"
        Me.colGSTPaid.Name = "colGSTPaid"
        Me.colGSTPaid.OptionsColumn.AllowEdit = False
        Me.colGSTPaid.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "GeneralLedgerPaymentGST", "{0:c2}")})
        Me.colGSTPaid.Visible = True
        Me.colGSTPaid.VisibleIndex = 8
        '
        'colPaymentID2
        '
        Me.colPaymentID2.AppearanceCell.Options.UseTextOptions = True
        Me.colPaymentID2.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPaymentID2.AppearanceHeader.Options.UseTextOptions = True
        Me.colPaymentID2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPaymentID2.Caption = "Payment ID"
        Me.colPaymentID2.ColumnEdit = Me.ddgvPaymentInvoicesLinkToPayment
        Me.colPaymentID2.FieldName = "PaymentID"
        Me.colPaymentID2.Name = "colPaymentID2"
        Me.colPaymentID2.Visible = True
        Me.colPaymentID2.VisibleIndex = 9
        '
        'ddgvPaymentInvoicesLinkToPayment
        '
        Me.ddgvPaymentInvoicesLinkToPayment.AutoHeight = False
        Me.ddgvPaymentInvoicesLinkToPayment.Name = "ddgvPaymentInvoicesLinkToPayment"
        Me.ddgvPaymentInvoicesLinkToPayment.SingleClick = True
        '
        'grdTransactions
        '
        Me.grdTransactions.Location = New System.Drawing.Point(12, 221)
        Me.grdTransactions.MainView = Me.gvExtendedTransactionList
        Me.grdTransactions.Name = "grdTransactions"
        Me.grdTransactions.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ddClientNames, Me.ddPaymentTypes, Me.ddPractitioners, Me.ddLocations, Me.ddgvInvoiceToGLRecord, Me.ddgvInvoicePaymentsLinkToInvoice, Me.ddgvInvoicePaymentsLinkToPayment, Me.ddgvPaymentToGLRecord, Me.ddgvPaymentInvoicesLinkToPayment, Me.ddgvPaymentInvoicesLinkToInvoice, Me.chkPrinted, Me.glnkTransactionID})
        Me.grdTransactions.ShowOnlyPredefinedDetails = True
        Me.grdTransactions.Size = New System.Drawing.Size(998, 364)
        Me.grdTransactions.TabIndex = 4
        Me.grdTransactions.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvExtendedTransactionList, Me.gvInvoices, Me.gvPayments, Me.gvInvoicePayments, Me.gvPaymentInvoices})
        '
        'gvExtendedTransactionList
        '
        Me.gvExtendedTransactionList.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.gcolGLGUID, Me.gcolTransactionType, Me.gcolTransactionID, Me.gcolTransactionDate, Me.gcolTransactionAmount, Me.gcolInvoiceGST, Me.gcolPaymentMethod, Me.gcolBillTo, Me.gcolClient, Me.gcolLocation, Me.gcolPractitioner, Me.gcolPaymentGST})
        StyleFormatCondition1.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        StyleFormatCondition1.Appearance.Options.UseBackColor = True
        StyleFormatCondition1.ApplyToRow = True
        StyleFormatCondition1.Column = Me.gcolTransactionType
        StyleFormatCondition1.Condition = DevExpress.XtraGrid.FormatConditionEnum.Equal
        StyleFormatCondition1.Value1 = "Invoice"
        StyleFormatCondition2.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        StyleFormatCondition2.Appearance.Options.UseBackColor = True
        StyleFormatCondition2.ApplyToRow = True
        StyleFormatCondition2.Column = Me.gcolTransactionType
        StyleFormatCondition2.Condition = DevExpress.XtraGrid.FormatConditionEnum.Equal
        StyleFormatCondition2.Value1 = "Payment"
        Me.gvExtendedTransactionList.FormatConditions.AddRange(New DevExpress.XtraGrid.StyleFormatCondition() {StyleFormatCondition1, StyleFormatCondition2})
        Me.gvExtendedTransactionList.GridControl = Me.grdTransactions
        Me.gvExtendedTransactionList.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "GLAmount", Nothing, "Total: {0:c2}"), New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "InvoiceGST", Me.gcolInvoiceGST, "{0:c2}"), New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "PaymentGST", Me.gcolPaymentGST, "{0:c2}")})
        Me.gvExtendedTransactionList.Name = "gvExtendedTransactionList"
        Me.gvExtendedTransactionList.OptionsFind.AlwaysVisible = True
        Me.gvExtendedTransactionList.OptionsFind.ShowCloseButton = False
        Me.gvExtendedTransactionList.OptionsView.ShowAutoFilterRow = True
        Me.gvExtendedTransactionList.OptionsView.ShowFooter = True
        '
        'gcolGLGUID
        '
        Me.gcolGLGUID.Caption = "GLGUID"
        Me.gcolGLGUID.FieldName = "GLGUID"
        Me.gcolGLGUID.Name = "gcolGLGUID"
        Me.gcolGLGUID.OptionsColumn.AllowEdit = False
        '
        'gcolTransactionID
        '
        Me.gcolTransactionID.AppearanceCell.Options.UseTextOptions = True
        Me.gcolTransactionID.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.gcolTransactionID.AppearanceHeader.Options.UseTextOptions = True
        Me.gcolTransactionID.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.gcolTransactionID.Caption = "ID"
        Me.gcolTransactionID.ColumnEdit = Me.glnkTransactionID
        Me.gcolTransactionID.FieldName = "GLID"
        Me.gcolTransactionID.Name = "gcolTransactionID"
        Me.gcolTransactionID.Visible = True
        Me.gcolTransactionID.VisibleIndex = 1
        Me.gcolTransactionID.Width = 55
        '
        'glnkTransactionID
        '
        Me.glnkTransactionID.AutoHeight = False
        Me.glnkTransactionID.Name = "glnkTransactionID"
        Me.glnkTransactionID.SingleClick = True
        '
        'gcolTransactionDate
        '
        Me.gcolTransactionDate.AppearanceCell.Options.UseTextOptions = True
        Me.gcolTransactionDate.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.gcolTransactionDate.AppearanceHeader.Options.UseTextOptions = True
        Me.gcolTransactionDate.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.gcolTransactionDate.Caption = "Date"
        Me.gcolTransactionDate.FieldName = "GLTransactionDateTime"
        Me.gcolTransactionDate.Name = "gcolTransactionDate"
        Me.gcolTransactionDate.OptionsColumn.AllowEdit = False
        Me.gcolTransactionDate.Visible = True
        Me.gcolTransactionDate.VisibleIndex = 2
        Me.gcolTransactionDate.Width = 68
        '
        'gcolTransactionAmount
        '
        Me.gcolTransactionAmount.AppearanceCell.Options.UseTextOptions = True
        Me.gcolTransactionAmount.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.gcolTransactionAmount.AppearanceHeader.Options.UseTextOptions = True
        Me.gcolTransactionAmount.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.gcolTransactionAmount.Caption = "Amount"
        Me.gcolTransactionAmount.DisplayFormat.FormatString = "c"
        Me.gcolTransactionAmount.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.gcolTransactionAmount.FieldName = "GLAmount"
        Me.gcolTransactionAmount.Name = "gcolTransactionAmount"
        Me.gcolTransactionAmount.OptionsColumn.AllowEdit = False
        Me.gcolTransactionAmount.Visible = True
        Me.gcolTransactionAmount.VisibleIndex = 5
        Me.gcolTransactionAmount.Width = 84
        '
        'gcolInvoiceGST
        '
        Me.gcolInvoiceGST.AppearanceCell.Options.UseTextOptions = True
        Me.gcolInvoiceGST.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.gcolInvoiceGST.AppearanceHeader.Options.UseTextOptions = True
        Me.gcolInvoiceGST.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.gcolInvoiceGST.Caption = "Invoice GST"
        Me.gcolInvoiceGST.DisplayFormat.FormatString = "c"
        Me.gcolInvoiceGST.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.gcolInvoiceGST.FieldName = "InvoiceGST"
        Me.gcolInvoiceGST.Name = "gcolInvoiceGST"
        Me.gcolInvoiceGST.OptionsColumn.AllowEdit = False
        Me.gcolInvoiceGST.Visible = True
        Me.gcolInvoiceGST.VisibleIndex = 6
        '
        'gcolPaymentMethod
        '
        Me.gcolPaymentMethod.AppearanceCell.Options.UseTextOptions = True
        Me.gcolPaymentMethod.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.gcolPaymentMethod.AppearanceHeader.Options.UseTextOptions = True
        Me.gcolPaymentMethod.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.gcolPaymentMethod.Caption = "Payment Method"
        Me.gcolPaymentMethod.FieldName = "PaymentType"
        Me.gcolPaymentMethod.Name = "gcolPaymentMethod"
        Me.gcolPaymentMethod.OptionsColumn.AllowEdit = False
        Me.gcolPaymentMethod.Visible = True
        Me.gcolPaymentMethod.VisibleIndex = 8
        Me.gcolPaymentMethod.Width = 97
        '
        'gcolBillTo
        '
        Me.gcolBillTo.Caption = "Bill To"
        Me.gcolBillTo.ColumnEdit = Me.ddClientNames
        Me.gcolBillTo.FieldName = "ClientGUID"
        Me.gcolBillTo.Name = "gcolBillTo"
        Me.gcolBillTo.OptionsColumn.AllowEdit = False
        Me.gcolBillTo.Visible = True
        Me.gcolBillTo.VisibleIndex = 3
        '
        'gcolClient
        '
        Me.gcolClient.Caption = "Client (if not = Bill To)"
        Me.gcolClient.ColumnEdit = Me.ddClientNames
        Me.gcolClient.FieldName = "Client"
        Me.gcolClient.Name = "gcolClient"
        Me.gcolClient.OptionsColumn.AllowEdit = False
        Me.gcolClient.Visible = True
        Me.gcolClient.VisibleIndex = 4
        '
        'gcolLocation
        '
        Me.gcolLocation.FieldName = "Location"
        Me.gcolLocation.Name = "gcolLocation"
        Me.gcolLocation.OptionsColumn.AllowEdit = False
        Me.gcolLocation.Visible = True
        Me.gcolLocation.VisibleIndex = 9
        '
        'gcolPractitioner
        '
        Me.gcolPractitioner.FieldName = "Practitioner"
        Me.gcolPractitioner.Name = "gcolPractitioner"
        Me.gcolPractitioner.OptionsColumn.AllowEdit = False
        Me.gcolPractitioner.Visible = True
        Me.gcolPractitioner.VisibleIndex = 10
        '
        'gcolPaymentGST
        '
        Me.gcolPaymentGST.AppearanceCell.Options.UseTextOptions = True
        Me.gcolPaymentGST.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.gcolPaymentGST.AppearanceHeader.Options.UseTextOptions = True
        Me.gcolPaymentGST.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.gcolPaymentGST.Caption = "Payment GST"
        Me.gcolPaymentGST.DisplayFormat.FormatString = "c"
        Me.gcolPaymentGST.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.gcolPaymentGST.FieldName = "PaymentGST"
        Me.gcolPaymentGST.Name = "gcolPaymentGST"
        Me.gcolPaymentGST.OptionsColumn.AllowEdit = False
        Me.gcolPaymentGST.Visible = True
        Me.gcolPaymentGST.VisibleIndex = 7
        '
        'ddPaymentTypes
        '
        Me.ddPaymentTypes.AutoHeight = False
        Me.ddPaymentTypes.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddPaymentTypes.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("PaymentTypeGUID", "", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("PaymentType", "Name2")})
        Me.ddPaymentTypes.Name = "ddPaymentTypes"
        Me.ddPaymentTypes.NullText = ""
        '
        'ddgvInvoiceToGLRecord
        '
        Me.ddgvInvoiceToGLRecord.AutoHeight = False
        Me.ddgvInvoiceToGLRecord.Name = "ddgvInvoiceToGLRecord"
        Me.ddgvInvoiceToGLRecord.SingleClick = True
        '
        'ddgvInvoicePaymentsLinkToInvoice
        '
        Me.ddgvInvoicePaymentsLinkToInvoice.AutoHeight = False
        Me.ddgvInvoicePaymentsLinkToInvoice.Name = "ddgvInvoicePaymentsLinkToInvoice"
        Me.ddgvInvoicePaymentsLinkToInvoice.SingleClick = True
        '
        'ddgvInvoicePaymentsLinkToPayment
        '
        Me.ddgvInvoicePaymentsLinkToPayment.AutoHeight = False
        Me.ddgvInvoicePaymentsLinkToPayment.Name = "ddgvInvoicePaymentsLinkToPayment"
        Me.ddgvInvoicePaymentsLinkToPayment.SingleClick = True
        '
        'ddgvPaymentToGLRecord
        '
        Me.ddgvPaymentToGLRecord.AutoHeight = False
        Me.ddgvPaymentToGLRecord.Name = "ddgvPaymentToGLRecord"
        Me.ddgvPaymentToGLRecord.SingleClick = True
        '
        'chkPrinted
        '
        Me.chkPrinted.AutoHeight = False
        Me.chkPrinted.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.DisplayText
        Me.chkPrinted.Name = "chkPrinted"
        '
        'gvInvoices
        '
        Me.gvInvoices.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.gvInvoices.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.gvInvoices.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.gvInvoices.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.gvInvoices.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.gvInvoices.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.gvInvoices.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.gvInvoices.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.gvInvoices.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.gvInvoices.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.gvInvoices.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.gvInvoices.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.gvInvoices.Appearance.Empty.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.gvInvoices.Appearance.Empty.BackColor2 = System.Drawing.Color.White
        Me.gvInvoices.Appearance.Empty.Options.UseBackColor = True
        Me.gvInvoices.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.gvInvoices.Appearance.EvenRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.gvInvoices.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.gvInvoices.Appearance.EvenRow.Options.UseBackColor = True
        Me.gvInvoices.Appearance.EvenRow.Options.UseBorderColor = True
        Me.gvInvoices.Appearance.EvenRow.Options.UseForeColor = True
        Me.gvInvoices.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.gvInvoices.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.gvInvoices.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.gvInvoices.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.gvInvoices.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.gvInvoices.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.gvInvoices.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.gvInvoices.Appearance.FilterPanel.BackColor2 = System.Drawing.Color.White
        Me.gvInvoices.Appearance.FilterPanel.ForeColor = System.Drawing.Color.Black
        Me.gvInvoices.Appearance.FilterPanel.Options.UseBackColor = True
        Me.gvInvoices.Appearance.FilterPanel.Options.UseForeColor = True
        Me.gvInvoices.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.gvInvoices.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.gvInvoices.Appearance.FocusedCell.Options.UseBackColor = True
        Me.gvInvoices.Appearance.FocusedCell.Options.UseForeColor = True
        Me.gvInvoices.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.gvInvoices.Appearance.FocusedRow.ForeColor = System.Drawing.Color.Black
        Me.gvInvoices.Appearance.FocusedRow.Options.UseBackColor = True
        Me.gvInvoices.Appearance.FocusedRow.Options.UseForeColor = True
        Me.gvInvoices.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.gvInvoices.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.gvInvoices.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.gvInvoices.Appearance.FooterPanel.Options.UseBackColor = True
        Me.gvInvoices.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.gvInvoices.Appearance.FooterPanel.Options.UseForeColor = True
        Me.gvInvoices.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.gvInvoices.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.gvInvoices.Appearance.GroupButton.Options.UseBackColor = True
        Me.gvInvoices.Appearance.GroupButton.Options.UseBorderColor = True
        Me.gvInvoices.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.gvInvoices.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.gvInvoices.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.gvInvoices.Appearance.GroupFooter.Options.UseBackColor = True
        Me.gvInvoices.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.gvInvoices.Appearance.GroupFooter.Options.UseForeColor = True
        Me.gvInvoices.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.gvInvoices.Appearance.GroupPanel.BackColor2 = System.Drawing.Color.White
        Me.gvInvoices.Appearance.GroupPanel.ForeColor = System.Drawing.Color.Black
        Me.gvInvoices.Appearance.GroupPanel.Options.UseBackColor = True
        Me.gvInvoices.Appearance.GroupPanel.Options.UseForeColor = True
        Me.gvInvoices.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.gvInvoices.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.gvInvoices.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.gvInvoices.Appearance.GroupRow.Options.UseBackColor = True
        Me.gvInvoices.Appearance.GroupRow.Options.UseBorderColor = True
        Me.gvInvoices.Appearance.GroupRow.Options.UseForeColor = True
        Me.gvInvoices.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.gvInvoices.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.gvInvoices.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.gvInvoices.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.gvInvoices.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.gvInvoices.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.gvInvoices.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.gvInvoices.Appearance.HideSelectionRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.gvInvoices.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(124, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.gvInvoices.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.gvInvoices.Appearance.HideSelectionRow.Options.UseBorderColor = True
        Me.gvInvoices.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.gvInvoices.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.gvInvoices.Appearance.HorzLine.BorderColor = System.Drawing.Color.FromArgb(CType(CType(124, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.gvInvoices.Appearance.HorzLine.Options.UseBackColor = True
        Me.gvInvoices.Appearance.HorzLine.Options.UseBorderColor = True
        Me.gvInvoices.Appearance.OddRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.gvInvoices.Appearance.OddRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.gvInvoices.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.gvInvoices.Appearance.OddRow.Options.UseBackColor = True
        Me.gvInvoices.Appearance.OddRow.Options.UseBorderColor = True
        Me.gvInvoices.Appearance.OddRow.Options.UseForeColor = True
        Me.gvInvoices.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvInvoices.Appearance.Preview.BorderColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvInvoices.Appearance.Preview.Font = New System.Drawing.Font("Verdana", 7.5!)
        Me.gvInvoices.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(124, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.gvInvoices.Appearance.Preview.Options.UseBackColor = True
        Me.gvInvoices.Appearance.Preview.Options.UseBorderColor = True
        Me.gvInvoices.Appearance.Preview.Options.UseFont = True
        Me.gvInvoices.Appearance.Preview.Options.UseForeColor = True
        Me.gvInvoices.Appearance.Row.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.gvInvoices.Appearance.Row.BorderColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.gvInvoices.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.gvInvoices.Appearance.Row.Options.UseBackColor = True
        Me.gvInvoices.Appearance.Row.Options.UseBorderColor = True
        Me.gvInvoices.Appearance.Row.Options.UseForeColor = True
        Me.gvInvoices.Appearance.RowSeparator.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.gvInvoices.Appearance.RowSeparator.BackColor2 = System.Drawing.Color.White
        Me.gvInvoices.Appearance.RowSeparator.Options.UseBackColor = True
        Me.gvInvoices.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.gvInvoices.Appearance.SelectedRow.ForeColor = System.Drawing.Color.Black
        Me.gvInvoices.Appearance.SelectedRow.Options.UseBackColor = True
        Me.gvInvoices.Appearance.SelectedRow.Options.UseForeColor = True
        Me.gvInvoices.Appearance.TopNewRow.BackColor = System.Drawing.Color.White
        Me.gvInvoices.Appearance.TopNewRow.Options.UseBackColor = True
        Me.gvInvoices.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.gvInvoices.Appearance.VertLine.Options.UseBackColor = True
        Me.gvInvoices.ChildGridLevelName = "Payments"
        Me.gvInvoices.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colInvoiceGUID, Me.colInvoiceID, Me.colInvoiceDate, Me.colClientGUID, Me.colGLReferenceToClientGUID, Me.colLocationID, Me.colInvoicePractitionerID, Me.colInvoiceTotal, Me.colInvoiceGSTTotal, Me.colInvoicePrinted, Me.colPaymentID3, Me.colPaymentDate1, Me.colPaymentAmount2, Me.colPaymentMethod1})
        Me.gvInvoices.CustomizationFormBounds = New System.Drawing.Rectangle(901, 606, 208, 189)
        Me.gvInvoices.DetailTabHeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Left
        Me.gvInvoices.GridControl = Me.grdTransactions
        Me.gvInvoices.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "InvoiceTotal", Nothing, "Invoice Total: {0:c2}"), New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "InvoiceGSTTotal", Nothing, "GST: {0:c2}")})
        Me.gvInvoices.Name = "gvInvoices"
        Me.gvInvoices.OptionsFind.AlwaysVisible = True
        Me.gvInvoices.OptionsFind.ShowCloseButton = False
        Me.gvInvoices.OptionsLayout.Columns.StoreAllOptions = True
        Me.gvInvoices.OptionsLayout.LayoutVersion = "3.7.8.16"
        Me.gvInvoices.OptionsLayout.StoreAllOptions = True
        Me.gvInvoices.OptionsPrint.ExpandAllGroups = False
        Me.gvInvoices.OptionsView.EnableAppearanceEvenRow = True
        Me.gvInvoices.OptionsView.EnableAppearanceOddRow = True
        Me.gvInvoices.OptionsView.ShowFooter = True
        '
        'colInvoiceGUID
        '
        Me.colInvoiceGUID.Caption = "InvoiceGUID"
        Me.colInvoiceGUID.FieldName = "InvoiceGUID"
        Me.colInvoiceGUID.Name = "colInvoiceGUID"
        Me.colInvoiceGUID.OptionsColumn.AllowEdit = False
        '
        'colInvoiceID
        '
        Me.colInvoiceID.AppearanceCell.Options.UseTextOptions = True
        Me.colInvoiceID.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colInvoiceID.AppearanceHeader.Options.UseTextOptions = True
        Me.colInvoiceID.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colInvoiceID.Caption = "Invoice ID"
        Me.colInvoiceID.ColumnEdit = Me.ddgvInvoiceToGLRecord
        Me.colInvoiceID.FieldName = "InvoiceID"
        Me.colInvoiceID.Name = "colInvoiceID"
        Me.colInvoiceID.Visible = True
        Me.colInvoiceID.VisibleIndex = 0
        '
        'colInvoiceDate
        '
        Me.colInvoiceDate.AppearanceCell.Options.UseTextOptions = True
        Me.colInvoiceDate.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colInvoiceDate.AppearanceHeader.Options.UseTextOptions = True
        Me.colInvoiceDate.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colInvoiceDate.Caption = "Invoice Date"
        Me.colInvoiceDate.FieldName = "InvoiceDate"
        Me.colInvoiceDate.Name = "colInvoiceDate"
        Me.colInvoiceDate.OptionsColumn.AllowEdit = False
        Me.colInvoiceDate.Visible = True
        Me.colInvoiceDate.VisibleIndex = 1
        '
        'colClientGUID
        '
        Me.colClientGUID.Caption = "Bill to"
        Me.colClientGUID.ColumnEdit = Me.ddClientNames
        Me.colClientGUID.FieldName = "ClientGUID"
        Me.colClientGUID.Name = "colClientGUID"
        Me.colClientGUID.OptionsColumn.AllowEdit = False
        Me.colClientGUID.Visible = True
        Me.colClientGUID.VisibleIndex = 2
        '
        'colGLReferenceToClientGUID
        '
        Me.colGLReferenceToClientGUID.Caption = "Client (if not = Bill to)"
        Me.colGLReferenceToClientGUID.FieldName = "Client"
        Me.colGLReferenceToClientGUID.Name = "colGLReferenceToClientGUID"
        Me.colGLReferenceToClientGUID.Visible = True
        Me.colGLReferenceToClientGUID.VisibleIndex = 3
        '
        'colLocationID
        '
        Me.colLocationID.Caption = "Location"
        Me.colLocationID.ColumnEdit = Me.ddLocations
        Me.colLocationID.FieldName = "LocationID"
        Me.colLocationID.Name = "colLocationID"
        Me.colLocationID.OptionsColumn.AllowEdit = False
        Me.colLocationID.Visible = True
        Me.colLocationID.VisibleIndex = 4
        '
        'colInvoicePractitionerID
        '
        Me.colInvoicePractitionerID.Caption = "Practitioner"
        Me.colInvoicePractitionerID.ColumnEdit = Me.ddPractitioners
        Me.colInvoicePractitionerID.FieldName = "InvoicePractitionerID"
        Me.colInvoicePractitionerID.Name = "colInvoicePractitionerID"
        Me.colInvoicePractitionerID.OptionsColumn.AllowEdit = False
        Me.colInvoicePractitionerID.Visible = True
        Me.colInvoicePractitionerID.VisibleIndex = 5
        '
        'colInvoiceTotal
        '
        Me.colInvoiceTotal.AppearanceCell.Options.UseTextOptions = True
        Me.colInvoiceTotal.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colInvoiceTotal.AppearanceHeader.Options.UseTextOptions = True
        Me.colInvoiceTotal.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colInvoiceTotal.Caption = "Invoice Total"
        Me.colInvoiceTotal.DisplayFormat.FormatString = "c"
        Me.colInvoiceTotal.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colInvoiceTotal.FieldName = "InvoiceTotal"
        Me.colInvoiceTotal.Name = "colInvoiceTotal"
        Me.colInvoiceTotal.OptionsColumn.AllowEdit = False
        Me.colInvoiceTotal.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "InvoiceTotal", "{0:c2}")})
        Me.colInvoiceTotal.Visible = True
        Me.colInvoiceTotal.VisibleIndex = 6
        '
        'colInvoiceGSTTotal
        '
        Me.colInvoiceGSTTotal.AppearanceCell.Options.UseTextOptions = True
        Me.colInvoiceGSTTotal.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colInvoiceGSTTotal.AppearanceHeader.Options.UseTextOptions = True
        Me.colInvoiceGSTTotal.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colInvoiceGSTTotal.Caption = "GST Total"
        Me.colInvoiceGSTTotal.DisplayFormat.FormatString = "c"
        Me.colInvoiceGSTTotal.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colInvoiceGSTTotal.FieldName = "InvoiceGSTTotal"
        Me.colInvoiceGSTTotal.Name = "colInvoiceGSTTotal"
        Me.colInvoiceGSTTotal.OptionsColumn.AllowEdit = False
        Me.colInvoiceGSTTotal.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "InvoiceGSTTotal", "{0:c2}")})
        Me.colInvoiceGSTTotal.Visible = True
        Me.colInvoiceGSTTotal.VisibleIndex = 7
        '
        'colInvoicePrinted
        '
        Me.colInvoicePrinted.Caption = "Printed"
        Me.colInvoicePrinted.ColumnEdit = Me.chkPrinted
        Me.colInvoicePrinted.FieldName = "InvoicePrinted"
        Me.colInvoicePrinted.Name = "colInvoicePrinted"
        Me.colInvoicePrinted.OptionsColumn.AllowEdit = False
        '
        'colPaymentID3
        '
        Me.colPaymentID3.AppearanceCell.Options.UseTextOptions = True
        Me.colPaymentID3.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPaymentID3.AppearanceHeader.Options.UseTextOptions = True
        Me.colPaymentID3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPaymentID3.Caption = "Payment ID"
        Me.colPaymentID3.FieldName = "PaymentID"
        Me.colPaymentID3.Name = "colPaymentID3"
        Me.colPaymentID3.OptionsColumn.AllowEdit = False
        Me.colPaymentID3.Visible = True
        Me.colPaymentID3.VisibleIndex = 8
        '
        'colPaymentDate1
        '
        Me.colPaymentDate1.AppearanceCell.Options.UseTextOptions = True
        Me.colPaymentDate1.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPaymentDate1.AppearanceHeader.Options.UseTextOptions = True
        Me.colPaymentDate1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPaymentDate1.Caption = "Payment Date"
        Me.colPaymentDate1.FieldName = "PaymentDate"
        Me.colPaymentDate1.Name = "colPaymentDate1"
        Me.colPaymentDate1.OptionsColumn.AllowEdit = False
        Me.colPaymentDate1.Visible = True
        Me.colPaymentDate1.VisibleIndex = 9
        '
        'colPaymentAmount2
        '
        Me.colPaymentAmount2.AppearanceCell.Options.UseTextOptions = True
        Me.colPaymentAmount2.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPaymentAmount2.AppearanceHeader.Options.UseTextOptions = True
        Me.colPaymentAmount2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPaymentAmount2.Caption = "Payment Amount"
        Me.colPaymentAmount2.DisplayFormat.FormatString = "c"
        Me.colPaymentAmount2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colPaymentAmount2.FieldName = "PaymentAmount"
        Me.colPaymentAmount2.Name = "colPaymentAmount2"
        Me.colPaymentAmount2.OptionsColumn.AllowEdit = False
        Me.colPaymentAmount2.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "PaymentAmount", "{0:c2}")})
        Me.colPaymentAmount2.Visible = True
        Me.colPaymentAmount2.VisibleIndex = 10
        '
        'colPaymentMethod1
        '
        Me.colPaymentMethod1.Caption = "Payment Method"
        Me.colPaymentMethod1.ColumnEdit = Me.ddPaymentTypes
        Me.colPaymentMethod1.FieldName = "PaymentMethod"
        Me.colPaymentMethod1.Name = "colPaymentMethod1"
        Me.colPaymentMethod1.OptionsColumn.AllowEdit = False
        Me.colPaymentMethod1.Visible = True
        Me.colPaymentMethod1.VisibleIndex = 11
        '
        'gvPayments
        '
        Me.gvPayments.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.gvPayments.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.gvPayments.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.gvPayments.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.gvPayments.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.gvPayments.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.gvPayments.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.gvPayments.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.gvPayments.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.gvPayments.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.gvPayments.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.gvPayments.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.gvPayments.Appearance.Empty.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.gvPayments.Appearance.Empty.BackColor2 = System.Drawing.Color.White
        Me.gvPayments.Appearance.Empty.Options.UseBackColor = True
        Me.gvPayments.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.gvPayments.Appearance.EvenRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.gvPayments.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.gvPayments.Appearance.EvenRow.Options.UseBackColor = True
        Me.gvPayments.Appearance.EvenRow.Options.UseBorderColor = True
        Me.gvPayments.Appearance.EvenRow.Options.UseForeColor = True
        Me.gvPayments.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.gvPayments.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.gvPayments.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.gvPayments.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.gvPayments.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.gvPayments.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.gvPayments.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.gvPayments.Appearance.FilterPanel.BackColor2 = System.Drawing.Color.White
        Me.gvPayments.Appearance.FilterPanel.ForeColor = System.Drawing.Color.Black
        Me.gvPayments.Appearance.FilterPanel.Options.UseBackColor = True
        Me.gvPayments.Appearance.FilterPanel.Options.UseForeColor = True
        Me.gvPayments.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.gvPayments.Appearance.FixedLine.Options.UseBackColor = True
        Me.gvPayments.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.gvPayments.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.gvPayments.Appearance.FocusedCell.Options.UseBackColor = True
        Me.gvPayments.Appearance.FocusedCell.Options.UseForeColor = True
        Me.gvPayments.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(129, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.gvPayments.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.gvPayments.Appearance.FocusedRow.Options.UseBackColor = True
        Me.gvPayments.Appearance.FocusedRow.Options.UseForeColor = True
        Me.gvPayments.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.gvPayments.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.gvPayments.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.gvPayments.Appearance.FooterPanel.Options.UseBackColor = True
        Me.gvPayments.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.gvPayments.Appearance.FooterPanel.Options.UseForeColor = True
        Me.gvPayments.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(188, Byte), Integer))
        Me.gvPayments.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(188, Byte), Integer))
        Me.gvPayments.Appearance.GroupButton.Options.UseBackColor = True
        Me.gvPayments.Appearance.GroupButton.Options.UseBorderColor = True
        Me.gvPayments.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.gvPayments.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.gvPayments.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.gvPayments.Appearance.GroupFooter.Options.UseBackColor = True
        Me.gvPayments.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.gvPayments.Appearance.GroupFooter.Options.UseForeColor = True
        Me.gvPayments.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.gvPayments.Appearance.GroupPanel.BackColor2 = System.Drawing.Color.White
        Me.gvPayments.Appearance.GroupPanel.ForeColor = System.Drawing.Color.Black
        Me.gvPayments.Appearance.GroupPanel.Options.UseBackColor = True
        Me.gvPayments.Appearance.GroupPanel.Options.UseForeColor = True
        Me.gvPayments.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.gvPayments.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.gvPayments.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.gvPayments.Appearance.GroupRow.Options.UseBackColor = True
        Me.gvPayments.Appearance.GroupRow.Options.UseBorderColor = True
        Me.gvPayments.Appearance.GroupRow.Options.UseForeColor = True
        Me.gvPayments.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.gvPayments.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.gvPayments.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.gvPayments.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.gvPayments.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.gvPayments.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.gvPayments.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(186, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.gvPayments.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(134, Byte), Integer))
        Me.gvPayments.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.gvPayments.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.gvPayments.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.gvPayments.Appearance.HorzLine.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.gvPayments.Appearance.HorzLine.Options.UseBackColor = True
        Me.gvPayments.Appearance.HorzLine.Options.UseBorderColor = True
        Me.gvPayments.Appearance.OddRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.gvPayments.Appearance.OddRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.gvPayments.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.gvPayments.Appearance.OddRow.Options.UseBackColor = True
        Me.gvPayments.Appearance.OddRow.Options.UseBorderColor = True
        Me.gvPayments.Appearance.OddRow.Options.UseForeColor = True
        Me.gvPayments.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.gvPayments.Appearance.Preview.Font = New System.Drawing.Font("Verdana", 7.5!)
        Me.gvPayments.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(134, Byte), Integer))
        Me.gvPayments.Appearance.Preview.Options.UseBackColor = True
        Me.gvPayments.Appearance.Preview.Options.UseFont = True
        Me.gvPayments.Appearance.Preview.Options.UseForeColor = True
        Me.gvPayments.Appearance.Row.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.gvPayments.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.gvPayments.Appearance.Row.Options.UseBackColor = True
        Me.gvPayments.Appearance.Row.Options.UseForeColor = True
        Me.gvPayments.Appearance.RowSeparator.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.gvPayments.Appearance.RowSeparator.BackColor2 = System.Drawing.Color.White
        Me.gvPayments.Appearance.RowSeparator.Options.UseBackColor = True
        Me.gvPayments.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.gvPayments.Appearance.SelectedRow.ForeColor = System.Drawing.Color.Black
        Me.gvPayments.Appearance.SelectedRow.Options.UseBackColor = True
        Me.gvPayments.Appearance.SelectedRow.Options.UseForeColor = True
        Me.gvPayments.Appearance.TopNewRow.BackColor = System.Drawing.Color.White
        Me.gvPayments.Appearance.TopNewRow.Options.UseBackColor = True
        Me.gvPayments.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.gvPayments.Appearance.VertLine.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.gvPayments.Appearance.VertLine.Options.UseBackColor = True
        Me.gvPayments.Appearance.VertLine.Options.UseBorderColor = True
        Me.gvPayments.ChildGridLevelName = "Invoices"
        Me.gvPayments.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colPaymentGUID1, Me.colClientGUID2, Me.colLocation1, Me.colPractitioner1, Me.colPaymentID1, Me.colPaymentAmount1, Me.colBanked, Me.colBankedDate, Me.colPaymentMethod, Me.colChequeNo, Me.colPaymentForGLGUID1, Me.colPaymentDate, Me.colPaymentGSTAmount})
        Me.gvPayments.CustomizationFormBounds = New System.Drawing.Rectangle(774, 522, 216, 178)
        Me.gvPayments.DetailTabHeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Left
        Me.gvPayments.GridControl = Me.grdTransactions
        Me.gvPayments.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "GLAmount", Nothing, "Payment Total: {0:c2}"), New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "GSTAmount", Nothing, "GST: {0:c2}")})
        Me.gvPayments.Name = "gvPayments"
        Me.gvPayments.OptionsFind.AlwaysVisible = True
        Me.gvPayments.OptionsFind.ShowCloseButton = False
        Me.gvPayments.OptionsLayout.Columns.StoreAllOptions = True
        Me.gvPayments.OptionsLayout.LayoutVersion = "3.7.8.2"
        Me.gvPayments.OptionsLayout.StoreAllOptions = True
        Me.gvPayments.OptionsView.EnableAppearanceEvenRow = True
        Me.gvPayments.OptionsView.EnableAppearanceOddRow = True
        Me.gvPayments.OptionsView.ShowFooter = True
        Me.gvPayments.ViewCaption = "Payments"
        '
        'colPaymentGUID1
        '
        Me.colPaymentGUID1.Caption = "PaymentGUID"
        Me.colPaymentGUID1.FieldName = "GLGUID"
        Me.colPaymentGUID1.Name = "colPaymentGUID1"
        Me.colPaymentGUID1.OptionsColumn.AllowEdit = False
        '
        'colClientGUID2
        '
        Me.colClientGUID2.Caption = "Bill to"
        Me.colClientGUID2.ColumnEdit = Me.ddClientNames
        Me.colClientGUID2.FieldName = "ClientGUID"
        Me.colClientGUID2.Name = "colClientGUID2"
        Me.colClientGUID2.OptionsColumn.AllowEdit = False
        Me.colClientGUID2.Visible = True
        Me.colClientGUID2.VisibleIndex = 1
        '
        'colLocation1
        '
        Me.colLocation1.Caption = "Location"
        Me.colLocation1.ColumnEdit = Me.ddLocations
        Me.colLocation1.FieldName = "GLLocationID"
        Me.colLocation1.Name = "colLocation1"
        Me.colLocation1.OptionsColumn.AllowEdit = False
        Me.colLocation1.Visible = True
        Me.colLocation1.VisibleIndex = 2
        Me.colLocation1.Width = 68
        '
        'colPractitioner1
        '
        Me.colPractitioner1.Caption = "Practitioner"
        Me.colPractitioner1.ColumnEdit = Me.ddPractitioners
        Me.colPractitioner1.FieldName = "GLPractitionerID"
        Me.colPractitioner1.Name = "colPractitioner1"
        Me.colPractitioner1.OptionsColumn.AllowEdit = False
        Me.colPractitioner1.Visible = True
        Me.colPractitioner1.VisibleIndex = 3
        Me.colPractitioner1.Width = 68
        '
        'colPaymentID1
        '
        Me.colPaymentID1.AppearanceCell.Options.UseTextOptions = True
        Me.colPaymentID1.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPaymentID1.AppearanceHeader.Options.UseTextOptions = True
        Me.colPaymentID1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPaymentID1.Caption = "Payment ID"
        Me.colPaymentID1.ColumnEdit = Me.ddgvPaymentToGLRecord
        Me.colPaymentID1.FieldName = "GLID"
        Me.colPaymentID1.Name = "colPaymentID1"
        Me.colPaymentID1.Visible = True
        Me.colPaymentID1.VisibleIndex = 0
        Me.colPaymentID1.Width = 68
        '
        'colPaymentAmount1
        '
        Me.colPaymentAmount1.AppearanceCell.Options.UseTextOptions = True
        Me.colPaymentAmount1.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPaymentAmount1.AppearanceHeader.Options.UseTextOptions = True
        Me.colPaymentAmount1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPaymentAmount1.Caption = "Payment Amount"
        Me.colPaymentAmount1.DisplayFormat.FormatString = "c"
        Me.colPaymentAmount1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colPaymentAmount1.FieldName = "GLAmount"
        Me.colPaymentAmount1.Name = "colPaymentAmount1"
        Me.colPaymentAmount1.OptionsColumn.AllowEdit = False
        Me.colPaymentAmount1.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "GLAmount", "{0:c2}")})
        Me.colPaymentAmount1.Visible = True
        Me.colPaymentAmount1.VisibleIndex = 9
        Me.colPaymentAmount1.Width = 68
        '
        'colBanked
        '
        Me.colBanked.AppearanceCell.Options.UseTextOptions = True
        Me.colBanked.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colBanked.AppearanceHeader.Options.UseTextOptions = True
        Me.colBanked.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colBanked.Caption = "Banked"
        Me.colBanked.FieldName = "GLPaymentBanked"
        Me.colBanked.Name = "colBanked"
        Me.colBanked.OptionsColumn.AllowEdit = False
        Me.colBanked.Visible = True
        Me.colBanked.VisibleIndex = 4
        Me.colBanked.Width = 68
        '
        'colBankedDate
        '
        Me.colBankedDate.AppearanceCell.Options.UseTextOptions = True
        Me.colBankedDate.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colBankedDate.AppearanceHeader.Options.UseTextOptions = True
        Me.colBankedDate.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colBankedDate.Caption = "Banked Date"
        Me.colBankedDate.FieldName = "GLPaymentBankedDate"
        Me.colBankedDate.Name = "colBankedDate"
        Me.colBankedDate.OptionsColumn.AllowEdit = False
        Me.colBankedDate.Visible = True
        Me.colBankedDate.VisibleIndex = 5
        Me.colBankedDate.Width = 68
        '
        'colPaymentMethod
        '
        Me.colPaymentMethod.Caption = "Payment Method"
        Me.colPaymentMethod.ColumnEdit = Me.ddPaymentTypes
        Me.colPaymentMethod.FieldName = "GLPaymentTypeGUID"
        Me.colPaymentMethod.Name = "colPaymentMethod"
        Me.colPaymentMethod.OptionsColumn.AllowEdit = False
        Me.colPaymentMethod.Visible = True
        Me.colPaymentMethod.VisibleIndex = 6
        Me.colPaymentMethod.Width = 68
        '
        'colChequeNo
        '
        Me.colChequeNo.AppearanceCell.Options.UseTextOptions = True
        Me.colChequeNo.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colChequeNo.AppearanceHeader.Options.UseTextOptions = True
        Me.colChequeNo.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colChequeNo.Caption = "Cheque No."
        Me.colChequeNo.FieldName = "ChequeNumber"
        Me.colChequeNo.Name = "colChequeNo"
        Me.colChequeNo.OptionsColumn.AllowEdit = False
        Me.colChequeNo.Visible = True
        Me.colChequeNo.VisibleIndex = 7
        Me.colChequeNo.Width = 68
        '
        'colPaymentForGLGUID1
        '
        Me.colPaymentForGLGUID1.Caption = "PaymentForGLGUID"
        Me.colPaymentForGLGUID1.FieldName = "GLPaymentForGLGUID"
        Me.colPaymentForGLGUID1.Name = "colPaymentForGLGUID1"
        Me.colPaymentForGLGUID1.OptionsColumn.AllowEdit = False
        '
        'colPaymentDate
        '
        Me.colPaymentDate.AppearanceCell.Options.UseTextOptions = True
        Me.colPaymentDate.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPaymentDate.AppearanceHeader.Options.UseTextOptions = True
        Me.colPaymentDate.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPaymentDate.Caption = "Payment Date"
        Me.colPaymentDate.FieldName = "GLTransactionDateTime"
        Me.colPaymentDate.Name = "colPaymentDate"
        Me.colPaymentDate.OptionsColumn.AllowEdit = False
        Me.colPaymentDate.Visible = True
        Me.colPaymentDate.VisibleIndex = 8
        Me.colPaymentDate.Width = 87
        '
        'colPaymentGSTAmount
        '
        Me.colPaymentGSTAmount.AppearanceCell.Options.UseTextOptions = True
        Me.colPaymentGSTAmount.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPaymentGSTAmount.AppearanceHeader.Options.UseTextOptions = True
        Me.colPaymentGSTAmount.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPaymentGSTAmount.Caption = "GST"
        Me.colPaymentGSTAmount.DisplayFormat.FormatString = "c"
        Me.colPaymentGSTAmount.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colPaymentGSTAmount.FieldName = "GSTAmount"
        Me.colPaymentGSTAmount.Name = "colPaymentGSTAmount"
        Me.colPaymentGSTAmount.OptionsColumn.AllowEdit = False
        Me.colPaymentGSTAmount.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "GSTAmount", "{0:c2}")})
        Me.colPaymentGSTAmount.Visible = True
        Me.colPaymentGSTAmount.VisibleIndex = 10
        Me.colPaymentGSTAmount.Width = 54
        '
        'gvInvoicePayments
        '
        Me.gvInvoicePayments.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.gvInvoicePayments.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.gvInvoicePayments.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.gvInvoicePayments.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.gvInvoicePayments.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.gvInvoicePayments.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.gvInvoicePayments.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.gvInvoicePayments.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.gvInvoicePayments.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.gvInvoicePayments.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.gvInvoicePayments.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.gvInvoicePayments.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.gvInvoicePayments.Appearance.Empty.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.gvInvoicePayments.Appearance.Empty.BackColor2 = System.Drawing.Color.White
        Me.gvInvoicePayments.Appearance.Empty.Options.UseBackColor = True
        Me.gvInvoicePayments.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.gvInvoicePayments.Appearance.EvenRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.gvInvoicePayments.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.gvInvoicePayments.Appearance.EvenRow.Options.UseBackColor = True
        Me.gvInvoicePayments.Appearance.EvenRow.Options.UseBorderColor = True
        Me.gvInvoicePayments.Appearance.EvenRow.Options.UseForeColor = True
        Me.gvInvoicePayments.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.gvInvoicePayments.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.gvInvoicePayments.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.gvInvoicePayments.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.gvInvoicePayments.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.gvInvoicePayments.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.gvInvoicePayments.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.gvInvoicePayments.Appearance.FilterPanel.BackColor2 = System.Drawing.Color.White
        Me.gvInvoicePayments.Appearance.FilterPanel.ForeColor = System.Drawing.Color.Black
        Me.gvInvoicePayments.Appearance.FilterPanel.Options.UseBackColor = True
        Me.gvInvoicePayments.Appearance.FilterPanel.Options.UseForeColor = True
        Me.gvInvoicePayments.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.gvInvoicePayments.Appearance.FixedLine.Options.UseBackColor = True
        Me.gvInvoicePayments.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.gvInvoicePayments.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.gvInvoicePayments.Appearance.FocusedCell.Options.UseBackColor = True
        Me.gvInvoicePayments.Appearance.FocusedCell.Options.UseForeColor = True
        Me.gvInvoicePayments.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(129, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.gvInvoicePayments.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.gvInvoicePayments.Appearance.FocusedRow.Options.UseBackColor = True
        Me.gvInvoicePayments.Appearance.FocusedRow.Options.UseForeColor = True
        Me.gvInvoicePayments.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.gvInvoicePayments.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.gvInvoicePayments.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.gvInvoicePayments.Appearance.FooterPanel.Options.UseBackColor = True
        Me.gvInvoicePayments.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.gvInvoicePayments.Appearance.FooterPanel.Options.UseForeColor = True
        Me.gvInvoicePayments.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(188, Byte), Integer))
        Me.gvInvoicePayments.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(188, Byte), Integer))
        Me.gvInvoicePayments.Appearance.GroupButton.Options.UseBackColor = True
        Me.gvInvoicePayments.Appearance.GroupButton.Options.UseBorderColor = True
        Me.gvInvoicePayments.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.gvInvoicePayments.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.gvInvoicePayments.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.gvInvoicePayments.Appearance.GroupFooter.Options.UseBackColor = True
        Me.gvInvoicePayments.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.gvInvoicePayments.Appearance.GroupFooter.Options.UseForeColor = True
        Me.gvInvoicePayments.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.gvInvoicePayments.Appearance.GroupPanel.BackColor2 = System.Drawing.Color.White
        Me.gvInvoicePayments.Appearance.GroupPanel.ForeColor = System.Drawing.Color.Black
        Me.gvInvoicePayments.Appearance.GroupPanel.Options.UseBackColor = True
        Me.gvInvoicePayments.Appearance.GroupPanel.Options.UseForeColor = True
        Me.gvInvoicePayments.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.gvInvoicePayments.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.gvInvoicePayments.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.gvInvoicePayments.Appearance.GroupRow.Options.UseBackColor = True
        Me.gvInvoicePayments.Appearance.GroupRow.Options.UseBorderColor = True
        Me.gvInvoicePayments.Appearance.GroupRow.Options.UseForeColor = True
        Me.gvInvoicePayments.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.gvInvoicePayments.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.gvInvoicePayments.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.gvInvoicePayments.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.gvInvoicePayments.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.gvInvoicePayments.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.gvInvoicePayments.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(186, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.gvInvoicePayments.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(134, Byte), Integer))
        Me.gvInvoicePayments.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.gvInvoicePayments.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.gvInvoicePayments.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.gvInvoicePayments.Appearance.HorzLine.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.gvInvoicePayments.Appearance.HorzLine.Options.UseBackColor = True
        Me.gvInvoicePayments.Appearance.HorzLine.Options.UseBorderColor = True
        Me.gvInvoicePayments.Appearance.OddRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.gvInvoicePayments.Appearance.OddRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.gvInvoicePayments.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.gvInvoicePayments.Appearance.OddRow.Options.UseBackColor = True
        Me.gvInvoicePayments.Appearance.OddRow.Options.UseBorderColor = True
        Me.gvInvoicePayments.Appearance.OddRow.Options.UseForeColor = True
        Me.gvInvoicePayments.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.gvInvoicePayments.Appearance.Preview.Font = New System.Drawing.Font("Verdana", 7.5!)
        Me.gvInvoicePayments.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(134, Byte), Integer))
        Me.gvInvoicePayments.Appearance.Preview.Options.UseBackColor = True
        Me.gvInvoicePayments.Appearance.Preview.Options.UseFont = True
        Me.gvInvoicePayments.Appearance.Preview.Options.UseForeColor = True
        Me.gvInvoicePayments.Appearance.Row.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.gvInvoicePayments.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.gvInvoicePayments.Appearance.Row.Options.UseBackColor = True
        Me.gvInvoicePayments.Appearance.Row.Options.UseForeColor = True
        Me.gvInvoicePayments.Appearance.RowSeparator.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.gvInvoicePayments.Appearance.RowSeparator.BackColor2 = System.Drawing.Color.White
        Me.gvInvoicePayments.Appearance.RowSeparator.Options.UseBackColor = True
        Me.gvInvoicePayments.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.gvInvoicePayments.Appearance.SelectedRow.ForeColor = System.Drawing.Color.Black
        Me.gvInvoicePayments.Appearance.SelectedRow.Options.UseBackColor = True
        Me.gvInvoicePayments.Appearance.SelectedRow.Options.UseForeColor = True
        Me.gvInvoicePayments.Appearance.TopNewRow.BackColor = System.Drawing.Color.White
        Me.gvInvoicePayments.Appearance.TopNewRow.Options.UseBackColor = True
        Me.gvInvoicePayments.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.gvInvoicePayments.Appearance.VertLine.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.gvInvoicePayments.Appearance.VertLine.Options.UseBackColor = True
        Me.gvInvoicePayments.Appearance.VertLine.Options.UseBorderColor = True
        Me.gvInvoicePayments.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colPaymentGUID, Me.colClientGUID1, Me.colLocationID1, Me.colPractitionerID, Me.colPaymentID, Me.colPaymentAmount, Me.colPaymentBanked, Me.colPaymentBankedDate, Me.colPaymentTypeGUID, Me.colChequeNumber, Me.colPaymentForGLGUID, Me.colPaymentGSTAmount1, Me.colPaymentInvoiceID, Me.colPaidOffInvoice})
        Me.gvInvoicePayments.CustomizationFormBounds = New System.Drawing.Rectangle(774, 522, 216, 178)
        Me.gvInvoicePayments.DetailTabHeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Left
        Me.gvInvoicePayments.GridControl = Me.grdTransactions
        Me.gvInvoicePayments.Name = "gvInvoicePayments"
        Me.gvInvoicePayments.OptionsCustomization.AllowGroup = False
        Me.gvInvoicePayments.OptionsFind.AlwaysVisible = True
        Me.gvInvoicePayments.OptionsFind.ShowCloseButton = False
        Me.gvInvoicePayments.OptionsLayout.LayoutVersion = "2.21.2.7"
        Me.gvInvoicePayments.OptionsLayout.StoreAllOptions = True
        Me.gvInvoicePayments.OptionsView.EnableAppearanceEvenRow = True
        Me.gvInvoicePayments.OptionsView.EnableAppearanceOddRow = True
        Me.gvInvoicePayments.OptionsView.ShowGroupPanel = False
        Me.gvInvoicePayments.ViewCaption = "Payments"
        '
        'colPaymentGUID
        '
        Me.colPaymentGUID.Caption = "PaymentGUID"
        Me.colPaymentGUID.FieldName = "GLGUID"
        Me.colPaymentGUID.Name = "colPaymentGUID"
        Me.colPaymentGUID.OptionsColumn.AllowEdit = False
        '
        'colClientGUID1
        '
        Me.colClientGUID1.Caption = "Bill To"
        Me.colClientGUID1.ColumnEdit = Me.ddClientNames
        Me.colClientGUID1.FieldName = "ClientGUID"
        Me.colClientGUID1.Name = "colClientGUID1"
        Me.colClientGUID1.OptionsColumn.AllowEdit = False
        Me.colClientGUID1.Visible = True
        Me.colClientGUID1.VisibleIndex = 1
        '
        'colLocationID1
        '
        Me.colLocationID1.Caption = "Location"
        Me.colLocationID1.ColumnEdit = Me.ddLocations
        Me.colLocationID1.FieldName = "GLLocationID"
        Me.colLocationID1.Name = "colLocationID1"
        Me.colLocationID1.OptionsColumn.AllowEdit = False
        Me.colLocationID1.Visible = True
        Me.colLocationID1.VisibleIndex = 2
        '
        'colPractitionerID
        '
        Me.colPractitionerID.Caption = "Practitioner"
        Me.colPractitionerID.ColumnEdit = Me.ddPractitioners
        Me.colPractitionerID.FieldName = "GLPractitionerID"
        Me.colPractitionerID.Name = "colPractitionerID"
        Me.colPractitionerID.OptionsColumn.AllowEdit = False
        Me.colPractitionerID.Visible = True
        Me.colPractitionerID.VisibleIndex = 3
        '
        'colPaymentID
        '
        Me.colPaymentID.AppearanceCell.Options.UseTextOptions = True
        Me.colPaymentID.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPaymentID.AppearanceHeader.Options.UseTextOptions = True
        Me.colPaymentID.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPaymentID.Caption = "Payment ID"
        Me.colPaymentID.ColumnEdit = Me.ddgvInvoicePaymentsLinkToPayment
        Me.colPaymentID.FieldName = "GLID"
        Me.colPaymentID.Name = "colPaymentID"
        Me.colPaymentID.Visible = True
        Me.colPaymentID.VisibleIndex = 0
        '
        'colPaymentAmount
        '
        Me.colPaymentAmount.AppearanceCell.Options.UseTextOptions = True
        Me.colPaymentAmount.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPaymentAmount.AppearanceHeader.Options.UseTextOptions = True
        Me.colPaymentAmount.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPaymentAmount.Caption = "Payment (Total Amount)"
        Me.colPaymentAmount.DisplayFormat.FormatString = "c"
        Me.colPaymentAmount.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colPaymentAmount.FieldName = "PaymentTotal"
        Me.colPaymentAmount.Name = "colPaymentAmount"
        Me.colPaymentAmount.OptionsColumn.AllowEdit = False
        Me.colPaymentAmount.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "PaymentTotal", "{0:c2}")})
        Me.colPaymentAmount.ToolTip = "The Total Amount paid - This can consist of payments to several Invoices"
        Me.colPaymentAmount.Visible = True
        Me.colPaymentAmount.VisibleIndex = 8
        '
        'colPaymentBanked
        '
        Me.colPaymentBanked.AppearanceCell.Options.UseTextOptions = True
        Me.colPaymentBanked.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPaymentBanked.AppearanceHeader.Options.UseTextOptions = True
        Me.colPaymentBanked.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPaymentBanked.Caption = "Banked"
        Me.colPaymentBanked.FieldName = "GLPaymentBanked"
        Me.colPaymentBanked.Name = "colPaymentBanked"
        Me.colPaymentBanked.OptionsColumn.AllowEdit = False
        Me.colPaymentBanked.Visible = True
        Me.colPaymentBanked.VisibleIndex = 4
        '
        'colPaymentBankedDate
        '
        Me.colPaymentBankedDate.AppearanceCell.Options.UseTextOptions = True
        Me.colPaymentBankedDate.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPaymentBankedDate.AppearanceHeader.Options.UseTextOptions = True
        Me.colPaymentBankedDate.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPaymentBankedDate.Caption = "Banked Date"
        Me.colPaymentBankedDate.FieldName = "GLPaymentBankedDate"
        Me.colPaymentBankedDate.Name = "colPaymentBankedDate"
        Me.colPaymentBankedDate.OptionsColumn.AllowEdit = False
        Me.colPaymentBankedDate.Visible = True
        Me.colPaymentBankedDate.VisibleIndex = 5
        '
        'colPaymentTypeGUID
        '
        Me.colPaymentTypeGUID.Caption = "Payment Method"
        Me.colPaymentTypeGUID.ColumnEdit = Me.ddPaymentTypes
        Me.colPaymentTypeGUID.FieldName = "GLPaymentTypeGUID"
        Me.colPaymentTypeGUID.Name = "colPaymentTypeGUID"
        Me.colPaymentTypeGUID.OptionsColumn.AllowEdit = False
        Me.colPaymentTypeGUID.Visible = True
        Me.colPaymentTypeGUID.VisibleIndex = 6
        '
        'colChequeNumber
        '
        Me.colChequeNumber.AppearanceCell.Options.UseTextOptions = True
        Me.colChequeNumber.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colChequeNumber.AppearanceHeader.Options.UseTextOptions = True
        Me.colChequeNumber.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colChequeNumber.Caption = "Cheque No."
        Me.colChequeNumber.FieldName = "ChequeNumber"
        Me.colChequeNumber.Name = "colChequeNumber"
        Me.colChequeNumber.OptionsColumn.AllowEdit = False
        Me.colChequeNumber.Visible = True
        Me.colChequeNumber.VisibleIndex = 7
        '
        'colPaymentForGLGUID
        '
        Me.colPaymentForGLGUID.Caption = "PaymentForGLGUID"
        Me.colPaymentForGLGUID.FieldName = "GLPaymentForGLGUID"
        Me.colPaymentForGLGUID.Name = "colPaymentForGLGUID"
        Me.colPaymentForGLGUID.OptionsColumn.AllowEdit = False
        '
        'colPaymentGSTAmount1
        '
        Me.colPaymentGSTAmount1.AppearanceCell.Options.UseTextOptions = True
        Me.colPaymentGSTAmount1.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPaymentGSTAmount1.AppearanceHeader.Options.UseTextOptions = True
        Me.colPaymentGSTAmount1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPaymentGSTAmount1.Caption = "GST (in this Payment)"
        Me.colPaymentGSTAmount1.DisplayFormat.FormatString = "c"
        Me.colPaymentGSTAmount1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colPaymentGSTAmount1.FieldName = "GSTPaidOffInvoice"
        Me.colPaymentGSTAmount1.Name = "colPaymentGSTAmount1"
        Me.colPaymentGSTAmount1.OptionsColumn.AllowEdit = False
        Me.colPaymentGSTAmount1.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "GSTPaidOffInvoice", "{0:c2}")})
        Me.colPaymentGSTAmount1.ToolTip = "The GST Amount paid on the Selected Invoice"
        Me.colPaymentGSTAmount1.Visible = True
        Me.colPaymentGSTAmount1.VisibleIndex = 10
        '
        'colPaymentInvoiceID
        '
        Me.colPaymentInvoiceID.AppearanceCell.Options.UseTextOptions = True
        Me.colPaymentInvoiceID.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPaymentInvoiceID.AppearanceHeader.Options.UseTextOptions = True
        Me.colPaymentInvoiceID.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPaymentInvoiceID.Caption = "Invoice ID"
        Me.colPaymentInvoiceID.ColumnEdit = Me.ddgvInvoicePaymentsLinkToInvoice
        Me.colPaymentInvoiceID.FieldName = "InvoiceID"
        Me.colPaymentInvoiceID.Name = "colPaymentInvoiceID"
        Me.colPaymentInvoiceID.Visible = True
        Me.colPaymentInvoiceID.VisibleIndex = 11
        '
        'colPaidOffInvoice
        '
        Me.colPaidOffInvoice.AppearanceCell.Options.UseTextOptions = True
        Me.colPaidOffInvoice.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPaidOffInvoice.AppearanceHeader.Options.UseTextOptions = True
        Me.colPaidOffInvoice.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPaidOffInvoice.Caption = "Payment (this Invoice)"
        Me.colPaidOffInvoice.DisplayFormat.FormatString = "c"
        Me.colPaidOffInvoice.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colPaidOffInvoice.FieldName = "PaidOffInvoice"
        Me.colPaidOffInvoice.Name = "colPaidOffInvoice"
        Me.colPaidOffInvoice.OptionsColumn.AllowEdit = False
        Me.colPaidOffInvoice.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "PaidOffInvoice", "{0:c2}")})
        Me.colPaidOffInvoice.ToolTip = "The Amount paid off the selected Invoice"
        Me.colPaidOffInvoice.Visible = True
        Me.colPaidOffInvoice.VisibleIndex = 9
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.chkAutoFilter)
        Me.LayoutControl1.Controls.Add(Me.btnSwitchView)
        Me.LayoutControl1.Controls.Add(Me.btnRestoreDefaultLayout)
        Me.LayoutControl1.Controls.Add(Me.btnCollapse)
        Me.LayoutControl1.Controls.Add(Me.btnExpand)
        Me.LayoutControl1.Controls.Add(Me.rbTransactionDate)
        Me.LayoutControl1.Controls.Add(Me.btnClose)
        Me.LayoutControl1.Controls.Add(Me.btnPrintPreview)
        Me.LayoutControl1.Controls.Add(Me.btnPrint)
        Me.LayoutControl1.Controls.Add(Me.btnGroupbyWeek)
        Me.LayoutControl1.Controls.Add(Me.btnClearGrouping)
        Me.LayoutControl1.Controls.Add(Me.dteFrom)
        Me.LayoutControl1.Controls.Add(Me.dteTo)
        Me.LayoutControl1.Controls.Add(Me.grdTransactions)
        Me.LayoutControl1.Controls.Add(Me.btnLoad)
        Me.LayoutControl1.Controls.Add(Me.btnExcel)
        Me.LayoutControl1.Controls.Add(Me.btnGroupByDate)
        Me.LayoutControl1.Controls.Add(Me.btnGroupByYear)
        Me.LayoutControl1.Controls.Add(Me.btnGroupByMonth)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem11})
        Me.LayoutControl1.LayoutVersion = "2.21"
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(1022, 597)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'chkAutoFilter
        '
        Me.chkAutoFilter.Location = New System.Drawing.Point(852, 195)
        Me.chkAutoFilter.Name = "chkAutoFilter"
        Me.chkAutoFilter.Properties.Caption = "Show/Hide Autofilter Row"
        Me.chkAutoFilter.Size = New System.Drawing.Size(158, 19)
        Me.chkAutoFilter.StyleController = Me.LayoutControl1
        Me.chkAutoFilter.TabIndex = 23
        '
        'btnSwitchView
        '
        Me.btnSwitchView.Location = New System.Drawing.Point(12, 195)
        Me.btnSwitchView.Name = "btnSwitchView"
        Me.btnSwitchView.Size = New System.Drawing.Size(836, 22)
        Me.btnSwitchView.StyleController = Me.LayoutControl1
        Me.btnSwitchView.TabIndex = 22
        Me.btnSwitchView.Text = "Click here to just show Payments for these Invoices"
        '
        'btnRestoreDefaultLayout
        '
        Me.btnRestoreDefaultLayout.Location = New System.Drawing.Point(811, 148)
        Me.btnRestoreDefaultLayout.Name = "btnRestoreDefaultLayout"
        Me.btnRestoreDefaultLayout.Size = New System.Drawing.Size(187, 31)
        Me.btnRestoreDefaultLayout.StyleController = Me.LayoutControl1
        Me.btnRestoreDefaultLayout.TabIndex = 21
        Me.btnRestoreDefaultLayout.Text = "Restore Default Layout"
        '
        'btnCollapse
        '
        Me.btnCollapse.Image = My.Resources.Resources.up_16
        Me.btnCollapse.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnCollapse.Location = New System.Drawing.Point(676, 78)
        Me.btnCollapse.Name = "btnCollapse"
        Me.btnCollapse.Size = New System.Drawing.Size(72, 22)
        Me.btnCollapse.StyleController = Me.LayoutControl1
        ToolTipTitleItem1.Appearance.Image = My.Resources.Resources.up_16
        ToolTipTitleItem1.Appearance.Options.UseImage = True
        ToolTipTitleItem1.Image = My.Resources.Resources.up_16
        ToolTipTitleItem1.Text = "Collapse all Records"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Collapses the grid to show only the top level records"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.btnCollapse.SuperTip = SuperToolTip1
        Me.btnCollapse.TabIndex = 20
        '
        'btnExpand
        '
        Me.btnExpand.Image = My.Resources.Resources.down_16
        Me.btnExpand.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnExpand.Location = New System.Drawing.Point(752, 78)
        Me.btnExpand.Name = "btnExpand"
        Me.btnExpand.Size = New System.Drawing.Size(72, 22)
        Me.btnExpand.StyleController = Me.LayoutControl1
        ToolTipTitleItem2.Appearance.Image = My.Resources.Resources.down_16
        ToolTipTitleItem2.Appearance.Options.UseImage = True
        ToolTipTitleItem2.Image = My.Resources.Resources.down_16
        ToolTipTitleItem2.Text = "Expand all Records"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Expands the grid to show all child records"
        SuperToolTip2.Items.Add(ToolTipTitleItem2)
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.btnExpand.SuperTip = SuperToolTip2
        Me.btnExpand.TabIndex = 19
        '
        'rbTransactionDate
        '
        Me.rbTransactionDate.EditValue = 0
        Me.rbTransactionDate.Location = New System.Drawing.Point(237, 43)
        Me.rbTransactionDate.Name = "rbTransactionDate"
        Me.rbTransactionDate.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(0, "Invoices"), New DevExpress.XtraEditors.Controls.RadioGroupItem(1, "Payments"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(2, Short), "Both")})
        Me.rbTransactionDate.Size = New System.Drawing.Size(132, 57)
        Me.rbTransactionDate.StyleController = Me.LayoutControl1
        Me.rbTransactionDate.TabIndex = 18
        '
        'btnClose
        '
        Me.btnClose.Image = My.Resources.Resources.close_16
        Me.btnClose.Location = New System.Drawing.Point(828, 78)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(170, 22)
        Me.btnClose.StyleController = Me.LayoutControl1
        Me.btnClose.TabIndex = 17
        Me.btnClose.Text = "Close"
        '
        'btnPrintPreview
        '
        Me.btnPrintPreview.Image = My.Resources.Resources.preview_16
        Me.btnPrintPreview.Location = New System.Drawing.Point(786, 43)
        Me.btnPrintPreview.Name = "btnPrintPreview"
        Me.btnPrintPreview.Size = New System.Drawing.Size(107, 31)
        Me.btnPrintPreview.StyleController = Me.LayoutControl1
        Me.btnPrintPreview.TabIndex = 16
        Me.btnPrintPreview.Text = "Preview"
        Me.btnPrintPreview.ToolTip = "Print Preview"
        '
        'btnPrint
        '
        Me.btnPrint.Image = My.Resources.Resources.printer_16
        Me.btnPrint.Location = New System.Drawing.Point(897, 43)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(101, 31)
        Me.btnPrint.StyleController = Me.LayoutControl1
        Me.btnPrint.TabIndex = 15
        Me.btnPrint.Text = "Print"
        Me.btnPrint.ToolTip = "Print"
        '
        'btnGroupbyWeek
        '
        Me.btnGroupbyWeek.Location = New System.Drawing.Point(402, 94)
        Me.btnGroupbyWeek.Name = "btnGroupbyWeek"
        Me.btnGroupbyWeek.Size = New System.Drawing.Size(87, 22)
        Me.btnGroupbyWeek.StyleController = Me.LayoutControl1
        Me.btnGroupbyWeek.TabIndex = 14
        Me.btnGroupbyWeek.Text = "Group by Week"
        '
        'btnClearGrouping
        '
        Me.btnClearGrouping.Location = New System.Drawing.Point(585, 148)
        Me.btnClearGrouping.Name = "btnClearGrouping"
        Me.btnClearGrouping.Size = New System.Drawing.Size(222, 31)
        Me.btnClearGrouping.StyleController = Me.LayoutControl1
        Me.btnClearGrouping.TabIndex = 10
        Me.btnClearGrouping.Text = "Clear Grouping"
        '
        'dteFrom
        '
        Me.dteFrom.EditValue = Nothing
        Me.dteFrom.Location = New System.Drawing.Point(414, 43)
        Me.dteFrom.Name = "dteFrom"
        Me.dteFrom.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dteFrom.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dteFrom.Size = New System.Drawing.Size(129, 20)
        Me.dteFrom.StyleController = Me.LayoutControl1
        Me.dteFrom.TabIndex = 7
        '
        'dteTo
        '
        Me.dteTo.EditValue = Nothing
        Me.dteTo.Location = New System.Drawing.Point(414, 78)
        Me.dteTo.Name = "dteTo"
        Me.dteTo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dteTo.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dteTo.Size = New System.Drawing.Size(129, 20)
        Me.dteTo.StyleController = Me.LayoutControl1
        Me.dteTo.TabIndex = 6
        '
        'btnLoad
        '
        Me.btnLoad.Image = My.Resources.Resources.next_16
        Me.btnLoad.Location = New System.Drawing.Point(547, 43)
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.Size = New System.Drawing.Size(112, 31)
        Me.btnLoad.StyleController = Me.LayoutControl1
        Me.btnLoad.TabIndex = 5
        Me.btnLoad.Text = "Go"
        '
        'btnExcel
        '
        Me.btnExcel.Image = My.Resources.Resources.excel16
        Me.btnExcel.Location = New System.Drawing.Point(676, 43)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(106, 31)
        Me.btnExcel.StyleController = Me.LayoutControl1
        Me.btnExcel.TabIndex = 8
        Me.btnExcel.Text = "Excel"
        '
        'btnGroupByDate
        '
        Me.btnGroupByDate.Location = New System.Drawing.Point(24, 148)
        Me.btnGroupByDate.Name = "btnGroupByDate"
        Me.btnGroupByDate.Size = New System.Drawing.Size(171, 31)
        Me.btnGroupByDate.StyleController = Me.LayoutControl1
        Me.btnGroupByDate.TabIndex = 11
        Me.btnGroupByDate.Text = "Group by Date"
        '
        'btnGroupByYear
        '
        Me.btnGroupByYear.Location = New System.Drawing.Point(378, 148)
        Me.btnGroupByYear.Name = "btnGroupByYear"
        Me.btnGroupByYear.Size = New System.Drawing.Size(203, 31)
        Me.btnGroupByYear.StyleController = Me.LayoutControl1
        Me.btnGroupByYear.TabIndex = 12
        Me.btnGroupByYear.Text = "Group by Year"
        '
        'btnGroupByMonth
        '
        Me.btnGroupByMonth.Location = New System.Drawing.Point(199, 148)
        Me.btnGroupByMonth.Name = "btnGroupByMonth"
        Me.btnGroupByMonth.Size = New System.Drawing.Size(175, 31)
        Me.btnGroupByMonth.StyleController = Me.LayoutControl1
        Me.btnGroupByMonth.TabIndex = 9
        Me.btnGroupByMonth.Text = "Group by Month"
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.btnGroupbyWeek
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(392, 0)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(98, 35)
        Me.LayoutControlItem11.Text = "LayoutControlItem11"
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextToControlDistance = 0
        Me.LayoutControlItem11.TextVisible = False
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.lcgGroupingOptions, Me.LayoutControlGroup3, Me.lciSwitchView, Me.LayoutControlItem10})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(1022, 597)
        Me.LayoutControlGroup1.Text = "Root"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.grdTransactions
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 209)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(1002, 368)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'lcgGroupingOptions
        '
        Me.lcgGroupingOptions.CustomizationFormText = "Grouping"
        Me.lcgGroupingOptions.ExpandButtonVisible = True
        Me.lcgGroupingOptions.ExpandOnDoubleClick = True
        Me.lcgGroupingOptions.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem8, Me.LayoutControlItem6, Me.LayoutControlItem9, Me.LayoutControlItem7, Me.LayoutControlItem17})
        Me.lcgGroupingOptions.Location = New System.Drawing.Point(0, 104)
        Me.lcgGroupingOptions.Name = "lcgGroupingOptions"
        Me.lcgGroupingOptions.OptionsItemText.TextToControlDistance = 5
        Me.lcgGroupingOptions.Size = New System.Drawing.Size(1002, 79)
        Me.lcgGroupingOptions.Text = "Grouping"
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.btnGroupByDate
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem8.MaxSize = New System.Drawing.Size(0, 35)
        Me.LayoutControlItem8.MinSize = New System.Drawing.Size(92, 35)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(175, 35)
        Me.LayoutControlItem8.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem8.Text = "LayoutControlItem8"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.btnGroupByMonth
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(175, 0)
        Me.LayoutControlItem6.MaxSize = New System.Drawing.Size(0, 35)
        Me.LayoutControlItem6.MinSize = New System.Drawing.Size(101, 35)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(179, 35)
        Me.LayoutControlItem6.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem6.Text = "LayoutControlItem6"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.btnGroupByYear
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem9"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(354, 0)
        Me.LayoutControlItem9.MaxSize = New System.Drawing.Size(0, 35)
        Me.LayoutControlItem9.MinSize = New System.Drawing.Size(93, 35)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(207, 35)
        Me.LayoutControlItem9.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem9.Text = "LayoutControlItem9"
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextToControlDistance = 0
        Me.LayoutControlItem9.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.btnClearGrouping
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(561, 0)
        Me.LayoutControlItem7.MaxSize = New System.Drawing.Size(0, 35)
        Me.LayoutControlItem7.MinSize = New System.Drawing.Size(95, 35)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(226, 35)
        Me.LayoutControlItem7.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem7.Text = "LayoutControlItem7"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.btnRestoreDefaultLayout
        Me.LayoutControlItem17.CustomizationFormText = "LayoutControlItem17"
        Me.LayoutControlItem17.Location = New System.Drawing.Point(787, 0)
        Me.LayoutControlItem17.MaxSize = New System.Drawing.Size(0, 39)
        Me.LayoutControlItem17.MinSize = New System.Drawing.Size(127, 27)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(191, 35)
        Me.LayoutControlItem17.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem17.Text = "LayoutControlItem17"
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem17.TextToControlDistance = 0
        Me.LayoutControlItem17.TextVisible = False
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.CustomizationFormText = "Transaction Report"
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.SimpleLabelItem1, Me.LayoutControlItem4, Me.LayoutControlItem2, Me.EmptySpaceItem1, Me.LayoutControlItem5, Me.LayoutControlItem12, Me.LayoutControlItem13, Me.LayoutControlItem14, Me.EmptySpaceItem2, Me.LayoutControlItem3, Me.LayoutControlItem15, Me.lcibtnExpand, Me.lcibtnCollapse})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(1002, 104)
        Me.LayoutControlGroup3.Text = "Transaction Report"
        '
        'SimpleLabelItem1
        '
        Me.SimpleLabelItem1.AllowHotTrack = False
        Me.SimpleLabelItem1.AppearanceItemCaption.Options.UseTextOptions = True
        Me.SimpleLabelItem1.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.SimpleLabelItem1.CustomizationFormText = "Transaction Report: Select the dates you wish to view and click 'Get Transactions" & _
            "'"
        Me.SimpleLabelItem1.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem1.Name = "SimpleLabelItem1"
        Me.SimpleLabelItem1.Size = New System.Drawing.Size(213, 61)
        Me.SimpleLabelItem1.Text = "Transaction Report: Select the dates you wish to view and click 'Go'"
        Me.SimpleLabelItem1.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem1.TextSize = New System.Drawing.Size(50, 20)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.dteFrom
        Me.LayoutControlItem4.CustomizationFormText = "From..."
        Me.LayoutControlItem4.Location = New System.Drawing.Point(349, 0)
        Me.LayoutControlItem4.MinSize = New System.Drawing.Size(102, 31)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(174, 35)
        Me.LayoutControlItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem4.Text = "From..."
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(36, 13)
        Me.LayoutControlItem4.TextToControlDistance = 5
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.btnLoad
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(523, 0)
        Me.LayoutControlItem2.MinSize = New System.Drawing.Size(56, 35)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(116, 35)
        Me.LayoutControlItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem2.Text = "Load data"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(639, 0)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(13, 35)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.btnExcel
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(652, 0)
        Me.LayoutControlItem5.MinSize = New System.Drawing.Size(39, 35)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(110, 35)
        Me.LayoutControlItem5.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.btnPrint
        Me.LayoutControlItem12.CustomizationFormText = "LayoutControlItem12"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(873, 0)
        Me.LayoutControlItem12.MinSize = New System.Drawing.Size(56, 26)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(105, 35)
        Me.LayoutControlItem12.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem12.Text = "LayoutControlItem12"
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextToControlDistance = 0
        Me.LayoutControlItem12.TextVisible = False
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.btnPrintPreview
        Me.LayoutControlItem13.CustomizationFormText = "LayoutControlItem13"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(762, 0)
        Me.LayoutControlItem13.MinSize = New System.Drawing.Size(72, 26)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(111, 35)
        Me.LayoutControlItem13.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem13.Text = "LayoutControlItem13"
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem13.TextToControlDistance = 0
        Me.LayoutControlItem13.TextVisible = False
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.btnClose
        Me.LayoutControlItem14.CustomizationFormText = "LayoutControlItem14"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(804, 35)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(174, 26)
        Me.LayoutControlItem14.Text = "LayoutControlItem14"
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextToControlDistance = 0
        Me.LayoutControlItem14.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(523, 35)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(129, 26)
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.dteTo
        Me.LayoutControlItem3.CustomizationFormText = "To..."
        Me.LayoutControlItem3.Location = New System.Drawing.Point(349, 35)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(174, 26)
        Me.LayoutControlItem3.Text = "To..."
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(36, 13)
        Me.LayoutControlItem3.TextToControlDistance = 5
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.rbTransactionDate
        Me.LayoutControlItem15.CustomizationFormText = "LayoutControlItem15"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(213, 0)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(136, 61)
        Me.LayoutControlItem15.Text = "LayoutControlItem15"
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextToControlDistance = 0
        Me.LayoutControlItem15.TextVisible = False
        '
        'lcibtnExpand
        '
        Me.lcibtnExpand.Control = Me.btnExpand
        Me.lcibtnExpand.CustomizationFormText = "LayoutControlItem10"
        Me.lcibtnExpand.Location = New System.Drawing.Point(728, 35)
        Me.lcibtnExpand.Name = "lcibtnExpand"
        Me.lcibtnExpand.Size = New System.Drawing.Size(76, 26)
        Me.lcibtnExpand.Text = "lcibtnExpand"
        Me.lcibtnExpand.TextSize = New System.Drawing.Size(0, 0)
        Me.lcibtnExpand.TextToControlDistance = 0
        Me.lcibtnExpand.TextVisible = False
        '
        'lcibtnCollapse
        '
        Me.lcibtnCollapse.Control = Me.btnCollapse
        Me.lcibtnCollapse.CustomizationFormText = "LayoutControlItem16"
        Me.lcibtnCollapse.Location = New System.Drawing.Point(652, 35)
        Me.lcibtnCollapse.Name = "lcibtnCollapse"
        Me.lcibtnCollapse.Size = New System.Drawing.Size(76, 26)
        Me.lcibtnCollapse.Text = "lcibtnCollapse"
        Me.lcibtnCollapse.TextSize = New System.Drawing.Size(0, 0)
        Me.lcibtnCollapse.TextToControlDistance = 0
        Me.lcibtnCollapse.TextVisible = False
        '
        'lciSwitchView
        '
        Me.lciSwitchView.Control = Me.btnSwitchView
        Me.lciSwitchView.CustomizationFormText = "LayoutControlItem18"
        Me.lciSwitchView.Location = New System.Drawing.Point(0, 183)
        Me.lciSwitchView.Name = "lciSwitchView"
        Me.lciSwitchView.Size = New System.Drawing.Size(840, 26)
        Me.lciSwitchView.Text = "lciSwitchView"
        Me.lciSwitchView.TextSize = New System.Drawing.Size(0, 0)
        Me.lciSwitchView.TextToControlDistance = 0
        Me.lciSwitchView.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.chkAutoFilter
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(840, 183)
        Me.LayoutControlItem10.MaxSize = New System.Drawing.Size(162, 26)
        Me.LayoutControlItem10.MinSize = New System.Drawing.Size(162, 26)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(162, 26)
        Me.LayoutControlItem10.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem10.Text = "LayoutControlItem10"
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextToControlDistance = 0
        Me.LayoutControlItem10.TextVisible = False
        '
        'TransactionReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1022, 597)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "TransactionReport"
        Me.Text = "Transaction Report"
        CType(Me.gvPaymentInvoices, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddClientNames, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddLocations, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddPractitioners, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddgvPaymentInvoicesLinkToInvoice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddgvPaymentInvoicesLinkToPayment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdTransactions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvExtendedTransactionList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.glnkTransactionID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddPaymentTypes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddgvInvoiceToGLRecord, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddgvInvoicePaymentsLinkToInvoice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddgvInvoicePaymentsLinkToPayment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddgvPaymentToGLRecord, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkPrinted, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvInvoices, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvPayments, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvInvoicePayments, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.chkAutoFilter.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rbTransactionDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteFrom.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteFrom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteTo.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteTo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lcgGroupingOptions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lcibtnExpand, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lcibtnCollapse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lciSwitchView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
