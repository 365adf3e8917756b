Imports System.Windows.Forms
Imports Xunit

' The invoicing jobs (J65-J74), each started as a user starts it from the main window behind the login,
' on a fresh solo database made from the shipped schema with one client who has an invoice of 100.
Public Class InvoicesJobsTests

    Private Shared ReadOnly Client As New Guid("55555555-5555-5555-5555-555555555555")
    Private Shared ReadOnly Invoice As New Guid("66666666-6666-6666-6666-666666666666")

    ' J65: the Invoices button opens invoicing; choosing the client lists their transactions.
    <Fact>
    Public Sub Invoices_ListsTheClientsTransactions()
        Assert.Equal(New Object() {"Invoices - Ann Smith", 1, 100D}, ProgramDomain.Run(AddressOf AddClient, AddressOf OpenInvoicing))
    End Sub

    Private Shared Sub OpenInvoicing()
        Dim invoicing As vellaLix.UI.InvoiceMasterForm = OpenClient()
        Dim transactions As DataTable = invoicing.InvMasterView.TransactionList
        ProgramDomain.SetResult(invoicing.Text, transactions.Rows.Count, CDec(transactions.Rows(0)("GLAmount")))
    End Sub

    ' J65: the client picked by name in the ribbon's Bill to is the one invoiced.
    <Fact>
    Public Sub Invoices_TheClientPickedInBillToIsInvoiced()
        Assert.Equal(New Object() {"Invoices - Ann Smith", Client}, ProgramDomain.Run(AddressOf AddClient, AddressOf PickClient))
    End Sub

    Private Shared Sub PickClient()
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        main.barbtnitmInvoices.PerformClick()
        Dim invoicing As vellaLix.UI.InvoiceMasterForm = ProgramDomain.OpenForm(Of vellaLix.UI.InvoiceMasterForm)()
        Dim billTo As DevExpress.XtraEditors.GridLookUpEdit = Descendants(invoicing.RibbonControl1).OfType(Of DevExpress.XtraEditors.GridLookUpEdit)().Single()
        billTo.SelectedIndex = billTo.FindStringExact("Ann Smith")
        Application.DoEvents()
        ProgramDomain.SetResult(invoicing.Text, invoicing.baritmClient1.EditValue)
    End Sub

    Private Shared Function Descendants(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(Descendants(c)))
    End Function

    ' J66: New Invoice makes and saves a second invoice for the client (its item dialog left), and Save closes the edit.
    <Fact>
    Public Sub NewInvoice_SavesANewInvoiceForTheClient()
        Assert.Equal(New Object() {2L, False}, ProgramDomain.Run(AddressOf AddClient, AddressOf CreateInvoice))
    End Sub

    Private Shared Sub CreateInvoice()
        Dim invoicing As vellaLix.UI.InvoiceMasterForm = OpenClient()
        Dim addItem As EventHandler = Sub()
                                          For Each dialog As vellaLix.UI.AddInvoiceItem In Application.OpenForms.OfType(Of vellaLix.UI.AddInvoiceItem)().ToList()
                                              dialog.btnCancel.PerformClick()
                                          Next
                                      End Sub
        AddHandler Application.Idle, addItem
        invoicing.barbtnitmNewInvoice.PerformClick()
        RemoveHandler Application.Idle, addItem
        invoicing.InvMasterView.ctlInvoice.btnSave.PerformClick()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            ProgramDomain.SetResult(CLng(SoloDatabase.Query(con, "SELECT COUNT(*) FROM [GeneralLedger] WHERE [GLTransactionTypeID] = 2 AND [ClientGUID] = '" & Client.ToString() & "'").Rows(0)(0)), invoicing.InvMasterView.ctlInvoice.btnSave.Enabled)
        End Using
    End Sub

    ' J69: New Payment records what the client paid once it is saved.
    <Fact>
    Public Sub NewPayment_RecordsThePayment()
        Assert.Equal(New Object() {1L, 100D}, ProgramDomain.Run(AddressOf AddClient, AddressOf RecordPayment))
    End Sub

    Private Shared Sub RecordPayment()
        Dim invoicing As vellaLix.UI.InvoiceMasterForm = OpenClient()
        invoicing.barbtnitmNewPayment.PerformClick()
        Dim payment As vellaLix.UI.PaymentRecordView1 = invoicing.InvMasterView.ctlPayment
        payment.PaymentAmountTextEdit.EditValue = 100D
        payment.PaymentAmountTextEdit.DataBindings("EditValue").WriteValue() ' the user leaves the field
        payment.btnSave.PerformClick()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            Dim payments As DataTable = SoloDatabase.Query(con, "SELECT [GLAmount] FROM [GeneralLedger] WHERE [GLTransactionTypeID] = 1")
            ProgramDomain.SetResult(CLng(payments.Rows.Count), CDec(payments.Rows(0)(0)))
        End Using
    End Sub

    ' J69: paying part of an invoice that holds GST stores the payment's share of that GST (half paid, half the GST).
    <Fact>
    Public Sub NewPayment_PaysItsShareOfTheInvoicesGST()
        Assert.Equal(New Object() {50D, 5D}, ProgramDomain.Run(AddressOf AddClientWithGSTItem, AddressOf PayHalfTheInvoice))
    End Sub

    Private Shared Sub AddClientWithGSTItem()
        AddClient()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            SoloDatabase.Execute(con, "INSERT INTO [InvoicesItems] ([InvoiceItemGUID], [GLGUID], [InvoiceItemSellPrice], [ItemDiscount], [ItemGSTAmount], [ItemQuantity]) VALUES (?, ?, 90, 0, 10, 1)", Guid.NewGuid().ToString(), Invoice.ToString())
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
            Dim paid As DataTable = SoloDatabase.Query(con, "SELECT [AmountPaid], [GeneralLedgerPaymentGST] FROM [GeneralLedgerPayment] WHERE [GLPaymentForGLGUID] = '" & Invoice.ToString() & "'")
            ProgramDomain.SetResult(CDec(paid.Rows(0)(0)), CDec(paid.Rows(0)(1)))
        End Using
    End Sub

    ' J70: Transaction Search finds the invoice by its number, and Go to opens it in invoicing.
    <Fact>
    Public Sub TransactionSearch_FindsAndOpensTheInvoice()
        Assert.Equal(New Object() {1, True, Invoice.ToString()}, ProgramDomain.Run(AddressOf AddClient, AddressOf SearchTransactions))
    End Sub

    Private Shared Sub SearchTransactions()
        Dim invoicing As vellaLix.UI.InvoiceMasterForm = OpenClient()
        Dim found As Integer
        Dim search As EventHandler = Sub()
                                         For Each dialog As vellaLix.UI.InvoiceSearch In Application.OpenForms.OfType(Of vellaLix.UI.InvoiceSearch)().ToList()
                                             dialog.txtGLID.EditValue = "1"
                                             found = CType(dialog.grdTransactions.DataSource, DataTable).Rows.Count
                                             dialog.GoToGLRecord()
                                         Next
                                     End Sub
        AddHandler Application.Idle, search
        invoicing.barbtnitmSearch.PerformClick()
        RemoveHandler Application.Idle, search
        ProgramDomain.SetResult(found, invoicing.InvMasterView.ctlInvoice.Visible, invoicing.InvMasterView.ctlInvoice.Invoice.GLGUID.ToString())
    End Sub

    Private Shared Sub AddClient()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            SoloDatabase.Execute(con, "INSERT INTO [Client] ([ClientGUID], [FirstName], [LastName], [ClientEntryTypeID], [Deceased]) VALUES (?, 'Ann', 'Smith', 1, 0)", Client.ToString())
            SoloDatabase.Execute(con, "INSERT INTO [GeneralLedger] ([GLGUID], [ClientGUID], [GLTransactionTypeID], [GLAmount], [GLTransactionDateTime], [InvoiceStatus], [GLID], [GLAutoGeneratePayment]) VALUES (?, ?, 2, 100, ?, 0, 1, 0)", Invoice.ToString(), Client.ToString(), Date.Today.ToString("yyyy-MM-dd HH:mm:ss"))
            SoloDatabase.Execute(con, "INSERT INTO [Items] ([ItemGUID], [IsSaleable], [IsConsultationType], [GSTApplicable], [ItemDescription], [ItemSellPrice]) VALUES (?, 1, 0, 0, 'Massage', 80)", Guid.NewGuid().ToString())
        End Using
    End Sub

    ' The invoicing window, opened from the main window's Invoices button, with the client chosen.
    Private Shared Function OpenClient() As vellaLix.UI.InvoiceMasterForm
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        main.barbtnitmInvoices.PerformClick()
        Dim invoicing As vellaLix.UI.InvoiceMasterForm = ProgramDomain.OpenForm(Of vellaLix.UI.InvoiceMasterForm)()
        invoicing.baritmClient1.EditValue = Client
        Application.DoEvents()
        Return invoicing
    End Function

End Class
