Imports System.IO
Imports System.Windows.Forms
Imports Xunit

' The main window's own jobs and its Options screen, behind the login on a fresh solo database.
Public Class MainWindowJobsTests

    ' Backup in Options (after the backup folder is applied) copies the solo database into the backup folder.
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

    ' A database backup restored in Options puts back what it holds (a client added since is gone) and
    ' closes the program, its appointment book open too, with no error.
    <Fact>
    Public Sub OptionsRestore_PutsTheBackupBackAndCloses()
        Dim confirm As String = "Confirm Restoration: Warning! If you click 'Yes' to continue, your Databases will be overwritten from the Backup File you have selected and vellaLix will shutdown." & vbNewLine & vbNewLine & "Are you sure you wish to continue?"
        Assert.Equal(New Object() {0, True, confirm & "|vellaLix Closing now: vellaLix must immediately close to finalise the Restoration of your Databases"}, ProgramDomain.Run(AddressOf RestoreInOptions))
    End Sub

    Private Shared Sub RestoreInOptions()
        vellaLix.UI.My.MyApplication.LANNEVEL.DoNotPromptOnShutdown = True
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        main.GetAppointmentBook()
        Dim clients As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
        WhenOpen(Of vellaLix.UI.OptionsView)(Sub(options)
                                                 options.DBBackupLocationTextEdit.EditValue = Path.Combine(ProgramDomain.Folder, "Backups")
                                                 options.btnApply.PerformClick()
                                                 options.tbcOptions.SelectedTabPage = options.tbpBackup
                                                 options.btnDBBackup.PerformClick()
                                                 clients.Open()
                                                 SoloDatabase.Execute(clients, "INSERT INTO [Client] ([ClientGUID], [FirstName]) VALUES (?, 'Carl')", Guid.NewGuid())
                                                 clients.Close()
                                                 options.tlBackupFiles.SelectedNode = options.tlBackupFiles.Nodes(0).Nodes(0).Nodes(0)
                                                 ProgramDomain.Messages.Clear()
                                                 ProgramDomain.Answer = DialogResult.Yes
                                                 options.btnRestore.PerformClick()
                                             End Sub)
        main.barbtnitmOptions.PerformClick()
        Application.DoEvents()
        clients.Open()
        ProgramDomain.SetResult(SoloDatabase.Query(clients, "SELECT [FirstName] FROM [Client]").Rows.Count, main.IsDisposed, String.Join("|", ProgramDomain.Messages))
        clients.Close()
    End Sub

    ' Options' Practice Information tab shows the practice's location (its colour not yet chosen).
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

    ' Practice hours typed into Options' time boxes are the ones kept.
    <Fact>
    Public Sub OptionsPracticeHours_KeepTheTypedTimes()
        Assert.Equal(New Object() {New TimeSpan(8, 30, 0), New TimeSpan(17, 45, 0)}, ProgramDomain.Run(AddressOf TypePracticeHours))
    End Sub

    Private Shared Sub TypePracticeHours()
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        Dim leave As Reflection.MethodInfo = GetType(Control).GetMethod("OnLeave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        WhenOpen(Of vellaLix.UI.OptionsView)(Sub(options)
                                                 For Each typed In {Tuple.Create(options.PracticeHoursStartTime, "8:30"), Tuple.Create(options.PracticeHoursEndTime, "17:45")}
                                                     typed.Item1.Text = typed.Item2
                                                     leave.Invoke(typed.Item1, New Object() {EventArgs.Empty})
                                                 Next
                                                 options.btnOK.PerformClick()
                                             End Sub)
        main.barbtnitmOptions.PerformClick()
        ProgramDomain.SetResult(vellaLix.UI.My.MyApplication.LANNEVEL.WorkHoursStart.TimeOfDay, vellaLix.UI.My.MyApplication.LANNEVEL.WorkHoursEnd.TimeOfDay)
    End Sub

    ' The ribbon's application menu reaches the program's screens (Options here).
    <Fact>
    Public Sub ApplicationMenu_OpensOptions()
        Assert.Equal(New Object() {True}, ProgramDomain.Run(AddressOf OpenOptionsFromTheMenu))
    End Sub

    Private Shared Sub OpenOptionsFromTheMenu()
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        Dim strips = Descendants(main.RibbonControl1).OfType(Of ToolStrip)()
        Dim menu As ToolStripDropDownButton = strips.SelectMany(Function(s) s.Items.OfType(Of ToolStripDropDownButton)()).First(Function(b) b.Text = "Menu")
        ProgramDomain.SetResult(False)
        WhenOpen(Of vellaLix.UI.OptionsView)(Sub(options)
                                                 ProgramDomain.SetResult(options.Visible)
                                                 options.btnCancel.PerformClick()
                                             End Sub)
        menu.DropDownItems.Cast(Of ToolStripItem)().First(Function(i) i.Text = "Options").PerformClick()
    End Sub

    Private Shared Function Descendants(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(Descendants(c)))
    End Function

    ' Exit asks about a backup; Yes (without the power-off) backs the database up and closes.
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

    ' About opens the about box.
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

    ' Help's "Getting Started?" button and the header's "Getting started? Click here!" link open the getting-started page.
    <Fact>
    Public Sub GettingStarted_OpensFromHelpAndFromTheHeaderLink()
        Assert.Equal(New Object() {True, True}, ProgramDomain.Run(AddressOf OpenGettingStarted))
    End Sub

    Private Shared Sub OpenGettingStarted()
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        main.barbtnitmGettingStarted.PerformClick()
        Dim fromHelp As vellaLix.UI.GettingStarted = ProgramDomain.OpenForm(Of vellaLix.UI.GettingStarted)()
        fromHelp.Close()
        ClickLink(main.GettingStartedHyperLinkEdit)
        ProgramDomain.SetResult(fromHelp.IsDisposed, ProgramDomain.OpenForm(Of vellaLix.UI.GettingStarted)() IsNot Nothing)
    End Sub

    ' The skin picked on the System page and the location picked in the status bar are kept in the settings.
    <Fact>
    Public Sub SkinAndLocation_AreKeptInTheSettings()
        Assert.Equal(New Object() {"<None>", 1}, ProgramDomain.Run(AddressOf PickSkinAndLocation))
    End Sub

    Private Shared Sub PickSkinAndLocation()
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        main.baredtitmSkin.EditValue = "<None>"
        main.baritmLocation.EditValue = 1
        ProgramDomain.SetResult(vellaLix.UI.My.MyApplication.LANNEVEL.Skin, vellaLix.UI.My.MyApplication.LANNEVEL.UserCurrentLocation)
    End Sub

    ' A pop-up note sent to the user today shows as an alert once the status check runs online; its
    ' Acknowledge button records the note as acknowledged and closes the alert.
    <Fact>
    Public Sub PopupNote_ShowsAndIsAcknowledged()
        Assert.Equal(New Object() {True, True}, ProgramDomain.Run(AddressOf AcknowledgeAPopup))
    End Sub

    Private Shared Sub AcknowledgeAPopup()
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        Dim noteID As Guid = Guid.NewGuid()
        Using uow As New DevExpress.Xpo.UnitOfWork(DevExpress.Xpo.XpoDefault.DataLayer)
            Dim note As New vellaLix.Data.Notes(uow) With {.NoteGUID = noteID, .NoteCreated = Now, .NoteDate = Now, .SendAsPopup = True, .SendToUserID = 1, .UserID = 1, .NoteText = "Call Bob back"}
            uow.CommitChanges()
        End Using
        vellaLix.UI.My.MySettings.Default.Mode = "Online"
        main.UpdateStatusAndNotesPostSQLCheck()
        Dim alert As Form = Application.OpenForms.Cast(Of Form)().First(Function(f) f.Controls.OfType(Of Label)().Any(Function(l) l.Text = "Call Bob back"))
        alert.Controls.OfType(Of FlowLayoutPanel)().First().Controls.OfType(Of Button)().First(Function(b) b.Text = "Acknowledge & Save").PerformClick()
        Application.DoEvents()
        Using uow As New DevExpress.Xpo.UnitOfWork(DevExpress.Xpo.XpoDefault.DataLayer)
            ProgramDomain.SetResult(uow.GetObjectByKey(Of vellaLix.Data.Notes)(noteID).UserAcknowledged, alert.IsDisposed)
        End Using
    End Sub

    ' On a network computer that syncs, the status bar follows the mode the database check leaves:
    ' offline, sync is switched off; online again, it is back on.
    <Fact>
    Public Sub NetworkStatus_FollowsTheMode()
        Assert.Equal(New Object() {"Disconnected - Working Offline", False, "Connected - Working Online", True}, ProgramDomain.Run(AddressOf FollowTheMode))
    End Sub

    Private Shared Sub FollowTheMode()
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        vellaLix.UI.My.MyApplication.NetworkVersion = True
        vellaLix.UI.My.MyApplication.LANNEVEL.ComputerSyncs = True
        vellaLix.UI.My.MySettings.Default.Mode = "Offline"
        main.UpdateStatusAndNotesPostSQLCheck()
        Dim offline() As Object = {main.statBarNetworkMode.EditValue, main.barbtnitmSync.Enabled}
        vellaLix.UI.My.MySettings.Default.Mode = "Online"
        main.UpdateStatusAndNotesPostSQLCheck()
        ProgramDomain.SetResult(offline(0), offline(1), main.statBarNetworkMode.EditValue, main.barbtnitmSync.Enabled)
    End Sub

    ' Client Import lists the rows whose suburb and postcode the program's list lacks and imports nothing;
    ' once the pair is added from that list (under the state its postcode names, in Australia), the same file
    ' imports the client with its home address, and a client window open before the import shows the imported
    ' client by name (so it is listed among the recent clients).
    <Fact>
    Public Sub ClientImport_WaitsForTheSuburbsThenImportsTheClients()
        Assert.Equal(New Object() {"Carlton|3053", 0, "Jane Doe: 1 Main St, Carlton VIC, Home", "Jane Doe"}, ProgramDomain.Run(AddressOf ImportClients))
    End Sub

    Private Shared Sub ImportClients()
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        Dim csv As String = Path.Combine(ProgramDomain.Folder, "clients.csv")
        File.WriteAllText(csv, "FirstName,LastName,DateOfBirth,AddressLine1,Suburb,Postcode" & vbLf & "Jane,Doe,,1 Main St,Carlton,3053" & vbLf)
        main.GetClientView(Guid.Empty)
        main.barbtnitemClientImport.PerformClick()
        Dim import As vellaLix.UI.ClientImport = ProgramDomain.OpenForm(Of vellaLix.UI.ClientImport)()
        import.txtFile.Text = csv
        vellaLix.UI.My.MyApplication.LANNEVEL.CountryCode = 61
        Dim listed As String = Nothing
        WhenOpen(Of vellaLix.UI.ClientImportErrors)(Sub(errors)
                                                        listed = errors.GridView1.GetRowCellDisplayText(0, errors.colError)
                                                        errors.btneditAddSuburb.GetType().GetMethod("RaiseButtonClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(errors.btneditAddSuburb, New Object() {errors.btneditAddSuburb, New DevExpress.XtraEditors.Controls.ButtonPressedEventArgs(errors.btneditAddSuburb.Buttons(0))})
                                                        errors.Close()
                                                    End Sub)
        import.btnImport.PerformClick()
        Using uow As New DevExpress.Xpo.UnitOfWork(DevExpress.Xpo.XpoDefault.DataLayer)
            Dim before As Integer = New DevExpress.Xpo.XPCollection(Of vellaLix.Data.Client)(uow).Count
            import.btnImport.PerformClick()
            Using check As New DevExpress.Xpo.UnitOfWork(DevExpress.Xpo.XpoDefault.DataLayer)
                Dim client As vellaLix.Data.Client = New DevExpress.Xpo.XPCollection(Of vellaLix.Data.Client)(check).Single()
                Dim address As vellaLix.Data.Address = client.Addresses.Single()
                main.GetClientView(client.ClientGUID)
                ProgramDomain.SetResult(listed, before, String.Format("{0}: {1}, {2} {3}, {4}", client.ClientFirstLastName, address.AddressLine1, address.Postcode.Suburb, address.Postcode.StateRegion.StateRegion, address.AddressType.AddressType_),
                                        main.pnlMRUClients.Controls.OfType(Of vellaLix.UI.AppMenuFileLabel)().Single().Text)
            End Using
        End Using
    End Sub

    ' A click on a hyperlink editor (a header link of the ribbon): its OpenLink, as the editor raises it.
    Private Shared Sub ClickLink(ByVal link As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit)
        link.GetType().GetMethod("RaiseOpenLink", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(link, New Object() {link, New DevExpress.XtraEditors.Controls.OpenLinkEventArgs(Nothing)})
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
