' Maps a postal address row to an XPO object linked to an address type, a client and a postcode.
' It exposes flattened read-only values drawn from those linked objects for display. Name,
' inactive and mailing-list values come from the client; suburb, postcode and state come from the
' postcode; the type text comes from the address type. Each of those references must be set before
' its getters are read. Practitioner works differently: it opens its own unit of work on the
' default data layer and looks the practitioner up by the client's practitioner ID on every read.
Imports DevExpress.Xpo

Namespace Data
Public Class Address
    Inherits XPLiteObject
    Private _firstName As String
    Private fAddressLine1 As String
    <Size(200)> _
    Public Property AddressLine1() As String
        Get
            Return fAddressLine1
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("AddressLine1", fAddressLine1, value)
        End Set
    End Property
    Private fAddressLine2 As String
    <Size(200)> _
    Public Property AddressLine2() As String
        Get
            Return fAddressLine2
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("AddressLine2", fAddressLine2, value)
        End Set
    End Property

    Private fAddressType As AddressType
    ''' <summary>
    ''' Persistent("AddressTypeGUID") stores the reference in that foreign-key column, and the
    ''' association name matches the collection declared in AddressType.
    ''' </summary>
    <Persistent("AddressTypeGUID"), Association("AddressType-Address")> _
    Public Property AddressType() As AddressType
        Get
            Return fAddressType
        End Get
        Set(ByVal value As AddressType)
            SetPropertyValue(Of AddressType)("AddressType", fAddressType, value)
        End Set
    End Property

    ''' <summary>
    ''' PersistentAlias lets criteria and sorting use ID as if it were the stored AddressGUID key.
    ''' </summary>
    <PersistentAlias("AddressGUID")> _
    Public ReadOnly Property ID() As System.Guid
        Get
            Return AddressGUID
        End Get
    End Property

    ''' <summary>
    ''' The key lives in a private field, so XPO generates the GUID itself and nothing outside the
    ''' class can set it.
    ''' </summary>
    <Key(True)> _
   <Persistent()> _
   Private AddressGUID As Guid
    Private m_client As Client
    <Association("Client-Addresses"), Persistent("ClientGUID")> _
    Public Property Client() As Client
        Get
            Return m_client
        End Get
        Set(ByVal value As Client)
            SetPropertyValue(Of Client)("Client", m_client, value)
        End Set
    End Property
    ''' <summary>
    ''' Reads straight from the linked client, so an address with no client throws
    ''' NullReferenceException here and in the next three getters.
    ''' </summary>
    Public ReadOnly Property FirstName() As String
        Get
            Return m_client.FirstName
        End Get
    End Property
    Public ReadOnly Property LastName() As String
        Get
            Return m_client.LastName
        End Get
    End Property
    ''' <summary>
    ''' Reports the client's Deceased flag under the name Inactive.
    ''' </summary>
    Public ReadOnly Property Inactive() As Boolean
        Get
            Return m_client.Deceased
        End Get
    End Property
    Public ReadOnly Property MailingList() As Boolean
        Get
            Return m_client.MailingList
        End Get
    End Property
    Public ReadOnly Property Practitioner() As String
        Get
            Using unitOfWork1 As New DevExpress.Xpo.UnitOfWork(DevExpress.Xpo.XpoDefault.DataLayer)
            ' Matches Users.UserID against the client's ClientPractitionerID, using a separate
            ' unit of work that keeps this lookup out of the address's own session.
            Dim user As Users = unitOfWork1.FindObject(Of Users)(DevExpress.Data.Filtering.CriteriaOperator.Parse("UserID = ?", m_client.ClientPractitionerID))
            ' When no user matches, the result is an empty string rather than Nothing.
            If user Is Nothing Then
                Practitioner = ""
            Else
                Practitioner = user.UserFirstLastName
            End If
            End Using

        End Get
    End Property


    Public ReadOnly Property TypeOfAddress() As String
        Get
            ' Throws if no AddressType is assigned.
            Return fAddressType.AddressType_
        End Get
    End Property
    Private m_postcode As Postcode
    ''' <summary>
    ''' This getter and the two below it read m_postcode directly, so they need a postcode to be
    ''' set.
    ''' </summary>
    Public ReadOnly Property PostalCode() As String
        Get
            Return m_postcode.Postcode_
        End Get
    End Property
    Public ReadOnly Property Suburb() As String
        Get
            Return m_postcode.Suburb
        End Get
    End Property
    Public ReadOnly Property StateRegion() As String
        Get
            Return m_postcode.StateText

        End Get
    End Property

    <Association("Postcode-Addresses"), Persistent("PostcodeGUID")> _
    Public Property Postcode() As Postcode
        Get
            Return m_postcode
        End Get
        Set(ByVal value As Postcode)
            SetPropertyValue(Of Postcode)("Postcode", m_postcode, value)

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
        Public ReadOnly Property AddressGUID() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("AddressGUID"))
            End Get
        End Property
    End Class
#End Region
End Class
End Namespace
