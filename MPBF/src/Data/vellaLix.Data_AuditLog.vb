' Defines a persistent audit entry that records one change. It holds the acting user's numeric ID,
' the item name, a single-character action code, the time, the client GUID involved, the field
' name, and the field's values before and after. The key is a GUID generated by the library, and
' every setter goes through SetPropertyValue for change tracking. The shared Fields property
' exposes a FieldsClass whose operands name these properties in query criteria.
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

Namespace Data
Public Class AuditLog
    Inherits XPLiteObject

    ''' <summary>
    ''' Attaches the new entry to the given session, so the entry is persisted through that session.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Without an argument the entry goes to Session.DefaultSession, so code working in another
    ''' session or unit of work must call the overload above instead.
    ''' </summary>
    Public Sub New()
        MyBase.New(Session.DefaultSession)
    End Sub
    ''' <summary>
    ''' Runs only for newly created entries and adds nothing beyond the base behaviour, so no field
    ''' gets an initial value here; AuditDateTime, for one, keeps Date's default until it is set.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()

    End Sub

    Private fAuditID As Guid
    ''' <summary>
    ''' Key(True) lets the library generate the GUID for new entries, so callers need not assign
    ''' AuditID.
    ''' </summary>
    <Key(True)> Public Property AuditID() As Guid
        Get
            Return fAuditID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue(Of Guid)("AuditID", fAuditID, value)
        End Set
    End Property

    Private fAuditUserID As Integer
    Public Property AuditUserID() As Integer
        Get
            Return fAuditUserID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue(Of Integer)("AuditUserID", fAuditUserID, value)
        End Set
    End Property

    Private fAuditItem As String
    ''' <summary>
    ''' Item names are limited to 50 characters, while AuditFieldName has no Size and uses the
    ''' library's default length.
    ''' </summary>
    <Size(50)> Public Property AuditItem() As String
        Get
            Return fAuditItem
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("AuditItem", fAuditItem, value)
        End Set
    End Property


    Private fAuditAction As Char
    ''' <summary>
    ''' A single Char holds the action code; the callers choose which codes to use.
    ''' </summary>
    Public Property AuditAction() As Char
        Get
            Return fAuditAction
        End Get
        Set(ByVal value As Char)
            SetPropertyValue(Of Char)("AuditAction", fAuditAction, value)
        End Set
    End Property

    Private fAuditDateTime As Date
    Public Property AuditDateTime() As Date
        Get
            Return fAuditDateTime
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("AuditDateTime", fAuditDateTime, value)
        End Set
    End Property

    Private fAuditClientGUID As Guid
    Public Property AuditClientGUID() As Guid
        Get
            Return fAuditClientGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue(Of Guid)("AuditClientGUID", fAuditClientGUID, value)
        End Set
    End Property

    Private fAuditFieldName As String
    Public Property AuditFieldName() As String
        Get
            Return fAuditFieldName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("AuditFieldName", fAuditFieldName, value)
        End Set
    End Property

    Private fAuditOrigValue As String
    ''' <summary>
    ''' Size(-1) maps to an unlimited-length text column, so values of any length can be recorded;
    ''' AuditCurrValue below does the same.
    ''' </summary>
    <Size(-1)> Public Property AuditOrigValue() As String
        Get
            Return fAuditOrigValue
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("AuditOrigValue", fAuditOrigValue, value)
        End Set
    End Property

    Private fAuditCurrValue As String
    <Size(-1)> Public Property AuditCurrValue() As String
        Get
            Return fAuditCurrValue
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("AuditCurrValue", fAuditCurrValue, value)
        End Set
    End Property

#Region "Static Fields"

    ' =========================================================================================
    '   + Static Fields
    ' =========================================================================================

    ''' <summary>
    ''' Field name is accessed like: MyClass.Fields.FieldName.PropertyName.ToString()
    ''' OR
    ''' Dim cric As CriteriaOperator = MyClass.Fields.PropertyName
    ''' </summary> 

    Private Shared _Fields As FieldsClass

    ''' <summary>
    ''' Shared and created on first read, so every caller gets the same instance, built without a
    ''' path prefix.
    ''' </summary>
    Public Shared ReadOnly Property Fields As FieldsClass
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
            MyBase.New
        End Sub

        Public Sub New(propertyName As String)
            MyBase.New(propertyName)
        End Sub

        ''' <summary>
        ''' Each operand names one of the nine properties above by its exact name; for example,
        ''' Fields.AuditUserID = 5 selects entries for user 5.
        ''' </summary>
        Public ReadOnly Property AuditID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("AuditID"))
            End Get
        End Property

        Public ReadOnly Property AuditUserID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("AuditUserID"))
            End Get
        End Property

        Public ReadOnly Property AuditItem() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("AuditItem"))
            End Get
        End Property

        Public ReadOnly Property AuditAction() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("AuditAction"))
            End Get
        End Property

        Public ReadOnly Property AuditDateTime() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("AuditDateTime"))
            End Get
        End Property

        Public ReadOnly Property AuditClientGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("AuditClientGUID"))
            End Get
        End Property

        Public ReadOnly Property AuditFieldName() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("AuditFieldName"))
            End Get
        End Property

        Public ReadOnly Property AuditOrigValue() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("AuditOrigValue"))
            End Get
        End Property

        Public ReadOnly Property AuditCurrValue() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("AuditCurrValue"))
            End Get
        End Property

    End Class

#End Region ' "Static Fields"

End Class
End Namespace
