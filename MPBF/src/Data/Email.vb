' Persists an email address that belongs to a client, with a flag marking the primary address; new
' objects start with that flag cleared. The key is a private GUID member exposed read-only as ID.
' The Client reference joins each address to its owner through the Client-Emails association.
' FieldsClass names the properties as constants and links to Client.FieldsClass, so criteria can
' follow the reference into client members.
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports System.ComponentModel

Namespace Data
Public Class Email
    Inherits XPLiteObject

    Private fEmailAddress As String
    ''' <summary>
    ''' The column is created with a length of 50 characters.
    ''' </summary>
    <Size(50)> _
    Public Property EmailAddress() As String
        Get
            Return fEmailAddress
        End Get
        Set(ByVal value As String)
            SetPropertyValue("EmailAddress", fEmailAddress, value)

        End Set
    End Property

    Private fPrimaryEmail As Boolean
    Public Property PrimaryEmail() As Boolean
        Get
            Return fPrimaryEmail
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("PrimaryEmail", fPrimaryEmail, value)

        End Set
    End Property

    <Key(True), Persistent()> _
    Private EmailGUID As Guid
    ''' <summary>
    ''' PersistentAlias makes criteria on ID evaluate against EmailGUID, so ID can be filtered and
    ''' sorted although it has no column of its own.
    ''' </summary>
    <PersistentAlias("EmailGUID")> _
    Public ReadOnly Property ID() As Guid
        Get
            Return EmailGUID
        End Get
    End Property

    Private m_client As Client
    ''' <summary>
    ''' The association name must match the one used on the other end of the relationship. The
    ''' owner's key is stored in the column ClientGUID.
    ''' </summary>
    <Association("Client-Emails"), Persistent("ClientGUID")> _
    Public Property Client() As Client
        Get
            Return m_client
        End Get
        Set(ByVal value As Client)
            SetPropertyValue("Client", m_client, value)
        End Set
    End Property

    Public Sub New(ByVal session As Session)
        MyBase.New(session)

    End Sub
    Public Sub New()
        MyBase.New(Session.DefaultSession)
    End Sub
    ''' <summary>
    ''' Runs only for newly created addresses, so loaded rows keep their stored PrimaryEmail value.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        Me.PrimaryEmail = False
    End Sub


    Private Shared _Fields As FieldsClass
    Public Shared ReadOnly Property Fields() As FieldsClass
        Get
            If Object.ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property
    Public Class FieldsClass
        Inherits DevExpress.Xpo.PersistentBase.FieldsClass
        ''' <summary>
        ''' These constants feed the operand properties below and can also be used wherever a
        ''' criteria string needs the member name.
        ''' </summary>
        Public Const EmailAddressFieldName As String = "EmailAddress"
        Public Const PrimaryEmailFieldName As String = "PrimaryEmail"
        Public Const EmailGUIDFieldName As String = "EmailGUID"
        Public Const IDFieldName As String = "ID"

        Public Sub New()
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public ReadOnly Property EmailAddress() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(EmailAddressFieldName))
            End Get
        End Property
        Public ReadOnly Property PrimaryEmail() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(PrimaryEmailFieldName))
            End Get
        End Property
        Public ReadOnly Property EmailGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(EmailGUIDFieldName))
            End Get
        End Property
        Public ReadOnly Property ID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(IDFieldName))
            End Get
        End Property

        ''' <summary>
        ''' Passes the nested name "Client" as the prefix, so operands from the returned object
        ''' produce paths such as "Client.SomeMember". Under a further prefix "X", the path becomes
        ''' "X.Client.SomeMember".
        ''' </summary>
        Public ReadOnly Property Client() As Client.FieldsClass
            Get
                Return New Client.FieldsClass(GetNestedName("Client"))
            End Get
        End Property
    End Class

End Class
End Namespace
