' Keeps a local SQL Server database in step with a remote one and copies documents, all on
' background threads. The constructor stores the view's settings in the shared _QuadaLia and sets
' up logging. OnStart then builds a SyncMaster, starts a drive check, and starts two timers: one
' runs the daily document sync at a set time, the other compares local and remote note and
' appointment data. A database sync goes through SyncGroup, which records the requested group and
' starts a worker. The worker's ProcessSyncGroup turns that group into SyncScope calls on the
' nested SyncMaster, which builds Sync Framework providers for each scope, provisions a missing
' local scope and runs the orchestrator. The view's syncInProgress flag and the timers, which are
' discarded and recreated rather than paused, coordinate these paths.
Option Strict On
Option Explicit On
Option Infer On

Imports Microsoft.VisualBasic
Imports vellaLix.MPPresenter
Imports System
Imports System.IO
Imports System.ServiceModel
Imports System.Data
Imports Microsoft.Synchronization
Imports Microsoft.Synchronization.Data
Imports Microsoft.Synchronization.Data.SqlServer
Imports MPLicense
Imports Microsoft.Synchronization.Files


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Public Class MPSync

#Region " Subs and Functions "

    ''' <summary>
    ''' Set on every SyncGroup call and read when the worker finishes, to choose
    ''' DBSyncCompleteStartup, which skips the appointment comparison, or DBSyncComplete.
    ''' </summary>
    Private _recreatingDB As Boolean

    ''' <summary>
    ''' Created on first use by either the drive-check or the document worker, then shared by both;
    ''' its filesyncInProgress flag is what SyncFiles checks to refuse an overlapping document sync.
    ''' </summary>
    Private fs As FileSync

    ''' <summary>
    ''' Shared event; the view's handler is added at the start of each SyncFiles call and removed
    ''' right after the event is raised, so each start attempt produces one notification.
    ''' </summary>
    Public Shared Event FileSyncCompleted(ByVal message As String, ByVal success As Boolean)

    ''' <summary>
    ''' Built by OnStart through CreateSyncMaster and rebuilt on demand by SyncGroup and SyncScope
    ''' if still Nothing.
    ''' </summary>
    Private sm As SyncMaster

    ''' <summary>
    ''' Each worker is replaced by a new instance on every run; WithEvents makes the Handles clauses
    ''' below attach to whichever instance is currently assigned.
    ''' </summary>
    Private WithEvents _bgwConnectDrive As System.ComponentModel.BackgroundWorker
    Private WithEvents _syncBGWorker As System.ComponentModel.BackgroundWorker
    Private WithEvents _bgwDocs As System.ComponentModel.BackgroundWorker

    ''' <summary>
    ''' Shared so that the nested SyncMaster's shared connection-string functions and the shared
    ''' UploadFile can read settings without an instance; each constructor call overwrites it.
    ''' </summary>
    Public Shared Property _QuadaLia As QuadaLia

    ''' <summary>
    ''' Timers are stopped and set to Nothing rather than paused. For appt_tmr, Nothing means no
    ''' check is scheduled, and StartApptCheckTimer only creates a timer in that state.
    ''' </summary>
    Private WithEvents docs_tmr As Timers.Timer
    Private WithEvents appt_tmr As Timers.Timer

    Private ReadOnly _MainView As ISyncView

    Private _todaysDBLog As String
    Private _todaysFileLog As String

    ''' <summary>
    ''' ReadOnly, so it can only be given its value in a constructor; the public constructor sets it
    ''' to the start-up date.
    ''' </summary>
    Private ReadOnly currentLogDate As Date = Date.MinValue

    ''' <summary>
    ''' Byte length of today's log file measured at start-up; zero means not yet measured, so the
    ''' Init routines re-measure it.
    ''' </summary>
    Private lastMaxOffsetDBLog As Long = 0
    Private lastMaxOffsetFileLog As Long = 0
    Private WithEvents _fswDBLog As FileSystemWatcher
    Private WithEvents _fswFileLog As FileSystemWatcher

    ''' <summary>
    ''' Stamped at the end of AppointmentsLastUpdated; appt_tmr_Elapsed skips a check that comes
    ''' within 60 seconds of it.
    ''' </summary>
    Private LastTimerCheck As Date

    ''' <summary>
    ''' Order matters: settings must be in _QuadaLia before Logger.LoadLogger and InitLogFiles,
    ''' which read the log path from them and write through Logger.
    ''' </summary>
    Public Sub New(ByVal MainView As ISyncView)

        _MainView = MainView
        _QuadaLia = _MainView.Settings

        Logger.LoadLogger(_QuadaLia)

        currentLogDate = Now.Date

        InitLogFiles()

    End Sub

    ''' <summary>
    ''' Keeps outside code from creating an instance without a view, which would leave the ReadOnly
    ''' _MainView as Nothing for every logging call.
    ''' </summary>
    Private Sub New()
    End Sub

#Region "logging"

    ''' <summary>
    ''' Every message goes to Logger; only messages with verboseLog False also reach the view, so
    ''' verbose diagnostics stay out of the UI.
    ''' </summary>
    Friend Sub dLog(ByVal message As String, Optional ByVal verboseLog As Boolean = False)

        Logger.Log(message, verboseLog)

        If verboseLog = False Then
            _MainView.UpdateUI(message)
        End If

    End Sub

    ''' <summary>
    ''' Same split as dLog, but written through Logger.fLog for the file-sync log.
    ''' </summary>
    Friend Sub fileLog(ByVal message As String, Optional ByVal verboseLog As Boolean = False)

        Logger.fLog(message, verboseLog)

        If verboseLog = False Then

            _MainView.UpdateUI(message)
        End If

    End Sub

#End Region

#End Region

    ''' <summary>
    ''' The SyncMaster is created first because the timers started below call into it. ConnectDrive
    ''' returns immediately because the check runs on a worker.
    ''' </summary>
    Friend Sub OnStart()

        CreateSyncMaster()

        fileLog(String.Format("Startup - RemoteServer: {0} RemoteDB: {1}", MPSync._QuadaLia.NetworkSQLServer, _QuadaLia.NetworkDBName))
        fileLog(String.Format("Startup - LocalServer: {0} LocalDB: {1}", MPSync._QuadaLia.LocalSQLServer, _QuadaLia.LocalDBName))

        ConnectDrive()

        ' An interval of 60000 ms means docs_tmr_Elapsed runs about once per minute and sees each
        ' clock minute, which is what its hour-and-minute comparison depends on.
        docs_tmr = New Timers.Timer(60000)
        docs_tmr.Enabled = True
        docs_tmr.Start()

        StartApptCheckTimer()

    End Sub

    ''' <summary>
    ''' Each timer is stopped in its own Try, so a failure on one, for example appt_tmr being
    ''' Nothing while SyncNow has it stopped, is logged verbosely and does not skip the other.
    ''' </summary>
    Friend Sub OnStop()

        Try
            docs_tmr.Stop()
            ' Setting docs_tmr to Nothing is also the signal that the sync worker reads to avoid
            ' restarting the appointment timer after shutdown.
            docs_tmr = Nothing
        Catch ex As Exception
            dLog("ERR: stopping Docs Timer", True)
        End Try

        Try
            appt_tmr.Stop()
            appt_tmr = Nothing
        Catch ex As Exception
            dLog("ERR: stopping Appt Timer", True)
        End Try

        dLog("Service stopped")

    End Sub

    'Subs related to syncing

#Region "Sync Events"

    ''' <summary>
    ''' After a normal sync this compares appointments again, so the view's "needs syncing" state
    ''' reflects the data after the sync, and then tells the view the sync has ended.
    ''' </summary>
    Private Sub DBSyncComplete()

        dLog(String.Format("Note: Appointment Book is checked every {0} seconds", _QuadaLia.ApptCheckFreq), True)

        AppointmentsLastUpdated()

        _MainView.SyncCompleted()

    End Sub

    ''' <summary>
    ''' Used when the database was being recreated: the view is told the sync ended, but no
    ''' appointment comparison is run.
    ''' </summary>
    Private Sub DBSyncCompleteStartup()

        _MainView.SyncCompleted()

    End Sub

#End Region

#Region "Access Control"

    ''' <summary>
    ''' GetDBVersion returns "-1" when the version cannot be read over the configured transport,
    ''' including any transport other than LAN or WEB, so False here means the remote version was
    ''' not reached.
    ''' </summary>
    Public Function CanConnectToWebSyncDB() As Boolean

        Dim NetDBVersion As Integer = Integer.Parse(sm.GetDBVersion())

        Return Not NetDBVersion.Equals(-1)
    End Function

    ''' <summary>
    ''' Reads the remote version number, then on the connection from Config.getDBCommand drops and
    ''' recreates a one-column Version table that holds that number as its only row.
    ''' </summary>
    Public Sub CreateVersionTable()

        Dim DBVersion As Integer = CInt(sm.GetDBVersion)

        Dim c As IDbCommand = Config.getDBCommand
        Try
            With c
                .CommandType = CommandType.Text
                .Connection.Open()
                Try
                    ' A failure of this probe query is only logged; the connection is reopened
                    ' below if the failure left it closed, and the table is still rebuilt.
                    .CommandText = "SELECT TOP 1 AccessLevelID FROM AccessLevels"
                    .ExecuteScalar()
                Catch ex As Exception
                    dLog("Create Version Table Query Err - continuing", True)
                End Try

                If .Connection.State <> ConnectionState.Open Then
                    .Connection.Open()
                End If
                .CommandText = "IF  EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'[dbo].[Version]') AND type in (N'U')) DROP TABLE [dbo].[Version]"
                .ExecuteNonQuery()

                .CommandText = "CREATE TABLE [Version]([DBVersion] [nvarchar](100) NOT NULL)"
                .ExecuteNonQuery()
                ' The integer is formatted into the SQL text; if the remote version could not be
                ' read, -1 is stored.
                .CommandText = String.Format("INSERT INTO [Version](DBVersion) VALUES({0})", DBVersion)
                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            ' The exception is rethrown to the caller, and the Finally block still closes the
            ' connection.
            Throw
        Finally
            c.Connection.Close()
        End Try


    End Sub

#End Region

    'Subs related to scheduling/timers

#Region "Schedules"

    ''' <summary>
    ''' Creates a timer only when none exists, so repeated calls never stack timers. For example, an
    ''' ApptCheckFreq of 300 gives an interval of 300000 ms, and the view is told that the next
    ''' check is 300 seconds from now. A frequency of zero or less makes the Timer constructor throw
    ''' an ArgumentException.
    ''' </summary>
    Private Sub StartApptCheckTimer()

        If IsNothing(appt_tmr) Then

            Dim ApptCheckFreq As Integer = _QuadaLia.ApptCheckFreq

            appt_tmr = New Timers.Timer(ApptCheckFreq * 1000)
            appt_tmr.Enabled = True
            appt_tmr.Start()

            _MainView.nextApptCheckStartTime = DateAdd(DateInterval.Second, CDbl(ApptCheckFreq), Now)

        End If

    End Sub

    ''' <summary>
    ''' Compares the current hour and minute with the configured ones; with settings of 2 and 30,
    ''' only the tick that falls within 02:30 starts SyncFiles.
    ''' </summary>
    Private Sub docs_tmr_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles docs_tmr.Elapsed
        'Starts every 60 seconds
        Dim tod As Date = TimeOfDay

        If (tod.Hour = _QuadaLia.DailyDocSyncTimeHour) Then
            If (TimeOfDay.Minute = _QuadaLia.DailyDocSyncTimeMinute) Then

                SyncFiles()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Skips the check while the view reports being offline; the timer is not stopped in that case,
    ''' so the next tick tries again. Otherwise the timer is discarded for the length of the check
    ''' so that no second tick can run alongside it, and it is recreated in the Finally block, so
    ''' the next interval is counted from the end of this check.
    ''' </summary>
    Private Sub appt_tmr_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles appt_tmr.Elapsed

        If IsNothing(LastTimerCheck) Then
            LastTimerCheck = DateAdd(DateInterval.Hour, -1, Now)
        End If
        If Not _MainView.isOnline Then
            dLog("Appointments check skipped - currently Offline")
            Return
        End If

        ' Appointment-check timer already cleared by another path, such as SyncNow: a new timer is
        ' started and this tick does nothing else.
        If IsNothing(appt_tmr) Then
            StartApptCheckTimer()
            Return
        Else
            appt_tmr.Stop()
            appt_tmr = Nothing
        End If

        Try
        If _MainView.syncInProgress Then
            dLog("Sync already in progress - skipping Appointment Book check")
        ElseIf DateDiff(DateInterval.Second, LastTimerCheck, Now) < 60 Then
            dLog(String.Format("Last check at {0} - skipping Appointment Book check", LastTimerCheck.ToShortTimeString))
        Else

            Dim totalNotes As Integer = getNotesCount()
            ' -1 from either count means it could not be read. On the WEB transport a failure
            ' throws instead; the exception leaves this handler after the Finally block restarts
            ' the timer, and ConnectDrive is then skipped.
            Dim totalNotesRemote As Integer = sm.GetNotesCount(_QuadaLia.SyncTransport)

            dLog("***Notes Check***")

            If Not totalNotes.Equals(totalNotesRemote) AndAlso totalNotes <> -1 AndAlso totalNotesRemote <> -1 Then
                dLog("Start Notes sync")
                ' SyncGroup only starts a worker, so AppointmentsLastUpdated below runs without
                ' waiting for the notes sync.
                SyncGroup(ScopeGroup.Notes)
            ElseIf totalNotes = -1 Then
                dLog("Could not get Local Note Count")
            ElseIf totalNotesRemote = -1 Then
                dLog("Could not get Remote Note Count")
            Else
                dLog("Notes up-to-date")
            End If

            AppointmentsLastUpdated()

        End If
        Finally
            ' In a Finally block, so an exception in the check still leaves a timer scheduled.
            StartApptCheckTimer()
        End Try
        ' Runs on every tick that gets past the offline check, so the drive connection is
        ' re-checked at the appointment-check frequency.
        ConnectDrive()

    End Sub

    ''' <summary>
    ''' Flags a sync when the last-update times differ, or when the counts differ and both were
    ''' read. A failed local time read yields DateTime.MinValue, which differs from any real remote
    ''' time, so that case also flags a sync. For example, a local time of 09:15 and a remote time
    ''' of 09:20 call UpdateSyncUI(True). LastTimerCheck is stamped whatever the outcome.
    ''' </summary>
    Private Sub AppointmentsLastUpdated()

        Dim localDatetime As DateTime = getLastAppointmentUpdateTimeLocal()
        Dim sdateRemote As DateTime = sm.GetLastAppointmentUpdate(_QuadaLia.SyncTransport)

        Dim totalAppts As Integer = getAppointmentCount()
        Dim totalApptsRemote As Integer = sm.GetAppointmentCount(_QuadaLia.SyncTransport)

        dLog("***Appointment Check***")
        dLog(String.Format("Last server update - {0} Count: {1}", sdateRemote, totalApptsRemote))
        dLog(String.Format("Last local update - {0} Count: {1}", localDatetime, totalAppts))

        If Not localDatetime.Equals(sdateRemote) OrElse (Not totalAppts.Equals(totalApptsRemote) AndAlso totalAppts <> -1 AndAlso totalApptsRemote <> -1) Then
            dLog("Appointments need syncing")
            _MainView.UpdateSyncUI(True)
        ElseIf totalAppts = -1 Then
            dLog("Could not get Local Appointment Count")
        ElseIf totalApptsRemote = -1 Then
            dLog("Could not get Remote Appointment Count")
        Else
            dLog("Appointments checked: " & Now.ToString)
            _MainView.UpdateSyncUI(False)
        End If

        LastTimerCheck = Now

    End Sub

    ''' <summary>
    ''' An empty table makes MAX return NULL, and CDate then throws; like a connection failure, that
    ''' case returns DateTime.MinValue.
    ''' </summary>
    Private Shared Function getLastAppointmentUpdateTimeLocal() As Date

        Dim sqlCmd As New SqlClient.SqlCommand("SELECT MAX([AppointmentLastUpdated]) FROM [Appointments]", New SqlClient.SqlConnection(SyncMaster.getLocalConnectionString))
        Dim result As DateTime

        Try
            sqlCmd.Connection.Open()
            result = CDate(sqlCmd.ExecuteScalar)
        Catch ex As Exception
            result = DateTime.MinValue
        Finally
            sqlCmd.Connection.Close()
        End Try

        Return result

    End Function

    ''' <summary>
    ''' Returns -1 on any failure, the value that callers test for before comparing counts.
    ''' </summary>
    Private Shared Function getAppointmentCount() As Integer

        Dim sqlCmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM [Appointments]", New SqlClient.SqlConnection(SyncMaster.getLocalConnectionString))
        Dim total As Integer

        Try
            sqlCmd.Connection.Open()
            total = CInt(sqlCmd.ExecuteScalar)
            sqlCmd.Connection.Close()
        Catch ex As Exception
            total = -1
        End Try

        Return total

    End Function

    Private Shared Function getNotesCount() As Integer

        Dim sqlCmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM [Notes]", New SqlClient.SqlConnection(SyncMaster.getLocalConnectionString))
        Dim total As Integer

        Try
            sqlCmd.Connection.Open()
            total = CInt(sqlCmd.ExecuteScalar)
            sqlCmd.Connection.Close()
        Catch ex As Exception
            total = -1
        End Try

        Return total

    End Function

#End Region

#Region "DB Sync calls"

    ''' <summary>
    ''' Stops the appointment check during the sync. It is started again when the sync finishes or
    ''' does not start.
    ''' </summary>
    Friend Sub SyncNow(ByVal RecreatingDB As Boolean)

        'Stop appt check while syncing

        If Not IsNothing(appt_tmr) Then
            ' The timer is discarded rather than paused; the sync worker or the line below
            ' recreates it.
            appt_tmr.Stop()
            appt_tmr = Nothing
        End If

        SyncGroup(ScopeGroup.All, RecreatingDB)
        ' syncInProgress is still False only if SyncGroup returned without starting a worker, for
        ' example because the local database could not be reached, so the timer is restarted here.
        ' When a worker is running, it restarts the timer itself when it finishes.
        If Not _MainView.syncInProgress Then StartApptCheckTimer()

    End Sub

    Protected Friend Sub SyncDocs()
        SyncFiles()
    End Sub

    ''' <summary>
    ''' The alias members share the numeric value of their group, and ProcessSyncGroup matches on
    ''' that value, so asking for AppointmentBook runs exactly the Appointments case. None has no
    ''' case and syncs nothing.
    ''' </summary>
    Enum ScopeGroup
        None
        Appointments
        Clients
        Others
        All
        Notes
        Maintenance
        Invoices
        ' The names the screens ask for, each standing for the group that holds its tables.
        AppointmentBook = Appointments
        ServerGroup_W2_2 = Appointments
        Addresses = Clients
        Main = Clients
        Notepad = Notes
        NotesCriteria = Notes
        SyncTransactions = Invoices
        Practice = Others
    End Enum

    ''' <summary>
    ''' Each member's name, through ToString, becomes the Sync Framework scope name for both
    ''' providers, so a name must match a provisioned scope. SyncMasterProcess runs All as every
    ''' other member in numeric order, with Clients moved first.
    ''' </summary>
    Public Enum Scope
        All = 1
        Appointments
        Clients
        Consultations
        Notes
        Referral
        Maintenance
        Invoices
        Other = 10
        AuditLog

    End Enum

    Public Enum SQLSyncArchitecture As Integer
        SQL_SQLCE
        SQL_SQL
        SQLAZURE_SQLCE
        SQLAZURE_SQL
    End Enum

    ''' <summary>
    ''' Written by SyncGroup or SyncScope on the caller's thread and read by ProcessSyncGroup on the
    ''' worker thread.
    ''' </summary>
    Private _scopeGroup As ScopeGroup

    ''' <summary>
    ''' Steps run in this order: refuse if a sync is already running; record the recreate flag;
    ''' unless recreating, make sure a SyncMaster exists and the local database answers, returning
    ''' quietly if it does not. The in-progress flag is set before the worker starts, so a second
    ''' caller sees it at once. When recreating, the SyncMaster is created later, on first use in
    ''' SyncScope.
    ''' </summary>
    Public Sub SyncGroup(ByVal SyncGroup As ScopeGroup, Optional ByVal RecreatingDB As Boolean = False)

        If _MainView.syncInProgress Then
            dLog("Sync already in progress - skipping")
            Return
        End If

        _recreatingDB = RecreatingDB

        If Not RecreatingDB Then
            If IsNothing(sm) Then
                CreateSyncMaster()
            End If
            'Doesn't need to check connection when RecreatingDB
            If Not sm.canConnectToLocalDatabase() Then Return
        End If

        'Set UI during sync

        _MainView.syncInProgress = True
        _scopeGroup = SyncGroup

        ' A new worker is made for every sync; assigning it to the WithEvents field attaches
        ' syncBGWorker_DoWork to it.
        _syncBGWorker = New System.ComponentModel.BackgroundWorker()
        _syncBGWorker.WorkerReportsProgress = True
        _syncBGWorker.RunWorkerAsync()


    End Sub

    ''' <summary>
    ''' Resets _scopeGroup to None and rethrows, which ends the remaining scopes of the current
    ''' group; the sync worker catches and logs the exception. Most per-scope failures are already
    ''' caught and logged inside SyncMasterProcess and never reach this point.
    ''' </summary>
    Public Sub SyncScope(ByVal _scope As Scope)

        Try

            If IsNothing(sm) Then
                CreateSyncMaster()
            End If

            dLog(String.Format("Syncing: {0}", _scope.ToString))

            sm.SyncMasterProcess(_scope)

        Catch ex As Exception

            _scopeGroup = ScopeGroup.None
            Throw ex

        End Try

    End Sub

    Public Sub CreateSyncMaster()
        sm = New SyncMaster(Me)
    End Sub

#End Region

    ''' <summary>
    ''' Runs on the sync worker thread. Scopes run one at a time in the order listed, because each
    ''' SyncScope call finishes its synchronization before returning.
    ''' </summary>
    Private Sub ProcessSyncGroup()

        Select Case _scopeGroup
            Case ScopeGroup.Appointments
                'Clients needs to go first as both referral and appts need a clientid from clients

                SyncScope(Scope.Clients)
                SyncScope(Scope.Referral)
                SyncScope(Scope.Appointments)
                SyncScope(Scope.Consultations)

            Case ScopeGroup.Clients
                SyncScope(Scope.Clients)
                SyncScope(Scope.Consultations)
                SyncScope(Scope.Referral)
            Case ScopeGroup.Others
                SyncScope(Scope.Other)
            Case ScopeGroup.All
                SyncScope(Scope.All)
            Case ScopeGroup.Invoices
                SyncScope(Scope.Invoices)
            Case ScopeGroup.Maintenance
                SyncScope(Scope.Maintenance)
            Case ScopeGroup.Notes
                SyncScope(Scope.Notes)
        End Select

    End Sub

    '''''''''''''''''''''''''''
    'Background Workers'''''''
    '''''''''''''''''''''''''''

    Private Sub _bgwConnectDrive_DoWork(ByVal sender As Object, _
    ByVal e As system.componentmodel.DoWorkEventArgs) _
    Handles _bgwConnectDrive.DoWork

        ' The FileSync is created here on first use if the document worker has not already created
        ' it.
        If IsNothing(fs) Then
            fs = New FileSync(_QuadaLia)
        End If

        fs.CheckConnection()

    End Sub

    ''' <summary>
    ''' Only releases the reference; ConnectDrive always assigns a new worker anyway.
    ''' </summary>
    Private Sub _bgwConnectDrive_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles _bgwConnectDrive.RunWorkerCompleted

        _bgwConnectDrive = Nothing

    End Sub

    Private Sub bgwDocs_DoWork(ByVal sender As Object, _
        ByVal e As system.componentmodel.DoWorkEventArgs) _
        Handles _bgwDocs.DoWork

        If IsNothing(fs) Then
            fs = New FileSync(_QuadaLia)
        End If

        fs.SyncFiles()

    End Sub

    ''' <summary>
    ''' Clears the in-progress flag that SyncFiles checks, passes the FileSync message and result to
    ''' the log and to FileSyncCompleted, then removes the view handler that SyncFiles added.
    ''' </summary>
    Private Sub bgwDocs_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles _bgwDocs.RunWorkerCompleted


        fs.filesyncInProgress = False

        Dim FileSyncMsg As String = fs.FileSyncMsg
        Dim FileSyncResult As Boolean = fs.FileSyncResult

        dLog(FileSyncMsg)

        RaiseEvent FileSyncCompleted(FileSyncMsg, FileSyncResult)

        RemoveHandler FileSyncCompleted, AddressOf _MainView.FileSyncCompleted

    End Sub

    ''' <summary>
    ''' Runs entirely on the worker thread, so the view calls made here and in the completion
    ''' routines happen off the UI thread. Errors are only logged; the in-progress flag is always
    ''' cleared afterwards.
    ''' </summary>
    Private Sub syncBGWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles _syncBGWorker.DoWork

        Try
            ProcessSyncGroup()
            e.Result = 0
        Catch ex As Exception
            dLog(ex.Message)
        End Try

        _MainView.syncInProgress = False
        ' docs_tmr is Nothing only before OnStart or after OnStop, so a sync that finishes after
        ' shutdown does not bring the appointment timer back.
        If docs_tmr IsNot Nothing Then StartApptCheckTimer()

        If _recreatingDB Then
            DBSyncCompleteStartup()
        Else
            DBSyncComplete()
        End If

    End Sub

    ''' <summary>
    ''' Keeps only the last folder and the file name of the source path. For example,
    ''' C:\Docs\Client12\scan.pdf is copied, overwriting any existing file, to
    ''' RemoteDocumentPath\Client12\scan.pdf. A path with no separator makes ElementAt fail, and
    ''' that is logged like any other copy error.
    ''' </summary>
    Public Shared Sub UploadFile(ByVal File As String)

        Try

            Dim sFileArr() As String = File.Split("\"c, "/"c)
            Dim FileName As String = sFileArr.Last
            Dim folderName As String = sFileArr.ElementAt(sFileArr.Count - 2)
            My.Computer.FileSystem.CopyFile(File, System.IO.Path.Combine(_QuadaLia.RemoteDocumentPath, String.Format("{0}\{1}", folderName, FileName)), True)

        Catch ex As Exception
            Logger.Log(String.Format("Unable to upload file {0} - ", File) & ex.Message, False)
        End Try

    End Sub

    ''' <summary>
    ''' The view handler is added before the in-progress test and removed on both outcomes: here on
    ''' refusal, or in bgwDocs_RunWorkerCompleted after a run. A Nothing fs means no document sync
    ''' has run yet.
    ''' </summary>
    Private Sub SyncFiles()

        AddHandler FileSyncCompleted, AddressOf _MainView.FileSyncCompleted

        If IsNothing(fs) OrElse Not fs.filesyncInProgress Then
            dLog("**FileSync Started**")
            _bgwDocs = New System.ComponentModel.BackgroundWorker()
            _bgwDocs.RunWorkerAsync()
        Else
            dLog("**Aborting FileSync Start - another sync already in progress**")
            RaiseEvent FileSyncCompleted("**Aborting FileSync Start - another sync already in progress**", False)
            RemoveHandler FileSyncCompleted, AddressOf _MainView.FileSyncCompleted
        End If

    End Sub

    ''' <summary>
    ''' Each call replaces the field with a new worker, which fs.CheckConnection then runs in the
    ''' background.
    ''' </summary>
    Friend Sub ConnectDrive()
        _bgwConnectDrive = New System.ComponentModel.BackgroundWorker()
        _bgwConnectDrive.RunWorkerAsync()

    End Sub

    ''' <summary>
    ''' Called once from the constructor; paths use Today, so they name the start-up day's files.
    ''' </summary>
    Private Sub InitLogFiles()

        DBLogInit()
        FileLogInit()

    End Sub

    Private Sub FileLogInit()

        'Set File Log paths

        Dim FileSyncLog As String = _QuadaLia.SyncLog

        ' The name has the form SyncLog folder\FileSyncLog_yyyy-MM-dd.txt, one file per day.
        _todaysFileLog = String.Format("{0}\FileSyncLog_{1}.txt", FileSyncLog, Format(Today, "yyyy-MM-dd"))

        If Not My.Computer.FileSystem.FileExists(_todaysFileLog) Then
            fileLog("New log file created")
        End If


        'OFFSET CALCULATION

        'calculate start size of log for offset on startup

        If lastMaxOffsetFileLog = 0 Then

            ' FileMode.Open throws if the file does not exist, so the file must be present at this
            ' point. FileShare.ReadWrite allows the read while the logger has the file open for
            ' writing.
            Using reader As New StreamReader(New FileStream(_todaysFileLog, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
                lastMaxOffsetFileLog = reader.BaseStream.Length
            End Using
        End If

        'LOGGER

        If Not IsNothing(_fswFileLog) Then
            ' Any previous watcher stops raising events before it is replaced.
            _fswFileLog.EnableRaisingEvents = False
            _fswFileLog = Nothing
        End If

        ' The filter is the bare file name, so only changes to today's file in the log folder are
        ' watched.
        _fswFileLog = New FileSystemWatcher(FileSyncLog, My.Computer.FileSystem.GetName(_todaysFileLog))
        _fswFileLog.EnableRaisingEvents = True

    End Sub

    Private Sub DBLogInit()

        'Set DB Log paths

        Dim DBSyncLog As String = _QuadaLia.SyncLog
        ' Shares the log folder with the file-sync log, but uses the SyncLog_ prefix.
        _todaysDBLog = String.Format("{0}\SyncLog_{1}.txt", DBSyncLog, Format(Today, "yyyy-MM-dd"))


        If Not My.Computer.FileSystem.FileExists(_todaysDBLog) Then
            dLog("New log file created")
        End If

        'OFFSET CALCULATION

        'calculate start size of log for offset on startup

        If lastMaxOffsetDBLog = 0 Then

            ' Same measurement as FileLogInit; an empty file measures zero, so it is measured
            ' again on the next init.
            Using reader As New StreamReader(New FileStream(_todaysDBLog, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
                lastMaxOffsetDBLog = reader.BaseStream.Length
            End Using
        End If

        'LOGGER

        If Not IsNothing(_fswDBLog) Then
            _fswDBLog.EnableRaisingEvents = False
            _fswDBLog = Nothing
        End If

        _fswDBLog = New FileSystemWatcher(DBSyncLog, My.Computer.FileSystem.GetName(_todaysDBLog))
        _fswDBLog.EnableRaisingEvents = True


    End Sub

    '''''''''''''''''''''''''''''''
    'Sync Master class - start sync
    '''''''''''''''''''''''''''''''

#Region "SyncMaster"

    ''' <summary>
    ''' Each MPSync creates its own instance and hands itself in for logging. Every scope sync
    ''' builds a fresh orchestrator and providers, so no sync state is carried from one scope to the
    ''' next apart from the running total and the last-scope flag.
    ''' </summary>
    Private Class SyncMaster

        Private _abortingSync As Boolean
        Private _scopesyncing As Boolean
        Private _syncStats As SyncOperationStatistics
        Private _clientCn As IDbConnection
        Private _currentTable As String

        ''' <summary>
        ''' Back-reference to the owning MPSync; all logging from this class goes through its dLog.
        ''' </summary>
        Private WithEvents _syncView As MPSync
        Private WithEvents _localProvider As RelationalSyncProvider
        Private WithEvents _remoteProxy As SqlSyncProviderProxy
        Private WithEvents _remoteProvider As SqlSyncProvider
        Private _sqlClientConnStr As String
        Private _sqlServerConnStr As String
        Private WithEvents _orchestrator As Microsoft.Synchronization.SyncOrchestrator
        Private _OrchestratorState As SyncOrchestratorState
        Private _CurrentScope As Scope
        ''' <summary>
        ''' True only while AuditLog is syncing; orchestrator_StateChanged uses it to log completion
        ''' once at the end of a full run.
        ''' </summary>
        Private _lastScope As Boolean
        ''' <summary>
        ''' Running total of uploaded and downloaded changes across the scopes of one All run; reset
        ''' to zero when that run starts.
        ''' </summary>
        Private TotalChanges As Integer

        Public Sub New(ByVal syncView As MPSync)
            _syncView = syncView
        End Sub

        Private Sub New()
        End Sub


        Private Property OrchestratorState() As SyncOrchestratorState
            Get
                Return _OrchestratorState
            End Get
            Set(value As SyncOrchestratorState)
                _OrchestratorState = value
            End Set
        End Property

        Public Property CurrentScope() As Scope
            Get
                Return _CurrentScope
            End Get
            Set(value As Scope)
                _CurrentScope = value
            End Set
        End Property

        ''' <summary>
        ''' A new orchestrator starts in the Ready state, which SyncMasterProcess requires before it
        ''' synchronizes. The local provider uses the current scope name on the local connection. If
        ''' the batching setup fails, the method returns with no providers attached to the
        ''' orchestrator.
        ''' </summary>
        Private Sub CreateProviders()

            _syncView.dLog("CreateProviders", True)

            Try
                _orchestrator = New SyncOrchestrator
                _orchestrator.LocalProvider = Nothing
                _orchestrator.RemoteProvider = Nothing
            Catch ex As Exception

            End Try


            'Local Provider
            _localProvider = Nothing

            'Remote Provider
            _remoteProxy = Nothing
            _remoteProvider = Nothing

            _sqlClientConnStr = getLocalConnectionString()
            _sqlServerConnStr = getNetworkConnectionString()

            _syncView.dLog("Pre-Local Provider creation", True)

            _clientCn = New SqlClient.SqlConnection(_sqlClientConnStr)

            _localProvider = New SqlSyncProvider(CurrentScope.ToString, CType(_clientCn, SqlClient.SqlConnection))

            Dim batchingDirectory As String = IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.Temp, "Batch")

            Try

                ' Setting a memory cache size turns on Sync Framework batching, which is why a
                ' batching directory under the user's temporary folder is created and assigned
                ' next.
                _localProvider.MemoryDataCacheSize = 16384
                If Not My.Computer.FileSystem.DirectoryExists(batchingDirectory) Then
                    My.Computer.FileSystem.CreateDirectory(batchingDirectory)
                End If

                _localProvider.BatchingDirectory = batchingDirectory
                _localProvider.CleanupBatchingDirectory = False

            Catch ex As Exception
                _syncView.dLog(ex.Message)
                _scopesyncing = False
                Return
            End Try

            _orchestrator.LocalProvider = _localProvider

            Select Case MPSync._QuadaLia.SyncTransport
                Case "WEB"
                    _syncView.dLog("Pre Remote Proxy creation (WEB)", True)

                    ' The WEB proxy receives the scope name, the remote connection string, the
                    ' serialized local time zone and the settings, and is told the client time
                    ' zone before the orchestrator is given it.
                    _remoteProxy = New SqlSyncProviderProxy(CurrentScope.ToString, _sqlServerConnStr,
                                                         TimeZoneInfo.Local.ToSerializedString, MPSync._QuadaLia)

                    _syncView.dLog("TimeZone = " & TimeZoneInfo.Local.StandardName, True)


                    _remoteProxy.SetClientTimeZone()
                    _syncView.dLog("Post-Remote Proxy creation", True)

                    _orchestrator.RemoteProvider = _remoteProxy

                Case "LAN"
                    _syncView.dLog("Pre Remote Provider creation (LAN)", True)

                    _remoteProvider = New SqlSyncProvider(CurrentScope.ToString, New SqlClient.SqlConnection(_sqlServerConnStr))
                    _remoteProvider.BatchingDirectory = batchingDirectory
                    _remoteProvider.CleanupBatchingDirectory = True

                    _orchestrator.RemoteProvider = _remoteProvider
                ' With an unknown transport, the orchestrator has no remote provider, so the
                ' synchronize step in SyncMasterProcess fails and the error is logged there.
                Case Else
                    _syncView.dLog("Sync Transport method not defined - aborting")

            End Select

        End Sub

        ''' <summary>
        ''' With All, the method calls itself once for each other scope; each inner call builds its
        ''' own providers and catches and logs its own errors, so one failing scope does not stop
        ''' the ones after it. For a single scope, it synchronizes only while the orchestrator is
        ''' Ready or Canceled, records the statistics, and always closes a WEB proxy in the Finally
        ''' block.
        ''' </summary>
        Public Sub SyncMasterProcess(ByVal _scope As Scope)

            CurrentScope = _scope

            If CurrentScope = Scope.All Then

                Try
                    TotalChanges = 0

                    ' Enum.GetValues returns values sorted by number and Clients is moved to the
                    ' front, so scopes run as Clients, Appointments, Consultations, Notes, Referral,
                    ' Maintenance, Invoices, Other, then AuditLog. AuditLog must keep the highest
                    ' value because it is treated as the final scope.
                    For Each s As Scope In [Enum].GetValues(GetType(Scope)).Cast(Of Scope)().OrderBy(Function(x) If(x = Scope.Clients, 0, 1))

                        ' Skipping All keeps the recursive call from looping back into this branch
                        ' forever.
                        If s = Scope.All Then Continue For

                        _syncView.dLog("Syncing " & s.ToString, False)
                        _scopesyncing = True
                        ' Each recursive call sets CurrentScope to s, so after the loop
                        ' CurrentScope is left at the last scope run.
                        SyncMasterProcess(s)
                    Next

                    _syncView.dLog(String.Format("Finished sync {0}: Total Changes = {1}", Now.ToLocalTime, TotalChanges), False)

                Catch ex As Exception
                    _syncView.dLog(ex.Message, False)
                End Try
            Else

                CreateProviders()

                Try

                    If _orchestrator.State = SyncOrchestratorState.Ready OrElse _orchestrator.State = SyncOrchestratorState.Canceled Then
                        If CurrentScope = Scope.AuditLog Then
                            _lastScope = True
                        Else
                            _lastScope = False
                        End If

                        _syncStats = SynchronizeProviders()

                        RecordSyncSummary(_syncStats)

                        Return
                    Else
                        If _orchestrator.State = SyncOrchestratorState.Canceled Then
                            Return
                        End If
                    End If

                Catch ex As Exception

                    _syncView.dLog(ex.Message, False)

                Finally

                    If Not IsNothing(_remoteProxy) Then
                        _remoteProxy.CloseProxy()
                    End If

                End Try
            End If

        End Sub

        ''' <summary>
        ''' Returns the version as a string, with "-1" when it cannot be read: a LAN query failure,
        ''' a value CInt cannot convert, a WEB proxy failure, or a transport that is neither LAN nor
        ''' WEB.
        ''' </summary>
        Friend Function GetDBVersion() As String

            Dim DBVersion As Integer = -1

            Select Case MPSync._QuadaLia.SyncTransport
                Case "LAN"
                    Dim c As New SqlClient.SqlCommand("SELECT DBVersion FROM [Version]", New SqlClient.SqlConnection(getNetworkConnectionString))

                    Try
                        c.Connection.Open()
                        DBVersion = CInt(c.ExecuteScalar)
                        c.Connection.Close()

                    Catch ex As Exception

                        _syncView.dLog("Error getting Remote DB Version: " & ex.Message)
                        DBVersion = -1

                    Finally
                        c.Connection.Close()

                    End Try

                Case "WEB"
                    ' The WEB proxy is built with the Appointments scope name only so that it can
                    ' run the version call, and it is closed in the Finally block.
                    Dim WProxy As New SqlSyncProviderProxy("Appointments", getNetworkConnectionString,
                                                       TimeZoneInfo.Local.ToSerializedString, MPSync._QuadaLia)

                    Try
                        DBVersion = WProxy.NetworkDBVersion()
                    Catch ex As Exception
                        _syncView.dLog("Connection to server Failed")
                    Finally
                        WProxy.CloseProxy()
                    End Try
            End Select
            Return CStr(DBVersion)

        End Function

        ''' <summary>
        ''' The schema check runs before Synchronize, because a local scope that has not been
        ''' provisioned cannot take part. A local provider that is not a SqlSyncProvider makes
        ''' TryCast return Nothing, and the check is then skipped.
        ''' </summary>
        Public Function SynchronizeProviders() As SyncOperationStatistics

            ' Set the direction of sync session to Upload and Download.
            _orchestrator.Direction = SyncDirectionOrder.UploadAndDownload

            _syncView.dLog("Check Schema", True)
            'Schema check
            CheckIfSQLProviderNeedsSchema(TryCast(_orchestrator.LocalProvider, SqlSyncProvider))

            _syncView.dLog("Sync Start", True)
            ' Start the synchronization process. 

            _syncStats = _orchestrator.Synchronize()

            Return _syncStats
        End Function
#Region "Sync events"

        ''' <summary>
        ''' If the local database lacks the scope, the scope description is fetched from the remote
        ''' side (a direct query on LAN, the proxy on WEB), loaded into a provisioning object and
        ''' applied to the local connection, which creates the scope and its tracking objects. The
        ''' loop body runs once on success.
        ''' </summary>
        Private Sub CheckIfSQLProviderNeedsSchema(ByVal localProvider As SqlSyncProvider)

            If Not localProvider Is Nothing Then

                Dim localClientConnection As SqlClient.SqlConnection = CType(localProvider.Connection, SqlClient.SqlConnection)

                ' To upload changes, the scopes and tracking tables for the scopes
                ' must exist.
                ' SqlSyncScopeProvisioning implements the common provisioning 
                ' that works for any scope.
                Dim clientConfig As SqlSyncScopeProvisioning = New SqlSyncScopeProvisioning()

                Dim scopeName As String = localProvider.ScopeName
                Dim serverDesc As DbSyncScopeDescription

                Dim successfulCheck As Boolean = False

                ' A SqlException is logged and, like any other exception, leaves this loop and
                ' reaches SyncMasterProcess, which logs it and ends this scope.
                While Not successfulCheck

                    Try

                        ' Check if client has the base table scope and tracking table
                        ' already.
                        If Not clientConfig.ScopeExists(scopeName, localClientConnection) Then

                            _syncView.dLog(String.Format("AfterSetCredentials - ScopeName: {0}", scopeName), True)

                            serverDesc = Nothing

                            ' In order to upload data from the client,
                            ' the schema configuration information is obtained  
                            ' from the server and applied to the client.  

                            Select Case MPSync._QuadaLia.SyncTransport
                                Case "LAN"
                                    ' On LAN this reads from the _remoteProvider connection that
                                    ' CreateProviders set up for the same scope.
                                    serverDesc = SqlSyncDescriptionBuilder.GetDescriptionForScope(scopeName, CType(_remoteProvider.Connection, SqlClient.SqlConnection))
                                Case "WEB"
                                    serverDesc = _remoteProxy.GetScopeDescription(scopeName)
                            End Select


                            _syncView.dLog(String.Format("PrePopulateScope - ScopeName: {0}", scopeName), True)

                            clientConfig.PopulateFromScopeDescription(serverDesc)
                            _syncView.dLog(String.Format("PostPopulateScope - ScopeName: {0}", scopeName), True)

                            clientConfig.Apply(localClientConnection)

                            _syncView.dLog(String.Format("Post Apply Scope - ScopeName: {0}", scopeName), True)

                        End If

                        successfulCheck = True
                    Catch ex As SqlClient.SqlException
                        _syncView.dLog(String.Format("Error checking if Scope Exists - {0}", CurrentScope.ToString), False)
                        Throw

                    End Try
                End While

            End If

        End Sub

        ''' <summary>
        ''' Adds uploads and downloads to the run total; for example, 3 uploaded and 5 downloaded
        ''' changes add 8. In the verbose summary, placeholder {1} is the line break that separates
        ''' the fields.
        ''' </summary>
        Private Sub RecordSyncSummary(ByVal syncStats As SyncOperationStatistics)
            Dim TotalScopeChanges As Integer = syncStats.UploadChangesTotal + syncStats.DownloadChangesTotal

            TotalChanges += TotalScopeChanges

            If Logger.VerboseLoggingOn Then

                _syncView.dLog(String.Format("{1}************** Scope summary: {0} ****************{1}Started: {2}{1}Downloaded records Applied: {4}{1}Downloaded records Failed: {5}{1}Uploaded records Applied: {6}{1}Uploaded records Failed: {7}{1}Ended: {3}{1}", CurrentScope.ToString, vbCrLf, syncStats.SyncStartTime, syncStats.SyncEndTime, syncStats.DownloadChangesApplied, syncStats.DownloadChangesFailed, syncStats.UploadChangesApplied, syncStats.UploadChangesFailed), True)

            Else

                _syncView.dLog(String.Format("Total records updated - {0} = {1}", CurrentScope.ToString, TotalScopeChanges), False)

            End If

        End Sub

        ''' <summary>
        ''' Reached only from orchestrator_StateChanged, at the end of the last scope; it logs
        ''' completion and clears the per-run flags.
        ''' </summary>
        Private Sub SyncComplete()
            _syncView.dLog("Sync Completed")
            _scopesyncing = False
            _abortingSync = False

        End Sub


        'Prep to report data back to the view 
        Public Property CurrentSyncTable() As String
            Get
                Return _CurrentSyncTable
            End Get
            Set(value As String)
                _CurrentSyncTable = value
            End Set
        End Property

        Private _CurrentSyncTable As String

        Private _currentSyncStage As DbSyncStage = DbSyncStage.ReadingMetadata

        ''' <summary>
        ''' Logs only when verbose logging is on. Delete, insert and update stages report counts
        ''' such as "12/40", meaning changes applied out of total changes; the metadata and schema
        ''' stages leave the message empty, so an empty verbose line is logged.
        ''' </summary>
        Private Sub Report(ByVal args As DbSyncProgressEventArgs, ByVal SyncProviderType As String)

            If Not MPSync._QuadaLia.VerboseLogging Then Return

            Dim message As String = String.Empty

            _currentTable = args.TableProgress.TableName

            If _currentTable IsNot Nothing Then

                ' Table names are split at capitals for display and kept, so later events in which
                ' the table name is Nothing still show the last table name.
                _currentTable = SplitCamelCase(_currentTable)
                CurrentSyncTable = _currentTable 'Track current sync table for logging

            End If

            If args.Stage <> _currentSyncStage Then
                _currentSyncStage = args.Stage
            End If

            Dim sChanges As String = String.Format("{0}/{1}", args.TableProgress.ChangesApplied, args.TableProgress.TotalChanges)

            Select Case args.Stage

                Case DbSyncStage.ApplyingDeletes
                    message = String.Format("Applying deletions ({2}) : {0} : Deletions: {1} : Total Changes: {3} ",
                        CurrentSyncTable, args.TableProgress.Deletes, SyncProviderType, sChanges)

                Case DbSyncStage.ApplyingInserts
                    message = String.Format("Applying insertions ({2}) : {0} : Inserts: {1} : Total Changes: {3}", CurrentSyncTable, args.TableProgress.Inserts, SyncProviderType, sChanges)
                Case DbSyncStage.ApplyingUpdates

                    message = String.Format("Applying updates ({2}) : {0} : Updates:{1}: Total Changes: {3}", CurrentSyncTable, args.TableProgress.Updates, SyncProviderType, sChanges)

                Case DbSyncStage.SelectingChanges
                    message = String.Format("Looking for changes on {0} - {1}", SyncProviderType, CurrentSyncTable)

                Case DbSyncStage.ReadingMetadata

                Case DbSyncStage.WritingMetadata

                Case DbSyncStage.ApplyingChanges

                Case DbSyncStage.CleanupMetadata

                Case DbSyncStage.ReadingSchema

            End Select

            _syncView.dLog(message, True)

        End Sub

        ''' <summary>
        ''' Puts a space before every capital letter and trims the leading one, so AppointmentTypes
        ''' becomes "Appointment Types" and a run of capitals such as SMSLog becomes "S M S Log".
        ''' </summary>
        Public Shared Function SplitCamelCase(ByVal input As String) As String
            Return Text.RegularExpressions.Regex.Replace(input, "([A-Z])", " $1", Text.RegularExpressions.RegexOptions.Compiled).Trim()
        End Function


        Private Sub orchestrator_StateChanged(ByVal sender As Object, ByVal e As SyncOrchestratorStateChangedEventArgs) Handles _orchestrator.StateChanged

            OrchestratorState = e.NewState

            ' True only during the last scope, when the orchestrator moves from an active state
            ' back to Ready or Canceled, which happens once when that scope's synchronization
            ' ends.
            If _lastScope AndAlso e.OldState <> SyncOrchestratorState.Canceled AndAlso e.OldState <> SyncOrchestratorState.Ready AndAlso (e.NewState = SyncOrchestratorState.Canceled Or e.NewState = SyncOrchestratorState.Ready) Then
                SyncComplete()
            End If

        End Sub

        ''' <summary>
        ''' Only the local provider's progress is handled, and it is reported with the label
        ''' "Local".
        ''' </summary>
        Private Sub _localProvider_SyncProgress(ByVal sender As Object, ByVal e As DbSyncProgressEventArgs) Handles _localProvider.SyncProgress
            Report(e, "Local")
        End Sub

#End Region

        ''' <summary>
        ''' Queries the Version table, so a database that is reachable but has no such table is also
        ''' reported as unreachable; a failure is logged to the view and returns False.
        ''' </summary>
        Friend Function canConnectToLocalDatabase() As Boolean

            Using c As IDbCommand = getLocalDBCommand()
                Try

                    With c
                        .CommandType = CommandType.Text
                        .CommandText = "Select * from Version"
                        .Connection.Open()
                        .ExecuteScalar()
                    End With

                    Return True

                Catch ex As Exception
                    _syncView.dLog("Failed Connection to local db", False)
                    Return False
                Finally
                    c.Connection.Close()
                End Try

            End Using

        End Function

        ''' <summary>
        ''' Returns a command with a new connection that has not been opened; the caller opens it
        ''' and closes it.
        ''' </summary>
        Friend Shared Function getLocalDBCommand() As IDbCommand

            Dim c As New SqlClient.SqlCommand()
            Dim cn As New SqlClient.SqlConnection
            cn.ConnectionString = getLocalConnectionString()
            c.Connection = cn

            Return c

        End Function

        Friend Shared Function getLocalConnectionString() As String

            ' Built fresh from the current settings on every call, using SQL login credentials.
            Dim _SQLClientConnection As String = "Data Source={0};" & "Initial Catalog={1};Persist Security Info=True;" & "User ID={2};Password={3}"

            Return String.Format(_SQLClientConnection, MPSync._QuadaLia.LocalSQLServer, MPSync._QuadaLia.LocalDBName,
                                 MPSync._QuadaLia.LocalDBUsername, _QuadaLia.LocalDBPassword)

        End Function

        Friend Shared Function getNetworkConnectionString() As String

            Dim _SQLServerConnection As String = "Data Source={0};" & "Initial Catalog={1};Persist Security Info=True;" & "User ID={2};Password={3}"

            Return String.Format(_SQLServerConnection, MPSync._QuadaLia.NetworkSQLServer, MPSync._QuadaLia.NetworkDBName,
                                 MPSync._QuadaLia.NetworkDBUsername, _QuadaLia.NetworkDBPassword, False)

        End Function

        ''' <summary>
        ''' On LAN, a failed query is logged and returns DateTime.MinValue. On WEB, a failure is not
        ''' caught here, so the exception goes to the caller once the proxy is closed. Any other
        ''' transport returns Nothing, which for DateTime is DateTime.MinValue.
        ''' </summary>
        Friend Function GetLastAppointmentUpdate(ByVal SyncTransport As String) As DateTime

            Select Case SyncTransport
                Case "LAN"
                    Dim sqlCmd As New SqlClient.SqlCommand("SELECT MAX(AppointmentLastUpdated) FROM [Appointments]", New SqlClient.SqlConnection(getNetworkConnectionString))
                    Dim result As DateTime

                    Try
                        sqlCmd.Connection.Open()
                        result = CDate(sqlCmd.ExecuteScalar)
                        sqlCmd.Connection.Close()
                    Catch ex As Exception
                        _syncView.dLog("Error getting Remote Last Appointment Update: " & ex.Message)
                        result = DateTime.MinValue
                    Finally
                        sqlCmd.Connection.Close()
                    End Try


                    Return result
                Case "WEB"
                    Dim WProxy As New SqlSyncProviderProxy("Appointments", getNetworkConnectionString,
                                                           TimeZoneInfo.Local.ToSerializedString, MPSync._QuadaLia)

                    Dim result As DateTime
                    Try
                        result = WProxy.LastAppointmentUpdate()
                    Finally
                        WProxy.CloseProxy()
                    End Try

                    Return result
                Case Else
                    Return Nothing
            End Select

        End Function

        Friend Function GetAppointmentCount(ByVal SyncTransport As String) As Integer

            ' The starting value of -1 is what an unknown transport returns; on WEB, proxy
            ' failures throw instead of returning -1.
            Dim total As Integer = -1

            Select Case SyncTransport
                Case "LAN"
                    Dim sqlCmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM [Appointments]", New SqlClient.SqlConnection(getNetworkConnectionString))


                    Try
                        sqlCmd.Connection.Open()
                        total = CInt(sqlCmd.ExecuteScalar)
                        sqlCmd.Connection.Close()
                    Catch ex As Exception
                        _syncView.dLog("Error getting Remote Appointment Count: " & ex.Message)
                        total = -1
                    Finally
                        sqlCmd.Connection.Close()
                    End Try

                Case "WEB"
                    Dim WProxy As New SqlSyncProviderProxy("Appointments", getNetworkConnectionString,
                                                           TimeZoneInfo.Local.ToSerializedString, MPSync._QuadaLia)

                    Try
                        total = WProxy.AppointmentCount()
                    Finally
                        WProxy.CloseProxy()
                    End Try

            End Select
            Return total

        End Function

        ''' <summary>
        ''' Same LAN and WEB split as GetAppointmentCount, but against the Notes table and with a
        ''' proxy built on the Notes scope name; a LAN failure returns -1.
        ''' </summary>
        Friend Function GetNotesCount(ByVal SyncTransport As String) As Integer

            Select Case SyncTransport
                Case "LAN"
                    Dim sqlCmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM [Notes]", New SqlClient.SqlConnection(getNetworkConnectionString))
                    Dim total As Integer

                    Try
                        sqlCmd.Connection.Open()
                        total = CInt(sqlCmd.ExecuteScalar)
                        sqlCmd.Connection.Close()
                    Catch ex As Exception
                        _syncView.dLog("Error getting Remote Notes Count: " & ex.Message)
                        total = -1
                    Finally
                        sqlCmd.Connection.Close()
                    End Try

                    Return total
                Case "WEB"
                    Dim WProxy As New SqlSyncProviderProxy("Notes", getNetworkConnectionString,
                                                           TimeZoneInfo.Local.ToSerializedString, MPSync._QuadaLia)

                    Dim result As Integer
                    Try
                        result = WProxy.NotesCount()
                    Finally
                        WProxy.CloseProxy()
                    End Try

                    Return result

            End Select

        End Function

    End Class

#End Region

End Class
