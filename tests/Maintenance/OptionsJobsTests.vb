' Drives the Options screen end to end. Each Fact passes a Shared routine to ProgramDomain.Run and
' asserts on the array that routine handed to ProgramDomain.SetResult. A routine opens the main
' window, queues actions with WhenOpen for the windows it expects, then clicks the Options bar
' button. Options and the dialogs it opens are modal, so the queued actions run from
' Application.Idle while their modal loops pump, and the click returns only after Options is
' closed. For that reason every WhenOpen must be registered before the click that opens its
' window. ServeOneMail stands in for a mail server, and ProgramDomain.Answer is set just before a
' click that raises a yes/no prompt.
Imports System.IO
Imports System.Windows.Forms
Imports Xunit

' The Options screen's jobs, opened from the main window behind the login on a fresh solo database.
Public Class OptionsJobsTests

    ' "Test Email" sends the test message through the server typed on the Reminders tab (none is
    ' saved yet), with the test's own subject.
    <Fact>
    Public Sub TestEmail_GoesThroughTheServerOnTheTab()
        ' result(0) is the SMTP transcript the fake server received, and result(1) holds the
        ' messages the program reported.
        Dim result As Object() = ProgramDomain.Run(AddressOf SendTestEmail)
        Assert.Contains("RCPT TO:<bob@example.org>", CStr(result(0)))
        Assert.Contains("Subject: vellaLix Test Email", CStr(result(0)))
        Assert.Contains("Email sent: Email message successfully sent", CType(result(1), String()))
    End Sub

    Private Shared Sub SendTestEmail()
        ' Port 0 lets the system pick a free port, which is read back from LocalEndpoint when the
        ' port is typed into Options.
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        Dim received As New Text.StringBuilder()
        ' AcceptTcpClient blocks until a client connects, so the server runs on its own thread. As
        ' a background thread it cannot keep the process alive if no mail ever arrives.
        Dim server As New Threading.Thread(Sub() ServeOneMail(listener, received)) With {.IsBackground = True}
        server.Start()
        ' Sets the send's timeout setting to 5 before Options opens, so the test send made from
        ' Options uses it.
        vellaLix.UI.My.MyApplication.LANNEVEL.SMTPTimeout = 5
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        ' The input box asking for the address: a plain form with a text box and OK.
        WhenOpen(Of Form)(Function(f) f.GetType() Is GetType(Form), Sub(input)
                                                                      ' Types the recipient into the input box's first
                                                                      ' text box. That address must appear as the RCPT TO
                                                                      ' line asserted above.
                                                                      input.Controls.OfType(Of TextBox)().First().Text = "bob@example.org"
                                                                      input.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                                                                  End Sub)
        ' Options is cancelled after the test send, so the typed server and port are never saved.
        ' The input box is raised inside the btnEmailTest click, and its own Idle handler fires in
        ' that nested modal loop.
        WhenOpen(Of vellaLix.UI.OptionsView)(Nothing, Sub(options)
                                                          options.tbcOptions.SelectedTabPage = options.tbpEmailSMS
                                                          options.txtSMTPServer.Text = "localhost"
                                                          options.txtSMTPPort.EditValue = CType(listener.LocalEndpoint, Net.IPEndPoint).Port
                                                          options.btnEmailTest.PerformClick()
                                                          options.btnCancel.PerformClick()
                                                      End Sub)
        ' Opens Options modally. Both queued handlers have run by the time this returns.
        main.barbtnitmOptions.PerformClick()
        ' Waits up to ten seconds for the server to reach QUIT, then frees the port. On a timeout
        ' the builder holds only what arrived so far.
        server.Join(10000)
        listener.Stop()
        ProgramDomain.SetResult(received.ToString(), ProgramDomain.Messages.ToArray())
    End Sub

    ' "2 - Get Access Code" for a user whose Google sync is not saved yet opens Google's sign-in window.
    <Fact>
    Public Sub GetAccessCode_OpensTheSignInBeforeSyncIsSaved()
        Dim result As Object() = ProgramDomain.Run(AddressOf GetAccessCode)
        ' A failed sign-in attempt would show up as a reported message containing "Error: ".
        Assert.DoesNotContain(CType(result(1), String()), Function(message) message.Contains("Error: "))
        ' result(0) is the boxed signIn flag. It is True only if an MPBrowser window became
        ' visible.
        Assert.Equal(True, result(0))
    End Sub

    Private Shared Sub GetAccessCode()
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        Dim signIn As Boolean = False
        ' The browser is closed as soon as it appears, so the modal wait inside the Get Access
        ' Code click can return.
        WhenOpen(Of MPGCal.MPBrowser)(Nothing, Sub(browser)
                                                   signIn = True
                                                   browser.Close()
                                               End Sub)
        WhenOpen(Of vellaLix.UI.OptionsView)(Nothing, Sub(options)
                                                          options.tbcOptions.SelectedTabPage = options.tbpUserAdmin
                                                          ' The users view is not a field of Options; it is
                                                          ' found among the Secure-less User Admin tab page's
                                                          ' child controls.
                                                          Dim users As vellaLix.UI.UsersView = options.tbpUserAdmin.Controls.OfType(Of vellaLix.UI.UsersView)().First()
                                                          users.TabbedControlGroup1.SelectedTabPage = users.lgrpGoogleCal
                                                          ' Sync is switched on only in the unsaved form,
                                                          ' which matches the "not saved yet" case the test
                                                          ' names; Cancel later discards it.
                                                          users.chkEnableGCalSync.Checked = True
                                                          users.btnGetAccessCode.PerformClick()
                                                          options.btnCancel.PerformClick()
                                                      End Sub)
        main.barbtnitmOptions.PerformClick()
        ProgramDomain.SetResult(signIn, ProgramDomain.Messages.ToArray())
    End Sub

    ' The Medical-Objects drop folder picked in Secure Messaging shows in its box and is kept on Apply.
    <Fact>
    Public Sub MedicalObjectsFolder_ShowsThePickedFolderAndKeepsIt()
        Dim personal As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        ' Both the box's text and the stored setting must equal the Personal folder path.
        Assert.Equal(New Object() {personal, personal}, ProgramDomain.Run(AddressOf PickMedicalObjectsFolder))
    End Sub

    Private Shared Sub PickMedicalObjectsFolder()
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        ' The folder picker: its tree's "Personal" folder, then OK.
        WhenOpen(Of Form)(Function(f) f.Controls.OfType(Of TreeView)().Any(), Sub(picker)
                                                                                 Dim tree As TreeView = picker.Controls.OfType(Of TreeView)().First()
                                                                                 tree.SelectedNode = tree.Nodes(0).Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = "Personal")
                                                                                 picker.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                                                                             End Sub)
        WhenOpen(Of vellaLix.UI.OptionsView)(Nothing, Sub(options)
                                                          options.tbcOptions.SelectedTabPage = options.tbpSecureMessaging
                                                          Dim secure As vellaLix.UI.SecureMessaging = options.tbpSecureMessaging.Controls.OfType(Of vellaLix.UI.SecureMessaging)().First()
                                                          ' The drop-folder editor carries its browse button
                                                          ' as a child Button, and clicking it opens the
                                                          ' folder picker.
                                                          secure.btnMedObjectsDropFolder.Controls.OfType(Of Button)().First().PerformClick()
                                                          options.btnApply.PerformClick()
                                                          ' Read after Apply but before Cancel, so the stored
                                                          ' setting reflects Apply alone and not the closing
                                                          ' of the form.
                                                          ProgramDomain.SetResult(secure.btnMedObjectsDropFolder.Text, vellaLix.UI.My.MyApplication.LANNEVEL.MedicalObjectsDropFolder)
                                                          options.btnCancel.PerformClick()
                                                      End Sub)
        main.barbtnitmOptions.PerformClick()
    End Sub

    ' The bank details of Options are kept in the database: a first OK stores them, a second
    ' changes them, and Options shows them again when it opens.
    <Fact>
    Public Sub BankDetails_AreStoredChangedAndShownAgain()
        ' Only the second bank name may remain. The BSB is the same in both passes.
        Assert.Equal(New Object() {"Second Bank", "062-000"}, ProgramDomain.Run(AddressOf SaveBankDetails))
    End Sub

    Private Shared Sub SaveBankDetails()
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        ' Options is opened twice, and each pass overwrites the name and confirms with OK. The
        ' handler runs during the click in the same pass, so it sees that pass's bank.
        For Each bank As String In {"First Bank", "Second Bank"}
            WhenOpen(Of vellaLix.UI.OptionsView)(Nothing, Sub(options)
                                                              options.teBankName.Text = bank
                                                              options.teBSBNumber.Text = "062-000"
                                                              options.btnOK.PerformClick()
                                                          End Sub)
            main.barbtnitmOptions.PerformClick()
        Next
        ' A third opening reads back what Options loads when it starts, then cancels.
        WhenOpen(Of vellaLix.UI.OptionsView)(Nothing, Sub(options)
                                                          ProgramDomain.SetResult(options.teBankName.Text, options.teBSBNumber.Text)
                                                          options.btnCancel.PerformClick()
                                                      End Sub)
        main.barbtnitmOptions.PerformClick()
    End Sub

    ' Practice Information's "+" (Add Location), shown within the navigator's width, moves to the new location,
    ' so the name and abbreviation typed in are stored in a second location and Main stays as it was.
    <Fact>
    Public Sub AddLocation_StoresASecondLocationBesideMain()
        ' Main keeps LocationID 0 and an empty abbreviation, because a null field joins as an
        ' empty string. The new location gets ID 1 with both typed values.
        Assert.Equal(New Object() {True, New String() {"0|Main|", "1|North Clinic|NTH"}}, ProgramDomain.Run(AddressOf AddLocation))
    End Sub

    Private Shared Sub AddLocation()
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        Dim fits As Boolean
        WhenOpen(Of vellaLix.UI.OptionsView)(Nothing, Sub(options)
                                                          options.tbcOptions.SelectedTabPage = options.tbpPractice
                                                          ' fits is True only when exactly five navigator
                                                          ' buttons are visible and each one's right edge lies
                                                          ' inside the navigator's client width.
                                                          Dim shown As Button() = options.LocationsDataNavigator.Controls.OfType(Of Button)().Where(Function(b) b.Visible).ToArray()
                                                          fits = shown.Length = 5 AndAlso shown.All(Function(b) b.Right <= options.LocationsDataNavigator.ClientSize.Width)
                                                          shown.First(Function(b) b.Text = "+").PerformClick()
                                                          options.LocationTextEdit.Text = "North Clinic"
                                                          options.txtLocationAbbreviation.Text = "NTH"
                                                          ' The user leaves each field before pressing OK.
                                                          options.LocationTextEdit.DoValidate()
                                                          options.txtLocationAbbreviation.DoValidate()
                                                          options.btnOK.PerformClick()
                                                      End Sub)
        main.barbtnitmOptions.PerformClick()
        ' A fresh connection reads the stored rows after Options has closed with OK.
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            ' Ordering by LocationID keeps Main first, so the expected array order holds.
            Dim rows As DataTable = SoloDatabase.Query(con, "SELECT [LocationID], [Location], [LocationAbbreviation] FROM [Locations] ORDER BY [LocationID]")
            ProgramDomain.SetResult(fits, rows.Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r.ItemArray)).ToArray())
        End Using
    End Sub

    ' Options' Backup tab lists a database backup under Local Datastore, also when the backup
    ' folder is set with a closing separator.
    <Fact>
    Public Sub BackupTab_ListsTheBackupsOfAFolderSetWithAClosingSeparator()
        ' Expects the backup file's parent node to be titled Local Datastore.
        Assert.Equal(New Object() {"Local Datastore"}, ProgramDomain.Run(AddressOf ListBackups))
    End Sub

    Private Shared Sub ListBackups()
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        ' An empty file named like a local database backup is enough for the tab to list it.
        Dim backups As String = Directory.CreateDirectory(Path.Combine(ProgramDomain.Folder, "Backups")).FullName
        File.WriteAllText(Path.Combine(backups, "mpdb_local_20240101.bak"), "")
        ' The trailing separator is the case this test covers.
        vellaLix.UI.My.MyApplication.LANNEVEL.DatabaseBackupLocation = backups & Path.DirectorySeparatorChar
        WhenOpen(Of vellaLix.UI.OptionsView)(Nothing, Sub(options)
                                                          options.tbcOptions.SelectedTabPage = options.tbpBackup
                                                          ' Searches the whole tree, at any depth, through the
                                                          ' flattening helper Nodes. A file that is not listed
                                                          ' gives Nothing, which makes the assertion fail.
                                                          Dim listed As TreeNode = Nodes(options.tlBackupFiles.Nodes).FirstOrDefault(Function(n) n.Text = "mpdb_local_20240101.bak")
                                                          ProgramDomain.SetResult(If(listed Is Nothing, Nothing, listed.Parent.Text))
                                                          options.btnCancel.PerformClick()
                                                      End Sub)
        main.barbtnitmOptions.PerformClick()
    End Sub

    ' A documents backup restored to another folder (No, then a folder picked) is put in that folder, not the original.
    <Fact>
    Public Sub RestoreDocuments_GoToTheFolderPicked()
        ' True means the letter was restored into Elsewhere. False means it did not reappear in
        ' its original place.
        Assert.Equal(New Object() {True, False}, ProgramDomain.Run(AddressOf RestoreDocumentsElsewhere))
    End Sub

    Private Shared Sub RestoreDocumentsElsewhere()
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        ' Elsewhere does not exist yet. The picker handler creates it when it chooses it.
        Dim letter As String = Path.Combine(ProgramDomain.Folder, "letter.txt"), elsewhere As String = Path.Combine(ProgramDomain.Folder, "Elsewhere")
        File.WriteAllText(letter, "Dear Ann")
        ' The backup folder is set here without a closing separator, unlike the backup-listing
        ' test.
        vellaLix.UI.My.MyApplication.LANNEVEL.DatabaseBackupLocation = Path.Combine(ProgramDomain.Folder, "Backups")
        WhenOpen(Of Form)(Function(f) f.Controls.OfType(Of TreeView)().Any(), Sub(picker)
                                                                                 Dim tree As TreeView = picker.Controls.OfType(Of TreeView)().First()
                                                                                 ' My Computer and its first drive (the root folder) opened, then the folder chosen in it.
                                                                                 tree.Nodes(0).Nodes(1).Expand()
                                                                                 tree.Nodes(0).Nodes(1).Nodes(0).Expand()
                                                                                 ' SelectedPath is set by reflection on the tree's
                                                                                 ' own type, choosing the newly created Elsewhere
                                                                                 ' folder. Answer is then set to Yes for the prompt
                                                                                 ' that follows OK.
                                                                                 tree.GetType().GetProperty("SelectedPath").SetValue(tree, Directory.CreateDirectory(elsewhere).FullName)
                                                                                 ProgramDomain.Answer = DialogResult.Yes
                                                                                 picker.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                                                                             End Sub)
        WhenOpen(Of vellaLix.UI.OptionsView)(Nothing, Sub(options)
                                                          options.tbcOptions.SelectedTabPage = options.tbpBackup
                                                          ' A backup is made first, and the letter is deleted
                                                          ' afterwards, so only the restore can bring it back.
                                                          options.btnDBBackup.PerformClick()
                                                          File.Delete(letter)
                                                          ' Picks the first leaf under the first child of the
                                                          ' second top node, which is where the backup just
                                                          ' made is expected in the tree.
                                                          options.tlBackupFiles.SelectedNode = options.tlBackupFiles.Nodes(1).Nodes(0).Nodes(0)
                                                          ' No declines the original location, and that is
                                                          ' what leads to the folder picker queued above.
                                                          ProgramDomain.Answer = DialogResult.No
                                                          options.btnRestore.PerformClick()
                                                          options.btnCancel.PerformClick()
                                                      End Sub)
        main.barbtnitmOptions.PerformClick()
        ' Checked after Options has closed, once the restore triggered in it has run.
        ProgramDomain.SetResult(File.Exists(Path.Combine(elsewhere, "letter.txt")), File.Exists(letter))
    End Sub

    ''' <summary>
    ''' Flattens a tree depth-first, each node before its descendants. For example, root A with
    ''' children B (having child D) and C yields A, B, D, C.
    ''' </summary>
    Private Shared Function Nodes(ByVal level As TreeNodeCollection) As IEnumerable(Of TreeNode)
        Return level.Cast(Of TreeNode)().SelectMany(Function(n) {n}.Concat(Nodes(n.Nodes)))
    End Function

    ' An error that no handler of Options catches is reported; Options then closes to a main window
    ' that is enabled again (Mono would end the program, leaving the main window disabled when its
    ' close is cancelled).
    <Fact>
    Public Sub ErrorInOptions_IsReportedAndTheMainWindowIsEnabledAfter()
        ' result(2) holds the reported messages, and the first two values are the main window's
        ' Visible and Enabled.
        Dim result As Object() = ProgramDomain.Run(AddressOf FailInOptions)
        Assert.Contains("vellaLix: Broken", CType(result(2), String()))
        Assert.Equal(New Object() {True, True}, result.Take(2).ToArray())
    End Sub

    Private Shared Sub FailInOptions()
        vellaLix.UI.My.MyApplication.LANNEVEL.DoNotPromptOnShutdown = True
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        WhenOpen(Of vellaLix.UI.OptionsView)(Nothing, Sub(options)
                                                          ' A control that fails as it is made, as an editor whose bound value it refuses does.
                                                          Dim faulty As New TextBox()
                                                          ' Options is already visible, so adding the box
                                                          ' creates its handle at once. The exception is then
                                                          ' thrown inside the Idle handler, outside any
                                                          ' handler of Options.
                                                          AddHandler faulty.HandleCreated, Sub() Throw New InvalidOperationException("Broken")
                                                          options.Controls.Add(faulty)
                                                          options.btnCancel.PerformClick()
                                                      End Sub)
        main.barbtnitmOptions.PerformClick()
        ' Lets pending window messages run after Options closes, before the main window's state is
        ' read.
        Application.DoEvents()
        ProgramDomain.SetResult(main.Visible, main.Enabled, ProgramDomain.Messages.ToArray())
    End Sub

    ' Acts once on the first visible window of the given type that matches (a modal dialog included) as soon as it is open.
    Private Shared Sub WhenOpen(Of T As Form)(ByVal matches As Func(Of T, Boolean), ByVal act As Action(Of T))
        ' Declared as Nothing first so the lambda can refer to itself when it removes itself.
        Dim handler As EventHandler = Nothing
        handler = Sub()
                      ' Scans the open forms on each idle pass and needs the form to be visible. A
                      ' Nothing matcher accepts any form of type T.
                      Dim form As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible AndAlso (matches Is Nothing OrElse matches(f)))
                      If form IsNot Nothing Then
                          ' Removed before act runs. act can open nested modal loops that go idle,
                          ' and the handler must not fire again from them.
                          RemoveHandler Application.Idle, handler
                          act(form)
                      End If
                  End Sub
        AddHandler Application.Idle, handler
    End Sub

    ' An SMTP server for one message: every command is answered as accepted and written to received.
    Private Shared Sub ServeOneMail(ByVal listener As Net.Sockets.TcpListener, ByVal received As Text.StringBuilder)
        ' AutoFlush sends each reply at once, and the CRLF line ends match SMTP framing.
        Using client As Net.Sockets.TcpClient = listener.AcceptTcpClient(), reader As New StreamReader(client.GetStream()), writer As New StreamWriter(client.GetStream()) With {.AutoFlush = True, .NewLine = vbCrLf}
            ' The greeting must come before the client sends anything.
            writer.WriteLine("220 localhost")
            Dim inData As Boolean = False
            Dim line As String = reader.ReadLine()
            While line IsNot Nothing
                ' The builder is appended under a lock because it is shared with the test thread.
                SyncLock received
                    received.AppendLine(line)
                End SyncLock
                ' Inside DATA, body lines get no reply. Only the lone "." ends the message, and it
                ' is answered 250.
                If inData Then
                    If line = "." Then inData = False : writer.WriteLine("250 OK")
                ElseIf line.StartsWith("DATA") Then
                    ' After 354 the following lines are treated as the message body.
                    inData = True : writer.WriteLine("354 Go on")
                ElseIf line.StartsWith("QUIT") Then
                    ' QUIT ends the loop, and Using then closes the connection.
                    writer.WriteLine("221 Bye") : Exit While
                Else
                    writer.WriteLine("250 OK")
                End If
                ' ReadLine returns Nothing when the client closes, which also ends the loop.
                line = reader.ReadLine()
            End While
        End Using
    End Sub

End Class
