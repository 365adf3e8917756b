Partial Class ClientView
    Inherits DevExpress.XtraEditors.XtraUserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart8()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ClientView))
        Me.EmptySpaceItem16.CustomizationFormText = "EmptySpaceItem16"
        Me.EmptySpaceItem16.Location = New System.Drawing.Point(766, 0)
        Me.EmptySpaceItem16.Name = "EmptySpaceItem16"
        Me.EmptySpaceItem16.Size = New System.Drawing.Size(116, 30)
        Me.EmptySpaceItem16.Tag = "LoadIgnore"
        Me.EmptySpaceItem16.Text = "EmptySpaceItem16"
        Me.EmptySpaceItem16.TextSize = New System.Drawing.Size(0, 0)
        Me.ConsultExplanatoryNoteLayoutControl.Control = Me.ConsultExplanatoryNoteLabelControl
        Me.ConsultExplanatoryNoteLayoutControl.CustomizationFormText = "LayoutControlItem5"
        Me.ConsultExplanatoryNoteLayoutControl.Location = New System.Drawing.Point(327, 0)
        Me.ConsultExplanatoryNoteLayoutControl.Name = "ConsultExplanatoryNoteLayoutControl"
        Me.ConsultExplanatoryNoteLayoutControl.Size = New System.Drawing.Size(439, 30)
        Me.ConsultExplanatoryNoteLayoutControl.Text = "ConsultExplanatoryNoteLayoutControl"
        Me.ConsultExplanatoryNoteLayoutControl.TextSize = New System.Drawing.Size(0, 0)
        Me.ConsultExplanatoryNoteLayoutControl.TextToControlDistance = 0
        Me.ConsultExplanatoryNoteLayoutControl.TextVisible = False
        Me.tbpHistory.CustomizationFormText = "History Tab"
        Me.tbpHistory.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.grpHistoryLayout})
        Me.tbpHistory.Location = New System.Drawing.Point(0, 0)
        Me.tbpHistory.Name = "tbpHistory"
        Me.tbpHistory.OptionsItemText.TextAlignMode = DevExpress.XtraLayout.TextAlignModeGroup.AlignLocal
        Me.tbpHistory.OptionsItemText.TextToControlDistance = 5
        Me.tbpHistory.Size = New System.Drawing.Size(882, 619)
        Me.tbpHistory.Tag = "LoadIgnore"
        Me.tbpHistory.Text = "History"
        Me.grpHistoryLayout.CustomizationFormText = "TabbedControlGroup1"
        Me.grpHistoryLayout.Location = New System.Drawing.Point(0, 0)
        Me.grpHistoryLayout.Name = "grpHistoryLayout"
        Me.grpHistoryLayout.SelectedTabPage = Me.grpPersonalHistory
        Me.grpHistoryLayout.SelectedTabPageIndex = 0
        Me.grpHistoryLayout.ShowTabHeader = DevExpress.Utils.DefaultBoolean.[True]
        Me.grpHistoryLayout.Size = New System.Drawing.Size(882, 619)
        Me.grpHistoryLayout.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.grpPersonalHistory, Me.grpMedicalHistory, Me.grpOtherHistory, Me.grpDiet, Me.grpReferrals})
        Me.grpHistoryLayout.Tag = "LoadIgnore"
        Me.grpHistoryLayout.Text = "grpHistoryLayout"
        Me.grpPersonalHistory.CustomizationFormText = "Personal History Tab"
        Me.grpPersonalHistory.Location = New System.Drawing.Point(0, 0)
        Me.grpPersonalHistory.Name = "grpPersonalHistory"
        Me.grpPersonalHistory.OptionsItemText.TextToControlDistance = 5
        Me.grpPersonalHistory.Size = New System.Drawing.Size(858, 569)
        Me.grpPersonalHistory.Tag = "LoadIgnore"
        Me.grpPersonalHistory.Text = "Personal History"
        Me.grpMedicalHistory.CaptionImage = My.Resources.Resources.nurse_16
        Me.grpMedicalHistory.CustomizationFormText = "Medical History Tab"
        Me.grpMedicalHistory.Location = New System.Drawing.Point(0, 0)
        Me.grpMedicalHistory.Name = "grpMedicalHistory"
        Me.grpMedicalHistory.OptionsItemText.TextToControlDistance = 5
        Me.grpMedicalHistory.Size = New System.Drawing.Size(858, 569)
        Me.grpMedicalHistory.Tag = "LoadIgnore"
        Me.grpMedicalHistory.Text = "Medical History"
        Me.grpOtherHistory.CustomizationFormText = "Other History Tab"
        Me.grpOtherHistory.Location = New System.Drawing.Point(0, 0)
        Me.grpOtherHistory.Name = "grpOtherHistory"
        Me.grpOtherHistory.OptionsItemText.TextToControlDistance = 5
        Me.grpOtherHistory.Size = New System.Drawing.Size(858, 569)
        Me.grpOtherHistory.Text = "Other History"
        Me.grpDiet.CustomizationFormText = "Diet Tab"
        Me.grpDiet.Location = New System.Drawing.Point(0, 0)
        Me.grpDiet.Name = "grpDiet"
        Me.grpDiet.OptionsItemText.TextToControlDistance = 5
        Me.grpDiet.Size = New System.Drawing.Size(858, 569)
        Me.grpDiet.Tag = "LoadIgnore"
        Me.grpDiet.Text = "Diet History"
        Me.grpReferrals.CaptionImage = My.Resources.Resources.execute_info_16
        Me.grpReferrals.CustomizationFormText = "Referrals Tab"
        Me.grpReferrals.Location = New System.Drawing.Point(0, 0)
        Me.grpReferrals.Name = "grpReferrals"
        Me.grpReferrals.OptionsItemText.TextToControlDistance = 5
        Me.grpReferrals.Size = New System.Drawing.Size(858, 569)
        Me.grpReferrals.Tag = "LoadIgnore"
        Me.grpReferrals.Text = "Referrals"
        Me.tbpDocuments.CustomizationFormText = "Documents"
        Me.tbpDocuments.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup10, Me.LayoutControlGroup11})
        Me.tbpDocuments.Location = New System.Drawing.Point(0, 0)
        Me.tbpDocuments.Name = "tbpDocuments"
        Me.tbpDocuments.OptionsItemText.TextToControlDistance = 5
        Me.tbpDocuments.Size = New System.Drawing.Size(882, 619)
        Me.tbpDocuments.Text = "Documents/Phone Calls"
        Me.LayoutControlGroup10.CaptionImage = My.Resources.Resources.document_write_16
        Me.LayoutControlGroup10.CustomizationFormText = "Documents"
        Me.LayoutControlGroup10.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.DocumentsLayoutControlItem, Me.btnPrintAllDocs_EmptySpace, Me.btnPrintAllDocs_LayoutItem, Me.LayoutControlItem5})
        Me.LayoutControlGroup10.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup10.Name = "LayoutControlGroup10"
        Me.LayoutControlGroup10.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup10.Size = New System.Drawing.Size(443, 619)
        Me.LayoutControlGroup10.Text = "Documents"
        Me.DocumentsLayoutControlItem.AllowHide = False
        Me.DocumentsLayoutControlItem.Control = Me.grdDocuments
        Me.DocumentsLayoutControlItem.CustomizationFormText = "Documents"
        Me.DocumentsLayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.DocumentsLayoutControlItem.Name = "DocumentsLayoutControlItem"
        Me.DocumentsLayoutControlItem.Size = New System.Drawing.Size(419, 536)
        Me.DocumentsLayoutControlItem.Text = "Documents"
        Me.DocumentsLayoutControlItem.TextLocation = DevExpress.Utils.Locations.Left
        Me.DocumentsLayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.DocumentsLayoutControlItem.TextToControlDistance = 0
        Me.DocumentsLayoutControlItem.TextVisible = False
        Me.btnPrintAllDocs_EmptySpace.AllowHotTrack = False
        Me.btnPrintAllDocs_EmptySpace.CustomizationFormText = "btnPrintAllDocs_EmptySpace"
        Me.btnPrintAllDocs_EmptySpace.Location = New System.Drawing.Point(104, 536)
        Me.btnPrintAllDocs_EmptySpace.Name = "btnPrintAllDocs_EmptySpace"
        Me.btnPrintAllDocs_EmptySpace.Size = New System.Drawing.Size(285, 34)
        Me.btnPrintAllDocs_EmptySpace.Text = "btnPrintAllDocs_EmptySpace"
        Me.btnPrintAllDocs_EmptySpace.TextSize = New System.Drawing.Size(0, 0)
        Me.btnPrintAllDocs_LayoutItem.Control = Me.btnPrintAllDocs
        Me.btnPrintAllDocs_LayoutItem.CustomizationFormText = "btnPrintAllDocs_LayoutItem"
        Me.btnPrintAllDocs_LayoutItem.Location = New System.Drawing.Point(0, 536)
        Me.btnPrintAllDocs_LayoutItem.MinSize = New System.Drawing.Size(82, 34)
        Me.btnPrintAllDocs_LayoutItem.Name = "btnPrintAllDocs_LayoutItem"
        Me.btnPrintAllDocs_LayoutItem.Size = New System.Drawing.Size(104, 34)
        Me.btnPrintAllDocs_LayoutItem.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.btnPrintAllDocs_LayoutItem.Text = "btnPrintAllDocs_LayoutItem"
        Me.btnPrintAllDocs_LayoutItem.TextSize = New System.Drawing.Size(0, 0)
        Me.btnPrintAllDocs_LayoutItem.TextToControlDistance = 0
        Me.btnPrintAllDocs_LayoutItem.TextVisible = False
        Me.LayoutControlItem5.Control = Me.btnRefreshDocs
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(389, 536)
        Me.LayoutControlItem5.MaxSize = New System.Drawing.Size(30, 34)
        Me.LayoutControlItem5.MinSize = New System.Drawing.Size(30, 34)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(30, 34)
        Me.LayoutControlItem5.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        Me.LayoutControlGroup11.CaptionImage = My.Resources.Resources.telephone_16
        Me.LayoutControlGroup11.CustomizationFormText = "Contacts (Phone/Email/SMS)"
        Me.LayoutControlGroup11.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.ContactsLayoutControlItem, Me.btnPrintAllContactsLayoutItem, Me.btnPrintAllContacts_EmptySpace})
        Me.LayoutControlGroup11.Location = New System.Drawing.Point(443, 0)
        Me.LayoutControlGroup11.Name = "LayoutControlGroup11"
        Me.LayoutControlGroup11.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup11.Size = New System.Drawing.Size(439, 619)
        Me.LayoutControlGroup11.Text = "Contacts (Phone/Email/SMS)"
        Me.ContactsLayoutControlItem.AllowHide = False
        Me.ContactsLayoutControlItem.Control = Me.grdContacts
        Me.ContactsLayoutControlItem.CustomizationFormText = "Contacts (Phone/Email/SMS)"
        Me.ContactsLayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.ContactsLayoutControlItem.Name = "ContactsLayoutControlItem"
        Me.ContactsLayoutControlItem.Size = New System.Drawing.Size(415, 536)
        Me.ContactsLayoutControlItem.Text = "Contacts (Phone/Email/SMS)"
        Me.ContactsLayoutControlItem.TextLocation = DevExpress.Utils.Locations.Left
        Me.ContactsLayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.ContactsLayoutControlItem.TextToControlDistance = 0
        Me.ContactsLayoutControlItem.TextVisible = False
        Me.btnPrintAllContactsLayoutItem.Control = Me.btnPrintAllContacts
        Me.btnPrintAllContactsLayoutItem.CustomizationFormText = "Print all Contacts button"
        Me.btnPrintAllContactsLayoutItem.Location = New System.Drawing.Point(333, 536)
        Me.btnPrintAllContactsLayoutItem.MaxSize = New System.Drawing.Size(82, 34)
        Me.btnPrintAllContactsLayoutItem.MinSize = New System.Drawing.Size(82, 34)
        Me.btnPrintAllContactsLayoutItem.Name = "btnPrintAllContactsLayoutItem"
        Me.btnPrintAllContactsLayoutItem.Size = New System.Drawing.Size(82, 34)
        Me.btnPrintAllContactsLayoutItem.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.btnPrintAllContactsLayoutItem.Text = "btnPrintAllContactsLayoutItem"
        Me.btnPrintAllContactsLayoutItem.TextSize = New System.Drawing.Size(0, 0)
        Me.btnPrintAllContactsLayoutItem.TextToControlDistance = 0
        Me.btnPrintAllContactsLayoutItem.TextVisible = False
        Me.btnPrintAllContacts_EmptySpace.AllowHotTrack = False
        Me.btnPrintAllContacts_EmptySpace.CustomizationFormText = "btnPrintAllContacts_EmptySpace"
        Me.btnPrintAllContacts_EmptySpace.Location = New System.Drawing.Point(0, 536)
        Me.btnPrintAllContacts_EmptySpace.Name = "btnPrintAllContacts_EmptySpace"
        Me.btnPrintAllContacts_EmptySpace.Size = New System.Drawing.Size(333, 34)
        Me.btnPrintAllContacts_EmptySpace.Text = "btnPrintAllContacts_EmptySpace"
        Me.btnPrintAllContacts_EmptySpace.TextSize = New System.Drawing.Size(0, 0)
        Me.tbpTasks.CaptionImage = My.Resources.Resources.cabinet_16
        Me.tbpTasks.CustomizationFormText = "Tasks Tab"
        Me.tbpTasks.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lciGridTasks})
        Me.tbpTasks.Location = New System.Drawing.Point(0, 0)
        Me.tbpTasks.Name = "tbpTasks"
        Me.tbpTasks.OptionsItemText.TextToControlDistance = 5
        Me.tbpTasks.Size = New System.Drawing.Size(882, 619)
        Me.tbpTasks.Text = "Tasks"
        Me.lciGridTasks.Control = Me.grdTasks
        Me.lciGridTasks.CustomizationFormText = "GridClientResources"
        Me.lciGridTasks.Location = New System.Drawing.Point(0, 0)
        Me.lciGridTasks.Name = "lciGridClientResources"
        Me.lciGridTasks.Size = New System.Drawing.Size(882, 619)
        Me.lciGridTasks.Text = "lciGridClientResources"
        Me.lciGridTasks.TextSize = New System.Drawing.Size(0, 0)
        Me.lciGridTasks.TextToControlDistance = 0
        Me.lciGridTasks.TextVisible = False
        Me.LayoutViewField5.EditorPreferredWidth = 145
        Me.LayoutViewField5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutViewField5.Name = "LayoutViewField5"
        Me.LayoutViewField5.Size = New System.Drawing.Size(231, 64)
        Me.LayoutViewField5.TextSize = New System.Drawing.Size(76, 13)
        Me.LayoutViewField5.TextToControlDistance = 1
        Me.LayoutViewField6.EditorPreferredWidth = 145
        Me.LayoutViewField6.Location = New System.Drawing.Point(0, 64)
        Me.LayoutViewField6.Name = "LayoutViewField6"
        Me.LayoutViewField6.Size = New System.Drawing.Size(231, 25)
        Me.LayoutViewField6.TextSize = New System.Drawing.Size(76, 13)
        Me.LayoutViewField6.TextToControlDistance = 1
        Me.LayoutViewCard2.CustomizationFormText = "layoutViewTemplateCard2"
        Me.LayoutViewCard2.ExpandButtonLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.LayoutViewCard2.Name = "LayoutViewCard2"
        Me.LayoutViewCard2.OptionsItemText.TextToControlDistance = 5
        Me.LayoutViewCard2.Text = "layoutviewTemplateCard2"
        Me.ClientHistoryBindingSource1.DataMember = "ClientHistory"
        Me.ClientHistoryBindingSource1.DataSource = GetType(vellaLix.MPBF.ClientHistoryDataSet)
        Me.ConsultationBindingSource.DataMember = "Consultation"
        Me.ConsultationBindingSource.DataSource = GetType(vellaLix.MPBF.ConsultationDataSet)
        Me.colClientID4.Caption = "ClientGUID"
        Me.colClientID4.FieldName = "ClientGUID"
        Me.colClientID4.Name = "colClientID4"
        Me.colAppointmentID1.Caption = "AppointmentGUID"
        Me.colAppointmentID1.FieldName = "AppointmentGUID"
        Me.colAppointmentID1.Name = "colAppointmentID1"
        Me.colInvoiceID.Caption = "Invoice No."
        Me.colInvoiceID.ColumnEdit = Me.InvoiceSelectorLink
        Me.colInvoiceID.FieldName = "InvoiceID"
        Me.colInvoiceID.Name = "colInvoiceID"
        Me.colInvoiceID.Visible = True
        Me.colInvoiceID.VisibleIndex = 0
        Me.colInvoiceID.Width = 103
        Me.colInvoiceCreatedBy.Caption = "InvoiceCreatedBy"
        Me.colInvoiceCreatedBy.FieldName = "InvoiceCreatedBy"
        Me.colInvoiceCreatedBy.Name = "colInvoiceCreatedBy"
        Me.colInvoiceDate.Caption = "Invoice Date"
        Me.colInvoiceDate.FieldName = "InvoiceDate"
        Me.colInvoiceDate.Name = "colInvoiceDate"
        Me.colInvoiceDate.Visible = True
        Me.colInvoiceDate.VisibleIndex = 1
        Me.colInvoiceDate.Width = 103
        Me.colInvoiceNotes.Caption = "InvoiceNotes"
        Me.colInvoiceNotes.FieldName = "InvoiceNotes"
        Me.colInvoiceNotes.Name = "colInvoiceNotes"
        Me.colBilledAmount.Caption = "Billed Amount"
        Me.colBilledAmount.FieldName = "BilledAmount"
        Me.colBilledAmount.Name = "colBilledAmount"
        Me.colBilledAmount.Visible = True
        Me.colBilledAmount.VisibleIndex = 2
        Me.colBilledAmount.Width = 103
        Me.colOwingAmount.Caption = "Owing Amount"
        Me.colOwingAmount.FieldName = "OwingAmount"
        Me.colOwingAmount.Name = "colOwingAmount"
        Me.colOwingAmount.Visible = True
        Me.colOwingAmount.VisibleIndex = 3
        Me.colOwingAmount.Width = 121
        Me.colGST.Caption = "GST in Billed Amt."
        Me.colGST.FieldName = "GST"
        Me.colGST.Name = "colGST"
        Me.colGST.Visible = True
        Me.colGST.VisibleIndex = 4
        Me.colGST.Width = 124
        Me.colInvoiceTimestamp.Caption = "InvoiceTimestamp"
        Me.colInvoiceTimestamp.FieldName = "InvoiceTimestamp"
        Me.colInvoiceTimestamp.Name = "colInvoiceTimestamp"
        Me.colInvoiceLastUpdatedBy.Caption = "InvoiceLastUpdatedBy"
        Me.colInvoiceLastUpdatedBy.FieldName = "InvoiceLastUpdatedBy"
        Me.colInvoiceLastUpdatedBy.Name = "colInvoiceLastUpdatedBy"
        Me.colPaidAmount_Total.Caption = "Paid Amount Total"
        Me.colPaidAmount_Total.FieldName = "PaidAmount_Total"
        Me.colPaidAmount_Total.Name = "colPaidAmount_Total"
        Me.colInvoicesUserID.Caption = "InvoicesUserID"
        Me.colInvoicesUserID.FieldName = "InvoicesUserID"
        Me.colInvoicesUserID.Name = "colInvoicesUserID"
        Me.colInvoiceDetails.Caption = "Details"
        Me.colInvoiceDetails.ColumnEdit = Me.btnInvoiceDetails
        Me.colInvoiceDetails.Name = "colInvoiceDetails"
        Me.colInvoiceDetails.Visible = True
        Me.colInvoiceDetails.VisibleIndex = 5
        Me.colInvoiceDetails.Width = 67
        Me.colClientID5.Caption = "ClientGUID"
        Me.colClientID5.FieldName = "ClientGUID"
        Me.colClientID5.Name = "colClientID5"
        Me.colAppointmentID2.Caption = "AppointmentGUID"
        Me.colAppointmentID2.FieldName = "AppointmentGUID"
        Me.colAppointmentID2.Name = "colAppointmentID2"
        Me.colInvoiceID1.Caption = "InvoiceID"
        Me.colInvoiceID1.FieldName = "InvoiceID"
        Me.colInvoiceID1.Name = "colInvoiceID1"
        Me.colInvoiceItemGUID.Caption = "Item"
        Me.colInvoiceItemGUID.ColumnEdit = Me.ddItems
        Me.colInvoiceItemGUID.FieldName = "InvoiceItemGUID"
        Me.colInvoiceItemGUID.Name = "colInvoiceItemGUID"
        Me.colInvoiceItemGUID.Visible = True
        Me.colInvoiceItemGUID.VisibleIndex = 0
        Me.colInvoiceItemGUID.Width = 73
        Me.colItemQuantity.Caption = "Quantity"
        Me.colItemQuantity.FieldName = "ItemQuantity"
        Me.colItemQuantity.Name = "colItemQuantity"
        Me.colItemQuantity.Visible = True
        Me.colItemQuantity.VisibleIndex = 1
        Me.colItemQuantity.Width = _historySpinEditQty
        Me.colItemChargeID.Caption = "Charge"
        Me.colItemChargeID.FieldName = "ItemChargeID"
        Me.colItemChargeID.Name = "colItemChargeID"
        Me.colItemRebateID.Caption = "Rebate"
        Me.colItemRebateID.FieldName = "ItemRebateID"
        Me.colItemRebateID.Name = "colItemRebateID"
        Me.colItemDiscountID.Caption = "Discount"
        Me.colItemDiscountID.FieldName = "ItemDiscountID"
        Me.colItemDiscountID.Name = "colItemDiscountID"
        Me.colItemCharge_Total.Caption = "Item Cost"
        Me.colItemCharge_Total.FieldName = "ItemCharge_Total"
        Me.colItemCharge_Total.Name = "colItemCharge_Total"
        Me.colItemCharge_Total.Visible = True
        Me.colItemCharge_Total.VisibleIndex = 2
        Me.colItemCharge_Total.Width = 79
        Me.colItemRebate_Total.Caption = "Rebate"
        Me.colItemRebate_Total.FieldName = "ItemRebate_Total"
        Me.colItemRebate_Total.Name = "colItemRebate_Total"
        Me.colItemRebate_Total.Visible = True
        Me.colItemRebate_Total.VisibleIndex = 3
        Me.colItemRebate_Total.Width = 92
        Me.colItemDiscount_Total.Caption = "Discount"
        Me.colItemDiscount_Total.FieldName = "ItemDiscount_Total"
        Me.colItemDiscount_Total.Name = "colItemDiscount_Total"
        Me.colItemDiscount_Total.Visible = True
        Me.colItemDiscount_Total.VisibleIndex = 4
        Me.colItemDiscount_Total.Width = 92
        Me.colItemGSTAmount.Caption = "GST Amount"
        Me.colItemGSTAmount.FieldName = "ItemGSTAmount"
        Me.colItemGSTAmount.Name = "colItemGSTAmount"
        Me.colItemGSTAmount.Visible = True
        Me.colItemGSTAmount.VisibleIndex = 5
        Me.colItemGSTAmount.Width = 92
        Me.colItemNetCost.Caption = "Item Nett Charge"
        Me.colItemNetCost.FieldName = "ItemNetCost"
        Me.colItemNetCost.Name = "colItemNetCost"
        Me.colItemNetCost.Visible = True
        Me.colItemNetCost.VisibleIndex = 6
        Me.colItemNetCost.Width = 103
        Me.EmptySpaceItem8.AllowHotTrack = False
        Me.EmptySpaceItem8.CustomizationFormText = "EmptySpaceItem8"
        Me.EmptySpaceItem8.Location = New System.Drawing.Point(570, 30)
        Me.EmptySpaceItem8.Name = "EmptySpaceItem8"
        Me.EmptySpaceItem8.Size = New System.Drawing.Size(257, 30)
        Me.EmptySpaceItem8.Text = "EmptySpaceItem8"
        Me.EmptySpaceItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.EmptySpaceItem23.AllowHotTrack = False
        Me.EmptySpaceItem23.CustomizationFormText = "EmptySpaceItem23"
        Me.EmptySpaceItem23.Location = New System.Drawing.Point(427, 383)
        Me.EmptySpaceItem23.Name = "EmptySpaceItem23"
        Me.EmptySpaceItem23.Size = New System.Drawing.Size(379, 30)
        Me.EmptySpaceItem23.Text = "EmptySpaceItem23"
        Me.EmptySpaceItem23.TextSize = New System.Drawing.Size(0, 0)
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.CustomizationFormText = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(389, 0)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(237, 30)
        Me.EmptySpaceItem3.Text = "EmptySpaceItem3"
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.EmptySpaceItem6.AllowHotTrack = False
        Me.EmptySpaceItem6.CustomizationFormText = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Location = New System.Drawing.Point(479, 60)
        Me.EmptySpaceItem6.Name = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Size = New System.Drawing.Size(147, 30)
        Me.EmptySpaceItem6.Text = "EmptySpaceItem6"
        Me.EmptySpaceItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.DataColumn1.ColumnName = "ClientPractitionerID"
        Me.DxErrorProvider1.ContainerControl = Me
        Me.SpellChecker1.Culture = New System.Globalization.CultureInfo("en-AU")
        Me.SpellChecker1.OptionsSpelling.CheckSelectedTextFirst = DevExpress.Utils.DefaultBoolean.[True]
        Me.SpellChecker1.ParentContainer = Me
        Me.SpellChecker1.SpellCheckMode = DevExpress.XtraSpellChecker.SpellCheckMode.AsYouType
        Me.ImagesRedNumeric.ImageStream = CType(resources.GetObject("ImagesRedNumeric.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImagesRedNumeric.Images.SetKeyName(0, "red01.png")
        Me.ImagesRedNumeric.Images.SetKeyName(1, "red02.png")
        Me.ImagesRedNumeric.Images.SetKeyName(2, "red03.png")
        Me.ImagesRedNumeric.Images.SetKeyName(3, "red04.png")
        Me.ImagesRedNumeric.Images.SetKeyName(4, "red05.png")
        Me.ImagesRedNumeric.Images.SetKeyName(5, "red06.png")
        Me.ImagesRedNumeric.Images.SetKeyName(6, "red07.png")
        Me.ImagesRedNumeric.Images.SetKeyName(7, "red08.png")
        Me.ImagesRedNumeric.Images.SetKeyName(8, "red09.png")
        Me.ImagesRedNumeric.Images.SetKeyName(9, "red10.png")
        Me.Controls.Add(Me.ClientLayout)
        Me.Name = "ClientView"
        Me.Size = New System.Drawing.Size(926, 689)
        CType(Me.InvoiceSelectorLink, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnInvoiceDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientLayout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientLayout.ResumeLayout(False)
        CType(Me.grdConsultationType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvConsultationItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FriendlyIDTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PreferredNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAge.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkMailingList.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rgrpGender.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdReferral, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientReferralBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvReferral1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddCurrentReferral, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReferralReasonLookup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReferrerID1LookupEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReferrerID1GridLookUpEdit1View, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReferralDetailsMemoEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReferralDateDateEdit.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReferralDateDateEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InsuranceTypeLookupEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvReferral, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NotesMemoEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientCreatedDateEdit.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientCreatedDateEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientCreatedByLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientLastUpdatedDateEdit.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientLastUpdatedDateEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientLastUpdatedByLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientSupplementsGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientSupplementsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvClientSupplements, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddSupplements1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lueReferredBy.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAppointmentsThisYear.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdTasks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xpcTasks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvTasks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repoTaskTemplateLUE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repoUsersCCBE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repoLnkAttachment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repoDeleteBE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repoViewBE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repoDisabledViewBE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repoDisabledDeleteBE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCancelledQty.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientMedicationsGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xpcClientMedications, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvMedication, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddMedication, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit1.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientMedicalConditionsGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xpcClientMedicalConditions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvClientMedicalConditions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddMedicalConditions1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddNotes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddDate.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MedicareDetailsLastVerifiedDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MedicareDetailsLastVerifiedDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MedicareReferenceNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddMaritalStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EthnicityLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ThirdPartyBillLookupEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientAddressBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvAddress, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub
End Class
