' Tests MPSync.Main's document sync between a local folder and a network folder, all inside a
' throwaway temporary tree. Each test builds a QuadaLia settings object that points at those
' folders and calls Startup with a SyncView. It then either calls SyncFiles and blocks until the
' view's FileSyncCompleted fires, or polls the network folder for a file the sync uploads by
' itself. xUnit makes a new instance per test, so every test gets fresh folders and a fresh Main.
' Dispose shuts that Main down and disposes it before deleting the tree.
Imports System.IO
Imports System.Threading
Imports Xunit
Imports vellaLix.MPPresenter

Public Class FileSyncTests
    Implements IDisposable

    ''' <summary>The window the sync reports to, as the main window does: it waits for the file sync's result.</summary>
    Private Class SyncView
        Implements MPSync.ISyncView

        ''' <summary>
        ''' Set by FileSyncCompleted. As an AutoResetEvent it resets after releasing one wait, so
        ''' each SyncDocuments call waits for a new completion instead of seeing the last one.
        ''' </summary>
        Public ReadOnly Done As New AutoResetEvent(False)
        ''' <summary>
        ''' Written before Done is set, so a caller woken by Done reads the outcome of the sync that
        ''' just finished.
        ''' </summary>
        Public Result As Boolean
        Public Property Settings As QuadaLia Implements MPSync.ISyncView.Settings
        Public Property nextApptCheckStartTime As Date Implements MPSync.ISyncView.nextApptCheckStartTime
        Public Property nextFullSyncStartTime As Date Implements MPSync.ISyncView.nextFullSyncStartTime
        Public Property syncInProgress As Boolean Implements MPSync.ISyncView.syncInProgress
        ''' <summary>
        ''' Always reports online; nothing in these tests sets it otherwise.
        ''' </summary>
        Public ReadOnly Property isOnline As Boolean = True Implements MPSync.ISyncView.isOnline

        ''' <summary>
        ''' The status, completion and sync-required callbacks do nothing here; only the file sync
        ''' outcome is checked.
        ''' </summary>
        Public Sub UpdateUI(ByVal message As String) Implements MPSync.ISyncView.UpdateUI
        End Sub

        Public Sub SyncCompleted() Implements MPSync.ISyncView.SyncCompleted
        End Sub

        Public Sub UpdateSyncUI(ByVal SyncRequired As Boolean) Implements MPSync.ISyncView.UpdateSyncUI
        End Sub

        Public Sub FileSyncCompleted(ByVal message As String, ByVal success As Boolean) Implements MPSync.ISyncView.FileSyncCompleted
            Result = success
            Done.Set()
        End Sub
    End Class

    ''' <summary>
    ''' A random name under the temp folder keeps each test's tree apart, and local, network and
    ''' logs all sit beneath it, so one recursive delete removes everything.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly local As String = Path.Combine(folder, "local")
    Private ReadOnly network As String = Path.Combine(folder, "server", "documents")
    ''' <summary>
    ''' One Main per test instance; Dispose calls Shutdown and then Dispose on it before the folder
    ''' tree is deleted.
    ''' </summary>
    Private ReadOnly sync As New MPSync.Main()

    Public Sub New()
        ' Creating local\12 also creates local, and the subfolder lets the tests check that nested
        ' paths reappear on the network side.
        Directory.CreateDirectory(Path.Combine(local, "12"))
        Directory.CreateDirectory(network)
        Directory.CreateDirectory(Path.Combine(folder, "logs"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        sync.Shutdown()
        sync.Dispose()
        Directory.Delete(folder, True)
    End Sub

    ''' <summary>
    ''' Starts a file sync and waits up to 30 seconds for FileSyncCompleted; a timeout fails the
    ''' test, and otherwise the success flag the view received is returned.
    ''' </summary>
    Private Function SyncDocuments(ByVal view As SyncView) As Boolean
        sync.SyncFiles()
        Assert.True(view.Done.WaitOne(30000), "the file sync did not finish")
        Return view.Result
    End Function

    <Fact>
    Public Sub DocumentSyncCarriesNewAndChangedFilesBetweenTheLocalAndNetworkFolders()
        Dim settings As New QuadaLia() With {.LocalDocumentFolder = local, .RemoteDocumentPath = network, .SyncTransport = "LAN",
                                              .SyncLog = Path.Combine(folder, "logs"), .ApptCheckFreq = 300}
        Dim view As New SyncView() With {.Settings = settings}
        ' One new local file in a subfolder, one new network file, and a .tmp file that the test
        ' expects not to be uploaded.
        File.WriteAllText(Path.Combine(local, "12", "letter.txt"), "Dear Dr Smith")
        File.WriteAllText(Path.Combine(network, "scan.pdf"), "scanned referral")
        File.WriteAllText(Path.Combine(local, "draft.tmp"), "temporary")
        sync.Startup(view, False)

        Assert.True(SyncDocuments(view))
        Assert.Equal("Dear Dr Smith", File.ReadAllText(Path.Combine(network, "12", "letter.txt")))
        Assert.Equal("scanned referral", File.ReadAllText(Path.Combine(local, "scan.pdf")))
        Assert.False(File.Exists(Path.Combine(network, "draft.tmp")))

        ' The folder's watcher may still be uploading the letter: the user saves once it lets go.
        For i As Integer = 1 To 50
            ' Up to 50 tries, 100 ms apart (about five seconds), retrying only while the write
            ' fails with an IOException.
            Try
                File.WriteAllText(Path.Combine(local, "12", "letter.txt"), "Dear Dr Smith, thank you")
                Exit For
            Catch ex As IOException
                Thread.Sleep(100)
            End Try
        Next
        ' A second SyncFiles must carry the changed content over the copy uploaded earlier.
        Assert.True(SyncDocuments(view))
        Assert.Equal("Dear Dr Smith, thank you", File.ReadAllText(Path.Combine(network, "12", "letter.txt")))
    End Sub

    <Fact>
    Public Sub ADocumentSavedInTheLocalFolderIsUploadedAtOnce()
        Dim settings As New QuadaLia() With {.LocalDocumentFolder = local, .RemoteDocumentPath = network, .SyncTransport = "LAN",
                                              .SyncLog = Path.Combine(folder, "logs"), .ApptCheckFreq = 300}
        sync.Startup(New SyncView() With {.Settings = settings}, False)

        ' Written beside the folder and moved in whole, as a saved document arrives.
        File.WriteAllText(Path.Combine(folder, "report.txt"), "Progress report")
        File.Move(Path.Combine(folder, "report.txt"), Path.Combine(local, "12", "report.txt"))

        ' Polls up to 100 times, 100 ms apart (about ten seconds); if the file never appears,
        ' ReadAllText throws and the test fails.
        Dim uploaded As String = Path.Combine(network, "12", "report.txt")
        For i As Integer = 1 To 100
            If File.Exists(uploaded) Then Exit For
            Thread.Sleep(100)
        Next
        Assert.Equal("Progress report", File.ReadAllText(uploaded))
    End Sub

    <Fact>
    Public Sub ANetworkDocumentEditedToTheSameSizeReachesTheLocalFolder()
        Dim settings As New QuadaLia() With {.LocalDocumentFolder = local, .RemoteDocumentPath = network, .SyncTransport = "LAN",
                                              .SyncLog = Path.Combine(folder, "logs"), .ApptCheckFreq = 300}
        Dim view As New SyncView() With {.Settings = settings}
        Dim plan As String = Path.Combine(network, "plan.txt")
        File.WriteAllText(plan, "Session 1 of 6")
        sync.Startup(view, False)
        Assert.True(SyncDocuments(view))
        Assert.Equal("Session 1 of 6", File.ReadAllText(Path.Combine(local, "plan.txt")))

        ' Another computer corrects the plan: same length, later time.
        File.WriteAllText(plan, "Session 2 of 6")
        ' The new text has the same length as the old, so a size check alone would see no change;
        ' moving the write time a minute ahead gives the network copy the later timestamp.
        File.SetLastWriteTimeUtc(plan, DateTime.UtcNow.AddMinutes(1))
        Assert.True(SyncDocuments(view))
        Assert.Equal("Session 2 of 6", File.ReadAllText(Path.Combine(local, "plan.txt")))
    End Sub
End Class
