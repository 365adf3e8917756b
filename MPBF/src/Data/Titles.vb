' Maps a title with a one-character gender code, keyed by a GUID the object assigns itself. The
' key sits in a private field mapped to the TitleGUID column and is exposed read-only, so callers
' cannot change it.
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports System.Data.SqlClient
Imports System.Web

Namespace Data
Public Class Titles
    Inherits XPLiteObject

#Region "Schema Definition"
    ''' <summary>
    ''' Key without AutoGenerate means XPO won't create the value; AfterConstruction does.
    ''' </summary>
    <Persistent("TitleGUID"), Key>
    Dim fTitleGUID As Guid
    ''' <summary>
    ''' PersistentAlias lets criteria and sorting use TitleGUID by resolving it to the field.
    ''' </summary>
    <PersistentAlias("fTitleGUID")>
    Public ReadOnly Property TitleGUID() As Guid
        Get
            Return fTitleGUID
        End Get
    End Property

    Dim fTitle As String
    <Size(50)>
    Public Property Title() As String
        Get
            Return fTitle
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Title", fTitle, value)
        End Set
    End Property

    Dim _titleGender As String
    <Size(1)>
    Public Property TitleGender() As String
        Get
            Return _titleGender
        End Get
        Set(ByVal value As String)
            SetPropertyValue("TitleGender", _titleGender, value)
        End Set
    End Property

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Written straight to the field, bypassing SetPropertyValue; a new object is inserted
        ' whole, so the key is saved anyway.
        Me.fTitleGUID = Guid.NewGuid
    End Sub
#End Region

End Class
End Namespace
