' Records, for each appointment, which reminder channels were requested and whether each was sent,
' using three pairs of Boolean flags for phone, SMS and email. Rows are keyed by the appointment's
' GUID, which is not generated here, so callers must assign it before saving. The unique index
' allows one reminder row per appointment. Only the session constructor exists, so every instance
' belongs to an explicit session, and AfterConstruction starts new rows with all six flags false.
' The Fields operands let queries find pending work, such as rows where a reminder flag is true
' and its sent flag is false.
Imports DevExpress.Xpo

Namespace Data
Public Class AppointmentReminder

    Inherits XPLiteObject

    Private _appointmentGUID As Guid
    ''' <summary>
    ''' Key(False) turns off generation, so the caller supplies the appointment's GUID. The unique
    ''' index makes the database reject a second reminder row for the same appointment.
    ''' </summary>
    <Indexed(Unique:=True), Key(False)> _
    Public Property AppointmentGUID() As Guid
        Get
            Return _appointmentGUID
        End Get
        Set(ByVal Value As Guid)
            SetPropertyValue(Of Guid)("AppointmentGUID", _appointmentGUID, Value)
        End Set
    End Property

    Private _appointmentPhoneReminder As Boolean
    ''' <summary>
    ''' Set when a phone reminder is wanted; the matching Sent flag below records whether it went
    ''' out.
    ''' </summary>
    Public Property AppointmentPhoneReminder() As Boolean
        Get
            Return _appointmentPhoneReminder
        End Get
        Set(ByVal Value As Boolean)
            SetPropertyValue(Of Boolean)("AppointmentPhoneReminder", _appointmentPhoneReminder, Value)
        End Set
    End Property

    Private _appointmentPhoneReminderSent As Boolean
    ''' <summary>
    ''' Kept separate from the request flag so that a requested but unsent reminder stays visible,
    ''' for example Phone True with PhoneSent False.
    ''' </summary>
    Public Property AppointmentPhoneReminderSent() As Boolean
        Get
            Return _appointmentPhoneReminderSent
        End Get
        Set(ByVal Value As Boolean)
            SetPropertyValue(Of Boolean)("AppointmentPhoneReminderSent", _appointmentPhoneReminderSent, Value)
        End Set
    End Property

    Private _appointmentSMSReminder As Boolean
    ''' <summary>
    ''' The SMS pair follows the same pattern as the phone pair.
    ''' </summary>
    Public Property AppointmentSMSReminder() As Boolean
        Get
            Return _appointmentSMSReminder
        End Get
        Set(ByVal Value As Boolean)
            SetPropertyValue(Of Boolean)("AppointmentSMSReminder", _appointmentSMSReminder, Value)
        End Set
    End Property

    Private _appointmentSMSReminderSent As Boolean
    Public Property AppointmentSMSReminderSent() As Boolean
        Get
            Return _appointmentSMSReminderSent
        End Get
        Set(ByVal Value As Boolean)
            SetPropertyValue(Of Boolean)("AppointmentSMSReminderSent", _appointmentSMSReminderSent, Value)
        End Set
    End Property

    Private _appointmentEmailReminder As Boolean
    ''' <summary>
    ''' The email pair completes the three channels. Nothing in this class keeps a Sent flag
    ''' consistent with its request flag; that is left to the code that sets them.
    ''' </summary>
    Public Property AppointmentEmailReminder() As Boolean
        Get
            Return _appointmentEmailReminder
        End Get
        Set(ByVal Value As Boolean)
            SetPropertyValue(Of Boolean)("AppointmentEmailReminder", _appointmentEmailReminder, Value)
        End Set
    End Property

    Private _appointmentEmailReminderSent As Boolean
    Public Property AppointmentEmailReminderSent() As Boolean
        Get
            Return _appointmentEmailReminderSent
        End Get
        Set(ByVal Value As Boolean)
            SetPropertyValue(Of Boolean)("AppointmentEmailReminderSent", _appointmentEmailReminderSent, Value)
        End Set
    End Property

    ''' <summary>
    ''' No parameterless constructor is declared, so unlike the lookup classes this one cannot be
    ''' created on the default session without passing a session in.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Each default is assigned through its property setter, so it passes through
        ' SetPropertyValue like any later change.
        AppointmentEmailReminder = False
        AppointmentEmailReminderSent = False
        AppointmentPhoneReminder = False
        AppointmentPhoneReminderSent = False
        AppointmentSMSReminder = False
        AppointmentSMSReminderSent = False
    End Sub

#Region "Persistent Alias Expressions"
    Private Shared _Fields As FieldsClass
    ''' <summary>
    ''' A shared, lazily created set of operands, reused for all criteria built from this class.
    ''' </summary>
    Public Shared ReadOnly Property Fields() As FieldsClass
        Get
            If ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property
    Public Class FieldsClass
        Inherits PersistentBase.FieldsClass
        Public Sub New()
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public ReadOnly Property AppointmentGUID() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("AppointmentGUID"))
            End Get
        End Property

        Public ReadOnly Property AppointmentPhoneReminder() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("AppointmentPhoneReminder"))
            End Get
        End Property

        Public ReadOnly Property AppointmentPhoneReminderSent() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("AppointmentPhoneReminderSent"))
            End Get
        End Property

        Public ReadOnly Property AppointmentSMSReminder() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("AppointmentSMSReminder"))
            End Get
        End Property

        Public ReadOnly Property AppointmentSMSReminderSent() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("AppointmentSMSReminderSent"))
            End Get
        End Property

        Public ReadOnly Property AppointmentEmailReminder() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("AppointmentEmailReminder"))
            End Get
        End Property

        Public ReadOnly Property AppointmentEmailReminderSent() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("AppointmentEmailReminderSent"))
            End Get
        End Property
    End Class
#End Region

End Class
End Namespace
