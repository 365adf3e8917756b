' Stores reusable text snippets, each with a short description and unbounded text, through XPO.
' The parameterless constructor binds to the default session, while the other takes an explicit
' session. The shared FieldsClass exposes criteria operands for all three persisted properties, so
' filters such as one on SnippetDescription can be built without literal property names.
Namespace Data
Public Class Snippets
    Inherits DevExpress.Xpo.XPLiteObject


    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub
    Public Sub New()
        MyBase.New(DevExpress.Xpo.Session.DefaultSession)
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
    End Sub

    Private fSnippetGUID As Guid
    ''' <summary>
    ''' Key(True) has XPO generate the GUID on save; the public setter also allows a caller to
    ''' assign one.
    ''' </summary>
    <DevExpress.Xpo.Key(True)> _
    Public Property SnippetGUID() As Guid
        Get
            Return fSnippetGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue("SnippetGUID", fSnippetGUID, value)
        End Set
    End Property

    Private fSnippetDescription As String
    Public Property SnippetDescription() As String
        Get
            Return fSnippetDescription
        End Get
        Set(ByVal value As String)
            SetPropertyValue("SnippetDescription", fSnippetDescription, value)
        End Set
    End Property

    Private fSnippetText As String
    ''' <summary>
    ''' Size(-1) maps the text to an unlimited-length column, so long snippets are not cut at XPO's
    ''' default string size.
    ''' </summary>
    <DevExpress.Xpo.Size(-1)> _
    Public Property SnippetText() As String
        Get
            Return fSnippetText
        End Get
        Set(ByVal value As String)
            SetPropertyValue("SnippetText", fSnippetText, value)
        End Set
    End Property


    Public Shared ReadOnly Property Fields() As FieldsClass
        Get
            ' Lazily creates one shared FieldsClass and returns it on every later call.
            If Object.ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property
    Private Shared _Fields As FieldsClass
    Public Class FieldsClass
        Inherits DevExpress.Xpo.PersistentBase.FieldsClass

        Public Sub New()
        End Sub

        ''' <summary>
        ''' propertyName becomes the prefix GetNestedName adds, so New
        ''' FieldsClass("Parent").SnippetText names "Parent.SnippetText".
        ''' </summary>
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub
        Public ReadOnly Property SnippetGUID() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("SnippetGUID"))
            End Get
        End Property

        Public ReadOnly Property SnippetDescription() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("SnippetDescription"))
            End Get
        End Property

        Public ReadOnly Property SnippetText() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("SnippetText"))
            End Get
        End Property
    End Class

End Class
End Namespace
