' Stand-in for Microsoft Sync Framework's file synchronisation (Microsoft.Synchronization.Files).
' It syncs the files of two folders for real: each replica keeps a metadata file listing its files
' as they stood after the last session, so that new, changed and deleted files are found and carried
' to the other replica; when both sides changed a file, the newer one wins.
Imports System.IO

Namespace Microsoft.Synchronization.Files

    <Flags()>
    Public Enum FileSyncOptions
        None = 0
        ExplicitDetectChanges = 1
        RecycleDeletedFiles = 2
        RecyclePreviousFileOnUpdates = 4
        RecycleConflictLoserFiles = 8
        CompareFileStreams = 16
    End Enum

    Public Enum ChangeType
        Create
        Delete
        Update
        Rename
    End Enum

    Public Enum SkipReason
        ApplicationRequest
        FileError
    End Enum

    Public Class FileSyncScopeFilter
        Public Property AttributeExcludeMask As FileAttributes
        ''' <summary>Wildcard patterns (* and ?) of file names left out of the sync.</summary>
        Public ReadOnly Property FileNameExcludes As New List(Of String)
    End Class

    Public Class FileData
        Public Sub New(ByVal file As FileInfo)
            Name = file.Name
            Size = file.Length
            LastWriteTime = file.LastWriteTime
        End Sub
        Public ReadOnly Property Name As String
        Public ReadOnly Property Size As Long
        Public ReadOnly Property LastWriteTime As DateTime
    End Class

    Public Class DetectedChangesEventArgs
        Inherits EventArgs
        Public Property TotalFilesFound As Long
        Public Property TotalFileSize As Long
    End Class

    Public Class ApplyingChangeEventArgs
        Inherits EventArgs
        Public Property ChangeType As ChangeType
        Public Property CurrentFileData As FileData
        Public Property NewFileData As FileData
        Public Property SkipChange As Boolean
    End Class

    Public Class AppliedChangeEventArgs
        Inherits EventArgs
        Public Property ChangeType As ChangeType
        Public Property OldFilePath As String
        Public Property NewFilePath As String
    End Class

    Public Class SkippedChangeEventArgs
        Inherits EventArgs
        Public Property ChangeType As ChangeType
        Public Property CurrentFilePath As String
        Public Property NewFilePath As String
        Public Property SkipReason As SkipReason
        Public Property Exception As Exception
    End Class

    Public Class FileSyncProvider
        Inherits SyncProvider
        Implements IDisposable

        Private ReadOnly root As String
        Private ReadOnly filter As FileSyncScopeFilter
        Private ReadOnly metadataFile As String
        ' Files as they stand now, and the names that changed or went since the last session.
        Private current As Dictionary(Of String, FileInfo)
        Private changed As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        Private deleted As New List(Of String)
        ' Changes the other replica skipped or failed: left out of the metadata, so the next session tries them again.
        Private unsynced As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)

        Public Event DetectedChanges As EventHandler(Of DetectedChangesEventArgs)
        Public Event ApplyingChange As EventHandler(Of ApplyingChangeEventArgs)
        Public Event AppliedChange As EventHandler(Of AppliedChangeEventArgs)
        Public Event SkippedChange As EventHandler(Of SkippedChangeEventArgs)

        ''' <summary>
        ''' Options is ignored in this stub, unlike the library, where ExplicitDetectChanges, the
        ''' recycle flags and CompareFileStreams change how changes are found and applied.
        ''' </summary>
        Public Sub New(ByVal replicaRootPath As String, ByVal filter As FileSyncScopeFilter, ByVal options As FileSyncOptions)
            Me.New(replicaRootPath, filter, options, replicaRootPath, "filesync.metadata", Nothing, Nothing)
        End Sub

        Public Sub New(ByVal replicaRootPath As String, ByVal filter As FileSyncScopeFilter, ByVal options As FileSyncOptions, ByVal metadataDirectoryPath As String, ByVal metadataFileName As String, ByVal tempDirectoryPath As String, ByVal pathToSaveConflictLoserFiles As String)
            root = Path.GetFullPath(replicaRootPath)
            Me.filter = If(filter, New FileSyncScopeFilter())
            ' In this stub tempDirectoryPath and pathToSaveConflictLoserFiles are ignored, so a
            ' losing file is just overwritten and never saved to that path.
            metadataFile = Path.GetFullPath(Path.Combine(metadataDirectoryPath, metadataFileName))
        End Sub

        ''' <summary>
        ''' Compares the folder with its metadata and reports how many files it holds.
        ''' </summary>
        Public Sub DetectChanges()
            FindChanges()
            Dim e As New DetectedChangesEventArgs With {.TotalFilesFound = current.Count, .TotalFileSize = current.Values.Sum(Function(f) f.Length)}
            RaiseEvent DetectedChanges(Me, e)
        End Sub

        Private Sub FindChanges()
            Dim known As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            If File.Exists(metadataFile) Then
                For Each line As String In File.ReadAllLines(metadataFile)
                    Dim parts As String() = line.Split("|"c)
                    known(parts(0)) = parts(1)
                Next
            End If
            current = Scan()
            changed.Clear()
            deleted.Clear()
            unsynced.Clear()
            For Each entry In current
                If Not known.ContainsKey(entry.Key) OrElse known(entry.Key) <> Stamp(entry.Value) Then changed.Add(entry.Key)
            Next
            deleted.AddRange(known.Keys.Where(Function(name) Not current.ContainsKey(name)))
        End Sub

        Private Function Scan() As Dictionary(Of String, FileInfo)
            Dim files As New Dictionary(Of String, FileInfo)(StringComparer.OrdinalIgnoreCase)
            If Not Directory.Exists(root) Then Return files
            For Each fullName As String In Directory.GetFiles(root, "*", SearchOption.AllDirectories)
                Dim info As New FileInfo(fullName)
                If String.Equals(info.FullName, metadataFile, StringComparison.OrdinalIgnoreCase) Then Continue For
                If (info.Attributes And filter.AttributeExcludeMask) <> 0 Then Continue For
                If filter.FileNameExcludes.Any(Function(pattern) LCase(info.Name) Like LCase(pattern)) Then Continue For
                files(info.FullName.Substring(root.Length).TrimStart(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar)) = info
            Next
            Return files
        End Function

        Private Shared Function Stamp(ByVal file As FileInfo) As String
            Return String.Format("{0}:{1}", file.Length, file.LastWriteTimeUtc.Ticks)
        End Function

        ''' <summary>
        ''' Changes are found afresh at the start of every session here, even with
        ''' ExplicitDetectChanges set, unlike the library, which then relies on the last
        ''' DetectChanges call.
        ''' </summary>
        Friend Overrides Sub BeginSession()
            FindChanges()
        End Sub

        ''' <summary>
        ''' Applies the source replica's new, changed and deleted files to this replica.
        ''' </summary>
        Friend Overrides Function Apply(ByVal source As SyncProvider, ByVal stats As SyncOperationStatistics, ByVal upload As Boolean) As Integer
            Dim other As FileSyncProvider = DirectCast(source, FileSyncProvider)
            Dim applied, failed As Integer
            ' A renamed file shows up here as a delete of the old name plus a create of the new
            ' one, unlike the library, which detects renames and reports ChangeType.Rename.
            For Each name As String In other.changed
                Dim incoming As FileInfo = other.current(name)
                Dim targetPath As String = Path.Combine(root, name)
                Dim existing As FileInfo = If(current.ContainsKey(name), current(name), Nothing)
                If existing IsNot Nothing Then
                    existing.Refresh()
                    If Stamp(existing) = Stamp(incoming) Then Continue For
                    ' Both sides changed the file: the newer one wins.
                    If changed.Contains(name) AndAlso existing.LastWriteTimeUtc > incoming.LastWriteTimeUtc Then Continue For
                End If
                Dim kind As ChangeType = If(existing Is Nothing, ChangeType.Create, ChangeType.Update)
                If Skipped(kind, existing, New FileData(incoming), targetPath, incoming.FullName) Then
                    other.unsynced.Add(name)
                    Continue For
                End If
                Try
                    Directory.CreateDirectory(Path.GetDirectoryName(targetPath))
                    File.Copy(incoming.FullName, targetPath, True)
                    File.SetLastWriteTimeUtc(targetPath, incoming.LastWriteTimeUtc)
                    current(name) = New FileInfo(targetPath)
                    applied += 1
                    RaiseEvent AppliedChange(Me, New AppliedChangeEventArgs With {.ChangeType = kind, .OldFilePath = If(existing Is Nothing, Nothing, targetPath), .NewFilePath = targetPath})
                Catch ex As IOException
                    failed += 1
                    other.unsynced.Add(name)
                    RaiseEvent SkippedChange(Me, New SkippedChangeEventArgs With {.ChangeType = kind, .CurrentFilePath = targetPath, .NewFilePath = incoming.FullName, .SkipReason = SkipReason.FileError, .Exception = ex})
                End Try
            Next
            For Each name As String In other.deleted
                ' A file deleted there is deleted here too, unless it changed here since.
                If Not current.ContainsKey(name) OrElse changed.Contains(name) Then Continue For
                Dim targetPath As String = current(name).FullName
                If Skipped(ChangeType.Delete, current(name), Nothing, targetPath, Nothing) Then Continue For
                Try
                    ' The file is always deleted outright here, unlike the library, which moves it
                    ' to the Recycle Bin when RecycleDeletedFiles is set.
                    File.Delete(targetPath)
                    current.Remove(name)
                    applied += 1
                    RaiseEvent AppliedChange(Me, New AppliedChangeEventArgs With {.ChangeType = ChangeType.Delete, .OldFilePath = targetPath})
                Catch ex As IOException
                    failed += 1
                    RaiseEvent SkippedChange(Me, New SkippedChangeEventArgs With {.ChangeType = ChangeType.Delete, .CurrentFilePath = targetPath, .SkipReason = SkipReason.FileError, .Exception = ex})
                End Try
            Next
            If upload Then
                stats.UploadChangesApplied += applied
                stats.UploadChangesFailed += failed
            Else
                stats.DownloadChangesApplied += applied
                stats.DownloadChangesFailed += failed
            End If
            Return applied
        End Function

        ''' <summary>Asks the application whether to apply the change; a refused change is reported as skipped.</summary>
        Private Function Skipped(ByVal kind As ChangeType, ByVal existing As FileInfo, ByVal incoming As FileData, ByVal currentPath As String, ByVal newPath As String) As Boolean
            Dim e As New ApplyingChangeEventArgs With {.ChangeType = kind, .CurrentFileData = If(existing Is Nothing, Nothing, New FileData(existing)), .NewFileData = incoming}
            RaiseEvent ApplyingChange(Me, e)
            If e.SkipChange Then
                RaiseEvent SkippedChange(Me, New SkippedChangeEventArgs With {.ChangeType = kind, .CurrentFilePath = currentPath, .NewFilePath = newPath, .SkipReason = SkipReason.ApplicationRequest})
            End If
            Return e.SkipChange
        End Function

        ''' <summary>Records the folder as it now stands, so the next session sees only later changes.</summary>
        Friend Overrides Sub EndSession()
            Directory.CreateDirectory(Path.GetDirectoryName(metadataFile))
            File.WriteAllLines(metadataFile, Scan().Where(Function(entry) Not unsynced.Contains(entry.Key)).Select(Function(entry) entry.Key & "|" & Stamp(entry.Value)))
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace
