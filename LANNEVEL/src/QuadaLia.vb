' Rebuilds a settings object for the practice application from serialized name/value pairs and
' exposes each setting as a read/write property. The deserialization constructor reads every value
' from a SerializationInfo by key, converts it to the member's type, and assigns it to the member
' of the same name. The properties are plain pass-throughs to private backing fields, so whatever
' the constructor or a caller writes is exactly what the getters return. Because the class derives
' from Component, the Description attributes supply the text shown for each property in a designer
' property grid.
Imports System.Runtime.Serialization
Namespace Global.vellaLix.MPPresenter
Partial Public Class QuadaLia
    Inherits System.ComponentModel.Component
    Implements ISerializable

    ''' <summary>
    ''' Deserialization constructor that the formatter calls with the stored entries; ctxt is never
    ''' read. Every key must be present, because the typed getters and GetValue throw a
    ''' SerializationException for an unknown name. A single missing or unconvertible entry
    ''' therefore stops the whole object from being built.
    ''' </summary>
    Public Sub New(ByVal info As SerializationInfo, ByVal ctxt As StreamingContext)
        With info
            ' Each key is built by StrConv from an integer. The number is implicitly converted to
            ' its decimal text, and VbStrConv.None returns that text unchanged, so this lookup
            ' uses the name "390". Stored entries must carry exactly that text as their name.
            ABN = .GetString(StrConv(390, VbStrConv.None, 0))
            AllowConflictingAppointments = .GetBoolean(StrConv(400, VbStrConv.None, 0))
            AllowClientSearchResultInTwoRows = .GetBoolean(StrConv(460, VbStrConv.None, 0))
            AllowAppointmentChangeConfirmation = .GetBoolean(StrConv(528, VbStrConv.None, 0))
            AllowPostDatedAppointments = .GetBoolean(StrConv(600, VbStrConv.None, 0))
            AllUsers = .GetBoolean(StrConv(656, VbStrConv.None, 0))
            APDLogo = .GetBoolean(StrConv(676, VbStrConv.None, 0))
            AppointmentDefaultDuration = .GetInt32(StrConv(694, VbStrConv.None, 0))
            ' GetValue asks the SerializationInfo to convert the entry to Int32 and returns it
            ' boxed as Object. CType then unboxes it, giving the same result as the GetInt32 calls
            ' used for the other integer settings.
            ApptCheckFreq = CType(.GetValue(StrConv(750, VbStrConv.None, 0), GetType(System.Int32)), Integer)
            ArgusActive = .GetBoolean(StrConv(780, VbStrConv.None, 0))
            ArgusDatabaseComputerName = .GetString(StrConv(806, VbStrConv.None, 0))
            ArgusDatabaseLocation = .GetString(StrConv(860, VbStrConv.None, 0))
            ArgusPassword = .GetString(StrConv(906, VbStrConv.None, 0))
            CalendarTimespanDefault = .GetInt32(StrConv(936, VbStrConv.None, 0))
            ' The colour is read as Object first, so a stored Nothing can be told apart from a
            ' real colour before converting.
            Dim myColorValue = .GetValue(StrConv(986, VbStrConv.None, 0), GetType(System.Drawing.Color))
            If myColorValue Is Nothing Then
                ' A Nothing entry becomes a default Color structure, which equals Color.Empty,
                ' rather than failing in the CType below.
                CancelledAppointmentColor = New System.Drawing.Color
            Else
                CancelledAppointmentColor = CType(myColorValue, System.Drawing.Color)
            End If
            CheckForUpdatesOnStartup = .GetBoolean(StrConv(1040, VbStrConv.None, 0))
            ClientNameLastFirst = .GetBoolean(StrConv(1092, VbStrConv.None, 0))
            ClientNotesDateTimeInsertion = .GetString(StrConv(1134, VbStrConv.None, 0))
            ComputerSyncs = .GetBoolean(StrConv(1194, VbStrConv.None, 0))
            Country = .GetString(StrConv(1224, VbStrConv.None, 0))
            CountryCode = .GetInt32(StrConv(1242, VbStrConv.None, 0))
            ' The stored value is text converted with VB rules. "True" or "False" in any letter
            ' case is accepted, as is a numeric string where zero gives False and any other number
            ' gives True. Any other text raises InvalidCastException.
            DailyDocSync = CType(.GetString(StrConv(1268, VbStrConv.None, 0)), Boolean)
            DailyDocSyncTime = .GetString(StrConv(1296, VbStrConv.None, 0))
            DatabaseBackupLocation = .GetString(StrConv(1332, VbStrConv.None, 0))
            DefaultBodyChart = .GetString(StrConv(1380, VbStrConv.None, 0))
            DefaultFileSaveLocation = .GetString(StrConv(1416, VbStrConv.None, 0))
            DefaultDateFormat = .GetString(StrConv(1466, VbStrConv.None, 0))
            DictionaryLocation = .GetString(StrConv(1504, VbStrConv.None, 0))
            DisplayInvoiceWatermark = .GetBoolean(StrConv(1544, VbStrConv.None, 0))
            DisplayWorkHoursOnly = .GetBoolean(StrConv(1594, VbStrConv.None, 0))
            Domain = .GetString(StrConv(1638, VbStrConv.None, 0))
            DoNotPromptOnShutdown = .GetBoolean(StrConv(1654, VbStrConv.None, 0))
            EnableScannerLogging = .GetBoolean(StrConv(1700, VbStrConv.None, 0))
            FileUploadOnly = .GetBoolean(StrConv(1744, VbStrConv.None, 0))
            GSTRate = .GetDouble(StrConv(1776, VbStrConv.None, 0))
            IncludeEmailInErrorReports = .GetBoolean(StrConv(1794, VbStrConv.None, 0))
            IncludeInactiveClientsInClientList = .GetBoolean(StrConv(1850, VbStrConv.None, 0))
            IncludeOtherInTopN = .GetBoolean(StrConv(1922, VbStrConv.None, 0))
            InstallLocation = .GetString(StrConv(1962, VbStrConv.None, 0))
            InvoiceFile = .GetString(StrConv(1996, VbStrConv.None, 0))
            InvoicesUseClientID = .GetBoolean(StrConv(2022, VbStrConv.None, 0))
            InvoiceTemplateLocation = .GetString(StrConv(2064, VbStrConv.None, 0))
            IsNetworkServer = .GetBoolean(StrConv(2114, VbStrConv.None, 0))
            LastBackupDateTime = .GetString(StrConv(2148, VbStrConv.None, 0))
            LocalDBName = CStr(.GetValue(StrConv(2188, VbStrConv.None, 0), GetType(System.String)))
            LocalDBPassword = .GetString(StrConv(2214, VbStrConv.None, 0))
            LocalDBUsername = .GetString(StrConv(2248, VbStrConv.None, 0))
            LocalDocumentFolder = CStr(.GetValue(StrConv(2282, VbStrConv.None, 0), GetType(System.String)))
            LocalSQLServer = CStr(.GetValue(StrConv(2324, VbStrConv.None, 0), GetType(System.String)))
            MedicalObjectsActive = .GetBoolean(StrConv(2356, VbStrConv.None, 0))
            MedicalObjectsDropFolder = .GetString(StrConv(2400, VbStrConv.None, 0))
            MYOBExportDateFormat = .GetString(StrConv(2452, VbStrConv.None, 0))
            NetworkDBName = .GetString(StrConv(2496, VbStrConv.None, 0))
            NetworkDBPassword = .GetString(StrConv(2526, VbStrConv.None, 0))
            NetworkDBUsername = .GetString(StrConv(2564, VbStrConv.None, 0))
            NetworkSQLServer = CStr(.GetValue(StrConv(2602, VbStrConv.None, 0), GetType(System.String)))
            NotificationSound = .GetString(StrConv(2638, VbStrConv.None, 0))
            OutlookCalendarPath = .GetString(StrConv(2676, VbStrConv.None, 0))
            ' Day counts are stored as text and CType parses them with VB rules. For example, "14"
            ' gives 14, while a fractional text such as "2.5" rounds to the nearest even integer,
            ' 2. Non-numeric text throws InvalidCastException.
            OutlookSyncDaysBefore = CType(.GetString(StrConv(2718, VbStrConv.None, 0)), Integer)
            OutlookSyncDaysAfter = CType(.GetString(StrConv(2764, VbStrConv.None, 0)), Integer)
            PaymentAutoGenerate = .GetBoolean(StrConv(2808, VbStrConv.None, 0))
            AutoClose3rdPartyInvoices = .GetBoolean(StrConv(2850, VbStrConv.None, 0))
            PaymentReceiptPaperOrientationLandscape = .GetBoolean(StrConv(2904, VbStrConv.None, 0))
            PaymentReceiptPaperSize = .GetString(StrConv(2986, VbStrConv.None, 0))
            PaymentTemplate = .GetString(StrConv(3036, VbStrConv.None, 0))
            PlayNotificationSound = .GetBoolean(StrConv(3070, VbStrConv.None, 0))
            PKICertificateEmail = .GetString(StrConv(3116, VbStrConv.None, 0))
            PracticeLogoFile = .GetString(StrConv(3158, VbStrConv.None, 0))
            PracticeName = .GetString(StrConv(3194, VbStrConv.None, 0))
            HolidayLocation = .GetString(StrConv(3222, VbStrConv.None, 0))
            HolidayFile = .GetString(StrConv(3256, VbStrConv.None, 0))
            ShowOutlookHolidaysInAppointmentBook = .GetBoolean(StrConv(3282, VbStrConv.None, 0))
            PracticeHPIO = .GetString(StrConv(3360, VbStrConv.None, 0))
            PracticeType = .GetInt32(StrConv(3388, VbStrConv.None, 0))
            PreferredDocType = .GetString(StrConv(3416, VbStrConv.None, 0))
            PreferredExcelSaveType = .GetString(StrConv(3452, VbStrConv.None, 0))
            PsychDietCalculations = .GetBoolean(StrConv(3500, VbStrConv.None, 0))
            ReferralNetActive = .GetBoolean(StrConv(3546, VbStrConv.None, 0))
            ReferralNetID = .GetString(StrConv(3584, VbStrConv.None, 0))
            ReferralNetOutgoingFolder = .GetString(StrConv(3614, VbStrConv.None, 0))
            ReferralNetPassword = .GetString(StrConv(3668, VbStrConv.None, 0))
            RemoteDocumentPath = .GetString(StrConv(3710, VbStrConv.None, 0))
            RunStartupWizard = .GetBoolean(StrConv(3750, VbStrConv.None, 0))
            ScannerName = .GetString(StrConv(3786, VbStrConv.None, 0))
            SendErrorReport = .GetBoolean(StrConv(3812, VbStrConv.None, 0))
            ShowAllDayAppointmentsInTimeCells = .GetBoolean(StrConv(3846, VbStrConv.None, 0))
            ShowAppointmentBookOnStartup = .GetBoolean(StrConv(3916, VbStrConv.None, 0))
            ShowApptNotesInApptBook = .GetBoolean(StrConv(3976, VbStrConv.None, 0))
            ShowAvailablePractitionersOnly = .GetBoolean(StrConv(4026, VbStrConv.None, 0))
            ShowBodyChart = .GetBoolean(StrConv(4090, VbStrConv.None, 0))
            ShowClientDetailsOnStartup = .GetBoolean(StrConv(4120, VbStrConv.None, 0))
            ShowClientImages = .GetBoolean(StrConv(4176, VbStrConv.None, 0))
            ShowClientPhonesInApptBook = .GetBoolean(StrConv(4212, VbStrConv.None, 0))
            ShowImagesInApptBook = .GetBoolean(StrConv(4268, VbStrConv.None, 0))
            ShowInvoiceItemIDInDropdowns = .GetBoolean(StrConv(4312, VbStrConv.None, 0))
            ShowLegendInStatsCharts = .GetBoolean(StrConv(4372, VbStrConv.None, 0))
            ShowOutstandingBalance = .GetBoolean(StrConv(4422, VbStrConv.None, 0))
            ShowReferralCount = .GetBoolean(StrConv(4470, VbStrConv.None, 0))
            ShowTopN = .GetInt32(StrConv(4508, VbStrConv.None, 0))
            Skin = .GetString(StrConv(4528, VbStrConv.None, 0))
            SMSAUPassword = .GetString(StrConv(4540, VbStrConv.None, 0))
            SMSAUUsername = .GetString(StrConv(4570, VbStrConv.None, 0))
            SMSBalanceThreshold = .GetInt32(StrConv(4600, VbStrConv.None, 0))
            SMSGlobalReplies = .GetInt32(StrConv(4642, VbStrConv.None, 0))
            SMSHeader = .GetString(StrConv(4678, VbStrConv.None, 0))
            SMTPServer = .GetString(StrConv(4700, VbStrConv.None, 0))
            SMTPTimeout = .GetInt32(StrConv(4724, VbStrConv.None, 0))
            ' Reads key 4508 a second time, so ShowTopN ends with the same value it received at
            ' the earlier read.
            ShowTopN = .GetInt32(StrConv(4508, VbStrConv.None, 0))
            SMTPPort = .GetInt32(StrConv(4750, VbStrConv.None, 0))
            SMTPUseSSL = .GetBoolean(StrConv(4770, VbStrConv.None, 0))
            SMTPUsername = .GetString(StrConv(4794, VbStrConv.None, 0))
            SMTPPassword = .GetString(StrConv(4822, VbStrConv.None, 0))
            SoloDB = .GetString(StrConv(4850, VbStrConv.None, 0))
            StatusIDDefault = .GetInt32(StrConv(4866, VbStrConv.None, 0))
            SyncLog = .GetString(StrConv(4900, VbStrConv.None, 0))
            SyncP = CStr(.GetValue(StrConv(4918, VbStrConv.None, 0), GetType(System.String)))
            SyncU = CStr(.GetValue(StrConv(4932, VbStrConv.None, 0), GetType(System.String)))
            SyncTransport = .GetString(StrConv(4946, VbStrConv.None, 0))
            TemplateLocation = .GetString(StrConv(4976, VbStrConv.None, 0))
            ThirdPartyInvoiceFile = .GetString(StrConv(5012, VbStrConv.None, 0))
            ' Stored as Int32 and widened to Decimal, so a stored 15 becomes 15D with nothing
            ' lost.
            TimeRulerScale = CType(.GetInt32(StrConv(5058, VbStrConv.None, 0)), Decimal)
            ' The setting is stored as an Int32. Zero converts to False and any other value
            ' converts to True.
            TimeRulerScaleShowMinutes = CType(.GetInt32(StrConv(5090, VbStrConv.None, 0)), Boolean)
            UseConsultTypeColours = .GetBoolean(StrConv(5144, VbStrConv.None, 0))
            ' VB converts Boolean to Integer as True to -1 and False to 0. This member therefore
            ' receives -1, not 1, when the stored flag is set.
            UsePersonalClientLayout = CType(.GetBoolean(StrConv(5190, VbStrConv.None, 0)), Integer)
            UserCurrentLocation = .GetInt32(StrConv(5240, VbStrConv.None, 0))
            UserEmailAddress = .GetString(StrConv(5282, VbStrConv.None, 0))
            UserFiles = .GetString(StrConv(5318, VbStrConv.None, 0))
            VerboseLogging = .GetBoolean(StrConv(5340, VbStrConv.None, 0))
            VersionType = .GetString(StrConv(5372, VbStrConv.None, 0))
            WatermarkText = .GetString(StrConv(5398, VbStrConv.None, 0))
            WebServiceEndPoint = CStr(.GetValue(StrConv(5428, VbStrConv.None, 0), GetType(System.String)))
            ' GetValue converts the entry to DateTime and returns it boxed as Object. The
            ' assignment relies on the same implicit conversion this file already uses for
            ' integer-to-string keys.
            WorkHoursEnd = .GetValue(StrConv(5468, VbStrConv.None, 0), GetType(System.DateTime))
            WorkHoursStart = .GetValue(StrConv(5496, VbStrConv.None, 0), GetType(System.DateTime))
            WorkWeekIncSaturday = .GetBoolean(StrConv(5528, VbStrConv.None, 0))
            WorkWeekIncSunday = .GetBoolean(StrConv(5570, VbStrConv.None, 0))
            ' GetInt16 needs the stored value to fit a 16-bit integer. A value outside -32768 to
            ' 32767 makes the conversion throw instead of wrapping around.
            ClientSearchPreference = .GetInt16(StrConv(5608, VbStrConv.None, 0))
            HIServiceCertificateThumbprint = .GetString(StrConv(5656, VbStrConv.None, 0))
            PCEHRServiceCertificateThumbprint = .GetString(StrConv(5720, VbStrConv.None, 0))
            MedicareCertificateLocation = .GetString(StrConv(5790, VbStrConv.None, 0))
            ' Uses the same text-to-Boolean conversion as DailyDocSync, so "true", "0" or "1" all
            ' load, but empty text throws.
            HealthLinkActive = CType(.GetString(StrConv(5848, VbStrConv.None, 0)), Boolean)
            MedicalObjectsNameSpaceID = .GetString(StrConv(5884, VbStrConv.None, 0))
            MedicalObjectsUniversalID = .GetString(StrConv(5938, VbStrConv.None, 0))
            CapricornServerAddress = .GetString(StrConv(5992, VbStrConv.None, 0))
            ' The port is kept as a string and is not parsed here, so no numeric range check
            ' happens during loading.
            CapricornHTTPPort = .GetString(StrConv(6040, VbStrConv.None, 0))
            ClaimingAPIVersion = .GetString(StrConv(6078, VbStrConv.None, 0))
        End With
    End Sub
    ''' <summary>
    ''' Business ABN.
    ''' </summary>
    <System.ComponentModel.Description("Business ABN.")> _
    Public Property ABN() As String
        Get
            ' Returns the value loaded from key 390 by the deserialization constructor, unless a
            ' later set replaced it.
            Return _ABN
        End Get
        Set(ByVal value As String)
            ' Stores the value exactly as given, with no checks, so Nothing or an empty string is
            ' kept as is.
            _ABN = value
        End Set
    End Property
    ''' <summary>
    ''' Allow multiple Appointments or overlapping Appointments to be added to a calendar.
    ''' </summary>
    <System.ComponentModel.Description("Allow multiple Appointments or overlapping Appointments to be added to a calendar.")> _
    Public Property AllowConflictingAppointments() As Boolean
        Get
            ' The backing field is filled from key 400 during deserialization.
            Return _AllowConflictingAppointments
        End Get
        Set(ByVal value As Boolean)
            ' Any Boolean is accepted. No event is raised, so code already reading this setting
            ' sees the change only on its next read.
            _AllowConflictingAppointments = value
        End Set
    End Property
    ''' <summary>
    ''' Allow a Confirmation Dialog Window to be shown whenever an appointment is changed from the Appointment Book View.
    ''' </summary>
    <System.ComponentModel.Description("Allow a Confirmation Dialog Window to be shown whenever an appointment is changed from the Appointment Book View.")> _
    Public Property AllowClientSearchResultInTwoRows() As Boolean
        Get
            ' The backing field is filled from key 460 during deserialization.
            Return _AllowClientSearchResultInTwoRows
        End Get
        Set(ByVal value As Boolean)
            ' Assignment replaces whatever key 460 supplied. Nothing re-reads the
            ' SerializationInfo afterwards.
            _AllowClientSearchResultInTwoRows = value
        End Set
    End Property
    ''' <summary>
    ''' Allows results in the nClient Search window to be displayed in 2 rows. This prevents some columns from being hidden at the right-most area of the results view.
    ''' </summary>
    <System.ComponentModel.Description("Allows results in the nClient Search window to be displayed in 2 rows. This prevents some columns from being hidden at the right-most area of the results view.")> _
    Public Property AllowAppointmentChangeConfirmation() As Boolean
        Get
            ' The backing field is filled from key 528 during deserialization.
            Return _AllowAppointmentChangeConfirmation
        End Get
        Set(ByVal value As Boolean)
            _AllowAppointmentChangeConfirmation = value
        End Set
    End Property
    ''' <summary>
    ''' Allow Appointments to be added or edited that occured prior to the current date and time.
    ''' </summary>
    <System.ComponentModel.Description("Allow Appointments to be added or edited that occured prior to the current date and time.")> _
    Public Property AllowPostDatedAppointments() As Boolean
        Get
            ' The backing field is filled from key 600 during deserialization.
            Return _AllowPostDatedAppointments
        End Get
        Set(ByVal value As Boolean)
            _AllowPostDatedAppointments = value
        End Set
    End Property
    ''' <summary>
    ''' All Users of this computer can use vellaLix
    ''' </summary>
    <System.ComponentModel.Description("All Users of this computer can use vellaLix")> _
    Public Property AllUsers() As Boolean
        Get
            ' The backing field is filled from key 656 during deserialization.
            Return _AllUsers
        End Get
        Set(ByVal value As Boolean)
            _AllUsers = value
        End Set
    End Property
    ''' <summary>
    ''' Display the Accredited Practising Dietitian logo on the Invoice Template
    ''' </summary>
    <System.ComponentModel.Description("Display the Accredited Practising Dietitian logo on the Invoice Template")> _
    Public Property APDLogo() As Boolean
        Get
            ' The backing field is filled from key 676 during deserialization.
            Return _APDLogo
        End Get
        Set(ByVal value As Boolean)
            _APDLogo = value
        End Set
    End Property
    ''' <summary>
    ''' Default duration for newly created appointments. This is used if no Duration has been specified in Products and Services.
    ''' </summary>
    <System.ComponentModel.Description("Default duration for newly created appointments. This is used if no Duration has been specified in Products and Services.")> _
    Public Property AppointmentDefaultDuration() As Int32
        Get
            ' Filled from key 694 through GetInt32, so the stored entry must convert to a 32-bit
            ' integer. No unit or scaling is applied in this class.
            Return _AppointmentDefaultDuration
        End Get
        Set(ByVal value As Int32)
            ' Any Int32, including zero or negative values, is stored unchanged. Any lower bound
            ' has to be enforced by the code that sets or reads it.
            _AppointmentDefaultDuration = value
        End Set
    End Property
End Class
End Namespace
