' Holds the application's user and practice settings as a component whose public auto-implemented
' properties each carry a System.ComponentModel Description attribute, the text that property
' grids and designers show as help for the selected setting. The properties are independent
' stores: none reads, validates or depends on another, so they can be assigned in any order. Until
' assigned, each holds its type's default, which is Nothing for strings, False for flags, zero for
' numbers and Date.MinValue for dates. The class also declares ISerializable, so instances can opt
' into custom serialization alongside their role as a designer-hostable component.
Imports System.ComponentModel
Imports System.Runtime.Serialization

Namespace Global.vellaLix.MPPresenter
Partial Public Class QuadaLia
    Inherits System.ComponentModel.Component
    Implements ISerializable

    ''' <summary>
    ''' The path is kept exactly as assigned. Nothing here checks that the file exists or that the
    ''' string is non-empty, so any check must happen wherever the path is used.
    ''' </summary>
    <Description("Holiday File Path - used to locate the path/file of Ourlook's holiday data")> _
    Property HolidayFile As String
    <Description("Show Outlook Holidays - If true, vellaLix will display the holidays from Outlook")> _
    Property ShowOutlookHolidaysInAppointmentBook As Boolean
    <Description("The Health Provider Identifier for the practice (HPI-O) - required for HI and PCEHR service integration")> _
    Property PracticeHPIO As String
    ''' <summary>
    ''' A plain Integer accepts any value, so the listed codes are not enforced here. An unassigned
    ''' instance holds 0, which is not among the listed codes.
    ''' </summary>
    <Description("Numeric Practice Type 1 Dietitian 2 Diabetes 3 Exercise 4 Physiotherapist 5 Psychologist 6 Cosmetic 7 Massage 8 Speech 9 Chiro 10 Other 11 Oral Surgeon12 Psychologist - ATAPS")> _
    Property PracticeType As Integer
    <Description("Preferred Document Type used when saving a document to the Client Record or file system")> _
    Property PreferredDocType As String
    <Description("Preferred Excel Format Type used when saving an Excel document to the Client Record or file system")> _
    Property PreferredExcelSaveType As String
    <Description("Dietary Calculations like BMI are included in the Psychologist layout")> _
    Property PsychDietCalculations As Boolean
    <Description("ReferralNet integration is Active - allows users to select to send messages from the Letter Editor via ReferralNet")> _
    Property ReferralNetActive As Boolean
    <Description("The ReferralNet ID used to send messages - excluding the 'urnrefnet:' at the start")> _
    Property ReferralNetID As String
    <Description("The ReferralNet password used to access the ReferralNet network")> _
    Property ReferralNetPassword As String
    <Description("The location where ReferralNet documents are saved prior to being sent")> _
    Property ReferralNetOutgoingFolder As String
    ''' <summary>
    ''' Stored verbatim, so a UNC path such as the one in the description keeps its leading double
    ''' backslash. No trailing separator is added or removed.
    ''' </summary>
    <Description("The full path to the Network Document location eg: \\server\share\vellaLixDocuments")> _
    Property RemoteDocumentPath As String

    <Description("Show the startup wizard intro when starting the program")> _
    Property RunStartupWizard As Boolean
    <Description("Selected Scanner used when adding documents to a Client File")> _
    Property ScannerName As String

    <Description("Send an Error Report to vellaLix HQ if an error occurs. Default = True")> _
    Property SendErrorReport As Boolean
    <Description("Show any All Day appointments in the Time Cells (instead of the Day Header). Default = False")> _
    Property ShowAllDayAppointmentsInTimeCells As Boolean
    <Description("Load the Appointment Book when starting the program. Default = True")> _
    Property ShowAppointmentBookOnStartup As Boolean
    <Description("Show the Notes entered in the Appointment Details, in the Appointment Book screen")> _
    Property ShowApptNotesInApptBook As Boolean
    <Description("Filters the Practitioners shown in the Appointment book based on the availability of each Practitioner on the selected day.  Only works in 'Day View'")> _
    Property ShowAvailablePractitionersOnly As Boolean
    <Description("Hide or show the Body Chart tab in Client Details")> _
    Property ShowBodyChart As Boolean
    <Description("Load the Client Details screen when starting the program. Default = False")> _
    Property ShowClientDetailsOnStartup As Boolean
    <Description("Show the Clients picture (if available) in both the Client Details screen and the Tooltip when hovering over an Appointment.")> _
    Property ShowClientImages As Boolean
    <Description("Retrieve and load the Client Phone Numbers into the Appointment Book.")> _
    Property ShowClientPhonesInApptBook As Boolean
    <Description("Display icons that designate what reminders are required/sent, whether the CLient has arrived etc.")> _
    Property ShowImagesInApptBook As Boolean
    <Description("Show the Invoice Item ID when selecting a Product/Service - useful when a practice has a large qty of Items.")> _
    Property ShowInvoiceItemIDInDropdowns As Boolean
    <Description("Display the Chart legend in the Client Analysis charts.")> _
    Property ShowLegendInStatsCharts As Boolean
    <Description("Shows the Outstanding Balance in the Appointment Details (will slow load time)")> _
    Property ShowOutstandingBalance As Boolean
    <Description("Shows the Referrals used/available eg 1/6 (will slow load time)")> _
    Property ShowReferralCount As Boolean
    <Description("")> _
    Property ShowTopN As Integer
    <Description("Visual skin (colour) of the application")> _
    Property Skin As String

    <Description("SMSGlobal Password")> _
    Property SMSAUPassword As String
    <Description("SMSGlobal Username")> _
    Property SMSAUUsername As String
    ''' <summary>
    ''' Held as a whole number, so a threshold such as 10.5 cannot be expressed. Both the value and
    ''' its meaning as a cutoff live wherever the balance is compared.
    ''' </summary>
    <Description("Threshold where the SMS Balance shown on the Main screen will turn from green to red.")> _
    Property SMSBalanceThreshold As Integer
    ''' <summary>
    ''' The three documented modes map to 0, 1 and 2, but the Integer type also accepts other
    ''' numbers such as 3 or -1. An unassigned instance holds 0, the no-replies mode.
    ''' </summary>
    <Description("Allow replies to SMS Messages - 0 = No replies, 1 = Reply to registered email address, 2 = Reply to designated number.")> _
    Property SMSGlobalReplies As Integer
    <Description("Header or Reply number to be shown to Client when SMS message is received.")> _
    Property SMSHeader As String

    ''' <summary>
    ''' Kept in seconds as an Integer. A caller handing it to an API that expects milliseconds must
    ''' scale it, for example 10 becomes 10000.
    ''' </summary>
    <Description("Timeout value when sending email (seconds). Default = 10")> _
    Property SMTPTimeout As Integer
    ''' <summary>
    ''' No range check happens here, so values outside the valid TCP port range of 0 to 65535 are
    ''' stored unchanged.
    ''' </summary>
    <Description("SMTP Port to be used when sending email.  Default = 25 Note that some ISPs block port 25 eg Bigpond.")> _
    Property SMTPPort As Integer
    <Description("Use Secure Sockets Layer - Default = False.  Is required if sending out via Google.")> _
    Property SMTPUseSSL As Boolean
    <Description("Username to be used if the SMTP service requires authentication. Default = '' ")> _
    Property SMTPUsername As String
    <Description("Password to be used if the SMTP service requires authentication. Default = '' ")> _
    Property SMTPPassword As String
    <Description("The SMTP server to be used to send reminders.")> _
    Property SMTPServer As String
  
    <Description("The full path to the Solo Database (.sdf) file.")> _
    Property SoloDB As String
    <Description("Default Appointment Status for new Appointments.")> _
    Property StatusIDDefault As Integer
    <Description("Path the folder where the sync logs are stored")> _
    Property SyncLog As String
    <Description("MPLive Web Sync only - Network Password")> _
    Property SyncP As String
    <Description("MPLive Web Sync only - Network Username")> _
    Property SyncU As String
    ''' <summary>
    ''' Free text rather than an enumeration, so spelling and casing of the transport name are not
    ''' enforced at assignment.
    ''' </summary>
    <Description("Sync via LAN (internally or Hamachi), or WEB (http or vellaLix Live")> _
    Property SyncTransport As String

    <Description("Folder where letter templates are kept.")> _
    Property TemplateLocation As String
    <Description("Invoice Template for Third Party billers - Full path to file.")> _
    Property ThirdPartyInvoiceFile As String
    ''' <summary>
    ''' Decimal keeps fractional scales such as 0.25 exact, where a binary floating type could
    ''' introduce rounding when the value is compared or multiplied.
    ''' </summary>
    <Description("The divisions between the hours on the Time Ruler")> _
    Property TimeRulerScale As Decimal
    <Description("Show the minutes (numerals) in the Time Ruler")> _
    Property TimeRulerScaleShowMinutes As Boolean

    <Description("Use the colours defined in Products and Services to highlight the different Consultation 'Types'")> _
    Property UseConsultTypeColours As Boolean
    ''' <summary>
    ''' An Integer rather than a Boolean, even though the description names two choices. Any number
    ''' is accepted, and an unassigned instance holds 0.
    ''' </summary>
    <Description("Use a personal layout (clientdetailslayout.xml) or the Practice layout stored in the Network Documents folder (PracticeClientDetailsLayout.xml) and cached in the Users folder (tmpPracticeLayout.xml)")> _
    Property UsePersonalClientLayout As Integer
    ''' <summary>
    ''' Starts at 0 until a location is selected and assigned. No check here ties the number to an
    ''' existing location.
    ''' </summary>
    <Description("The number of the Location the User has selected on the Main screen - used when creating new appointments and in Secure Messaging to define the Location the message is being sent from, and also in Invoicing.")> _
    Property UserCurrentLocation As Integer
    <Description("The users email address - used if the option to send the users email address is on when sending error reports.")> _
    Property UserEmailAddress As String
    <Description("The default location where the User Files are kept. This is usually the vellaLix folder in Public\Shared Documents and is where the numbered user folders are found.")> _
    Property UserFiles As String

    ''' <summary>
    ''' Free text like SyncTransport, so the two described values are conventions and not enforced.
    ''' </summary>
    <Description("Network or Solo")> _
    Property VersionType As String
    <Description("Sync Process - Verbose Logging = True will emit a large qty of information.")> _
    Property VerboseLogging As Boolean

    <Description("The Invoice Watermark Text - ignored if DisplayInvoiceWatermark is False.")> _
    Property WatermarkText As String
    <Description("Sync Process - WEB Transport - location of the Web Service.")> _
    Property WebServiceEndPoint As String
    ''' <summary>
    ''' Date carries both a calendar date and a time of day. Only the pairing with WorkHoursStart
    ''' gives the range meaning, and nothing here ensures the end falls after the start.
    ''' </summary>
    <Description("Default work hours end - used when 'Display Work Hours Only' is selected in the Appointment Book")> _
    Property WorkHoursEnd As Date
    ''' <summary>
    ''' Both work-hour properties begin as Date.MinValue, which is midnight on 1 January 0001. They
    ''' therefore describe an empty range until at least one of them is assigned.
    ''' </summary>
    <Description("Default work hours start - used when 'Display Work Hours Only' is selected in the Appointment Book")> _
    Property WorkHoursStart As Date

End Class
End Namespace
