' Maps rows of an account table to XPO objects holding a name, a short abbreviation, a
' description, a type number, a colour value and a GUID key. Each setter routes through
' SetPropertyValue, which records the change in the owning session so it is written on the next
' commit. The parameterless constructor binds to Session.DefaultSession, while the other takes an
' explicit session. The shared Fields object yields criteria operands for the same columns.
Imports DevExpress.Xpo

Namespace Data
Public Class Account
    Inherits XPLiteObject
    Private fAccountName As String
    ''' <summary>
    ''' The Size limits here are 50, 10 for the abbreviation and 255 for the description. They set
    ''' the column widths XPO uses when it creates the table.
    ''' </summary>
    <Size(50)> _
    Public Property AccountName() As String
        Get
            Return fAccountName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("AccountName", fAccountName, value)
        End Set
    End Property
    Private fAccountAbbreviation As String
    <Size(10)> _
    Public Property AccountAbbreviation() As String
        Get
            Return fAccountAbbreviation
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("AccountAbbreviation", fAccountAbbreviation, value)
        End Set
    End Property
    Private fAccountDescription As String
    <Size(255)> _
    Public Property AccountDescription() As String
        Get
            Return fAccountDescription
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("AccountDescription", fAccountDescription, value)
        End Set
    End Property
    ''' <summary>
    ''' Holds a plain integer rather than an association, so XPO neither loads nor checks a related
    ''' type object.
    ''' </summary>
    Private fAccountTypeID As Integer
    Public Property AccountTypeID() As Integer
        Get
            Return fAccountTypeID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue(Of Integer)("AccountTypeID", fAccountTypeID, value)
        End Set
    End Property
    Private fAccountGUID As System.Guid
    ''' <summary>
    ''' Key(True) on a Guid has XPO fill in a new value, so callers need not assign AccountGUID
    ''' before saving.
    ''' </summary>
    <Key(True)> _
    Public Property AccountGUID() As System.Guid
        Get
            Return fAccountGUID
        End Get
        Set(ByVal value As System.Guid)
            SetPropertyValue(Of Guid)("AccountGUID", fAccountGUID, value)
        End Set
    End Property
    ''' <summary>
    ''' Stored as a bare integer; nothing here converts it to or from a colour type.
    ''' </summary>
    Private fAccountColour As Integer
    Public Property AccountColour() As Integer
        Get
            Return fAccountColour
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue(Of Integer)("AccountColour", fAccountColour, value)
        End Set
    End Property
    Public Sub New(ByVal session As Session)
        ' This constructor is used in persistent objects 
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Objects created this way belong to Session.DefaultSession and are saved only through that
    ''' session.
    ''' </summary>
    Public Sub New()
        ' This constructor is used in non-persistent objects 
        MyBase.New(Session.DefaultSession)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
    End Sub
#Region "Persistent Alias Expressions"
    Private Shared _Fields As FieldsClass
    ''' <summary>
    ''' Lazily creates one FieldsClass that all callers share.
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
        ''' <summary>
        ''' Passing a property path prefixes every operand below with it, so a FieldsClass built
        ''' with "Account" yields "Account.AccountName".
        ''' </summary>
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub
        Public ReadOnly Property AccountName() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("AccountName"))
            End Get
        End Property
        Public ReadOnly Property AccountAbbreviation() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("AccountAbbreviation"))
            End Get
        End Property
        Public ReadOnly Property AccountDescription() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("AccountDescription"))
            End Get
        End Property
        Public ReadOnly Property AccountTypeID() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("AccountTypeID"))
            End Get
        End Property
        ''' <summary>
        ''' Lets criteria test the key, for example Fields.AccountGUID = someGuid to fetch one
        ''' account.
        ''' </summary>
        Public ReadOnly Property AccountGUID() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("AccountGUID"))
            End Get
        End Property
        Public ReadOnly Property AccountColour() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("AccountColour"))
            End Get
        End Property
    End Class
#End Region
End Class
End Namespace
