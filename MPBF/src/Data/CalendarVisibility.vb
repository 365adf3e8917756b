' Persists one calendar's display settings for a user through XPO: the practitioner it refers to,
' a user id, visibility, read-only state, background colour and display order. AfterConstruction
' gives each new instance a fresh Guid key and visible, editable defaults. XPO loads rows through
' the session constructor, so stored values are kept. The nested FieldsClass builds criteria
' operands, and its Practitioner member returns a Users.FieldsClass so queries can follow the
' reference into the user's properties.
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Namespace Data
Public Class CalendarVisibility
    Inherits XPLiteObject

    ''' <summary>
    ''' Holds a reference to a Users object; XPO stores that object's key in the PractitionerID
    ''' column and loads the referenced object when this one is loaded.
    ''' </summary>
    Private fPractitioner As Users
    ''' <summary>
    ''' Plain integer rather than a Users reference, so XPO neither checks it against Users nor
    ''' loads an object for it.
    ''' </summary>
    Private fUserID As Integer
    Private fCalendarReadOnly As Boolean
    Private fShowCalendar As Boolean
    Private fCalendarBackColour As Integer
    ''' <summary>
    ''' No default is assigned, so new rows get order 0, and nothing here keeps orders unique across
    ''' rows.
    ''' </summary>
    Private fCalendarOrder As Integer
    Private fUserCalendarViewGUID As Guid

#Region "Public Properties"
    ''' <summary>
    ''' Persistent renames only the column; criteria and SetPropertyValue still use the property
    ''' name "Practitioner".
    ''' </summary>
    <Persistent("PractitionerID")> Public Property Practitioner As Users
        Get
            Return fPractitioner
        End Get
        Set(ByVal value As Users)
            SetPropertyValue(Of Users)("Practitioner", fPractitioner, value)
        End Set
    End Property
    Public Property UserID As Integer
        Get
            Return fUserID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue(Of Integer)("UserID", fUserID, value)
        End Set
    End Property
    Public Property CalendarReadOnly As Boolean
        Get
            Return fCalendarReadOnly
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("CalendarReadOnly", fCalendarReadOnly, value)
        End Set
    End Property
    Public Property ShowCalendar As Boolean
        Get
            Return fShowCalendar
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("ShowCalendar", fShowCalendar, value)
        End Set
    End Property
    Public Property CalendarBackColour As Integer
        Get
            Return fCalendarBackColour
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue(Of Integer)("CalendarBackColour", fCalendarBackColour, value)
        End Set
    End Property
    Public Property CalendarOrder As Integer
        Get
            Return fCalendarOrder
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue(Of Integer)("CalendarOrder", fCalendarOrder, value)
        End Set
    End Property
    ''' <summary>
    ''' Key(True) would let XPO generate the Guid at save time, but AfterConstruction assigns one
    ''' first, so new objects already have their key before they are committed.
    ''' </summary>
    <Key(True)> Public Property UserCalendarViewGUID As Guid
        Get
            Return fUserCalendarViewGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue(Of Guid)("UserCalendarViewGUID", fUserCalendarViewGUID, value)
        End Set
    End Property
#End Region

#Region "Initializations"
    ''' <summary>
    ''' This class has no parameterless constructor, so code must always supply a session when it
    ''' creates an instance.
    ''' </summary>
    Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here.
    End Sub

    ''' <summary>
    ''' Runs only for objects newly created in code; assignments go through the property setters, so
    ''' they count as changes to save.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place here your initialization code.
        UserCalendarViewGUID = Guid.NewGuid
        ShowCalendar = True
        CalendarReadOnly = False
        ' Stored as a raw integer, so any colour conversion happens wherever the value is read.
        CalendarBackColour = -64
    End Sub

    Public Shared ReadOnly Property Fields As FieldsClass
        Get
            If _Fields Is Nothing Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property
    Private Shared _Fields As FieldsClass

    Public Class FieldsClass
        Inherits PersistentBase.FieldsClass
        Public Sub New()
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub
        ''' <summary>
        ''' Returns a nested Users.FieldsClass prefixed with "Practitioner", so its members resolve
        ''' to paths such as "Practitioner.&lt;member&gt;" that traverse the reference inside
        ''' criteria.
        ''' </summary>
        Public ReadOnly Property Practitioner As Users.FieldsClass
            Get
                Return New Users.FieldsClass(GetNestedName("Practitioner"))
            End Get
        End Property
        Public ReadOnly Property UserID As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("UserID"))
            End Get
        End Property
        Public ReadOnly Property CalendarReadOnly As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("CalendarReadOnly"))
            End Get
        End Property
        Public ReadOnly Property ShowCalendar As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ShowCalendar"))
            End Get
        End Property
        Public ReadOnly Property CalendarBackColour As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("CalendarBackColour"))
            End Get
        End Property
        Public ReadOnly Property CalendarOrder As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("CalendarOrder"))
            End Get
        End Property
        Public ReadOnly Property UserCalendarViewGUID As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("UserCalendarViewGUID"))
            End Get
        End Property
    End Class
#End Region
End Class
End Namespace
