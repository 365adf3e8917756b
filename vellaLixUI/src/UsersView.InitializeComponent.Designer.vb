Partial Class UsersView
  Inherits DevExpress.XtraEditors.XtraUserControl

  'Required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UsersView))
    Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
    Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
    Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
    Me.UserTitleGUIDLookUpEdit = New DevExpress.XtraEditors.LookUpEdit
    Me.UsersBindingSource = New System.Windows.Forms.BindingSource(Me.components)
    Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
    Me.txtiCalFile = New DevExpress.XtraEditors.TextEdit
    Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
    Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
    Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
    Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
    Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
    Me.UserArgusPasswordTextEdit = New DevExpress.XtraEditors.TextEdit
    Me.ReferralNetPasswordTextEdit = New DevExpress.XtraEditors.TextEdit
    Me.txtCalURL = New System.Windows.Forms.TextBox
    Me.chkIncReferralQty = New DevExpress.XtraEditors.CheckEdit
    Me.chkIncConsultType = New DevExpress.XtraEditors.CheckEdit
    Me.chkIncEmail = New DevExpress.XtraEditors.CheckEdit
    Me.chkIncApptNotes = New DevExpress.XtraEditors.CheckEdit
    Me.chkIncPhone = New DevExpress.XtraEditors.CheckEdit
    Me.txtDaysFwd = New DevExpress.XtraEditors.SpinEdit
    Me.txtDaysBack = New DevExpress.XtraEditors.SpinEdit
    Me.btnCheckCalendarID = New DevExpress.XtraEditors.SimpleButton
    Me.btnTestConnection = New DevExpress.XtraEditors.SimpleButton
    Me.lnkGoogle = New DevExpress.XtraEditors.HyperLinkEdit
    Me.txtP = New System.Windows.Forms.MaskedTextBox
    Me.btnGetAccessCode = New DevExpress.XtraEditors.SimpleButton
    Me.txtU = New System.Windows.Forms.TextBox
    Me.chkEnableGCalSync = New DevExpress.XtraEditors.CheckEdit
    Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
    Me.ceSendDailyTaskList = New DevExpress.XtraEditors.CheckEdit
    Me.ceReceiveAppointmentChanges = New DevExpress.XtraEditors.CheckEdit
    Me.MedicalObjectsIDTextEdit = New DevExpress.XtraEditors.TextEdit
    Me.grdPermissions = New DevExpress.XtraGrid.GridControl
    Me.xpcUserPermissions = New DevExpress.Xpo.XPCollection(Me.components)
    Me.gvPermissions = New DevExpress.XtraGrid.Views.Grid.GridView
    Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn
    Me.colUserID = New DevExpress.XtraGrid.Columns.GridColumn
    Me.colID = New DevExpress.XtraGrid.Columns.GridColumn
    Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn
    Me.ddPermission = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Me.xpcPermissions = New DevExpress.Xpo.XPCollection(Me.components)
    Me.colPermissionID = New DevExpress.XtraGrid.Columns.GridColumn
    Me.colPermitted = New DevExpress.XtraGrid.Columns.GridColumn
    Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView
    Me.ddTemplatesEmail = New DevExpress.XtraEditors.LookUpEdit
    Me.ddTemplatesSMS = New DevExpress.XtraEditors.LookUpEdit
    Me.MustChangePasswordAtLoginCheckEdit = New DevExpress.XtraEditors.CheckEdit
    Me.txtUserBankBranch = New DevExpress.XtraEditors.TextEdit
    Me.UserEmailAddressTextEdit = New DevExpress.XtraEditors.TextEdit
    Me.txtUserAccountName = New DevExpress.XtraEditors.TextEdit
    Me.chkUseBusinessBankingInfo = New DevExpress.XtraEditors.CheckEdit
    Me.txtUserAccountNumber = New DevExpress.XtraEditors.TextEdit
    Me.UsersDataNavigator = New DevExpress.XtraEditors.DataNavigator
    Me.PasswordEncryptedTextEdit = New DevExpress.XtraEditors.TextEdit
    Me.ConfirmPasswordTextEdit = New DevExpress.XtraEditors.TextEdit
    Me.txtUserBSB = New DevExpress.XtraEditors.TextEdit
    Me.UserPasswordTextEdit = New DevExpress.XtraEditors.TextEdit
    Me.txtUserABN = New DevExpress.XtraEditors.TextEdit
    Me.chkUseBusinessABN = New DevExpress.XtraEditors.CheckEdit
    Me.AccessLevelIDLookUpEdit = New DevExpress.XtraEditors.LookUpEdit
    Me.chkEnabled = New DevExpress.XtraEditors.CheckEdit
    Me.UserLastNameTextEdit = New DevExpress.XtraEditors.TextEdit
    Me.UserFirstnameTextEdit = New DevExpress.XtraEditors.TextEdit
    Me.txtWindowsUsername = New DevExpress.XtraEditors.TextEdit
    Me.ArgusEmailAddressTextBox = New DevExpress.XtraEditors.TextEdit
    Me.DateOfBirthDateEdit = New DevExpress.XtraEditors.DateEdit
    Me.PractitionerQualifications2TextEdit = New DevExpress.XtraEditors.TextEdit
    Me.chkIsAdmin = New DevExpress.XtraEditors.CheckEdit
    Me.ReferralNetIDTextBox = New DevExpress.XtraEditors.TextEdit
    Me.UserIDTextEdit = New DevExpress.XtraEditors.TextEdit
    Me.PractitionerQualifications1TextEdit = New DevExpress.XtraEditors.TextEdit
    Me.LayoutControlItem34 = New DevExpress.XtraLayout.LayoutControlItem
    Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem
    Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem
    Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem
    Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
    Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
    Me.lciDataNavigator = New DevExpress.XtraLayout.LayoutControlItem
    Me.TabbedControlGroup1 = New DevExpress.XtraLayout.TabbedControlGroup
    Me.lgrpUserDetails = New DevExpress.XtraLayout.LayoutControlGroup
    Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
    Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
    Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
    Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
    Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
    Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
    Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
    Me.LayoutControlItem22 = New DevExpress.XtraLayout.LayoutControlItem
    Me.LayoutControlItem25 = New DevExpress.XtraLayout.LayoutControlItem
    Me.LayoutControlItem24 = New DevExpress.XtraLayout.LayoutControlItem
    Me.LayoutControlItem27 = New DevExpress.XtraLayout.LayoutControlItem
    Me.LayoutControlItem42 = New DevExpress.XtraLayout.LayoutControlItem
    Me.LayoutControlItem43 = New DevExpress.XtraLayout.LayoutControlItem
    Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem
    Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem
    Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem
    Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem
    Me.LayoutControlItem26 = New DevExpress.XtraLayout.LayoutControlItem
    Me.lgrpPermissions = New DevExpress.XtraLayout.LayoutControlGroup
    Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
    Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem
    Me.LayoutControlItem35 = New DevExpress.XtraLayout.LayoutControlItem
    Me.LayoutControlItem28 = New DevExpress.XtraLayout.LayoutControlItem
    Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
    Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem
    Me.lgrpBanking = New DevExpress.XtraLayout.LayoutControlGroup
    Me.LayoutControlItem37 = New DevExpress.XtraLayout.LayoutControlItem
    Me.LayoutControlItem36 = New DevExpress.XtraLayout.LayoutControlItem
    Me.LayoutControlItem40 = New DevExpress.XtraLayout.LayoutControlItem
    Me.lgrpUserBankingDetails = New DevExpress.XtraLayout.LayoutControlGroup
    Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem
    Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem
    Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem
    Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem
    Me.lgrpGoogleCal = New DevExpress.XtraLayout.LayoutControlGroup
    Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem
    Me.LayoutControlItem29 = New DevExpress.XtraLayout.LayoutControlItem
    Me.grpGoogleCalSync = New DevExpress.XtraLayout.LayoutControlGroup
    Me.LayoutControlItem30 = New DevExpress.XtraLayout.LayoutControlItem
    Me.LayoutControlItem31 = New DevExpress.XtraLayout.LayoutControlItem
    Me.LayoutControlItem32 = New DevExpress.XtraLayout.LayoutControlItem
    Me.LayoutControlItem33 = New DevExpress.XtraLayout.LayoutControlItem
    Me.LayoutControlItem38 = New DevExpress.XtraLayout.LayoutControlItem
    Me.LayoutControlItem39 = New DevExpress.XtraLayout.LayoutControlItem
    Me.LayoutControlItem41 = New DevExpress.XtraLayout.LayoutControlItem
    Me.LayoutControlItem44 = New DevExpress.XtraLayout.LayoutControlItem
    Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup
    Me.LayoutControlItem45 = New DevExpress.XtraLayout.LayoutControlItem
    Me.LayoutControlItem46 = New DevExpress.XtraLayout.LayoutControlItem
    Me.LayoutControlItem47 = New DevExpress.XtraLayout.LayoutControlItem
    Me.LayoutControlItem48 = New DevExpress.XtraLayout.LayoutControlItem
    Me.LayoutControlItem49 = New DevExpress.XtraLayout.LayoutControlItem
    Me.LayoutControlItem50 = New DevExpress.XtraLayout.LayoutControlItem
    Me.DxErrorProvider1 = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
    CType(Me.UserTitleGUIDLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.UsersBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.LayoutControl1.SuspendLayout()
    CType(Me.txtiCalFile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.UserArgusPasswordTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ReferralNetPasswordTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.chkIncReferralQty.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.chkIncConsultType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.chkIncEmail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.chkIncApptNotes.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.chkIncPhone.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtDaysFwd.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtDaysBack.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.lnkGoogle.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.chkEnableGCalSync.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ceSendDailyTaskList.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ceReceiveAppointmentChanges.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.MedicalObjectsIDTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.grdPermissions, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.xpcUserPermissions, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.gvPermissions, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ddPermission, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.xpcPermissions, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ddTemplatesEmail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ddTemplatesSMS.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.MustChangePasswordAtLoginCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtUserBankBranch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.UserEmailAddressTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtUserAccountName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.chkUseBusinessBankingInfo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtUserAccountNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.PasswordEncryptedTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ConfirmPasswordTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtUserBSB.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.UserPasswordTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtUserABN.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.chkUseBusinessABN.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.AccessLevelIDLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.chkEnabled.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.UserLastNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.UserFirstnameTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtWindowsUsername.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ArgusEmailAddressTextBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.DateOfBirthDateEdit.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.DateOfBirthDateEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.PractitionerQualifications2TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.chkIsAdmin.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ReferralNetIDTextBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.UserIDTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.PractitionerQualifications1TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem34, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.lciDataNavigator, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.lgrpUserDetails, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem42, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem43, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.lgrpPermissions, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem35, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem28, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.lgrpBanking, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem37, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem36, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem40, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.lgrpUserBankingDetails, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.lgrpGoogleCal, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem29, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.grpGoogleCalSync, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem30, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem31, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem32, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem33, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem38, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem39, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem41, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem44, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem45, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem46, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem47, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem48, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem49, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem50, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.DxErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'UserTitleGUIDLookUpEdit
    '
    Me.UserTitleGUIDLookUpEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.UsersBindingSource, "UserTitleGUID", True))
    Me.UserTitleGUIDLookUpEdit.Location = New System.Drawing.Point(200, 68)
    Me.UserTitleGUIDLookUpEdit.Name = "UserTitleGUIDLookUpEdit"
    Me.UserTitleGUIDLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
    Me.UserTitleGUIDLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("TitleGUID", "", 20, DevExpress.Utils.FormatType.Numeric, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Title", "", 20, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.Ascending)})
    Me.UserTitleGUIDLookUpEdit.Properties.DisplayMember = "Title"
    Me.UserTitleGUIDLookUpEdit.Properties.NullText = ""
    Me.UserTitleGUIDLookUpEdit.Properties.ShowHeader = False
    Me.UserTitleGUIDLookUpEdit.Properties.ValueMember = "TitleGUID"
    Me.UserTitleGUIDLookUpEdit.Size = New System.Drawing.Size(220, 20)
    Me.UserTitleGUIDLookUpEdit.StyleController = Me.LayoutControl1
    Me.UserTitleGUIDLookUpEdit.TabIndex = 0
    '
    'UsersBindingSource
    '
    Me.UsersBindingSource.DataSource = GetType(Data.Users)
    '
    'LayoutControl1
    '
    Me.LayoutControl1.AllowCustomizationMenu = False
    Me.LayoutControl1.Controls.Add(Me.txtiCalFile)
    Me.LayoutControl1.Controls.Add(Me.UserArgusPasswordTextEdit)
    Me.LayoutControl1.Controls.Add(Me.ReferralNetPasswordTextEdit)
    Me.LayoutControl1.Controls.Add(Me.txtCalURL)
    Me.LayoutControl1.Controls.Add(Me.chkIncReferralQty)
    Me.LayoutControl1.Controls.Add(Me.chkIncConsultType)
    Me.LayoutControl1.Controls.Add(Me.chkIncEmail)
    Me.LayoutControl1.Controls.Add(Me.chkIncApptNotes)
    Me.LayoutControl1.Controls.Add(Me.chkIncPhone)
    Me.LayoutControl1.Controls.Add(Me.txtDaysFwd)
    Me.LayoutControl1.Controls.Add(Me.txtDaysBack)
    Me.LayoutControl1.Controls.Add(Me.btnCheckCalendarID)
    Me.LayoutControl1.Controls.Add(Me.btnTestConnection)
    Me.LayoutControl1.Controls.Add(Me.lnkGoogle)
    Me.LayoutControl1.Controls.Add(Me.txtP)
    Me.LayoutControl1.Controls.Add(Me.btnGetAccessCode)
    Me.LayoutControl1.Controls.Add(Me.txtU)
    Me.LayoutControl1.Controls.Add(Me.chkEnableGCalSync)
    Me.LayoutControl1.Controls.Add(Me.LabelControl1)
    Me.LayoutControl1.Controls.Add(Me.ceSendDailyTaskList)
    Me.LayoutControl1.Controls.Add(Me.ceReceiveAppointmentChanges)
    Me.LayoutControl1.Controls.Add(Me.MedicalObjectsIDTextEdit)
    Me.LayoutControl1.Controls.Add(Me.grdPermissions)
    Me.LayoutControl1.Controls.Add(Me.ddTemplatesEmail)
    Me.LayoutControl1.Controls.Add(Me.ddTemplatesSMS)
    Me.LayoutControl1.Controls.Add(Me.MustChangePasswordAtLoginCheckEdit)
    Me.LayoutControl1.Controls.Add(Me.txtUserBankBranch)
    Me.LayoutControl1.Controls.Add(Me.UserEmailAddressTextEdit)
    Me.LayoutControl1.Controls.Add(Me.txtUserAccountName)
    Me.LayoutControl1.Controls.Add(Me.chkUseBusinessBankingInfo)
    Me.LayoutControl1.Controls.Add(Me.txtUserAccountNumber)
    Me.LayoutControl1.Controls.Add(Me.UsersDataNavigator)
    Me.LayoutControl1.Controls.Add(Me.PasswordEncryptedTextEdit)
    Me.LayoutControl1.Controls.Add(Me.ConfirmPasswordTextEdit)
    Me.LayoutControl1.Controls.Add(Me.txtUserBSB)
    Me.LayoutControl1.Controls.Add(Me.UserPasswordTextEdit)
    Me.LayoutControl1.Controls.Add(Me.txtUserABN)
    Me.LayoutControl1.Controls.Add(Me.chkUseBusinessABN)
    Me.LayoutControl1.Controls.Add(Me.AccessLevelIDLookUpEdit)
    Me.LayoutControl1.Controls.Add(Me.chkEnabled)
    Me.LayoutControl1.Controls.Add(Me.UserLastNameTextEdit)
    Me.LayoutControl1.Controls.Add(Me.UserFirstnameTextEdit)
    Me.LayoutControl1.Controls.Add(Me.txtWindowsUsername)
    Me.LayoutControl1.Controls.Add(Me.ArgusEmailAddressTextBox)
    Me.LayoutControl1.Controls.Add(Me.DateOfBirthDateEdit)
    Me.LayoutControl1.Controls.Add(Me.PractitionerQualifications2TextEdit)
    Me.LayoutControl1.Controls.Add(Me.chkIsAdmin)
    Me.LayoutControl1.Controls.Add(Me.UserTitleGUIDLookUpEdit)
    Me.LayoutControl1.Controls.Add(Me.ReferralNetIDTextBox)
    Me.LayoutControl1.Controls.Add(Me.UserIDTextEdit)
    Me.LayoutControl1.Controls.Add(Me.PractitionerQualifications1TextEdit)
    Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.LayoutControl1.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem34, Me.LayoutControlItem18, Me.LayoutControlItem19, Me.LayoutControlItem17, Me.LayoutControlItem8})
    Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
    Me.LayoutControl1.Name = "LayoutControl1"
    Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(645, 320, 250, 350)
    Me.LayoutControl1.Root = Me.LayoutControlGroup1
    Me.LayoutControl1.Size = New System.Drawing.Size(439, 567)
    Me.LayoutControl1.TabIndex = 58
    Me.LayoutControl1.Text = "LayoutControl1"
    '
    'txtiCalFile
    '
    Me.txtiCalFile.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.UsersBindingSource, "iCalID", True))
    Me.txtiCalFile.Location = New System.Drawing.Point(24, 429)
    Me.txtiCalFile.MenuManager = Me.BarManager1
    Me.txtiCalFile.Name = "txtiCalFile"
    Me.txtiCalFile.Size = New System.Drawing.Size(366, 20)
    Me.txtiCalFile.StyleController = Me.LayoutControl1
    Me.txtiCalFile.TabIndex = 64
    '
    'BarManager1
    '
    Me.BarManager1.DockControls.Add(Me.barDockControlTop)
    Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
    Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
    Me.BarManager1.DockControls.Add(Me.barDockControlRight)
    Me.BarManager1.Form = Me
    Me.BarManager1.MaxItemId = 0
    '
    'barDockControlTop
    '
    Me.barDockControlTop.CausesValidation = False
    Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
    Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
    Me.barDockControlTop.Size = New System.Drawing.Size(439, 0)
    '
    'barDockControlBottom
    '
    Me.barDockControlBottom.CausesValidation = False
    Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.barDockControlBottom.Location = New System.Drawing.Point(0, 567)
    Me.barDockControlBottom.Size = New System.Drawing.Size(439, 0)
    '
    'barDockControlLeft
    '
    Me.barDockControlLeft.CausesValidation = False
    Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
    Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
    Me.barDockControlLeft.Size = New System.Drawing.Size(0, 567)
    '
    'barDockControlRight
    '
    Me.barDockControlRight.CausesValidation = False
    Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
    Me.barDockControlRight.Location = New System.Drawing.Point(439, 0)
    Me.barDockControlRight.Size = New System.Drawing.Size(0, 567)
    '
    'UserArgusPasswordTextEdit
    '
    Me.UserArgusPasswordTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.UsersBindingSource, "UserArgusPassword", True))
    Me.UserArgusPasswordTextEdit.Location = New System.Drawing.Point(191, 448)
    Me.UserArgusPasswordTextEdit.MenuManager = Me.BarManager1
    Me.UserArgusPasswordTextEdit.Name = "UserArgusPasswordTextEdit"
    Me.UserArgusPasswordTextEdit.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
    Me.UserArgusPasswordTextEdit.Size = New System.Drawing.Size(213, 20)
    Me.UserArgusPasswordTextEdit.StyleController = Me.LayoutControl1
    Me.UserArgusPasswordTextEdit.TabIndex = 66
    '
    'ReferralNetPasswordTextEdit
    '
    Me.ReferralNetPasswordTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.UsersBindingSource, "UserReferralNetAccountPassword", True))
    Me.ReferralNetPasswordTextEdit.Location = New System.Drawing.Point(191, 388)
    Me.ReferralNetPasswordTextEdit.MenuManager = Me.BarManager1
    Me.ReferralNetPasswordTextEdit.Name = "ReferralNetPasswordTextEdit"
    Me.ReferralNetPasswordTextEdit.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
    Me.ReferralNetPasswordTextEdit.Size = New System.Drawing.Size(213, 20)
    Me.ReferralNetPasswordTextEdit.StyleController = Me.LayoutControl1
    Me.ReferralNetPasswordTextEdit.TabIndex = 65
    '
    'txtCalURL
    '
    Me.txtCalURL.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.UsersBindingSource, "GCalId", True))
    Me.txtCalURL.Location = New System.Drawing.Point(26, 290)
    Me.txtCalURL.Name = "txtCalURL"
    Me.txtCalURL.Size = New System.Drawing.Size(387, 20)
    Me.txtCalURL.TabIndex = 63
    '
    'chkIncReferralQty
    '
    Me.chkIncReferralQty.Location = New System.Drawing.Point(33, 486)
    Me.chkIncReferralQty.Name = "chkIncReferralQty"
    Me.chkIncReferralQty.Properties.Caption = "Referral Appointment Qty"
    Me.chkIncReferralQty.Properties.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
    Me.chkIncReferralQty.Properties.ValueGrayed = False
    Me.chkIncReferralQty.Size = New System.Drawing.Size(373, 19)
    Me.chkIncReferralQty.StyleController = Me.LayoutControl1
    Me.chkIncReferralQty.TabIndex = 77
    '
    'chkIncConsultType
    '
    Me.chkIncConsultType.Location = New System.Drawing.Point(217, 463)
    Me.chkIncConsultType.Name = "chkIncConsultType"
    Me.chkIncConsultType.Properties.Caption = "Consultation Type"
    Me.chkIncConsultType.Properties.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
    Me.chkIncConsultType.Properties.ValueGrayed = False
    Me.chkIncConsultType.Size = New System.Drawing.Size(189, 19)
    Me.chkIncConsultType.StyleController = Me.LayoutControl1
    Me.chkIncConsultType.TabIndex = 76
    '
    'chkIncEmail
    '
    Me.chkIncEmail.Location = New System.Drawing.Point(33, 463)
    Me.chkIncEmail.Name = "chkIncEmail"
    Me.chkIncEmail.Properties.Caption = "Email Address"
    Me.chkIncEmail.Properties.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
    Me.chkIncEmail.Properties.ValueGrayed = False
    Me.chkIncEmail.Size = New System.Drawing.Size(180, 19)
    Me.chkIncEmail.StyleController = Me.LayoutControl1
    Me.chkIncEmail.TabIndex = 75
    '
    'chkIncApptNotes
    '
    Me.chkIncApptNotes.Location = New System.Drawing.Point(217, 440)
    Me.chkIncApptNotes.Name = "chkIncApptNotes"
    Me.chkIncApptNotes.Properties.Caption = "Appointment Notes"
    Me.chkIncApptNotes.Properties.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
    Me.chkIncApptNotes.Properties.ValueGrayed = False
    Me.chkIncApptNotes.Size = New System.Drawing.Size(189, 19)
    Me.chkIncApptNotes.StyleController = Me.LayoutControl1
    Me.chkIncApptNotes.TabIndex = 74
    '
    'chkIncPhone
    '
    Me.chkIncPhone.Location = New System.Drawing.Point(33, 440)
    Me.chkIncPhone.Name = "chkIncPhone"
    Me.chkIncPhone.Properties.Caption = "Phone Numbers"
    Me.chkIncPhone.Properties.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
    Me.chkIncPhone.Properties.ValueGrayed = False
    Me.chkIncPhone.Size = New System.Drawing.Size(180, 19)
    Me.chkIncPhone.StyleController = Me.LayoutControl1
    Me.chkIncPhone.TabIndex = 73
    '
    'txtDaysFwd
    '
    Me.txtDaysFwd.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.UsersBindingSource, "GSyncDaysFwd", True))
    Me.txtDaysFwd.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
    Me.txtDaysFwd.Location = New System.Drawing.Point(357, 390)
    Me.txtDaysFwd.Name = "txtDaysFwd"
    Me.txtDaysFwd.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
    Me.txtDaysFwd.Properties.IsFloatValue = False
    Me.txtDaysFwd.Properties.Mask.EditMask = "n0"
    Me.txtDaysFwd.Properties.MaxValue = New Decimal(New Integer() {180, 0, 0, 0})
    Me.txtDaysFwd.Size = New System.Drawing.Size(56, 20)
    Me.txtDaysFwd.StyleController = Me.LayoutControl1
    Me.txtDaysFwd.TabIndex = 70
    '
    'txtDaysBack
    '
    Me.txtDaysBack.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.UsersBindingSource, "GSyncDaysPrev", True))
    Me.txtDaysBack.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
    Me.txtDaysBack.Location = New System.Drawing.Point(156, 390)
    Me.txtDaysBack.Name = "txtDaysBack"
    Me.txtDaysBack.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
    Me.txtDaysBack.Properties.IsFloatValue = False
    Me.txtDaysBack.Properties.Mask.EditMask = "n0"
    Me.txtDaysBack.Properties.MaxValue = New Decimal(New Integer() {30, 0, 0, 0})
    Me.txtDaysBack.Size = New System.Drawing.Size(55, 20)
    Me.txtDaysBack.StyleController = Me.LayoutControl1
    Me.txtDaysBack.TabIndex = 69
    '
    'btnCheckCalendarID
    '
    Me.btnCheckCalendarID.Location = New System.Drawing.Point(26, 364)
    Me.btnCheckCalendarID.Name = "btnCheckCalendarID"
    Me.btnCheckCalendarID.Size = New System.Drawing.Size(387, 22)
    Me.btnCheckCalendarID.StyleController = Me.LayoutControl1
    Me.btnCheckCalendarID.TabIndex = 72
    Me.btnCheckCalendarID.Text = "6 - Check Calendar is accessible"
    '
    'btnTestConnection
    '
    Me.btnTestConnection.Location = New System.Drawing.Point(26, 338)
    Me.btnTestConnection.Name = "btnTestConnection"
    Me.btnTestConnection.Size = New System.Drawing.Size(387, 22)
    Me.btnTestConnection.StyleController = Me.LayoutControl1
    Me.btnTestConnection.TabIndex = 67
    Me.btnTestConnection.Text = "5 - Test Credentials"
    '
    'lnkGoogle
    '
    Me.lnkGoogle.EditValue = "Click here to learn where to find your Google Calendar ID."
    Me.lnkGoogle.Location = New System.Drawing.Point(26, 314)
    Me.lnkGoogle.Name = "lnkGoogle"
    Me.lnkGoogle.Properties.Appearance.Options.UseTextOptions = True
    Me.lnkGoogle.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
    Me.lnkGoogle.Size = New System.Drawing.Size(387, 20)
    Me.lnkGoogle.StyleController = Me.LayoutControl1
    Me.lnkGoogle.TabIndex = 64
    '
    'txtP
    '
    Me.txtP.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.txtP.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.UsersBindingSource, "UnEncryptedGooglePW", True))
    Me.txtP.Location = New System.Drawing.Point(151, 245)
    Me.txtP.Name = "txtP"
    Me.txtP.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
    Me.txtP.Size = New System.Drawing.Size(262, 20)
    Me.txtP.TabIndex = 63
    '
    'btnGetAccessCode
    '
    Me.btnGetAccessCode.Location = New System.Drawing.Point(26, 219)
    Me.btnGetAccessCode.Name = "btnGetAccessCode"
    Me.btnGetAccessCode.Size = New System.Drawing.Size(387, 22)
    Me.btnGetAccessCode.StyleController = Me.LayoutControl1
    Me.btnGetAccessCode.TabIndex = 71
    Me.btnGetAccessCode.Text = "2 - Get Access Code"
    '
    'txtU
    '
    Me.txtU.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.txtU.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.UsersBindingSource, "GoogleLogin", True))
    Me.txtU.Location = New System.Drawing.Point(151, 195)
    Me.txtU.Name = "txtU"
    Me.txtU.Size = New System.Drawing.Size(262, 20)
    Me.txtU.TabIndex = 63
    '
    'chkEnableGCalSync
    '
    Me.chkEnableGCalSync.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.UsersBindingSource, "GoogleSyncEnabled", True))
    Me.chkEnableGCalSync.Location = New System.Drawing.Point(19, 165)
    Me.chkEnableGCalSync.Name = "chkEnableGCalSync"
    Me.chkEnableGCalSync.Properties.Caption = "Enable Google Calendar Sync"
    Me.chkEnableGCalSync.Size = New System.Drawing.Size(401, 19)
    Me.chkEnableGCalSync.StyleController = Me.LayoutControl1
    Me.chkEnableGCalSync.TabIndex = 68
    '
    'LabelControl1
    '
    Me.LabelControl1.AllowHtmlString = True
    Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
    Me.LabelControl1.Location = New System.Drawing.Point(19, 44)
    Me.LabelControl1.Name = "LabelControl1"
    Me.LabelControl1.Size = New System.Drawing.Size(401, 117)
    Me.LabelControl1.StyleController = Me.LayoutControl1
    Me.LabelControl1.TabIndex = 69
    Me.LabelControl1.Text = resources.GetString("LabelControl1.Text")
    '
    'ceSendDailyTaskList
    '
    Me.ceSendDailyTaskList.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.UsersBindingSource, "SendDailyTaskList", True))
    Me.ceSendDailyTaskList.Location = New System.Drawing.Point(19, 500)
    Me.ceSendDailyTaskList.MenuManager = Me.BarManager1
    Me.ceSendDailyTaskList.Name = "ceSendDailyTaskList"
    Me.ceSendDailyTaskList.Properties.Caption = "Email Daily Task List (due and overdue Tasks)"
    Me.ceSendDailyTaskList.Size = New System.Drawing.Size(401, 19)
    Me.ceSendDailyTaskList.StyleController = Me.LayoutControl1
    Me.ceSendDailyTaskList.TabIndex = 68
    '
    'ceReceiveAppointmentChanges
    '
    Me.ceReceiveAppointmentChanges.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.UsersBindingSource, "IsAllowSendEmailOnAppointmentChanges", True))
    Me.ceReceiveAppointmentChanges.Location = New System.Drawing.Point(19, 477)
    Me.ceReceiveAppointmentChanges.MenuManager = Me.BarManager1
    Me.ceReceiveAppointmentChanges.Name = "ceReceiveAppointmentChanges"
    Me.ceReceiveAppointmentChanges.Properties.Caption = "Receive e-mail notifications on Appointment Changes"
    Me.ceReceiveAppointmentChanges.Size = New System.Drawing.Size(401, 19)
    Me.ceReceiveAppointmentChanges.StyleController = Me.LayoutControl1
    Me.ceReceiveAppointmentChanges.TabIndex = 67
    '
    'MedicalObjectsIDTextEdit
    '
    Me.MedicalObjectsIDTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.UsersBindingSource, "UserMedicalObjectsID", True))
    Me.MedicalObjectsIDTextEdit.Location = New System.Drawing.Point(200, 331)
    Me.MedicalObjectsIDTextEdit.MenuManager = Me.BarManager1
    Me.MedicalObjectsIDTextEdit.Name = "MedicalObjectsIDTextEdit"
    Me.MedicalObjectsIDTextEdit.Size = New System.Drawing.Size(220, 20)
    Me.MedicalObjectsIDTextEdit.StyleController = Me.LayoutControl1
    Me.MedicalObjectsIDTextEdit.TabIndex = 56
    '
    'grdPermissions
    '
    Me.grdPermissions.DataSource = Me.xpcUserPermissions
    Me.grdPermissions.Location = New System.Drawing.Point(31, 169)
    Me.grdPermissions.MainView = Me.gvPermissions
    Me.grdPermissions.MenuManager = Me.BarManager1
    Me.grdPermissions.Name = "grdPermissions"
    Me.grdPermissions.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ddPermission})
    Me.grdPermissions.ShowOnlyPredefinedDetails = True
    Me.grdPermissions.Size = New System.Drawing.Size(377, 338)
    Me.grdPermissions.TabIndex = 55
    Me.grdPermissions.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvPermissions, Me.GridView2})
    '
    'xpcUserPermissions
    '
    Me.xpcUserPermissions.ObjectType = GetType(Data.UserPermissions)
    '
    'gvPermissions
    '
    Me.gvPermissions.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.colUserID, Me.colID, Me.GridColumn3, Me.colPermissionID, Me.colPermitted})
    Me.gvPermissions.GridControl = Me.grdPermissions
    Me.gvPermissions.Name = "gvPermissions"
    Me.gvPermissions.NewItemRowText = "Click here to add a new Permission"
    Me.gvPermissions.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Top
    Me.gvPermissions.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
    Me.gvPermissions.OptionsView.ShowGroupPanel = False
    '
    'GridColumn1
    '
    Me.GridColumn1.FieldName = "Users!"
    Me.GridColumn1.Name = "GridColumn1"
    '
    'colUserID
    '
    Me.colUserID.FieldName = "Users!Key"
    Me.colUserID.Name = "colUserID"
    '
    'colID
    '
    Me.colID.FieldName = "ID"
    Me.colID.Name = "colID"
    Me.colID.OptionsColumn.ReadOnly = True
    '
    'GridColumn3
    '
    Me.GridColumn3.ColumnEdit = Me.ddPermission
    Me.GridColumn3.FieldName = "Permissions!"
    Me.GridColumn3.Name = "GridColumn3"
    '
    'ddPermission
    '
    Me.ddPermission.AutoHeight = False
    Me.ddPermission.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
    Me.ddPermission.DataSource = Me.xpcPermissions
    Me.ddPermission.DisplayMember = "Description"
    Me.ddPermission.Name = "ddPermission"
    Me.ddPermission.NullText = "<Select an option>"
    Me.ddPermission.ValueMember = "ID"
    '
    'xpcPermissions
    '
    Me.xpcPermissions.ObjectType = GetType(Data.Permissions)
    '
    'colPermissionID
    '
    Me.colPermissionID.Caption = "Permission"
    Me.colPermissionID.ColumnEdit = Me.ddPermission
    Me.colPermissionID.FieldName = "Permissions!Key"
    Me.colPermissionID.Name = "colPermissionID"
    Me.colPermissionID.Visible = True
    Me.colPermissionID.VisibleIndex = 0
    Me.colPermissionID.Width = 246
    '
    'colPermitted
    '
    Me.colPermitted.FieldName = "Permitted"
    Me.colPermitted.Name = "colPermitted"
    Me.colPermitted.Visible = True
    Me.colPermitted.VisibleIndex = 1
    Me.colPermitted.Width = 90
    '
    'GridView2
    '
    Me.GridView2.GridControl = Me.grdPermissions
    Me.GridView2.Name = "GridView2"
    '
    'ddTemplatesEmail
    '
    Me.ddTemplatesEmail.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.UsersBindingSource, "UserEmailTemplate", True))
    Me.ddTemplatesEmail.Location = New System.Drawing.Point(200, 379)
    Me.ddTemplatesEmail.Name = "ddTemplatesEmail"
    Me.ddTemplatesEmail.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
    Me.ddTemplatesEmail.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("TemplateID", "TemplateID", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("TemplateName", 150, "Template Name")})
    Me.ddTemplatesEmail.Properties.NullText = "<Use Practice Email Template>"
    Me.ddTemplatesEmail.Properties.NullValuePrompt = "<Use Practice Email Template>"
    Me.ddTemplatesEmail.Properties.NullValuePromptShowForEmptyValue = True
    Me.ddTemplatesEmail.Size = New System.Drawing.Size(220, 20)
    Me.ddTemplatesEmail.StyleController = Me.LayoutControl1
    Me.ddTemplatesEmail.TabIndex = 53
    '
    'ddTemplatesSMS
    '
    Me.ddTemplatesSMS.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.UsersBindingSource, "UserSMSTemplate", True))
    Me.ddTemplatesSMS.Location = New System.Drawing.Point(200, 355)
    Me.ddTemplatesSMS.MenuManager = Me.BarManager1
    Me.ddTemplatesSMS.Name = "ddTemplatesSMS"
    Me.ddTemplatesSMS.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
    Me.ddTemplatesSMS.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("TemplateID", "TemplateID", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("TemplateName", "Template Name", 150, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.Ascending)})
    Me.ddTemplatesSMS.Properties.NullText = "<Use Practice SMS Template>"
    Me.ddTemplatesSMS.Properties.NullValuePrompt = "<Use Practice SMS Template>"
    Me.ddTemplatesSMS.Properties.NullValuePromptShowForEmptyValue = True
    Me.ddTemplatesSMS.Size = New System.Drawing.Size(220, 20)
    Me.ddTemplatesSMS.StyleController = Me.LayoutControl1
    Me.ddTemplatesSMS.TabIndex = 53
    '
    'MustChangePasswordAtLoginCheckEdit
    '
    Me.MustChangePasswordAtLoginCheckEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.UsersBindingSource, "MustChangePasswordAtLogin", True))
    Me.MustChangePasswordAtLoginCheckEdit.Location = New System.Drawing.Point(200, 212)
    Me.MustChangePasswordAtLoginCheckEdit.Name = "MustChangePasswordAtLoginCheckEdit"
    Me.MustChangePasswordAtLoginCheckEdit.Properties.Caption = ""
    Me.MustChangePasswordAtLoginCheckEdit.Size = New System.Drawing.Size(220, 19)
    Me.MustChangePasswordAtLoginCheckEdit.StyleController = Me.LayoutControl1
    Me.MustChangePasswordAtLoginCheckEdit.TabIndex = 9
    '
    'txtUserBankBranch
    '
    Me.txtUserBankBranch.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.UsersBindingSource, "UserBankBranch", True))
    Me.txtUserBankBranch.Location = New System.Drawing.Point(212, 145)
    Me.txtUserBankBranch.Name = "txtUserBankBranch"
    Me.txtUserBankBranch.Size = New System.Drawing.Size(196, 20)
    Me.txtUserBankBranch.StyleController = Me.LayoutControl1
    Me.txtUserBankBranch.TabIndex = 0
    '
    'UserEmailAddressTextEdit
    '
    Me.UserEmailAddressTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.UsersBindingSource, "UserEmailAddress", True))
    Me.UserEmailAddressTextEdit.Location = New System.Drawing.Point(200, 164)
    Me.UserEmailAddressTextEdit.Name = "UserEmailAddressTextEdit"
    Me.UserEmailAddressTextEdit.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.UserEmailAddressTextEdit.Properties.Appearance.Options.UseBackColor = True
    Me.UserEmailAddressTextEdit.Size = New System.Drawing.Size(220, 20)
    Me.UserEmailAddressTextEdit.StyleController = Me.LayoutControl1
    Me.UserEmailAddressTextEdit.TabIndex = 7
    '
    'txtUserAccountName
    '
    Me.txtUserAccountName.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.UsersBindingSource, "UserBankAccountName", True))
    Me.txtUserAccountName.Location = New System.Drawing.Point(212, 217)
    Me.txtUserAccountName.Name = "txtUserAccountName"
    Me.txtUserAccountName.Size = New System.Drawing.Size(196, 20)
    Me.txtUserAccountName.StyleController = Me.LayoutControl1
    Me.txtUserAccountName.TabIndex = 0
    '
    'chkUseBusinessBankingInfo
    '
    Me.chkUseBusinessBankingInfo.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.UsersBindingSource, "UserUseBusinessBankingDetails", True))
    Me.chkUseBusinessBankingInfo.EditValue = True
    Me.chkUseBusinessBankingInfo.Location = New System.Drawing.Point(200, 91)
    Me.chkUseBusinessBankingInfo.Name = "chkUseBusinessBankingInfo"
    Me.chkUseBusinessBankingInfo.Properties.Caption = ""
    Me.chkUseBusinessBankingInfo.Size = New System.Drawing.Size(220, 19)
    Me.chkUseBusinessBankingInfo.StyleController = Me.LayoutControl1
    ToolTipTitleItem2.Text = "Use Business Banking Details"
    ToolTipItem2.LeftIndent = 6
    ToolTipItem2.Text = "On Invoices, the Business Banking details will be shown when this is checked.  Wh" & _
        "en unchecked, the Banking Details for this Practitioner listed below will be use" & _
        "d on Invoices."
    SuperToolTip1.Items.Add(ToolTipTitleItem2)
    SuperToolTip1.Items.Add(ToolTipItem2)
    Me.chkUseBusinessBankingInfo.SuperTip = SuperToolTip1
    Me.chkUseBusinessBankingInfo.TabIndex = 39
    '
    'txtUserAccountNumber
    '
    Me.txtUserAccountNumber.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.UsersBindingSource, "UserBankAccountNumber", True))
    Me.txtUserAccountNumber.Location = New System.Drawing.Point(212, 193)
    Me.txtUserAccountNumber.Name = "txtUserAccountNumber"
    Me.txtUserAccountNumber.Size = New System.Drawing.Size(196, 20)
    Me.txtUserAccountNumber.StyleController = Me.LayoutControl1
    Me.txtUserAccountNumber.TabIndex = 0
    '
    'UsersDataNavigator
    '
    Me.UsersDataNavigator.Buttons.CancelEdit.Visible = False
    Me.UsersDataNavigator.Buttons.EndEdit.Visible = False
    Me.UsersDataNavigator.Buttons.NextPage.Visible = False
    Me.UsersDataNavigator.Buttons.PrevPage.Visible = False
    Me.UsersDataNavigator.Buttons.Remove.Enabled = False
    Me.UsersDataNavigator.Buttons.Remove.Visible = False
    Me.UsersDataNavigator.DataSource = Me.UsersBindingSource
    Me.UsersDataNavigator.Location = New System.Drawing.Point(154, 530)
    Me.UsersDataNavigator.Name = "UsersDataNavigator"
    Me.UsersDataNavigator.Size = New System.Drawing.Size(130, 19)
    Me.UsersDataNavigator.StyleController = Me.LayoutControl1
    Me.UsersDataNavigator.TabIndex = 38
    Me.UsersDataNavigator.Text = "DataNavigator1"
    '
    'PasswordEncryptedTextEdit
    '
    Me.PasswordEncryptedTextEdit.Location = New System.Drawing.Point(205, 453)
    Me.PasswordEncryptedTextEdit.Name = "PasswordEncryptedTextEdit"
    Me.PasswordEncryptedTextEdit.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
    Me.PasswordEncryptedTextEdit.Size = New System.Drawing.Size(202, 20)
    Me.PasswordEncryptedTextEdit.StyleController = Me.LayoutControl1
    Me.PasswordEncryptedTextEdit.TabIndex = 33
    Me.PasswordEncryptedTextEdit.Visible = False
    '
    'ConfirmPasswordTextEdit
    '
    Me.ConfirmPasswordTextEdit.Location = New System.Drawing.Point(205, 214)
    Me.ConfirmPasswordTextEdit.Name = "ConfirmPasswordTextEdit"
    Me.ConfirmPasswordTextEdit.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.ConfirmPasswordTextEdit.Properties.Appearance.Options.UseBackColor = True
    Me.ConfirmPasswordTextEdit.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
    Me.ConfirmPasswordTextEdit.Size = New System.Drawing.Size(202, 20)
    Me.ConfirmPasswordTextEdit.StyleController = Me.LayoutControl1
    Me.ConfirmPasswordTextEdit.TabIndex = 5
    '
    'txtUserBSB
    '
    Me.txtUserBSB.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.UsersBindingSource, "UserBankBSB", True))
    Me.txtUserBSB.Location = New System.Drawing.Point(212, 169)
    Me.txtUserBSB.MenuManager = Me.BarManager1
    Me.txtUserBSB.Name = "txtUserBSB"
    Me.txtUserBSB.Size = New System.Drawing.Size(196, 20)
    Me.txtUserBSB.StyleController = Me.LayoutControl1
    Me.txtUserBSB.TabIndex = 0
    '
    'UserPasswordTextEdit
    '
    Me.UserPasswordTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.UsersBindingSource, "UnEncryptedPW", True))
    Me.UserPasswordTextEdit.Location = New System.Drawing.Point(200, 188)
    Me.UserPasswordTextEdit.Name = "UserPasswordTextEdit"
    Me.UserPasswordTextEdit.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.UserPasswordTextEdit.Properties.Appearance.Options.UseBackColor = True
    Me.UserPasswordTextEdit.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
    Me.UserPasswordTextEdit.Size = New System.Drawing.Size(220, 20)
    Me.UserPasswordTextEdit.StyleController = Me.LayoutControl1
    Me.UserPasswordTextEdit.TabIndex = 4
    '
    'txtUserABN
    '
    Me.txtUserABN.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.UsersBindingSource, "UserABN", True))
    Me.txtUserABN.Enabled = False
    Me.txtUserABN.Location = New System.Drawing.Point(200, 67)
    Me.txtUserABN.Name = "txtUserABN"
    Me.txtUserABN.Size = New System.Drawing.Size(220, 20)
    Me.txtUserABN.StyleController = Me.LayoutControl1
    Me.txtUserABN.TabIndex = 13
    '
    'chkUseBusinessABN
    '
    Me.chkUseBusinessABN.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.UsersBindingSource, "UserUseBusinessABN", True))
    Me.chkUseBusinessABN.EditValue = True
    Me.chkUseBusinessABN.Location = New System.Drawing.Point(200, 44)
    Me.chkUseBusinessABN.Name = "chkUseBusinessABN"
    Me.chkUseBusinessABN.Properties.Caption = ""
    Me.chkUseBusinessABN.Size = New System.Drawing.Size(220, 19)
    Me.chkUseBusinessABN.StyleController = Me.LayoutControl1
    Me.chkUseBusinessABN.TabIndex = 12
    '
    'AccessLevelIDLookUpEdit
    '
    Me.AccessLevelIDLookUpEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.UsersBindingSource, "AccessLevelID", True))
    Me.AccessLevelIDLookUpEdit.Location = New System.Drawing.Point(200, 44)
    Me.AccessLevelIDLookUpEdit.Name = "AccessLevelIDLookUpEdit"
    Me.AccessLevelIDLookUpEdit.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.AccessLevelIDLookUpEdit.Properties.Appearance.Options.UseBackColor = True
    Me.AccessLevelIDLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
    Me.AccessLevelIDLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccessLevelID", "", 20, DevExpress.Utils.FormatType.Numeric, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AccessLevel", "", 20, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.Ascending)})
    Me.AccessLevelIDLookUpEdit.Properties.NullText = ""
    Me.AccessLevelIDLookUpEdit.Properties.ShowHeader = False
    Me.AccessLevelIDLookUpEdit.Size = New System.Drawing.Size(220, 20)
    Me.AccessLevelIDLookUpEdit.StyleController = Me.LayoutControl1
    Me.AccessLevelIDLookUpEdit.TabIndex = 3
    '
    'chkEnabled
    '
    Me.chkEnabled.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.UsersBindingSource, "UserEnabled", True))
    Me.chkEnabled.Location = New System.Drawing.Point(200, 91)
    Me.chkEnabled.Name = "chkEnabled"
    Me.chkEnabled.Properties.Caption = ""
    Me.chkEnabled.Size = New System.Drawing.Size(220, 19)
    Me.chkEnabled.StyleController = Me.LayoutControl1
    Me.chkEnabled.TabIndex = 11
    '
    'UserLastNameTextEdit
    '
    Me.UserLastNameTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.UsersBindingSource, "UserLastName", True))
    Me.UserLastNameTextEdit.Location = New System.Drawing.Point(200, 116)
    Me.UserLastNameTextEdit.Name = "UserLastNameTextEdit"
    Me.UserLastNameTextEdit.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.UserLastNameTextEdit.Properties.Appearance.Options.UseBackColor = True
    Me.UserLastNameTextEdit.Size = New System.Drawing.Size(220, 20)
    Me.UserLastNameTextEdit.StyleController = Me.LayoutControl1
    Me.UserLastNameTextEdit.TabIndex = 2
    '
    'UserFirstnameTextEdit
    '
    Me.UserFirstnameTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.UsersBindingSource, "UserFirstname", True))
    Me.UserFirstnameTextEdit.Location = New System.Drawing.Point(200, 92)
    Me.UserFirstnameTextEdit.Name = "UserFirstnameTextEdit"
    Me.UserFirstnameTextEdit.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.UserFirstnameTextEdit.Properties.Appearance.Options.UseBackColor = True
    Me.UserFirstnameTextEdit.Size = New System.Drawing.Size(220, 20)
    Me.UserFirstnameTextEdit.StyleController = Me.LayoutControl1
    Me.UserFirstnameTextEdit.TabIndex = 1
    '
    'txtWindowsUsername
    '
    Me.txtWindowsUsername.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.UsersBindingSource, "WindowsUserLogon", True))
    Me.txtWindowsUsername.Location = New System.Drawing.Point(200, 114)
    Me.txtWindowsUsername.Name = "txtWindowsUsername"
    Me.txtWindowsUsername.Size = New System.Drawing.Size(220, 20)
    Me.txtWindowsUsername.StyleController = Me.LayoutControl1
    Me.txtWindowsUsername.TabIndex = 15
    Me.txtWindowsUsername.ToolTip = "(Only used on Networks where Windows Authentication is available)"
    Me.txtWindowsUsername.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
    Me.txtWindowsUsername.ToolTipTitle = "Windows Username"
    '
    'ArgusEmailAddressTextBox
    '
    Me.ArgusEmailAddressTextBox.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.UsersBindingSource, "UserArgusEmailAddress", True))
    Me.ArgusEmailAddressTextBox.Location = New System.Drawing.Point(200, 307)
    Me.ArgusEmailAddressTextBox.Name = "ArgusEmailAddressTextBox"
    Me.ArgusEmailAddressTextBox.Size = New System.Drawing.Size(220, 20)
    Me.ArgusEmailAddressTextBox.StyleController = Me.LayoutControl1
    Me.ArgusEmailAddressTextBox.TabIndex = 47
    '
    'DateOfBirthDateEdit
    '
    Me.DateOfBirthDateEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.UsersBindingSource, "UserDateOfBirth", True))
    Me.DateOfBirthDateEdit.EditValue = Nothing
    Me.DateOfBirthDateEdit.Location = New System.Drawing.Point(200, 140)
    Me.DateOfBirthDateEdit.Name = "DateOfBirthDateEdit"
    Me.DateOfBirthDateEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
    Me.DateOfBirthDateEdit.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
    Me.DateOfBirthDateEdit.Size = New System.Drawing.Size(220, 20)
    Me.DateOfBirthDateEdit.StyleController = Me.LayoutControl1
    Me.DateOfBirthDateEdit.TabIndex = 6
    '
    'PractitionerQualifications2TextEdit
    '
    Me.PractitionerQualifications2TextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.UsersBindingSource, "PractitionerQualifications2", True))
    Me.PractitionerQualifications2TextEdit.Location = New System.Drawing.Point(200, 259)
    Me.PractitionerQualifications2TextEdit.Name = "PractitionerQualifications2TextEdit"
    Me.PractitionerQualifications2TextEdit.Size = New System.Drawing.Size(220, 20)
    Me.PractitionerQualifications2TextEdit.StyleController = Me.LayoutControl1
    Me.PractitionerQualifications2TextEdit.TabIndex = 15
    '
    'chkIsAdmin
    '
    Me.chkIsAdmin.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.UsersBindingSource, "IsAdmin", True))
    Me.chkIsAdmin.Location = New System.Drawing.Point(200, 68)
    Me.chkIsAdmin.Name = "chkIsAdmin"
    Me.chkIsAdmin.Properties.Caption = ""
    Me.chkIsAdmin.Size = New System.Drawing.Size(220, 19)
    Me.chkIsAdmin.StyleController = Me.LayoutControl1
    Me.chkIsAdmin.TabIndex = 10
    '
    'ReferralNetIDTextBox
    '
    Me.ReferralNetIDTextBox.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.UsersBindingSource, "UserReferralNetAccount", True))
    Me.ReferralNetIDTextBox.Location = New System.Drawing.Point(200, 283)
    Me.ReferralNetIDTextBox.Name = "ReferralNetIDTextBox"
    Me.ReferralNetIDTextBox.Size = New System.Drawing.Size(220, 20)
    Me.ReferralNetIDTextBox.StyleController = Me.LayoutControl1
    Me.ReferralNetIDTextBox.TabIndex = 48
    '
    'UserIDTextEdit
    '
    Me.UserIDTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.UsersBindingSource, "UserID", True))
    Me.UserIDTextEdit.Enabled = False
    Me.UserIDTextEdit.Location = New System.Drawing.Point(200, 44)
    Me.UserIDTextEdit.Name = "UserIDTextEdit"
    Me.UserIDTextEdit.Size = New System.Drawing.Size(220, 20)
    Me.UserIDTextEdit.StyleController = Me.LayoutControl1
    Me.UserIDTextEdit.TabIndex = 1
    Me.UserIDTextEdit.TabStop = False
    '
    'PractitionerQualifications1TextEdit
    '
    Me.PractitionerQualifications1TextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.UsersBindingSource, "PractitionerQualifications1", True))
    Me.PractitionerQualifications1TextEdit.Location = New System.Drawing.Point(200, 235)
    Me.PractitionerQualifications1TextEdit.Name = "PractitionerQualifications1TextEdit"
    Me.PractitionerQualifications1TextEdit.Size = New System.Drawing.Size(220, 20)
    Me.PractitionerQualifications1TextEdit.StyleController = Me.LayoutControl1
    Me.PractitionerQualifications1TextEdit.TabIndex = 14
    '
    'LayoutControlItem34
    '
    Me.LayoutControlItem34.Control = Me.PasswordEncryptedTextEdit
    Me.LayoutControlItem34.CustomizationFormText = "LayoutControlItem34"
    Me.LayoutControlItem34.Location = New System.Drawing.Point(0, 407)
    Me.LayoutControlItem34.Name = "LayoutControlItem34"
    Me.LayoutControlItem34.Size = New System.Drawing.Size(387, 24)
    Me.LayoutControlItem34.Text = "LayoutControlItem34"
    Me.LayoutControlItem34.TextSize = New System.Drawing.Size(50, 20)
    Me.LayoutControlItem34.TextToControlDistance = 5
    Me.LayoutControlItem34.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
    '
    'LayoutControlItem18
    '
    Me.LayoutControlItem18.Control = Me.txtiCalFile
    Me.LayoutControlItem18.CustomizationFormText = "LayoutControlItem18"
    Me.LayoutControlItem18.Location = New System.Drawing.Point(0, 383)
    Me.LayoutControlItem18.Name = "LayoutControlItem18"
    Me.LayoutControlItem18.Size = New System.Drawing.Size(370, 24)
    Me.LayoutControlItem18.Text = "LayoutControlItem18"
    Me.LayoutControlItem18.TextSize = New System.Drawing.Size(0, 0)
    Me.LayoutControlItem18.TextToControlDistance = 0
    Me.LayoutControlItem18.TextVisible = False
    '
    'LayoutControlItem19
    '
    Me.LayoutControlItem19.Control = Me.UserArgusPasswordTextEdit
    Me.LayoutControlItem19.CustomizationFormText = "Argus Password"
    Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 418)
    Me.LayoutControlItem19.Name = "LayoutControlItem19"
    Me.LayoutControlItem19.Size = New System.Drawing.Size(404, 30)
    Me.LayoutControlItem19.Text = "Argus Password"
    Me.LayoutControlItem19.TextSize = New System.Drawing.Size(176, 13)
    Me.LayoutControlItem19.TextToControlDistance = 5
    '
    'LayoutControlItem17
    '
    Me.LayoutControlItem17.Control = Me.ReferralNetPasswordTextEdit
    Me.LayoutControlItem17.CustomizationFormText = "ReferralNet Password"
    Me.LayoutControlItem17.Location = New System.Drawing.Point(0, 358)
    Me.LayoutControlItem17.Name = "LayoutControlItem17"
    Me.LayoutControlItem17.Size = New System.Drawing.Size(404, 30)
    Me.LayoutControlItem17.Text = "ReferralNet Password"
    Me.LayoutControlItem17.TextSize = New System.Drawing.Size(176, 13)
    Me.LayoutControlItem17.TextToControlDistance = 5
    '
    'LayoutControlItem8
    '
    Me.LayoutControlItem8.Control = Me.ConfirmPasswordTextEdit
    Me.LayoutControlItem8.CustomizationFormText = "Confirm Password"
    Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 168)
    Me.LayoutControlItem8.Name = "LayoutControlItem8"
    Me.LayoutControlItem8.Size = New System.Drawing.Size(387, 24)
    Me.LayoutControlItem8.Text = "Confirm Password"
    Me.LayoutControlItem8.TextSize = New System.Drawing.Size(176, 13)
    Me.LayoutControlItem8.TextToControlDistance = 5
    '
    'LayoutControlGroup1
    '
    Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
    Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
    Me.LayoutControlGroup1.GroupBordersVisible = False
    Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lciDataNavigator, Me.TabbedControlGroup1})
    Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
    Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
    Me.LayoutControlGroup1.OptionsItemText.TextToControlDistance = 5
    Me.LayoutControlGroup1.Size = New System.Drawing.Size(439, 567)
    Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
    Me.LayoutControlGroup1.TextVisible = False
    '
    'lciDataNavigator
    '
    Me.lciDataNavigator.Control = Me.UsersDataNavigator
    Me.lciDataNavigator.ControlAlignment = System.Drawing.ContentAlignment.BottomCenter
    Me.lciDataNavigator.CustomizationFormText = "LayoutControlItem39"
    Me.lciDataNavigator.Location = New System.Drawing.Point(0, 518)
    Me.lciDataNavigator.Name = "lciDataNavigator"
    Me.lciDataNavigator.Size = New System.Drawing.Size(419, 29)
    Me.lciDataNavigator.Text = "lciDataNavigator"
    Me.lciDataNavigator.TextSize = New System.Drawing.Size(0, 0)
    Me.lciDataNavigator.TextToControlDistance = 0
    Me.lciDataNavigator.TextVisible = False
    '
    'TabbedControlGroup1
    '
    Me.TabbedControlGroup1.CustomizationFormText = "TabbedControlGroup1"
    Me.TabbedControlGroup1.HeaderAutoFill = DevExpress.Utils.DefaultBoolean.[True]
    Me.TabbedControlGroup1.Location = New System.Drawing.Point(0, 0)
    Me.TabbedControlGroup1.Name = "TabbedControlGroup1"
    Me.TabbedControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 4, 4)
    Me.TabbedControlGroup1.SelectedTabPage = Me.lgrpUserDetails
    Me.TabbedControlGroup1.SelectedTabPageIndex = 0
    Me.TabbedControlGroup1.ShowTabHeader = DevExpress.Utils.DefaultBoolean.[True]
    Me.TabbedControlGroup1.Size = New System.Drawing.Size(419, 518)
    Me.TabbedControlGroup1.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lgrpUserDetails, Me.lgrpPermissions, Me.lgrpBanking, Me.lgrpGoogleCal})
    Me.TabbedControlGroup1.Text = "TabbedControlGroup1"
    '
    'lgrpUserDetails
    '
    Me.lgrpUserDetails.CaptionImage = My.Resources.Resources.user_16
    Me.lgrpUserDetails.CustomizationFormText = "User Details"
    Me.lgrpUserDetails.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem22, Me.LayoutControlItem25, Me.LayoutControlItem24, Me.LayoutControlItem27, Me.LayoutControlItem42, Me.LayoutControlItem43, Me.LayoutControlItem15, Me.LayoutControlItem9, Me.EmptySpaceItem2, Me.LayoutControlItem23, Me.LayoutControlItem26})
    Me.lgrpUserDetails.Location = New System.Drawing.Point(0, 0)
    Me.lgrpUserDetails.Name = "lgrpUserDetails"
    Me.lgrpUserDetails.OptionsItemText.TextToControlDistance = 5
    Me.lgrpUserDetails.Size = New System.Drawing.Size(405, 479)
    Me.lgrpUserDetails.Text = "User Details"
    '
    'LayoutControlItem1
    '
    Me.LayoutControlItem1.Control = Me.UserIDTextEdit
    Me.LayoutControlItem1.CustomizationFormText = "UserID"
    Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
    Me.LayoutControlItem1.Name = "LayoutControlItem1"
    Me.LayoutControlItem1.Size = New System.Drawing.Size(405, 24)
    Me.LayoutControlItem1.Text = "UserID"
    Me.LayoutControlItem1.TextSize = New System.Drawing.Size(176, 13)
    Me.LayoutControlItem1.TextToControlDistance = 5
    '
    'LayoutControlItem2
    '
    Me.LayoutControlItem2.Control = Me.UserTitleGUIDLookUpEdit
    Me.LayoutControlItem2.CustomizationFormText = "Title"
    Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 24)
    Me.LayoutControlItem2.Name = "LayoutControlItem2"
    Me.LayoutControlItem2.Size = New System.Drawing.Size(405, 24)
    Me.LayoutControlItem2.Text = "Title"
    Me.LayoutControlItem2.TextSize = New System.Drawing.Size(176, 13)
    Me.LayoutControlItem2.TextToControlDistance = 5
    '
    'LayoutControlItem3
    '
    Me.LayoutControlItem3.Control = Me.UserFirstnameTextEdit
    Me.LayoutControlItem3.CustomizationFormText = "First Name"
    Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 48)
    Me.LayoutControlItem3.Name = "LayoutControlItem3"
    Me.LayoutControlItem3.Size = New System.Drawing.Size(405, 24)
    Me.LayoutControlItem3.Text = "First Name"
    Me.LayoutControlItem3.TextSize = New System.Drawing.Size(176, 13)
    Me.LayoutControlItem3.TextToControlDistance = 5
    '
    'LayoutControlItem4
    '
    Me.LayoutControlItem4.Control = Me.UserLastNameTextEdit
    Me.LayoutControlItem4.CustomizationFormText = "Last Name"
    Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 72)
    Me.LayoutControlItem4.Name = "LayoutControlItem4"
    Me.LayoutControlItem4.Size = New System.Drawing.Size(405, 24)
    Me.LayoutControlItem4.Text = "Last Name"
    Me.LayoutControlItem4.TextSize = New System.Drawing.Size(176, 13)
    Me.LayoutControlItem4.TextToControlDistance = 5
    '
    'LayoutControlItem5
    '
    Me.LayoutControlItem5.Control = Me.DateOfBirthDateEdit
    Me.LayoutControlItem5.CustomizationFormText = "Date of Birth"
    Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 96)
    Me.LayoutControlItem5.Name = "LayoutControlItem5"
    Me.LayoutControlItem5.Size = New System.Drawing.Size(405, 24)
    Me.LayoutControlItem5.Text = "Date of Birth"
    Me.LayoutControlItem5.TextSize = New System.Drawing.Size(176, 13)
    Me.LayoutControlItem5.TextToControlDistance = 5
    '
    'LayoutControlItem6
    '
    Me.LayoutControlItem6.Control = Me.UserEmailAddressTextEdit
    Me.LayoutControlItem6.CustomizationFormText = "Email Address"
    Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 120)
    Me.LayoutControlItem6.Name = "LayoutControlItem6"
    Me.LayoutControlItem6.Size = New System.Drawing.Size(405, 24)
    Me.LayoutControlItem6.Text = "Email Address"
    Me.LayoutControlItem6.TextSize = New System.Drawing.Size(176, 13)
    Me.LayoutControlItem6.TextToControlDistance = 5
    '
    'LayoutControlItem7
    '
    Me.LayoutControlItem7.Control = Me.UserPasswordTextEdit
    Me.LayoutControlItem7.CustomizationFormText = "Password"
    Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 144)
    Me.LayoutControlItem7.Name = "LayoutControlItem7"
    Me.LayoutControlItem7.Size = New System.Drawing.Size(405, 24)
    Me.LayoutControlItem7.Text = "Password"
    Me.LayoutControlItem7.TextSize = New System.Drawing.Size(176, 13)
    Me.LayoutControlItem7.TextToControlDistance = 5
    '
    'LayoutControlItem22
    '
    Me.LayoutControlItem22.Control = Me.PractitionerQualifications1TextEdit
    Me.LayoutControlItem22.CustomizationFormText = "Practitioner Qualifications 1"
    Me.LayoutControlItem22.Location = New System.Drawing.Point(0, 191)
    Me.LayoutControlItem22.Name = "LayoutControlItem22"
    Me.LayoutControlItem22.Size = New System.Drawing.Size(405, 24)
    Me.LayoutControlItem22.Text = "Practitioner Qualifications 1"
    Me.LayoutControlItem22.TextSize = New System.Drawing.Size(176, 13)
    Me.LayoutControlItem22.TextToControlDistance = 5
    '
    'LayoutControlItem25
    '
    Me.LayoutControlItem25.Control = Me.PractitionerQualifications2TextEdit
    Me.LayoutControlItem25.CustomizationFormText = "Practitioner Qualifications 2"
    Me.LayoutControlItem25.Location = New System.Drawing.Point(0, 215)
    Me.LayoutControlItem25.Name = "LayoutControlItem25"
    Me.LayoutControlItem25.Size = New System.Drawing.Size(405, 24)
    Me.LayoutControlItem25.Text = "Practitioner Qualifications 2"
    Me.LayoutControlItem25.TextSize = New System.Drawing.Size(176, 13)
    Me.LayoutControlItem25.TextToControlDistance = 5
    '
    'LayoutControlItem24
    '
    Me.LayoutControlItem24.Control = Me.ReferralNetIDTextBox
    Me.LayoutControlItem24.CustomizationFormText = "ReferralNet ID (urn:refnet:)"
    Me.LayoutControlItem24.Location = New System.Drawing.Point(0, 239)
    Me.LayoutControlItem24.Name = "LayoutControlItem24"
    Me.LayoutControlItem24.Size = New System.Drawing.Size(405, 24)
    Me.LayoutControlItem24.Text = "ReferralNet ID (exclude urn:refnet:)"
    Me.LayoutControlItem24.TextSize = New System.Drawing.Size(176, 13)
    Me.LayoutControlItem24.TextToControlDistance = 5
    Me.LayoutControlItem24.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
    '
    'LayoutControlItem27
    '
    Me.LayoutControlItem27.Control = Me.ArgusEmailAddressTextBox
    Me.LayoutControlItem27.CustomizationFormText = "Argus Email Address"
    Me.LayoutControlItem27.Location = New System.Drawing.Point(0, 263)
    Me.LayoutControlItem27.Name = "LayoutControlItem27"
    Me.LayoutControlItem27.Size = New System.Drawing.Size(405, 24)
    Me.LayoutControlItem27.Text = "Argus Email Address"
    Me.LayoutControlItem27.TextSize = New System.Drawing.Size(176, 13)
    Me.LayoutControlItem27.TextToControlDistance = 5
    '
    'LayoutControlItem42
    '
    Me.LayoutControlItem42.Control = Me.ddTemplatesSMS
    Me.LayoutControlItem42.CustomizationFormText = "SMS Reminder Template"
    Me.LayoutControlItem42.Location = New System.Drawing.Point(0, 311)
    Me.LayoutControlItem42.Name = "LayoutControlItem42"
    Me.LayoutControlItem42.Size = New System.Drawing.Size(405, 24)
    Me.LayoutControlItem42.Text = "SMS Reminder Template"
    Me.LayoutControlItem42.TextSize = New System.Drawing.Size(176, 13)
    Me.LayoutControlItem42.TextToControlDistance = 5
    '
    'LayoutControlItem43
    '
    Me.LayoutControlItem43.Control = Me.ddTemplatesEmail
    Me.LayoutControlItem43.CustomizationFormText = "Email Reminder Template"
    Me.LayoutControlItem43.Location = New System.Drawing.Point(0, 335)
    Me.LayoutControlItem43.Name = "LayoutControlItem43"
    Me.LayoutControlItem43.Size = New System.Drawing.Size(405, 24)
    Me.LayoutControlItem43.Text = "Email Reminder Template"
    Me.LayoutControlItem43.TextSize = New System.Drawing.Size(176, 13)
    Me.LayoutControlItem43.TextToControlDistance = 5
    '
    'LayoutControlItem15
    '
    Me.LayoutControlItem15.Control = Me.MedicalObjectsIDTextEdit
    Me.LayoutControlItem15.CustomizationFormText = "Medical Objects ID"
    Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 287)
    Me.LayoutControlItem15.Name = "LayoutControlItem15"
    Me.LayoutControlItem15.Size = New System.Drawing.Size(405, 24)
    Me.LayoutControlItem15.Text = "Medical Objects ID"
    Me.LayoutControlItem15.TextSize = New System.Drawing.Size(176, 13)
    Me.LayoutControlItem15.TextToControlDistance = 5
    '
    'LayoutControlItem9
    '
    Me.LayoutControlItem9.Control = Me.MustChangePasswordAtLoginCheckEdit
    Me.LayoutControlItem9.CustomizationFormText = "Must change password at next Login"
    Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 168)
    Me.LayoutControlItem9.Name = "LayoutControlItem9"
    Me.LayoutControlItem9.Size = New System.Drawing.Size(405, 23)
    Me.LayoutControlItem9.Text = "Must change password at next Login"
    Me.LayoutControlItem9.TextSize = New System.Drawing.Size(176, 13)
    Me.LayoutControlItem9.TextToControlDistance = 5
    '
    'EmptySpaceItem2
    '
    Me.EmptySpaceItem2.AllowHotTrack = False
    Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
    Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 359)
    Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
    Me.EmptySpaceItem2.Size = New System.Drawing.Size(405, 74)
    Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
    Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
    '
    'LayoutControlItem23
    '
    Me.LayoutControlItem23.Control = Me.ceReceiveAppointmentChanges
    Me.LayoutControlItem23.CustomizationFormText = "LayoutControlItem23"
    Me.LayoutControlItem23.Location = New System.Drawing.Point(0, 433)
    Me.LayoutControlItem23.Name = "LayoutControlItem23"
    Me.LayoutControlItem23.Size = New System.Drawing.Size(405, 23)
    Me.LayoutControlItem23.Text = "LayoutControlItem23"
    Me.LayoutControlItem23.TextSize = New System.Drawing.Size(0, 0)
    Me.LayoutControlItem23.TextToControlDistance = 0
    Me.LayoutControlItem23.TextVisible = False
    '
    'LayoutControlItem26
    '
    Me.LayoutControlItem26.Control = Me.ceSendDailyTaskList
    Me.LayoutControlItem26.CustomizationFormText = "LayoutControlItem26"
    Me.LayoutControlItem26.Location = New System.Drawing.Point(0, 456)
    Me.LayoutControlItem26.Name = "LayoutControlItem26"
    Me.LayoutControlItem26.Size = New System.Drawing.Size(405, 23)
    Me.LayoutControlItem26.Text = "LayoutControlItem26"
    Me.LayoutControlItem26.TextSize = New System.Drawing.Size(0, 0)
    Me.LayoutControlItem26.TextToControlDistance = 0
    Me.LayoutControlItem26.TextVisible = False
    '
    'lgrpPermissions
    '
    Me.lgrpPermissions.CaptionImage = My.Resources.Resources.execute_info_16
    Me.lgrpPermissions.CustomizationFormText = "Permissions"
    Me.lgrpPermissions.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem10, Me.LayoutControlItem20, Me.LayoutControlItem35, Me.LayoutControlItem28, Me.LayoutControlGroup2})
    Me.lgrpPermissions.Location = New System.Drawing.Point(0, 0)
    Me.lgrpPermissions.Name = "lgrpPermissions"
    Me.lgrpPermissions.OptionsItemText.TextToControlDistance = 5
    Me.lgrpPermissions.Size = New System.Drawing.Size(405, 479)
    Me.lgrpPermissions.Text = "Permissions"
    '
    'LayoutControlItem10
    '
    Me.LayoutControlItem10.Control = Me.AccessLevelIDLookUpEdit
    Me.LayoutControlItem10.CustomizationFormText = "Access Level"
    Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 0)
    Me.LayoutControlItem10.Name = "LayoutControlItem10"
    Me.LayoutControlItem10.Size = New System.Drawing.Size(405, 24)
    Me.LayoutControlItem10.Text = "Access Level"
    Me.LayoutControlItem10.TextSize = New System.Drawing.Size(176, 13)
    Me.LayoutControlItem10.TextToControlDistance = 5
    '
    'LayoutControlItem20
    '
    Me.LayoutControlItem20.Control = Me.chkIsAdmin
    Me.LayoutControlItem20.CustomizationFormText = "Administrator"
    Me.LayoutControlItem20.Location = New System.Drawing.Point(0, 24)
    Me.LayoutControlItem20.Name = "LayoutControlItem20"
    Me.LayoutControlItem20.Size = New System.Drawing.Size(405, 23)
    Me.LayoutControlItem20.Text = "Administrator"
    Me.LayoutControlItem20.TextSize = New System.Drawing.Size(176, 13)
    Me.LayoutControlItem20.TextToControlDistance = 5
    '
    'LayoutControlItem35
    '
    Me.LayoutControlItem35.Control = Me.chkEnabled
    Me.LayoutControlItem35.CustomizationFormText = "Account Enabled"
    Me.LayoutControlItem35.Location = New System.Drawing.Point(0, 47)
    Me.LayoutControlItem35.Name = "LayoutControlItem35"
    Me.LayoutControlItem35.Size = New System.Drawing.Size(405, 23)
    Me.LayoutControlItem35.Text = "Account Enabled"
    Me.LayoutControlItem35.TextSize = New System.Drawing.Size(176, 13)
    Me.LayoutControlItem35.TextToControlDistance = 5
    '
    'LayoutControlItem28
    '
    Me.LayoutControlItem28.Control = Me.txtWindowsUsername
    Me.LayoutControlItem28.CustomizationFormText = "Windows Username"
    Me.LayoutControlItem28.Location = New System.Drawing.Point(0, 70)
    Me.LayoutControlItem28.Name = "LayoutControlItem28"
    Me.LayoutControlItem28.Size = New System.Drawing.Size(405, 24)
    Me.LayoutControlItem28.Text = "Windows Username"
    Me.LayoutControlItem28.TextSize = New System.Drawing.Size(176, 13)
    Me.LayoutControlItem28.TextToControlDistance = 5
    '
    'LayoutControlGroup2
    '
    Me.LayoutControlGroup2.CustomizationFormText = "Permissions"
    Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem16})
    Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 94)
    Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
    Me.LayoutControlGroup2.OptionsItemText.TextToControlDistance = 5
    Me.LayoutControlGroup2.Size = New System.Drawing.Size(405, 385)
    Me.LayoutControlGroup2.Text = "Permissions"
    '
    'LayoutControlItem16
    '
    Me.LayoutControlItem16.Control = Me.grdPermissions
    Me.LayoutControlItem16.CustomizationFormText = "LayoutControlItem16"
    Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 0)
    Me.LayoutControlItem16.MinSize = New System.Drawing.Size(110, 30)
    Me.LayoutControlItem16.Name = "LayoutControlItem16"
    Me.LayoutControlItem16.Size = New System.Drawing.Size(381, 342)
    Me.LayoutControlItem16.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
    Me.LayoutControlItem16.Text = "LayoutControlItem16"
    Me.LayoutControlItem16.TextSize = New System.Drawing.Size(0, 0)
    Me.LayoutControlItem16.TextToControlDistance = 0
    Me.LayoutControlItem16.TextVisible = False
    '
    'lgrpBanking
    '
    Me.lgrpBanking.CaptionImage = My.Resources.Resources.taxes_16
    Me.lgrpBanking.CustomizationFormText = "Banking"
    Me.lgrpBanking.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem37, Me.LayoutControlItem36, Me.LayoutControlItem40, Me.lgrpUserBankingDetails})
    Me.lgrpBanking.Location = New System.Drawing.Point(0, 0)
    Me.lgrpBanking.Name = "lgrpBanking"
    Me.lgrpBanking.OptionsItemText.TextToControlDistance = 5
    Me.lgrpBanking.Size = New System.Drawing.Size(405, 479)
    Me.lgrpBanking.Text = "Banking"
    '
    'LayoutControlItem37
    '
    Me.LayoutControlItem37.Control = Me.txtUserABN
    Me.LayoutControlItem37.CustomizationFormText = "User ABN"
    Me.LayoutControlItem37.Location = New System.Drawing.Point(0, 23)
    Me.LayoutControlItem37.Name = "LayoutControlItem37"
    Me.LayoutControlItem37.Size = New System.Drawing.Size(405, 24)
    Me.LayoutControlItem37.Text = "User ABN"
    Me.LayoutControlItem37.TextSize = New System.Drawing.Size(176, 13)
    Me.LayoutControlItem37.TextToControlDistance = 5
    '
    'LayoutControlItem36
    '
    Me.LayoutControlItem36.Control = Me.chkUseBusinessABN
    Me.LayoutControlItem36.CustomizationFormText = "Use Business ABN/Reg Code"
    Me.LayoutControlItem36.Location = New System.Drawing.Point(0, 0)
    Me.LayoutControlItem36.Name = "LayoutControlItem36"
    Me.LayoutControlItem36.Size = New System.Drawing.Size(405, 23)
    Me.LayoutControlItem36.Text = "Use Business ABN/Reg Code"
    Me.LayoutControlItem36.TextSize = New System.Drawing.Size(176, 13)
    Me.LayoutControlItem36.TextToControlDistance = 5
    '
    'LayoutControlItem40
    '
    Me.LayoutControlItem40.Control = Me.chkUseBusinessBankingInfo
    Me.LayoutControlItem40.CustomizationFormText = "Use Business Banking Details"
    Me.LayoutControlItem40.Location = New System.Drawing.Point(0, 47)
    Me.LayoutControlItem40.Name = "LayoutControlItem40"
    Me.LayoutControlItem40.Size = New System.Drawing.Size(405, 23)
    Me.LayoutControlItem40.Text = "Use Business Banking Details"
    Me.LayoutControlItem40.TextSize = New System.Drawing.Size(176, 13)
    Me.LayoutControlItem40.TextToControlDistance = 5
    '
    'lgrpUserBankingDetails
    '
    Me.lgrpUserBankingDetails.CustomizationFormText = "User Banking Details"
    Me.lgrpUserBankingDetails.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem11, Me.LayoutControlItem12, Me.LayoutControlItem13, Me.LayoutControlItem14})
    Me.lgrpUserBankingDetails.Location = New System.Drawing.Point(0, 70)
    Me.lgrpUserBankingDetails.Name = "lgrpUserBankingDetails"
    Me.lgrpUserBankingDetails.OptionsItemText.TextToControlDistance = 5
    Me.lgrpUserBankingDetails.OptionsToolTip.IconToolTip = "Merges the Users details into Invoices"
    Me.lgrpUserBankingDetails.OptionsToolTip.IconToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
    Me.lgrpUserBankingDetails.OptionsToolTip.IconToolTipTitle = "Users Banking Details"
    Me.lgrpUserBankingDetails.Size = New System.Drawing.Size(405, 409)
    Me.lgrpUserBankingDetails.Text = "User Banking Details"
    '
    'LayoutControlItem11
    '
    Me.LayoutControlItem11.Control = Me.txtUserBSB
    Me.LayoutControlItem11.CustomizationFormText = "User BSB"
    Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 24)
    Me.LayoutControlItem11.Name = "LayoutControlItem11"
    Me.LayoutControlItem11.Size = New System.Drawing.Size(381, 24)
    Me.LayoutControlItem11.Text = "Account B.S.B. Number"
    Me.LayoutControlItem11.TextSize = New System.Drawing.Size(176, 13)
    Me.LayoutControlItem11.TextToControlDistance = 5
    '
    'LayoutControlItem12
    '
    Me.LayoutControlItem12.Control = Me.txtUserAccountNumber
    Me.LayoutControlItem12.CustomizationFormText = "User Account No"
    Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 48)
    Me.LayoutControlItem12.Name = "LayoutControlItem12"
    Me.LayoutControlItem12.Size = New System.Drawing.Size(381, 24)
    Me.LayoutControlItem12.Text = "Account Number"
    Me.LayoutControlItem12.TextSize = New System.Drawing.Size(176, 13)
    Me.LayoutControlItem12.TextToControlDistance = 5
    '
    'LayoutControlItem13
    '
    Me.LayoutControlItem13.Control = Me.txtUserAccountName
    Me.LayoutControlItem13.CustomizationFormText = "Account Name"
    Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 72)
    Me.LayoutControlItem13.Name = "LayoutControlItem13"
    Me.LayoutControlItem13.Size = New System.Drawing.Size(381, 294)
    Me.LayoutControlItem13.Text = "Account Name"
    Me.LayoutControlItem13.TextSize = New System.Drawing.Size(176, 13)
    Me.LayoutControlItem13.TextToControlDistance = 5
    '
    'LayoutControlItem14
    '
    Me.LayoutControlItem14.Control = Me.txtUserBankBranch
    Me.LayoutControlItem14.CustomizationFormText = "Bank Branch"
    Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 0)
    Me.LayoutControlItem14.Name = "LayoutControlItem14"
    Me.LayoutControlItem14.Size = New System.Drawing.Size(381, 24)
    Me.LayoutControlItem14.Text = "Bank Suburb/Branch"
    Me.LayoutControlItem14.TextSize = New System.Drawing.Size(176, 13)
    Me.LayoutControlItem14.TextToControlDistance = 5
    '
    'lgrpGoogleCal
    '
    Me.lgrpGoogleCal.CaptionImage = My.Resources.Resources.google
    Me.lgrpGoogleCal.CustomizationFormText = "Google Calendar"
    Me.lgrpGoogleCal.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem21, Me.LayoutControlItem29, Me.grpGoogleCalSync})
    Me.lgrpGoogleCal.Location = New System.Drawing.Point(0, 0)
    Me.lgrpGoogleCal.Name = "lgrpGoogleCal"
    Me.lgrpGoogleCal.Size = New System.Drawing.Size(405, 479)
    Me.lgrpGoogleCal.Text = "Google Calendar"
    '
    'LayoutControlItem21
    '
    Me.LayoutControlItem21.Control = Me.LabelControl1
    Me.LayoutControlItem21.CustomizationFormText = "LayoutControlItem21"
    Me.LayoutControlItem21.Location = New System.Drawing.Point(0, 0)
    Me.LayoutControlItem21.Name = "LayoutControlItem21"
    Me.LayoutControlItem21.Size = New System.Drawing.Size(405, 121)
    Me.LayoutControlItem21.Text = "LayoutControlItem21"
    Me.LayoutControlItem21.TextSize = New System.Drawing.Size(0, 0)
    Me.LayoutControlItem21.TextToControlDistance = 0
    Me.LayoutControlItem21.TextVisible = False
    '
    'LayoutControlItem29
    '
    Me.LayoutControlItem29.Control = Me.chkEnableGCalSync
    Me.LayoutControlItem29.CustomizationFormText = "LayoutControlItem29"
    Me.LayoutControlItem29.Location = New System.Drawing.Point(0, 121)
    Me.LayoutControlItem29.Name = "LayoutControlItem29"
    Me.LayoutControlItem29.Size = New System.Drawing.Size(405, 23)
    Me.LayoutControlItem29.Text = "LayoutControlItem29"
    Me.LayoutControlItem29.TextSize = New System.Drawing.Size(0, 0)
    Me.LayoutControlItem29.TextToControlDistance = 0
    Me.LayoutControlItem29.TextVisible = False
    '
    'grpGoogleCalSync
    '
    Me.grpGoogleCalSync.CustomizationFormText = "LayoutControlGroup3"
    Me.grpGoogleCalSync.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem30, Me.LayoutControlItem31, Me.LayoutControlItem32, Me.LayoutControlItem33, Me.LayoutControlItem38, Me.LayoutControlItem39, Me.LayoutControlItem41, Me.LayoutControlItem44, Me.LayoutControlGroup4, Me.LayoutControlItem50})
    Me.grpGoogleCalSync.Location = New System.Drawing.Point(0, 144)
    Me.grpGoogleCalSync.Name = "grpGoogleCalSync"
    Me.grpGoogleCalSync.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 4, 4)
    Me.grpGoogleCalSync.Size = New System.Drawing.Size(405, 335)
    Me.grpGoogleCalSync.Text = "grpGoogleCalSync"
    Me.grpGoogleCalSync.TextVisible = False
    '
    'LayoutControlItem30
    '
    Me.LayoutControlItem30.Control = Me.txtU
    Me.LayoutControlItem30.CustomizationFormText = "1 - Google Login"
    Me.LayoutControlItem30.Image = My.Resources.Resources.info_16
    Me.LayoutControlItem30.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
    Me.LayoutControlItem30.Location = New System.Drawing.Point(0, 0)
    Me.LayoutControlItem30.MinSize = New System.Drawing.Size(205, 24)
    Me.LayoutControlItem30.Name = "LayoutControlItem30"
    Me.LayoutControlItem30.OptionsToolTip.IconToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
    Me.LayoutControlItem30.OptionsToolTip.ToolTip = "The login name for your Google Account (must be the full email address inc. @gmai" & _
        "l.com)"
    Me.LayoutControlItem30.OptionsToolTip.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
    Me.LayoutControlItem30.OptionsToolTip.ToolTipTitle = "Google Calendar Help"
    Me.LayoutControlItem30.Size = New System.Drawing.Size(391, 24)
    Me.LayoutControlItem30.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
    Me.LayoutControlItem30.Text = "1 - Google Login"
    Me.LayoutControlItem30.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
    Me.LayoutControlItem30.TextSize = New System.Drawing.Size(120, 16)
    Me.LayoutControlItem30.TextToControlDistance = 5
    '
    'LayoutControlItem31
    '
    Me.LayoutControlItem31.Control = Me.btnGetAccessCode
    Me.LayoutControlItem31.CustomizationFormText = "LayoutControlItem31"
    Me.LayoutControlItem31.Location = New System.Drawing.Point(0, 24)
    Me.LayoutControlItem31.Name = "LayoutControlItem31"
    Me.LayoutControlItem31.Size = New System.Drawing.Size(391, 26)
    Me.LayoutControlItem31.Text = "LayoutControlItem31"
    Me.LayoutControlItem31.TextSize = New System.Drawing.Size(0, 0)
    Me.LayoutControlItem31.TextToControlDistance = 0
    Me.LayoutControlItem31.TextVisible = False
    '
    'LayoutControlItem32
    '
    Me.LayoutControlItem32.Control = Me.txtP
    Me.LayoutControlItem32.CustomizationFormText = "3 - Access Code"
    Me.LayoutControlItem32.Image = My.Resources.Resources.info_16
    Me.LayoutControlItem32.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
    Me.LayoutControlItem32.Location = New System.Drawing.Point(0, 50)
    Me.LayoutControlItem32.Name = "LayoutControlItem32"
    Me.LayoutControlItem32.OptionsToolTip.IconToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
    Me.LayoutControlItem32.OptionsToolTip.ToolTip = "The Access Code shown on the Google site when you click 'Get Access Code' and log" & _
        "in to Google"
    Me.LayoutControlItem32.OptionsToolTip.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
    Me.LayoutControlItem32.OptionsToolTip.ToolTipTitle = "Google Calendar Help"
    Me.LayoutControlItem32.Size = New System.Drawing.Size(391, 24)
    Me.LayoutControlItem32.Text = "3 - Access Code"
    Me.LayoutControlItem32.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
    Me.LayoutControlItem32.TextSize = New System.Drawing.Size(120, 20)
    Me.LayoutControlItem32.TextToControlDistance = 5
    '
    'LayoutControlItem33
    '
    Me.LayoutControlItem33.Control = Me.lnkGoogle
    Me.LayoutControlItem33.CustomizationFormText = "LayoutControlItem33"
    Me.LayoutControlItem33.Location = New System.Drawing.Point(0, 119)
    Me.LayoutControlItem33.Name = "LayoutControlItem33"
    Me.LayoutControlItem33.Size = New System.Drawing.Size(391, 24)
    Me.LayoutControlItem33.Text = "LayoutControlItem33"
    Me.LayoutControlItem33.TextSize = New System.Drawing.Size(0, 0)
    Me.LayoutControlItem33.TextToControlDistance = 0
    Me.LayoutControlItem33.TextVisible = False
    '
    'LayoutControlItem38
    '
    Me.LayoutControlItem38.Control = Me.btnTestConnection
    Me.LayoutControlItem38.CustomizationFormText = "LayoutControlItem38"
    Me.LayoutControlItem38.Location = New System.Drawing.Point(0, 143)
    Me.LayoutControlItem38.Name = "LayoutControlItem38"
    Me.LayoutControlItem38.Size = New System.Drawing.Size(391, 26)
    Me.LayoutControlItem38.Text = "LayoutControlItem38"
    Me.LayoutControlItem38.TextSize = New System.Drawing.Size(0, 0)
    Me.LayoutControlItem38.TextToControlDistance = 0
    Me.LayoutControlItem38.TextVisible = False
    '
    'LayoutControlItem39
    '
    Me.LayoutControlItem39.Control = Me.btnCheckCalendarID
    Me.LayoutControlItem39.CustomizationFormText = "LayoutControlItem39"
    Me.LayoutControlItem39.Location = New System.Drawing.Point(0, 169)
    Me.LayoutControlItem39.Name = "LayoutControlItem39"
    Me.LayoutControlItem39.Size = New System.Drawing.Size(391, 26)
    Me.LayoutControlItem39.Text = "LayoutControlItem39"
    Me.LayoutControlItem39.TextSize = New System.Drawing.Size(0, 0)
    Me.LayoutControlItem39.TextToControlDistance = 0
    Me.LayoutControlItem39.TextVisible = False
    '
    'LayoutControlItem41
    '
    Me.LayoutControlItem41.Control = Me.txtDaysBack
    Me.LayoutControlItem41.CustomizationFormText = "Days in Arrears (max=30)"
    Me.LayoutControlItem41.Location = New System.Drawing.Point(0, 195)
    Me.LayoutControlItem41.Name = "LayoutControlItem41"
    Me.LayoutControlItem41.Size = New System.Drawing.Size(189, 24)
    Me.LayoutControlItem41.Text = "Days in Arrears (max=30)"
    Me.LayoutControlItem41.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
    Me.LayoutControlItem41.TextSize = New System.Drawing.Size(125, 13)
    Me.LayoutControlItem41.TextToControlDistance = 5
    '
    'LayoutControlItem44
    '
    Me.LayoutControlItem44.Control = Me.txtDaysFwd
    Me.LayoutControlItem44.CustomizationFormText = "Days in Advance (max=180)"
    Me.LayoutControlItem44.Location = New System.Drawing.Point(189, 195)
    Me.LayoutControlItem44.Name = "LayoutControlItem44"
    Me.LayoutControlItem44.Size = New System.Drawing.Size(202, 24)
    Me.LayoutControlItem44.Text = "Days in Advance (max=180)"
    Me.LayoutControlItem44.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
    Me.LayoutControlItem44.TextSize = New System.Drawing.Size(137, 13)
    Me.LayoutControlItem44.TextToControlDistance = 5
    '
    'LayoutControlGroup4
    '
    Me.LayoutControlGroup4.CustomizationFormText = "Include in Google Sync:"
    Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem45, Me.LayoutControlItem46, Me.LayoutControlItem47, Me.LayoutControlItem48, Me.LayoutControlItem49})
    Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 219)
    Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
    Me.LayoutControlGroup4.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 4, 4)
    Me.LayoutControlGroup4.Size = New System.Drawing.Size(391, 102)
    Me.LayoutControlGroup4.Text = "Include in Google Sync:"
    '
    'LayoutControlItem45
    '
    Me.LayoutControlItem45.Control = Me.chkIncPhone
    Me.LayoutControlItem45.CustomizationFormText = "LayoutControlItem45"
    Me.LayoutControlItem45.Location = New System.Drawing.Point(0, 0)
    Me.LayoutControlItem45.Name = "LayoutControlItem45"
    Me.LayoutControlItem45.Size = New System.Drawing.Size(184, 23)
    Me.LayoutControlItem45.Text = "LayoutControlItem45"
    Me.LayoutControlItem45.TextSize = New System.Drawing.Size(0, 0)
    Me.LayoutControlItem45.TextToControlDistance = 0
    Me.LayoutControlItem45.TextVisible = False
    '
    'LayoutControlItem46
    '
    Me.LayoutControlItem46.Control = Me.chkIncApptNotes
    Me.LayoutControlItem46.CustomizationFormText = "LayoutControlItem46"
    Me.LayoutControlItem46.Location = New System.Drawing.Point(184, 0)
    Me.LayoutControlItem46.Name = "LayoutControlItem46"
    Me.LayoutControlItem46.Size = New System.Drawing.Size(193, 23)
    Me.LayoutControlItem46.Text = "LayoutControlItem46"
    Me.LayoutControlItem46.TextSize = New System.Drawing.Size(0, 0)
    Me.LayoutControlItem46.TextToControlDistance = 0
    Me.LayoutControlItem46.TextVisible = False
    '
    'LayoutControlItem47
    '
    Me.LayoutControlItem47.Control = Me.chkIncEmail
    Me.LayoutControlItem47.CustomizationFormText = "LayoutControlItem47"
    Me.LayoutControlItem47.Location = New System.Drawing.Point(0, 23)
    Me.LayoutControlItem47.Name = "LayoutControlItem47"
    Me.LayoutControlItem47.Size = New System.Drawing.Size(184, 23)
    Me.LayoutControlItem47.Text = "LayoutControlItem47"
    Me.LayoutControlItem47.TextSize = New System.Drawing.Size(0, 0)
    Me.LayoutControlItem47.TextToControlDistance = 0
    Me.LayoutControlItem47.TextVisible = False
    '
    'LayoutControlItem48
    '
    Me.LayoutControlItem48.Control = Me.chkIncConsultType
    Me.LayoutControlItem48.CustomizationFormText = "LayoutControlItem48"
    Me.LayoutControlItem48.Location = New System.Drawing.Point(184, 23)
    Me.LayoutControlItem48.Name = "LayoutControlItem48"
    Me.LayoutControlItem48.Size = New System.Drawing.Size(193, 23)
    Me.LayoutControlItem48.Text = "LayoutControlItem48"
    Me.LayoutControlItem48.TextSize = New System.Drawing.Size(0, 0)
    Me.LayoutControlItem48.TextToControlDistance = 0
    Me.LayoutControlItem48.TextVisible = False
    '
    'LayoutControlItem49
    '
    Me.LayoutControlItem49.Control = Me.chkIncReferralQty
    Me.LayoutControlItem49.CustomizationFormText = "LayoutControlItem49"
    Me.LayoutControlItem49.Location = New System.Drawing.Point(0, 46)
    Me.LayoutControlItem49.Name = "LayoutControlItem49"
    Me.LayoutControlItem49.Size = New System.Drawing.Size(377, 23)
    Me.LayoutControlItem49.Text = "LayoutControlItem49"
    Me.LayoutControlItem49.TextSize = New System.Drawing.Size(0, 0)
    Me.LayoutControlItem49.TextToControlDistance = 0
    Me.LayoutControlItem49.TextVisible = False
    '
    'LayoutControlItem50
    '
    Me.LayoutControlItem50.Control = Me.txtCalURL
    Me.LayoutControlItem50.CustomizationFormText = "4 - Google Calendar ID"
    Me.LayoutControlItem50.Image = My.Resources.Resources.info_16
    Me.LayoutControlItem50.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
    Me.LayoutControlItem50.Location = New System.Drawing.Point(0, 74)
    Me.LayoutControlItem50.Name = "LayoutControlItem50"
    Me.LayoutControlItem50.OptionsToolTip.IconToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
    Me.LayoutControlItem50.OptionsToolTip.ToolTip = "Your Google Calendar ID for the Calendar you wish to view your vellaLix Appoint" & _
        "ments in"
    Me.LayoutControlItem50.OptionsToolTip.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
    Me.LayoutControlItem50.OptionsToolTip.ToolTipTitle = "Google Calendar Help"
    Me.LayoutControlItem50.Size = New System.Drawing.Size(391, 45)
    Me.LayoutControlItem50.Text = "4 - Google Calendar ID"
    Me.LayoutControlItem50.TextLocation = DevExpress.Utils.Locations.Top
    Me.LayoutControlItem50.TextSize = New System.Drawing.Size(176, 16)
    Me.LayoutControlItem50.TextToControlDistance = 5
    '
    'DxErrorProvider1
    '
    Me.DxErrorProvider1.ContainerControl = Me
    '
    'UsersView
    '
    Me.Controls.Add(Me.LayoutControl1)
    Me.Controls.Add(Me.barDockControlLeft)
    Me.Controls.Add(Me.barDockControlRight)
    Me.Controls.Add(Me.barDockControlBottom)
    Me.Controls.Add(Me.barDockControlTop)
    Me.Name = "UsersView"
    Me.Size = New System.Drawing.Size(439, 567)
    CType(Me.UserTitleGUIDLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.UsersBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.LayoutControl1.ResumeLayout(False)
    CType(Me.txtiCalFile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.UserArgusPasswordTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ReferralNetPasswordTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.chkIncReferralQty.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.chkIncConsultType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.chkIncEmail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.chkIncApptNotes.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.chkIncPhone.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtDaysFwd.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtDaysBack.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.lnkGoogle.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.chkEnableGCalSync.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ceSendDailyTaskList.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ceReceiveAppointmentChanges.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.MedicalObjectsIDTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.grdPermissions, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.xpcUserPermissions, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.gvPermissions, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ddPermission, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.xpcPermissions, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ddTemplatesEmail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ddTemplatesSMS.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.MustChangePasswordAtLoginCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtUserBankBranch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.UserEmailAddressTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtUserAccountName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.chkUseBusinessBankingInfo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtUserAccountNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.PasswordEncryptedTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ConfirmPasswordTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtUserBSB.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.UserPasswordTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtUserABN.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.chkUseBusinessABN.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.AccessLevelIDLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.chkEnabled.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.UserLastNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.UserFirstnameTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtWindowsUsername.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ArgusEmailAddressTextBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.DateOfBirthDateEdit.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.DateOfBirthDateEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.PractitionerQualifications2TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.chkIsAdmin.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ReferralNetIDTextBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.UserIDTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.PractitionerQualifications1TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem34, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.lciDataNavigator, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.lgrpUserDetails, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem42, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem43, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.lgrpPermissions, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem35, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem28, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.lgrpBanking, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem37, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem36, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem40, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.lgrpUserBankingDetails, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.lgrpGoogleCal, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem29, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.grpGoogleCalSync, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem30, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem31, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem32, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem33, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem38, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem39, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem41, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem44, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem45, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem46, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem47, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem48, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem49, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem50, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.DxErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
End Class
