' Stand-in for Microsoft Sync Framework: the orchestrator that runs a session between a local and a
' remote provider. Each provider applies the other's changes; the file providers do this for real.
Namespace Microsoft.Synchronization

    ''' <summary>
    ''' A replica taking part in a session. Upload carries the local provider's changes to the remote
    ''' one, download the other way.
    ''' </summary>
    Public MustInherit Class SyncProvider
        Friend MustOverride Sub BeginSession()
        Friend MustOverride Function Apply(ByVal source As SyncProvider, ByVal stats As SyncOperationStatistics, ByVal upload As Boolean) As Integer
        Friend MustOverride Sub EndSession()
    End Class

    Public Enum SyncDirectionOrder
        Upload
        Download
        UploadAndDownload
        DownloadAndUpload
    End Enum

    Public Enum SyncProviderPosition
        Unknown
        Local
        Remote
    End Enum

    Public Enum SessionProgressStage
        DetectingChanges
        ApplyingChanges
    End Enum

    Public Class SyncOperationStatistics
        Public Property SyncStartTime As DateTime
        Public Property SyncEndTime As DateTime
        Public Property UploadChangesApplied As Integer
        Public Property UploadChangesFailed As Integer
        Public Property DownloadChangesApplied As Integer
        Public Property DownloadChangesFailed As Integer

        Public ReadOnly Property UploadChangesTotal As Integer
            Get
                Return UploadChangesApplied + UploadChangesFailed
            End Get
        End Property

        Public ReadOnly Property DownloadChangesTotal As Integer
            Get
                Return DownloadChangesApplied + DownloadChangesFailed
            End Get
        End Property
    End Class

    Public Class SyncOrchestratorStateChangedEventArgs
        Inherits EventArgs
        Public Sub New(ByVal oldState As SyncOrchestratorState, ByVal newState As SyncOrchestratorState)
            Me.OldState = oldState
            Me.NewState = newState
        End Sub
        Public ReadOnly Property OldState As SyncOrchestratorState
        Public ReadOnly Property NewState As SyncOrchestratorState
    End Class

    Public Class SyncStagedProgressEventArgs
        Inherits EventArgs
        Public Sub New(ByVal reportingProvider As SyncProviderPosition, ByVal stage As SessionProgressStage, ByVal completedWork As Integer, ByVal totalWork As Integer)
            Me.ReportingProvider = reportingProvider
            Me.Stage = stage
            Me.CompletedWork = completedWork
            Me.TotalWork = totalWork
        End Sub
        Public ReadOnly Property ReportingProvider As SyncProviderPosition
        Public ReadOnly Property Stage As SessionProgressStage
        Public ReadOnly Property CompletedWork As Integer
        Public ReadOnly Property TotalWork As Integer
    End Class

    Public Class SyncOrchestrator
        Public Property LocalProvider As SyncProvider
        Public Property RemoteProvider As SyncProvider
        Public Property Direction As SyncDirectionOrder = SyncDirectionOrder.UploadAndDownload
        Public ReadOnly Property State As SyncOrchestratorState = SyncOrchestratorState.Ready

        Public Event StateChanged As EventHandler(Of SyncOrchestratorStateChangedEventArgs)
        Public Event SessionProgress As EventHandler(Of SyncStagedProgressEventArgs)

        ''' <summary>
        ''' Runs one session in the order Direction gives and returns what each side applied.
        ''' </summary>
        Public Function Synchronize() As SyncOperationStatistics
            If LocalProvider Is Nothing OrElse RemoteProvider Is Nothing Then
                Throw New InvalidOperationException("Both the local and the remote provider must be set before Synchronize.")
            End If
            Dim stats As New SyncOperationStatistics With {.SyncStartTime = DateTime.Now}
            Dim steps As Boolean()
            Select Case Direction
                Case SyncDirectionOrder.Upload : steps = {True}
                Case SyncDirectionOrder.Download : steps = {False}
                Case SyncDirectionOrder.DownloadAndUpload : steps = {False, True}
                Case Else : steps = {True, False}
            End Select
            ' This stub has no cancellation, so the state never becomes Canceling or Canceled,
            ' unlike the library's orchestrator, which offers Cancel.
            SetState(If(steps.Length = 2, SyncOrchestratorState.UploadingAndDownloading, If(steps(0), SyncOrchestratorState.Uploading, SyncOrchestratorState.Downloading)))
            Try
                LocalProvider.BeginSession()
                RemoteProvider.BeginSession()
                For i As Integer = 0 To steps.Length - 1
                    Dim upload As Boolean = steps(i)
                    Dim target As SyncProvider = If(upload, RemoteProvider, LocalProvider)
                    Dim source As SyncProvider = If(upload, LocalProvider, RemoteProvider)
                    RaiseEvent SessionProgress(Me, New SyncStagedProgressEventArgs(If(upload, SyncProviderPosition.Local, SyncProviderPosition.Remote), SessionProgressStage.ApplyingChanges, i, steps.Length))
                    target.Apply(source, stats, upload)
                Next
                ' Only the ApplyingChanges stage is ever reported here, with the finished steps as
                ' the work counts; DetectingChanges is never raised.
                RaiseEvent SessionProgress(Me, New SyncStagedProgressEventArgs(SyncProviderPosition.Local, SessionProgressStage.ApplyingChanges, steps.Length, steps.Length))
                LocalProvider.EndSession()
                RemoteProvider.EndSession()
            Finally
                SetState(SyncOrchestratorState.Ready)
            End Try
            stats.SyncEndTime = DateTime.Now
            Return stats
        End Function

        Private Sub SetState(ByVal newState As SyncOrchestratorState)
            Dim oldState As SyncOrchestratorState = _State
            _State = newState
            RaiseEvent StateChanged(Me, New SyncOrchestratorStateChangedEventArgs(oldState, newState))
        End Sub
    End Class
End Namespace
