''' <summary>
''' Exposes a user collection, one selected user, titles, access levels and permissions; SMS and
''' email template lists can only be assigned.
''' </summary>
Public Interface IUsers
    Property UserList As DevExpress.Xpo.XPCollection(Of Data.Users)
    Property User As Data.Users
    Property TitleList As MPBF.TitlesDataSet
    Property AccessList As MPBF.AccessLevelsDataSet
    WriteOnly Property SMSTemplateList As MPBF.TemplatesDataSet
    WriteOnly Property EmailTemplateList As MPBF.TemplatesDataSet
    Property PermissionsList As DevExpress.Xpo.XPCollection(Of Data.Permissions)

End Interface
