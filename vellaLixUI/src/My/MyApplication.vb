' The program's start (the application framework's part of vellaLix.exe, MyType WindowsForms, that the
' first commit does not hold): the settings, the splash, the licence check and the data settings, and
' the members the screens read on My.Application.
Imports System.Configuration
Imports Microsoft.VisualBasic.ApplicationServices

<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("vellaLix.Tests")>

Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' The program's settings, read from the registry at the start.
        ''' </summary>
        Public Shared ReadOnly Property LANNEVEL As New MPPresenter.QuadaLia

        ''' <summary>
        ''' True while the sync that the splash starts is running (SplashForm.SyncCompleted ends it).
        ''' </summary>
        Public Shared StartupSynch As Boolean

        Public Shared NetworkVersion As Boolean

        ' The user who logged in, their rights and their row of the users table.
        Public Shared Property UserID As Integer
        Public Shared UserName As String
        Public Shared IsAdmin As Boolean
        Public Shared AccessLevel As Integer
        Public Shared UserDetails As MPBF.UsersDataSet.UsersRow

        ''' <summary>
        ''' Diagnostic switches: the start's steps shown in message boxes, MailChimp's calls logged to a file.
        ''' </summary>
        Public Shared _debugStartup As Boolean
        Public Shared logMailChimp As Boolean

        ''' <summary>
        ''' Running on a trial licence (the main window then offers activation rather than release).
        ''' </summary>
        Public Shared _trialMode As Boolean

        ''' <summary>
        ''' "Solo" or "Network", as the settings name the installed version.
        ''' </summary>
        Public Shared ReadOnly Property VersionType As String
            Get
                Return LANNEVEL.VersionType
            End Get
        End Property

        ''' <summary>
        ''' Connected to the network database: the mode the program keeps in its settings.
        ''' </summary>
        Public Shared ReadOnly Property Online As Boolean
            Get
                Return My.Settings.Mode = "Online"
            End Get
        End Property

        Public Sub New()
            MyBase.New(AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            Me.ShutdownStyle = ShutdownMode.AfterMainFormCloses
        End Sub

        ''' <summary>
        ''' The start, in order: settings, splash, licence check, data settings, the sync a syncing
        ''' network computer runs first, then the login. The splash stays open until the main window has loaded.
        ''' Without a full, valid licence, or when the login is cancelled, the program ends here.
        ''' </summary>
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As StartupEventArgs) Handles Me.Startup
            LANNEVEL.LoadSettings()
            Dim splash As New SplashForm
            splash.Show()
            DoEvents()

            If Not MPLicense.MPLicense.CheckLicense2() Then
                e.Cancel = True
                Return
            End If

            Try
                ConnectData()
                RegisterDataFactories()
            Catch ex As Exception
                DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Error on startup", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                e.Cancel = True
                Return
            End Try

            If NetworkVersion AndAlso LANNEVEL.ComputerSyncs Then
                StartupSynch = True
                splash.StartSync()
                Do While StartupSynch
                    DoEvents()
                Loop
            End If

            If Not LogIn() Then e.Cancel = True
        End Sub

        ''' <summary>
        ''' The data settings: the version the registry names, the solo database Config names
        ''' (created when it is missing), the user files the program ships (copied where missing),
        ''' the adapters' connection from Config and XPO's data layer.
        ''' </summary>
        Friend Shared Sub ConnectData()
            NetworkVersion = MPLicense.Config.getIsNetworkVersion()
            If Not NetworkVersion Then MPLicense.Config.CreateSoloDatabase(New MPLicense.Config().ConnectionString)
            MPLicense.Config.CreateUserFiles(MPLicense.Config.UserFiles)
            If NetworkVersion Then Global.vellaLix.MPBF.SQL.Configuration.ConfigurationProvider = New MPLicense.Config() Else Global.vellaLix.MPBF.SQLCE.Configuration.ConfigurationProvider = New MPLicense.Config()
            MPLicense.XpoDataLayer.Connect(NetworkVersion)
        End Sub

        ''' <summary>
        ''' A line in the program's log, stamped with the time.
        ''' </summary>
        Public Sub WriteToEventLog(ByVal message As String)
            Log.WriteEntry(Now.ToString() & ": " & message, TraceEventType.Information)
        End Sub

        ''' <summary>
        ''' Ends the program.
        ''' </summary>
        Public Sub [Exit]()
            ' Mono's Application.Exit raises the closing events of every window it found open, also of the main
            ' window's children that closing the main window has closed already: the main window closes first.
            Dim main As Form = OpenForms("MainForm")
            If main IsNot Nothing Then
                main.Close()
                If Not main.IsDisposed Then Return
            End If
            System.Windows.Forms.Application.Exit()
        End Sub

        ''' <summary>
        ''' True when a table holds a row added or deleted, or a changed row whose values differ from those it was read with.
        ''' </summary>
        Public Shared Function DataReallyIsDirty(ByVal table As DataTable) As Boolean
            For Each row As DataRow In table.Rows
                If row.RowState = DataRowState.Added OrElse row.RowState = DataRowState.Deleted Then Return True
                If row.RowState = DataRowState.Modified Then
                    For Each column As DataColumn In table.Columns
                        If Not Object.Equals(row(column, DataRowVersion.Original), row(column, DataRowVersion.Current)) Then Return True
                    Next
                End If
            Next
            Return False
        End Function

        ''' <summary>
        ''' Argus is set up on this computer: switched on in the settings, and its database where they name it.
        ''' </summary>
        Public Shared Function ArgusExists() As Boolean
            Return LANNEVEL.ArgusActive AndAlso IO.File.Exists(LANNEVEL.ArgusDatabaseLocation)
        End Function

        ''' <summary>
        ''' The data adapters and readers of the data layer the .config names, for every screen.
        ''' </summary>
        Friend Shared Sub RegisterDataFactories()
            MPBF.DataAdapterFactory.Provider = New MPBF.DynamicDataAdapterFactory()
            MPBF.DataReaderFactory.Provider = New MPBF.DynamicDataReaderFactory(ConfigurationManager.AppSettings("DataReaderFactoryClass"))
        End Sub

    End Class

End Namespace
