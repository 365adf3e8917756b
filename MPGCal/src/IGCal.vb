''' <summary>
''' The window that a Google Calendar sync reports to: its progress messages, and when it has ended.
''' </summary>
Public Interface IGCal
    Sub UpdateUI(ByVal message As String)
    Sub SetGoogleSyncInProgress(ByVal inProgress As Boolean)
End Interface
