' Maps a payment type lookup row for XPO: a name of up to 50 characters and a GUID key. A shared
' Fields helper builds OperandProperty paths so criteria can refer to either column by property
' name.
Imports DevExpress.Xpo

Namespace Data

Public Class PaymentTypes
    Inherits DevExpress.Xpo.XPLiteObject


    Private fPaymentType As String
    <Size(50)> _
    Public Property PaymentType() As String
        Get
            Return fPaymentType
        End Get
        Set(value As String)
            SetPropertyValue(Of String)("PaymentType", fPaymentType, value)
        End Set
    End Property

    Private fPaymentTypeGUID As Guid
    ''' <summary>
    ''' Key(True) marks PaymentTypeGUID as the primary key and has XPO generate the GUID for new
    ''' objects. A caller may still set it through the public setter.
    ''' </summary>
    <Key(True)> _
    Public Property PaymentTypeGUID() As Guid
        Get
            Return fPaymentTypeGUID
        End Get
        Set(value As Guid)
            SetPropertyValue(Of Guid)("PaymentTypeGUID", fPaymentTypeGUID, value)
        End Set
    End Property

    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub

    Public Sub New()
        ' Without an explicit session, the object is created in Session.DefaultSession.
        MyBase.New(DevExpress.Xpo.Session.DefaultSession)
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()

    End Sub


    ''' <summary>
    ''' Lazily creates the FieldsClass on first use and hands back that one instance on every later
    ''' call.
    ''' </summary>
    Public Shared ReadOnly Property Fields() As FieldsClass
        Get
            If _Fields Is Nothing Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property

    Public Class FieldsClass
        Inherits DevExpress.Xpo.PersistentBase.FieldsClass

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The given property name becomes a prefix, so nested under "Payment" the PaymentType
        ''' helper yields "Payment.PaymentType".
        ''' </summary>
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub


        Public ReadOnly Property PaymentType() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("PaymentType"))
            End Get
        End Property

        Public ReadOnly Property PaymentTypeGUID() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("PaymentTypeGUID"))
            End Get
        End Property

    End Class

    Private Shared _Fields As FieldsClass
End Class
End Namespace
