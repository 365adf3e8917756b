' Runs the letters jobs of the program's main window from start to finish. Each Fact hands a
' Shared worker Sub to ProgramDomain.Run. The worker opens the template editor, acts through its
' buttons, and passes what it saw to ProgramDomain.SetResult, whose arguments reach the Fact as an
' Object array in the same order. AddClient, AddListedReferrer and AddClientsWithAddresses seed
' the database through SoloDatabase, and OpenTemplate writes the template file that the Letters
' group lists. Modal dialogs are answered by a handler on Application.Idle that is added just
' before the click that opens them and removed once that click returns. Where Run is given several
' workers, the assertions read the values the last of them passes to SetResult.
Imports System.IO
Imports System.Windows.Forms
Imports Xunit

' The letters jobs behind the login, on a fresh solo database, with a small template in the
' domain's folder (the template folder the settings name).
Public Class LettersJobsTests

    ' A click on a template's link in the Letters group opens the editor with that template.
    <Fact>
    Public Sub TemplateLink_OpensTheTemplateInTheEditor()
        ' The link is clicked but nothing is merged, so the field placeholder stays as literal
        ' text in the editor.
        Dim result As Object() = ProgramDomain.Run(AddressOf OpenTheTemplate)
        Assert.Equal("Hello (First Name)", result(0))
    End Sub

    ' "Merge" in the editor fills the template's fields from the selected client.
    <Fact>
    Public Sub Merge_FillsTheClientsFields()
        ' Unlike OpenTheTemplate, this worker sets a client before Merge, so the placeholder is
        ' replaced by the seeded client's first name.
        Dim result As Object() = ProgramDomain.Run(AddressOf MergeTheTemplate)
        Assert.Equal("Hello Ann", result(0))
    End Sub

    ''' <summary>
    ''' Opens the default template, points the editor at a freshly seeded client and clicks Merge;
    ''' the merged text and any messages raised come back as result(0) and result(1).
    ''' </summary>
    Private Shared Sub MergeTheTemplate()
        Dim editor As vellaLix.UI.TemplateEditorDX = OpenTemplate()
        ' Setting ClientGUID directly picks the client without the client drop-down;
        ' MergeAfterTheClientIsCleared goes through the drop-down instead.
        editor.ClientGUID = AddClient()
        editor.btnMerge.PerformClick()
        ' Trim strips the whitespace around the text, such as the break after the template's
        ' single paragraph, so the comparison is on the words alone.
        ProgramDomain.SetResult(editor.RichEditControl.Text.Trim(), ProgramDomain.Messages.ToArray())
    End Sub

    ' The appointment dates of a client with no appointment merge as empty text.
    <Fact>
    Public Sub Merge_LeavesTheAppointmentDatesOfAClientWithNoneEmpty()
        Dim result As Object() = ProgramDomain.Run(AddressOf MergeForAClientWithNoAppointment)
        ' Only the fields are dropped and the literal text around them stays, which is why a space
        ' is left before each comma and full stop.
        Assert.Equal("Hello Ann, first , next .", result(0))
        ' result(1) is the message list; Empty means the merge raised no message for the missing
        ' dates.
        Assert.Empty(CType(result(1), String()))
    End Sub

    Private Shared Sub MergeForAClientWithNoAppointment()
        ' Both appointment fields sit in one template with the name, so one assertion shows each
        ' of them merging as an empty string.
        Dim editor As vellaLix.UI.TemplateEditorDX = OpenTemplate("Hello (First Name), first (FirstAppointmentDate), next (NextAppointmentDate).")
        ' False skips the Appointments row that AddClient otherwise inserts for the day after the
        ' run.
        editor.ClientGUID = AddClient(False)
        editor.btnMerge.PerformClick()
        ProgramDomain.SetResult(editor.RichEditControl.Text.Trim(), ProgramDomain.Messages.ToArray())
    End Sub

    ' The referrer merges from the client's current referral: one with no referrer merges no earlier referral's.
    <Fact>
    Public Sub Merge_ACurrentReferralWithNoReferrerMergesNoOtherReferrer()
        Dim result As Object() = ProgramDomain.Run(AddressOf MergeAReferralWithNoReferrer)
        ' The text around the field stays, so an empty referrer leaves "Referred by ." rather than
        ' the earlier referral's referrer name.
        Assert.Equal("Referred by .", result(0))
    End Sub

    Private Shared Sub MergeAReferralWithNoReferrer()
        Dim editor As vellaLix.UI.TemplateEditorDX = OpenTemplate("Referred by (Referrer Full Name).")
        ' The referrer Guid is made here so the earlier referral can point at it.
        Dim client As Guid = AddClient(False), referrer As Guid = Guid.NewGuid()
        ' Each seeding step opens its own short-lived connection from the connection string
        ' MPLicense.Config gives, the same database the program works on.
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            SoloDatabase.Execute(con, "INSERT INTO [Referrers] ([ReferrerGUID], [ReferrerFirstName], [ReferrerLastName], [ReferrerInactive]) VALUES (?, 'Amy', 'Carter', 0)", referrer.ToString())
            ' This earlier referral names the seeded referrer but has IsCurrentReferral 0, so it
            ' must be ignored.
            SoloDatabase.Execute(con, "INSERT INTO [Referral] ([ReferralGUID], [ClientGUID], [ReferrerGUID], [IsCurrentReferral]) VALUES (?, ?, ?, 0)", Guid.NewGuid().ToString(), client.ToString(), referrer.ToString())
            ' The current referral has no ReferrerGUID column set. A merge that fell back to any
            ' referral carrying a referrer would write the earlier one's name and fail the
            ' assertion.
            SoloDatabase.Execute(con, "INSERT INTO [Referral] ([ReferralGUID], [ClientGUID], [IsCurrentReferral]) VALUES (?, ?, 1)", Guid.NewGuid().ToString(), client.ToString())
        End Using
        ' The client is set only after both referrals exist, so the merge sees them.
        editor.ClientGUID = client
        editor.btnMerge.PerformClick()
        ProgramDomain.SetResult(editor.RichEditControl.Text.Trim())
    End Sub

    ' A merged date carries no time of day: the short date on a fresh machine, the Default Date Format once
    ' Options has one.
    <Fact>
    Public Sub Merge_WritesDatesInTheDefaultDateFormat()
        Dim result As Object() = ProgramDomain.Run(AddressOf MergeTheDates)
        ' result(0) holds both passes in order: the culture's short date first, then the long
        ' format set inside the loop.
        Assert.Equal({"Born 5/07/1975, first 22/12/2026.", "Born Saturday, 5 July 1975, first Tuesday, 22 December 2026."}, CType(result(0), String()))
    End Sub

    Private Shared Sub MergeTheDates()
        ' Fixing the thread culture to en-AU makes the first pass predictable: its short date
        ' pattern is d/MM/yyyy, day first with a two-digit month and no time part.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-AU")
        Const template As String = "Born (Date Of Birth), first (FirstAppointmentDate)."
        Dim editor As vellaLix.UI.TemplateEditorDX = OpenTemplate(template)
        Dim client As Guid = AddClient()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            ' AddClient left the birth date unset and the appointment relative to the run day.
            ' Overwriting both with fixed values makes the expected strings independent of when
            ' the test runs.
            SoloDatabase.Execute(con, "UPDATE [Client] SET [DateOfBirth] = ? WHERE [ClientGUID] = ?", New Date(1975, 7, 5), client.ToString())
            ' The UPDATE is keyed on the client, so it changes the single appointment AddClient
            ' inserted.
            SoloDatabase.Execute(con, "UPDATE [Appointments] SET [AppointmentDate] = ? WHERE [ClientGUID] = ?", New Date(2026, 12, 22), client.ToString())
        End Using
        editor.ClientGUID = client
        Dim merged As New List(Of String)
        ' Nothing stands for the untouched setting, so the first pass merges with a fresh
        ' machine's DefaultDateFormat. Only the second pass sets "dddd, d MMMM yyyy": weekday
        ' name, day without a leading zero, full month name and four-digit year.
        For Each dateFormat As String In {Nothing, "dddd, d MMMM yyyy"}
            If dateFormat IsNot Nothing Then vellaLix.UI.My.MyApplication.LANNEVEL.DefaultDateFormat = dateFormat
            ' The previous Merge replaced the fields with dates, so the template text is put back
            ' before each pass; otherwise the second Merge would find no fields left.
            editor.RichEditControl.Text = template
            editor.btnMerge.PerformClick()
            merged.Add(editor.RichEditControl.Text.Trim())
        Next
        ProgramDomain.SetResult(merged.ToArray(), ProgramDomain.Messages.ToArray())
    End Sub

    ' A (BenefitType) field before the caret merges the client's benefit type (none chosen here).
    <Fact>
    Public Sub Merge_FillsTheBenefitTypeBeforeTheCaret()
        Dim result As Object() = ProgramDomain.Run(AddressOf MergeTheBenefitType)
        ' The seeded client has no benefit type, and the assertion expects the text "No Benefit
        ' Type Selected" in place of the field.
        Assert.Equal("Benefit: No Benefit Type Selected", result(0))
    End Sub

    Private Shared Sub MergeTheBenefitType()
        Dim editor As vellaLix.UI.TemplateEditorDX = OpenTemplate("Benefit: (BenefitType)")
        editor.ClientGUID = AddClient()
        ' Moving the caret to the document's end leaves the field before the caret, the position
        ' the Fact covers.
        editor.RichEditControl.Document.CaretPosition = editor.RichEditControl.Document.Range.End
        editor.btnMerge.PerformClick()
        ProgramDomain.SetResult(editor.RichEditControl.Text.Trim())
    End Sub

    ' A client picked in the editor's client list and then cleared from it is not merged.
    <Fact>
    Public Sub Merge_AClientClearedFromTheListIsNotMerged()
        Dim result As Object() = ProgramDomain.Run(AddressOf MergeAfterTheClientIsCleared)
        ' The expected text is the unmerged template, so once the list is cleared the editor must
        ' have no client to merge.
        Assert.Equal("Hello (First Name)", result(0))
    End Sub

    Private Shared Sub MergeAfterTheClientIsCleared()
        Dim editor As vellaLix.UI.TemplateEditorDX = OpenTemplate()
        ' Unlike setting ClientGUID, setting EditValue goes through the drop-down's own change
        ' path; the merge must follow its last value, Nothing.
        editor.ddClientsContainer.EditValue = AddClient()
        editor.ddClientsContainer.EditValue = Nothing
        editor.btnMerge.PerformClick()
        ProgramDomain.SetResult(editor.RichEditControl.Text.Trim())
    End Sub

    ' "Save to Client Record" stores the letter under the given name in the client's documents.
    <Fact>
    Public Sub SaveToClientRecord_StoresTheLetterInTheClientsDocuments()
        Dim result As Object() = ProgramDomain.Run(AddressOf SaveToClientRecord)
        ' result(0) counts files named from the save dialog anywhere under the domain folder.
        ' Equal to 1 means exactly one was written.
        Assert.Equal(1, result(0))
        ' result(1) joins the client's document contacts (type 4) with "|", so a single contact
        ' described by the given name passes and two would not.
        Assert.Equal("Intro for Ann", result(1))
    End Sub

    Private Shared Sub SaveToClientRecord()
        ' docx is chosen before the editor opens; the file count only matches the name prefix, so
        ' it doesn't check the extension.
        vellaLix.UI.My.MyApplication.LANNEVEL.PreferredDocType = "docx"
        Dim editor As vellaLix.UI.TemplateEditorDX = OpenTemplate()
        Dim client As Guid = AddClient()
        editor.ClientGUID = client
        Dim answer As EventHandler = Sub()
                                         ' OpenForms is copied with ToList before the loop because
                                         ' clicking OK closes the form and would change the
                                         ' collection being enumerated.
                                         For Each save As vellaLix.UI.LetterSave In Application.OpenForms.OfType(Of vellaLix.UI.LetterSave)().ToList()
                                             save.txtFileName.Text = "Intro for Ann"
                                             save.btnOK.PerformClick()
                                         Next
                                     End Sub
        ' The save dialog is modal, so PerformClick returns only after it closes. Meanwhile Idle
        ' fires in the dialog's message loop, letting the handler fill in the name and click OK.
        AddHandler Application.Idle, answer
        editor.btnSaveToClientRecord.PerformClick()
        ' Removing the handler as soon as the click returns keeps later dialogs from being
        ' answered by it.
        RemoveHandler Application.Idle, answer
        ' SearchOption.AllDirectories finds the file in whatever subfolder of the domain folder
        ' the save writes to.
        ProgramDomain.SetResult(Directory.GetFiles(ProgramDomain.Folder, "Intro for Ann*", SearchOption.AllDirectories).Length, String.Join("|", ClientContacts(client, 4)), ProgramDomain.Messages.ToArray())
    End Sub

    ' "Email" sends the letter's text to the entered recipient through the SMTP server the settings name
    ' (a small listener on this machine).
    <Fact>
    Public Sub Email_SendsTheLetterThroughTheSettingsServer()
        Dim result As Object() = ProgramDomain.Run(AddressOf EmailTheLetter)
        ' result(0) is the whole SMTP exchange as the listener recorded it, so the recipient
        ' command and the letter text can both be searched in one string.
        Assert.Contains("RCPT TO:<bob@example.org>", CStr(result(0)))
        Assert.Contains("Hello (First Name)", CStr(result(0)))
        ' The messages are joined into one string so DoesNotContain finds the error text inside
        ' any of them.
        Assert.DoesNotContain("vellaLix: Error sending email", String.Join("|", CType(result(1), String())))
        ' result(2) is the client's stored e-mail contacts (type 2), which must begin with the
        ' subject and the sender line.
        Assert.StartsWith("Your-letter" & vbCrLf & "Sender: ann@example.org", CStr(result(2)))
    End Sub

    Private Shared Sub EmailTheLetter()
        ' Port 0 lets the system pick any free loopback port; the chosen port is read back from
        ' LocalEndpoint and put into the settings.
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        Dim received As New Text.StringBuilder()
        ' The server runs on its own thread because sending blocks the test's thread until the
        ' exchange ends; IsBackground keeps a server still waiting from holding the process open.
        Dim server As New Threading.Thread(Sub() ServeOneMail(listener, received)) With {.IsBackground = True}
        server.Start()
        ' The SMTP settings are all changed before the editor is opened and before Email is
        ' clicked.
        Dim settings = vellaLix.UI.My.MyApplication.LANNEVEL
        settings.SMTPServer = "localhost"
        settings.SMTPPort = CType(listener.LocalEndpoint, Net.IPEndPoint).Port
        settings.UserEmailAddress = "ann@example.org"
        settings.PracticeName = "Smith Practice"
        settings.SMTPTimeout = 5
        Dim editor As vellaLix.UI.TemplateEditorDX = OpenTemplate()
        Dim client As Guid = AddClient()
        editor.ClientGUID = client
        Dim answer As EventHandler = Sub()
                                         For Each details As vellaLix.UI.EmailDetails In Application.OpenForms.OfType(Of vellaLix.UI.EmailDetails)().ToList()
                                             details.txtOtherRecipients.Text = "bob@example.org"
                                             details.txtSubject.Text = "Your letter"
                                             details.btnOK.PerformClick()
                                         Next
                                     End Sub
        AddHandler Application.Idle, answer
        editor.btnEmail.PerformClick()
        RemoveHandler Application.Idle, answer
        ' Join waits up to ten seconds for the server thread to finish after QUIT or a closed
        ' connection; Stop then frees the port whether or not a mail arrived.
        server.Join(10000)
        listener.Stop()
        ' received is read only after the Join, once the server thread has normally stopped
        ' appending to it.
        ProgramDomain.SetResult(received.ToString(), ProgramDomain.Messages.ToArray(), String.Join("|", ClientContacts(client, 2)))
    End Sub

    ' The descriptions of the client's contacts of the given type (2 an e-mail, 4 a document) as the client's screen lists them.
    Private Shared Function ClientContacts(ByVal client As Guid, ByVal contactType As Integer) As String()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            ' The Guid is formatted into the SQL in its default hyphenated form, the same form
            ' AddClient stored with ToString. Each row's first column becomes one string, in the
            ' order the query returns them.
            Return SoloDatabase.Query(con, String.Format("SELECT [MessageDetail] FROM [Contacts] WHERE [ClientGUID] = '{0}' AND [ContactTypeID] = {1}", client, contactType)).Rows.Cast(Of System.Data.DataRow)().Select(Function(r) r(0).ToString()).ToArray()
        End Using
    End Function

    ' An SMTP server for one message: every command is answered as accepted and written to received.
    Private Shared Sub ServeOneMail(ByVal listener As Net.Sockets.TcpListener, ByVal received As Text.StringBuilder)
        ' CRLF line ends and AutoFlush make each reply reach the client as soon as it is written;
        ' the SMTP client waits for each reply before sending its next command.
        Using client As Net.Sockets.TcpClient = listener.AcceptTcpClient(), reader As New StreamReader(client.GetStream()), writer As New StreamWriter(client.GetStream()) With {.AutoFlush = True, .NewLine = vbCrLf}
            ' The 220 greeting is sent before anything is read, because an SMTP client speaks only
            ' after the server greets it.
            writer.WriteLine("220 localhost")
            ' inData is True between the DATA command and the lone "." that ends the message text.
            Dim inData As Boolean = False
            Dim line As String = reader.ReadLine()
            While line IsNot Nothing
                ' The test thread reads received after the Join, so each append is made under a
                ' lock on the builder.
                SyncLock received
                    received.AppendLine(line)
                End SyncLock
                If inData Then
                    ' While inData, only the "." line gets a reply, and its 250 accepts the
                    ' message; every other line is message text and is recorded without a reply.
                    If line = "." Then inData = False : writer.WriteLine("250 OK")
                ElseIf line.StartsWith("DATA") Then
                    ' The 354 reply invites the message text.
                    inData = True : writer.WriteLine("354 Go on")
                ElseIf line.StartsWith("QUIT") Then
                    ' After 221 the loop ends and Using closes the connection; the thread then
                    ' finishes, which lets the Join return before its limit.
                    writer.WriteLine("221 Bye") : Exit While
                Else
                    ' Every other command, such as the greeting, sender and recipient commands,
                    ' gets a plain 250, so the client never sees a refusal.
                    writer.WriteLine("250 OK")
                End If
                ' ReadLine returns Nothing once the client closes the connection, which also ends
                ' the loop.
                line = reader.ReadLine()
            End While
        End Using
    End Sub

    ''' <summary>
    ''' Seeds one client with the first name the merges expect and, unless withAppointment is False,
    ''' one uncancelled appointment dated the day after the run; returns the new ClientGUID.
    ''' </summary>
    Private Shared Function AddClient(Optional ByVal withAppointment As Boolean = True) As Guid
        Dim client As Guid = Guid.NewGuid()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            SoloDatabase.Execute(con, "INSERT INTO [Client] ([ClientGUID], [FirstName], [LastName], [ClientEntryTypeID]) VALUES (?, 'Ann', 'Jones', 1)", client.ToString())
            If withAppointment Then SoloDatabase.Execute(con, "INSERT INTO [Appointments] ([AppointmentGUID], [ClientGUID], [AppointmentDate], [AppointmentCancelled]) VALUES (?, ?, ?, 0)", Guid.NewGuid().ToString(), client.ToString(), Date.Today.AddDays(1))
        End Using
        Return client
    End Function

    ''' <summary>
    ''' Wraps the text in a minimal one-paragraph RTF document, always saved as "Intro Letter.rtf"
    ''' in the domain folder, so each call overwrites the previous template.
    ''' </summary>
    Private Shared Sub PutTemplate(ByVal text As String)
        ' The text is inserted as is, so templates passed here must hold no RTF control characters
        ' such as braces or backslashes.
        File.WriteAllText(Path.Combine(ProgramDomain.Folder, "Intro Letter.rtf"), "{\rtf1\ansi " & text & "\par}")
    End Sub

    ''' <summary>
    ''' The template file is written before the main window opens, so the Letters group lists it.
    ''' </summary>
    Private Shared Function OpenTemplate(Optional ByVal text As String = "Hello (First Name)") As vellaLix.UI.TemplateEditorDX
        PutTemplate(text)
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        ' The link is found by the caption "Intro Letter", the template's file name without its
        ' extension; First throws if it is not listed.
        Dim link As DevExpress.XtraNavBar.NavBarItemLink = main.navgrpLetters.ItemLinks.Cast(Of DevExpress.XtraNavBar.NavBarItemLink)().First(Function(l) l.Caption = "Intro Letter")
        main.NavBarControlMain.ClickLink(link)
        ' ClickLink performs the user's click, and OpenForm returns the editor that click opened.
        Return ProgramDomain.OpenForm(Of vellaLix.UI.TemplateEditorDX)()
    End Function

    Private Shared Sub OpenTheTemplate()
        Dim editor As vellaLix.UI.TemplateEditorDX = OpenTemplate()
        ' The editor's text is taken without any merge, so the placeholder appears exactly as
        ' written in the file.
        ProgramDomain.SetResult(editor.RichEditControl.Text.Trim(), ProgramDomain.Messages.ToArray())
    End Sub

    ' "Send Securely" sends the letter to the recipient picked in SelectRecipient through the recipient's
    ' provider: for a Medical-Objects recipient the HL7 REF^I12 referral is written into the drop folder.
    <Fact>
    Public Sub SendSecurely_WritesTheReferralForAMedicalObjectsRecipient()
        Dim result As Object() = ProgramDomain.Run(AddressOf SendSecurely)
        ' result(0) joins the text of every .hl7 file in the drop folder with "|", so all three
        ' assertions search every message written.
        Assert.Contains("|REF^I12^REF_I12|", CStr(result(0)))
        Assert.Contains("PRD|RT^Referred to Provider^HL70286|Carter^Amy", CStr(result(0)))
        ' The last check shows the letter's own text is carried inside the referral message.
        Assert.Contains("Hello (First Name)", CStr(result(0)))
    End Sub

    ' The template opened for a client, with Medical-Objects sending into a drop folder of the domain's.
    Private Shared Function OpenForMedicalObjects(ByRef drop As String) As vellaLix.UI.TemplateEditorDX
        ' CreateDirectory also returns the folder when it already exists, and FullName gives the
        ' absolute path that goes into the settings and back through drop.
        drop = Directory.CreateDirectory(Path.Combine(ProgramDomain.Folder, "drop")).FullName
        ' Secure messaging is switched on and pointed at the drop folder before OpenTemplate opens
        ' the editor.
        vellaLix.UI.My.MyApplication.LANNEVEL.MedicalObjectsActive = True
        vellaLix.UI.My.MyApplication.LANNEVEL.MedicalObjectsDropFolder = drop
        ' The function's name serves as its return variable, so the editor from OpenTemplate gets
        ' a freshly seeded client before it is returned.
        OpenForMedicalObjects = OpenTemplate()
        OpenForMedicalObjects.ClientGUID = AddClient()
    End Function

    ' A referrer listed for Medical-Objects: Amy Carter, MO123 (or stored with the given provider).
    Private Shared Sub AddListedReferrer(Optional ByVal provider As Object = "3")
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            ' provider is typed Object so a caller can pass DBNull.Value and store NULL; the
            ' default "3" is the value the other secure-sending tests use for a listed referrer.
            SoloDatabase.Execute(con, "INSERT INTO [Referrers] ([ReferrerGUID], [ReferrerFirstName], [ReferrerLastName], [ReferrerSecureMessagingProvider], [MedicalObjectsUserID], [ReferrerInactive]) VALUES (?, 'Amy', 'Carter', ?, 'MO123', 0)", Guid.NewGuid().ToString(), provider)
        End Using
    End Sub

    ' Send Securely, and what the user does in the recipient window it opens (once).
    Private Shared Sub InRecipientWindow(ByVal editor As vellaLix.UI.TemplateEditorDX, ByVal inWindow As Action(Of vellaLix.UI.SelectRecipient))
        ' done makes inWindow run once. Idle keeps firing while the SelectRecipient window stays
        ' open, including during any dialog inWindow itself opens, and without the flag its
        ' actions would be repeated.
        Dim done As Boolean = False
        Dim answer As EventHandler = Sub()
                                         For Each recipient As vellaLix.UI.SelectRecipient In Application.OpenForms.OfType(Of vellaLix.UI.SelectRecipient)().Where(Function(f) Not done).ToList()
                                             done = True
                                             inWindow(recipient)
                                         Next
                                     End Sub
        AddHandler Application.Idle, answer
        ' This relies on the recipient window being modal: the handler acts on it while
        ' PerformClick is still running and is removed once the click returns.
        editor.btnSendSecurely.PerformClick()
        RemoveHandler Application.Idle, answer
    End Sub

    ' In the recipient window, the new referrer's title, names and Medical-Objects ID typed in and saved; the
    ' referrers then stored, by first name.
    Private Shared Function SaveReferrer(ByVal recipient As vellaLix.UI.SelectRecipient, ByVal firstName As String, ByVal lastName As String, ByVal userID As String) As String()
        ' The binding source's current row is the referrer the form shows, so writing its columns
        ' fills in the fields as typing would.
        Dim entered As DataRowView = CType(recipient.ReferrersBindingSource.Current, DataRowView)
        ' The title is taken from the first row of the title look-up's data, whatever title that
        ' is; SendSecurely_StoresANewRecipientAndSendsToIt expects it to appear in the message as
        ' "Dr".
        entered("ReferrerTitleGUID") = CType(recipient.ReferrerTitleGUIDLookUpEdit.Properties.DataSource, DataTable).Rows(0)("TitleGUID")
        entered("ReferrerFirstName") = firstName
        entered("ReferrerLastName") = lastName
        entered("MedicalObjectsUserID") = userID
        ' Save is clicked before the query so the rows read back include the new referrer.
        recipient.barbtnitmSave.PerformClick()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            ' Each referrer becomes "first last ID", ordered by first name, so callers can compare
            ' against a fixed ordered array.
            Return SoloDatabase.Query(con, "SELECT [ReferrerFirstName] || ' ' || [ReferrerLastName] || ' ' || [MedicalObjectsUserID] FROM [Referrers] ORDER BY [ReferrerFirstName]").Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString()).ToArray()
        End Using
    End Function

    Private Shared Sub SendSecurely()
        Dim drop As String = Nothing
        Dim editor As vellaLix.UI.TemplateEditorDX = OpenForMedicalObjects(drop)
        AddListedReferrer()
        ' The answer is set before the click, so the confirmation that Send raises is accepted.
        ProgramDomain.Answer = DialogResult.Yes
        InRecipientWindow(editor, Sub(recipient) recipient.barbtnitmSend.PerformClick())
        ' Only *.hl7 files are read; an empty drop folder gives an empty string, and every
        ' Contains assertion then fails.
        ProgramDomain.SetResult(String.Join("|", Directory.GetFiles(drop, "*.hl7").Select(Function(f) File.ReadAllText(f))), ProgramDomain.Messages.ToArray())
    End Sub

    ' In Send Securely's list, a send declined at the confirmation and then made to another referrer
    ' goes to that other referrer.
    <Fact>
    Public Sub SendSecurely_ADeclinedSendThenGoesToTheNextReferrerPicked()
        Dim result As Object() = ProgramDomain.Run(AddressOf SendSecurelyAfterADeclinedSend)
        ' The message must name the second referrer picked and not the declined first one, so a
        ' send that kept the earlier pick fails.
        Assert.Contains("PRD|RT^Referred to Provider^HL70286|Stone^Ben", CStr(result(0)))
        Assert.DoesNotContain("Carter^Amy", CStr(result(0)))
    End Sub

    Private Shared Sub SendSecurelyAfterADeclinedSend()
        Dim drop As String = Nothing
        Dim editor As vellaLix.UI.TemplateEditorDX = OpenForMedicalObjects(drop)
        AddListedReferrer()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            ' A second listed referrer with the same provider value and another ID gives the list
            ' two rows to choose between.
            SoloDatabase.Execute(con, "INSERT INTO [Referrers] ([ReferrerGUID], [ReferrerFirstName], [ReferrerLastName], [ReferrerSecureMessagingProvider], [MedicalObjectsUserID], [ReferrerInactive]) VALUES (?, 'Ben', 'Stone', '3', 'MO456', 0)", Guid.NewGuid().ToString())
        End Using
        InRecipientWindow(editor, Sub(recipient)
                                     For Each pick As String In {"Amy", "Ben"}
                                         ' Row handles 0 and 1 are searched for the row with the
                                         ' matching first name, so the pick doesn't depend on the
                                         ' grid's sort order; First throws if neither row matches.
                                         recipient.gvAddress.FocusedRowHandle = Enumerable.Range(0, 2).First(Function(r) CStr(recipient.gvAddress.GetRowCellValue(r, "ReferrerFirstName")) = pick)
                                         ' The answer is changed before each Send: No declines the
                                         ' first pick's confirmation, and Yes lets the second go
                                         ' out.
                                         ProgramDomain.Answer = If(pick = "Amy", DialogResult.No, DialogResult.Yes)
                                         recipient.barbtnitmSend.PerformClick()
                                     Next
                                 End Sub)
        ProgramDomain.SetResult(String.Join("|", Directory.GetFiles(drop, "*.hl7").Select(Function(f) File.ReadAllText(f))), ProgramDomain.Messages.ToArray())
    End Sub

    ' A recipient made with New... in Send Securely's list is stored with its names at the first Save,
    ' and the letter then goes to it.
    <Fact>
    Public Sub SendSecurely_StoresANewRecipientAndSendsToIt()
        Dim result As Object() = ProgramDomain.Run(AddressOf SendSecurelyToANewRecipient)
        ' result(0) is the stored referrer list, which must hold only the new recipient.
        Assert.Equal({"Olivia Grant MO4471"}, CType(result(0), String()))
        ' The PRD segment must carry the new recipient's names, the title and the typed ID.
        Assert.Contains("PRD|RT^Referred to Provider^HL70286|Grant^Olivia^^^Dr|||||MO4471^PROV#", CStr(result(1)))
    End Sub

    Private Shared Sub SendSecurelyToANewRecipient()
        Dim drop As String = Nothing
        Dim editor As vellaLix.UI.TemplateEditorDX = OpenForMedicalObjects(drop)
        Dim stored As String() = Nothing
        ProgramDomain.Answer = DialogResult.Yes
        InRecipientWindow(editor, Sub(recipient)
                                     recipient.barbtnitmNew.PerformClick()
                                     ' The provider is set as the enum member's integer in text,
                                     ' the same form in which AddListedReferrer stores providers,
                                     ' before SaveReferrer saves the row.
                                     CType(recipient.ReferrersBindingSource.Current, DataRowView)("ReferrerSecureMessagingProvider") = CInt(vellaLix.MPPresenter.ApplicationEnums.SecureMessagingProvider.M).ToString()
                                     ' stored is captured inside the window's action, so it shows
                                     ' the database right after Save and before Send.
                                     stored = SaveReferrer(recipient, "Olivia", "Grant", "MO4471")
                                     recipient.barbtnitmSend.PerformClick()
                                 End Sub)
        ProgramDomain.SetResult(stored, String.Join("|", Directory.GetFiles(drop, "*.hl7").Select(Function(f) File.ReadAllText(f))), ProgramDomain.Messages.ToArray())
    End Sub

    ' New... in Send Securely's list with a referrer listed shows the new row's empty fields (a new referrer is
    ' Unknown/None, so the provider look-up takes it), a click on either row shows that row, and the new referrer
    ' is stored beside the listed one, which stays as it was.
    <Fact>
    Public Sub SendSecurely_NewMovesToTheNewRowBesideAListedReferrer()
        Dim result As Object() = ProgramDomain.Run(AddressOf AddARecipientBesideAListedOne)
        ' shown reads, in order: the listed referrer, the new empty row, row 0 again, then the new
        ' row again.
        Assert.Equal({"Amy", "", "Amy", ""}, CType(result(0), String()))
        ' The listed referrer comes back unchanged beside the new one.
        Assert.Equal({"Amy Carter MO123", "Ben Stone MO456"}, CType(result(1), String()))
        ' result(2) requires that no message was raised at any step.
        Assert.Empty(CType(result(2), String()))
    End Sub

    Private Shared Sub AddARecipientBesideAListedOne()
        Dim drop As String = Nothing
        Dim editor As vellaLix.UI.TemplateEditorDX = OpenForMedicalObjects(drop)
        AddListedReferrer()
        Dim shown As New List(Of String)
        Dim stored As String() = Nothing
        InRecipientWindow(editor, Sub(recipient)
                                     ' The name box is read before and after New, so a New that
                                     ' left the form on the listed row would record that name
                                     ' twice.
                                     shown.Add(recipient.ReferrerFirstNameTextEdit.Text)
                                     recipient.barbtnitmNew.PerformClick()
                                     shown.Add(recipient.ReferrerFirstNameTextEdit.Text)
                                     ' Handle 0 is the listed row and handle 1 the new row; each
                                     ' change of focus must update the name box.
                                     For Each row As Integer In {0, 1}
                                         recipient.gvAddress.FocusedRowHandle = row
                                         shown.Add(recipient.ReferrerFirstNameTextEdit.Text)
                                     Next
                                     stored = SaveReferrer(recipient, "Ben", "Stone", "MO456")
                                     ' Cancel closes the window without sending, which ends the
                                     ' click that opened it.
                                     recipient.barbtnitmCancel.PerformClick()
                                 End Sub)
        ProgramDomain.SetResult(shown.ToArray(), stored, ProgramDomain.Messages.ToArray())
    End Sub

    ' A referrer stored with no provider (as Data Maintenance stores one when none is picked) is listed in
    ' the recipient window, which opens with no error.
    <Fact>
    Public Sub SendSecurely_ListsAReferrerStoredWithNoProvider()
        Dim result As Object() = ProgramDomain.Run(AddressOf ListAReferrerWithNoProvider)
        Assert.Equal("Amy", result(0))
        Assert.Empty(CType(result(1), String()))
    End Sub

    Private Shared Sub ListAReferrerWithNoProvider()
        Dim drop As String = Nothing
        Dim editor As vellaLix.UI.TemplateEditorDX = OpenForMedicalObjects(drop)
        ' DBNull.Value stores the provider column as NULL.
        AddListedReferrer(DBNull.Value)
        Dim shown As String = Nothing
        InRecipientWindow(editor, Sub(recipient)
                                     ' The name box is read as soon as the window is open, so the
                                     ' row with a NULL provider must already be bound without
                                     ' error.
                                     shown = recipient.ReferrerFirstNameTextEdit.Text
                                     recipient.barbtnitmCancel.PerformClick()
                                 End Sub)
        ProgramDomain.SetResult(shown, ProgramDomain.Messages.ToArray())
    End Sub

    ' Clients with an address (first name, last name, address line), which the label lists show.
    Private Shared Sub AddClientsWithAddresses(ByVal ParamArray people As String()())
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            For Each person As String() In people
                Dim client As String = Guid.NewGuid().ToString()
                ' Each person array is first name, last name, address line; a fresh ClientGUID
                ' links one Client row to one Address row, and no appointment is added.
                SoloDatabase.Execute(con, "INSERT INTO [Client] ([ClientGUID], [FirstName], [LastName], [ClientEntryTypeID]) VALUES (?, ?, ?, 1)", client, person(0), person(1))
                SoloDatabase.Execute(con, "INSERT INTO [Address] ([AddressGUID], [ClientGUID], [AddressLine1]) VALUES (?, ?, ?)", Guid.NewGuid().ToString(), client, person(2))
            Next
        End Using
    End Sub

    ' The label wizard, run to Finish with two clients ticked, merges their addresses into the label
    ' sheet it shows in print preview.
    <Fact>
    Public Sub LabelWizard_MergesTheTickedClientsLabels()
        Dim result As Object() = ProgramDomain.Run(AddressOf RunTheLabelWizard)
        ' result(0) lists the wizard's selected clients as "first last address line".
        Assert.Equal({"Ann Jones 1 Main St", "Bob Brown 2 High Rd"}, CType(result(0), String()))
        ' result(1) is True only if a print preview with a document appeared.
        Assert.Equal(True, result(1))
    End Sub

    Private Shared Sub RunTheLabelWizard()
        Dim editor As vellaLix.UI.TemplateEditorDX = OpenTemplate()
        ' On the fresh database these are the only clients, so Select All ticks exactly these two.
        AddClientsWithAddresses({"Ann", "Jones", "1 Main St"}, {"Bob", "Brown", "2 High Rd"})
        Dim wizard As vellaLix.UI.LabelWizard = Nothing
        Dim previewed As Boolean = False
        ' steps counts Idle passes that find the wizard visible; after ten passes the wizard is
        ' closed, so a page that never advances can't hang the test.
        Dim steps As Integer = 0
        Dim answer As EventHandler = Sub()
                                         For Each form As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                             If TypeOf form Is vellaLix.UI.LabelWizard AndAlso form.Visible Then
                                                 wizard = CType(form, vellaLix.UI.LabelWizard)
                                                 steps += 1
                                                 If steps > 10 Then form.Close() : Continue For
                                                 ' On the List Selection page every client is ticked
                                                 ' before moving on.
                                                 If wizard.wizardMain.SelectedPage Is wizard.wpListSelection Then wizard.btnSelectAll.PerformClick()
                                                 ' The navigation buttons are found by caption in the
                                                 ' wizard's single FlowLayoutPanel: "Next >" on the
                                                 ' middle pages, "Finish" on the last. Single throws
                                                 ' if there is no such panel or more than one.
                                                 wizard.wizardMain.Controls.OfType(Of FlowLayoutPanel)().Single().Controls.OfType(Of Button)().First(Function(b) b.Text = "Next >" OrElse b.Text = "Finish").PerformClick()
                                             ElseIf TypeOf form Is vellaLix.UI.InitLabelMerge Then
                                                 ' InitLabelMerge opens during the merge and is
                                                 ' accepted with its defaults.
                                                 CType(form, vellaLix.UI.InitLabelMerge).btnOK.PerformClick()
                                             ElseIf TypeOf form Is DevExpress.XtraRichEdit.RichEditPrintPreviewForm Then
                                                 ' The preview is closed once seen so the merge can
                                                 ' finish and the wizard's click can return.
                                                 previewed = CType(form, DevExpress.XtraRichEdit.RichEditPrintPreviewForm).Document IsNot Nothing
                                                 form.Close()
                                             End If
                                         Next
                                     End Sub
        AddHandler Application.Idle, answer
        editor.bbiLabelWizard.PerformClick()
        RemoveHandler Application.Idle, answer
        ' wizard is the last visible LabelWizard the handler saw; its SelectedClients are read
        ' after it has closed.
        ProgramDomain.SetResult(wizard.SelectedClients.Select(Function(a) String.Join(" ", a.FirstName, a.LastName, a.AddressLine1)).ToArray(), previewed, ProgramDomain.Messages.ToArray())
    End Sub

    ' Start Merge with more clients than a sheet holds puts each sheet's labels on a page of its own.
    <Fact>
    Public Sub LabelStartMerge_PutsEachSheetOnItsOwnPage()
        Dim result As Object() = ProgramDomain.Run(AddressOf MergeThreeSheets)
        Assert.Equal({True, True, True}, CType(result(0), Boolean()))
    End Sub

    ' Three clients on one-label sheets; for each page of the preview, whether a label is drawn on it.
    Private Shared Sub MergeThreeSheets()
        Dim editor As vellaLix.UI.TemplateEditorDX = OpenTemplate()
        ' Private instance fields are reached by reflection so the label setup and the client list
        ' can be set without running the wizard.
        Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Dim setup As vellaLix.UI.LabelSetupForm = CType(GetType(vellaLix.UI.TemplateEditorDX).GetField("frmLabelSetup", flags).GetValue(editor), vellaLix.UI.LabelSetupForm)
        ' One row by one column puts one label on each sheet, so three clients need three sheets.
        setup.NoOfRows = 1 : setup.NoOfColumns = 1 : setup.LabelWidth = 50 : setup.LabelHeight = 30
        ' Three AddressDetail entries carrying only the first names Client1 to Client3 go into the
        ' editor's private SelectedClients list, which Start Merge merges.
        GetType(vellaLix.UI.TemplateEditorDX).GetField("SelectedClients", flags).SetValue(editor, Enumerable.Range(1, 3).Select(Function(i) New vellaLix.UI.AddressDetail With {.FirstName = "Client" & i}).ToList())
        Dim drawn As Boolean() = Nothing
        Dim answer As EventHandler = Sub()
                                         For Each form As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                             If TypeOf form Is vellaLix.UI.InitLabelMerge Then CType(form, vellaLix.UI.InitLabelMerge).btnOK.PerformClick()
                                             If TypeOf form Is DevExpress.XtraRichEdit.RichEditPrintPreviewForm Then
                                                 ' Each PictureBox in the preview's panel is taken as
                                                 ' one page. A page counts as drawn when any pixel on
                                                 ' its diagonal from (0,0) to (99,99) differs from
                                                 ' white; only that diagonal is sampled.
                                                 drawn = form.Controls.OfType(Of FlowLayoutPanel)().Single().Controls.OfType(Of PictureBox)().Select(Function(p) Enumerable.Range(0, 100).Any(Function(x) CType(p.Image, Drawing.Bitmap).GetPixel(x, x).ToArgb() <> Drawing.Color.White.ToArgb())).ToArray()
                                                 form.Close()
                                             End If
                                         Next
                                     End Sub
        AddHandler Application.Idle, answer
        editor.bbiStartMerge.PerformClick()
        RemoveHandler Application.Idle, answer
        ' drawn stays Nothing if no preview appeared, and the Fact's comparison then fails.
        ProgramDomain.SetResult(drawn)
    End Sub

    ' In Labels › List Selection a click on the first client and a Ctrl+click on the third pick those two,
    ' without the second between them.
    <Fact>
    Public Sub LabelListSelection_CtrlClickAddsAClientThatIsNotNextToThePickedOne()
        Dim result As Object() = ProgramDomain.Run(AddressOf PickTheFirstAndThirdClient)
        ' The second client lies between the two picked, so it would be included if the second
        ' click extended a range instead of adding one row.
        Assert.Equal({"Amy Adams", "Cat Clark"}, CType(result(0), String()))
    End Sub

    Private Shared Sub PickTheFirstAndThirdClient()
        Dim editor As vellaLix.UI.TemplateEditorDX = OpenTemplate()
        AddClientsWithAddresses({"Amy", "Adams", "1 Main St"}, {"Ben", "Brown", "2 High Rd"}, {"Cat", "Clark", "3 Low Lane"})
        ' Ctrl is held as Mono's keyboard records a key press, which Control.ModifierKeys reads.
        Dim driver As Object = GetType(Control).Assembly.GetType("System.Windows.Forms.XplatUI").GetField("driver", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)
        ' The field names are internal to Mono's System.Windows.Forms, so this lookup chain only
        ' works on that implementation.
        Dim keyboard As Object = driver.GetType().GetField("Keyboard", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)
        Dim keyStates As Byte() = CType(keyboard.GetType().GetField("key_state_table", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(keyboard), Byte())
        Dim picked As String() = Nothing
        Dim answer As EventHandler = Sub()
                                         For Each list As vellaLix.UI.InsertLabelSelectionList In Application.OpenForms.OfType(Of vellaLix.UI.InsertLabelSelectionList)().Where(Function(f) f.Visible).ToList()
                                             For Each row As Integer In {0, 2}
                                                 ' The table is indexed by the Keys value: Ctrl is
                                                 ' cleared for the plain click on row 0 and marked as
                                                 ' held for the click on row 2.
                                                 keyStates(Keys.ControlKey) = If(row = 0, CByte(0), CByte(&H80))
                                                 ' GetCellDisplayRectangle gives the first column's
                                                 ' cell of the row on screen; a point 4 pixels in
                                                 ' from its corner lands inside the cell, not on its
                                                 ' border.
                                                 Dim cell As Drawing.Rectangle = list.gcSelectionList.GetCellDisplayRectangle(0, row, False)
                                                 ' OnMouseDown is invoked directly because
                                                 ' PerformClick carries no position; the event gives
                                                 ' a single left click at that point.
                                                 GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(list.gcSelectionList, {New MouseEventArgs(MouseButtons.Left, 1, cell.X + 4, cell.Y + 4, 0)})
                                             Next
                                             ' Ctrl is released before OK so the held state
                                             ' doesn't carry over into later input.
                                             keyStates(Keys.ControlKey) = 0
                                             list.btnOK.PerformClick()
                                             ' SelectedClients is read after OK has closed the
                                             ' list.
                                             picked = list.SelectedClients.Select(Function(a) a.FirstName & " " & a.LastName).ToArray()
                                         Next
                                     End Sub
        AddHandler Application.Idle, answer
        editor.bbiListSelection.PerformClick()
        RemoveHandler Application.Idle, answer
        ProgramDomain.SetResult(picked, ProgramDomain.Messages.ToArray())
    End Sub

    ' Labels › Save Template after the wizard's merge saves the label template under the given name and loads it
    ' as the template edited, with no error box and no wait box left, also while the main window shows its System page
    ' (where Options is opened).
    <Fact>
    Public Sub LabelSaveTemplate_SavesAndLoadsTheMergedLabelTemplate()
        Dim result As Object() = ProgramDomain.Run(AddressOf RunTheLabelWizard, AddressOf SaveTheLabelTemplate)
        ' result(0) is True when "My Labels.docx" exists in the domain folder, and result(1) is
        ' the editor's caption after the load.
        Assert.Equal(True, result(0))
        Assert.Equal("My Labels [Untitled]", result(1))
        ' result(2) holds the save's messages plus any wait box still open, and all of them must
        ' be absent.
        Assert.Empty(CType(result(2), String()))
    End Sub

    Private Shared Sub SaveTheLabelTemplate()
        ' No template is opened here: OpenForm fetches the editor window of that type, which
        ' RunTheLabelWizard left open.
        Dim editor As vellaLix.UI.TemplateEditorDX = ProgramDomain.OpenForm(Of vellaLix.UI.TemplateEditorDX)()
        Dim pages As TabControl = vellaLix.UI.My.MyProject.Forms.MainForm.RibbonControl1.Controls.OfType(Of TabControl)().Single()
        ' The main window's System page is selected before saving, the case the Fact covers
        ' alongside the plain save.
        pages.SelectedTab = pages.TabPages.Cast(Of TabPage)().Single(Function(t) t.Text = "System")
        ' Messages from the wizard run are cleared so result(2) shows only what the save raised.
        ProgramDomain.Messages.Clear()
        Dim answer As EventHandler = Sub()
                                         ' The name box is found by its caption; its first TextBox
                                         ' gets the name, and its AcceptButton is clicked as Enter
                                         ' would press it.
                                         For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Text = "Template Name").ToList()
                                             box.Controls.OfType(Of TextBox)().First().Text = "My Labels"
                                             box.AcceptButton.PerformClick()
                                         Next
                                     End Sub
        AddHandler Application.Idle, answer
        editor.bbiSaveAsTemplate.PerformClick()
        RemoveHandler Application.Idle, answer
        ' Any form still titled "Please wait" adds a message with its first control's text, so a
        ' leftover wait box fails the Empty assertion just as an error would.
        Dim waitBoxes = Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Text = "Please wait").Select(Function(f) "Please wait: " & f.Controls(0).Text)
        ProgramDomain.SetResult(File.Exists(Path.Combine(ProgramDomain.Folder, "My Labels.docx")), editor.Text, ProgramDomain.Messages.Concat(waitBoxes).ToArray())
    End Sub

    ' The saved label template is offered in Labels › Existing Label Template of a new editor, and picking it brings
    ' back its label setup (kept as the document's variables) and its label frames.
    <Fact>
    Public Sub LabelTemplateList_OffersTheSavedTemplateAndPickingItLoadsItsSetup()
        Dim result As Object() = ProgramDomain.Run(AddressOf RunTheLabelWizard, AddressOf SaveTheLabelTemplate, AddressOf PickTheLabelTemplate)
        ' Exactly one template is offered, the one saved earlier in the same run.
        Assert.Equal({"My Labels"}, CType(result(0), String()))
        ' The setup before saving and after loading are compared as
        ' "rows|columns|width|height|text" strings.
        Assert.Equal(CType(result(1), String), CType(result(2), String))
        ' Rows times columns of the saved setup must equal the number of shapes in the loaded
        ' document, one frame for each label.
        Assert.Equal(CType(result(3), Integer), CType(result(4), Integer))
    End Sub

    Private Shared Sub PickTheLabelTemplate()
        Dim editor As vellaLix.UI.TemplateEditorDX = ProgramDomain.OpenForm(Of vellaLix.UI.TemplateEditorDX)()
        Dim setupField As Reflection.FieldInfo = GetType(vellaLix.UI.TemplateEditorDX).GetField("frmLabelSetup", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim saved As vellaLix.UI.LabelSetupForm = CType(setupField.GetValue(editor), vellaLix.UI.LabelSetupForm)
        ' The setup is turned into a string before the pick, because loading may change or replace
        ' the setup form.
        Dim savedSetup As String = String.Join("|", saved.NoOfRows, saved.NoOfColumns, saved.LabelWidth, saved.LabelHeight, saved.LabelText)
        vellaLix.UI.My.MyProject.Forms.MainForm.barbtnitmLetters.PerformClick()
        ' The list drops down as its editor is shown.
        editor.beiLabelTemplates.GetType().GetMethod("OnShowingEditor", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(editor.beiLabelTemplates, New Object() {Nothing})
        ' The look-up's data source is read after OnShowingEditor has filled it; Single below
        ' needs exactly one offered file.
        Dim offered As List(Of vellaLix.UI.TemplateEditorDX.LabelTemplateFile) = CType(editor.repoLabelTemplates.DataSource, List(Of vellaLix.UI.TemplateEditorDX.LabelTemplateFile))
        ' OwnerEdit is non-public and is read by reflection to reach the LookUpEdit the bar item
        ' shows, so setting its EditValue acts as a pick.
        Dim list As DevExpress.XtraEditors.LookUpEdit = CType(editor.repoLabelTemplates.GetType().GetProperty("OwnerEdit", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(editor.repoLabelTemplates), DevExpress.XtraEditors.LookUpEdit)
        list.EditValue = offered.Single().FilePath
        ' The field is read again because loading may have put a different setup form there.
        Dim loaded As vellaLix.UI.LabelSetupForm = CType(setupField.GetValue(editor), vellaLix.UI.LabelSetupForm)
        ProgramDomain.SetResult(offered.Select(Function(t) t.Name).ToArray(), savedSetup, String.Join("|", loaded.NoOfRows, loaded.NoOfColumns, loaded.LabelWidth, loaded.LabelHeight, loaded.LabelText),
                                saved.NoOfRows * saved.NoOfColumns, editor.RichEditControl.Document.Shapes.Count)
    End Sub

    ' "Save as Template" saves the letter under the given name in the template folder and loads it as
    ' the template being edited.
    <Fact>
    Public Sub SaveAsTemplate_WritesTheTemplateToTheTemplateFolder()
        Dim result As Object() = ProgramDomain.Run(AddressOf SaveAsTemplate)
        ' result(0) is True when "Thanks.docx" exists in the domain folder, and result(1) must
        ' hold no messages.
        Assert.Equal(True, result(0))
        Assert.Empty(CType(result(1), String()))
        Assert.Equal("Thanks [Untitled]", result(2))
        ' result(2) is the editor's caption, and result(3) the name the templates drop-down shows
        ' for its selection.
        Assert.Equal("Thanks", result(3))
    End Sub

    Private Shared Sub SaveAsTemplate()
        Dim editor As vellaLix.UI.TemplateEditorDX = OpenTemplate()
        ' The text is replaced before saving, so the saved template differs from the one that was
        ' opened.
        editor.RichEditControl.Text = "Dear client"
        Dim answer As EventHandler = Sub()
                                         For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Text = "Template Name").ToList()
                                             box.Controls.OfType(Of TextBox)().First().Text = "Thanks"
                                             box.AcceptButton.PerformClick()
                                         Next
                                     End Sub
        AddHandler Application.Idle, answer
        ' This is the letter's own Save as Template button, not bbiSaveAsTemplate used for labels
        ' in SaveTheLabelTemplate.
        editor.barbtnitmSaveAsTemplate.PerformClick()
        RemoveHandler Application.Idle, answer
        ' GetDisplayText turns the drop-down's EditValue into the name it shows, so result(3)
        ' checks the selection moved to the new template.
        ProgramDomain.SetResult(File.Exists(Path.Combine(ProgramDomain.Folder, "Thanks.docx")), ProgramDomain.Messages.ToArray(), editor.Text, editor.ddTemplates.GetDisplayText(editor.ddTemplatesContainer.EditValue))
    End Sub

End Class
