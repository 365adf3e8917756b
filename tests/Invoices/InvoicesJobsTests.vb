' Runs the program's invoicing, payment, search, report and delete jobs through their real forms
' and buttons, then reads the outcome from form state or straight from the SQL Server Compact
' database. Each test gives ProgramDomain.Run one or two seeding subs and a job sub. The job
' reports what it saw through ProgramDomain.SetResult, and the array Run returns is compared in
' order with the expected values. Seeding builds in layers: AddClient writes the client, their
' invoice and a saleable item, and each AddClientWith sub calls AddClient, or another of them, and
' adds rows on top. Dialogs that a click opens are answered by handlers hooked to Application.Idle
' only around that click, and message boxes are answered through ProgramDomain.Answer.
Imports System.Windows.Forms
Imports Xunit

' The invoicing jobs, each started as a user starts it from the main window behind the login,
' on a fresh solo database made from the shipped schema with one client who has an invoice of 100.
Public Class InvoicesJobsTests

    ''' <summary>
    ''' Fixed keys, so the seeding subs, the SQL read-backs and the expected values all point at the
    ''' same client row.
    ''' </summary>
    Private Shared ReadOnly Client As New Guid("55555555-5555-5555-5555-555555555555")
    ''' <summary>
    ''' The seeded invoice's GLGUID, used to tell it apart from invoices that the jobs create.
    ''' </summary>
    Private Shared ReadOnly Invoice As New Guid("66666666-6666-6666-6666-666666666666")

    ' The Invoices button opens invoicing; choosing the client lists their transactions.
    <Fact>
    Public Sub Invoices_ListsTheClientsTransactions()
        ' Element types must match as well as values: 1 is Integer because Rows.Count is, and 100D
        ' is Decimal because of the CDec.
        Assert.Equal(New Object() {"Invoices - Ann Smith", 1, 100D}, ProgramDomain.Run(AddressOf AddClient, AddressOf OpenInvoicing))
    End Sub

    Private Shared Sub OpenInvoicing()
        Dim invoicing As vellaLix.UI.InvoiceMasterForm = OpenClient()
        Dim transactions As DataTable = invoicing.InvMasterView.TransactionList
        ' Rows(0) is the seeded invoice, the only transaction; if the list were empty this would
        ' throw before any result was set.
        ProgramDomain.SetResult(invoicing.Text, transactions.Rows.Count, CDec(transactions.Rows(0)("GLAmount")))
    End Sub

    ' The client picked by name in the ribbon's Bill to is the one invoiced.
    <Fact>
    Public Sub Invoices_TheClientPickedInBillToIsInvoiced()
        ' The client item's EditValue holds the Guid itself, so the expected value is Client and
        ' not its string.
        Assert.Equal(New Object() {"Invoices - Ann Smith", Client}, ProgramDomain.Run(AddressOf AddClient, AddressOf PickClient))
    End Sub

    ''' <summary>
    ''' Goes through the Bill to lookup instead of setting baritmClient1 directly as OpenClient
    ''' does, so this checks that the lookup writes the client into baritmClient1.
    ''' </summary>
    Private Shared Sub PickClient()
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        main.barbtnitmInvoices.PerformClick()
        Dim invoicing As vellaLix.UI.InvoiceMasterForm = ProgramDomain.OpenForm(Of vellaLix.UI.InvoiceMasterForm)()
        ' Single throws if the ribbon holds no GridLookUpEdit or more than one, so a change to the
        ' ribbon fails here instead of picking the wrong editor.
        Dim billTo As DevExpress.XtraEditors.GridLookUpEdit = Descendants(invoicing.RibbonControl1).OfType(Of DevExpress.XtraEditors.GridLookUpEdit)().Single()
        billTo.SelectedIndex = billTo.FindStringExact("Ann Smith")
        ' Lets pending window messages run, so handlers reacting to the selection have finished
        ' before the caption and client are read.
        Application.DoEvents()
        ProgramDomain.SetResult(invoicing.Text, invoicing.baritmClient1.EditValue)
    End Sub

    ''' <summary>
    ''' Depth-first flattening, each parent before its children: a child A holding B yields A, then
    ''' B. It searches every level, not just RibbonControl1's direct children.
    ''' </summary>
    Private Shared Function Descendants(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(Descendants(c)))
    End Function

    ' New Invoice makes and saves a second invoice for the client (its item dialog left), and Save closes the edit.
    <Fact>
    Public Sub NewInvoice_SavesANewInvoiceForTheClient()
        ' 2L is the count of type-2 rows for the client: the seeded invoice plus the new one.
        ' False means Save is disabled after saving. It is Long because of the CLng.
        Assert.Equal(New Object() {2L, False}, ProgramDomain.Run(AddressOf AddClient, AddressOf CreateInvoice))
    End Sub

    Private Shared Sub CreateInvoice()
        Dim invoicing As vellaLix.UI.InvoiceMasterForm = OpenClient()
        ' Idle fires once the message queue empties, and that also happens inside the item
        ' dialog's modal loop, so the handler can cancel the dialog. Without it PerformClick would
        ' block. ToList copies OpenForms first, because closing a form changes that collection
        ' during the loop.
        Dim addItem As EventHandler = Sub()
                                          For Each dialog As vellaLix.UI.AddInvoiceItem In Application.OpenForms.OfType(Of vellaLix.UI.AddInvoiceItem)().ToList()
                                              dialog.btnCancel.PerformClick()
                                          Next
                                      End Sub
        ' Hooked only around the click, so later dialogs are not cancelled too.
        AddHandler Application.Idle, addItem
        invoicing.barbtnitmNewInvoice.PerformClick()
        RemoveHandler Application.Idle, addItem
        ' The item dialog was cancelled, so this saves an invoice with no item lines.
        invoicing.InvMasterView.ctlInvoice.btnSave.PerformClick()
        ' A separate connection built from the same config string, so the check sees only what the
        ' program committed.
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            ' The seeded invoice is written with type 2 and the payment checks read type 1, so
            ' type 2 counts this client's invoices.
            ProgramDomain.SetResult(CLng(SoloDatabase.Query(con, "SELECT COUNT(*) FROM [GeneralLedger] WHERE [GLTransactionTypeID] = 2 AND [ClientGUID] = '" & Client.ToString() & "'").Rows(0)(0)), invoicing.InvMasterView.ctlInvoice.btnSave.Enabled)
        End Using
    End Sub

    ' New Payment records what the client paid once it is saved.
    <Fact>
    Public Sub NewPayment_RecordsThePayment()
        ' One payment row, with the 100 typed in, read back as Long and Decimal.
        Assert.Equal(New Object() {1L, 100D}, ProgramDomain.Run(AddressOf AddClient, AddressOf RecordPayment))
    End Sub

    Private Shared Sub RecordPayment()
        Dim invoicing As vellaLix.UI.InvoiceMasterForm = OpenClient()
        invoicing.barbtnitmNewPayment.PerformClick()
        Dim payment As vellaLix.UI.PaymentRecordView1 = invoicing.InvMasterView.ctlPayment
        payment.PaymentAmountTextEdit.EditValue = 100D
        ' Without this the bound record keeps its old amount, and Save would store that instead of
        ' 100.
        payment.PaymentAmountTextEdit.DataBindings("EditValue").WriteValue() ' the user leaves the field
        payment.btnSave.PerformClick()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            ' The seed writes no type-1 row, so any row here comes from this save; Rows(0) throws
            ' if nothing was saved.
            Dim payments As DataTable = SoloDatabase.Query(con, "SELECT [GLAmount] FROM [GeneralLedger] WHERE [GLTransactionTypeID] = 1")
            ProgramDomain.SetResult(CLng(payments.Rows.Count), CDec(payments.Rows(0)(0)))
        End Using
    End Sub

    ' Paying part of an invoice that holds GST stores the payment's share of that GST (half paid, half the GST).
    <Fact>
    Public Sub NewPayment_PaysItsShareOfTheInvoicesGST()
        ' Worked example: the invoice is 100 and holds 10 GST. Paying 50 is half of it, so the
        ' payment's GST share is 10 × 50 / 100 = 5.
        Assert.Equal(New Object() {50D, 5D}, ProgramDomain.Run(AddressOf AddClientWithGSTItem, AddressOf PayHalfTheInvoice))
    End Sub

    ''' <summary>
    ''' Adds one item line to the seeded invoice: price 90, no discount, GST 10, quantity 1. The
    ''' invoice's GLAmount stays at AddClient's 100.
    ''' </summary>
    Private Shared Sub AddClientWithGSTItem()
        AddClient()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            ' The ? placeholders bind in order: a new item key, then the seeded invoice's key as
            ' the line's GLGUID.
            SoloDatabase.Execute(con, "INSERT INTO [InvoicesItems] ([InvoiceItemGUID], [GLGUID], [InvoiceItemSellPrice], [ItemDiscount], [ItemGSTAmount], [ItemQuantity]) VALUES (?, ?, 90, 0, 10, 1)", Guid.NewGuid().ToString(), Invoice.ToString())
            ' AddClient leaves the practitioner and location unset on the invoice, so they are
            ' filled here.
            SoloDatabase.Execute(con, "UPDATE [GeneralLedger] SET [GLPractitionerID] = 1, [GLLocationID] = 0 WHERE [GLGUID] = ?", Invoice.ToString())
        End Using
    End Sub

    Private Shared Sub PayHalfTheInvoice()
        Dim invoicing As vellaLix.UI.InvoiceMasterForm = OpenClient()
        invoicing.barbtnitmNewPayment.PerformClick()
        Dim payment As vellaLix.UI.PaymentRecordView1 = invoicing.InvMasterView.ctlPayment
        payment.PaymentAmountTextEdit.EditValue = 50D
        payment.PaymentAmountTextEdit.DataBindings("EditValue").WriteValue()
        ' the user double-clicks the outstanding invoice to pay it from this payment
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(payment.grdOutstandingInvoices, {EventArgs.Empty})
        payment.btnSave.PerformClick()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            ' GLPaymentForGLGUID ties the payment line to the invoice it pays; the first such row
            ' is read.
            Dim paid As DataTable = SoloDatabase.Query(con, "SELECT [AmountPaid], [GeneralLedgerPaymentGST] FROM [GeneralLedgerPayment] WHERE [GLPaymentForGLGUID] = '" & Invoice.ToString() & "'")
            ProgramDomain.SetResult(CDec(paid.Rows(0)(0)), CDec(paid.Rows(0)(1)))
        End Using
    End Sub

    ''' <summary>
    ''' Fixed, so the seed, the expected value and the read-back all agree.
    ''' </summary>
    Private Shared ReadOnly PreferredType As New Guid("77777777-7777-7777-7777-777777777777")

    ' A new payment takes the client's preferred payment type.
    <Fact>
    Public Sub NewPayment_TakesTheClientsPreferredPaymentType()
        ' Compared as a string, because the read-back goes through ToString.
        Assert.Equal(New Object() {PreferredType.ToString()}, ProgramDomain.Run(AddressOf AddClientWithPreferredType, AddressOf NewPaymentType))
    End Sub

    Private Shared Sub AddClientWithPreferredType()
        AddClient()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            SoloDatabase.Execute(con, "INSERT INTO [PaymentTypes] ([PaymentTypeGUID], [PaymentType]) VALUES (?, 'Card')", PreferredType.ToString())
            ' Points the seeded client at the new Card type, so only this preference can supply
            ' the key checked later.
            SoloDatabase.Execute(con, "UPDATE [Client] SET [PreferredPaymentTypeGUID] = ? WHERE [ClientGUID] = ?", PreferredType.ToString(), Client.ToString())
        End Using
    End Sub

    Private Shared Sub NewPaymentType()
        Dim invoicing As vellaLix.UI.InvoiceMasterForm = OpenClient()
        invoicing.barbtnitmNewPayment.PerformClick() ' the new payment is saved at once
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            ' There is no Save click, so the query finds a row only because New Payment writes
            ' one.
            Dim types As DataTable = SoloDatabase.Query(con, "SELECT [GLPaymentTypeGUID] FROM [GeneralLedger] WHERE [GLTransactionTypeID] = 1")
            ProgramDomain.SetResult(types.Rows(0)(0).ToString())
        End Using
    End Sub

    ' Preview shows the invoice through the template the program falls back to: its item with its GST, and its total.
    <Fact>
    Public Sub Preview_ShowsTheInvoicesItemsGSTAndTotal()
        ' Both flags are plain Contains checks on the preview text.
        Assert.Equal(New Object() {True, True}, ProgramDomain.Run(AddressOf AddClientWithGSTItem, AddressOf PreviewInvoice))
    End Sub

    Private Shared Sub PreviewInvoice()
        ' Options > Invoices: the template folder is the one the program ships.
        vellaLix.UI.My.MyApplication.LANNEVEL.InvoiceTemplateLocation = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "UserFiles", "InvoiceTemplates")
        Dim invoicing As vellaLix.UI.InvoiceMasterForm = OpenClient()
        ' Captured by the Idle lambda. If no preview appears it stays empty, and both Contains
        ' checks give False.
        Dim shown As String = ""
        ' Answers two dialogs in turn. Search is given GLID 1 and jumps to the seeded invoice. The
        ' preview is found as a modal form with a TextBox child; its text is kept and the form is
        ' closed.
        Dim dialogs As EventHandler = Sub()
                                          For Each search As vellaLix.UI.InvoiceSearch In Application.OpenForms.OfType(Of vellaLix.UI.InvoiceSearch)().ToList()
                                              search.txtGLID.EditValue = "1"
                                              search.GoToGLRecord()
                                          Next
                                          For Each preview As Form In Application.OpenForms.OfType(Of Form)().Where(Function(f) f.Modal AndAlso f.Controls.OfType(Of TextBox)().Any()).ToList()
                                              shown = preview.Controls.OfType(Of TextBox)().First().Text
                                              preview.Close()
                                          Next
                                      End Sub
        AddHandler Application.Idle, dialogs
        ' Search must run first, so the editor holds the seeded invoice when Print Preview is
        ' clicked.
        invoicing.barbtnitmSearch.PerformClick()
        invoicing.InvMasterView.ctlInvoice.btnPrintPreview.PerformClick()
        RemoveHandler Application.Idle, dialogs
        ' Matches exact spacing: two spaces between values, an item row carrying $10.00 of GST,
        ' and a total line of $100.00.
        ProgramDomain.SetResult(shown.Contains("1  $100.00  $10.00  $100.00"), shown.Contains("Total Amount Due  $100.00"))
    End Sub

    ' E-mail Invoice sends the invoice to the client's e-mail address, with the invoice attached as a PDF.
    <Fact>
    Public Sub EmailInvoice_SendsTheInvoiceAsAPdfToTheClient()
        Assert.Equal(New Object() {True, True}, ProgramDomain.Run(AddressOf AddClientWithGSTItem, AddressOf EmailInvoice))
    End Sub

    Private Shared Sub EmailInvoice()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            ' A primary address for the client, so the e-mail job has a recipient.
            SoloDatabase.Execute(con, "INSERT INTO [Email] ([EmailGUID], [ClientGUID], [PrimaryEmail], [EmailAddress]) VALUES (?, ?, 1, 'ann@example.test')", Guid.NewGuid().ToString(), Client.ToString())
        End Using
        ' A mail server on this machine that keeps the one message it is sent.
        Dim listener As New System.Net.Sockets.TcpListener(System.Net.IPAddress.Loopback, 0)
        listener.Start()
        Dim message As New System.Text.StringBuilder()
        ' A background thread, so an Accept that never gets a connection cannot keep the test
        ' process alive.
        Dim server As New System.Threading.Thread(
            Sub()
                ' Serves one connection only. AutoFlush sends each reply at once, and CR LF ends
                ' each line as SMTP requires.
                Using connection As System.Net.Sockets.TcpClient = listener.AcceptTcpClient(), reader As New IO.StreamReader(connection.GetStream()), writer As New IO.StreamWriter(connection.GetStream()) With {.AutoFlush = True, .NewLine = vbCrLf}
                    writer.WriteLine("220 ready")
                    Dim line As String = reader.ReadLine()
                    ' Answers 250 to every command until QUIT or the end of the stream, so
                    ' greeting and envelope commands all succeed.
                    While line IsNot Nothing AndAlso Not line.StartsWith("QUIT")
                        ' After 354, body lines are kept until the lone "." line; the 250 that
                        ' follows acknowledges the message.
                        If line.StartsWith("DATA") Then
                            writer.WriteLine("354 go on")
                            line = reader.ReadLine()
                            While line IsNot Nothing AndAlso line <> "."
                                message.AppendLine(line)
                                line = reader.ReadLine()
                            End While
                        End If
                        ' Only DATA content is stored, so the recipient check later must find the
                        ' address in the message headers, not in the RCPT command.
                        writer.WriteLine("250 ok")
                        line = reader.ReadLine()
                    End While
                    writer.WriteLine("221 bye")
                End Using
            End Sub) With {.IsBackground = True}
        server.Start()
        ' Options > Invoices, > Reminders and > Practice Information: the shipped template folder, this machine's mail server, the practice's name.
        With vellaLix.UI.My.MyApplication.LANNEVEL
            .InvoiceTemplateLocation = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "UserFiles", "InvoiceTemplates")
            .SMTPServer = "127.0.0.1"
            ' Points the program at this listener's chosen port.
            .SMTPPort = CType(listener.LocalEndpoint, System.Net.IPEndPoint).Port
            .SMTPTimeout = 10
            .UserEmailAddress = "practice@example.test"
            .PracticeName = "Test Practice"
        End With
        Dim invoicing As vellaLix.UI.InvoiceMasterForm = OpenClient()
        ' Search opens the seeded invoice by GLID 1, then the e-mail details dialog is confirmed
        ' with OK.
        Dim dialogs As EventHandler = Sub()
                                          For Each search As vellaLix.UI.InvoiceSearch In Application.OpenForms.OfType(Of vellaLix.UI.InvoiceSearch)().ToList()
                                              search.txtGLID.EditValue = "1"
                                              search.GoToGLRecord()
                                          Next
                                          For Each details As vellaLix.UI.EmailDetails In Application.OpenForms.OfType(Of vellaLix.UI.EmailDetails)().ToList()
                                              details.btnOK.PerformClick()
                                          Next
                                      End Sub
        AddHandler Application.Idle, dialogs
        invoicing.barbtnitmSearch.PerformClick()
        invoicing.InvMasterView.ctlInvoice.btnEmail.PerformClick()
        RemoveHandler Application.Idle, dialogs
        ' Waits up to 10000 ms. The result is ignored, so a timeout falls through to the checks
        ' with whatever was collected.
        server.Join(10000)
        ' Frees the port; the server thread has ended or is left in the background.
        listener.Stop()
        Dim sent As String = message.ToString()
        ' The PDF check needs both the MIME type and the attachment's file name in the message
        ' text.
        ProgramDomain.SetResult(sent.Contains("ann@example.test"), sent.Contains("application/pdf") AndAlso sent.Contains("Client_Invoice.pdf"))
    End Sub

    ' The Transaction Summary lists the invoice dated today with its total and GST.
    <Fact>
    Public Sub TransactionSummary_ListsTodaysInvoiceWithItsGST()
        ' One invoice, as an Integer count, with total 100 and the 10 GST from the seeded item
        ' line.
        Assert.Equal(New Object() {1, 100D, 10D}, ProgramDomain.Run(AddressOf AddClientWithGSTItem, AddressOf SummariseTransactions))
    End Sub

    Private Shared Sub SummariseTransactions()
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        main.barbtnitmTransactionSummary.PerformClick()
        Dim report As vellaLix.UI.TransactionReport = ProgramDomain.OpenForm(Of vellaLix.UI.TransactionReport)()
        report.btnLoad.PerformClick()
        ' Tables(0) holds the invoice rows the report lists after Load.
        Dim invoices As DataTable = report.TransactionList.Tables(0)
        ProgramDomain.SetResult(invoices.Rows.Count, CDec(invoices.Rows(0)("InvoiceTotal")), CDec(invoices.Rows(0)("InvoiceGSTTotal")))
    End Sub

    ' Load with the From date cleared asks for it instead of listing from the year one.
    <Fact>
    Public Sub TransactionSummary_AnEmptyFromDateIsAskedFor()
        ' The exact message text, and True because TransactionList is still Nothing after the
        ' refused Load.
        Assert.Equal(New Object() {"Invalid Date Selected.: 'From' date is not defined", True}, ProgramDomain.Run(AddressOf AddClient, AddressOf LoadWithoutFromDate))
    End Sub

    Private Shared Sub LoadWithoutFromDate()
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        main.barbtnitmTransactionSummary.PerformClick()
        Dim report As vellaLix.UI.TransactionReport = ProgramDomain.OpenForm(Of vellaLix.UI.TransactionReport)()
        ' Clears the From date as a user emptying the field would.
        report.dteFrom.EditValue = Nothing
        report.btnLoad.PerformClick()
        ' All messages are joined with "|", so any extra message makes the string differ from the
        ' expected one.
        ProgramDomain.SetResult(String.Join("|", ProgramDomain.Messages), report.TransactionList Is Nothing)
    End Sub

    ' Grouped by week, an invoice of Sunday 5 January 2025 falls in the week of Monday 30 December.
    <Fact>
    Public Sub TransactionSummary_ASundayIsInTheWeekOfItsMonday()
        ' No seeding is needed: only the grid's grouping handler is exercised.
        Assert.Equal(New Object() {0}, ProgramDomain.Run(AddressOf GroupSundayWithItsMonday))
    End Sub

    Private Shared Sub GroupSundayWithItsMonday()
        Using report As New vellaLix.UI.TransactionReport()
            ' The arguments are built by hand from the report's InvoiceDate column, with the
            ' Sunday as the first value and the Monday before it as the second.
            Dim dates As New DevExpress.XtraGrid.Views.Base.CustomColumnSortEventArgs(report.gvInvoices.Columns("InvoiceDate"), #1/5/2025#, #12/30/2024#)
            ' The grid asks the view's CustomColumnGroup handlers whether two rows' dates fall in one group.
            Dim group As DevExpress.XtraGrid.Views.Base.CustomColumnSortEventHandler = GetType(DevExpress.XtraGrid.Views.Base.ColumnView).GetField("CustomColumnGroupEvent", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(report.gvInvoices)
            ' Calling the delegate runs each handler attached to the event. If none is attached,
            ' the field is Nothing and this throws.
            group(report.gvInvoices, dates)
            ' A Result of 0 is the equal outcome of the comparison, so the two dates share one
            ' group.
            ProgramDomain.SetResult(dates.Result)
        End Using
    End Sub

    ' Transaction Search finds the invoice by its number, and Go to opens it in invoicing.
    <Fact>
    Public Sub TransactionSearch_FindsAndOpensTheInvoice()
        ' One matching row for GLID 1, the invoice editor shown, and its GLGUID as a string equal
        ' to the seeded invoice's.
        Assert.Equal(New Object() {1, True, Invoice.ToString()}, ProgramDomain.Run(AddressOf AddClient, AddressOf SearchTransactions))
    End Sub

    Private Shared Sub SearchTransactions()
        Dim invoicing As vellaLix.UI.InvoiceMasterForm = OpenClient()
        Dim found As Integer
        Dim search As EventHandler = Sub()
                                         For Each dialog As vellaLix.UI.InvoiceSearch In Application.OpenForms.OfType(Of vellaLix.UI.InvoiceSearch)().ToList()
                                             dialog.txtGLID.EditValue = "1"
                                             ' The count is taken after typing 1 and before
                                             ' GoToGLRecord. If the dialog never appears, found
                                             ' stays 0.
                                             found = CType(dialog.grdTransactions.DataSource, DataTable).Rows.Count
                                             dialog.GoToGLRecord()
                                         Next
                                     End Sub
        AddHandler Application.Idle, search
        invoicing.barbtnitmSearch.PerformClick()
        RemoveHandler Application.Idle, search
        ProgramDomain.SetResult(found, invoicing.InvMasterView.ctlInvoice.Visible, invoicing.InvMasterView.ctlInvoice.Invoice.GLGUID.ToString())
    End Sub

    ' Delete removes the invoice and its item, and the client's other invoice then opens.
    <Fact>
    Public Sub DeleteInvoice_RemovesItsRowsAndTheOtherInvoiceOpens()
        ' No rows left for the deleted invoice in either table, and the editor then holds the
        ' seeded invoice.
        Assert.Equal(New Object() {0L, 0L, Invoice}, ProgramDomain.Run(AddressOf AddClientWithCodedItem, AddressOf DeleteNewInvoice))
    End Sub

    Private Shared Sub DeleteNewInvoice()
        Dim invoicing As vellaLix.UI.InvoiceMasterForm = OpenClient()
        Dim editor As vellaLix.UI.InvoiceView = NewInvoiceWithItem(invoicing)
        editor.btnSave.PerformClick()
        ' Taken after Save and before Delete, so the counts look for the saved invoice's rows.
        Dim deleted As Guid = editor.Invoice.GLGUID
        ' Yes answers the delete confirmation. It goes back to OK afterwards, so later boxes get
        ' the plain answer.
        ProgramDomain.Answer = DialogResult.Yes
        editor.btnEdit.PerformClick()
        editor.btnDelete.PerformClick()
        ProgramDomain.Answer = DialogResult.OK
        ' A click on the other invoice's row.
        invoicing.InvMasterView.gvTransactions.FocusedRowHandle = invoicing.InvMasterView.TransactionList.Rows.IndexOf(invoicing.InvMasterView.TransactionList.Select("GLGUID = '" & Invoice.ToString() & "'")(0))
        ' Protected OnClick, raised through reflection, stands in for the user's click on the
        ' focused row.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(invoicing.InvMasterView.grdTransactions, {EventArgs.Empty})
        ProgramDomain.SetResult(CountRows("GeneralLedger", deleted), CountRows("InvoicesItems", deleted), editor.Invoice.GLGUID)
    End Sub

    ' Delete refuses an invoice linked to a third party's invoice, and the next invoice number stays as it was.
    <Fact>
    Public Sub DeleteInvoice_ARefusedDeleteKeepsTheNextInvoiceNumber()
        ' The invoice row survives (1L) and the next number stays 3 (3L).
        Assert.Equal(New Object() {1L, 3L}, ProgramDomain.Run(AddressOf AddClientWithLinkedInvoice, AddressOf DeleteLinkedInvoice))
    End Sub

    ' The client's invoice, number 2 and the latest issued (the next is 3), split with a third party's invoice number 1.
    Private Shared Sub AddClientWithLinkedInvoice()
        AddClient()
        Dim fund As Guid = Guid.NewGuid(), linked As Guid = Guid.NewGuid()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            ' ClientEntryTypeID 3 makes the fund a different kind of client from Ann (entry type
            ' 1).
            SoloDatabase.Execute(con, "INSERT INTO [Client] ([ClientGUID], [FirstName], [LastName], [ClientEntryTypeID], [Deceased]) VALUES (?, 'Health', 'Fund', 3, 0)", fund.ToString())
            SoloDatabase.Execute(con, "INSERT INTO [GeneralLedger] ([GLGUID], [ClientGUID], [GLTransactionTypeID], [GLAmount], [GLTransactionDateTime], [InvoiceStatus], [GLID], [GLAutoGeneratePayment]) VALUES (?, ?, 2, 50, ?, 0, 1, 0)", linked.ToString(), fund.ToString(), Date.Today.ToString("yyyy-MM-dd HH:mm:ss"))
            ' Renumbers the client's invoice to 2 and links it to the fund's invoice 1 through
            ' GLLinkToInvoice.
            SoloDatabase.Execute(con, "UPDATE [GeneralLedger] SET [GLID] = 2, [GLLinkToInvoice] = ?, [GLPractitionerID] = 1, [GLLocationID] = 0 WHERE [GLGUID] = ?", linked.ToString(), Invoice.ToString())
            ' The next invoice number is 3 for type 2 at location -1. If the refused delete
            ' consumed or rewound the counter, the read-back would not be 3.
            SoloDatabase.Execute(con, "INSERT INTO [GeneralLedgerNextID] ([PKGLNextID], [GLNextIDTransactionTypeID], [GLNextIDLocationID], [GLNextID]) VALUES (?, 2, -1, 3)", Guid.NewGuid().ToString())
        End Using
    End Sub

    Private Shared Sub DeleteLinkedInvoice()
        Dim invoicing As vellaLix.UI.InvoiceMasterForm = OpenClient()
        ' A click on the invoice's row, then Edit and Delete, answered Yes.
        invoicing.InvMasterView.gvTransactions.FocusedRowHandle = 0
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(invoicing.InvMasterView.grdTransactions, {EventArgs.Empty})
        Dim editor As vellaLix.UI.InvoiceView = invoicing.InvMasterView.ctlInvoice
        ProgramDomain.Answer = DialogResult.Yes
        editor.btnEdit.PerformClick()
        editor.btnDelete.PerformClick()
        ProgramDomain.Answer = DialogResult.OK
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            ProgramDomain.SetResult(CountRows("GeneralLedger", Invoice), CLng(SoloDatabase.Query(con, "SELECT [GLNextID] FROM [GeneralLedgerNextID] WHERE [GLNextIDTransactionTypeID] = 2").Rows(0)(0)))
        End Using
    End Sub

    ' Cancel on a new invoice leaves neither the invoice nor its item.
    <Fact>
    Public Sub CancelNewInvoice_LeavesNoRows()
        Assert.Equal(New Object() {0L, 0L}, ProgramDomain.Run(AddressOf AddClientWithCodedItem, AddressOf CancelNewInvoice))
    End Sub

    Private Shared Sub CancelNewInvoice()
        Dim editor As vellaLix.UI.InvoiceView = NewInvoiceWithItem(OpenClient())
        ' Captured before Cancel, because afterwards the key is needed to look for rows that
        ' should be gone.
        Dim cancelled As Guid = editor.Invoice.GLGUID
        editor.btnCancel.PerformClick()
        ' Both counts must be 0: Cancel removes the invoice header and its item line.
        ProgramDomain.SetResult(CountRows("GeneralLedger", cancelled), CountRows("InvoicesItems", cancelled))
    End Sub

    ' The client's invoice with an item, and an item code for the items a new invoice bills.
    Private Shared Sub AddClientWithCodedItem()
        AddClientWithGSTItem()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            ' No WHERE clause, so every Items row gets the code; the seed has just the one massage
            ' item.
            SoloDatabase.Execute(con, "UPDATE [Items] SET [ItemCode] = 'MAS'")
        End Using
    End Sub

    ' New Invoice, its item dialog answered with the first item.
    Private Shared Function NewInvoiceWithItem(ByVal invoicing As vellaLix.UI.InvoiceMasterForm) As vellaLix.UI.InvoiceView
        ' Focuses the first item in the dialog's list and adds it, so the new invoice gets one
        ' item line.
        Dim addItem As EventHandler = Sub()
                                          For Each dialog As vellaLix.UI.AddInvoiceItem In Application.OpenForms.OfType(Of vellaLix.UI.AddInvoiceItem)().ToList()
                                              dialog.gvAccountItems.FocusedRowHandle = 0
                                              dialog.btnAdd.PerformClick()
                                          Next
                                      End Sub
        AddHandler Application.Idle, addItem
        invoicing.barbtnitmNewInvoice.PerformClick()
        RemoveHandler Application.Idle, addItem
        ' The editor control now shows the new invoice.
        Return invoicing.InvMasterView.ctlInvoice
    End Function

    ''' <summary>
    ''' Counts rows whose GLGUID matches, in any table that has that column, on its own connection,
    ''' and returns the count as a Long.
    ''' </summary>
    Private Shared Function CountRows(ByVal table As String, ByVal transaction As Guid) As Long
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            Return CLng(SoloDatabase.Query(con, "SELECT COUNT(*) FROM [" & table & "] WHERE [GLGUID] = '" & transaction.ToString() & "'").Rows(0)(0))
        End Using
    End Function

    Private Shared Sub AddClient()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            ' Entry type 1, not deceased, so Ann can be chosen as the client.
            SoloDatabase.Execute(con, "INSERT INTO [Client] ([ClientGUID], [FirstName], [LastName], [ClientEntryTypeID], [Deceased]) VALUES (?, 'Ann', 'Smith', 1, 0)", Client.ToString())
            ' Invoice GLID 1 of 100, type 2, dated today at midnight in the text format the column
            ' takes.
            SoloDatabase.Execute(con, "INSERT INTO [GeneralLedger] ([GLGUID], [ClientGUID], [GLTransactionTypeID], [GLAmount], [GLTransactionDateTime], [InvoiceStatus], [GLID], [GLAutoGeneratePayment]) VALUES (?, ?, 2, 100, ?, 0, 1, 0)", Invoice.ToString(), Client.ToString(), Date.Today.ToString("yyyy-MM-dd HH:mm:ss"))
            ' A saleable, non-consultation item with no GST, selling at 80; the new-invoice and
            ' delete tests bill it.
            SoloDatabase.Execute(con, "INSERT INTO [Items] ([ItemGUID], [IsSaleable], [IsConsultationType], [GSTApplicable], [ItemDescription], [ItemSellPrice]) VALUES (?, 1, 0, 0, 'Massage', 80)", Guid.NewGuid().ToString())
        End Using
    End Sub

    ' The invoicing window, opened from the main window's Invoices button, with the client chosen.
    Private Shared Function OpenClient() As vellaLix.UI.InvoiceMasterForm
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        main.barbtnitmInvoices.PerformClick()
        Dim invoicing As vellaLix.UI.InvoiceMasterForm = ProgramDomain.OpenForm(Of vellaLix.UI.InvoiceMasterForm)()
        ' Sets the client item's EditValue directly to the Guid, skipping the Bill to lookup.
        invoicing.baritmClient1.EditValue = Client
        ' Lets the change's handlers run, so the client's transactions are loaded before the form
        ' is returned.
        Application.DoEvents()
        Return invoicing
    End Function

End Class
