<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemsView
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
        Me.components = New System.ComponentModel.Container()
        Me.MaintenanceGridControl = New DevExpress.XtraGrid.GridControl()
        Me.ItemsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.XpItems = New DevExpress.Xpo.XPCollection()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colItemGUID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colAccountID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ddAccount = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.colItemCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repoLength50TextTE = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.colItemDescription = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colItemLongDescription = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colGSTApplicable = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.chkCheck = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.colIsConsultationType = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colItemSellPrice = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ddItemSellPrice = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.colSellPriceIncludesGST = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colIsSaleable = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colConsultationTypeColour = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ddConsultColour = New DevExpress.XtraEditors.Repository.RepositoryItemColorEdit()
        Me.colDefaultConsultationDuration = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colGroupConsultation = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colGSTCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ddGSTCode = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.colAccountingItemCode = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.MaintenanceGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XpItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddAccount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repoLength50TextTE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCheck, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddItemSellPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddConsultColour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddGSTCode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MaintenanceGridControl
        '
        Me.MaintenanceGridControl.DataSource = Me.ItemsBindingSource
        Me.MaintenanceGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MaintenanceGridControl.Location = New System.Drawing.Point(0, 0)
        Me.MaintenanceGridControl.MainView = Me.GridView1
        Me.MaintenanceGridControl.Name = "MaintenanceGridControl"
        Me.MaintenanceGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ddItemSellPrice, Me.ddConsultColour, Me.ddAccount, Me.chkCheck, Me.repoLength50TextTE, Me.ddGSTCode})
        Me.MaintenanceGridControl.Size = New System.Drawing.Size(726, 344)
        Me.MaintenanceGridControl.TabIndex = 1
        Me.MaintenanceGridControl.UseEmbeddedNavigator = True
        Me.MaintenanceGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'ItemsBindingSource
        '
        Me.ItemsBindingSource.DataSource = Me.XpItems
        '
        'XpItems
        '
        Me.XpItems.ObjectType = GetType(vellaLix.Data.Items)
        '
        'GridView1
        '
        Me.GridView1.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.GridView1.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.GridView1.ColumnPanelRowHeight = 50
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colItemGUID, Me.colAccountID, Me.colItemCode, Me.colItemDescription, Me.colItemLongDescription, Me.colGSTApplicable, Me.colIsConsultationType, Me.colItemSellPrice, Me.colSellPriceIncludesGST, Me.colIsSaleable, Me.colConsultationTypeColour, Me.colDefaultConsultationDuration, Me.colGroupConsultation, Me.colGSTCode, Me.colAccountingItemCode})
        Me.GridView1.CustomizationFormBounds = New System.Drawing.Rectangle(0, 94, 216, 388)
        Me.GridView1.GridControl = Me.MaintenanceGridControl
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsLayout.LayoutVersion = "3.5"
        Me.GridView1.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView1.OptionsView.EnableAppearanceOddRow = True
        Me.GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Top
        Me.GridView1.OptionsView.ShowGroupPanel = False
        '
        'colItemGUID
        '
        Me.colItemGUID.Caption = "ItemGUID"
        Me.colItemGUID.FieldName = "ItemGUID"
        Me.colItemGUID.Name = "colItemGUID"
        '
        'colAccountID
        '
        Me.colAccountID.Caption = "Category"
        Me.colAccountID.ColumnEdit = Me.ddAccount
        Me.colAccountID.FieldName = "AccountGUID"
        Me.colAccountID.Name = "colAccountID"
        Me.colAccountID.Visible = True
        Me.colAccountID.VisibleIndex = 0
        '
        'ddAccount
        '
        Me.ddAccount.AutoHeight = False
        Me.ddAccount.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddAccount.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccountID", "AccountID"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccountName", "AccountName"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccountAbbreviation", "AccountAbbreviation"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccountDescription", "AccountDescription"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccountTypeID", "AccountTypeID")})
        Me.ddAccount.Name = "ddAccount"
        Me.ddAccount.NullText = ""
        '
        'colItemCode
        '
        Me.colItemCode.Caption = "Item Code"
        Me.colItemCode.ColumnEdit = Me.repoLength50TextTE
        Me.colItemCode.FieldName = "ItemCode"
        Me.colItemCode.Name = "colItemCode"
        Me.colItemCode.Visible = True
        Me.colItemCode.VisibleIndex = 1
        '
        'repoLength50TextTE
        '
        Me.repoLength50TextTE.AutoHeight = False
        Me.repoLength50TextTE.MaxLength = 50
        Me.repoLength50TextTE.Name = "repoLength50TextTE"
        '
        'colItemDescription
        '
        Me.colItemDescription.Caption = "Item Description"
        Me.colItemDescription.ColumnEdit = Me.repoLength50TextTE
        Me.colItemDescription.FieldName = "ItemDescription"
        Me.colItemDescription.Name = "colItemDescription"
        Me.colItemDescription.Visible = True
        Me.colItemDescription.VisibleIndex = 2
        Me.colItemDescription.Width = 74
        '
        'colItemLongDescription
        '
        Me.colItemLongDescription.Caption = "Item Long Description"
        Me.colItemLongDescription.FieldName = "ItemLongDescription"
        Me.colItemLongDescription.Name = "colItemLongDescription"
        Me.colItemLongDescription.Visible = True
        Me.colItemLongDescription.VisibleIndex = 3
        Me.colItemLongDescription.Width = 74
        '
        'colGSTApplicable
        '
        Me.colGSTApplicable.Caption = "GST Applicable"
        Me.colGSTApplicable.ColumnEdit = Me.chkCheck
        Me.colGSTApplicable.FieldName = "GSTApplicable"
        Me.colGSTApplicable.Name = "colGSTApplicable"
        Me.colGSTApplicable.Visible = True
        Me.colGSTApplicable.VisibleIndex = 4
        Me.colGSTApplicable.Width = 74
        '
        'chkCheck
        '
        Me.chkCheck.AutoHeight = False
        Me.chkCheck.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.Value
        Me.chkCheck.Name = "chkCheck"
        '
        'colIsConsultationType
        '
        Me.colIsConsultationType.Caption = "Is Consultation Type"
        Me.colIsConsultationType.ColumnEdit = Me.chkCheck
        Me.colIsConsultationType.FieldName = "IsConsultationType"
        Me.colIsConsultationType.Name = "colIsConsultationType"
        Me.colIsConsultationType.Visible = True
        Me.colIsConsultationType.VisibleIndex = 5
        Me.colIsConsultationType.Width = 74
        '
        'colItemSellPrice
        '
        Me.colItemSellPrice.Caption = "Sell Price"
        Me.colItemSellPrice.ColumnEdit = Me.ddItemSellPrice
        Me.colItemSellPrice.DisplayFormat.FormatString = "c"
        Me.colItemSellPrice.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.colItemSellPrice.FieldName = "ItemSellPrice"
        Me.colItemSellPrice.Name = "colItemSellPrice"
        Me.colItemSellPrice.Visible = True
        Me.colItemSellPrice.VisibleIndex = 6
        Me.colItemSellPrice.Width = 74
        '
        'ddItemSellPrice
        '
        Me.ddItemSellPrice.AutoHeight = False
        Me.ddItemSellPrice.Mask.EditMask = "c"
        Me.ddItemSellPrice.Mask.UseMaskAsDisplayFormat = True
        Me.ddItemSellPrice.Name = "ddItemSellPrice"
        '
        'colSellPriceIncludesGST
        '
        Me.colSellPriceIncludesGST.Caption = "Price Inc. GST"
        Me.colSellPriceIncludesGST.ColumnEdit = Me.chkCheck
        Me.colSellPriceIncludesGST.FieldName = "SellPriceIncludesGST"
        Me.colSellPriceIncludesGST.Name = "colSellPriceIncludesGST"
        Me.colSellPriceIncludesGST.Visible = True
        Me.colSellPriceIncludesGST.VisibleIndex = 7
        Me.colSellPriceIncludesGST.Width = 86
        '
        'colIsSaleable
        '
        Me.colIsSaleable.Caption = "Active"
        Me.colIsSaleable.ColumnEdit = Me.chkCheck
        Me.colIsSaleable.FieldName = "IsSaleable"
        Me.colIsSaleable.Name = "colIsSaleable"
        Me.colIsSaleable.Visible = True
        Me.colIsSaleable.VisibleIndex = 8
        Me.colIsSaleable.Width = 68
        '
        'colConsultationTypeColour
        '
        Me.colConsultationTypeColour.Caption = "Consultation Type Colour"
        Me.colConsultationTypeColour.ColumnEdit = Me.ddConsultColour
        Me.colConsultationTypeColour.FieldName = "ConsultationTypeColour"
        Me.colConsultationTypeColour.Name = "colConsultationTypeColour"
        Me.colConsultationTypeColour.ToolTip = "Displays this colour in the Appointment Book"
        Me.colConsultationTypeColour.Visible = True
        Me.colConsultationTypeColour.VisibleIndex = 9
        '
        'ddConsultColour
        '
        Me.ddConsultColour.AutoHeight = False
        Me.ddConsultColour.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddConsultColour.ColorAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ddConsultColour.Name = "ddConsultColour"
        Me.ddConsultColour.StoreColorAsInteger = True
        Me.ddConsultColour.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        '
        'colDefaultConsultationDuration
        '
        Me.colDefaultConsultationDuration.Caption = "Default Duration (minutes)"
        Me.colDefaultConsultationDuration.FieldName = "DefaultConsultationDuration"
        Me.colDefaultConsultationDuration.Name = "colDefaultConsultationDuration"
        Me.colDefaultConsultationDuration.ToolTip = "Default Consulation Duration for this Consultation Type"
        Me.colDefaultConsultationDuration.Visible = True
        Me.colDefaultConsultationDuration.VisibleIndex = 10
        '
        'colGroupConsultation
        '
        Me.colGroupConsultation.FieldName = "GroupConsultation"
        Me.colGroupConsultation.Name = "colGroupConsultation"
        Me.colGroupConsultation.OptionsColumn.ShowInCustomizationForm = False
        '
        'colGSTCode
        '
        Me.colGSTCode.Caption = "GST Code"
        Me.colGSTCode.ColumnEdit = Me.ddGSTCode
        Me.colGSTCode.FieldName = "GSTCodeGUID"
        Me.colGSTCode.Name = "colGSTCode"
        Me.colGSTCode.ToolTip = "Defines the Tax Code when importing into accounting packages such as MYOB."
        Me.colGSTCode.Visible = True
        Me.colGSTCode.VisibleIndex = 11
        '
        'ddGSTCode
        '
        Me.ddGSTCode.AutoHeight = False
        Me.ddGSTCode.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddGSTCode.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("GSTCodeGUID", "Name1", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("GSTCode_", "GST Code"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("GSTCodeDescription", 60, "Description")})
        Me.ddGSTCode.Name = "ddGSTCode"
        Me.ddGSTCode.NullText = ""
        '
        'colAccountingItemCode
        '
        Me.colAccountingItemCode.Caption = "Accounting Item Code"
        Me.colAccountingItemCode.FieldName = "AccountingItemCode"
        Me.colAccountingItemCode.Name = "colAccountingItemCode"
        Me.colAccountingItemCode.ToolTip = "Used to define the Item in Accouting packages such as MYOB."
        Me.colAccountingItemCode.Visible = True
        Me.colAccountingItemCode.VisibleIndex = 12
        '
        'ItemsView
        '
        Me.Controls.Add(Me.MaintenanceGridControl)
        Me.Name = "ItemsView"
        Me.Size = New System.Drawing.Size(726, 344)
        CType(Me.MaintenanceGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XpItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddAccount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repoLength50TextTE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCheck, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddItemSellPrice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddConsultColour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddGSTCode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MaintenanceGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ItemsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents colItemGUID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colItemDescription As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colItemLongDescription As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colGSTApplicable As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colIsConsultationType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colItemSellPrice As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSellPriceIncludesGST As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colIsSaleable As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ddItemSellPrice As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents colItemCode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colConsultationTypeColour As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ddConsultColour As DevExpress.XtraEditors.Repository.RepositoryItemColorEdit
    Friend WithEvents colDefaultConsultationDuration As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAccountID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ddAccount As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents chkCheck As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents XpItems As DevExpress.Xpo.XPCollection
    Friend WithEvents colGroupConsultation As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repoLength50TextTE As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents colGSTCode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ddGSTCode As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents colAccountingItemCode As DevExpress.XtraGrid.Columns.GridColumn

End Class
