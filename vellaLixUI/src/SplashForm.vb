Imports MPSync

Public NotInheritable Class SplashForm

    Implements ISyncView

    Private _mpSync As Main

    Private Sub Splash_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        With PictureEdit3
            ' December 1–25 gets the Christmas logo, December 26 to January 7 gets the "nye" logo,
            ' and any other date gets the standard logo; for example, January 8 falls through to
            ' the standard one.
            If Today.Month = 12 Then
                If Today.Day <= 25 Then
                    .Image = My.Resources.vellalixlogoXmas
                Else
                    .Image = My.Resources.vellalixlogonye
                End If
            Else
                If Today.Month = 1 AndAlso Today.Day < 8 Then
                    .Image = My.Resources.vellalixlogonye
                Else
                    .Image = My.Resources.vellalixlogo
                End If
            End If
        End With
        ' The label's design-time text is the format string, so its placeholders {0}–{4} receive
        ' major, minor, build, revision and LANNEVEL's VersionType.
        Version.Text = System.String.Format(Version.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build, My.Application.Info.Version.Revision, My.Application.LANNEVEL.VersionType)
        Copyright.Text = My.Application.Info.Copyright

        ' The marquee stays stopped and hidden until StartSync shows it.
        MarqueeProgressBarControl1.Properties.Stopped = True
        MarqueeProgressBarControl1.Visible = False
        My.Application.DoEvents()


    End Sub


#Region " ISYNCVIEW Implementation"
    Delegate Sub SyncProcessComplete()
    Delegate Sub SetTextCallback(ByVal [Message] As String)
    Public Property nextApptCheckStartTime() As Date Implements ISyncView.nextApptCheckStartTime
        Get

        End Get
        Set(Value As Date)

        End Set
    End Property

    Public Property nextFullSyncStartTime() As Date Implements ISyncView.nextFullSyncStartTime
        Get

        End Get
        Set(Value As Date)

        End Set
    End Property

    Public ReadOnly Property Settings() As MPPresenter.QuadaLia Implements ISyncView.Settings
        Get
            Return My.Application.LANNEVEL
        End Get
    End Property


    Public Property syncInProgress() As Boolean Implements MPSync.ISyncView.syncInProgress
        Get

        End Get
        Set(value As Boolean)

        End Set
    End Property
    Public Sub UpdateUI(ByVal message As String) Implements ISyncView.UpdateUI
        ' Sync may report from another thread, so the update is marshalled to the form's thread
        ' through Invoke and SetText.
        If MarqueeProgressBarControl1.InvokeRequired Then
            Dim d As New SetTextCallback(AddressOf SetText)
            Me.Invoke(d, New Object() {message})
        Else
            MarqueeProgressBarControl1.Text = message
        End If
    End Sub

    Public Sub StartSync()
        MarqueeProgressBarControl1.Visible = True
        SetText("Starting sync process... please wait...")
        MarqueeProgressBarControl1.Properties.Stopped = False
        Me.TopMost = False
        Application.DoEvents()
        ' Kept in a field because SyncCompleted later calls CreateDBVersionTable on this instance.
        _mpSync = New Main
        _mpSync.Startup(Me, True)

    End Sub
    Private Sub SetText(ByVal Message As String)

        MarqueeProgressBarControl1.Text = Message
        ' Pumping messages lets the new text repaint while the UI thread stays busy.
        Application.DoEvents()

    End Sub


    ''' <summary>
    ''' Requires _mpSync from StartSync; clearing StartupSynch marks the startup sync as done.
    ''' </summary>
    Private Sub SyncCompleted() Implements ISyncView.SyncCompleted
        _mpSync.CreateDBVersionTable()
        My.Application.StartupSynch = False

    End Sub
    Public ReadOnly Property isOnline As Boolean Implements MPSync.ISyncView.isOnline
        Get
            Return My.Application.Online
        End Get
    End Property
    Public Sub UpdateSyncUI(ByVal SyncRequired As Boolean) Implements ISyncView.UpdateSyncUI
    End Sub
    Sub FileSyncCompleted(ByVal message As String, ByVal success As Boolean) Implements ISyncView.FileSyncCompleted

    End Sub

#End Region

End Class
