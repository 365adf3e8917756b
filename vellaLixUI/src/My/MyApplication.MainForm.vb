' The start's main window (My.Application, see MyApplication.vb), and the network database's state that it
' shows; this part compiles with MainForm.
Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' The main window, opened once the start has logged the user in; its load closes the splash.
        ''' </summary>
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = My.Forms.MainForm
        End Sub

        ''' <summary>
        ''' "Online" while the network database answers, "Offline" while it does not; then the main
        ''' window's status bar and notes, which follow that mode.
        ''' </summary>
        Public Sub SetSQLServerMode()
            My.Settings.Mode = If(MPLicense.Config.canConnectToNetworkDatabase(5), "Online", "Offline")
            DirectCast(OpenForms("MainForm"), Global.vellaLix.UI.MainForm).UpdateStatusAndNotesPostSQLCheck()
        End Sub

    End Class

End Namespace
