' Stand-in for Microsoft Sync Framework: the state of a synchronisation session.
Namespace Microsoft.Synchronization
    Public Enum SyncOrchestratorState
        Ready
        Uploading
        Downloading
        UploadingAndDownloading
        Canceling
        Canceled
    End Enum
End Namespace
