' Declares audit filters (string dates, client Guid, all-records flag) and write-only client, user
' and log lists.
Imports DevExpress.Xpo
Imports vellaLix.MPBF

Public Interface IAuditLog
    WriteOnly Property ClientList() As XPView
    Property FromDate() As String
    Property ToDate() As String
    WriteOnly Property AuditLogList() As DataTable
    WriteOnly Property UserList() As dpUserListDataSet
    Property ClientGUID() As Guid
    ReadOnly Property AllRecords() As Boolean
End Interface
