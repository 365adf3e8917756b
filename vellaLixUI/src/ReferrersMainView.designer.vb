Partial Class ReferrersMainView
    Inherits DevExpress.XtraEditors.XtraUserControl

    'NOTE: The following procedure is required by the Component Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim StyleFormatCondition1 As DevExpress.XtraGrid.StyleFormatCondition = New DevExpress.XtraGrid.StyleFormatCondition()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Me.colReferrerInactive = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.chkInactive = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.ReferrersBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.XpCollection1 = New DevExpress.Xpo.XPCollection(Me.components)
        Me.MaintenanceGridControl = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colReferrerID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colReferrerProviderID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colReferrerTitle = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ddTitle = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.TitlesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.colReferrerFirstName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colReferrerLastName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colReferrerOrganisation = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colReferrerCreated = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colReferrerLastUpdated = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colReferrerLastUpdatedBy = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colReferrerAddressID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colReferrerEmail = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colAddressButton = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btnAddress = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.colReferrerPhone1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colReferrerPhone2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colReferrerFax = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colReferrerAddressLine1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colReferrerAddressLine2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colReferrerSuburb = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colReferrerPostcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colReferrerStateRegion = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colReferrerTitleDescription = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colReferralSourceID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ddReferralSource = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.colReferrerFullNameAndTitle = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colReferrerLastFirstName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btnAddressDisabled = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn20 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn21 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colReferrerInactive1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.DataLayoutControl1 = New DevExpress.XtraDataLayout.DataLayoutControl()
        Me.ReferrerInactiveCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.MedicalObjectsSearchButton = New DevExpress.XtraEditors.SimpleButton()
        Me.MedicalObjectUserIDTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ReferralNetSearchButton = New DevExpress.XtraEditors.SimpleButton()
        Me.ArgusSearchButton = New DevExpress.XtraEditors.SimpleButton()
        Me.ReferralNetUserIDTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ReferrerGUIDTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ReferrerTitleGUIDLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.ReferrerFirstNameTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ReferrerLastNameTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ReferrerOrganisationTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ReferrerCreatedDateEdit = New DevExpress.XtraEditors.DateEdit()
        Me.ReferrerPhone1TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ReferrerPhone2TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ReferrerFaxTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ReferrerAddressLine1TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ReferrerAddressLine2TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ReferrerPostcodeGUIDLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.ReferrerProviderIDTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ReferrerEmailTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ReferralSourceGUIDLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.ArgusEmailAddressTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ReferrerSecureMessagingProviderLookupEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.ReferrerATAPSCodeTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ReferrerATAPSTypeComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.ItemForReferrerGUID = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ItemForReferrerCreated = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.ItemForReferrerTitleGUID = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ItemForReferrerFirstName = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ItemForReferrerLastName = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ItemForReferrerOrganisation = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ItemForReferrerPhone1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ItemForReferrerFax = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ItemForReferrerAddressLine1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ItemForReferrerAddressLine2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ItemForReferrerPostcodeGUID = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ItemForReferrerProviderID = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ItemForReferrerEmail = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ItemForReferralSourceGUID = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ArgusEmailAddressLayoutItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ItemForReferrerPhone2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ItemForReferrerSecureMessagingProvider = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ReferralNetUserIDLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ArgusSearchLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ReferralNetSearchLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.MedicalObjectsLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.MedicalObjectsSearchLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem1 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem7 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ItemForReferrerATAPSCode = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem8 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SplitterItem2 = New DevExpress.XtraLayout.SplitterItem()
        Me.SplitterItem1 = New DevExpress.XtraLayout.SplitterItem()
        CType(Me.chkInactive, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReferrersBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XpCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MaintenanceGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TitlesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddReferralSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnAddressDisabled, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.DataLayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DataLayoutControl1.SuspendLayout()
        CType(Me.ReferrerInactiveCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MedicalObjectUserIDTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReferralNetUserIDTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReferrerGUIDTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReferrerTitleGUIDLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReferrerFirstNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReferrerLastNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReferrerOrganisationTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReferrerCreatedDateEdit.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReferrerCreatedDateEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReferrerPhone1TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReferrerPhone2TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReferrerFaxTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReferrerAddressLine1TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReferrerAddressLine2TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReferrerPostcodeGUIDLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReferrerProviderIDTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReferrerEmailTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReferralSourceGUIDLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArgusEmailAddressTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReferrerSecureMessagingProviderLookupEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReferrerATAPSCodeTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReferrerATAPSTypeComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemForReferrerGUID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemForReferrerCreated, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemForReferrerTitleGUID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemForReferrerFirstName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemForReferrerLastName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemForReferrerOrganisation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemForReferrerPhone1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemForReferrerFax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemForReferrerAddressLine1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemForReferrerAddressLine2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemForReferrerPostcodeGUID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemForReferrerProviderID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemForReferrerEmail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemForReferralSourceGUID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArgusEmailAddressLayoutItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemForReferrerPhone2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemForReferrerSecureMessagingProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReferralNetUserIDLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArgusSearchLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReferralNetSearchLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MedicalObjectsLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MedicalObjectsSearchLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemForReferrerATAPSCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitterItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitterItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'colReferrerInactive
        '
        Me.colReferrerInactive.Caption = "Inactive"
        Me.colReferrerInactive.ColumnEdit = Me.chkInactive
        Me.colReferrerInactive.FieldName = "ReferrerInactive"
        Me.colReferrerInactive.Name = "colReferrerInactive"
        Me.colReferrerInactive.Visible = True
        Me.colReferrerInactive.VisibleIndex = 7
        '
        'chkInactive
        '
        Me.chkInactive.AutoHeight = False
        Me.chkInactive.DisplayValueChecked = "True"
        Me.chkInactive.DisplayValueUnchecked = "False"
        Me.chkInactive.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.DisplayText
        Me.chkInactive.Name = "chkInactive"
        '
        'ReferrersBindingSource
        '
        Me.ReferrersBindingSource.DataSource = Me.XpCollection1
        '
        'XpCollection1
        '
        Me.XpCollection1.ObjectType = GetType(vellaLix.Data.Referrers)
        '
        'MaintenanceGridControl
        '
        Me.MaintenanceGridControl.DataSource = Me.ReferrersBindingSource
        Me.MaintenanceGridControl.Location = New System.Drawing.Point(12, 12)
        Me.MaintenanceGridControl.MainView = Me.GridView1
        Me.MaintenanceGridControl.MinimumSize = New System.Drawing.Size(0, 230)
        Me.MaintenanceGridControl.Name = "MaintenanceGridControl"
        Me.MaintenanceGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.btnAddress, Me.ddTitle, Me.btnAddressDisabled, Me.ddReferralSource, Me.chkInactive})
        Me.MaintenanceGridControl.Size = New System.Drawing.Size(571, 247)
        Me.MaintenanceGridControl.TabIndex = 1
        Me.MaintenanceGridControl.UseEmbeddedNavigator = True
        Me.MaintenanceGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1, Me.GridView2})
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colReferrerID, Me.colReferrerProviderID, Me.colReferrerTitle, Me.colReferrerFirstName, Me.colReferrerLastName, Me.colReferrerOrganisation, Me.colReferrerCreated, Me.colReferrerLastUpdated, Me.colReferrerLastUpdatedBy, Me.colReferrerAddressID, Me.colReferrerEmail, Me.colAddressButton, Me.colReferrerPhone1, Me.colReferrerPhone2, Me.colReferrerFax, Me.colReferrerAddressLine1, Me.colReferrerAddressLine2, Me.colReferrerSuburb, Me.colReferrerPostcode, Me.colReferrerStateRegion, Me.colReferrerTitleDescription, Me.colReferralSourceID, Me.colReferrerFullNameAndTitle, Me.colReferrerLastFirstName, Me.colReferrerInactive})
        StyleFormatCondition1.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        StyleFormatCondition1.Appearance.Options.UseBackColor = True
        StyleFormatCondition1.ApplyToRow = True
        StyleFormatCondition1.Column = Me.colReferrerInactive
        StyleFormatCondition1.Condition = DevExpress.XtraGrid.FormatConditionEnum.Equal
        StyleFormatCondition1.Value1 = 1
        Me.GridView1.FormatConditions.AddRange(New DevExpress.XtraGrid.StyleFormatCondition() {StyleFormatCondition1})
        Me.GridView1.GridControl = Me.MaintenanceGridControl
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsDetail.AllowZoomDetail = False
        Me.GridView1.OptionsDetail.EnableMasterViewMode = False
        Me.GridView1.OptionsDetail.ShowDetailTabs = False
        Me.GridView1.OptionsDetail.SmartDetailExpand = False
        Me.GridView1.OptionsFind.AlwaysVisible = True
        Me.GridView1.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView1.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.GridView1.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView1.OptionsView.EnableAppearanceOddRow = True
        Me.GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Top
        Me.GridView1.OptionsView.ShowAutoFilterRow = True
        '
        'colReferrerID
        '
        Me.colReferrerID.Caption = "ReferrerID"
        Me.colReferrerID.FieldName = IDField
        Me.colReferrerID.Name = "colReferrerID"
        '
        'colReferrerProviderID
        '
        Me.colReferrerProviderID.Caption = "Provider ID"
        Me.colReferrerProviderID.FieldName = "ReferrerProviderID"
        Me.colReferrerProviderID.Name = "colReferrerProviderID"
        Me.colReferrerProviderID.Visible = True
        Me.colReferrerProviderID.VisibleIndex = 4
        Me.colReferrerProviderID.Width = 73
        '
        'colReferrerTitle
        '
        Me.colReferrerTitle.Caption = "Title"
        Me.colReferrerTitle.ColumnEdit = Me.ddTitle
        Me.colReferrerTitle.FieldName = "ReferrerTitleGUID"
        Me.colReferrerTitle.Name = "colReferrerTitle"
        Me.colReferrerTitle.Visible = True
        Me.colReferrerTitle.VisibleIndex = 0
        Me.colReferrerTitle.Width = 73
        '
        'ddTitle
        '
        Me.ddTitle.AutoHeight = False
        Me.ddTitle.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddTitle.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("TitleGUID", "TitleGUID", 50, DevExpress.Utils.FormatType.Numeric, "", False, DevExpress.Utils.HorzAlignment.Far), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Title", "Title", 26, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Near, DevExpress.Data.ColumnSortOrder.Ascending)})
        Me.ddTitle.DataSource = Me.TitlesBindingSource
        Me.ddTitle.DisplayMember = "Title"
        Me.ddTitle.Name = "ddTitle"
        Me.ddTitle.NullText = ""
        Me.ddTitle.ShowHeader = False
        Me.ddTitle.ValueMember = "TitleGUID"
        '
        'TitlesBindingSource
        '
        Me.TitlesBindingSource.DataMember = "Titles"
        '
        'colReferrerFirstName
        '
        Me.colReferrerFirstName.Caption = "First Name"
        Me.colReferrerFirstName.FieldName = "ReferrerFirstName"
        Me.colReferrerFirstName.Name = "colReferrerFirstName"
        Me.colReferrerFirstName.Visible = True
        Me.colReferrerFirstName.VisibleIndex = 2
        Me.colReferrerFirstName.Width = 78
        '
        'colReferrerLastName
        '
        Me.colReferrerLastName.Caption = "Last Name"
        Me.colReferrerLastName.FieldName = "ReferrerLastName"
        Me.colReferrerLastName.Name = "colReferrerLastName"
        Me.colReferrerLastName.Visible = True
        Me.colReferrerLastName.VisibleIndex = 1
        Me.colReferrerLastName.Width = 78
        '
        'colReferrerOrganisation
        '
        Me.colReferrerOrganisation.Caption = "Organisation"
        Me.colReferrerOrganisation.FieldName = "ReferrerOrganisation"
        Me.colReferrerOrganisation.Name = "colReferrerOrganisation"
        Me.colReferrerOrganisation.Visible = True
        Me.colReferrerOrganisation.VisibleIndex = 3
        Me.colReferrerOrganisation.Width = 93
        '
        'colReferrerCreated
        '
        Me.colReferrerCreated.Caption = "ReferrerCreated"
        Me.colReferrerCreated.FieldName = "ReferrerCreated"
        Me.colReferrerCreated.Name = "colReferrerCreated"
        '
        'colReferrerLastUpdated
        '
        Me.colReferrerLastUpdated.Caption = "ReferrerLastUpdated"
        Me.colReferrerLastUpdated.FieldName = "ReferrerLastUpdated"
        Me.colReferrerLastUpdated.Name = "colReferrerLastUpdated"
        '
        'colReferrerLastUpdatedBy
        '
        Me.colReferrerLastUpdatedBy.Caption = "ReferrerLastUpdatedBy"
        Me.colReferrerLastUpdatedBy.FieldName = "ReferrerLastUpdatedBy"
        Me.colReferrerLastUpdatedBy.Name = "colReferrerLastUpdatedBy"
        '
        'colReferrerAddressID
        '
        Me.colReferrerAddressID.Caption = "ReferrerAddressID"
        Me.colReferrerAddressID.FieldName = "ReferrerAddressID"
        Me.colReferrerAddressID.Name = "colReferrerAddressID"
        '
        'colReferrerEmail
        '
        Me.colReferrerEmail.Caption = "Email"
        Me.colReferrerEmail.FieldName = "ReferrerEmail"
        Me.colReferrerEmail.Name = "colReferrerEmail"
        Me.colReferrerEmail.Visible = True
        Me.colReferrerEmail.VisibleIndex = 6
        Me.colReferrerEmail.Width = 82
        '
        'colAddressButton
        '
        Me.colAddressButton.Caption = "Address..."
        Me.colAddressButton.ColumnEdit = Me.btnAddress
        Me.colAddressButton.Name = "colAddressButton"
        Me.colAddressButton.OptionsColumn.ShowInCustomizationForm = False
        '
        'btnAddress
        '
        Me.btnAddress.AutoHeight = False
        Me.btnAddress.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.btnAddress.Name = "btnAddress"
        Me.btnAddress.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'colReferrerPhone1
        '
        Me.colReferrerPhone1.Caption = "ReferrerPhone1"
        Me.colReferrerPhone1.FieldName = "ReferrerPhone1"
        Me.colReferrerPhone1.Name = "colReferrerPhone1"
        '
        'colReferrerPhone2
        '
        Me.colReferrerPhone2.Caption = "ReferrerPhone2"
        Me.colReferrerPhone2.FieldName = "ReferrerPhone2"
        Me.colReferrerPhone2.Name = "colReferrerPhone2"
        '
        'colReferrerFax
        '
        Me.colReferrerFax.Caption = "ReferrerFax"
        Me.colReferrerFax.FieldName = "ReferrerFax"
        Me.colReferrerFax.Name = "colReferrerFax"
        '
        'colReferrerAddressLine1
        '
        Me.colReferrerAddressLine1.Caption = "ReferrerAddressLine1"
        Me.colReferrerAddressLine1.FieldName = "ReferrerAddressLine1"
        Me.colReferrerAddressLine1.Name = "colReferrerAddressLine1"
        '
        'colReferrerAddressLine2
        '
        Me.colReferrerAddressLine2.Caption = "ReferrerAddressLine2"
        Me.colReferrerAddressLine2.FieldName = "ReferrerAddressLine2"
        Me.colReferrerAddressLine2.Name = "colReferrerAddressLine2"
        '
        'colReferrerSuburb
        '
        Me.colReferrerSuburb.Caption = "ReferrerSuburb"
        Me.colReferrerSuburb.FieldName = "ReferrerSuburb"
        Me.colReferrerSuburb.Name = "colReferrerSuburb"
        '
        'colReferrerPostcode
        '
        Me.colReferrerPostcode.Caption = "ReferrerPostcode"
        Me.colReferrerPostcode.FieldName = "ReferrerPostcode"
        Me.colReferrerPostcode.Name = "colReferrerPostcode"
        '
        'colReferrerStateRegion
        '
        Me.colReferrerStateRegion.Caption = "ReferrerStateRegion"
        Me.colReferrerStateRegion.FieldName = "ReferrerStateRegion"
        Me.colReferrerStateRegion.Name = "colReferrerStateRegion"
        '
        'colReferrerTitleDescription
        '
        Me.colReferrerTitleDescription.Caption = "ReferrerTitleDescription"
        Me.colReferrerTitleDescription.FieldName = "ReferrerTitleDescription"
        Me.colReferrerTitleDescription.Name = "colReferrerTitleDescription"
        Me.colReferrerTitleDescription.OptionsColumn.ShowInCustomizationForm = False
        '
        'colReferralSourceID
        '
        Me.colReferralSourceID.Caption = "Source"
        Me.colReferralSourceID.ColumnEdit = Me.ddReferralSource
        Me.colReferralSourceID.FieldName = "ReferralSourceGUID"
        Me.colReferralSourceID.Name = "colReferralSourceID"
        Me.colReferralSourceID.Visible = True
        Me.colReferralSourceID.VisibleIndex = 5
        Me.colReferralSourceID.Width = 73
        '
        'ddReferralSource
        '
        Me.ddReferralSource.AutoHeight = False
        Me.ddReferralSource.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddReferralSource.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ReferralSourceID", "ReferralSourceID", 178, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Near), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ReferralSource", "ReferralSource", 154, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Near)})
        Me.ddReferralSource.DisplayMember = "ReferralSource"
        Me.ddReferralSource.Name = "ddReferralSource"
        Me.ddReferralSource.NullText = ""
        Me.ddReferralSource.ValueMember = "ReferralSourceID"
        '
        'colReferrerFullNameAndTitle
        '
        Me.colReferrerFullNameAndTitle.FieldName = FieldName
        Me.colReferrerFullNameAndTitle.Name = "colReferrerFullNameAndTitle"
        '
        'colReferrerLastFirstName
        '
        Me.colReferrerLastFirstName.FieldName = "ReferrerLastFirstName"
        Me.colReferrerLastFirstName.Name = "colReferrerLastFirstName"
        '
        'btnAddressDisabled
        '
        Me.btnAddressDisabled.AutoHeight = False
        Me.btnAddressDisabled.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Down, "", -1, False, False, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "", Nothing, Nothing, False)})
        Me.btnAddressDisabled.Name = "btnAddressDisabled"
        Me.btnAddressDisabled.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'GridView2
        '
        Me.GridView2.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn6, Me.GridColumn7, Me.GridColumn11, Me.GridColumn12, Me.GridColumn14, Me.GridColumn15, Me.GridColumn16, Me.GridColumn17, Me.GridColumn18, Me.GridColumn19, Me.GridColumn20, Me.GridColumn21, Me.colReferrerInactive1})
        Me.GridView2.GridControl = Me.MaintenanceGridControl
        Me.GridView2.Name = "GridView2"
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "ReferrerID"
        Me.GridColumn1.FieldName = "ReferrerID"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Provider ID"
        Me.GridColumn2.FieldName = "ReferrerProviderID"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Title"
        Me.GridColumn3.ColumnEdit = Me.ddTitle
        Me.GridColumn3.FieldName = "ReferrerTitleGUID"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 2
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "First Name"
        Me.GridColumn4.FieldName = "ReferrerFirstName"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 3
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Last Name"
        Me.GridColumn5.FieldName = "ReferrerLastName"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 4
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "Organisation"
        Me.GridColumn6.FieldName = "ReferrerOrganisation"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 5
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "ReferrerCreated"
        Me.GridColumn7.FieldName = "ReferrerCreated"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 6
        '
        'GridColumn11
        '
        Me.GridColumn11.Caption = "ReferrerFullName"
        Me.GridColumn11.FieldName = "ReferrerFullName"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.OptionsColumn.ReadOnly = True
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 7
        '
        'GridColumn12
        '
        Me.GridColumn12.Caption = "ReferrerEmail"
        Me.GridColumn12.FieldName = "ReferrerEmail"
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 8
        '
        'GridColumn14
        '
        Me.GridColumn14.Caption = "ReferrerPhone1"
        Me.GridColumn14.FieldName = "ReferrerPhone1"
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 9
        '
        'GridColumn15
        '
        Me.GridColumn15.Caption = "ReferrerPhone2"
        Me.GridColumn15.FieldName = "ReferrerPhone2"
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 10
        '
        'GridColumn16
        '
        Me.GridColumn16.Caption = "ReferrerFax"
        Me.GridColumn16.FieldName = "ReferrerFax"
        Me.GridColumn16.Name = "GridColumn16"
        Me.GridColumn16.Visible = True
        Me.GridColumn16.VisibleIndex = 11
        '
        'GridColumn17
        '
        Me.GridColumn17.Caption = "ReferrerAddressLine1"
        Me.GridColumn17.FieldName = "ReferrerAddressLine1"
        Me.GridColumn17.Name = "GridColumn17"
        Me.GridColumn17.Visible = True
        Me.GridColumn17.VisibleIndex = 12
        '
        'GridColumn18
        '
        Me.GridColumn18.Caption = "ReferrerAddressLine2"
        Me.GridColumn18.FieldName = "ReferrerAddressLine2"
        Me.GridColumn18.Name = "GridColumn18"
        Me.GridColumn18.Visible = True
        Me.GridColumn18.VisibleIndex = 13
        '
        'GridColumn19
        '
        Me.GridColumn19.Caption = "ReferrerSuburb"
        Me.GridColumn19.FieldName = "ReferrerSuburb"
        Me.GridColumn19.Name = "GridColumn19"
        Me.GridColumn19.Visible = True
        Me.GridColumn19.VisibleIndex = 14
        '
        'GridColumn20
        '
        Me.GridColumn20.Caption = "ReferrerPostcode"
        Me.GridColumn20.FieldName = "ReferrerPostcode"
        Me.GridColumn20.Name = "GridColumn20"
        Me.GridColumn20.Visible = True
        Me.GridColumn20.VisibleIndex = 15
        '
        'GridColumn21
        '
        Me.GridColumn21.Caption = "ReferrerStateRegion"
        Me.GridColumn21.FieldName = "ReferrerStateRegion"
        Me.GridColumn21.Name = "GridColumn21"
        Me.GridColumn21.Visible = True
        Me.GridColumn21.VisibleIndex = 16
        '
        'colReferrerInactive1
        '
        Me.colReferrerInactive1.Caption = "Inactive"
        Me.colReferrerInactive1.ColumnEdit = Me.chkInactive
        Me.colReferrerInactive1.FieldName = "ReferrerInactive"
        Me.colReferrerInactive1.Name = "colReferrerInactive1"
        Me.colReferrerInactive1.Visible = True
        Me.colReferrerInactive1.VisibleIndex = 17
        '
        'LayoutControl1
        '
        Me.LayoutControl1.AllowCustomizationMenu = False
        Me.LayoutControl1.Controls.Add(Me.DataLayoutControl1)
        Me.LayoutControl1.Controls.Add(Me.MaintenanceGridControl)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.LayoutVersion = "4.0.0.0"
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsSerialization.DiscardOldItems = True
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(595, 660)
        Me.LayoutControl1.TabIndex = 2
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'DataLayoutControl1
        '
        Me.DataLayoutControl1.AllowCustomizationMenu = False
        Me.DataLayoutControl1.Controls.Add(Me.ReferrerInactiveCheckEdit)
        Me.DataLayoutControl1.Controls.Add(Me.MedicalObjectsSearchButton)
        Me.DataLayoutControl1.Controls.Add(Me.MedicalObjectUserIDTextEdit)
        Me.DataLayoutControl1.Controls.Add(Me.ReferralNetSearchButton)
        Me.DataLayoutControl1.Controls.Add(Me.ArgusSearchButton)
        Me.DataLayoutControl1.Controls.Add(Me.ReferralNetUserIDTextEdit)
        Me.DataLayoutControl1.Controls.Add(Me.ReferrerGUIDTextEdit)
        Me.DataLayoutControl1.Controls.Add(Me.ReferrerTitleGUIDLookUpEdit)
        Me.DataLayoutControl1.Controls.Add(Me.ReferrerFirstNameTextEdit)
        Me.DataLayoutControl1.Controls.Add(Me.ReferrerLastNameTextEdit)
        Me.DataLayoutControl1.Controls.Add(Me.ReferrerOrganisationTextEdit)
        Me.DataLayoutControl1.Controls.Add(Me.ReferrerCreatedDateEdit)
        Me.DataLayoutControl1.Controls.Add(Me.ReferrerPhone1TextEdit)
        Me.DataLayoutControl1.Controls.Add(Me.ReferrerPhone2TextEdit)
        Me.DataLayoutControl1.Controls.Add(Me.ReferrerFaxTextEdit)
        Me.DataLayoutControl1.Controls.Add(Me.ReferrerAddressLine1TextEdit)
        Me.DataLayoutControl1.Controls.Add(Me.ReferrerAddressLine2TextEdit)
        Me.DataLayoutControl1.Controls.Add(Me.ReferrerPostcodeGUIDLookUpEdit)
        Me.DataLayoutControl1.Controls.Add(Me.ReferrerProviderIDTextEdit)
        Me.DataLayoutControl1.Controls.Add(Me.ReferrerEmailTextEdit)
        Me.DataLayoutControl1.Controls.Add(Me.ReferralSourceGUIDLookUpEdit)
        Me.DataLayoutControl1.Controls.Add(Me.ArgusEmailAddressTextEdit)
        Me.DataLayoutControl1.Controls.Add(Me.ReferrerSecureMessagingProviderLookupEdit)
        Me.DataLayoutControl1.Controls.Add(Me.ReferrerATAPSCodeTextEdit)
        Me.DataLayoutControl1.Controls.Add(Me.ReferrerATAPSTypeComboBoxEdit)
        Me.DataLayoutControl1.DataSource = Me.ReferrersBindingSource
        Me.DataLayoutControl1.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.ItemForReferrerGUID, Me.ItemForReferrerCreated})
        Me.DataLayoutControl1.Location = New System.Drawing.Point(12, 268)
        Me.DataLayoutControl1.Name = "DataLayoutControl1"
        Me.DataLayoutControl1.Root = Me.LayoutControlGroup2
        Me.DataLayoutControl1.Size = New System.Drawing.Size(571, 380)
        Me.DataLayoutControl1.TabIndex = 4
        Me.DataLayoutControl1.Text = "DataLayoutControl1"
        '
        'ReferrerInactiveCheckEdit
        '
        Me.ReferrerInactiveCheckEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferrersBindingSource, "ReferrerInactive", True))
        Me.ReferrerInactiveCheckEdit.Location = New System.Drawing.Point(411, 2)
        Me.ReferrerInactiveCheckEdit.Name = "ReferrerInactiveCheckEdit"
        Me.ReferrerInactiveCheckEdit.Properties.Caption = "Inactive"
        Me.ReferrerInactiveCheckEdit.Size = New System.Drawing.Size(158, 19)
        Me.ReferrerInactiveCheckEdit.StyleController = Me.DataLayoutControl1
        Me.ReferrerInactiveCheckEdit.TabIndex = 34
        '
        'MedicalObjectsSearchButton
        '
        Me.MedicalObjectsSearchButton.Enabled = False
        Me.MedicalObjectsSearchButton.Image = Global.vellaLix.UI.My.Resources.Resources.info_16
        Me.MedicalObjectsSearchButton.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.MedicalObjectsSearchButton.Location = New System.Drawing.Point(539, 342)
        Me.MedicalObjectsSearchButton.Name = "MedicalObjectsSearchButton"
        Me.MedicalObjectsSearchButton.Size = New System.Drawing.Size(30, 22)
        Me.MedicalObjectsSearchButton.StyleController = Me.DataLayoutControl1
        Me.MedicalObjectsSearchButton.TabIndex = 33
        '
        'MedicalObjectUserIDTextEdit
        '
        Me.MedicalObjectUserIDTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferrersBindingSource, "MedicalObjectsUserID", True))
        Me.MedicalObjectUserIDTextEdit.Enabled = False
        Me.MedicalObjectUserIDTextEdit.Location = New System.Drawing.Point(374, 342)
        Me.MedicalObjectUserIDTextEdit.Name = "MedicalObjectUserIDTextEdit"
        Me.MedicalObjectUserIDTextEdit.Size = New System.Drawing.Size(161, 20)
        Me.MedicalObjectUserIDTextEdit.StyleController = Me.DataLayoutControl1
        Me.MedicalObjectUserIDTextEdit.TabIndex = 32
        '
        'ReferralNetSearchButton
        '
        Me.ReferralNetSearchButton.Enabled = False
        Me.ReferralNetSearchButton.Image = Global.vellaLix.UI.My.Resources.Resources.Search16
        Me.ReferralNetSearchButton.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.ReferralNetSearchButton.Location = New System.Drawing.Point(539, 316)
        Me.ReferralNetSearchButton.Name = "ReferralNetSearchButton"
        Me.ReferralNetSearchButton.Size = New System.Drawing.Size(30, 22)
        Me.ReferralNetSearchButton.StyleController = Me.DataLayoutControl1
        Me.ReferralNetSearchButton.TabIndex = 31
        '
        'ArgusSearchButton
        '
        Me.ArgusSearchButton.Enabled = False
        Me.ArgusSearchButton.Image = Global.vellaLix.UI.My.Resources.Resources.Search16
        Me.ArgusSearchButton.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.ArgusSearchButton.Location = New System.Drawing.Point(539, 290)
        Me.ArgusSearchButton.Name = "ArgusSearchButton"
        Me.ArgusSearchButton.Size = New System.Drawing.Size(30, 22)
        Me.ArgusSearchButton.StyleController = Me.DataLayoutControl1
        Me.ArgusSearchButton.TabIndex = 30
        '
        'ReferralNetUserIDTextEdit
        '
        Me.ReferralNetUserIDTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferrersBindingSource, "ReferralNetUserID", True))
        Me.ReferralNetUserIDTextEdit.Enabled = False
        Me.ReferralNetUserIDTextEdit.Location = New System.Drawing.Point(374, 316)
        Me.ReferralNetUserIDTextEdit.Name = "ReferralNetUserIDTextEdit"
        Me.ReferralNetUserIDTextEdit.Size = New System.Drawing.Size(161, 20)
        Me.ReferralNetUserIDTextEdit.StyleController = Me.DataLayoutControl1
        Me.ReferralNetUserIDTextEdit.TabIndex = 29
        '
        'ReferrerGUIDTextEdit
        '
        Me.ReferrerGUIDTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferrersBindingSource, IDField, True))
        Me.ReferrerGUIDTextEdit.Location = New System.Drawing.Point(0, 0)
        Me.ReferrerGUIDTextEdit.Name = "ReferrerGUIDTextEdit"
        Me.ReferrerGUIDTextEdit.Size = New System.Drawing.Size(0, 20)
        Me.ReferrerGUIDTextEdit.StyleController = Me.DataLayoutControl1
        Me.ReferrerGUIDTextEdit.TabIndex = 4
        '
        'ReferrerTitleGUIDLookUpEdit
        '
        Me.ReferrerTitleGUIDLookUpEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferrersBindingSource, "ReferrerTitleGUID", True))
        Me.ReferrerTitleGUIDLookUpEdit.Location = New System.Drawing.Point(140, 2)
        Me.ReferrerTitleGUIDLookUpEdit.Name = "ReferrerTitleGUIDLookUpEdit"
        Me.ReferrerTitleGUIDLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ReferrerTitleGUIDLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("TitleGUID", "Title GUID", 71, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Near), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Title", "Title", 30, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Near)})
        Me.ReferrerTitleGUIDLookUpEdit.Properties.DataSource = Me.TitlesBindingSource
        Me.ReferrerTitleGUIDLookUpEdit.Properties.DisplayMember = "Title"
        Me.ReferrerTitleGUIDLookUpEdit.Properties.NullText = ""
        Me.ReferrerTitleGUIDLookUpEdit.Properties.ValueMember = "TitleGUID"
        Me.ReferrerTitleGUIDLookUpEdit.Size = New System.Drawing.Size(103, 20)
        Me.ReferrerTitleGUIDLookUpEdit.StyleController = Me.DataLayoutControl1
        Me.ReferrerTitleGUIDLookUpEdit.TabIndex = 5
        '
        'ReferrerFirstNameTextEdit
        '
        Me.ReferrerFirstNameTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferrersBindingSource, "ReferrerFirstName", True))
        Me.ReferrerFirstNameTextEdit.Location = New System.Drawing.Point(140, 26)
        Me.ReferrerFirstNameTextEdit.Name = "ReferrerFirstNameTextEdit"
        Me.ReferrerFirstNameTextEdit.Size = New System.Drawing.Size(185, 20)
        Me.ReferrerFirstNameTextEdit.StyleController = Me.DataLayoutControl1
        Me.ReferrerFirstNameTextEdit.TabIndex = 7
        '
        'ReferrerLastNameTextEdit
        '
        Me.ReferrerLastNameTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferrersBindingSource, "ReferrerLastName", True))
        Me.ReferrerLastNameTextEdit.Location = New System.Drawing.Point(140, 50)
        Me.ReferrerLastNameTextEdit.Name = "ReferrerLastNameTextEdit"
        Me.ReferrerLastNameTextEdit.Size = New System.Drawing.Size(185, 20)
        Me.ReferrerLastNameTextEdit.StyleController = Me.DataLayoutControl1
        Me.ReferrerLastNameTextEdit.TabIndex = 8
        '
        'ReferrerOrganisationTextEdit
        '
        Me.ReferrerOrganisationTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferrersBindingSource, "ReferrerOrganisation", True))
        Me.ReferrerOrganisationTextEdit.Location = New System.Drawing.Point(140, 74)
        Me.ReferrerOrganisationTextEdit.Name = "ReferrerOrganisationTextEdit"
        Me.ReferrerOrganisationTextEdit.Size = New System.Drawing.Size(429, 20)
        Me.ReferrerOrganisationTextEdit.StyleController = Me.DataLayoutControl1
        Me.ReferrerOrganisationTextEdit.TabIndex = 9
        '
        'ReferrerCreatedDateEdit
        '
        Me.ReferrerCreatedDateEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferrersBindingSource, "ReferrerCreated", True))
        Me.ReferrerCreatedDateEdit.EditValue = Nothing
        Me.ReferrerCreatedDateEdit.Location = New System.Drawing.Point(0, 0)
        Me.ReferrerCreatedDateEdit.Name = "ReferrerCreatedDateEdit"
        Me.ReferrerCreatedDateEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ReferrerCreatedDateEdit.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ReferrerCreatedDateEdit.Size = New System.Drawing.Size(0, 20)
        Me.ReferrerCreatedDateEdit.StyleController = Me.DataLayoutControl1
        Me.ReferrerCreatedDateEdit.TabIndex = 10
        '
        'ReferrerPhone1TextEdit
        '
        Me.ReferrerPhone1TextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferrersBindingSource, "ReferrerPhone1", True))
        Me.ReferrerPhone1TextEdit.Location = New System.Drawing.Point(140, 98)
        Me.ReferrerPhone1TextEdit.Name = "ReferrerPhone1TextEdit"
        Me.ReferrerPhone1TextEdit.Size = New System.Drawing.Size(113, 20)
        Me.ReferrerPhone1TextEdit.StyleController = Me.DataLayoutControl1
        Me.ReferrerPhone1TextEdit.TabIndex = 13
        '
        'ReferrerPhone2TextEdit
        '
        Me.ReferrerPhone2TextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferrersBindingSource, "ReferrerPhone2", True))
        Me.ReferrerPhone2TextEdit.Location = New System.Drawing.Point(395, 98)
        Me.ReferrerPhone2TextEdit.Name = "ReferrerPhone2TextEdit"
        Me.ReferrerPhone2TextEdit.Size = New System.Drawing.Size(94, 20)
        Me.ReferrerPhone2TextEdit.StyleController = Me.DataLayoutControl1
        Me.ReferrerPhone2TextEdit.TabIndex = 14
        '
        'ReferrerFaxTextEdit
        '
        Me.ReferrerFaxTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferrersBindingSource, "ReferrerFax", True))
        Me.ReferrerFaxTextEdit.Location = New System.Drawing.Point(140, 122)
        Me.ReferrerFaxTextEdit.Name = "ReferrerFaxTextEdit"
        Me.ReferrerFaxTextEdit.Size = New System.Drawing.Size(113, 20)
        Me.ReferrerFaxTextEdit.StyleController = Me.DataLayoutControl1
        Me.ReferrerFaxTextEdit.TabIndex = 15
        '
        'ReferrerAddressLine1TextEdit
        '
        Me.ReferrerAddressLine1TextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferrersBindingSource, "ReferrerAddressLine1", True))
        Me.ReferrerAddressLine1TextEdit.Location = New System.Drawing.Point(140, 146)
        Me.ReferrerAddressLine1TextEdit.Name = "ReferrerAddressLine1TextEdit"
        Me.ReferrerAddressLine1TextEdit.Size = New System.Drawing.Size(429, 20)
        Me.ReferrerAddressLine1TextEdit.StyleController = Me.DataLayoutControl1
        Me.ReferrerAddressLine1TextEdit.TabIndex = 16
        '
        'ReferrerAddressLine2TextEdit
        '
        Me.ReferrerAddressLine2TextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferrersBindingSource, "ReferrerAddressLine2", True))
        Me.ReferrerAddressLine2TextEdit.Location = New System.Drawing.Point(140, 170)
        Me.ReferrerAddressLine2TextEdit.Name = "ReferrerAddressLine2TextEdit"
        Me.ReferrerAddressLine2TextEdit.Size = New System.Drawing.Size(429, 20)
        Me.ReferrerAddressLine2TextEdit.StyleController = Me.DataLayoutControl1
        Me.ReferrerAddressLine2TextEdit.TabIndex = 17
        '
        'ReferrerPostcodeGUIDLookUpEdit
        '
        Me.ReferrerPostcodeGUIDLookUpEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferrersBindingSource, "ReferrerPostcodeGUID", True))
        Me.ReferrerPostcodeGUIDLookUpEdit.Location = New System.Drawing.Point(140, 194)
        Me.ReferrerPostcodeGUIDLookUpEdit.Name = "ReferrerPostcodeGUIDLookUpEdit"
        Me.ReferrerPostcodeGUIDLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ReferrerPostcodeGUIDLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("PostcodeGUID", "Name1", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Suburb", "Suburb"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Postcode", "Postcode")})
        Me.ReferrerPostcodeGUIDLookUpEdit.Properties.ImmediatePopup = True
        Me.ReferrerPostcodeGUIDLookUpEdit.Properties.NullText = ""
        Me.ReferrerPostcodeGUIDLookUpEdit.Size = New System.Drawing.Size(298, 20)
        Me.ReferrerPostcodeGUIDLookUpEdit.StyleController = Me.DataLayoutControl1
        Me.ReferrerPostcodeGUIDLookUpEdit.TabIndex = 18
        '
        'ReferrerProviderIDTextEdit
        '
        Me.ReferrerProviderIDTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferrersBindingSource, "ReferrerProviderID", True))
        Me.ReferrerProviderIDTextEdit.Location = New System.Drawing.Point(140, 218)
        Me.ReferrerProviderIDTextEdit.Name = "ReferrerProviderIDTextEdit"
        Me.ReferrerProviderIDTextEdit.Size = New System.Drawing.Size(135, 20)
        Me.ReferrerProviderIDTextEdit.StyleController = Me.DataLayoutControl1
        Me.ReferrerProviderIDTextEdit.TabIndex = 19
        '
        'ReferrerEmailTextEdit
        '
        Me.ReferrerEmailTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferrersBindingSource, "ReferrerEmail", True))
        Me.ReferrerEmailTextEdit.Location = New System.Drawing.Point(140, 242)
        Me.ReferrerEmailTextEdit.Name = "ReferrerEmailTextEdit"
        Me.ReferrerEmailTextEdit.Size = New System.Drawing.Size(135, 20)
        Me.ReferrerEmailTextEdit.StyleController = Me.DataLayoutControl1
        Me.ReferrerEmailTextEdit.TabIndex = 24
        '
        'ReferralSourceGUIDLookUpEdit
        '
        Me.ReferralSourceGUIDLookUpEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferrersBindingSource, "ReferralSourceGUID", True))
        Me.ReferralSourceGUIDLookUpEdit.Location = New System.Drawing.Point(140, 266)
        Me.ReferralSourceGUIDLookUpEdit.Name = "ReferralSourceGUIDLookUpEdit"
        Me.ReferralSourceGUIDLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ReferralSourceGUIDLookUpEdit.Properties.NullText = ""
        Me.ReferralSourceGUIDLookUpEdit.Properties.ShowHeader = False
        Me.ReferralSourceGUIDLookUpEdit.Size = New System.Drawing.Size(135, 20)
        Me.ReferralSourceGUIDLookUpEdit.StyleController = Me.DataLayoutControl1
        Me.ReferralSourceGUIDLookUpEdit.TabIndex = 26
        '
        'ArgusEmailAddressTextEdit
        '
        Me.ArgusEmailAddressTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferrersBindingSource, "ArgusEmailAddress", True))
        Me.ArgusEmailAddressTextEdit.Enabled = False
        Me.ArgusEmailAddressTextEdit.Location = New System.Drawing.Point(374, 290)
        Me.ArgusEmailAddressTextEdit.Name = "ArgusEmailAddressTextEdit"
        Me.ArgusEmailAddressTextEdit.Size = New System.Drawing.Size(161, 20)
        Me.ArgusEmailAddressTextEdit.StyleController = Me.DataLayoutControl1
        Me.ArgusEmailAddressTextEdit.TabIndex = 27
        '
        'ReferrerSecureMessagingProviderLookupEdit
        '
        Me.ReferrerSecureMessagingProviderLookupEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferrersBindingSource, "ReferrerSecureMessagingProvider", True))
        Me.ReferrerSecureMessagingProviderLookupEdit.EditValue = ""
        Me.ReferrerSecureMessagingProviderLookupEdit.Location = New System.Drawing.Point(140, 290)
        Me.ReferrerSecureMessagingProviderLookupEdit.Name = "ReferrerSecureMessagingProviderLookupEdit"
        Me.ReferrerSecureMessagingProviderLookupEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ReferrerSecureMessagingProviderLookupEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ID", "Name7", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("SecureMessagingProvider", 15, "Name8"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("SecureMessagingProviderName", "Name9")})
        Me.ReferrerSecureMessagingProviderLookupEdit.Properties.NullText = "<Not Selected>"
        Me.ReferrerSecureMessagingProviderLookupEdit.Properties.PopupSizeable = False
        Me.ReferrerSecureMessagingProviderLookupEdit.Properties.ShowFooter = False
        Me.ReferrerSecureMessagingProviderLookupEdit.Properties.ShowHeader = False
        Me.ReferrerSecureMessagingProviderLookupEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.ReferrerSecureMessagingProviderLookupEdit.Size = New System.Drawing.Size(92, 20)
        Me.ReferrerSecureMessagingProviderLookupEdit.StyleController = Me.DataLayoutControl1
        ToolTipTitleItem1.Text = "Legend"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "A - Argus" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "M - Medical Objects" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "R - ReferralNet"
        SuperToolTip2.Items.Add(ToolTipTitleItem1)
        SuperToolTip2.Items.Add(ToolTipItem4)
        Me.ReferrerSecureMessagingProviderLookupEdit.SuperTip = SuperToolTip2
        Me.ReferrerSecureMessagingProviderLookupEdit.TabIndex = 28
        '
        'ReferrerATAPSCodeTextEdit
        '
        Me.ReferrerATAPSCodeTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferrersBindingSource, "ReferrerATAPSCode", True))
        Me.ReferrerATAPSCodeTextEdit.EditValue = ""
        Me.ReferrerATAPSCodeTextEdit.Location = New System.Drawing.Point(417, 266)
        Me.ReferrerATAPSCodeTextEdit.Name = "ReferrerATAPSCodeTextEdit"
        Me.ReferrerATAPSCodeTextEdit.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Buffered
        Me.ReferrerATAPSCodeTextEdit.Properties.Mask.EditMask = "n0"
        Me.ReferrerATAPSCodeTextEdit.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ReferrerATAPSCodeTextEdit.Size = New System.Drawing.Size(152, 20)
        Me.ReferrerATAPSCodeTextEdit.StyleController = Me.DataLayoutControl1
        Me.ReferrerATAPSCodeTextEdit.TabIndex = 35
        '
        'ReferrerATAPSTypeComboBoxEdit
        '
        Me.ReferrerATAPSTypeComboBoxEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ReferrersBindingSource, "ReferrerATAPSType", True))
        Me.ReferrerATAPSTypeComboBoxEdit.EditValue = ""
        Me.ReferrerATAPSTypeComboBoxEdit.Location = New System.Drawing.Point(417, 242)
        Me.ReferrerATAPSTypeComboBoxEdit.Name = "ReferrerATAPSTypeComboBoxEdit"
        Me.ReferrerATAPSTypeComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ReferrerATAPSTypeComboBoxEdit.Properties.Items.AddRange(New Object() {"GP", "Community Mental Health", "Psychiatrist", "Emergency Department", "Case Manager", "Midwife", "Obstetrician", "Maternal health nurse", "NGO"})
        Me.ReferrerATAPSTypeComboBoxEdit.Size = New System.Drawing.Size(152, 20)
        Me.ReferrerATAPSTypeComboBoxEdit.StyleController = Me.DataLayoutControl1
        Me.ReferrerATAPSTypeComboBoxEdit.TabIndex = 36
        '
        'ItemForReferrerGUID
        '
        Me.ItemForReferrerGUID.Control = Me.ReferrerGUIDTextEdit
        Me.ItemForReferrerGUID.CustomizationFormText = "Referrer GUID"
        Me.ItemForReferrerGUID.Location = New System.Drawing.Point(0, 0)
        Me.ItemForReferrerGUID.Name = "ItemForReferrerGUID"
        Me.ItemForReferrerGUID.Size = New System.Drawing.Size(0, 0)
        Me.ItemForReferrerGUID.Text = "Referrer GUID"
        Me.ItemForReferrerGUID.TextSize = New System.Drawing.Size(50, 20)
        Me.ItemForReferrerGUID.TextToControlDistance = 5
        '
        'ItemForReferrerCreated
        '
        Me.ItemForReferrerCreated.Control = Me.ReferrerCreatedDateEdit
        Me.ItemForReferrerCreated.CustomizationFormText = "Referrer Created"
        Me.ItemForReferrerCreated.Location = New System.Drawing.Point(0, 0)
        Me.ItemForReferrerCreated.Name = "ItemForReferrerCreated"
        Me.ItemForReferrerCreated.Size = New System.Drawing.Size(0, 0)
        Me.ItemForReferrerCreated.Text = "Referrer Created"
        Me.ItemForReferrerCreated.TextSize = New System.Drawing.Size(50, 20)
        Me.ItemForReferrerCreated.TextToControlDistance = 5
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "LayoutControlGroup2"
        Me.LayoutControlGroup2.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[False]
        Me.LayoutControlGroup2.GroupBordersVisible = False
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup3})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "Root"
        Me.LayoutControlGroup2.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(571, 380)
        Me.LayoutControlGroup2.Text = "Root"
        Me.LayoutControlGroup2.TextVisible = False
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.AllowDrawBackground = False
        Me.LayoutControlGroup3.CustomizationFormText = "autoGeneratedGroup0"
        Me.LayoutControlGroup3.GroupBordersVisible = False
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.ItemForReferrerTitleGUID, Me.ItemForReferrerFirstName, Me.ItemForReferrerLastName, Me.ItemForReferrerOrganisation, Me.ItemForReferrerPhone1, Me.ItemForReferrerFax, Me.ItemForReferrerAddressLine1, Me.ItemForReferrerAddressLine2, Me.ItemForReferrerPostcodeGUID, Me.ItemForReferrerProviderID, Me.ItemForReferrerEmail, Me.ItemForReferralSourceGUID, Me.ArgusEmailAddressLayoutItem, Me.ItemForReferrerPhone2, Me.ItemForReferrerSecureMessagingProvider, Me.ReferralNetUserIDLayoutControlItem, Me.ArgusSearchLayoutControlItem, Me.ReferralNetSearchLayoutControlItem, Me.MedicalObjectsLayoutControlItem, Me.MedicalObjectsSearchLayoutControlItem, Me.SimpleLabelItem1, Me.EmptySpaceItem1, Me.EmptySpaceItem2, Me.EmptySpaceItem3, Me.EmptySpaceItem4, Me.EmptySpaceItem5, Me.EmptySpaceItem6, Me.EmptySpaceItem7, Me.LayoutControlItem3, Me.ItemForReferrerATAPSCode, Me.LayoutControlItem4, Me.EmptySpaceItem8})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "autoGeneratedGroup0"
        Me.LayoutControlGroup3.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(571, 380)
        Me.LayoutControlGroup3.Text = "autoGeneratedGroup0"
        '
        'ItemForReferrerTitleGUID
        '
        Me.ItemForReferrerTitleGUID.Control = Me.ReferrerTitleGUIDLookUpEdit
        Me.ItemForReferrerTitleGUID.CustomizationFormText = "Title"
        Me.ItemForReferrerTitleGUID.Location = New System.Drawing.Point(0, 0)
        Me.ItemForReferrerTitleGUID.Name = "ItemForReferrerTitleGUID"
        Me.ItemForReferrerTitleGUID.Size = New System.Drawing.Size(245, 24)
        Me.ItemForReferrerTitleGUID.Text = "Title"
        Me.ItemForReferrerTitleGUID.TextSize = New System.Drawing.Size(133, 13)
        Me.ItemForReferrerTitleGUID.TextToControlDistance = 5
        '
        'ItemForReferrerFirstName
        '
        Me.ItemForReferrerFirstName.Control = Me.ReferrerFirstNameTextEdit
        Me.ItemForReferrerFirstName.CustomizationFormText = "Referrer First Name"
        Me.ItemForReferrerFirstName.Location = New System.Drawing.Point(0, 24)
        Me.ItemForReferrerFirstName.Name = "ItemForReferrerFirstName"
        Me.ItemForReferrerFirstName.Size = New System.Drawing.Size(327, 24)
        Me.ItemForReferrerFirstName.Text = "Referrer First Name"
        Me.ItemForReferrerFirstName.TextSize = New System.Drawing.Size(133, 13)
        Me.ItemForReferrerFirstName.TextToControlDistance = 5
        '
        'ItemForReferrerLastName
        '
        Me.ItemForReferrerLastName.Control = Me.ReferrerLastNameTextEdit
        Me.ItemForReferrerLastName.CustomizationFormText = "Last Name"
        Me.ItemForReferrerLastName.Location = New System.Drawing.Point(0, 48)
        Me.ItemForReferrerLastName.Name = "ItemForReferrerLastName"
        Me.ItemForReferrerLastName.Size = New System.Drawing.Size(327, 24)
        Me.ItemForReferrerLastName.Text = "Last Name"
        Me.ItemForReferrerLastName.TextSize = New System.Drawing.Size(133, 13)
        Me.ItemForReferrerLastName.TextToControlDistance = 5
        '
        'ItemForReferrerOrganisation
        '
        Me.ItemForReferrerOrganisation.Control = Me.ReferrerOrganisationTextEdit
        Me.ItemForReferrerOrganisation.CustomizationFormText = "Referrer Organisation"
        Me.ItemForReferrerOrganisation.Location = New System.Drawing.Point(0, 72)
        Me.ItemForReferrerOrganisation.Name = "ItemForReferrerOrganisation"
        Me.ItemForReferrerOrganisation.Size = New System.Drawing.Size(571, 24)
        Me.ItemForReferrerOrganisation.Text = "Referrer Organisation"
        Me.ItemForReferrerOrganisation.TextSize = New System.Drawing.Size(133, 13)
        Me.ItemForReferrerOrganisation.TextToControlDistance = 5
        '
        'ItemForReferrerPhone1
        '
        Me.ItemForReferrerPhone1.Control = Me.ReferrerPhone1TextEdit
        Me.ItemForReferrerPhone1.CustomizationFormText = "Phone1"
        Me.ItemForReferrerPhone1.Location = New System.Drawing.Point(0, 96)
        Me.ItemForReferrerPhone1.Name = "ItemForReferrerPhone1"
        Me.ItemForReferrerPhone1.Size = New System.Drawing.Size(255, 24)
        Me.ItemForReferrerPhone1.Text = "Phone1"
        Me.ItemForReferrerPhone1.TextSize = New System.Drawing.Size(133, 13)
        Me.ItemForReferrerPhone1.TextToControlDistance = 5
        '
        'ItemForReferrerFax
        '
        Me.ItemForReferrerFax.Control = Me.ReferrerFaxTextEdit
        Me.ItemForReferrerFax.CustomizationFormText = "Fax"
        Me.ItemForReferrerFax.Location = New System.Drawing.Point(0, 120)
        Me.ItemForReferrerFax.Name = "ItemForReferrerFax"
        Me.ItemForReferrerFax.Size = New System.Drawing.Size(255, 24)
        Me.ItemForReferrerFax.Text = "Fax"
        Me.ItemForReferrerFax.TextSize = New System.Drawing.Size(133, 13)
        Me.ItemForReferrerFax.TextToControlDistance = 5
        '
        'ItemForReferrerAddressLine1
        '
        Me.ItemForReferrerAddressLine1.Control = Me.ReferrerAddressLine1TextEdit
        Me.ItemForReferrerAddressLine1.CustomizationFormText = "Address Line1"
        Me.ItemForReferrerAddressLine1.Location = New System.Drawing.Point(0, 144)
        Me.ItemForReferrerAddressLine1.Name = "ItemForReferrerAddressLine1"
        Me.ItemForReferrerAddressLine1.Size = New System.Drawing.Size(571, 24)
        Me.ItemForReferrerAddressLine1.Text = "Address Line1"
        Me.ItemForReferrerAddressLine1.TextSize = New System.Drawing.Size(133, 13)
        Me.ItemForReferrerAddressLine1.TextToControlDistance = 5
        '
        'ItemForReferrerAddressLine2
        '
        Me.ItemForReferrerAddressLine2.Control = Me.ReferrerAddressLine2TextEdit
        Me.ItemForReferrerAddressLine2.CustomizationFormText = "Address Line2"
        Me.ItemForReferrerAddressLine2.Location = New System.Drawing.Point(0, 168)
        Me.ItemForReferrerAddressLine2.Name = "ItemForReferrerAddressLine2"
        Me.ItemForReferrerAddressLine2.Size = New System.Drawing.Size(571, 24)
        Me.ItemForReferrerAddressLine2.Text = "Address Line2"
        Me.ItemForReferrerAddressLine2.TextSize = New System.Drawing.Size(133, 13)
        Me.ItemForReferrerAddressLine2.TextToControlDistance = 5
        '
        'ItemForReferrerPostcodeGUID
        '
        Me.ItemForReferrerPostcodeGUID.Control = Me.ReferrerPostcodeGUIDLookUpEdit
        Me.ItemForReferrerPostcodeGUID.CustomizationFormText = "Suburb/Postcode"
        Me.ItemForReferrerPostcodeGUID.Location = New System.Drawing.Point(0, 192)
        Me.ItemForReferrerPostcodeGUID.Name = "ItemForReferrerPostcodeGUID"
        Me.ItemForReferrerPostcodeGUID.Size = New System.Drawing.Size(440, 24)
        Me.ItemForReferrerPostcodeGUID.Text = "Suburb/Postcode"
        Me.ItemForReferrerPostcodeGUID.TextSize = New System.Drawing.Size(133, 13)
        Me.ItemForReferrerPostcodeGUID.TextToControlDistance = 5
        '
        'ItemForReferrerProviderID
        '
        Me.ItemForReferrerProviderID.Control = Me.ReferrerProviderIDTextEdit
        Me.ItemForReferrerProviderID.CustomizationFormText = "Provider ID"
        Me.ItemForReferrerProviderID.Location = New System.Drawing.Point(0, 216)
        Me.ItemForReferrerProviderID.Name = "ItemForReferrerProviderID"
        Me.ItemForReferrerProviderID.Size = New System.Drawing.Size(277, 24)
        Me.ItemForReferrerProviderID.Text = "Provider ID"
        Me.ItemForReferrerProviderID.TextSize = New System.Drawing.Size(133, 13)
        Me.ItemForReferrerProviderID.TextToControlDistance = 5
        '
        'ItemForReferrerEmail
        '
        Me.ItemForReferrerEmail.Control = Me.ReferrerEmailTextEdit
        Me.ItemForReferrerEmail.CustomizationFormText = "Referrer Email"
        Me.ItemForReferrerEmail.Location = New System.Drawing.Point(0, 240)
        Me.ItemForReferrerEmail.Name = "ItemForReferrerEmail"
        Me.ItemForReferrerEmail.Size = New System.Drawing.Size(277, 24)
        Me.ItemForReferrerEmail.Text = "Referrer Email"
        Me.ItemForReferrerEmail.TextSize = New System.Drawing.Size(133, 13)
        Me.ItemForReferrerEmail.TextToControlDistance = 5
        '
        'ItemForReferralSourceGUID
        '
        Me.ItemForReferralSourceGUID.Control = Me.ReferralSourceGUIDLookUpEdit
        Me.ItemForReferralSourceGUID.CustomizationFormText = "Referral Source"
        Me.ItemForReferralSourceGUID.Location = New System.Drawing.Point(0, 264)
        Me.ItemForReferralSourceGUID.Name = "ItemForReferralSourceGUID"
        Me.ItemForReferralSourceGUID.Size = New System.Drawing.Size(277, 24)
        Me.ItemForReferralSourceGUID.Text = "Referral Source"
        Me.ItemForReferralSourceGUID.TextSize = New System.Drawing.Size(133, 13)
        Me.ItemForReferralSourceGUID.TextToControlDistance = 5
        '
        'ArgusEmailAddressLayoutItem
        '
        Me.ArgusEmailAddressLayoutItem.Control = Me.ArgusEmailAddressTextEdit
        Me.ArgusEmailAddressLayoutItem.CustomizationFormText = "Argus Email Address"
        Me.ArgusEmailAddressLayoutItem.Location = New System.Drawing.Point(234, 288)
        Me.ArgusEmailAddressLayoutItem.Name = "ArgusEmailAddressLayoutItem"
        Me.ArgusEmailAddressLayoutItem.Size = New System.Drawing.Size(303, 26)
        Me.ArgusEmailAddressLayoutItem.Text = "Argus Email Address (A)"
        Me.ArgusEmailAddressLayoutItem.TextSize = New System.Drawing.Size(133, 13)
        Me.ArgusEmailAddressLayoutItem.TextToControlDistance = 5
        '
        'ItemForReferrerPhone2
        '
        Me.ItemForReferrerPhone2.Control = Me.ReferrerPhone2TextEdit
        Me.ItemForReferrerPhone2.CustomizationFormText = "Phone2"
        Me.ItemForReferrerPhone2.Location = New System.Drawing.Point(255, 96)
        Me.ItemForReferrerPhone2.Name = "ItemForReferrerPhone2"
        Me.ItemForReferrerPhone2.Size = New System.Drawing.Size(236, 24)
        Me.ItemForReferrerPhone2.Text = "Phone2"
        Me.ItemForReferrerPhone2.TextSize = New System.Drawing.Size(133, 13)
        Me.ItemForReferrerPhone2.TextToControlDistance = 5
        '
        'ItemForReferrerSecureMessagingProvider
        '
        Me.ItemForReferrerSecureMessagingProvider.Control = Me.ReferrerSecureMessagingProviderLookupEdit
        Me.ItemForReferrerSecureMessagingProvider.CustomizationFormText = "Secure Messaging Provider"
        Me.ItemForReferrerSecureMessagingProvider.Location = New System.Drawing.Point(0, 288)
        Me.ItemForReferrerSecureMessagingProvider.Name = "ItemForReferrerSecureMessagingProvider"
        Me.ItemForReferrerSecureMessagingProvider.OptionsToolTip.IconToolTip = "U - Unknonw, A - Argus, R - ReferralNet, M - Medical Objects"
        Me.ItemForReferrerSecureMessagingProvider.OptionsToolTip.IconToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.ItemForReferrerSecureMessagingProvider.OptionsToolTip.IconToolTipTitle = "Legend"
        Me.ItemForReferrerSecureMessagingProvider.OptionsToolTip.ToolTip = "U - Unknonw, A - Argus, R - ReferralNet, M - Medical Objects"
        Me.ItemForReferrerSecureMessagingProvider.OptionsToolTip.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.ItemForReferrerSecureMessagingProvider.OptionsToolTip.ToolTipTitle = "Legend"
        Me.ItemForReferrerSecureMessagingProvider.Size = New System.Drawing.Size(234, 26)
        Me.ItemForReferrerSecureMessagingProvider.Tag = "U - Unknonw, A - Argus, R - ReferralNet, M - Medical Objects"
        Me.ItemForReferrerSecureMessagingProvider.Text = "Secure Messaging Provider"
        Me.ItemForReferrerSecureMessagingProvider.TextSize = New System.Drawing.Size(133, 13)
        Me.ItemForReferrerSecureMessagingProvider.TextToControlDistance = 5
        '
        'ReferralNetUserIDLayoutControlItem
        '
        Me.ReferralNetUserIDLayoutControlItem.Control = Me.ReferralNetUserIDTextEdit
        Me.ReferralNetUserIDLayoutControlItem.CustomizationFormText = "ReferralNet UserID"
        Me.ReferralNetUserIDLayoutControlItem.Location = New System.Drawing.Point(234, 314)
        Me.ReferralNetUserIDLayoutControlItem.Name = "ReferralNetUserIDLayoutControlItem"
        Me.ReferralNetUserIDLayoutControlItem.Size = New System.Drawing.Size(303, 26)
        Me.ReferralNetUserIDLayoutControlItem.Text = "ReferralNet Account (R)"
        Me.ReferralNetUserIDLayoutControlItem.TextSize = New System.Drawing.Size(133, 13)
        Me.ReferralNetUserIDLayoutControlItem.TextToControlDistance = 5
        '
        'ArgusSearchLayoutControlItem
        '
        Me.ArgusSearchLayoutControlItem.Control = Me.ArgusSearchButton
        Me.ArgusSearchLayoutControlItem.CustomizationFormText = "ArgusSearchLayoutControlItem"
        Me.ArgusSearchLayoutControlItem.Location = New System.Drawing.Point(537, 288)
        Me.ArgusSearchLayoutControlItem.MaxSize = New System.Drawing.Size(34, 26)
        Me.ArgusSearchLayoutControlItem.MinSize = New System.Drawing.Size(34, 26)
        Me.ArgusSearchLayoutControlItem.Name = "ArgusSearchLayoutControlItem"
        Me.ArgusSearchLayoutControlItem.Size = New System.Drawing.Size(34, 26)
        Me.ArgusSearchLayoutControlItem.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.ArgusSearchLayoutControlItem.Text = "ArgusSearchLayoutControlItem"
        Me.ArgusSearchLayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.ArgusSearchLayoutControlItem.TextToControlDistance = 0
        Me.ArgusSearchLayoutControlItem.TextVisible = False
        '
        'ReferralNetSearchLayoutControlItem
        '
        Me.ReferralNetSearchLayoutControlItem.Control = Me.ReferralNetSearchButton
        Me.ReferralNetSearchLayoutControlItem.CustomizationFormText = "ReferralNetSearchLayoutControlItem"
        Me.ReferralNetSearchLayoutControlItem.Location = New System.Drawing.Point(537, 314)
        Me.ReferralNetSearchLayoutControlItem.MaxSize = New System.Drawing.Size(34, 26)
        Me.ReferralNetSearchLayoutControlItem.MinSize = New System.Drawing.Size(34, 26)
        Me.ReferralNetSearchLayoutControlItem.Name = "ReferralNetSearchLayoutControlItem"
        Me.ReferralNetSearchLayoutControlItem.Size = New System.Drawing.Size(34, 26)
        Me.ReferralNetSearchLayoutControlItem.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.ReferralNetSearchLayoutControlItem.Text = "ReferralNetSearchLayoutControlItem"
        Me.ReferralNetSearchLayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.ReferralNetSearchLayoutControlItem.TextToControlDistance = 0
        Me.ReferralNetSearchLayoutControlItem.TextVisible = False
        '
        'MedicalObjectsLayoutControlItem
        '
        Me.MedicalObjectsLayoutControlItem.Control = Me.MedicalObjectUserIDTextEdit
        Me.MedicalObjectsLayoutControlItem.CustomizationFormText = "Medical Objects User ID (M)"
        Me.MedicalObjectsLayoutControlItem.Location = New System.Drawing.Point(234, 340)
        Me.MedicalObjectsLayoutControlItem.Name = "MedicalObjectsLayoutControlItem"
        Me.MedicalObjectsLayoutControlItem.Size = New System.Drawing.Size(303, 30)
        Me.MedicalObjectsLayoutControlItem.Text = "Medical Objects User ID (M)"
        Me.MedicalObjectsLayoutControlItem.TextSize = New System.Drawing.Size(133, 13)
        Me.MedicalObjectsLayoutControlItem.TextToControlDistance = 5
        '
        'MedicalObjectsSearchLayoutControlItem
        '
        Me.MedicalObjectsSearchLayoutControlItem.Control = Me.MedicalObjectsSearchButton
        Me.MedicalObjectsSearchLayoutControlItem.CustomizationFormText = "MedicalObjectsSearchLayoutControlItem"
        Me.MedicalObjectsSearchLayoutControlItem.Location = New System.Drawing.Point(537, 340)
        Me.MedicalObjectsSearchLayoutControlItem.MaxSize = New System.Drawing.Size(34, 26)
        Me.MedicalObjectsSearchLayoutControlItem.MinSize = New System.Drawing.Size(34, 26)
        Me.MedicalObjectsSearchLayoutControlItem.Name = "MedicalObjectsSearchLayoutControlItem"
        Me.MedicalObjectsSearchLayoutControlItem.Size = New System.Drawing.Size(34, 30)
        Me.MedicalObjectsSearchLayoutControlItem.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.MedicalObjectsSearchLayoutControlItem.Text = "MedicalObjectsSearchLayoutControlItem"
        Me.MedicalObjectsSearchLayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.MedicalObjectsSearchLayoutControlItem.TextToControlDistance = 0
        Me.MedicalObjectsSearchLayoutControlItem.TextVisible = False
        '
        'SimpleLabelItem1
        '
        Me.SimpleLabelItem1.AllowHotTrack = False
        Me.SimpleLabelItem1.AllowHtmlStringInCaption = True
        Me.SimpleLabelItem1.AppearanceItemCaption.Options.UseTextOptions = True
        Me.SimpleLabelItem1.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.SimpleLabelItem1.CustomizationFormText = "U = Unknown or None<br>A = Argus<br>M = Medical Objects<br>R = ReferralNet"
        Me.SimpleLabelItem1.Location = New System.Drawing.Point(0, 314)
        Me.SimpleLabelItem1.Name = "SimpleLabelItem1"
        Me.SimpleLabelItem1.Size = New System.Drawing.Size(234, 56)
        Me.SimpleLabelItem1.Text = "U = Unknown or None<br>A = Argus<br>M = Medical Objects<br>R = ReferralNet"
        Me.SimpleLabelItem1.TextSize = New System.Drawing.Size(133, 52)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(245, 0)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(164, 24)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(327, 24)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(244, 24)
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.CustomizationFormText = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(327, 48)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(244, 24)
        Me.EmptySpaceItem3.Text = "EmptySpaceItem3"
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.AllowHotTrack = False
        Me.EmptySpaceItem4.CustomizationFormText = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(491, 96)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(80, 24)
        Me.EmptySpaceItem4.Text = "EmptySpaceItem4"
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.AllowHotTrack = False
        Me.EmptySpaceItem5.CustomizationFormText = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(255, 120)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(316, 24)
        Me.EmptySpaceItem5.Text = "EmptySpaceItem5"
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem6
        '
        Me.EmptySpaceItem6.AllowHotTrack = False
        Me.EmptySpaceItem6.CustomizationFormText = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Location = New System.Drawing.Point(440, 192)
        Me.EmptySpaceItem6.Name = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Size = New System.Drawing.Size(131, 24)
        Me.EmptySpaceItem6.Text = "EmptySpaceItem6"
        Me.EmptySpaceItem6.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem7
        '
        Me.EmptySpaceItem7.AllowHotTrack = False
        Me.EmptySpaceItem7.CustomizationFormText = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Location = New System.Drawing.Point(277, 216)
        Me.EmptySpaceItem7.Name = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Size = New System.Drawing.Size(294, 24)
        Me.EmptySpaceItem7.Text = "EmptySpaceItem7"
        Me.EmptySpaceItem7.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.ReferrerInactiveCheckEdit
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(409, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(162, 24)
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'ItemForReferrerATAPSCode
        '
        Me.ItemForReferrerATAPSCode.Control = Me.ReferrerATAPSCodeTextEdit
        Me.ItemForReferrerATAPSCode.CustomizationFormText = "Referrer ATAPS Code"
        Me.ItemForReferrerATAPSCode.Location = New System.Drawing.Point(277, 264)
        Me.ItemForReferrerATAPSCode.Name = "ItemForReferrerATAPSCode"
        Me.ItemForReferrerATAPSCode.Size = New System.Drawing.Size(294, 24)
        Me.ItemForReferrerATAPSCode.Text = "Referrer ATAPS Code"
        Me.ItemForReferrerATAPSCode.TextSize = New System.Drawing.Size(133, 13)
        Me.ItemForReferrerATAPSCode.TextToControlDistance = 5
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ReferrerATAPSTypeComboBoxEdit
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(277, 240)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(294, 24)
        Me.LayoutControlItem4.Text = "ATAPS Referrer Type"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(133, 13)
        Me.LayoutControlItem4.TextToControlDistance = 5
        '
        'EmptySpaceItem8
        '
        Me.EmptySpaceItem8.AllowHotTrack = False
        Me.EmptySpaceItem8.CustomizationFormText = "EmptySpaceItem8"
        Me.EmptySpaceItem8.Location = New System.Drawing.Point(0, 370)
        Me.EmptySpaceItem8.Name = "EmptySpaceItem8"
        Me.EmptySpaceItem8.Size = New System.Drawing.Size(571, 10)
        Me.EmptySpaceItem8.Text = "EmptySpaceItem8"
        Me.EmptySpaceItem8.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.SplitterItem2})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(595, 660)
        Me.LayoutControlGroup1.Text = "Root"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.MaintenanceGridControl
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.MinSize = New System.Drawing.Size(24, 204)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(575, 251)
        Me.LayoutControlItem1.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.DataLayoutControl1
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 256)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(575, 384)
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'SplitterItem2
        '
        Me.SplitterItem2.AllowHotTrack = True
        Me.SplitterItem2.CustomizationFormText = "SplitterItem2"
        Me.SplitterItem2.Location = New System.Drawing.Point(0, 251)
        Me.SplitterItem2.Name = "SplitterItem2"
        Me.SplitterItem2.Size = New System.Drawing.Size(575, 5)
        '
        'SplitterItem1
        '
        Me.SplitterItem1.AllowHotTrack = True
        Me.SplitterItem1.CustomizationFormText = "SplitterItem1"
        Me.SplitterItem1.Location = New System.Drawing.Point(0, 167)
        Me.SplitterItem1.Name = "SplitterItem1"
        Me.SplitterItem1.Size = New System.Drawing.Size(575, 6)
        '
        'ReferrersMainView
        '
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "ReferrersMainView"
        Me.Size = New System.Drawing.Size(595, 660)
        CType(Me.chkInactive, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReferrersBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XpCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MaintenanceGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddTitle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TitlesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddReferralSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnAddressDisabled, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.DataLayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DataLayoutControl1.ResumeLayout(False)
        CType(Me.ReferrerInactiveCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MedicalObjectUserIDTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReferralNetUserIDTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReferrerGUIDTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReferrerTitleGUIDLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReferrerFirstNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReferrerLastNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReferrerOrganisationTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReferrerCreatedDateEdit.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReferrerCreatedDateEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReferrerPhone1TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReferrerPhone2TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReferrerFaxTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReferrerAddressLine1TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReferrerAddressLine2TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReferrerPostcodeGUIDLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReferrerProviderIDTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReferrerEmailTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReferralSourceGUIDLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArgusEmailAddressTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReferrerSecureMessagingProviderLookupEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReferrerATAPSCodeTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReferrerATAPSTypeComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemForReferrerGUID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemForReferrerCreated, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemForReferrerTitleGUID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemForReferrerFirstName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemForReferrerLastName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemForReferrerOrganisation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemForReferrerPhone1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemForReferrerFax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemForReferrerAddressLine1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemForReferrerAddressLine2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemForReferrerPostcodeGUID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemForReferrerProviderID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemForReferrerEmail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemForReferralSourceGUID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArgusEmailAddressLayoutItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemForReferrerPhone2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemForReferrerSecureMessagingProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReferralNetUserIDLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArgusSearchLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReferralNetSearchLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MedicalObjectsLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MedicalObjectsSearchLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemForReferrerATAPSCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitterItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitterItem1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
