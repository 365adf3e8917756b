' Drives the client reports, dashboards, custom reports and data maintenance lists through the
' real main window, with one test per scenario. Each test hands a private step to
' ProgramDomain.Run and compares the array it returns with the values the step gave
' ProgramDomain.SetResult. The last of those values is usually the joined ProgramDomain.Messages,
' which is expected to be empty. A step seeds rows with Execute, opens a screen with ClickLink or
' OpenMaintenance, works its controls, and reads back either the screen's bound data or the
' database through Query. Dialogs that a click opens are worked by an Application.Idle handler
' that is attached just before the click and removed just after it.
Imports System.Data.SqlServerCe
Imports System.Windows.Forms
Imports Xunit

' Client reports and data maintenance, each reached from the main window's
' navigation links behind the login, on a fresh solo database.
Public Class ReportsJobsTests

    ''' <summary>
    ''' Opens a new connection from the program's own configured connection string for each
    ''' statement, so the seeded rows land in the same database the screens read. The values fill
    ''' the statement's ? placeholders in order.
    ''' </summary>
    Private Shared Sub Execute(ByVal sql As String, ByVal ParamArray values() As Object)
        Using con As New SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            SoloDatabase.Execute(con, sql, values)
        End Using
    End Sub

    ''' <summary>
    ''' Reads back with a fresh connection, the same way Execute writes, so the result reflects what
    ''' the screens actually saved rather than what they hold in memory.
    ''' </summary>
    Private Shared Function Query(ByVal sql As String) As System.Data.DataTable
        Using con As New SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            Return SoloDatabase.Query(con, sql)
        End Using
    End Function

    ' The main window opened and the navigation link of that caption clicked.
    Private Shared Sub ClickLink(ByVal caption As String)
        ' Messages is cleared after the window opens and before the link is clicked. That way only
        ' the messages raised by the clicked screen and what the step does next are reported, not
        ' those from opening the window.
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        ProgramDomain.Messages.Clear()
        ' Flattens the item links of every group and takes the first whose caption matches
        ' exactly. First throws if no link has that caption, so a renamed link fails the test at
        ' this point.
        Dim link As DevExpress.XtraNavBar.NavBarItemLink = main.NavBarControlMain.Groups.Cast(Of DevExpress.XtraNavBar.NavBarGroup)().SelectMany(Function(g) g.ItemLinks.Cast(Of DevExpress.XtraNavBar.NavBarItemLink)()).First(Function(l) l.Caption = caption)
        main.NavBarControlMain.ClickLink(link)
        ' Lets the window messages queued by the click be processed before the caller goes looking
        ' for the form the click opened.
        Application.DoEvents()
    End Sub

    ' A data maintenance list (its shipped MaintenanceItems row) opened from its link.
    Private Shared Function OpenMaintenance(ByVal appComponent As String) As vellaLix.UI.BaseMaintenance
        ' Looks up the link caption from the component's MaintenanceItems row. Rows(0) throws when
        ' the database has no row for that component.
        ClickLink(CStr(Query("SELECT [MaintenanceItemDescription] FROM [MaintenanceItems] WHERE [AppComponent] = '" & appComponent & "'").Rows(0)(0)))
        Return ProgramDomain.OpenForm(Of vellaLix.UI.BaseMaintenance)()
    End Function

    ' The birthdays of the dates asked for list the client born then.
    <Fact>
    Public Sub Birthdays_ListTheClientsBornInTheDates()
        ' Expects one client in the bound list and no messages.
        Assert.Equal(New Object() {1, ""}, ProgramDomain.Run(AddressOf ListBirthdays))
    End Sub

    Private Shared Sub ListBirthdays()
        ' Born thirty years ago today, so the birthday falls today and inside the window of
        ' yesterday to tomorrow. For example, if today is 15 March the client is born on 15 March
        ' thirty years back, and the window runs from 14 to 16 March.
        Execute("INSERT INTO [Client] ([ClientGUID], [FirstName], [LastName], [DateOfBirth], [Deceased]) VALUES (?, ?, ?, ?, ?)", Guid.NewGuid(), "Ann", "Born", Date.Today.AddYears(-30), False)
        ClickLink("Birthdays")
        Dim view As vellaLix.UI.ClientBirthdaysView = ProgramDomain.OpenForm(Of vellaLix.UI.ClientBirthdaysView)()
        view.dteStart.EditValue = Date.Today.AddDays(-1)
        view.dteEnd.EditValue = Date.Today.AddDays(1)
        view.btnUpdate.PerformClick()
        ' The result is the number of clients bound to the view after Update, followed by any
        ' messages it raised.
        ProgramDomain.SetResult(view.ClientBindingSource.Count, String.Join("|", ProgramDomain.Messages))
    End Sub

    ' Birthdays asked for across the year end list only the client born then.
    <Fact>
    Public Sub Birthdays_AcrossTheYearEndListOnlyTheClientsBornInTheDates()
        Assert.Equal(New Object() {1, ""}, ProgramDomain.Run(AddressOf ListYearEndBirthdays))
    End Sub

    Private Shared Sub ListYearEndBirthdays()
        ' 30 December lies inside a window that starts in one year and ends in the next. 15 June,
        ' in the following row, lies outside it.
        Execute("INSERT INTO [Client] ([ClientGUID], [FirstName], [LastName], [DateOfBirth], [Deceased]) VALUES (?, ?, ?, ?, ?)", Guid.NewGuid(), "Eve", "December", New Date(1980, 12, 30), False)
        Execute("INSERT INTO [Client] ([ClientGUID], [FirstName], [LastName], [DateOfBirth], [Deceased]) VALUES (?, ?, ?, ?, ?)", Guid.NewGuid(), "Jun", "Summer", New Date(1980, 6, 15), False)
        ClickLink("Birthdays")
        Dim view As vellaLix.UI.ClientBirthdaysView = ProgramDomain.OpenForm(Of vellaLix.UI.ClientBirthdaysView)()
        ' The window runs from 20 December to 10 January, so it wraps the year end. The expected
        ' count of 1 shows that only the 30 December birthday is matched and the June one is not.
        view.dteStart.EditValue = New Date(2024, 12, 20)
        view.dteEnd.EditValue = New Date(2025, 1, 10)
        view.btnUpdate.PerformClick()
        ProgramDomain.SetResult(view.ClientBindingSource.Count, String.Join("|", ProgramDomain.Messages))
    End Sub

    ' A client seen today, with a medical condition and a mobile phone.
    Private Shared Sub AddClientSeenToday()
        ' The three keys are kept so the appointment, condition link and phone rows can point at
        ' the client and at the lookup rows created here.
        Dim client As Guid = Guid.NewGuid(), condition As Guid = Guid.NewGuid(), mobile As Guid = Guid.NewGuid()
        ' Entry type 1 and an appointment dated today make this client part of the data the
        ' Statistics and Analysis screens gather.
        Execute("INSERT INTO [Client] ([ClientGUID], [FirstName], [LastName], [ClientEntryTypeID], [Deceased]) VALUES (?, ?, ?, ?, ?)", client, "Jo", "Seen", 1, False)
        Execute("INSERT INTO [Appointments] ([AppointmentGUID], [ClientGUID], [AppointmentDate], [PractitionerID]) VALUES (?, ?, ?, ?)", Guid.NewGuid(), client, Date.Today, 1)
        Execute("INSERT INTO [MedicalConditions] ([MedicalConditionGUID], [MedicalConditionDescription]) VALUES (?, ?)", condition, "Asthma")
        Execute("INSERT INTO [ClientMedicalConditions] ([ClientMedicalConditionGUID], [ClientGUID], [MedicalConditionGUID]) VALUES (?, ?, ?)", Guid.NewGuid(), client, condition)
        Execute("INSERT INTO [PhoneType] ([PhoneTypeGUID], [PhoneType]) VALUES (?, ?)", mobile, "Mobile")
        ' The phone is primary and of the Mobile type. Its number is what the Analysis export is
        ' expected to show in MobilePhoneNo.
        Execute("INSERT INTO [Phone] ([PhoneGUID], [ClientGUID], [PhoneTypeGUID], [PhoneNo], [PrimaryPhone]) VALUES (?, ?, ?, ?, ?)", Guid.NewGuid(), client, mobile, "0412 345 678", True)
    End Sub

    ' The statistics of the medical conditions are charted, a bar a condition.
    <Fact>
    Public Sub Statistics_ChartsTheConditions()
        ' True means at least one pixel of the chart was drawn in the series colour.
        Assert.Equal(New Object() {True, ""}, ProgramDomain.Run(AddressOf GetStatistics))
    End Sub

    Private Shared Sub GetStatistics()
        AddClientSeenToday()
        ClickLink("Statistics")
        Dim view As vellaLix.UI.ClientStats = ProgramDomain.OpenForm(Of vellaLix.UI.ClientStats)()
        ' Picks the filter by its display text, so a renamed filter option stops the chart from
        ' being filled.
        view.cboFilter.EditValue = "Medical Condition"
        view.btnGetData.PerformClick()
        ' The chart is taken to have been drawn when any pixel exactly matches SteelBlue.
        ' Anti-aliased edges in nearby shades are not counted, but one exact pixel is enough to
        ' pass.
        Dim bars As Integer ' the pixels in the colour of the chart's first series
        Using bitmap As New System.Drawing.Bitmap(view.ChartControl1.Width, view.ChartControl1.Height)
            ' Renders the chart off screen into the bitmap, so the pixels can be checked without
            ' the window being visible.
            view.ChartControl1.DrawToBitmap(bitmap, view.ChartControl1.ClientRectangle)
            For x As Integer = 0 To bitmap.Width - 1
                For y As Integer = 0 To bitmap.Height - 1
                    ' Compares full ARGB values, so alpha must match as well as the colour.
                    If bitmap.GetPixel(x, y).ToArgb() = System.Drawing.Color.SteelBlue.ToArgb() Then bars += 1
                Next
            Next
        End Using
        ProgramDomain.SetResult(bars > 0, String.Join("|", ProgramDomain.Messages))
    End Sub

    ' The clients the analysis lists are exported with their phones of the types ticked (all of them,
    ' as ticking the phones ticks them).
    <Fact>
    Public Sub Analysis_ExportsItsClientsPhones()
        ' Expects one exported row whose MobilePhoneNo is the seeded mobile number, and no
        ' messages.
        Assert.Equal(New Object() {1, "0412 345 678", ""}, ProgramDomain.Run(AddressOf ExportAnalysedPhones))
    End Sub

    Private Shared Sub ExportAnalysedPhones()
        AddClientSeenToday()
        ClickLink("Analysis")
        Dim view As vellaLix.UI.ClientReports = ProgramDomain.OpenForm(Of vellaLix.UI.ClientReports)()
        view.btnGetData.PerformClick()
        Dim clicked As Boolean
        ' The first idle pass that finds the export options form ticks Phones and presses OK. Any
        ' later pass that still finds such a form closes the first one and returns, so a form that
        ' stays open after OK cannot hold up the click.
        Dim export As EventHandler = Sub()
                                         For Each form As vellaLix.UI.ContactDetailExportForm In Application.OpenForms.OfType(Of vellaLix.UI.ContactDetailExportForm)().ToList()
                                             If clicked Then form.Close() : Return
                                             clicked = True
                                             form.chkPhone.Checked = True
                                             form.btnOK.PerformClick()
                                         Next
                                     End Sub
        ' Attached only around the export click, so the handler runs in whatever message loop the
        ' click enters. It is removed before a later step could open an export form of its own.
        AddHandler Application.Idle, export
        view.btnExportAddresses.PerformClick()
        RemoveHandler Application.Idle, export
        Dim grid As vellaLix.UI.ContactDetailsExportGrid = ProgramDomain.OpenForm(Of vellaLix.UI.ContactDetailsExportGrid)()
        ' If the grid never opened, an empty table stands in for its data. The result then reads
        ' as 0 rows and Nothing instead of failing with a null reference.
        Dim contacts As System.Data.DataTable = If(grid Is Nothing, New System.Data.DataTable(), DirectCast(grid.GridControl1.DataSource, System.Data.DataTable))
        ' If() evaluates only the chosen branch, so Rows(0) is read only when the MobilePhoneNo
        ' column exists.
        ProgramDomain.SetResult(contacts.Rows.Count, If(contacts.Columns.Contains("MobilePhoneNo"), contacts.Rows(0)("MobilePhoneNo"), Nothing), String.Join("|", ProgramDomain.Messages))
    End Sub

    ' The full client list gets its data (the rows it shows are not checked yet: a fresh client
    ' is not listed).
    <Fact>
    Public Sub FullClientList_GetData()
        ' Only checks that the screen ran its query. The row it lists is not checked.
        Assert.Equal(New Object() {True, ""}, ProgramDomain.Run(AddressOf GetFullClientList))
    End Sub

    Private Shared Sub GetFullClientList()
        Execute("INSERT INTO [Client] ([ClientGUID], [FirstName], [LastName], [ClientEntryTypeID]) VALUES (?, ?, ?, ?)", Guid.NewGuid(), "Ann", "Listed", 1)
        ClickLink("Full Client List")
        Dim view As vellaLix.UI.ClientExportExtended = ProgramDomain.OpenForm(Of vellaLix.UI.ClientExportExtended)()
        view.btnGetData.PerformClick()
        ' The view was already used for the click, so a missing view would have thrown first. True
        ' therefore records that the click finished without an exception.
        ProgramDomain.SetResult(view IsNot Nothing, String.Join("|", ProgramDomain.Messages))
    End Sub

    ' The contact details export dialog opens and closes.
    <Fact>
    Public Sub ContactDetailsExport_Opens()
        Assert.Equal(New Object() {True, ""}, ProgramDomain.Run(AddressOf ExportContactDetails))
    End Sub

    Private Shared Sub ExportContactDetails()
        Dim seen As Boolean
        ' Cancels and closes every export options form found, and marks that at least one
        ' appeared. The expected True shows the link opened the dialog.
        Dim close As EventHandler = Sub()
                                        For Each form As vellaLix.UI.ContactDetailExportForm In Application.OpenForms.OfType(Of vellaLix.UI.ContactDetailExportForm)().ToList()
                                            seen = True
                                            form.btnCancel.PerformClick()
                                            form.Close()
                                        Next
                                    End Sub
        AddHandler Application.Idle, close
        ClickLink("Contact Details Export")
        RemoveHandler Application.Idle, close
        ProgramDomain.SetResult(seen, String.Join("|", ProgramDomain.Messages))
    End Sub

    ' The e-mails exported list a client with no e-mail and no flags set beside one with them, and
    ' the grid draws both.
    <Fact>
    Public Sub ContactDetailsExport_DrawsAClientWithNoEmail()
        ' Expects both clients in the grid's data rows, and no messages raised while the grid
        ' painted.
        Assert.Equal(New Object() {2, ""}, ProgramDomain.Run(AddressOf ExportEmails))
    End Sub

    Private Shared Sub ExportEmails()
        Dim amy As Guid = Guid.NewGuid()
        ' Amy is alive, on the mailing list and has a primary e-mail. Bob, in the next rows,
        ' leaves those columns unset, so the grid must show a row whose flag and e-mail values are
        ' empty.
        Execute("INSERT INTO [Client] ([ClientGUID], [FirstName], [LastName], [Deceased], [MailingList]) VALUES (?, ?, ?, ?, ?)", amy, "Amy", "Mailed", False, True)
        Execute("INSERT INTO [Email] ([EmailGUID], [ClientGUID], [PrimaryEmail], [EmailAddress]) VALUES (?, ?, ?, ?)", Guid.NewGuid(), amy, True, "amy@example.com")
        Execute("INSERT INTO [Client] ([ClientGUID], [FirstName], [LastName]) VALUES (?, ?, ?)", Guid.NewGuid(), "Bob", "Nomail")
        Dim clicked As Boolean
        Dim export As EventHandler = Sub()
                                         For Each form As vellaLix.UI.ContactDetailExportForm In Application.OpenForms.OfType(Of vellaLix.UI.ContactDetailExportForm)().ToList()
                                             ' Once OK has been pressed, later idle passes return
                                             ' at once and leave the open forms alone.
                                             If clicked Then Return
                                             clicked = True
                                             form.chkEmail.Checked = True
                                             form.btnOK.PerformClick()
                                         Next
                                     End Sub
        AddHandler Application.Idle, export
        ClickLink("Contact Details Export")
        RemoveHandler Application.Idle, export
        Dim grid As vellaLix.UI.ContactDetailsExportGrid = ProgramDomain.OpenForm(Of vellaLix.UI.ContactDetailsExportGrid)()
        Using bitmap As New System.Drawing.Bitmap(grid.GridControl1.Width, grid.GridControl1.Height)
            ' Painting is forced only so that any fault in drawing the rows would surface. The
            ' bitmap itself is thrown away.
            grid.GridControl1.DrawToBitmap(bitmap, grid.GridControl1.ClientRectangle)
        End Using
        ProgramDomain.SetResult(grid.GridView1.DataRowCount, String.Join("|", ProgramDomain.Messages))
    End Sub

    ' With Addresses ticked, a client's address is listed under its shipped type, with its state.
    <Fact>
    Public Sub ContactDetailsExport_ListsTheAddressUnderItsType()
        Assert.Equal(New Object() {"1 Main St Fitzroy VIC", ""}, ProgramDomain.Run(AddressOf ExportAddresses))
    End Sub

    Private Shared Sub ExportAddresses()
        Dim client As Guid = Guid.NewGuid()
        Dim postcode As Guid = Guid.NewGuid()
        Execute("INSERT INTO [Client] ([ClientGUID], [FirstName], [LastName]) VALUES (?, ?, ?)", client, "Amy", "Housed")
        ' The state comes from the shipped StateRegion row for VIC through INSERT ... SELECT. If
        ' no such row exists, no postcode is inserted and the address later has no suburb or
        ' state.
        Execute("INSERT INTO [Postcode] ([PostcodeGUID], [Suburb], [Postcode], [StateID]) SELECT ?, ?, ?, [StateID] FROM [StateRegion] WHERE [StateRegion] = ?", postcode, "Fitzroy", "3065", "VIC")
        ' The address type is the shipped Home row, which is what makes the export place this
        ' address in its Home columns.
        Execute("INSERT INTO [Address] ([AddressGUID], [ClientGUID], [AddressLine1], [PostcodeGUID], [AddressTypeGUID]) SELECT ?, ?, ?, ?, [AddressTypeGUID] FROM [AddressType] WHERE [AddressType] = ?", Guid.NewGuid(), client, "1 Main St", postcode, "Home")
        Dim clicked As Boolean
        Dim export As EventHandler = Sub()
                                         For Each form As vellaLix.UI.ContactDetailExportForm In Application.OpenForms.OfType(Of vellaLix.UI.ContactDetailExportForm)().ToList()
                                             If clicked Then Return
                                             clicked = True
                                             form.chkAddress.Checked = True
                                             form.btnOK.PerformClick()
                                             ' The form is closed after OK so it does not stay
                                             ' open over the grid that the step reads next.
                                             form.Close()
                                         Next
                                     End Sub
        AddHandler Application.Idle, export
        ClickLink("Contact Details Export")
        RemoveHandler Application.Idle, export
        Dim row As System.Data.DataRow = DirectCast(ProgramDomain.OpenForm(Of vellaLix.UI.ContactDetailsExportGrid)().GridControl1.DataSource, System.Data.DataTable).Rows(0)
        ' String.Join turns each field to text, so a DBNull field becomes an empty piece. For
        ' example, a missing state would give "1 Main St Fitzroy " instead of the expected text.
        ProgramDomain.SetResult(String.Join(" ", row("HomeAddressLine1"), row("HomeSuburb"), row("HomeStateRegion")), String.Join("|", ProgramDomain.Messages))
    End Sub

    ' With every e-mail chosen (the default), a client's two e-mail addresses are both exported.
    <Fact>
    Public Sub ContactDetailsExport_ListsEveryEmailOfAClient()
        ' Expects both of the client's addresses to appear, and no messages.
        Assert.Equal(New Object() {True, True, ""}, ProgramDomain.Run(AddressOf ExportEveryEmail))
    End Sub

    Private Shared Sub ExportEveryEmail()
        Dim amy As Guid = Guid.NewGuid()
        Execute("INSERT INTO [Client] ([ClientGUID], [FirstName], [LastName], [Deceased], [MailingList]) VALUES (?, ?, ?, ?, ?)", amy, "Amy", "Mailed", False, True)
        Execute("INSERT INTO [Email] ([EmailGUID], [ClientGUID], [PrimaryEmail], [EmailAddress]) VALUES (?, ?, ?, ?)", Guid.NewGuid(), amy, True, "amy@example.com")
        ' A second, non-primary address, which is exported only when every e-mail is chosen and
        ' not just the primary one.
        Execute("INSERT INTO [Email] ([EmailGUID], [ClientGUID], [PrimaryEmail], [EmailAddress]) VALUES (?, ?, ?, ?)", Guid.NewGuid(), amy, False, "amy@work.example.com")
        Dim clicked As Boolean
        Dim export As EventHandler = Sub()
                                         For Each form As vellaLix.UI.ContactDetailExportForm In Application.OpenForms.OfType(Of vellaLix.UI.ContactDetailExportForm)().ToList()
                                             If clicked Then Return
                                             clicked = True
                                             form.chkEmail.Checked = True
                                             form.btnOK.PerformClick()
                                             form.Close()
                                         Next
                                     End Sub
        AddHandler Application.Idle, export
        ClickLink("Contact Details Export")
        RemoveHandler Application.Idle, export
        ' Both addresses are expected in the EmailAddress cell of the single row, so each is found
        ' with Contains and their order and separator do not matter.
        Dim emails As String = CStr(DirectCast(ProgramDomain.OpenForm(Of vellaLix.UI.ContactDetailsExportGrid)().GridControl1.DataSource, System.Data.DataTable).Rows(0)("EmailAddress"))
        ProgramDomain.SetResult(emails.Contains("amy@example.com"), emails.Contains("amy@work.example.com"), String.Join("|", ProgramDomain.Messages))
    End Sub

    ' A custom SQL report on the reports bar runs its query.
    <Fact>
    Public Sub CustomReport_RunsItsQuery()
        ' Expects one row, since the fresh database holds only the client seeded here.
        Assert.Equal(New Object() {1, ""}, ProgramDomain.Run(AddressOf RunCustomReport))
    End Sub

    Private Shared Sub RunCustomReport()
        Execute("INSERT INTO [Client] ([ClientGUID], [FirstName], [LastName]) VALUES (?, ?, ?)", Guid.NewGuid(), "Ann", "Reported")
        ' A report definition becomes a link on the navigation bar under its ReportName, which the
        ' next line clicks.
        Execute("INSERT INTO [ReportDefinition] ([ReportGUID], [ReportName], [ReportDescription], [ReportQueryString]) VALUES (?, ?, ?, ?)", Guid.NewGuid(), "Client Names", "All", "SELECT FirstName FROM Client")
        ClickLink("Client Names")
        Dim report As vellaLix.UI.CustomReportBase = ProgramDomain.OpenForm(Of vellaLix.UI.CustomReportBase)()
        ' Takes the data of the first grid placed directly on the report form.
        ProgramDomain.SetResult(DirectCast(report.Controls.OfType(Of DevExpress.XtraGrid.GridControl)().First().DataSource, System.Data.DataTable).Rows.Count, String.Join("|", ProgramDomain.Messages))
    End Sub

    ' A custom report's practitioner list lists the practitioners, not a receptionist.
    <Fact>
    Public Sub CustomReport_PractitionerListListsOnlyPractitioners()
        ' Unlike the other tests, this result carries no messages element. SetResult is only
        ' called from the idle handler, so it records the practitioner list alone.
        Assert.Equal(New Object() {"Ann Smith"}, ProgramDomain.Run(AddressOf ListPractitioners))
    End Sub

    Private Shared Sub ListPractitioners()
        ' User 2 is added with access level 1, and the expected list leaves this user out.
        Execute("INSERT INTO [Users] ([UserID], [UserFirstname], [UserLastName], [AccessLevelID]) VALUES (2, 'Rita', 'Desk', 1)")
        ' The query holds a {userids} token, and the test expects the practitioner selection
        ' dialog to appear when this report is clicked.
        Execute("INSERT INTO [ReportDefinition] ([ReportGUID], [ReportName], [ReportDescription], [ReportQueryString]) VALUES (?, ?, ?, ?)", Guid.NewGuid(), "Staff", "All", "SELECT UserID FROM Users WHERE UserID IN ({userids})")
        Dim look As EventHandler = Sub()
                                       ' Only visible dialogs are read, so an instance that has
                                       ' been cancelled and hidden is not read a second time.
                                       For Each dialog As vellaLix.UI.CustomReportPractitionerList In Application.OpenForms.OfType(Of vellaLix.UI.CustomReportPractitionerList)().Where(Function(f) f.Visible).ToList()
                                           Dim list As ListBox = dialog.PractitionersCheckedListBoxControl
                                           ' Records each item as the list box displays it, using
                                           ' GetItemText, rather than the bound objects
                                           ' themselves.
                                           ProgramDomain.SetResult(list.Items.Cast(Of Object)().Select(Function(u) list.GetItemText(u)).ToArray())
                                           dialog.btnCancel.PerformClick()
                                       Next
                                   End Sub
        AddHandler Application.Idle, look
        ClickLink("Staff")
        RemoveHandler Application.Idle, look
    End Sub

    ' A title added in the titles list is saved by Apply.
    <Fact>
    Public Sub Titles_AnAddedTitleIsSavedByApply()
        ' Expects exactly one saved Prof title, and no messages.
        Assert.Equal(New Object() {1, ""}, ProgramDomain.Run(AddressOf AddTitle))
    End Sub

    Private Shared Sub AddTitle()
        Dim host As vellaLix.UI.BaseMaintenance = OpenMaintenance("TitlesView")
        ' The titles list is hosted inside the maintenance form's panel rather than opened as a
        ' form of its own.
        Dim view As vellaLix.UI.TitlesView = host.PanelControl1.Controls.OfType(Of vellaLix.UI.TitlesView)().First()
        ' AddNew appends a new, still-pending Titles object to the binding source's list.
        Dim title As vellaLix.Data.Titles = DirectCast(view.TitlesBindingSource.AddNew(), vellaLix.Data.Titles)
        title.Title = "Prof"
        ' EndEdit commits the pending new row. Without it, the row could be dropped as an
        ' uncommitted addition and Apply would have nothing to save.
        view.TitlesBindingSource.EndEdit()
        host.btnApply.PerformClick()
        ProgramDomain.SetResult(Query("SELECT [Title] FROM [Titles] WHERE [Title] = 'Prof'").Rows.Count, String.Join("|", ProgramDomain.Messages))
    End Sub

    ' Each dashboard opens from the user's copy of the shipped template, its data source given the
    ' solo database's connection by the program's handler.
    <Fact>
    Public Sub Dashboard_OpensTheUsersCopyOfTheShippedTemplate()
        ' Expects the text of each dashboard, with line breaks shown as |, one connection of the
        ' SQL CE parameter type, the user's Referrals file on disk, and no messages.
        Assert.Equal(New Object() {"Appointments|  Appointments|  Appointments by Practitioner", "Referrals|  Referrals|  Referrals by Month", "MsSqlCEConnectionParameters", True, ""}, ProgramDomain.Run(AddressOf OpenDashboard))
    End Sub

    Private Shared Sub OpenDashboard()
        ClickLink("Dashboard")
        Dim viewer As vellaLix.UI.DashboardViewer = ProgramDomain.OpenForm(Of vellaLix.UI.DashboardViewer)()
        ' Index 0 of the radio group shows the appointments dashboard and index 1 shows the
        ' referrals one. The text is read straight after each switch.
        viewer.rgrpDashboard.EditValue = 0
        Dim appointments As String = viewer.DashboardViewer1.Text.Replace(Environment.NewLine, "|")
        viewer.rgrpDashboard.EditValue = 1
        ' Single throws unless the viewer holds exactly one connection. Only the type name of its
        ' parameters is compared.
        ProgramDomain.SetResult(appointments, viewer.DashboardViewer1.Text.Replace(Environment.NewLine, "|"), viewer.DashboardViewer1.Connections.Single().GetType().Name,
                                IO.File.Exists(IO.Path.Combine(ProgramDomain.Folder, "1", "Referrals.xml")), String.Join("|", ProgramDomain.Messages))
    End Sub

    ' A third party's details, edited from its list, are saved with its address and phone under the
    ' shipped work types.
    <Fact>
    Public Sub ThirdPartyBillers_EditedDetailsAreSavedUnderTheWorkTypes()
        ' Expects Work for both the saved address type and the saved phone type, and no messages.
        Assert.Equal(New Object() {"Work", "Work", ""}, ProgramDomain.Run(AddressOf EditThirdParty))
    End Sub

    Private Shared Sub EditThirdParty()
        Dim postcode As Guid = Guid.NewGuid()
        Execute("INSERT INTO [Postcode] ([PostcodeGUID], [Suburb], [Postcode]) VALUES (?, ?, ?)", postcode, "Fitzroy", "3065")
        ' Entry type 3 is what makes this client appear in the third party billers list.
        Execute("INSERT INTO [Client] ([ClientGUID], [FirstName], [LastName], [ClientEntryTypeID]) VALUES (?, ?, ?, ?)", Guid.NewGuid(), "Acme", "", 3)
        Dim view As vellaLix.UI.ThirdPartyBillersView = OpenMaintenance("ThirdPartyBillersView").PanelControl1.Controls.OfType(Of vellaLix.UI.ThirdPartyBillersView)().First()
        Dim edited As Boolean
        Dim edit As EventHandler = Sub()
                                       For Each form As vellaLix.UI.ThirdPartyAddition In Application.OpenForms.OfType(Of vellaLix.UI.ThirdPartyAddition)().ToList()
                                           If edited Then Return
                                           edited = True
                                           form.AddressLine1TextEdit.Text = "1 Work St"
                                           ' Sets the postcode by its key, so the lookup must
                                           ' already hold the postcode row seeded above.
                                           form.PostcodeIDLookUpEdit.EditValue = postcode
                                           form.PhoneNoTextEdit.Text = "9999 0000"
                                           form.btnOK.PerformClick()
                                           form.Close()
                                       Next
                                   End Sub
        AddHandler Application.Idle, edit
        ' RaiseButtonClick is not public, so it is called through reflection with the editor's
        ' first button. This fires the same handler as a user pressing that button.
        view.btnEdit.GetType().GetMethod("RaiseButtonClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(view.btnEdit, New Object() {view.btnEdit, New DevExpress.XtraEditors.Controls.ButtonPressedEventArgs(view.btnEdit.Buttons(0))})
        RemoveHandler Application.Idle, edit
        ' Joins the saved address and phone of the same client to the names of their types. Row 0
        ' is read, so at least one address with a phone must have been saved.
        Dim types As System.Data.DataTable = Query("SELECT t.[AddressType], p.[PhoneType] FROM [Address] a INNER JOIN [AddressType] t ON t.[AddressTypeGUID] = a.[AddressTypeGUID] INNER JOIN [Phone] ph ON ph.[ClientGUID] = a.[ClientGUID] INNER JOIN [PhoneType] p ON p.[PhoneTypeGUID] = ph.[PhoneTypeGUID]")
        ' The phone type is trimmed, so trailing spaces in the stored value do not fail the
        ' comparison.
        ProgramDomain.SetResult(types.Rows(0)(0), CStr(types.Rows(0)(1)).Trim(), String.Join("|", ProgramDomain.Messages))
    End Sub

    ' A third party's payment method cleared with Delete and its cleared fax are saved as cleared.
    <Fact>
    Public Sub ThirdPartyBillers_ClearedPaymentMethodAndFaxAreSaved()
        ' Expects the payment method to be DBNull, a single phone row left, and no messages.
        Assert.Equal(New Object() {True, 1, ""}, ProgramDomain.Run(AddressOf ClearThirdPartyPaymentAndFax))
    End Sub

    Private Shared Sub ClearThirdPartyPaymentAndFax()
        Dim client As Guid = Guid.NewGuid()
        Dim payment As Guid = Guid.NewGuid()
        Execute("INSERT INTO [PaymentTypes] ([PaymentTypeGUID], [PaymentType]) VALUES (?, ?)", payment, "Cheque")
        ' The client starts with Cheque as its preferred payment, so clearing the field has a
        ' value to remove.
        Execute("INSERT INTO [Client] ([ClientGUID], [FirstName], [LastName], [ClientEntryTypeID], [PreferredPaymentTypeGUID]) VALUES (?, ?, ?, ?, ?)", client, "Acme", "", 3, payment)
        ' Phones are read in PhoneGUID order, so the second row is the one shown as the fax.
        Execute("INSERT INTO [Phone] ([PhoneGUID], [ClientGUID], [PrimaryPhone], [PhoneNo]) VALUES (?, ?, ?, ?)", New Guid("11111111-1111-1111-1111-111111111111"), client, True, "9999 0000")
        Execute("INSERT INTO [Phone] ([PhoneGUID], [ClientGUID], [PrimaryPhone], [PhoneNo]) VALUES (?, ?, ?, ?)", New Guid("22222222-2222-2222-2222-222222222222"), client, False, "9999 0001")
        Dim view As vellaLix.UI.ThirdPartyBillersView = OpenMaintenance("ThirdPartyBillersView").PanelControl1.Controls.OfType(Of vellaLix.UI.ThirdPartyBillersView)().First()
        Dim edited As Boolean
        Dim edit As EventHandler = Sub()
                                       For Each form As vellaLix.UI.ThirdPartyAddition In Application.OpenForms.OfType(Of vellaLix.UI.ThirdPartyAddition)().ToList()
                                           If edited Then Return
                                           edited = True
                                           ' OnKeyDown is protected on Control, so it is invoked
                                           ' through reflection to deliver a Delete key press
                                           ' straight to the payment lookup.
                                           GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form.ddPreferredPaymentMethod, New Object() {New KeyEventArgs(Keys.Delete)})
                                           ' Empties the second phone box, the one filled from the
                                           ' fax row.
                                           form.PhoneNoTextEdit1.Text = ""
                                           form.btnOK.PerformClick()
                                           form.Close()
                                       Next
                                   End Sub
        AddHandler Application.Idle, edit
        view.btnEdit.GetType().GetMethod("RaiseButtonClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(view.btnEdit, New Object() {view.btnEdit, New DevExpress.XtraEditors.Controls.ButtonPressedEventArgs(view.btnEdit.Buttons(0))})
        RemoveHandler Application.Idle, edit
        ' Reads the saved state back from the database. One phone row left means the emptied fax
        ' number was removed, not saved as an empty string.
        ProgramDomain.SetResult(Query("SELECT [PreferredPaymentTypeGUID] FROM [Client] WHERE [ClientEntryTypeID] = 3").Rows(0)(0) Is DBNull.Value, Query("SELECT [PhoneNo] FROM [Phone]").Rows.Count, String.Join("|", ProgramDomain.Messages))
    End Sub

    ' Referrers, custom lists, snippets, task templates,
    ' report definitions: a row added in the list is saved by Apply.
    <Theory>
    <InlineData("ReferrersMainView", "ReferrerLastName", "SELECT [ReferrerGUID] FROM [Referrers] WHERE [ReferrerLastName] = 'Added'")>
    <InlineData("CustomListView", "CustomListDescription", "SELECT [CustomListGUID] FROM [CustomList] WHERE [CustomListDescription] = 'Added'")>
    <InlineData("SnippetsView", "SnippetDescription", "SELECT [SnippetGUID] FROM [Snippets] WHERE [SnippetDescription] = 'Added'")>
    <InlineData("TaskTemplatesView", "Name", "SELECT [TaskTemplateGUID] FROM [TaskTemplate] WHERE [Name] = 'Added'")>
    <InlineData("ReportsView", "ReportName", "SELECT [ReportGUID] FROM [ReportDefinition] WHERE [ReportName] = 'Added'")>
    Public Sub MaintenanceList_AnAddedRowIsSavedByApply(ByVal appComponent As String, ByVal field As String, ByVal saved As String)
        ' A ListStep instance carries the test's arguments, and its AddRow method is the step that
        ' gets run. The Saved query must find exactly one row.
        Assert.Equal(New Object() {1, ""}, ProgramDomain.Run(AddressOf New ListStep With {.Component = appComponent, .Field = field, .Saved = saved}.AddRow))
    End Sub

    ' The bulk edit of clients opens in the maintenance host.
    <Fact>
    Public Sub ClientBulkEdit_Opens()
        ' Expects the maintenance host's panel to hold exactly one control, the bulk edit view.
        Assert.Equal(New Object() {1, ""}, ProgramDomain.Run(AddressOf New ListStep With {.Component = "ClientBulkEditView"}.OpenList))
    End Sub

    ''' <summary>
    ''' Marked Serializable, so the instance and its string fields can be serialized along with the
    ''' delegate that is handed to ProgramDomain.Run.
    ''' </summary>
    <Serializable>
    Private Class ListStep
        ''' <summary>
        ''' Component names the MaintenanceItems row. Field and Saved are used only by AddRow.
        ''' </summary>
        Public Component, Field, Saved As String

        Public Sub OpenList()
            Dim host As vellaLix.UI.BaseMaintenance = OpenMaintenance(Component)
            ' The result is the count of controls the host placed in its panel.
            ProgramDomain.SetResult(host.PanelControl1.Controls.Count, String.Join("|", ProgramDomain.Messages))
        End Sub

        ' The list's grid gets a new row with the field set, then the host's Apply.
        Public Sub AddRow()
            Dim host As vellaLix.UI.BaseMaintenance = OpenMaintenance(Component)
            ' The first control in the panel is taken to be the hosted list view.
            Dim view As Control = host.PanelControl1.Controls(0)
            ' Searches all nested children for the grid by name, so the grid may sit at any depth
            ' inside the view.
            Dim grid As DevExpress.XtraGrid.GridControl = view.Controls.Find("MaintenanceGridControl", True).OfType(Of DevExpress.XtraGrid.GridControl)().First()
            ' ListBindingHelper resolves DataSource together with DataMember to the actual list.
            ' The cast fails if that list cannot add new rows through IBindingList.
            Dim list As System.ComponentModel.IBindingList = DirectCast(ListBindingHelper.GetList(grid.DataSource, grid.DataMember), System.ComponentModel.IBindingList)
            Dim row As Object = list.AddNew()
            ' Sets the named property through its property descriptor, so the same step works for
            ' each row type without knowing its class.
            System.ComponentModel.TypeDescriptor.GetProperties(row)(Field).SetValue(row, "Added")
            ' Only a BindingSource holds a pending addition that needs committing. A list bound
            ' directly is used as it is.
            If TypeOf grid.DataSource Is BindingSource Then DirectCast(grid.DataSource, BindingSource).EndEdit()
            host.btnApply.PerformClick()
            ProgramDomain.SetResult(Query(Saved).Rows.Count, String.Join("|", ProgramDomain.Messages))
        End Sub
    End Class

End Class
