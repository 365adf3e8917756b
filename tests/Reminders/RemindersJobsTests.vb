' These tests drive the program's reminders and SMS screens through ProgramDomain.Run: each Fact
' hands a worker method to Run, and that worker reports what it saw through
' ProgramDomain.SetResult, which the Fact then asserts on as an object array. A Gateway starts an
' HttpListener on a free loopback port, writes its address to the SMSGatewayUrl registry value and
' records every request path, while SetSMSAccount supplies the user, password and country code
' that appear in those paths. Rows are inserted straight into the database with
' SoloDatabase.Execute before a screen is opened. Modal dialogs are filled in or closed from
' Application.Idle handlers, added before the click that shows them and removed once it returns.
Imports System.Net
Imports System.Windows.Forms
Imports Xunit

' Reminders and SMS behind the login, on a fresh solo database. The SMS gateway is a
' setting (SMSGatewayUrl) pointed at a small listener on this machine that records what the program asks.
Public Class RemindersJobsTests

    ' The SMS gateway on this machine: answers a credit query with 57 credits, a message with its id 12345,
    ' and keeps the requests' paths.
    Private Class Gateway
        ''' <summary>
        ''' Written by the serving thread under a lock on itself; the tests read the last entry
        ''' after the program has finished its request.
        ''' </summary>
        Public ReadOnly Requests As New List(Of String)

        Public Sub New()
            ' Port 0 makes the system choose a free port; the probe is stopped so the HttpListener
            ' can bind it.
            Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
            probe.Start()
            Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
            probe.Stop()
            Dim listener As New HttpListener()
            listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
            listener.Start()
            ' Points the program's SMS gateway setting in the per-user registry at this listener.
            Microsoft.Win32.Registry.SetValue(MPLicense.Config.RegistryBase_User, "SMSGatewayUrl", "http://127.0.0.1:" & port)
            ' A background thread, so that its endless loop, blocked in GetContext, does not keep
            ' the process alive when the tests end.
            Dim serve As New Threading.Thread(Sub()
                                                  Do
                                                      Dim context As HttpListenerContext = listener.GetContext()
                                                      SyncLock Requests
                                                          Requests.Add(context.Request.RawUrl)
                                                      End SyncLock
                                                      ' A credit query gets a balance of 57; every other
                                                      ' path gets a send reply whose SMSGlobalMsgID 12345
                                                      ' is the id the tests expect in Contacts.
                                                      Dim answer As String = If(context.Request.RawUrl.StartsWith("/credit-api.php"), "CREDITS: 57;", "OK: 0; Sent queued message ID: 941596d9 SMSGlobalMsgID:12345")
                                                      Dim body As Byte() = Text.Encoding.ASCII.GetBytes(answer)
                                                      context.Response.OutputStream.Write(body, 0, body.Length)
                                                      context.Response.Close()
                                                  Loop
                                              End Sub) With {.IsBackground = True}
            serve.Start()
        End Sub
    End Class

    Private Shared Sub SetSMSAccount()
        vellaLix.UI.My.MyApplication.LANNEVEL.SMSAUUsername = "ann"
        vellaLix.UI.My.MyApplication.LANNEVEL.SMSAUPassword = "pw"
        ' Country code 61 turns the mobile 0412 345 678 into 61412345678 in the gateway request.
        vellaLix.UI.My.MyApplication.LANNEVEL.CountryCode = 61
    End Sub

    ' Client Bob Jones, whose primary phone is the mobile 0412 345 678.
    Private Shared Function AddClientWithMobile() As Guid
        Dim client As Guid = Guid.NewGuid(), mobile As Guid = Guid.NewGuid()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            SoloDatabase.Execute(con, "INSERT INTO [Client] ([ClientGUID], [FirstName], [LastName], [ClientEntryTypeID]) VALUES (?, ?, ?, ?)", client, "Bob", "Jones", 1)
            SoloDatabase.Execute(con, "INSERT INTO [PhoneType] ([PhoneTypeGUID], [IsMobilePhoneType], [PhoneType]) VALUES (?, ?, ?)", mobile, True, "Mobile")
            ' The client's only phone, both primary and of a type flagged as mobile, so it is the
            ' number the SMS goes to.
            SoloDatabase.Execute(con, "INSERT INTO [Phone] ([PhoneGUID], [ClientGUID], [PrimaryPhone], [PhoneNo], [PhoneTypeGUID]) VALUES (?, ?, ?, ?, ?)", Guid.NewGuid(), client, True, "0412 345 678", mobile)
        End Using
        Return client
    End Function

    Private Shared Function OpenReminders() As vellaLix.UI.Reminders
        ' Opens the main window, clicks the Reminders item, and then returns the Reminders form
        ' that the click opened.
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        main.barbtnitmReminders.PerformClick()
        Return ProgramDomain.OpenForm(Of vellaLix.UI.Reminders)()
    End Function

    ' "Reminders" opens the reminders screen on today's appointments.
    <Fact>
    Public Sub Reminders_OpensOnToday()
        ' The screen must be visible, with its navigation date on today.
        Assert.Equal(New Object() {True, Date.Today}, ProgramDomain.Run(AddressOf OpenTheReminders))
    End Sub

    Private Shared Sub OpenTheReminders()
        Dim screen As vellaLix.UI.Reminders = OpenReminders()
        ProgramDomain.SetResult(screen.Visible, screen.dteRemindersNav.DateTime)
    End Sub

    ' "Send All SMS" sends today's SMS reminders from the default SMS template through the gateway,
    ' keeps each in the client's contacts and marks the reminder sent.
    <Fact>
    Public Sub SendAllSMS_SendsTodaysReminders()
        Dim result As Object() = ProgramDomain.Run(AddressOf SendAllSMS)
        ' The last gateway request must carry the client's number with country code and the
        ' template's text, URL-encoded.
        Assert.Contains("&to=61412345678&text=Hello%20Bob", CStr(result(0)))
        ' The contact keeps the gateway's message id 12345 and ContactTypeID 3, and the reminder's
        ' sent flag becomes True.
        Assert.Equal(New Object() {"12345", 3, True}, result.Skip(1).ToArray())
    End Sub

    Private Shared Sub SendAllSMS()
        Dim smsGateway As New Gateway()
        SetSMSAccount()
        Dim client As Guid = AddClientWithMobile(), appointment As Guid = Guid.NewGuid()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            ' A non-cancelled appointment from 10 to 11 today, so it falls among today's
            ' reminders.
            SoloDatabase.Execute(con, "INSERT INTO [Appointments] ([AppointmentGUID], [ClientGUID], [AppointmentDate], [AppointmentStartTime], [AppointmentEndTime], [AppointmentCancelled], [PractitionerID], [AppointmentTypeID]) VALUES (?, ?, ?, ?, ?, ?, ?, 1)", appointment, client, Date.Today, Date.Today.AddHours(10), Date.Today.AddHours(11), False, 1)
            ' An SMS reminder that is wanted and not yet sent, which is what Send All SMS acts on.
            SoloDatabase.Execute(con, "INSERT INTO [AppointmentReminder] ([AppointmentGUID], [AppointmentSMSReminder], [AppointmentSMSReminderSent], [AppointmentEmailReminder], [AppointmentEmailReminderSent]) VALUES (?, ?, ?, ?, ?)", appointment, True, False, False, False)
            ' The only template, marked default and of ContactTypeID 3, so its text "Hello Bob" is
            ' what gets sent.
            SoloDatabase.Execute(con, "INSERT INTO [Templates] ([TemplateID], [DefaultTemplate], [TemplateName], [TemplateText], [ContactTypeID]) VALUES (?, ?, ?, ?, ?)", 1, True, "Reminder", "Hello Bob", 3)
        End Using
        OpenReminders().btnSendSMS.PerformClick()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            Dim row As DataRow = SoloDatabase.Query(con, "SELECT [SMSMsgID], [ContactTypeID] FROM [Contacts]").Rows(0)
            Dim sent As Object = SoloDatabase.Query(con, "SELECT [AppointmentSMSReminderSent] FROM [AppointmentReminder]").Rows(0)(0)
            ProgramDomain.SetResult(smsGateway.Requests.Last(), row(0), CInt(row(1)), CBool(sent))
        End Using
    End Sub

    ' The status bar's refresh button asks the gateway for the account's credit and shows it, the whole text in
    ' the room its item leaves beside the button.
    <Fact>
    Public Sub RefreshSMSBalance_ShowsTheGatewaysCredit()
        Dim result As Object() = ProgramDomain.Run(AddressOf RefreshTheBalance)
        Assert.Equal("SMS Balance : 57", result(0))
        Assert.StartsWith("/credit-api.php?user=ann&password=pw&country=", CStr(result(1)))
        Assert.Equal(New Object() {True, True}, result.Skip(2).ToArray())
    End Sub

    Private Shared Sub RefreshTheBalance()
        Dim smsGateway As New Gateway()
        SetSMSAccount()
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        ' RaiseButtonClick is non-public, so it is invoked by reflection to press the ButtonEdit's
        ' button as a user would.
        main.btnRefreshSMSBalance.GetType().GetMethod("RaiseButtonClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(main.btnRefreshSMSBalance, New Object() {main.btnRefreshSMSBalance, New DevExpress.XtraEditors.Controls.ButtonPressedEventArgs(Nothing)})
        ' Single requires exactly one ButtonEdit in the whole window to show the refreshed
        ' balance.
        Dim shown As Control = Descendants(main).Single(Function(c) TypeOf c Is DevExpress.XtraEditors.ButtonEdit AndAlso c.Text = "SMS Balance : 57")
        ' The refresh button is the only Button among the descendants of the balance editor's
        ' parent.
        Dim refresh As Button = Descendants(shown.Parent).OfType(Of Button)().Single()
        ' Reports the balance value, the last gateway path, whether the measured text fits the
        ' editor's client width, and whether the button's left edge in screen coordinates lies at
        ' or beyond the editor's right edge.
        ProgramDomain.SetResult(main.SMSBalance.EditValue, smsGateway.Requests.Last(), TextRenderer.MeasureText(shown.Text, shown.Font).Width <= shown.ClientSize.Width,
                                refresh.Parent.RectangleToScreen(refresh.Bounds).Left >= shown.Parent.RectangleToScreen(shown.Bounds).Right)
    End Sub

    ' With no gateway setting the balance query, which holds the account's password, goes to the gateway's
    ' own address over https.
    <Fact>
    Public Sub RefreshSMSBalance_AsksTheDefaultGatewayOverHttps()
        Assert.Equal("https", ProgramDomain.Run(AddressOf RefreshTheDefaultBalance)(0))
    End Sub

    ' Keeps the scheme of the address asked and makes no request, as if offline.
    Private Class Asked
        Implements IWebRequestCreate
        ''' <summary>
        ''' Shared, so the worker can read the scheme after the program's call; it stays Nothing if
        ''' no request was created.
        ''' </summary>
        Public Shared Scheme As String
        Public Function Create(ByVal uri As Uri) As WebRequest Implements IWebRequestCreate.Create
            Scheme = uri.Scheme
            Return Nothing
        End Function
    End Class

    Private Shared Sub RefreshTheDefaultBalance()
        ' Both schemes are registered, so whichever one the program uses is captured and no
        ' request leaves the machine.
        WebRequest.RegisterPrefix("http://www.smsglobal.com/", New Asked())
        WebRequest.RegisterPrefix("https://www.smsglobal.com/", New Asked())
        SetSMSAccount()
        ProgramDomain.OpenMainWindow().CheckSMSBalance()
        ProgramDomain.SetResult(Asked.Scheme)
    End Sub

    ''' <summary>
    ''' Every control under parent, recursively, each one followed by its own descendants.
    ''' </summary>
    Private Shared Function Descendants(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(Descendants(c)))
    End Function

    ' Reminders › "Edit SMS Template": a new template, OK, is saved as an SMS template.
    <Fact>
    Public Sub EditSMSTemplate_SavesTheNewTemplate()
        Assert.Equal(New Object() {"Reminder", "See you at <time>", 3}, ProgramDomain.Run(AddressOf AddAnSMSTemplate))
    End Sub

    Private Shared Sub AddAnSMSTemplate()
        Dim row As DataRow = EnterAnSMSTemplate("Reminder", "See you at <time>")(0)
        ProgramDomain.SetResult(row(0), row(1), CInt(row(2)))
    End Sub

    ' Reminders › "Edit SMS Template": "+", a name and text typed in, OK; the templates then stored, in the order made.
    Private Shared Function EnterAnSMSTemplate(ByVal name As String, ByVal text As String) As DataRow()
        ' Runs whenever the message loop goes idle, including while the modal Templates dialog is
        ' open; ToList copies OpenForms because pressing OK closes the dialog and changes that
        ' collection.
        Dim fill As EventHandler = Sub()
                                       For Each dialog As vellaLix.UI.Templates In Application.OpenForms.OfType(Of vellaLix.UI.Templates)().ToList()
                                           dialog.DataNavigator1.Controls.OfType(Of Button)().First(Function(b) b.Text = "+").PerformClick()
                                           dialog.TemplateNameTextEdit.Text = name
                                           dialog.TemplateTextMemoEdit.Text = text
                                           ' The user leaves each field before pressing OK.
                                           dialog.TemplateNameTextEdit.DoValidate()
                                           dialog.TemplateTextMemoEdit.DoValidate()
                                           dialog.btnOK.PerformClick()
                                       Next
                                   End Sub
        ' Added before the click, because the click does not return until the dialog closes, and
        ' removed after it so later idle events leave other dialogs alone.
        AddHandler Application.Idle, fill
        OpenReminders().btnSMSTemplate.PerformClick()
        RemoveHandler Application.Idle, fill
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            ' Ordering by TemplateID gives the templates in the order they were made.
            Return SoloDatabase.Query(con, "SELECT [TemplateName], [TemplateText], [ContactTypeID], [DefaultTemplate] FROM [Templates] ORDER BY [TemplateID]").Rows.Cast(Of DataRow)().ToArray()
        End Using
    End Function

    ' "+" with a template stored moves to the new row, so a second template is stored beside the first, which
    ' stays as it was.
    <Fact>
    Public Sub EditSMSTemplate_StoresASecondTemplateBesideTheFirst()
        ' Each row is joined as name|text|ContactTypeID|DefaultTemplate; the first keeps its
        ' default flag and the new one is not default.
        Assert.Equal({"Reminder|Hello|3|True", "Follow-up|See you soon|3|False"}, CType(ProgramDomain.Run(AddressOf AddASecondSMSTemplate)(0), String()))
    End Sub

    Private Shared Sub AddASecondSMSTemplate()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            SoloDatabase.Execute(con, "INSERT INTO [Templates] ([TemplateID], [DefaultTemplate], [TemplateName], [TemplateText], [ContactTypeID]) VALUES (?, ?, ?, ?, ?)", 1, True, "Reminder", "Hello", 3)
        End Using
        ProgramDomain.SetResult(New Object() {EnterAnSMSTemplate("Follow-up", "See you soon").Select(Function(r) String.Join("|", r.ItemArray)).ToArray()})
    End Sub

    ' The template dialog opens on a stored default template, shown ticked as the default.
    <Fact>
    Public Sub EditSMSTemplate_ShowsTheStoredDefault()
        Assert.Equal(New Object() {"Reminder", CheckState.Checked}, ProgramDomain.Run(AddressOf ShowTheDefaultTemplate))
    End Sub

    Private Shared Sub ShowTheDefaultTemplate()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            SoloDatabase.Execute(con, "INSERT INTO [Templates] ([TemplateID], [DefaultTemplate], [TemplateName], [TemplateText], [ContactTypeID]) VALUES (?, ?, ?, ?, ?)", 1, True, "Reminder", "Hello", 3)
        End Using
        Dim look As EventHandler = Sub()
                                       For Each dialog As vellaLix.UI.Templates In Application.OpenForms.OfType(Of vellaLix.UI.Templates)().ToList()
                                           ' Reads the dialog's name and default tick, then
                                           ' cancels so the click that opened it can return.
                                           ProgramDomain.SetResult(dialog.TemplateNameTextEdit.Text, dialog.DefaultTemplateCheckBox.CheckState)
                                           dialog.btnCancel.PerformClick()
                                       Next
                                   End Sub
        AddHandler Application.Idle, look
        OpenReminders().btnSMSTemplate.PerformClick()
        RemoveHandler Application.Idle, look
    End Sub

    ' "Send SMS..." to a client: the message goes to the client's mobile through the gateway and
    ' is kept in the client's contacts as an SMS with the gateway's message id.
    <Fact>
    Public Sub SendSMS_SendsToTheClientsMobileAndKeepsIt()
        Dim result As Object() = ProgramDomain.Run(AddressOf SendAnSMS)
        ' The send request carries maxsplit=4, the account's user and password, and then a
        ' userfield.
        Assert.StartsWith("/http-api.php?action=sendsms&maxsplit=4&user=ann&password=pw&userfield=", CStr(result(0)))
        ' The client's mobile with country code 61, the message URL-encoded, and an empty from
        ' value.
        Assert.EndsWith("&to=61412345678&text=See%20you%20today&from=", CStr(result(0)))
        Assert.Equal(New Object() {"See you today", "12345", 3}, result.Skip(1).ToArray())
    End Sub

    Private Shared Sub SendAnSMS()
        Dim smsGateway As New Gateway()
        SetSMSAccount()
        Dim client As Guid = AddClientWithMobile()
        ProgramDomain.OpenMainWindow()
        Dim send As EventHandler = Sub()
                                       For Each dialog As vellaLix.UI.SMSSingle In Application.OpenForms.OfType(Of vellaLix.UI.SMSSingle)().ToList()
                                           dialog.txtMsg.Text = "See you today"
                                           dialog.btnOK.PerformClick()
                                           ' If OK leaves the dialog open, closing it lets
                                           ' ShowDialog return so the worker can read the
                                           ' database.
                                           If dialog.Visible Then dialog.Close()
                                       Next
                                   End Sub
        AddHandler Application.Idle, send
        ' Built for the client added above and shown as Bob Jones; ShowDialog returns only after
        ' the Idle handler has sent the message and closed the dialog.
        Using dialog As New vellaLix.UI.SMSSingle(client, "", "", "Bob Jones")
            dialog.ShowDialog()
        End Using
        RemoveHandler Application.Idle, send
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            ' Reads the first contact row: the message text, the gateway's message id and the
            ' contact type.
            Dim row As DataRow = SoloDatabase.Query(con, "SELECT [MessageDetail], [SMSMsgID], [ContactTypeID] FROM [Contacts]").Rows(0)
            ProgramDomain.SetResult(smsGateway.Requests.Last(), row(0), row(1), CInt(row(2)))
        End Using
    End Sub

End Class
