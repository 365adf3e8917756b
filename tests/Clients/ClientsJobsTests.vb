Imports System.Windows.Forms
Imports Xunit

' The client jobs (J36-J47) behind the login, on a fresh solo database, started as a user starts them.
Public Class ClientsJobsTests

    Private Shared ReadOnly Client As New Guid("33333333-3333-3333-3333-333333333333")

    Private Shared Sub AddClient()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            SoloDatabase.Execute(con, "INSERT INTO [Client] ([ClientGUID], [FirstName], [LastName], [ClientEntryTypeID], [FriendlyClientID]) VALUES (?, 'Jane', 'Doyle', 1, '77')", Client.ToString())
        End Using
    End Sub

    Private Shared Function Query(ByVal sql As String) As DataTable
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            Return SoloDatabase.Query(con, sql)
        End Using
    End Function

    ' Runs the action on the first Idle after a window of type T is open (a modal dialog).
    Private Shared Sub WhenOpen(Of T As Form)(ByVal action As Action(Of T))
        Dim handler As EventHandler = Nothing
        handler = Sub()
                      Dim form As T = Application.OpenForms.OfType(Of T)().FirstOrDefault()
                      If form Is Nothing OrElse Not form.Visible Then Return
                      RemoveHandler Application.Idle, handler
                      action(form)
                  End Sub
        AddHandler Application.Idle, handler
    End Sub

    Private Shared Function OpenClient() As vellaLix.UI.ClientForm
        AddClient()
        ProgramDomain.OpenMainWindow().GetClientView(Client)
        Return ProgramDomain.OpenForm(Of vellaLix.UI.ClientForm)()
    End Function

    ' J36: Find Client, three letters of the name typed, shows the client in the results.
    <Fact>
    Public Sub FindClient_ShowsTheClientsFoundByName()
        Assert.Equal(New Object() {1, "Doyle"}, ProgramDomain.Run(AddressOf FindClient))
    End Sub

    Private Shared Sub FindClient()
        AddClient()
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        WhenOpen(Of vellaLix.UI.ClientSearch)(Sub(search)
                                                   search.ucSearchControl.teSearch.Text = "Doy"
                                                   GetType(Control).GetMethod("OnKeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(search.ucSearchControl.teSearch, New Object() {New KeyEventArgs(Keys.Y)})
                                                   Dim view = search.ucSearchControl.gvResults
                                                   ProgramDomain.SetResult(view.RowCount, view.GetRowCellValue(0, "LastName"))
                                                   search.Close()
                                               End Sub)
        main.barbtnitmFindClient.PerformClick()
    End Sub

    ' J36: the client found opens from the results' Client Record link.
    <Fact>
    Public Sub FindClient_TheResultsLinkOpensTheClient()
        Assert.Equal(New Object() {"Jane"}, ProgramDomain.Run(AddressOf OpenFoundClient))
    End Sub

    Private Shared Sub OpenFoundClient()
        AddClient()
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        WhenOpen(Of vellaLix.UI.ClientSearch)(Sub(search)
                                                   search.ucSearchControl.teSearch.Text = "Doy"
                                                   GetType(Control).GetMethod("OnKeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(search.ucSearchControl.teSearch, New Object() {New KeyEventArgs(Keys.Y)})
                                                   Dim grid As DataGridView = search.ucSearchControl.gcResults
                                                   Dim column As Integer = grid.Columns.Cast(Of DataGridViewColumn)().First(Function(c) c.Tag Is search.ucSearchControl.colClientRecord).Index
                                                   grid.CurrentCell = grid.Rows(0).Cells(column)
                                                   Dim click As New DataGridViewCellMouseEventArgs(column, 0, 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                                                   GetType(DataGridView).GetMethod("OnCellMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, New Object() {click})
                                               End Sub)
        main.barbtnitmFindClient.PerformClick()
        ProgramDomain.SetResult(ProgramDomain.OpenForm(Of vellaLix.UI.ClientForm)().cControl.FirstNameTextEdit.Text)
    End Sub

    ' J38: the client's record, opened from the main window, shows the client's details.
    <Fact>
    Public Sub ClientRecord_ShowsTheClientsDetails()
        Assert.Equal(New Object() {"Jane", "Doyle", "77"}, ProgramDomain.Run(AddressOf ShowClient))
    End Sub

    Private Shared Sub ShowClient()
        Dim record As vellaLix.UI.ClientForm = OpenClient()
        ProgramDomain.SetResult(record.cControl.FirstNameTextEdit.Text, record.cControl.LastNameTextEdit.Text, record.cControl.FriendlyIDTextEdit.Text)
    End Sub

    ' J38: in the solo version the client's practitioner can't be changed, even by a user allowed to edit it.
    <Fact>
    Public Sub ClientRecord_SoloKeepsThePractitionerDisabled()
        Assert.Equal(New Object() {False}, ProgramDomain.Run(AddressOf ShowPractitioner))
    End Sub

    Private Shared Sub ShowPractitioner()
        ProgramDomain.SetResult(OpenClient().cControl.cboPractitioner.Enabled)
    End Sub

    ' J38: Save stores the name still being typed, with the cursor in its box.
    <Fact>
    Public Sub ClientRecord_SaveStoresTheValueStillBeingTyped()
        Assert.Equal(New Object() {"Janet"}, ProgramDomain.Run(AddressOf SaveTypedName))
    End Sub

    Private Shared Sub SaveTypedName()
        Dim record As vellaLix.UI.ClientForm = OpenClient()
        record.cControl.FirstNameTextEdit.Focus()
        record.cControl.FirstNameTextEdit.Text = "Janet"
        record.barbtnitmSave.PerformClick()
        ProgramDomain.SetResult(Query("SELECT [FirstName] FROM [Client]").Rows(0)(0))
    End Sub

    ' J38: the next client opened in the client window is shown, and saved, as itself (not with the last client's values).
    <Fact>
    Public Sub ClientRecord_TheNextClientOpenedIsShownAndSavedAsItself()
        Assert.Equal(New Object() {"Bob", "Bob Jane"}, ProgramDomain.Run(AddressOf OpenNextClient))
    End Sub

    Private Shared Sub OpenNextClient()
        Dim record As vellaLix.UI.ClientForm = OpenClient()
        Dim other As New Guid("44444444-4444-4444-4444-444444444444")
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            SoloDatabase.Execute(con, "INSERT INTO [Client] ([ClientGUID], [FirstName], [LastName], [ClientEntryTypeID]) VALUES (?, 'Bob', 'Doyne', 1)", other.ToString())
        End Using
        ProgramDomain.OpenMainWindow().GetClientView(other)
        record.barbtnitmSave.PerformClick()
        ProgramDomain.SetResult(record.cControl.FirstNameTextEdit.Text, String.Join(" ", Query("SELECT [FirstName] FROM [Client] ORDER BY [FirstName]").Rows.Cast(Of DataRow)().Select(Function(r) r(0))))
    End Sub

    ' J38: Referred by (Client) lists the practice's clients; the one picked is shown and stored.
    <Fact>
    Public Sub ClientRecord_ReferredByListsAndStoresTheReferringClient()
        Assert.Equal(New Object() {"Doyne, Bob", "44444444-4444-4444-4444-444444444444"}, ProgramDomain.Run(AddressOf PickReferringClient))
    End Sub

    Private Shared Sub PickReferringClient()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            SoloDatabase.Execute(con, "INSERT INTO [Client] ([ClientGUID], [FirstName], [LastName], [ClientEntryTypeID]) VALUES ('44444444-4444-4444-4444-444444444444', 'Bob', 'Doyne', 1)")
        End Using
        Dim record As vellaLix.UI.ClientForm = OpenClient()
        record.cControl.lueReferredBy.EditValue = New Guid("44444444-4444-4444-4444-444444444444")
        record.barbtnitmSave.PerformClick()
        ProgramDomain.SetResult(record.cControl.lueReferredBy.Text, Query("SELECT [ReferredByClient] FROM [Client] WHERE [FirstName] = 'Jane'").Rows(0)(0).ToString())
    End Sub

    ' J43: a saved change is logged under the user logged in (the audit log's User column).
    <Fact>
    Public Sub AuditLog_LogsTheChangeUnderTheLoggedInUser()
        Assert.Equal(New Object() {1}, ProgramDomain.Run(AddressOf SaveAuditedName))
    End Sub

    Private Shared Sub SaveAuditedName()
        SaveTypedName()
        ProgramDomain.SetResult(Query("SELECT [AuditUserID] FROM [AuditLog] WHERE [AuditFieldName] = 'FirstName'").Rows(0)(0))
    End Sub

    ' J43: the record's Audit Log, loaded, lists the client's changes of the last days.
    <Fact>
    Public Sub AuditLog_ListsTheClientsChanges()
        Assert.Equal(New Object() {True}, ProgramDomain.Run(AddressOf ShowAuditLog))
    End Sub

    Private Shared Sub ShowAuditLog()
        Dim record As vellaLix.UI.ClientForm = OpenClient()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            SoloDatabase.Execute(con, "INSERT INTO [AuditLog] ([AuditID], [AuditDateTime], [AuditUserID], [AuditItem], [AuditAction], [AuditClientGUID], [AuditFieldName], [AuditOrigValue], [AuditCurrValue]) VALUES (?, ?, 1, 'Client', 'U', ?, 'FirstName', 'Jane', 'Janet')", Guid.NewGuid().ToString(), Date.Now.AddDays(-1), Client.ToString())
        End Using
        WhenOpen(Of vellaLix.UI.AuditLog)(Sub(log)
                                               log.btnLoad.PerformClick()
                                               ProgramDomain.SetResult(Enumerable.Range(0, log.gvAuditLog.RowCount).Any(Function(i) Equals(log.gvAuditLog.GetRowCellValue(i, "AuditCurrValue"), "Janet")))
                                               log.Close()
                                           End Sub)
        record.barbtnitmAuditLog.PerformClick()
    End Sub

    ' J42: Record Phone Contact for the open client, timed and saved, stores the call with its notes.
    <Fact>
    Public Sub PhoneContact_StoresTheTimedCallForTheClient()
        Assert.Equal(New Object() {Client.ToString(), "Asked to move her visit"}, ProgramDomain.Run(AddressOf RecordPhoneCall))
    End Sub

    Private Shared Sub RecordPhoneCall()
        OpenClient()
        ProgramDomain.OpenMainWindow().barbtnitmClientPhoneCall.PerformClick()
        Dim phoneCall As vellaLix.UI.ClientPhoneCall = ProgramDomain.OpenForm(Of vellaLix.UI.ClientPhoneCall)()
        phoneCall.btnStartStop.Checked = True
        phoneCall.MemoEdit1.Text = "Asked to move her visit"
        phoneCall.btnCloseSave.PerformClick()
        Dim contact As DataRow = Query("SELECT [ClientGUID], [MessageDetail] FROM [Contacts]").Rows(0)
        ProgramDomain.SetResult(contact(0).ToString(), contact(1))
    End Sub

    ' J40: Attach Document for the open client, a path typed and described, stores a copy of the file and lists it.
    <Fact>
    Public Sub AttachDocument_StoresACopyOfTheTypedFileForTheClient()
        Assert.Equal(New Object() {"Referral letter", "letter.txt", "Dear Doctor", 1}, ProgramDomain.Run(AddressOf AttachDocument))
    End Sub

    Private Shared Sub AttachDocument()
        Dim record As vellaLix.UI.ClientForm = OpenClient()
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName(), "letter.txt")
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(file))
        IO.File.WriteAllText(file, "Dear Doctor")
        WhenOpen(Of vellaLix.UI.ClientDocumentAdd)(Sub(add)
                                                       add.btnSelectFile.Text = file
                                                       add.txtDocumentDescription.Text = "Referral letter"
                                                       add.btnCloseSave.PerformClick()
                                                   End Sub)
        ProgramDomain.OpenMainWindow().barbtnitmClientDocument.PerformClick()
        Dim contact As DataRow = Query("SELECT [MessageDetail], [DocumentLocation] FROM [Contacts]").Rows(0)
        ' The record holds the path below the document store, as "\{client}\letter.txt".
        Dim stored As String = IO.Path.Combine(MPLicense.Config.getDocumentStorageLocal(), Client.ToString(), IO.Path.GetFileName(contact(1).ToString().Replace("\", "/")))
        ProgramDomain.SetResult(contact(0), IO.Path.GetFileName(stored), If(stored <> file AndAlso IO.File.Exists(stored), IO.File.ReadAllText(stored), ""), record.cControl.gvDocuments.RowCount)
    End Sub

    ' J41: Attach Email for the open client, a saved .eml file dropped on it, records the message as an e-mail.
    <Fact>
    Public Sub AttachEmail_RecordsTheDroppedEmlFile()
        Assert.Equal(New Object() {2, "Test-results-for-Jane", True}, ProgramDomain.Run(AddressOf AttachEmail))
    End Sub

    Private Shared Sub AttachEmail()
        OpenClient()
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName() & ".eml")
        IO.File.WriteAllText(file, "From: Dr Who <dr@example.org>" & vbCrLf & "Subject: Test results for Jane" & vbCrLf & "Date: Mon, 14 Dec 2026 10:00:00 +1000" & vbCrLf & vbCrLf & "The results are fine." & vbCrLf)
        WhenOpen(Of vellaLix.UI.ClientEmailAdd)(Sub(add)
                                                    Dim drop As New DataObject(DataFormats.FileDrop, New String() {file})
                                                    GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(add.MemoEdit1, New Object() {New DragEventArgs(drop, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)})
                                                    add.btnCloseSave.PerformClick()
                                                End Sub)
        ProgramDomain.OpenMainWindow().barbtnitmClientEmail.PerformClick()
        Dim contact As DataRow = Query("SELECT [ContactTypeID], [MessageDetail], [DocumentLocation] FROM [Contacts]").Rows(0)
        ProgramDomain.SetResult(contact(0), contact(1).ToString().Split(CChar(vbCr))(0), IO.File.Exists(IO.Path.Combine(MPLicense.Config.getDocumentStorageLocal(), Client.ToString(), "Test-results-for-Jane.eml")))
    End Sub

    ' J49-J57: for a psychology practice the client screen hosts the assessment panels (HoNOS among them).
    <Fact>
    Public Sub ClientScreen_HostsThePracticesAssessmentPanels()
        Assert.Equal(New Object() {True}, ProgramDomain.Run(AddressOf ShowPsychologyClient))
    End Sub

    Private Shared Sub ShowPsychologyClient()
        vellaLix.UI.My.MyApplication.LANNEVEL.PracticeType = DORRATRO.PracticeTypes.Psychology
        Dim record As vellaLix.UI.ClientForm = OpenClient()
        ProgramDomain.SetResult(record.cControl.ClientLayout.Controls.OfType(Of DORRATRO.HONOS)().Any())
    End Sub

End Class
