' Stores a counter row: an integer GLNextID tagged with an integer transaction type and an integer
' location, keyed by an XPO-generated Guid. The class has no logic for reading or advancing the
' counter, so callers issue numbers and save the incremented value through a Session. Nothing here
' makes the type and location pair unique, so uniqueness depends on how rows are created.
Imports DevExpress.Xpo

Namespace Data
Public Class GeneralLedgerNextID
    Inherits XPLiteObject

    Private fPKGLNextID As Guid
    ''' <summary>
    ''' Key(True) lets XPO generate the Guid, so callers need not assign it.
    ''' </summary>
    <Key(True)>
    Public Property PKGLNextID() As Guid
        Get
            Return fPKGLNextID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue("PKGLNextID", fPKGLNextID, value)
        End Set
    End Property

    Private fGLNextIDTransactionTypeID As Integer
    Public Property GLNextIDTransactionTypeID() As Integer
        Get
            Return fGLNextIDTransactionTypeID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("GLNextIDTransactionTypeID", fGLNextIDTransactionTypeID, value)
        End Set
    End Property

    Private fGLNextIDLocationID As Integer
    Public Property GLNextIDLocationID() As Integer
        Get
            Return fGLNextIDLocationID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("GLNextIDLocationID", fGLNextIDLocationID, value)
        End Set
    End Property

    Private fGLNextID As Integer
    ''' <summary>
    ''' A plain integer with no increment or range check in this class. XPLiteObject carries no
    ''' optimistic-locking field, so XPO does not detect concurrent saves of this row from different
    ''' sessions.
    ''' </summary>
    Public Property GLNextID() As Integer
        Get
            Return fGLNextID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("GLNextID", fGLNextID, value)
        End Set
    End Property

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Public Sub New()
        MyBase.New(Session.DefaultSession)
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
    End Sub


    ''' <summary>
    ''' Built lazily once and then shared; each of its members returns a new operand naming the
    ''' matching property.
    ''' </summary>
    Public Shared ReadOnly Property Fields As FieldsClass
        Get
            If ReferenceEquals(_Fields, Nothing) Then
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

        Public ReadOnly Property PKGLNextID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("PKGLNextID"))
            End Get
        End Property

        Public ReadOnly Property GLNextIDTransactionTypeID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("GLNextIDTransactionTypeID"))
            End Get
        End Property

        Public ReadOnly Property GLNextIDLocationID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("GLNextIDLocationID"))
            End Get
        End Property

        Public ReadOnly Property GLNextID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("GLNextID"))
            End Get
        End Property

    End Class

End Class
End Namespace
