Partial Class OptionsView

    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.tbcOptions = New DevExpress.XtraTab.XtraTabControl
        Me.tbpCalendars = New DevExpress.XtraTab.XtraTabPage
        Me.btnCalendarAdmin = New DevExpress.XtraEditors.SimpleButton
        Me.grpMyCalendar = New DevExpress.XtraEditors.GroupControl
        Me.grdMyCalendar = New DevExpress.XtraGrid.GridControl
        Me.CalendarVisibilityBindingSource_My = New System.Windows.Forms.BindingSource(Me.components)
        Me.gvMyCalendar = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colUserCalendarViewID_My = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colUserID_My = New DevExpress.XtraGrid.Columns.GridColumn
        Me.cboUsers_MyCalendar = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        Me.UsersBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.colCalendarVisibilityPractitionerID_My = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colReadonly_My = New DevExpress.XtraGrid.Columns.GridColumn
        Me.chkReadOnly_MyCalendar = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.colShowCalendar_My = New DevExpress.XtraGrid.Columns.GridColumn
        Me.chkShowCalendar_My = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.colCalendarBackColour_My = New DevExpress.XtraGrid.Columns.GridColumn
        Me.cboCalendarBackColour_My = New DevExpress.XtraEditors.Repository.RepositoryItemColorEdit
        Me.grpOtherCalendars = New DevExpress.XtraEditors.GroupControl
        Me.grdOtherCalendars = New DevExpress.XtraGrid.GridControl
        Me.CalendarVisibilityBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.gvOtherCalendars = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colUserCalendarViewID = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colCalendarVisibilityPractitionerID = New DevExpress.XtraGrid.Columns.GridColumn
        Me.cboUsers = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        Me.colCalendarVisibilityUserID = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colCalendarReadOnly2 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.chkReadOnly = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.colShowCalendar2 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.chkShowCalendar = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.colCalendarBackColour = New DevExpress.XtraGrid.Columns.GridColumn
        Me.cboColor = New DevExpress.XtraEditors.Repository.RepositoryItemColorEdit
        Me.colCalendarOrder = New DevExpress.XtraGrid.Columns.GridColumn
        Me.CalendarOrderSpinEdit = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
        Me.tbpApptPrefs = New DevExpress.XtraTab.XtraTabPage
        Me.lcAppointmentBook = New DevExpress.XtraLayout.LayoutControl
        Me.chkAllowAppointmentChangeConfirmation = New DevExpress.XtraEditors.CheckEdit
        Me.ddCancelledAppointmentColor = New DevExpress.XtraEditors.ColorEdit
        Me.btnNotificationSound = New DevExpress.XtraEditors.ButtonEdit
        Me.chkNotifySound = New DevExpress.XtraEditors.CheckEdit
        Me.chkWorkWeekIncSunday = New DevExpress.XtraEditors.CheckEdit
        Me.AppointmentStatusEdit1 = New DevExpress.XtraScheduler.UI.AppointmentStatusEdit
        Me.chkShowReferralCount = New DevExpress.XtraEditors.CheckEdit
        Me.chkWorkWeekIncSaturday = New DevExpress.XtraEditors.CheckEdit
        Me.chkShowAppointmentNotes = New DevExpress.XtraEditors.CheckEdit
        Me.chkShowOutstandingBalance = New DevExpress.XtraEditors.CheckEdit
        Me.chkTimeScaleShowMinutes = New DevExpress.XtraEditors.CheckEdit
        Me.cboTimeScale = New DevExpress.XtraEditors.ComboBoxEdit
        Me.chkShowClientPhonesInApptBook = New DevExpress.XtraEditors.CheckEdit
        Me.chkShowIconsInApptBook = New DevExpress.XtraEditors.CheckEdit
        Me.chkShowAllDayAppointmentsInTimeCells = New DevExpress.XtraEditors.CheckEdit
        Me.AppointmentDefaultDuration = New DevExpress.XtraEditors.SpinEdit
        Me.ConsultTypeColoursCheckBox = New DevExpress.XtraEditors.CheckEdit
        Me.chkShowAppointmentBookOnStartup = New DevExpress.XtraEditors.CheckEdit
        Me.chkAllowApptConflicts = New DevExpress.XtraEditors.CheckEdit
        Me.chkPracticeHrsOnly = New DevExpress.XtraEditors.CheckEdit
        Me.chkAllowPostDatedAppointments = New DevExpress.XtraEditors.CheckEdit
        Me.PracticeHoursEndTime = New DevExpress.XtraEditors.TimeEdit
        Me.PracticeHoursStartTime = New DevExpress.XtraEditors.TimeEdit
        Me.lcgAppointmentBook = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem32 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem33 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem34 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup6 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem35 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem36 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem37 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem38 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem39 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem40 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem9 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlGroup8 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem41 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem42 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem43 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem12 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem44 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem13 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem45 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem15 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem11 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlGroup9 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.EmptySpaceItem14 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem46 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem47 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem16 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem49 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem17 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem48 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem50 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem51 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem52 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lciAllowAppointmentChangeConfirmation = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem10 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem8 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.tbpClientPrefs = New DevExpress.XtraTab.XtraTabPage
        Me.chkShowBodyChart = New DevExpress.XtraEditors.CheckEdit
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl
        Me.btnBodyChart = New DevExpress.XtraEditors.ButtonEdit
        Me.GroupControl6 = New DevExpress.XtraEditors.GroupControl
        Me.sbAllocateClientIDs = New DevExpress.XtraEditors.SimpleButton
        Me.LabelControl23 = New DevExpress.XtraEditors.LabelControl
        Me.tePreview = New DevExpress.XtraEditors.TextEdit
        Me.teFormat = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl22 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl21 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl
        Me.teLastClientIDNumber = New DevExpress.XtraEditors.SpinEdit
        Me.seDigits = New DevExpress.XtraEditors.SpinEdit
        Me.grpClientDetailsLayout = New DevExpress.XtraEditors.GroupControl
        Me.btnSavePracticeLayout = New DevExpress.XtraEditors.SimpleButton
        Me.rgrpLayoutSource = New DevExpress.XtraEditors.RadioGroup
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl
        Me.btnRestoreLayoutFromFile = New DevExpress.XtraEditors.SimpleButton
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl
        Me.btnResetLayoutToDefault = New DevExpress.XtraEditors.SimpleButton
        Me.GroupControl4 = New DevExpress.XtraEditors.GroupControl
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl
        Me.txtDateTimeInsertionTemplate = New DevExpress.XtraEditors.TextEdit
        Me.chkShowClientImage = New DevExpress.XtraEditors.CheckEdit
        Me.chkAllPractitionersCanSeeAllClientDetails = New DevExpress.XtraEditors.CheckEdit
        Me.chkIncludeInactiveClientsInClientList = New DevExpress.XtraEditors.CheckEdit
        Me.chkLastFirstName = New DevExpress.XtraEditors.CheckEdit
        Me.chkShowClientDetailsOnStart = New DevExpress.XtraEditors.CheckEdit
        Me.tbpBackup = New DevExpress.XtraTab.XtraTabPage
        Me.BackupLayout = New DevExpress.XtraLayout.LayoutControl
        Me.chkDoNotPromptOnShutdown = New DevExpress.XtraEditors.CheckEdit
        Me.tlBackupFiles = New DevExpress.XtraTreeList.TreeList
        Me.colID = New DevExpress.XtraTreeList.Columns.TreeListColumn
        Me.colParentID = New DevExpress.XtraTreeList.Columns.TreeListColumn
        Me.colImageIndex = New DevExpress.XtraTreeList.Columns.TreeListColumn
        Me.colBackupFile = New DevExpress.XtraTreeList.Columns.TreeListColumn
        Me.colBackupFilePath = New DevExpress.XtraTreeList.Columns.TreeListColumn
        Me.colFileDate1 = New DevExpress.XtraTreeList.Columns.TreeListColumn
        Me.ddFileDateTime = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.mnuBackup = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.btnDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.dsBackupFiles = New System.Data.DataSet
        Me.tblBackupFiles = New System.Data.DataTable
        Me.DataColumn1 = New System.Data.DataColumn
        Me.DataColumn2 = New System.Data.DataColumn
        Me.DataColumn3 = New System.Data.DataColumn
        Me.DataColumn4 = New System.Data.DataColumn
        Me.DataColumn5 = New System.Data.DataColumn
        Me.DataColumn6 = New System.Data.DataColumn
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.btnRestore = New DevExpress.XtraEditors.SimpleButton
        Me.btnDBBackup = New DevExpress.XtraEditors.SimpleButton
        Me.btnDBBackupLocationSelect = New DevExpress.XtraEditors.SimpleButton
        Me.DBBackupLocationTextEdit = New DevExpress.XtraEditors.TextEdit
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlGroupDB = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.tbpDocuments = New DevExpress.XtraTab.XtraTabPage
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl
        Me.cbePreferredExcelSaveType = New DevExpress.XtraEditors.ComboBoxEdit
        Me.labelDateFormatExample = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl24 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl
        Me.txtDefaultFileSaveLocation = New DevExpress.XtraEditors.TextEdit
        Me.btnDefaultDocumentSaveLocation = New DevExpress.XtraEditors.SimpleButton
        Me.txtSpellCheckDictionaryLocation = New DevExpress.XtraEditors.ButtonEdit
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl
        Me.txtTemplateLocation = New DevExpress.XtraEditors.ButtonEdit
        Me.grpAutoSync = New DevExpress.XtraEditors.GroupControl
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl
        Me.chkSyncDocs = New DevExpress.XtraEditors.CheckEdit
        Me.tmeSyncDocs = New DevExpress.XtraEditors.TimeEdit
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl
        Me.cbPreferredDocType = New DevExpress.XtraEditors.ComboBoxEdit
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl
        Me.txtDocumentStorageNetwork = New DevExpress.XtraEditors.TextEdit
        Me.btnDocumentStorageNetwork = New DevExpress.XtraEditors.SimpleButton
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl
        Me.txtDocumentStorageLocal = New DevExpress.XtraEditors.TextEdit
        Me.btnDocumentStorageLocal = New DevExpress.XtraEditors.SimpleButton
        Me.chkUploadFilesOnly = New DevExpress.XtraEditors.CheckEdit
        Me.cbeDefaultDateFormat = New DevExpress.XtraEditors.ComboBoxEdit
        Me.tbpErrorHandling = New DevExpress.XtraTab.XtraTabPage
        Me.tbpInvoiceOptions = New DevExpress.XtraTab.XtraTabPage
        Me.tbpMailChimp = New DevExpress.XtraTab.XtraTabPage
        Me.tbpLive = New DevExpress.XtraTab.XtraTabPage
        Me.tbpOfflineOnline = New DevExpress.XtraTab.XtraTabPage
        Me.tbpOutlook = New DevExpress.XtraTab.XtraTabPage
        Me.outlookOptions = New OutlookOptions
        Me.tbpPractice = New DevExpress.XtraTab.XtraTabPage
        Me.LayoutControl2 = New DevExpress.XtraLayout.LayoutControl
        Me.txtLocationAbbreviation = New DevExpress.XtraEditors.TextEdit
        Me.LocationsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.chkLocationInactive = New DevExpress.XtraEditors.CheckEdit
        Me.teBankAccountNumber = New DevExpress.XtraEditors.TextEdit
        Me.txtDivisionOfGP = New DevExpress.XtraEditors.TextEdit
        Me.LocationsDataNavigator = New DevExpress.XtraEditors.DataNavigator
        Me.txtABN = New DevExpress.XtraEditors.TextEdit
        Me.teBSBNumber = New DevExpress.XtraEditors.TextEdit
        Me.teBankName = New DevExpress.XtraEditors.TextEdit
        Me.LocationColourColorEdit = New DevExpress.XtraEditors.ColorEdit
        Me.PracticeNameTextEdit = New DevExpress.XtraEditors.TextEdit
        Me.teBankSuburb = New DevExpress.XtraEditors.TextEdit
        Me.txtGSTRate = New DevExpress.XtraEditors.TextEdit
        Me.LocationTextEdit = New DevExpress.XtraEditors.TextEdit
        Me.LocationFaxTextEdit = New DevExpress.XtraEditors.TextEdit
        Me.teBankAccountName = New DevExpress.XtraEditors.TextEdit
        Me.LocationAddressLine1TextEdit = New DevExpress.XtraEditors.TextEdit
        Me.LocationAddressLine2TextEdit = New DevExpress.XtraEditors.TextEdit
        Me.LocationEmailTextEdit = New DevExpress.XtraEditors.TextEdit
        Me.PostcodeIDLookUpEdit = New DevExpress.XtraEditors.LookUpEdit
        Me.LocationPhoneTextEdit = New DevExpress.XtraEditors.TextEdit
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem22 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem24 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem25 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem28 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem29 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem31 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem26 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem30 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup7 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem27 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem7 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.tbpProviders = New DevExpress.XtraTab.XtraTabPage
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl
        Me.ProviderDetailsGridControl = New DevExpress.XtraGrid.GridControl
        Me.ProviderDetailsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.gvPractitionerProviders = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colPractitionerProviderDetailsID = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colUserID = New DevExpress.XtraGrid.Columns.GridColumn
        Me.PractitionerLookupEdit = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        Me.colLocationID = New DevExpress.XtraGrid.Columns.GridColumn
        Me.LocationLookupEdit = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        Me.colHealthFundGUID = New DevExpress.XtraGrid.Columns.GridColumn
        Me.ProviderLookupEdit = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        Me.HealthFundBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.colProviderNumber = New DevExpress.XtraGrid.Columns.GridColumn
        Me.tbpEmailSMS = New DevExpress.XtraTab.XtraTabPage
        Me.chkRemindersViaScheduler = New DevExpress.XtraEditors.CheckEdit
        Me.tbcReminders = New DevExpress.XtraTab.XtraTabControl
        Me.tbpSMSReminders = New DevExpress.XtraTab.XtraTabPage
        Me.SMSHeaderInfo = New DevExpress.XtraEditors.PictureEdit
        Me.grpSMSGlobal = New DevExpress.XtraEditors.GroupControl
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl
        Me.lnkReplyInformation = New DevExpress.XtraEditors.HyperLinkEdit
        Me.lnkRequestRegistration = New DevExpress.XtraEditors.HyperLinkEdit
        Me.rgrpSMSGlobalReplies = New DevExpress.XtraEditors.RadioGroup
        Me.SMSGlobalUsernameTextEdit = New DevExpress.XtraEditors.TextEdit
        Me.SMSGlobalPasswordUnencryptedTextEdit = New DevExpress.XtraEditors.TextEdit
        Me.Label10 = New DevExpress.XtraEditors.LabelControl
        Me.SMSGlobalUsernameUnEncryptedTextEdit = New DevExpress.XtraEditors.TextEdit
        Me.SMSGlobalPasswordTextEdit = New DevExpress.XtraEditors.TextEdit
        Me.Label17 = New DevExpress.XtraEditors.LabelControl
        Me.SMSHeaderTextEdit = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl20 = New DevExpress.XtraEditors.LabelControl
        Me.Label2 = New DevExpress.XtraEditors.LabelControl
        Me.txtCountryCode = New DevExpress.XtraEditors.TextEdit
        Me.tbpEmailReminders = New DevExpress.XtraTab.XtraTabPage
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.txtSMTPTimeout = New DevExpress.XtraEditors.SpinEdit
        Me.Label9 = New DevExpress.XtraEditors.LabelControl
        Me.txtSMTPPort = New DevExpress.XtraEditors.SpinEdit
        Me.chkUseSSL = New DevExpress.XtraEditors.CheckEdit
        Me.Label1 = New DevExpress.XtraEditors.LabelControl
        Me.SendFromEmailAddressTextEdit = New DevExpress.XtraEditors.TextEdit
        Me.txtSMTPUsername = New DevExpress.XtraEditors.TextEdit
        Me.txtSMTPServer = New DevExpress.XtraEditors.TextEdit
        Me.Label5 = New DevExpress.XtraEditors.LabelControl
        Me.txtSMTPPassword = New DevExpress.XtraEditors.TextEdit
        Me.Label4 = New DevExpress.XtraEditors.LabelControl
        Me.Label3 = New DevExpress.XtraEditors.LabelControl
        Me.btnEmailReminder = New DevExpress.XtraEditors.SimpleButton
        Me.btnSMSReminder = New DevExpress.XtraEditors.SimpleButton
        Me.SMSWarningBalance = New DevExpress.XtraEditors.TextEdit
        Me.lblSMSWarning = New DevExpress.XtraEditors.LabelControl
        Me.btnCheckSMSBalance = New DevExpress.XtraEditors.SimpleButton
        Me.btnEmailTest = New DevExpress.XtraEditors.SimpleButton
        Me.btnSMSTest = New DevExpress.XtraEditors.SimpleButton
        Me.tbpSecureMessaging = New DevExpress.XtraTab.XtraTabPage
        Me.tbpUserAdmin = New DevExpress.XtraTab.XtraTabPage
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
        Me.btnApply = New DevExpress.XtraEditors.SimpleButton
        Me.btnOK = New DevExpress.XtraEditors.SimpleButton
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.OptionsLayoutGroup = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.CountriesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.OptionsErrorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.DxValidationProvider1 = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider(Me.components)
        CType(Me.tbcOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbcOptions.SuspendLayout()
        Me.tbpCalendars.SuspendLayout()
        CType(Me.grpMyCalendar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpMyCalendar.SuspendLayout()
        CType(Me.grdMyCalendar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CalendarVisibilityBindingSource_My, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvMyCalendar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboUsers_MyCalendar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UsersBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkReadOnly_MyCalendar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkShowCalendar_My, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboCalendarBackColour_My, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpOtherCalendars, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpOtherCalendars.SuspendLayout()
        CType(Me.grdOtherCalendars, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CalendarVisibilityBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvOtherCalendars, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboUsers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkReadOnly, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkShowCalendar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CalendarOrderSpinEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpApptPrefs.SuspendLayout()
        CType(Me.lcAppointmentBook, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.lcAppointmentBook.SuspendLayout()
        CType(Me.chkAllowAppointmentChangeConfirmation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddCancelledAppointmentColor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnNotificationSound.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkNotifySound.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkWorkWeekIncSunday.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AppointmentStatusEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkShowReferralCount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkWorkWeekIncSaturday.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkShowAppointmentNotes.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkShowOutstandingBalance.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkTimeScaleShowMinutes.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboTimeScale.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkShowClientPhonesInApptBook.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkShowIconsInApptBook.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkShowAllDayAppointmentsInTimeCells.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AppointmentDefaultDuration.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConsultTypeColoursCheckBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkShowAppointmentBookOnStartup.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkAllowApptConflicts.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkPracticeHrsOnly.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkAllowPostDatedAppointments.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PracticeHoursEndTime.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PracticeHoursStartTime.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lcgAppointmentBook, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem38, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem39, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem40, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem41, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem42, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem43, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem44, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem45, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem46, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem47, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem49, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem48, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem50, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem51, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem52, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lciAllowAppointmentChangeConfirmation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpClientPrefs.SuspendLayout()
        CType(Me.chkShowBodyChart.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnBodyChart.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl6.SuspendLayout()
        CType(Me.tePreview.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teFormat.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teLastClientIDNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.seDigits.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpClientDetailsLayout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpClientDetailsLayout.SuspendLayout()
        CType(Me.rgrpLayoutSource.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl4.SuspendLayout()
        CType(Me.txtDateTimeInsertionTemplate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkShowClientImage.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkAllPractitionersCanSeeAllClientDetails.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIncludeInactiveClientsInClientList.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkLastFirstName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkShowClientDetailsOnStart.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpBackup.SuspendLayout()
        CType(Me.BackupLayout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BackupLayout.SuspendLayout()
        CType(Me.chkDoNotPromptOnShutdown.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tlBackupFiles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddFileDateTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuBackup.SuspendLayout()
        CType(Me.dsBackupFiles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tblBackupFiles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DBBackupLocationTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroupDB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpDocuments.SuspendLayout()
        CType(Me.cbePreferredExcelSaveType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDefaultFileSaveLocation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSpellCheckDictionaryLocation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTemplateLocation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpAutoSync, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpAutoSync.SuspendLayout()
        CType(Me.chkSyncDocs.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tmeSyncDocs.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbPreferredDocType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDocumentStorageNetwork.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDocumentStorageLocal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkUploadFilesOnly.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbeDefaultDateFormat.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpOutlook.SuspendLayout()
        Me.tbpPractice.SuspendLayout()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl2.SuspendLayout()
        CType(Me.txtLocationAbbreviation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LocationsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkLocationInactive.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teBankAccountNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDivisionOfGP.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtABN.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teBSBNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teBankName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LocationColourColorEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PracticeNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teBankSuburb.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGSTRate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LocationTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LocationFaxTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teBankAccountName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LocationAddressLine1TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LocationAddressLine2TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LocationEmailTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PostcodeIDLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LocationPhoneTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpProviders.SuspendLayout()
        CType(Me.ProviderDetailsGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProviderDetailsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvPractitionerProviders, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PractitionerLookupEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LocationLookupEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProviderLookupEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HealthFundBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpEmailSMS.SuspendLayout()
        CType(Me.chkRemindersViaScheduler.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbcReminders, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbcReminders.SuspendLayout()
        Me.tbpSMSReminders.SuspendLayout()
        CType(Me.SMSHeaderInfo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpSMSGlobal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSMSGlobal.SuspendLayout()
        CType(Me.lnkReplyInformation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lnkRequestRegistration.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rgrpSMSGlobalReplies.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SMSGlobalUsernameTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SMSGlobalPasswordUnencryptedTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SMSGlobalUsernameUnEncryptedTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SMSGlobalPasswordTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SMSHeaderTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCountryCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpEmailReminders.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.txtSMTPTimeout.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSMTPPort.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkUseSSL.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SendFromEmailAddressTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSMTPUsername.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSMTPServer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSMTPPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SMSWarningBalance.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OptionsLayoutGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CountriesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OptionsErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbcOptions
        '
        Me.tbcOptions.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.tbcOptions.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.tbcOptions.BorderStylePage = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.tbcOptions.HeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Left
        Me.tbcOptions.HeaderOrientation = DevExpress.XtraTab.TabOrientation.Horizontal
        Me.tbcOptions.Location = New System.Drawing.Point(9, 34)
        Me.tbcOptions.MultiLine = DevExpress.Utils.DefaultBoolean.[True]
        Me.tbcOptions.Name = "tbcOptions"
        Me.tbcOptions.SelectedTabPage = Me.tbpCalendars
        Me.tbcOptions.Size = New System.Drawing.Size(666, 632)
        Me.tbcOptions.TabIndex = 0
        Me.tbcOptions.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tbpApptPrefs, Me.tbpCalendars, Me.tbpClientPrefs, Me.tbpBackup, Me.tbpDocuments, Me.tbpErrorHandling, Me.tbpInvoiceOptions, Me.tbpMailChimp, Me.tbpLive, Me.tbpOfflineOnline, Me.tbpOutlook, Me.tbpPractice, Me.tbpProviders, Me.tbpEmailSMS, Me.tbpSecureMessaging, Me.tbpUserAdmin})
        '
        'tbpCalendars
        '
        Me.tbpCalendars.Controls.Add(Me.btnCalendarAdmin)
        Me.tbpCalendars.Controls.Add(Me.grpMyCalendar)
        Me.tbpCalendars.Controls.Add(Me.grpOtherCalendars)
        Me.tbpCalendars.Name = "tbpCalendars"
        Me.tbpCalendars.Size = New System.Drawing.Size(531, 630)
        Me.tbpCalendars.Text = "Calendars"
        '
        'btnCalendarAdmin
        '
        Me.btnCalendarAdmin.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCalendarAdmin.Location = New System.Drawing.Point(28, 595)
        Me.btnCalendarAdmin.Name = "btnCalendarAdmin"
        Me.btnCalendarAdmin.Size = New System.Drawing.Size(453, 20)
        Me.btnCalendarAdmin.TabIndex = 1
        Me.btnCalendarAdmin.Text = "Calendar Administration (Admin Only)"
        '
        'grpMyCalendar
        '
        Me.grpMyCalendar.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpMyCalendar.Controls.Add(Me.grdMyCalendar)
        Me.grpMyCalendar.Location = New System.Drawing.Point(3, 3)
        Me.grpMyCalendar.Name = "grpMyCalendar"
        Me.grpMyCalendar.Size = New System.Drawing.Size(516, 320)
        Me.grpMyCalendar.TabIndex = 0
        Me.grpMyCalendar.Text = "These people can see my Calendar"
        '
        'grdMyCalendar
        '
        Me.grdMyCalendar.DataSource = Me.CalendarVisibilityBindingSource_My
        Me.grdMyCalendar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdMyCalendar.Location = New System.Drawing.Point(2, 21)
        Me.grdMyCalendar.MainView = Me.gvMyCalendar
        Me.grdMyCalendar.Name = "grdMyCalendar"
        Me.grdMyCalendar.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.cboCalendarBackColour_My, Me.cboUsers_MyCalendar, Me.chkShowCalendar_My, Me.chkReadOnly_MyCalendar})
        Me.grdMyCalendar.Size = New System.Drawing.Size(512, 297)
        Me.grdMyCalendar.TabIndex = 0
        Me.grdMyCalendar.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvMyCalendar})
        '
        'gvMyCalendar
        '
        Me.gvMyCalendar.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colUserCalendarViewID_My, Me.colUserID_My, Me.colCalendarVisibilityPractitionerID_My, Me.colReadonly_My, Me.colShowCalendar_My, Me.colCalendarBackColour_My})
        Me.gvMyCalendar.GridControl = Me.grdMyCalendar
        Me.gvMyCalendar.Name = "gvMyCalendar"
        Me.gvMyCalendar.OptionsView.EnableAppearanceEvenRow = True
        Me.gvMyCalendar.OptionsView.EnableAppearanceOddRow = True
        Me.gvMyCalendar.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Top
        Me.gvMyCalendar.OptionsView.ShowGroupPanel = False
        Me.gvMyCalendar.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        '
        'colUserCalendarViewID_My
        '
        Me.colUserCalendarViewID_My.Caption = "UserCalendarViewGUID"
        Me.colUserCalendarViewID_My.FieldName = "UserCalendarViewGUID"
        Me.colUserCalendarViewID_My.Name = "colUserCalendarViewID_My"
        '
        'colUserID_My
        '
        Me.colUserID_My.Caption = "User"
        Me.colUserID_My.ColumnEdit = Me.cboUsers_MyCalendar
        Me.colUserID_My.FieldName = "UserID"
        Me.colUserID_My.Name = "colUserID_My"
        Me.colUserID_My.Visible = True
        Me.colUserID_My.VisibleIndex = 0
        '
        'cboUsers_MyCalendar
        '
        Me.cboUsers_MyCalendar.AutoHeight = False
        Me.cboUsers_MyCalendar.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboUsers_MyCalendar.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("UserID", "", 20, DevExpress.Utils.FormatType.Numeric, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("UserFullName", "", 20, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.Ascending)})
        Me.cboUsers_MyCalendar.DataSource = Me.UsersBindingSource
        Me.cboUsers_MyCalendar.DisplayMember = "UserFullName"
        Me.cboUsers_MyCalendar.Name = "cboUsers_MyCalendar"
        Me.cboUsers_MyCalendar.NullText = ""
        Me.cboUsers_MyCalendar.ValueMember = "UserID"
        '
        'colCalendarVisibilityPractitionerID_My
        '
        Me.colCalendarVisibilityPractitionerID_My.Caption = "CalendarVisibilityPractitionerID"
        Me.colCalendarVisibilityPractitionerID_My.FieldName = "CalendarVisibilityUserID"
        Me.colCalendarVisibilityPractitionerID_My.Name = "colCalendarVisibilityPractitionerID_My"
        '
        'colReadonly_My
        '
        Me.colReadonly_My.Caption = "Read Only"
        Me.colReadonly_My.ColumnEdit = Me.chkReadOnly_MyCalendar
        Me.colReadonly_My.FieldName = "CalendarReadOnly"
        Me.colReadonly_My.Name = "colReadonly_My"
        Me.colReadonly_My.Visible = True
        Me.colReadonly_My.VisibleIndex = 1
        '
        'chkReadOnly_MyCalendar
        '
        Me.chkReadOnly_MyCalendar.AutoHeight = False
        Me.chkReadOnly_MyCalendar.Name = "chkReadOnly_MyCalendar"
        '
        'colShowCalendar_My
        '
        Me.colShowCalendar_My.Caption = "Show"
        Me.colShowCalendar_My.ColumnEdit = Me.chkShowCalendar_My
        Me.colShowCalendar_My.FieldName = "ShowCalendar2"
        Me.colShowCalendar_My.Name = "colShowCalendar_My"
        '
        'chkShowCalendar_My
        '
        Me.chkShowCalendar_My.AutoHeight = False
        Me.chkShowCalendar_My.Name = "chkShowCalendar_My"
        '
        'colCalendarBackColour_My
        '
        Me.colCalendarBackColour_My.Caption = "Calendar Colour"
        Me.colCalendarBackColour_My.ColumnEdit = Me.cboCalendarBackColour_My
        Me.colCalendarBackColour_My.FieldName = "CalendarBackColour"
        Me.colCalendarBackColour_My.Name = "colCalendarBackColour_My"
        '
        'cboCalendarBackColour_My
        '
        Me.cboCalendarBackColour_My.AutoHeight = False
        Me.cboCalendarBackColour_My.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboCalendarBackColour_My.Name = "cboCalendarBackColour_My"
        Me.cboCalendarBackColour_My.ShowSystemColors = False
        Me.cboCalendarBackColour_My.ShowWebColors = False
        Me.cboCalendarBackColour_My.StoreColorAsInteger = True
        '
        'grpOtherCalendars
        '
        Me.grpOtherCalendars.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpOtherCalendars.Controls.Add(Me.grdOtherCalendars)
        Me.grpOtherCalendars.Location = New System.Drawing.Point(3, 327)
        Me.grpOtherCalendars.Name = "grpOtherCalendars"
        Me.grpOtherCalendars.Size = New System.Drawing.Size(516, 252)
        Me.grpOtherCalendars.TabIndex = 0
        Me.grpOtherCalendars.Text = "Calendars I can see"
        '
        'grdOtherCalendars
        '
        Me.grdOtherCalendars.DataSource = Me.CalendarVisibilityBindingSource
        Me.grdOtherCalendars.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdOtherCalendars.Location = New System.Drawing.Point(2, 21)
        Me.grdOtherCalendars.MainView = Me.gvOtherCalendars
        Me.grdOtherCalendars.Name = "grdOtherCalendars"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
        InitializeComponentPart7()
    End Sub

End Class
