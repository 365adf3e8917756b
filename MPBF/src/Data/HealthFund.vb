' Stores a named lookup row, with a name of up to 50 characters keyed by an XPO-generated Guid,
' and exposes typed criteria operands for both columns through Fields.
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering


Namespace Data
Public Class HealthFund
    Inherits XPLiteObject

    Private fHealthFund_ As String
    ''' <summary>
    ''' Persistent maps the HealthFund_ property to the HealthFund column, so criteria use the
    ''' underscored property name while the database sees the column name.
    ''' </summary>
    <Size(50), Persistent("HealthFund")> _
        Public Property HealthFund_() As String
        Get
            Return fHealthFund_
        End Get
        Set(ByVal value As String)
            SetPropertyValue("HealthFund_", fHealthFund_, value)
        End Set
    End Property

    Private fHealthFundGUID As Guid
    ''' <summary>
    ''' Key(True) makes XPO generate the Guid, so new rows need no key from the caller.
    ''' </summary>
    <Key(True)>
    Public Property HealthFundGUID() As Guid
        Get
            Return fHealthFundGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue("HealthFundGUID", fHealthFundGUID, value)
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
    ''' Built on first access and then shared; its members name HealthFund_ and HealthFundGUID,
    ''' which are property names rather than column names.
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

        Public ReadOnly Property HealthFund_() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("HealthFund_"))
            End Get
        End Property

        Public ReadOnly Property HealthFundGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("HealthFundGUID"))
            End Get
        End Property

    End Class

End Class
End Namespace
