Partial Class ClientView
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements MPPresenter.IClient

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Me.ddItems.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ItemGUID", "ItemGUID", 52, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Far), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ItemDescription", "ItemDescription", 81, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Near), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ItemLongDescription", "ItemLongDescription", 104, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Near), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ItemSellPrice", "ItemSellPrice", 67, DevExpress.Utils.FormatType.Numeric, "", False, DevExpress.Utils.HorzAlignment.Far), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("GSTApplicable", "GSTApplicable", 73, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Near), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("IsConsultationType", "IsConsultationType", 99, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Near), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("IsSaleable", "IsSaleable", 55, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Near)})
        Me.ddItems.DisplayMember = "ItemDescription"
        Me.ddItems.Name = "ddItems"
        Me.ddItems.NullText = ""
        Me.ddItems.ShowHeader = False
        Me.ddItems.ValueMember = "ItemGUID"
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.AllowHotTrack = False
        Me.EmptySpaceItem4.CustomizationFormText = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(344, 0)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(232, 29)
        Me.EmptySpaceItem4.Text = "EmptySpaceItem4"
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.AllowHotTrack = False
        Me.EmptySpaceItem5.CustomizationFormText = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(0, 0)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(344, 29)
        Me.EmptySpaceItem5.Text = "EmptySpaceItem5"
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem7"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 0)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem7"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(419, 31)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem7"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem7
        '
        Me.EmptySpaceItem7.AllowHotTrack = False
        Me.EmptySpaceItem7.CustomizationFormText = "EmptySpaceItem15"
        Me.EmptySpaceItem7.Location = New System.Drawing.Point(419, 0)
        Me.EmptySpaceItem7.Name = "EmptySpaceItem15"
        Me.EmptySpaceItem7.Size = New System.Drawing.Size(141, 31)
        Me.EmptySpaceItem7.Text = "EmptySpaceItem15"
        Me.EmptySpaceItem7.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem9
        '
        Me.EmptySpaceItem9.AllowHotTrack = False
        Me.EmptySpaceItem9.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem9.Location = New System.Drawing.Point(0, 31)
        Me.EmptySpaceItem9.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem9.Size = New System.Drawing.Size(560, 49)
        Me.EmptySpaceItem9.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem9.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem10
        '
        Me.EmptySpaceItem10.AllowHotTrack = False
        Me.EmptySpaceItem10.CustomizationFormText = "EmptySpaceItem11"
        Me.EmptySpaceItem10.Location = New System.Drawing.Point(0, Me._historyMemoEditQty)
        Me.EmptySpaceItem10.Name = "EmptySpaceItem11"
        Me.EmptySpaceItem10.Size = New System.Drawing.Size(560, 82)
        Me.EmptySpaceItem10.Text = "EmptySpaceItem11"
        Me.EmptySpaceItem10.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem11
        '
        Me.EmptySpaceItem11.AllowHotTrack = False
        Me.EmptySpaceItem11.CustomizationFormText = "EmptySpaceItem14"
        Me.EmptySpaceItem11.Location = New System.Drawing.Point(0, 162)
        Me.EmptySpaceItem11.Name = "EmptySpaceItem14"
        Me.EmptySpaceItem11.Size = New System.Drawing.Size(419, 31)
        Me.EmptySpaceItem11.Text = "EmptySpaceItem14"
        Me.EmptySpaceItem11.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem12
        '
        Me.EmptySpaceItem12.AllowHotTrack = False
        Me.EmptySpaceItem12.CustomizationFormText = "EmptySpaceItem17"
        Me.EmptySpaceItem12.Location = New System.Drawing.Point(419, 162)
        Me.EmptySpaceItem12.Name = "EmptySpaceItem17"
        Me.EmptySpaceItem12.Size = New System.Drawing.Size(141, 31)
        Me.EmptySpaceItem12.Text = "EmptySpaceItem17"
        Me.EmptySpaceItem12.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem13
        '
        Me.EmptySpaceItem13.AllowHotTrack = False
        Me.EmptySpaceItem13.CustomizationFormText = "EmptySpaceItem10"
        Me.EmptySpaceItem13.Location = New System.Drawing.Point(0, 193)
        Me.EmptySpaceItem13.Name = "EmptySpaceItem10"
        Me.EmptySpaceItem13.Size = New System.Drawing.Size(560, 31)
        Me.EmptySpaceItem13.Text = "EmptySpaceItem10"
        Me.EmptySpaceItem13.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem14
        '
        Me.EmptySpaceItem14.AllowHotTrack = False
        Me.EmptySpaceItem14.CustomizationFormText = "EmptySpaceItem18"
        Me.EmptySpaceItem14.Location = New System.Drawing.Point(0, 224)
        Me.EmptySpaceItem14.Name = "EmptySpaceItem18"
        Me.EmptySpaceItem14.Size = New System.Drawing.Size(560, 31)
        Me.EmptySpaceItem14.Text = "EmptySpaceItem18"
        Me.EmptySpaceItem14.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem15
        '
        Me.EmptySpaceItem15.AllowHotTrack = False
        Me.EmptySpaceItem15.CustomizationFormText = "EmptySpaceItem9"
        Me.EmptySpaceItem15.Location = New System.Drawing.Point(0, 255)
        Me.EmptySpaceItem15.Name = "EmptySpaceItem9"
        Me.EmptySpaceItem15.Size = New System.Drawing.Size(560, 32)
        Me.EmptySpaceItem15.Text = "EmptySpaceItem9"
        Me.EmptySpaceItem15.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem17
        '
        Me.EmptySpaceItem17.AllowHotTrack = False
        Me.EmptySpaceItem17.CustomizationFormText = "EmptySpaceItem24"
        Me.EmptySpaceItem17.Location = New System.Drawing.Point(0, 287)
        Me.EmptySpaceItem17.Name = "EmptySpaceItem24"
        Me.EmptySpaceItem17.Size = New System.Drawing.Size(420, 31)
        Me.EmptySpaceItem17.Text = "EmptySpaceItem24"
        Me.EmptySpaceItem17.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem18
        '
        Me.EmptySpaceItem18.AllowHotTrack = False
        Me.EmptySpaceItem18.CustomizationFormText = "EmptySpaceItem12"
        Me.EmptySpaceItem18.Location = New System.Drawing.Point(420, 287)
        Me.EmptySpaceItem18.Name = "EmptySpaceItem12"
        Me.EmptySpaceItem18.Size = New System.Drawing.Size(Me._consultCheckEditQty, 31)
        Me.EmptySpaceItem18.Text = "EmptySpaceItem12"
        Me.EmptySpaceItem18.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem19
        '
        Me.EmptySpaceItem19.AllowHotTrack = False
        Me.EmptySpaceItem19.CustomizationFormText = "EmptySpaceItem13"
        Me.EmptySpaceItem19.Location = New System.Drawing.Point(0, 318)
        Me.EmptySpaceItem19.Name = "EmptySpaceItem13"
        Me.EmptySpaceItem19.Size = New System.Drawing.Size(560, 33)
        Me.EmptySpaceItem19.Text = "EmptySpaceItem13"
        Me.EmptySpaceItem19.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem20
        '
        Me.EmptySpaceItem20.AllowHotTrack = False
        Me.EmptySpaceItem20.CustomizationFormText = "EmptySpaceItem26"
        Me.EmptySpaceItem20.Location = New System.Drawing.Point(0, 351)
        Me.EmptySpaceItem20.Name = "EmptySpaceItem26"
        Me.EmptySpaceItem20.Size = New System.Drawing.Size(560, 31)
        Me.EmptySpaceItem20.Text = "EmptySpaceItem26"
        Me.EmptySpaceItem20.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem21
        '
        Me.EmptySpaceItem21.AllowHotTrack = False
        Me.EmptySpaceItem21.CustomizationFormText = "EmptySpaceItem27"
        Me.EmptySpaceItem21.Location = New System.Drawing.Point(0, 382)
        Me.EmptySpaceItem21.Name = "EmptySpaceItem27"
        Me.EmptySpaceItem21.Size = New System.Drawing.Size(560, 33)
        Me.EmptySpaceItem21.Text = "EmptySpaceItem27"
        Me.EmptySpaceItem21.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 29)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(576, 29)
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'ClientLayout
        '
        Me.ClientLayout.Controls.Add(Me.grdConsultationType)
        Me.ClientLayout.Controls.Add(Me.FriendlyIDTextEdit)
        Me.ClientLayout.Controls.Add(Me.PreferredNameTextEdit)
        Me.ClientLayout.Controls.Add(Me.txtAge)
        Me.ClientLayout.Controls.Add(Me.btnAddEmail)
        Me.ClientLayout.Controls.Add(Me.btnAddDocument)
        Me.ClientLayout.Controls.Add(Me.chkMailingList)
        Me.ClientLayout.Controls.Add(Me.rgrpGender)
        Me.ClientLayout.Controls.Add(Me.grdReferral)
        Me.ClientLayout.Controls.Add(Me.NotesMemoEdit)
        Me.ClientLayout.Controls.Add(Me.ClientCreatedDateEdit)
        Me.ClientLayout.Controls.Add(Me.ClientCreatedByLookUpEdit)
        Me.ClientLayout.Controls.Add(Me.ClientLastUpdatedDateEdit)
        Me.ClientLayout.Controls.Add(Me.ClientLastUpdatedByLookUpEdit)
        Me.ClientLayout.Controls.Add(Me.ClientSupplementsGridControl)
        Me.ClientLayout.Controls.Add(Me.ClientCharts1)
        Me.ClientLayout.Controls.Add(Me.btnAddPhone)
        Me.ClientLayout.Controls.Add(Me.lueReferredBy)
        Me.ClientLayout.Controls.Add(Me.txtAppointmentsThisYear)
        Me.ClientLayout.Controls.Add(Me.grdTasks)
        Me.ClientLayout.Controls.Add(Me.btnRefreshDocs)
        Me.ClientLayout.Controls.Add(Me.btnPrintAllDocs)
        Me.ClientLayout.Controls.Add(Me.btnPrintAllContacts)
        Me.ClientLayout.Controls.Add(Me.txtCancelledQty)
        Me.ClientLayout.Controls.Add(Me.ClientMedicationsGridControl)
        Me.ClientLayout.Controls.Add(Me.ClientMedicalConditionsGridControl)
        Me.ClientLayout.Controls.Add(Me.MedicareDetailsLastVerifiedDate)
        Me.ClientLayout.Controls.Add(Me.MedicareReferenceNumber)
        Me.ClientLayout.Controls.Add(Me.ddMaritalStatus)
        Me.ClientLayout.Controls.Add(Me.EthnicityLookUpEdit)
        Me.ClientLayout.Controls.Add(Me.ThirdPartyBillLookupEdit)
        Me.ClientLayout.Controls.Add(Me.grdAddress)
        Me.ClientLayout.Controls.Add(Me.grdPhone)
        Me.ClientLayout.Controls.Add(Me.grdEmail)
        Me.ClientLayout.Controls.Add(Me.dteDOB)
        Me.ClientLayout.Controls.Add(Me.btnAddImage)
        Me.ClientLayout.Controls.Add(Me.PictureEdit1)
        Me.ClientLayout.Controls.Add(Me.DeceasedCheckEdit)
        Me.ClientLayout.Controls.Add(Me.txtAppointmentQty)
        Me.ClientLayout.Controls.Add(Me.PrivacyFormCheckEdit)
        Me.ClientLayout.Controls.Add(Me.dteLastAppointment)
        Me.ClientLayout.Controls.Add(Me.dteFirstAppointment)
        Me.ClientLayout.Controls.Add(Me.cboPractitioner)
        Me.ClientLayout.Controls.Add(Me.LastNameTextEdit)
        Me.ClientLayout.Controls.Add(Me.FirstNameTextEdit)
        Me.ClientLayout.Controls.Add(Me.ClientTitleGUIDLookUpEdit)
        Me.ClientLayout.Controls.Add(Me.Phone_ReminderCheckEdit)
        Me.ClientLayout.Controls.Add(Me.PaymentTypeIDLookUpEdit)
        Me.ClientLayout.Controls.Add(Me.OccupationMemoEdit)
        Me.ClientLayout.Controls.Add(Me.BenefitTypeLookup)
        Me.ClientLayout.Controls.Add(Me.OccupationGUIDLookUpEdit)
        Me.ClientLayout.Controls.Add(Me.HealthFundIDLookUpEdit)
        Me.ClientLayout.Controls.Add(Me.HealthFundMemberIDTextEdit)
        Me.ClientLayout.Controls.Add(Me.MedicareNoTextEdit)
        Me.ClientLayout.Controls.Add(Me.MedicareExpiryDateEdit)
        Me.ClientLayout.Controls.Add(Me.SMS_ReminderCheckEdit)
        Me.ClientLayout.Controls.Add(Me.Email_ReminderCheckEdit)
        Me.ClientLayout.Controls.Add(Me.ConsultExplanatoryNoteLabelControl)
        Me.ClientLayout.Controls.Add(Me.AppointmentLookUpEdit)
        Me.ClientLayout.Controls.Add(Me.grdContacts)
        Me.ClientLayout.Controls.Add(Me.grdDocuments)
        Me.ClientLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ClientLayout.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.grdReferralLayout, Me.NotesLayout, Me.ClientCreatedByLayout, Me.ClientCreatedDateLayout, Me.ClientLastUpdatedByLayout, Me.ClientLastUpdatedDateLayout, Me.rgrpGenderLayoutControlItem, Me.chkMailingListLayoutItem, Me.DietChartsLayoutItem, Me.btnAddDocLayoutItem, Me.AddEmailLayoutControlItem, Me.btnAddPhoneLayoutItem, Me.AgeLayoutControlItem, Me.SupplementsGrid, Me.PreferredNameTextEditLayoutItem, Me.ClientIDLayoutControlItem, Me.PreferredConsultationTypeLayout, Me.tbpBodyChart})
        Me.ClientLayout.LayoutVersion = "4.3.1.0"
        Me.ClientLayout.Location = New System.Drawing.Point(0, 0)
        Me.ClientLayout.Name = "ClientLayout"
        Me.ClientLayout.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(994, 369, 450, 350)
        Me.ClientLayout.OptionsCustomizationForm.ShowPropertyGrid = True
        Me.ClientLayout.OptionsItemText.TextAlignMode = DevExpress.XtraLayout.TextAlignMode.AlignInGroups
        Me.ClientLayout.OptionsSerialization.DiscardOldItems = True
        Me.ClientLayout.OptionsSerialization.RestoreAppearanceItemCaption = True
        Me.ClientLayout.OptionsSerialization.RestoreAppearanceTabPage = True
        Me.ClientLayout.OptionsSerialization.RestoreLayoutGroupAppearanceGroup = True
        Me.ClientLayout.OptionsView.AllowHotTrack = True
        Me.ClientLayout.Root = Me.LayoutControlGroup1
        Me.ClientLayout.Size = New System.Drawing.Size(926, 689)
        Me.ClientLayout.TabIndex = 0
        Me.ClientLayout.Text = "LayoutControl1"
        '
        'grdConsultationType
        '
        Me.grdConsultationType.EditValue = "<Select a Consultation Item>"
        Me.grdConsultationType.Location = New System.Drawing.Point(177, 469)
        Me.grdConsultationType.Name = "grdConsultationType"
        Me.grdConsultationType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.grdConsultationType.Properties.ImmediatePopup = True
        Me.grdConsultationType.Properties.NullText = "<Select a Consultation Item>"
        Me.grdConsultationType.Properties.PopupFormMinSize = New System.Drawing.Size(385, 0)
        Me.grdConsultationType.Properties.View = Me.gvConsultationItems
        Me.grdConsultationType.Size = New System.Drawing.Size(416, 20)
        Me.grdConsultationType.StyleController = Me.ClientLayout
        Me.grdConsultationType.TabIndex = 2
        '
        'gvConsultationItems
        '
        Me.gvConsultationItems.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colAccountName, Me.colItemGUID, Me.colItemCode, Me.colItemDescription, Me.colDefaultConsultationDuration, Me.colAccountColour})
        Me.gvConsultationItems.CustomizationFormBounds = New System.Drawing.Rectangle(1064, 402, 216, 178)
        Me.gvConsultationItems.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvConsultationItems.GroupCount = 1
        Me.gvConsultationItems.Name = "gvConsultationItems"
        Me.gvConsultationItems.OptionsBehavior.AllowIncrementalSearch = True
        Me.gvConsultationItems.OptionsBehavior.AutoExpandAllGroups = True
        Me.gvConsultationItems.OptionsBehavior.Editable = False
        Me.gvConsultationItems.OptionsCustomization.AllowFilter = False
        Me.gvConsultationItems.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvConsultationItems.OptionsView.ShowAutoFilterRow = True
        Me.gvConsultationItems.OptionsView.ShowGroupPanel = False
        Me.gvConsultationItems.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colAccountName, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colItemDescription, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colAccountName
        '
        Me.colAccountName.Caption = "Category"
        Me.colAccountName.FieldName = "AccountName"
        Me.colAccountName.Name = "colAccountName"
        Me.colAccountName.SortMode = DevExpress.XtraGrid.ColumnSortMode.DisplayText
        '
        'colItemGUID
        '
        Me.colItemGUID.Caption = "ItemGUID"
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
        '
        'colItemDescription
        '
        Me.colItemDescription.Caption = "Description"
        Me.colItemDescription.FieldName = "ItemDescription"
        Me.colItemDescription.Name = "colItemDescription"
        Me.colItemDescription.Visible = True
        Me.colItemDescription.VisibleIndex = 1
        '
        'colDefaultConsultationDuration
        '
        Me.colDefaultConsultationDuration.Caption = "Default Duration"
        Me.colDefaultConsultationDuration.FieldName = "DefaultConsultationDuration"
        Me.colDefaultConsultationDuration.Name = "colDefaultConsultationDuration"
        Me.colDefaultConsultationDuration.Visible = True
        Me.colDefaultConsultationDuration.VisibleIndex = 2
        '
        'colAccountColour
        '
        Me.colAccountColour.Caption = "AccountColour"
        Me.colAccountColour.FieldName = "AccountColour"
        Me.colAccountColour.Name = "colAccountColour"
        '
        'FriendlyIDTextEdit
        '
        Me.FriendlyIDTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientBindingSource, "FriendlyClientID", True))
        Me.FriendlyIDTextEdit.Location = New System.Drawing.Point(229, 83)
        Me.FriendlyIDTextEdit.Name = "FriendlyIDTextEdit"
        Me.SpellChecker1.SetShowSpellCheckMenu(Me.FriendlyIDTextEdit, True)
        Me.FriendlyIDTextEdit.Size = New System.Drawing.Size(50, 20)
    End Sub

End Class
