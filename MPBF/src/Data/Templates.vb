Imports DevExpress.Xpo
Imports System
Imports System.Web.Security
Imports System.Xml.XPath
Imports DevExpress.Xpo.DB
Imports DevExpress.Data.Filtering
Imports System.Web

Namespace Data
Public Class Templates
    Inherits XPLiteObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Sub New()
        ' Binds the object to Session.DefaultSession, not to any session the caller holds.
        MyBase.New(Session.DefaultSession)
    End Sub

    'Fields...
    Private fTemplateID As Integer
    ''' <summary>
    ''' Key(True) lets XPO generate the integer key when the row is first saved.
    ''' </summary>
    <Key(True)>
    Public Property TemplateID() As Integer
        Get
            Return fTemplateID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("TemplateID", fTemplateID, value)
        End Set
    End Property

    Private fTemplateName As String
    ''' <summary>
    ''' With no Size attribute, XPO's default string length of 100 characters applies, far shorter
    ''' than TemplateText.
    ''' </summary>
    Public Property TemplateName() As String
        Get
            Return fTemplateName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("TemplateName", fTemplateName, value)
        End Set
    End Property

    Private fMessageSubjectLine As String
    <Size(200)>
    Public Property MessageSubjectLine() As String
        Get
            Return fMessageSubjectLine
        End Get
        Set(ByVal value As String)
            SetPropertyValue("MessageSubjectLine", fMessageSubjectLine, value)
        End Set
    End Property

    Private fContactTypeID As Integer
    ''' <summary>
    ''' A plain Integer rather than an association, so no related object is loaded and nothing
    ''' checks the value.
    ''' </summary>
    Public Property ContactTypeID() As Integer
        Get
            Return fContactTypeID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("ContactTypeID", fContactTypeID, value)
        End Set
    End Property

    Private fTemplateText As String
    <Size(-1)>
    Public Property TemplateText() As String
        Get
            Return fTemplateText
        End Get
        Set(ByVal value As String)
            SetPropertyValue("TemplateText", fTemplateText, value)
        End Set
    End Property

    Private fDefaultTemplate As Boolean
    ''' <summary>
    ''' Stored per row; this class does not limit how many templates carry the flag.
    ''' </summary>
    Public Property DefaultTemplate() As Boolean
        Get
            Return fDefaultTemplate
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("DefaultTemplate", fDefaultTemplate, value)
        End Set
    End Property

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
    End Sub

End Class
End Namespace
