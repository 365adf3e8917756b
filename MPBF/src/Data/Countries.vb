Imports System.ComponentModel
Imports DevExpress.Xpo


Namespace Data

    Public Partial Class Countries
        Inherits DevExpress.Xpo.XPLiteObject

        ''' <summary>
        ''' Key(True) has XPO assign this identity on save, so a new Countries object reports zero
        ''' here until then.
        ''' </summary>
        Private fCountryID As Int32
        <Key(True)> _
        Public Property CountryID As Int32
            Get
                Return fCountryID
            End Get
            Set(ByVal Value As Int32)
                SetPropertyValue(Of Int32)("CountryID", fCountryID, Value)
            End Set
        End Property

        Private fCountry As String
        ''' <summary>
        ''' The name column holds at most 20 characters.
        ''' </summary>
        <Size(20)> _
        Public Property Country As String
            Get
                Return fCountry
            End Get
            Set(ByVal Value As String)
                SetPropertyValue(Of String)("Country", fCountry, Value)
            End Set
        End Property

        ''' <summary>
        ''' Stored as an integer, so any leading zeros in a code are not kept.
        ''' </summary>
        Private fCountryCode As Int32
        Public Property CountryCode As Int32
            Get
                Return fCountryCode
            End Get
            Set(ByVal Value As Int32)
                SetPropertyValue(Of Int32)("CountryCode", fCountryCode, Value)
            End Set
        End Property

        Public Sub New(ByVal session As Session)
            MyBase.New(session)
        End Sub

        Public Sub New()
            ' Without a session argument the object is bound to Session.DefaultSession.
            MyBase.New(Session.DefaultSession)
        End Sub

        Public Overrides Sub AfterConstruction()
            MyBase.AfterConstruction()

        End Sub

        Shared _Fields As FieldsClass
        Public Shadows Shared ReadOnly Property Fields As FieldsClass
            Get
                ' The root instance is built on first access, has no prefix and is reused after
                ' that.
                If (_Fields Is Nothing) Then
                    _Fields = New FieldsClass
                End If
                Return _Fields
            End Get

        End Property

        Public Partial Class FieldsClass
            Inherits PersistentBase.FieldsClass

            Public Sub New()
            End Sub

            ''' <summary>
            ''' The name given here becomes the prefix that GetNestedName puts in front of each
            ''' operand path; for example, passing "Country" makes CountryCode resolve to
            ''' "Country.CountryCode".
            ''' </summary>
            Public Sub New(ByVal propertyName As String)
                MyBase.New(propertyName)
            End Sub

            Public ReadOnly Property CountryID As DevExpress.Data.Filtering.OperandProperty
                Get
                    Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("CountryID"))
                End Get
            End Property

            Public ReadOnly Property Country As DevExpress.Data.Filtering.OperandProperty
                Get
                    Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("Country"))
                End Get
            End Property

            Public ReadOnly Property CountryCode As DevExpress.Data.Filtering.OperandProperty
                Get
                    Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("CountryCode"))
                End Get
            End Property

        End Class

    End Class

End Namespace
