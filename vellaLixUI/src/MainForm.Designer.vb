Partial Class MainForm
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip9 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip10 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem10 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip11 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem11 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip12 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem13 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem12 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Dim SuperToolTip13 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem14 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem13 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip14 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem15 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem14 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip15 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem16 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem15 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip16 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem17 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem16 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip17 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem18 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem17 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip18 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem19 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem18 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip19 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem20 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem19 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip20 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem21 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem20 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip21 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem22 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem21 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip22 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem23 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem22 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim AlertButton1 As DevExpress.XtraBars.Alerter.AlertButton = New DevExpress.XtraBars.Alerter.AlertButton
        Dim AlertButton2 As DevExpress.XtraBars.Alerter.AlertButton = New DevExpress.XtraBars.Alerter.AlertButton
        Dim AlertButton3 As DevExpress.XtraBars.Alerter.AlertButton = New DevExpress.XtraBars.Alerter.AlertButton
        Dim AlertButton4 As DevExpress.XtraBars.Alerter.AlertButton = New DevExpress.XtraBars.Alerter.AlertButton
        Me.baritmFile = New DevExpress.XtraBars.BarSubItem
        Me.barbtnitmNewClient = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnitmNewAppointment = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnitmRemindersSmall = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnitmExitSmall = New DevExpress.XtraBars.BarButtonItem
        Me.baritmSystem = New DevExpress.XtraBars.BarSubItem
        Me.barbtnmnuOptions = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnitmMaintenance = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnitmMergeClientRecords = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnitmSyncFiles = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnitmRecreateAppointments = New DevExpress.XtraBars.BarButtonItem
        Me.baritmLetters = New DevExpress.XtraBars.BarSubItem
        Me.baritmLetterEditor = New DevExpress.XtraBars.BarButtonItem
        Me.baritmReports = New DevExpress.XtraBars.BarSubItem
        Me.barbtnitmTransactionSummary = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnitmPaymentDetails = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnitmClientBirthdays = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnitmClientExport = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnitmFullClientExport = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnitmReferralReport = New DevExpress.XtraBars.BarButtonItem
        Me.baritmWindows = New DevExpress.XtraBars.BarSubItem
        Me.MDIForms = New DevExpress.XtraBars.BarMdiChildrenListItem
        Me.baritmHelp = New DevExpress.XtraBars.BarSubItem
        Me.barbtnitmHelpSmall = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnitmSendScreenshot = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnitmSetupWizard = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnitmOnlineHelp = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnitmActivateLicense = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnitmAbout = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnitmTestForm = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnItmResetTransactions = New DevExpress.XtraBars.BarButtonItem
        Me.baredtitmSuggestions = New DevExpress.XtraBars.BarEditItem
        Me.SuggestionsHyperLinkEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
        Me.baredtitmRemoteSupport = New DevExpress.XtraBars.BarEditItem
        Me.RemoteSupportHyperlink = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
        Me.barbtnitmFindClient = New DevExpress.XtraBars.BarLargeButtonItem
        Me.barbtnitmAppointments = New DevExpress.XtraBars.BarLargeButtonItem
        Me.barbtnitmClients = New DevExpress.XtraBars.BarLargeButtonItem
        Me.barbtnitmLetters = New DevExpress.XtraBars.BarLargeButtonItem
        Me.barbtnitmReminders = New DevExpress.XtraBars.BarLargeButtonItem
        Me.barbtnitmInvoices = New DevExpress.XtraBars.BarLargeButtonItem
        Me.barbtnitmReports = New DevExpress.XtraBars.BarLargeButtonItem
        Me.barbtnitmSync = New DevExpress.XtraBars.BarLargeButtonItem
        Me.barbtnitmOptions = New DevExpress.XtraBars.BarLargeButtonItem
        Me.barbtnitmDataMaintenance = New DevExpress.XtraBars.BarLargeButtonItem
        Me.barbtnitmHelp = New DevExpress.XtraBars.BarLargeButtonItem
        Me.barbtnExitApp = New DevExpress.XtraBars.BarLargeButtonItem
        Me.statBarLeft = New DevExpress.XtraBars.BarStaticItem
        Me.baritmLocation = New DevExpress.XtraBars.BarEditItem
        Me.LocationLookupEdit = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        Me.SMSBalance = New DevExpress.XtraBars.BarEditItem
        Me.btnRefreshSMSBalance = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.barbtnitmSyncDBNow = New DevExpress.XtraBars.BarButtonItem
        Me.BarAndDockingController1 = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.barbtnitmExit = New DevExpress.XtraBars.BarButtonItem
        Me.statusBarRight = New DevExpress.XtraBars.BarStaticItem
        Me.barbtnUsers = New DevExpress.XtraBars.BarButtonItem
        Me.baritmView = New DevExpress.XtraBars.BarSubItem
        Me.barbtnWeekCal = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnMonthCal = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnitmToday = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnitmDay = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnitmWorkWeek = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnitmWeek = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnitmMonth = New DevExpress.XtraBars.BarButtonItem
        Me.BarSubItem8 = New DevExpress.XtraBars.BarSubItem
        Me.barbtnitmMenuNewAppointment = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnitmMenuNewPatient = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnitmTemplates = New DevExpress.XtraBars.BarButtonItem
        Me.baritmTemplateEditor = New DevExpress.XtraBars.BarButtonItem
        Me.baritmSyncEverything = New DevExpress.XtraBars.BarButtonItem
        Me.DefaultToolTipController1 = New DevExpress.Utils.DefaultToolTipController(Me.components)
        Me.NavBarGroupControlContainer1 = New DevExpress.XtraNavBar.NavBarGroupControlContainer
        Me.DateNavigator1 = New DevExpress.XtraScheduler.DateNavigator
        Me.NavBarGroupControlContainer2 = New DevExpress.XtraNavBar.NavBarGroupControlContainer
        Me.tbpClientNav = New DevExpress.XtraTab.XtraTabControl
        Me.tbpClientMRU = New DevExpress.XtraTab.XtraTabPage
        Me.pnlMRUClients = New DevExpress.XtraEditors.PanelControl
        Me.tbpPrevAppt = New DevExpress.XtraTab.XtraTabPage
        Me.grdClientAppt = New DevExpress.XtraGrid.GridControl
        Me.gvClientAppts = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colClientGUID = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colAppointmentGUID = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colApptDate = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colConsultType = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RibbonControl1 = New DevExpress.XtraBars.Ribbon.RibbonControl
        Me.pmAppMain = New DevExpress.XtraBars.Ribbon.ApplicationMenu(Me.components)
        Me.imageCollectionPins = New DevExpress.Utils.ImageCollection(Me.components)
        Me.barbtnitmApptNotInvoiced = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnitmApptSummary = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnitmClientDocument = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnitmClientEmail = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnitmClientPhoneCall = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnitmItemSalesReport = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnitemOpenInvoices = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnitmOutstandingBalance = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnitmOutstandingInvoices = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnitmClientStats = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnitmNewClientWindow = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnItmClientAnalysis = New DevExpress.XtraBars.BarButtonItem
        Me.baredtitmSkin = New DevExpress.XtraBars.BarEditItem
        Me.ddSkin = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
        Me.baredtitmCheckForUpdates = New DevExpress.XtraBars.BarEditItem
        Me.CheckForUpdatesHyperlink = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
        Me.statBarNetworkMode = New DevExpress.XtraBars.BarEditItem
        Me.txtNetworkMode = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.statBarLastUpdate1 = New DevExpress.XtraBars.BarEditItem
        Me.txtLastUpdate = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.baredtitmGettingStarted = New DevExpress.XtraBars.BarEditItem
        Me.GettingStartedHyperLinkEdit = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
        Me.barbtnitemClientImport = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnitmGettingStarted = New DevExpress.XtraBars.BarButtonItem
        Me.SystemRibbonPageCategory = New DevExpress.XtraBars.Ribbon.RibbonPageCategory
        Me.pgeSystem = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.pgegrpOptions = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.pgeSkins = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.pgegrpDataMaintenance = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.pgeSync = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.pgeExit = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.pgeHelp = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.pgegrpHelp = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.pgeAppointments = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.pgegrpAppointments = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.pgegrpClients = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.pgegrpSyncAppt = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.pgegrpExitAppt = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.pgeClients = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.pgeGroupImportLinkDocs = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.pgegrpAddClientWindow = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.pgeSyncClient = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.pgegrpExitClient = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.pgeReports = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.pgegrpFinancial = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.pgegrpClientReports = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.pgegrpReferrals = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.pgeSyncReports = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup5 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.pgeLetters = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.RibbonPageGroup8 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.pgeSyncLetters = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup15 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.pgeInvoices = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.pgeSyncInv = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup14 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonStatusBar1 = New DevExpress.XtraBars.Ribbon.RibbonStatusBar
        Me.navBarGroupControlContainerInvoices = New DevExpress.XtraNavBar.NavBarGroupControlContainer
        Me.pnlMRUTransactions = New DevExpress.XtraEditors.PanelControl
        Me.lblRecentTransactions = New DevExpress.XtraEditors.LabelControl
        Me.NavBarGroupControlContainer3 = New DevExpress.XtraNavBar.NavBarGroupControlContainer
        Me.RichEditControl1 = New DevExpress.XtraRichEdit.RichEditControl
        Me.AppointmentsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.XtraTabbedMdiManager1 = New DevExpress.XtraTabbedMdi.XtraTabbedMdiManager(Me.components)
        Me.AlertControl1 = New DevExpress.XtraBars.Alerter.AlertControl(Me.components)
        Me.NavBarControlMain = New DevExpress.XtraNavBar.NavBarControl
        Me.navgrpAppointments = New DevExpress.XtraNavBar.NavBarGroup
        Me.navgrpClients = New DevExpress.XtraNavBar.NavBarGroup
        Me.navgrpReports = New DevExpress.XtraNavBar.NavBarGroup
        Me.navbaritmClientAnalysis = New DevExpress.XtraNavBar.NavBarItem
        Me.navbaritmApptNotInvoiced = New DevExpress.XtraNavBar.NavBarItem
        Me.navbaritmAppointmentSummary = New DevExpress.XtraNavBar.NavBarItem
        Me.navbaritmBanking = New DevExpress.XtraNavBar.NavBarItem
        Me.navbaritmClientBirthdays = New DevExpress.XtraNavBar.NavBarItem
        Me.navbaritmContactDetailsExport = New DevExpress.XtraNavBar.NavBarItem
        Me.navbaritmDashbaord = New DevExpress.XtraNavBar.NavBarItem
        Me.navbaritmExpensesReport = New DevExpress.XtraNavBar.NavBarItem
        Me.navbaritmFullClientList = New DevExpress.XtraNavBar.NavBarItem
        Me.navbaritmItemSalesReport = New DevExpress.XtraNavBar.NavBarItem
        Me.navbaritmOpenInvoices = New DevExpress.XtraNavBar.NavBarItem
        Me.navbaritmOutstandingBalance = New DevExpress.XtraNavBar.NavBarItem
        Me.navbaritmOutstandingInvoices = New DevExpress.XtraNavBar.NavBarItem
        Me.navbaritmReferralReport = New DevExpress.XtraNavBar.NavBarItem
        Me.navbaritmReferralValueReport = New DevExpress.XtraNavBar.NavBarItem
        Me.navbaritmTasksMaster = New DevExpress.XtraNavBar.NavBarItem
        Me.navbaritmTransactionSummary = New DevExpress.XtraNavBar.NavBarItem
        Me.navbaritmClientStatistics = New DevExpress.XtraNavBar.NavBarItem
        Me.navgrpLetters = New DevExpress.XtraNavBar.NavBarGroup
        Me.navgrpInvoices = New DevExpress.XtraNavBar.NavBarGroup
        Me.navgrpDataMaintenance = New DevExpress.XtraNavBar.NavBarGroup
        Me.navgrpReminders = New DevExpress.XtraNavBar.NavBarGroup
        Me.SharedDict = New DevExpress.XtraSpellChecker.SharedDictionaryStorage(Me.components)
        CType(Me.SuggestionsHyperLinkEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RemoteSupportHyperlink, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LocationLookupEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnRefreshSMSBalance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarAndDockingController1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NavBarGroupControlContainer1.SuspendLayout()
        CType(Me.DateNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NavBarGroupControlContainer2.SuspendLayout()
        CType(Me.tbpClientNav, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpClientNav.SuspendLayout()
        Me.tbpClientMRU.SuspendLayout()
        CType(Me.pnlMRUClients, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpPrevAppt.SuspendLayout()
        CType(Me.grdClientAppt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvClientAppts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmAppMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imageCollectionPins, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddSkin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckForUpdatesHyperlink, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNetworkMode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLastUpdate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GettingStartedHyperLinkEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navBarGroupControlContainerInvoices.SuspendLayout()
        CType(Me.pnlMRUTransactions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NavBarGroupControlContainer3.SuspendLayout()
        CType(Me.AppointmentsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabbedMdiManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NavBarControlMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NavBarControlMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'baritmFile
        '
        Me.baritmFile.Caption = "&File"
        Me.baritmFile.CategoryGuid = New System.Guid("d109a5e2-fbee-45d6-8135-c02c3785836e")
        Me.baritmFile.Id = 63
        Me.baritmFile.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.barbtnitmNewClient), New DevExpress.XtraBars.LinkPersistInfo(Me.barbtnitmNewAppointment), New DevExpress.XtraBars.LinkPersistInfo(Me.barbtnitmRemindersSmall), New DevExpress.XtraBars.LinkPersistInfo(Me.barbtnitmExitSmall, True)})
        Me.baritmFile.MergeType = DevExpress.XtraBars.BarMenuMerge.MergeItems
        Me.baritmFile.Name = "baritmFile"
        '
        'barbtnitmNewClient
        '
        Me.barbtnitmNewClient.Caption = "New Client"
        Me.barbtnitmNewClient.CategoryGuid = New System.Guid("d109a5e2-fbee-45d6-8135-c02c3785836e")
        Me.barbtnitmNewClient.Glyph = My.Resources.Resources.administrator_add_16
        Me.barbtnitmNewClient.Id = 70
        Me.barbtnitmNewClient.LargeGlyph = My.Resources.Resources.administrator_add_32
        Me.barbtnitmNewClient.Name = "barbtnitmNewClient"
        ToolTipTitleItem1.Appearance.Image = My.Resources.Resources.administrator_add_16
        ToolTipTitleItem1.Appearance.Options.UseImage = True
        ToolTipTitleItem1.Image = My.Resources.Resources.administrator_add_16
        ToolTipTitleItem1.Text = "New Client"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Add a new Client to the system."
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.barbtnitmNewClient.SuperTip = SuperToolTip1
        '
        'barbtnitmNewAppointment
        '
        Me.barbtnitmNewAppointment.Caption = "New Appointment"
        Me.barbtnitmNewAppointment.CategoryGuid = New System.Guid("d109a5e2-fbee-45d6-8135-c02c3785836e")
        Me.barbtnitmNewAppointment.Glyph = My.Resources.Resources.calendar_month_add_16
        Me.barbtnitmNewAppointment.Id = 71
        Me.barbtnitmNewAppointment.LargeGlyph = My.Resources.Resources.calendar_month_add_32
        Me.barbtnitmNewAppointment.Name = "barbtnitmNewAppointment"
        Me.barbtnitmNewAppointment.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.All
        ToolTipTitleItem2.Appearance.Image = My.Resources.Resources.calendar_month_add_16
        ToolTipTitleItem2.Appearance.Options.UseImage = True
        ToolTipTitleItem2.Image = My.Resources.Resources.calendar_month_add_16
        ToolTipTitleItem2.Text = "New Appointment"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Create a New Appointment"
        SuperToolTip2.Items.Add(ToolTipTitleItem2)
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.barbtnitmNewAppointment.SuperTip = SuperToolTip2
        '
        'barbtnitmRemindersSmall
        '
        Me.barbtnitmRemindersSmall.Caption = "Reminders"
        Me.barbtnitmRemindersSmall.CategoryGuid = New System.Guid("d109a5e2-fbee-45d6-8135-c02c3785836e")
        Me.barbtnitmRemindersSmall.Glyph = My.Resources.Resources.time_frame_16
        Me.barbtnitmRemindersSmall.Id = 72
        Me.barbtnitmRemindersSmall.Name = "barbtnitmRemindersSmall"
        Me.barbtnitmRemindersSmall.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.All
        '
        'barbtnitmExitSmall
        '
        Me.barbtnitmExitSmall.Caption = "E&xit"
        Me.barbtnitmExitSmall.CategoryGuid = New System.Guid("d109a5e2-fbee-45d6-8135-c02c3785836e")
        Me.barbtnitmExitSmall.Glyph = My.Resources.Resources.door_close_16
        Me.barbtnitmExitSmall.Id = 64
        Me.barbtnitmExitSmall.Name = "barbtnitmExitSmall"
        '
        'baritmSystem
        '
        Me.baritmSystem.Caption = "&System"
        Me.baritmSystem.CategoryGuid = New System.Guid("d109a5e2-fbee-45d6-8135-c02c3785836e")
        Me.baritmSystem.Id = 7
        Me.baritmSystem.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.barbtnmnuOptions), New DevExpress.XtraBars.LinkPersistInfo(Me.barbtnitmMaintenance), New DevExpress.XtraBars.LinkPersistInfo(Me.barbtnitmMergeClientRecords), New DevExpress.XtraBars.LinkPersistInfo(Me.barbtnitmSyncFiles), New DevExpress.XtraBars.LinkPersistInfo(Me.barbtnitmRecreateAppointments)})
        Me.baritmSystem.Name = "baritmSystem"
        '
        'barbtnmnuOptions
        '
        Me.barbtnmnuOptions.Caption = "Options..."
        Me.barbtnmnuOptions.CategoryGuid = New System.Guid("d109a5e2-fbee-45d6-8135-c02c3785836e")
        Me.barbtnmnuOptions.Glyph = My.Resources.Resources.gear_16
        Me.barbtnmnuOptions.Id = 17
        Me.barbtnmnuOptions.Name = "barbtnmnuOptions"
        '
        'barbtnitmMaintenance
        '
        Me.barbtnitmMaintenance.Caption = "Maintenance..."
        Me.barbtnitmMaintenance.CategoryGuid = New System.Guid("d109a5e2-fbee-45d6-8135-c02c3785836e")
        Me.barbtnitmMaintenance.Glyph = My.Resources.Resources.ftp_site_config_16
        Me.barbtnitmMaintenance.Id = 53
        Me.barbtnitmMaintenance.Name = "barbtnitmMaintenance"
        '
        'barbtnitmMergeClientRecords
        '
        Me.barbtnitmMergeClientRecords.Caption = "Merge Client Records..."
        Me.barbtnitmMergeClientRecords.CategoryGuid = New System.Guid("d109a5e2-fbee-45d6-8135-c02c3785836e")
        Me.barbtnitmMergeClientRecords.Glyph = My.Resources.Resources.conciliation_16
        Me.barbtnitmMergeClientRecords.Id = 89
        Me.barbtnitmMergeClientRecords.Name = "barbtnitmMergeClientRecords"
        '
        'barbtnitmSyncFiles
        '
        Me.barbtnitmSyncFiles.Caption = "Sync Network Docs"
        Me.barbtnitmSyncFiles.CategoryGuid = New System.Guid("d109a5e2-fbee-45d6-8135-c02c3785836e")
        Me.barbtnitmSyncFiles.Glyph = My.Resources.Resources.socket_refresh_16
        Me.barbtnitmSyncFiles.Hint = "Synchronises your computer with the Network Document store"
        Me.barbtnitmSyncFiles.Id = 100
        Me.barbtnitmSyncFiles.Name = "barbtnitmSyncFiles"
        '
        'barbtnitmRecreateAppointments
        '
        Me.barbtnitmRecreateAppointments.Caption = "Recreate Appointment list"
        Me.barbtnitmRecreateAppointments.Glyph = My.Resources.Resources.calendar_reload_16
        Me.barbtnitmRecreateAppointments.Id = 106
        Me.barbtnitmRecreateAppointments.Name = "barbtnitmRecreateAppointments"
        '
        'baritmLetters
        '
        Me.baritmLetters.Caption = "&Letters"
        Me.baritmLetters.CategoryGuid = New System.Guid("d109a5e2-fbee-45d6-8135-c02c3785836e")
        Me.baritmLetters.Id = 76
        Me.baritmLetters.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.baritmLetterEditor)})
        Me.baritmLetters.Name = "baritmLetters"
        '
        'baritmLetterEditor
        '
        Me.baritmLetterEditor.Caption = "Letter Editor"
        Me.baritmLetterEditor.CategoryGuid = New System.Guid("d109a5e2-fbee-45d6-8135-c02c3785836e")
        Me.baritmLetterEditor.Glyph = My.Resources.Resources.document_write_16
        Me.baritmLetterEditor.Id = 77
        Me.baritmLetterEditor.Name = "baritmLetterEditor"
        '
        'baritmReports
        '
        Me.baritmReports.Caption = "&Reports"
        Me.baritmReports.CategoryGuid = New System.Guid("d109a5e2-fbee-45d6-8135-c02c3785836e")
        Me.baritmReports.Id = 62
        Me.baritmReports.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.barbtnitmTransactionSummary), New DevExpress.XtraBars.LinkPersistInfo(Me.barbtnitmPaymentDetails), New DevExpress.XtraBars.LinkPersistInfo(Me.barbtnitmClientBirthdays), New DevExpress.XtraBars.LinkPersistInfo(Me.barbtnitmClientExport), New DevExpress.XtraBars.LinkPersistInfo(Me.barbtnitmFullClientExport), New DevExpress.XtraBars.LinkPersistInfo(Me.barbtnitmReferralReport)})
        Me.baritmReports.Name = "baritmReports"
        '
        'barbtnitmTransactionSummary
        '
        Me.barbtnitmTransactionSummary.Caption = "Transaction Summary"
        Me.barbtnitmTransactionSummary.CategoryGuid = New System.Guid("527da597-d3dc-4ce0-b7c9-591b5a3c849f")
        Me.barbtnitmTransactionSummary.Glyph = My.Resources.Resources.taxes_add_16
        Me.barbtnitmTransactionSummary.Id = 69
        Me.barbtnitmTransactionSummary.LargeGlyph = My.Resources.Resources.taxes_add_32
        Me.barbtnitmTransactionSummary.Name = "barbtnitmTransactionSummary"
        ToolTipTitleItem3.Appearance.Image = My.Resources.Resources.taxes_add_16
        ToolTipTitleItem3.Appearance.Options.UseImage = True
        ToolTipTitleItem3.Image = My.Resources.Resources.taxes_add_16
        ToolTipTitleItem3.Text = "Transaction Summary"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "View and print all Invoices and Payments for any given period. View based on Prac" & _
            "titioner, Payment Method, Consultation Type or any combination of fields provide" & _
            "d."
        SuperToolTip3.Items.Add(ToolTipTitleItem3)
        SuperToolTip3.Items.Add(ToolTipItem3)
        Me.barbtnitmTransactionSummary.SuperTip = SuperToolTip3
        '
        'barbtnitmPaymentDetails
        '
        Me.barbtnitmPaymentDetails.Caption = "Banking"
        Me.barbtnitmPaymentDetails.CategoryGuid = New System.Guid("527da597-d3dc-4ce0-b7c9-591b5a3c849f")
        Me.barbtnitmPaymentDetails.Glyph = My.Resources.Resources.deposit_16
        Me.barbtnitmPaymentDetails.Id = 73
        Me.barbtnitmPaymentDetails.LargeGlyph = My.Resources.Resources.deposit_32
        Me.barbtnitmPaymentDetails.Name = "barbtnitmPaymentDetails"
        ToolTipTitleItem4.Appearance.Image = My.Resources.Resources.deposit_16
        ToolTipTitleItem4.Appearance.Options.UseImage = True
        ToolTipTitleItem4.Image = My.Resources.Resources.deposit_16
        ToolTipTitleItem4.Text = "Banking Report"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Flag Payments as 'Banked'."
        SuperToolTip4.Items.Add(ToolTipTitleItem4)
        SuperToolTip4.Items.Add(ToolTipItem4)
        Me.barbtnitmPaymentDetails.SuperTip = SuperToolTip4
        '
        'barbtnitmClientBirthdays
        '
        Me.barbtnitmClientBirthdays.Caption = "Birthdays"
        Me.barbtnitmClientBirthdays.CategoryGuid = New System.Guid("527da597-d3dc-4ce0-b7c9-591b5a3c849f")
        Me.barbtnitmClientBirthdays.Glyph = My.Resources.Resources.clients_fav_16
        Me.barbtnitmClientBirthdays.Id = 60
        Me.barbtnitmClientBirthdays.LargeGlyph = My.Resources.Resources.clients_fav_32
        Me.barbtnitmClientBirthdays.Name = "barbtnitmClientBirthdays"
        '
        'barbtnitmClientExport
        '
        Me.barbtnitmClientExport.Caption = "Contact Details Export"
        Me.barbtnitmClientExport.CategoryGuid = New System.Guid("527da597-d3dc-4ce0-b7c9-591b5a3c849f")
        Me.barbtnitmClientExport.Glyph = My.Resources.Resources.clients_down_16
        Me.barbtnitmClientExport.Id = 61
        Me.barbtnitmClientExport.LargeGlyph = My.Resources.Resources.clients_down_32
        Me.barbtnitmClientExport.Name = "barbtnitmClientExport"
        '
        'barbtnitmFullClientExport
        '
        Me.barbtnitmFullClientExport.Caption = "Full Client List"
        Me.barbtnitmFullClientExport.CategoryGuid = New System.Guid("527da597-d3dc-4ce0-b7c9-591b5a3c849f")
        Me.barbtnitmFullClientExport.Glyph = My.Resources.Resources.clients_16
        Me.barbtnitmFullClientExport.Id = 88
        Me.barbtnitmFullClientExport.LargeGlyph = My.Resources.Resources.clients_32
        Me.barbtnitmFullClientExport.Name = "barbtnitmFullClientExport"
        '
        'barbtnitmReferralReport
        '
        Me.barbtnitmReferralReport.Caption = "Referral Report"
        Me.barbtnitmReferralReport.CategoryGuid = New System.Guid("527da597-d3dc-4ce0-b7c9-591b5a3c849f")
        Me.barbtnitmReferralReport.Glyph = My.Resources.Resources.execute_info_16
        Me.barbtnitmReferralReport.Id = 97
        Me.barbtnitmReferralReport.LargeGlyph = My.Resources.Resources.execute_info_32
        Me.barbtnitmReferralReport.Name = "barbtnitmReferralReport"
        '
        'baritmWindows
        '
        Me.baritmWindows.Caption = "&Window"
        Me.baritmWindows.CategoryGuid = New System.Guid("d109a5e2-fbee-45d6-8135-c02c3785836e")
        Me.baritmWindows.Id = 9
        Me.baritmWindows.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.MDIForms)})
        Me.baritmWindows.Name = "baritmWindows"
        '
        'MDIForms
        '
        Me.MDIForms.Caption = "baritmMDIForms"
        Me.MDIForms.CategoryGuid = New System.Guid("d109a5e2-fbee-45d6-8135-c02c3785836e")
        Me.MDIForms.Id = 10
        Me.MDIForms.Name = "MDIForms"
        '
        'baritmHelp
        '
        Me.baritmHelp.Caption = "&Help"
        Me.baritmHelp.CategoryGuid = New System.Guid("d109a5e2-fbee-45d6-8135-c02c3785836e")
        Me.baritmHelp.Id = 12
        Me.baritmHelp.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.barbtnitmHelpSmall, True), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.None, False, Me.barbtnitmSendScreenshot, False), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.None, False, Me.barbtnitmSetupWizard, False), New DevExpress.XtraBars.LinkPersistInfo(Me.barbtnitmOnlineHelp), New DevExpress.XtraBars.LinkPersistInfo(Me.barbtnitmActivateLicense), New DevExpress.XtraBars.LinkPersistInfo(Me.barbtnitmAbout, True), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.None, False, Me.barbtnitmTestForm, False), New DevExpress.XtraBars.LinkPersistInfo(Me.barbtnItmResetTransactions)})
        Me.baritmHelp.Name = "baritmHelp"
        Me.baritmHelp.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'barbtnitmHelpSmall
        '
        Me.barbtnitmHelpSmall.Caption = "Help"
        Me.barbtnitmHelpSmall.CategoryGuid = New System.Guid("d109a5e2-fbee-45d6-8135-c02c3785836e")
        Me.barbtnitmHelpSmall.Glyph = My.Resources.Resources.help_16
        Me.barbtnitmHelpSmall.Id = 16
        Me.barbtnitmHelpSmall.ItemAppearance.Normal.BackColor = System.Drawing.Color.Transparent
        Me.barbtnitmHelpSmall.ItemAppearance.Normal.Options.UseBackColor = True
        Me.barbtnitmHelpSmall.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F1)
        Me.barbtnitmHelpSmall.Name = "barbtnitmHelpSmall"
        '
        'barbtnitmSendScreenshot
        '
        Me.barbtnitmSendScreenshot.Caption = "Send Screenshot"
        Me.barbtnitmSendScreenshot.CategoryGuid = New System.Guid("d109a5e2-fbee-45d6-8135-c02c3785836e")
        Me.barbtnitmSendScreenshot.Id = 13
        Me.barbtnitmSendScreenshot.Name = "barbtnitmSendScreenshot"
        Me.barbtnitmSendScreenshot.Visibility = DevExpress.XtraBars.BarItemVisibility.OnlyInCustomizing
        '
        'barbtnitmSetupWizard
        '
        Me.barbtnitmSetupWizard.Caption = "Run Setup Wizard"
        Me.barbtnitmSetupWizard.CategoryGuid = New System.Guid("d109a5e2-fbee-45d6-8135-c02c3785836e")
        Me.barbtnitmSetupWizard.Id = 74
        Me.barbtnitmSetupWizard.Name = "barbtnitmSetupWizard"
        '
        'barbtnitmOnlineHelp
        '
        Me.barbtnitmOnlineHelp.Caption = "vellaLix Remote Support"
        Me.barbtnitmOnlineHelp.CategoryGuid = New System.Guid("d109a5e2-fbee-45d6-8135-c02c3785836e")
        Me.barbtnitmOnlineHelp.Glyph = My.Resources.Resources.SupportIcon
        Me.barbtnitmOnlineHelp.Id = 14
        Me.barbtnitmOnlineHelp.Name = "barbtnitmOnlineHelp"
        ToolTipTitleItem5.Appearance.Options.UseImage = True
        ToolTipTitleItem5.Text = "vellaLix Remote Support Client"
        ToolTipItem5.LeftIndent = 6
        SuperToolTip5.Items.Add(ToolTipTitleItem5)
        SuperToolTip5.Items.Add(ToolTipItem5)
        Me.barbtnitmOnlineHelp.SuperTip = SuperToolTip5
        '
        'barbtnitmActivateLicense
        '
        Me.barbtnitmActivateLicense.Caption = "Activate License"
        Me.barbtnitmActivateLicense.CategoryGuid = New System.Guid("d109a5e2-fbee-45d6-8135-c02c3785836e")
        Me.barbtnitmActivateLicense.Glyph = My.Resources.Resources.help_16
        Me.barbtnitmActivateLicense.Id = 103
        Me.barbtnitmActivateLicense.Name = "barbtnitmActivateLicense"
        '
        'barbtnitmAbout
        '
        Me.barbtnitmAbout.Caption = "About"
        Me.barbtnitmAbout.CategoryGuid = New System.Guid("d109a5e2-fbee-45d6-8135-c02c3785836e")
        Me.barbtnitmAbout.Glyph = My.Resources.Resources.info_16
        Me.barbtnitmAbout.Id = 15
        Me.barbtnitmAbout.Name = "barbtnitmAbout"
        '
        'barbtnitmTestForm
        '
        Me.barbtnitmTestForm.Caption = "Test Error Handler"
        Me.barbtnitmTestForm.CategoryGuid = New System.Guid("d109a5e2-fbee-45d6-8135-c02c3785836e")
        Me.barbtnitmTestForm.Id = 59
        Me.barbtnitmTestForm.Name = "barbtnitmTestForm"
        '
        'barbtnItmResetTransactions
        '
        Me.barbtnItmResetTransactions.Caption = "Reset Transactions"
        Me.barbtnItmResetTransactions.CategoryGuid = New System.Guid("d109a5e2-fbee-45d6-8135-c02c3785836e")
        Me.barbtnItmResetTransactions.Id = 95
        Me.barbtnItmResetTransactions.Name = "barbtnItmResetTransactions"
        '
        'baredtitmSuggestions
        '
        Me.baredtitmSuggestions.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.baredtitmSuggestions.CategoryGuid = New System.Guid("d109a5e2-fbee-45d6-8135-c02c3785836e")
        Me.baredtitmSuggestions.Edit = Me.SuggestionsHyperLinkEdit1
        Me.baredtitmSuggestions.Id = 103
        Me.baredtitmSuggestions.ItemAppearance.Normal.BackColor = System.Drawing.Color.Transparent
        Me.baredtitmSuggestions.ItemAppearance.Normal.Options.UseBackColor = True
        Me.baredtitmSuggestions.Name = "baredtitmSuggestions"
        ToolTipTitleItem6.Appearance.Image = My.Resources.Resources.star_16
        ToolTipTitleItem6.Appearance.Options.UseImage = True
        ToolTipTitleItem6.Image = My.Resources.Resources.star_16
        ToolTipTitleItem6.Text = "Suggestions on how to improve vellaLix?"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Clicking this link will take you to our website Forum where you can discuss propo" & _
            "sed features or add one of your own."
        SuperToolTip6.Items.Add(ToolTipTitleItem6)
        SuperToolTip6.Items.Add(ToolTipItem6)
        Me.baredtitmSuggestions.SuperTip = SuperToolTip6
        Me.baredtitmSuggestions.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        Me.baredtitmSuggestions.Width = 120
        '
        'SuggestionsHyperLinkEdit1
        '
        Me.SuggestionsHyperLinkEdit1.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.SuggestionsHyperLinkEdit1.Appearance.Options.UseBackColor = True
        Me.SuggestionsHyperLinkEdit1.AutoHeight = False
        Me.SuggestionsHyperLinkEdit1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.SuggestionsHyperLinkEdit1.Caption = "Suggestions"
        Me.SuggestionsHyperLinkEdit1.Image = My.Resources.Resources.star_16
        Me.SuggestionsHyperLinkEdit1.Name = "SuggestionsHyperLinkEdit1"
        Me.SuggestionsHyperLinkEdit1.NullText = "Suggestions?"
        Me.SuggestionsHyperLinkEdit1.SingleClick = True
        '
        'baredtitmRemoteSupport
        '
        Me.baredtitmRemoteSupport.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.baredtitmRemoteSupport.Edit = Me.RemoteSupportHyperlink
        Me.baredtitmRemoteSupport.Id = 108
        Me.baredtitmRemoteSupport.ItemAppearance.Normal.BackColor = System.Drawing.Color.Transparent
        Me.baredtitmRemoteSupport.ItemAppearance.Normal.Options.UseBackColor = True
        Me.baredtitmRemoteSupport.Name = "baredtitmRemoteSupport"
        Me.baredtitmRemoteSupport.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.All
        Me.baredtitmRemoteSupport.Width = 120
        '
        'RemoteSupportHyperlink
        '
        Me.RemoteSupportHyperlink.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.RemoteSupportHyperlink.Appearance.Options.UseBackColor = True
        Me.RemoteSupportHyperlink.AutoHeight = False
        Me.RemoteSupportHyperlink.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.RemoteSupportHyperlink.Caption = "Remote Support"
        Me.RemoteSupportHyperlink.Image = My.Resources.Resources.SupportIcon
        Me.RemoteSupportHyperlink.Name = "RemoteSupportHyperlink"
        Me.RemoteSupportHyperlink.NullText = "Remote Support"
        Me.RemoteSupportHyperlink.SingleClick = True
        '
        'barbtnitmFindClient
        '
        Me.barbtnitmFindClient.Caption = "&Find Client"
        Me.barbtnitmFindClient.CategoryGuid = New System.Guid("d109a5e2-fbee-45d6-8135-c02c3785836e")
        Me.barbtnitmFindClient.Glyph = My.Resources.Resources.clients_search_32
        Me.barbtnitmFindClient.Id = 99
        Me.barbtnitmFindClient.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys))
        Me.barbtnitmFindClient.Name = "barbtnitmFindClient"
        ToolTipTitleItem7.Appearance.Image = My.Resources.Resources.clients_search_16
        ToolTipTitleItem7.Appearance.Options.UseImage = True
        ToolTipTitleItem7.Image = My.Resources.Resources.clients_search_16
        ToolTipTitleItem7.Text = "Find Client"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Search for a Client by name. View Appointments, Add Documents, send SMS messages " & _
            "and more."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "Shortcut: Ctrl-F"
        SuperToolTip7.Items.Add(ToolTipTitleItem7)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem8)
        Me.barbtnitmFindClient.SuperTip = SuperToolTip7
        '
        'barbtnitmAppointments
        '
        Me.barbtnitmAppointments.Caption = "Appointment Book"
        Me.barbtnitmAppointments.CategoryGuid = New System.Guid("67466de0-bdd8-48c7-bd6b-28545e950ec7")
        Me.barbtnitmAppointments.Description = "Create, alter or delete Appointments."
        Me.barbtnitmAppointments.Glyph = My.Resources.Resources.calendar_month_16
        Me.barbtnitmAppointments.Id = 33
        Me.barbtnitmAppointments.LargeGlyph = My.Resources.Resources.calendar_month_32
        Me.barbtnitmAppointments.LargeGlyphHot = My.Resources.Resources.calendar_month_32h
        Me.barbtnitmAppointments.MinSize = New System.Drawing.Size(60, 0)
        Me.barbtnitmAppointments.Name = "barbtnitmAppointments"
        ToolTipTitleItem9.Appearance.Image = My.Resources.Resources.calendar_month_16
        ToolTipTitleItem9.Appearance.Options.UseImage = True
        ToolTipTitleItem9.Image = My.Resources.Resources.calendar_month_16
        ToolTipTitleItem9.Text = "Appointment Book"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Open the Appointment Book and bring it to the front."
        SuperToolTip8.Items.Add(ToolTipTitleItem9)
        SuperToolTip8.Items.Add(ToolTipItem8)
        Me.barbtnitmAppointments.SuperTip = SuperToolTip8
        '
        'barbtnitmClients
        '
        Me.barbtnitmClients.Caption = "Client Details"
        Me.barbtnitmClients.CategoryGuid = New System.Guid("d109a5e2-fbee-45d6-8135-c02c3785836e")
        Me.barbtnitmClients.Description = "Contact Info, Documents, Referrals, Consultation notes and History."
        Me.barbtnitmClients.Glyph = My.Resources.Resources.clients_16
        Me.barbtnitmClients.Id = 34
        Me.barbtnitmClients.LargeGlyph = My.Resources.Resources.clients_32
        Me.barbtnitmClients.LargeGlyphHot = My.Resources.Resources.clients_32h
        Me.barbtnitmClients.MinSize = New System.Drawing.Size(60, 0)
        Me.barbtnitmClients.Name = "barbtnitmClients"
        ToolTipTitleItem10.Appearance.Image = My.Resources.Resources.clients_16
        ToolTipTitleItem10.Appearance.Options.UseImage = True
        ToolTipTitleItem10.Image = My.Resources.Resources.clients_16
        ToolTipTitleItem10.Text = "Client Details"
        ToolTipItem9.LeftIndent = 6
        ToolTipItem9.Text = "Open the Client Details screen to view/edit Contact information, Consultation not" & _
            "es, History, Referrals and more."
        SuperToolTip9.Items.Add(ToolTipTitleItem10)
        SuperToolTip9.Items.Add(ToolTipItem9)
        Me.barbtnitmClients.SuperTip = SuperToolTip9
        '
        'barbtnitmLetters
        '
        Me.barbtnitmLetters.Caption = "New Editor"
        Me.barbtnitmLetters.CategoryGuid = New System.Guid("d109a5e2-fbee-45d6-8135-c02c3785836e")
        Me.barbtnitmLetters.Description = "Merge Client data into Templates. Create new Templates."
        Me.barbtnitmLetters.Glyph = My.Resources.Resources.document_write_16
        Me.barbtnitmLetters.Id = 80
        Me.barbtnitmLetters.LargeGlyph = My.Resources.Resources.document_write_32
        Me.barbtnitmLetters.LargeGlyphHot = My.Resources.Resources.document_write_32h
        Me.barbtnitmLetters.MinSize = New System.Drawing.Size(60, 0)
        Me.barbtnitmLetters.Name = "barbtnitmLetters"
        '
        'barbtnitmReminders
        '
        Me.barbtnitmReminders.Caption = "Reminders"
        Me.barbtnitmReminders.CategoryGuid = New System.Guid("d109a5e2-fbee-45d6-8135-c02c3785836e")
        Me.barbtnitmReminders.Description = "Send SMS and Email Reminders. Check status of sent SMS messages."
        Me.barbtnitmReminders.Glyph = My.Resources.Resources.time_frame_16
        Me.barbtnitmReminders.Id = 51
        Me.barbtnitmReminders.LargeGlyph = My.Resources.Resources.time_frame_32
        Me.barbtnitmReminders.LargeGlyphHot = My.Resources.Resources.time_frame_32h
        Me.barbtnitmReminders.MinSize = New System.Drawing.Size(60, 0)
        Me.barbtnitmReminders.Name = "barbtnitmReminders"
        Me.barbtnitmReminders.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.All
        ToolTipTitleItem11.Appearance.Image = My.Resources.Resources.time_frame_16
        ToolTipTitleItem11.Appearance.Options.UseImage = True
        ToolTipTitleItem11.Image = My.Resources.Resources.time_frame_16
        ToolTipTitleItem11.Text = "Email && SMS Reminders"
        ToolTipItem10.LeftIndent = 6
        ToolTipItem10.Text = "Send Reminders and view message results for any date."
        SuperToolTip10.Items.Add(ToolTipTitleItem11)
        SuperToolTip10.Items.Add(ToolTipItem10)
        Me.barbtnitmReminders.SuperTip = SuperToolTip10
        '
        'barbtnitmInvoices
        '
        Me.barbtnitmInvoices.Caption = "Invoices"
        Me.barbtnitmInvoices.CategoryGuid = New System.Guid("d109a5e2-fbee-45d6-8135-c02c3785836e")
        Me.barbtnitmInvoices.Description = "Invoicing and Payments."
        Me.barbtnitmInvoices.Id = 102
        Me.barbtnitmInvoices.LargeGlyph = My.Resources.Resources.invoice_32
        Me.barbtnitmInvoices.LargeGlyphHot = My.Resources.Resources.invoice_32h
        Me.barbtnitmInvoices.Name = "barbtnitmInvoices"
        '
        'barbtnitmReports
        '
        Me.barbtnitmReports.Caption = "Reports"
        Me.barbtnitmReports.CategoryGuid = New System.Guid("527da597-d3dc-4ce0-b7c9-591b5a3c849f")
        Me.barbtnitmReports.Glyph = My.Resources.Resources.spread_sheet_16
        Me.barbtnitmReports.Id = 50
        Me.barbtnitmReports.LargeGlyph = My.Resources.Resources.spread_sheet_32
        Me.barbtnitmReports.LargeGlyphHot = My.Resources.Resources.spread_sheet_32h
        Me.barbtnitmReports.MinSize = New System.Drawing.Size(60, 0)
        Me.barbtnitmReports.Name = "barbtnitmReports"
        '
        'barbtnitmSync
        '
        Me.barbtnitmSync.Caption = "Sync All"
        Me.barbtnitmSync.CategoryGuid = New System.Guid("d109a5e2-fbee-45d6-8135-c02c3785836e")
        Me.barbtnitmSync.Glyph = My.Resources.Resources.reload_16
        Me.barbtnitmSync.Id = 96
        Me.barbtnitmSync.LargeGlyph = My.Resources.Resources.reload_32
        Me.barbtnitmSync.LargeGlyphHot = My.Resources.Resources.reload_32_hot
        Me.barbtnitmSync.LargeWidth = 60
        Me.barbtnitmSync.Name = "barbtnitmSync"
        ToolTipTitleItem12.Appearance.Image = My.Resources.Resources.reload_16
        ToolTipTitleItem12.Appearance.Options.UseImage = True
        ToolTipTitleItem12.Image = My.Resources.Resources.reload_16
        ToolTipTitleItem12.Text = "Synchronise all data with the Server"
        ToolTipItem11.LeftIndent = 6
        ToolTipItem11.Text = "Synchronises all database tables with the vellaLix Server database"
        SuperToolTip11.Items.Add(ToolTipTitleItem12)
        SuperToolTip11.Items.Add(ToolTipItem11)
        Me.barbtnitmSync.SuperTip = SuperToolTip11
        '
        'barbtnitmOptions
        '
        Me.barbtnitmOptions.Caption = "Options"
        Me.barbtnitmOptions.CategoryGuid = New System.Guid("d109a5e2-fbee-45d6-8135-c02c3785836e")
        Me.barbtnitmOptions.Description = "Manage vellaLix options & Users, who can see your calendar and more."
        Me.barbtnitmOptions.Glyph = My.Resources.Resources.gear_16
        Me.barbtnitmOptions.Id = 35
        Me.barbtnitmOptions.LargeGlyph = My.Resources.Resources.gear_32
        Me.barbtnitmOptions.LargeGlyphHot = My.Resources.Resources.gear_32h
        Me.barbtnitmOptions.MinSize = New System.Drawing.Size(60, 0)
        Me.barbtnitmOptions.Name = "barbtnitmOptions"
        '
        'barbtnitmDataMaintenance
        '
        Me.barbtnitmDataMaintenance.Caption = "Data Maintenance"
        Me.barbtnitmDataMaintenance.CategoryGuid = New System.Guid("d109a5e2-fbee-45d6-8135-c02c3785836e")
        Me.barbtnitmDataMaintenance.Description = "Manage dropdown lists such as Medications, Postcodes and many more"
        Me.barbtnitmDataMaintenance.Glyph = My.Resources.Resources.ftp_site_config_16
        Me.barbtnitmDataMaintenance.Id = 101
        Me.barbtnitmDataMaintenance.LargeGlyph = My.Resources.Resources.ftp_site_config_32
        Me.barbtnitmDataMaintenance.LargeGlyphHot = My.Resources.Resources.ftp_site_config_321
        Me.barbtnitmDataMaintenance.Name = "barbtnitmDataMaintenance"
        Me.barbtnitmDataMaintenance.Visibility = DevExpress.XtraBars.BarItemVisibility.OnlyInCustomizing
        '
        'barbtnitmHelp
        '
        Me.barbtnitmHelp.Caption = "Help"
        Me.barbtnitmHelp.CategoryGuid = New System.Guid("d109a5e2-fbee-45d6-8135-c02c3785836e")
        Me.barbtnitmHelp.Description = "Open the vellaLix Help file."
        Me.barbtnitmHelp.Glyph = My.Resources.Resources.help_16
        Me.barbtnitmHelp.Id = 67
        Me.barbtnitmHelp.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F1)
        Me.barbtnitmHelp.LargeGlyph = My.Resources.Resources.help_32
        Me.barbtnitmHelp.LargeGlyphHot = My.Resources.Resources.help_32h
        Me.barbtnitmHelp.MinSize = New System.Drawing.Size(60, 0)
        Me.barbtnitmHelp.Name = "barbtnitmHelp"
        '
        'barbtnExitApp
        '
        Me.barbtnExitApp.Caption = "Exit"
        Me.barbtnExitApp.CategoryGuid = New System.Guid("d109a5e2-fbee-45d6-8135-c02c3785836e")
        Me.barbtnExitApp.Description = "Exit vellaLix."
        Me.barbtnExitApp.Glyph = My.Resources.Resources.door_close_16
        Me.barbtnExitApp.Id = 36
        Me.barbtnExitApp.LargeGlyph = My.Resources.Resources.door_close_32
        Me.barbtnExitApp.LargeGlyphHot = My.Resources.Resources.door_close_32h
        Me.barbtnExitApp.MinSize = New System.Drawing.Size(60, 0)
        Me.barbtnExitApp.Name = "barbtnExitApp"
        '
        'statBarLeft
        '
        Me.statBarLeft.AutoSize = DevExpress.XtraBars.BarStaticItemSize.Spring
        Me.statBarLeft.Caption = "Ready..."
        Me.statBarLeft.CategoryGuid = New System.Guid("d109a5e2-fbee-45d6-8135-c02c3785836e")
        Me.statBarLeft.Id = 20
        Me.statBarLeft.Name = "statBarLeft"
        Me.statBarLeft.TextAlignment = System.Drawing.StringAlignment.Near
        Me.statBarLeft.Width = 32
        '
        'baritmLocation
        '
        Me.baritmLocation.CategoryGuid = New System.Guid("d109a5e2-fbee-45d6-8135-c02c3785836e")
        Me.baritmLocation.Edit = Me.LocationLookupEdit
        Me.baritmLocation.EditValue = 0
        Me.baritmLocation.Id = 66
        Me.baritmLocation.Name = "baritmLocation"
        ToolTipTitleItem13.Appearance.Options.UseImage = True
        ToolTipTitleItem13.Text = "Location"
        ToolTipItem12.LeftIndent = 6
        ToolTipItem12.Text = "Current default location. Used in creating appointments"
        SuperToolTip12.Items.Add(ToolTipTitleItem13)
        SuperToolTip12.Items.Add(ToolTipItem12)
        Me.baritmLocation.SuperTip = SuperToolTip12
        Me.baritmLocation.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        Me.baritmLocation.Width = 150
        '
        'LocationLookupEdit
        '
        Me.LocationLookupEdit.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LocationLookupEdit.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LocationLookupEdit.Appearance.Options.UseBackColor = True
        Me.LocationLookupEdit.Appearance.Options.UseFont = True
        Me.LocationLookupEdit.Appearance.Options.UseTextOptions = True
        Me.LocationLookupEdit.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LocationLookupEdit.AutoHeight = False
        Me.LocationLookupEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.LocationLookupEdit.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LocationID", "Name1", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Location", "Name2")})
        Me.LocationLookupEdit.Name = "LocationLookupEdit"
        Me.LocationLookupEdit.NullText = ""
        '
        'SMSBalance
        '
        Me.SMSBalance.CategoryGuid = New System.Guid("d109a5e2-fbee-45d6-8135-c02c3785836e")
        Me.SMSBalance.Edit = Me.btnRefreshSMSBalance
        Me.SMSBalance.EditValue = "SMS Balance - x"
        Me.SMSBalance.Id = 85
        Me.SMSBalance.Name = "SMSBalance"
        Me.SMSBalance.Width = 150
        '
        'btnRefreshSMSBalance
        '
        Me.btnRefreshSMSBalance.AutoHeight = False
        ToolTipTitleItem14.Appearance.Image = My.Resources.Resources.reload_16
        ToolTipTitleItem14.Appearance.Options.UseImage = True
        ToolTipTitleItem14.Image = My.Resources.Resources.reload_16
        ToolTipTitleItem14.Text = "Refresh SMS Balance"
        ToolTipItem13.LeftIndent = 6
        ToolTipItem13.Text = "Click to connect to your SMS Provider and update your remaining balance"
        SuperToolTip13.Items.Add(ToolTipTitleItem14)
        SuperToolTip13.Items.Add(ToolTipItem13)
        Me.btnRefreshSMSBalance.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, True, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("btnRefreshSMSBalance.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "", Nothing, SuperToolTip13, True)})
        Me.btnRefreshSMSBalance.Name = "btnRefreshSMSBalance"
        Me.btnRefreshSMSBalance.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'barbtnitmSyncDBNow
        '
        Me.barbtnitmSyncDBNow.Caption = "Sync Database Now"
        Me.barbtnitmSyncDBNow.CategoryGuid = New System.Guid("d109a5e2-fbee-45d6-8135-c02c3785836e")
        Me.barbtnitmSyncDBNow.Id = 104
        Me.barbtnitmSyncDBNow.Name = "barbtnitmSyncDBNow"
        Me.barbtnitmSyncDBNow.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'BarAndDockingController1
        '
        Me.BarAndDockingController1.PropertiesBar.AllowLinkLighting = False
        Me.BarAndDockingController1.PropertiesBar.DefaultGlyphSize = New System.Drawing.Size(16, 16)
        Me.BarAndDockingController1.PropertiesBar.DefaultLargeGlyphSize = New System.Drawing.Size(32, 32)
        '
        'barbtnitmExit
        '
        Me.barbtnitmExit.Caption = "E&xit"
        Me.barbtnitmExit.CategoryGuid = New System.Guid("d109a5e2-fbee-45d6-8135-c02c3785836e")
        Me.barbtnitmExit.Id = 6
        Me.barbtnitmExit.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys))
        Me.barbtnitmExit.Name = "barbtnitmExit"
        '
        'statusBarRight
        '
        Me.statusBarRight.AutoSize = DevExpress.XtraBars.BarStaticItemSize.Spring
        Me.statusBarRight.CategoryGuid = New System.Guid("d109a5e2-fbee-45d6-8135-c02c3785836e")
        Me.statusBarRight.Id = 21
        Me.statusBarRight.Name = "statusBarRight"
        Me.statusBarRight.TextAlignment = System.Drawing.StringAlignment.Near
        Me.statusBarRight.Width = 32
        '
        'barbtnUsers
        '
        Me.barbtnUsers.Caption = "Users"
        Me.barbtnUsers.CategoryGuid = New System.Guid("d109a5e2-fbee-45d6-8135-c02c3785836e")
        Me.barbtnUsers.Id = 23
        Me.barbtnUsers.Name = "barbtnUsers"
        '
        'baritmView
        '
        Me.baritmView.Caption = "&View"
        Me.baritmView.CategoryGuid = New System.Guid("d109a5e2-fbee-45d6-8135-c02c3785836e")
        Me.baritmView.Id = 24
        Me.baritmView.Name = "baritmView"
        '
        'barbtnWeekCal
        '
        Me.barbtnWeekCal.Caption = "Week"
        Me.barbtnWeekCal.CategoryGuid = New System.Guid("67466de0-bdd8-48c7-bd6b-28545e950ec7")
        Me.barbtnWeekCal.Id = 30
        Me.barbtnWeekCal.Name = "barbtnWeekCal"
        Me.barbtnWeekCal.Tag = 2
        '
        'barbtnMonthCal
        '
        Me.barbtnMonthCal.Caption = "Month"
        Me.barbtnMonthCal.CategoryGuid = New System.Guid("67466de0-bdd8-48c7-bd6b-28545e950ec7")
        Me.barbtnMonthCal.Id = 31
        Me.barbtnMonthCal.Name = "barbtnMonthCal"
        Me.barbtnMonthCal.Tag = 3
        '
        'barbtnitmToday
        '
        Me.barbtnitmToday.Caption = "Today"
        Me.barbtnitmToday.CategoryGuid = New System.Guid("67466de0-bdd8-48c7-bd6b-28545e950ec7")
        Me.barbtnitmToday.Id = 37
        Me.barbtnitmToday.Name = "barbtnitmToday"
        '
        'barbtnitmDay
        '
        Me.barbtnitmDay.Caption = "Day"
        Me.barbtnitmDay.CategoryGuid = New System.Guid("67466de0-bdd8-48c7-bd6b-28545e950ec7")
        Me.barbtnitmDay.Id = 40
        Me.barbtnitmDay.Name = "barbtnitmDay"
        '
        'barbtnitmWorkWeek
        '
        Me.barbtnitmWorkWeek.Caption = "Work Week"
        Me.barbtnitmWorkWeek.CategoryGuid = New System.Guid("67466de0-bdd8-48c7-bd6b-28545e950ec7")
        Me.barbtnitmWorkWeek.Id = 41
        Me.barbtnitmWorkWeek.Name = "barbtnitmWorkWeek"
        '
        'barbtnitmWeek
        '
        Me.barbtnitmWeek.Caption = "Week"
        Me.barbtnitmWeek.CategoryGuid = New System.Guid("67466de0-bdd8-48c7-bd6b-28545e950ec7")
        Me.barbtnitmWeek.Id = 42
        Me.barbtnitmWeek.Name = "barbtnitmWeek"
        '
        'barbtnitmMonth
        '
        Me.barbtnitmMonth.Caption = "Month"
        Me.barbtnitmMonth.CategoryGuid = New System.Guid("67466de0-bdd8-48c7-bd6b-28545e950ec7")
        Me.barbtnitmMonth.Id = 43
        Me.barbtnitmMonth.Name = "barbtnitmMonth"
        '
        'BarSubItem8
        '
        Me.BarSubItem8.Caption = "New"
        Me.BarSubItem8.CategoryGuid = New System.Guid("d109a5e2-fbee-45d6-8135-c02c3785836e")
        Me.BarSubItem8.Id = 47
        Me.BarSubItem8.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.barbtnitmMenuNewAppointment), New DevExpress.XtraBars.LinkPersistInfo(Me.barbtnitmMenuNewPatient)})
        Me.BarSubItem8.Name = "BarSubItem8"
        '
        'barbtnitmMenuNewAppointment
        '
        Me.barbtnitmMenuNewAppointment.Caption = "Appointment"
        Me.barbtnitmMenuNewAppointment.CategoryGuid = New System.Guid("d109a5e2-fbee-45d6-8135-c02c3785836e")
        Me.barbtnitmMenuNewAppointment.Id = 48
        Me.barbtnitmMenuNewAppointment.Name = "barbtnitmMenuNewAppointment"
        '
        'barbtnitmMenuNewPatient
        '
        Me.barbtnitmMenuNewPatient.Caption = "Client"
        Me.barbtnitmMenuNewPatient.CategoryGuid = New System.Guid("d109a5e2-fbee-45d6-8135-c02c3785836e")
        Me.barbtnitmMenuNewPatient.Id = 49
        Me.barbtnitmMenuNewPatient.Name = "barbtnitmMenuNewPatient"
        '
        'barbtnitmTemplates
        '
        Me.barbtnitmTemplates.Caption = "Templates"
        Me.barbtnitmTemplates.CategoryGuid = New System.Guid("d109a5e2-fbee-45d6-8135-c02c3785836e")
        Me.barbtnitmTemplates.Id = 52
        Me.barbtnitmTemplates.Name = "barbtnitmTemplates"
        '
        'baritmTemplateEditor
        '
        Me.baritmTemplateEditor.Caption = "Template Editor"
        Me.baritmTemplateEditor.CategoryGuid = New System.Guid("d109a5e2-fbee-45d6-8135-c02c3785836e")
        Me.baritmTemplateEditor.Id = 78
        Me.baritmTemplateEditor.Name = "baritmTemplateEditor"
        '
        'baritmSyncEverything
        '
        Me.baritmSyncEverything.Caption = "Sync Everything"
        Me.baritmSyncEverything.CategoryGuid = New System.Guid("d109a5e2-fbee-45d6-8135-c02c3785836e")
        Me.baritmSyncEverything.Id = 93
        Me.baritmSyncEverything.Name = "baritmSyncEverything"
        '
        'DefaultToolTipController1
        '
        Me.DefaultToolTipController1.DefaultController.AutoPopDelay = 10000
        '
        'NavBarGroupControlContainer1
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.NavBarGroupControlContainer1, DevExpress.Utils.DefaultBoolean.[Default])
        Me.NavBarGroupControlContainer1.Controls.Add(Me.DateNavigator1)
        Me.NavBarGroupControlContainer1.Name = "NavBarGroupControlContainer1"
        Me.NavBarGroupControlContainer1.Size = New System.Drawing.Size(206, 272)
        Me.NavBarGroupControlContainer1.TabIndex = 0
        '
        'DateNavigator1
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.DateNavigator1, DevExpress.Utils.DefaultBoolean.[Default])
        Me.DateNavigator1.DateTime = New Date(2011, 10, 21, 0, 0, 0, 0)
        Me.DateNavigator1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DateNavigator1.HotDate = Nothing
        Me.DateNavigator1.Location = New System.Drawing.Point(0, 0)
        Me.DateNavigator1.Multiselect = False
        Me.DateNavigator1.Name = "DateNavigator1"
        Me.DateNavigator1.ShowWeekNumbers = False
        Me.DateNavigator1.Size = New System.Drawing.Size(206, 272)
        Me.DateNavigator1.TabIndex = 1
        '
        'NavBarGroupControlContainer2
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.NavBarGroupControlContainer2, DevExpress.Utils.DefaultBoolean.[Default])
        Me.NavBarGroupControlContainer2.Controls.Add(Me.tbpClientNav)
        Me.NavBarGroupControlContainer2.Name = "NavBarGroupControlContainer2"
        Me.NavBarGroupControlContainer2.Size = New System.Drawing.Size(202, 271)
        Me.NavBarGroupControlContainer2.TabIndex = 1
        '
        'tbpClientNav
        '
        Me.tbpClientNav.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbpClientNav.Location = New System.Drawing.Point(0, 0)
        Me.tbpClientNav.MultiLine = DevExpress.Utils.DefaultBoolean.[True]
        Me.tbpClientNav.Name = "tbpClientNav"
        Me.tbpClientNav.SelectedTabPage = Me.tbpClientMRU
        Me.tbpClientNav.Size = New System.Drawing.Size(202, 271)
        Me.tbpClientNav.TabIndex = 3
        Me.tbpClientNav.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tbpClientMRU, Me.tbpPrevAppt})
        '
        'tbpClientMRU
        '
        Me.tbpClientMRU.Controls.Add(Me.pnlMRUClients)
        Me.tbpClientMRU.Name = "tbpClientMRU"
        Me.tbpClientMRU.Size = New System.Drawing.Size(196, 243)
        Me.tbpClientMRU.Text = "Recently Viewed"
        '
        'pnlMRUClients
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.pnlMRUClients, DevExpress.Utils.DefaultBoolean.[Default])
        Me.pnlMRUClients.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMRUClients.Location = New System.Drawing.Point(0, 0)
        Me.pnlMRUClients.Name = "pnlMRUClients"
        Me.pnlMRUClients.Size = New System.Drawing.Size(196, 243)
        Me.pnlMRUClients.TabIndex = 2
        '
        'tbpPrevAppt
        '
        Me.tbpPrevAppt.Controls.Add(Me.grdClientAppt)
        Me.tbpPrevAppt.Name = "tbpPrevAppt"
        Me.tbpPrevAppt.Size = New System.Drawing.Size(196, 243)
        Me.tbpPrevAppt.Text = "Prev. Appt."
        Me.tbpPrevAppt.Tooltip = "Previous Appointments for the currently selected Client"
        '
        'grdClientAppt
        '
        Me.grdClientAppt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdClientAppt.Location = New System.Drawing.Point(0, 0)
        Me.grdClientAppt.MainView = Me.gvClientAppts
        Me.grdClientAppt.MenuManager = Me.RibbonControl1
        Me.grdClientAppt.Name = "grdClientAppt"
        Me.grdClientAppt.Size = New System.Drawing.Size(196, 243)
        Me.grdClientAppt.TabIndex = 0
        Me.grdClientAppt.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvClientAppts})
        '
        'gvClientAppts
        '
        Me.gvClientAppts.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colClientGUID, Me.colAppointmentGUID, Me.colApptDate, Me.colConsultType})
        Me.gvClientAppts.GridControl = Me.grdClientAppt
        Me.gvClientAppts.Name = "gvClientAppts"
        Me.gvClientAppts.OptionsBehavior.Editable = False
        Me.gvClientAppts.OptionsCustomization.AllowColumnMoving = False
        Me.gvClientAppts.OptionsCustomization.AllowFilter = False
        Me.gvClientAppts.OptionsCustomization.AllowGroup = False
        Me.gvClientAppts.OptionsDetail.EnableMasterViewMode = False
        Me.gvClientAppts.OptionsFilter.AllowColumnMRUFilterList = False
        Me.gvClientAppts.OptionsFilter.AllowMRUFilterList = False
        Me.gvClientAppts.OptionsMenu.EnableColumnMenu = False
        Me.gvClientAppts.OptionsSelection.MultiSelect = True
        Me.gvClientAppts.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        Me.gvClientAppts.OptionsSelection.UseIndicatorForSelection = False
        Me.gvClientAppts.OptionsView.ShowColumnHeaders = False
        Me.gvClientAppts.OptionsView.ShowDetailButtons = False
        Me.gvClientAppts.OptionsView.ShowGroupPanel = False
        Me.gvClientAppts.OptionsView.ShowIndicator = False
        '
        'colClientGUID
        '
        Me.colClientGUID.Caption = "ClientGUID"
        Me.colClientGUID.FieldName = "Client.ClientGUID"
        Me.colClientGUID.Name = "colClientGUID"
        '
        'colAppointmentGUID
        '
        Me.colAppointmentGUID.Caption = "AppointmentGUID"
        Me.colAppointmentGUID.FieldName = "AppointmentGUID"
        Me.colAppointmentGUID.Name = "colAppointmentGUID"
        '
        'colApptDate
        '
        Me.colApptDate.Caption = "Appointment Date"
        Me.colApptDate.DisplayFormat.FormatString = "d"
        Me.colApptDate.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colApptDate.FieldName = "AppointmentStartTime"
        Me.colApptDate.Name = "colApptDate"
        Me.colApptDate.Visible = True
        Me.colApptDate.VisibleIndex = 0
        '
        'colConsultType
        '
        Me.colConsultType.Caption = "Consultation Type"
        Me.colConsultType.FieldName = "ConsultationType"
        Me.colConsultType.Name = "colConsultType"
        Me.colConsultType.Visible = True
        Me.colConsultType.VisibleIndex = 1
        '
        'RibbonControl1
        '
        Me.RibbonControl1.ApplicationButtonDropDownControl = Me.pmAppMain
        Me.RibbonControl1.ApplicationButtonText = Nothing
        Me.RibbonControl1.ApplicationCaption = "vellaLix"
        Me.RibbonControl1.AutoSizeItems = True
        Me.RibbonControl1.Categories.AddRange(New DevExpress.XtraBars.BarManagerCategory() {New DevExpress.XtraBars.BarManagerCategory("Appointments", New System.Guid("67466de0-bdd8-48c7-bd6b-28545e950ec7")), New DevExpress.XtraBars.BarManagerCategory("Reports", New System.Guid("527da597-d3dc-4ce0-b7c9-591b5a3c849f")), New DevExpress.XtraBars.BarManagerCategory("Main", New System.Guid("d109a5e2-fbee-45d6-8135-c02c3785836e"))})
        Me.RibbonControl1.ExpandCollapseItem.Id = 0
        Me.RibbonControl1.Images = Me.imageCollectionPins
        Me.RibbonControl1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonControl1.ExpandCollapseItem, Me.barbtnitmExit, Me.baritmSystem, Me.baritmWindows, Me.MDIForms, Me.baritmHelp, Me.barbtnitmSendScreenshot, Me.barbtnitmOnlineHelp, Me.barbtnitmAbout, Me.barbtnitmHelpSmall, Me.barbtnmnuOptions, Me.statBarLeft, Me.statusBarRight, Me.barbtnUsers, Me.baritmView, Me.barbtnWeekCal, Me.barbtnMonthCal, Me.barbtnitmAppointments, Me.barbtnitmClients, Me.barbtnitmOptions, Me.barbtnExitApp, Me.barbtnitmToday, Me.barbtnitmDay, Me.barbtnitmWorkWeek, Me.barbtnitmWeek, Me.barbtnitmMonth, Me.BarSubItem8, Me.barbtnitmMenuNewAppointment, Me.barbtnitmMenuNewPatient, Me.barbtnitmReports, Me.barbtnitmReminders, Me.barbtnitmTemplates, Me.barbtnitmMaintenance, Me.barbtnitmTestForm, Me.barbtnitmClientBirthdays, Me.barbtnitmClientExport, Me.baritmReports, Me.baritmFile, Me.barbtnitmExitSmall, Me.baritmLocation, Me.barbtnitmHelp, Me.barbtnitmTransactionSummary, Me.barbtnitmNewClient, Me.barbtnitmNewAppointment, Me.barbtnitmRemindersSmall, Me.barbtnitmPaymentDetails, Me.barbtnitmSetupWizard, Me.baritmLetters, Me.baritmLetterEditor, Me.baritmTemplateEditor, Me.barbtnitmLetters, Me.SMSBalance, Me.barbtnitmFullClientExport, Me.barbtnitmMergeClientRecords, Me.baritmSyncEverything, Me.barbtnItmResetTransactions, Me.barbtnitmSync, Me.barbtnitmReferralReport, Me.barbtnitmFindClient, Me.barbtnitmSyncFiles, Me.barbtnitmDataMaintenance, Me.barbtnitmInvoices, Me.baredtitmSuggestions, Me.barbtnitmSyncDBNow, Me.barbtnitmActivateLicense, Me.barbtnitmRecreateAppointments, Me.baredtitmRemoteSupport, Me.barbtnitmApptNotInvoiced, Me.barbtnitmApptSummary, Me.barbtnitmClientDocument, Me.barbtnitmClientEmail, Me.barbtnitmClientPhoneCall, Me.barbtnitmItemSalesReport, Me.barbtnitemOpenInvoices, Me.barbtnitmOutstandingBalance, Me.barbtnitmOutstandingInvoices, Me.barbtnitmClientStats, Me.barbtnitmNewClientWindow, Me.barbtnItmClientAnalysis, Me.baredtitmSkin, Me.baredtitmCheckForUpdates, Me.statBarNetworkMode, Me.statBarLastUpdate1, Me.baredtitmGettingStarted, Me.barbtnitemClientImport, Me.barbtnitmGettingStarted})
        Me.RibbonControl1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl1.MaxItemId = 40
        Me.RibbonControl1.MdiMergeStyle = DevExpress.XtraBars.Ribbon.RibbonMdiMergeStyle.Always
        Me.RibbonControl1.Name = "RibbonControl1"
        Me.RibbonControl1.PageCategories.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageCategory() {Me.SystemRibbonPageCategory})
        Me.RibbonControl1.PageHeaderItemLinks.Add(Me.baredtitmGettingStarted)
        Me.RibbonControl1.PageHeaderItemLinks.Add(Me.baredtitmCheckForUpdates)
        Me.RibbonControl1.PageHeaderItemLinks.Add(Me.baredtitmSuggestions)
        Me.RibbonControl1.PageHeaderItemLinks.Add(Me.baredtitmRemoteSupport)
        Me.RibbonControl1.PageHeaderItemLinks.Add(Me.barbtnitmHelpSmall)
        Me.RibbonControl1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.pgeAppointments, Me.pgeClients, Me.pgeReports, Me.pgeLetters, Me.pgeInvoices})
        Me.RibbonControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.LocationLookupEdit, Me.btnRefreshSMSBalance, Me.SuggestionsHyperLinkEdit1, Me.RemoteSupportHyperlink, Me.ddSkin, Me.CheckForUpdatesHyperlink, Me.txtNetworkMode, Me.txtLastUpdate, Me.GettingStartedHyperLinkEdit})
        Me.RibbonControl1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonControlStyle.Office2010
        Me.RibbonControl1.ShowCategoryInCaption = False
        Me.RibbonControl1.ShowExpandCollapseButton = DevExpress.Utils.DefaultBoolean.[True]
        Me.RibbonControl1.ShowToolbarCustomizeItem = False
        Me.RibbonControl1.Size = New System.Drawing.Size(1185, 144)
        Me.RibbonControl1.StatusBar = Me.RibbonStatusBar1
        Me.RibbonControl1.Toolbar.ItemLinks.Add(Me.barbtnitmAppointments)
        Me.RibbonControl1.Toolbar.ItemLinks.Add(Me.barbtnitmNewAppointment)
        Me.RibbonControl1.Toolbar.ItemLinks.Add(Me.barbtnitmFindClient)
        Me.RibbonControl1.Toolbar.ItemLinks.Add(Me.barbtnitmClients)
        Me.RibbonControl1.Toolbar.ItemLinks.Add(Me.barbtnitmNewClient)
        Me.RibbonControl1.Toolbar.ItemLinks.Add(Me.barbtnitmReminders)
        Me.RibbonControl1.Toolbar.ShowCustomizeItem = False
        '
        'pmAppMain
        '
        Me.pmAppMain.ItemLinks.Add(Me.barbtnitmAppointments)
        Me.pmAppMain.ItemLinks.Add(Me.barbtnitmClients)
        Me.pmAppMain.ItemLinks.Add(Me.barbtnitmInvoices)
        Me.pmAppMain.ItemLinks.Add(Me.barbtnitmLetters)
        Me.pmAppMain.ItemLinks.Add(Me.barbtnitmReminders)
        Me.pmAppMain.ItemLinks.Add(Me.barbtnitmDataMaintenance)
        Me.pmAppMain.ItemLinks.Add(Me.barbtnitmOptions)
        Me.pmAppMain.ItemLinks.Add(Me.barbtnitmHelp)
        Me.pmAppMain.ItemLinks.Add(Me.barbtnExitApp)
        Me.pmAppMain.Name = "pmAppMain"
        Me.pmAppMain.Ribbon = Me.RibbonControl1
        '
        'imageCollectionPins
        '
        Me.imageCollectionPins.ImageSize = New System.Drawing.Size(15, 15)
        Me.imageCollectionPins.ImageStream = CType(resources.GetObject("imageCollectionPins.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imageCollectionPins.Images.SetKeyName(2, "ajax-loader.gif")
        '
        'barbtnitmApptNotInvoiced
        '
        Me.barbtnitmApptNotInvoiced.Caption = "Appointments Not Invoiced"
        Me.barbtnitmApptNotInvoiced.Glyph = My.Resources.Resources.calendar_month_cancel_16
        Me.barbtnitmApptNotInvoiced.Id = 5
        Me.barbtnitmApptNotInvoiced.LargeGlyph = My.Resources.Resources.calendar_month_cancel_32
        Me.barbtnitmApptNotInvoiced.Name = "barbtnitmApptNotInvoiced"
        ToolTipTitleItem15.Appearance.Image = My.Resources.Resources.calendar_month_cancel_16
        ToolTipTitleItem15.Appearance.Options.UseImage = True
        ToolTipTitleItem15.Image = My.Resources.Resources.calendar_month_cancel_16
        ToolTipTitleItem15.Text = "Appointments not Invoiced"
        ToolTipItem14.LeftIndent = 6
        ToolTipItem14.Text = "Appointments that have no associated Invoice."
        SuperToolTip14.Items.Add(ToolTipTitleItem15)
        SuperToolTip14.Items.Add(ToolTipItem14)
        Me.barbtnitmApptNotInvoiced.SuperTip = SuperToolTip14
        '
        'barbtnitmApptSummary
        '
        Me.barbtnitmApptSummary.Caption = "Appointment Summary"
        Me.barbtnitmApptSummary.Glyph = My.Resources.Resources.calendar_month_write_16
        Me.barbtnitmApptSummary.Id = 6
        Me.barbtnitmApptSummary.LargeGlyph = My.Resources.Resources.calendar_month_write_32
        Me.barbtnitmApptSummary.Name = "barbtnitmApptSummary"
        ToolTipTitleItem16.Appearance.Image = My.Resources.Resources.calendar_month_write_16
        ToolTipTitleItem16.Appearance.Options.UseImage = True
        ToolTipTitleItem16.Image = My.Resources.Resources.calendar_month_write_16
        ToolTipTitleItem16.Text = "Appointment Summary"
        ToolTipItem15.LeftIndent = 6
        ToolTipItem15.Text = "View a summary of all Appointments over any selected Date Range."
        SuperToolTip15.Items.Add(ToolTipTitleItem16)
        SuperToolTip15.Items.Add(ToolTipItem15)
        Me.barbtnitmApptSummary.SuperTip = SuperToolTip15
        '
        'barbtnitmClientDocument
        '
        Me.barbtnitmClientDocument.Caption = "Attach Document"
        Me.barbtnitmClientDocument.Glyph = My.Resources.Resources.document_add_16
        Me.barbtnitmClientDocument.Id = 7
        Me.barbtnitmClientDocument.LargeGlyph = My.Resources.Resources.document_add_32
        Me.barbtnitmClientDocument.Name = "barbtnitmClientDocument"
        Me.barbtnitmClientDocument.RibbonStyle = CType((DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText Or DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText), DevExpress.XtraBars.Ribbon.RibbonItemStyles)
        ToolTipTitleItem17.Appearance.Image = My.Resources.Resources.document_add_16
        ToolTipTitleItem17.Appearance.Options.UseImage = True
        ToolTipTitleItem17.Image = My.Resources.Resources.document_add_16
        ToolTipTitleItem17.Text = "Add a  Document"
        ToolTipItem16.LeftIndent = 6
        ToolTipItem16.Text = "Scan or Import a document and link it to a Clients Record"
        SuperToolTip16.Items.Add(ToolTipTitleItem17)
        SuperToolTip16.Items.Add(ToolTipItem16)
        Me.barbtnitmClientDocument.SuperTip = SuperToolTip16
        '
        'barbtnitmClientEmail
        '
        Me.barbtnitmClientEmail.Caption = "Attach Email"
        Me.barbtnitmClientEmail.Glyph = My.Resources.Resources.mail_add_16
        Me.barbtnitmClientEmail.Id = 8
        Me.barbtnitmClientEmail.LargeGlyph = My.Resources.Resources.mail_add_32
        Me.barbtnitmClientEmail.Name = "barbtnitmClientEmail"
        Me.barbtnitmClientEmail.RibbonStyle = CType((DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText Or DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText), DevExpress.XtraBars.Ribbon.RibbonItemStyles)
        ToolTipTitleItem18.Appearance.Image = My.Resources.Resources.mail_add_16
        ToolTipTitleItem18.Appearance.Options.UseImage = True
        ToolTipTitleItem18.Image = My.Resources.Resources.mail_add_16
        ToolTipTitleItem18.Text = "Add an email"
        ToolTipItem17.LeftIndent = 6
        ToolTipItem17.Text = "Drag and drop an email from Outlook, Outlook Express or Windows Mail and link it " & _
            "to a Clients Record"
        SuperToolTip17.Items.Add(ToolTipTitleItem18)
        SuperToolTip17.Items.Add(ToolTipItem17)
        Me.barbtnitmClientEmail.SuperTip = SuperToolTip17
        '
        'barbtnitmClientPhoneCall
        '
        Me.barbtnitmClientPhoneCall.Caption = "Record Phone Contact"
        Me.barbtnitmClientPhoneCall.Glyph = My.Resources.Resources.telephone_add_16
        Me.barbtnitmClientPhoneCall.Id = 9
        Me.barbtnitmClientPhoneCall.Name = "barbtnitmClientPhoneCall"
        Me.barbtnitmClientPhoneCall.RibbonStyle = CType((DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText Or DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText), DevExpress.XtraBars.Ribbon.RibbonItemStyles)
        '
        'barbtnitmItemSalesReport
        '
        Me.barbtnitmItemSalesReport.Caption = "Item Sales Report"
        Me.barbtnitmItemSalesReport.Glyph = My.Resources.Resources.sign_dollar_info_16
        Me.barbtnitmItemSalesReport.Id = 10
        Me.barbtnitmItemSalesReport.LargeGlyph = My.Resources.Resources.sign_dollar_info_32
        Me.barbtnitmItemSalesReport.Name = "barbtnitmItemSalesReport"
        ToolTipTitleItem19.Appearance.Image = My.Resources.Resources.sign_dollar_info_16
        ToolTipTitleItem19.Appearance.Options.UseImage = True
        ToolTipTitleItem19.Image = My.Resources.Resources.sign_dollar_info_16
        ToolTipTitleItem19.Text = "Item Sales Report"
        ToolTipItem18.LeftIndent = 6
        ToolTipItem18.Text = "Breakdown of items sold (Consultations and other sundry items), over any selected" & _
            " period."
        SuperToolTip18.Items.Add(ToolTipTitleItem19)
        SuperToolTip18.Items.Add(ToolTipItem18)
        Me.barbtnitmItemSalesReport.SuperTip = SuperToolTip18
        '
        'barbtnitemOpenInvoices
        '
        Me.barbtnitemOpenInvoices.Caption = "Open Invoices"
        Me.barbtnitemOpenInvoices.Glyph = My.Resources.Resources.invoice_add_16
        Me.barbtnitemOpenInvoices.Id = 11
        Me.barbtnitemOpenInvoices.LargeGlyph = My.Resources.Resources.invoice_add_32
        Me.barbtnitemOpenInvoices.Name = "barbtnitemOpenInvoices"
        ToolTipTitleItem20.Appearance.Image = My.Resources.Resources.invoice_add_16
        ToolTipTitleItem20.Appearance.Options.UseImage = True
        ToolTipTitleItem20.Image = My.Resources.Resources.invoice_add_16
        ToolTipTitleItem20.Text = "Open Invoices"
        ToolTipItem19.LeftIndent = 6
        ToolTipItem19.Text = "Invoices that have not yet been 'closed' (finalised) and sent to the Client or 3r" & _
            "d Party for Payment"
        SuperToolTip19.Items.Add(ToolTipTitleItem20)
        SuperToolTip19.Items.Add(ToolTipItem19)
        Me.barbtnitemOpenInvoices.SuperTip = SuperToolTip19
        '
        'barbtnitmOutstandingBalance
        '
        Me.barbtnitmOutstandingBalance.Caption = "Outstanding Balance"
        Me.barbtnitmOutstandingBalance.Glyph = My.Resources.Resources.balance_info_16
        Me.barbtnitmOutstandingBalance.Id = 12
        Me.barbtnitmOutstandingBalance.LargeGlyph = My.Resources.Resources.balance_info_32
        Me.barbtnitmOutstandingBalance.Name = "barbtnitmOutstandingBalance"
        ToolTipTitleItem21.Appearance.Image = My.Resources.Resources.balance_info_16
        ToolTipTitleItem21.Appearance.Options.UseImage = True
        ToolTipTitleItem21.Image = My.Resources.Resources.balance_info_16
        ToolTipTitleItem21.Text = "Outstanding Balance Report"
        ToolTipItem20.LeftIndent = 6
        ToolTipItem20.Text = "View Clients that have an Outstanding balance"
        SuperToolTip20.Items.Add(ToolTipTitleItem21)
        SuperToolTip20.Items.Add(ToolTipItem20)
        Me.barbtnitmOutstandingBalance.SuperTip = SuperToolTip20
        '
        'barbtnitmOutstandingInvoices
        '
        Me.barbtnitmOutstandingInvoices.Caption = "Outstanding Invoices"
        Me.barbtnitmOutstandingInvoices.Glyph = My.Resources.Resources.invoice_clock_16
        Me.barbtnitmOutstandingInvoices.Id = 13
        Me.barbtnitmOutstandingInvoices.LargeGlyph = My.Resources.Resources.invoice_clock_32
        Me.barbtnitmOutstandingInvoices.Name = "barbtnitmOutstandingInvoices"
        ToolTipTitleItem22.Appearance.Image = My.Resources.Resources.invoice_clock_16
        ToolTipTitleItem22.Appearance.Options.UseImage = True
        ToolTipTitleItem22.Image = My.Resources.Resources.invoice_clock_16
        ToolTipTitleItem22.Text = "Outstanding Invoice Report"
        ToolTipItem21.LeftIndent = 6
        ToolTipItem21.Text = "Invoices that do not have a corresponding Payment record attached."
        SuperToolTip21.Items.Add(ToolTipTitleItem22)
        SuperToolTip21.Items.Add(ToolTipItem21)
        Me.barbtnitmOutstandingInvoices.SuperTip = SuperToolTip21
        '
        'barbtnitmClientStats
        '
        Me.barbtnitmClientStats.Caption = "Statistics"
        Me.barbtnitmClientStats.Glyph = My.Resources.Resources.network_monitor_16
        Me.barbtnitmClientStats.Id = 14
        Me.barbtnitmClientStats.LargeGlyph = My.Resources.Resources.network_monitor_32
        Me.barbtnitmClientStats.Name = "barbtnitmClientStats"
        '
        'barbtnitmNewClientWindow
        '
        Me.barbtnitmNewClientWindow.Caption = "New Client Window"
        Me.barbtnitmNewClientWindow.Glyph = My.Resources.Resources.administrator_next_16
        Me.barbtnitmNewClientWindow.Id = 18
        Me.barbtnitmNewClientWindow.LargeGlyph = My.Resources.Resources.administrator_next_32
        Me.barbtnitmNewClientWindow.Name = "barbtnitmNewClientWindow"
        ToolTipTitleItem23.Text = "New Client Window"
        ToolTipItem22.LeftIndent = 6
        ToolTipItem22.Text = "Open an Additional Client Window - e.g. when consulting with 2 or more Clients op" & _
            "en additional windows to record Consultation Notes for each Client."
        SuperToolTip22.Items.Add(ToolTipTitleItem23)
        SuperToolTip22.Items.Add(ToolTipItem22)
        Me.barbtnitmNewClientWindow.SuperTip = SuperToolTip22
        '
        'barbtnItmClientAnalysis
        '
        Me.barbtnItmClientAnalysis.Caption = "Analysis"
        Me.barbtnItmClientAnalysis.Glyph = My.Resources.Resources.role_16
        Me.barbtnItmClientAnalysis.Id = 22
        Me.barbtnItmClientAnalysis.LargeGlyph = My.Resources.Resources.role_32
        Me.barbtnItmClientAnalysis.Name = "barbtnItmClientAnalysis"
        '
        'baredtitmSkin
        '
        Me.baredtitmSkin.Edit = Me.ddSkin
        Me.baredtitmSkin.Id = 23
        Me.baredtitmSkin.Name = "baredtitmSkin"
        Me.baredtitmSkin.Width = 150
        '
        'ddSkin
        '
        Me.ddSkin.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddSkin.Name = "ddSkin"
        '
        'baredtitmCheckForUpdates
        '
        Me.baredtitmCheckForUpdates.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.baredtitmCheckForUpdates.Edit = Me.CheckForUpdatesHyperlink
        Me.baredtitmCheckForUpdates.Id = 24
        Me.baredtitmCheckForUpdates.ItemAppearance.Normal.BackColor = System.Drawing.Color.Transparent
        Me.baredtitmCheckForUpdates.ItemAppearance.Normal.Options.UseBackColor = True
        Me.baredtitmCheckForUpdates.Name = "baredtitmCheckForUpdates"
        Me.baredtitmCheckForUpdates.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.All
        Me.baredtitmCheckForUpdates.Width = 140
        '
        'CheckForUpdatesHyperlink
        '
        Me.CheckForUpdatesHyperlink.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.CheckForUpdatesHyperlink.Appearance.Options.UseBackColor = True
        Me.CheckForUpdatesHyperlink.AutoHeight = False
        Me.CheckForUpdatesHyperlink.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.CheckForUpdatesHyperlink.Caption = "Check for Updates"
        Me.CheckForUpdatesHyperlink.Image = My.Resources.Resources.arrow_bi_reload_16
        Me.CheckForUpdatesHyperlink.Name = "CheckForUpdatesHyperlink"
        Me.CheckForUpdatesHyperlink.NullText = "Check for Updates"
        Me.CheckForUpdatesHyperlink.SingleClick = True
        '
        'statBarNetworkMode
        '
        Me.statBarNetworkMode.Edit = Me.txtNetworkMode
        Me.statBarNetworkMode.EditValue = "Online"
        Me.statBarNetworkMode.Id = 33
        Me.statBarNetworkMode.Name = "statBarNetworkMode"
        Me.statBarNetworkMode.Width = 180
        '
        'txtNetworkMode
        '
        Me.txtNetworkMode.Appearance.BackColor = System.Drawing.Color.LightGreen
        Me.txtNetworkMode.Appearance.Options.UseBackColor = True
        Me.txtNetworkMode.Appearance.Options.UseTextOptions = True
        Me.txtNetworkMode.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtNetworkMode.AutoHeight = False
        Me.txtNetworkMode.Name = "txtNetworkMode"
        Me.txtNetworkMode.ReadOnly = True
        '
        'statBarLastUpdate1
        '
        Me.statBarLastUpdate1.Edit = Me.txtLastUpdate
        Me.statBarLastUpdate1.EditValue = "Last Sync: N/A"
        Me.statBarLastUpdate1.Id = 34
        Me.statBarLastUpdate1.Name = "statBarLastUpdate1"
        Me.statBarLastUpdate1.Width = 200
        '
        'txtLastUpdate
        '
        Me.txtLastUpdate.Appearance.Options.UseTextOptions = True
        Me.txtLastUpdate.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtLastUpdate.AutoHeight = False
        Me.txtLastUpdate.Name = "txtLastUpdate"
        Me.txtLastUpdate.ReadOnly = True
        '
        'baredtitmGettingStarted
        '
        Me.baredtitmGettingStarted.Edit = Me.GettingStartedHyperLinkEdit
        Me.baredtitmGettingStarted.Id = 37
        Me.baredtitmGettingStarted.Name = "baredtitmGettingStarted"
        Me.baredtitmGettingStarted.Width = 170
        '
        'GettingStartedHyperLinkEdit
        '
        Me.GettingStartedHyperLinkEdit.Appearance.BackColor = System.Drawing.Color.Yellow
        Me.GettingStartedHyperLinkEdit.Appearance.Options.UseBackColor = True
        Me.GettingStartedHyperLinkEdit.Appearance.Options.UseTextOptions = True
        Me.GettingStartedHyperLinkEdit.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GettingStartedHyperLinkEdit.AutoHeight = False
        Me.GettingStartedHyperLinkEdit.Caption = "Getting started? Click here!"
        Me.GettingStartedHyperLinkEdit.Image = My.Resources.Resources.hand_16
        Me.GettingStartedHyperLinkEdit.Name = "GettingStartedHyperLinkEdit"
        Me.GettingStartedHyperLinkEdit.NullText = "Getting started? Click here!"
        Me.GettingStartedHyperLinkEdit.SingleClick = True
        '
        'barbtnitemClientImport
        '
        Me.barbtnitemClientImport.Caption = "Client Import"
        Me.barbtnitemClientImport.Glyph = My.Resources.Resources.clients_next_16
        Me.barbtnitemClientImport.Id = 38
        Me.barbtnitemClientImport.Name = "barbtnitemClientImport"
        '
        'barbtnitmGettingStarted
        '
        Me.barbtnitmGettingStarted.Caption = "Getting Started?"
        Me.barbtnitmGettingStarted.Id = 39
        Me.barbtnitmGettingStarted.LargeGlyph = My.Resources.Resources.hand_32
        Me.barbtnitmGettingStarted.Name = "barbtnitmGettingStarted"
        Me.barbtnitmGettingStarted.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'SystemRibbonPageCategory
        '
        Me.SystemRibbonPageCategory.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SystemRibbonPageCategory.MergeOrder = 100
        Me.SystemRibbonPageCategory.Name = "SystemRibbonPageCategory"
        Me.SystemRibbonPageCategory.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.pgeSystem, Me.pgeHelp})
        Me.SystemRibbonPageCategory.Text = "System"
        '
        'pgeSystem
        '
        Me.pgeSystem.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.pgegrpOptions, Me.pgeSkins, Me.pgegrpDataMaintenance, Me.pgeSync, Me.pgeExit})
        Me.pgeSystem.MergeOrder = 99
        Me.pgeSystem.Name = "pgeSystem"
        Me.pgeSystem.Tag = "NoAssociatedNavGroup"
        Me.pgeSystem.Text = "System"
        '
        'pgegrpOptions
        '
        Me.pgegrpOptions.ItemLinks.Add(Me.barbtnitmOptions)
        Me.pgegrpOptions.Name = "pgegrpOptions"
        Me.pgegrpOptions.ShowCaptionButton = False
        Me.pgegrpOptions.Text = "Options"
        '
        'pgeSkins
        '
        Me.pgeSkins.ItemLinks.Add(Me.baredtitmSkin)
        Me.pgeSkins.Name = "pgeSkins"
        Me.pgeSkins.ShowCaptionButton = False
        Me.pgeSkins.Text = "Skin"
        '
        'pgegrpDataMaintenance
        '
        Me.pgegrpDataMaintenance.ItemLinks.Add(Me.barbtnitmDataMaintenance)
        Me.pgegrpDataMaintenance.ItemLinks.Add(Me.barbtnitmMergeClientRecords)
        Me.pgegrpDataMaintenance.ItemLinks.Add(Me.barbtnitmRecreateAppointments)
        Me.pgegrpDataMaintenance.ItemLinks.Add(Me.barbtnitmSyncFiles)
        Me.pgegrpDataMaintenance.Name = "pgegrpDataMaintenance"
        Me.pgegrpDataMaintenance.ShowCaptionButton = False
        Me.pgegrpDataMaintenance.Text = "Data Maintenance"
        '
        'pgeSync
        '
        Me.pgeSync.ItemLinks.Add(Me.barbtnitmSync)
        Me.pgeSync.Name = "pgeSync"
        Me.pgeSync.ShowCaptionButton = False
        Me.pgeSync.Text = "Synchronise"
        '
        'pgeExit
        '
        Me.pgeExit.ItemLinks.Add(Me.barbtnExitApp)
        Me.pgeExit.Name = "pgeExit"
        Me.pgeExit.ShowCaptionButton = False
        Me.pgeExit.Text = "Exit"
        '
        'pgeHelp
        '
        Me.pgeHelp.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.pgegrpHelp})
        Me.pgeHelp.MergeOrder = 100
        Me.pgeHelp.Name = "pgeHelp"
        Me.pgeHelp.Tag = "NoAssociatedNavGroup"
        Me.pgeHelp.Text = "Help"
        '
        'pgegrpHelp
        '
        Me.pgegrpHelp.ItemLinks.Add(Me.barbtnitmHelp, True)
        Me.pgegrpHelp.ItemLinks.Add(Me.barbtnitmGettingStarted, True)
        Me.pgegrpHelp.ItemLinks.Add(Me.barbtnitmOnlineHelp, True)
        Me.pgegrpHelp.ItemLinks.Add(Me.barbtnitmActivateLicense)
        Me.pgegrpHelp.ItemLinks.Add(Me.barbtnitmTestForm)
        Me.pgegrpHelp.ItemLinks.Add(Me.barbtnitemClientImport)
        Me.pgegrpHelp.ItemLinks.Add(Me.barbtnitmAbout)
        Me.pgegrpHelp.ItemLinks.Add(Me.barbtnExitApp, True)
        Me.pgegrpHelp.Name = "pgegrpHelp"
        Me.pgegrpHelp.Text = "Help"
        '
        'pgeAppointments
        '
        Me.pgeAppointments.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.pgegrpAppointments, Me.pgegrpClients, Me.pgegrpSyncAppt, Me.pgegrpExitAppt})
        Me.pgeAppointments.MergeOrder = 0
        Me.pgeAppointments.Name = "pgeAppointments"
        Me.pgeAppointments.Tag = "Appointments"
        Me.pgeAppointments.Text = "Appointments"
        '
        'pgegrpAppointments
        '
        Me.pgegrpAppointments.ItemLinks.Add(Me.barbtnitmAppointments, True)
        Me.pgegrpAppointments.ItemLinks.Add(Me.barbtnitmNewAppointment)
        Me.pgegrpAppointments.ItemLinks.Add(Me.barbtnitmReminders)
        Me.pgegrpAppointments.MergeOrder = 0
        Me.pgegrpAppointments.Name = "pgegrpAppointments"
        Me.pgegrpAppointments.Text = "Appointments"
        '
        'pgegrpClients
        '
        Me.pgegrpClients.ItemLinks.Add(Me.barbtnitmClients)
        Me.pgegrpClients.ItemLinks.Add(Me.barbtnitmFindClient)
        Me.pgegrpClients.ItemLinks.Add(Me.barbtnitmNewClient)
        Me.pgegrpClients.ItemLinks.Add(Me.barbtnitmClientDocument)
        Me.pgegrpClients.ItemLinks.Add(Me.barbtnitmClientEmail)
        Me.pgegrpClients.ItemLinks.Add(Me.barbtnitmClientPhoneCall)
        Me.pgegrpClients.MergeOrder = 8
        Me.pgegrpClients.Name = "pgegrpClients"
        Me.pgegrpClients.Text = "Clients"
        '
        'pgegrpSyncAppt
        '
        Me.pgegrpSyncAppt.ItemLinks.Add(Me.barbtnitmSync)
        Me.pgegrpSyncAppt.MergeOrder = 3
        Me.pgegrpSyncAppt.Name = "pgegrpSyncAppt"
        Me.pgegrpSyncAppt.ShowCaptionButton = False
        Me.pgegrpSyncAppt.Text = "Synchronise"
        '
        'pgegrpExitAppt
        '
        Me.pgegrpExitAppt.ItemLinks.Add(Me.barbtnExitApp)
        Me.pgegrpExitAppt.MergeOrder = 999
        Me.pgegrpExitAppt.Name = "pgegrpExitAppt"
        Me.pgegrpExitAppt.ShowCaptionButton = False
        Me.pgegrpExitAppt.Text = "Exit"
        '
        'pgeClients
        '
        Me.pgeClients.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.pgeGroupImportLinkDocs, Me.pgegrpAddClientWindow, Me.pgeSyncClient, Me.pgegrpExitClient})
        Me.pgeClients.MergeOrder = 2
        Me.pgeClients.Name = "pgeClients"
        Me.pgeClients.Tag = "Clients"
        Me.pgeClients.Text = "Clients"
        Me.pgeClients.Visible = False
        '
        'pgeGroupImportLinkDocs
        '
        Me.pgeGroupImportLinkDocs.ItemLinks.Add(Me.barbtnitmClientDocument)
        Me.pgeGroupImportLinkDocs.ItemLinks.Add(Me.barbtnitmClientEmail)
        Me.pgeGroupImportLinkDocs.ItemLinks.Add(Me.barbtnitmClientPhoneCall)
        Me.pgeGroupImportLinkDocs.MergeOrder = 8
        Me.pgeGroupImportLinkDocs.Name = "pgeGroupImportLinkDocs"
        Me.pgeGroupImportLinkDocs.Text = "Import/Link"
        '
        'pgegrpAddClientWindow
        '
        Me.pgegrpAddClientWindow.AllowTextClipping = False
        Me.pgegrpAddClientWindow.ItemLinks.Add(Me.barbtnitmNewClientWindow)
        Me.pgegrpAddClientWindow.MergeOrder = 8
        Me.pgegrpAddClientWindow.Name = "pgegrpAddClientWindow"
        Me.pgegrpAddClientWindow.Text = "New Window"
        '
        'pgeSyncClient
        '
        Me.pgeSyncClient.AllowTextClipping = False
        Me.pgeSyncClient.ItemLinks.Add(Me.barbtnitmSync)
        Me.pgeSyncClient.MergeOrder = 9
        Me.pgeSyncClient.Name = "pgeSyncClient"
        Me.pgeSyncClient.ShowCaptionButton = False
        Me.pgeSyncClient.Text = "Synchronise"
        '
        'pgegrpExitClient
        '
        Me.pgegrpExitClient.ItemLinks.Add(Me.barbtnExitApp)
        Me.pgegrpExitClient.MergeOrder = 10
        Me.pgegrpExitClient.Name = "pgegrpExitClient"
        Me.pgegrpExitClient.ShowCaptionButton = False
        Me.pgegrpExitClient.Text = "Exit"
        '
        'pgeReports
        '
        Me.pgeReports.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.pgegrpFinancial, Me.pgegrpClientReports, Me.pgegrpReferrals, Me.pgeSyncReports, Me.RibbonPageGroup5})
        Me.pgeReports.MergeOrder = 4
        Me.pgeReports.Name = "pgeReports"
        Me.pgeReports.Tag = "Reports"
        Me.pgeReports.Text = "Reports"
        Me.pgeReports.Visible = False
        '
        'pgegrpFinancial
        '
        Me.pgegrpFinancial.ItemLinks.Add(Me.barbtnitmApptNotInvoiced)
        Me.pgegrpFinancial.ItemLinks.Add(Me.barbtnitmApptSummary)
        Me.pgegrpFinancial.ItemLinks.Add(Me.barbtnitmPaymentDetails)
        Me.pgegrpFinancial.ItemLinks.Add(Me.barbtnitmItemSalesReport)
        Me.pgegrpFinancial.ItemLinks.Add(Me.barbtnitemOpenInvoices)
        Me.pgegrpFinancial.ItemLinks.Add(Me.barbtnitmOutstandingBalance)
        Me.pgegrpFinancial.ItemLinks.Add(Me.barbtnitmOutstandingInvoices)
        Me.pgegrpFinancial.ItemLinks.Add(Me.barbtnitmTransactionSummary)
        Me.pgegrpFinancial.Name = "pgegrpFinancial"
        Me.pgegrpFinancial.Text = "Financial"
        '
        'pgegrpClientReports
        '
        Me.pgegrpClientReports.ItemLinks.Add(Me.barbtnitmFullClientExport)
        Me.pgegrpClientReports.ItemLinks.Add(Me.barbtnitmClientExport)
        Me.pgegrpClientReports.ItemLinks.Add(Me.barbtnitmClientBirthdays)
        Me.pgegrpClientReports.ItemLinks.Add(Me.barbtnitmClientStats)
        Me.pgegrpClientReports.ItemLinks.Add(Me.barbtnItmClientAnalysis)
        Me.pgegrpClientReports.Name = "pgegrpClientReports"
        Me.pgegrpClientReports.Text = "Client Info"
        '
        'pgegrpReferrals
        '
        Me.pgegrpReferrals.AllowTextClipping = False
        Me.pgegrpReferrals.ItemLinks.Add(Me.barbtnitmReferralReport)
        Me.pgegrpReferrals.Name = "pgegrpReferrals"
        Me.pgegrpReferrals.ShowCaptionButton = False
        Me.pgegrpReferrals.Text = "Referrals"
        '
        'pgeSyncReports
        '
        Me.pgeSyncReports.ItemLinks.Add(Me.barbtnitmSync)
        Me.pgeSyncReports.Name = "pgeSyncReports"
        Me.pgeSyncReports.ShowCaptionButton = False
        Me.pgeSyncReports.Text = "Synchronise"
        '
        'RibbonPageGroup5
        '
        Me.RibbonPageGroup5.ItemLinks.Add(Me.barbtnExitApp)
        Me.RibbonPageGroup5.Name = "RibbonPageGroup5"
        Me.RibbonPageGroup5.ShowCaptionButton = False
        Me.RibbonPageGroup5.Text = "Exit"
        '
        'pgeLetters
        '
        Me.pgeLetters.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup8, Me.pgeSyncLetters, Me.RibbonPageGroup15})
        Me.pgeLetters.MergeOrder = 0
        Me.pgeLetters.Name = "pgeLetters"
        Me.pgeLetters.Tag = "Letters"
        Me.pgeLetters.Text = "Letters"
        Me.pgeLetters.Visible = False
        '
        'RibbonPageGroup8
        '
        Me.RibbonPageGroup8.ItemLinks.Add(Me.barbtnitmLetters)
        Me.RibbonPageGroup8.MergeOrder = 0
        Me.RibbonPageGroup8.Name = "RibbonPageGroup8"
        Me.RibbonPageGroup8.ShowCaptionButton = False
        Me.RibbonPageGroup8.Text = "Editor"
        '
        'pgeSyncLetters
        '
        Me.pgeSyncLetters.ItemLinks.Add(Me.barbtnitmSync)
        Me.pgeSyncLetters.MergeOrder = 15
        Me.pgeSyncLetters.Name = "pgeSyncLetters"
        Me.pgeSyncLetters.ShowCaptionButton = False
        Me.pgeSyncLetters.Text = "Synchronise"
        '
        'RibbonPageGroup15
        '
        Me.RibbonPageGroup15.ItemLinks.Add(Me.barbtnExitApp)
        Me.RibbonPageGroup15.MergeOrder = 16
        Me.RibbonPageGroup15.Name = "RibbonPageGroup15"
        Me.RibbonPageGroup15.ShowCaptionButton = False
        Me.RibbonPageGroup15.Text = "Exit"
        '
        'pgeInvoices
        '
        Me.pgeInvoices.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.pgeSyncInv, Me.RibbonPageGroup14})
        Me.pgeInvoices.MergeOrder = 8
        Me.pgeInvoices.Name = "pgeInvoices"
        Me.pgeInvoices.Tag = "Invoices"
        Me.pgeInvoices.Text = "Invoices"
        Me.pgeInvoices.Visible = False
        '
        'pgeSyncInv
        '
        Me.pgeSyncInv.ItemLinks.Add(Me.barbtnitmSync)
        Me.pgeSyncInv.MergeOrder = 9
        Me.pgeSyncInv.Name = "pgeSyncInv"
        Me.pgeSyncInv.ShowCaptionButton = False
        Me.pgeSyncInv.Text = "Synchronise"
        '
        'RibbonPageGroup14
        '
        Me.RibbonPageGroup14.ItemLinks.Add(Me.barbtnExitApp)
        Me.RibbonPageGroup14.MergeOrder = 10
        Me.RibbonPageGroup14.Name = "RibbonPageGroup14"
        Me.RibbonPageGroup14.ShowCaptionButton = False
        Me.RibbonPageGroup14.Text = "Exit"
        '
        'RibbonStatusBar1
        '
        Me.RibbonStatusBar1.ItemLinks.Add(Me.statBarLeft)
        Me.RibbonStatusBar1.ItemLinks.Add(Me.statBarLastUpdate1)
        Me.RibbonStatusBar1.ItemLinks.Add(Me.baritmLocation)
        Me.RibbonStatusBar1.ItemLinks.Add(Me.SMSBalance)
        Me.RibbonStatusBar1.ItemLinks.Add(Me.statBarNetworkMode)
        Me.RibbonStatusBar1.Location = New System.Drawing.Point(0, 701)
        Me.RibbonStatusBar1.Name = "RibbonStatusBar1"
        Me.RibbonStatusBar1.Ribbon = Me.RibbonControl1
        Me.RibbonStatusBar1.Size = New System.Drawing.Size(1185, 31)
        '
        'navBarGroupControlContainerInvoices
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.navBarGroupControlContainerInvoices, DevExpress.Utils.DefaultBoolean.[Default])
        Me.navBarGroupControlContainerInvoices.Controls.Add(Me.pnlMRUTransactions)
        Me.navBarGroupControlContainerInvoices.Controls.Add(Me.lblRecentTransactions)
        Me.navBarGroupControlContainerInvoices.Name = "navBarGroupControlContainerInvoices"
        Me.navBarGroupControlContainerInvoices.Size = New System.Drawing.Size(202, 271)
        Me.navBarGroupControlContainerInvoices.TabIndex = 2
        '
        'pnlMRUTransactions
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.pnlMRUTransactions, DevExpress.Utils.DefaultBoolean.[Default])
        Me.pnlMRUTransactions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMRUTransactions.Location = New System.Drawing.Point(0, 19)
        Me.pnlMRUTransactions.Name = "pnlMRUTransactions"
        Me.pnlMRUTransactions.Size = New System.Drawing.Size(202, 252)
        Me.pnlMRUTransactions.TabIndex = 3
        '
        'lblRecentTransactions
        '
        Me.lblRecentTransactions.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblRecentTransactions.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblRecentTransactions.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblRecentTransactions.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblRecentTransactions.LineLocation = DevExpress.XtraEditors.LineLocation.Top
        Me.lblRecentTransactions.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Horizontal
        Me.lblRecentTransactions.LineVisible = True
        Me.lblRecentTransactions.Location = New System.Drawing.Point(0, 0)
        Me.lblRecentTransactions.Name = "lblRecentTransactions"
        Me.lblRecentTransactions.Size = New System.Drawing.Size(202, 19)
        Me.lblRecentTransactions.TabIndex = 2
        Me.lblRecentTransactions.Text = "Recent Transactions:"
        '
        'NavBarGroupControlContainer3
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.NavBarGroupControlContainer3, DevExpress.Utils.DefaultBoolean.[Default])
        Me.NavBarGroupControlContainer3.Controls.Add(Me.RichEditControl1)
        Me.NavBarGroupControlContainer3.Name = "NavBarGroupControlContainer3"
        Me.NavBarGroupControlContainer3.Size = New System.Drawing.Size(206, 272)
        Me.NavBarGroupControlContainer3.TabIndex = 3
        '
        'RichEditControl1
        '
        Me.RichEditControl1.Appearance.Text.Options.UseTextOptions = True
        Me.RichEditControl1.Appearance.Text.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.RichEditControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichEditControl1.Location = New System.Drawing.Point(0, 0)
        Me.RichEditControl1.MenuManager = Me.RibbonControl1
        Me.RichEditControl1.Name = "RichEditControl1"
        Me.RichEditControl1.Options.Fields.UseCurrentCultureDateTimeFormat = False
        Me.RichEditControl1.Options.HorizontalRuler.Visibility = DevExpress.XtraRichEdit.RichEditRulerVisibility.Hidden
        Me.RichEditControl1.Options.HorizontalScrollbar.Visibility = DevExpress.XtraRichEdit.RichEditScrollbarVisibility.Hidden
        Me.RichEditControl1.Options.MailMerge.KeepLastParagraph = False
        Me.RichEditControl1.Options.VerticalRuler.Visibility = DevExpress.XtraRichEdit.RichEditRulerVisibility.Hidden
        Me.RichEditControl1.ReadOnly = True
        Me.RichEditControl1.Size = New System.Drawing.Size(206, 272)
        Me.RichEditControl1.TabIndex = 0
        Me.RichEditControl1.Text = "RichEditControl1"
        Me.RichEditControl1.Views.SimpleView.Padding = New System.Windows.Forms.Padding(1)
        '
        'XtraTabbedMdiManager1
        '
        Me.XtraTabbedMdiManager1.ClosePageButtonShowMode = DevExpress.XtraTab.ClosePageButtonShowMode.InAllTabPagesAndTabControlHeader
        Me.XtraTabbedMdiManager1.Controller = Me.BarAndDockingController1
        Me.XtraTabbedMdiManager1.FloatOnDoubleClick = DevExpress.Utils.DefaultBoolean.[False]
        Me.XtraTabbedMdiManager1.FloatOnDrag = DevExpress.Utils.DefaultBoolean.[False]
        Me.XtraTabbedMdiManager1.HeaderButtonsShowMode = DevExpress.XtraTab.TabButtonShowMode.Always
        Me.XtraTabbedMdiManager1.MdiParent = Me
        Me.XtraTabbedMdiManager1.ToolTipController = Me.DefaultToolTipController1.DefaultController
        '
        'AlertControl1
        '
        AlertButton1.Hint = "Acknowledge & Save"
        AlertButton1.Image = My.Resources.Resources.ok_16
        AlertButton1.Name = "alertBtnAck"
        AlertButton2.Hint = "Acknowledge & Save all"
        AlertButton2.Image = My.Resources.Resources.okAll_16
        AlertButton2.Name = "alertBtnAckAll"
        AlertButton3.Hint = "Acknowledge & Discard"
        AlertButton3.Image = My.Resources.Resources.window_cancel_16
        AlertButton3.Name = "alertBtnAckDiscard"
        AlertButton4.Hint = "Acknowledge & Discard all"
        AlertButton4.Image = My.Resources.Resources.windows_cancel_16
        AlertButton4.Name = "alertBtnAckDiscardAll"
        Me.AlertControl1.Buttons.Add(AlertButton1)
        Me.AlertControl1.Buttons.Add(AlertButton2)
        Me.AlertControl1.Buttons.Add(AlertButton3)
        Me.AlertControl1.Buttons.Add(AlertButton4)
        '
        'NavBarControlMain
        '
        Me.NavBarControlMain.ActiveGroup = Me.navgrpReports
        Me.NavBarControlMain.AllowDrop = False
        Me.NavBarControlMain.Controls.Add(Me.NavBarGroupControlContainer1)
        Me.NavBarControlMain.Controls.Add(Me.NavBarGroupControlContainer2)
        Me.NavBarControlMain.Controls.Add(Me.navBarGroupControlContainerInvoices)
        Me.NavBarControlMain.Controls.Add(Me.NavBarGroupControlContainer3)
        Me.NavBarControlMain.Dock = System.Windows.Forms.DockStyle.Left
        Me.NavBarControlMain.DragDropFlags = DevExpress.XtraNavBar.NavBarDragDrop.None
        Me.NavBarControlMain.Groups.AddRange(New DevExpress.XtraNavBar.NavBarGroup() {Me.navgrpAppointments, Me.navgrpClients, Me.navgrpReports, Me.navgrpLetters, Me.navgrpInvoices, Me.navgrpDataMaintenance, Me.navgrpReminders})
        Me.NavBarControlMain.Items.AddRange(New DevExpress.XtraNavBar.NavBarItem() {Me.navbaritmAppointmentSummary, Me.navbaritmApptNotInvoiced, Me.navbaritmContactDetailsExport, Me.navbaritmFullClientList, Me.navbaritmTransactionSummary, Me.navbaritmOutstandingInvoices, Me.navbaritmOpenInvoices, Me.navbaritmItemSalesReport, Me.navbaritmBanking, Me.navbaritmClientBirthdays, Me.navbaritmClientStatistics, Me.navbaritmReferralReport, Me.navbaritmOutstandingBalance, Me.navbaritmClientAnalysis, Me.navbaritmTasksMaster, Me.navbaritmExpensesReport, Me.navbaritmReferralValueReport, Me.navbaritmDashbaord})
        Me.NavBarControlMain.Location = New System.Drawing.Point(0, 144)
        Me.NavBarControlMain.Name = "NavBarControlMain"
        Me.NavBarControlMain.OptionsNavPane.ExpandedWidth = 206
        Me.NavBarControlMain.Size = New System.Drawing.Size(206, 557)
        Me.NavBarControlMain.TabIndex = 3
        Me.NavBarControlMain.Text = "NavBarControlMain"
        Me.NavBarControlMain.View = New DevExpress.XtraNavBar.ViewInfo.SkinNavigationPaneViewInfoRegistrator
        '
        'navgrpAppointments
        '
        Me.navgrpAppointments.Caption = "Appointments"
        Me.navgrpAppointments.ControlContainer = Me.NavBarGroupControlContainer1
        Me.navgrpAppointments.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.ControlContainer
        Me.navgrpAppointments.LargeImage = My.Resources.Resources.calendar_month_32
        Me.navgrpAppointments.Name = "navgrpAppointments"
        Me.navgrpAppointments.SmallImage = My.Resources.Resources.calendar_month_16
        '
        'navgrpClients
        '
        Me.navgrpClients.Caption = "Clients"
        Me.navgrpClients.ControlContainer = Me.NavBarGroupControlContainer2
        Me.navgrpClients.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.ControlContainer
        Me.navgrpClients.LargeImage = My.Resources.Resources.clients_32
        Me.navgrpClients.Name = "navgrpClients"
        Me.navgrpClients.SmallImage = My.Resources.Resources.clients_16
        '
        'navgrpReports
        '
        Me.navgrpReports.Caption = "Reports"
        Me.navgrpReports.Expanded = True
        Me.navgrpReports.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.navbaritmClientAnalysis), New DevExpress.XtraNavBar.NavBarItemLink(Me.navbaritmApptNotInvoiced), New DevExpress.XtraNavBar.NavBarItemLink(Me.navbaritmAppointmentSummary), New DevExpress.XtraNavBar.NavBarItemLink(Me.navbaritmBanking), New DevExpress.XtraNavBar.NavBarItemLink(Me.navbaritmClientBirthdays), New DevExpress.XtraNavBar.NavBarItemLink(Me.navbaritmContactDetailsExport), New DevExpress.XtraNavBar.NavBarItemLink(Me.navbaritmDashbaord), New DevExpress.XtraNavBar.NavBarItemLink(Me.navbaritmExpensesReport), New DevExpress.XtraNavBar.NavBarItemLink(Me.navbaritmFullClientList), New DevExpress.XtraNavBar.NavBarItemLink(Me.navbaritmItemSalesReport), New DevExpress.XtraNavBar.NavBarItemLink(Me.navbaritmOpenInvoices), New DevExpress.XtraNavBar.NavBarItemLink(Me.navbaritmOutstandingBalance), New DevExpress.XtraNavBar.NavBarItemLink(Me.navbaritmOutstandingInvoices), New DevExpress.XtraNavBar.NavBarItemLink(Me.navbaritmReferralReport), New DevExpress.XtraNavBar.NavBarItemLink(Me.navbaritmReferralValueReport), New DevExpress.XtraNavBar.NavBarItemLink(Me.navbaritmTasksMaster), New DevExpress.XtraNavBar.NavBarItemLink(Me.navbaritmTransactionSummary), New DevExpress.XtraNavBar.NavBarItemLink(Me.navbaritmClientStatistics)})
        Me.navgrpReports.LargeImage = My.Resources.Resources.spread_sheet_32
        Me.navgrpReports.Name = "navgrpReports"
        Me.navgrpReports.SmallImage = My.Resources.Resources.spread_sheet_16
        Me.navgrpReports.TopVisibleLinkIndex = 3
        '
        'navbaritmClientAnalysis
        '
        Me.navbaritmClientAnalysis.Caption = "Analysis"
        Me.navbaritmClientAnalysis.Name = "navbaritmClientAnalysis"
        Me.navbaritmClientAnalysis.SmallImage = My.Resources.Resources.role_16
        '
        'navbaritmApptNotInvoiced
        '
        Me.navbaritmApptNotInvoiced.Caption = "Appointments Not Invoiced"
        Me.navbaritmApptNotInvoiced.Name = "navbaritmApptNotInvoiced"
        Me.navbaritmApptNotInvoiced.SmallImage = My.Resources.Resources.calendar_month_cancel_16
        '
        'navbaritmAppointmentSummary
        '
        Me.navbaritmAppointmentSummary.Caption = "Appointment Summary"
        Me.navbaritmAppointmentSummary.Name = "navbaritmAppointmentSummary"
        Me.navbaritmAppointmentSummary.SmallImage = My.Resources.Resources.calendar_month_write_16
        '
        'navbaritmBanking
        '
        Me.navbaritmBanking.Caption = "Banking Report"
        Me.navbaritmBanking.Name = "navbaritmBanking"
        Me.navbaritmBanking.SmallImage = My.Resources.Resources.deposit_16
        '
        'navbaritmClientBirthdays
        '
        Me.navbaritmClientBirthdays.Caption = "Birthdays"
        Me.navbaritmClientBirthdays.Name = "navbaritmClientBirthdays"
        Me.navbaritmClientBirthdays.SmallImage = My.Resources.Resources.clients_fav_16
        '
        'navbaritmContactDetailsExport
        '
        Me.navbaritmContactDetailsExport.Caption = "Contact Details Export"
        Me.navbaritmContactDetailsExport.Name = "navbaritmContactDetailsExport"
        Me.navbaritmContactDetailsExport.SmallImage = My.Resources.Resources.clients_down_16
        '
        'navbaritmDashbaord
        '
        Me.navbaritmDashbaord.Caption = "Dashboard"
        Me.navbaritmDashbaord.Name = "navbaritmDashbaord"
        Me.navbaritmDashbaord.SmallImage = My.Resources.Resources.dashboard
        '
        'navbaritmExpensesReport
        '
        Me.navbaritmExpensesReport.Caption = "Expenses Master Report"
        Me.navbaritmExpensesReport.Name = "navbaritmExpensesReport"
        Me.navbaritmExpensesReport.SmallImage = CType(resources.GetObject("navbaritmExpensesReport.SmallImage"), System.Drawing.Image)
        '
        'navbaritmFullClientList
        '
        Me.navbaritmFullClientList.Caption = "Full Client List"
        Me.navbaritmFullClientList.Name = "navbaritmFullClientList"
        Me.navbaritmFullClientList.SmallImage = My.Resources.Resources.clients_16
        '
        'navbaritmItemSalesReport
        '
        Me.navbaritmItemSalesReport.Caption = "Item Sales Report"
        Me.navbaritmItemSalesReport.Name = "navbaritmItemSalesReport"
        Me.navbaritmItemSalesReport.SmallImage = My.Resources.Resources.sign_dollar_info_16
        '
        'navbaritmOpenInvoices
        '
        Me.navbaritmOpenInvoices.Caption = "Open Invoices"
        Me.navbaritmOpenInvoices.Name = "navbaritmOpenInvoices"
        Me.navbaritmOpenInvoices.SmallImage = My.Resources.Resources.invoice_add_16
        '
        'navbaritmOutstandingBalance
        '
        Me.navbaritmOutstandingBalance.Caption = "Outstanding Balance"
        Me.navbaritmOutstandingBalance.Name = "navbaritmOutstandingBalance"
        Me.navbaritmOutstandingBalance.SmallImage = My.Resources.Resources.balance_info_16
        '
        'navbaritmOutstandingInvoices
        '
        Me.navbaritmOutstandingInvoices.Caption = "Outstanding Invoices"
        Me.navbaritmOutstandingInvoices.Name = "navbaritmOutstandingInvoices"
        Me.navbaritmOutstandingInvoices.SmallImage = My.Resources.Resources.invoice_clock_16
        '
        'navbaritmReferralReport
        '
        Me.navbaritmReferralReport.Caption = "Referral Report"
        Me.navbaritmReferralReport.Name = "navbaritmReferralReport"
        Me.navbaritmReferralReport.SmallImage = My.Resources.Resources.execute_info_16
        '
        'navbaritmReferralValueReport
        '
        Me.navbaritmReferralValueReport.Caption = "Referrer Revenue"
        Me.navbaritmReferralValueReport.Name = "navbaritmReferralValueReport"
        Me.navbaritmReferralValueReport.SmallImage = My.Resources.Resources.Referrer_16
        '
        'navbaritmTasksMaster
        '
        Me.navbaritmTasksMaster.Caption = "Tasks Master Report"
        Me.navbaritmTasksMaster.Name = "navbaritmTasksMaster"
        Me.navbaritmTasksMaster.SmallImage = My.Resources.Resources.cabinet_16
        '
        'navbaritmTransactionSummary
        '
        Me.navbaritmTransactionSummary.Caption = "Transaction Summary"
        Me.navbaritmTransactionSummary.Name = "navbaritmTransactionSummary"
        Me.navbaritmTransactionSummary.SmallImage = My.Resources.Resources.taxes_add_16
        '
        'navbaritmClientStatistics
        '
        Me.navbaritmClientStatistics.Caption = "Statistics"
        Me.navbaritmClientStatistics.Name = "navbaritmClientStatistics"
        Me.navbaritmClientStatistics.SmallImage = My.Resources.Resources.network_monitor_16
        '
        'navgrpLetters
        '
        Me.navgrpLetters.Caption = "Letters"
        Me.navgrpLetters.LargeImage = My.Resources.Resources.document_write_32
        Me.navgrpLetters.Name = "navgrpLetters"
        Me.navgrpLetters.SmallImage = My.Resources.Resources.document_write_16
        '
        'navgrpInvoices
        '
        Me.navgrpInvoices.Caption = "Invoices"
        Me.navgrpInvoices.ControlContainer = Me.navBarGroupControlContainerInvoices
        Me.navgrpInvoices.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.ControlContainer
        Me.navgrpInvoices.LargeImage = My.Resources.Resources.invoice_32
        Me.navgrpInvoices.Name = "navgrpInvoices"
        Me.navgrpInvoices.SmallImage = My.Resources.Resources.invoice_16
        '
        'navgrpDataMaintenance
        '
        Me.navgrpDataMaintenance.Caption = "Data Maintenance"
        Me.navgrpDataMaintenance.LargeImage = My.Resources.Resources.ftp_site_config_32
        Me.navgrpDataMaintenance.Name = "navgrpDataMaintenance"
        Me.navgrpDataMaintenance.SmallImage = My.Resources.Resources.ftp_site_config_16
        '
        'navgrpReminders
        '
        Me.navgrpReminders.Caption = "Reminders"
        Me.navgrpReminders.ControlContainer = Me.NavBarGroupControlContainer3
        Me.navgrpReminders.GroupClientHeight = 80
        Me.navgrpReminders.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.ControlContainer
        Me.navgrpReminders.LargeImage = My.Resources.Resources.time_frame_32
        Me.navgrpReminders.Name = "navgrpReminders"
        Me.navgrpReminders.SmallImage = My.Resources.Resources.time_frame_16
        '
        'MainForm
        '
        Me.AllowFormGlass = DevExpress.Utils.DefaultBoolean.[False]
        Me.DefaultToolTipController1.SetAllowHtmlText(Me, DevExpress.Utils.DefaultBoolean.[Default])
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1185, 732)
        Me.Controls.Add(Me.NavBarControlMain)
        Me.Controls.Add(Me.RibbonStatusBar1)
        Me.Controls.Add(Me.RibbonControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Name = "MainForm"
        Me.Ribbon = Me.RibbonControl1
        Me.StatusBar = Me.RibbonStatusBar1
        Me.Text = "vellaLix"
        CType(Me.SuggestionsHyperLinkEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RemoteSupportHyperlink, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LocationLookupEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnRefreshSMSBalance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarAndDockingController1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NavBarGroupControlContainer1.ResumeLayout(False)
        CType(Me.DateNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NavBarGroupControlContainer2.ResumeLayout(False)
        CType(Me.tbpClientNav, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpClientNav.ResumeLayout(False)
        Me.tbpClientMRU.ResumeLayout(False)
        CType(Me.pnlMRUClients, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpPrevAppt.ResumeLayout(False)
        CType(Me.grdClientAppt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvClientAppts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmAppMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imageCollectionPins, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddSkin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckForUpdatesHyperlink, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNetworkMode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLastUpdate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GettingStartedHyperLinkEdit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navBarGroupControlContainerInvoices.ResumeLayout(False)
        CType(Me.pnlMRUTransactions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NavBarGroupControlContainer3.ResumeLayout(False)
        CType(Me.AppointmentsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabbedMdiManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NavBarControlMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NavBarControlMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
