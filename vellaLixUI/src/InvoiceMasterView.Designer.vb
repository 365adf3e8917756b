<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InvoiceMasterView
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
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
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim EditorButtonImageOptions1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InvoiceMasterView))
        Dim StyleFormatCondition1 As DevExpress.XtraGrid.StyleFormatCondition = New DevExpress.XtraGrid.StyleFormatCondition()
        Dim StyleFormatCondition2 As DevExpress.XtraGrid.StyleFormatCondition = New DevExpress.XtraGrid.StyleFormatCondition()
        Me.colGLTransactionTypeID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ddTransactionType = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.colGLPaidByClientEntryTypeID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.InvoiceMasterLayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.grdThirdPartyInvoices = New DevExpress.XtraGrid.GridControl()
        Me.gvThirdPartyInvoices = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colTPGLGUID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTPGLID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.InvoiceIDHyperLinkEdit = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit()
        Me.colTPName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ddLCClient = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.colTPInvoiceStatus = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTPInvoiceDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTPClientGUID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gvLinkedClients = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colLCClientGUID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colGoToClient = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.btnNewPayment = New DevExpress.XtraEditors.SimpleButton()
        Me.OustandingBalanceLabel = New DevExpress.XtraEditors.LabelControl()
        Me.btnNewInvoice = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.grdTransactions = New DevExpress.XtraGrid.GridControl()
        Me.GeneralLedgerBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.gvTransactions = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colGLGUID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colClientGUID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ddClient = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.colLinkedTransaction = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ddLinkedItems = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.colGLTransactionDateTime = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemDateEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.colGLID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colGLReferenceToClientGUID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colGLAmount = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colInvoicePrinted = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SplitterItem1 = New DevExpress.XtraLayout.SplitterItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.grdThirdPartyInvoicesLayoutGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.grdThirdPartyInvoicesLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.ddTransactionType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InvoiceMasterLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.InvoiceMasterLayoutControl.SuspendLayout()
        CType(Me.grdThirdPartyInvoices, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvThirdPartyInvoices, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InvoiceIDHyperLinkEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddLCClient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvLinkedClients, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdTransactions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeneralLedgerBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvTransactions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddClient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddLinkedItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit1.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitterItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdThirdPartyInvoicesLayoutGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdThirdPartyInvoicesLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'colGLTransactionTypeID
        '
        Me.colGLTransactionTypeID.Caption = "Type"
        Me.colGLTransactionTypeID.ColumnEdit = Me.ddTransactionType
        Me.colGLTransactionTypeID.FieldName = "GLTransactionTypeID"
        Me.colGLTransactionTypeID.MinWidth = 32
        Me.colGLTransactionTypeID.Name = "colGLTransactionTypeID"
        Me.colGLTransactionTypeID.Visible = True
        Me.colGLTransactionTypeID.VisibleIndex = 1
        Me.colGLTransactionTypeID.Width = 37
        '
        'ddTransactionType
        '
        Me.ddTransactionType.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddTransactionType.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ID", "Name3", 20, DevExpress.Utils.FormatType.Numeric, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("TType", "Name4")})
        Me.ddTransactionType.DisplayMember = "TType"
        Me.ddTransactionType.Name = "ddTransactionType"
        Me.ddTransactionType.NullText = ""
        Me.ddTransactionType.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
        Me.ddTransactionType.ShowFooter = False
        Me.ddTransactionType.ShowHeader = False
        Me.ddTransactionType.ValueMember = "ID"
        '
        'colGLPaidByClientEntryTypeID
        '
        Me.colGLPaidByClientEntryTypeID.Caption = "PaidByClientEntryTypeID"
        Me.colGLPaidByClientEntryTypeID.FieldName = "GLPaidByClientEntryTypeID"
        Me.colGLPaidByClientEntryTypeID.Name = "colGLPaidByClientEntryTypeID"
        '
        'RepositoryItemTextEdit1
        '
        Me.RepositoryItemTextEdit1.AutoHeight = False
        Me.RepositoryItemTextEdit1.DisplayFormat.FormatString = "c"
        Me.RepositoryItemTextEdit1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
        '
        'InvoiceMasterLayoutControl
        '
        Me.InvoiceMasterLayoutControl.Controls.Add(Me.grdThirdPartyInvoices)
        Me.InvoiceMasterLayoutControl.Controls.Add(Me.LabelControl3)
        Me.InvoiceMasterLayoutControl.Controls.Add(Me.LabelControl2)
        Me.InvoiceMasterLayoutControl.Controls.Add(Me.PanelControl1)
        Me.InvoiceMasterLayoutControl.Controls.Add(Me.btnNewPayment)
        Me.InvoiceMasterLayoutControl.Controls.Add(Me.OustandingBalanceLabel)
        Me.InvoiceMasterLayoutControl.Controls.Add(Me.btnNewInvoice)
        Me.InvoiceMasterLayoutControl.Controls.Add(Me.LabelControl1)
        Me.InvoiceMasterLayoutControl.Controls.Add(Me.grdTransactions)
        Me.InvoiceMasterLayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.InvoiceMasterLayoutControl.LayoutVersion = "2.21"
        Me.InvoiceMasterLayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.InvoiceMasterLayoutControl.Name = "InvoiceMasterLayoutControl"
        Me.InvoiceMasterLayoutControl.Root = Me.LayoutControlGroup1
        Me.InvoiceMasterLayoutControl.Size = New System.Drawing.Size(675, 431)
        Me.InvoiceMasterLayoutControl.TabIndex = 0
        Me.InvoiceMasterLayoutControl.Text = "LayoutControl1"
        '
        'grdThirdPartyInvoices
        '
        Me.grdThirdPartyInvoices.Location = New System.Drawing.Point(16, 260)
        Me.grdThirdPartyInvoices.MainView = Me.gvThirdPartyInvoices
        Me.grdThirdPartyInvoices.Name = "grdThirdPartyInvoices"
        Me.grdThirdPartyInvoices.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.InvoiceIDHyperLinkEdit, Me.ddLCClient})
        Me.grdThirdPartyInvoices.Size = New System.Drawing.Size(238, 155)
        Me.grdThirdPartyInvoices.TabIndex = 10
        Me.grdThirdPartyInvoices.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvThirdPartyInvoices, Me.gvLinkedClients})
        '
        'gvThirdPartyInvoices
        '
        Me.gvThirdPartyInvoices.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colTPGLGUID, Me.colTPGLID, Me.colTPName, Me.colTPInvoiceStatus, Me.colTPInvoiceDate, Me.colTPClientGUID})
        Me.gvThirdPartyInvoices.GridControl = Me.grdThirdPartyInvoices
        Me.gvThirdPartyInvoices.Name = "gvThirdPartyInvoices"
        Me.gvThirdPartyInvoices.OptionsCustomization.AllowGroup = False
        Me.gvThirdPartyInvoices.OptionsMenu.EnableColumnMenu = False
        Me.gvThirdPartyInvoices.OptionsMenu.EnableFooterMenu = False
        Me.gvThirdPartyInvoices.OptionsMenu.EnableGroupPanelMenu = False
        Me.gvThirdPartyInvoices.OptionsView.ShowGroupPanel = False
        '
        'colTPGLGUID
        '
        Me.colTPGLGUID.Caption = "GridColumn1"
        Me.colTPGLGUID.FieldName = "GLGUID"
        Me.colTPGLGUID.Name = "colTPGLGUID"
        '
        'colTPGLID
        '
        Me.colTPGLID.AppearanceCell.Options.UseTextOptions = True
        Me.colTPGLID.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTPGLID.AppearanceHeader.Options.UseTextOptions = True
        Me.colTPGLID.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTPGLID.Caption = "InvoiceID"
        Me.colTPGLID.ColumnEdit = Me.InvoiceIDHyperLinkEdit
        Me.colTPGLID.FieldName = "GLID"
        Me.colTPGLID.Name = "colTPGLID"
        Me.colTPGLID.Visible = True
        Me.colTPGLID.VisibleIndex = 1
        '
        'InvoiceIDHyperLinkEdit
        '
        Me.InvoiceIDHyperLinkEdit.AutoHeight = False
        Me.InvoiceIDHyperLinkEdit.Name = "InvoiceIDHyperLinkEdit"
        Me.InvoiceIDHyperLinkEdit.NullText = "Go to Client..."
        Me.InvoiceIDHyperLinkEdit.SingleClick = True
        '
        'colTPName
        '
        Me.colTPName.Caption = "Third Party"
        Me.colTPName.ColumnEdit = Me.ddLCClient
        Me.colTPName.FieldName = "ThirdPartyGUID"
        Me.colTPName.Name = "colTPName"
        Me.colTPName.OptionsColumn.AllowEdit = False
        Me.colTPName.Visible = True
        Me.colTPName.VisibleIndex = 2
        '
        'ddLCClient
        '
        Me.ddLCClient.AutoHeight = False
        Me.ddLCClient.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), EditorButtonImageOptions1, "", Nothing, Nothing, True)})
        Me.ddLCClient.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ClientGUID", "ClientGUID", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ClientFirstLastName", "ClientName")})
        Me.ddLCClient.Name = "ddLCClient"
        '
        'colTPInvoiceStatus
        '
        Me.colTPInvoiceStatus.Caption = "Status"
        Me.colTPInvoiceStatus.FieldName = "InvoiceStatus"
        Me.colTPInvoiceStatus.Name = "colTPInvoiceStatus"
        '
        'colTPInvoiceDate
        '
        Me.colTPInvoiceDate.AppearanceCell.Options.UseTextOptions = True
        Me.colTPInvoiceDate.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTPInvoiceDate.AppearanceHeader.Options.UseTextOptions = True
        Me.colTPInvoiceDate.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTPInvoiceDate.Caption = "Date"
        Me.colTPInvoiceDate.DisplayFormat.FormatString = "d"
        Me.colTPInvoiceDate.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colTPInvoiceDate.FieldName = "InvoiceDate"
        Me.colTPInvoiceDate.Name = "colTPInvoiceDate"
        Me.colTPInvoiceDate.OptionsColumn.AllowEdit = False
        Me.colTPInvoiceDate.Visible = True
        Me.colTPInvoiceDate.VisibleIndex = 0
        '
        'colTPClientGUID
        '
        Me.colTPClientGUID.Caption = "ClientGUID"
        Me.colTPClientGUID.FieldName = "InvoiceItemReferencedClientGUID"
        Me.colTPClientGUID.Name = "colTPClientGUID"
        '
        'gvLinkedClients
        '
        Me.gvLinkedClients.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colLCClientGUID, Me.colGoToClient})
        Me.gvLinkedClients.GridControl = Me.grdThirdPartyInvoices
        Me.gvLinkedClients.Name = "gvLinkedClients"
        '
        'colLCClientGUID
        '
        Me.colLCClientGUID.Caption = "Client"
        Me.colLCClientGUID.ColumnEdit = Me.ddLCClient
        Me.colLCClientGUID.FieldName = "InvoiceItemReferencedClientGUID"
        Me.colLCClientGUID.Name = "colLCClientGUID"
        Me.colLCClientGUID.Visible = True
        Me.colLCClientGUID.VisibleIndex = 0
        '
        'colGoToClient
        '
        Me.colGoToClient.AppearanceCell.Options.UseTextOptions = True
        Me.colGoToClient.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colGoToClient.ColumnEdit = Me.InvoiceIDHyperLinkEdit
        Me.colGoToClient.Name = "colGoToClient"
        Me.colGoToClient.Visible = True
        Me.colGoToClient.VisibleIndex = 1
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelControl3.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl3.Location = New System.Drawing.Point(139, 181)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(119, 24)
        Me.LabelControl3.StyleController = Me.InvoiceMasterLayoutControl
        Me.LabelControl3.TabIndex = 9
        Me.LabelControl3.Text = "Payment"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelControl2.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl2.Location = New System.Drawing.Point(12, 181)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(123, 24)
        Me.LabelControl2.StyleController = Me.InvoiceMasterLayoutControl
        Me.LabelControl2.TabIndex = 8
        Me.LabelControl2.Text = "Invoice"
        '
        'PanelControl1
        '
        Me.PanelControl1.ContentImage = CType(resources.GetObject("PanelControl1.ContentImage"), System.Drawing.Image)
        Me.PanelControl1.Location = New System.Drawing.Point(267, 12)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(396, 407)
        Me.PanelControl1.TabIndex = 5
        '
        'btnNewPayment
        '
        Me.btnNewPayment.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNewPayment.Image = My.Resources.Resources.payment_add_16
        Me.btnNewPayment.Location = New System.Drawing.Point(133, 12)
        Me.btnNewPayment.Name = "btnNewPayment"
        Me.btnNewPayment.Size = New System.Drawing.Size(125, 31)
        Me.btnNewPayment.StyleController = Me.InvoiceMasterLayoutControl
        Me.btnNewPayment.TabIndex = 0
        Me.btnNewPayment.Text = "New Payment"
        '
        'OustandingBalanceLabel
        '
        Me.OustandingBalanceLabel.Appearance.BackColor = System.Drawing.Color.Green
        Me.OustandingBalanceLabel.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.OustandingBalanceLabel.Appearance.ForeColor = System.Drawing.Color.White
        Me.OustandingBalanceLabel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.OustandingBalanceLabel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.OustandingBalanceLabel.Location = New System.Drawing.Point(139, 209)
        Me.OustandingBalanceLabel.Name = "OustandingBalanceLabel"
        Me.OustandingBalanceLabel.Size = New System.Drawing.Size(119, 24)
        Me.OustandingBalanceLabel.StyleController = Me.InvoiceMasterLayoutControl
        Me.OustandingBalanceLabel.TabIndex = 6
        Me.OustandingBalanceLabel.Text = "0.00"
        '
        'btnNewInvoice
        '
        Me.btnNewInvoice.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNewInvoice.Image = My.Resources.Resources.taxes_add_16
        Me.btnNewInvoice.Location = New System.Drawing.Point(12, 12)
        Me.btnNewInvoice.Name = "btnNewInvoice"
        Me.btnNewInvoice.Size = New System.Drawing.Size(117, 31)
        Me.btnNewInvoice.StyleController = Me.InvoiceMasterLayoutControl
        Me.btnNewInvoice.TabIndex = 0
        Me.btnNewInvoice.Text = "New Invoice"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelControl1.Location = New System.Drawing.Point(12, 209)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(123, 24)
        Me.LabelControl1.StyleController = Me.InvoiceMasterLayoutControl
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Balance:"
        '
        'grdTransactions
        '
        Me.grdTransactions.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.grdTransactions.DataSource = Me.GeneralLedgerBindingSource
        Me.grdTransactions.Location = New System.Drawing.Point(11, 46)
        Me.grdTransactions.MainView = Me.gvTransactions
        Me.grdTransactions.Name = "grdTransactions"
        Me.grdTransactions.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemTextEdit1, Me.RepositoryItemDateEdit1, Me.ddTransactionType, Me.ddLinkedItems, Me.ddClient})
        Me.grdTransactions.Size = New System.Drawing.Size(248, 132)
        Me.grdTransactions.TabIndex = 4
        Me.grdTransactions.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvTransactions})
        '
        'gvTransactions
        '
        Me.gvTransactions.Appearance.Empty.BackColor = System.Drawing.Color.Transparent
        Me.gvTransactions.Appearance.Empty.Options.UseBackColor = True
        Me.gvTransactions.Appearance.FocusedRow.BackColor = System.Drawing.Color.Transparent
        Me.gvTransactions.Appearance.FocusedRow.BorderColor = System.Drawing.Color.Black
        Me.gvTransactions.Appearance.FocusedRow.Font = New System.Drawing.Font("Tahoma", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.gvTransactions.Appearance.FocusedRow.ForeColor = System.Drawing.Color.Black
        Me.gvTransactions.Appearance.FocusedRow.Options.UseBackColor = True
        Me.gvTransactions.Appearance.FocusedRow.Options.UseBorderColor = True
        Me.gvTransactions.Appearance.FocusedRow.Options.UseFont = True
        Me.gvTransactions.Appearance.FocusedRow.Options.UseForeColor = True
        Me.gvTransactions.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.gvTransactions.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.Blue
        Me.gvTransactions.Appearance.FooterPanel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.gvTransactions.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvTransactions.Appearance.FooterPanel.Options.UseBackColor = True
        Me.gvTransactions.Appearance.FooterPanel.Options.UseFont = True
        Me.gvTransactions.Appearance.FooterPanel.Options.UseTextOptions = True
        Me.gvTransactions.Appearance.FooterPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.gvTransactions.Appearance.FooterPanel.TextOptions.Trimming = DevExpress.Utils.Trimming.None
        Me.gvTransactions.Appearance.SelectedRow.BorderColor = System.Drawing.Color.Black
        Me.gvTransactions.Appearance.SelectedRow.Options.UseBorderColor = True
        Me.gvTransactions.ColumnPanelRowHeight = 85
        Me.gvTransactions.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colGLGUID, Me.colClientGUID, Me.colLinkedTransaction, Me.colGLTransactionTypeID, Me.colGLTransactionDateTime, Me.colGLID, Me.colGLReferenceToClientGUID, Me.colGLAmount, Me.colGLPaidByClientEntryTypeID, Me.colInvoicePrinted})
        StyleFormatCondition1.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        StyleFormatCondition1.Appearance.Options.UseBackColor = True
        StyleFormatCondition1.ApplyToRow = True
        StyleFormatCondition1.Column = Me.colGLTransactionTypeID
        StyleFormatCondition1.Condition = DevExpress.XtraGrid.FormatConditionEnum.Equal
        StyleFormatCondition1.Value1 = New Decimal(New Integer() {2, 0, 0, 0})
        StyleFormatCondition2.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        StyleFormatCondition2.Appearance.Options.UseBackColor = True
        StyleFormatCondition2.ApplyToRow = True
        StyleFormatCondition2.Column = Me.colGLTransactionTypeID
        StyleFormatCondition2.Condition = DevExpress.XtraGrid.FormatConditionEnum.Equal
        StyleFormatCondition2.Value1 = New Decimal(New Integer() {1, 0, 0, 0})
        Me.gvTransactions.FormatConditions.AddRange(New DevExpress.XtraGrid.StyleFormatCondition() {StyleFormatCondition1, StyleFormatCondition2})
        Me.gvTransactions.GridControl = Me.grdTransactions
        Me.gvTransactions.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.Hidden
        Me.gvTransactions.GroupFormat = ""
        Me.gvTransactions.Name = "gvTransactions"
        Me.gvTransactions.OptionsBehavior.Editable = False
        Me.gvTransactions.OptionsCustomization.AllowGroup = False
        Me.gvTransactions.OptionsDetail.AllowZoomDetail = False
        Me.gvTransactions.OptionsDetail.EnableMasterViewMode = False
        Me.gvTransactions.OptionsDetail.ShowDetailTabs = False
        Me.gvTransactions.OptionsFind.AlwaysVisible = True
        Me.gvTransactions.OptionsFind.ShowCloseButton = False
        Me.gvTransactions.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvTransactions.OptionsSelection.MultiSelect = True
        Me.gvTransactions.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        Me.gvTransactions.OptionsView.ShowDetailButtons = False
        Me.gvTransactions.OptionsView.ShowGroupPanel = False
        '
        'colGLGUID
        '
        Me.colGLGUID.Caption = "GLGUID"
        Me.colGLGUID.FieldName = "GLGUID"
        Me.colGLGUID.Name = "colGLGUID"
        '
        'colClientGUID
        '
        Me.colClientGUID.Caption = "Client"
        Me.colClientGUID.ColumnEdit = Me.ddClient
        Me.colClientGUID.FieldName = "ClientGUID"
        Me.colClientGUID.Name = "colClientGUID"
        '
        'ddClient
        '
        Me.ddClient.AutoHeight = False
        Me.ddClient.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ClientGUID", "Name1", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ClientFirstLastName", "Name2")})
        Me.ddClient.DisplayMember = "ClientFirstLastName"
        Me.ddClient.Name = "ddClient"
        Me.ddClient.NullText = "* Multiple *"
        Me.ddClient.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
        Me.ddClient.ValueMember = "ClientGUID"
        '
        'colLinkedTransaction
        '
        Me.colLinkedTransaction.Caption = "Linked"
        Me.colLinkedTransaction.ColumnEdit = Me.ddLinkedItems
        Me.colLinkedTransaction.FieldName = "LinkedTransaction"
        Me.colLinkedTransaction.Name = "colLinkedTransaction"
        Me.colLinkedTransaction.Visible = True
        Me.colLinkedTransaction.VisibleIndex = 0
        Me.colLinkedTransaction.Width = 20
        '
        'ddLinkedItems
        '
        Me.ddLinkedItems.AutoHeight = False
        Me.ddLinkedItems.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddLinkedItems.GlyphAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ddLinkedItems.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("NotLinked", 0, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Linked", 1, 0)})
        Me.ddLinkedItems.Name = "ddLinkedItems"
        Me.ddLinkedItems.SmallImages = Me.ImageCollection1
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        '
        'colGLTransactionDateTime
        '
        Me.colGLTransactionDateTime.Caption = "Date"
        Me.colGLTransactionDateTime.ColumnEdit = Me.RepositoryItemDateEdit1
        Me.colGLTransactionDateTime.FieldName = "GLTransactionDateTime"
        Me.colGLTransactionDateTime.MinWidth = 55
        Me.colGLTransactionDateTime.Name = "colGLTransactionDateTime"
        Me.colGLTransactionDateTime.Visible = True
        Me.colGLTransactionDateTime.VisibleIndex = 2
        Me.colGLTransactionDateTime.Width = 64
        '
        'RepositoryItemDateEdit1
        '
        Me.RepositoryItemDateEdit1.AutoHeight = False
        Me.RepositoryItemDateEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemDateEdit1.Name = "RepositoryItemDateEdit1"
        Me.RepositoryItemDateEdit1.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        '
        'colGLID
        '
        Me.colGLID.Caption = "ID"
        Me.colGLID.FieldName = "GLID"
        Me.colGLID.MinWidth = 40
        Me.colGLID.Name = "colGLID"
        Me.colGLID.Visible = True
        Me.colGLID.VisibleIndex = 3
        Me.colGLID.Width = 46
        '
        'colGLReferenceToClientGUID
        '
        Me.colGLReferenceToClientGUID.Caption = "Client"
        Me.colGLReferenceToClientGUID.ColumnEdit = Me.ddClient
        Me.colGLReferenceToClientGUID.CustomizationCaption = "Referenced Client"
        Me.colGLReferenceToClientGUID.FieldName = "GLReferenceToClientGUID"
        Me.colGLReferenceToClientGUID.Name = "colGLReferenceToClientGUID"
        Me.colGLReferenceToClientGUID.Visible = True
        Me.colGLReferenceToClientGUID.VisibleIndex = 4
        '
        'colGLAmount
        '
        Me.colGLAmount.Caption = "Amount"
        Me.colGLAmount.ColumnEdit = Me.RepositoryItemTextEdit1
        Me.colGLAmount.DisplayFormat.FormatString = "c"
        Me.colGLAmount.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colGLAmount.FieldName = "GLAmount"
        Me.colGLAmount.MinWidth = 40
        Me.colGLAmount.Name = "colGLAmount"
        Me.colGLAmount.Visible = True
        Me.colGLAmount.VisibleIndex = 5
        Me.colGLAmount.Width = 47
        '
        'colInvoicePrinted
        '
        Me.colInvoicePrinted.Caption = "Printed"
        Me.colInvoicePrinted.FieldName = "InvoicePrinted"
        Me.colInvoicePrinted.Name = "colInvoicePrinted"
        Me.colInvoicePrinted.Visible = True
        Me.colInvoicePrinted.VisibleIndex = 6
        Me.colInvoicePrinted.Width = 25
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.SplitterItem1, Me.LayoutControlGroup2, Me.grdThirdPartyInvoicesLayoutGroup})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(675, 431)
        Me.LayoutControlGroup1.Text = "Root"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.AllowHide = False
        Me.LayoutControlItem2.Control = Me.PanelControl1
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(255, 0)
        Me.LayoutControlItem2.MinSize = New System.Drawing.Size(110, 400)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(400, 411)
        Me.LayoutControlItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'SplitterItem1
        '
        Me.SplitterItem1.AllowHide = False
        Me.SplitterItem1.AllowHotTrack = True
        Me.SplitterItem1.CustomizationFormText = "SplitterItem1"
        Me.SplitterItem1.Location = New System.Drawing.Point(250, 0)
        Me.SplitterItem1.Name = "SplitterItem1"
        Me.SplitterItem1.ShowInCustomizationForm = False
        Me.SplitterItem1.Size = New System.Drawing.Size(5, 411)
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "LayoutControlGroup2"
        Me.LayoutControlGroup2.GroupBordersVisible = False
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem7, Me.LayoutControlItem6, Me.LayoutControlItem1, Me.LayoutControlItem8, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlItem3})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(250, 225)
        Me.LayoutControlGroup2.Text = "LayoutControlGroup2"
        Me.LayoutControlGroup2.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.btnNewPayment
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(121, 0)
        Me.LayoutControlItem7.MaxSize = New System.Drawing.Size(0, 35)
        Me.LayoutControlItem7.MinSize = New System.Drawing.Size(109, 35)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(129, 35)
        Me.LayoutControlItem7.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem7.Text = "LayoutControlItem7"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.AllowHide = False
        Me.LayoutControlItem6.Control = Me.btnNewInvoice
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem6.MaxSize = New System.Drawing.Size(0, 35)
        Me.LayoutControlItem6.MinSize = New System.Drawing.Size(102, 35)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(121, 35)
        Me.LayoutControlItem6.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem6.Text = "LayoutControlItem6"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.AllowHide = False
        Me.LayoutControlItem1.Control = Me.grdTransactions
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 35)
        Me.LayoutControlItem1.MinSize = New System.Drawing.Size(111, 31)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(250, 134)
        Me.LayoutControlItem1.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.LabelControl2
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 169)
        Me.LayoutControlItem8.MaxSize = New System.Drawing.Size(0, 28)
        Me.LayoutControlItem8.MinSize = New System.Drawing.Size(46, 28)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(127, 28)
        Me.LayoutControlItem8.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem8.Text = "LayoutControlItem8"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.LabelControl1
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 197)
        Me.LayoutControlItem4.MaxSize = New System.Drawing.Size(0, 28)
        Me.LayoutControlItem4.MinSize = New System.Drawing.Size(58, 28)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.ShowInCustomizationForm = False
        Me.LayoutControlItem4.Size = New System.Drawing.Size(127, 28)
        Me.LayoutControlItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.AllowHide = False
        Me.LayoutControlItem5.Control = Me.OustandingBalanceLabel
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(127, 197)
        Me.LayoutControlItem5.MinSize = New System.Drawing.Size(21, 24)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(123, 28)
        Me.LayoutControlItem5.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.AllowHide = False
        Me.LayoutControlItem3.Control = Me.LabelControl3
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(127, 169)
        Me.LayoutControlItem3.MinSize = New System.Drawing.Size(88, 24)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(123, 28)
        Me.LayoutControlItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'grdThirdPartyInvoicesLayoutGroup
        '
        Me.grdThirdPartyInvoicesLayoutGroup.CustomizationFormText = "Third Party Invoices that reference this Client"
        Me.grdThirdPartyInvoicesLayoutGroup.ExpandButtonLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.grdThirdPartyInvoicesLayoutGroup.ExpandButtonMode = DevExpress.Utils.Controls.ExpandButtonMode.Inverted
        Me.grdThirdPartyInvoicesLayoutGroup.ExpandButtonVisible = True
        Me.grdThirdPartyInvoicesLayoutGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.grdThirdPartyInvoicesLayoutControlItem})
        Me.grdThirdPartyInvoicesLayoutGroup.Location = New System.Drawing.Point(0, 225)
        Me.grdThirdPartyInvoicesLayoutGroup.Name = "grdThirdPartyInvoicesLayoutGroup"
        Me.grdThirdPartyInvoicesLayoutGroup.OptionsItemText.TextToControlDistance = 5
        Me.grdThirdPartyInvoicesLayoutGroup.Padding = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.grdThirdPartyInvoicesLayoutGroup.Size = New System.Drawing.Size(250, 186)
        Me.grdThirdPartyInvoicesLayoutGroup.Text = "Third Party Invoices that reference this Client"
        '
        'grdThirdPartyInvoicesLayoutControlItem
        '
        Me.grdThirdPartyInvoicesLayoutControlItem.Control = Me.grdThirdPartyInvoices
        Me.grdThirdPartyInvoicesLayoutControlItem.CustomizationFormText = "Third Party Invoices that reference this Client"
        Me.grdThirdPartyInvoicesLayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.grdThirdPartyInvoicesLayoutControlItem.Name = "grdThirdPartyInvoicesLayoutControlItem"
        Me.grdThirdPartyInvoicesLayoutControlItem.Size = New System.Drawing.Size(242, 159)
        Me.grdThirdPartyInvoicesLayoutControlItem.Text = "grdThirdPartyInvoicesLayoutControlItem"
        Me.grdThirdPartyInvoicesLayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.grdThirdPartyInvoicesLayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.grdThirdPartyInvoicesLayoutControlItem.TextToControlDistance = 0
        Me.grdThirdPartyInvoicesLayoutControlItem.TextVisible = False
        '
        'InvoiceMasterView
        '
        Me.Controls.Add(Me.InvoiceMasterLayoutControl)
        Me.Name = "InvoiceMasterView"
        Me.Size = New System.Drawing.Size(675, 431)
        CType(Me.ddTransactionType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InvoiceMasterLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.InvoiceMasterLayoutControl.ResumeLayout(False)
        CType(Me.grdThirdPartyInvoices, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvThirdPartyInvoices, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InvoiceIDHyperLinkEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddLCClient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvLinkedClients, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdTransactions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeneralLedgerBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvTransactions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddClient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddLinkedItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit1.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitterItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdThirdPartyInvoicesLayoutGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdThirdPartyInvoicesLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents InvoiceMasterLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents grdTransactions As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvTransactions As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents btnNewPayment As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnNewInvoice As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemDateEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents OustandingBalanceLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SplitterItem1 As DevExpress.XtraLayout.SplitterItem
    Private WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ddTransactionType As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents GeneralLedgerBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents colGLGUID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colClientGUID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colGLTransactionTypeID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colGLTransactionDateTime As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colGLID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colGLAmount As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colGLPaidByClientEntryTypeID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents colInvoicePrinted As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdThirdPartyInvoices As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvThirdPartyInvoices As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colTPGLGUID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTPGLID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents InvoiceIDHyperLinkEdit As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Friend WithEvents colTPName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTPInvoiceStatus As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdThirdPartyInvoicesLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents colTPInvoiceDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTPClientGUID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents grdThirdPartyInvoicesLayoutGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents colLinkedTransaction As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ddLinkedItems As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents ddClient As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents colGLReferenceToClientGUID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ddLCClient As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents gvLinkedClients As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colLCClientGUID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colGoToClient As DevExpress.XtraGrid.Columns.GridColumn

End Class
