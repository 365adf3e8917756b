' Links a user to a permission with a Permitted flag, under an integer key that AfterConstruction
' computes instead of the database. The key becomes one more than the highest UserPermissionID
' already stored or held by unsaved objects in the same session, and is exposed read-only as ID.
Imports DevExpress.Xpo
Imports System
Imports System.Web
Imports System.Web.Security
Imports System.Xml.XPath
Imports DevExpress.Xpo.DB
Imports DevExpress.Data.Filtering
Imports System.Linq

Namespace Data
Public Class UserPermissions
    Inherits XPLiteObject

#Region "Schema Definition"
    <Persistent, Key(False)>
    Dim UserPermissionID As Int32
    <PersistentAlias("UserPermissionID")>
    Public ReadOnly Property ID As Int32
        Get
            Return UserPermissionID
        End Get
    End Property

    Dim fPermissions As Permissions
    ''' <summary>
    ''' Persistent("PermissionID") stores this reference in a column named PermissionID rather than
    ''' one named after the property.
    ''' </summary>
    <Association("Permissions-UserPermissions"), Persistent("PermissionID")>
    Public Property Permissions() As Permissions
        Get
            Return fPermissions
        End Get
        Set(ByVal value As Permissions)
            SetPropertyValue("Permissions", fPermissions, value)
        End Set
    End Property

    ''' <summary>
    ''' A public persistent field, stored in the UserID column, serves as this association's
    ''' reference end.
    ''' </summary>
    <Persistent("UserID"), Association("Users-UserPermissions")>
    Public Users As Users

    Dim _permitted As Boolean
    Public Property Permitted() As Boolean
        Get
            Return _permitted
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Permitted", _permitted, value)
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
        ' Uses its own Session on XpoDefault.DataLayer instead of this object's session, so the
        ' lookup sees only rows already stored in the database.
        Using uow As New Session(XpoDefault.DataLayer)
        Dim sortTitleID As New SortProperty("UserPermissionID", SortingDirection.Descending)

        ' Sorting descending with TopReturnedObjects = 1 fetches only the row with the highest
        ' key; for example, with 41 stored, the new key becomes 42.
        Dim userPermissionList As New XPCollection(Of UserPermissions)(uow, Nothing, New SortProperty() {sortTitleID})
        userPermissionList.TopReturnedObjects = 1
        If userPermissionList.Count > 0 Then
            UserPermissionID = userPermissionList(0).UserPermissionID + 1
        Else
            UserPermissionID = 1
        End If
        End Using
        ' Rows created in this object's session but not yet saved also hold numbers.
        For Each pending As Object In Me.Session.GetObjectsToSave()
            Dim other As UserPermissions = TryCast(pending, UserPermissions)
            ' Keys only ever increase here, so whatever order pending objects come in, the result
            ' ends above each one; a pending 42 turns 42 into 43.
            If other IsNot Nothing AndAlso other IsNot Me AndAlso other.UserPermissionID >= UserPermissionID Then
                UserPermissionID = other.UserPermissionID + 1
            End If
        Next
    End Sub

#End Region

End Class
End Namespace
