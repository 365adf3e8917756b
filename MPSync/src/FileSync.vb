' Keeps a local document folder and a network document folder in step using the Microsoft Sync
' Framework file provider. SyncFiles checks the configured paths and the connection, then
' SyncFiles_Internal works out the network folder, runs change detection on both replicas and runs
' one or two orchestrated sessions. The upload session always runs, and a second session with the
' roles swapped runs only when upload-only mode is off. The network replica's metadata file is
' named after the computer and kept in the local folder, so detection and sync must both point at
' that same file. Outcomes are reported through the public FileSyncMsg and FileSyncResult fields,
' and filesyncInProgress blocks overlapping runs.
Imports System.IO
Imports Microsoft.Synchronization
Imports Microsoft.Synchronization.Files

Public Class FileSync
    Implements IDisposable

    ''' <summary>
    ''' Set when CheckConnection fails and at the end of SyncFiles_Internal. An early exit from the
    ''' path checks in SyncFiles leaves both fields as they were.
    ''' </summary>
    Public FileSyncMsg As String
    Public FileSyncResult As Boolean
    Private ReadOnly networkStorage As String
    Private ReadOnly localStorage As String
    Private downloadStatistics As SyncOperationStatistics
    Private uploadStatistics As SyncOperationStatistics
    ''' <summary>
    ''' Set True when a sync starts. It is cleared in the Finally of each one-way pass, or in the
    ''' Catch of SyncFiles_Internal. While it is True, SyncFiles logs and returns, and
    ''' CheckConnection returns True without mapping a drive.
    ''' </summary>
    Public filesyncInProgress As Boolean

    ''' <summary>
    ''' Supplies the folders, the transport ("LAN" or "WEB"), the credentials, the domain and the
    ''' upload-only flag.
    ''' </summary>
    Private ReadOnly QuadaLia As vellaLix.MPPresenter.QuadaLia

    ''' <summary>
    ''' Both folder paths are copied once here. Transport, credentials and FileUploadOnly are read
    ''' from the settings object on every call, so changes to those take effect without rebuilding
    ''' this object.
    ''' </summary>
    Sub New(ByVal Settings As vellaLix.MPPresenter.QuadaLia)
        QuadaLia = Settings
        localStorage = QuadaLia.LocalDocumentFolder
        networkStorage = QuadaLia.RemoteDocumentPath
    End Sub

    ''' <summary>
    ''' Kept private so the class can only be built with settings.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Equal paths (ignoring case) or a sync already running return True without touching the
    ''' network. Otherwise the result comes from ConnectToNetworkStorage, and a failure also sets
    ''' the message and result fields.
    ''' </summary>
    Public Function CheckConnection() As Boolean
        If localStorage.ToLower = networkStorage.ToLower Then
            Return True
        End If
        If filesyncInProgress = True Then
            Return True
        End If
        If ConnectToNetworkStorage(networkStorage) = False Then
            FileSyncMsg = "Unable to connect to Network Storage location"
            FileSyncResult = False
            Return False
        End If
        Return True
    End Function

    Public Sub SyncFiles()
        ' Each guard logs its reason and returns before any network access. The checks run in
        ' order: local path set, network path set, the two differ, no sync running.
        If String.IsNullOrEmpty(localStorage) Then
            FileLog("File Sync aborted Local Document folder location is not set")
            Exit Sub
        End If
        If String.IsNullOrEmpty(networkStorage) Then
            FileLog("File Sync aborted Network Document folder location is not set")
            Exit Sub
        End If
        If networkStorage.ToLower = localStorage.ToLower Then
            FileLog("File Sync aborted Local and Remote Document folders are the same")
            Exit Sub
        End If

        If filesyncInProgress Then
            FileLog("File Sync in progress - aborting new sync")
            Exit Sub
        End If
        ' The share is mapped here, before SyncFiles_Internal tests whether the network folder
        ' exists.
        If CheckConnection() = False Then
            Exit Sub
        End If
        FileLog("******************** New file sync initiated ********************")
        SyncFiles_Internal()
    End Sub

    Private Sub SyncFiles_Internal()
        Dim fileUploadOnly As Boolean = QuadaLia.FileUploadOnly
        Dim networkFolder As String
        Dim localFolder As String = ""

        localFolder = localStorage
        If networkStorage.ToLower.EndsWith("documents") Then
            networkFolder = networkStorage
        ElseIf QuadaLia.SyncTransport = "LAN" Then
            networkFolder = Path.Combine(networkStorage, "documents")
        Else
            networkFolder = networkStorage & "/documents"
        End If

        If Not Directory.Exists(localStorage) Then
            FileLog("Local folder not available or not selected. Please check Options.")
            Exit Sub
        End If

        If Not Directory.Exists(localStorage) Then
            FileLog(String.Format("Local folder not available or not selected - {0}. Please check Options.", localStorage))
            Exit Sub
        End If

        If QuadaLia.SyncTransport = "WEB" Then
            networkFolder = networkFolder.Replace("http://", "\\")
            networkFolder = networkFolder.Replace("https://", "\\")
            networkFolder = networkFolder.Replace("/", "\")
        End If
        If Not Directory.Exists(networkFolder) Then
            FileLog("Network folder not available. Please check Options.")
            Exit Sub
        End If

        Try
            ' Set inside the Try so the Catch can clear it if anything below throws.
            filesyncInProgress = True
            Dim useOfflineFolder As Boolean = False
            Dim options As FileSyncOptions
            If useOfflineFolder Then
                options = FileSyncOptions.ExplicitDetectChanges Or FileSyncOptions.RecycleDeletedFiles Or FileSyncOptions.RecyclePreviousFileOnUpdates Or FileSyncOptions.RecycleConflictLoserFiles Or FileSyncOptions.CompareFileStreams
            Else
                ' Deleted files, overwritten files and conflict losers go to the Recycle Bin
                ' instead of being removed outright. CompareFileStreams makes change detection
                ' look at file contents.
                options = FileSyncOptions.RecycleDeletedFiles Or FileSyncOptions.RecyclePreviousFileOnUpdates Or FileSyncOptions.RecycleConflictLoserFiles Or FileSyncOptions.CompareFileStreams
            End If

            Dim filter As New FileSyncScopeFilter()
            ' Hidden and temporary files are excluded. The name patterns keep the metadata files
            ' held in the local folder, shortcuts, temp files and trigger or sync text files out
            ' of both replicas.
            filter.AttributeExcludeMask = FileAttributes.Temporary Or FileAttributes.Hidden
            ' Skip certain file extensions.
            filter.FileNameExcludes.Add("*.lnk")
            filter.FileNameExcludes.Add("*.metadata")
            filter.FileNameExcludes.Add("Trigger*.txt")
            filter.FileNameExcludes.Add("*.tmp")
            filter.FileNameExcludes.Add("*sync*.txt")

            FileLog("Starting local file change detection - " & localFolder)
            ' Local detection keeps its metadata in the local root under the provider's default
            ' name, and the "*.metadata" exclude keeps that file from being synced.
            DetectChangesOnFileSystemReplica(localFolder, filter, options, False)

            FileLog("Starting network file change detection - " & networkFolder)
            ' Network detection writes "<computer>.metadata" into the local folder.
            ' SyncFileSystemReplicaOneWay later opens this same file for the network replica.
            DetectChangesOnFileSystemReplica(networkFolder, filter, options, True)

            ' First pass: the local folder is the orchestrator's LocalProvider and the network
            ' folder its RemoteProvider. In upload-only mode the direction is Upload, so changes
            ' flow only from local to network.
            uploadStatistics = SyncFileSystemReplicaOneWay(localFolder, networkFolder, filter, options, True)
            FileLog(String.Format("Local - Upload {0} Download {1}", uploadStatistics.UploadChangesTotal, uploadStatistics.DownloadChangesTotal))
            If Not fileUploadOnly Then
                FileLog("Starting file sync - network > local")
                ' Same arguments, but Local False swaps the providers, making the network folder
                ' the LocalProvider. This branch runs only when upload-only is off, so the
                ' direction is UploadAndDownload and this pass is two-way.
                downloadStatistics = SyncFileSystemReplicaOneWay(localFolder, networkFolder, filter, options, False)
                FileLog(String.Format("Remote - Upload {0} Download {1}", downloadStatistics.UploadChangesTotal, downloadStatistics.DownloadChangesTotal))
            End If
            FileSyncMsg = "File Sync completed successfully"
            FileSyncResult = True

        Catch ex As Exception
            ' The exception is not rethrown, so callers learn of the failure only through
            ' FileSyncResult and FileSyncMsg.
            filesyncInProgress = False
            FileSyncMsg = "Sync Failed - Error: " & ex.Message
            FileSyncResult = False
            FileLog(String.Format("{0}Exception from File Sync Provider:{0}{1}", vbLf, ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Hold the providers of the current pass so the handlers and Dispose can reach them.
    ''' </summary>
    Private WithEvents sourceProvider As FileSyncProvider
    Private WithEvents targetProvider As FileSyncProvider

    ''' <summary>
    ''' Connect to the network storage service for file change detection and transfer
    ''' </summary>
    ''' <param name="NetworkLocationAndFolder">
    ''' A fully qualified network path in the form:
    ''' - \\server\documents
    ''' - \\server\share\documents
    ''' </param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function ConnectToNetworkStorage(ByVal NetworkLocationAndFolder As String) As Boolean

        FileLog("Network Location And Folder: " & NetworkLocationAndFolder)

        ' Mapping is skipped only when both credentials are empty and the transport is LAN. A WEB
        ' transport without credentials still tries to map, with an empty user.
        If String.IsNullOrEmpty(QuadaLia.SyncU) And String.IsNullOrEmpty(QuadaLia.SyncP) Then
            If QuadaLia.SyncTransport = "LAN" Then
                'ONLY map the network drive for LAN sync with no credentials
                FileLog("No credentials supplied - LAN Sync - Skip Mapping Drive")
                Return True
            End If

        End If

        'Call API to map drive
        Dim myMapDrive As New MapDrive

        Try
            Dim myDomain As String = QuadaLia.SyncU
            Dim myPassword As String = QuadaLia.SyncP

            Dim WindowsServerUserName As String = String.Format("{0}\{1}", QuadaLia.Domain, myDomain)
            Dim WindowsServerPassword As String = myPassword

            ' Only a True from MapNetworkShare counts as connected. Any exception is logged and
            ' also reported as False.
            If myMapDrive.MapNetworkShare(NetworkLocationAndFolder, WindowsServerUserName, WindowsServerPassword) Then
                FileLog("Drive connected")
                Return True
            Else
                FileLog("Error mapping drive")
                Return False
            End If

        Catch ex As Exception
            FileLog("Error mapping drive - " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Detect changes within a file system replica located at a given path. This path must
    ''' be the same as the path that can also be provided to the SyncFileSystemReplicaOneWay
    ''' method.
    ''' </summary>
    ''' <param name="replicaRootPath">Path to sync.</param>
    ''' <param name="filter">Object that controls which files get synced.</param>
    ''' <param name="options">Flags indicating behaviors of the sync process.</param>
    Public Sub DetectChangesOnFileSystemReplica(ByVal replicaRootPath As String, ByVal filter As FileSyncScopeFilter, ByVal options As FileSyncOptions, ByVal Network As Boolean)
        ' A fresh provider is made on each call. Its handler is removed and the provider disposed
        ' in Finally, even if detection throws.
        Dim provider As FileSyncProvider = Nothing

        Try
            ' Instantiate a file sync provider for the given root path and filter and options.
            If Network Then
                ' The arguments after options are the metadata directory (the local folder), the
                ' metadata file name, the temp directory (also the local folder) and no path for
                ' saved conflict losers. This leaves the share free of this computer's metadata.
                provider = New FileSyncProvider(replicaRootPath, filter, options, QuadaLia.LocalDocumentFolder, My.Computer.Name & ".metadata", QuadaLia.LocalDocumentFolder, Nothing)
                AddHandler provider.DetectedChanges, AddressOf OnDetectedChangesTarget
            Else
                provider = New FileSyncProvider(replicaRootPath, filter, options)
                AddHandler provider.DetectedChanges, AddressOf OnDetectedChangesSource
            End If


            ' Raises DetectedChanges, which logs the file count and total size for this replica.
            provider.DetectChanges()
        Finally
            If provider IsNot Nothing Then
                If Network Then
                    RemoveHandler provider.DetectedChanges, AddressOf OnDetectedChangesTarget
                Else
                    RemoveHandler provider.DetectedChanges, AddressOf OnDetectedChangesSource
                End If

                provider.Dispose()
            End If
        End Try
    End Sub

    Private WithEvents agent As SyncOrchestrator
    Private _target As String = ""
    Private _source As String = ""

    ''' <summary>
    ''' Syncs files between the source replica and the destination replica. The
    ''' source replica path must be the same as the path provided to the DetectChangesOnFileSystemReplica 
    ''' method.
    ''' </summary>
    ''' <param name="sourceReplicaRootPath">Path to source replica.</param>
    ''' <param name="destinationReplicaRootPath">Path to destination replica.</param>
    ''' <param name="filter">Object that controls which files get synced.</param>
    ''' <param name="options">Flags indicating behaviors of the sync process.</param>
    Public Function SyncFileSystemReplicaOneWay(ByVal sourceReplicaRootPath As String, ByVal destinationReplicaRootPath As String, ByVal filter As FileSyncScopeFilter, ByVal options As FileSyncOptions, ByVal Local As Boolean) As SyncOperationStatistics
        Try
            ' Instantiate providers for each file path and sync options. The metadata
            ' of the network replica is kept in the local folder.
            Dim clientMetadata As String = ""
            clientMetadata = My.Computer.Name & ".metadata"
            ' With Local True the source path is the local folder. Either way, the destination
            ' path gets the computer-named metadata kept in the source path, which matches how
            ' detection set up each folder. _source and _target only label log lines.
            If Local Then
                _target = "Server"
                _source = "Client"
                sourceProvider = New FileSyncProvider(sourceReplicaRootPath, filter, options)
                targetProvider = New FileSyncProvider(destinationReplicaRootPath, filter, options, sourceReplicaRootPath, clientMetadata, sourceReplicaRootPath, Nothing)
                FileLog("Synchronizing changes to : " & destinationReplicaRootPath)
            Else
                _target = "Client"
                _source = "Server"
                ' Roles are swapped: the network path becomes the orchestrator's LocalProvider,
                ' still using its metadata in the local folder, and the local path becomes the
                ' remote side.
                sourceProvider = New FileSyncProvider(destinationReplicaRootPath, filter, options, sourceReplicaRootPath, clientMetadata, sourceReplicaRootPath, Nothing)
                targetProvider = New FileSyncProvider(sourceReplicaRootPath, filter, options)
                FileLog("Synchronizing changes to : " & sourceReplicaRootPath)
            End If

            ' Wire up handlers for provider events before starting sync.
            AddHandler targetProvider.ApplyingChange, AddressOf Provider_ApplyingChange
            AddHandler targetProvider.AppliedChange, AddressOf OnAppliedChangeTarget
            AddHandler targetProvider.SkippedChange, AddressOf OnSkippedChangeTarget
            AddHandler sourceProvider.ApplyingChange, AddressOf Provider_ApplyingChange
            AddHandler sourceProvider.AppliedChange, AddressOf OnAppliedChangeSource
            AddHandler sourceProvider.SkippedChange, AddressOf OnSkippedChangeSource

            ' Sync source and destination replicas.
            agent = New SyncOrchestrator()
            agent.LocalProvider = sourceProvider
            agent.RemoteProvider = targetProvider
            ' FileUploadOnly is read on every pass, not just once per run.
            agent.Direction = If(QuadaLia.FileUploadOnly, SyncDirectionOrder.Upload, SyncDirectionOrder.UploadAndDownload)


            ' Wire up handlers for the StateChanged and SessionProgress events.
            AddHandler agent.StateChanged, AddressOf OnSyncAgentStateChanged
            AddHandler agent.SessionProgress, AddressOf OnSyncAgentSessionProgress

            ' Synchronize blocks until the session ends and returns its statistics. An exception
            ' reaches SyncFiles_Internal's Catch only after the Finally below has run.
            Return agent.Synchronize()

        Finally
            If sourceProvider IsNot Nothing Then
                ' Release resources used by source provider.
                RemoveHandler sourceProvider.ApplyingChange, AddressOf Provider_ApplyingChange
                RemoveHandler sourceProvider.AppliedChange, AddressOf OnAppliedChangeSource
                RemoveHandler sourceProvider.SkippedChange, AddressOf OnSkippedChangeSource
                sourceProvider.Dispose()
            End If

            If targetProvider IsNot Nothing Then
                ' Release resources used by target provider.
                RemoveHandler targetProvider.ApplyingChange, AddressOf Provider_ApplyingChange
                RemoveHandler targetProvider.AppliedChange, AddressOf OnAppliedChangeTarget
                RemoveHandler targetProvider.SkippedChange, AddressOf OnSkippedChangeTarget
                targetProvider.Dispose()
            End If
            ' Cleared after every pass, including the first of two in a full sync.
            filesyncInProgress = False
            FileLog("******************** File Sync Completed ********************")

        End Try
    End Function
    Private Sub OnSyncAgentSessionProgress(ByVal sender As Object, ByVal e As SyncStagedProgressEventArgs)
        ' Logs the stage and the completed and total work units reported by the orchestrator.
        FileLog(String.Format("Session progress: {0} {1}/{2}", e.Stage.ToString(), e.CompletedWork, e.TotalWork, e.ReportingProvider.ToString()))
    End Sub

    Private Sub OnSyncAgentStateChanged(ByVal sender As Object, ByVal e As SyncOrchestratorStateChangedEventArgs)
        FileLog(String.Format("State changed from: {0} to: {1}", e.OldState.ToString(), e.NewState.ToString()))
    End Sub
    Private Sub OnDetectedChangesSource(ByVal sender As Object, ByVal e As DetectedChangesEventArgs)
        FileLog(String.Format("Source files: {0} Files ({1})", e.TotalFilesFound, e.TotalFileSize))
    End Sub
    Private Sub OnDetectedChangesTarget(ByVal sender As Object, ByVal e As DetectedChangesEventArgs)
        FileLog(String.Format("Target files: {0} Files ({1})", e.TotalFilesFound, e.TotalFileSize))
    End Sub

    ''' <summary>
    ''' Create logs the new path, Delete and Update log the old path, and Rename logs both. Other
    ''' change types are not logged.
    ''' </summary>
    Public Sub OnAppliedChangeTarget(ByVal sender As Object, ByVal args As AppliedChangeEventArgs)
        Select Case args.ChangeType
            Case ChangeType.Create
                FileLog(String.Format("Source {1} - Target {2} -- Applied {3} for file {0}", args.NewFilePath, _source, _target, "CREATE"))
            Case ChangeType.Delete
                FileLog(String.Format("Source {1} - Target {2} -- Applied {3} for file {0}", args.OldFilePath, _source, _target, "DELETE"))
            Case ChangeType.Update
                FileLog(String.Format("Source {1} - Target {2} -- Applied {3} for file {0}", args.OldFilePath, _source, _target, "OVERWRITE"))
            Case ChangeType.Rename
                FileLog(String.Format("Source {2} - Target {3} -- Applied {4} for file {0} as {1}", args.OldFilePath, args.NewFilePath, _source, _target, "RENAME"))
        End Select
    End Sub

    Public Sub OnSkippedChangeTarget(ByVal sender As Object, ByVal args As SkippedChangeEventArgs)
        ' Uses CurrentFilePath when it is set and falls back to NewFilePath, for example for a
        ' create that has no existing file.
        FileLog(String.Format("Target -- Skipped applying {0} for {1} - {2}", args.ChangeType.ToString().ToUpper(), If(Not String.IsNullOrEmpty(args.CurrentFilePath), args.CurrentFilePath, args.NewFilePath), args.SkipReason))
        ' The exception detail gets its own line, which is written only when the skip came with an
        ' exception.
        If args.Exception IsNot Nothing Then
            FileLog(String.Format("[Target - {0} - {1}] on file {2}", args.Exception.Message, args.SkipReason, If(Not String.IsNullOrEmpty(args.CurrentFilePath), args.CurrentFilePath, args.NewFilePath)))
        End If
    End Sub
    ''' <summary>
    ''' Mirrors the target handler for changes applied to the LocalProvider side, which receives
    ''' changes when the direction includes download.
    ''' </summary>
    Public Sub OnAppliedChangeSource(ByVal sender As Object, ByVal args As AppliedChangeEventArgs)
        Select Case args.ChangeType
            Case ChangeType.Create
                FileLog(String.Format("Source {1} - Target {2} -- Applied {3} for file {0}", args.NewFilePath, _source, _target, "CREATE"))
            Case ChangeType.Delete
                FileLog(String.Format("Source {1} - Target {2} -- Applied {3} for file {0}", args.OldFilePath, _source, _target, "DELETE"))
            Case ChangeType.Update
                FileLog(String.Format("Source {1} - Target {2} -- Applied {3} for file {0}", args.OldFilePath, _source, _target, "OVERWRITE"))
            Case ChangeType.Rename
                FileLog(String.Format("Source {2} - Target {3} -- Applied {4} for file {0} as {1}", args.OldFilePath, args.NewFilePath, _source, _target, "RENAME"))
        End Select
    End Sub

    Public Sub OnSkippedChangeSource(ByVal sender As Object, ByVal args As SkippedChangeEventArgs)
        ' Same path fallback as the target skip handler, with a "Source" prefix.
        FileLog(String.Format("Source -- Skipped applying {0} for {1} - {2}", args.ChangeType.ToString().ToUpper(), If(Not String.IsNullOrEmpty(args.CurrentFilePath), args.CurrentFilePath, args.NewFilePath), args.SkipReason))
        If args.Exception IsNot Nothing Then
            FileLog(String.Format(" [Source - {0} - {1}] on file {2}", args.Exception.Message, args.SkipReason, If(Not String.IsNullOrEmpty(args.CurrentFilePath), args.CurrentFilePath, args.NewFilePath)))
        End If
    End Sub

    ''' <summary>
    ''' All logging goes through Logger.fLog. Nothing in this class passes True for verboseMessage.
    ''' </summary>
    Private Sub FileLog(ByVal message As String, Optional ByVal verboseMessage As Boolean = False)
        Logger.fLog(message, verboseMessage)
    End Sub


    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' Releases whichever providers the fields still refer to. disposedValue is set even when
        ' disposing is False, so any later call does nothing.
        If Not Me.disposedValue Then
            If disposing Then
                If Not IsNothing(sourceProvider) Then
                    sourceProvider.Dispose()
                End If
                If Not IsNothing(targetProvider) Then
                    targetProvider.Dispose()
                End If
            End If
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        ' Dispose(True) has already done the cleanup, so finalization is suppressed.
        GC.SuppressFinalize(Me)
    End Sub
#End Region


    ''' <summary>
    ''' Attached to both providers in each pass. An update whose incoming file has size 0 is
    ''' skipped, so an emptied file never overwrites existing content, while creates, deletes and
    ''' renames still go through.
    ''' </summary>
    Private Sub Provider_ApplyingChange(ByVal sender As Object, ByVal e As ApplyingChangeEventArgs)
        ' An update is skipped when the incoming file is empty.
        If e.ChangeType = ChangeType.Update Then
            If e.NewFileData.Size = 0 Then
                e.SkipChange = True
            End If
        End If
    End Sub
End Class
