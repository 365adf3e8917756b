' Holds practice-wide settings as plain values on a designer component: the appointment book work
' week, client search, export date format and several external health-service integrations. Each
' public property reads and writes its own private backing field. There is no validation,
' conversion or change notification, so callers may set values in any order, and a read returns
' exactly what was last stored. The Description attributes supply help text to
' System.ComponentModel consumers such as property grids. Fields start at their type defaults:
' False, zero or Nothing.
Imports System.ComponentModel

Namespace Global.vellaLix.MPPresenter
Partial Public Class QuadaLia
    Inherits Component

    ''' <summary>
    ''' With both weekend flags at their default False, nothing here adds a weekend day; each flag
    ''' is independent, so setting only Saturday does not imply Sunday.
    ''' </summary>
    Private _WorkWeekIncSunday As Boolean
    Private _WorkWeekIncSaturday As Boolean
    ''' <summary>
    ''' Stored as a raw integer; no range check ties it to the three columns named in its
    ''' description, so any value is kept as given.
    ''' </summary>
    Private _ClientSearchPreference As Integer
    ''' <summary>
    ''' Kept as an uninterpreted string and Nothing until assigned; no format pattern is checked
    ''' when it is set.
    ''' </summary>
    Private _MYOBExportDateFormat As String
    ''' <summary>
    ''' Unlike the other fields, this one sits behind a Private property, so code outside the class
    ''' cannot read or set it through that property.
    ''' </summary>
    Private _CredentialsSet As Boolean
    ''' <summary>
    ''' Thumbprints and the certificate location are stored verbatim, with no trimming and no check
    ''' that a matching certificate exists.
    ''' </summary>
    Private _HIServiceCertificateThumbprint As String
    Private _PCEHRServiceCertificateThumbprint As String
    Private _MedicareCertificateLocation As String
    Private _HealthLinkActive As Boolean
    Private _MedicalObjectsNameSpaceID As String
    Private _MedicalObjectsUniversalID As String
    Private _CapricornServerAddress As String
    ''' <summary>
    ''' Held as a string rather than a number, so setting it involves no parse or port-range check,
    ''' and a non-numeric value is accepted.
    ''' </summary>
    Private _CapricornHTTPPort As String
    Private _ClaimingAPIVersion As String

    <Description("When True, the Work Week View in the Appointment Book will include Sunday")> _
    Public Property WorkWeekIncSunday As Boolean
        Get
            Return _WorkWeekIncSunday
        End Get
        Set(value As Boolean)
            _WorkWeekIncSunday = value
        End Set
    End Property

    <Description("When True, the Work Week View in the Appointment Book will include Saturday")> _
    Public Property WorkWeekIncSaturday As Boolean
        Get
            Return _WorkWeekIncSaturday
        End Get
        Set(value As Boolean)
            _WorkWeekIncSaturday = value
        End Set
    End Property

    <Description("The default column field to apply filter when searching for a client record in the Client Search form. (Last Name, First Name, Phone)")> _
    Public Property ClientSearchPreference As Integer
        Get
            Return _ClientSearchPreference
        End Get
        Set(value As Integer)
            _ClientSearchPreference = value
        End Set
    End Property

    <Description("The default format applied to dates in MYOB export files")> _
    Public Property MYOBExportDateFormat As String
        Get
            Return _MYOBExportDateFormat
        End Get
        Set(value As String)
            _MYOBExportDateFormat = value
        End Set
    End Property

    ''' <summary>
    ''' Private and without a Description attribute, so other types cannot use it and property grids
    ''' listing public members do not show it.
    ''' </summary>
    Private Property CredentialsSet As Boolean
        Get
            Return _CredentialsSet
        End Get
        Set(value As Boolean)
            _CredentialsSet = value
        End Set
    End Property

    <Description("The installed certificate thumbprint for the HI Service")> _
    Public Property HIServiceCertificateThumbprint As String
        Get
            Return _HIServiceCertificateThumbprint
        End Get
        Set(value As String)
            _HIServiceCertificateThumbprint = value
        End Set
    End Property

    <Description("The installed certificate thumbprint for the PCEHR Service")> _
    Public Property PCEHRServiceCertificateThumbprint As String
        Get
            Return _PCEHRServiceCertificateThumbprint
        End Get
        Set(value As String)
            _PCEHRServiceCertificateThumbprint = value
        End Set
    End Property

    <Description("The installed certificate file for the claiming.com Medicare Online Service")> _
    Public Property MedicareCertificateLocation As String
        Get
            Return _MedicareCertificateLocation
        End Get
        Set(value As String)
            _MedicareCertificateLocation = value
        End Set
    End Property

    <Description("Health Link integration is active")> _
    Public Property HealthLinkActive As Boolean
        Get
            Return _HealthLinkActive
        End Get
        Set(value As Boolean)
            _HealthLinkActive = value
        End Set
    End Property

    <Description("MO NameSpaceID is found in the Capricorn Configuration Editor > Practice Identifiers")> _
    Public Property MedicalObjectsNameSpaceID As String
        Get
            Return _MedicalObjectsNameSpaceID
        End Get
        Set(value As String)
            _MedicalObjectsNameSpaceID = value
        End Set
    End Property

    <Description("MO UniversalID is found in the Capricorn Configuration Editor > Practice Identifiers")> _
    Public Property MedicalObjectsUniversalID As String
        Get
            Return _MedicalObjectsUniversalID
        End Get
        Set(value As String)
            _MedicalObjectsUniversalID = value
        End Set
    End Property

    <Description("This is the Computer Name or IP Address of the Computer running Medical Objects for the Practice")> _
    Public Property CapricornServerAddress As String
        Get
            Return _CapricornServerAddress
        End Get
        Set(value As String)
            _CapricornServerAddress = value
        End Set
    End Property

    <Description("This is the HTTP port that Capricorn is listening on. Default is 2511. It can be found in the Capricorn Window in the title bar eg SV:63 HTTP:2511 PS 11636")> _
    Public Property CapricornHTTPPort As String
        Get
            Return _CapricornHTTPPort
        End Get
        Set(value As String)
            _CapricornHTTPPort = value
        End Set
    End Property

    <Description("This is the version of the claiming.com.au API in use. dev for testing, V1 for a live system")> _
    Public Property ClaimingAPIVersion As String
        Get
            Return _ClaimingAPIVersion
        End Get
        Set(value As String)
            _ClaimingAPIVersion = value
        End Set
    End Property

End Class
End Namespace
