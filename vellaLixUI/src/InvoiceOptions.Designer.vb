<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InvoiceOptions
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InvoiceOptions))
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
        Me.ceAutoClose3rdPartyInvoices = New DevExpress.XtraEditors.CheckEdit
        Me.txtMYOBDepositAccNo = New DevExpress.XtraEditors.TextEdit
        Me.chkMultipleClientsPerThirdPartyInvoice = New DevExpress.XtraEditors.CheckEdit
        Me.btnInvoiceTemplateLocation = New DevExpress.XtraEditors.ButtonEdit
        Me.chkInvoicePrintedConfirmation = New DevExpress.XtraEditors.CheckEdit
        Me.ddThirdPartyInvoice = New DevExpress.XtraEditors.ComboBoxEdit
        Me.ddStandardInvoice = New DevExpress.XtraEditors.ComboBoxEdit
        Me.ddLocation = New DevExpress.XtraEditors.LookUpEdit
        Me.chkAllowInvoicePriceEditing = New DevExpress.XtraEditors.CheckEdit
        Me.chkUseDiffInvNosPerLocation = New DevExpress.XtraEditors.CheckEdit
        Me.rgrpPaymentPaperSize = New DevExpress.XtraEditors.RadioGroup
        Me.chkAutoGeneratePayment = New DevExpress.XtraEditors.CheckEdit
        Me.btnChangePaymentNo = New DevExpress.XtraEditors.SimpleButton
        Me.txtPracticeLogo = New DevExpress.XtraEditors.ButtonEdit
        Me.chkShowTALREDEXLogo = New DevExpress.XtraEditors.CheckEdit
        Me.btnChangeInvoiceNo = New DevExpress.XtraEditors.SimpleButton
        Me.chkInvoicesUseClientID = New DevExpress.XtraEditors.CheckEdit
        Me.chkWatermark = New DevExpress.XtraEditors.CheckEdit
        Me.btnPaymentTemplate = New DevExpress.XtraEditors.ButtonEdit
        Me.txtWatermark = New DevExpress.XtraEditors.TextEdit
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.layoutgrpInvoiceNumbering = New DevExpress.XtraLayout.LayoutControlGroup
        Me.TabbedControlGroup1 = New DevExpress.XtraLayout.TabbedControlGroup
        Me.layoutGroupSameNumbers = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.chkMultipleClientsPerInvoiceLayoutItem = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem
        Me.ddApply = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.btnApply = New DevExpress.XtraGrid.Columns.GridColumn
        Me.DxErrorProvider1 = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.ceAutoClose3rdPartyInvoices.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMYOBDepositAccNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkMultipleClientsPerThirdPartyInvoice.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnInvoiceTemplateLocation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkInvoicePrintedConfirmation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddThirdPartyInvoice.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddStandardInvoice.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddLocation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkAllowInvoicePriceEditing.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkUseDiffInvNosPerLocation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rgrpPaymentPaperSize.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkAutoGeneratePayment.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPracticeLogo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkShowTALREDEXLogo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkInvoicesUseClientID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkWatermark.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnPaymentTemplate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtWatermark.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutgrpInvoiceNumbering, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutGroupSameNumbers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkMultipleClientsPerInvoiceLayoutItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddApply, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.ceAutoClose3rdPartyInvoices)
        Me.LayoutControl1.Controls.Add(Me.txtMYOBDepositAccNo)
        Me.LayoutControl1.Controls.Add(Me.chkMultipleClientsPerThirdPartyInvoice)
        Me.LayoutControl1.Controls.Add(Me.btnInvoiceTemplateLocation)
        Me.LayoutControl1.Controls.Add(Me.chkInvoicePrintedConfirmation)
        Me.LayoutControl1.Controls.Add(Me.ddThirdPartyInvoice)
        Me.LayoutControl1.Controls.Add(Me.ddStandardInvoice)
        Me.LayoutControl1.Controls.Add(Me.ddLocation)
        Me.LayoutControl1.Controls.Add(Me.chkAllowInvoicePriceEditing)
        Me.LayoutControl1.Controls.Add(Me.chkUseDiffInvNosPerLocation)
        Me.LayoutControl1.Controls.Add(Me.rgrpPaymentPaperSize)
        Me.LayoutControl1.Controls.Add(Me.chkAutoGeneratePayment)
        Me.LayoutControl1.Controls.Add(Me.btnChangePaymentNo)
        Me.LayoutControl1.Controls.Add(Me.txtPracticeLogo)
        Me.LayoutControl1.Controls.Add(Me.chkShowTALREDEXLogo)
        Me.LayoutControl1.Controls.Add(Me.btnChangeInvoiceNo)
        Me.LayoutControl1.Controls.Add(Me.chkInvoicesUseClientID)
        Me.LayoutControl1.Controls.Add(Me.chkWatermark)
        Me.LayoutControl1.Controls.Add(Me.btnPaymentTemplate)
        Me.LayoutControl1.Controls.Add(Me.txtWatermark)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(565, 466)
        Me.LayoutControl1.TabIndex = 16
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'ceAutoClose3rdPartyInvoices
        '
        Me.DxErrorProvider1.SetError(Me.ceAutoClose3rdPartyInvoices, "When checked, 3rd Party Invoices will be automatically closed")
        Me.DxErrorProvider1.SetErrorType(Me.ceAutoClose3rdPartyInvoices, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Information)
        Me.ceAutoClose3rdPartyInvoices.Location = New System.Drawing.Point(12, 292)
        Me.ceAutoClose3rdPartyInvoices.Name = "ceAutoClose3rdPartyInvoices"
        Me.ceAutoClose3rdPartyInvoices.Properties.Caption = "Auto-close 3rd Party Invoices"
        Me.ceAutoClose3rdPartyInvoices.Size = New System.Drawing.Size(238, 19)
        Me.ceAutoClose3rdPartyInvoices.StyleController = Me.LayoutControl1
        ToolTipTitleItem1.Text = "Auto-close Third Party Invoices"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = resources.GetString("ToolTipItem1.Text")
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.ceAutoClose3rdPartyInvoices.SuperTip = SuperToolTip1
        Me.ceAutoClose3rdPartyInvoices.TabIndex = 25
        '
        'txtMYOBDepositAccNo
        '
        Me.DxErrorProvider1.SetError(Me.txtMYOBDepositAccNo, " ")
        Me.DxErrorProvider1.SetErrorType(Me.txtMYOBDepositAccNo, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Information)
        Me.txtMYOBDepositAccNo.Location = New System.Drawing.Point(362, 245)
        Me.txtMYOBDepositAccNo.Name = "txtMYOBDepositAccNo"
        Me.txtMYOBDepositAccNo.Properties.MaxLength = 6
        Me.txtMYOBDepositAccNo.Size = New System.Drawing.Size(191, 20)
        Me.txtMYOBDepositAccNo.StyleController = Me.LayoutControl1
        ToolTipTitleItem2.Appearance.Image = My.Resources.Resources.MYOB16
        ToolTipTitleItem2.Appearance.Options.UseImage = True
        ToolTipTitleItem2.Image = My.Resources.Resources.MYOB16
        ToolTipTitleItem2.Text = "MYOB Deposit Account Number"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "This is your MYOB Account Number that you Deposit Payments in.  It is used to mat" & _
            "ch incoming Payments Received with the correct Account in MYOB"
        SuperToolTip2.Items.Add(ToolTipTitleItem2)
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.txtMYOBDepositAccNo.SuperTip = SuperToolTip2
        Me.txtMYOBDepositAccNo.TabIndex = 25
        '
        'chkMultipleClientsPerThirdPartyInvoice
        '
        Me.DxErrorProvider1.SetError(Me.chkMultipleClientsPerThirdPartyInvoice, "When checked, Multiple Clients can be added to a Third Party Invoice")
        Me.DxErrorProvider1.SetErrorType(Me.chkMultipleClientsPerThirdPartyInvoice, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Information)
        Me.chkMultipleClientsPerThirdPartyInvoice.Location = New System.Drawing.Point(12, 269)
        Me.chkMultipleClientsPerThirdPartyInvoice.Name = "chkMultipleClientsPerThirdPartyInvoice"
        Me.chkMultipleClientsPerThirdPartyInvoice.Properties.Caption = "Multiple Clients per Invoice"
        Me.chkMultipleClientsPerThirdPartyInvoice.Size = New System.Drawing.Size(238, 19)
        Me.chkMultipleClientsPerThirdPartyInvoice.StyleController = Me.LayoutControl1
        ToolTipTitleItem3.Text = "Multiple Clients per Invoice"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = resources.GetString("ToolTipItem3.Text")
        SuperToolTip3.Items.Add(ToolTipTitleItem3)
        SuperToolTip3.Items.Add(ToolTipItem3)
        Me.chkMultipleClientsPerThirdPartyInvoice.SuperTip = SuperToolTip3
        Me.chkMultipleClientsPerThirdPartyInvoice.TabIndex = 24
        '
        'btnInvoiceTemplateLocation
        '
        Me.btnInvoiceTemplateLocation.Location = New System.Drawing.Point(142, 12)
        Me.btnInvoiceTemplateLocation.Name = "btnInvoiceTemplateLocation"
        Me.btnInvoiceTemplateLocation.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.btnInvoiceTemplateLocation.Size = New System.Drawing.Size(411, 20)
        Me.btnInvoiceTemplateLocation.StyleController = Me.LayoutControl1
        Me.btnInvoiceTemplateLocation.TabIndex = 17
        '
        'chkInvoicePrintedConfirmation
        '
        Me.DxErrorProvider1.SetError(Me.chkInvoicePrintedConfirmation, "When checked the User will be prompted to confirm that the Invoice did print corr" & _
                "ectly - used to track which Invoices have been printed")
        Me.DxErrorProvider1.SetErrorType(Me.chkInvoicePrintedConfirmation, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Information)
        Me.chkInvoicePrintedConfirmation.Location = New System.Drawing.Point(12, 246)
        Me.chkInvoicePrintedConfirmation.Name = "chkInvoicePrintedConfirmation"
        Me.chkInvoicePrintedConfirmation.Properties.Caption = """Invoice Printed"" prompt"
        Me.chkInvoicePrintedConfirmation.Size = New System.Drawing.Size(238, 19)
        Me.chkInvoicePrintedConfirmation.StyleController = Me.LayoutControl1
        Me.chkInvoicePrintedConfirmation.TabIndex = 22
        '
        'ddThirdPartyInvoice
        '
        Me.ddThirdPartyInvoice.Location = New System.Drawing.Point(132, 91)
        Me.ddThirdPartyInvoice.Name = "ddThirdPartyInvoice"
        Me.ddThirdPartyInvoice.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddThirdPartyInvoice.Size = New System.Drawing.Size(409, 20)
        Me.ddThirdPartyInvoice.StyleController = Me.LayoutControl1
        Me.ddThirdPartyInvoice.TabIndex = 21
        '
        'ddStandardInvoice
        '
        Me.ddStandardInvoice.Location = New System.Drawing.Point(132, 67)
        Me.ddStandardInvoice.Name = "ddStandardInvoice"
        Me.ddStandardInvoice.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddStandardInvoice.Size = New System.Drawing.Size(409, 20)
        Me.ddStandardInvoice.StyleController = Me.LayoutControl1
        Me.ddStandardInvoice.TabIndex = 20
        '
        'ddLocation
        '
        Me.ddLocation.Location = New System.Drawing.Point(36, 399)
        Me.ddLocation.Name = "ddLocation"
        Me.ddLocation.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddLocation.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ID", "Name1", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Value", "Location")})
        Me.ddLocation.Properties.NullText = "<All>"
        Me.ddLocation.Size = New System.Drawing.Size(301, 20)
        Me.ddLocation.StyleController = Me.LayoutControl1
        Me.ddLocation.TabIndex = 17
        '
        'chkAllowInvoicePriceEditing
        '
        Me.DxErrorProvider1.SetError(Me.chkAllowInvoicePriceEditing, " ")
        Me.DxErrorProvider1.SetErrorType(Me.chkAllowInvoicePriceEditing, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Information)
        Me.chkAllowInvoicePriceEditing.Location = New System.Drawing.Point(254, 222)
        Me.chkAllowInvoicePriceEditing.Name = "chkAllowInvoicePriceEditing"
        Me.chkAllowInvoicePriceEditing.Properties.Caption = "Allow Invoice Item price editing"
        Me.chkAllowInvoicePriceEditing.Size = New System.Drawing.Size(299, 19)
        Me.chkAllowInvoicePriceEditing.StyleController = Me.LayoutControl1
        ToolTipTitleItem4.Appearance.Image = My.Resources.Resources.invoice_16
        ToolTipTitleItem4.Appearance.Options.UseImage = True
        ToolTipTitleItem4.Image = My.Resources.Resources.invoice_16
        ToolTipTitleItem4.Text = "Allow Invoice Price Editing"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = resources.GetString("ToolTipItem4.Text")
        SuperToolTip4.Items.Add(ToolTipTitleItem4)
        SuperToolTip4.Items.Add(ToolTipItem4)
        Me.chkAllowInvoicePriceEditing.SuperTip = SuperToolTip4
        Me.chkAllowInvoicePriceEditing.TabIndex = 16
        '
        'chkUseDiffInvNosPerLocation
        '
        Me.DxErrorProvider1.SetError(Me.chkUseDiffInvNosPerLocation, " ")
        Me.DxErrorProvider1.SetErrorType(Me.chkUseDiffInvNosPerLocation, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Information)
        Me.chkUseDiffInvNosPerLocation.Location = New System.Drawing.Point(24, 346)
        Me.chkUseDiffInvNosPerLocation.Name = "chkUseDiffInvNosPerLocation"
        Me.chkUseDiffInvNosPerLocation.Properties.Caption = "Invoice numbering per Location"
        Me.chkUseDiffInvNosPerLocation.Size = New System.Drawing.Size(517, 19)
        Me.chkUseDiffInvNosPerLocation.StyleController = Me.LayoutControl1
        ToolTipTitleItem5.Appearance.Image = My.Resources.Resources.info_16
        ToolTipTitleItem5.Appearance.Options.UseImage = True
        ToolTipTitleItem5.Image = My.Resources.Resources.info_16
        ToolTipTitleItem5.Text = "Invoice numbering per location"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = resources.GetString("ToolTipItem5.Text")
        SuperToolTip5.Items.Add(ToolTipTitleItem5)
        SuperToolTip5.Items.Add(ToolTipItem5)
        Me.chkUseDiffInvNosPerLocation.SuperTip = SuperToolTip5
        Me.chkUseDiffInvNosPerLocation.TabIndex = 15
        '
        'rgrpPaymentPaperSize
        '
        Me.rgrpPaymentPaperSize.Location = New System.Drawing.Point(120, 222)
        Me.rgrpPaymentPaperSize.MaximumSize = New System.Drawing.Size(0, 20)
        Me.rgrpPaymentPaperSize.Name = "rgrpPaymentPaperSize"
        Me.rgrpPaymentPaperSize.Properties.Columns = 2
        Me.rgrpPaymentPaperSize.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("A5", "A5"), New DevExpress.XtraEditors.Controls.RadioGroupItem("A4", "A4")})
        Me.rgrpPaymentPaperSize.Size = New System.Drawing.Size(130, 20)
        Me.rgrpPaymentPaperSize.StyleController = Me.LayoutControl1
        Me.rgrpPaymentPaperSize.TabIndex = 14
        '
        'chkAutoGeneratePayment
        '
        Me.chkAutoGeneratePayment.EditValue = True
        Me.chkAutoGeneratePayment.Location = New System.Drawing.Point(12, 175)
        Me.chkAutoGeneratePayment.Name = "chkAutoGeneratePayment"
        Me.chkAutoGeneratePayment.Properties.Caption = "Auto Generate Payment Record"
        Me.chkAutoGeneratePayment.Size = New System.Drawing.Size(238, 19)
        Me.chkAutoGeneratePayment.StyleController = Me.LayoutControl1
        Me.chkAutoGeneratePayment.TabIndex = 13
        '
        'btnChangePaymentNo
        '
        Me.btnChangePaymentNo.Location = New System.Drawing.Point(341, 381)
        Me.btnChangePaymentNo.Name = "btnChangePaymentNo"
        Me.btnChangePaymentNo.Size = New System.Drawing.Size(188, 22)
        Me.btnChangePaymentNo.StyleController = Me.LayoutControl1
        Me.btnChangePaymentNo.TabIndex = 7
        Me.btnChangePaymentNo.Text = "Set next Payment No."
        Me.btnChangePaymentNo.Visible = False
        '
        'txtPracticeLogo
        '
        Me.txtPracticeLogo.Location = New System.Drawing.Point(120, 127)
        Me.txtPracticeLogo.Name = "txtPracticeLogo"
        Me.txtPracticeLogo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtPracticeLogo.Size = New System.Drawing.Size(433, 20)
        Me.txtPracticeLogo.StyleController = Me.LayoutControl1
        Me.txtPracticeLogo.TabIndex = 10
        '
        'chkShowTALREDEXLogo
        '
        Me.chkShowTALREDEXLogo.EditValue = True
        Me.chkShowTALREDEXLogo.Location = New System.Drawing.Point(254, 175)
        Me.chkShowTALREDEXLogo.Name = "chkShowTALREDEXLogo"
        Me.chkShowTALREDEXLogo.Properties.Caption = "Display TALREDEX Logo"
        Me.chkShowTALREDEXLogo.Size = New System.Drawing.Size(299, 19)
        Me.chkShowTALREDEXLogo.StyleController = Me.LayoutControl1
        Me.chkShowTALREDEXLogo.TabIndex = 1
        '
        'btnChangeInvoiceNo
        '
        Me.btnChangeInvoiceNo.Location = New System.Drawing.Point(341, 407)
        Me.btnChangeInvoiceNo.Name = "btnChangeInvoiceNo"
        Me.btnChangeInvoiceNo.Size = New System.Drawing.Size(188, 22)
        Me.btnChangeInvoiceNo.StyleController = Me.LayoutControl1
        Me.btnChangeInvoiceNo.TabIndex = 7
        Me.btnChangeInvoiceNo.Text = "Set next Invoice No."
        Me.btnChangeInvoiceNo.Visible = False
        '
        'chkInvoicesUseClientID
        '
        Me.DxErrorProvider1.SetError(Me.chkInvoicesUseClientID, " ")
        Me.DxErrorProvider1.SetErrorType(Me.chkInvoicesUseClientID, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Information)
        Me.chkInvoicesUseClientID.Location = New System.Drawing.Point(254, 269)
        Me.chkInvoicesUseClientID.Name = "chkInvoicesUseClientID"
        Me.chkInvoicesUseClientID.Properties.Caption = "Show ClientID in 3rd Party Invoices"
        Me.chkInvoicesUseClientID.Size = New System.Drawing.Size(299, 19)
        Me.chkInvoicesUseClientID.StyleController = Me.LayoutControl1
        ToolTipTitleItem6.Appearance.Image = My.Resources.Resources.invoice_16
        ToolTipTitleItem6.Appearance.Options.UseImage = True
        ToolTipTitleItem6.Image = My.Resources.Resources.invoice_16
        ToolTipTitleItem6.Text = "Show ClientID in 3rd Party Invoices"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "When checked, the Client ID will be shown in the Invoice Item Description." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "When un" & _
            "checked, the Client Name will be shown in the Invoice Item Description."
        SuperToolTip6.Items.Add(ToolTipTitleItem6)
        SuperToolTip6.Items.Add(ToolTipItem6)
        Me.chkInvoicesUseClientID.SuperTip = SuperToolTip6
        Me.chkInvoicesUseClientID.TabIndex = 16
        '
        'chkWatermark
        '
        Me.chkWatermark.EditValue = True
        Me.chkWatermark.Location = New System.Drawing.Point(12, 198)
        Me.chkWatermark.Name = "chkWatermark"
        Me.chkWatermark.Properties.Caption = "Display Watermark"
        Me.chkWatermark.Size = New System.Drawing.Size(238, 19)
        Me.chkWatermark.StyleController = Me.LayoutControl1
        Me.chkWatermark.TabIndex = 2
        '
        'btnPaymentTemplate
        '
        Me.btnPaymentTemplate.Location = New System.Drawing.Point(120, 151)
        Me.btnPaymentTemplate.Name = "btnPaymentTemplate"
        Me.btnPaymentTemplate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.btnPaymentTemplate.Size = New System.Drawing.Size(433, 20)
        Me.btnPaymentTemplate.StyleController = Me.LayoutControl1
        Me.btnPaymentTemplate.TabIndex = 10
        '
        'txtWatermark
        '
        Me.txtWatermark.Location = New System.Drawing.Point(362, 198)
        Me.txtWatermark.Name = "txtWatermark"
        Me.txtWatermark.Size = New System.Drawing.Size(191, 20)
        Me.txtWatermark.StyleController = Me.LayoutControl1
        Me.txtWatermark.TabIndex = 3
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem7, Me.LayoutControlItem6, Me.LayoutControlItem8, Me.LayoutControlItem9, Me.LayoutControlItem14, Me.LayoutControlItem5, Me.layoutgrpInvoiceNumbering, Me.LayoutControlItem12, Me.LayoutControlGroup2, Me.LayoutControlItem4, Me.LayoutControlItem3, Me.chkMultipleClientsPerInvoiceLayoutItem, Me.LayoutControlItem17, Me.LayoutControlItem16, Me.LayoutControlItem18, Me.LayoutControlItem19})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(565, 466)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.chkShowTALREDEXLogo
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(242, 163)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(303, 23)
        Me.LayoutControlItem7.Text = "LayoutControlItem7"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.chkAutoGeneratePayment
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 163)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(242, 23)
        Me.LayoutControlItem6.Text = "LayoutControlItem6"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.txtWatermark
        Me.LayoutControlItem8.CustomizationFormText = "Watermark Text:"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(242, 186)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(303, 24)
        Me.LayoutControlItem8.Text = "Watermark Text:"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(103, 13)
        Me.LayoutControlItem8.TextToControlDistance = 5
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.chkWatermark
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem9"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 186)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(242, 24)
        Me.LayoutControlItem9.Text = "LayoutControlItem9"
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextToControlDistance = 0
        Me.LayoutControlItem9.TextVisible = False
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.rgrpPaymentPaperSize
        Me.LayoutControlItem14.ControlAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.LayoutControlItem14.CustomizationFormText = "Receipt Paper Size:"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 210)
        Me.LayoutControlItem14.MaxSize = New System.Drawing.Size(0, 35)
        Me.LayoutControlItem14.MinSize = New System.Drawing.Size(159, 20)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(242, 24)
        Me.LayoutControlItem14.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem14.Text = "Receipt Paper Size:"
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(103, 13)
        Me.LayoutControlItem14.TextToControlDistance = 5
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.txtPracticeLogo
        Me.LayoutControlItem5.CustomizationFormText = "Practice Logo:"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 115)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(545, 24)
        Me.LayoutControlItem5.Text = "Practice Logo:"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(103, 13)
        Me.LayoutControlItem5.TextToControlDistance = 5
        '
        'layoutgrpInvoiceNumbering
        '
        Me.layoutgrpInvoiceNumbering.CustomizationFormText = "Invoice Numbering Options"
        Me.layoutgrpInvoiceNumbering.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.TabbedControlGroup1, Me.LayoutControlItem15})
        Me.layoutgrpInvoiceNumbering.Location = New System.Drawing.Point(0, 303)
        Me.layoutgrpInvoiceNumbering.Name = "layoutgrpInvoiceNumbering"
        Me.layoutgrpInvoiceNumbering.OptionsItemText.TextAlignMode = DevExpress.XtraLayout.TextAlignModeGroup.AlignLocal
        Me.layoutgrpInvoiceNumbering.OptionsItemText.TextToControlDistance = 5
        Me.layoutgrpInvoiceNumbering.Size = New System.Drawing.Size(545, 143)
        Me.layoutgrpInvoiceNumbering.Text = "Invoice Numbering Options"
        '
        'TabbedControlGroup1
        '
        Me.TabbedControlGroup1.CustomizationFormText = "TabbedControlGroup1"
        Me.TabbedControlGroup1.Location = New System.Drawing.Point(0, 23)
        Me.TabbedControlGroup1.Name = "TabbedControlGroup1"
        Me.TabbedControlGroup1.SelectedTabPage = Me.layoutGroupSameNumbers
        Me.TabbedControlGroup1.SelectedTabPageIndex = 0
        Me.TabbedControlGroup1.ShowTabHeader = DevExpress.Utils.DefaultBoolean.[False]
        Me.TabbedControlGroup1.Size = New System.Drawing.Size(521, 77)
        Me.TabbedControlGroup1.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.layoutGroupSameNumbers})
        Me.TabbedControlGroup1.Text = "TabbedControlGroup1"
        '
        'layoutGroupSameNumbers
        '
        Me.layoutGroupSameNumbers.CustomizationFormText = "Same numbers"
        Me.layoutGroupSameNumbers.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem11, Me.LayoutControlItem10, Me.LayoutControlItem13})
        Me.layoutGroupSameNumbers.Location = New System.Drawing.Point(0, 0)
        Me.layoutGroupSameNumbers.Name = "layoutGroupSameNumbers"
        Me.layoutGroupSameNumbers.OptionsItemText.TextToControlDistance = 5
        Me.layoutGroupSameNumbers.Size = New System.Drawing.Size(497, 53)
        Me.layoutGroupSameNumbers.Text = "Same numbers"
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.btnChangePaymentNo
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(305, 0)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(192, 26)
        Me.LayoutControlItem11.Text = "LayoutControlItem11"
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextToControlDistance = 0
        Me.LayoutControlItem11.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.ddLocation
        Me.LayoutControlItem10.CustomizationFormText = "Location"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(305, 53)
        Me.LayoutControlItem10.Text = "Location"
        Me.LayoutControlItem10.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(40, 13)
        Me.LayoutControlItem10.TextToControlDistance = 5
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.btnChangeInvoiceNo
        Me.LayoutControlItem13.CustomizationFormText = "LayoutControlItem13"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(305, 26)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(192, 27)
        Me.LayoutControlItem13.Text = "LayoutControlItem13"
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem13.TextToControlDistance = 0
        Me.LayoutControlItem13.TextVisible = False
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.chkUseDiffInvNosPerLocation
        Me.LayoutControlItem15.CustomizationFormText = "LayoutControlItem15"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(521, 23)
        Me.LayoutControlItem15.Text = "LayoutControlItem15"
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextToControlDistance = 0
        Me.LayoutControlItem15.TextVisible = False
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.btnPaymentTemplate
        Me.LayoutControlItem12.CustomizationFormText = "Payment Template:"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 139)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(545, 24)
        Me.LayoutControlItem12.Text = "Payment Template:"
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(103, 13)
        Me.LayoutControlItem12.TextToControlDistance = 5
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "Default Invoice Templates"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(545, 91)
        Me.LayoutControlGroup2.Text = "Default Invoice Templates"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.ddStandardInvoice
        Me.LayoutControlItem1.CustomizationFormText = "Standard Invoice Template:"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(521, 24)
        Me.LayoutControlItem1.Text = "Client:"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(103, 13)
        Me.LayoutControlItem1.TextToControlDistance = 5
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.ddThirdPartyInvoice
        Me.LayoutControlItem2.CustomizationFormText = "3rd Party Invoice Template:"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(521, 24)
        Me.LayoutControlItem2.Text = "3rd Party:"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(103, 13)
        Me.LayoutControlItem2.TextToControlDistance = 5
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.chkInvoicePrintedConfirmation
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 234)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(242, 23)
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.btnInvoiceTemplateLocation
        Me.LayoutControlItem3.CustomizationFormText = "Invoice Template Location"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(545, 24)
        Me.LayoutControlItem3.Text = "Invoice Template Location"
        Me.LayoutControlItem3.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(125, 13)
        Me.LayoutControlItem3.TextToControlDistance = 5
        '
        'chkMultipleClientsPerInvoiceLayoutItem
        '
        Me.chkMultipleClientsPerInvoiceLayoutItem.Control = Me.chkMultipleClientsPerThirdPartyInvoice
        Me.chkMultipleClientsPerInvoiceLayoutItem.CustomizationFormText = "chkMultipleClientsPerInvoiceLayoutItem"
        Me.chkMultipleClientsPerInvoiceLayoutItem.Location = New System.Drawing.Point(0, 257)
        Me.chkMultipleClientsPerInvoiceLayoutItem.Name = "chkMultipleClientsPerInvoiceLayoutItem"
        Me.chkMultipleClientsPerInvoiceLayoutItem.Size = New System.Drawing.Size(242, 23)
        Me.chkMultipleClientsPerInvoiceLayoutItem.Text = "chkMultipleClientsPerInvoiceLayoutItem"
        Me.chkMultipleClientsPerInvoiceLayoutItem.TextSize = New System.Drawing.Size(0, 0)
        Me.chkMultipleClientsPerInvoiceLayoutItem.TextToControlDistance = 0
        Me.chkMultipleClientsPerInvoiceLayoutItem.TextVisible = False
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.chkInvoicesUseClientID
        Me.LayoutControlItem17.CustomizationFormText = "LayoutControlItem17"
        Me.LayoutControlItem17.Location = New System.Drawing.Point(242, 257)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(303, 46)
        Me.LayoutControlItem17.Text = "LayoutControlItem17"
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem17.TextToControlDistance = 0
        Me.LayoutControlItem17.TextVisible = False
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.chkAllowInvoicePriceEditing
        Me.LayoutControlItem16.CustomizationFormText = "LayoutControlItem16"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(242, 210)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(303, 23)
        Me.LayoutControlItem16.Text = "LayoutControlItem16"
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem16.TextToControlDistance = 0
        Me.LayoutControlItem16.TextVisible = False
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.txtMYOBDepositAccNo
        Me.LayoutControlItem18.CustomizationFormText = "MYOB Deposit Acc No"
        Me.LayoutControlItem18.Location = New System.Drawing.Point(242, 233)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(303, 24)
        Me.LayoutControlItem18.Text = "MYOB Deposit Acc No"
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(103, 13)
        Me.LayoutControlItem18.TextToControlDistance = 5
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.ceAutoClose3rdPartyInvoices
        Me.LayoutControlItem19.CustomizationFormText = "LayoutControlItem19"
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 280)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(242, 23)
        Me.LayoutControlItem19.Text = "LayoutControlItem19"
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem19.TextToControlDistance = 0
        Me.LayoutControlItem19.TextVisible = False
        '
        'ddApply
        '
        Me.ddApply.AutoHeight = False
        Me.ddApply.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Save", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, My.Resources.Resources.Save16, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "", Nothing, Nothing, False)})
        Me.ddApply.Name = "ddApply"
        Me.ddApply.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "LocationID"
        Me.GridColumn1.FieldName = "LocationID"
        Me.GridColumn1.Name = "GridColumn1"
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Location"
        Me.GridColumn2.FieldName = "Location"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 0
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Next Invoice No"
        Me.GridColumn3.FieldName = "LocationLastInvoiceNumber"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 1
        '
        'btnApply
        '
        Me.btnApply.Caption = "Apply"
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Visible = True
        Me.btnApply.VisibleIndex = 2
        '
        'DxErrorProvider1
        '
        Me.DxErrorProvider1.ContainerControl = Me
        '
        'InvoiceOptions
        '
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "InvoiceOptions"
        Me.Size = New System.Drawing.Size(565, 466)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.ceAutoClose3rdPartyInvoices.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMYOBDepositAccNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkMultipleClientsPerThirdPartyInvoice.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnInvoiceTemplateLocation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkInvoicePrintedConfirmation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddThirdPartyInvoice.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddStandardInvoice.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddLocation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkAllowInvoicePriceEditing.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkUseDiffInvNosPerLocation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rgrpPaymentPaperSize.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkAutoGeneratePayment.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPracticeLogo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkShowTALREDEXLogo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkInvoicesUseClientID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkWatermark.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnPaymentTemplate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtWatermark.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutgrpInvoiceNumbering, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutGroupSameNumbers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkMultipleClientsPerInvoiceLayoutItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddApply, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chkShowTALREDEXLogo As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkWatermark As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents txtWatermark As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnChangePaymentNo As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnChangeInvoiceNo As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtPracticeLogo As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents chkAutoGeneratePayment As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents rgrpPaymentPaperSize As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents layoutgrpInvoiceNumbering As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents TabbedControlGroup1 As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents layoutGroupSameNumbers As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ddApply As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnApply As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnPaymentTemplate As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkUseDiffInvNosPerLocation As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkAllowInvoicePriceEditing As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents DxErrorProvider1 As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ddLocation As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ddThirdPartyInvoice As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents ddStandardInvoice As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents chkInvoicePrintedConfirmation As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnInvoiceTemplateLocation As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkMultipleClientsPerThirdPartyInvoice As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkMultipleClientsPerInvoiceLayoutItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkInvoicesUseClientID As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtMYOBDepositAccNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ceAutoClose3rdPartyInvoices As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
End Class
