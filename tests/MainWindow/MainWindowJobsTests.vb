Imports System.IO
Imports System.Windows.Forms
Imports Xunit

' The main window's own jobs and its Options screen, behind the login on a fresh solo database.
Public Class MainWindowJobsTests

    ' J107: Backup in Options (after the backup folder is applied) copies the solo database into the backup folder.
    <Fact>
    Public Sub OptionsBackup_CopiesTheSoloDatabase()
        Assert.Equal(New Object() {1}, ProgramDomain.Run(AddressOf BackUpInOptions))
    End Sub

    Private Shared Sub BackUpInOptions()
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        Dim backups As String = Path.Combine(ProgramDomain.Folder, "Backups")
        WhenOpen(Of vellaLix.UI.OptionsView)(Sub(options)
                                                 options.DBBackupLocationTextEdit.EditValue = backups
                                                 options.btnApply.PerformClick()
                                                 options.tbcOptions.SelectedTabPage = options.tbpBackup
                                                 options.btnDBBackup.PerformClick()
                                                 options.btnCancel.PerformClick()
                                             End Sub)
        main.barbtnitmOptions.PerformClick()
        ProgramDomain.SetResult(Directory.GetFiles(backups, "mpdb_local_*.bak").Length)
    End Sub

    ' J104: Options' Practice Information tab shows the practice's location (its colour not yet chosen).
    <Fact>
    Public Sub OptionsPractice_ShowsTheLocation()
        Assert.Equal(New Object() {"Main", ""}, ProgramDomain.Run(AddressOf ShowPractice))
    End Sub

    Private Shared Sub ShowPractice()
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        WhenOpen(Of vellaLix.UI.OptionsView)(Sub(options)
                                                 options.tbcOptions.SelectedTabPage = options.tbpPractice
                                                 Application.DoEvents()
                                                 ProgramDomain.SetResult(options.LocationTextEdit.Text, options.LocationColourColorEdit.Text)
                                                 options.btnCancel.PerformClick()
                                             End Sub)
        main.barbtnitmOptions.PerformClick()
    End Sub

    ' J05: Exit asks about a backup; Yes (without the power-off) backs the database up and closes.
    <Fact>
    Public Sub Exit_WithBackup_BacksUpAndCloses()
        Assert.Equal(New Object() {1, False}, ProgramDomain.Run(AddressOf ExitWithBackup))
    End Sub

    Private Shared Sub ExitWithBackup()
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        Dim backups As String = Path.Combine(ProgramDomain.Folder, "Backups")
        vellaLix.UI.My.MyApplication.LANNEVEL.DatabaseBackupLocation = backups
        WhenOpen(Of vellaLix.UI.Shutdown)(Sub(shutdown)
                                              shutdown.chkShutdownAfterBackup.Checked = False
                                              shutdown.btnYes.PerformClick()
                                          End Sub)
        main.barbtnitmExit.PerformClick()
        ProgramDomain.SetResult(Directory.GetFiles(backups, "mpdb_local_*.bak").Length, main.Visible)
    End Sub

    ' J11: About opens the about box.
    <Fact>
    Public Sub About_ShowsTheAboutBox()
        Assert.Equal(New Object() {True}, ProgramDomain.Run(AddressOf ShowAbout))
    End Sub

    Private Shared Sub ShowAbout()
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        WhenOpen(Of vellaLix.UI.AboutBox)(Sub(about)
                                              ProgramDomain.SetResult(about.Visible)
                                              about.Close()
                                          End Sub)
        main.barbtnitmAbout.PerformClick()
    End Sub

    ' Acts once on the window of the given type as soon as it is open (a modal dialog included).
    Private Shared Sub WhenOpen(Of T As Form)(ByVal act As Action(Of T))
        Dim handler As EventHandler = Nothing
        handler = Sub()
                      Dim form As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible)
                      If form IsNot Nothing Then
                          RemoveHandler Application.Idle, handler
                          act(form)
                      End If
                  End Sub
        AddHandler Application.Idle, handler
    End Sub

End Class
