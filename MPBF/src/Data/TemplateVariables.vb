' Persists rows pairing a TemplateVariable string with a DatabaseField string, each limited to 50
' characters, under an integer key the database generates. Either constructor creates an instance;
' the parameterless one binds it to Session.DefaultSession. AfterConstruction adds nothing to the
' base behaviour, and FieldsClass offers the three properties as criteria operands.
Imports System.Data.SqlClient
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo.Metadata
Imports DevExpress.Xpo.DB
Imports System
Imports System.Web.Security
Imports System.ComponentModel
Imports System.Web
Imports System.Web.UI
Imports vellaLix.Data
Imports DevExpress.Xpo.Helpers

Namespace Data
Public Class TemplateVariables
    Inherits XPLiteObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Binds the object to the process-wide Session.DefaultSession, so it is saved through that
    ''' session and not through any unit of work the caller may be using.
    ''' </summary>
    Public Sub New()
        MyBase.New(Session.DefaultSession)
    End Sub
    Private fTemplateVariableID As Integer
    ''' <summary>
    ''' Key(True) makes XPO generate the key, so its final value is known only after the object has
    ''' been saved.
    ''' </summary>
    <Key(True)> _
    Public Property TemplateVariableID() As Integer
        Get
            Return fTemplateVariableID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("TemplateVariableID", fTemplateVariableID, value)
        End Set
    End Property

    Private fTemplateVariable As String
    ''' <summary>
    ''' TemplateVariable and DatabaseField are each capped at 50 characters by their Size
    ''' attributes.
    ''' </summary>
    <Size(50)> _
    Public Property TemplateVariable() As String
        Get
            Return fTemplateVariable
        End Get
        Set(ByVal value As String)
            SetPropertyValue("TemplateVariable", fTemplateVariable, value)
        End Set
    End Property

    Private fDatabaseField As String
    <Size(50)> _
    Public Property DatabaseField() As String
        Get
            Return fDatabaseField
        End Get
        Set(ByVal value As String)
            SetPropertyValue("DatabaseField", fDatabaseField, value)
        End Set
    End Property

    ''' <summary>
    ''' Calls only the base method, so new rows start with both strings set to Nothing.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()

    End Sub

    Public Shared ReadOnly Property Fields() As FieldsClass
        Get
            If ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property
    Private Shared _Fields As FieldsClass
    ''' <summary>
    ''' Same lazy, shared field-class pattern as Task.Fields, with one operand per persistent
    ''' property.
    ''' </summary>
    Public Class FieldsClass
        Inherits PersistentBase.FieldsClass

        Public Sub New()
            MyBase.New
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub
        Public ReadOnly Property TemplateVariableID() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("TemplateVariableID"))
            End Get
        End Property
        Public ReadOnly Property TemplateVariable() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("TemplateVariable"))
            End Get
        End Property
        Public ReadOnly Property DatabaseField() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("DatabaseField"))
            End Get
        End Property
    End Class
End Class
End Namespace
