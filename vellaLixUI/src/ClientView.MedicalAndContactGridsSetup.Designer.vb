Partial Class ClientView
    Inherits DevExpress.XtraEditors.XtraUserControl

    <System.Diagnostics.DebuggerStepThrough()> _
Private Sub InitializeComponentPart4()
        '
        'txtCancelledQty
        '
        Me.txtCancelledQty.StyleController = Me.ClientLayout
        Me.txtCancelledQty.TabIndex = 218
        '
        'ClientMedicationsGridControl
        '
        Me.ClientMedicationsGridControl.DataSource = Me.xpcClientMedications
        Me.ClientMedicationsGridControl.Location = New System.Drawing.Point(129, 367)
        Me.ClientMedicationsGridControl.MainView = Me.gvMedication
        Me.ClientMedicationsGridControl.Name = "ClientMedicationsGridControl"
        Me.ClientMedicationsGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ddMedication, Me.RepositoryItemDateEdit1})
        Me.ClientMedicationsGridControl.ShowOnlyPredefinedDetails = True
        Me.ClientMedicationsGridControl.Size = New System.Drawing.Size(761, 286)
        Me.ClientMedicationsGridControl.TabIndex = 112
        Me.ClientMedicationsGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvMedication})
        '
        'xpcClientMedications
        '
        Me.xpcClientMedications.ObjectType = GetType(vellaLix.Data.ClientMedications)
        '
        'gvMedication
        '
        Me.gvMedication.Appearance.TopNewRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.gvMedication.Appearance.TopNewRow.Options.UseBackColor = True
        Me.gvMedication.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colClientID7, Me.colClientMedicationID, Me.colMedicationID, Me.colMedicationNotes, Me.colMedicationCurrent, Me.colMedicationPast, Me.colMedicationPastDate})
        Me.gvMedication.GridControl = Me.ClientMedicationsGridControl
        Me.gvMedication.Name = "gvMedication"
        Me.gvMedication.OptionsCustomization.AllowFilter = False
        Me.gvMedication.OptionsLayout.Columns.StoreAllOptions = True
        Me.gvMedication.OptionsView.EnableAppearanceEvenRow = True
        Me.gvMedication.OptionsView.EnableAppearanceOddRow = True
        Me.gvMedication.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Top
        Me.gvMedication.OptionsView.ShowGroupPanel = False
        Me.gvMedication.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colMedicationID, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colClientID7
        '
        Me.colClientID7.Caption = "ClientGUID"
        Me.colClientID7.FieldName = "ClientGUID"
        Me.colClientID7.Name = "colClientID7"
        '
        'colClientMedicationID
        '
        Me.colClientMedicationID.Caption = "ClientMedicationID"
        Me.colClientMedicationID.ColumnEdit = Me.ddMedication
        Me.colClientMedicationID.FieldName = "ClientMedicationGUID"
        Me.colClientMedicationID.Name = "colClientMedicationID"
        '
        'ddMedication
        '
        Me.ddMedication.AutoHeight = False
        Me.ddMedication.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddMedication.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("MedicationGUID", "MedicationID", 141, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Near), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Medication", "Medication", 117, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Near, DevExpress.Data.ColumnSortOrder.Ascending)})
        Me.ddMedication.DisplayMember = "Medication"
        Me.ddMedication.Name = "ddMedication"
        Me.ddMedication.NullText = ""
        Me.ddMedication.ShowHeader = False
        Me.ddMedication.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.ddMedication.ValueMember = "MedicationGUID"
        '
        'colMedicationID
        '
        Me.colMedicationID.Caption = "Medication"
        Me.colMedicationID.ColumnEdit = Me.ddMedication
        Me.colMedicationID.FieldName = "Medications!Key"
        Me.colMedicationID.Name = "colMedicationID"
        Me.colMedicationID.SortMode = DevExpress.XtraGrid.ColumnSortMode.DisplayText
        Me.colMedicationID.Visible = True
        Me.colMedicationID.VisibleIndex = 0
        '
        'colMedicationNotes
        '
        Me.colMedicationNotes.Caption = "Medication Notes"
        Me.colMedicationNotes.FieldName = "MedicationNotes"
        Me.colMedicationNotes.Name = "colMedicationNotes"
        Me.colMedicationNotes.Visible = True
        Me.colMedicationNotes.VisibleIndex = 1
        '
        'colMedicationCurrent
        '
        Me.colMedicationCurrent.Caption = "Current"
        Me.colMedicationCurrent.FieldName = "MedicationCurrent"
        Me.colMedicationCurrent.Name = "colMedicationCurrent"
        Me.colMedicationCurrent.Visible = True
        Me.colMedicationCurrent.VisibleIndex = 2
        '
        'colMedicationPast
        '
        Me.colMedicationPast.Caption = "Past"
        Me.colMedicationPast.FieldName = "MedicationPast"
        Me.colMedicationPast.Name = "colMedicationPast"
        Me.colMedicationPast.Visible = True
        Me.colMedicationPast.VisibleIndex = 3
        '
        'colMedicationPastDate
        '
        Me.colMedicationPastDate.Caption = "Date"
        Me.colMedicationPastDate.ColumnEdit = Me.RepositoryItemDateEdit1
        Me.colMedicationPastDate.FieldName = "MedicationPastDate"
        Me.colMedicationPastDate.Name = "colMedicationPastDate"
        Me.colMedicationPastDate.Visible = True
        Me.colMedicationPastDate.VisibleIndex = 4
        '
        'RepositoryItemDateEdit1
        '
        Me.RepositoryItemDateEdit1.AutoHeight = False
        Me.RepositoryItemDateEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemDateEdit1.Name = "RepositoryItemDateEdit1"
        Me.RepositoryItemDateEdit1.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        '
        'ClientMedicalConditionsGridControl
        '
        Me.ClientMedicalConditionsGridControl.DataSource = Me.xpcClientMedicalConditions
        Me.ClientMedicalConditionsGridControl.Location = New System.Drawing.Point(129, Me._historyCheckEditQty)
        Me.ClientMedicalConditionsGridControl.MainView = Me.gvClientMedicalConditions
        Me.ClientMedicalConditionsGridControl.Name = "ClientMedicalConditionsGridControl"
        Me.ClientMedicalConditionsGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ddNotes, Me.ddDate, Me.ddMedicalConditions1})
        Me.ClientMedicalConditionsGridControl.ShowOnlyPredefinedDetails = True
        Me.ClientMedicalConditionsGridControl.Size = New System.Drawing.Size(761, 248)
        Me.ClientMedicalConditionsGridControl.TabIndex = 79
        Me.ClientMedicalConditionsGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvClientMedicalConditions})
        '
        'xpcClientMedicalConditions
        '
        Me.xpcClientMedicalConditions.ObjectType = GetType(vellaLix.Data.ClientMedicalConditions)
        '
        'gvClientMedicalConditions
        '
        Me.gvClientMedicalConditions.Appearance.TopNewRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.gvClientMedicalConditions.Appearance.TopNewRow.Options.UseBackColor = True
        Me.gvClientMedicalConditions.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colMedicalClientID, Me.colClientMedicalConditionID, Me.colMedicalConditionID, Me.colMedicalConditionNotes, Me.colMedicalConditionCurrent, Me.colMedicalConditionPast, Me.colMedicalConditionPastDate})
        Me.gvClientMedicalConditions.GridControl = Me.ClientMedicalConditionsGridControl
        Me.gvClientMedicalConditions.Name = "gvClientMedicalConditions"
        Me.gvClientMedicalConditions.OptionsCustomization.AllowFilter = False
        Me.gvClientMedicalConditions.OptionsLayout.StoreAllOptions = True
        Me.gvClientMedicalConditions.OptionsView.EnableAppearanceEvenRow = True
        Me.gvClientMedicalConditions.OptionsView.EnableAppearanceOddRow = True
        Me.gvClientMedicalConditions.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Top
        Me.gvClientMedicalConditions.OptionsView.ShowGroupPanel = False
        Me.gvClientMedicalConditions.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colMedicalConditionID, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colMedicalClientID
        '
        Me.colMedicalClientID.Caption = "ClientGUID"
        Me.colMedicalClientID.FieldName = "ClientGUID"
        Me.colMedicalClientID.Name = "colMedicalClientID"
        '
        'colClientMedicalConditionID
        '
        Me.colClientMedicalConditionID.Caption = "ClientMedicalConditionID"
        Me.colClientMedicalConditionID.FieldName = "ClientMedicalConditionGUID"
        Me.colClientMedicalConditionID.Name = "colClientMedicalConditionID"
        '
        'colMedicalConditionID
        '
        Me.colMedicalConditionID.Caption = "Medical Condition"
        Me.colMedicalConditionID.ColumnEdit = Me.ddMedicalConditions1
        Me.colMedicalConditionID.FieldName = "MedicalCondition!Key"
        Me.colMedicalConditionID.Name = "colMedicalConditionID"
        Me.colMedicalConditionID.SortMode = DevExpress.XtraGrid.ColumnSortMode.DisplayText
        Me.colMedicalConditionID.Visible = True
        Me.colMedicalConditionID.VisibleIndex = 0
        '
        'ddMedicalConditions1
        '
        Me.ddMedicalConditions1.AutoHeight = False
        Me.ddMedicalConditions1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddMedicalConditions1.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("MedicalConditionGUID", "Name2", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("MedicalConditionDescription", "Name1", 100, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.Ascending)})
        Me.ddMedicalConditions1.DisplayMember = "MedicalConditionDescription"
        Me.ddMedicalConditions1.Name = "ddMedicalConditions1"
        Me.ddMedicalConditions1.NullText = ""
        Me.ddMedicalConditions1.ShowHeader = False
        Me.ddMedicalConditions1.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.ddMedicalConditions1.ValueMember = "MedicalConditionGUID"
        '
        'colMedicalConditionNotes
        '
        Me.colMedicalConditionNotes.Caption = "Notes"
        Me.colMedicalConditionNotes.ColumnEdit = Me.ddNotes
        Me.colMedicalConditionNotes.FieldName = "MedicalConditionNotes"
        Me.colMedicalConditionNotes.Name = "colMedicalConditionNotes"
        Me.colMedicalConditionNotes.Visible = True
        Me.colMedicalConditionNotes.VisibleIndex = 1
        '
        'ddNotes
        '
        Me.ddNotes.Name = "ddNotes"
        '
        'colMedicalConditionCurrent
        '
        Me.colMedicalConditionCurrent.Caption = "Current"
        Me.colMedicalConditionCurrent.FieldName = "MedicalConditionCurrent"
        Me.colMedicalConditionCurrent.Name = "colMedicalConditionCurrent"
        Me.colMedicalConditionCurrent.ToolTip = "Current Medical Condition"
        Me.colMedicalConditionCurrent.Visible = True
        Me.colMedicalConditionCurrent.VisibleIndex = 2
        '
        'colMedicalConditionPast
        '
        Me.colMedicalConditionPast.Caption = "Past"
        Me.colMedicalConditionPast.FieldName = "MedicalConditionPast"
        Me.colMedicalConditionPast.Name = "colMedicalConditionPast"
        Me.colMedicalConditionPast.ToolTip = "Previous Medical Condition"
        Me.colMedicalConditionPast.Visible = True
        Me.colMedicalConditionPast.VisibleIndex = 3
        '
        'colMedicalConditionPastDate
        '
        Me.colMedicalConditionPastDate.Caption = "Date"
        Me.colMedicalConditionPastDate.ColumnEdit = Me.ddDate
        Me.colMedicalConditionPastDate.FieldName = "MedicalConditionPastDate"
        Me.colMedicalConditionPastDate.Name = "colMedicalConditionPastDate"
        Me.colMedicalConditionPastDate.ToolTip = "Recovered from Past Medical Condition around this Date"
        Me.colMedicalConditionPastDate.Visible = True
        Me.colMedicalConditionPastDate.VisibleIndex = 4
        '
        'ddDate
        '
        Me.ddDate.AutoHeight = False
        Me.ddDate.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddDate.Name = "ddDate"
        Me.ddDate.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        '
        'MedicareDetailsLastVerifiedDate
        '
        Me.MedicareDetailsLastVerifiedDate.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientBindingSource, "MedicareDetailsLastVerifiedDate", True))
        Me.MedicareDetailsLastVerifiedDate.EditValue = Nothing
        Me.MedicareDetailsLastVerifiedDate.Location = New System.Drawing.Point(748, 613)
        Me.MedicareDetailsLastVerifiedDate.Name = "MedicareDetailsLastVerifiedDate"
        Me.MedicareDetailsLastVerifiedDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.MedicareDetailsLastVerifiedDate.Properties.NullText = "N/A"
        Me.MedicareDetailsLastVerifiedDate.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.MedicareDetailsLastVerifiedDate.Size = New System.Drawing.Size(142, 20)
        Me.MedicareDetailsLastVerifiedDate.StyleController = Me.ClientLayout
        Me.MedicareDetailsLastVerifiedDate.TabIndex = 217
        '
        'MedicareReferenceNumber
        '
        Me.MedicareReferenceNumber.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientBindingSource, "MedicareReferenceNumber", True))
        Me.MedicareReferenceNumber.Location = New System.Drawing.Point(832, 565)
        Me.MedicareReferenceNumber.Name = "MedicareReferenceNumber"
        Me.MedicareReferenceNumber.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.MedicareReferenceNumber.Properties.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.MedicareReferenceNumber.Size = New System.Drawing.Size(58, 20)
        Me.MedicareReferenceNumber.StyleController = Me.ClientLayout
        Me.MedicareReferenceNumber.TabIndex = 216
        '
        'ddMaritalStatus
        '
        Me.ddMaritalStatus.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientBindingSource, "MaritalStatusGUID", True))
        Me.ddMaritalStatus.Location = New System.Drawing.Point(381, 185)
        Me.ddMaritalStatus.Name = "ddMaritalStatus"
        Me.ddMaritalStatus.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddMaritalStatus.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("MaritalStatusGUID", "Name1", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("MaritalStatus", 100, "Name2")})
        Me.ddMaritalStatus.Properties.NullText = ""
        Me.ddMaritalStatus.Size = New System.Drawing.Size(75, 20)
        Me.ddMaritalStatus.StyleController = Me.ClientLayout
        Me.ddMaritalStatus.TabIndex = 214
        '
        'EthnicityLookUpEdit
        '
        Me.EthnicityLookUpEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientBindingSource, "EthnicityGUID", True))
        Me.EthnicityLookUpEdit.Location = New System.Drawing.Point(107, 185)
        Me.EthnicityLookUpEdit.Name = "EthnicityLookUpEdit"
        Me.EthnicityLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.EthnicityLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("EthnicityGUID", "EthnicityGUID", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ethnicity", "Ethnicity", 100, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.Ascending)})
        Me.EthnicityLookUpEdit.Properties.NullText = ""
        Me.EthnicityLookUpEdit.Size = New System.Drawing.Size(199, 20)
        Me.EthnicityLookUpEdit.StyleController = Me.ClientLayout
        Me.EthnicityLookUpEdit.TabIndex = 208
        '
        'ThirdPartyBillLookupEdit
        '
        Me.ThirdPartyBillLookupEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientBindingSource, "ThirdPartyBillableGUID", True))
        Me.ThirdPartyBillLookupEdit.Location = New System.Drawing.Point(442, 517)
        Me.ThirdPartyBillLookupEdit.Name = "ThirdPartyBillLookupEdit"
        Me.ThirdPartyBillLookupEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ThirdPartyBillLookupEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ClientGUID", "Name1", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ClientFirstLastName", "Client First/Last Name", 150, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ClientLastFirstName", "Client Last/First Name", 150, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default])})
        Me.ThirdPartyBillLookupEdit.Properties.NullText = "<Bill to Client>"
        Me.ThirdPartyBillLookupEdit.Size = New System.Drawing.Size(151, 20)
        Me.ThirdPartyBillLookupEdit.StyleController = Me.ClientLayout
        Me.ThirdPartyBillLookupEdit.TabIndex = 207
        '
        'grdAddress
        '
        Me.grdAddress.Cursor = System.Windows.Forms.Cursors.Default
        Me.grdAddress.DataSource = Me.ClientAddressBindingSource
        Me.grdAddress.EmbeddedNavigator.Buttons.First.Visible = False
        Me.grdAddress.EmbeddedNavigator.Buttons.Last.Visible = False
        Me.grdAddress.EmbeddedNavigator.Buttons.NextPage.Visible = False
        Me.grdAddress.EmbeddedNavigator.Buttons.PrevPage.Visible = False
        Me.grdAddress.Location = New System.Drawing.Point(654, 281)
        Me.grdAddress.MainView = Me.gvAddress
        Me.grdAddress.Name = "grdAddress"
        Me.grdAddress.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ddPostcode, Me.ddAddressType})
        Me.grdAddress.Size = New System.Drawing.Size(236, 159)
        Me.grdAddress.TabIndex = 203
        Me.grdAddress.UseEmbeddedNavigator = True
        Me.grdAddress.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvAddress})
        '
        'ClientAddressBindingSource
        '
        Me.ClientAddressBindingSource.DataMember = "Client_Address"
        Me.ClientAddressBindingSource.DataSource = Me.ClientBindingSource
        '
        'gvAddress
        '
        Me.gvAddress.ActiveFilterEnabled = False
        Me.gvAddress.CardCaptionFormat = "Address [{0} of {1}]"
        Me.gvAddress.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colClientGUID3, Me.colAddressGUID, Me.colAddressTypeID, Me.colAddressLine1, Me.colAddressLine2, Me.colPostcodeID, Me.colStateID})
        Me.gvAddress.FocusedCardTopFieldIndex = 0
        Me.gvAddress.GridControl = Me.grdAddress
        Me.gvAddress.MaximumCardColumns = 1
        Me.gvAddress.MaximumCardRows = 1
        Me.gvAddress.Name = "gvAddress"
        Me.gvAddress.OptionsBehavior.AutoFocusNewCard = True
        Me.gvAddress.OptionsBehavior.AutoHorzWidth = True
        Me.gvAddress.OptionsBehavior.CacheValuesOnRowUpdating = DevExpress.Data.CacheRowValuesMode.Disabled
        Me.gvAddress.OptionsBehavior.FieldAutoHeight = True
        Me.gvAddress.OptionsBehavior.UseTabKey = True
        Me.gvAddress.OptionsFilter.AllowFilterEditor = False
        Me.gvAddress.OptionsView.ShowCardCaption = False
        Me.gvAddress.OptionsView.ShowCardExpandButton = False
        Me.gvAddress.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gvAddress.OptionsView.ShowQuickCustomizeButton = False
        Me.gvAddress.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colPostcodeID, DevExpress.Data.ColumnSortOrder.Descending)})
        '
        'colClientGUID3
        '
        Me.colClientGUID3.Caption = "Client GUID"
        Me.colClientGUID3.FieldName = "ClientGUID"
        Me.colClientGUID3.Name = "colClientGUID3"
        Me.colClientGUID3.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.colClientGUID3.OptionsFilter.AllowFilter = False
        '
        'colAddressGUID
        '
        Me.colAddressGUID.Caption = "Address GUID"
        Me.colAddressGUID.FieldName = "AddressGUID"
        Me.colAddressGUID.Name = "colAddressGUID"
        Me.colAddressGUID.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.colAddressGUID.OptionsFilter.AllowFilter = False
        '
        'colAddressTypeID
        '
        Me.colAddressTypeID.Caption = "Address Type*"
        Me.colAddressTypeID.ColumnEdit = Me.ddAddressType
        Me.colAddressTypeID.FieldName = "AddressTypeGUID"
        Me.colAddressTypeID.Name = "colAddressTypeID"
        Me.colAddressTypeID.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.colAddressTypeID.OptionsFilter.AllowFilter = False
        Me.colAddressTypeID.Visible = True
        Me.colAddressTypeID.VisibleIndex = 0
        '
        'ddAddressType
        '
        Me.ddAddressType.AutoHeight = False
        Me.ddAddressType.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddAddressType.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AddressTypeGUID", "Address Type ID", 99, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Far), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AddressType", "Address Type", 72, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Near)})
        Me.ddAddressType.DataSource = Me.AddressTypeBindingSource
        Me.ddAddressType.DisplayMember = "AddressType"
        Me.ddAddressType.Name = "ddAddressType"
        Me.ddAddressType.NullText = ""
        Me.ddAddressType.ShowHeader = False
        Me.ddAddressType.ValueMember = "AddressTypeID"
        '
        'AddressTypeBindingSource
        '
        Me.AddressTypeBindingSource.DataMember = "AddressType"
        Me.AddressTypeBindingSource.DataSource = GetType(vellaLix.MPBF.AddressTypeDataSet)
        '
        'colAddressLine1
        '
        Me.colAddressLine1.Caption = "Address Line1*"
        Me.colAddressLine1.FieldName = "AddressLine1"
        Me.colAddressLine1.Name = "colAddressLine1"
        Me.colAddressLine1.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.colAddressLine1.OptionsFilter.AllowFilter = False
        Me.colAddressLine1.Visible = True
        Me.colAddressLine1.VisibleIndex = 1
        '
        'colAddressLine2
        '
        Me.colAddressLine2.Caption = "Address Line2"
        Me.colAddressLine2.FieldName = "AddressLine2"
        Me.colAddressLine2.Name = "colAddressLine2"
        Me.colAddressLine2.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.colAddressLine2.OptionsFilter.AllowFilter = False
        Me.colAddressLine2.Visible = True
        Me.colAddressLine2.VisibleIndex = 2
        '
        'colPostcodeID
        '
        Me.colPostcodeID.Caption = "Suburb/Postcode*"
        Me.colPostcodeID.ColumnEdit = Me.ddPostcode
        Me.colPostcodeID.FieldName = "PostcodeGUID"
        Me.colPostcodeID.Name = "colPostcodeID"
        Me.colPostcodeID.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.colPostcodeID.OptionsFilter.AllowFilter = False
        Me.colPostcodeID.Visible = True
        Me.colPostcodeID.VisibleIndex = 3
        '
        'ddPostcode
        '
        Me.ddPostcode.AutoHeight = False
        Me.ddPostcode.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.ddPostcode.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddPostcode.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("PostcodeGUID", "Postcode ID", 77, DevExpress.Utils.FormatType.Numeric, "", False, DevExpress.Utils.HorzAlignment.Far), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Suburb", "Suburb", 100, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Near), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Postcode", "Postcode", 50, DevExpress.Utils.FormatType.Numeric, "", True, DevExpress.Utils.HorzAlignment.Far), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("StateID", "State ID", 46, DevExpress.Utils.FormatType.Numeric, "", False, DevExpress.Utils.HorzAlignment.Far)})
        Me.ddPostcode.DataSource = Me.PostcodeBindingSource
        Me.ddPostcode.DisplayMember = "Suburb"
        Me.ddPostcode.Name = "ddPostcode"
        Me.ddPostcode.NullText = ""
        Me.ddPostcode.ShowHeader = False
        Me.ddPostcode.ValueMember = "PostcodeID"
        '
        'PostcodeBindingSource
        '
        Me.PostcodeBindingSource.DataMember = "Postcode"
        Me.PostcodeBindingSource.DataSource = GetType(vellaLix.MPBF.PostcodeDataSet)
        '
        'colStateID
        '
        Me.colStateID.Caption = "State ID"
        Me.colStateID.FieldName = "StateID"
        Me.colStateID.Name = "colStateID"
        Me.colStateID.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.colStateID.OptionsFilter.AllowFilter = False
        '
        'grdPhone
        '
        Me.grdPhone.Cursor = System.Windows.Forms.Cursors.Default
        Me.grdPhone.DataSource = Me.ClientPhoneBindingSource
        Me.grdPhone.EmbeddedNavigator.Buttons.First.Visible = False
        Me.grdPhone.EmbeddedNavigator.Buttons.Last.Visible = False
        Me.grdPhone.EmbeddedNavigator.Buttons.NextPage.Visible = False
        Me.grdPhone.EmbeddedNavigator.Buttons.PrevPage.Visible = False
        Me.grdPhone.Location = New System.Drawing.Point(36, 281)
        Me.grdPhone.MainView = Me.gvPhone
        Me.grdPhone.Name = "grdPhone"
        Me.grdPhone.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ddPhoneType, Me.chkPrimaryPhone, Me.txtPhoneNotes, Me.RepositoryItemTextEdit1})
        Me.grdPhone.Size = New System.Drawing.Size(288, 159)
        Me.grdPhone.TabIndex = 202
        Me.grdPhone.UseEmbeddedNavigator = True
        Me.grdPhone.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvPhone})
        '
        'ClientPhoneBindingSource
        '
        Me.ClientPhoneBindingSource.DataMember = "Client_Phone"
        Me.ClientPhoneBindingSource.DataSource = Me.ClientBindingSource
        '
        'gvPhone
        '
        Me.gvPhone.CardCaptionFormat = "Phone [{0} of {1}]"
        Me.gvPhone.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colClientGUID1, Me.colPhoneGUID, Me.colPhoneTypeID, Me.colPhoneNo, Me.colPhoneExtension, Me.colPrimaryPhone, Me.colPhoneNotes})
        Me.gvPhone.FocusedCardTopFieldIndex = 0
        Me.gvPhone.GridControl = Me.grdPhone
        Me.gvPhone.MaximumCardColumns = 1
        Me.gvPhone.MaximumCardRows = 1
        Me.gvPhone.Name = "gvPhone"
        Me.gvPhone.OptionsBehavior.AutoFocusNewCard = True
        Me.gvPhone.OptionsBehavior.AutoHorzWidth = True
        Me.gvPhone.OptionsBehavior.CacheValuesOnRowUpdating = DevExpress.Data.CacheRowValuesMode.Disabled
        Me.gvPhone.OptionsBehavior.FieldAutoHeight = True
        Me.gvPhone.OptionsBehavior.UseTabKey = True
        Me.gvPhone.OptionsFilter.AllowFilterEditor = False
        Me.gvPhone.OptionsView.AnimationType = DevExpress.XtraGrid.Views.Base.GridAnimationType.AnimateAllContent
        Me.gvPhone.OptionsView.ShowCardCaption = False
        Me.gvPhone.OptionsView.ShowCardExpandButton = False
        Me.gvPhone.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gvPhone.OptionsView.ShowQuickCustomizeButton = False
        '
        'colClientGUID1
        '
        Me.colClientGUID1.Caption = "Client GUID"
        Me.colClientGUID1.FieldName = "ClientGUID"
        Me.colClientGUID1.Name = "colClientGUID1"
        Me.colClientGUID1.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.colClientGUID1.OptionsFilter.AllowFilter = False
        '
        'colPhoneGUID
        '
        Me.colPhoneGUID.Caption = "Phone GUID"
        Me.colPhoneGUID.FieldName = "PhoneGUID"
        Me.colPhoneGUID.Name = "colPhoneGUID"
        Me.colPhoneGUID.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.colPhoneGUID.OptionsFilter.AllowFilter = False
        '
        'colPhoneTypeID
        '
        Me.colPhoneTypeID.Caption = "Phone Type*"
        Me.colPhoneTypeID.ColumnEdit = Me.ddPhoneType
        Me.colPhoneTypeID.FieldName = "PhoneTypeGUID"
        Me.colPhoneTypeID.Name = "colPhoneTypeID"
        Me.colPhoneTypeID.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.colPhoneTypeID.OptionsFilter.AllowFilter = False
        Me.colPhoneTypeID.Visible = True
        Me.colPhoneTypeID.VisibleIndex = 0
        '
        'ddPhoneType
        '
        Me.ddPhoneType.AutoHeight = False
        Me.ddPhoneType.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddPhoneType.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("PhoneTypeGUID", "Phone Type ID", Me._historySpinEditQty, DevExpress.Utils.FormatType.Numeric, "", False, DevExpress.Utils.HorzAlignment.Far), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("PhoneType", "Phone Type", 63, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Near), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("IsMobilePhoneType", "Is Mobile Phone Type", 108, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Near)})
        Me.ddPhoneType.DataSource = Me.PhoneTypeBindingSource
        Me.ddPhoneType.DisplayMember = "PhoneType"
        Me.ddPhoneType.Name = "ddPhoneType"
        Me.ddPhoneType.NullText = ""
        Me.ddPhoneType.ShowHeader = False
        Me.ddPhoneType.ValueMember = "PhoneTypeID"
        '
        'PhoneTypeBindingSource
        '
        Me.PhoneTypeBindingSource.DataMember = "PhoneType"
        Me.PhoneTypeBindingSource.DataSource = GetType(vellaLix.MPBF.PhoneTypeDataSet)
        '
        'colPhoneNo
        '
        Me.colPhoneNo.Caption = "Phone No*"
        Me.colPhoneNo.FieldName = "PhoneNo"
        Me.colPhoneNo.Name = "colPhoneNo"
        Me.colPhoneNo.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.colPhoneNo.OptionsFilter.AllowFilter = False
        Me.colPhoneNo.Visible = True
        Me.colPhoneNo.VisibleIndex = 1
        '
        'colPhoneExtension
        '
        Me.colPhoneExtension.Caption = "Extension"
        Me.colPhoneExtension.FieldName = "PhoneExtension"
        Me.colPhoneExtension.Name = "colPhoneExtension"
        Me.colPhoneExtension.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.colPhoneExtension.OptionsFilter.AllowFilter = False
        Me.colPhoneExtension.Visible = True
        Me.colPhoneExtension.VisibleIndex = 2
        '
        'colPrimaryPhone
        '
        Me.colPrimaryPhone.Caption = "Primary Phone*"
        Me.colPrimaryPhone.ColumnEdit = Me.chkPrimaryPhone
        Me.colPrimaryPhone.FieldName = "PrimaryPhone"
        Me.colPrimaryPhone.Name = "colPrimaryPhone"
        Me.colPrimaryPhone.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.colPrimaryPhone.OptionsFilter.AllowFilter = False
        Me.colPrimaryPhone.Visible = True
        Me.colPrimaryPhone.VisibleIndex = 3
        '
        'chkPrimaryPhone
        '
        Me.chkPrimaryPhone.AutoHeight = False
        Me.chkPrimaryPhone.Name = "chkPrimaryPhone"
        '
        'colPhoneNotes
        '
        Me.colPhoneNotes.AppearanceCell.Options.UseTextOptions = True
        Me.colPhoneNotes.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.colPhoneNotes.ColumnEdit = Me.txtPhoneNotes
        Me.colPhoneNotes.FieldName = "PhoneNotes"
        Me.colPhoneNotes.Name = "colPhoneNotes"
        Me.colPhoneNotes.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.colPhoneNotes.OptionsFilter.AllowFilter = False
        Me.colPhoneNotes.Visible = True
        Me.colPhoneNotes.VisibleIndex = 4
        '
        'txtPhoneNotes
        '
        Me.txtPhoneNotes.Appearance.Options.UseTextOptions = True
        Me.txtPhoneNotes.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.txtPhoneNotes.AppearanceDisabled.Options.UseTextOptions = True
        Me.txtPhoneNotes.AppearanceDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.txtPhoneNotes.AppearanceFocused.Options.UseTextOptions = True
        Me.txtPhoneNotes.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.txtPhoneNotes.AppearanceReadOnly.Options.UseTextOptions = True
        Me.txtPhoneNotes.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.txtPhoneNotes.HideSelection = False
        Me.txtPhoneNotes.LinesCount = 2
        Me.txtPhoneNotes.Name = "txtPhoneNotes"
        '
        'RepositoryItemTextEdit1
        '
        Me.RepositoryItemTextEdit1.AutoHeight = False
        Me.RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
        '
        'grdEmail
        '
        Me.grdEmail.Cursor = System.Windows.Forms.Cursors.Default
        Me.grdEmail.DataSource = Me.ClientEmailBindingSource
        Me.grdEmail.EmbeddedNavigator.Buttons.First.Visible = False
        Me.grdEmail.EmbeddedNavigator.Buttons.Last.Visible = False
        Me.grdEmail.EmbeddedNavigator.Buttons.NextPage.Visible = False
        Me.grdEmail.EmbeddedNavigator.Buttons.PrevPage.Visible = False
        Me.grdEmail.Location = New System.Drawing.Point(352, 281)
        Me.grdEmail.MainView = Me.gvEmail
        Me.grdEmail.Name = "grdEmail"
        Me.grdEmail.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.chkPrimaryEmail, Me.lnkEmailAddress})
        Me.grdEmail.Size = New System.Drawing.Size(274, 159)
        Me.grdEmail.TabIndex = 201
        Me.grdEmail.UseEmbeddedNavigator = True
        Me.grdEmail.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvEmail})
        '
        'ClientEmailBindingSource
        '
        Me.ClientEmailBindingSource.AllowNew = True
        Me.ClientEmailBindingSource.DataMember = "Client_Email"
        Me.ClientEmailBindingSource.DataSource = Me.ClientBindingSource
        '
        'gvEmail
        '
        Me.gvEmail.CardCaptionFormat = "Email [{0} of {1}]"
        Me.gvEmail.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colClientGUID2, Me.colEmailGUID, Me.colEmailAddress, Me.colPrimaryEmail})
        Me.gvEmail.FocusedCardTopFieldIndex = 0
        Me.gvEmail.GridControl = Me.grdEmail
        Me.gvEmail.MaximumCardColumns = 1
        Me.gvEmail.MaximumCardRows = 1
        Me.gvEmail.Name = "gvEmail"
        Me.gvEmail.OptionsBehavior.AutoFocusNewCard = True
        Me.gvEmail.OptionsBehavior.AutoHorzWidth = True
        Me.gvEmail.OptionsBehavior.CacheValuesOnRowUpdating = DevExpress.Data.CacheRowValuesMode.Disabled
        Me.gvEmail.OptionsBehavior.FieldAutoHeight = True
        Me.gvEmail.OptionsBehavior.UseTabKey = True
        Me.gvEmail.OptionsFilter.AllowFilterEditor = False
        Me.gvEmail.OptionsView.ShowCardCaption = False
        Me.gvEmail.OptionsView.ShowCardExpandButton = False
        Me.gvEmail.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gvEmail.OptionsView.ShowQuickCustomizeButton = False
        Me.gvEmail.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colEmailAddress, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colClientGUID2
        '
        Me.colClientGUID2.Caption = "Client GUID"
        Me.colClientGUID2.FieldName = "ClientGUID"
        Me.colClientGUID2.Name = "colClientGUID2"
        Me.colClientGUID2.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.colClientGUID2.OptionsFilter.AllowFilter = False
        '
        'colEmailGUID
        '
        Me.colEmailGUID.Caption = "Email GUID"
        Me.colEmailGUID.FieldName = "EmailGUID"
        Me.colEmailGUID.Name = "colEmailGUID"
        '
        'colEmailAddress
        '
        Me.colEmailAddress.Caption = "Email Address*"
        Me.colEmailAddress.FieldName = "EmailAddress"
        Me.colEmailAddress.Name = "colEmailAddress"
        Me.colEmailAddress.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.colEmailAddress.OptionsFilter.AllowFilter = False
        Me.colEmailAddress.Visible = True
        Me.colEmailAddress.VisibleIndex = 0
        '
        'colPrimaryEmail
        '
        Me.colPrimaryEmail.Caption = "Primary Email*"
        Me.colPrimaryEmail.ColumnEdit = Me.chkPrimaryEmail
        Me.colPrimaryEmail.FieldName = "PrimaryEmail"
        Me.colPrimaryEmail.Name = "colPrimaryEmail"
        Me.colPrimaryEmail.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.colPrimaryEmail.OptionsFilter.AllowFilter = False
        Me.colPrimaryEmail.Visible = True
        Me.colPrimaryEmail.VisibleIndex = 1
        '
        'chkPrimaryEmail
        '
        Me.chkPrimaryEmail.AutoHeight = False
        Me.chkPrimaryEmail.Name = "chkPrimaryEmail"
        '
        'lnkEmailAddress
        '
        Me.lnkEmailAddress.AutoHeight = False
        Me.lnkEmailAddress.Name = "lnkEmailAddress"
        '
        'dteDOB
        '
        Me.dteDOB.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientBindingSource, "DateOfBirth", True))
        Me.dteDOB.EditValue = Nothing
        Me.dteDOB.Location = New System.Drawing.Point(107, 159)
        Me.dteDOB.Name = "dteDOB"
        Me.dteDOB.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dteDOB.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dteDOB.Size = New System.Drawing.Size(75, 20)
        Me.dteDOB.StyleController = Me.ClientLayout
        Me.dteDOB.TabIndex = 197
        '
        'btnAddImage
        '
        Me.btnAddImage.Location = New System.Drawing.Point(310, 159)
        Me.btnAddImage.Name = "btnAddImage"
        Me.btnAddImage.Size = New System.Drawing.Size(158, 22)
        Me.btnAddImage.StyleController = Me.ClientLayout
        Me.btnAddImage.TabIndex = 196
        Me.btnAddImage.Text = "Image..."
        '
        'PictureEdit1
        '
        Me.PictureEdit1.EditValue = My.Resources.Resources.anonymous
        Me.PictureEdit1.Location = New System.Drawing.Point(310, 87)
        Me.PictureEdit1.Name = "PictureEdit1"
        Me.PictureEdit1.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.PictureEdit1.Size = New System.Drawing.Size(158, 68)
        Me.PictureEdit1.StyleController = Me.ClientLayout
        Me.PictureEdit1.TabIndex = 8
        '
        'DeceasedCheckEdit
        '
        Me.DeceasedCheckEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientBindingSource, "Deceased", True))
        Me.DeceasedCheckEdit.Location = New System.Drawing.Point(795, 209)
        Me.DeceasedCheckEdit.Name = "DeceasedCheckEdit"
        Me.DeceasedCheckEdit.Properties.Caption = ""
        Me.DeceasedCheckEdit.Size = New System.Drawing.Size(84, 19)
        Me.DeceasedCheckEdit.StyleController = Me.ClientLayout
        Me.DeceasedCheckEdit.TabIndex = 36
        '
        'SpellChecker1
        '
        Me.SpellChecker1.SetCanCheckText(Me.txtAppointmentQty, False)
        '
        'txtAppointmentQty
        '
        Me.txtAppointmentQty.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientBindingSource, "AppointmentQty", True))
        Me.txtAppointmentQty.Enabled = False

    End Sub


End Class
