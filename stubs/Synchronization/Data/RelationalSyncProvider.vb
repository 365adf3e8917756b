' Stand-in for Microsoft Sync Framework's database synchronisation (Microsoft.Synchronization.Data).
' Database sync runs against a sync server, a host these machines lack: the providers hold their
' settings, and a session refuses with the reason instead of syncing.
Imports System.Data

Namespace Microsoft.Synchronization.Data

    Public Enum DbSyncStage
        ReadingMetadata
        WritingMetadata
        ApplyingInserts
        ApplyingUpdates
        ApplyingDeletes
        ApplyingChanges
        SelectingChanges
        CleanupMetadata
        ReadingSchema
    End Enum

    Public Class DbSyncTableProgress
        Public Property TableName As String
        Public Property Inserts As Integer
        Public Property Updates As Integer
        Public Property Deletes As Integer
        Public Property ChangesApplied As Integer
        Public Property TotalChanges As Integer
    End Class

    Public Class DbSyncProgressEventArgs
        Inherits EventArgs
        Public Property Stage As DbSyncStage
        Public Property TableProgress As DbSyncTableProgress
    End Class

    <Serializable()> Public Class DbSyncScopeDescription
    End Class

    <Serializable()> Public Class DbSyncTableDescription
    End Class

    <Serializable()> Public Class DbSyncColumnDescription
    End Class

    <Serializable()> Public Class DbSyncForeignKeyConstraint
    End Class

    <Serializable()> Public Class SyncSchema
    End Class

    <Serializable()> Public Class DbSyncScopeProgress
    End Class

    <Serializable()> Public Class DbSyncContext
    End Class

    Public MustInherit Class RelationalSyncProvider
        Inherits SyncProvider

        Public Property ScopeName As String
        Public Property Connection As IDbConnection
        Public Property MemoryDataCacheSize As Integer
        Public Property BatchingDirectory As String
        Public Property CleanupBatchingDirectory As Boolean

        Public Event SyncProgress As EventHandler(Of DbSyncProgressEventArgs)

        Friend Shared Function NoServer() As Exception
            Return New InvalidOperationException("Database synchronisation needs the sync server, which cannot be reached from this computer.")
        End Function

        ''' <summary>
        ''' In this stub BeginSession always throws, so a database session fails before Connection
        ''' is used at all, unlike the library, whose providers sync through that connection.
        ''' </summary>
        Friend Overrides Sub BeginSession()
            Throw NoServer()
        End Sub

        Friend Overrides Function Apply(ByVal source As SyncProvider, ByVal stats As SyncOperationStatistics, ByVal upload As Boolean) As Integer
            Throw NoServer()
        End Function

        Friend Overrides Sub EndSession()
        End Sub
    End Class
End Namespace
