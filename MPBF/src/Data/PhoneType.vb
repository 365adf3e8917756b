' Maps a phone type lookup row for XPO: a GUID key created when the object is constructed, a label
' of up to 20 characters stored in column PhoneType, and a flag marking mobile types. Phone rows
' point at a type through the "PhoneType-Phone" association.
Imports DevExpress.Xpo

Namespace Data
Public Class PhoneType
    Inherits DevExpress.Xpo.XPLiteObject


    Private fPhoneTypeGUID As Guid

    <Persistent("PhoneTypeGUID"), Key(True)> _
    Public Property PhoneTypeGUID() As Guid
        Get
            Return fPhoneTypeGUID
        End Get
        Set(value As Guid)
            SetPropertyValue(Of Guid)("PhoneTypeGUID", fPhoneTypeGUID, value)
        End Set
    End Property


    Private fPhoneType_ As String

    ''' <summary>
    ''' The property is named PhoneType_, but the column is PhoneType. SetPropertyValue and criteria
    ''' must use the property name with the underscore.
    ''' </summary>
    <Size(20), Persistent("PhoneType")> _
    Public Property PhoneType_() As String
        Get
            Return fPhoneType_
        End Get
        Set(value As String)
            SetPropertyValue(Of String)("PhoneType_", fPhoneType_, value)
        End Set
    End Property


    ''' <summary>
    ''' Declares the one-to-many side of "PhoneType-Phone". The many side is Phone.PhoneType, which
    ''' is stored in Phone's PhoneTypeGUID column.
    ''' </summary>
    <Association("PhoneType-Phone", GetType(Phone)), Delayed()> _
    Public ReadOnly Property Phone() As XPCollection(Of Phone)
        Get
            Return Nothing
        End Get
    End Property


    Private fIsMobilePhoneType As Boolean
    Public Property IsMobilePhoneType() As Boolean
        Get
            Return fIsMobilePhoneType
        End Get
        Set(value As Boolean)
            SetPropertyValue(Of Boolean)("IsMobilePhoneType", fIsMobilePhoneType, value)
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
        ' Writes the field directly, so a new type has its key before it is saved and no change
        ' notification is raised.
        fPhoneTypeGUID = Guid.NewGuid()
    End Sub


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

        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub


        ''' <summary>
        ''' Despite the f prefix, this helper builds the property path "PhoneTypeGUID".
        ''' </summary>
        Public ReadOnly Property fPhoneTypeGUID() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("PhoneTypeGUID"))
            End Get
        End Property

    End Class

    Private Shared _fields As FieldsClass
End Class
End Namespace
