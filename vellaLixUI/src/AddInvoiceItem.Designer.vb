<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddInvoiceItem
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
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.ddClient = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.ddAppointments = New DevExpress.XtraEditors.LookUpEdit()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.btnAdd = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.grdAccountItems = New DevExpress.XtraGrid.GridControl()
        Me.DpAccountItemsDataSet1 = New vellaLix.MPBF.dpAccountItemsDataSet()
        Me.gvAccountItems = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colItemGUID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colItemCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colItemDescription = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colItemLongDescription = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colItemSellPrice = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colGSTApplicable = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colIsConsultationType = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colIsSaleable = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSellPriceIncludesGST = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colAccountName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ddAccount = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ddAppointmentsLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ddClientLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ddClientEmptySpaceItem = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.ddClient.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddAppointments.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdAccountItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DpAccountItemsDataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvAccountItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddAccount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddAppointmentsLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddClientLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddClientEmptySpaceItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Appearance.DisabledLayoutGroupCaption.ForeColor = System.Drawing.SystemColors.GrayText
        Me.LayoutControl1.Appearance.DisabledLayoutGroupCaption.Options.UseForeColor = True
        Me.LayoutControl1.Appearance.DisabledLayoutItem.ForeColor = System.Drawing.SystemColors.GrayText
        Me.LayoutControl1.Appearance.DisabledLayoutItem.Options.UseForeColor = True
        Me.LayoutControl1.Controls.Add(Me.ddClient)
        Me.LayoutControl1.Controls.Add(Me.LabelControl2)
        Me.LayoutControl1.Controls.Add(Me.ddAppointments)
        Me.LayoutControl1.Controls.Add(Me.btnCancel)
        Me.LayoutControl1.Controls.Add(Me.btnAdd)
        Me.LayoutControl1.Controls.Add(Me.LabelControl1)
        Me.LayoutControl1.Controls.Add(Me.grdAccountItems)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(809, 425)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'ddClient
        '
        Me.ddClient.Location = New System.Drawing.Point(77, 7)
        Me.ddClient.Name = "ddClient"
        Me.ddClient.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddClient.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ClientGUID", "Name2", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ClientFirstLastName", 100, "Name3"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ClientLastFirstName", "Name4", 100, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default)})
        Me.ddClient.Properties.NullText = "<Not Selected>"
        Me.ddClient.Properties.ShowHeader = False
        Me.ddClient.Size = New System.Drawing.Size(238, 20)
        Me.ddClient.StyleController = Me.LayoutControl1
        Me.ddClient.TabIndex = 11
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Image = My.Resources.Resources.calendar_day16
        Me.LabelControl2.Appearance.Options.UseImage = True
        Me.LabelControl2.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.LabelControl2.Location = New System.Drawing.Point(7, 333)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(535, 20)
        Me.LabelControl2.StyleController = Me.LayoutControl1
        Me.LabelControl2.TabIndex = 10
        Me.LabelControl2.Text = "If a Consultation Item is selected above, you must select the corresponding Appoi" & _
    "ntment Date/Time below."
        '
        'ddAppointments
        '
        Me.ddAppointments.Enabled = False
        Me.ddAppointments.Location = New System.Drawing.Point(77, 364)
        Me.ddAppointments.Name = "ddAppointments"
        Me.ddAppointments.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddAppointments.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ClientGUID", "ClientGUID", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AppointmentGUID", "AppointmentGUID", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AppointmentStartTime", 60, "Appointment Date/Time"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AppointmentCancelled", "AppointmentCancelled", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AppointmentGLGUID", "AppointmentGLGUID", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default)})
        Me.ddAppointments.Properties.NullText = "[Not Applicable]"
        Me.ddAppointments.Size = New System.Drawing.Size(226, 20)
        Me.ddAppointments.StyleController = Me.LayoutControl1
        Me.ddAppointments.TabIndex = 9
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Image = My.Resources.Resources.cancel_16
        Me.btnCancel.Location = New System.Drawing.Point(701, 395)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(102, 24)
        Me.btnCancel.StyleController = Me.LayoutControl1
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "&Cancel"
        '
        'btnAdd
        '
        Me.btnAdd.Image = My.Resources.Resources.taxes_add_16
        Me.btnAdd.Location = New System.Drawing.Point(234, 395)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(456, 24)
        Me.btnAdd.StyleController = Me.LayoutControl1
        Me.btnAdd.TabIndex = 6
        Me.btnAdd.Text = "&Add"
        '
        'LabelControl1
        '
        Me.LabelControl1.AllowHtmlString = True
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl1.Location = New System.Drawing.Point(7, 38)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(796, 17)
        Me.LabelControl1.StyleController = Me.LayoutControl1
        Me.LabelControl1.TabIndex = 5
        Me.LabelControl1.Text = "Select an Item to add to the Invoice from the list - <b>double-click</b> the item " & _
    "or <b>click ""Add""</b> to add the item to the invoice"
        '
        'grdAccountItems
        '
        Me.grdAccountItems.DataMember = "Items"
        Me.grdAccountItems.DataSource = Me.DpAccountItemsDataSet1
        Me.grdAccountItems.Location = New System.Drawing.Point(7, 66)
        Me.grdAccountItems.MainView = Me.gvAccountItems
        Me.grdAccountItems.Name = "grdAccountItems"
        Me.grdAccountItems.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ddAccount})
        Me.grdAccountItems.Size = New System.Drawing.Size(796, 256)
        Me.grdAccountItems.TabIndex = 4
        Me.grdAccountItems.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvAccountItems})
        '
        'DpAccountItemsDataSet1
        '
        Me.DpAccountItemsDataSet1.DataSetName = "dpAccountItemsDataSet"
        '
        'gvAccountItems
        '
        Me.gvAccountItems.Appearance.FocusedRow.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.gvAccountItems.Appearance.FocusedRow.Options.UseFont = True
        Me.gvAccountItems.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.gvAccountItems.Appearance.GroupRow.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.gvAccountItems.Appearance.GroupRow.Options.UseBackColor = True
        Me.gvAccountItems.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colItemGUID, Me.colItemCode, Me.colItemDescription, Me.colItemLongDescription, Me.colItemSellPrice, Me.colGSTApplicable, Me.colIsConsultationType, Me.colIsSaleable, Me.colSellPriceIncludesGST, Me.colAccountName})
        Me.gvAccountItems.GridControl = Me.grdAccountItems
        Me.gvAccountItems.GroupCount = 1
        Me.gvAccountItems.Name = "gvAccountItems"
        Me.gvAccountItems.OptionsBehavior.AutoExpandAllGroups = True
        Me.gvAccountItems.OptionsBehavior.Editable = False
        Me.gvAccountItems.OptionsCustomization.AllowFilter = False
        Me.gvAccountItems.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvAccountItems.OptionsView.EnableAppearanceEvenRow = True
        Me.gvAccountItems.OptionsView.EnableAppearanceOddRow = True
        Me.gvAccountItems.OptionsView.ShowAutoFilterRow = True
        Me.gvAccountItems.OptionsView.ShowGroupPanel = False
        Me.gvAccountItems.PaintStyleName = "Skin"
        Me.gvAccountItems.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colAccountName, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colItemDescription, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colItemGUID
        '
        Me.colItemGUID.Caption = "Item GUID"
        Me.colItemGUID.FieldName = "ItemGUID"
        Me.colItemGUID.Name = "colItemGUID"
        '
        'colItemCode
        '
        Me.colItemCode.Caption = "Item Code"
        Me.colItemCode.FieldName = "ItemCode"
        Me.colItemCode.Name = "colItemCode"
        Me.colItemCode.Visible = True
        Me.colItemCode.VisibleIndex = 0
        Me.colItemCode.Width = 87
        '
        'colItemDescription
        '
        Me.colItemDescription.Caption = "Item Description"
        Me.colItemDescription.FieldName = "ItemDescription"
        Me.colItemDescription.Name = "colItemDescription"
        Me.colItemDescription.Visible = True
        Me.colItemDescription.VisibleIndex = 1
        Me.colItemDescription.Width = 357
        '
        'colItemLongDescription
        '
        Me.colItemLongDescription.Caption = "Item Long Description"
        Me.colItemLongDescription.FieldName = "ItemLongDescription"
        Me.colItemLongDescription.Name = "colItemLongDescription"
        '
        'colItemSellPrice
        '
        Me.colItemSellPrice.Caption = "Item Sell Price"
        Me.colItemSellPrice.DisplayFormat.FormatString = "c"
        Me.colItemSellPrice.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colItemSellPrice.FieldName = "ItemSellPrice"
        Me.colItemSellPrice.Name = "colItemSellPrice"
        Me.colItemSellPrice.Visible = True
        Me.colItemSellPrice.VisibleIndex = 2
        Me.colItemSellPrice.Width = 111
        '
        'colGSTApplicable
        '
        Me.colGSTApplicable.Caption = "GSTApplicable"
        Me.colGSTApplicable.FieldName = "GSTApplicable"
        Me.colGSTApplicable.Name = "colGSTApplicable"
        '
        'colIsConsultationType
        '
        Me.colIsConsultationType.Caption = "Is Consultation Type"
        Me.colIsConsultationType.FieldName = "IsConsultationType"
        Me.colIsConsultationType.Name = "colIsConsultationType"
        '
        'colIsSaleable
        '
        Me.colIsSaleable.Caption = "Is Saleable"
        Me.colIsSaleable.FieldName = "IsSaleable"
        Me.colIsSaleable.Name = "colIsSaleable"
        '
        'colSellPriceIncludesGST
        '
        Me.colSellPriceIncludesGST.Caption = "Sell Price Includes GST"
        Me.colSellPriceIncludesGST.FieldName = "SellPriceIncludesGST"
        Me.colSellPriceIncludesGST.Name = "colSellPriceIncludesGST"
        '
        'colAccountName
        '
        Me.colAccountName.Caption = "Category"
        Me.colAccountName.FieldName = "AccountName"
        Me.colAccountName.Name = "colAccountName"
        Me.colAccountName.Visible = True
        Me.colAccountName.VisibleIndex = 3
        '
        'ddAccount
        '
        Me.ddAccount.AutoHeight = False
        Me.ddAccount.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddAccount.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccountGUID", "Name1", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccountName", "Category")})
        Me.ddAccount.DisplayMember = "AccountName"
        Me.ddAccount.Name = "ddAccount"
        Me.ddAccount.NullText = "<No Category>"
        Me.ddAccount.ValueMember = "AccountGUID"
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.EmptySpaceItem1, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.ddAppointmentsLayoutControlItem, Me.LayoutControlItem6, Me.LayoutControlItem1, Me.ddClientLayoutControlItem, Me.ddClientEmptySpaceItem, Me.EmptySpaceItem3})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(809, 425)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.LabelControl1
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 31)
        Me.LayoutControlItem2.MinSize = New System.Drawing.Size(369, 24)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(807, 28)
        Me.LayoutControlItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 388)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(227, 35)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.btnAdd
        Me.LayoutControlItem3.ControlAlignment = System.Drawing.ContentAlignment.BottomCenter
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(227, 388)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(467, 35)
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.btnCancel
        Me.LayoutControlItem4.ControlAlignment = System.Drawing.ContentAlignment.BottomCenter
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(694, 388)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(113, 35)
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'ddAppointmentsLayoutControlItem
        '
        Me.ddAppointmentsLayoutControlItem.Control = Me.ddAppointments
        Me.ddAppointmentsLayoutControlItem.CustomizationFormText = "Appointment:"
        Me.ddAppointmentsLayoutControlItem.Location = New System.Drawing.Point(0, 357)
        Me.ddAppointmentsLayoutControlItem.MaxSize = New System.Drawing.Size(307, 31)
        Me.ddAppointmentsLayoutControlItem.MinSize = New System.Drawing.Size(307, 31)
        Me.ddAppointmentsLayoutControlItem.Name = "ddAppointmentsLayoutControlItem"
        Me.ddAppointmentsLayoutControlItem.Size = New System.Drawing.Size(307, 31)
        Me.ddAppointmentsLayoutControlItem.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.ddAppointmentsLayoutControlItem.Text = "Appointment:"
        Me.ddAppointmentsLayoutControlItem.TextLocation = DevExpress.Utils.Locations.Left
        Me.ddAppointmentsLayoutControlItem.TextSize = New System.Drawing.Size(65, 13)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.grdAccountItems
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 59)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(807, 267)
        Me.LayoutControlItem6.Text = "LayoutControlItem6"
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.LabelControl2
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 326)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(807, 31)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'ddClientLayoutControlItem
        '
        Me.ddClientLayoutControlItem.Control = Me.ddClient
        Me.ddClientLayoutControlItem.CustomizationFormText = "Client:"
        Me.ddClientLayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.ddClientLayoutControlItem.MaxSize = New System.Drawing.Size(319, 31)
        Me.ddClientLayoutControlItem.MinSize = New System.Drawing.Size(319, 31)
        Me.ddClientLayoutControlItem.Name = "ddClientLayoutControlItem"
        Me.ddClientLayoutControlItem.Size = New System.Drawing.Size(319, 31)
        Me.ddClientLayoutControlItem.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.ddClientLayoutControlItem.Text = "Client:"
        Me.ddClientLayoutControlItem.TextLocation = DevExpress.Utils.Locations.Left
        Me.ddClientLayoutControlItem.TextSize = New System.Drawing.Size(65, 13)
        '
        'ddClientEmptySpaceItem
        '
        Me.ddClientEmptySpaceItem.CustomizationFormText = "ddClientEmptySpaceItem"
        Me.ddClientEmptySpaceItem.Location = New System.Drawing.Point(319, 0)
        Me.ddClientEmptySpaceItem.Name = "ddClientEmptySpaceItem"
        Me.ddClientEmptySpaceItem.Size = New System.Drawing.Size(488, 31)
        Me.ddClientEmptySpaceItem.Text = "ddClientEmptySpaceItem"
        Me.ddClientEmptySpaceItem.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.CustomizationFormText = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(307, 357)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(500, 31)
        Me.EmptySpaceItem3.Text = "EmptySpaceItem3"
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'AddInvoiceItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(809, 425)
        Me.ControlBox = False
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "AddInvoiceItem"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Invoice Item..."
        Me.TopMost = True
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.ddClient.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddAppointments.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdAccountItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DpAccountItemsDataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvAccountItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddAccount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddAppointmentsLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddClientLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddClientEmptySpaceItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnAdd As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ddAppointments As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ddAppointmentsLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grdAccountItems As DevExpress.XtraGrid.GridControl
    Friend WithEvents DpAccountItemsDataSet1 As vellaLix.MPBF.dpAccountItemsDataSet
    Friend WithEvents gvAccountItems As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colItemGUID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colItemCode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colItemDescription As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colItemLongDescription As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colItemSellPrice As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colGSTApplicable As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colIsConsultationType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colIsSaleable As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSellPriceIncludesGST As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAccountName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ddAccount As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ddClient As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ddClientLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ddClientEmptySpaceItem As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
End Class
