Partial Class ClientView
    Inherits DevExpress.XtraEditors.XtraUserControl


    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ClientView))
        Dim OptionsSpelling11 As DevExpress.XtraSpellChecker.OptionsSpelling = New DevExpress.XtraSpellChecker.OptionsSpelling()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim OptionsSpelling8 As DevExpress.XtraSpellChecker.OptionsSpelling = New DevExpress.XtraSpellChecker.OptionsSpelling()
        Dim OptionsSpelling9 As DevExpress.XtraSpellChecker.OptionsSpelling = New DevExpress.XtraSpellChecker.OptionsSpelling()
        Dim OptionsSpelling10 As DevExpress.XtraSpellChecker.OptionsSpelling = New DevExpress.XtraSpellChecker.OptionsSpelling()
        Dim OptionsSpelling12 As DevExpress.XtraSpellChecker.OptionsSpelling = New DevExpress.XtraSpellChecker.OptionsSpelling()
        Dim OptionsSpelling5 As DevExpress.XtraSpellChecker.OptionsSpelling = New DevExpress.XtraSpellChecker.OptionsSpelling()
        Dim OptionsSpelling6 As DevExpress.XtraSpellChecker.OptionsSpelling = New DevExpress.XtraSpellChecker.OptionsSpelling()
        Dim StyleFormatCondition1 As DevExpress.XtraGrid.StyleFormatCondition = New DevExpress.XtraGrid.StyleFormatCondition()
        Dim StyleFormatCondition2 As DevExpress.XtraGrid.StyleFormatCondition = New DevExpress.XtraGrid.StyleFormatCondition()
        Dim StyleFormatCondition3 As DevExpress.XtraGrid.StyleFormatCondition = New DevExpress.XtraGrid.StyleFormatCondition()
        Me.txtAppointmentQty.Location = New System.Drawing.Point(614, 161)
        Me.txtAppointmentQty.Name = "txtAppointmentQty"
        Me.SpellChecker1.SetShowSpellCheckMenu(Me.txtAppointmentQty, True)
        Me.txtAppointmentQty.Size = New System.Drawing.Size(62, 20)
        Me.SpellChecker1.SetSpellCheckerOptions(Me.txtAppointmentQty, OptionsSpelling11)
        Me.txtAppointmentQty.StyleController = Me.ClientLayout
        Me.txtAppointmentQty.TabIndex = 7
        Me.PrivacyFormCheckEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientBindingSource, "PrivacyFormSigned", True))
        Me.PrivacyFormCheckEdit.Location = New System.Drawing.Point(614, 209)
        Me.PrivacyFormCheckEdit.Name = "PrivacyFormCheckEdit"
        Me.PrivacyFormCheckEdit.Properties.Caption = ""
        Me.PrivacyFormCheckEdit.Size = New System.Drawing.Size(59, 19)
        Me.PrivacyFormCheckEdit.StyleController = Me.ClientLayout
        Me.PrivacyFormCheckEdit.TabIndex = 8
        Me.dteLastAppointment.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientBindingSource, "LastAppointmentDate", True))
        Me.dteLastAppointment.EditValue = Nothing
        Me.dteLastAppointment.Enabled = False
        Me.dteLastAppointment.Location = New System.Drawing.Point(614, 137)
        Me.dteLastAppointment.Name = "dteLastAppointment"
        Me.dteLastAppointment.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.dteLastAppointment.Properties.NullText = "N/A"
        Me.dteLastAppointment.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dteLastAppointment.Size = New System.Drawing.Size(254, 20)
        Me.dteLastAppointment.StyleController = Me.ClientLayout
        Me.dteLastAppointment.TabIndex = 6
        Me.dteFirstAppointment.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientBindingSource, "FirstAppointmentDate", True))
        Me.dteFirstAppointment.EditValue = Nothing
        Me.dteFirstAppointment.Enabled = False
        Me.dteFirstAppointment.Location = New System.Drawing.Point(614, 113)
        Me.dteFirstAppointment.Name = "dteFirstAppointment"
        Me.dteFirstAppointment.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.dteFirstAppointment.Properties.NullText = "N/A"
        Me.dteFirstAppointment.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dteFirstAppointment.Size = New System.Drawing.Size(254, 20)
        Me.dteFirstAppointment.StyleController = Me.ClientLayout
        Me.dteFirstAppointment.TabIndex = 5
        Me.cboPractitioner.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientBindingSource, "ClientPractitionerID", True))
        Me.cboPractitioner.Location = New System.Drawing.Point(614, 87)
        Me.cboPractitioner.Name = "cboPractitioner"
        ToolTipTitleItem3.Text = "Clear assigned Practitioner"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Removes the assigned Practitioner, allowing all Practitioners to view the Client " & _
            "Details"
        SuperToolTip3.Items.Add(ToolTipTitleItem3)
        SuperToolTip3.Items.Add(ToolTipItem3)
        Me.cboPractitioner.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("cboPractitioner.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject3, "", Nothing, Nothing, True), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject4, "", Nothing, SuperToolTip3, True)})
        Me.cboPractitioner.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("UserID", "", 20, DevExpress.Utils.FormatType.Numeric, "", False, DevExpress.Utils.HorzAlignment.Default), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("UserFullName", "UserFullName"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccessLevelID", "", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default)})
        Me.cboPractitioner.Properties.DisplayMember = "UserFullName"
        Me.cboPractitioner.Properties.NullText = ""
        Me.cboPractitioner.Properties.ValueMember = "UserID"
        Me.cboPractitioner.Size = New System.Drawing.Size(254, 22)
        Me.cboPractitioner.StyleController = Me.ClientLayout
        Me.cboPractitioner.TabIndex = 11
        Me.SpellChecker1.SetCanCheckText(Me.LastNameTextEdit, False)
        Me.LastNameTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientBindingSource, "LastName", True))
        Me.LastNameTextEdit.Location = New System.Drawing.Point(107, 135)
        Me.LastNameTextEdit.Name = "LastNameTextEdit"
        Me.SpellChecker1.SetShowSpellCheckMenu(Me.LastNameTextEdit, True)
        Me.LastNameTextEdit.Size = New System.Drawing.Size(199, 20)
        Me.SpellChecker1.SetSpellCheckerOptions(Me.LastNameTextEdit, OptionsSpelling8)
        Me.LastNameTextEdit.StyleController = Me.ClientLayout
        Me.LastNameTextEdit.TabIndex = 2
        Me.SpellChecker1.SetCanCheckText(Me.FirstNameTextEdit, False)
        Me.FirstNameTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientBindingSource, "FirstName", True))
        Me.FirstNameTextEdit.Location = New System.Drawing.Point(107, 111)
        Me.FirstNameTextEdit.Name = "FirstNameTextEdit"
        Me.SpellChecker1.SetShowSpellCheckMenu(Me.FirstNameTextEdit, True)
        Me.FirstNameTextEdit.Size = New System.Drawing.Size(199, 20)
        Me.SpellChecker1.SetSpellCheckerOptions(Me.FirstNameTextEdit, OptionsSpelling9)
        Me.FirstNameTextEdit.StyleController = Me.ClientLayout
        Me.FirstNameTextEdit.TabIndex = 1
        Me.ClientTitleGUIDLookUpEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientBindingSource, "ClientTitleGUID", True))
        Me.ClientTitleGUIDLookUpEdit.Location = New System.Drawing.Point(107, 87)
        Me.ClientTitleGUIDLookUpEdit.Name = "ClientTitleGUIDLookUpEdit"
        Me.ClientTitleGUIDLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.ClientTitleGUIDLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("TitleGUID", "", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Title", "", 20, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.Ascending)})
        Me.ClientTitleGUIDLookUpEdit.Properties.NullText = ""
        Me.ClientTitleGUIDLookUpEdit.Properties.ShowHeader = False
        Me.ClientTitleGUIDLookUpEdit.Size = New System.Drawing.Size(75, 20)
        Me.ClientTitleGUIDLookUpEdit.StyleController = Me.ClientLayout
        Me.ClientTitleGUIDLookUpEdit.TabIndex = 0
        Me.Phone_ReminderCheckEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientBindingSource, "Phone_Reminder", True))
        Me.Phone_ReminderCheckEdit.Location = New System.Drawing.Point(346, 541)
        Me.Phone_ReminderCheckEdit.Name = "Phone_ReminderCheckEdit"
        Me.Phone_ReminderCheckEdit.Properties.Caption = ""
        Me.Phone_ReminderCheckEdit.Size = New System.Drawing.Size(59, 19)
        Me.Phone_ReminderCheckEdit.StyleController = Me.ClientLayout
        Me.Phone_ReminderCheckEdit.TabIndex = 112
        Me.PaymentTypeIDLookUpEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientBindingSource, "PreferredPaymentTypeGUID", True))
        Me.PaymentTypeIDLookUpEdit.Location = New System.Drawing.Point(159, 517)
        Me.PaymentTypeIDLookUpEdit.Name = "PaymentTypeIDLookUpEdit"
        Me.PaymentTypeIDLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.PaymentTypeIDLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("PaymentTypeGUID", "Name19", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("PaymentType", "Name18", 20, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.Ascending)})
        Me.PaymentTypeIDLookUpEdit.Properties.NullText = ""
        Me.PaymentTypeIDLookUpEdit.Properties.ShowHeader = False
        Me.PaymentTypeIDLookUpEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.PaymentTypeIDLookUpEdit.Size = New System.Drawing.Size(156, 20)
        Me.PaymentTypeIDLookUpEdit.StyleController = Me.ClientLayout
        Me.PaymentTypeIDLookUpEdit.TabIndex = 110
        Me.OccupationMemoEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientBindingSource, "OccupationDetails", True))
        Me.OccupationMemoEdit.Location = New System.Drawing.Point(130, 637)
        Me.OccupationMemoEdit.Name = "OccupationMemoEdit"
        Me.SpellChecker1.SetShowSpellCheckMenu(Me.OccupationMemoEdit, True)
        Me.OccupationMemoEdit.Size = New System.Drawing.Size(463, 16)
        Me.SpellChecker1.SetSpellCheckerOptions(Me.OccupationMemoEdit, OptionsSpelling10)
        Me.OccupationMemoEdit.StyleController = Me.ClientLayout
        Me.OccupationMemoEdit.TabIndex = _historySpinEditQty
        Me.BenefitTypeLookup.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientBindingSource, "BenefitTypeGUID", True))
        Me.BenefitTypeLookup.Location = New System.Drawing.Point(748, 493)
        Me.BenefitTypeLookup.Name = "BenefitTypeLookup"
        Me.BenefitTypeLookup.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.BenefitTypeLookup.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("BenefitTypeGUID", "", 20, DevExpress.Utils.FormatType.Numeric, "", False, DevExpress.Utils.HorzAlignment.Default), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("BenefitType", "BenefitType", 20, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.Ascending)})
        Me.BenefitTypeLookup.Properties.NullText = ""
        Me.BenefitTypeLookup.Properties.ShowHeader = False
        Me.BenefitTypeLookup.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.BenefitTypeLookup.Size = New System.Drawing.Size(142, 20)
        Me.BenefitTypeLookup.StyleController = Me.ClientLayout
        Me.BenefitTypeLookup.TabIndex = 74
        Me.OccupationGUIDLookUpEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientBindingSource, "OccupationGUID", True))
        Me.OccupationGUIDLookUpEdit.Location = New System.Drawing.Point(130, 613)
        Me.OccupationGUIDLookUpEdit.Name = "OccupationGUIDLookUpEdit"
        Me.OccupationGUIDLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.OccupationGUIDLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("OccupationGUID", "OccupationGUID"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Occupation", "", 100, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.Ascending)})
        Me.OccupationGUIDLookUpEdit.Properties.NullText = ""
        Me.OccupationGUIDLookUpEdit.Properties.ShowHeader = False
        Me.OccupationGUIDLookUpEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.OccupationGUIDLookUpEdit.Size = New System.Drawing.Size(463, 20)
        Me.OccupationGUIDLookUpEdit.StyleController = Me.ClientLayout
        Me.OccupationGUIDLookUpEdit.TabIndex = 20
        Me.HealthFundIDLookUpEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientBindingSource, "HealthFundGUID", True))
        Me.HealthFundIDLookUpEdit.Location = New System.Drawing.Point(748, 517)
        Me.HealthFundIDLookUpEdit.Name = "HealthFundIDLookUpEdit"
        Me.HealthFundIDLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.HealthFundIDLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("HealthFundGUID", "", 20, DevExpress.Utils.FormatType.Numeric, "", False, DevExpress.Utils.HorzAlignment.Default), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("HealthFund", "", 20, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("HealthFundCardPrefix", "", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default)})
        Me.HealthFundIDLookUpEdit.Properties.NullText = ""
        Me.HealthFundIDLookUpEdit.Properties.ShowHeader = False
        Me.HealthFundIDLookUpEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.HealthFundIDLookUpEdit.Size = New System.Drawing.Size(142, 20)
        Me.HealthFundIDLookUpEdit.StyleController = Me.ClientLayout
        Me.HealthFundIDLookUpEdit.TabIndex = 22
        Me.SpellChecker1.SetCanCheckText(Me.HealthFundMemberIDTextEdit, False)
        Me.HealthFundMemberIDTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientBindingSource, "HealthFundMemberID", True))
        Me.HealthFundMemberIDTextEdit.Location = New System.Drawing.Point(748, 541)
        Me.HealthFundMemberIDTextEdit.Name = "HealthFundMemberIDTextEdit"
        Me.SpellChecker1.SetShowSpellCheckMenu(Me.HealthFundMemberIDTextEdit, True)
        Me.HealthFundMemberIDTextEdit.Size = New System.Drawing.Size(142, 20)
        Me.SpellChecker1.SetSpellCheckerOptions(Me.HealthFundMemberIDTextEdit, OptionsSpelling12)
        Me.HealthFundMemberIDTextEdit.StyleController = Me.ClientLayout
        Me.HealthFundMemberIDTextEdit.TabIndex = 24
        Me.SpellChecker1.SetCanCheckText(Me.MedicareNoTextEdit, False)
        Me.MedicareNoTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientBindingSource, "MedicareNo", True))
        Me.MedicareNoTextEdit.Location = New System.Drawing.Point(748, 565)
        Me.MedicareNoTextEdit.Name = "MedicareNoTextEdit"
        Me.SpellChecker1.SetShowSpellCheckMenu(Me.MedicareNoTextEdit, True)
        Me.MedicareNoTextEdit.Size = New System.Drawing.Size(71, 20)
        Me.SpellChecker1.SetSpellCheckerOptions(Me.MedicareNoTextEdit, OptionsSpelling5)
        Me.MedicareNoTextEdit.StyleController = Me.ClientLayout
        Me.MedicareNoTextEdit.TabIndex = 26
        Me.SpellChecker1.SetCanCheckText(Me.MedicareExpiryDateEdit, False)
        Me.MedicareExpiryDateEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientBindingSource, "MedicareExpiry", True))
        Me.MedicareExpiryDateEdit.Location = New System.Drawing.Point(748, 589)
        Me.MedicareExpiryDateEdit.Name = "MedicareExpiryDateEdit"
        Me.MedicareExpiryDateEdit.Properties.Mask.EditMask = "\d?\d?/\d?\d?"
        Me.MedicareExpiryDateEdit.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Regular
        Me.MedicareExpiryDateEdit.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.SpellChecker1.SetShowSpellCheckMenu(Me.MedicareExpiryDateEdit, True)
        Me.MedicareExpiryDateEdit.Size = New System.Drawing.Size(142, 20)
        Me.SpellChecker1.SetSpellCheckerOptions(Me.MedicareExpiryDateEdit, OptionsSpelling6)
        Me.MedicareExpiryDateEdit.StyleController = Me.ClientLayout
        Me.MedicareExpiryDateEdit.TabIndex = 28
        Me.SMS_ReminderCheckEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientBindingSource, "SMS_Reminder", True))
        Me.SMS_ReminderCheckEdit.Location = New System.Drawing.Point(159, 541)
        Me.SMS_ReminderCheckEdit.Name = "SMS_ReminderCheckEdit"
        Me.SMS_ReminderCheckEdit.Properties.Caption = ""
        Me.SMS_ReminderCheckEdit.Size = New System.Drawing.Size(60, 19)
        Me.SMS_ReminderCheckEdit.StyleController = Me.ClientLayout
        Me.SMS_ReminderCheckEdit.TabIndex = 30
        Me.Email_ReminderCheckEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientBindingSource, "Email_Reminder", True))
        Me.Email_ReminderCheckEdit.Location = New System.Drawing.Point(532, 541)
        Me.Email_ReminderCheckEdit.Name = "Email_ReminderCheckEdit"
        Me.Email_ReminderCheckEdit.Properties.Caption = ""
        Me.Email_ReminderCheckEdit.Size = New System.Drawing.Size(61, 19)
        Me.Email_ReminderCheckEdit.StyleController = Me.ClientLayout
        Me.Email_ReminderCheckEdit.TabIndex = 32
        Me.ConsultExplanatoryNoteLabelControl.Appearance.Image = My.Resources.Resources.information
        Me.ConsultExplanatoryNoteLabelControl.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.ConsultExplanatoryNoteLabelControl.Location = New System.Drawing.Point(351, 50)
        Me.ConsultExplanatoryNoteLabelControl.Name = "ConsultExplanatoryNoteLabelControl"
        Me.ConsultExplanatoryNoteLabelControl.Size = New System.Drawing.Size(435, 26)
        Me.ConsultExplanatoryNoteLabelControl.StyleController = Me.ClientLayout
        Me.ConsultExplanatoryNoteLabelControl.TabIndex = 204
        Me.ConsultExplanatoryNoteLabelControl.Text = "Hold your mouse over each Information Icon to show the previous Consultation entr" & _
            "y.  " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Double click the field to view or copy the previous Consultatio" & _
            "n entry."
        Me.AppointmentLookUpEdit.Location = New System.Drawing.Point(122, 50)
        Me.AppointmentLookUpEdit.Name = "AppointmentLookUpEdit"
        Me.AppointmentLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.AppointmentLookUpEdit.Properties.DataSource = Me.AppointmentsBindingSource
        Me.AppointmentLookUpEdit.Properties.DisplayMember = "AppointmentStartTime"
        Me.AppointmentLookUpEdit.Properties.NullText = ""
        Me.AppointmentLookUpEdit.Properties.ValueMember = "AppointmentGUID"
        Me.AppointmentLookUpEdit.Properties.View = Me.gvAppointmentList
        Me.AppointmentLookUpEdit.Properties.ViewType = DevExpress.XtraEditors.Repository.GridLookUpViewType.GridView
        Me.AppointmentLookUpEdit.Size = New System.Drawing.Size(225, 20)
        Me.AppointmentLookUpEdit.StyleController = Me.ClientLayout
        Me.AppointmentLookUpEdit.TabIndex = 10
        '
        'AppointmentsBindingSource
        '
        Me.AppointmentsBindingSource.DataMember = "Appointments"
        Me.AppointmentsBindingSource.DataSource = GetType(vellaLix.MPBF.dpClientAppointmentsDataSet)
        '
        'gvAppointmentList
        '
        Me.gvAppointmentList.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colClientID6, Me.colAppointmentID, Me.colAppointmentStartTime, Me.colAppointmentCancelled})
        Me.gvAppointmentList.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        StyleFormatCondition1.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        StyleFormatCondition1.Appearance.Options.UseBackColor = True
        StyleFormatCondition1.ApplyToRow = True
        StyleFormatCondition1.Column = Me.colAppointmentStartTime
        StyleFormatCondition1.Condition = DevExpress.XtraGrid.FormatConditionEnum.Less
        StyleFormatCondition1.Tag = "PastAppt"
        StyleFormatCondition2.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        StyleFormatCondition2.Appearance.Options.UseBackColor = True
        StyleFormatCondition2.ApplyToRow = True
        StyleFormatCondition2.Column = Me.colAppointmentStartTime
        StyleFormatCondition2.Condition = DevExpress.XtraGrid.FormatConditionEnum.Between
        StyleFormatCondition2.Tag = "TodaysAppt"
        StyleFormatCondition3.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        StyleFormatCondition3.Appearance.Options.UseBackColor = True
        StyleFormatCondition3.ApplyToRow = True
        StyleFormatCondition3.Column = Me.colAppointmentStartTime
        StyleFormatCondition3.Condition = DevExpress.XtraGrid.FormatConditionEnum.Greater
        StyleFormatCondition3.Tag = "FutureAppt"
        Me.gvAppointmentList.FormatConditions.AddRange(New DevExpress.XtraGrid.StyleFormatCondition() {StyleFormatCondition1, StyleFormatCondition2, StyleFormatCondition3})
        Me.gvAppointmentList.Name = "gvAppointmentList"
        Me.gvAppointmentList.OptionsBehavior.Editable = False
        Me.gvAppointmentList.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvAppointmentList.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gvAppointmentList.OptionsView.ShowColumnHeaders = False
        Me.gvAppointmentList.OptionsView.ShowGroupPanel = False
        Me.gvAppointmentList.OptionsView.ShowHorizontalLines = DevExpress.Utils.DefaultBoolean.[False]
        Me.gvAppointmentList.OptionsView.ShowIndicator = False
        Me.gvAppointmentList.OptionsView.ShowVerticalLines = DevExpress.Utils.DefaultBoolean.[False]
        Me.gvAppointmentList.ViewCaption = "gvAppointmentList"
        '
        'colClientID6
        '
        Me.colClientID6.Caption = "ClientGUID"
        Me.colClientID6.FieldName = "ClientGUID"
        Me.colClientID6.Name = "colClientID6"
        '
        'colAppointmentID
        '
        Me.colAppointmentID.Caption = "AppointmentGUID"
        Me.colAppointmentID.FieldName = "AppointmentGUID"
        Me.colAppointmentID.Name = "colAppointmentID"
        '
        'colAppointmentCancelled
        '
        Me.colAppointmentCancelled.Caption = "AppointmentCancelled"
        Me.colAppointmentCancelled.FieldName = "AppointmentCancelled"
        Me.colAppointmentCancelled.Name = "colAppointmentCancelled"
        '
        'grdContacts
        '
        Me.grdContacts.DataSource = Me.ContactsBindingSource
        Me.grdContacts.Location = New System.Drawing.Point(479, 87)
        Me.grdContacts.MainView = Me.gvContacts
        Me.grdContacts.Name = "grdContacts"
        Me.grdContacts.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.btnEdit, Me.ddContactTime, Me.ddContactNotes, Me.ddContactType, Me.btnPrint, Me.btnDeletePhoneEmail})
        Me.grdContacts.Size = New System.Drawing.Size(411, 532)
        Me.grdContacts.TabIndex = 190
        Me.grdContacts.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvContacts})
        '
        'ContactsBindingSource
        '
        Me.ContactsBindingSource.DataMember = "Contacts"
        Me.ContactsBindingSource.DataSource = GetType(vellaLix.MPBF.ContactsDataSet)
        '
        'gvContacts
        '
        Me.gvContacts.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.gvContacts.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.gvContacts.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.gvContacts.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.gvContacts.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.gvContacts.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.gvContacts.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.gvContacts.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.gvContacts.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.gvContacts.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.gvContacts.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.gvContacts.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.gvContacts.Appearance.Empty.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.gvContacts.Appearance.Empty.BackColor2 = System.Drawing.Color.White
        Me.gvContacts.Appearance.Empty.Options.UseBackColor = True
        Me.gvContacts.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.gvContacts.Appearance.EvenRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.gvContacts.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.gvContacts.Appearance.EvenRow.Options.UseBackColor = True
        Me.gvContacts.Appearance.EvenRow.Options.UseBorderColor = True
        Me.gvContacts.Appearance.EvenRow.Options.UseForeColor = True
        Me.gvContacts.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.gvContacts.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.gvContacts.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.gvContacts.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.gvContacts.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.gvContacts.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.gvContacts.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.gvContacts.Appearance.FilterPanel.BackColor2 = System.Drawing.Color.White
        Me.gvContacts.Appearance.FilterPanel.ForeColor = System.Drawing.Color.Black
        Me.gvContacts.Appearance.FilterPanel.Options.UseBackColor = True
        Me.gvContacts.Appearance.FilterPanel.Options.UseForeColor = True
        Me.gvContacts.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.gvContacts.Appearance.FixedLine.Options.UseBackColor = True
        Me.gvContacts.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.gvContacts.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.gvContacts.Appearance.FocusedCell.Options.UseBackColor = True
        Me.gvContacts.Appearance.FocusedCell.Options.UseForeColor = True
        Me.gvContacts.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(129, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.gvContacts.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.gvContacts.Appearance.FocusedRow.Options.UseBackColor = True
        Me.gvContacts.Appearance.FocusedRow.Options.UseForeColor = True
        Me.gvContacts.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.gvContacts.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.gvContacts.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.gvContacts.Appearance.FooterPanel.Options.UseBackColor = True
        Me.gvContacts.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.gvContacts.Appearance.FooterPanel.Options.UseForeColor = True
        Me.gvContacts.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(188, Byte), Integer))
        Me.gvContacts.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(188, Byte), Integer))
        Me.gvContacts.Appearance.GroupButton.Options.UseBackColor = True
        Me.gvContacts.Appearance.GroupButton.Options.UseBorderColor = True
        Me.gvContacts.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.gvContacts.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.gvContacts.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.gvContacts.Appearance.GroupFooter.Options.UseBackColor = True
        Me.gvContacts.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.gvContacts.Appearance.GroupFooter.Options.UseForeColor = True
        Me.gvContacts.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.gvContacts.Appearance.GroupPanel.BackColor2 = System.Drawing.Color.White
        Me.gvContacts.Appearance.GroupPanel.ForeColor = System.Drawing.Color.Black
        Me.gvContacts.Appearance.GroupPanel.Options.UseBackColor = True
        Me.gvContacts.Appearance.GroupPanel.Options.UseForeColor = True
        Me.gvContacts.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.gvContacts.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.gvContacts.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.gvContacts.Appearance.GroupRow.Options.UseBackColor = True
        Me.gvContacts.Appearance.GroupRow.Options.UseBorderColor = True
        Me.gvContacts.Appearance.GroupRow.Options.UseForeColor = True
        Me.gvContacts.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.gvContacts.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.gvContacts.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.gvContacts.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.gvContacts.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.gvContacts.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.gvContacts.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(186, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.gvContacts.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(134, Byte), Integer))
        Me.gvContacts.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.gvContacts.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.gvContacts.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.gvContacts.Appearance.HorzLine.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.gvContacts.Appearance.HorzLine.Options.UseBackColor = True
        Me.gvContacts.Appearance.HorzLine.Options.UseBorderColor = True
        Me.gvContacts.Appearance.OddRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.gvContacts.Appearance.OddRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.gvContacts.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.gvContacts.Appearance.OddRow.Options.UseBackColor = True
        Me.gvContacts.Appearance.OddRow.Options.UseBorderColor = True
        Me.gvContacts.Appearance.OddRow.Options.UseForeColor = True
        Me.gvContacts.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.gvContacts.Appearance.Preview.Font = New System.Drawing.Font("Verdana", 7.5!)
        Me.gvContacts.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(134, Byte), Integer))
        Me.gvContacts.Appearance.Preview.Options.UseBackColor = True
        Me.gvContacts.Appearance.Preview.Options.UseFont = True
        Me.gvContacts.Appearance.Preview.Options.UseForeColor = True
        Me.gvContacts.Appearance.Row.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.gvContacts.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.gvContacts.Appearance.Row.Options.UseBackColor = True
        Me.gvContacts.Appearance.Row.Options.UseForeColor = True
        Me.gvContacts.Appearance.RowSeparator.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.gvContacts.Appearance.RowSeparator.BackColor2 = System.Drawing.Color.White
        Me.gvContacts.Appearance.RowSeparator.Options.UseBackColor = True
        Me.gvContacts.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.gvContacts.Appearance.SelectedRow.ForeColor = System.Drawing.Color.Black
        Me.gvContacts.Appearance.SelectedRow.Options.UseBackColor = True
        Me.gvContacts.Appearance.SelectedRow.Options.UseForeColor = True
        Me.gvContacts.Appearance.TopNewRow.BackColor = System.Drawing.Color.White
        Me.gvContacts.Appearance.TopNewRow.Options.UseBackColor = True
        Me.gvContacts.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.gvContacts.Appearance.VertLine.BorderColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.gvContacts.Appearance.VertLine.Options.UseBackColor = True
        Me.gvContacts.Appearance.VertLine.Options.UseBorderColor = True
        Me.gvContacts.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colContactGuidContacts, Me.colClientGUIDContacts, Me.colContactTypeIDContacts, Me.colContactDateContacts, Me.colContactTimeContacts, Me.colContactNotesContacts, Me.GridColumn7, Me.GridColumn8, Me.GridColumn9, Me.GridColumn10, Me.colEmailLocation, Me.colEditPhoneEmail, Me.colPrintPhoneEmail, Me.colDeletePhoneEmail})
        Me.gvContacts.CustomizationFormBounds = New System.Drawing.Rectangle(891, 386, 216, 199)
        Me.gvContacts.GridControl = Me.grdContacts
        Me.gvContacts.Name = "gvContacts"
        Me.gvContacts.OptionsView.AutoCalcPreviewLineCount = True
        Me.gvContacts.OptionsView.EnableAppearanceEvenRow = True
        Me.gvContacts.OptionsView.EnableAppearanceOddRow = True
        Me.gvContacts.OptionsView.ShowGroupPanel = False
        Me.gvContacts.OptionsView.ShowPreview = True
        Me.gvContacts.PreviewFieldName = "MessageDetail"
        '
        'colContactGuidContacts
        '
        Me.colContactGuidContacts.Caption = "Contact GUID"
        Me.colContactGuidContacts.FieldName = "ContactGUID"
        Me.colContactGuidContacts.Name = "colContactGuidContacts"
        Me.colContactGuidContacts.OptionsColumn.AllowEdit = False
        '
        'colClientGUIDContacts
        '
        Me.colClientGUIDContacts.Caption = "Client GUID"
        Me.colClientGUIDContacts.FieldName = "ClientGUID"
        Me.colClientGUIDContacts.Name = "colClientGUIDContacts"
        Me.colClientGUIDContacts.OptionsColumn.AllowEdit = False
        '
        'colContactTypeIDContacts
        '
        Me.colContactTypeIDContacts.Caption = "Type"
        Me.colContactTypeIDContacts.ColumnEdit = Me.ddContactType
        Me.colContactTypeIDContacts.FieldName = "ContactTypeID"
        Me.colContactTypeIDContacts.Name = "colContactTypeIDContacts"
        Me.colContactTypeIDContacts.OptionsColumn.AllowEdit = False
        Me.colContactTypeIDContacts.Visible = True
        Me.colContactTypeIDContacts.VisibleIndex = 2
        Me.colContactTypeIDContacts.Width = 81
        '
        'ddContactType
        '
        Me.ddContactType.AutoHeight = False
        Me.ddContactType.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.ddContactType.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ContactTypeID", "ContactTypeID", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ContactType", "ContactType", 20, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.Ascending)})
        Me.ddContactType.Name = "ddContactType"
        Me.ddContactType.NullText = ""
        '
        'colContactDateContacts
        '
        Me.colContactDateContacts.Caption = "Date"
        Me.colContactDateContacts.FieldName = "ContactDate"
        Me.colContactDateContacts.Name = "colContactDateContacts"
        Me.colContactDateContacts.OptionsColumn.AllowEdit = False
        Me.colContactDateContacts.OptionsColumn.AllowSize = False
        Me.colContactDateContacts.OptionsColumn.FixedWidth = True
        Me.colContactDateContacts.OptionsColumn.ReadOnly = True
        Me.colContactDateContacts.Visible = True
        Me.colContactDateContacts.VisibleIndex = 0
        Me.colContactDateContacts.Width = 66
        '
        'colContactTimeContacts
        '
        Me.colContactTimeContacts.Caption = "Time"
        Me.colContactTimeContacts.ColumnEdit = Me.ddContactTime
        Me.colContactTimeContacts.FieldName = "ContactTime"
        Me.colContactTimeContacts.Name = "colContactTimeContacts"
        Me.colContactTimeContacts.OptionsColumn.AllowEdit = False
        Me.colContactTimeContacts.OptionsColumn.AllowSize = False
        Me.colContactTimeContacts.OptionsColumn.FixedWidth = True
        Me.colContactTimeContacts.OptionsColumn.ReadOnly = True
        Me.colContactTimeContacts.Visible = True
        Me.colContactTimeContacts.VisibleIndex = 1
        Me.colContactTimeContacts.Width = 79
        '
        'ddContactTime
        '
        Me.ddContactTime.AutoHeight = False
        Me.ddContactTime.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddContactTime.Name = "ddContactTime"
        '
        'colContactNotesContacts
        '
        Me.colContactNotesContacts.Caption = "Details"
        Me.colContactNotesContacts.ColumnEdit = Me.ddContactNotes
        Me.colContactNotesContacts.FieldName = "MessageDetail"
        Me.colContactNotesContacts.Name = "colContactNotesContacts"
        Me.colContactNotesContacts.OptionsColumn.ReadOnly = True
        Me.colContactNotesContacts.Width = 56
        '
        'ddContactNotes
        '
        Me.ddContactNotes.AutoHeight = False
        Me.ddContactNotes.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddContactNotes.Name = "ddContactNotes"
        Me.ddContactNotes.PopupFormSize = New System.Drawing.Size(300, 150)
        Me.ddContactNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ddContactNotes.ShowIcon = False
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "SMS Msg ID"
        Me.GridColumn7.FieldName = "SMSMsgID"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.OptionsColumn.AllowEdit = False
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "Duration"
        Me.GridColumn8.FieldName = "TimeElapsed"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.OptionsColumn.AllowEdit = False
        Me.GridColumn8.OptionsColumn.AllowSize = False
        Me.GridColumn8.OptionsColumn.FixedWidth = True
        Me.GridColumn8.OptionsColumn.ReadOnly = True
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 3
        Me.GridColumn8.Width = _consultMemoEditQty
        '
        'GridColumn9
        '
        Me.GridColumn9.Caption = "SMS Session ID"
        Me.GridColumn9.FieldName = "SMSSessionID"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.OptionsColumn.AllowEdit = False
        '
        'GridColumn10
        '
        Me.GridColumn10.Caption = "SMS Result"
        Me.GridColumn10.FieldName = "SMSResult"
        End Sub


End Class
