' Persists ethnicity lookup entries, each a name of up to 50 characters keyed by a generated GUID.
' The shared Fields object supplies criteria operands for both members.
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports System.ComponentModel

Namespace Data
Public Class Ethnicity
    Inherits XPLiteObject

    Private fEthnicity_ As String
    ''' <summary>
    ''' Persistent("Ethnicity") stores the Ethnicity_ property in a column named Ethnicity. Criteria
    ''' and SetPropertyValue still use the property name Ethnicity_, not the column name.
    ''' </summary>
    <DevExpress.Xpo.Size(50), Persistent("Ethnicity")>
    Public Property Ethnicity_() As String
        Get
            Return fEthnicity_
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Ethnicity_", fEthnicity_, value)

        End Set
    End Property

    Private fEthnicityGUID As Guid
    ''' <summary>
    ''' Key(True) on a Guid makes XPO generate a new Guid for each new object before it is saved.
    ''' </summary>
    <Key(True)>
    Public Property EthnicityGUID() As Guid
        Get
            Return fEthnicityGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue("EthnicityGUID", fEthnicityGUID, value)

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


    Private Shared _Fields As FieldsClass
    ''' <summary>
    ''' Lazily creates one shared root FieldsClass with no prefix.
    ''' </summary>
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
        Public Sub New()
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public ReadOnly Property Ethnicity_() As OperandProperty
            Get
                ' Uses the property name Ethnicity_, because XPO criteria refer to members, not to
                ' column names.
                Return New OperandProperty(GetNestedName("Ethnicity_"))
            End Get
        End Property
        Public ReadOnly Property EthnicityGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("EthnicityGUID"))
            End Get
        End Property

    End Class

End Class
End Namespace
