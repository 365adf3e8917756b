' Stores a lookup row that holds a short code and a longer description, keyed by an XPO-generated
' Guid. Property setters go through SetPropertyValue so the session sees each change. Fields gives
' typed criteria operands for the code and the key.
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering


Namespace Data
Public Class GSTCode
    Inherits XPLiteObject

    Private fGSTCode_ As String
    ''' <summary>
    ''' The property name carries a trailing underscore while Persistent maps it to the column
    ''' GSTCode, so criteria must use the property name GSTCode_, as FieldsClass does.
    ''' </summary>
    <Persistent("GSTCode"), Size(50)> _
        Public Property GSTCode_() As String
        Get
            Return fGSTCode_
        End Get
        Set(ByVal value As String)
            SetPropertyValue("GSTCode_", fGSTCode_, value)
        End Set
    End Property

    Private fGSTCodeGUID As Guid
    ''' <summary>
    ''' Key(True) makes XPO generate a new Guid for each new object, so callers need not assign it.
    ''' </summary>
    <Key(True)>
    Public Property GSTCodeGUID() As Guid
        Get
            Return fGSTCodeGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue("GSTCodeGUID", fGSTCodeGUID, value)
        End Set
    End Property

    Private _gSTCodeDescription As String
    <Size(100)> _
         Public Property GSTCodeDescription() As String
        Get
            Return _gSTCodeDescription
        End Get
        Set(ByVal value As String)
            SetPropertyValue("GSTCodeDescription", _gSTCodeDescription, value)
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
    ''' Built on first access and then reused; each of its properties returns a fresh
    ''' OperandProperty naming the matching property.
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

        Public ReadOnly Property GSTCode_() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("GSTCode_"))
            End Get
        End Property

        Public ReadOnly Property GSTCodeGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("GSTCodeGUID"))
            End Get
        End Property

    End Class

End Class
End Namespace
