' Supplies an audit-log view with its data. The constructor stores the view and then at once
' pushes the user list and the client list into it, so the view must accept those assignments
' while it is being built. GetAuditLogList reads AllRecords, FromDate, ToDate and ClientGUID back
' from the view, picks one of two SQL templates and assigns the resulting DataTable to the view.
Imports MPBF = vellaLix.MPBF
Imports vellaLix.Data

Public Class AuditLogPresenter

#Region "Private Members"

    Private _view As IAuditLog

    ''' <summary>
    ''' {0} and {1} receive the from and to dates and form a half-open range (&gt;= from, &lt; to),
    ''' {2} receives the client GUID, and rows come back newest first.
    ''' </summary>
    Private strSQLClient As String = "SELECT * FROM AuditLog WITH (NOLOCK) WHERE AuditDateTime >= '{0}' AND AuditDateTime < '{1}' AND AuditClientGUID = '{2}' ORDER BY AuditDateTime DESC"
    Private strSQLALL As String = "SELECT * FROM AuditLog WITH (NOLOCK) WHERE AuditDateTime >= '{0}' AND AuditDateTime < '{1}' ORDER BY AuditDateTime DESC"

#End Region

#Region "Constructors"

    Public Sub New(ByVal AuditLogView As IAuditLog)
        _view = AuditLogView
        Init()
    End Sub
#End Region

#Region "Initialisation Methods"
    Private Sub Init()
        GetUserList()
        GetClientList()
    End Sub
#End Region

#Region "Public Methods and Properties"
    Public Sub GetAuditLogList()

        Dim dtb As New DataTableBuilder
        Dim sSQL As String = ""

        Dim bAllRecords As Boolean = _view.AllRecords
        If bAllRecords Then
            ' When AllRecords is set, the client filter is dropped and ClientGUID is not read.
            sSQL = String.Format(strSQLALL, _view.FromDate, _view.ToDate)
        Else
            sSQL = String.Format(strSQLClient, _view.FromDate, _view.ToDate, _view.ClientGUID)
        End If


        _view.AuditLogList = dtb.GetDataTable(sSQL)
    End Sub
    Private Sub GetUserList()
        Dim dsUsers As New MPBF.dpUserListDataSet
        Dim daUsers As MPBF.IdpUserListDataAdapter = MPBF.DataAdapterFactory.GetdpUserListDataAdapter

        daUsers.Fill(dsUsers, False)

        _view.UserList = dsUsers
    End Sub
    Private Sub GetClientList()

        _view.ClientList = vwClientList.GetList(False)
    End Sub
#End Region

End Class
