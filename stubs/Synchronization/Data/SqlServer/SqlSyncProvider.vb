' Stand-in for Microsoft Sync Framework's SQL Server provider and scope provisioning
' (Microsoft.Synchronization.Data.SqlServer). The scopes live on the sync server, a host these
' machines lack, so provisioning refuses with the reason.
Imports System.Data.SqlClient

Namespace Microsoft.Synchronization.Data.SqlServer

    Public Class SqlSyncProvider
        Inherits RelationalSyncProvider

        Public Sub New(ByVal scopeName As String, ByVal connection As SqlConnection)
            Me.ScopeName = scopeName
            Me.Connection = connection
        End Sub
    End Class

    Public Class SqlSyncScopeProvisioning
        Public Function ScopeExists(ByVal scopeName As String, ByVal connection As SqlConnection) As Boolean
            Throw RelationalSyncProvider.NoServer()
        End Function

        Public Sub PopulateFromScopeDescription(ByVal scopeDescription As DbSyncScopeDescription)
        End Sub

        Public Sub Apply(ByVal connection As SqlConnection)
            Throw RelationalSyncProvider.NoServer()
        End Sub
    End Class

    Public Class SqlSyncDescriptionBuilder
        Public Shared Function GetDescriptionForScope(ByVal scopeName As String, ByVal connection As SqlConnection) As DbSyncScopeDescription
            Throw RelationalSyncProvider.NoServer()
        End Function
    End Class
End Namespace
