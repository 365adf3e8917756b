''' <summary>
''' LoadLogger must run before Log, fLog or ClearLogs, because every log path is built from the
''' settings held in _lanneVel.
''' </summary>
Module Logger

    Private _lanneVel As MPPresenter.QuadaLia
    Public Sub LoadLogger(LANNEVEL As MPPresenter.QuadaLia)

        _lanneVel = LANNEVEL
    End Sub

    ''' <summary>
    ''' Log to the database synclog
    ''' </summary>
    ''' <param name="message">What to put in the log</param>
    ''' <param name="verboseMessage">this is a verbose message</param>
    Public Sub Log(ByVal message As String, Optional verboseMessage As Boolean = False)
        'Don't put in a message if it is flagged as a verboseMessage unless we have logging set to true from
        'the button on the Sync View for Verbose Logging
        If verboseMessage Then

            ' Database log verbosity follows the settings flag, while fLog follows the separate
            ' VerboseLoggingOn field, so the two switches are set independently.
            If _lanneVel.VerboseLogging = False Then
                Return
            End If
        End If

        Try
            ' The path is recomputed on every call, so writes roll to a new dated file at midnight
            ' with no extra handling.
            System.IO.File.AppendAllText(sl(), String.Format("{0} - {1}{2}", DateTime.Now, message, vbCrLf))
        Catch e As IO.IOException
            'soaktest fails on this
        Catch ex As UnauthorizedAccessException
            ' otherwise a windows popup may shutdown the service
            MsgBox("Error - unable to write to the Sync Log File at " & sl, MsgBoxStyle.Critical, "vellaLix")
        End Try
    End Sub

    ''' <summary>
    ''' Renames today's database and file logs out of the way, so later writes start a fresh file
    ''' for the same date.
    ''' </summary>
    Public Sub ClearLogs()
        Dim index As Integer = 0
        Dim fileMoveNotComplete As Boolean = False
        Do While fileMoveNotComplete = False
            If Not IO.File.Exists(sl()) Then Exit Do
            Try
                Dim syncLog As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(sl())
                ' FileInfo.Name keeps the extension, so Synclog_<date>.txt becomes
                ' Synclog_<date>.txt_0.txt. If that name is taken, the loop tries _1, then _2; any other failure ends it.
                My.Computer.FileSystem.MoveFile(sl(), IO.Path.Combine(syncLog.DirectoryName, String.Format("{0}_{1}.txt", syncLog.Name, index)))
                ' Writing here recreates today's log, so the new file's first line marks the
                ' rollover.
                Log("New logfile created")
                fileMoveNotComplete = True
            Catch ex As Exception
                If Not IO.File.Exists(IO.Path.Combine(IO.Path.GetDirectoryName(sl()), String.Format("{0}_{1}.txt", IO.Path.GetFileName(sl()), index))) Then Exit Do
                index = index + 1
            End Try
        Loop
        ' The file log gets its own index sequence, starting again from 0.
        index = 0
        fileMoveNotComplete = False
        Do While fileMoveNotComplete = False
            If Not IO.File.Exists(fsl) Then Exit Do
            Try
                Dim syncLog As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(fsl)
                My.Computer.FileSystem.MoveFile(fsl, IO.Path.Combine(syncLog.DirectoryName, String.Format("{0}_{1}.txt", syncLog.Name, index)))
                fLog("New logfile created")
                fileMoveNotComplete = True
            Catch ex As Exception
                If Not IO.File.Exists(IO.Path.Combine(IO.Path.GetDirectoryName(fsl), String.Format("{0}_{1}.txt", IO.Path.GetFileName(fsl), index))) Then Exit Do
                index = index + 1
            End Try
        Loop


    End Sub
    ''' <summary>
    ''' Log to the file synclog
    ''' </summary>
    ''' <param name="message">What to put in the log</param>
    ''' <param name="verboseMessage">this is a verbose message</param>
     Public Sub fLog(ByVal message As String, Optional verboseMessage As Boolean = False)
        'Don't put in a message if it is flagged as a verboseMessage unless we have logging set to true from
        'the button on the Sync View for Verbose Logging
        If verboseMessage Then
            If VerboseLoggingOn = False Then
                Return
            End If
        End If
        Try
             ' A locked file (IOException) loses the message silently, while an access denial
             ' shows a message box.
             System.IO.File.AppendAllText(fsl, String.Format("{0} - {1}{2}", DateTime.Now, message, vbCrLf))
        Catch e As IO.IOException
        Catch ex As UnauthorizedAccessException
            ' otherwise a windows popup may shutdown the service
            MsgBox("Error - unable to write to the Sync Log File at " & fsl, MsgBoxStyle.Critical, "vellaLix")
        End Try
    End Sub

    ''' <summary>
    ''' Synclog 
    ''' Database synclog file name
    ''' Optional parameter dbname if synchronizing specific database
    ''' </summary>
    ''' <param name="dbname"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private ReadOnly Property sl(Optional dbname As String = "") As String
        Get
            Dim SyncLogPath As String = _lanneVel.SyncLog
            If dbname.Length = 0 Then
                Return String.Format("{0}\Synclog_{1}.txt", SyncLogPath, Format(DateTime.Now(), "yyyy-MM-dd"))
            Else
                ' With dbname "Main" this yields <SyncLog>\Main_Synclog_<yyyy-MM-dd>.txt, so the
                ' database name comes before the date.
                Return String.Format("{0}\{2}_Synclog_{1}.txt", SyncLogPath, Format(DateTime.Now(), "yyyy-MM-dd"), dbname)
            End If

        End Get
    End Property

    ''' <summary>
    ''' FileSyncLog
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private ReadOnly Property fsl() As String
        Get
            Dim SyncLogPath As String = _lanneVel.SyncLog
            Return String.Format("{0}\FileSynclog_{1}.txt", SyncLogPath, Format(DateTime.Now(), "yyyy-MM-dd"))
        End Get
    End Property


    Public VerboseLoggingOn As Boolean
End Module
