' Loads, saves and serialises the QuadaLia settings object. RegistrySettings uses reflection to
' find the writable public instance properties declared on QuadaLia, including those in the other
' partial file, and pairs each with a registry value name. LoadSettings and SaveSettings walk that
' list and turn each value to and from invariant-culture text through the property type's
' TypeDescriptor converter. GetObjectData writes a fixed list of settings into a SerializationInfo
' under names produced by StrConv. DailyDocSyncTimeHour and DailyDocSyncTimeMinute parse the
' stored sync time again on every read.
Imports System.ComponentModel
Imports System.Reflection
Imports System.Runtime.Serialization
Imports MPLicense

Namespace Global.vellaLix.MPPresenter
<Serializable()> _
Partial Public Class QuadaLia
    Inherits Component
    Implements ISerializable

    Private _ABN As String
    Private _AllowConflictingAppointments As Boolean
    Private _AllowClientSearchResultInTwoRows As Boolean
    Private _AllowAppointmentChangeConfirmation As Boolean
    Private _AllowPostDatedAppointments As Boolean
    Private _AllUsers As Boolean
    Private _APDLogo As Boolean
    Private _AppointmentDefaultDuration As Int32

    ''' <summary>
    ''' Settings that the deserialising constructor reads and the program's screens use; like the
    ''' auto-properties in QuadaLia.SettingsHolidayToWorkHours.vb they hold the value as given.
    ''' </summary>
    Property ApptCheckFreq As Integer
    Property ArgusActive As Boolean
    Property ArgusDatabaseComputerName As String
    Property ArgusDatabaseLocation As String
    Property ArgusPassword As String
    Property AutoClose3rdPartyInvoices As Boolean
    Property CalendarTimespanDefault As Integer
    ''' <summary>
    ''' Round-trips through the registry as ColorConverter text, so a named colour such as Color.Red
    ''' is stored as "Red" and read back by name.
    ''' </summary>
    Property CancelledAppointmentColor As System.Drawing.Color
    Property CheckForUpdatesOnStartup As Boolean
    Property ClientNameLastFirst As Boolean
    Property ClientNotesDateTimeInsertion As String
    Property ComputerSyncs As Boolean
    Property Country As String
    Property CountryCode As Integer
    Property DailyDocSync As Boolean
    ''' <summary>
    ''' Any edit to this text must stay readable by CDate, because the Hour and Minute properties
    ''' below parse it on every read.
    ''' </summary>
    Property DailyDocSyncTime As String
    Property DatabaseBackupLocation As String
    Property DefaultBodyChart As String
    Property DefaultDateFormat As String
    Property DefaultFileSaveLocation As String
    Property DictionaryLocation As String
    Property DisplayInvoiceWatermark As Boolean
    Property DisplayWorkHoursOnly As Boolean
    Property Domain As String
    Property DoNotPromptOnShutdown As Boolean
    Property EnableScannerLogging As Boolean
    Property FileUploadOnly As Boolean
    ''' <summary>
    ''' The registry copy is written with the invariant culture, so 0.1 is stored as "0.1" even on a
    ''' machine whose culture uses a comma as the decimal separator.
    ''' </summary>
    Property GSTRate As Double
    Property HolidayLocation As String
    Property IncludeEmailInErrorReports As Boolean
    Property IncludeInactiveClientsInClientList As Boolean
    Property IncludeOtherInTopN As Boolean
    Property InstallLocation As String
    Property InvoiceFile As String
    Property InvoicesUseClientID As Boolean
    Property InvoiceTemplateLocation As String
    Property IsNetworkServer As Boolean
    ''' <summary>
    ''' Kept as plain text and loaded back exactly as written, without being parsed as a date.
    ''' </summary>
    Property LastBackupDateTime As String
    Property LocalDBName As String
    Property LocalDBPassword As String
    Property LocalDBUsername As String
    Property LocalDocumentFolder As String
    Property LocalSQLServer As String
    Property MedicalObjectsActive As Boolean
    Property MedicalObjectsDropFolder As String
    Property NetworkDBName As String
    Property NetworkDBPassword As String
    Property NetworkDBUsername As String
    Property NetworkSQLServer As String
    Property NotificationSound As String
    Property OutlookCalendarPath As String
    Property OutlookSyncDaysAfter As Integer
    Property OutlookSyncDaysBefore As Integer
    Property PaymentAutoGenerate As Boolean
    Property PaymentReceiptPaperOrientationLandscape As Boolean
    Property PaymentReceiptPaperSize As String
    Property PaymentTemplate As String
    Property PKICertificateEmail As String
    Property PlayNotificationSound As Boolean
    Property PracticeLogoFile As String
    Property PracticeName As String

    ''' <summary>
    ''' The hour and minute of DailyDocSyncTime, which is kept as 24-hour "HH:mm" text.
    ''' </summary>
    Public ReadOnly Property DailyDocSyncTimeHour As Integer
        Get
            ' CDate parses with the current culture. "17:30" gives 17 here and 30 in the Minute
            ' property. Text that CDate cannot read throws InvalidCastException to the caller.
            Return CDate(DailyDocSyncTime).Hour
        End Get
    End Property

    Public ReadOnly Property DailyDocSyncTimeMinute As Integer
        Get
            Return CDate(DailyDocSyncTime).Minute
        End Get
    End Property

    ''' <summary>
    ''' Auto-properties with no initializer start at their type defaults here: False, 0 or Nothing.
    ''' LoadSettings later replaces only the ones that have a stored value.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' The designer's constructor: the settings object joins the form's components.
    ''' </summary>
    Public Sub New(ByVal container As IContainer)
        ' MyClass.New runs this class's own parameterless constructor. Adding to the container
        ' then ties disposal of this component to disposal of the container. A Nothing container
        ' throws.
        MyClass.New()
        container.Add(Me)
    End Sub

    ''' <summary>
    ''' The user's registry key, under which the program keeps its own option keys.
    ''' </summary>
    Public Shared ReadOnly Property STR_REGKEY_USER As String
        Get
            ' Read from Config on each access, so a change in Config shows up here immediately.
            Return Config.RegistryBase_User
        End Get
    End Property

    ''' <summary>
    ''' Stores one setting in the registry at once, as Config does for the program's other values.
    ''' </summary>
    Public Shared Sub SetRegistryValue(ByVal keyToSet As String, ByVal valueToSet As String, ByVal userSetting As Boolean)
        ' Writes straight through with no conversion. Callers pass text already formatted the way
        ' LoadSettings expects to read it back.
        Config.SetRegistryValue(keyToSet, valueToSet, userSetting)
    End Sub

    ' Settings that Config also reads from the registry, under its own value names.
    Private Shared ReadOnly RegistryNames As New Dictionary(Of String, String) From {
        {"ComputerSyncs", Config.gK_ComputerSyncs}, {"SyncTransport", Config.gk_UseFileSyncTransport},
        {"LocalDocumentFolder", Config.gK_LocalDocumentStorage}, {"RemoteDocumentPath", Config.gK_RemoteDocumentStorage}, {"UserFiles", Config.gK_UserFiles}}

    ''' <summary>
    ''' The settings kept in the registry: each public setting, under the value name of its own
    ''' name (as the screens' SetRegistryValue calls write them) unless Config reads it under another.
    ''' </summary>
    Private Shared Iterator Function RegistrySettings() As IEnumerable(Of KeyValuePair(Of String, PropertyInfo))
        ' DeclaredOnly leaves out properties inherited from Component. Instance leaves out Shared
        ' members such as STR_REGKEY_USER. Partial files compile into this one type, so
        ' HolidayFile and the other properties declared alongside it are included. GetProperties
        ' returns no guaranteed order, which is harmless because each setting is stored
        ' independently.
        For Each setting As PropertyInfo In GetType(QuadaLia).GetProperties(BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)
            ' CanWrite drops read-only members such as DailyDocSyncTimeHour. For example,
            ' ComputerSyncs is stored under Config.gK_ComputerSyncs, while Skin is stored under
            ' "Skin".
            If setting.CanWrite Then Yield New KeyValuePair(Of String, PropertyInfo)(If(RegistryNames.ContainsKey(setting.Name), RegistryNames(setting.Name), setting.Name), setting)
        Next
    End Function

    ''' <summary>
    ''' Reads the settings from the registry; a setting with no stored value keeps its value.
    ''' Returns False when the settings could not be read.
    ''' </summary>
    Public Function LoadSettings() As Boolean
        Try
            For Each setting In RegistrySettings()
                ' Every setting makes its own registry call, so a load costs one read per writable
                ' property.
                Dim value As String = Config.GetRegistryValue(setting.Key)
                ' An empty result leaves the current value in place. So a string setting saved as
                ' "" is not restored as "" but keeps whatever value it had before the load. The
                ' converter must accept the stored text: "True" for a Boolean, "25" for an
                ' Integer.
                If value <> "" Then setting.Value.SetValue(Me, TypeDescriptor.GetConverter(setting.Value.PropertyType).ConvertFromInvariantString(value))
            Next
            Return True
        Catch ex As Exception
            ' Settings the loop reached before the failing one keep their new values, and the rest
            ' keep their old ones. For example, "abc" stored for SMTPPort stops the load at that
            ' property.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes every setting that has a value to the registry.
    ''' </summary>
    Public Sub SaveSettings()
        For Each setting In RegistrySettings()
            ' Boxed value types are never Nothing, so Boolean, Integer, Double, Decimal, Date and
            ' Color settings are always written.
            Dim value As Object = setting.Value.GetValue(Me)
            ' A string left as Nothing is skipped, so its previous registry value survives.
            ' Nothing here catches errors, so a converter or registry failure propagates to the
            ' caller after earlier settings have been written.
            If value IsNot Nothing Then SetRegistryValue(setting.Key, TypeDescriptor.GetConverter(setting.Value.PropertyType).ConvertToInvariantString(value), False)
        Next
    End Sub

    ''' <summary>
    ''' The counterpart of the deserialising constructor: each setting is written under the entry
    ''' name that the constructor reads it from.
    ''' </summary>
    Public Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext) Implements ISerializable.GetObjectData
        With info
            ' Entries are looked up by name, not position, so their order does not matter to a
            ' reader. Each name must stay unique within info, because SerializationInfo.AddValue
            ' throws SerializationException when a name is added twice.
            .AddValue(StrConv(390, VbStrConv.None, 0), ABN)
            .AddValue(StrConv(400, VbStrConv.None, 0), AllowConflictingAppointments)
            .AddValue(StrConv(460, VbStrConv.None, 0), AllowClientSearchResultInTwoRows)
            .AddValue(StrConv(528, VbStrConv.None, 0), AllowAppointmentChangeConfirmation)
            .AddValue(StrConv(600, VbStrConv.None, 0), AllowPostDatedAppointments)
            .AddValue(StrConv(656, VbStrConv.None, 0), AllUsers)
            .AddValue(StrConv(676, VbStrConv.None, 0), APDLogo)
            .AddValue(StrConv(694, VbStrConv.None, 0), AppointmentDefaultDuration)
            .AddValue(StrConv(750, VbStrConv.None, 0), ApptCheckFreq)
            .AddValue(StrConv(780, VbStrConv.None, 0), ArgusActive)
            .AddValue(StrConv(806, VbStrConv.None, 0), ArgusDatabaseComputerName)
            .AddValue(StrConv(860, VbStrConv.None, 0), ArgusDatabaseLocation)
            .AddValue(StrConv(906, VbStrConv.None, 0), ArgusPassword)
            .AddValue(StrConv(936, VbStrConv.None, 0), CalendarTimespanDefault)
            ' Color is a serialisable structure, so it is stored as an object rather than as text,
            ' unlike the registry copy.
            .AddValue(StrConv(986, VbStrConv.None, 0), CancelledAppointmentColor)
            .AddValue(StrConv(1040, VbStrConv.None, 0), CheckForUpdatesOnStartup)
            .AddValue(StrConv(1092, VbStrConv.None, 0), ClientNameLastFirst)
            .AddValue(StrConv(1134, VbStrConv.None, 0), ClientNotesDateTimeInsertion)
            .AddValue(StrConv(1194, VbStrConv.None, 0), ComputerSyncs)
            .AddValue(StrConv(1224, VbStrConv.None, 0), Country)
            .AddValue(StrConv(1242, VbStrConv.None, 0), CountryCode)
            .AddValue(StrConv(1268, VbStrConv.None, 0), DailyDocSync)
            ' Stored as the raw text, not as the derived hour and minute, which are computed on
            ' demand and never serialised.
            .AddValue(StrConv(1296, VbStrConv.None, 0), DailyDocSyncTime)
            .AddValue(StrConv(1332, VbStrConv.None, 0), DatabaseBackupLocation)
            .AddValue(StrConv(1380, VbStrConv.None, 0), DefaultBodyChart)
            .AddValue(StrConv(1416, VbStrConv.None, 0), DefaultFileSaveLocation)
            .AddValue(StrConv(1466, VbStrConv.None, 0), DefaultDateFormat)
            .AddValue(StrConv(1504, VbStrConv.None, 0), DictionaryLocation)
            .AddValue(StrConv(1544, VbStrConv.None, 0), DisplayInvoiceWatermark)
            .AddValue(StrConv(1594, VbStrConv.None, 0), DisplayWorkHoursOnly)
            .AddValue(StrConv(1638, VbStrConv.None, 0), Domain)
            .AddValue(StrConv(1654, VbStrConv.None, 0), DoNotPromptOnShutdown)
            .AddValue(StrConv(1700, VbStrConv.None, 0), EnableScannerLogging)
            .AddValue(StrConv(1744, VbStrConv.None, 0), FileUploadOnly)
            .AddValue(StrConv(1776, VbStrConv.None, 0), GSTRate)
            .AddValue(StrConv(1794, VbStrConv.None, 0), IncludeEmailInErrorReports)
            .AddValue(StrConv(1850, VbStrConv.None, 0), IncludeInactiveClientsInClientList)
            .AddValue(StrConv(1922, VbStrConv.None, 0), IncludeOtherInTopN)
            .AddValue(StrConv(1962, VbStrConv.None, 0), InstallLocation)
            .AddValue(StrConv(1996, VbStrConv.None, 0), InvoiceFile)
            .AddValue(StrConv(2022, VbStrConv.None, 0), InvoicesUseClientID)
            .AddValue(StrConv(2064, VbStrConv.None, 0), InvoiceTemplateLocation)
            .AddValue(StrConv(2114, VbStrConv.None, 0), IsNetworkServer)
            .AddValue(StrConv(2148, VbStrConv.None, 0), LastBackupDateTime)
            .AddValue(StrConv(2188, VbStrConv.None, 0), LocalDBName)
            .AddValue(StrConv(2214, VbStrConv.None, 0), LocalDBPassword)
            .AddValue(StrConv(2248, VbStrConv.None, 0), LocalDBUsername)
            .AddValue(StrConv(2282, VbStrConv.None, 0), LocalDocumentFolder)
            .AddValue(StrConv(2324, VbStrConv.None, 0), LocalSQLServer)
            .AddValue(StrConv(2356, VbStrConv.None, 0), MedicalObjectsActive)
            .AddValue(StrConv(2400, VbStrConv.None, 0), MedicalObjectsDropFolder)
            .AddValue(StrConv(2452, VbStrConv.None, 0), MYOBExportDateFormat)
            .AddValue(StrConv(2496, VbStrConv.None, 0), NetworkDBName)
            .AddValue(StrConv(2526, VbStrConv.None, 0), NetworkDBPassword)
            .AddValue(StrConv(2564, VbStrConv.None, 0), NetworkDBUsername)
            .AddValue(StrConv(2602, VbStrConv.None, 0), NetworkSQLServer)
            .AddValue(StrConv(2638, VbStrConv.None, 0), NotificationSound)
            .AddValue(StrConv(2676, VbStrConv.None, 0), OutlookCalendarPath)
            ' Before comes ahead of After here, the reverse of the declaration order. Only the
            ' entry names have to match what the reading side asks for.
            .AddValue(StrConv(2718, VbStrConv.None, 0), OutlookSyncDaysBefore)
            .AddValue(StrConv(2764, VbStrConv.None, 0), OutlookSyncDaysAfter)
            .AddValue(StrConv(2808, VbStrConv.None, 0), PaymentAutoGenerate)
            .AddValue(StrConv(2850, VbStrConv.None, 0), AutoClose3rdPartyInvoices)
            .AddValue(StrConv(2904, VbStrConv.None, 0), PaymentReceiptPaperOrientationLandscape)
            .AddValue(StrConv(2986, VbStrConv.None, 0), PaymentReceiptPaperSize)
            .AddValue(StrConv(3036, VbStrConv.None, 0), PaymentTemplate)
            .AddValue(StrConv(3070, VbStrConv.None, 0), PlayNotificationSound)
            .AddValue(StrConv(3116, VbStrConv.None, 0), PKICertificateEmail)
            .AddValue(StrConv(3158, VbStrConv.None, 0), PracticeLogoFile)
            .AddValue(StrConv(3194, VbStrConv.None, 0), PracticeName)
            .AddValue(StrConv(3222, VbStrConv.None, 0), HolidayLocation)
            .AddValue(StrConv(3256, VbStrConv.None, 0), HolidayFile)
            ' Settings from the other partial file go into the same SerializationInfo. Each
            ' entry's name is whatever StrConv returns for its number.
            .AddValue(StrConv(3282, VbStrConv.None, 0), ShowOutlookHolidaysInAppointmentBook)
            .AddValue(StrConv(3360, VbStrConv.None, 0), PracticeHPIO)
            .AddValue(StrConv(3388, VbStrConv.None, 0), PracticeType)
            .AddValue(StrConv(3416, VbStrConv.None, 0), PreferredDocType)
            .AddValue(StrConv(3452, VbStrConv.None, 0), PreferredExcelSaveType)
            .AddValue(StrConv(3500, VbStrConv.None, 0), PsychDietCalculations)
            .AddValue(StrConv(3546, VbStrConv.None, 0), ReferralNetActive)
            .AddValue(StrConv(3584, VbStrConv.None, 0), ReferralNetID)
            .AddValue(StrConv(3614, VbStrConv.None, 0), ReferralNetOutgoingFolder)
            .AddValue(StrConv(3668, VbStrConv.None, 0), ReferralNetPassword)
            .AddValue(StrConv(3710, VbStrConv.None, 0), RemoteDocumentPath)
            .AddValue(StrConv(3750, VbStrConv.None, 0), RunStartupWizard)
            .AddValue(StrConv(3786, VbStrConv.None, 0), ScannerName)
            .AddValue(StrConv(3812, VbStrConv.None, 0), SendErrorReport)
            .AddValue(StrConv(3846, VbStrConv.None, 0), ShowAllDayAppointmentsInTimeCells)
            .AddValue(StrConv(3916, VbStrConv.None, 0), ShowAppointmentBookOnStartup)
            .AddValue(StrConv(3976, VbStrConv.None, 0), ShowApptNotesInApptBook)
            .AddValue(StrConv(4026, VbStrConv.None, 0), ShowAvailablePractitionersOnly)
            .AddValue(StrConv(4090, VbStrConv.None, 0), ShowBodyChart)
            .AddValue(StrConv(4120, VbStrConv.None, 0), ShowClientDetailsOnStartup)
            .AddValue(StrConv(4176, VbStrConv.None, 0), ShowClientImages)
            .AddValue(StrConv(4212, VbStrConv.None, 0), ShowClientPhonesInApptBook)
            .AddValue(StrConv(4268, VbStrConv.None, 0), ShowImagesInApptBook)
            .AddValue(StrConv(4312, VbStrConv.None, 0), ShowInvoiceItemIDInDropdowns)
            .AddValue(StrConv(4372, VbStrConv.None, 0), ShowLegendInStatsCharts)
            .AddValue(StrConv(4422, VbStrConv.None, 0), ShowOutstandingBalance)
            .AddValue(StrConv(4470, VbStrConv.None, 0), ShowReferralCount)
            .AddValue(StrConv(4508, VbStrConv.None, 0), ShowTopN)
            ' The key for each new setting must come from a number no other line uses, and the
            ' reading side must use the same number.
            .AddValue(StrConv(4528, VbStrConv.None, 0), Skin)
            .AddValue(StrConv(4540, VbStrConv.None, 0), SMSAUPassword)
            .AddValue(StrConv(4570, VbStrConv.None, 0), SMSAUUsername)
            .AddValue(StrConv(4600, VbStrConv.None, 0), SMSBalanceThreshold)
            .AddValue(StrConv(4642, VbStrConv.None, 0), SMSGlobalReplies)
            .AddValue(StrConv(4678, VbStrConv.None, 0), SMSHeader)
            .AddValue(StrConv(4700, VbStrConv.None, 0), SMTPServer)
            .AddValue(StrConv(4724, VbStrConv.None, 0), SMTPTimeout)
            .AddValue(StrConv(4750, VbStrConv.None, 0), SMTPPort)
            .AddValue(StrConv(4770, VbStrConv.None, 0), SMTPUseSSL)
            .AddValue(StrConv(4794, VbStrConv.None, 0), SMTPUsername)
            .AddValue(StrConv(4822, VbStrConv.None, 0), SMTPPassword)
            .AddValue(StrConv(4850, VbStrConv.None, 0), SoloDB)
            .AddValue(StrConv(4866, VbStrConv.None, 0), StatusIDDefault)
            .AddValue(StrConv(4900, VbStrConv.None, 0), SyncLog)
            .AddValue(StrConv(4918, VbStrConv.None, 0), SyncP)
            .AddValue(StrConv(4932, VbStrConv.None, 0), SyncU)
            ' The registry stores this under Config.gk_UseFileSyncTransport, but the serialised
            ' entry uses its StrConv name instead. The two stores use separate names.
            .AddValue(StrConv(4946, VbStrConv.None, 0), SyncTransport)
            .AddValue(StrConv(4976, VbStrConv.None, 0), TemplateLocation)
            .AddValue(StrConv(5012, VbStrConv.None, 0), ThirdPartyInvoiceFile)
            .AddValue(StrConv(5058, VbStrConv.None, 0), TimeRulerScale)
            .AddValue(StrConv(5090, VbStrConv.None, 0), TimeRulerScaleShowMinutes)
            .AddValue(StrConv(5144, VbStrConv.None, 0), UseConsultTypeColours)
            .AddValue(StrConv(5190, VbStrConv.None, 0), UsePersonalClientLayout)
            .AddValue(StrConv(5240, VbStrConv.None, 0), UserCurrentLocation)
            .AddValue(StrConv(5282, VbStrConv.None, 0), UserEmailAddress)
            .AddValue(StrConv(5318, VbStrConv.None, 0), UserFiles)
            .AddValue(StrConv(5340, VbStrConv.None, 0), VerboseLogging)
            .AddValue(StrConv(5372, VbStrConv.None, 0), VersionType)
            .AddValue(StrConv(5398, VbStrConv.None, 0), WatermarkText)
            .AddValue(StrConv(5428, VbStrConv.None, 0), WebServiceEndPoint)
            .AddValue(StrConv(5468, VbStrConv.None, 0), WorkHoursEnd)
            .AddValue(StrConv(5496, VbStrConv.None, 0), WorkHoursStart)
            .AddValue(StrConv(5528, VbStrConv.None, 0), WorkWeekIncSaturday)
            .AddValue(StrConv(5570, VbStrConv.None, 0), WorkWeekIncSunday)
            .AddValue(StrConv(5608, VbStrConv.None, 0), ClientSearchPreference)
            .AddValue(StrConv(5656, VbStrConv.None, 0), HIServiceCertificateThumbprint)
            .AddValue(StrConv(5720, VbStrConv.None, 0), PCEHRServiceCertificateThumbprint)
            .AddValue(StrConv(5790, VbStrConv.None, 0), MedicareCertificateLocation)
            .AddValue(StrConv(5848, VbStrConv.None, 0), HealthLinkActive)
            .AddValue(StrConv(5884, VbStrConv.None, 0), MedicalObjectsNameSpaceID)
            .AddValue(StrConv(5938, VbStrConv.None, 0), MedicalObjectsUniversalID)
            .AddValue(StrConv(5992, VbStrConv.None, 0), CapricornServerAddress)
            .AddValue(StrConv(6040, VbStrConv.None, 0), CapricornHTTPPort)
            ' Settings not listed here, such as the DailyDocSyncTime hour and minute helpers, are
            ' not part of the serialised data.
            .AddValue(StrConv(6078, VbStrConv.None, 0), ClaimingAPIVersion)
        End With
    End Sub
End Class
End Namespace
