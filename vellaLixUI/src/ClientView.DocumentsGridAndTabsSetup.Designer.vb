Partial Class ClientView
    Inherits DevExpress.XtraEditors.XtraUserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ClientView))
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        '
        'GridColumn10
        '
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.OptionsColumn.AllowEdit = False
        '
        'colEmailLocation
        '
        Me.colEmailLocation.Caption = "File Location (Email)"
        Me.colEmailLocation.FieldName = "DocumentLocation"
        Me.colEmailLocation.Name = "colEmailLocation"
        Me.colEmailLocation.OptionsColumn.AllowEdit = False
        '
        'colEditPhoneEmail
        '
        Me.colEditPhoneEmail.AppearanceHeader.Options.UseTextOptions = True
        Me.colEditPhoneEmail.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colEditPhoneEmail.Caption = "View/Edit"
        Me.colEditPhoneEmail.ColumnEdit = Me.btnEdit
        Me.colEditPhoneEmail.Name = "colEditPhoneEmail"
        Me.colEditPhoneEmail.OptionsColumn.AllowSize = False
        Me.colEditPhoneEmail.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.colEditPhoneEmail.OptionsColumn.FixedWidth = True
        Me.colEditPhoneEmail.Visible = True
        Me.colEditPhoneEmail.VisibleIndex = 4
        Me.colEditPhoneEmail.Width = _consultMemoEditQty
        '
        'btnEdit
        '
        Me.btnEdit.AutoHeight = False
        Me.btnEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'colPrintPhoneEmail
        '
        Me.colPrintPhoneEmail.ColumnEdit = Me.btnPrint
        Me.colPrintPhoneEmail.MaxWidth = 30
        Me.colPrintPhoneEmail.MinWidth = 30
        Me.colPrintPhoneEmail.Name = "colPrintPhoneEmail"
        Me.colPrintPhoneEmail.Visible = True
        Me.colPrintPhoneEmail.VisibleIndex = 6
        Me.colPrintPhoneEmail.Width = 30
        '
        'btnPrint
        '
        Me.btnPrint.AutoHeight = False
        Me.btnPrint.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("btnPrint.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "", Nothing, Nothing, True)})
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'colDeletePhoneEmail
        '
        Me.colDeletePhoneEmail.ColumnEdit = Me.btnDeletePhoneEmail
        Me.colDeletePhoneEmail.MaxWidth = 30
        Me.colDeletePhoneEmail.MinWidth = 30
        Me.colDeletePhoneEmail.Name = "colDeletePhoneEmail"
        Me.colDeletePhoneEmail.ToolTip = "Delete Record"
        Me.colDeletePhoneEmail.Visible = True
        Me.colDeletePhoneEmail.VisibleIndex = 5
        Me.colDeletePhoneEmail.Width = 30
        '
        'btnDeletePhoneEmail
        '
        Me.btnDeletePhoneEmail.AutoHeight = False
        Me.btnDeletePhoneEmail.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("btnDeletePhoneEmail.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject2, "", Nothing, Nothing, True)})
        Me.btnDeletePhoneEmail.Name = "btnDeletePhoneEmail"
        Me.btnDeletePhoneEmail.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'grdDocuments
        '
        Me.grdDocuments.DataSource = Me.ContactsBindingSource
        Me.grdDocuments.Location = New System.Drawing.Point(36, 87)
        Me.grdDocuments.MainView = Me.gvDocuments
        Me.grdDocuments.Name = "grdDocuments"
        Me.grdDocuments.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ContactTimeEdit, Me.btnOpenDoc, Me.btnFileInfo1, Me.btnPrintDoc, Me.btnDeleteDoc, Me.ddDescriptionEdit})
        Me.grdDocuments.Size = New System.Drawing.Size(415, 532)
        Me.grdDocuments.TabIndex = 189
        Me.grdDocuments.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvDocuments})
        '
        'gvDocuments
        '
        Me.gvDocuments.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.gvDocuments.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.gvDocuments.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.gvDocuments.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.gvDocuments.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.gvDocuments.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.gvDocuments.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.gvDocuments.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.gvDocuments.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.gvDocuments.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.gvDocuments.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.gvDocuments.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.gvDocuments.Appearance.Empty.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.gvDocuments.Appearance.Empty.BackColor2 = System.Drawing.Color.White
        Me.gvDocuments.Appearance.Empty.Options.UseBackColor = True
        Me.gvDocuments.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.gvDocuments.Appearance.EvenRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.gvDocuments.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.gvDocuments.Appearance.EvenRow.Options.UseBackColor = True
        Me.gvDocuments.Appearance.EvenRow.Options.UseBorderColor = True
        Me.gvDocuments.Appearance.EvenRow.Options.UseForeColor = True
        Me.gvDocuments.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.gvDocuments.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.gvDocuments.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.gvDocuments.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.gvDocuments.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.gvDocuments.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.gvDocuments.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.gvDocuments.Appearance.FilterPanel.BackColor2 = System.Drawing.Color.White
        Me.gvDocuments.Appearance.FilterPanel.ForeColor = System.Drawing.Color.Black
        Me.gvDocuments.Appearance.FilterPanel.Options.UseBackColor = True
        Me.gvDocuments.Appearance.FilterPanel.Options.UseForeColor = True
        Me.gvDocuments.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.gvDocuments.Appearance.FixedLine.Options.UseBackColor = True
        Me.gvDocuments.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.gvDocuments.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.gvDocuments.Appearance.FocusedCell.Options.UseBackColor = True
        Me.gvDocuments.Appearance.FocusedCell.Options.UseForeColor = True
        Me.gvDocuments.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(129, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.gvDocuments.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.gvDocuments.Appearance.FocusedRow.Options.UseBackColor = True
        Me.gvDocuments.Appearance.FocusedRow.Options.UseForeColor = True
        Me.gvDocuments.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.gvDocuments.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.gvDocuments.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.gvDocuments.Appearance.FooterPanel.Options.UseBackColor = True
        Me.gvDocuments.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.gvDocuments.Appearance.FooterPanel.Options.UseForeColor = True
        Me.gvDocuments.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(188, Byte), Integer))
        Me.gvDocuments.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(188, Byte), Integer))
        Me.gvDocuments.Appearance.GroupButton.Options.UseBackColor = True
        Me.gvDocuments.Appearance.GroupButton.Options.UseBorderColor = True
        Me.gvDocuments.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.gvDocuments.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.gvDocuments.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.gvDocuments.Appearance.GroupFooter.Options.UseBackColor = True
        Me.gvDocuments.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.gvDocuments.Appearance.GroupFooter.Options.UseForeColor = True
        Me.gvDocuments.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.gvDocuments.Appearance.GroupPanel.BackColor2 = System.Drawing.Color.White
        Me.gvDocuments.Appearance.GroupPanel.ForeColor = System.Drawing.Color.Black
        Me.gvDocuments.Appearance.GroupPanel.Options.UseBackColor = True
        Me.gvDocuments.Appearance.GroupPanel.Options.UseForeColor = True
        Me.gvDocuments.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.gvDocuments.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.gvDocuments.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.gvDocuments.Appearance.GroupRow.Options.UseBackColor = True
        Me.gvDocuments.Appearance.GroupRow.Options.UseBorderColor = True
        Me.gvDocuments.Appearance.GroupRow.Options.UseForeColor = True
        Me.gvDocuments.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.gvDocuments.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.gvDocuments.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.gvDocuments.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.gvDocuments.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.gvDocuments.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.gvDocuments.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(186, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.gvDocuments.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(134, Byte), Integer))
        Me.gvDocuments.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.gvDocuments.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.gvDocuments.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.gvDocuments.Appearance.HorzLine.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.gvDocuments.Appearance.HorzLine.Options.UseBackColor = True
        Me.gvDocuments.Appearance.HorzLine.Options.UseBorderColor = True
        Me.gvDocuments.Appearance.OddRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.gvDocuments.Appearance.OddRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.gvDocuments.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.gvDocuments.Appearance.OddRow.Options.UseBackColor = True
        Me.gvDocuments.Appearance.OddRow.Options.UseBorderColor = True
        Me.gvDocuments.Appearance.OddRow.Options.UseForeColor = True
        Me.gvDocuments.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.gvDocuments.Appearance.Preview.Font = New System.Drawing.Font("Verdana", 7.5!)
        Me.gvDocuments.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(134, Byte), Integer))
        Me.gvDocuments.Appearance.Preview.Options.UseBackColor = True
        Me.gvDocuments.Appearance.Preview.Options.UseFont = True
        Me.gvDocuments.Appearance.Preview.Options.UseForeColor = True
        Me.gvDocuments.Appearance.Row.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.gvDocuments.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.gvDocuments.Appearance.Row.Options.UseBackColor = True
        Me.gvDocuments.Appearance.Row.Options.UseForeColor = True
        Me.gvDocuments.Appearance.RowSeparator.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.gvDocuments.Appearance.RowSeparator.BackColor2 = System.Drawing.Color.White
        Me.gvDocuments.Appearance.RowSeparator.Options.UseBackColor = True
        Me.gvDocuments.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.gvDocuments.Appearance.SelectedRow.ForeColor = System.Drawing.Color.Black
        Me.gvDocuments.Appearance.SelectedRow.Options.UseBackColor = True
        Me.gvDocuments.Appearance.SelectedRow.Options.UseForeColor = True
        Me.gvDocuments.Appearance.TopNewRow.BackColor = System.Drawing.Color.White
        Me.gvDocuments.Appearance.TopNewRow.Options.UseBackColor = True
        Me.gvDocuments.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.gvDocuments.Appearance.VertLine.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.gvDocuments.Appearance.VertLine.Options.UseBackColor = True
        Me.gvDocuments.Appearance.VertLine.Options.UseBorderColor = True
        Me.gvDocuments.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colContactGUID, Me.colClientGUID, Me.colContactTypeID, Me.colContactDate, Me.colContactTime, Me.colMessageDetail, Me.colSMSMsgID, Me.colLetterID, Me.colSMSSessionID, Me.colSMSResult, Me.colDocumentLocation, Me.colOpenDoc, Me.colFileInfo, Me.colPrintDoc, Me.colDelete})
        Me.gvDocuments.GridControl = Me.grdDocuments
        Me.gvDocuments.Name = "gvDocuments"
        Me.gvDocuments.OptionsCustomization.AllowFilter = False
        Me.gvDocuments.OptionsView.EnableAppearanceEvenRow = True
        Me.gvDocuments.OptionsView.EnableAppearanceOddRow = True
        Me.gvDocuments.OptionsView.ShowGroupPanel = False
        '
        'colContactGUID
        '
        Me.colContactGUID.Caption = "Contact GUID"
        Me.colContactGUID.FieldName = "ContactGUID"
        Me.colContactGUID.Name = "colContactGUID"
        Me.colContactGUID.OptionsColumn.AllowEdit = False
        '
        'colClientGUID
        '
        Me.colClientGUID.Caption = "Client GUID"
        Me.colClientGUID.FieldName = "ClientGUID"
        Me.colClientGUID.Name = "colClientGUID"
        Me.colClientGUID.OptionsColumn.AllowEdit = False
        '
        'colContactTypeID
        '
        Me.colContactTypeID.Caption = "Contact Type ID"
        Me.colContactTypeID.FieldName = "ContactTypeID"
        Me.colContactTypeID.Name = "colContactTypeID"
        Me.colContactTypeID.OptionsColumn.AllowEdit = False
        '
        'colContactDate
        '
        Me.colContactDate.Caption = "Date Added"
        Me.colContactDate.FieldName = "ContactDate"
        Me.colContactDate.Name = "colContactDate"
        Me.colContactDate.OptionsColumn.AllowEdit = False
        Me.colContactDate.OptionsColumn.AllowSize = False
        Me.colContactDate.OptionsColumn.FixedWidth = True
        Me.colContactDate.OptionsColumn.ReadOnly = True
        Me.colContactDate.Visible = True
        Me.colContactDate.VisibleIndex = 0
        Me.colContactDate.Width = _historyMemoEditQty
        '
        'colContactTime
        '
        Me.colContactTime.Caption = "Time Added"
        Me.colContactTime.ColumnEdit = Me.ContactTimeEdit
        Me.colContactTime.FieldName = "ContactTime"
        Me.colContactTime.Name = "colContactTime"
        Me.colContactTime.OptionsColumn.AllowEdit = False
        Me.colContactTime.OptionsColumn.AllowSize = False
        Me.colContactTime.OptionsColumn.FixedWidth = True
        Me.colContactTime.OptionsColumn.ReadOnly = True
        Me.colContactTime.Visible = True
        Me.colContactTime.VisibleIndex = 1
        Me.colContactTime.Width = 78
        '
        'ContactTimeEdit
        '
        Me.ContactTimeEdit.AutoHeight = False
        Me.ContactTimeEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ContactTimeEdit.Name = "ContactTimeEdit"
        '
        'colMessageDetail
        '
        Me.colMessageDetail.Caption = "Description (Click to edit)"
        Me.colMessageDetail.ColumnEdit = Me.ddDescriptionEdit
        Me.colMessageDetail.FieldName = "MessageDetail"
        Me.colMessageDetail.Name = "colMessageDetail"
        Me.colMessageDetail.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.colMessageDetail.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowForFocusedCell
        Me.colMessageDetail.Visible = True
        Me.colMessageDetail.VisibleIndex = 2
        Me.colMessageDetail.Width = 55
        '
        'ddDescriptionEdit
        '
        Me.ddDescriptionEdit.AutoHeight = False
        Me.ddDescriptionEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("ddDescriptionEdit.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject3, "", Nothing, Nothing, True)})
        Me.ddDescriptionEdit.Name = "ddDescriptionEdit"
        '
        'colSMSMsgID
        '
        Me.colSMSMsgID.Caption = "SMS Msg ID"
        Me.colSMSMsgID.FieldName = "SMSMsgID"
        Me.colSMSMsgID.Name = "colSMSMsgID"
        Me.colSMSMsgID.OptionsColumn.AllowEdit = False
        '
        'colLetterID
        '
        Me.colLetterID.Caption = "Letter ID"
        Me.colLetterID.FieldName = "LetterID"
        Me.colLetterID.Name = "colLetterID"
        Me.colLetterID.OptionsColumn.AllowEdit = False
        '
        'colSMSSessionID
        '
        Me.colSMSSessionID.Caption = "SMS Session ID"
        Me.colSMSSessionID.FieldName = "SMSSessionID"
        Me.colSMSSessionID.Name = "colSMSSessionID"
        Me.colSMSSessionID.OptionsColumn.AllowEdit = False
        '
        'colSMSResult
        '
        Me.colSMSResult.Caption = "SMS Result"
        Me.colSMSResult.FieldName = "SMSResult"
        Me.colSMSResult.Name = "colSMSResult"
        Me.colSMSResult.OptionsColumn.AllowEdit = False
        '
        'colDocumentLocation
        '
        Me.colDocumentLocation.Caption = "Document Location"
        Me.colDocumentLocation.FieldName = "DocumentLocation"
        Me.colDocumentLocation.Name = "colDocumentLocation"
        '
        'colOpenDoc
        '
        Me.colOpenDoc.AppearanceHeader.Options.UseTextOptions = True
        Me.colOpenDoc.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colOpenDoc.Caption = "View/Edit"
        Me.colOpenDoc.ColumnEdit = Me.btnOpenDoc
        Me.colOpenDoc.Name = "colOpenDoc"
        Me.colOpenDoc.OptionsColumn.AllowSize = False
        Me.colOpenDoc.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.colOpenDoc.OptionsColumn.FixedWidth = True
        Me.colOpenDoc.Visible = True
        Me.colOpenDoc.VisibleIndex = 3
        Me.colOpenDoc.Width = 63
        '
        'btnOpenDoc
        '
        Me.btnOpenDoc.AutoHeight = False
        Me.btnOpenDoc.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.btnOpenDoc.Name = "btnOpenDoc"
        Me.btnOpenDoc.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'colFileInfo
        '
        Me.colFileInfo.ColumnEdit = Me.btnFileInfo1
        Me.colFileInfo.MaxWidth = 30
        Me.colFileInfo.MinWidth = 30
        Me.colFileInfo.Name = "colFileInfo"
        Me.colFileInfo.OptionsColumn.AllowSize = False
        Me.colFileInfo.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.colFileInfo.OptionsColumn.FixedWidth = True
        Me.colFileInfo.Visible = True
        Me.colFileInfo.VisibleIndex = 4
        Me.colFileInfo.Width = 30
        '
        'btnFileInfo1
        '
        Me.btnFileInfo1.AutoHeight = False
        Me.btnFileInfo1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("btnFileInfo1.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject4, "", Nothing, Nothing, True)})
        Me.btnFileInfo1.Name = "btnFileInfo1"
        Me.btnFileInfo1.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'colPrintDoc
        '
        Me.colPrintDoc.ColumnEdit = Me.btnPrintDoc
        Me.colPrintDoc.MaxWidth = 30
        Me.colPrintDoc.MinWidth = 30
        Me.colPrintDoc.Name = "colPrintDoc"
        Me.colPrintDoc.Visible = True
        Me.colPrintDoc.VisibleIndex = 6
        Me.colPrintDoc.Width = 30
        '
        'btnPrintDoc
        '
        Me.btnPrintDoc.AutoHeight = False
        Me.btnPrintDoc.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("btnPrintDoc.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, "", Nothing, Nothing, True)})
        Me.btnPrintDoc.Name = "btnPrintDoc"
        Me.btnPrintDoc.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'colDelete
        '
        Me.colDelete.ColumnEdit = Me.btnDeleteDoc
        Me.colDelete.MaxWidth = 30
        Me.colDelete.MinWidth = 30
        Me.colDelete.Name = "colDelete"
        Me.colDelete.ToolTip = "Delete Record"
        Me.colDelete.Visible = True
        Me.colDelete.VisibleIndex = 5
        Me.colDelete.Width = 30
        '
        'btnDeleteDoc
        '
        Me.btnDeleteDoc.AutoHeight = False
        Me.btnDeleteDoc.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("btnDeleteDoc.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject6, "", Nothing, Nothing, True)})
        Me.btnDeleteDoc.Name = "btnDeleteDoc"
        Me.btnDeleteDoc.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'grdReferralLayout
        '
        Me.grdReferralLayout.Control = Me.grdReferral
        Me.grdReferralLayout.CustomizationFormText = "Referrals"
        Me.grdReferralLayout.Location = New System.Drawing.Point(0, 0)
        Me.grdReferralLayout.Name = "grdReferralLayout"
        Me.grdReferralLayout.Size = New System.Drawing.Size(1056, 368)
        Me.grdReferralLayout.Tag = "LoadIgnore"
        Me.grdReferralLayout.Text = "Referrals"
        Me.grdReferralLayout.TextLocation = DevExpress.Utils.Locations.Top
        Me.grdReferralLayout.TextSize = New System.Drawing.Size(120, 20)
        Me.grdReferralLayout.TextToControlDistance = 5
        '
        'NotesLayout
        '
        Me.NotesLayout.Control = Me.NotesMemoEdit
        Me.NotesLayout.CustomizationFormText = "Notes"
        Me.NotesLayout.Location = New System.Drawing.Point(0, 0)
        Me.NotesLayout.Name = "NotesLayout"
        Me.NotesLayout.Size = New System.Drawing.Size(1056, 565)
        Me.NotesLayout.Tag = "LoadIgnore"
        Me.NotesLayout.Text = "Notes"
        Me.NotesLayout.TextSize = New System.Drawing.Size(120, 20)
        Me.NotesLayout.TextToControlDistance = 5
        '
        'ClientCreatedByLayout
        '
        Me.ClientCreatedByLayout.Control = Me.ClientCreatedByLookUpEdit
        Me.ClientCreatedByLayout.CustomizationFormText = "Client Created By"
        Me.ClientCreatedByLayout.Location = New System.Drawing.Point(0, 0)
        Me.ClientCreatedByLayout.Name = "ClientCreatedByLayout"
        Me.ClientCreatedByLayout.Size = New System.Drawing.Size(384, 31)
        Me.ClientCreatedByLayout.Tag = "LoadIgnore"
        Me.ClientCreatedByLayout.Text = "Client Created By"
        Me.ClientCreatedByLayout.TextSize = New System.Drawing.Size(120, 20)
        Me.ClientCreatedByLayout.TextToControlDistance = 5
        '
        'ClientCreatedDateLayout
        '
        Me.ClientCreatedDateLayout.Control = Me.ClientCreatedDateEdit
        Me.ClientCreatedDateLayout.CustomizationFormText = "Client Created Date"
        Me.ClientCreatedDateLayout.Location = New System.Drawing.Point(0, 31)
        Me.ClientCreatedDateLayout.Name = "ClientCreatedDateLayout"
        Me.ClientCreatedDateLayout.Size = New System.Drawing.Size(384, 596)
        Me.ClientCreatedDateLayout.Tag = "LoadIgnore"
        Me.ClientCreatedDateLayout.Text = "Client Created Date"
        Me.ClientCreatedDateLayout.TextSize = New System.Drawing.Size(120, 20)
        Me.ClientCreatedDateLayout.TextToControlDistance = 5
        '
        'ClientLastUpdatedByLayout
        '
        Me.ClientLastUpdatedByLayout.Control = Me.ClientLastUpdatedByLookUpEdit
        Me.ClientLastUpdatedByLayout.CustomizationFormText = "Client Last Updated By"
        Me.ClientLastUpdatedByLayout.Location = New System.Drawing.Point(0, 0)
        Me.ClientLastUpdatedByLayout.Name = "ClientLastUpdatedByLayout"
        Me.ClientLastUpdatedByLayout.Size = New System.Drawing.Size(1056, 31)
        Me.ClientLastUpdatedByLayout.Tag = "LoadIgnore"
        Me.ClientLastUpdatedByLayout.Text = "Client Last Updated By"
        Me.ClientLastUpdatedByLayout.TextSize = New System.Drawing.Size(120, 20)
        Me.ClientLastUpdatedByLayout.TextToControlDistance = 5
        '
        'ClientLastUpdatedDateLayout
        '
        Me.ClientLastUpdatedDateLayout.Control = Me.ClientLastUpdatedDateEdit
        Me.ClientLastUpdatedDateLayout.CustomizationFormText = "Client Last Updated Date"
        Me.ClientLastUpdatedDateLayout.Location = New System.Drawing.Point(0, 0)
        Me.ClientLastUpdatedDateLayout.Name = "ClientLastUpdatedDateLayout"
        Me.ClientLastUpdatedDateLayout.Size = New System.Drawing.Size(1056, 627)
        Me.ClientLastUpdatedDateLayout.Tag = "LoadIgnore"
        Me.ClientLastUpdatedDateLayout.Text = "Client Last Updated Date"
        Me.ClientLastUpdatedDateLayout.TextSize = New System.Drawing.Size(120, 20)
        Me.ClientLastUpdatedDateLayout.TextToControlDistance = 5
        '
        'rgrpGenderLayoutControlItem
        '
        Me.rgrpGenderLayoutControlItem.Control = Me.rgrpGender
        Me.rgrpGenderLayoutControlItem.CustomizationFormText = "Gender"
        Me.rgrpGenderLayoutControlItem.Location = New System.Drawing.Point(0, 126)
        Me.rgrpGenderLayoutControlItem.Name = "rgrpGenderLayoutControlItem"
        Me.rgrpGenderLayoutControlItem.Size = New System.Drawing.Size(364, 51)
        Me.rgrpGenderLayoutControlItem.Text = "Gender"
        Me.rgrpGenderLayoutControlItem.TextSize = New System.Drawing.Size(50, 20)
        Me.rgrpGenderLayoutControlItem.TextToControlDistance = 5
        '
        'chkMailingListLayoutItem
        '
        Me.chkMailingListLayoutItem.Control = Me.chkMailingList
        Me.chkMailingListLayoutItem.CustomizationFormText = "Mailing List"
        Me.chkMailingListLayoutItem.Location = New System.Drawing.Point(262, 95)
        Me.chkMailingListLayoutItem.Name = "chkMailingListLayoutItem"
        Me.chkMailingListLayoutItem.Size = New System.Drawing.Size(125, 29)
        Me.chkMailingListLayoutItem.Text = "chkMailingListLayoutItem"
        Me.chkMailingListLayoutItem.TextSize = New System.Drawing.Size(0, 0)
        Me.chkMailingListLayoutItem.TextToControlDistance = 0
        Me.chkMailingListLayoutItem.TextVisible = False
        '
        'DietChartsLayoutItem
        '
        Me.DietChartsLayoutItem.Control = Me.ClientCharts1
        Me.DietChartsLayoutItem.CustomizationFormText = "DietChartsLayoutItem"
        Me.DietChartsLayoutItem.Location = New System.Drawing.Point(0, 0)
        Me.DietChartsLayoutItem.Name = "DietChartsLayoutItem"
        Me.DietChartsLayoutItem.Size = New System.Drawing.Size(752, 461)
        Me.DietChartsLayoutItem.Text = "DietChartsLayoutItem"
        Me.DietChartsLayoutItem.TextSize = New System.Drawing.Size(0, 0)
        Me.DietChartsLayoutItem.TextToControlDistance = 0
        Me.DietChartsLayoutItem.TextVisible = False
        '
        'btnAddDocLayoutItem
        '
        Me.btnAddDocLayoutItem.Control = Me.btnAddDocument
        Me.btnAddDocLayoutItem.CustomizationFormText = "Add Document Button"
        Me.btnAddDocLayoutItem.Location = New System.Drawing.Point(0, 0)
        Me.btnAddDocLayoutItem.Name = "btnAddDocLayoutItem"
        Me.btnAddDocLayoutItem.Size = New System.Drawing.Size(414, 35)
        Me.btnAddDocLayoutItem.Text = "btnAddDocLayoutItem"
        Me.btnAddDocLayoutItem.TextSize = New System.Drawing.Size(0, 0)
        Me.btnAddDocLayoutItem.TextToControlDistance = 0
        Me.btnAddDocLayoutItem.TextVisible = False
        '
        'AddEmailLayoutControlItem
        '
        Me.AddEmailLayoutControlItem.Control = Me.btnAddEmail
        Me.AddEmailLayoutControlItem.CustomizationFormText = "Add Email button"
        Me.AddEmailLayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.AddEmailLayoutControlItem.Name = "AddEmailLayoutControlItem"
        Me.AddEmailLayoutControlItem.Size = New System.Drawing.Size(357, 35)
        Me.AddEmailLayoutControlItem.Text = "AddEmailLayoutControlItem"
        Me.AddEmailLayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.AddEmailLayoutControlItem.TextToControlDistance = 0
        Me.AddEmailLayoutControlItem.TextVisible = False
        '
        'btnAddPhoneLayoutItem
        '
        Me.btnAddPhoneLayoutItem.Control = Me.btnAddPhone
        Me.btnAddPhoneLayoutItem.CustomizationFormText = "Add Phone/SMS button"
        Me.btnAddPhoneLayoutItem.Location = New System.Drawing.Point(0, 0)
        Me.btnAddPhoneLayoutItem.Name = "btnAddPhoneLayoutItem"
        Me.btnAddPhoneLayoutItem.Size = New System.Drawing.Size(357, 35)
        Me.btnAddPhoneLayoutItem.Text = "btnAddPhoneLayoutItem"
        Me.btnAddPhoneLayoutItem.TextSize = New System.Drawing.Size(0, 0)
        Me.btnAddPhoneLayoutItem.TextToControlDistance = 0
        Me.btnAddPhoneLayoutItem.TextVisible = False
        '
        'AgeLayoutControlItem
        '
        Me.AgeLayoutControlItem.Control = Me.txtAge
        Me.AgeLayoutControlItem.CustomizationFormText = "Client Age"
        Me.AgeLayoutControlItem.Location = New System.Drawing.Point(178, 93)
        Me.AgeLayoutControlItem.Name = "AgeLayoutControlItem"
        Me.AgeLayoutControlItem.Size = New System.Drawing.Size(61, 33)
        Me.AgeLayoutControlItem.Text = "Client Age"
        Me.AgeLayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.AgeLayoutControlItem.TextToControlDistance = 0
        Me.AgeLayoutControlItem.TextVisible = False
        '
        'SupplementsGrid
        '
        Me.SupplementsGrid.Control = Me.ClientSupplementsGridControl
        Me.SupplementsGrid.CustomizationFormText = "Supplements"
        Me.SupplementsGrid.Location = New System.Drawing.Point(0, 193)
        Me.SupplementsGrid.Name = "SupplementsGrid"
        Me.SupplementsGrid.Size = New System.Drawing.Size(705, 96)
        Me.SupplementsGrid.Tag = "LoadIgnore"
        Me.SupplementsGrid.Text = "Supplements"
        Me.SupplementsGrid.TextSize = New System.Drawing.Size(88, 13)
        Me.SupplementsGrid.TextToControlDistance = 5
        '
        'PreferredNameTextEditLayoutItem
        '
        Me.PreferredNameTextEditLayoutItem.Control = Me.PreferredNameTextEdit
        Me.PreferredNameTextEditLayoutItem.CustomizationFormText = "Preferred Name"
        Me.PreferredNameTextEditLayoutItem.Location = New System.Drawing.Point(0, 48)
        Me.PreferredNameTextEditLayoutItem.Name = "PreferredNameTextEditLayoutItem"
        Me.PreferredNameTextEditLayoutItem.Size = New System.Drawing.Size(217, 24)
        Me.PreferredNameTextEditLayoutItem.Text = "Preferred Name"
        Me.PreferredNameTextEditLayoutItem.TextSize = New System.Drawing.Size(50, 20)
        Me.PreferredNameTextEditLayoutItem.TextToControlDistance = 5
        '
        'ClientIDLayoutControlItem
        '
        Me.ClientIDLayoutControlItem.Control = Me.FriendlyIDTextEdit
        Me.ClientIDLayoutControlItem.CustomizationFormText = "Client ID"
        Me.ClientIDLayoutControlItem.Location = New System.Drawing.Point(135, 0)
        Me.ClientIDLayoutControlItem.Name = "ClientIDLayoutControlItem"
        Me.ClientIDLayoutControlItem.Size = New System.Drawing.Size(125, 24)
        Me.ClientIDLayoutControlItem.Text = "Client ID"
        Me.ClientIDLayoutControlItem.TextSize = New System.Drawing.Size(50, 20)
        Me.ClientIDLayoutControlItem.TextToControlDistance = 5
        '
        'PreferredConsultationTypeLayout
        '
        Me.PreferredConsultationTypeLayout.Control = Me.grdConsultationType
        Me.PreferredConsultationTypeLayout.CustomizationFormText = "Preferred Consultation Type"
        Me.PreferredConsultationTypeLayout.Location = New System.Drawing.Point(0, 0)
        Me.PreferredConsultationTypeLayout.Name = "PreferredConsultationTypeLayout"
        Me.PreferredConsultationTypeLayout.Size = New System.Drawing.Size(561, 24)
        Me.PreferredConsultationTypeLayout.Text = "Preferred Consultation Type"
        Me.PreferredConsultationTypeLayout.TextSize = New System.Drawing.Size(136, 13)
        Me.PreferredConsultationTypeLayout.TextToControlDistance = 5
        '
        'tbpBodyChart
        '
        Me.tbpBodyChart.CustomizationFormText = "Body Chart"
        Me.tbpBodyChart.Location = New System.Drawing.Point(0, 0)
        Me.tbpBodyChart.Name = "tbpBodyChart"
        Me.tbpBodyChart.Size = New System.Drawing.Size(882, 620)
        Me.tbpBodyChart.Text = "Body Chart"
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.AllowHide = False
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.tbcClient})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.OptionsItemText.TextAlignMode = DevExpress.XtraLayout.TextAlignModeGroup.AlignWithChildren
        Me.LayoutControlGroup1.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup1.ShowInCustomizationForm = False
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(926, 689)
        Me.LayoutControlGroup1.Text = "Root"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'tbcClient
        '
        Me.tbcClient.AllowHide = False
        Me.tbcClient.AppearanceTabPage.PageClient.Options.UseTextOptions = True
        Me.tbcClient.AppearanceTabPage.PageClient.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.tbcClient.CustomizationFormText = "tbcClient"
        Me.tbcClient.Location = New System.Drawing.Point(0, 0)
        Me.tbcClient.Name = "tbcClient"
        Me.tbcClient.SelectedTabPage = Me.tbpContactDetails
        Me.tbcClient.SelectedTabPageIndex = 0
        Me.tbcClient.ShowInCustomizationForm = False
        Me.tbcClient.Size = New System.Drawing.Size(906, 669)
        Me.tbcClient.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.tbpContactDetails, Me.tbpAppointments, Me.tbpHistory, Me.tbpDocuments, Me.tbpTasks})
        Me.tbcClient.Tag = "LoadIgnore"
        Me.tbcClient.Text = "tbcClient"
        '
        'tbpContactDetails
        '
        Me.tbpContactDetails.CustomizationFormText = "Contact Details"
        Me.tbpContactDetails.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2, Me.LayoutControlGroup3, Me.LayoutControlGroup4, Me.LayoutControlGroup5, Me.LayoutControlGroup6, Me.LayoutControlGroup7, Me.LayoutControlGroup8, Me.LayoutControlGroup9})
        Me.tbpContactDetails.Location = New System.Drawing.Point(0, 0)
        Me.tbpContactDetails.Name = "tbpContactDetails"
        Me.tbpContactDetails.OptionsItemText.TextAlignMode = DevExpress.XtraLayout.TextAlignModeGroup.AlignLocal
        Me.tbpContactDetails.OptionsItemText.TextToControlDistance = 5
        Me.tbpContactDetails.Size = New System.Drawing.Size(882, 619)
        Me.tbpContactDetails.Tag = "LoadIgnore"
        Me.tbpContactDetails.Text = "Contact Details"
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CaptionImage = My.Resources.Resources.clients_16
        Me.LayoutControlGroup2.CustomizationFormText = "Client Name"
        Me.LayoutControlGroup2.ExpandButtonLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.LayoutControlGroup2.ExpandButtonVisible = True
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem8, Me.LayoutControlItem9, Me.EmptySpaceItem22, Me.EmptySpaceItem24, Me.LayoutControlItem1, Me.EmptySpaceItem25, Me.LayoutControlItem10, Me.EthnicityLayoutControlItem, Me.MaritalStatusLayoutControlItem})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(460, 194)
        Me.LayoutControlGroup2.Text = "Client Name"
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.ClientTitleGUIDLookUpEdit
        Me.LayoutControlItem6.CustomizationFormText = "Title"
        Me.LayoutControlItem6.FillControlToClientArea = False
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(150, 24)
        Me.LayoutControlItem6.Text = "Title"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(66, 13)
        Me.LayoutControlItem6.TextToControlDistance = 5
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.FirstNameTextEdit
        Me.LayoutControlItem7.CustomizationFormText = "First Name"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(274, 24)
        Me.LayoutControlItem7.Text = "First Name"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(66, 13)
        Me.LayoutControlItem7.TextToControlDistance = 5
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.LastNameTextEdit
        Me.LayoutControlItem8.CustomizationFormText = "Last Name"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(274, 24)
        Me.LayoutControlItem8.Text = "Last Name"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(66, 13)
        Me.LayoutControlItem8.TextToControlDistance = 5
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.PictureEdit1
        End Sub

End Class
