Imports DevExpress.Xpo

Namespace Data
Public Class AccessLevels
    Inherits XPLiteObject
    Private fAccessLevelID As Integer
    ''' <summary>
    ''' Key(True) lets XPO assign the identity on save, so new objects should leave this unset.
    ''' </summary>
    <Key(True)> _
    Public Property AccessLevelID() As Integer
        Get
            Return fAccessLevelID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue(Of Integer)("AccessLevelID", fAccessLevelID, value)
        End Set
    End Property
    Private fAccessLevel As String
    ''' <summary>
    ''' Size(50) sets the column length XPO uses when it creates or updates the schema.
    ''' </summary>
    <Size(50)> _
    Public Property AccessLevel() As String
        Get
            Return fAccessLevel
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("AccessLevel", fAccessLevel, value)
        End Set
    End Property
    Public Sub New(ByVal session As Session)
        ' This constructor is used in persistent objects 
        MyBase.New(session)
    End Sub
    Public Sub New()
        ' This constructor is used in non-persistent objects 
        MyBase.New(Session.DefaultSession)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
    End Sub
#Region "Persistent Alias Expressions"
    ''' <summary>
    ''' Built on the first read of Fields and reused for every later call.
    ''' </summary>
    Private Shared _Fields As FieldsClass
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
        ''' <summary>
        ''' Built with no prefix, the operand names the property directly, so Fields.AccessLevelID
        ''' stands for AccessLevelID in criteria.
        ''' </summary>
        Public ReadOnly Property AccessLevelID() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("AccessLevelID"))
            End Get
        End Property
        Public ReadOnly Property AccessLevel() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("AccessLevel"))
            End Get
        End Property
    End Class
#End Region
End Class
End Namespace
