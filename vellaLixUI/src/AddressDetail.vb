''' <summary>
''' Holds a person's name and postal address as nine string properties, each a plain get and set
''' over its own private field with no validation, trimming or conversion.
''' </summary>
Public Class AddressDetail
    ''' <summary>
    ''' No field is initialised, so each property returns Nothing until it is set, and code that
    ''' formats an address needs to allow for that.
    ''' </summary>
    Private _state As String

    Private _subUrb As String

    Private _Middlename As String

    Private _Firstname As String

    Private _Lastname As String

    Private _title As String

    Private _postalCode As String

    Private _addressLine2 As String

    Private _addressLine1 As String

    Property Title() As String
        Get
            Return _title
        End Get
        Set(ByVal value As String)
            _title = value
        End Set
    End Property

    Property LastName() As String
        Get
            Return _Lastname
        End Get
        Set(ByVal Value As String)
            _Lastname = Value
        End Set
    End Property

    Property FirstName() As String
        Get
            Return _Firstname
        End Get
        Set(ByVal Value As String)
            _Firstname = Value
        End Set
    End Property

    ''' <summary>
    ''' MiddleName is stored apart from FirstName and LastName, and nothing here joins the three
    ''' into a full name.
    ''' </summary>
    Property MiddleName() As String
        Get
            Return _Middlename
        End Get
        Set(ByVal Value As String)
            _Middlename = Value
        End Set
    End Property

    Property AddressLine1() As String
        Get
            Return _addressLine1
        End Get
        Set(ByVal value As String)
            _addressLine1 = value
        End Set
    End Property

    ''' <summary>
    ''' AddressLine2 can stay Nothing when an address needs only one line.
    ''' </summary>
    Property AddressLine2() As String
        Get
            Return _addressLine2
        End Get
        Set(ByVal value As String)
            _addressLine2 = value
        End Set
    End Property

    Property SubUrb() As String
        Get
            Return _subUrb
        End Get
        Set(ByVal Value As String)
            _subUrb = Value
        End Set
    End Property

    Property State() As String
        Get
            Return _state
        End Get
        Set(ByVal Value As String)
            _state = Value
        End Set
    End Property

    ''' <summary>
    ''' PostCode is kept as a string, so leading zeros survive: 0800 stays 0800, whereas a numeric
    ''' type would turn it into 800.
    ''' </summary>
    Property PostCode() As String
        Get
            Return _postalCode
        End Get
        Set(ByVal Value As String)
            _postalCode = Value
        End Set
    End Property

End Class
