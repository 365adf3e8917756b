Imports System.IO
Imports System.Windows.Forms
Imports Xunit

' The letters jobs (J58..J64) behind the login, on a fresh solo database, with a small template in the
' domain's folder (the template folder the settings name).
Public Class LettersJobsTests

    ' J58: a click on a template's link in the Letters group opens the editor with that template.
    <Fact>
    Public Sub TemplateLink_OpensTheTemplateInTheEditor()
        Dim result As Object() = ProgramDomain.Run(AddressOf OpenTheTemplate)
        Assert.Equal("Hello (First Name)", result(0))
    End Sub

    ' J59: "Merge" in the editor fills the template's fields from the selected client.
    <Fact>
    Public Sub Merge_FillsTheClientsFields()
        Dim result As Object() = ProgramDomain.Run(AddressOf MergeTheTemplate)
        Assert.Equal("Hello Ann", result(0))
    End Sub

    Private Shared Sub MergeTheTemplate()
        Dim editor As vellaLix.UI.TemplateEditorDX = OpenTemplate()
        editor.ClientGUID = AddClient()
        editor.btnMerge.PerformClick()
        ProgramDomain.SetResult(editor.RichEditControl.Text.Trim(), ProgramDomain.Messages.ToArray())
    End Sub

    ' J60: "Save to Client Record" stores the letter under the given name in the client's documents.
    <Fact>
    Public Sub SaveToClientRecord_StoresTheLetterInTheClientsDocuments()
        Dim result As Object() = ProgramDomain.Run(AddressOf SaveToClientRecord)
        Assert.Equal(1, result(0))
    End Sub

    Private Shared Sub SaveToClientRecord()
        vellaLix.UI.My.MyApplication.LANNEVEL.PreferredDocType = "docx"
        Dim editor As vellaLix.UI.TemplateEditorDX = OpenTemplate()
        editor.ClientGUID = AddClient()
        Dim answer As EventHandler = Sub()
                                         For Each save As vellaLix.UI.LetterSave In Application.OpenForms.OfType(Of vellaLix.UI.LetterSave)().ToList()
                                             save.txtFileName.Text = "Intro for Ann"
                                             save.btnOK.PerformClick()
                                         Next
                                     End Sub
        AddHandler Application.Idle, answer
        editor.btnSaveToClientRecord.PerformClick()
        RemoveHandler Application.Idle, answer
        ProgramDomain.SetResult(Directory.GetFiles(ProgramDomain.Folder, "Intro for Ann*", SearchOption.AllDirectories).Length, ProgramDomain.Messages.ToArray())
    End Sub

    ' J61: "Email" sends the letter's text to the entered recipient through the SMTP server the settings name
    ' (a small listener on this machine).
    <Fact>
    Public Sub Email_SendsTheLetterThroughTheSettingsServer()
        Dim result As Object() = ProgramDomain.Run(AddressOf EmailTheLetter)
        Assert.Contains("RCPT TO:<bob@example.org>", CStr(result(0)))
        Assert.Contains("Hello (First Name)", CStr(result(0)))
        Assert.DoesNotContain("vellaLix: Error sending email", String.Join("|", CType(result(1), String())))
    End Sub

    Private Shared Sub EmailTheLetter()
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        Dim received As New Text.StringBuilder()
        Dim server As New Threading.Thread(Sub() ServeOneMail(listener, received)) With {.IsBackground = True}
        server.Start()
        Dim settings = vellaLix.UI.My.MyApplication.LANNEVEL
        settings.SMTPServer = "localhost"
        settings.SMTPPort = CType(listener.LocalEndpoint, Net.IPEndPoint).Port
        settings.UserEmailAddress = "ann@example.org"
        settings.PracticeName = "Smith Practice"
        settings.SMTPTimeout = 5
        Dim editor As vellaLix.UI.TemplateEditorDX = OpenTemplate()
        editor.ClientGUID = AddClient()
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
        server.Join(10000)
        listener.Stop()
        ProgramDomain.SetResult(received.ToString(), ProgramDomain.Messages.ToArray())
    End Sub

    ' An SMTP server for one message: every command is answered as accepted and written to received.
    Private Shared Sub ServeOneMail(ByVal listener As Net.Sockets.TcpListener, ByVal received As Text.StringBuilder)
        Using client As Net.Sockets.TcpClient = listener.AcceptTcpClient(), reader As New StreamReader(client.GetStream()), writer As New StreamWriter(client.GetStream()) With {.AutoFlush = True, .NewLine = vbCrLf}
            writer.WriteLine("220 localhost")
            Dim inData As Boolean = False
            Dim line As String = reader.ReadLine()
            While line IsNot Nothing
                SyncLock received
                    received.AppendLine(line)
                End SyncLock
                If inData Then
                    If line = "." Then inData = False : writer.WriteLine("250 OK")
                ElseIf line.StartsWith("DATA") Then
                    inData = True : writer.WriteLine("354 Go on")
                ElseIf line.StartsWith("QUIT") Then
                    writer.WriteLine("221 Bye") : Exit While
                Else
                    writer.WriteLine("250 OK")
                End If
                line = reader.ReadLine()
            End While
        End Using
    End Sub

    Private Shared Function AddClient() As Guid
        Dim client As Guid = Guid.NewGuid()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            SoloDatabase.Execute(con, "INSERT INTO [Client] ([ClientGUID], [FirstName], [LastName], [ClientEntryTypeID]) VALUES (?, 'Ann', 'Jones', 1)", client.ToString())
            SoloDatabase.Execute(con, "INSERT INTO [Appointments] ([AppointmentGUID], [ClientGUID], [AppointmentDate], [AppointmentCancelled]) VALUES (?, ?, ?, 0)", Guid.NewGuid().ToString(), client.ToString(), Date.Today.AddDays(1))
        End Using
        Return client
    End Function

    Private Shared Sub PutTemplate()
        File.WriteAllText(Path.Combine(ProgramDomain.Folder, "Intro Letter.rtf"), "{\rtf1\ansi Hello (First Name)\par}")
    End Sub

    Private Shared Function OpenTemplate() As vellaLix.UI.TemplateEditorDX
        PutTemplate()
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        Dim link As DevExpress.XtraNavBar.NavBarItemLink = main.navgrpLetters.ItemLinks.Cast(Of DevExpress.XtraNavBar.NavBarItemLink)().First(Function(l) l.Caption = "Intro Letter")
        main.NavBarControlMain.ClickLink(link)
        Return ProgramDomain.OpenForm(Of vellaLix.UI.TemplateEditorDX)()
    End Function

    Private Shared Sub OpenTheTemplate()
        Dim editor As vellaLix.UI.TemplateEditorDX = OpenTemplate()
        ProgramDomain.SetResult(editor.RichEditControl.Text.Trim(), ProgramDomain.Messages.ToArray())
    End Sub

    ' J64: "Save as Template" in a new editor saves the letter under the given name in the template folder.
    <Fact>
    Public Sub SaveAsTemplate_WritesTheTemplateToTheTemplateFolder()
        Dim result As Object() = ProgramDomain.Run(AddressOf SaveAsTemplate)
        Assert.Equal(True, result(0))
    End Sub

    Private Shared Sub SaveAsTemplate()
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        main.barbtnitmLetters.PerformClick()
        Dim editor As vellaLix.UI.TemplateEditorDX = ProgramDomain.OpenForm(Of vellaLix.UI.TemplateEditorDX)()
        editor.RichEditControl.Text = "Dear client"
        Dim answer As EventHandler = Sub()
                                         For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Text = "Template Name").ToList()
                                             box.Controls.OfType(Of TextBox)().First().Text = "Thanks"
                                             box.AcceptButton.PerformClick()
                                         Next
                                     End Sub
        AddHandler Application.Idle, answer
        editor.barbtnitmSaveAsTemplate.PerformClick()
        RemoveHandler Application.Idle, answer
        ProgramDomain.SetResult(File.Exists(Path.Combine(ProgramDomain.Folder, "Thanks.docx")), ProgramDomain.Messages.ToArray())
    End Sub

End Class
