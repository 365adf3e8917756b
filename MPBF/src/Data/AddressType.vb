' Maps the lookup table of address kinds to XPO objects with a text name of up to 50 characters,
' keyed by a GUID that the class assigns itself. The key is held in a private field and exposed
' through a read-only aliased property. New objects receive their GUID in AfterConstruction,
' before any save.
Imports DevExpress.Xpo

Namespace Data
Public Class AddressType
    Inherits XPLiteObject

    ''' <summary>
    ''' Key() without auto-generation means the value must already be present when the object is
    ''' saved, and AfterConstruction provides it.
    ''' </summary>
    <Persistent("AddressTypeGUID"), Key()> _
    Private fAddressTypeGUID As Guid

    ''' <summary>
    ''' The alias maps this read-only property onto the field, so criteria can filter on
    ''' AddressTypeGUID.
    ''' </summary>
    <PersistentAlias("fAddressTypeGUID")> _
    Public ReadOnly Property AddressTypeGUID() As System.Guid
        Get
            Return Me.fAddressTypeGUID
        End Get
    End Property

    Private fAddressType_ As String
    ''' <summary>
    ''' Stored in the AddressType column even though the property name carries a trailing
    ''' underscore.
    ''' </summary>
    <Persistent("AddressType"), Size(50)> _
    Public Property AddressType_() As String
        Get
            Return fAddressType_
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("AddressType_", fAddressType_, value)
        End Set
    End Property

    <Delayed(), Association("AddressType-Address", GetType(Address))> _
    Public ReadOnly Property Address() As XPCollection(Of Address)
        Get
            Return Nothing
        End Get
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
        Me.fAddressTypeGUID = Guid.NewGuid
    End Sub
#Region "Persistent Alias Expressions"
    Private Shared _fields As FieldsClass
    Public Shared ReadOnly Property Fields() As FieldsClass
        Get
            If ReferenceEquals(_fields, Nothing) Then
                _fields = New FieldsClass()
            End If
            Return _fields
        End Get
    End Property
    Public Class FieldsClass
        Inherits PersistentBase.FieldsClass
        Public Sub New()
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public ReadOnly Property fAddressTypeGUID() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("fAddressTypeGUID"))
            End Get
        End Property
    End Class
#End Region
End Class
End Namespace
