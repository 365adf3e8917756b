' Maps appointment rows through DevExpress XPO as an XPLiteObject, so no optimistic-locking or
' deferred-deletion service columns are added, and the row is keyed by a Guid that XPO generates.
' New objects get their defaults in AfterConstruction, and every stored property writes through
' SetPropertyValue so that the owning session tracks the change. Several read-only members are
' worked out from stored fields when they are read, and ConsultationType opens its own unit of
' work to look up an Items row. The nested FieldsClass, reached through the shared Fields
' property, builds typed operand paths for XPO criteria, including nested paths through the Client
' reference.
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

Namespace Data
Public Class Appointments
    Inherits XPLiteObject
#Region "Constructors"
    ''' <summary>
    ''' XPO calls this session-taking constructor when it loads rows or when callers create objects
    ''' inside a specific session or unit of work.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Objects built with this constructor belong to the shared default session, not to a session
    ''' the caller controls, so they are saved and tracked there.
    ''' </summary>
    Public Sub New()
        MyBase.New(Session.DefaultSession)
    End Sub
    ''' <summary>
    ''' XPO runs AfterConstruction only for newly created objects, not when it loads existing rows,
    ''' so these defaults never overwrite stored values.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        AllDay = False
        AppointmentCancelled = False
        ' Now() is local machine time, so the creation stamp follows the clock and time zone of
        ' whichever process creates the appointment.
        AppointmentCreated = Now()
        AppointmentConfirmationLetter = False
        AppointmentConfirmationLetterSent = False
        AppointmentCreatedBy = 1
        ' AppointmentTypeID starts at 0, while the other ID defaults in this block start at 1.
        AppointmentTypeID = 0
        ClientHasArrived = False
        LabelID = 1
        PractitionerID = 1
        ReminderSent = False
        StatusID = 1
        TypeID = 1
    End Sub
    ''' <summary>
    ''' Cache for the Fields property, shared by all instances and created on first access.
    ''' </summary>
    Private Shared _fields As FieldsClass
#End Region
#Region "Persistent Properties"
    Private fAppointmentCreated As DateTime
    Public Property AppointmentCreated() As DateTime
        Get
            Return fAppointmentCreated
        End Get
        Set(value As DateTime)
            ' SetPropertyValue compares the old and new values, assigns the backing field by
            ' reference and raises change notification, which is how the session knows the object
            ' is modified and needs saving.
            SetPropertyValue(Of DateTime)("AppointmentCreated", fAppointmentCreated, value)
        End Set
    End Property

    Private fAppointmentCreatedBy As Integer
    Public Property AppointmentCreatedBy() As Integer
        Get
            Return fAppointmentCreatedBy
        End Get
        Set(value As Integer)
            SetPropertyValue(Of Integer)("AppointmentCreatedBy", fAppointmentCreatedBy, value)
        End Set
    End Property

    Private fReminderSent As Boolean
    Public Property ReminderSent() As Boolean
        Get
            Return fReminderSent
        End Get
        Set(value As Boolean)
            SetPropertyValue(Of Boolean)("ReminderSent", fReminderSent, value)
        End Set
    End Property

    Private fClientHasArrived As Boolean
    Public Property ClientHasArrived() As Boolean
        Get
            Return fClientHasArrived
        End Get
        Set(value As Boolean)
            SetPropertyValue(Of Boolean)("ClientHasArrived", fClientHasArrived, value)
        End Set
    End Property

    Private fAppointmentNotes As String
    ''' <summary>
    ''' Size(-1) tells XPO to map this string to an unlimited-length column instead of the default
    ''' limited size; RecurrenceInfo and ReminderInfo below use the same setting.
    ''' </summary>
    <Size(-1)>
    Public Property AppointmentNotes() As String
        Get
            Return fAppointmentNotes
        End Get
        Set(value As String)
            SetPropertyValue(Of String)("AppointmentNotes", fAppointmentNotes, value)
        End Set
    End Property

    Private fAppointmentConfirmationLetter As Boolean
    Public Property AppointmentConfirmationLetter() As Boolean
        Get
            Return fAppointmentConfirmationLetter
        End Get
        Set(value As Boolean)
            SetPropertyValue(Of Boolean)("AppointmentConfirmationLetter", fAppointmentConfirmationLetter, value)
        End Set
    End Property

    Private fAppointmentStartTime As DateTime
    Public Property AppointmentStartTime() As DateTime
        Get
            Return fAppointmentStartTime
        End Get
        Set(value As DateTime)
            SetPropertyValue(Of DateTime)("AppointmentStartTime", fAppointmentStartTime, value)
        End Set
    End Property

    Private fAppointmentDate As DateTime
    Public Property AppointmentDate() As DateTime
        Get
            ' The getter ignores fAppointmentDate and derives the date from the start time. It
            ' formats the time as "yyyy-MM-dd" and parses the text back with CDate, which drops
            ' the time part, so a start of 14:30 on some day yields midnight of that same day.
            Return CDate(Format(fAppointmentStartTime, "yyyy-MM-dd"))
        End Get
        Set(value As DateTime)
            ' A value set here lands in fAppointmentDate, but it is never what the getter returns,
            ' so reading AppointmentDate after setting it still reflects AppointmentStartTime.
            SetPropertyValue(Of DateTime)("AppointmentDate", fAppointmentDate, value)
        End Set
    End Property

    Private fAppointmentEndTime As DateTime
    Public Property AppointmentEndTime() As DateTime
        Get
            Return fAppointmentEndTime
        End Get
        Set(value As DateTime)
            SetPropertyValue(Of DateTime)("AppointmentEndTime", fAppointmentEndTime, value)
        End Set
    End Property

    Private fPractitionerID As Integer
    Public Property PractitionerID() As Integer
        Get
            Return fPractitionerID
        End Get
        Set(value As Integer)
            SetPropertyValue(Of Integer)("PractitionerID", fPractitionerID, value)
        End Set
    End Property

    Private fRecurrenceInfo As String
    <Size(-1)>
    Public Property RecurrenceInfo() As String
        Get
            Return fRecurrenceInfo
        End Get
        Set(value As String)
            SetPropertyValue(Of String)("RecurrenceInfo", fRecurrenceInfo, value)
        End Set
    End Property

    Private fReminderInfo As String
    <Size(-1)>
    Public Property ReminderInfo() As String
        Get
            Return fReminderInfo
        End Get
        Set(value As String)
            SetPropertyValue(Of String)("ReminderInfo", fReminderInfo, value)
        End Set
    End Property

    Private fAppointmentConfirmationLetterDate As DateTime
    Public Property AppointmentConfirmationLetterDate() As DateTime
        Get
            Return fAppointmentConfirmationLetterDate
        End Get
        Set(value As DateTime)
            SetPropertyValue(Of DateTime)("AppointmentConfirmationLetterDate", fAppointmentConfirmationLetterDate, value)
        End Set
    End Property

    Private fAppointmentConfirmationLetterSent As Boolean
    Public Property AppointmentConfirmationLetterSent() As Boolean
        Get
            Return fAppointmentConfirmationLetterSent
        End Get
        Set(value As Boolean)
            SetPropertyValue(Of Boolean)("AppointmentConfirmationLetterSent", fAppointmentConfirmationLetterSent, value)
        End Set
    End Property

    Private fAllDay As Boolean
    Public Property AllDay() As Boolean
        Get
            Return fAllDay
        End Get
        Set(value As Boolean)
            SetPropertyValue(Of Boolean)("AllDay", fAllDay, value)
        End Set
    End Property

    Private fStatusID As Integer
    Public Property StatusID() As Integer
        Get
            Return fStatusID
        End Get
        Set(value As Integer)
            SetPropertyValue(Of Integer)("StatusID", fStatusID, value)
        End Set
    End Property

    Private fLabelID As Integer
    Public Property LabelID() As Integer
        Get
            Return fLabelID
        End Get
        Set(value As Integer)
            SetPropertyValue(Of Integer)("LabelID", fLabelID, value)
        End Set
    End Property

    Private fTypeID As Integer
    Public Property TypeID() As Integer
        Get
            Return fTypeID
        End Get
        Set(value As Integer)
            SetPropertyValue(Of Integer)("TypeID", fTypeID, value)
        End Set
    End Property

    Private fAppointmentCancelled As Boolean
    Public Property AppointmentCancelled() As Boolean
        Get
            Return fAppointmentCancelled
        End Get
        Set(value As Boolean)
            SetPropertyValue(Of Boolean)("AppointmentCancelled", fAppointmentCancelled, value)
        End Set
    End Property

    Private fAppointmentTypeID As Integer
    Public Property AppointmentTypeID() As Integer
        Get
            Return fAppointmentTypeID
        End Get
        Set(value As Integer)
            SetPropertyValue(Of Integer)("AppointmentTypeID", fAppointmentTypeID, value)
        End Set
    End Property

    Private fCancellationReasonGUID As Guid
    Public Property CancellationReasonGUID() As Guid
        Get
            Return fCancellationReasonGUID
        End Get
        Set(value As Guid)
            SetPropertyValue(Of Guid)("CancellationReasonGUID", fCancellationReasonGUID, value)
        End Set
    End Property

    Private fAppointmentGUID As Guid
    ''' <summary>
    ''' Key(True) makes this Guid the primary key and has XPO fill it with a new Guid when a new
    ''' object is saved, so callers normally leave it unset.
    ''' </summary>
    <Key(True)>
    Public Property AppointmentGUID() As Guid
        Get
            Return fAppointmentGUID
        End Get
        Set(value As Guid)
            SetPropertyValue(Of Guid)("AppointmentGUID", fAppointmentGUID, value)
        End Set
    End Property

    Private fAppointmentGLGUID As Guid
    Public Property AppointmentGLGUID() As Guid
        Get
            Return fAppointmentGLGUID
        End Get
        Set(value As Guid)
            SetPropertyValue(Of Guid)("AppointmentGLGUID", fAppointmentGLGUID, value)
        End Set
    End Property

    Private fAppointmentItemGUID As Guid
    Public Property AppointmentItemGUID() As Guid
        Get
            Return fAppointmentItemGUID
        End Get
        Set(value As Guid)
            SetPropertyValue(Of Guid)("AppointmentItemGUID", fAppointmentItemGUID, value)
        End Set
    End Property

    Public ReadOnly Property ConsultationType() As String
        Get
            ' An unset item Guid short-circuits to the literal text "(Unavailable)" with no
            ' database access.
            If fAppointmentItemGUID = Guid.Empty Then
                Return "(Unavailable)"
            Else
                ' The lookup uses a fresh UnitOfWork on the default data layer, independent of
                ' this object's own session, so it sees only what is already stored. The Using
                ' block disposes it on every return path, and each read of the property queries
                ' again.
                Using uow As New UnitOfWork(XpoDefault.DataLayer)
                ' Starting from an empty string means the Catch path returns "" whenever the
                ' lookup fails.
                Dim description As String = ""
                Try
                    ' The ? placeholder is bound to the item Guid. If no Items row matches,
                    ' FindObject returns Nothing, reading ItemDescription then throws, and the
                    ' handler returns the empty description.
                    description = uow.FindObject(Of Items)(CriteriaOperator.Parse("ItemGUID = ?", fAppointmentItemGUID)).ItemDescription
                Catch ex As Exception
                    Return description
                End Try
                Return description
                End Using
            End If
        End Get
    End Property

    Public ReadOnly Property DateFormat() As String
        Get
            ' "D" is the current culture's long date pattern, applied to the start time.
            ' TimeFormat below likewise uses "t", the culture's short time pattern.
            Return fAppointmentStartTime.ToString("D")
        End Get
    End Property

    Public ReadOnly Property TimeFormat() As String
        Get
            Return fAppointmentStartTime.ToString("t")
        End Get
    End Property

    Private m_client As Client
    ''' <summary>
    ''' The association name must match the one used on the Client side for XPO to pair both ends.
    ''' Persistent("ClientGUID") stores the reference in a column of that name, which holds the
    ''' client's key.
    ''' </summary>
    <Association("Client-Appointments")>
    <Persistent("ClientGUID")>
    Public Property Client() As Client
        Get
            Return m_client
        End Get
        Set(value As Client)
            SetPropertyValue(Of Client)("Client", m_client, value)
        End Set
    End Property

    Private fAppointmentReferralGUID As Guid
    Public Property AppointmentReferralGUID() As Guid
        Get
            Return fAppointmentReferralGUID
        End Get
        Set(value As Guid)
            SetPropertyValue(Of Guid)("AppointmentReferralGUID", fAppointmentReferralGUID, value)
        End Set
    End Property

    Private fOutlookEntryID As String
    ''' <summary>
    ''' Size(255) caps the stored column at 255 characters, unlike the unlimited text columns above.
    ''' </summary>
    <Size(255)>
    Public Property OutlookEntryID() As String
        Get
            Return fOutlookEntryID
        End Get
        Set(value As String)
            SetPropertyValue(Of String)("OutlookEntryID", fOutlookEntryID, value)
        End Set
    End Property
#End Region
#Region "Properties for Grid and Scheduler"
    Private _isSelected As Boolean
    ''' <summary>
    ''' NonPersistent keeps this flag out of the database. It exists only for the lifetime of the
    ''' object, yet it still raises change notification so that bound grid selection columns
    ''' refresh.
    ''' </summary>
    <NonPersistent>
    Public Property IsSelected() As Boolean
        Get
            Return _isSelected
        End Get
        Set(value As Boolean)
            SetPropertyValue(Of Boolean)("IsSelected", _isSelected, value)
        End Set
    End Property

    <NonPersistent>
    Public ReadOnly Property ClientFirstLastName() As String
        Get
            ' With no linked client this returns Nothing, as Subject below does.
            If Client Is Nothing Then Return Nothing
            ' Reads through the loaded Client reference, so it reflects the client's current name
            ' and is never stored with the appointment.
            Return Client.ClientFirstLastName
        End Get
    End Property

    Private _appointmentLastUpdated As DateTime
    ''' <summary>
    ''' Unlike its neighbours in this region, this property has no NonPersistent attribute, so XPO
    ''' maps it to a stored column. Its setter leaves the generic type to be inferred from the
    ''' field.
    ''' </summary>
    Public Property AppointmentLastUpdated As DateTime
        Get
            Return _appointmentLastUpdated
        End Get
        Set(value As DateTime)
            SetPropertyValue("AppointmentLastUpdated", _appointmentLastUpdated, value)
        End Set
    End Property

    ''' <summary>
    ''' Returns the same text as ClientFirstLastName, giving scheduler bindings that look for a
    ''' subject member the client's name.
    ''' </summary>
    <NonPersistent>
    Public ReadOnly Property Subject() As String
        Get
            If Client Is Nothing Then Return Nothing
            Return Client.ClientFirstLastName
        End Get
    End Property
#End Region
#Region "Fields"
    ''' <summary>
    ''' Created on first use and reused afterwards, so every caller of Appointments.Fields shares
    ''' one root FieldsClass.
    ''' </summary>
    Public Shared ReadOnly Property Fields() As FieldsClass
        Get
            ' The creation is not synchronised; two threads arriving at the same moment could each
            ' build an instance, and whichever is assigned last is kept.
            If ReferenceEquals(_fields, Nothing) Then
                _fields = New FieldsClass()
            End If
            Return _fields
        End Get
    End Property

    ''' <summary>
    ''' Each member wraps a property name in an OperandProperty for building criteria without string
    ''' literals. GetNestedName adds the prefix given to the constructor: the root instance has
    ''' none, so AppointmentStartTime gives "AppointmentStartTime", while one built with "Parent"
    ''' would give "Parent.AppointmentStartTime".
    ''' </summary>
    Public Class FieldsClass
        Inherits PersistentBase.FieldsClass
        Public Sub New()
            MyBase.New()
        End Sub
        ''' <summary>
        ''' Used when this class is reached through another object's reference, so every path it
        ''' yields starts at that reference.
        ''' </summary>
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub
        Public ReadOnly Property AppointmentCreated() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("AppointmentCreated"))
            End Get
        End Property
        Public ReadOnly Property AppointmentCreatedBy() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("AppointmentCreatedBy"))
            End Get
        End Property
        Public ReadOnly Property ReminderSent() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ReminderSent"))
            End Get
        End Property
        Public ReadOnly Property ClientHasArrived() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ClientHasArrived"))
            End Get
        End Property
        Public ReadOnly Property AppointmentNotes() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("AppointmentNotes"))
            End Get
        End Property
        Public ReadOnly Property AppointmentConfirmationLetter() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("AppointmentConfirmationLetter"))
            End Get
        End Property
        Public ReadOnly Property AppointmentStartTime() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("AppointmentStartTime"))
            End Get
        End Property
        ''' <summary>
        ''' This operand names the persistent member, so a filter evaluated in the database compares
        ''' against the stored AppointmentDate column, not the date the getter derives from
        ''' AppointmentStartTime.
        ''' </summary>
        Public ReadOnly Property AppointmentDate() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("AppointmentDate"))
            End Get
        End Property
        Public ReadOnly Property AppointmentEndTime() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("AppointmentEndTime"))
            End Get
        End Property
        Public ReadOnly Property PractitionerID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("PractitionerID"))
            End Get
        End Property
        Public ReadOnly Property RecurrenceInfo() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("RecurrenceInfo"))
            End Get
        End Property
        Public ReadOnly Property ReminderInfo() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ReminderInfo"))
            End Get
        End Property
        Public ReadOnly Property AppointmentConfirmationLetterDate() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("AppointmentConfirmationLetterDate"))
            End Get
        End Property
        Public ReadOnly Property AppointmentConfirmationLetterSent() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("AppointmentConfirmationLetterSent"))
            End Get
        End Property
        Public ReadOnly Property AllDay() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("AllDay"))
            End Get
        End Property
        Public ReadOnly Property StatusID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("StatusID"))
            End Get
        End Property
        Public ReadOnly Property LabelID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("LabelID"))
            End Get
        End Property
        Public ReadOnly Property TypeID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("TypeID"))
            End Get
        End Property
        Public ReadOnly Property AppointmentCancelled() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("AppointmentCancelled"))
            End Get
        End Property
        Public ReadOnly Property AppointmentTypeID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("AppointmentTypeID"))
            End Get
        End Property
        Public ReadOnly Property CancellationReasonGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("CancellationReasonGUID"))
            End Get
        End Property
        Public ReadOnly Property AppointmentGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("AppointmentGUID"))
            End Get
        End Property
        Public ReadOnly Property AppointmentGLGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("AppointmentGLGUID"))
            End Get
        End Property
        Public ReadOnly Property AppointmentItemGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("AppointmentItemGUID"))
            End Get
        End Property
        ''' <summary>
        ''' ConsultationType, DateFormat and TimeFormat are read-only computed properties with no
        ''' column of their own. Criteria naming them can only be evaluated against loaded objects
        ''' in memory; the same holds for ClientFirstLastName and Subject further down.
        ''' </summary>
        Public ReadOnly Property ConsultationType() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ConsultationType"))
            End Get
        End Property
        Public ReadOnly Property DateFormat() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("DateFormat"))
            End Get
        End Property
        Public ReadOnly Property TimeFormat() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("TimeFormat"))
            End Get
        End Property
        Public ReadOnly Property Client() As Client.FieldsClass
            Get
                ' Returns the Client class's own FieldsClass, prefixed with "Client", so chained
                ' members build dotted paths that XPO resolves across the ClientGUID reference.
                Return New Client.FieldsClass(GetNestedName("Client"))
            End Get
        End Property
        Public ReadOnly Property AppointmentReferralGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("AppointmentReferralGUID"))
            End Get
        End Property
        Public ReadOnly Property OutlookEntryID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("OutlookEntryID"))
            End Get
        End Property
        Public ReadOnly Property ClientFirstLastName() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ClientFirstLastName"))
            End Get
        End Property
        ''' <summary>
        ''' Refers to a stored column, since AppointmentLastUpdated is persistent, so it works in
        ''' database-side filters and sorting, unlike the computed members.
        ''' </summary>
        Public ReadOnly Property AppointmentLastUpdated() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("AppointmentLastUpdated"))
            End Get
        End Property
        Public ReadOnly Property Subject() As OperandProperty
            Get
                ' Subject is non-persistent and only repeats the client's name. Filters on it run
                ' in memory, so filtering in the database means going through Fields.Client
                ' instead.
                Return New OperandProperty(GetNestedName("Subject"))
            End Get
        End Property
    End Class
#End Region
End Class

End Namespace
