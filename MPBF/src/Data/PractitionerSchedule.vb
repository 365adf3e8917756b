' Stores one schedule entry per row through XPO, keyed by a generated GUID. Each entry holds start
' and end dates, an all-day flag, subject, location, description, status, label, recurrence and
' reminder data, and a resource number. Every setter goes through SetPropertyValue, so edits are
' tracked for the next save.
Imports DevExpress.Xpo

Namespace Data
Public Class PractitionerSchedule
    Inherits DevExpress.Xpo.XPLiteObject
    ''' <summary>
    ''' The key is a private field with Key(True), so XPO generates the GUID. Outside code reads it
    ''' only through ID.
    ''' </summary>
    <Persistent(), Key(True)> _
    Private PractitionerScheduleGUID As Guid

    ''' <summary>
    ''' Calls the base parameterless constructor implicitly, and no session is passed here.
    ''' </summary>
    Public Sub New()

    End Sub
    Public Sub New(session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
    End Sub

    ''' <summary>
    ''' PersistentAlias lets criteria use ID in place of the private field.
    ''' </summary>
    <PersistentAlias("PractitionerScheduleGUID")> _
    Public ReadOnly Property ID() As Guid
        Get
            Return PractitionerScheduleGUID
        End Get
    End Property

    Private _appointmentType As Integer
    Public Property AppointmentType() As Integer
        Get
            Return _appointmentType
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("AppointmentType", _appointmentType, value)
        End Set
    End Property
    Private _startDate As Date
    ''' <summary>
    ''' StartDate and EndDate are independent, and nothing here checks that EndDate comes after
    ''' StartDate.
    ''' </summary>
    Public Property StartDate() As Date
        Get
            Return _startDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("StartDate", _startDate, value)
        End Set
    End Property
    Private _endDate As Date
    Public Property EndDate() As Date
        Get
            Return _endDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("EndDate", _endDate, value)
        End Set
    End Property
    Private _allDay As Boolean
    Public Property AllDay() As Boolean
        Get
            Return _allDay
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("AllDay", _allDay, value)
        End Set
    End Property
    Private _subject As String
    ''' <summary>
    ''' Subject and Location carry no Size attribute, so XPO uses its default string column length
    ''' for them.
    ''' </summary>
    Public Property Subject() As String
        Get
            Return _subject
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Subject", _subject, value)
        End Set
    End Property
    Private _location As String
    Public Property Location() As String
        Get
            Return _location
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Location", _location, value)
        End Set
    End Property
    Private _description As String
    ''' <summary>
    ''' Size(-1) is the value of SizeAttribute.Unlimited, so Description has no fixed length limit.
    ''' </summary>
    <Size(-1)> _
    Public Property Description() As String
        Get
            Return _description
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Description", _description, value)
        End Set
    End Property
    Private _status As Integer
    Public Property Status() As Integer
        Get
            Return _status
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("Status", _status, value)
        End Set
    End Property
    ''' <summary>
    ''' Label is a Long, so its column holds 64-bit values, while Status and AppointmentType are
    ''' Integer.
    ''' </summary>
    Private _label As Long
    Public Property Label() As Long
        Get
            Return _label
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("Label", _label, value)
        End Set
    End Property
    Private _recurrenceInfo As String
    ''' <summary>
    ''' RecurrenceInfo and ReminderInfo are kept as unlimited text. This class stores them as given
    ''' and does not parse them.
    ''' </summary>
    <Size(-1)> _
    Public Property RecurrenceInfo() As String
        Get
            Return _recurrenceInfo
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("RecurrenceInfo", _recurrenceInfo, value)
        End Set
    End Property
    Private _reminderInfo As String
    <Size(-1)> _
    Public Property ReminderInfo() As String
        Get
            Return _reminderInfo
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("ReminderInfo", _reminderInfo, value)
        End Set
    End Property
    Private _resourceID As Integer
    ''' <summary>
    ''' ResourceID is a plain Integer column, not an XPO reference, so no association ties it to
    ''' another row.
    ''' </summary>
    Public Property ResourceID() As Integer
        Get
            Return _resourceID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("ResourceID", _resourceID, value)
        End Set
    End Property
End Class
End Namespace
