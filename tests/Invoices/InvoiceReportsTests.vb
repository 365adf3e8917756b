Imports System.IO
Imports System.Windows.Forms
Imports Xunit

' Banking and the invoice reports, each opened as the main window opens it, on a fresh solo
' database made from the shipped schema. The program's settings are given to a domain of their own.
Public Class InvoiceReportsTests

    Private Shared ReadOnly ProgramPath As String = GetType(vellaLix.UI.OutstandingBalance).Assembly.Location
    Private Shared ReadOnly Owing As New Guid("33333333-3333-3333-3333-333333333333")
    Private Shared ReadOnly PaidUp As New Guid("44444444-4444-4444-4444-444444444444")

    ' A client's invoices less their payments is what they owe; a client who paid in full is left
    ' out, and this month's unpaid invoice stands in the Current band.
    <Fact>
    Public Sub OutstandingBalance_ListsWhatEachClientOwes()
        Assert.Equal(New Object() {1, Owing.ToString(), 70D, 100D}, RunInDomain(AddressOf OutstandingBalance))
    End Sub

    ' On the 30/60/90-day report, today's unpaid invoice stands in the 0-30 band.
    <Fact>
    Public Sub OutstandingBalance_306090_CountsTodaysInvoiceInTheFirstBand()
        Assert.Equal(New Object() {1, 100D}, RunInDomain(AddressOf OutstandingBalance306090))
    End Sub

    ' Two unpaid invoices of a client of the same day and amount are both owed, and both stand in the Current band.
    <Fact>
    Public Sub OutstandingBalance_TwoEqualInvoicesOfADayAreBothOwed()
        Assert.Equal(New Object() {200D, 200D}, RunInDomain(AddressOf OutstandingBalanceOfTwoEqualInvoices))
    End Sub

    ' Only the invoice with a balance still owing is listed, with that balance.
    <Fact>
    Public Sub OutstandingInvoices_ListsTheInvoicesStillOwing()
        Assert.Equal(New Object() {1, Owing.ToString(), 100D}, RunInDomain(AddressOf OutstandingInvoices))
    End Sub

    ' A past appointment no invoice item refers to is listed; an invoiced one is not.
    <Fact>
    Public Sub AppointmentsNotInvoiced_ListsThePastAppointmentsNotInvoiced()
        Assert.Equal(New Object() {1, "Ann"}, RunInDomain(AddressOf AppointmentsNotInvoiced))
    End Sub

    ' Only the invoice left open for posting to is listed.
    <Fact>
    Public Sub OpenInvoices_ListsTheOpenInvoices()
        Assert.Equal(New Object() {1, Owing.ToString()}, RunInDomain(AddressOf OpenInvoices))
    End Sub

    ' The appointments of the week to today are listed, with who they were with.
    <Fact>
    Public Sub AppointmentSummary_ListsTheWeeksAppointments()
        Assert.Equal(New Object() {2, "Default User"}, RunInDomain(AddressOf AppointmentSummary))
    End Sub

    ' The expenses dated in the week to today are listed; an older one is not.
    <Fact>
    Public Sub ExpensesMasterReport_ListsTheWeeksExpenses()
        Assert.Equal(New Object() {1, "Stationery"}, RunInDomain(AddressOf Expenses))
    End Sub

    ' The tasks due in the week to today are listed, with their client's name; an SMS reply is not a task of the list.
    <Fact>
    Public Sub TasksMasterReport_ListsTheTasksDue()
        Assert.Equal(New Object() {1, "Call back", "Smith, Ann"}, RunInDomain(AddressOf Tasks))
    End Sub

    ' The items sold in the week to today are listed, with the client they were sold to.
    <Fact>
    Public Sub ItemSalesReport_ListsTheItemsSold()
        Assert.Equal(New Object() {1, "Consultation", PaidUp.ToString()}, RunInDomain(AddressOf ItemSales))
    End Sub

    ' The referrals dated in the week to today are listed.
    <Fact>
    Public Sub ReferralReport_ListsTheWeeksReferrals()
        Assert.Equal(New Object() {1, Owing.ToString()}, RunInDomain(AddressOf Referrals))
    End Sub

    ' A referral with no referrer is listed with no referrer's name, though the one listed before it has one.
    <Fact>
    Public Sub ReferralReport_AReferralWithNoReferrerShowsNoOtherReferrer()
        Assert.Equal(New Object() {"Amy Carter", ""}, RunInDomain(AddressOf ReferralsOneWithNoReferrer))
    End Sub

    ' The invoices of a referred client count as income of the client who referred them.
    <Fact>
    Public Sub ReferralValueReport_CountsTheReferredClientsInvoicesToTheReferrer()
        Assert.Equal(New Object() {1, "Ann Smith", 100D}, RunInDomain(AddressOf ReferrerRevenue))
    End Sub

    ' A payment whose Banked box is clicked is stamped banked today, and saved so.
    <Fact>
    Public Sub Banking_AClickedPaymentIsBankedToday()
        Assert.Equal(New Object() {1, Date.Today}, RunInDomain(AddressOf Banking))
    End Sub

    Private Shared Function RunInDomain(ByVal report As CrossAppDomainDelegate) As Object
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Dim configFile As String = Path.Combine(folder, "vellaLix.exe.config")
        Dim settings As XElement = XElement.Load(ProgramPath & ".config")
        settings.<MPLicense.My.MySettings>.<setting>.<value>.Value = "HKEY_CURRENT_USER\Software\symeLin\vellaLix.Tests.Reports"
        settings.Save(configFile)
        Dim domain As AppDomain = AppDomain.CreateDomain("reports", Nothing, New AppDomainSetup() With {.ApplicationBase = AppDomain.CurrentDomain.BaseDirectory, .ConfigurationFile = configFile})
        Try
            domain.SetData("database", Path.Combine(folder, "vellaLix.sdf"))
            domain.DoCallBack(AddressOf Connect)
            domain.DoCallBack(report)
            Return domain.GetData("result")
        Finally
            domain.DoCallBack(AddressOf ForgetSettings)
            AppDomain.Unload(domain)
            Directory.Delete(folder, True)
        End Try
    End Function

    ' The settings are deleted inside the domain, so that Mono's registry there doesn't write them back to a
    ' deleted folder as the domain is unloaded.
    Private Shared Sub ForgetSettings()
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\symeLin\vellaLix.Tests.Reports", False)
    End Sub

    ' Two clients with an invoice of 100 each today, and an appointment yesterday: one has paid 30
    ' and left the invoice open, the other, whom the first referred, has paid all of it and
    ' invoiced the appointment.
    Private Shared Sub Connect()
        Microsoft.Win32.Registry.SetValue(MPLicense.Config.RegistryBase_User, MPLicense.Config.gk_IsNetworkVersion, "False")
        Microsoft.Win32.Registry.SetValue(MPLicense.Config.RegistryBase_User, "", AppDomain.CurrentDomain.GetData("database"))
        vellaLix.UI.My.MyApplication.ConnectData()
        vellaLix.UI.My.MyApplication.RegisterDataFactories()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            For Each client As Guid In {Owing, PaidUp}
                Dim invoice As Guid = Guid.NewGuid()
                SoloDatabase.Execute(con, "INSERT INTO [Client] ([ClientGUID], [FirstName], [LastName], [ClientEntryTypeID]) VALUES (?, ?, 'Smith', 1)", client.ToString(), If(client = Owing, "Ann", "Bob"))
                SoloDatabase.Execute(con, "INSERT INTO [GeneralLedger] ([GLGUID], [ClientGUID], [GLTransactionTypeID], [GLAmount], [GLTransactionDateTime], [InvoiceStatus]) VALUES (?, ?, 2, 100, ?, ?)", invoice.ToString(), client.ToString(), Date.Today.ToString("yyyy-MM-dd HH:mm:ss"), If(client = Owing, 1, 0))
                Dim payment As Guid = Guid.NewGuid()
                SoloDatabase.Execute(con, "INSERT INTO [GeneralLedger] ([GLGUID], [ClientGUID], [GLTransactionTypeID], [GLAmount], [GLTransactionDateTime]) VALUES (?, ?, 1, ?, ?)", payment.ToString(), client.ToString(), If(client = Owing, 30, 100), Date.Today.ToString("yyyy-MM-dd HH:mm:ss"))
                If client = PaidUp Then
                    SoloDatabase.Execute(con, "INSERT INTO [GeneralLedgerPayment] ([GeneralLedgerPaymentGUID], [GLGUID], [GLPaymentForGLGUID], [AmountPaid]) VALUES (?, ?, ?, 100)", Guid.NewGuid().ToString(), payment.ToString(), invoice.ToString())
                    Dim appointment As Guid = Guid.NewGuid()
                    SoloDatabase.Execute(con, "INSERT INTO [Appointments] ([AppointmentGUID], [ClientGUID], [AppointmentDate], [AppointmentTypeID], [PractitionerID], [LabelID]) VALUES (?, ?, ?, 1, 1, 0)", appointment.ToString(), client.ToString(), Date.Today.AddDays(-1).ToString("yyyy-MM-dd HH:mm:ss"))
                    Dim item As Guid = Guid.NewGuid()
                    SoloDatabase.Execute(con, "INSERT INTO [Items] ([ItemGUID], [IsSaleable]) VALUES (?, 1)", item.ToString())
                    SoloDatabase.Execute(con, "INSERT INTO [InvoicesItems] ([InvoiceItemGUID], [GLGUID], [InvoiceItemAppointmentGUID], [ItemGUID], [InvoiceItemDescription], [InvoiceItemSellPrice], [ItemQuantity]) VALUES (?, ?, ?, ?, 'Consultation', 100, 1)", Guid.NewGuid().ToString(), invoice.ToString(), appointment.ToString(), item.ToString())
                Else
                    SoloDatabase.Execute(con, "INSERT INTO [Appointments] ([AppointmentGUID], [ClientGUID], [AppointmentDate], [AppointmentTypeID], [PractitionerID], [LabelID]) VALUES (?, ?, ?, 1, 1, 0)", Guid.NewGuid().ToString(), client.ToString(), Date.Today.AddDays(-1).ToString("yyyy-MM-dd HH:mm:ss"))
                End If
            Next
            SoloDatabase.Execute(con, "UPDATE [Client] SET [ReferredByClient] = ? WHERE [ClientGUID] = ?", Owing.ToString(), PaidUp.ToString())
            SoloDatabase.Execute(con, "INSERT INTO [Referral] ([ReferralGUID], [ClientGUID], [ReferralDate]) VALUES (?, ?, ?)", Guid.NewGuid().ToString(), Owing.ToString(), Date.Today.ToString("yyyy-MM-dd HH:mm:ss"))
            SoloDatabase.Execute(con, "INSERT INTO [Expenses] ([ExpenseGUID], [ExpenseDate], [TotalAmount], [Description], [IsGSTIncluded]) VALUES (?, ?, 55, 'Stationery', 0)", Guid.NewGuid().ToString(), Date.Today.ToString("yyyy-MM-dd HH:mm:ss"))
            SoloDatabase.Execute(con, "INSERT INTO [Expenses] ([ExpenseGUID], [ExpenseDate], [TotalAmount], [Description], [IsGSTIncluded]) VALUES (?, ?, 80, 'Rent', 0)", Guid.NewGuid().ToString(), Date.Today.AddDays(-60).ToString("yyyy-MM-dd HH:mm:ss"))
            For Each reply As Integer In {0, 1}
                SoloDatabase.Execute(con, "INSERT INTO [Task] ([TaskGUID], [DateDue], [Message], [IsSMSReply], [Completed], [Client]) VALUES (?, ?, ?, ?, 0, ?)", Guid.NewGuid().ToString(), Date.Today.ToString("yyyy-MM-dd HH:mm:ss"), If(reply = 0, "Call back", "SMS reply"), reply, Owing.ToString())
            Next
        End Using
    End Sub

    Private Shared Function Rows(ByVal report As Form) As DataTable
        Dim source As Object = report.Controls.OfType(Of DevExpress.XtraGrid.GridControl)().First().DataSource
        Return If(TypeOf source Is DataView, CType(source, DataView).ToTable(), CType(source, DataTable))
    End Function

    Private Shared Sub OutstandingBalance()
        Using view As New vellaLix.UI.OutstandingBalance
            Dim balances As DataTable = Rows(view)
            AppDomain.CurrentDomain.SetData("result", New Object() {balances.Rows.Count, balances.Rows(0)("ClientGUID").ToString(),
                                                                  CDec(balances.Rows(0)("Outstanding")), CDec(balances.Rows(0)("Current"))})
        End Using
    End Sub

    Private Shared Sub OutstandingBalance306090()
        Using view As New vellaLix.UI.OutstandingBalance
            ' The user picks "30/60/90 days" on the report's bar.
            Dim reportType As DevExpress.XtraEditors.RadioGroup = view.Controls.Cast(Of Control)().SelectMany(Function(c) c.Controls.Cast(Of Control)()).OfType(Of DevExpress.XtraEditors.RadioGroup)().Single()
            reportType.EditValue = 1
            Dim balances As DataTable = Rows(view)
            Dim firstBand As Object = balances.Rows(0)("0_30")
            AppDomain.CurrentDomain.SetData("result", New Object() {balances.Rows.Count, If(IsDBNull(firstBand), -1D, CDec(firstBand))})
        End Using
    End Sub

    Private Shared Sub OutstandingBalanceOfTwoEqualInvoices()
        Dim client As Guid = Guid.NewGuid()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            SoloDatabase.Execute(con, "INSERT INTO [Client] ([ClientGUID], [FirstName], [LastName], [ClientEntryTypeID]) VALUES (?, 'Cy', 'Brown', 1)", client.ToString())
            For Each invoice As Guid In {Guid.NewGuid(), Guid.NewGuid()}
                SoloDatabase.Execute(con, "INSERT INTO [GeneralLedger] ([GLGUID], [ClientGUID], [GLTransactionTypeID], [GLAmount], [GLTransactionDateTime], [InvoiceStatus]) VALUES (?, ?, 2, 100, ?, 1)", invoice.ToString(), client.ToString(), Date.Today.ToString("yyyy-MM-dd HH:mm:ss"))
            Next
        End Using
        Using view As New vellaLix.UI.OutstandingBalance
            Dim balance As DataRow = Rows(view).Rows.Cast(Of DataRow)().Single(Function(r) r("ClientGUID").ToString() = client.ToString())
            AppDomain.CurrentDomain.SetData("result", New Object() {CDec(balance("Outstanding")), CDec(balance("Current"))})
        End Using
    End Sub

    Private Shared Sub OutstandingInvoices()
        Using view As New vellaLix.UI.OutstandingInvoices
            Dim invoices As DataTable = Rows(view)
            AppDomain.CurrentDomain.SetData("result", New Object() {invoices.Rows.Count, invoices.Rows(0)("ClientGUID").ToString(), CDec(invoices.Rows(0)("OutstandingBalance"))})
        End Using
    End Sub

    Private Shared Sub AppointmentsNotInvoiced()
        Using view As New vellaLix.UI.AppointmentsNotInvoiced
            Dim appointments As DataTable = Rows(view)
            AppDomain.CurrentDomain.SetData("result", New Object() {appointments.Rows.Count, appointments.Rows(0)("FirstName").ToString()})
        End Using
    End Sub

    Private Shared Sub OpenInvoices()
        Using view As New vellaLix.UI.OpenInvoices
            Dim invoices As DataTable = Rows(view)
            AppDomain.CurrentDomain.SetData("result", New Object() {invoices.Rows.Count, invoices.Rows(0)("ClientGUID").ToString()})
        End Using
    End Sub

    Private Shared Sub AppointmentSummary()
        Using view As New vellaLix.UI.AppointmentSummaryReport
            Dim appointments As DataTable = Rows(view)
            AppDomain.CurrentDomain.SetData("result", New Object() {appointments.Rows.Count, appointments.Rows(0)("PractitionerFullName").ToString()})
        End Using
    End Sub

    Private Shared Sub Expenses()
        Using view As New vellaLix.UI.ExpensesMasterReport
            Dim list As IList = CType(view.Controls.OfType(Of DevExpress.XtraGrid.GridControl)().First().DataSource, IList)
            AppDomain.CurrentDomain.SetData("result", New Object() {list.Count, CType(list(0), vellaLix.Data.Expenses).Description})
        End Using
    End Sub

    Private Shared Sub Tasks()
        Using view As New vellaLix.UI.TasksMasterReport
            Dim grid As DevExpress.XtraGrid.GridControl = view.Controls.OfType(Of DevExpress.XtraGrid.GridControl)().First()
            Dim list As IList = CType(grid.DataSource, IList)
            view.Show()
            Dim client As DataGridViewColumn = grid.Columns.Cast(Of DataGridViewColumn)().First(Function(c) c.DataPropertyName = "Client")
            AppDomain.CurrentDomain.SetData("result", New Object() {list.Count, CType(list(0), vellaLix.Data.Task).Message, grid.Rows(0).Cells(client.Index).FormattedValue})
        End Using
    End Sub

    Private Shared Sub ItemSales()
        Using view As New vellaLix.UI.ItemSalesReport
            Dim items As DataTable = Rows(view)
            AppDomain.CurrentDomain.SetData("result", New Object() {items.Rows.Count, items.Rows(0)("InvoiceItemDescription").ToString(), items.Rows(0)("ClientGUID").ToString()})
        End Using
    End Sub

    Private Shared Sub Referrals()
        Using view As New vellaLix.UI.ReferralReport
            Dim referrals As DataTable = Rows(view)
            AppDomain.CurrentDomain.SetData("result", New Object() {referrals.Rows.Count, referrals.Rows(0)("ClientGUID").ToString()})
        End Using
    End Sub

    Private Shared Sub ReferralsOneWithNoReferrer()
        Dim referrer As Guid = Guid.NewGuid()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            SoloDatabase.Execute(con, "INSERT INTO [Referrers] ([ReferrerGUID], [ReferrerFirstName], [ReferrerLastName], [ReferrerInactive]) VALUES (?, 'Amy', 'Carter', 0)", referrer.ToString())
            SoloDatabase.Execute(con, "UPDATE [Referral] SET [ReferrerGUID] = ?", referrer.ToString())
            SoloDatabase.Execute(con, "INSERT INTO [Referral] ([ReferralGUID], [ClientGUID], [ReferralDate]) VALUES (?, ?, ?)", Guid.NewGuid().ToString(), PaidUp.ToString(), Date.Today.ToString("yyyy-MM-dd HH:mm:ss"))
        End Using
        Using view As New vellaLix.UI.ReferralReport
            AppDomain.CurrentDomain.SetData("result", Rows(view).Rows.Cast(Of DataRow)().Select(Function(r) CObj(r("ReferrerFullName").ToString())).ToArray())
        End Using
    End Sub

    Private Shared Sub Banking()
        Using view As New vellaLix.UI.PaymentSummary
            view.Show()
            view.btnGo.PerformClick()
            Dim grid As DevExpress.XtraGrid.GridControl = view.grdPayments
            Dim banked As DataGridViewColumn = grid.Columns.Cast(Of DataGridViewColumn)().First(Function(c) c.DataPropertyName = "GLPaymentBanked")
            Dim cell As Drawing.Rectangle = grid.GetCellDisplayRectangle(banked.Index, 0, False)
            ' A click at the middle of the first payment's Banked cell.
            Dim click As New MouseEventArgs(MouseButtons.Left, 1, cell.X + cell.Width \ 2, cell.Y + cell.Height \ 2, 0)
            For Each press As String In {"OnMouseDown", "OnMouseUp", "OnMouseClick"}
                GetType(DataGridView).GetMethod(press, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, New Object() {click})
            Next
            view.btnSave.PerformClick()
            Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
                con.Open()
                Dim stamped As DataTable = SoloDatabase.Query(con, "SELECT [GLPaymentBankedDate] FROM [GeneralLedger] WHERE [GLPaymentBanked] = 1")
                AppDomain.CurrentDomain.SetData("result", New Object() {stamped.Rows.Count, CDate(stamped.Rows(0)(0))})
            End Using
        End Using
    End Sub

    Private Shared Sub ReferrerRevenue()
        Using view As New vellaLix.UI.ReferralValueReport
            Dim referrers As DataTable = Rows(view)
            AppDomain.CurrentDomain.SetData("result", New Object() {referrers.Rows.Count, referrers.Rows(0)("ReferrerName").ToString(), CDec(referrers.Rows(0)("Income"))})
        End Using
    End Sub

End Class
