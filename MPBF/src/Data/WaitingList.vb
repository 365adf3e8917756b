' Maps one waiting-list row to the database through DevExpress XPO, as a lightweight persistent
' object keyed by a GUID. Each public property keeps its value in a private field and writes
' through SetPropertyValue, so the owning Session sees the change and saves it on commit. The
' shared Fields helper builds criteria operands for use in filters.
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

Namespace Data
Public Class WaitingList
    Inherits XpLiteObject

    ''' <summary>
    ''' Key(True) makes XPO generate the GUID when a new object is first saved; the field stays
    ''' private and is exposed read-only through ID.
    ''' </summary>
    <Key(True), Persistent()> Private WaitingListGUID As System.Guid
    Private _clientGUID As Guid
    Private _dayOfWeek As String
    Private _timeOfDay As String
    Private _waitingListNotes As String
    Private _practitionerID As Integer
    Private _practitionerIDs As String
    Private _locationIDs As String
    Private _dateAdded As Date

    ''' <summary>
    ''' PersistentAlias lets criteria and sorting written against ID resolve to the WaitingListGUID
    ''' key column.
    ''' </summary>
    <PersistentAlias("WaitingListGUID")> _
    Public ReadOnly Property ID() As System.Guid
        Get
            Return WaitingListGUID
        End Get
    End Property

    Public Property ClientGUID As Guid
        Get
            Return _clientGUID
        End Get
        Set(value As Guid)
            ' SetPropertyValue stores the value and raises a change notification only when it
            ' differs from the current one, which marks the object modified for its session.
            SetPropertyValue(Of Guid)("ClientGUID", _clientGUID, value)
        End Set
    End Property

    ''' <summary>
    ''' Size sets the database column length for this string; the notes and ID-list properties below
    ''' use the same attribute with other lengths.
    ''' </summary>
    <Size(50)> _
    Public Property DayOfWeek As String
        Get
            Return _dayOfWeek
        End Get
        Set(value As String)
            SetPropertyValue(Of String)("DayOfWeek", _dayOfWeek, value)
        End Set
    End Property

    <Size(50)> _
    Public Property TimeOfDay As String
        Get
            Return _timeOfDay
        End Get
        Set(value As String)
            SetPropertyValue(Of String)("TimeOfDay", _timeOfDay, value)
        End Set
    End Property

    <Size(800)> _
    Public Property WaitingListNotes As String
        Get
            Return _waitingListNotes
        End Get
        Set(value As String)
            SetPropertyValue(Of String)("WaitingListNotes", _waitingListNotes, value)
        End Set
    End Property

    Public Property PractitionerID() As Integer
        Get
            Return _practitionerID
        End Get
        Set(value As Integer)
            SetPropertyValue("PractitionerID", _practitionerID, value)
        End Set
    End Property

    <Size(100)> _
    Public Property PractitionerIDs() As String
        Get
            Return _practitionerIDs
        End Get
        Set(value As String)
            SetPropertyValue(Of String)("PractitionerIDs", _practitionerIDs, value)
        End Set
    End Property

    <Size(100)> _
    Public Property LocationIDs() As String
        Get
            Return _locationIDs
        End Get
        Set(value As String)
            SetPropertyValue(Of String)("LocationIDs", _locationIDs, value)
        End Set
    End Property

    Public Property DateAdded As Date
        Get
            Return _dateAdded
        End Get
        Set(value As Date)
            SetPropertyValue("DateAdded", _dateAdded, value)
        End Set
    End Property

    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Objects built with a session are tracked by that session, which is how they get loaded and
    ''' saved.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
    End Sub

    Private Shared _Fields As FieldsClass
    Public Shared ReadOnly Property Fields() As FieldsClass
        Get
            ' The helper is created lazily on first access and then reused.
            If ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property
    Public Class FieldsClass
        Inherits PersistentBase.FieldsClass
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub
        Public ReadOnly Property WaitingListGUID() As OperandProperty
            Get
                ' GetNestedName puts any property path passed to the constructor in front of the
                ' name, giving nested operands for criteria.
                Return New OperandProperty(GetNestedName("WaitingListGUID"))
            End Get
        End Property
    End Class
End Class
End Namespace
