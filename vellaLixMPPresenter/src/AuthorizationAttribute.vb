' Marks a field, at most once per field, with an operation name, a property name and a property
' value. The constructor stores the three values and read-only properties return them unchanged.
Option Strict On

Imports System.Resources

<AttributeUsage(AttributeTargets.Field, AllowMultiple:=False)> _
Public Class AuthorizationAttribute
    Inherits Attribute

#Region "Private members"
    Private _operationName As String = Nothing
    Private _propertyName As String = Nothing
    ''' <summary>
    ''' Typed as Object so that any constant allowed in an attribute argument can be supplied.
    ''' </summary>
    Private _propertyValue As Object = Nothing
#End Region

#Region "Constructor"
    Public Sub New(ByVal operationName As String, ByVal propertyName As String, ByVal propertyValue As Object)
        _operationName = operationName
        _propertyName = propertyName
        _propertyValue = propertyValue
    End Sub
#End Region

#Region "Public Properties"
    Public ReadOnly Property OperationName() As String
        Get
            Return _operationName
        End Get
    End Property
    Public ReadOnly Property PropertyName() As String
        Get
            Return _propertyName
        End Get
    End Property
    Public ReadOnly Property PropertyValue() As Object
        Get
            Return _propertyValue
        End Get
    End Property
#End Region


End Class
