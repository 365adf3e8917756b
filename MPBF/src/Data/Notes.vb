' Stores a note row through XPO: who wrote it and its text, created and note dates, and whether it
' is public. It also records who it is sent to, whether as a popup, and whether and when the
' recipient acknowledged it. Each setter goes through SetPropertyValue, so XPO tracks the change
' for the next save. The shared Fields helper builds OperandProperty objects for criteria, and it
' can be nested under another class's path by passing a property name to FieldsClass.
Imports DevExpress.Xpo

Namespace Data

Public Class Notes
    Inherits XPLiteObject


    ''' <summary>
    ''' The string given to SetPropertyValue must match the property name, because XPO uses it to
    ''' report which member changed.
    ''' </summary>
    Public Property UserID() As Integer
        Get
            Return fUserID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue(Of Integer)("UserID", fUserID, value)
        End Set
    End Property
    ''' <summary>
    ''' The backing fields follow their properties here, and Dim at class level makes them Private.
    ''' </summary>
    Dim fUserID As Integer

    ''' <summary>
    ''' SizeAttribute.Unlimited maps NoteText to a column with no fixed length limit.
    ''' </summary>
    <Size(SizeAttribute.Unlimited)> _
    Public Property NoteText() As String
        Get
            Return fNoteText
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("NoteText", fNoteText, value)
        End Set
    End Property
    Dim fNoteText As String

    ''' <summary>
    ''' NoteCreated and NoteDate are separate DateTime columns. Nothing in this class fills either
    ''' one, so a new note keeps DateTime.MinValue until a caller sets them.
    ''' </summary>
    Public Property NoteCreated() As DateTime
        Get
            Return fNoteCreated
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("NoteCreated", fNoteCreated, value)
        End Set
    End Property
    Dim fNoteCreated As DateTime

    Public Property IsPublic() As Boolean
        Get
            Return fIsPublic
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("IsPublic", fIsPublic, value)
        End Set

    End Property
    Dim fIsPublic As Boolean

    Public Property NoteDate() As DateTime
        Get
            Return fNoteDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("NoteDate", fNoteDate, value)
        End Set
    End Property
    Dim fNoteDate As DateTime

    Public Property SendToUserID() As Integer
        Get
            Return fSendToUserID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue(Of Integer)("SendToUserID", fSendToUserID, value)
        End Set
    End Property
    Dim fSendToUserID As Integer

    Public Property SendAsPopup() As Boolean
        Get
            Return fSendAsPopup
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("SendAsPopup", fSendAsPopup, value)
        End Set
    End Property
    Dim fSendAsPopup As Boolean

    Public Property UserAcknowledged() As Boolean
        Get
            Return fUserAcknowledged
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("UserAcknowledged", fUserAcknowledged, value)
        End Set
    End Property
    Dim fUserAcknowledged As Boolean

    ''' <summary>
    ''' UserAcknowledgedTime is independent of UserAcknowledged, and this class does not set one
    ''' when the other changes.
    ''' </summary>
    Public Property UserAcknowledgedTime() As DateTime
        Get
            Return fUserAcknowledgedTime
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("UserAcknowledgedTime", fUserAcknowledgedTime, value)
        End Set
    End Property
    Dim fUserAcknowledgedTime As DateTime

    ''' <summary>
    ''' Key(True) makes NoteGUID the primary key and lets XPO generate its value for new objects, so
    ''' callers need not assign it.
    ''' </summary>
    <Key(True)> _
    Public Property NoteGUID() As Guid
        Get
            Return fNoteGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue(Of Guid)("NoteGUID", fNoteGUID, value)
        End Set
    End Property
    Private fNoteGUID As Guid


    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub

    Public Sub New()
        ' The parameterless constructor binds the note to Session.DefaultSession, so objects built
        ' this way are saved through whatever data layer that session uses.
        MyBase.New(DevExpress.Xpo.Session.DefaultSession)
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()

    End Sub


    ''' <summary>
    ''' Creates the shared FieldsClass on first access and returns the same instance afterwards.
    ''' </summary>
    Public Shared ReadOnly Property Fields() As FieldsClass
        Get
            If _Fields Is Nothing Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property

    ''' <summary>
    ''' A helper for typed criteria: each property returns a new OperandProperty whose path comes
    ''' from GetNestedName.
    ''' </summary>
    Public Class FieldsClass
        Inherits DevExpress.Xpo.PersistentBase.FieldsClass

        Public Sub New()
        End Sub

        ''' <summary>
        ''' With a property name, the helper prefixes every path. For example, nested under "Note",
        ''' the UserID helper yields "Note.UserID", while the parameterless form yields plain
        ''' "UserID".
        ''' </summary>
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub


        Public ReadOnly Property UserID() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("UserID"))
            End Get
        End Property

        Public ReadOnly Property NoteText() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("NoteText"))
            End Get
        End Property

        Public ReadOnly Property NoteCreated() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("NoteCreated"))
            End Get
        End Property

        Public ReadOnly Property IsPublic() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("IsPublic"))
            End Get
        End Property

        Public ReadOnly Property NoteDate() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("NoteDate"))
            End Get
        End Property

        Public ReadOnly Property SendToUserID() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("SendToUserID"))
            End Get
        End Property

        Public ReadOnly Property SendAsPopup() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("SendAsPopup"))
            End Get
        End Property

        Public ReadOnly Property UserAcknowledged() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("UserAcknowledged"))
            End Get
        End Property

        Public ReadOnly Property UserAcknowledgedTime() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("UserAcknowledgedTime"))
            End Get
        End Property

        Public ReadOnly Property NoteGUID() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("NoteGUID"))
            End Get
        End Property

    End Class

    ''' <summary>
    ''' The cache behind the Fields property, shared by all Notes instances.
    ''' </summary>
    Private Shared _Fields As FieldsClass

End Class
End Namespace
