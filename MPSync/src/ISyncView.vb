' Defines what a sync view exposes: schedule times, an in-progress flag, online state and
' settings, plus callbacks the sync code uses to report progress and completion.
Imports vellaLix.MPPresenter

Public Interface ISyncView
    Property nextApptCheckStartTime() As DateTime
    Property nextFullSyncStartTime() As DateTime
    Property syncInProgress() As [Boolean]
    ReadOnly Property isOnline() As [Boolean]
    ReadOnly Property Settings As QuadaLia

    Sub UpdateUI(ByVal message As String)
    Sub SyncCompleted()
    Sub FileSyncCompleted(ByVal message As String, ByVal success As [Boolean])
    Sub UpdateSyncUI(ByVal SyncRequired As [Boolean])
End Interface
