' Persists a mapping between an appointment Guid and a text event identifier as an XPO lite
' object, which has none of XPO's optimistic-locking or deferred-deletion columns. The appointment
' Guid is the primary key, so there is at most one row per appointment. The static Fields accessor
' supplies typed operands for building criteria on either column.
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo

Namespace Data
Public Class GEvent
    Inherits XPLiteObject

    Private _deleted As Boolean
    Private _gEventID As String

    Private _appointmentGUID As Guid
    ''' <summary>
    ''' Key(False) means XPO does not generate this key, so the caller must assign it before the
    ''' first save.
    ''' </summary>
    <Key(False)> _
        Public Property AppointmentGUID() As Guid
        Get
            Return _appointmentGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue("AppointmentGUID", _appointmentGUID, value)
        End Set
    End Property

    <Size(200)> _
    Public Property GEventID() As String
        Get
            Return _gEventID
        End Get
        Set(ByVal value As String)
            SetPropertyValue("GEventID", _gEventID, value)
        End Set
    End Property

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
    End Sub

    Public Shared ReadOnly Property Fields As FieldsClass
        Get
            If ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property
    Private Shared _Fields As FieldsClass

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Uses the shared Session.DefaultSession, so an object created this way is saved through
    ''' whatever data layer that session is connected to.
    ''' </summary>
    Public Sub New()
        MyBase.New(Session.DefaultSession)
    End Sub

    Public Class FieldsClass
        Inherits PersistentBase.FieldsClass

        Public Sub New()
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public ReadOnly Property AppointmentGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("AppointmentGUID"))
            End Get
        End Property

        Public ReadOnly Property GEventID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("GEventID"))
            End Get
        End Property
    End Class

End Class
End Namespace
