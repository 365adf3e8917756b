Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

Namespace Data
''' <summary>
''' Derives from XPLiteObject, so the table gets no optimistic-locking or deferred-deletion columns
''' and only the two declared properties persist.
''' </summary>
Public Class PractitionerTypes
    Inherits XPLiteObject
    ''' <summary>
    ''' XPO calls this when it materialises a row; the session passed in owns the object and tracks
    ''' its changes.
    ''' </summary>
    Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here.
    End Sub
    ''' <summary>
    ''' Binds a new object to Session.DefaultSession, so saving it goes through whatever data layer
    ''' that shared session is configured with.
    ''' </summary>
    Public Sub New()
        MyBase.New(Session.DefaultSession)
        ' This constructor is used when an object is created from code.
        ' You may place your own code here.
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place your initialization code here.
    End Sub
    Dim fPractitionerTypeID As Integer
    ''' <summary>
    ''' Key(True) makes XPO generate the integer key on first save, so a new object reads 0 here
    ''' until it is committed.
    ''' </summary>
    <Key(True)> _
    Public Property PractitionerTypeID() As Integer
        Get
            Return fPractitionerTypeID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("PractitionerTypeID", fPractitionerTypeID, value)
        End Set
    End Property
    Dim fPractitionerType As String
    ''' <summary>
    ''' Limits the column to 50 characters when XPO builds the schema.
    ''' </summary>
    <Size(50)> _
    Public Property PractitionerType() As String
        Get
            Return fPractitionerType
        End Get
        Set(ByVal value As String)
            SetPropertyValue("PractitionerType", fPractitionerType, value)
        End Set
    End Property


    ''' <summary>
    ''' The instance is created on first read and reused afterwards. The parameterless FieldsClass
    ''' gives unprefixed names, so Fields.PractitionerType yields the operand "PractitionerType".
    ''' </summary>
    Public Shared ReadOnly Property Fields() As FieldsClass
        Get
            If ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property
    Class FieldsClass
        Inherits DevExpress.Xpo.PersistentBase.FieldsClass

        Public Sub New()
        End Sub
        ''' <summary>
        ''' propertyName becomes the prefix GetNestedName prepends, so another class's FieldsClass
        ''' can reach these members through a reference path.
        ''' </summary>
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub
        Public ReadOnly Property PractitionerTypeID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("PractitionerTypeID"))
            End Get
        End Property
        Public ReadOnly Property PractitionerType() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("PractitionerType"))
            End Get
        End Property
    End Class
    Private Shared _Fields As FieldsClass
End Class

''' <summary>
''' Same XPLiteObject base as above, so there are no locking or deferred-deletion columns.
''' </summary>
Public Class ProviderDetails
    Inherits XPLiteObject
    Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here.
    End Sub
    Public Sub New()
        MyBase.New(Session.DefaultSession)
        ' This constructor is used when an object is created from code.
        ' You may place your own code here.
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place your initialization code here.
    End Sub

    ''' <summary>
    ''' UserID and LocationID are stored as raw integers, not XPO references, so no related object
    ''' is loaded or validated; querying code must match them by value.
    ''' </summary>
    Dim fUserID As Integer
    Public Property UserID As Integer
        Get
            Return fUserID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("UserID", fUserID, value)
        End Set
    End Property

    Dim fLocationID As Integer
    Public Property LocationID As Integer
        Get
            Return fLocationID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("LocationID", fLocationID, value)
        End Set
    End Property

    Dim fProviderNumber As String
    <Size(50)> Public Property ProviderNumber As String
        Get
            Return fProviderNumber
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ProviderNumber", fProviderNumber, value)
        End Set
    End Property

    Dim fProviderDetailsGUID As Guid
    <Key(True)> Public Property ProviderDetailsGUID As Guid
        Get
            Return fProviderDetailsGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue("ProviderDetailsGUID", fProviderDetailsGUID, value)
        End Set
    End Property

    ''' <summary>
    ''' Plain GUID column with no association, so resolving it to a health fund record is left to
    ''' the calling code.
    ''' </summary>
    Dim fHealthFundGUID As Guid
    Public Property HealthFundGUID As Guid
        Get
            Return fHealthFundGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue("HealthFundGUID", fHealthFundGUID, value)
        End Set
    End Property


    ''' <summary>
    ''' Lazily created shared instance; for example, Fields.HealthFundGUID produces the operand
    ''' "HealthFundGUID" for use in a CriteriaOperator.
    ''' </summary>
    Public Shared ReadOnly Property Fields() As FieldsClass
        Get
            If ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property
    Class FieldsClass
        Inherits DevExpress.Xpo.PersistentBase.FieldsClass

        Public Sub New()
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub
        Public ReadOnly Property UserID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("UserID"))
            End Get
        End Property
        Public ReadOnly Property LocationID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("LocationID"))
            End Get
        End Property
        Public ReadOnly Property ProviderNumber() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ProviderNumber"))
            End Get
        End Property
        Public ReadOnly Property ProviderDetailsGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ProviderDetailsGUID"))
            End Get
        End Property
        Public ReadOnly Property HealthFundGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("HealthFundGUID"))
            End Get
        End Property
    End Class
    Private Shared _Fields As FieldsClass
End Class
End Namespace
