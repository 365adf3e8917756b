Imports DevExpress.Xpo

Namespace Data
Public Class Permissions
    Inherits DevExpress.Xpo.XPLiteObject
    ''' <summary>
    ''' Key(False) means XPO does not generate this integer, and AfterConstruction assigns it
    ''' instead.
    ''' </summary>
    <Persistent(), Key(False)> _
    Private PermissionID As Integer
    <PersistentAlias("PermissionID")> _
    Public ReadOnly Property ID() As Integer
        Get
            Return PermissionID
        End Get
    End Property
    Private _description As String
    <Size(200)> _
    Public Property Description() As String
        Get
            Return _description
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Description", _description, value)
        End Set
    End Property
    ''' <summary>
    ''' Aggregated means deleting a permission also deletes its UserPermissions rows.
    ''' </summary>
    <Aggregated, DevExpress.Xpo.Association("Permissions-UserPermissions", GetType(UserPermissions)), Delayed> _
    Public ReadOnly Property UserPermissions() As XPCollection(Of UserPermissions)
        Get
            Return GetCollection(Of UserPermissions)("UserPermissions")
        End Get
    End Property
    Public Sub New()

    End Sub
    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Numbers a new permission as the highest stored or unsaved PermissionID plus one, so 1004 gives 1005. An
    ''' empty table starts at 1000. The stored lookup runs in its own session on the default data layer.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        Using session As New DevExpress.Xpo.Session(DevExpress.Xpo.XpoDefault.DataLayer)
            Dim sortProperty As New DevExpress.Xpo.SortProperty("PermissionID", DevExpress.Xpo.DB.SortingDirection.Descending)
            Dim max As New DevExpress.Xpo.XPCollection(Of Permissions)(session, Nothing, sortProperty)
            ' Only the first row of the descending sort is needed.
            max.TopReturnedObjects = 1
            If (max.Count > 0) Then
                PermissionID = max(0).PermissionID + 1
            Else
                PermissionID = 1000
            End If

        End Using
        ' Permissions created in this object's session but not yet saved also hold numbers.
        For Each pending As Object In Me.Session.GetObjectsToSave()
            Dim other As Permissions = TryCast(pending, Permissions)
            If other IsNot Nothing AndAlso other IsNot Me AndAlso other.PermissionID >= PermissionID Then
                PermissionID = other.PermissionID + 1
            End If
        Next
    End Sub
End Class
End Namespace
