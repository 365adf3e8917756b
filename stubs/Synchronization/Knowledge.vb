' Stand-in for Microsoft Sync Framework: the types that the web sync service's contract carries.
' The service is a host these machines lack, so they carry nothing here.
Namespace Microsoft.Synchronization
    <Serializable()> Public Class SyncKnowledge
    End Class

    <Serializable()> Public Class ForgottenKnowledge
        Inherits SyncKnowledge
    End Class

    <Serializable()> Public Class ChangeBatch
    End Class

    <Serializable()> Public Class SyncSessionStatistics
    End Class

    <Serializable()> Public Class SyncIdFormatGroup
    End Class

    Public Enum ConflictResolutionPolicy
        ApplicationDefined
        DestinationWins
        SourceWins
    End Enum
End Namespace

Namespace Microsoft.Synchronization
    ''' <summary>
    ''' A provider whose changes travel as knowledge and change batches to a sync service. The
    ''' service is a host these machines lack, so a session refuses with the reason.
    ''' </summary>
    Public MustInherit Class KnowledgeSyncProvider
        Inherits SyncProvider

        Friend Overrides Sub BeginSession()
            Throw New InvalidOperationException("Synchronisation through the web sync service needs the service, which cannot be reached from this computer.")
        End Sub

        Friend Overrides Function Apply(ByVal source As SyncProvider, ByVal stats As SyncOperationStatistics, ByVal upload As Boolean) As Integer
            Return 0
        End Function

        Friend Overrides Sub EndSession()
        End Sub
    End Class
End Namespace
