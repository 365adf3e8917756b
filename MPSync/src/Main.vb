Imports System
Imports System.IO.File
Imports System.IO
Imports vellaLix.MPPresenter
Imports System.Linq


''' <summary>
''' This class is only used by the Outlook Component.   It is a main entry point for the Outlook Component for synchronziation.
''' When the Outlook Component loads, it creates an instance of this class which populates the MPSync object.   
''' </summary>
''' <remarks></remarks>
Public Class Main
    Implements IDisposable

    Private WithEvents _fswLocalDocs As IO.FileSystemWatcher
    Private _mPSync As MPSync
    Private _LANNEVEL As MPPresenter.QuadaLia
    Delegate Sub UpdateDisplayDBLogDelegate()
    Private currentFile As String

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' Disposes only the watcher and the settings; _mPSync is left to OnStop through
    ''' Shutdown.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If (Not _fswLocalDocs Is Nothing) Then
                _fswLocalDocs.Dispose()
                _fswLocalDocs = Nothing
            End If


            If (Not _LANNEVEL Is Nothing) Then
                _LANNEVEL.Dispose()
                _LANNEVEL = Nothing
            End If

        End If
    End Sub

    Public Sub CreateDBVersionTable()
        _mPSync.CreateVersionTable()
    End Sub

    ''' <summary>
    ''' Called from Outlook component when it has loaded.
    ''' </summary>
    ''' <param name="MainView"></param>
    Public Sub Startup(MainView As ISyncView, Recreate As Boolean)
        _LANNEVEL = MainView.Settings
        ' The sync object is built once and reused on later Startup calls, which only refresh
        ' _LANNEVEL.
        If IsNothing(_mPSync) Then
            _mPSync = New MPSync(MainView)

        End If

        ' A recreate sync returns before OnStart, so no folder watcher is set up on this path.
        If Recreate Then
            _mPSync.SyncNow(True)
            Return
        End If

        _mPSync.OnStart()

        '------------------------------------------------------------------
        ' Watch local file store for changes and upload
        '-----------------------------------------------------------------
        If Not String.IsNullOrEmpty(_LANNEVEL.LocalDocumentFolder) Then

            If Not My.Computer.FileSystem.DirectoryExists(_LANNEVEL.LocalDocumentFolder) Then
                Try
                    ' If the folder cannot be created, Startup returns and documents are uploaded
                    ' only through SyncFiles.
                    My.Computer.FileSystem.CreateDirectory(_LANNEVEL.LocalDocumentFolder)
                Catch ex As Exception
                    ' We did our best
                    Return
                End Try
            End If
            If _fswLocalDocs IsNot Nothing Then _fswLocalDocs.Dispose()
            _fswLocalDocs = New FileSystemWatcher
            With _fswLocalDocs
                .Path = _LANNEVEL.LocalDocumentFolder
                .IncludeSubdirectories = True
                ' 64 KB event buffer; bursts larger than it drop change notifications.
                .InternalBufferSize = 65536
                ' Deletes raise no event, since only Changed, Created and Renamed are handled.
                .NotifyFilter = IO.NotifyFilters.FileName Or IO.NotifyFilters.LastWrite
                .Filter = "*.*"
                AddHandler .Changed, AddressOf DocsChanged
                AddHandler .Created, AddressOf DocsChanged
                AddHandler .Renamed, AddressOf DocsChanged
                .EnableRaisingEvents = True
            End With
        End If

    End Sub


    Private Sub DocsChanged(sender As Object, e As IO.FileSystemEventArgs)
        ' When we do the uploading and downloading, we in turn change the local images without the user intervening which causes an infinite loop 
        If (e.FullPath.Contains("metadata")) Then
            Return
        End If
        If e.FullPath.EndsWith("tmp") Then Return   ' skip temp files we probably will delete these at some point
        If e.Name.StartsWith("~") Then Return ' skip temporary copies
        If e.Name.Contains("SyncLog") Then Return 'skip synclogs 
        ' Renames and creations of folders also raise events, but only files are uploaded.
        If My.Computer.FileSystem.DirectoryExists(e.FullPath) Then Return

        ' Only the last path is remembered, so A, B, A uploads A twice, while repeated events for
        ' one file during its upload upload once.
        Dim fullPath As String = e.FullPath
        If fullPath = currentFile Then Return ' already being processed

        currentFile = fullPath

        ' Each file gets its own worker with _bgwUpload_DoWork attached before RunWorkerAsync, so
        ' earlier workers keep their handler while running unreferenced.
        Dim worker As New System.ComponentModel.BackgroundWorker
        AddHandler worker.DoWork, AddressOf _bgwUpload_DoWork
        worker.RunWorkerAsync(fullPath)

    End Sub

    ' Called from Outlook component when user wants to force sync of local documents.
    ''' <summary>
    ''' Sync the documents
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SyncFiles()
        _mPSync.SyncDocs()
    End Sub

    '''<summary>
    ''' Sync the Database
    ''' </summary>
    Public Sub SyncDB()
        _mPSync.SyncNow(False)
    End Sub

    Public Sub SyncGroup(Group As MPSync.ScopeGroup)
        _mPSync.SyncGroup(Group, False)
    End Sub


    ''' <summary>
    ''' Called from Outlook component when it is closing     
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Shutdown()

        _mPSync.OnStop()
    End Sub

    Public Function CanConnectToWebSyncDB() As Boolean
        Return _mPSync.CanConnectToWebSyncDB
    End Function

    Private Sub _bgwUpload_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        ' Runs on a thread-pool thread, and the argument is the full path passed to
        ' RunWorkerAsync.
        Try
            MPSync.UploadFile(e.Argument.ToString)
        Finally
            Threading.Interlocked.CompareExchange(currentFile, Nothing, CStr(e.Argument))
        End Try
    End Sub
End Class
