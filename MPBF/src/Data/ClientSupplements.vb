' Stores one supplement assigned to a client, with a free-text quantity, as a DevExpress XPO
' persistent object that sits on two associations, to Client and to Supplements. A shared Fields
' instance gives typed criteria operands for its members. These operands join into dotted paths,
' so queries can reach this object's members and, through Client, the client's members.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

Namespace Data
    Public Class ClientSupplements
        Inherits XPLiteObject
        Private fSupplements As Supplements
        Private fSupplementQty As String
        <Key(True), Persistent("ClientSupplementGUID")> Private fClientSupplementGUID As Guid


        ''' <summary>
        ''' Client is a public field, not a property, so assigning it skips SetPropertyValue and
        ''' raises no change notification. It is stored as the client's key in column ClientGUID.
        ''' </summary>
        <Persistent("ClientGUID"), Association("Client-ClientSupplements")> _
      Public Client As Client

        <Persistent("SupplementGUID"), Association("Supplements-ClientSupplements")> _
        Public Property Supplements() As Supplements
            Get
                Return fSupplements
            End Get
            Set(value As Supplements)
                SetPropertyValue("Supplements", fSupplements, value)
            End Set
        End Property

        ''' <summary>
        ''' The quantity is free text of up to 400 characters, so criteria can't sum it or compare
        ''' it as a number.
        ''' </summary>
        <Size(400)>
        Public Property SupplementQty() As String
            Get
                Return fSupplementQty
            End Get
            Set(value As String)
                SetPropertyValue("SupplementQty", fSupplementQty, value)
            End Set
        End Property
        Public ReadOnly Property ClientSupplementGUID() As Guid
            Get
                Return fClientSupplementGUID
            End Get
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
        ''' Fields creates this on its first read, and every later read gets the same instance back.
        ''' </summary>
        Shared _fields As FieldsClass
        Public Shared ReadOnly Property Fields() As FieldsClass
            Get
                If _fields Is Nothing Then
                    _fields = New FieldsClass()
                End If
                Return _fields
            End Get
        End Property
        ''' <summary>
        ''' GetNestedName prefixes the name passed to the constructor. The parameterless instance
        ''' therefore yields "SupplementQty", while one built with "Owner" yields
        ''' "Owner.SupplementQty".
        ''' </summary>
        Public Class FieldsClass
            Inherits PersistentBase.FieldsClass
            Public Sub New()
                MyBase.New()
            End Sub
            Public Sub New(ByVal propertyName As String)
                MyBase.New(propertyName)
            End Sub

            ''' <summary>
            ''' This property and SupplementGUID both point at the Supplements reference property,
            ''' not at a separate key field.
            ''' </summary>
            Public ReadOnly Property fSupplementGUID() As OperandProperty
                Get
                    Return New OperandProperty(GetNestedName("Supplements"))
                End Get
            End Property

            Public ReadOnly Property SupplementGUID() As OperandProperty
                Get
                    Return New OperandProperty(GetNestedName("Supplements"))
                End Get
            End Property
            Public ReadOnly Property fSupplementQty() As OperandProperty
                Get
                    Return New OperandProperty(GetNestedName("SupplementQty"))
                End Get
            End Property
            Public ReadOnly Property SupplementQty() As OperandProperty
                Get
                    Return New OperandProperty(GetNestedName("SupplementQty"))
                End Get
            End Property
            Public ReadOnly Property fClientSupplementGUID() As OperandProperty
                Get
                    Return New OperandProperty(GetNestedName("fClientSupplementGUID"))
                End Get
            End Property
            Public ReadOnly Property ClientSupplementGUID() As OperandProperty
                Get
                    Return New OperandProperty(GetNestedName("ClientSupplementGUID"))
                End Get
            End Property
            ''' <summary>
            ''' Passes "Client" as the prefix to the client's own field set, so paths built from it
            ''' start at this object's Client reference.
            ''' </summary>
            Public ReadOnly Property Client() As Client.FieldsClass
                Get
                    Return New Client.FieldsClass(GetNestedName("Client"))
                End Get
            End Property
        End Class

    End Class
End Namespace
