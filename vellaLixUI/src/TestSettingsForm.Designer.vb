<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TestSettingsForm
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.PropertyDescriptionControl1 = New DevExpress.XtraVerticalGrid.PropertyDescriptionControl
        Me.PropertyGridControl1 = New DevExpress.XtraVerticalGrid.PropertyGridControl
        Me.PasswordTextEdit = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.FileNavigator = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.FolderNavigator = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.categoryData = New DevExpress.XtraVerticalGrid.Rows.CategoryRow
        Me.rowApplicationSettings = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.categoryDesign = New DevExpress.XtraVerticalGrid.Rows.CategoryRow
        Me.rowName = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowGenerateMember = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowModifiers = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.Settings = New DevExpress.XtraVerticalGrid.Rows.CategoryRow
        Me.Appointments = New DevExpress.XtraVerticalGrid.Rows.CategoryRow
        Me.rowShowAppointmentBookOnStartup = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowDisplayWorkHoursOnly = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowCalendarTimespanDefault = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowTimeRulerScale = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowTimeRulerScaleShowMinutes = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowQuickViewShowToday = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowShowApptNotesInApptBook = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowShowClientPhonesInApptBook = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowAllowConflictingAppointments = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowAllowPostDatedAppointments = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowAppointmentDefaultDuration = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowShowAvailablePractitionersOnly = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowCancelledAppointmentColor = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowApptCheckFreq = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowStatusIDDefault = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowOutlookCalendarPath = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowUseConsultTypeColours = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowApptBookSplitter = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.ClientDetails = New DevExpress.XtraVerticalGrid.Rows.CategoryRow
        Me.rowShowClientDetailsOnStartup = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowClientNameLastFirst = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowIncludeInactiveClientsInClientList = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowClientNotesDateTimeInsertion = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowShowClientImages = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.SecureMessaging = New DevExpress.XtraVerticalGrid.Rows.CategoryRow
        Me.rowPKICertificateEmail = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.Argus = New DevExpress.XtraVerticalGrid.Rows.CategoryRow
        Me.rowArgusActive = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowArgusDatabaseComputerName = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowArgusDatabaseLocation = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowArgusPassword = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.MedicalObjects = New DevExpress.XtraVerticalGrid.Rows.CategoryRow
        Me.rowMedicalObjectsActive = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowMedicalObjectsDropFolder = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.ReferralNet = New DevExpress.XtraVerticalGrid.Rows.CategoryRow
        Me.rowReferralNetActive = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowReferralNetOutgoingFolder = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.Invoicing = New DevExpress.XtraVerticalGrid.Rows.CategoryRow
        Me.rowPracticeLogoFile = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowInvoiceFile = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowThirdPartyInvoiceFile = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowPaymentTemplate = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowPaymentReceiptPaperSize = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowPaymentReceiptOrientationLandscape = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowPaymentAutoGenerate = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowDisplayInvoiceWatermark = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowWatermarkText = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowGSTRate = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowShowOutstandingBalance = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowABN = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowAPDLogo = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowDictionaryLocation = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowDomain = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowLogFileLocation = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowMappedDriveLetter = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowTemplateLocation = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowUsePersonalClientLayout = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowUserFiles = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.Documents = New DevExpress.XtraVerticalGrid.Rows.CategoryRow
        Me.rowLocalDocumentFolder = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowRemoteDocumentPath = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowRemoteDocumentServer = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowRemoteDocumentShare = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.SMSEmailReminders = New DevExpress.XtraVerticalGrid.Rows.CategoryRow
        Me.rowSMSAUUsername = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowSMSAUPassword = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowSMSGlobalReplies = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowSMSBalanceThreshold = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowSMSCreditRate = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowSMSHeader = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowSMTPServer = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowSMTPUsername = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowSMTPPassword = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowSMTPPort = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowSMTPUseSSL = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowSMTPTimeout = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowUserEmailAddress = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.SystemSettings = New DevExpress.XtraVerticalGrid.Rows.CategoryRow
        Me.rowPracticeName = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowAllUsers = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowInstallLocation = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowSkin = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowDoNotPromptOnShutdown = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowIsNetworkServer = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowLocalSQLServer = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowLocalDBName = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowLocalDBUsername = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowLocalDBPassword = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowNetworkSQLServer = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowNetworkDBName = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowNetworkDBUsername = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowNetworkDBPassword = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowDatabaseBackupLocation = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowPracticeType = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowCountry = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowCountryCode = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowPreferredDocType = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowSendErrorReport = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowIncludeEmailInErrorReports = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowCheckForUpdatesOnStartup = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowShowLegendInStatsCharts = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowShowTopN = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowIncludeOtherInTopN = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowVersionType = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowLastBackupDateTime = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowScannerName = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowEnableScannerLogging = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowPsychDietCalculations = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowNotificationSound = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowPlayNotificationSound = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowUserCurrentLocation = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowWorkWeekIncSaturday = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.rowRunStartupWizard = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        Me.Sync = New DevExpress.XtraVerticalGrid.Rows.CategoryRow
        Me.rowSyncU = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowSyncP = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowSyncLog = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowVerboseLogging = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowWebServiceEndPoint = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.SyncSchedule = New DevExpress.XtraVerticalGrid.Rows.CategoryRow
        Me.rowWorkHoursStart = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowWorkHoursEnd = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowFrequencyWorkHours = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowFrequencyOutOfHours = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowSatStart = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowSatEnd = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowFrequencySat = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowFrequencyOutsideHoursSat = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowSunStart = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowSunEnd = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowFrequencySun = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowFrequencyOutsideHoursSun = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.SyncDocs = New DevExpress.XtraVerticalGrid.Rows.CategoryRow
        Me.rowDailyDocSyncTime = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.rowFileUploadOnly = New DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
        Me.QuadaLia1 = New vellaLix.MPPresenter.QuadaLia(Me.components)
        Me.SplitterControl1 = New DevExpress.XtraEditors.SplitterControl
        Me.EditorRow2 = New DevExpress.XtraVerticalGrid.Rows.EditorRow
        CType(Me.PropertyGridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PasswordTextEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FileNavigator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FolderNavigator, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PropertyDescriptionControl1
        '
        Me.PropertyDescriptionControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PropertyDescriptionControl1.Location = New System.Drawing.Point(0, 692)
        Me.PropertyDescriptionControl1.Name = "PropertyDescriptionControl1"
        Me.PropertyDescriptionControl1.PropertyGrid = Me.PropertyGridControl1
        Me.PropertyDescriptionControl1.Size = New System.Drawing.Size(666, 96)
        Me.PropertyDescriptionControl1.TabIndex = 1
        Me.PropertyDescriptionControl1.TabStop = False
        '
        'PropertyGridControl1
        '
        Me.PropertyGridControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PropertyGridControl1.Location = New System.Drawing.Point(0, 0)
        Me.PropertyGridControl1.Name = "PropertyGridControl1"
        Me.PropertyGridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.PasswordTextEdit, Me.FileNavigator, Me.FolderNavigator})
        Me.PropertyGridControl1.Rows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.categoryData, Me.categoryDesign, Me.Settings})
        Me.PropertyGridControl1.SelectedObject = Me.QuadaLia1
        Me.PropertyGridControl1.Size = New System.Drawing.Size(666, 692)
        Me.PropertyGridControl1.TabIndex = 0
        '
        'PasswordTextEdit
        '
        Me.PasswordTextEdit.AutoHeight = False
        Me.PasswordTextEdit.Name = "PasswordTextEdit"
        Me.PasswordTextEdit.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        '
        'FileNavigator
        '
        Me.FileNavigator.AutoHeight = False
        Me.FileNavigator.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.FileNavigator.Name = "FileNavigator"
        '
        'FolderNavigator
        '
        Me.FolderNavigator.AutoHeight = False
        Me.FolderNavigator.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.FolderNavigator.Name = "FolderNavigator"
        '
        'categoryData
        '
        Me.categoryData.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.rowApplicationSettings})
        Me.categoryData.Name = "categoryData"
        Me.categoryData.Properties.Caption = "Data"
        Me.categoryData.Visible = False
        '
        'rowApplicationSettings
        '
        Me.rowApplicationSettings.Expanded = False
        Me.rowApplicationSettings.IsChildRowsLoaded = False
        Me.rowApplicationSettings.Name = "rowApplicationSettings"
        Me.rowApplicationSettings.Properties.Caption = "(ApplicationSettings)"
        Me.rowApplicationSettings.Properties.FieldName = "ApplicationSettings"
        '
        'categoryDesign
        '
        Me.categoryDesign.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.rowName, Me.rowGenerateMember, Me.rowModifiers})
        Me.categoryDesign.Name = "categoryDesign"
        Me.categoryDesign.Properties.Caption = "Design"
        Me.categoryDesign.Visible = False
        '
        'rowName
        '
        Me.rowName.Name = "rowName"
        Me.rowName.Properties.Caption = "(Name)"
        Me.rowName.Properties.FieldName = "Name"
        '
        'rowGenerateMember
        '
        Me.rowGenerateMember.Name = "rowGenerateMember"
        Me.rowGenerateMember.Properties.Caption = "GenerateMember"
        Me.rowGenerateMember.Properties.FieldName = "GenerateMember"
        '
        'rowModifiers
        '
        Me.rowModifiers.Name = "rowModifiers"
        Me.rowModifiers.Properties.Caption = "Modifiers"
        Me.rowModifiers.Properties.FieldName = "Modifiers"
        '
        'Settings
        '
        Me.Settings.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.Appointments, Me.ClientDetails, Me.SecureMessaging, Me.Invoicing, Me.rowDictionaryLocation, Me.rowDomain, Me.rowLogFileLocation, Me.rowMappedDriveLetter, Me.rowTemplateLocation, Me.rowUsePersonalClientLayout, Me.rowUserFiles, Me.Documents, Me.SMSEmailReminders, Me.SystemSettings, Me.Sync})
        Me.Settings.Name = "Settings"
        Me.Settings.Properties.Caption = "Settings"
        '
        'Appointments
        '
        Me.Appointments.Appearance.BackColor = System.Drawing.Color.PeachPuff
        Me.Appointments.Appearance.Options.UseBackColor = True
        Me.Appointments.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.rowShowAppointmentBookOnStartup, Me.rowDisplayWorkHoursOnly, Me.rowCalendarTimespanDefault, Me.rowTimeRulerScale, Me.rowTimeRulerScaleShowMinutes, Me.rowQuickViewShowToday, Me.rowShowApptNotesInApptBook, Me.rowShowClientPhonesInApptBook, Me.rowAllowConflictingAppointments, Me.rowAllowPostDatedAppointments, Me.rowAppointmentDefaultDuration, Me.rowShowAvailablePractitionersOnly, Me.rowCancelledAppointmentColor, Me.rowApptCheckFreq, Me.rowStatusIDDefault, Me.rowOutlookCalendarPath, Me.rowUseConsultTypeColours, Me.rowApptBookSplitter})
        Me.Appointments.Name = "Appointments"
        Me.Appointments.Properties.Caption = "Appointments"
        '
        'rowShowAppointmentBookOnStartup
        '
        Me.rowShowAppointmentBookOnStartup.Name = "rowShowAppointmentBookOnStartup"
        Me.rowShowAppointmentBookOnStartup.Properties.Caption = "Show Appointment Book On Startup"
        Me.rowShowAppointmentBookOnStartup.Properties.FieldName = "ShowAppointmentBookOnStartup"
        '
        'rowDisplayWorkHoursOnly
        '
        Me.rowDisplayWorkHoursOnly.Name = "rowDisplayWorkHoursOnly"
        Me.rowDisplayWorkHoursOnly.Properties.Caption = "Display Work Hours Only"
        Me.rowDisplayWorkHoursOnly.Properties.FieldName = "DisplayWorkHoursOnly"
        '
        'rowCalendarTimespanDefault
        '
        Me.rowCalendarTimespanDefault.Name = "rowCalendarTimespanDefault"
        Me.rowCalendarTimespanDefault.Properties.Caption = "Calendar Timespan Default"
        Me.rowCalendarTimespanDefault.Properties.FieldName = "CalendarTimespanDefault"
        '
        'rowTimeRulerScale
        '
        Me.rowTimeRulerScale.Name = "rowTimeRulerScale"
        Me.rowTimeRulerScale.Properties.Caption = "Time Ruler Scale"
        Me.rowTimeRulerScale.Properties.FieldName = "TimeRulerScale"
        '
        'rowTimeRulerScaleShowMinutes
        '
        Me.rowTimeRulerScaleShowMinutes.Name = "rowTimeRulerScaleShowMinutes"
        Me.rowTimeRulerScaleShowMinutes.Properties.Caption = "Time Ruler Scale - Show Minutes"
        Me.rowTimeRulerScaleShowMinutes.Properties.FieldName = "TimeRulerScaleShowMinutes"
        '
        'rowQuickViewShowToday
        '
        Me.rowQuickViewShowToday.Name = "rowQuickViewShowToday"
        Me.rowQuickViewShowToday.Properties.Caption = "QuickView - Show Today"
        Me.rowQuickViewShowToday.Properties.FieldName = "QuickViewShowToday"
        '
        'rowShowApptNotesInApptBook
        '
        Me.rowShowApptNotesInApptBook.Name = "rowShowApptNotesInApptBook"
        Me.rowShowApptNotesInApptBook.Properties.Caption = "Show Appointment Notes In Appointment Book"
        Me.rowShowApptNotesInApptBook.Properties.FieldName = "ShowApptNotesInApptBook"
        '
        'rowShowClientPhonesInApptBook
        '
        Me.rowShowClientPhonesInApptBook.Name = "rowShowClientPhonesInApptBook"
        Me.rowShowClientPhonesInApptBook.Properties.Caption = "Show Client Phone No's in Appointment Book"
        Me.rowShowClientPhonesInApptBook.Properties.FieldName = "ShowClientPhonesInApptBook"
        '
        'rowAllowConflictingAppointments
        '
        Me.rowAllowConflictingAppointments.Name = "rowAllowConflictingAppointments"
        Me.rowAllowConflictingAppointments.Properties.Caption = "Allow Conflicting Appointments"
        Me.rowAllowConflictingAppointments.Properties.FieldName = "AllowConflictingAppointments"
        '
        'rowAllowPostDatedAppointments
        '
        Me.rowAllowPostDatedAppointments.Name = "rowAllowPostDatedAppointments"
        Me.rowAllowPostDatedAppointments.Properties.Caption = "Allow Editing of Appointments prior to Todays Date"
        Me.rowAllowPostDatedAppointments.Properties.FieldName = "AllowPostDatedAppointments"
        '
        'rowAppointmentDefaultDuration
        '
        Me.rowAppointmentDefaultDuration.Height = 16
        Me.rowAppointmentDefaultDuration.Name = "rowAppointmentDefaultDuration"
        Me.rowAppointmentDefaultDuration.Properties.Caption = "Appointment Default Duration"
        Me.rowAppointmentDefaultDuration.Properties.FieldName = "AppointmentDefaultDuration"
        '
        'rowShowAvailablePractitionersOnly
        '
        Me.rowShowAvailablePractitionersOnly.Name = "rowShowAvailablePractitionersOnly"
        Me.rowShowAvailablePractitionersOnly.Properties.Caption = "Show Available Practitioners Only"
        Me.rowShowAvailablePractitionersOnly.Properties.FieldName = "ShowAvailablePractitionersOnly"
        '
        'rowCancelledAppointmentColor
        '
        Me.rowCancelledAppointmentColor.Name = "rowCancelledAppointmentColor"
        Me.rowCancelledAppointmentColor.Properties.Caption = "Cancelled Appointment Color"
        Me.rowCancelledAppointmentColor.Properties.FieldName = "CancelledAppointmentColor"
        '
        'rowApptCheckFreq
        '
        Me.rowApptCheckFreq.Name = "rowApptCheckFreq"
        Me.rowApptCheckFreq.Properties.Caption = "Apptointment Check Frequency"
        Me.rowApptCheckFreq.Properties.FieldName = "ApptCheckFreq"
        '
        'rowStatusIDDefault
        '
        Me.rowStatusIDDefault.Name = "rowStatusIDDefault"
        Me.rowStatusIDDefault.Properties.Caption = "Default Status when creating a new Appointment"
        Me.rowStatusIDDefault.Properties.FieldName = "StatusIDDefault"
        '
        'rowOutlookCalendarPath
        '
        Me.rowOutlookCalendarPath.Name = "rowOutlookCalendarPath"
        Me.rowOutlookCalendarPath.Properties.Caption = "Outlook Calendar"
        Me.rowOutlookCalendarPath.Properties.FieldName = "OutlookCalendarPath"
        '
        'rowUseConsultTypeColours
        '
        Me.rowUseConsultTypeColours.Name = "rowUseConsultTypeColours"
        Me.rowUseConsultTypeColours.Properties.Caption = "Use Consultation Type Colours"
        Me.rowUseConsultTypeColours.Properties.FieldName = "UseConsultTypeColours"
        '
        'rowApptBookSplitter
        '
        Me.rowApptBookSplitter.Name = "rowApptBookSplitter"
        Me.rowApptBookSplitter.Properties.Caption = "Appointment Book Splitter position"
        Me.rowApptBookSplitter.Properties.FieldName = "ApptBookSplitter"
        '
        'ClientDetails
        '
        Me.ClientDetails.Appearance.BackColor = System.Drawing.Color.Plum
        Me.ClientDetails.Appearance.Options.UseBackColor = True
        Me.ClientDetails.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.rowShowClientDetailsOnStartup, Me.rowClientNameLastFirst, Me.rowIncludeInactiveClientsInClientList, Me.rowClientNotesDateTimeInsertion, Me.rowShowClientImages})
        Me.ClientDetails.Height = 21
        Me.ClientDetails.Name = "ClientDetails"
        Me.ClientDetails.Properties.Caption = "Client Details"
        '
        'rowShowClientDetailsOnStartup
        '
        Me.rowShowClientDetailsOnStartup.Name = "rowShowClientDetailsOnStartup"
        Me.rowShowClientDetailsOnStartup.Properties.Caption = "Show Client Details On Startup"
        Me.rowShowClientDetailsOnStartup.Properties.FieldName = "ShowClientDetailsOnStartup"
        '
        'rowClientNameLastFirst
        '
        Me.rowClientNameLastFirst.Name = "rowClientNameLastFirst"
        Me.rowClientNameLastFirst.Properties.Caption = "Client Name in Lastname, Firstname Order"
        Me.rowClientNameLastFirst.Properties.FieldName = "ClientNameLastFirst"
        '
        'rowIncludeInactiveClientsInClientList
        '
        Me.rowIncludeInactiveClientsInClientList.Name = "rowIncludeInactiveClientsInClientList"
        Me.rowIncludeInactiveClientsInClientList.Properties.Caption = "Include Inactive Clients In Client List"
        Me.rowIncludeInactiveClientsInClientList.Properties.FieldName = "IncludeInactiveClientsInClientList"
        '
        'rowClientNotesDateTimeInsertion
        '
        Me.rowClientNotesDateTimeInsertion.Name = "rowClientNotesDateTimeInsertion"
        Me.rowClientNotesDateTimeInsertion.Properties.Caption = "ClientNotesDateTimeInsertion"
        Me.rowClientNotesDateTimeInsertion.Properties.FieldName = "ClientNotesDateTimeInsertion"
        '
        'rowShowClientImages
        '
        Me.rowShowClientImages.Name = "rowShowClientImages"
        Me.rowShowClientImages.Properties.Caption = "Show Client Images in Appointment Book"
        Me.rowShowClientImages.Properties.FieldName = "ShowClientImages"
        '
        'SecureMessaging
        '
        Me.SecureMessaging.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.SecureMessaging.Appearance.Options.UseBackColor = True
        Me.SecureMessaging.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.rowPKICertificateEmail, Me.Argus, Me.MedicalObjects, Me.ReferralNet})
        Me.SecureMessaging.Name = "SecureMessaging"
        Me.SecureMessaging.Properties.Caption = "Secure Messaging"
        '
        'rowPKICertificateEmail
        '
        Me.rowPKICertificateEmail.Name = "rowPKICertificateEmail"
        Me.rowPKICertificateEmail.Properties.Caption = "PKI Certificate Email Address"
        Me.rowPKICertificateEmail.Properties.FieldName = "PKICertificateEmail"
        '
        'Argus
        '
        Me.Argus.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.rowArgusActive, Me.rowArgusDatabaseComputerName, Me.rowArgusDatabaseLocation, Me.rowArgusPassword})
        Me.Argus.Name = "Argus"
        Me.Argus.Properties.Caption = "Argus"
        '
        'rowArgusActive
        '
        Me.rowArgusActive.Name = "rowArgusActive"
        Me.rowArgusActive.Properties.Caption = "ArgusActive"
        Me.rowArgusActive.Properties.FieldName = "ArgusActive"
        '
        'rowArgusDatabaseComputerName
        '
        Me.rowArgusDatabaseComputerName.Name = "rowArgusDatabaseComputerName"
        Me.rowArgusDatabaseComputerName.Properties.Caption = "ArgusDatabaseComputerName"
        Me.rowArgusDatabaseComputerName.Properties.FieldName = "ArgusDatabaseComputerName"
        '
        'rowArgusDatabaseLocation
        '
        Me.rowArgusDatabaseLocation.Name = "rowArgusDatabaseLocation"
        Me.rowArgusDatabaseLocation.Properties.Caption = "Argus Database Location"
        Me.rowArgusDatabaseLocation.Properties.FieldName = "ArgusDatabaseLocation"
        '
        'rowArgusPassword
        '
        Me.rowArgusPassword.Name = "rowArgusPassword"
        Me.rowArgusPassword.Properties.Caption = "ArgusPassword"
        Me.rowArgusPassword.Properties.FieldName = "ArgusPassword"
        '
        'MedicalObjects
        '
        Me.MedicalObjects.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.rowMedicalObjectsActive, Me.rowMedicalObjectsDropFolder})
        Me.MedicalObjects.Name = "MedicalObjects"
        Me.MedicalObjects.Properties.Caption = "Medical Objects"
        '
        'rowMedicalObjectsActive
        '
        Me.rowMedicalObjectsActive.Name = "rowMedicalObjectsActive"
        Me.rowMedicalObjectsActive.Properties.Caption = "MedicalObjectsActive"
        Me.rowMedicalObjectsActive.Properties.FieldName = "MedicalObjectsActive"
        '
        'rowMedicalObjectsDropFolder
        '
        Me.rowMedicalObjectsDropFolder.Name = "rowMedicalObjectsDropFolder"
        Me.rowMedicalObjectsDropFolder.Properties.Caption = "MedicalObjectsDropFolder"
        Me.rowMedicalObjectsDropFolder.Properties.FieldName = "MedicalObjectsDropFolder"
        Me.rowMedicalObjectsDropFolder.Properties.RowEdit = Me.FolderNavigator
        '
        'ReferralNet
        '
        Me.ReferralNet.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.rowReferralNetActive, Me.rowReferralNetOutgoingFolder})
        Me.ReferralNet.Name = "ReferralNet"
        Me.ReferralNet.Properties.Caption = "ReferralNet"
        '
        'rowReferralNetActive
        '
        Me.rowReferralNetActive.Name = "rowReferralNetActive"
        Me.rowReferralNetActive.Properties.Caption = "ReferralNetActive"
        Me.rowReferralNetActive.Properties.FieldName = "ReferralNetActive"
        '
        'rowReferralNetOutgoingFolder
        '
        Me.rowReferralNetOutgoingFolder.Name = "rowReferralNetOutgoingFolder"
        Me.rowReferralNetOutgoingFolder.Properties.Caption = "ReferralNet Outgoing Folder"
        Me.rowReferralNetOutgoingFolder.Properties.FieldName = "ReferralNetOutgoingFolder"
        '
        'Invoicing
        '
        Me.Invoicing.Appearance.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Invoicing.Appearance.Options.UseBackColor = True
        Me.Invoicing.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.rowPracticeLogoFile, Me.rowInvoiceFile, Me.rowThirdPartyInvoiceFile, Me.rowPaymentTemplate, Me.rowPaymentReceiptPaperSize, Me.rowPaymentReceiptOrientationLandscape, Me.rowPaymentAutoGenerate, Me.rowDisplayInvoiceWatermark, Me.rowWatermarkText, Me.rowGSTRate, Me.rowShowOutstandingBalance, Me.rowABN, Me.rowAPDLogo})
        Me.Invoicing.Name = "Invoicing"
        Me.Invoicing.Properties.Caption = "Invoicing"
        '
        'rowPracticeLogoFile
        '
        Me.rowPracticeLogoFile.Name = "rowPracticeLogoFile"
        Me.rowPracticeLogoFile.Properties.Caption = "Practice Logo File"
        Me.rowPracticeLogoFile.Properties.FieldName = "PracticeLogoFile"
        '
        'rowInvoiceFile
        '
        Me.rowInvoiceFile.Name = "rowInvoiceFile"
        Me.rowInvoiceFile.Properties.Caption = "Standard Invoice Template"
        Me.rowInvoiceFile.Properties.FieldName = "InvoiceFile"
        Me.rowInvoiceFile.Properties.RowEdit = Me.FileNavigator
        '
        'rowThirdPartyInvoiceFile
        '
        Me.rowThirdPartyInvoiceFile.Name = "rowThirdPartyInvoiceFile"
        Me.rowThirdPartyInvoiceFile.Properties.Caption = "Third Party Invoice Template"
        Me.rowThirdPartyInvoiceFile.Properties.FieldName = "ThirdPartyInvoiceFile"
        Me.rowThirdPartyInvoiceFile.Properties.RowEdit = Me.FileNavigator
        '
        'rowPaymentTemplate
        '
        Me.rowPaymentTemplate.Name = "rowPaymentTemplate"
        Me.rowPaymentTemplate.Properties.Caption = "Payment Template"
        Me.rowPaymentTemplate.Properties.FieldName = "PaymentTemplate"
        Me.rowPaymentTemplate.Properties.RowEdit = Me.FileNavigator
        '
        'rowPaymentReceiptPaperSize
        '
        Me.rowPaymentReceiptPaperSize.Name = "rowPaymentReceiptPaperSize"
        Me.rowPaymentReceiptPaperSize.Properties.Caption = "Payment Receipt Paper Size"
        Me.rowPaymentReceiptPaperSize.Properties.FieldName = "PaymentReceiptPaperSize"
        '
        'rowPaymentReceiptOrientationLandscape
        '
        Me.rowPaymentReceiptOrientationLandscape.Name = "rowPaymentReceiptOrientationLandscape"
        Me.rowPaymentReceiptOrientationLandscape.Properties.Caption = "Payment Receipt Orientation - Landscape"
        Me.rowPaymentReceiptOrientationLandscape.Properties.FieldName = "PaymentReceiptOrientationLandscape"
        Me.rowPaymentReceiptOrientationLandscape.Properties.ReadOnly = True
        '
        'rowPaymentAutoGenerate
        '
        Me.rowPaymentAutoGenerate.Name = "rowPaymentAutoGenerate"
        Me.rowPaymentAutoGenerate.Properties.Caption = "Auto Generate Payment record when creating Invoice"
        Me.rowPaymentAutoGenerate.Properties.FieldName = "PaymentAutoGenerate"
        '
        'rowDisplayInvoiceWatermark
        '
        Me.rowDisplayInvoiceWatermark.Name = "rowDisplayInvoiceWatermark"
        Me.rowDisplayInvoiceWatermark.Properties.Caption = "Display Invoice Watermark"
        Me.rowDisplayInvoiceWatermark.Properties.FieldName = "DisplayInvoiceWatermark"
        '
        'rowWatermarkText
        '
        Me.rowWatermarkText.Name = "rowWatermarkText"
        Me.rowWatermarkText.Properties.Caption = "Watermark Text"
        Me.rowWatermarkText.Properties.FieldName = "WatermarkText"
        '
        'rowGSTRate
        '
        Me.rowGSTRate.Name = "rowGSTRate"
        Me.rowGSTRate.Properties.Caption = "GST Rate"
        Me.rowGSTRate.Properties.FieldName = "GSTRate"
        '
        'rowShowOutstandingBalance
        '
        Me.rowShowOutstandingBalance.Name = "rowShowOutstandingBalance"
        Me.rowShowOutstandingBalance.Properties.Caption = "Show Outstanding Balance"
        Me.rowShowOutstandingBalance.Properties.FieldName = "ShowOutstandingBalance"
        '
        'rowABN
        '
        Me.rowABN.Name = "rowABN"
        Me.rowABN.Properties.Caption = "ABN"
        Me.rowABN.Properties.FieldName = "ABN"
        '
        'rowAPDLogo
        '
        Me.rowAPDLogo.Name = "rowAPDLogo"
        Me.rowAPDLogo.Properties.Caption = "Show APD Logo on Invoices"
        Me.rowAPDLogo.Properties.FieldName = "APDLogo"
        '
        'rowDictionaryLocation
        '
        Me.rowDictionaryLocation.Name = "rowDictionaryLocation"
        Me.rowDictionaryLocation.Properties.Caption = "DictionaryLocation"
        Me.rowDictionaryLocation.Properties.FieldName = "DictionaryLocation"
        Me.rowDictionaryLocation.Properties.RowEdit = Me.FolderNavigator
        '
        'rowDomain
        '
        Me.rowDomain.Name = "rowDomain"
        Me.rowDomain.Properties.Caption = "Domain"
        Me.rowDomain.Properties.FieldName = "Domain"
        '
        'rowLogFileLocation
        '
        Me.rowLogFileLocation.Name = "rowLogFileLocation"
        Me.rowLogFileLocation.Properties.Caption = "LogFileLocation"
        Me.rowLogFileLocation.Properties.FieldName = "LogFileLocation"
        Me.rowLogFileLocation.Properties.RowEdit = Me.FolderNavigator
        '
        'rowMappedDriveLetter
        '
        Me.rowMappedDriveLetter.Name = "rowMappedDriveLetter"
        Me.rowMappedDriveLetter.Properties.Caption = "MappedDriveLetter"
        Me.rowMappedDriveLetter.Properties.FieldName = "MappedDriveLetter"
        '
        'rowTemplateLocation
        '
        Me.rowTemplateLocation.Name = "rowTemplateLocation"
        Me.rowTemplateLocation.Properties.Caption = "TemplateLocation"
        Me.rowTemplateLocation.Properties.FieldName = "TemplateLocation"
        Me.rowTemplateLocation.Properties.RowEdit = Me.FolderNavigator
        '
        'rowUsePersonalClientLayout
        '
        Me.rowUsePersonalClientLayout.Name = "rowUsePersonalClientLayout"
        Me.rowUsePersonalClientLayout.Properties.Caption = "UsePersonalClientLayout"
        Me.rowUsePersonalClientLayout.Properties.FieldName = "UsePersonalClientLayout"
        '
        'rowUserFiles
        '
        Me.rowUserFiles.Name = "rowUserFiles"
        Me.rowUserFiles.Properties.Caption = "UserFiles"
        Me.rowUserFiles.Properties.FieldName = "UserFiles"
        Me.rowUserFiles.Properties.RowEdit = Me.FolderNavigator
        '
        'Documents
        '
        Me.Documents.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Documents.Appearance.Options.UseBackColor = True
        Me.Documents.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.rowLocalDocumentFolder, Me.rowRemoteDocumentPath, Me.rowRemoteDocumentServer, Me.rowRemoteDocumentShare})
        Me.Documents.Name = "Documents"
        Me.Documents.Properties.Caption = "Documents"
        '
        'rowLocalDocumentFolder
        '
        Me.rowLocalDocumentFolder.Height = 16
        Me.rowLocalDocumentFolder.Name = "rowLocalDocumentFolder"
        Me.rowLocalDocumentFolder.Properties.Caption = "Local Document Folder"
        Me.rowLocalDocumentFolder.Properties.FieldName = "LocalDocumentFolder"
        Me.rowLocalDocumentFolder.Properties.RowEdit = Me.FolderNavigator
        '
        'rowRemoteDocumentPath
        '
        Me.rowRemoteDocumentPath.Name = "rowRemoteDocumentPath"
        Me.rowRemoteDocumentPath.Properties.Caption = "Remote Document Path"
        Me.rowRemoteDocumentPath.Properties.FieldName = "RemoteDocumentPath"
        Me.rowRemoteDocumentPath.Properties.RowEdit = Me.FolderNavigator
        '
        'rowRemoteDocumentServer
        '
        Me.rowRemoteDocumentServer.Name = "rowRemoteDocumentServer"
        Me.rowRemoteDocumentServer.Properties.Caption = "Remote Document Server (vellaLix Live only)"
        Me.rowRemoteDocumentServer.Properties.FieldName = "RemoteDocumentServer"
        '
        'rowRemoteDocumentShare
        '
        Me.rowRemoteDocumentShare.Name = "rowRemoteDocumentShare"
        Me.rowRemoteDocumentShare.Properties.Caption = "Remote Document Share (vellaLix Live only)"
        Me.rowRemoteDocumentShare.Properties.FieldName = "RemoteDocumentShare"
        '
        'SMSEmailReminders
        '
        Me.SMSEmailReminders.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SMSEmailReminders.Appearance.Options.UseBackColor = True
        Me.SMSEmailReminders.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.rowSMSAUUsername, Me.rowSMSAUPassword, Me.rowSMSGlobalReplies, Me.rowSMSBalanceThreshold, Me.rowSMSCreditRate, Me.rowSMSHeader, Me.rowSMTPServer, Me.rowSMTPUsername, Me.rowSMTPPassword, Me.rowSMTPPort, Me.rowSMTPUseSSL, Me.rowSMTPTimeout, Me.rowUserEmailAddress})
        Me.SMSEmailReminders.Name = "SMSEmailReminders"
        Me.SMSEmailReminders.Properties.Caption = "SMS & Email Reminders"
        '
        'rowSMSAUUsername
        '
        Me.rowSMSAUUsername.Name = "rowSMSAUUsername"
        Me.rowSMSAUUsername.Properties.Caption = "SMSAUUsername"
        Me.rowSMSAUUsername.Properties.FieldName = "SMSAUUsername"
        '
        'rowSMSAUPassword
        '
        Me.rowSMSAUPassword.Name = "rowSMSAUPassword"
        Me.rowSMSAUPassword.Properties.Caption = "SMSAUPassword"
        Me.rowSMSAUPassword.Properties.FieldName = "SMSAUPassword"
        '
        'rowSMSGlobalReplies
        '
        Me.rowSMSGlobalReplies.Name = "rowSMSGlobalReplies"
        Me.rowSMSGlobalReplies.Properties.Caption = "SMSGlobalReplies"
        Me.rowSMSGlobalReplies.Properties.FieldName = "SMSGlobalReplies"
        '
        'rowSMSBalanceThreshold
        '
        Me.rowSMSBalanceThreshold.Name = "rowSMSBalanceThreshold"
        Me.rowSMSBalanceThreshold.Properties.Caption = "SMS Balance Threshold"
        Me.rowSMSBalanceThreshold.Properties.FieldName = "SMSBalanceThreshold"
        '
        'rowSMSCreditRate
        '
        Me.rowSMSCreditRate.Name = "rowSMSCreditRate"
        Me.rowSMSCreditRate.Properties.Caption = "SMS Credit Rate"
        Me.rowSMSCreditRate.Properties.FieldName = "SMSCreditRate"
        '
        'rowSMSHeader
        '
        Me.rowSMSHeader.Name = "rowSMSHeader"
        Me.rowSMSHeader.Properties.Caption = "SMSHeader"
        Me.rowSMSHeader.Properties.FieldName = "SMSHeader"
        '
        'rowSMTPServer
        '
        Me.rowSMTPServer.Name = "rowSMTPServer"
        Me.rowSMTPServer.Properties.Caption = "SMTPServer"
        Me.rowSMTPServer.Properties.FieldName = "SMTPServer"
        '
        'rowSMTPUsername
        '
        Me.rowSMTPUsername.Name = "rowSMTPUsername"
        Me.rowSMTPUsername.Properties.Caption = "SMTP Username"
        Me.rowSMTPUsername.Properties.FieldName = "SMTPUsername"
        '
        'rowSMTPPassword
        '
        Me.rowSMTPPassword.Name = "rowSMTPPassword"
        Me.rowSMTPPassword.Properties.Caption = "SMTP Password"
        Me.rowSMTPPassword.Properties.FieldName = "SMTPPassword"
        '
        'rowSMTPPort
        '
        Me.rowSMTPPort.Name = "rowSMTPPort"
        Me.rowSMTPPort.Properties.Caption = "SMTP Port"
        Me.rowSMTPPort.Properties.FieldName = "SMTPPort"
        '
        'rowSMTPUseSSL
        '
        Me.rowSMTPUseSSL.Name = "rowSMTPUseSSL"
        Me.rowSMTPUseSSL.Properties.Caption = "SMTP Use SSL"
        Me.rowSMTPUseSSL.Properties.FieldName = "SMTPUseSSL"
        '
        'rowSMTPTimeout
        '
        Me.rowSMTPTimeout.Name = "rowSMTPTimeout"
        Me.rowSMTPTimeout.Properties.Caption = "SMTP Timeout"
        Me.rowSMTPTimeout.Properties.FieldName = "SMTPTimeout"
        '
        'rowUserEmailAddress
        '
        Me.rowUserEmailAddress.Name = "rowUserEmailAddress"
        Me.rowUserEmailAddress.Properties.Caption = "UserEmailAddress"
        Me.rowUserEmailAddress.Properties.FieldName = "UserEmailAddress"
        '
        'SystemSettings
        '
        Me.SystemSettings.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.rowPracticeName, Me.rowAllUsers, Me.rowInstallLocation, Me.rowSkin, Me.rowDoNotPromptOnShutdown, Me.rowIsNetworkServer, Me.rowLocalSQLServer, Me.rowLocalDBName, Me.rowLocalDBUsername, Me.rowLocalDBPassword, Me.rowNetworkSQLServer, Me.rowNetworkDBName, Me.rowNetworkDBUsername, Me.rowNetworkDBPassword, Me.rowDatabaseBackupLocation, Me.rowPracticeType, Me.rowCountry, Me.rowCountryCode, Me.rowPreferredDocType, Me.rowSendErrorReport, Me.rowIncludeEmailInErrorReports, Me.rowCheckForUpdatesOnStartup, Me.rowShowLegendInStatsCharts, Me.rowShowTopN, Me.rowIncludeOtherInTopN, Me.rowVersionType, Me.rowLastBackupDateTime, Me.rowScannerName, Me.rowEnableScannerLogging, Me.rowPsychDietCalculations, Me.rowNotificationSound, Me.rowPlayNotificationSound, Me.rowUserCurrentLocation, Me.rowWorkWeekIncSaturday, Me.rowRunStartupWizard})
        Me.SystemSettings.Name = "SystemSettings"
        Me.SystemSettings.Properties.Caption = "System Settings"
        '
        'rowPracticeName
        '
        Me.rowPracticeName.Name = "rowPracticeName"
        Me.rowPracticeName.Properties.Caption = "Practice Name"
        Me.rowPracticeName.Properties.FieldName = "PracticeName"
        '
        'rowAllUsers
        '
        Me.rowAllUsers.Name = "rowAllUsers"
        Me.rowAllUsers.Properties.Caption = "All Users"
        Me.rowAllUsers.Properties.FieldName = "AllUsers"
        Me.rowAllUsers.Properties.ReadOnly = True
        '
        'rowInstallLocation
        '
        Me.rowInstallLocation.Name = "rowInstallLocation"
        Me.rowInstallLocation.Properties.Caption = "Install Location"
        Me.rowInstallLocation.Properties.FieldName = "InstallLocation"
        Me.rowInstallLocation.Properties.ReadOnly = True
        '
        'rowSkin
        '
        Me.rowSkin.Name = "rowSkin"
        Me.rowSkin.Properties.Caption = "Skin"
        Me.rowSkin.Properties.FieldName = "Skin"
        '
        'rowDoNotPromptOnShutdown
        '
        Me.rowDoNotPromptOnShutdown.Name = "rowDoNotPromptOnShutdown"
        Me.rowDoNotPromptOnShutdown.Properties.Caption = "Do Not Prompt to Backup On Shutdown"
        Me.rowDoNotPromptOnShutdown.Properties.FieldName = "DoNotPromptOnShutdown"
        '
        'rowIsNetworkServer
        '
        Me.rowIsNetworkServer.Name = "rowIsNetworkServer"
        Me.rowIsNetworkServer.Properties.Caption = "This computer is the Network Server"
        Me.rowIsNetworkServer.Properties.FieldName = "IsNetworkServer"
        '
        'rowLocalSQLServer
        '
        Me.rowLocalSQLServer.Name = "rowLocalSQLServer"
        Me.rowLocalSQLServer.Properties.Caption = "Local SQL Server"
        Me.rowLocalSQLServer.Properties.FieldName = "LocalSQLServer"
        '
        'rowLocalDBName
        '
        Me.rowLocalDBName.Name = "rowLocalDBName"
        Me.rowLocalDBName.Properties.Caption = "Local Database Name"
        Me.rowLocalDBName.Properties.FieldName = "LocalDBName"
        '
        'rowLocalDBUsername
        '
        Me.rowLocalDBUsername.Name = "rowLocalDBUsername"
        Me.rowLocalDBUsername.Properties.Caption = "Local DB Username"
        Me.rowLocalDBUsername.Properties.FieldName = "LocalDBUsername"
        Me.rowLocalDBUsername.Properties.ReadOnly = True
        '
        'rowLocalDBPassword
        '
        Me.rowLocalDBPassword.Name = "rowLocalDBPassword"
        Me.rowLocalDBPassword.Properties.Caption = "Local DB Password"
        Me.rowLocalDBPassword.Properties.FieldName = "LocalDBPassword"
        Me.rowLocalDBPassword.Properties.ReadOnly = True
        Me.rowLocalDBPassword.Properties.RowEdit = Me.PasswordTextEdit
        '
        'rowNetworkSQLServer
        '
        Me.rowNetworkSQLServer.Name = "rowNetworkSQLServer"
        Me.rowNetworkSQLServer.Properties.Caption = "Network SQL Server"
        Me.rowNetworkSQLServer.Properties.FieldName = "NetworkSQLServer"
        '
        'rowNetworkDBName
        '
        Me.rowNetworkDBName.Name = "rowNetworkDBName"
        Me.rowNetworkDBName.Properties.Caption = "Network Database Name"
        Me.rowNetworkDBName.Properties.FieldName = "NetworkDBName"
        '
        'rowNetworkDBUsername
        '
        Me.rowNetworkDBUsername.Name = "rowNetworkDBUsername"
        Me.rowNetworkDBUsername.Properties.Caption = "Network DB Username"
        Me.rowNetworkDBUsername.Properties.FieldName = "NetworkDBUsername"
        Me.rowNetworkDBUsername.Properties.ReadOnly = True
        '
        'rowNetworkDBPassword
        '
        Me.rowNetworkDBPassword.Name = "rowNetworkDBPassword"
        Me.rowNetworkDBPassword.Properties.Caption = "Network DB Password"
        Me.rowNetworkDBPassword.Properties.FieldName = "NetworkDBPassword"
        Me.rowNetworkDBPassword.Properties.ReadOnly = True
        Me.rowNetworkDBPassword.Properties.RowEdit = Me.PasswordTextEdit
        '
        'rowDatabaseBackupLocation
        '
        Me.rowDatabaseBackupLocation.Name = "rowDatabaseBackupLocation"
        Me.rowDatabaseBackupLocation.Properties.Caption = "Backup Location"
        Me.rowDatabaseBackupLocation.Properties.FieldName = "DatabaseBackupLocation"
        Me.rowDatabaseBackupLocation.Properties.RowEdit = Me.FolderNavigator
        '
        'rowPracticeType
        '
        Me.rowPracticeType.Name = "rowPracticeType"
        Me.rowPracticeType.Properties.Caption = "Practice Type"
        Me.rowPracticeType.Properties.FieldName = "PracticeType"
        Me.rowPracticeType.Properties.ReadOnly = True
        '
        'rowCountry
        '
        Me.rowCountry.Name = "rowCountry"
        Me.rowCountry.Properties.Caption = "Country"
        Me.rowCountry.Properties.FieldName = "Country"
        Me.rowCountry.Properties.ReadOnly = True
        '
        'rowCountryCode
        '
        Me.rowCountryCode.Name = "rowCountryCode"
        Me.rowCountryCode.Properties.Caption = "Country Code"
        Me.rowCountryCode.Properties.FieldName = "CountryCode"
        Me.rowCountryCode.Properties.ReadOnly = True
        '
        'rowPreferredDocType
        '
        Me.rowPreferredDocType.Name = "rowPreferredDocType"
        Me.rowPreferredDocType.Properties.Caption = "Preferred Document Save Type"
        Me.rowPreferredDocType.Properties.FieldName = "PreferredDocType"
        '
        'rowSendErrorReport
        '
        Me.rowSendErrorReport.Name = "rowSendErrorReport"
        Me.rowSendErrorReport.Properties.Caption = "Send Error Report"
        Me.rowSendErrorReport.Properties.FieldName = "SendErrorReport"
        '
        'rowIncludeEmailInErrorReports
        '
        Me.rowIncludeEmailInErrorReports.Name = "rowIncludeEmailInErrorReports"
        Me.rowIncludeEmailInErrorReports.Properties.Caption = "Include Email Address In Error Reports"
        Me.rowIncludeEmailInErrorReports.Properties.FieldName = "IncludeEmailInErrorReports"
        '
        'rowCheckForUpdatesOnStartup
        '
        Me.rowCheckForUpdatesOnStartup.Name = "rowCheckForUpdatesOnStartup"
        Me.rowCheckForUpdatesOnStartup.Properties.Caption = "Check For Updates On Startup"
        Me.rowCheckForUpdatesOnStartup.Properties.FieldName = "CheckForUpdatesOnStartup"
        '
        'rowShowLegendInStatsCharts
        '
        Me.rowShowLegendInStatsCharts.Name = "rowShowLegendInStatsCharts"
        Me.rowShowLegendInStatsCharts.Properties.Caption = "Charts - Show Legend In Stats Charts"
        Me.rowShowLegendInStatsCharts.Properties.FieldName = "ShowLegendInStatsCharts"
        '
        'rowShowTopN
        '
        Me.rowShowTopN.Name = "rowShowTopN"
        Me.rowShowTopN.Properties.Caption = "Show Top ""N"" in Charts"
        Me.rowShowTopN.Properties.FieldName = "ShowTopN"
        '
        'rowIncludeOtherInTopN
        '
        Me.rowIncludeOtherInTopN.Name = "rowIncludeOtherInTopN"
        Me.rowIncludeOtherInTopN.Properties.Caption = "Charts - Include 'Other' Values In Top 'N'"
        Me.rowIncludeOtherInTopN.Properties.FieldName = "IncludeOtherInTopN"
        '
        'rowVersionType
        '
        Me.rowVersionType.Name = "rowVersionType"
        Me.rowVersionType.Properties.Caption = "Version Type"
        Me.rowVersionType.Properties.FieldName = "VersionType"
        Me.rowVersionType.Properties.ReadOnly = True
        '
        'rowLastBackupDateTime
        '
        Me.rowLastBackupDateTime.Name = "rowLastBackupDateTime"
        Me.rowLastBackupDateTime.Properties.Caption = "Last Backup Date/Time"
        Me.rowLastBackupDateTime.Properties.FieldName = "LastBackupDateTime"
        '
        'rowScannerName
        '
        Me.rowScannerName.Name = "rowScannerName"
        Me.rowScannerName.Properties.Caption = "Scanner Name"
        Me.rowScannerName.Properties.FieldName = "ScannerName"
        '
        'rowEnableScannerLogging
        '
        Me.rowEnableScannerLogging.Name = "rowEnableScannerLogging"
        Me.rowEnableScannerLogging.Properties.Caption = "Enable Scanner Logging"
        Me.rowEnableScannerLogging.Properties.FieldName = "EnableScannerLogging"
        '
        'rowPsychDietCalculations
        '
        Me.rowPsychDietCalculations.Name = "rowPsychDietCalculations"
        Me.rowPsychDietCalculations.Properties.Caption = "Psychology Module - Diet Calculations On"
        Me.rowPsychDietCalculations.Properties.FieldName = "PsychDietCalculations"
        '
        'rowNotificationSound
        '
        Me.rowNotificationSound.Name = "rowNotificationSound"
        Me.rowNotificationSound.Properties.Caption = "NotificationSound"
        Me.rowNotificationSound.Properties.FieldName = "NotificationSound"
        '
        'rowPlayNotificationSound
        '
        Me.rowPlayNotificationSound.Name = "rowPlayNotificationSound"
        Me.rowPlayNotificationSound.Properties.Caption = "Play Notification Sound"
        Me.rowPlayNotificationSound.Properties.FieldName = "PlayNotificationSound"
        '
        'rowUserCurrentLocation
        '
        Me.rowUserCurrentLocation.Name = "rowUserCurrentLocation"
        Me.rowUserCurrentLocation.Properties.Caption = "User Current Location"
        Me.rowUserCurrentLocation.Properties.FieldName = "UserCurrentLocation"
        '
        'rowWorkWeekIncSaturday
        '
        Me.rowWorkWeekIncSaturday.Name = "rowWorkWeekIncSaturday"
        Me.rowWorkWeekIncSaturday.Properties.Caption = "Work Week Includes Saturday"
        Me.rowWorkWeekIncSaturday.Properties.FieldName = "WorkWeekIncSaturday"
        '
        'rowRunStartupWizard
        '
        Me.rowRunStartupWizard.Name = "rowRunStartupWizard"
        Me.rowRunStartupWizard.Properties.Caption = "Run Startup Wizard"
        Me.rowRunStartupWizard.Properties.FieldName = "RunStartupWizard"
        '
        'Sync
        '
        Me.Sync.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Sync.Appearance.Options.UseBackColor = True
        Me.Sync.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.rowSyncU, Me.rowSyncP, Me.rowSyncLog, Me.rowVerboseLogging, Me.rowWebServiceEndPoint, Me.SyncSchedule, Me.SyncDocs})
        Me.Sync.Name = "Sync"
        Me.Sync.Properties.Caption = "Sync Settings"
        '
        'rowSyncU
        '
        Me.rowSyncU.Name = "rowSyncU"
        Me.rowSyncU.Properties.Caption = "Sync Username"
        Me.rowSyncU.Properties.FieldName = "SyncU"
        '
        'rowSyncP
        '
        Me.rowSyncP.Name = "rowSyncP"
        Me.rowSyncP.Properties.Caption = "Sync Password"
        Me.rowSyncP.Properties.FieldName = "SyncP"
        Me.rowSyncP.Properties.RowEdit = Me.PasswordTextEdit
        '
        'rowSyncLog
        '
        Me.rowSyncLog.Name = "rowSyncLog"
        Me.rowSyncLog.Properties.Caption = "Sync Log Location"
        Me.rowSyncLog.Properties.FieldName = "SyncLog"
        Me.rowSyncLog.Properties.RowEdit = Me.FolderNavigator
        '
        'rowVerboseLogging
        '
        Me.rowVerboseLogging.Name = "rowVerboseLogging"
        Me.rowVerboseLogging.Properties.Caption = "VerboseLogging"
        Me.rowVerboseLogging.Properties.FieldName = "VerboseLogging"
        '
        'rowWebServiceEndPoint
        '
        Me.rowWebServiceEndPoint.Name = "rowWebServiceEndPoint"
        Me.rowWebServiceEndPoint.Properties.Caption = "Web Service (vellaLix Live only)"
        Me.rowWebServiceEndPoint.Properties.FieldName = "WebServiceEndPoint"
        '
        'SyncSchedule
        '
        Me.SyncSchedule.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.rowWorkHoursStart, Me.rowWorkHoursEnd, Me.rowFrequencyWorkHours, Me.rowFrequencyOutOfHours, Me.rowSatStart, Me.rowSatEnd, Me.rowFrequencySat, Me.rowFrequencyOutsideHoursSat, Me.rowSunStart, Me.rowSunEnd, Me.rowFrequencySun, Me.rowFrequencyOutsideHoursSun})
        Me.SyncSchedule.Name = "SyncSchedule"
        Me.SyncSchedule.Properties.Caption = "Schedule"
        '
        'rowWorkHoursStart
        '
        Me.rowWorkHoursStart.Name = "rowWorkHoursStart"
        Me.rowWorkHoursStart.Properties.Caption = "Work Hours Start"
        Me.rowWorkHoursStart.Properties.FieldName = "WorkHoursStart"
        '
        'rowWorkHoursEnd
        '
        Me.rowWorkHoursEnd.Name = "rowWorkHoursEnd"
        Me.rowWorkHoursEnd.Properties.Caption = "Work Hours End"
        Me.rowWorkHoursEnd.Properties.FieldName = "WorkHoursEnd"
        '
        'rowFrequencyWorkHours
        '
        Me.rowFrequencyWorkHours.Name = "rowFrequencyWorkHours"
        Me.rowFrequencyWorkHours.Properties.Caption = "Sync Frequency Work Hours"
        Me.rowFrequencyWorkHours.Properties.FieldName = "FrequencyWorkHours"
        '
        'rowFrequencyOutOfHours
        '
        Me.rowFrequencyOutOfHours.Name = "rowFrequencyOutOfHours"
        Me.rowFrequencyOutOfHours.Properties.Caption = "Sync Frequency Out Of Hours"
        Me.rowFrequencyOutOfHours.Properties.FieldName = "FrequencyOutOfHours"
        '
        'rowSatStart
        '
        Me.rowSatStart.Name = "rowSatStart"
        Me.rowSatStart.Properties.Caption = "Saturday Start"
        Me.rowSatStart.Properties.FieldName = "SatStart"
        '
        'rowSatEnd
        '
        Me.rowSatEnd.Name = "rowSatEnd"
        Me.rowSatEnd.Properties.Caption = "Saturday End"
        Me.rowSatEnd.Properties.FieldName = "SatEnd"
        '
        'rowFrequencySat
        '
        Me.rowFrequencySat.Name = "rowFrequencySat"
        Me.rowFrequencySat.Properties.Caption = "Sync Frequency - Saturday"
        Me.rowFrequencySat.Properties.FieldName = "FrequencySat"
        '
        'rowFrequencyOutsideHoursSat
        '
        Me.rowFrequencyOutsideHoursSat.Name = "rowFrequencyOutsideHoursSat"
        Me.rowFrequencyOutsideHoursSat.Properties.Caption = "Sync Frequency Outside Hours - Saturday"
        Me.rowFrequencyOutsideHoursSat.Properties.FieldName = "FrequencyOutsideHoursSat"
        '
        'rowSunStart
        '
        Me.rowSunStart.Name = "rowSunStart"
        Me.rowSunStart.Properties.Caption = "Sunday Start"
        Me.rowSunStart.Properties.FieldName = "SunStart"
        '
        'rowSunEnd
        '
        Me.rowSunEnd.Name = "rowSunEnd"
        Me.rowSunEnd.Properties.Caption = "Sunday End"
        Me.rowSunEnd.Properties.FieldName = "SunEnd"
        '
        'rowFrequencySun
        '
        Me.rowFrequencySun.Name = "rowFrequencySun"
        Me.rowFrequencySun.Properties.Caption = "Sync Frequency - Sunday"
        Me.rowFrequencySun.Properties.FieldName = "FrequencySun"
        '
        'rowFrequencyOutsideHoursSun
        '
        Me.rowFrequencyOutsideHoursSun.Name = "rowFrequencyOutsideHoursSun"
        Me.rowFrequencyOutsideHoursSun.Properties.Caption = "Sync Frequency Outside Hours - Sunday"
        Me.rowFrequencyOutsideHoursSun.Properties.FieldName = "FrequencyOutsideHoursSun"
        '
        'SyncDocs
        '
        Me.SyncDocs.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.rowDailyDocSyncTime, Me.rowFileUploadOnly})
        Me.SyncDocs.Height = 21
        Me.SyncDocs.Name = "SyncDocs"
        Me.SyncDocs.Properties.Caption = "Document Sync"
        '
        'rowDailyDocSyncTime
        '
        Me.rowDailyDocSyncTime.Name = "rowDailyDocSyncTime"
        Me.rowDailyDocSyncTime.Properties.Caption = "DailyDocSyncTime"
        Me.rowDailyDocSyncTime.Properties.FieldName = "DailyDocSyncTime"
        '
        'rowFileUploadOnly
        '
        Me.rowFileUploadOnly.Name = "rowFileUploadOnly"
        Me.rowFileUploadOnly.Properties.Caption = "FileUploadOnly"
        Me.rowFileUploadOnly.Properties.FieldName = "FileUploadOnly"
        '
        'QuadaLia1
        '
        Me.QuadaLia1.ABN = Nothing
        Me.QuadaLia1.AllowConflictingAppointments = False
        Me.QuadaLia1.AllowPostDatedAppointments = False
        Me.QuadaLia1.AllUsers = False
        Me.QuadaLia1.APDLogo = False
        Me.QuadaLia1.AppointmentDefaultDuration = 0
        Me.QuadaLia1.ApptCheckFreq = 0
        Me.QuadaLia1.ArgusActive = False
        Me.QuadaLia1.ArgusDatabaseComputerName = Nothing
        Me.QuadaLia1.ArgusDatabaseLocation = Nothing
        Me.QuadaLia1.ArgusPassword = Nothing
        Me.QuadaLia1.CalendarTimespanDefault = 0
        Me.QuadaLia1.CancelledAppointmentColor = System.Drawing.Color.Empty
        Me.QuadaLia1.CheckForUpdatesOnStartup = False
        Me.QuadaLia1.ClientNameLastFirst = False
        Me.QuadaLia1.ClientNotesDateTimeInsertion = Nothing
        Me.QuadaLia1.Country = Nothing
        Me.QuadaLia1.CountryCode = 0
        Me.QuadaLia1.DailyDocSyncTime = Nothing
        Me.QuadaLia1.DatabaseBackupLocation = Nothing
        Me.QuadaLia1.DefaultFileSaveLocation = Nothing
        Me.QuadaLia1.DictionaryLocation = Nothing
        Me.QuadaLia1.DisplayInvoiceWatermark = False
        Me.QuadaLia1.DisplayWorkHoursOnly = False
        Me.QuadaLia1.Domain = Nothing
        Me.QuadaLia1.DoNotPromptOnShutdown = False
        Me.QuadaLia1.EnableScannerLogging = False
        Me.QuadaLia1.FileUploadOnly = False
        Me.QuadaLia1.GSTRate = 10
        Me.QuadaLia1.IncludeEmailInErrorReports = False
        Me.QuadaLia1.IncludeInactiveClientsInClientList = False
        Me.QuadaLia1.IncludeOtherInTopN = False
        Me.QuadaLia1.InstallLocation = Nothing
        Me.QuadaLia1.InvoiceFile = Nothing
        Me.QuadaLia1.InvoiceTemplateLocation = Nothing
        Me.QuadaLia1.IsNetworkServer = False
        Me.QuadaLia1.LastBackupDateTime = Nothing
        Me.QuadaLia1.LocalDBName = Nothing
        Me.QuadaLia1.LocalDBPassword = Nothing
        Me.QuadaLia1.LocalDBUsername = Nothing
        Me.QuadaLia1.LocalDocumentFolder = Nothing
        Me.QuadaLia1.LocalSQLServer = Nothing
        Me.QuadaLia1.MedicalObjectsActive = False
        Me.QuadaLia1.MedicalObjectsDropFolder = Nothing
        Me.QuadaLia1.NetworkDBName = Nothing
        Me.QuadaLia1.NetworkDBPassword = Nothing
        Me.QuadaLia1.NetworkDBUsername = Nothing
        Me.QuadaLia1.NetworkSQLServer = Nothing
        Me.QuadaLia1.NotificationSound = Nothing
        Me.QuadaLia1.OutlookCalendarPath = Nothing
        Me.QuadaLia1.OutlookSyncDaysAfter = 0
        Me.QuadaLia1.OutlookSyncDaysBefore = 0
        Me.QuadaLia1.PaymentAutoGenerate = False
        Me.QuadaLia1.PaymentReceiptPaperOrientationLandscape = False
        Me.QuadaLia1.PaymentReceiptPaperSize = Nothing
        Me.QuadaLia1.PaymentTemplate = Nothing
        Me.QuadaLia1.PKICertificateEmail = Nothing
        Me.QuadaLia1.PlayNotificationSound = False
        Me.QuadaLia1.PracticeLogoFile = Nothing
        Me.QuadaLia1.PracticeName = Nothing
        Me.QuadaLia1.PracticeType = 0
        Me.QuadaLia1.PreferredDocType = Nothing
        Me.QuadaLia1.PsychDietCalculations = False
        Me.QuadaLia1.ReferralNetActive = False
        Me.QuadaLia1.ReferralNetID = Nothing
        Me.QuadaLia1.ReferralNetOutgoingFolder = Nothing
        Me.QuadaLia1.ReferralNetPassword = Nothing
        Me.QuadaLia1.RemoteDocumentPath = Nothing
        Me.QuadaLia1.RunStartupWizard = False
        Me.QuadaLia1.ScannerName = Nothing
        Me.QuadaLia1.SendErrorReport = False
        Me.QuadaLia1.ShowAppointmentBookOnStartup = True
        Me.QuadaLia1.ShowApptNotesInApptBook = False
        Me.QuadaLia1.ShowAvailablePractitionersOnly = False
        Me.QuadaLia1.ShowClientDetailsOnStartup = False
        Me.QuadaLia1.ShowClientImages = False
        Me.QuadaLia1.ShowClientPhonesInApptBook = False
        Me.QuadaLia1.ShowImagesInApptBook = False
        Me.QuadaLia1.ShowLegendInStatsCharts = False
        Me.QuadaLia1.ShowOutstandingBalance = False
        Me.QuadaLia1.ShowReferralCount = False
        Me.QuadaLia1.ShowTopN = 0
        Me.QuadaLia1.Skin = Nothing
        Me.QuadaLia1.SMSAUPassword = Nothing
        Me.QuadaLia1.SMSAUUsername = Nothing
        Me.QuadaLia1.SMSBalanceThreshold = 0
        Me.QuadaLia1.SMSGlobalReplies = 0
        Me.QuadaLia1.SMSHeader = Nothing
        Me.QuadaLia1.SMTPPassword = Nothing
        Me.QuadaLia1.SMTPPort = 0
        Me.QuadaLia1.SMTPServer = Nothing
        Me.QuadaLia1.SMTPTimeout = 0
        Me.QuadaLia1.SMTPUsername = Nothing
        Me.QuadaLia1.SMTPUseSSL = False
        Me.QuadaLia1.StatusIDDefault = 0
        Me.QuadaLia1.SyncLog = Nothing
        Me.QuadaLia1.SyncP = Nothing
        Me.QuadaLia1.SyncTransport = Nothing
        Me.QuadaLia1.SyncU = Nothing
        Me.QuadaLia1.TemplateLocation = Nothing
        Me.QuadaLia1.ThirdPartyInvoiceFile = Nothing
        Me.QuadaLia1.TimeRulerScale = New Decimal(New Integer() {0, 0, 0, 0})
        Me.QuadaLia1.TimeRulerScaleShowMinutes = True
        Me.QuadaLia1.UseConsultTypeColours = False
        Me.QuadaLia1.UsePersonalClientLayout = 1
        Me.QuadaLia1.UserCurrentLocation = 0
        Me.QuadaLia1.UserEmailAddress = Nothing
        Me.QuadaLia1.UserFiles = Nothing
        Me.QuadaLia1.VerboseLogging = False
        Me.QuadaLia1.VersionType = Nothing
        Me.QuadaLia1.WatermarkText = Nothing
        Me.QuadaLia1.WebServiceEndPoint = Nothing
        Me.QuadaLia1.WorkHoursEnd = New Date(CType(0, Long))
        Me.QuadaLia1.WorkHoursStart = New Date(CType(0, Long))
        Me.QuadaLia1.WorkWeekIncSaturday = False
        '
        'SplitterControl1
        '
        Me.SplitterControl1.Cursor = System.Windows.Forms.Cursors.HSplit
        Me.SplitterControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.SplitterControl1.Location = New System.Drawing.Point(0, 692)
        Me.SplitterControl1.Name = "SplitterControl1"
        Me.SplitterControl1.Size = New System.Drawing.Size(666, 4)
        Me.SplitterControl1.TabIndex = 2
        Me.SplitterControl1.TabStop = False
        '
        'EditorRow2
        '
        Me.EditorRow2.Name = "EditorRow2"
        '
        'TestSettingsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(666, 788)
        Me.Controls.Add(Me.SplitterControl1)
        Me.Controls.Add(Me.PropertyDescriptionControl1)
        Me.Controls.Add(Me.PropertyGridControl1)
        Me.Name = "TestSettingsForm"
        Me.Text = "TestSettingsForm"
        CType(Me.PropertyGridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PasswordTextEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FileNavigator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FolderNavigator, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PropertyGridControl1 As DevExpress.XtraVerticalGrid.PropertyGridControl
    Friend WithEvents categoryData As DevExpress.XtraVerticalGrid.Rows.CategoryRow
    Friend WithEvents rowApplicationSettings As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents categoryDesign As DevExpress.XtraVerticalGrid.Rows.CategoryRow
    Friend WithEvents rowName As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowGenerateMember As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowModifiers As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents Settings As DevExpress.XtraVerticalGrid.Rows.CategoryRow
    Friend WithEvents rowABN As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowAllowConflictingAppointments As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowAllowPostDatedAppointments As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowAllUsers As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowAppointmentDefaultDuration As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowApptCheckFreq As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowArgusActive As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowArgusDatabaseComputerName As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowArgusDatabaseLocation As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowArgusPassword As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowCancelledAppointmentColor As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowCountry As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowCountryCode As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowDailyDocSyncTime As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowDatabaseBackupLocation As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowDictionaryLocation As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowDomain As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowFileUploadOnly As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowFrequencyOutOfHours As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowFrequencyOutsideHoursSat As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowFrequencyOutsideHoursSun As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowFrequencySat As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowFrequencySun As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowFrequencyWorkHours As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowInstallLocation As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowInvoiceFile As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowIsNetworkServer As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowLocalDBName As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowLocalDocumentFolder As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowLocalSQLServer As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowLogFileLocation As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowMappedDriveLetter As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowMedicalObjectsActive As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowMedicalObjectsDropFolder As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowNetworkDBName As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowNetworkSQLServer As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowNotificationSound As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowOutlookCalendarPath As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowPracticeType As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowReferralNetActive As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowRemoteDocumentPath As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowRemoteDocumentServer As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowRemoteDocumentShare As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowSatEnd As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowSatStart As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowSMSAUPassword As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowSMSAUUsername As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowSMSGlobalReplies As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowSMSHeader As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowSMTPServer As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowStatusIDDefault As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowSunEnd As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowSunStart As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowSyncLog As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowSyncP As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowSyncU As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowTemplateLocation As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowUsePersonalClientLayout As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowUserEmailAddress As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowUserFiles As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowVerboseLogging As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowVersionType As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowWebServiceEndPoint As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowWorkHoursEnd As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents rowWorkHoursStart As DevExpress.XtraVerticalGrid.Rows.PGridEditorRow
    Friend WithEvents QuadaLia1 As MPPresenter.QuadaLia
    Friend WithEvents Documents As DevExpress.XtraVerticalGrid.Rows.CategoryRow
    Friend WithEvents Sync As DevExpress.XtraVerticalGrid.Rows.CategoryRow
    Friend WithEvents SyncSchedule As DevExpress.XtraVerticalGrid.Rows.CategoryRow
    Friend WithEvents SyncDocs As DevExpress.XtraVerticalGrid.Rows.CategoryRow
    Friend WithEvents SecureMessaging As DevExpress.XtraVerticalGrid.Rows.CategoryRow
    Friend WithEvents Argus As DevExpress.XtraVerticalGrid.Rows.CategoryRow
    Friend WithEvents MedicalObjects As DevExpress.XtraVerticalGrid.Rows.CategoryRow
    Friend WithEvents ReferralNet As DevExpress.XtraVerticalGrid.Rows.CategoryRow
    Friend WithEvents SMSEmailReminders As DevExpress.XtraVerticalGrid.Rows.CategoryRow
    Friend WithEvents Appointments As DevExpress.XtraVerticalGrid.Rows.CategoryRow
    Friend WithEvents PropertyDescriptionControl1 As DevExpress.XtraVerticalGrid.PropertyDescriptionControl
    Friend WithEvents SplitterControl1 As DevExpress.XtraEditors.SplitterControl
    Friend WithEvents SystemSettings As DevExpress.XtraVerticalGrid.Rows.CategoryRow
    Friend WithEvents rowDisplayWorkHoursOnly As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowShowAppointmentBookOnStartup As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowShowApptNotesInApptBook As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowShowClientPhonesInApptBook As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowQuickViewShowToday As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowTimeRulerScale As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowTimeRulerScaleShowMinutes As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowUseConsultTypeColours As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowClientNameLastFirst As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowClientNotesDateTimeInsertion As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowIncludeInactiveClientsInClientList As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowShowClientDetailsOnStartup As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowShowClientImages As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowPreferredDocType As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowSendErrorReport As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowIncludeEmailInErrorReports As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowCheckForUpdatesOnStartup As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowThirdPartyInvoiceFile As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowPracticeLogoFile As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowPaymentTemplate As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowPaymentAutoGenerate As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowDisplayInvoiceWatermark As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowWatermarkText As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowPracticeName As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowGSTRate As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowShowLegendInStatsCharts As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowIncludeOtherInTopN As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowShowOutstandingBalance As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents PasswordTextEdit As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents FileNavigator As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents FolderNavigator As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents ClientDetails As DevExpress.XtraVerticalGrid.Rows.CategoryRow
    Friend WithEvents Invoicing As DevExpress.XtraVerticalGrid.Rows.CategoryRow
    Friend WithEvents rowRunStartupWizard As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowPaymentReceiptPaperSize As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowPaymentReceiptOrientationLandscape As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow2 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowCalendarTimespanDefault As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowShowAvailablePractitionersOnly As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowApptBookSplitter As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowPKICertificateEmail As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowReferralNetOutgoingFolder As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowAPDLogo As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowSMSBalanceThreshold As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowSMSCreditRate As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowSMTPUsername As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowSMTPPassword As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowSMTPPort As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowSMTPUseSSL As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowSMTPTimeout As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowSkin As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowDoNotPromptOnShutdown As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowShowTopN As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowLastBackupDateTime As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowScannerName As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowEnableScannerLogging As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowPsychDietCalculations As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowPlayNotificationSound As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowUserCurrentLocation As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowWorkWeekIncSaturday As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowLocalDBUsername As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowLocalDBPassword As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowNetworkDBUsername As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowNetworkDBPassword As DevExpress.XtraVerticalGrid.Rows.EditorRow
End Class
