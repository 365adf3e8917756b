' Maps a phone number row for XPO, linking it to a PhoneType through column PhoneTypeGUID and to a
' Client through column ClientGUID. It also holds a number and extension of up to 15 characters, a
' primary flag, free-text notes, and a generated GUID key. Each setter goes through
' SetPropertyValue so XPO tracks edits. The shared Fields helper builds criteria paths, and its
' PhoneType and Client members return those classes' own helpers nested under this path.
Imports DevExpress.Xpo

Namespace Data
Public Class Phone
    Inherits DevExpress.Xpo.XPLiteObject
    ''' <summary>
    ''' Holds the PhoneType reference; Dim at class level makes it Private.
    ''' </summary>
    Dim _phoneType As PhoneType

    ''' <summary>
    ''' The many side of "PhoneType-Phone": the reference is saved as the type's key in column
    ''' PhoneTypeGUID.
    ''' </summary>
    <Persistent("PhoneTypeGUID"), Association("PhoneType-Phone")> _
    Public Property PhoneType() As PhoneType
        Get
            Return _phoneType
        End Get
        Set(value As PhoneType)
            SetPropertyValue("PhoneType", _phoneType, value)
        End Set
    End Property
    Private fPhoneNo As String
    <Size(15)> _
    Public Property PhoneNo() As String
        Get
            Return fPhoneNo
        End Get
        Set(value As String)
            SetPropertyValue("PhoneNo", fPhoneNo, value)
        End Set
    End Property

    Private fPhoneExtension As String
    <Size(15)> _
    Public Property PhoneExtension() As String
        Get
            Return fPhoneExtension
        End Get
        Set(value As String)
            SetPropertyValue("PhoneExtension", fPhoneExtension, value)
        End Set
    End Property

    Private fPrimaryPhone As Boolean
    Public Property PrimaryPhone() As Boolean
        Get
            Return fPrimaryPhone
        End Get
        Set(value As Boolean)
            SetPropertyValue("PrimaryPhone", fPrimaryPhone, value)
        End Set
    End Property

    Private fPhoneGUID As Guid
    ''' <summary>
    ''' Key(True) lets XPO generate PhoneGUID for new phones, though the setter still accepts a
    ''' value.
    ''' </summary>
    <Key(True)> _
    Public Property PhoneGUID() As Guid
        Get
            Return fPhoneGUID
        End Get
        Set(value As Guid)
            SetPropertyValue("PhoneGUID", fPhoneGUID, value)
        End Set
    End Property

    Dim m_client As Client
    ''' <summary>
    ''' The many side of "Client-Phones", stored as the client's key in column ClientGUID.
    ''' </summary>
    <Association("Client-Phones"), Persistent("ClientGUID")> _
    Public Property Client() As Client
        Get
            Return m_client
        End Get
        Set(value As Client)
            SetPropertyValue("Client", m_client, value)
        End Set
    End Property

    Private _phoneNotes As String
    ''' <summary>
    ''' PhoneNotes has no Size attribute, so it uses XPO's default string column length.
    ''' </summary>
    Public Property PhoneNotes() As String
        Get
            Return _phoneNotes
        End Get
        Set(value As String)
            SetPropertyValue("PhoneNotes", _phoneNotes, value)
        End Set
    End Property

    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub
    Public Sub New()
        MyBase.New(DevExpress.Xpo.Session.DefaultSession)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Goes through the setter. Because a new Boolean field is already False, SetPropertyValue
        ' sees no change here.
        PrimaryPhone = False
    End Sub
    ''' <summary>
    ''' Created on first access and then reused for every later call.
    ''' </summary>
    Public Shared ReadOnly Property Fields() As FieldsClass
        Get
            If _fields Is Nothing Then
                _fields = New FieldsClass()
            End If
            Return _fields
        End Get
    End Property
    Public Class FieldsClass
        Inherits DevExpress.Xpo.PersistentBase.FieldsClass

        Public Sub New()
        End Sub

        ''' <summary>
        ''' A property name passed here becomes the prefix for each path; for example, nested as
        ''' "Phones", the PhoneNo helper yields "Phones.PhoneNo".
        ''' </summary>
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub
        ''' <summary>
        ''' Returns PhoneType's helper nested under "PhoneType", so
        ''' Phone.Fields.PhoneType.fPhoneTypeGUID builds the path "PhoneType.PhoneTypeGUID".
        ''' </summary>
        Public ReadOnly Property PhoneType() As PhoneType.FieldsClass
            Get
                Return New PhoneType.FieldsClass(GetNestedName("PhoneType"))
            End Get
        End Property

        ''' <summary>
        ''' Each f-prefixed helper builds the same path as its plain twin, so fPhoneNo and PhoneNo
        ''' both give "PhoneNo".
        ''' </summary>
        Public ReadOnly Property fPhoneNo() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("PhoneNo"))
            End Get
        End Property

        Public ReadOnly Property PhoneNo() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("PhoneNo"))
            End Get
        End Property

        Public ReadOnly Property fPhoneExtension() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("PhoneExtension"))
            End Get
        End Property

        Public ReadOnly Property PhoneExtension() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("PhoneExtension"))
            End Get
        End Property

        Public ReadOnly Property fPrimaryPhone() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("PrimaryPhone"))
            End Get
        End Property

        Public ReadOnly Property PrimaryPhone() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("PrimaryPhone"))
            End Get
        End Property

        Public ReadOnly Property fPhoneGUID() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("PhoneGUID"))
            End Get
        End Property

        Public ReadOnly Property PhoneGUID() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("PhoneGUID"))
            End Get
        End Property
        ''' <summary>
        ''' Nests Client's own helper under "Client", so any of its members is reached as "Client."
        ''' followed by that member's name.
        ''' </summary>
        Public ReadOnly Property Client() As Client.FieldsClass
            Get
                Return New Client.FieldsClass(GetNestedName("Client"))
            End Get
        End Property

    End Class
    ''' <summary>
    ''' The shared cache behind Fields.
    ''' </summary>
    Private Shared _fields As FieldsClass
End Class
End Namespace
