Imports System.Windows.Forms
Imports Xunit

' The client jobs behind the login, on a fresh solo database, started as a user starts them.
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

    ' Find Client, three letters of the name typed, shows the client in the results.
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

    ' The client found opens from the results' Client Record link.
    <Fact>
    Public Sub FindClient_TheResultsLinkOpensTheClient()
        Assert.Equal(New Object() {"Jane"}, ProgramDomain.Run(AddressOf OpenFoundClient))
    End Sub

    Private Shared Sub OpenFoundClient()
        ProgramDomain.SetResult(FindAndOpenClient().cControl.FirstNameTextEdit.Text)
    End Sub

    ' The client's record opened as a user opens it: Find Client, then the result's Client Record link.
    Private Shared Function FindAndOpenClient() As vellaLix.UI.ClientForm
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
        Return ProgramDomain.OpenForm(Of vellaLix.UI.ClientForm)()
    End Function

    ' The client's record, opened from the main window, shows the client's details.
    <Fact>
    Public Sub ClientRecord_ShowsTheClientsDetails()
        Assert.Equal(New Object() {"Jane", "Doyle", "77"}, ProgramDomain.Run(AddressOf ShowClient))
    End Sub

    Private Shared Sub ShowClient()
        Dim record As vellaLix.UI.ClientForm = OpenClient()
        ProgramDomain.SetResult(record.cControl.FirstNameTextEdit.Text, record.cControl.LastNameTextEdit.Text, record.cControl.FriendlyIDTextEdit.Text)
    End Sub

    ' In the solo version the client's practitioner can't be changed, even by a user allowed to edit it.
    <Fact>
    Public Sub ClientRecord_SoloKeepsThePractitionerDisabled()
        Assert.Equal(New Object() {False}, ProgramDomain.Run(AddressOf ShowPractitioner))
    End Sub

    Private Shared Sub ShowPractitioner()
        ProgramDomain.SetResult(OpenClient().cControl.cboPractitioner.Enabled)
    End Sub

    ' Save stores the name still being typed, with the cursor in its box.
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

    ' The next client opened in the client window is shown, and saved, as itself (not with the last client's values).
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

    ' A task edited in the client's Tasks grid, answered No at "Client Task Details have changed" as the
    ' client window closes, is not stored.
    <Fact>
    Public Sub ClientRecord_ATaskChangeAnsweredNoIsNotStored()
        Assert.Equal(New Object() {"Ring back", "Client Tasks changed: Client Task Details have changed.  Save Changes?"}, ProgramDomain.Run(AddressOf DeclineATaskChange))
    End Sub

    Private Shared Sub DeclineATaskChange()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            SoloDatabase.Execute(con, "INSERT INTO [Task] ([TaskGUID], [Client], [DateCreated], [DateDue], [Message], [Completed]) VALUES (?, ?, ?, ?, 'Ring back', 0)", Guid.NewGuid().ToString(), Client.ToString(), Date.Today, Date.Today.AddDays(7))
        End Using
        Dim record As vellaLix.UI.ClientForm = OpenClient()
        record.cControl.gvTasks.SetRowCellValue(0, record.cControl.colMessage, "Ring back tomorrow")
        ProgramDomain.Answer = DialogResult.No
        record.Close()
        ProgramDomain.SetResult(Query("SELECT [Message] FROM [Task]").Rows(0)(0), String.Join(" | ", ProgramDomain.Messages))
    End Sub

    ' Referred by (Client) lists the practice's clients; the one picked is shown and stored.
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

    ' A yes/no column of the client's medical conditions that names no editor (Current) shows a check box; a
    ' click ticks it, and Save stores the tick; the grid posting the row as the focus leaves it afterwards leaves
    ' nothing to save (no "Client History Details have changed" box on moving on).
    <Fact>
    Public Sub MedicalConditions_AClickTicksCurrentAndSaveStoresIt()
        Assert.Equal(New Object() {"DataGridViewCheckBoxColumn", True, False}, ProgramDomain.Run(AddressOf TickCurrentCondition))
    End Sub

    Private Shared Sub TickCurrentCondition()
        Dim asthma As Guid = Guid.NewGuid()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            SoloDatabase.Execute(con, "INSERT INTO [MedicalConditions] ([MedicalConditionGUID], [MedicalConditionDescription]) VALUES (?, 'Asthma')", asthma)
            SoloDatabase.Execute(con, "INSERT INTO [ClientMedicalConditions] ([ClientMedicalConditionGUID], [ClientGUID], [MedicalConditionGUID], [MedicalConditionCurrent], [MedicalConditionPast]) VALUES (?, ?, ?, 0, 0)", Guid.NewGuid(), Client, asthma)
        End Using
        Dim record As vellaLix.UI.ClientForm = OpenClient()
        record.cControl.tbcClient.SelectedTabPage = record.cControl.tbpAppointments
        Application.DoEvents()
        Dim grid As DevExpress.XtraGrid.GridControl = record.cControl.ClientMedicalConditionsGridControl
        Dim current As DataGridViewColumn = grid.Columns.Cast(Of DataGridViewColumn)().First(Function(c) c.DataPropertyName = "MedicalConditionCurrent")
        Dim cell As Drawing.Rectangle = grid.GetCellDisplayRectangle(current.Index, 0, False)
        Dim click As New MouseEventArgs(MouseButtons.Left, 1, cell.X + cell.Width \ 2, cell.Y + cell.Height \ 2, 0)
        For Each press As String In {"OnMouseDown", "OnMouseUp", "OnMouseClick"}
            GetType(DataGridView).GetMethod(press, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, New Object() {click})
        Next
        record.barbtnitmSave.PerformClick()
        GetType(Control).GetMethod("OnValidating", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, New Object() {New System.ComponentModel.CancelEventArgs()})
        ProgramDomain.SetResult(current.GetType().Name, CBool(Query("SELECT [MedicalConditionCurrent] FROM [ClientMedicalConditions]").Rows(0)(0)), record.cControl.presenter.ClientHistoryExtendedTablesHaveChanges())
    End Sub

    ' A psychology practice's default layout shows the referral grid on History > Referrals; a referral entered there
    ' (reason, referrer, date, current) is stored with the client, shown again with no message box when the record is
    ' reopened (the ATAPS panel binds the referral too) and listed by the Referral Report.
    <Fact>
    Public Sub Referrals_AnEnteredReferralIsStoredShownAgainAndReported()
        Assert.Equal(New Object() {True, "1 True", 1, "Doyle, Jane", ""}, ProgramDomain.Run(AddressOf EnterAReferral))
    End Sub

    Private Shared Sub EnterAReferral()
        vellaLix.UI.My.MyApplication.LANNEVEL.PracticeType = DORRATRO.PracticeTypes.Psychology
        Dim reason As Guid = Guid.NewGuid(), referrer As Guid = Guid.NewGuid()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            SoloDatabase.Execute(con, "INSERT INTO [ReferralReason] ([ReferralReasonGUID], [ReferralReason]) VALUES (?, 'Anxiety')", reason)
            SoloDatabase.Execute(con, "INSERT INTO [Referrers] ([ReferrerGUID], [ReferrerFirstName], [ReferrerLastName]) VALUES (?, 'Gregory', 'House')", referrer)
        End Using
        Dim record As vellaLix.UI.ClientForm = OpenClient()
        Dim shown As Boolean = ShowReferrals(record).Visible
        record.cControl.grdReferral.EmbeddedNavigator.Buttons.DoClick(record.cControl.grdReferral.EmbeddedNavigator.Buttons.Append)
        record.cControl.gvReferral1.SetFocusedRowCellValue("ReferralReasonGUID", reason)
        record.cControl.gvReferral1.SetFocusedRowCellValue("ReferrerGUID", referrer)
        record.cControl.gvReferral1.SetFocusedRowCellValue("ReferralDate", Date.Today)
        record.barbtnitmSave.PerformClick()
        record.Close()
        ProgramDomain.OpenMainWindow().GetClientView(Client)
        Dim reopened As vellaLix.UI.ClientForm = ProgramDomain.OpenForm(Of vellaLix.UI.ClientForm)()
        ShowReferrals(reopened)
        Dim view = reopened.cControl.gvReferral1
        ProgramDomain.OpenMainWindow().barbtnitmReferralReport.PerformClick()
        Dim report As DataTable = DirectCast(ProgramDomain.OpenForm(Of vellaLix.UI.ReferralReport)().Controls.OfType(Of DevExpress.XtraGrid.GridControl)().First().DataSource, DataTable)
        ProgramDomain.SetResult(shown, view.RowCount & " " & Equals(view.GetRowCellValue(0, "ReferrerGUID"), referrer), report.Rows.Count, report.Rows(0)("ClientLastFirstName"), String.Join(" | ", ProgramDomain.Messages))
    End Sub

    ' The client screen's referral grid, its pages History and Referrals picked as a user picks them.
    Private Shared Function ShowReferrals(ByVal record As vellaLix.UI.ClientForm) As DevExpress.XtraGrid.GridControl
        record.cControl.tbcClient.SelectedTabPage = record.cControl.tbpHistory
        record.cControl.grpHistoryLayout.SelectedTabPage = record.cControl.grpReferrals
        Application.DoEvents()
        Return record.cControl.grdReferral
    End Function

    ' New on the ATAPS tab, details typed and saved, twice: two referrals are stored for the client, the first
    ' keeping its details.
    <Fact>
    Public Sub ATAPS_NewASecondTimeStoresASecondReferral()
        Assert.Equal(New Object() {"First True|Second True", ""}, ProgramDomain.Run(AddressOf EnterTwoATAPSReferrals))
    End Sub

    Private Shared Sub EnterTwoATAPSReferrals()
        Dim appointment As Guid = AddPsychologyAppointment()
        Dim record As vellaLix.UI.ClientForm = OpenClient()
        record.cControl.LoadAppointment(appointment)
        Dim ataps As Control = ShowPanel(Of DORRATRO.ATAPS_Main)(record)
        For Each details As String In {"First", "Second"}
            CType(ataps.Controls.Find("btnNewReferral", True).Single(), Button).PerformClick()
            Dim box As Control = ataps.Controls.Find("ReferralDetailsTextEdit", True).Single()
            box.Focus()
            box.Text = details
            record.barbtnitmSave.PerformClick()
        Next
        Dim stored = Query("SELECT [ReferralDetails], [ClientGUID] FROM [Referral] ORDER BY [ReferralDetails]").Rows.Cast(Of DataRow)()
        ProgramDomain.SetResult(String.Join("|", stored.Select(Function(r) r(0) & " " & (r(1).ToString() = Client.ToString()))), String.Join(" | ", ProgramDomain.Messages))
    End Sub

    ' A saved change is logged under the user logged in (the audit log's User column).
    <Fact>
    Public Sub AuditLog_LogsTheChangeUnderTheLoggedInUser()
        Assert.Equal(New Object() {1}, ProgramDomain.Run(AddressOf SaveAuditedName))
    End Sub

    Private Shared Sub SaveAuditedName()
        SaveTypedName()
        ProgramDomain.SetResult(Query("SELECT [AuditUserID] FROM [AuditLog] WHERE [AuditFieldName] = 'FirstName'").Rows(0)(0))
    End Sub

    ' The record's Audit Log, loaded, lists the client's changes of the last days.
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

    ' Record Phone Contact for the open client, timed and saved, stores the call with its notes.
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

    ' Attach Document for the open client, a path typed and described, stores a copy of the file and lists it.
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

    ' Attach Email for the open client, a saved .eml file dropped on it, records the message as an e-mail.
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

    ' For a psychology practice the client screen shows each assessment panel on its page of the
    ' consultation; K10 and DASS-21 answers are scored and saved, and shown again with their scores when the
    ' record is reopened.
    <Fact>
    Public Sub ClientScreen_HostsThePracticesAssessmentPanels()
        Assert.Equal(New Object() {True, "K10 score: 6", True, "Depression 2, Anxiety 6, Stress 4", "6 2 6 4", ""}, ProgramDomain.Run(AddressOf AnswerAndReopenAssessments))
    End Sub

    ' A psychology practice (its assessment panels) and an appointment of the client's today.
    Private Shared Function AddPsychologyAppointment() As Guid
        vellaLix.UI.My.MyApplication.LANNEVEL.PracticeType = DORRATRO.PracticeTypes.Psychology
        AddPsychologyAppointment = Guid.NewGuid()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            SoloDatabase.Execute(con, "INSERT INTO [Appointments] ([AppointmentGUID], [ClientGUID], [AppointmentDate], [AppointmentStartTime], [AppointmentEndTime], [PractitionerID], [LabelID]) VALUES (?, ?, ?, ?, ?, ?, ?)", AddPsychologyAppointment, Client, Date.Today, Date.Today.AddHours(10), Date.Today.AddHours(11), 1, 0)
        End Using
    End Function

    Private Shared Sub AnswerAndReopenAssessments()
        Dim appointment As Guid = AddPsychologyAppointment()
        Dim record As vellaLix.UI.ClientForm = OpenClient()
        record.cControl.LoadAppointment(appointment)
        Dim k10 = ShowPanel(Of DORRATRO.K10)(record)
        Dim k10Answers = k10.Controls(0).Controls.OfType(Of DORRATRO.rbK10)().ToList()
        For i = 0 To 2
            k10Answers(i).rgrpK10.EditValue = CDec(3 - i)
        Next
        Dim dass21 = ShowPanel(Of DORRATRO.DASS21)(record)
        Dim dassAnswers = dass21.Controls(0).Controls.OfType(Of DORRATRO.rbDASS21)().ToList()
        dassAnswers(0).RadioGroup1.EditValue = 4
        dassAnswers(1).RadioGroup1.EditValue = 6
        dassAnswers(2).RadioGroup1.EditValue = 2
        record.barbtnitmSave.PerformClick()
        record.Close()

        ProgramDomain.OpenMainWindow().GetClientView(Client)
        Dim reopened As vellaLix.UI.ClientForm = ProgramDomain.OpenForm(Of vellaLix.UI.ClientForm)()
        reopened.cControl.LoadAppointment(appointment)
        k10 = ShowPanel(Of DORRATRO.K10)(reopened)
        Dim k10Shown As Boolean = k10.Visible
        Dim k10Score As String = k10.Controls(0).Controls.OfType(Of DevExpress.XtraEditors.LabelControl)().Last().Text
        dass21 = ShowPanel(Of DORRATRO.DASS21)(reopened)
        Dim saved As DataRow = Query("SELECT [CNumeric64], [CNumeric61], [CNumeric62], [CNumeric63] FROM [Consultation]").Rows(0)
        ProgramDomain.SetResult(k10Shown, k10Score, dass21.Visible, dass21.Controls(0).Controls.OfType(Of DevExpress.XtraEditors.LabelControl)().Last().Text,
                                String.Join(" ", saved.ItemArray.Select(Function(v) CInt(v))), String.Join(" | ", ProgramDomain.Messages))
    End Sub

    ' Picking the client's appointment shows, on each consultation field, what the client's previous
    ' consultation held there, and "No Data Available" where it held nothing.
    <Fact>
    Public Sub Consultation_ShowsThePreviousConsultationsAnswers()
        Assert.Equal(New Object() {"Last Appt: Anxious", "Last Appt: No Data Available", ""}, ProgramDomain.Run(AddressOf ShowPreviousConsultation))
    End Sub

    Private Shared Sub ShowPreviousConsultation()
        Dim appointment As Guid = AddPsychologyAppointment()
        Dim previous As Guid = Guid.NewGuid()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            SoloDatabase.Execute(con, "INSERT INTO [Appointments] ([AppointmentGUID], [ClientGUID], [AppointmentDate], [AppointmentStartTime], [AppointmentEndTime], [PractitionerID], [LabelID]) VALUES (?, ?, ?, ?, ?, ?, ?)", previous, Client, Date.Today.AddDays(-7), Date.Today.AddDays(-7).AddHours(10), Date.Today.AddDays(-7).AddHours(11), 1, 0)
            SoloDatabase.Execute(con, "UPDATE [Appointments] SET [AppointmentCancelled] = 0")
            SoloDatabase.Execute(con, "INSERT INTO [Consultation] ([ConsultationGUID], [AppointmentGUID], [CText1]) VALUES (?, ?, 'Anxious')", Guid.NewGuid(), previous)
        End Using
        Dim record As vellaLix.UI.ClientForm = OpenClient()
        record.cControl.LoadAppointment(appointment)
        Dim field = Function(name As String) CType(record.cControl.ClientLayout.Controls(name), DevExpress.XtraEditors.MemoEdit).ErrorText
        ProgramDomain.SetResult(field("CText1MemoEdit"), field("CText2MemoEdit"), String.Join(" | ", ProgramDomain.Messages))
    End Sub

    ' Y-BOCS items left unasked are saved blank and come back unanswered when the record is reopened; an
    ' item answered "0 - None" comes back as 0.
    <Fact>
    Public Sub ClientScreen_YbocsItemsLeftUnansweredComeBackUnanswered()
        Assert.Equal(New Object() {"2;;;;;0;;;;;", Nothing, 0, ""}, ProgramDomain.Run(AddressOf AnswerAndReopenYbocs))
    End Sub

    Private Shared Sub AnswerAndReopenYbocs()
        Dim appointment As Guid = AddPsychologyAppointment()
        Dim record As vellaLix.UI.ClientForm = OpenClient()
        record.cControl.LoadAppointment(appointment)
        Dim answers = ShowPanel(Of DORRATRO.YBOCS)(record).Controls(0).Controls.OfType(Of DORRATRO.rbYBOCS)().ToDictionary(Function(c) c.Name.ToLower())
        answers("rbybocs1").RadioGroup1.EditValue = 2
        answers("rbybocs6").RadioGroup1.EditValue = 0
        record.barbtnitmSave.PerformClick()
        record.Close()

        ProgramDomain.OpenMainWindow().GetClientView(Client)
        Dim reopened As vellaLix.UI.ClientForm = ProgramDomain.OpenForm(Of vellaLix.UI.ClientForm)()
        reopened.cControl.LoadAppointment(appointment)
        answers = ShowPanel(Of DORRATRO.YBOCS)(reopened).Controls(0).Controls.OfType(Of DORRATRO.rbYBOCS)().ToDictionary(Function(c) c.Name.ToLower())
        ProgramDomain.SetResult(Query("SELECT [CText47] FROM [Consultation]").Rows(0)(0), answers("rbybocs2").RadioGroup1.EditValue, answers("rbybocs6").RadioGroup1.EditValue, String.Join(" | ", ProgramDomain.Messages))
    End Sub

    ' The consultation's panels take no answers until an appointment is picked, and do once one is.
    <Fact>
    Public Sub ClientScreen_ThePanelsAreEnabledOnlyWithAnAppointmentPicked()
        Assert.Equal(New Object() {False, True}, ProgramDomain.Run(AddressOf PickAnAppointment))
    End Sub

    Private Shared Sub PickAnAppointment()
        Dim appointment As Guid = AddPsychologyAppointment()
        Dim record As vellaLix.UI.ClientForm = FindAndOpenClient()
        Dim before As Boolean = ShowPanel(Of DORRATRO.K10)(record).Enabled
        record.cControl.LoadAppointment(appointment)
        ProgramDomain.SetResult(before, ShowPanel(Of DORRATRO.K10)(record).Enabled)
    End Sub

    ' Options' Reset Client Layout to Default puts a panel that Customise moved into Consultation Details back
    ' on its own page, and hides a field Customise added, also in the next client window; done with the layout scrolled
    ' down, it leaves the next window's body chart where it stands unscrolled.
    <Fact>
    Public Sub ResetClientLayout_PutsAMovedPanelBackOnItsPageAndHidesAnAddedField()
        Assert.Equal(New Object() {"Consultation Details", "DASS (21)", True, True, True, True, 0}, ProgramDomain.Run(AddressOf ResetAMovedPanel))
    End Sub

    Private Shared Sub ResetAMovedPanel()
        vellaLix.UI.My.MyApplication.LANNEVEL.PracticeType = DORRATRO.PracticeTypes.Psychology
        vellaLix.UI.My.MyApplication.LANNEVEL.ShowBodyChart = True
        Dim record As vellaLix.UI.ClientForm = OpenClient()
        Dim item = record.cControl.ClientLayout.Items.FindByName("DASS21LayoutItem")
        item.HideToCustomization()
        item.RestoreFromCustomization(record.cControl.grpConsultationDetails)
        Dim movedTo As String = item.Parent.Text
        record.cControl.ClientLayout.Items.FindByName("CNumeric1").RestoreFromCustomization(record.cControl.grpConsultationDetails)
        record.cControl.SaveLayout(False)
        Dim top As Integer = record.cControl.ClientLayout.Controls.OfType(Of vellaLix.UI.BodyChart)().Single().Top
        record.cControl.ClientLayout.AutoScrollPosition = New Drawing.Point(0, 200)
        Dim scrolled As Boolean = record.cControl.ClientLayout.AutoScrollPosition.Y < 0
        record.cControl.ResetLayout()
        Dim movedBack As String = item.Parent.Text, panelShown As Boolean = ShowPanel(Of DORRATRO.DASS21)(record).Visible
        Dim hidden As Boolean = record.cControl.ClientLayout.Items.FindByName("CNumeric1").IsHidden
        record.Close()
        ProgramDomain.OpenMainWindow().GetClientView(Client)
        Dim reopened As vellaLix.UI.ClientView = ProgramDomain.OpenForm(Of vellaLix.UI.ClientForm)().cControl
        ProgramDomain.SetResult(movedTo, movedBack, panelShown, hidden, reopened.ClientLayout.Items.FindByName("CNumeric1").IsHidden, scrolled, reopened.ClientLayout.Controls.OfType(Of vellaLix.UI.BodyChart)().Single().Top - top)
    End Sub

    ' Print Consultations lists a consultation's answers under their captions: a numeric field Customise added
    ' and renamed, and the K10 panel's answers and score.
    <Fact>
    Public Sub PrintConsultations_ListsTheRenamedFieldAndThePanelsAnswers()
        Assert.Equal(New Object() {"Weight kg|72.5", "K10 answers|3;2;1;0;0;0;0;0;0;0;", "K10 score|6", ""}, ProgramDomain.Run(AddressOf PrintAConsultation))
    End Sub

    Private Shared Sub PrintAConsultation()
        Dim appointment As Guid = AddPsychologyAppointment()
        Dim record As vellaLix.UI.ClientForm = OpenClient()
        record.cControl.LoadAppointment(appointment)
        Dim weight = record.cControl.ClientLayout.Items.FindByName("CNumeric1")
        weight.RestoreFromCustomization(record.cControl.grpConsultationDetails)
        weight.Text = "Weight kg"
        record.cControl.SaveLayout(False)
        Dim k10Answers = ShowPanel(Of DORRATRO.K10)(record).Controls(0).Controls.OfType(Of DORRATRO.rbK10)().ToList()
        For i = 0 To 2
            k10Answers(i).rgrpK10.EditValue = CDec(3 - i)
        Next
        record.cControl.grpConsultationLayout.SelectedTabPage = record.cControl.grpConsultationDetails
        Dim box As Control = record.cControl.ClientLayout.Controls("CNumeric1SpinEdit")
        box.Focus()
        box.Text = "72.5"
        record.barbtnitmSave.PerformClick()
        record.barbtnitmPrintConsultations.PerformClick()
        Dim preview As Form = Application.OpenForms.Cast(Of Form)().First(Function(f) f.Text.EndsWith("Print Preview"))
        Dim lines As List(Of String) = preview.Controls.OfType(Of TextBox)().Single().Lines.Select(Function(l) l.Trim()).ToList()
        Dim answer = Function(caption As String) caption & "|" & If(lines.Contains(caption), lines(lines.IndexOf(caption) + 1), "")
        ProgramDomain.SetResult(answer("Weight kg"), answer("K10 answers"), answer("K10 score"), String.Join(" | ", ProgramDomain.Messages))
    End Sub

    ' With Options' Show Body Chart ticked, the very first client window (whose layout upgrade adds the Body
    ' Chart page) shows the body chart on that page; the picture added there is shown at once, takes a line drawn
    ' across it, which is saved in it, and is shown when the record is reopened.
    <Fact>
    Public Sub BodyChart_ShowsOnItsPageAndKeepsItsPicture()
        Assert.Equal(New Object() {True, True, True, True, ""}, ProgramDomain.Run(AddressOf AddABodyChartPicture))
    End Sub

    Private Shared Sub AddABodyChartPicture()
        Dim picture As String = IO.Path.Combine(ProgramDomain.Folder, "body.png")
        Using bitmap As New Drawing.Bitmap(40, 60)
            bitmap.Save(picture)
        End Using
        vellaLix.UI.My.MyApplication.LANNEVEL.ShowBodyChart = True
        vellaLix.UI.My.MyApplication.LANNEVEL.DefaultBodyChart = picture
        Dim record As vellaLix.UI.ClientForm = OpenClient()
        Dim bodyChart As vellaLix.UI.BodyChart = ShowBodyChart(record)
        Dim shown As Boolean = bodyChart.Visible
        bodyChart.btnOpen.PerformClick()
        Dim atOnce As Boolean = bodyChart.pageImageViewer.Image IsNot Nothing
        ' A black line, 4 wide, dragged corner to corner across the drawing area, passes through the picture's centre.
        bodyChart.btnCol1.Checked = True
        bodyChart.btnLine2.Checked = True
        bodyChart.chkbtnLine.Checked = True
        Dim viewer As Control = bodyChart.pageImageViewer
        For Each [step] In {"OnMouseDown", "OnMouseUp"}
            Dim corner As Drawing.Point = If([step] = "OnMouseDown", Drawing.Point.Empty, New Drawing.Point(viewer.ClientSize.Width - 1, viewer.ClientSize.Height - 1))
            GetType(Control).GetMethod([step], Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(viewer, New Object() {New MouseEventArgs(MouseButtons.Left, 1, corner.X, corner.Y, 0)})
        Next
        bodyChart.btnSave.PerformClick()
        Dim saved As String = IO.Directory.GetFiles(IO.Path.Combine(MPLicense.Config.getDocumentStorageLocal(), Client.ToString()), "BodyChart_*").Single()
        Dim drawn As Boolean
        Using bitmap As New Drawing.Bitmap(saved)
            drawn = bitmap.GetPixel(20, 30).A > 0
        End Using
        record.Close()
        ProgramDomain.OpenMainWindow().GetClientView(Client)
        bodyChart = ShowBodyChart(ProgramDomain.OpenForm(Of vellaLix.UI.ClientForm)())
        ProgramDomain.SetResult(shown, atOnce, drawn, bodyChart.pageImageViewer.Image IsNot Nothing, String.Join(" | ", ProgramDomain.Messages))
    End Sub

    Private Shared Function ShowBodyChart(ByVal record As vellaLix.UI.ClientForm) As vellaLix.UI.BodyChart
        record.cControl.tbcClient.SelectedTabPage = record.cControl.tbcClient.TabPages.FindByName("tbpBodyChart")
        Application.DoEvents()
        Return record.cControl.ClientLayout.Controls.OfType(Of vellaLix.UI.BodyChart)().Single()
    End Function

    ' The client screen's panel of the given type, its page of the consultation's tabs picked as a user picks them.
    Private Shared Function ShowPanel(Of T As Control)(ByVal record As vellaLix.UI.ClientForm) As T
        Dim panel As T = record.cControl.ClientLayout.Controls.OfType(Of T)().Single()
        Dim item = record.cControl.ClientLayout.Items.OfType(Of DevExpress.XtraLayout.LayoutControlItem)().Single(Function(i) i.Control Is panel)
        record.cControl.tbcClient.SelectedTabPage = record.cControl.tbpAppointments
        record.cControl.grpConsultationLayout.SelectedTabPage = item.Parent
        Application.DoEvents()
        Return panel
    End Function

    ' The photo button of the client's record asks where the photo comes from; Delete removes the stored photo.
    <Fact>
    Public Sub ClientRecord_PhotoDeleteRemovesTheStoredPhoto()
        Assert.Equal(New Object() {False}, ProgramDomain.Run(AddressOf DeletePhoto))
    End Sub

    Private Shared Sub DeletePhoto()
        Dim record As vellaLix.UI.ClientForm = OpenClient()
        Dim photo As String = IO.Path.Combine(New vellaLix.MPPresenter.ClientFolder(Client).LocalSaveLocation, "ClientImage")
        IO.File.WriteAllText(photo, "")
        WhenOpen(Of vellaLix.UI.ClientImageDialog)(Sub(dialog)
                                                        dialog.rgrpSource.EditValue = 2
                                                        dialog.btnOK.PerformClick()
                                                    End Sub)
        record.cControl.btnAddImage.PerformClick()
        ProgramDomain.SetResult(IO.File.Exists(photo))
    End Sub

    ' Delete of the client's record, confirmed, deletes the client and leaves the window with no client to edit.
    <Fact>
    Public Sub ClientRecord_DeleteLeavesNoClientToEdit()
        Assert.Equal(New Object() {0, "No Client Selected", False}, ProgramDomain.Run(AddressOf DeleteClient))
    End Sub

    Private Shared Sub DeleteClient()
        Dim record As vellaLix.UI.ClientForm = OpenClient()
        ProgramDomain.Answer = DialogResult.Yes
        record.barbtnitmDelete.PerformClick()
        ProgramDomain.SetResult(Query("SELECT [ClientGUID] FROM [Client]").Rows.Count, record.Text, record.cControl.Enabled)
    End Sub
End Class
