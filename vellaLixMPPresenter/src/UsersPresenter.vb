''' <summary>
''' Connects an IUsers view to the stored users, permissions and lookup lists. Init must run first.
''' It opens a unit of work for the user collection, hands that collection to the view and fills the
''' view's dropdowns. Filling the dropdowns also opens a second unit of work that holds the
''' permissions list. Edits to users and to permission rows therefore live in separate sessions, and
''' Save commits both, users first.
''' </summary>
<Serializable()> Public Class UsersPresenter

    Private _sMSTemplates As MPBF.TemplatesDataSet
    Private _eMailTemplates As MPBF.TemplatesDataSet


    Private _view As IUsers
    Private _model As DevExpress.Xpo.XPCollection(Of Data.Users)
    Private _uowModel As DevExpress.Xpo.UnitOfWork
    ''' <summary>
    ''' Created by PermissionsList during Init; CopyPermissions writes through it and Save commits
    ''' it.
    ''' </summary>
    Private _uowPermissionsList As DevExpress.Xpo.UnitOfWork
    Private _titles As MPBF.TitlesDataSet
    Private _accesslevels As MPBF.AccessLevelsDataSet

    Public Sub New(ByVal view As IUsers)
        _view = view
    End Sub

    Private Sub LoadDropdowns()
        _view.AccessList = AccessList()
        _view.TitleList = TitleList()
        _view.SMSTemplateList = SMSTemplateList()
        _view.EmailTemplateList = EmailTemplateList()
        _view.PermissionsList = PermissionsList()
    End Sub

    ''' <summary>
    ''' Calling Init again replaces both units of work, so unsaved changes held in the old ones are
    ''' no longer committed by Save.
    ''' </summary>
    Public Sub Init()
        _uowModel = New DevExpress.Xpo.UnitOfWork(DevExpress.Xpo.XpoDefault.DataLayer)
        _model = New DevExpress.Xpo.XPCollection(Of Data.Users)(CType(_uowModel, DevExpress.Xpo.Session))
        _view.UserList = _model
        LoadDropdowns()
    End Sub

    Public Sub SelectUser(ByVal UserID As Integer)
        _view.User = _model.Lookup(UserID)
    End Sub

    ''' <summary>
    ''' Scans only the loaded collection and returns the largest UserID plus one: IDs 3, 7 and 5
    ''' give 8, and an empty collection gives 1.
    ''' </summary>
    Public Function GetNextUserID() As Integer
        Dim nextID As Integer = 0
        Dim userData As Data.Users

        For Each userData In _model
            If userData.UserID > nextID Then
                nextID = userData.UserID
            End If
        Next

        Return nextID + 1
    End Function

    Public ReadOnly Property Model() As DevExpress.Xpo.XPCollection(Of Data.Users)
        Get
            Return _model
        End Get
    End Property

    Public Sub Save()

        Try
            ' If the users commit throws, the permissions commit is skipped and the exception is
            ' rethrown unchanged.
            _uowModel.CommitChanges()
            _uowPermissionsList.CommitChanges()
        Catch ex As Exception
            Throw

        End Try

    End Sub

    ''' <summary>
    ''' Gives every other user the selected user's permission rows. Each new row is committed at once,
    ''' because a new row takes the next UserPermissionID from the stored rows.
    ''' </summary>
    Public Sub CopyPermissions()
        ' Source rows are those whose Users reference has the selected user's ID, read in the
        ' permissions session.
        Dim source As New DevExpress.Xpo.XPCollection(Of Data.UserPermissions)(CType(_uowPermissionsList, DevExpress.Xpo.Session), DevExpress.Data.Filtering.CriteriaOperator.Parse("Users = ?", _view.User.UserID))
        For Each userData As Data.Users In _model
            If userData.UserID = _view.User.UserID Then Continue For
            ' The target user is fetched in the permissions session so the new row's Users
            ' reference belongs to the same session as the row itself.
            Dim target As Data.Users = _uowPermissionsList.GetObjectByKey(Of Data.Users)(userData.UserID)
            For Each permission As Data.UserPermissions In source
                ' An existing row for the same user and permission is updated rather than a second
                ' one being added, so repeating the copy creates no duplicates.
                Dim copy As Data.UserPermissions = _uowPermissionsList.FindObject(Of Data.UserPermissions)(DevExpress.Data.Filtering.CriteriaOperator.Parse("Users = ? AND Permissions = ?", target.UserID, permission.Permissions.ID))
                If copy Is Nothing Then
                    copy = New Data.UserPermissions(_uowPermissionsList)
                    copy.Users = target
                    copy.Permissions = permission.Permissions
                End If
                copy.Permitted = permission.Permitted
                ' This commit also saves any other pending changes in the permissions session, not
                ' only the copied row.
                _uowPermissionsList.CommitChanges()
            Next
        Next
    End Sub

    Public Function AccessList() As MPBF.AccessLevelsDataSet

        ' Each call replaces the held dataset with a freshly filled one.
        _accesslevels = New MPBF.AccessLevelsDataSet
        Dim accessleveldataadapter As MPBF.IAccessLevelsDataAdapter = MPBF.DataAdapterFactory.GetAccessLevelsDataAdapter

        accessleveldataadapter.Fill(_accesslevels)

        Return _accesslevels

    End Function

    Public Function TitleList() As MPBF.TitlesDataSet

        _titles = New MPBF.TitlesDataSet
        Dim titledataadapter As MPBF.ITitlesDataAdapter = MPBF.DataAdapterFactory.GetTitlesDataAdapter

        titledataadapter.Fill(_titles)

        Return _titles

    End Function


    Public Function SMSTemplateList() As MPBF.TemplatesDataSet
        _sMSTemplates = New MPBF.TemplatesDataSet
        Dim dataadapter As MPBF.ITemplatesDataAdapter = MPBF.DataAdapterFactory.GetTemplatesDataAdapter
        dataadapter.FillByContactTypeID(_sMSTemplates, 3)
        Return _sMSTemplates
    End Function

    Public Function EmailTemplateList() As MPBF.TemplatesDataSet
        _eMailTemplates = New MPBF.TemplatesDataSet
        Dim dataadapter As MPBF.ITemplatesDataAdapter = MPBF.DataAdapterFactory.GetTemplatesDataAdapter
        dataadapter.FillByContactTypeID(_eMailTemplates, 2)
        Return _eMailTemplates
    End Function


    Private Function PermissionsList() As DevExpress.Xpo.XPCollection(Of Data.Permissions)
        _uowPermissionsList = New DevExpress.Xpo.UnitOfWork(DevExpress.Xpo.XpoDefault.DataLayer)
        Dim permissionlist As DevExpress.Xpo.XPCollection(Of Data.Permissions) = New DevExpress.Xpo.XPCollection(Of Data.Permissions)(CType(_uowPermissionsList, DevExpress.Xpo.Session))
        Return permissionlist
    End Function

End Class
