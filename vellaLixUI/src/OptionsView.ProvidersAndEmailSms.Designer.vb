Partial Class OptionsView
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OptionsView))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.CustomizationFormText = "Practice Name:"
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(511, 24)
        Me.LayoutControlItem19.Text = "Practice Name:"
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(183, 13)
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.AllowHotTrack = False
        Me.EmptySpaceItem5.CustomizationFormText = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(0, 24)
        Me.EmptySpaceItem5.MinSize = New System.Drawing.Size(10, 7)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(511, 10)
        Me.EmptySpaceItem5.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem5.Text = "EmptySpaceItem5"
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem6
        '
        Me.EmptySpaceItem6.AllowHotTrack = False
        Me.EmptySpaceItem6.CustomizationFormText = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Location = New System.Drawing.Point(0, 285)
        Me.EmptySpaceItem6.MinSize = New System.Drawing.Size(10, 7)
        Me.EmptySpaceItem6.Name = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Size = New System.Drawing.Size(511, 7)
        Me.EmptySpaceItem6.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem6.Text = "EmptySpaceItem6"
        Me.EmptySpaceItem6.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem7
        '
        Me.EmptySpaceItem7.AllowHotTrack = False
        Me.EmptySpaceItem7.CustomizationFormText = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Location = New System.Drawing.Point(0, 491)
        Me.EmptySpaceItem7.MinSize = New System.Drawing.Size(10, 7)
        Me.EmptySpaceItem7.Name = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Size = New System.Drawing.Size(511, 24)
        Me.EmptySpaceItem7.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem7.Text = "EmptySpaceItem7"
        Me.EmptySpaceItem7.TextSize = New System.Drawing.Size(0, 0)
        '
        'tbpProviders
        '
        Me.tbpProviders.AutoScroll = True
        Me.tbpProviders.Controls.Add(Me.LabelControl8)
        Me.tbpProviders.Controls.Add(Me.ProviderDetailsGridControl)
        Me.tbpProviders.Name = "tbpProviders"
        Me.tbpProviders.Size = New System.Drawing.Size(531, 630)
        Me.tbpProviders.Text = "Provider Numbers"
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl8.Location = New System.Drawing.Point(84, 14)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(285, 26)
        Me.LabelControl8.TabIndex = 1
        Me.LabelControl8.Text = "Enter your Provider numbers for each location you work at." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "These are then displayed on yo" & _
            "ur Invoices."
        '
        'ProviderDetailsGridControl
        '
        Me.ProviderDetailsGridControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProviderDetailsGridControl.DataSource = Me.ProviderDetailsBindingSource
        Me.ProviderDetailsGridControl.Location = New System.Drawing.Point(9, 46)
        Me.ProviderDetailsGridControl.MainView = Me.gvPractitionerProviders
        Me.ProviderDetailsGridControl.Name = "ProviderDetailsGridControl"
        Me.ProviderDetailsGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.PractitionerLookupEdit, Me.LocationLookupEdit, Me.ProviderLookupEdit})
        Me.ProviderDetailsGridControl.Size = New System.Drawing.Size(502, 547)
        Me.ProviderDetailsGridControl.TabIndex = 0
        Me.ProviderDetailsGridControl.UseEmbeddedNavigator = True
        Me.ProviderDetailsGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvPractitionerProviders})
        '
        'ProviderDetailsBindingSource
        '
        Me.ProviderDetailsBindingSource.DataMember = "ProviderDetails"
        '
        'gvPractitionerProviders
        '
        Me.gvPractitionerProviders.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colPractitionerProviderDetailsID, Me.colUserID, Me.colLocationID, Me.colHealthFundGUID, Me.colProviderNumber})
        Me.gvPractitionerProviders.GridControl = Me.ProviderDetailsGridControl
        Me.gvPractitionerProviders.Name = "gvPractitionerProviders"
        Me.gvPractitionerProviders.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Top
        Me.gvPractitionerProviders.OptionsView.ShowGroupPanel = False
        '
        'colPractitionerProviderDetailsID
        '
        Me.colPractitionerProviderDetailsID.Caption = "PractitionerProviderDetailsID"
        Me.colPractitionerProviderDetailsID.FieldName = "PractitionerProviderDetailsID"
        Me.colPractitionerProviderDetailsID.Name = "colPractitionerProviderDetailsID"
        '
        'colUserID
        '
        Me.colUserID.Caption = "Practitioner"
        Me.colUserID.ColumnEdit = Me.PractitionerLookupEdit
        Me.colUserID.FieldName = "UserID"
        Me.colUserID.Name = "colUserID"
        Me.colUserID.Visible = True
        Me.colUserID.VisibleIndex = 0
        '
        'PractitionerLookupEdit
        '
        Me.PractitionerLookupEdit.AutoHeight = False
        Me.PractitionerLookupEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.PractitionerLookupEdit.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("UserID", "", 20, DevExpress.Utils.FormatType.Numeric, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("UserFullName", "", 20, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.Ascending)})
        Me.PractitionerLookupEdit.DataSource = Me.UsersBindingSource
        Me.PractitionerLookupEdit.DisplayMember = "UserFullName"
        Me.PractitionerLookupEdit.Name = "PractitionerLookupEdit"
        Me.PractitionerLookupEdit.NullText = ""
        Me.PractitionerLookupEdit.ValueMember = "UserID"
        '
        'colLocationID
        '
        Me.colLocationID.Caption = "Location"
        Me.colLocationID.ColumnEdit = Me.LocationLookupEdit
        Me.colLocationID.FieldName = "LocationID"
        Me.colLocationID.Name = "colLocationID"
        Me.colLocationID.Visible = True
        Me.colLocationID.VisibleIndex = 1
        '
        'LocationLookupEdit
        '
        Me.LocationLookupEdit.AutoHeight = False
        Me.LocationLookupEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.LocationLookupEdit.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LocationID", "LocationID", 70, DevExpress.Utils.FormatType.Numeric, "", False, DevExpress.Utils.HorzAlignment.Far), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Location", "Location", 46, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Near, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LocationAddressLine1", "LocationAddressLine1", 110, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Near), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LocationAddressLine2", "LocationAddressLine2", 110, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Near), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("PostcodeID", "PostcodeID", 61, DevExpress.Utils.FormatType.Numeric, "", False, DevExpress.Utils.HorzAlignment.Far), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LocationPhone", "LocationPhone", 76, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Near), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LocationEmail", "LocationEmail", 70, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Near), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LocationFax", "LocationFax", 64, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Near)})
        Me.LocationLookupEdit.DataSource = Me.LocationsBindingSource
        Me.LocationLookupEdit.DisplayMember = "Location"
        Me.LocationLookupEdit.Name = "LocationLookupEdit"
        Me.LocationLookupEdit.NullText = ""
        Me.LocationLookupEdit.ValueMember = "LocationID"
        '
        'colHealthFundGUID
        '
        Me.colHealthFundGUID.Caption = "Health Fund"
        Me.colHealthFundGUID.ColumnEdit = Me.ProviderLookupEdit
        Me.colHealthFundGUID.FieldName = "HealthFundGUID"
        Me.colHealthFundGUID.Name = "colHealthFundGUID"
        Me.colHealthFundGUID.Visible = True
        Me.colHealthFundGUID.VisibleIndex = 2
        '
        'ProviderLookupEdit
        '
        Me.ProviderLookupEdit.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.ProviderLookupEdit.AutoHeight = False
        Me.ProviderLookupEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ProviderLookupEdit.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("HealthFundGUID", "Health Fund ID", 91, DevExpress.Utils.FormatType.Numeric, "", False, DevExpress.Utils.HorzAlignment.Far), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("HealthFund", "Health Fund", 64, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Near)})
        Me.ProviderLookupEdit.DataSource = Me.HealthFundBindingSource
        Me.ProviderLookupEdit.DisplayMember = "HealthFund"
        Me.ProviderLookupEdit.Name = "ProviderLookupEdit"
        Me.ProviderLookupEdit.NullText = "<Select a Fund>"
        Me.ProviderLookupEdit.NullValuePrompt = "<Select a Fund>"
        Me.ProviderLookupEdit.NullValuePromptShowForEmptyValue = True
        Me.ProviderLookupEdit.ShowHeader = False
        Me.ProviderLookupEdit.ValueMember = "HealthFundGUID"
        '
        'HealthFundBindingSource
        '
        Me.HealthFundBindingSource.DataMember = "HealthFund"
        '
        'colProviderNumber
        '
        Me.colProviderNumber.Caption = "Provider Number"
        Me.colProviderNumber.FieldName = "ProviderNumber"
        Me.colProviderNumber.Name = "colProviderNumber"
        Me.colProviderNumber.Visible = True
        Me.colProviderNumber.VisibleIndex = 3
        '
        'tbpEmailSMS
        '
        Me.tbpEmailSMS.Controls.Add(Me.chkRemindersViaScheduler)
        Me.tbpEmailSMS.Controls.Add(Me.tbcReminders)
        Me.tbpEmailSMS.Controls.Add(Me.btnEmailReminder)
        Me.tbpEmailSMS.Controls.Add(Me.btnSMSReminder)
        Me.tbpEmailSMS.Controls.Add(Me.SMSWarningBalance)
        Me.tbpEmailSMS.Controls.Add(Me.lblSMSWarning)
        Me.tbpEmailSMS.Controls.Add(Me.btnCheckSMSBalance)
        Me.tbpEmailSMS.Controls.Add(Me.btnEmailTest)
        Me.tbpEmailSMS.Controls.Add(Me.btnSMSTest)
        Me.tbpEmailSMS.Name = "tbpEmailSMS"
        Me.tbpEmailSMS.Size = New System.Drawing.Size(531, 630)
        Me.tbpEmailSMS.Text = "Reminders"
        '
        'chkRemindersViaScheduler
        '
        Me.chkRemindersViaScheduler.Location = New System.Drawing.Point(8, 10)
        Me.chkRemindersViaScheduler.Name = "chkRemindersViaScheduler"
        Me.chkRemindersViaScheduler.Properties.Caption = "This Practice uses the vellaLix Scheduler to send reminders (Network Version Onl" & _
            "y - Admin only)"
        Me.chkRemindersViaScheduler.Size = New System.Drawing.Size(499, 19)
        Me.chkRemindersViaScheduler.TabIndex = 9
        '
        'tbcReminders
        '
        Me.tbcReminders.HeaderAutoFill = DevExpress.Utils.DefaultBoolean.[True]
        Me.tbcReminders.Location = New System.Drawing.Point(19, 43)
        Me.tbcReminders.Name = "tbcReminders"
        Me.tbcReminders.SelectedTabPage = Me.tbpSMSReminders
        Me.tbcReminders.Size = New System.Drawing.Size(477, 441)
        Me.tbcReminders.TabIndex = 8
        Me.tbcReminders.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tbpSMSReminders, Me.tbpEmailReminders})
        '
        'tbpSMSReminders
        '
        Me.tbpSMSReminders.Controls.Add(Me.SMSHeaderInfo)
        Me.tbpSMSReminders.Controls.Add(Me.grpSMSGlobal)
        Me.tbpSMSReminders.Controls.Add(Me.SMSHeaderTextEdit)
        Me.tbpSMSReminders.Controls.Add(Me.LabelControl20)
        Me.tbpSMSReminders.Controls.Add(Me.Label2)
        Me.tbpSMSReminders.Controls.Add(Me.txtCountryCode)
        Me.tbpSMSReminders.Name = "tbpSMSReminders"
        Me.tbpSMSReminders.Size = New System.Drawing.Size(475, 416)
        Me.tbpSMSReminders.Text = "SMS Reminders"
        '
        'SMSHeaderInfo
        '
        Me.SMSHeaderInfo.EditValue = Global.vellaLix.UI.My.Resources.Resources.info_16
        Me.SMSHeaderInfo.Location = New System.Drawing.Point(408, 7)
        Me.SMSHeaderInfo.Name = "SMSHeaderInfo"
        Me.SMSHeaderInfo.Size = New System.Drawing.Size(23, 20)
        ToolTipTitleItem1.Appearance.Image = Global.vellaLix.UI.My.Resources.Resources.info_16
        ToolTipTitleItem1.Appearance.Options.UseImage = True
        ToolTipTitleItem1.Image = Global.vellaLix.UI.My.Resources.Resources.info_16
        ToolTipTitleItem1.Text = "Sender ID or 'Reply to' Number"
        ToolTipItem1.LeftIndent = 6
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "Please note: 11 character limit - no spaces allowed." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "This is an SMS limitation."
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.SMSHeaderInfo.SuperTip = SuperToolTip1
        Me.SMSHeaderInfo.TabIndex = 11
        '
        'grpSMSGlobal
        '
        Me.grpSMSGlobal.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.grpSMSGlobal.AppearanceCaption.Options.UseFont = True
        Me.grpSMSGlobal.Controls.Add(Me.LabelControl7)
        Me.grpSMSGlobal.Controls.Add(Me.lnkReplyInformation)
        Me.grpSMSGlobal.Controls.Add(Me.lnkRequestRegistration)
        Me.grpSMSGlobal.Controls.Add(Me.rgrpSMSGlobalReplies)
        Me.grpSMSGlobal.Controls.Add(Me.SMSGlobalUsernameTextEdit)
        Me.grpSMSGlobal.Controls.Add(Me.SMSGlobalPasswordUnencryptedTextEdit)
        Me.grpSMSGlobal.Controls.Add(Me.Label10)
        Me.grpSMSGlobal.Controls.Add(Me.SMSGlobalUsernameUnEncryptedTextEdit)
        Me.grpSMSGlobal.Controls.Add(Me.SMSGlobalPasswordTextEdit)
        Me.grpSMSGlobal.Controls.Add(Me.Label17)
        Me.grpSMSGlobal.Location = New System.Drawing.Point(42, 75)
        Me.grpSMSGlobal.Name = "grpSMSGlobal"
        Me.grpSMSGlobal.Size = New System.Drawing.Size(390, 313)
        Me.grpSMSGlobal.TabIndex = 1
        Me.grpSMSGlobal.Text = "SMS Global"
        '
        'LabelControl7
        '
        Me.LabelControl7.AllowHtmlString = True
        Me.LabelControl7.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.LabelControl7.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl7.Location = New System.Drawing.Point(19, 91)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(356, 59)
        Me.LabelControl7.TabIndex = 21
        Me.LabelControl7.Text = resources.GetString("LabelControl7.Text")
        '
        'lnkReplyInformation
        '
        Me.lnkReplyInformation.EditValue = "More information about Reply options"
        Me.lnkReplyInformation.Location = New System.Drawing.Point(19, 280)
        Me.lnkReplyInformation.Name = "lnkReplyInformation"
        Me.lnkReplyInformation.Properties.Appearance.Options.UseTextOptions = True
        Me.lnkReplyInformation.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lnkReplyInformation.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.lnkReplyInformation.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lnkReplyInformation.Size = New System.Drawing.Size(356, 20)
        Me.lnkReplyInformation.TabIndex = 20
        '
        'lnkRequestRegistration
        '
        Me.lnkRequestRegistration.EditValue = "Register an account at SMS Global"
        Me.lnkRequestRegistration.Location = New System.Drawing.Point(19, 240)
        Me.lnkRequestRegistration.Name = "lnkRequestRegistration"
        Me.lnkRequestRegistration.Properties.Appearance.Options.UseTextOptions = True
        Me.lnkRequestRegistration.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lnkRequestRegistration.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.lnkRequestRegistration.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lnkRequestRegistration.Size = New System.Drawing.Size(356, 20)
        Me.lnkRequestRegistration.TabIndex = 20
        '
        'rgrpSMSGlobalReplies
        '
        Me.rgrpSMSGlobalReplies.Location = New System.Drawing.Point(19, 156)
        Me.rgrpSMSGlobalReplies.Name = "rgrpSMSGlobalReplies"
        Me.rgrpSMSGlobalReplies.Properties.Columns = 1
        Me.rgrpSMSGlobalReplies.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(0, "No SMS Replies accepted"), New DevExpress.XtraEditors.Controls.RadioGroupItem(1, "Send SMS Replies to Registered Email address"), New DevExpress.XtraEditors.Controls.RadioGroupItem(2, "Send SMS Replies to the Reply number listed above"), New DevExpress.XtraEditors.Controls.RadioGroupItem(3, "Replies to vellaLix (Network Version Only)")})
        Me.rgrpSMSGlobalReplies.Size = New System.Drawing.Size(356, 78)
        Me.rgrpSMSGlobalReplies.TabIndex = 19
        '
        'SMSGlobalUsernameTextEdit
        '
        Me.SMSGlobalUsernameTextEdit.Location = New System.Drawing.Point(356, 31)
        Me.SMSGlobalUsernameTextEdit.Name = "SMSGlobalUsernameTextEdit"
        Me.SMSGlobalUsernameTextEdit.Size = New System.Drawing.Size(19, 20)
        Me.SMSGlobalUsernameTextEdit.TabIndex = 14
        Me.SMSGlobalUsernameTextEdit.Visible = False
        '
        'SMSGlobalPasswordUnencryptedTextEdit
        '
        Me.SMSGlobalPasswordUnencryptedTextEdit.Location = New System.Drawing.Point(189, 57)
        Me.SMSGlobalPasswordUnencryptedTextEdit.Name = "SMSGlobalPasswordUnencryptedTextEdit"
        Me.SMSGlobalPasswordUnencryptedTextEdit.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.SMSGlobalPasswordUnencryptedTextEdit.Size = New System.Drawing.Size(161, 20)
        Me.SMSGlobalPasswordUnencryptedTextEdit.TabIndex = 12
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(21, 35)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(112, 13)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "SMS API Key Username"
        '
        'SMSGlobalUsernameUnEncryptedTextEdit
        '
        Me.SMSGlobalUsernameUnEncryptedTextEdit.Location = New System.Drawing.Point(189, 31)
        Me.SMSGlobalUsernameUnEncryptedTextEdit.Name = "SMSGlobalUsernameUnEncryptedTextEdit"
        Me.SMSGlobalUsernameUnEncryptedTextEdit.Size = New System.Drawing.Size(161, 20)
        Me.SMSGlobalUsernameUnEncryptedTextEdit.TabIndex = 11
        '
        'SMSGlobalPasswordTextEdit
        '
        Me.SMSGlobalPasswordTextEdit.Location = New System.Drawing.Point(356, 57)
        Me.SMSGlobalPasswordTextEdit.Name = "SMSGlobalPasswordTextEdit"
        Me.SMSGlobalPasswordTextEdit.Size = New System.Drawing.Size(19, 20)
        Me.SMSGlobalPasswordTextEdit.TabIndex = 16
        Me.SMSGlobalPasswordTextEdit.Visible = False
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(21, 61)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(110, 13)
        Me.Label17.TabIndex = 15
        Me.Label17.Text = "SMS API Key Password"
        '
        'SMSHeaderTextEdit
        '
        Me.SMSHeaderTextEdit.Location = New System.Drawing.Point(293, 7)
        Me.SMSHeaderTextEdit.Name = "SMSHeaderTextEdit"
        Me.SMSHeaderTextEdit.Properties.MaxLength = 11
        Me.SMSHeaderTextEdit.Size = New System.Drawing.Size(113, 20)
        Me.SMSHeaderTextEdit.TabIndex = 3
        Me.SMSHeaderTextEdit.ToolTip = "This text will appear as the header of each SMS Message sent. It can be up to 11 C" & _
            "haracters long. (No spaces allowed)"
        Me.SMSHeaderTextEdit.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        Me.SMSHeaderTextEdit.ToolTipTitle = "Sender ID or Reply to number"
        '
        'LabelControl20
        '
        Me.LabelControl20.Location = New System.Drawing.Point(23, 41)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(67, 13)
        Me.LabelControl20.TabIndex = 4
        Me.LabelControl20.Text = "Country Code"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(23, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(246, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Sender ID/Reply Number (Limit 11 char. No spaces)"
        '
        'txtCountryCode
        '
        Me.txtCountryCode.Location = New System.Drawing.Point(293, 38)
        Me.txtCountryCode.Name = "txtCountryCode"
        Me.txtCountryCode.Properties.Appearance.Options.UseTextOptions = True
        Me.txtCountryCode.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtCountryCode.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtCountryCode.Properties.Mask.EditMask = "n0"
        Me.txtCountryCode.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.txtCountryCode.Properties.MaxLength = 2
        Me.txtCountryCode.Properties.NullText = "61"
        Me.txtCountryCode.Size = New System.Drawing.Size(37, 20)
        Me.txtCountryCode.TabIndex = 11
        '
        'tbpEmailReminders
        '
        Me.tbpEmailReminders.Controls.Add(Me.GroupControl1)
        Me.tbpEmailReminders.Name = "tbpEmailReminders"
        Me.tbpEmailReminders.Size = New System.Drawing.Size(475, 416)
        Me.tbpEmailReminders.Text = "Email Reminders"
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.LabelControl1)
        Me.GroupControl1.Controls.Add(Me.txtSMTPTimeout)
        Me.GroupControl1.Controls.Add(Me.Label9)
        Me.GroupControl1.Controls.Add(Me.txtSMTPPort)
        Me.GroupControl1.Controls.Add(Me.chkUseSSL)
        Me.GroupControl1.Controls.Add(Me.Label1)
        Me.GroupControl1.Controls.Add(Me.SendFromEmailAddressTextEdit)
        Me.GroupControl1.Controls.Add(Me.txtSMTPUsername)
        Me.GroupControl1.Controls.Add(Me.txtSMTPServer)
        Me.GroupControl1.Controls.Add(Me.Label5)
        Me.GroupControl1.Controls.Add(Me.txtSMTPPassword)
        Me.GroupControl1.Controls.Add(Me.Label4)
        Me.GroupControl1.Controls.Add(Me.Label3)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(475, 416)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Email Reminders"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(15, 165)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(98, 13)
        Me.LabelControl1.TabIndex = 8
        Me.LabelControl1.Text = "SMTP Timeout (sec.)"
        '
        'txtSMTPTimeout
        '
        Me.txtSMTPTimeout.EditValue = New Decimal(New Integer() {10, 0, 0, 0})
        Me.txtSMTPTimeout.Location = New System.Drawing.Point(132, 162)
        Me.txtSMTPTimeout.Name = "txtSMTPTimeout"
        Me.txtSMTPTimeout.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtSMTPTimeout.Properties.IsFloatValue = False
        Me.txtSMTPTimeout.Properties.Mask.EditMask = "N00"
        Me.txtSMTPTimeout.Properties.MaxValue = New Decimal(New Integer() {900, 0, 0, 0})
        Me.txtSMTPTimeout.Properties.MinValue = New Decimal(New Integer() {10, 0, 0, 0})
        Me.txtSMTPTimeout.Size = New System.Drawing.Size(58, 20)
        ToolTipTitleItem3.Text = "SMTP Timeout"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "The duration (in seconds) that vellaLix will attempt to send an email before re" & _
            "turning a timeout error"
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "Minimum = 10 seconds, Maximum = 900 seconds"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.txtSMTPTimeout.SuperTip = SuperToolTip2
        Me.txtSMTPTimeout.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(15, 138)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(49, 13)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "SMTP Port"
        '
        'txtSMTPPort
        '
        Me.txtSMTPPort.EditValue = New Decimal(New Integer() {25, 0, 0, 0})
        Me.txtSMTPPort.Location = New System.Drawing.Point(132, 135)
        Me.txtSMTPPort.Name = "txtSMTPPort"
        Me.txtSMTPPort.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtSMTPPort.Properties.IsFloatValue = False
        Me.txtSMTPPort.Properties.Mask.EditMask = "N00"
        Me.txtSMTPPort.Size = New System.Drawing.Size(58, 20)
        Me.txtSMTPPort.TabIndex = 5
        '
        'chkUseSSL
        '
        Me.chkUseSSL.Location = New System.Drawing.Point(199, 135)
        Me.chkUseSSL.Name = "chkUseSSL"
        Me.chkUseSSL.Properties.Caption = "Use Secure Channel (SSL or TLS)"
        Me.chkUseSSL.Size = New System.Drawing.Size(179, 19)
        Me.chkUseSSL.TabIndex = 4
        Me.chkUseSSL.ToolTip = "Only check this if your SMTP provider requires you to use SSL/TLS"
        Me.chkUseSSL.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(15, 111)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(166, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Send From/Reply To Email Address"
        '
        'SendFromEmailAddressTextEdit
        '
        Me.SendFromEmailAddressTextEdit.Location = New System.Drawing.Point(199, 108)
        Me.SendFromEmailAddressTextEdit.Name = "SendFromEmailAddressTextEdit"
        Me.SendFromEmailAddressTextEdit.Size = New System.Drawing.Size(179, 20)
        Me.SendFromEmailAddressTextEdit.TabIndex = 3
        Me.SendFromEmailAddressTextEdit.ToolTip = "This address will appear in the 'From' line of each outgoing email reminder."
        Me.SendFromEmailAddressTextEdit.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        Me.SendFromEmailAddressTextEdit.ToolTipTitle = "Send From Address"
        '
        'txtSMTPUsername
        '
        Me.txtSMTPUsername.Location = New System.Drawing.Point(199, 56)
        Me.txtSMTPUsername.Name = "txtSMTPUsername"
        Me.txtSMTPUsername.Size = New System.Drawing.Size(179, 20)
        Me.txtSMTPUsername.TabIndex = 1
        Me.txtSMTPUsername.ToolTip = "*Not usually required - only required if your email client (eg Outlook) requires " & _
            "a Username to send email."
        Me.txtSMTPUsername.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        Me.txtSMTPUsername.ToolTipTitle = "SMTP Username"
        '
        'txtSMTPServer
        '
        Me.txtSMTPServer.Location = New System.Drawing.Point(199, 30)
        Me.txtSMTPServer.Name = "txtSMTPServer"
        Me.txtSMTPServer.Size = New System.Drawing.Size(179, 20)
        Me.txtSMTPServer.TabIndex = 0
        Me.txtSMTPServer.ToolTip = "Mail Server that your emails are sent from. Also known as SMTP Server"
        Me.txtSMTPServer.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        Me.txtSMTPServer.ToolTipTitle = "Outgoing Mail Server"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(15, 85)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(149, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Outgoing Mail Server Password"
        '
        'txtSMTPPassword
        '
        Me.txtSMTPPassword.Location = New System.Drawing.Point(199, 82)
        Me.txtSMTPPassword.Name = "txtSMTPPassword"
        Me.txtSMTPPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSMTPPassword.Size = New System.Drawing.Size(179, 20)
        Me.txtSMTPPassword.TabIndex = 2
        Me.txtSMTPPassword.ToolTip = "*Not usually required - only required if your email client (eg Outlook) requires " & _
            "a password to send email"
        Me.txtSMTPPassword.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        Me.txtSMTPPassword.ToolTipTitle = "SMTP Password"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(15, 59)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(151, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Outgoing Mail Server Username"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(15, 33)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Outgoing Mail Server"
        '
        'btnEmailReminder
        '
        Me.btnEmailReminder.Location = New System.Drawing.Point(299, 504)
        Me.btnEmailReminder.Name = "btnEmailReminder"
        Me.btnEmailReminder.Size = New System.Drawing.Size(191, 23)
        Me.btnEmailReminder.TabIndex = 2
        Me.btnEmailReminder.Text = "Edit Email Reminder Template"
        '
        'btnSMSReminder
        '
        Me.btnSMSReminder.Location = New System.Drawing.Point(20, 504)
        Me.btnSMSReminder.Name = "btnSMSReminder"
        Me.btnSMSReminder.Size = New System.Drawing.Size(181, 23)
        Me.btnSMSReminder.TabIndex = 1
        Me.btnSMSReminder.Text = "Edit SMS Reminder Template"
        '
        'SMSWarningBalance
        '
        Me.SMSWarningBalance.EditValue = 10
        Me.SMSWarningBalance.Location = New System.Drawing.Point(442, 565)
        Me.SMSWarningBalance.Name = "SMSWarningBalance"
        Me.SMSWarningBalance.Properties.Appearance.Options.UseTextOptions = True
        Me.SMSWarningBalance.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.SMSWarningBalance.Properties.DisplayFormat.FormatString = "N00"
        Me.SMSWarningBalance.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.SMSWarningBalance.Properties.EditFormat.FormatString = "N00"
        Me.SMSWarningBalance.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.SMSWarningBalance.Size = New System.Drawing.Size(43, 20)
        Me.SMSWarningBalance.TabIndex = 6
        '
        'lblSMSWarning
        '
        Me.lblSMSWarning.Location = New System.Drawing.Point(299, 568)
        Me.lblSMSWarning.Name = "lblSMSWarning"
        Me.lblSMSWarning.Size = New System.Drawing.Size(113, 13)
        Me.lblSMSWarning.TabIndex = 7
        Me.lblSMSWarning.Text = "SMS Warning Threshold"
        '
        'btnCheckSMSBalance
        '
        Me.btnCheckSMSBalance.Location = New System.Drawing.Point(20, 562)
        Me.btnCheckSMSBalance.Name = "btnCheckSMSBalance"
        Me.btnCheckSMSBalance.Size = New System.Drawing.Size(181, 23)
        Me.btnCheckSMSBalance.TabIndex = 5
        Me.btnCheckSMSBalance.Text = "Check SMS Balance"
        '
        'btnEmailTest
        '
        Me.btnEmailTest.Location = New System.Drawing.Point(299, 533)
        Me.btnEmailTest.Name = "btnEmailTest"
        Me.btnEmailTest.Size = New System.Drawing.Size(191, 23)
        Me.btnEmailTest.TabIndex = 4
        Me.btnEmailTest.Text = "Test Email"
        '
        'btnSMSTest
        '
        Me.btnSMSTest.Location = New System.Drawing.Point(20, 533)
        Me.btnSMSTest.Name = "btnSMSTest"
        Me.btnSMSTest.Size = New System.Drawing.Size(181, 23)
        Me.btnSMSTest.TabIndex = 3
        Me.btnSMSTest.Text = "Test SMS"
        '
        'tbpSecureMessaging
        '
        Me.tbpSecureMessaging.Name = "tbpSecureMessaging"
        Me.tbpSecureMessaging.Size = New System.Drawing.Size(531, 630)
        Me.tbpSecureMessaging.Text = "Secure Messaging"
        '
        'tbpUserAdmin
        '
        Me.tbpUserAdmin.Name = "tbpUserAdmin"
        Me.tbpUserAdmin.Size = New System.Drawing.Size(531, 630)
        Me.tbpUserAdmin.Text = "User Administration"
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(0, 0)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(75, 14)
        Me.LabelControl11.TabIndex = 0
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Image = Global.vellaLix.UI.My.Resources.Resources.cancel_16
        Me.btnCancel.Location = New System.Drawing.Point(480, 677)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(104, 22)
        Me.btnCancel.StyleController = Me.LayoutControl1
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "&Cancel"
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.tbcOptions)
        Me.LayoutControl1.Controls.Add(Me.btnApply)
        Me.LayoutControl1.Controls.Add(Me.btnOK)
        Me.LayoutControl1.Controls.Add(Me.btnCancel)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(684, 701)
        Me.LayoutControl1.TabIndex = 3
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'btnApply
        '
        Me.btnApply.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnApply.Location = New System.Drawing.Point(588, 677)
        Me.btnApply.Name = "btnApply"
    End Sub

End Class
