Partial Class ClientView
    Inherits DevExpress.XtraEditors.XtraUserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim OptionsSpelling1 As DevExpress.XtraSpellChecker.OptionsSpelling = New DevExpress.XtraSpellChecker.OptionsSpelling()
        Dim OptionsSpelling2 As DevExpress.XtraSpellChecker.OptionsSpelling = New DevExpress.XtraSpellChecker.OptionsSpelling()
        Dim OptionsSpelling3 As DevExpress.XtraSpellChecker.OptionsSpelling = New DevExpress.XtraSpellChecker.OptionsSpelling()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim StyleFormatCondition1 As DevExpress.XtraGrid.StyleFormatCondition = New DevExpress.XtraGrid.StyleFormatCondition()
        Dim OptionsSpelling5 As DevExpress.XtraSpellChecker.OptionsSpelling = New DevExpress.XtraSpellChecker.OptionsSpelling()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(ClientView))
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        '
        'FriendlyIDTextEdit
        '
        SpellChecker1.SetSpellCheckerOptions(Me.FriendlyIDTextEdit, OptionsSpelling1)
        Me.FriendlyIDTextEdit.StyleController = Me.ClientLayout
        Me.FriendlyIDTextEdit.TabIndex = 220
        '
        'ClientBindingSource
        '
        Me.ClientBindingSource.DataMember = "Client"
        Me.ClientBindingSource.DataSource = GetType(vellaLix.MPBF.ClientDetailsDataSet)
        '
        'PreferredNameTextEdit
        '
        Me.PreferredNameTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientBindingSource, "PreferredName", True))
        Me.PreferredNameTextEdit.Location = New System.Drawing.Point(87, 131)
        Me.PreferredNameTextEdit.Name = "PreferredNameTextEdit"
        SpellChecker1.SetShowSpellCheckMenu(Me.PreferredNameTextEdit, True)
        Me.PreferredNameTextEdit.Size = New System.Drawing.Size(132, 20)
        SpellChecker1.SetSpellCheckerOptions(Me.PreferredNameTextEdit, OptionsSpelling2)
        Me.PreferredNameTextEdit.StyleController = Me.ClientLayout
        Me.PreferredNameTextEdit.TabIndex = 219
        '
        'txtAge
        '
        Me.txtAge.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientBindingSource, "ClientAge", True))
        Me.txtAge.Enabled = False
        Me.txtAge.Location = New System.Drawing.Point(197, 153)
        Me.txtAge.Name = "txtAge"
        SpellChecker1.SetShowSpellCheckMenu(Me.txtAge, True)
        Me.txtAge.Size = New System.Drawing.Size(50, 20)
        SpellChecker1.SetSpellCheckerOptions(Me.txtAge, OptionsSpelling3)
        Me.txtAge.StyleController = Me.ClientLayout
        Me.txtAge.TabIndex = 215
        '
        'btnAddEmail
        '
        Me.btnAddEmail.Image = My.Resources.Resources.mail_add_16
        Me.btnAddEmail.Location = New System.Drawing.Point(389, 60)
        Me.btnAddEmail.Name = "btnAddEmail"
        Me.btnAddEmail.Size = New System.Drawing.Size(346, 24)
        Me.btnAddEmail.StyleController = Me.ClientLayout
        Me.btnAddEmail.TabIndex = 213
        Me.btnAddEmail.Text = "Add an Email"
        '
        'btnAddDocument
        '
        Me.btnAddDocument.Image = My.Resources.Resources.document_add_16
        Me.btnAddDocument.Location = New System.Drawing.Point(0, 60)
        Me.btnAddDocument.Name = "btnAddDocument"
        Me.btnAddDocument.Size = New System.Drawing.Size(403, 24)
        Me.btnAddDocument.StyleController = Me.ClientLayout
        Me.btnAddDocument.TabIndex = 212
        Me.btnAddDocument.Text = "Add Document"
        '
        'chkMailingList
        '
        Me.chkMailingList.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientBindingSource, "MailingList", True))
        Me.chkMailingList.Location = New System.Drawing.Point(611, 154)
        Me.chkMailingList.Name = "chkMailingList"
        Me.chkMailingList.Properties.Caption = "Mailing List"
        Me.chkMailingList.Size = New System.Drawing.Size(114, 19)
        Me.chkMailingList.StyleController = Me.ClientLayout
        Me.chkMailingList.TabIndex = 206
        '
        'rgrpGender
        '
        Me.rgrpGender.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientBindingSource, "Gender", True))
        Me.rgrpGender.Location = New System.Drawing.Point(85, 186)
        Me.rgrpGender.Name = "rgrpGender"
        Me.rgrpGender.Properties.Columns = 2
        Me.rgrpGender.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("M", "Male"), New DevExpress.XtraEditors.Controls.RadioGroupItem("F", "Female")})
        Me.rgrpGender.Size = New System.Drawing.Size(287, _historyDateEditQty)
        Me.rgrpGender.StyleController = Me.ClientLayout
        Me.rgrpGender.TabIndex = 205
        '
        'grdReferral
        '
        Me.grdReferral.DataSource = Me.ClientReferralBindingSource
        Me.grdReferral.Location = New System.Drawing.Point(25, 94)
        Me.grdReferral.MainView = Me.gvReferral1
        Me.grdReferral.Name = "grdReferral"
        Me.grdReferral.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ReferralReasonLookup, Me.InsuranceTypeLookupEdit, Me.ReferralDetailsMemoEdit, Me.ReferralDateDateEdit, Me.ddCurrentReferral, Me.ReferrerID1LookupEdit})
        Me.grdReferral.ShowOnlyPredefinedDetails = True
        Me.grdReferral.Size = New System.Drawing.Size(1045, 332)
        Me.grdReferral.TabIndex = 84
        Me.grdReferral.UseEmbeddedNavigator = True
        Me.grdReferral.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvReferral1, Me.gvReferral})
        '
        'ClientReferralBindingSource
        '
        Me.ClientReferralBindingSource.DataMember = "Client_Referral"
        Me.ClientReferralBindingSource.DataSource = Me.ClientBindingSource
        '
        'gvReferral1
        '
        Me.gvReferral1.ActiveFilterEnabled = False
        Me.gvReferral1.CardWidth = 400
        Me.gvReferral1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn15, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn6, Me.GridColumn11, Me.GridColumn13, Me.GridColumn17, Me.GridColumn18, Me.GridColumn16, Me.GridColumn14, Me.GridColumn19, Me.GridColumn20})
        Me.gvReferral1.FocusedCardTopFieldIndex = 0
        Me.gvReferral1.GridControl = Me.grdReferral
        Me.gvReferral1.MaximumCardColumns = 4
        Me.gvReferral1.MaximumCardRows = 1
        Me.gvReferral1.Name = "gvReferral1"
        Me.gvReferral1.OptionsBehavior.AllowExpandCollapse = False
        Me.gvReferral1.OptionsBehavior.CacheValuesOnRowUpdating = DevExpress.Data.CacheRowValuesMode.Disabled
        Me.gvReferral1.OptionsView.ShowCardExpandButton = False
        Me.gvReferral1.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowAlways
        Me.gvReferral1.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn6, DevExpress.Data.ColumnSortOrder.Descending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn3, DevExpress.Data.ColumnSortOrder.Ascending)})
        Me.gvReferral1.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Auto
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "ClientGUID"
        Me.GridColumn1.FieldName = "ClientGUID"
        Me.GridColumn1.Name = "GridColumn1"
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "ReferralID"
        Me.GridColumn2.FieldName = "ReferralGUID"
        Me.GridColumn2.Name = "GridColumn2"
        '
        'GridColumn15
        '
        Me.GridColumn15.Caption = "Current Referral"
        Me.GridColumn15.ColumnEdit = Me.ddCurrentReferral
        Me.GridColumn15.FieldName = "IsCurrentReferral"
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 0
        '
        'ddCurrentReferral
        '
        Me.ddCurrentReferral.AutoHeight = False
        Me.ddCurrentReferral.Name = "ddCurrentReferral"
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Referral Reason"
        Me.GridColumn3.ColumnEdit = Me.ReferralReasonLookup
        Me.GridColumn3.FieldName = "ReferralReasonGUID"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowAlways
        Me.GridColumn3.SortMode = DevExpress.XtraGrid.ColumnSortMode.DisplayText
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 1
        '
        'ReferralReasonLookup
        '
        Me.ReferralReasonLookup.AutoSearchColumnIndex = 1
        Me.ReferralReasonLookup.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.ReferralReasonLookup.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ReferralReasonLookup.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ReferralReasonGUID", "", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ReferralReason", "", 20, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.Ascending)})
        Me.ReferralReasonLookup.Name = "ReferralReasonLookup"
        Me.ReferralReasonLookup.NullText = ""
        Me.ReferralReasonLookup.SortColumnIndex = 1
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Referrer"
        Me.GridColumn4.ColumnEdit = Me.ReferrerID1LookupEdit
        Me.GridColumn4.FieldName = "ReferrerGUID"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowAlways
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 2
        '
        'ReferrerID1LookupEdit
        '
        Me.ReferrerID1LookupEdit.AutoHeight = False
        Me.ReferrerID1LookupEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Close, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "Refresh Referrers", Nothing, Nothing, True)})
        Me.ReferrerID1LookupEdit.Name = "ReferrerID1LookupEdit"
        Me.ReferrerID1LookupEdit.NullText = ""
        Me.ReferrerID1LookupEdit.View = Me.ReferrerID1GridLookUpEdit1View
        '
        'ReferrerID1GridLookUpEdit1View
        '
        Me.ReferrerID1GridLookUpEdit1View.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colReferrerGUIDX, Me.colReferrerFullNameX, Me.colReferrerLastFirstNameX, Me.colProviderIDX, Me.colReferrerOrganisationX, Me.colReferrerInactiveX})
        Me.ReferrerID1GridLookUpEdit1View.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        StyleFormatCondition1.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        StyleFormatCondition1.Appearance.Options.UseBackColor = True
        StyleFormatCondition1.ApplyToRow = True
        StyleFormatCondition1.Column = Me.colReferrerInactiveX
        StyleFormatCondition1.Condition = DevExpress.XtraGrid.FormatConditionEnum.Equal
        StyleFormatCondition1.Value1 = 1
        Me.ReferrerID1GridLookUpEdit1View.FormatConditions.AddRange(New DevExpress.XtraGrid.StyleFormatCondition() {StyleFormatCondition1})
        Me.ReferrerID1GridLookUpEdit1View.Name = "ReferrerID1GridLookUpEdit1View"
        Me.ReferrerID1GridLookUpEdit1View.OptionsCustomization.AllowColumnMoving = False
        Me.ReferrerID1GridLookUpEdit1View.OptionsCustomization.AllowColumnResizing = False
        Me.ReferrerID1GridLookUpEdit1View.OptionsMenu.EnableColumnMenu = False
        Me.ReferrerID1GridLookUpEdit1View.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.ReferrerID1GridLookUpEdit1View.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.ReferrerID1GridLookUpEdit1View.OptionsView.ShowGroupPanel = False
        '
        'colReferrerGUIDX
        '
        Me.colReferrerGUIDX.Caption = "ReferrerGUID"
        Me.colReferrerGUIDX.FieldName = "ReferrerGUID"
        Me.colReferrerGUIDX.Name = "colReferrerGUIDX"
        '
        'colReferrerFullNameX
        '
        Me.colReferrerFullNameX.Caption = "Referrer"
        Me.colReferrerFullNameX.FieldName = "ReferrerFullName"
        Me.colReferrerFullNameX.Name = "colReferrerFullNameX"
        Me.colReferrerFullNameX.Visible = True
        Me.colReferrerFullNameX.VisibleIndex = 0
        '
        'colReferrerLastFirstNameX
        '
        Me.colReferrerLastFirstNameX.Caption = "Referrer"
        Me.colReferrerLastFirstNameX.FieldName = "ReferrerLastFirstName"
        Me.colReferrerLastFirstNameX.Name = "colReferrerLastFirstNameX"
        Me.colReferrerLastFirstNameX.Visible = True
        Me.colReferrerLastFirstNameX.VisibleIndex = 1
        '
        'colProviderIDX
        '
        Me.colProviderIDX.Caption = "Provider ID"
        Me.colProviderIDX.FieldName = "ReferrerProviderID"
        Me.colProviderIDX.Name = "colProviderIDX"
        Me.colProviderIDX.Visible = True
        Me.colProviderIDX.VisibleIndex = 2
        '
        'colReferrerOrganisationX
        '
        Me.colReferrerOrganisationX.Caption = "Practice/Org."
        Me.colReferrerOrganisationX.FieldName = "ReferrerOrganisation"
        Me.colReferrerOrganisationX.Name = "colReferrerOrganisationX"
        Me.colReferrerOrganisationX.Visible = True
        Me.colReferrerOrganisationX.VisibleIndex = 3
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Details"
        Me.GridColumn5.ColumnEdit = Me.ReferralDetailsMemoEdit
        Me.GridColumn5.FieldName = "ReferralDetails"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 3
        Me.GridColumn5.Width = 110
        '
        'ReferralDetailsMemoEdit
        '
        Me.ReferralDetailsMemoEdit.AutoHeight = False
        Me.ReferralDetailsMemoEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ReferralDetailsMemoEdit.Name = "ReferralDetailsMemoEdit"
        Me.ReferralDetailsMemoEdit.ShowIcon = False
        '
        'GridColumn6
        '
        Me.GridColumn6.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn6.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn6.Caption = "Referral Date"
        Me.GridColumn6.ColumnEdit = Me.ReferralDateDateEdit
        Me.GridColumn6.FieldName = "ReferralDate"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 4
        Me.GridColumn6.Width = 110
        '
        'ReferralDateDateEdit
        '
        Me.ReferralDateDateEdit.AutoHeight = False
        Me.ReferralDateDateEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ReferralDateDateEdit.Name = "ReferralDateDateEdit"
        Me.ReferralDateDateEdit.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        '
        'GridColumn11
        '
        Me.GridColumn11.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn11.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn11.Caption = "Duration (Months)"
        Me.GridColumn11.FieldName = "ReferralDurationMonths"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 5
        Me.GridColumn11.Width = 109
        '
        'GridColumn13
        '
        Me.GridColumn13.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn13.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn13.Caption = "Duration (No Of Visits)"
        Me.GridColumn13.FieldName = "ReferralDurationNoOfVisits"
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 6
        Me.GridColumn13.Width = 122
        '
        'GridColumn17
        '
        Me.GridColumn17.AppearanceCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GridColumn17.AppearanceCell.Options.UseBackColor = True
        Me.GridColumn17.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn17.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn17.Caption = "Qty Remaining (Calculated)"
        Me.GridColumn17.FieldName = "EAPReferralQtyRemaining"
        Me.GridColumn17.Name = "GridColumn17"
        Me.GridColumn17.OptionsColumn.AllowEdit = False
        Me.GridColumn17.OptionsColumn.ReadOnly = True
        Me.GridColumn17.Visible = True
        Me.GridColumn17.VisibleIndex = 7
        '
        'GridColumn18
        '
        Me.GridColumn18.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn18.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn18.Caption = "Qty Used"
        Me.GridColumn18.FieldName = "EAPReferralQtyUsed"
        Me.GridColumn18.Name = "GridColumn18"
        Me.GridColumn18.Visible = True
        Me.GridColumn18.VisibleIndex = 8
        '
        'GridColumn16
        '
        Me.GridColumn16.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn16.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn16.Caption = "Referral Number"
        Me.GridColumn16.FieldName = "EAPReferralNumber"
        Me.GridColumn16.Name = "GridColumn16"
        Me.GridColumn16.Visible = True
        Me.GridColumn16.VisibleIndex = 9
        '
        'GridColumn14
        '
        Me.GridColumn14.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn14.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn14.Caption = "Insurance"
        Me.GridColumn14.ColumnEdit = Me.InsuranceTypeLookupEdit
        Me.GridColumn14.FieldName = "InsuranceTypeID"
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowAlways
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 10
        Me.GridColumn14.Width = 104
        '
        'InsuranceTypeLookupEdit
        '
        Me.InsuranceTypeLookupEdit.AutoHeight = False
        Me.InsuranceTypeLookupEdit.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.InsuranceTypeLookupEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.InsuranceTypeLookupEdit.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("InsuranceTypeID", "", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("InsuranceType", "", 20, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.Ascending)})
        Me.InsuranceTypeLookupEdit.Name = "InsuranceTypeLookupEdit"
        Me.InsuranceTypeLookupEdit.NullText = ""
        '
        'GridColumn19
        '
        Me.GridColumn19.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn19.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn19.Caption = "ATAPS No"
        Me.GridColumn19.FieldName = "ReferralATAPSNo"
        Me.GridColumn19.Name = "GridColumn19"
        Me.GridColumn19.ToolTip = "Access To Allied Psychological Services Patient No"
        Me.GridColumn19.Visible = True
        Me.GridColumn19.VisibleIndex = 11
        '
        'GridColumn20
        '
        Me.GridColumn20.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn20.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn20.Caption = "Claim/Order No"
        Me.GridColumn20.FieldName = "ReferralOrderNo"
        Me.GridColumn20.Name = "GridColumn20"
        Me.GridColumn20.Visible = True
        Me.GridColumn20.VisibleIndex = 12
        '
        'gvReferral
        '
        Me.gvReferral.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colClientID3, Me.colReferralID, Me.colReferralReasonID, Me.colReferrerID, Me.colReferralDetails, Me.colReferralDate, Me.colReferralDurationMonths, Me.colReferralDurationNoOfVisits, Me.colInsuranceTypeID, Me.colIsCurrentReferral, Me.colEAPReferralNumber, Me.colEAPReferralQtyRemaining, Me.colEAPReferralQtyUsed, Me.colReferralATAPSNo, Me.colReferralOrderNo})
        Me.gvReferral.GridControl = Me.grdReferral
        Me.gvReferral.Name = "gvReferral"
        Me.gvReferral.OptionsCustomization.AllowFilter = False
        Me.gvReferral.OptionsLayout.LayoutVersion = "1"
        Me.gvReferral.OptionsView.EnableAppearanceEvenRow = True
        Me.gvReferral.OptionsView.EnableAppearanceOddRow = True
        Me.gvReferral.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Top
        Me.gvReferral.OptionsView.ShowGroupPanel = False
        Me.gvReferral.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colReferralDate, DevExpress.Data.ColumnSortOrder.Descending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colReferralReasonID, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colClientID3
        '
        Me.colClientID3.Caption = "ClientGUID"
        Me.colClientID3.FieldName = "ClientGUID"
        Me.colClientID3.Name = "colClientID3"
        '
        'colReferralID
        '
        Me.colReferralID.Caption = "ReferralID"
        Me.colReferralID.FieldName = "ReferralGUID"
        Me.colReferralID.Name = "colReferralID"
        '
        'colReferralReasonID
        '
        Me.colReferralReasonID.Caption = "Referral Reason"
        Me.colReferralReasonID.ColumnEdit = Me.ReferralReasonLookup
        Me.colReferralReasonID.FieldName = "ReferralReasonGUID"
        Me.colReferralReasonID.Name = "colReferralReasonID"
        Me.colReferralReasonID.SortMode = DevExpress.XtraGrid.ColumnSortMode.DisplayText
        Me.colReferralReasonID.Visible = True
        Me.colReferralReasonID.VisibleIndex = 0
        Me.colReferralReasonID.Width = 110
        '
        'colReferrerID
        '
        Me.colReferrerID.Caption = "Referrer"
        Me.colReferrerID.ColumnEdit = Me.ReferrerID1LookupEdit
        Me.colReferrerID.FieldName = "ReferrerGUID"
        Me.colReferrerID.Name = "colReferrerID"
        Me.colReferrerID.Visible = True
        Me.colReferrerID.VisibleIndex = 1
        Me.colReferrerID.Width = 110
        '
        'colReferralDetails
        '
        Me.colReferralDetails.Caption = "Details"
        Me.colReferralDetails.ColumnEdit = Me.ReferralDetailsMemoEdit
        Me.colReferralDetails.FieldName = "ReferralDetails"
        Me.colReferralDetails.Name = "colReferralDetails"
        Me.colReferralDetails.Visible = True
        Me.colReferralDetails.VisibleIndex = 2
        Me.colReferralDetails.Width = 110
        '
        'colReferralDate
        '
        Me.colReferralDate.AppearanceCell.Options.UseTextOptions = True
        Me.colReferralDate.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colReferralDate.AppearanceHeader.Options.UseTextOptions = True
        Me.colReferralDate.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colReferralDate.Caption = "Referral Date"
        Me.colReferralDate.ColumnEdit = Me.ReferralDateDateEdit
        Me.colReferralDate.FieldName = "ReferralDate"
        Me.colReferralDate.Name = "colReferralDate"
        Me.colReferralDate.Visible = True
        Me.colReferralDate.VisibleIndex = 3
        Me.colReferralDate.Width = 110
        '
        'colReferralDurationMonths
        '
        Me.colReferralDurationMonths.AppearanceCell.Options.UseTextOptions = True
        Me.colReferralDurationMonths.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colReferralDurationMonths.AppearanceHeader.Options.UseTextOptions = True
        Me.colReferralDurationMonths.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colReferralDurationMonths.Caption = "Duration (Months)"
        Me.colReferralDurationMonths.FieldName = "ReferralDurationMonths"
        Me.colReferralDurationMonths.Name = "colReferralDurationMonths"
        Me.colReferralDurationMonths.Visible = True
        Me.colReferralDurationMonths.VisibleIndex = 4
        Me.colReferralDurationMonths.Width = 109
        '
        'colReferralDurationNoOfVisits
        '
        Me.colReferralDurationNoOfVisits.AppearanceCell.Options.UseTextOptions = True
        Me.colReferralDurationNoOfVisits.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colReferralDurationNoOfVisits.AppearanceHeader.Options.UseTextOptions = True
        Me.colReferralDurationNoOfVisits.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colReferralDurationNoOfVisits.Caption = "Duration (No Of Visits)"
        Me.colReferralDurationNoOfVisits.FieldName = "ReferralDurationNoOfVisits"
        Me.colReferralDurationNoOfVisits.Name = "colReferralDurationNoOfVisits"
        Me.colReferralDurationNoOfVisits.Visible = True
        Me.colReferralDurationNoOfVisits.VisibleIndex = 5
        Me.colReferralDurationNoOfVisits.Width = 122
        '
        'colInsuranceTypeID
        '
        Me.colInsuranceTypeID.Caption = "Insurance"
        Me.colInsuranceTypeID.ColumnEdit = Me.InsuranceTypeLookupEdit
        Me.colInsuranceTypeID.FieldName = "InsuranceTypeID"
        Me.colInsuranceTypeID.Name = "colInsuranceTypeID"
        Me.colInsuranceTypeID.Visible = True
        Me.colInsuranceTypeID.VisibleIndex = 6
        Me.colInsuranceTypeID.Width = 104
        '
        'colIsCurrentReferral
        '
        Me.colIsCurrentReferral.Caption = "Current Referral"
        Me.colIsCurrentReferral.FieldName = "IsCurrentReferral"
        Me.colIsCurrentReferral.Name = "colIsCurrentReferral"
        Me.colIsCurrentReferral.Visible = True
        Me.colIsCurrentReferral.VisibleIndex = 7
        '
        'colEAPReferralNumber
        '
        Me.colEAPReferralNumber.Caption = "Referral Number"
        Me.colEAPReferralNumber.FieldName = "EAPReferralNumber"
        Me.colEAPReferralNumber.Name = "colEAPReferralNumber"
        Me.colEAPReferralNumber.Visible = True
        Me.colEAPReferralNumber.VisibleIndex = 8
        '
        'colEAPReferralQtyRemaining
        '
        Me.colEAPReferralQtyRemaining.Caption = "Referral Qty Remaining"
        Me.colEAPReferralQtyRemaining.FieldName = "EAPReferralQtyRemaining"
        Me.colEAPReferralQtyRemaining.Name = "colEAPReferralQtyRemaining"
        Me.colEAPReferralQtyRemaining.OptionsColumn.AllowEdit = False
        '
        'colEAPReferralQtyUsed
        '
        Me.colEAPReferralQtyUsed.Caption = "Referral Qty Used"
        Me.colEAPReferralQtyUsed.FieldName = "EAPReferralQtyUsed"
        Me.colEAPReferralQtyUsed.Name = "colEAPReferralQtyUsed"
        '
        'colReferralATAPSNo
        '
        Me.colReferralATAPSNo.Caption = "Referral ATAPS No"
        Me.colReferralATAPSNo.FieldName = "ReferralATAPSNo"
        Me.colReferralATAPSNo.Name = "colReferralATAPSNo"
        Me.colReferralATAPSNo.ToolTip = "Access To Allied Psychological Services Patient No"
        Me.colReferralATAPSNo.Visible = True
        Me.colReferralATAPSNo.VisibleIndex = 9
        '
        'colReferralOrderNo
        '
        Me.colReferralOrderNo.Caption = "Referral Order No"
        Me.colReferralOrderNo.FieldName = "ReferralOrderNo"
        Me.colReferralOrderNo.Name = "colReferralOrderNo"
        Me.colReferralOrderNo.Visible = True
        Me.colReferralOrderNo.VisibleIndex = 10
        '
        'NotesMemoEdit
        '
        Me.NotesMemoEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientBindingSource, "Notes", True))
        Me.NotesMemoEdit.Location = New System.Drawing.Point(150, 69)
        Me.NotesMemoEdit.Name = "NotesMemoEdit"
        SpellChecker1.SetShowSpellCheckMenu(Me.NotesMemoEdit, True)
        Me.NotesMemoEdit.Size = New System.Drawing.Size(920, 554)
        SpellChecker1.SetSpellCheckerOptions(Me.NotesMemoEdit, OptionsSpelling5)
        Me.NotesMemoEdit.StyleController = Me.ClientLayout
        Me.NotesMemoEdit.TabIndex = 79
        '
        'ClientCreatedDateEdit
        '
        Me.ClientCreatedDateEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientBindingSource, "ClientCreated", True))
        Me.ClientCreatedDateEdit.EditValue = Nothing
        Me.ClientCreatedDateEdit.Enabled = False
        Me.ClientCreatedDateEdit.Location = New System.Drawing.Point(150, 100)
        Me.ClientCreatedDateEdit.Name = "ClientCreatedDateEdit"
        Me.ClientCreatedDateEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ClientCreatedDateEdit.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ClientCreatedDateEdit.Size = New System.Drawing.Size(248, 20)
        Me.ClientCreatedDateEdit.StyleController = Me.ClientLayout
        Me.ClientCreatedDateEdit.TabIndex = _historyMemoEditQty
        '
        'ClientCreatedByLookUpEdit
        '
        Me.ClientCreatedByLookUpEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientBindingSource, "ClientCreatedBy", True))
        Me.ClientCreatedByLookUpEdit.Enabled = False
        Me.ClientCreatedByLookUpEdit.Location = New System.Drawing.Point(150, 69)
        Me.ClientCreatedByLookUpEdit.Name = "ClientCreatedByLookUpEdit"
        Me.ClientCreatedByLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ClientCreatedByLookUpEdit.Properties.NullText = ""
        Me.ClientCreatedByLookUpEdit.Properties.ShowHeader = False
        Me.ClientCreatedByLookUpEdit.Size = New System.Drawing.Size(248, 20)
        Me.ClientCreatedByLookUpEdit.StyleController = Me.ClientLayout
        Me.ClientCreatedByLookUpEdit.TabIndex = 81
        '
        'ClientLastUpdatedDateEdit
        '
        Me.ClientLastUpdatedDateEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientBindingSource, "ClientLastUpdated", True))
        Me.ClientLastUpdatedDateEdit.EditValue = Nothing
        Me.ClientLastUpdatedDateEdit.Enabled = False
        Me.ClientLastUpdatedDateEdit.Location = New System.Drawing.Point(150, 69)
        Me.ClientLastUpdatedDateEdit.Name = "ClientLastUpdatedDateEdit"
        Me.ClientLastUpdatedDateEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ClientLastUpdatedDateEdit.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ClientLastUpdatedDateEdit.Size = New System.Drawing.Size(920, 20)
        Me.ClientLastUpdatedDateEdit.StyleController = Me.ClientLayout
        Me.ClientLastUpdatedDateEdit.TabIndex = 82
        '
        'ClientLastUpdatedByLookUpEdit
        '
        Me.ClientLastUpdatedByLookUpEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientBindingSource, "ClientLastUpdatedBy", True))
        Me.ClientLastUpdatedByLookUpEdit.Enabled = False
        Me.ClientLastUpdatedByLookUpEdit.Location = New System.Drawing.Point(150, 69)
        Me.ClientLastUpdatedByLookUpEdit.Name = "ClientLastUpdatedByLookUpEdit"
        Me.ClientLastUpdatedByLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ClientLastUpdatedByLookUpEdit.Properties.NullText = ""
        Me.ClientLastUpdatedByLookUpEdit.Properties.ShowHeader = False
        Me.ClientLastUpdatedByLookUpEdit.Size = New System.Drawing.Size(920, 20)
        Me.ClientLastUpdatedByLookUpEdit.StyleController = Me.ClientLayout
        Me.ClientLastUpdatedByLookUpEdit.TabIndex = 83
        '
        'ClientSupplementsGridControl
        '
        Me.ClientSupplementsGridControl.DataSource = Me.ClientSupplementsBindingSource
        Me.ClientSupplementsGridControl.Location = New System.Drawing.Point(128, 301)
        Me.ClientSupplementsGridControl.MainView = Me.gvClientSupplements
        Me.ClientSupplementsGridControl.Name = "ClientSupplementsGridControl"
        Me.ClientSupplementsGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ddSupplements1})
        Me.ClientSupplementsGridControl.Size = New System.Drawing.Size(609, 92)
        Me.ClientSupplementsGridControl.TabIndex = 79
        Me.ClientSupplementsGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvClientSupplements})
        '
        'ClientSupplementsBindingSource
        '
        Me.ClientSupplementsBindingSource.DataMember = "Client_ClientSupplements"
        Me.ClientSupplementsBindingSource.DataSource = Me.ClientBindingSource
        '
        'gvClientSupplements
        '
        Me.gvClientSupplements.Appearance.TopNewRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.gvClientSupplements.Appearance.TopNewRow.Options.UseBackColor = True
        Me.gvClientSupplements.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colSupplementClientID, Me.colClientSupplementID, Me.colSupplementID, Me.colSupplementQty})
        Me.gvClientSupplements.CustomizationFormBounds = New System.Drawing.Rectangle(891, 213, 216, 199)
        Me.gvClientSupplements.GridControl = Me.ClientSupplementsGridControl
        Me.gvClientSupplements.Name = "gvClientSupplements"
        Me.gvClientSupplements.OptionsCustomization.AllowFilter = False
        Me.gvClientSupplements.OptionsView.EnableAppearanceEvenRow = True
        Me.gvClientSupplements.OptionsView.EnableAppearanceOddRow = True
        Me.gvClientSupplements.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Top
        Me.gvClientSupplements.OptionsView.ShowGroupPanel = False
        Me.gvClientSupplements.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colSupplementID, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colSupplementClientID
        '
        Me.colSupplementClientID.Caption = "ClientGUID"
        Me.colSupplementClientID.FieldName = "ClientGUID"
        Me.colSupplementClientID.Name = "colSupplementClientID"
        '
        'colClientSupplementID
        '
        Me.colClientSupplementID.Caption = "ClientSupplementID"
        Me.colClientSupplementID.FieldName = "ClientSupplementGUID"
        Me.colClientSupplementID.Name = "colClientSupplementID"
        '
        'colSupplementID
        '
        Me.colSupplementID.Caption = "Supplement"
        Me.colSupplementID.ColumnEdit = Me.ddSupplements1
        Me.colSupplementID.FieldName = "SupplementGUID"
        Me.colSupplementID.Name = "colSupplementID"
        Me.colSupplementID.SortMode = DevExpress.XtraGrid.ColumnSortMode.DisplayText
        Me.colSupplementID.Visible = True
        Me.colSupplementID.VisibleIndex = 0
        '
        'ddSupplements1
        '
        Me.ddSupplements1.AutoHeight = False
        Me.ddSupplements1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddSupplements1.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("SupplementGUID", "Name3", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("SupplementDescription", "Name4", 20, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.Ascending)})
        Me.ddSupplements1.DisplayMember = "SupplementDescription"
        Me.ddSupplements1.Name = "ddSupplements1"
        Me.ddSupplements1.NullText = ""
        Me.ddSupplements1.ShowHeader = False
        Me.ddSupplements1.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.ddSupplements1.ValueMember = "SupplementGUID"
        '
        'colSupplementQty
        '
        Me.colSupplementQty.Caption = "Supplement Qty"
        Me.colSupplementQty.FieldName = "SupplementQty"
        Me.colSupplementQty.Name = "colSupplementQty"
        Me.colSupplementQty.Visible = True
        Me.colSupplementQty.VisibleIndex = 1
        '
        'ClientCharts1
        '
        Me.ClientCharts1.ChartData = Nothing
        Me.ClientCharts1.Location = New System.Drawing.Point(-3, _historyDateEditQty)
        Me.ClientCharts1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ClientCharts1.Name = "ClientCharts1"
        Me.ClientCharts1.Size = New System.Drawing.Size(741, 450)
        Me.ClientCharts1.TabIndex = 209
        '
        'btnAddPhone
        '
        Me.btnAddPhone.Image = My.Resources.Resources.telephone_add_16
        Me.btnAddPhone.Location = New System.Drawing.Point(389, 60)
        Me.btnAddPhone.Name = "btnAddPhone"
        Me.btnAddPhone.Size = New System.Drawing.Size(346, 24)
        Me.btnAddPhone.StyleController = Me.ClientLayout
        Me.btnAddPhone.TabIndex = 211
        Me.btnAddPhone.Text = "Add Phone Call or Other Message"
        '
        'lueReferredBy
        '
        Me.lueReferredBy.Location = New System.Drawing.Point(159, 493)
        Me.lueReferredBy.Name = "lueReferredBy"
        Me.lueReferredBy.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lueReferredBy.Properties.NullText = ""
        Me.lueReferredBy.Properties.ShowHeader = False
        Me.lueReferredBy.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.lueReferredBy.Size = New System.Drawing.Size(434, 20)
        Me.lueReferredBy.StyleController = Me.ClientLayout
        Me.lueReferredBy.TabIndex = 111
        '
        'txtAppointmentsThisYear
        '
        Me.txtAppointmentsThisYear.Location = New System.Drawing.Point(614, 185)
        Me.txtAppointmentsThisYear.Name = "txtAppointmentsThisYear"
        Me.txtAppointmentsThisYear.Properties.Appearance.Options.UseTextOptions = True
        Me.txtAppointmentsThisYear.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtAppointmentsThisYear.Properties.ReadOnly = True
        SpellChecker1.SetShowSpellCheckMenu(Me.txtAppointmentsThisYear, True)
        Me.txtAppointmentsThisYear.Size = New System.Drawing.Size(265, 20)
        SpellChecker1.SetSpellCheckerOptions(Me.txtAppointmentsThisYear, OptionsSpelling1)
        Me.txtAppointmentsThisYear.StyleController = Me.ClientLayout
        Me.txtAppointmentsThisYear.TabIndex = 224
        Me.txtAppointmentsThisYear.ToolTip = "Appointments This Year"
        '
        'grdTasks
        '
        Me.grdTasks.DataSource = Me.xpcTasks
        Me.grdTasks.Location = New System.Drawing.Point(24, 50)
        Me.grdTasks.MainView = Me.gvTasks
        Me.grdTasks.Name = "grdTasks"
        Me.grdTasks.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repoTaskTemplateLUE, Me.repoUsersCCBE, Me.repoDeleteBE, Me.repoViewBE, Me.repoDisabledViewBE, Me.repoDisabledDeleteBE, Me.repoLnkAttachment})
        Me.grdTasks.Size = New System.Drawing.Size(878, 615)
        Me.grdTasks.TabIndex = 190
        Me.grdTasks.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvTasks})
        '
        'xpcTasks
        '
        Me.xpcTasks.ObjectType = GetType(vellaLix.Data.Task)
        '
        'gvTasks
        '
        Me.gvTasks.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.gvTasks.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.gvTasks.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.gvTasks.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.gvTasks.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.gvTasks.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.gvTasks.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.gvTasks.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.gvTasks.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.gvTasks.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.gvTasks.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.gvTasks.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.gvTasks.Appearance.Empty.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.gvTasks.Appearance.Empty.BackColor2 = System.Drawing.Color.White
        Me.gvTasks.Appearance.Empty.Options.UseBackColor = True
        Me.gvTasks.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.gvTasks.Appearance.EvenRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.gvTasks.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.gvTasks.Appearance.EvenRow.Options.UseBackColor = True
        Me.gvTasks.Appearance.EvenRow.Options.UseBorderColor = True
        Me.gvTasks.Appearance.EvenRow.Options.UseForeColor = True
        Me.gvTasks.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.gvTasks.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.gvTasks.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.gvTasks.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.gvTasks.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.gvTasks.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.gvTasks.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.gvTasks.Appearance.FilterPanel.BackColor2 = System.Drawing.Color.White
        Me.gvTasks.Appearance.FilterPanel.ForeColor = System.Drawing.Color.Black
        Me.gvTasks.Appearance.FilterPanel.Options.UseBackColor = True
        Me.gvTasks.Appearance.FilterPanel.Options.UseForeColor = True
        Me.gvTasks.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.gvTasks.Appearance.FixedLine.Options.UseBackColor = True
        Me.gvTasks.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.gvTasks.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.gvTasks.Appearance.FocusedCell.Options.UseBackColor = True
        Me.gvTasks.Appearance.FocusedCell.Options.UseForeColor = True
        Me.gvTasks.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(129, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.gvTasks.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.gvTasks.Appearance.FocusedRow.Options.UseBackColor = True
        Me.gvTasks.Appearance.FocusedRow.Options.UseForeColor = True
        Me.gvTasks.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.gvTasks.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.gvTasks.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.gvTasks.Appearance.FooterPanel.Options.UseBackColor = True
        Me.gvTasks.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.gvTasks.Appearance.FooterPanel.Options.UseForeColor = True
        Me.gvTasks.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(188, Byte), Integer))
        Me.gvTasks.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(188, Byte), Integer))
        Me.gvTasks.Appearance.GroupButton.Options.UseBackColor = True
        Me.gvTasks.Appearance.GroupButton.Options.UseBorderColor = True
        Me.gvTasks.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.gvTasks.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.gvTasks.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.gvTasks.Appearance.GroupFooter.Options.UseBackColor = True
        Me.gvTasks.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.gvTasks.Appearance.GroupFooter.Options.UseForeColor = True
        Me.gvTasks.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.gvTasks.Appearance.GroupPanel.BackColor2 = System.Drawing.Color.White
        Me.gvTasks.Appearance.GroupPanel.ForeColor = System.Drawing.Color.Black
        Me.gvTasks.Appearance.GroupPanel.Options.UseBackColor = True
        Me.gvTasks.Appearance.GroupPanel.Options.UseForeColor = True
        Me.gvTasks.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.gvTasks.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.gvTasks.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.gvTasks.Appearance.GroupRow.Options.UseBackColor = True
        Me.gvTasks.Appearance.GroupRow.Options.UseBorderColor = True
        Me.gvTasks.Appearance.GroupRow.Options.UseForeColor = True
        Me.gvTasks.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.gvTasks.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.gvTasks.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.gvTasks.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.gvTasks.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.gvTasks.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.gvTasks.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(186, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.gvTasks.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(134, Byte), Integer))
        Me.gvTasks.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.gvTasks.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.gvTasks.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.gvTasks.Appearance.HorzLine.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.gvTasks.Appearance.HorzLine.Options.UseBackColor = True
        Me.gvTasks.Appearance.HorzLine.Options.UseBorderColor = True
        Me.gvTasks.Appearance.OddRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.gvTasks.Appearance.OddRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.gvTasks.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.gvTasks.Appearance.OddRow.Options.UseBackColor = True
        Me.gvTasks.Appearance.OddRow.Options.UseBorderColor = True
        Me.gvTasks.Appearance.OddRow.Options.UseForeColor = True
        Me.gvTasks.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.gvTasks.Appearance.Preview.Font = New System.Drawing.Font("Verdana", 7.5!)
        Me.gvTasks.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(134, Byte), Integer))
        Me.gvTasks.Appearance.Preview.Options.UseBackColor = True
        Me.gvTasks.Appearance.Preview.Options.UseFont = True
        Me.gvTasks.Appearance.Preview.Options.UseForeColor = True
        Me.gvTasks.Appearance.Row.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.gvTasks.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.gvTasks.Appearance.Row.Options.UseBackColor = True
        Me.gvTasks.Appearance.Row.Options.UseForeColor = True
        Me.gvTasks.Appearance.RowSeparator.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.gvTasks.Appearance.RowSeparator.BackColor2 = System.Drawing.Color.White
        Me.gvTasks.Appearance.RowSeparator.Options.UseBackColor = True
        Me.gvTasks.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.gvTasks.Appearance.SelectedRow.ForeColor = System.Drawing.Color.Black
        Me.gvTasks.Appearance.SelectedRow.Options.UseBackColor = True
        Me.gvTasks.Appearance.SelectedRow.Options.UseForeColor = True
        Me.gvTasks.Appearance.TopNewRow.BackColor = System.Drawing.Color.White
        Me.gvTasks.Appearance.TopNewRow.Options.UseBackColor = True
        Me.gvTasks.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.gvTasks.Appearance.VertLine.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.gvTasks.Appearance.VertLine.Options.UseBackColor = True
        Me.gvTasks.Appearance.VertLine.Options.UseBorderColor = True
        Me.gvTasks.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colTaskGUID, Me.colClientGUIDTask, Me.colTaskTemplateGUID, Me.colUsers, Me.colDateDue, Me.colCompleted, Me.colDateCompleted, Me.colMessage, Me.colFileAttachment, Me.colDeleteTask, Me.colViewResource, Me.colCreatedBy, Me.colDateCreated})
        Me.gvTasks.GridControl = Me.grdTasks
        Me.gvTasks.Name = "gvTasks"
        Me.gvTasks.OptionsCustomization.AllowFilter = False
        Me.gvTasks.OptionsSelection.MultiSelect = True
        Me.gvTasks.OptionsView.EnableAppearanceEvenRow = True
        Me.gvTasks.OptionsView.EnableAppearanceOddRow = True
        Me.gvTasks.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Top
        Me.gvTasks.OptionsView.ShowDetailButtons = False
        Me.gvTasks.OptionsView.ShowGroupPanel = False
        Me.gvTasks.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colTaskTemplateGUID, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colTaskGUID
        '
        Me.colTaskGUID.FieldName = "TaskGUID"
        Me.colTaskGUID.MaxWidth = 50
        Me.colTaskGUID.MinWidth = 50
        Me.colTaskGUID.Name = "colTaskGUID"
        Me.colTaskGUID.OptionsColumn.ShowInCustomizationForm = False
        Me.colTaskGUID.OptionsColumn.ShowInExpressionEditor = False
        Me.colTaskGUID.Width = 50
        '
        'colClientGUIDTask
        '
        Me.colClientGUIDTask.FieldName = "Client!Key"
        Me.colClientGUIDTask.Name = "colClientGUIDTask"
        Me.colClientGUIDTask.OptionsColumn.ShowInCustomizationForm = False
        Me.colClientGUIDTask.OptionsColumn.ShowInExpressionEditor = False
        '
        'colTaskTemplateGUID
        '
        Me.colTaskTemplateGUID.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.colTaskTemplateGUID.AppearanceHeader.Options.UseFont = True
        Me.colTaskTemplateGUID.AppearanceHeader.Options.UseTextOptions = True
        Me.colTaskTemplateGUID.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTaskTemplateGUID.Caption = "Task Template"
        Me.colTaskTemplateGUID.ColumnEdit = Me.repoTaskTemplateLUE
        Me.colTaskTemplateGUID.FieldName = "TaskTemplate!Key"
        Me.colTaskTemplateGUID.Name = "colTaskTemplateGUID"
        Me.colTaskTemplateGUID.Visible = True
        Me.colTaskTemplateGUID.VisibleIndex = 0
        Me.colTaskTemplateGUID.Width = 171
        '
        'repoTaskTemplateLUE
        '
        Me.repoTaskTemplateLUE.AutoHeight = False
        Me.repoTaskTemplateLUE.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repoTaskTemplateLUE.Name = "repoTaskTemplateLUE"
        Me.repoTaskTemplateLUE.NullText = ""
        Me.repoTaskTemplateLUE.NullValuePrompt = "Select Resource..."
        Me.repoTaskTemplateLUE.NullValuePromptShowForEmptyValue = True
        '
        'colUsers
        '
        Me.colUsers.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.colUsers.AppearanceHeader.Options.UseFont = True
        Me.colUsers.Caption = "User/s"
        Me.colUsers.ColumnEdit = Me.repoUsersCCBE
        Me.colUsers.FieldName = "UserIDs"
        Me.colUsers.Name = "colUsers"
        Me.colUsers.Visible = True
        Me.colUsers.VisibleIndex = 1
        Me.colUsers.Width = _historyCheckEditQty
        '
        'repoUsersCCBE
        '
        Me.repoUsersCCBE.AutoHeight = False
        Me.repoUsersCCBE.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repoUsersCCBE.Name = "repoUsersCCBE"
        '
        'colDateDue
        '
        Me.colDateDue.AppearanceCell.Options.UseTextOptions = True
        Me.colDateDue.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colDateDue.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.colDateDue.AppearanceHeader.Options.UseFont = True
        Me.colDateDue.AppearanceHeader.Options.UseTextOptions = True
        Me.colDateDue.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colDateDue.Caption = "Date Due"
        Me.colDateDue.FieldName = "DateDue"
        Me.colDateDue.Name = "colDateDue"
        Me.colDateDue.Visible = True
        Me.colDateDue.VisibleIndex = 2
        Me.colDateDue.Width = 68
        '
        'colCompleted
        '
        Me.colCompleted.AppearanceCell.Options.UseTextOptions = True
        Me.colCompleted.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colCompleted.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.colCompleted.AppearanceHeader.Options.UseFont = True
        Me.colCompleted.AppearanceHeader.Options.UseTextOptions = True
        Me.colCompleted.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colCompleted.Caption = "Completed"
        Me.colCompleted.FieldName = "Completed"
        Me.colCompleted.Name = "colCompleted"
        Me.colCompleted.Visible = True
        Me.colCompleted.VisibleIndex = 3
        Me.colCompleted.Width = 60
        '
        'colDateCompleted
        '
        Me.colDateCompleted.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.colDateCompleted.AppearanceHeader.Options.UseFont = True
        Me.colDateCompleted.AppearanceHeader.Options.UseTextOptions = True
        Me.colDateCompleted.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colDateCompleted.Caption = "Date Completed"
        Me.colDateCompleted.FieldName = "DateCompleted"
        Me.colDateCompleted.Name = "colDateCompleted"
        Me.colDateCompleted.Visible = True
        Me.colDateCompleted.VisibleIndex = 4
        Me.colDateCompleted.Width = 85
        '
        'colMessage
        '
        Me.colMessage.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.colMessage.AppearanceHeader.Options.UseFont = True
        Me.colMessage.FieldName = "Message"
        Me.colMessage.Name = "colMessage"
        Me.colMessage.Visible = True
        Me.colMessage.VisibleIndex = 5
        Me.colMessage.Width = 119
        '
        'colFileAttachment
        '
        Me.colFileAttachment.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.colFileAttachment.AppearanceHeader.Options.UseFont = True
        Me.colFileAttachment.Caption = "Attachment"
        Me.colFileAttachment.ColumnEdit = Me.repoLnkAttachment
        Me.colFileAttachment.FieldName = "FileAttachment"
        Me.colFileAttachment.Name = "colFileAttachment"
        Me.colFileAttachment.Visible = True
        Me.colFileAttachment.VisibleIndex = 6
        Me.colFileAttachment.Width = 102
        '
        'repoLnkAttachment
        '
        Me.repoLnkAttachment.AutoHeight = False
        Me.repoLnkAttachment.Name = "repoLnkAttachment"
        Me.repoLnkAttachment.NullValuePrompt = "(None selected)"
        Me.repoLnkAttachment.NullValuePromptShowForEmptyValue = True
        Me.repoLnkAttachment.SingleClick = True
        '
        'colDeleteTask
        '
        Me.colDeleteTask.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.colDeleteTask.AppearanceHeader.Options.UseFont = True
        Me.colDeleteTask.AppearanceHeader.Options.UseTextOptions = True
        Me.colDeleteTask.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colDeleteTask.Caption = " "
        Me.colDeleteTask.ColumnEdit = Me.repoDeleteBE
        Me.colDeleteTask.MaxWidth = 30
        Me.colDeleteTask.MinWidth = 30
        Me.colDeleteTask.Name = "colDeleteTask"
        Me.colDeleteTask.Visible = True
        Me.colDeleteTask.VisibleIndex = 8
        Me.colDeleteTask.Width = 30
        '
        'repoDeleteBE
        '
        Me.repoDeleteBE.AutoHeight = False
        Me.repoDeleteBE.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("repoDeleteBE.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject2, "", Nothing, Nothing, True)})
        Me.repoDeleteBE.Name = "repoDeleteBE"
        Me.repoDeleteBE.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'colViewResource
        '
        Me.colViewResource.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.colViewResource.AppearanceHeader.Options.UseFont = True
        Me.colViewResource.AppearanceHeader.Options.UseTextOptions = True
        Me.colViewResource.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colViewResource.Caption = "View/Edit"
        Me.colViewResource.ColumnEdit = Me.repoViewBE
        Me.colViewResource.MaxWidth = _historyMemoEditQty
        Me.colViewResource.MinWidth = _historyMemoEditQty
        Me.colViewResource.Name = "colViewResource"
        Me.colViewResource.Visible = True
        Me.colViewResource.VisibleIndex = 7
        Me.colViewResource.Width = _historyMemoEditQty
        '
        'repoViewBE
        '
        Me.repoViewBE.AutoHeight = False
        Me.repoViewBE.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.repoViewBE.Name = "repoViewBE"
        Me.repoViewBE.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'colCreatedBy
        '
        Me.colCreatedBy.Caption = "CreatedBy"
        Me.colCreatedBy.FieldName = "CreatedByUserID"
        Me.colCreatedBy.Name = "colCreatedBy"
        '
        'colDateCreated
        '
        Me.colDateCreated.Caption = "Date Created"
        Me.colDateCreated.FieldName = "DateCreated"
        Me.colDateCreated.Name = "colDateCreated"
        '
        'repoDisabledViewBE
        '
        Me.repoDisabledViewBE.AutoHeight = False
        Me.repoDisabledViewBE.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis, "", -1, False, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject3, "", Nothing, Nothing, True)})
        Me.repoDisabledViewBE.Name = "repoDisabledViewBE"
        Me.repoDisabledViewBE.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'repoDisabledDeleteBE
        '
        Me.repoDisabledDeleteBE.AutoHeight = False
        Me.repoDisabledDeleteBE.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, False, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("repoDisabledDeleteBE.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject4, "", Nothing, Nothing, True)})
        Me.repoDisabledDeleteBE.Name = "repoDisabledDeleteBE"
        Me.repoDisabledDeleteBE.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'btnRefreshDocs
        '
        Me.btnRefreshDocs.Image = My.Resources.Resources.reload_16
        Me.btnRefreshDocs.Location = New System.Drawing.Point(425, 623)
        Me.btnRefreshDocs.Name = "btnRefreshDocs"
        Me.btnRefreshDocs.Size = New System.Drawing.Size(26, 30)
        Me.btnRefreshDocs.StyleController = Me.ClientLayout
        ToolTipTitleItem3.Appearance.Image = My.Resources.Resources.reload_16
        ToolTipTitleItem3.Appearance.Options.UseImage = True
        ToolTipTitleItem3.Image = My.Resources.Resources.reload_16
        ToolTipTitleItem3.Text = "Refresh Document List"
        SuperToolTip3.Items.Add(ToolTipTitleItem3)
        Me.btnRefreshDocs.SuperTip = SuperToolTip3
        Me.btnRefreshDocs.TabIndex = 223
        '
        'btnPrintAllDocs
        '
        Me.btnPrintAllDocs.Image = My.Resources.Resources.printer_16
        Me.btnPrintAllDocs.Location = New System.Drawing.Point(36, 623)
        Me.btnPrintAllDocs.Name = "btnPrintAllDocs"
        Me.btnPrintAllDocs.Size = New System.Drawing.Size(100, 30)
        Me.btnPrintAllDocs.StyleController = Me.ClientLayout
        Me.btnPrintAllDocs.TabIndex = 222
        Me.btnPrintAllDocs.Text = "Print All"
        '
        'btnPrintAllContacts
        '
        Me.btnPrintAllContacts.Image = My.Resources.Resources.printer_16
        Me.btnPrintAllContacts.Location = New System.Drawing.Point(812, 623)
        Me.btnPrintAllContacts.Name = "btnPrintAllContacts"
        Me.btnPrintAllContacts.Size = New System.Drawing.Size(78, 30)
        Me.btnPrintAllContacts.StyleController = Me.ClientLayout
        Me.btnPrintAllContacts.TabIndex = 221
        Me.btnPrintAllContacts.Text = "Print All"
        '
        'txtCancelledQty
        '
        SpellChecker1.SetCanCheckText(Me.txtCancelledQty, False)
        Me.txtCancelledQty.Enabled = False
        Me.txtCancelledQty.Location = New System.Drawing.Point(798, 161)
        Me.txtCancelledQty.Name = "txtCancelledQty"
        SpellChecker1.SetShowSpellCheckMenu(Me.txtCancelledQty, True)
        Me.txtCancelledQty.Size = New System.Drawing.Size(_consultSpinEditQty, 20)
        SpellChecker1.SetSpellCheckerOptions(Me.txtCancelledQty, OptionsSpelling5)

    End Sub


End Class
