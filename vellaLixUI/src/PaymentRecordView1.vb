' Edits one payment ledger row and the set of a client's outstanding invoices it pays. LoadPayment
' and AddNewPayment each create a new PaymentRecord1Presenter over this view, and then read back
' Payment, ClientOutstandingInvoices and InvoicesToBePaid, which are filled only through the
' IPaymentRecord1 setters below. The detail controls bind to the payment row through
' PaymentBindingSource. SetReadOnly switches between viewing and editing, and also gates the
' parent InvoiceMasterView's New Invoice and New Payment buttons. Saving works out the account
' credit and each paid invoice's GST share, hands the payment and then its invoice lines to the
' presenter, and reloads the parent's transaction list.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports vellaLix.MPBF

''' <summary>
''' The payment editor of the invoice/payment screen: the payment's details, the client's
''' outstanding invoices (double-click one to pay it from this payment) and the invoices it pays.
''' What the payment does not pay out is kept as the client's account credit.
''' </summary>
Public Class PaymentRecordView1
    Inherits XtraUserControl
    Implements MPPresenter.IPaymentRecord1

    ''' <summary>
    ''' The parent's EditingRecord flag, its New Invoice and New Payment buttons and its transaction
    ''' list are all driven from here.
    ''' </summary>
    Private _parentView As InvoiceMasterView
    ''' <summary>
    ''' A new presenter replaces this one on each LoadPayment or AddNewPayment, and the command
    ''' handlers call whichever is current.
    ''' </summary>
    Private presenter As MPPresenter.PaymentRecord1Presenter
    ''' <summary>
    ''' Only the first GeneralLedger row of this data set is used, as Payment.
    ''' </summary>
    Private _paymentList As GeneralLedgerDataSet
    Private _clientGUID As Guid
    Private _locationID As Integer
    ''' <summary>
    ''' This is set on save to PaymentAmount minus AssignedToInvoices, so a payment of 100 spread
    ''' over invoices paid 60 and 25 leaves 15 of credit. Only the AccountCredit setter also updates
    ''' AccountCreditLabel.
    ''' </summary>
    Private _accountCredit As Decimal
    Private _clientOutstandingInvoices As DataSet
    Private _invoicesToBePaid As DataSet
    Private _locationList As LocationsDataSet
    ''' <summary>
    ''' The PaymentList setter points this at the GeneralLedger table, and the detail controls bind
    ''' to its current row.
    ''' </summary>
    Private PaymentBindingSource As New BindingSource

    Friend PaymentIDTextEdit As New TextEdit With {.Enabled = False}
    Private PaymentDateDateEdit As New DateEdit
    Friend PaymentAmountTextEdit As New TextEdit
    Private ddPaymentType As New LookUpEdit
    Private ddLocation As New LookUpEdit
    Private ddPractitioner As New LookUpEdit
    Private PaymentNotesMemoEdit As New MemoEdit With {.Height = 40}
    Private AccountCreditLabel As New LabelControl With {.AutoSize = True}
    Friend WithEvents grdOutstandingInvoices As New GridControl With {.Dock = DockStyle.Fill}
    Private WithEvents gvOutstandingInvoices As New GridView
    Private WithEvents grdInvoicesToBePaid As New GridControl With {.Dock = DockStyle.Fill}
    Private WithEvents gvInvoicesToBePaid As New GridView
    Friend WithEvents btnSave As New SimpleButton With {.Text = "Save", .Width = 75}
    Private WithEvents btnEdit As New SimpleButton With {.Text = "Edit", .Width = 75}
    Private WithEvents btnCancel As New SimpleButton With {.Text = "Cancel", .Width = 75}
    Private WithEvents btnDelete As New SimpleButton With {.Text = "Delete", .Width = 75}
    Private WithEvents btnRemoveInvoice As New SimpleButton With {.Text = "Remove Invoice", .Width = 110}
    Private WithEvents btnPrintPreview As New SimpleButton With {.Text = "Print Preview", .Width = 95}

    Public Sub New(ByVal ParentView As InvoiceMasterView)
        _parentView = ParentView
        ' The eight label and field pairs go into cells in order, so with 4 columns each row holds
        ' two pairs and the eight pairs take four rows.
        Dim details As New TableLayoutPanel With {.Dock = DockStyle.Top, .ColumnCount = 4, .Height = 150}
        Dim fields() As Control = {PaymentIDTextEdit, PaymentDateDateEdit, PaymentAmountTextEdit, ddPaymentType, ddLocation, ddPractitioner, PaymentNotesMemoEdit, AccountCreditLabel}
        Dim captions() As String = {"Payment ID", "Date", "Amount", "Payment Method", "Location", "Practitioner", "Notes", "Account Credit"}
        For i As Integer = 0 To fields.Length - 1
            fields(i).Dock = DockStyle.Fill
            details.Controls.Add(New LabelControl With {.Text = captions(i), .AutoSize = True})
            details.Controls.Add(fields(i))
        Next
        Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 32}
        buttons.Controls.AddRange(New Control() {btnEdit, btnSave, btnCancel, btnDelete, btnRemoveInvoice, btnPrintPreview})
        ' The outstanding grid stays read-only, so an invoice can only be added by double-clicking
        ' it.
        grdOutstandingInvoices.MainView = gvOutstandingInvoices
        gvOutstandingInvoices.OptionsBehavior.Editable = False
        grdInvoicesToBePaid.MainView = gvInvoicesToBePaid
        Dim grids As New SplitContainer With {.Dock = DockStyle.Fill, .Orientation = Orientation.Horizontal}
        grids.Panel1.Controls.Add(grdOutstandingInvoices)
        ' The grid is added before its Top-docked caption. Because WinForms docks the later-added
        ' control first, the caption sits at the top and the grid fills the space below it.
        grids.Panel1.Controls.Add(New LabelControl With {.Text = "Outstanding Invoices (double-click to pay)", .Dock = DockStyle.Top})
        grids.Panel2.Controls.Add(grdInvoicesToBePaid)
        grids.Panel2.Controls.Add(New LabelControl With {.Text = "Invoices paid by this Payment", .Dock = DockStyle.Top})
        ' The same docking order holds here: details (added last) takes the top, the buttons go
        ' under it and the split grids fill the rest.
        Controls.Add(grids)
        Controls.Add(buttons)
        Controls.Add(details)

        ' These bindings write control values into the payment row only when edits are committed,
        ' which btnSave_Click does with EndEdit.
        PaymentIDTextEdit.DataBindings.Add(New Binding("EditValue", PaymentBindingSource, "GLID", True))
        PaymentDateDateEdit.DataBindings.Add(New Binding("EditValue", PaymentBindingSource, "GLTransactionDateTime", True))
        PaymentAmountTextEdit.DataBindings.Add(New Binding("EditValue", PaymentBindingSource, "GLAmount", True))
        ddPaymentType.DataBindings.Add(New Binding("EditValue", PaymentBindingSource, "GLPaymentTypeGUID", True))
        ddLocation.DataBindings.Add(New Binding("EditValue", PaymentBindingSource, "GLLocationID", True))
        ddPractitioner.DataBindings.Add(New Binding("EditValue", PaymentBindingSource, "GLPractitionerID", True))
        PaymentNotesMemoEdit.DataBindings.Add(New Binding("EditValue", PaymentBindingSource, "GLTransactionNotes", True))
    End Sub

#Region "Loading and creating"

    Public Sub LoadPayment(ByVal PaymentGUID As Guid)
        presenter = New MPPresenter.PaymentRecord1Presenter(Me)
        presenter.GetPayment(PaymentGUID)
        ' If the presenter finds no payment, the method stops with the new presenter in place and
        ' the previous client, location and read-only state unchanged.
        If Payment Is Nothing Then Exit Sub
        _clientGUID = Payment.ClientGUID
        ' A null location leaves _locationID at whatever value it held before.
        If Not Payment.IsGLLocationIDNull Then _locationID = Payment.GLLocationID
        presenter.GetClientOutstandingInvoices(_clientGUID)
        SetReadOnly(True)
    End Sub

    ''' <summary>
    ''' Creates (and saves) a new payment for the client; when an invoice is given, the payment is
    ''' for its total and pays it. Returns the payment's ID, or -1 when no ID could be had.
    ''' </summary>
    Public Function AddNewPayment(ByVal lClientGUID As Guid, ByVal Invoice As InvoiceDetailsDataSet.GeneralLedgerRow) As Integer
        _clientGUID = lClientGUID
        _accountCredit = 0
        ' With no invoice, or an invoice with a null location, the payment takes the user's
        ' current location; otherwise it takes the invoice's location.
        _locationID = If(Invoice Is Nothing OrElse Invoice.IsGLLocationIDNull, My.MyApplication.LANNEVEL.UserCurrentLocation, Invoice.GLLocationID)
        presenter = New MPPresenter.PaymentRecord1Presenter(Me)
        Dim NewPaymentID As Integer = presenter.CreateNewPayment()
        ' On -1 the method returns before any list is loaded or the edit mode changes.
        If NewPaymentID = -1 Then Return -1
        presenter.GetInvoicesToBePaidList()
        presenter.GetClientOutstandingInvoices(_clientGUID)
        If Invoice IsNot Nothing AndAlso Not Invoice.IsInvoiceGrandTotalNull Then
            Payment.GLAmount = Invoice.InvoiceGrandTotal
            If ClientOutstandingInvoices IsNot Nothing Then
                For Each row As DataRow In ClientOutstandingInvoices.Tables(0).Rows
                    ' Guid.Equals(Object) is True only when the cell holds an equal Guid, so a
                    ' DBNull InvoiceGUID never matches. Every matching row is added.
                    If Invoice.GLGUID.Equals(row("InvoiceGUID")) Then presenter.AddInvoice(row)
                Next
            End If
        End If
        SetReadOnly(False)
        Return NewPaymentID
    End Function

    Public Function AddNewInvoicePayment(ByVal Invoice As InvoiceDetailsDataSet.GeneralLedgerRow) As Integer
        Return AddNewPayment(Invoice.ClientGUID, Invoice)
    End Function

    ''' <summary>
    ''' True means viewing: the fields and the Save, Cancel, Delete and Remove Invoice buttons are
    ''' disabled, and Edit and the parent's New buttons are enabled. False reverses all of these.
    ''' </summary>
    Private Sub SetReadOnly(ByVal value As Boolean)
        _parentView.EditingRecord = Not value
        For Each c As Control In New Control() {PaymentDateDateEdit, PaymentAmountTextEdit, ddPaymentType, ddLocation, ddPractitioner, PaymentNotesMemoEdit, btnSave, btnCancel, btnDelete, btnRemoveInvoice}
            c.Enabled = Not value
        Next
        gvInvoicesToBePaid.OptionsBehavior.Editable = Not value
        btnEdit.Enabled = value
        _parentView.btnNewInvoice.Enabled = value
        _parentView.btnNewPayment.Enabled = value
    End Sub

#End Region

#Region "Commands"

    Private Sub btnEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        SetReadOnly(False)
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Committing first puts the typed amount and details into the row, so PaymentAmount below
        ' reads what the user entered.
        PaymentBindingSource.EndEdit()
        ' What the payment does not pay out on invoices stays with the client as credit.
        _accountCredit = PaymentAmount - AssignedToInvoices
        ' Each invoice paid carries its share of the invoice's GST, as an automatic payment's does (InvoicePresenter).
        For Each row As DataRow In InvoicesToBePaid.Tables(0).Rows
            ' Deleted rows are skipped because reading their current values throws. Null or zero
            ' InvoiceAmount is skipped so the division cannot be by zero.
            If row.RowState <> DataRowState.Deleted AndAlso Not IsDBNull(row("InvoiceAmount")) AndAlso CDec(row("InvoiceAmount")) <> 0 Then
                ' For example, an invoice of 110 with 10 GST that is paid 55 gets PaidGSTAmount 10
                ' × 55 / 110 = 5; a null GST amount gives 0.
                row("PaidGSTAmount") = If(IsDBNull(row("InvoiceGSTAmount")), 0D, CDec(row("InvoiceGSTAmount"))) * CDec(row("PaidAmount")) / CDec(row("InvoiceAmount"))
            End If
        Next
        ' The payment is saved before its invoice lines.
        presenter.SavePayment()
        presenter.SavePaymentDetail(InvoicesToBePaid)
        SetReadOnly(True)
        ' SetReadOnly comes first, so the control is already back in view mode when the parent
        ' reloads.
        ReloadTransactions()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        PaymentBindingSource.CancelEdit()
        ' Reloading replaces the presenter and refetches the payment, which discards invoice
        ' additions and removals that were not saved.
        LoadPayment(Payment.GLGUID)
    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' Only Yes goes ahead; any other answer leaves the payment untouched.
        If XtraMessageBox.Show("Deleting a Payment cannot be reversed" & vbNewLine & vbNewLine & "Continue?", "Confirm Deletion", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        presenter.DeletePayment()
        Visible = False
        ' The parent's editing flag is cleared directly, and then its list is reloaded without the
        ' deleted payment.
        _parentView.EditingRecord = False
        _parentView.ReloadTransactionList()
    End Sub

    Private Sub gvOutstandingInvoices_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvOutstandingInvoices.DoubleClick
        ' An enabled Save button marks edit mode, since SetReadOnly sets it. Negative handles are
        ' not data rows.
        If Not btnSave.Enabled OrElse gvOutstandingInvoices.FocusedRowHandle < 0 Then Exit Sub
        Dim row As DataRow = gvOutstandingInvoices.GetDataRow(gvOutstandingInvoices.FocusedRowHandle)
        ' An invoice already in the paid list is ignored, so double-clicking it again does not add
        ' it twice.
        If row Is Nothing OrElse presenter.InvoiceAlreadyAdded(row) Then Exit Sub
        presenter.AddInvoice(row)
    End Sub

    Private Sub btnRemoveInvoice_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemoveInvoice.Click
        If gvInvoicesToBePaid.FocusedRowHandle < 0 Then Exit Sub
        Dim row As DataRow = gvInvoicesToBePaid.GetDataRow(gvInvoicesToBePaid.FocusedRowHandle)
        If row IsNot Nothing Then presenter.RemoveInvoice(row)
    End Sub

    ''' <summary>
    ''' The receipt is the payment template of the options, filled from the saved payment.
    ''' </summary>
    Private Sub btnPrintPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrintPreview.Click
        ' The template path from the options must name an existing file, or no preview is built.
        If Not IO.File.Exists(My.MyApplication.LANNEVEL.PaymentTemplate) Then
            XtraMessageBox.Show("Cannot locate your Payment Template. Please check 'Options > Invoices' before continuing", "No Payment Template Located", MessageBoxButtons.OK)
            Exit Sub
        End If
        ' The receipt uses the payment's GUID and the current LocationID, and a -1 from
        ' FillPayment means it could not be filled.
        Dim Receipt As New PaymentHelper(Payment.GLGUID, LocationID)
        Receipt.LoadPaymentTemplate(My.MyApplication.LANNEVEL.PaymentTemplate)
        If Receipt.FillPayment() = -1 Then
            XtraMessageBox.Show("Error loading Payment.  Please check that all details have been filled in before continuing", "Payment Load Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Receipt.ShowPreview()
    End Sub

    Private Sub ReloadTransactions()
        ' The GUID is read before the parent reloads, then used to select this payment's
        ' transaction again.
        Dim PaymentGUID As Guid = Payment.GLGUID
        _parentView.ReloadTransactionList()
        _parentView.GetTransactionByInvPayGUID(PaymentGUID)
    End Sub

#End Region

#Region "IPaymentRecord1"

    Public Property PaymentAmount() As Decimal Implements MPPresenter.IPaymentRecord1.PaymentAmount
        Get
            ' Gives 0 when there is no payment row or the amount is null; the setter needs a
            ' payment row.
            If Payment Is Nothing OrElse Payment.IsGLAmountNull Then Return 0
            Return Payment.GLAmount
        End Get
        Set(ByVal value As Decimal)
            Payment.GLAmount = value
        End Set
    End Property

    ''' <summary>
    ''' The sum of what this payment pays on the invoices listed.
    ''' </summary>
    Public Property AssignedToInvoices() As Decimal Implements MPPresenter.IPaymentRecord1.AssignedToInvoices
        Get
            If InvoicesToBePaid Is Nothing Then Return 0
            ' An empty filter sums every row Compute sees, and a table with no rows yields DBNull,
            ' which becomes 0. The setter ignores its value.
            Dim total As Object = InvoicesToBePaid.Tables(0).Compute("Sum(PaidAmount)", "")
            Return If(IsDBNull(total), 0D, CDec(total))
        End Get
        Set(ByVal value As Decimal)
        End Set
    End Property

    Public WriteOnly Property UsersList() As dpUserListDataSet Implements MPPresenter.IPaymentRecord1.UsersList
        Set(ByVal value As dpUserListDataSet)
            With ddPractitioner.Properties
                ' The lookup stores UserID and shows UserFullName; a Nothing value throws here.
                .DataSource = value.Users
                .DisplayMember = value.Users.UserFullNameColumn.ColumnName
                .ValueMember = value.Users.UserIDColumn.ColumnName
            End With
        End Set
    End Property

    Public WriteOnly Property PaymentTypesList() As PaymentTypesDataSet Implements MPPresenter.IPaymentRecord1.PaymentTypesList
        Set(ByVal value As PaymentTypesDataSet)
            With ddPaymentType.Properties
                .DataSource = value.PaymentTypes
                .DisplayMember = value.PaymentTypes.PaymentTypeColumn.ColumnName
                .ValueMember = value.PaymentTypes.PaymentTypeGUIDColumn.ColumnName
            End With
        End Set
    End Property

    Public ReadOnly Property CurrentUser() As Integer Implements MPPresenter.IPaymentRecord1.CurrentUser
        Get
            Return My.MyApplication.UserID
        End Get
    End Property

    Public Property PaymentList() As GeneralLedgerDataSet Implements MPPresenter.IPaymentRecord1.PaymentList
        Get
            Return _paymentList
        End Get
        Set(ByVal value As GeneralLedgerDataSet)
            _paymentList = value
            ' Rebinding the source moves every bound detail control to this data set's rows.
            PaymentBindingSource.DataSource = value.GeneralLedger
        End Set
    End Property

    Public Property Payment() As GeneralLedgerDataSet.GeneralLedgerRow Implements MPPresenter.IPaymentRecord1.Payment
        Get
            ' This is Nothing when no list is loaded or it is empty; the setter ignores its value.
            If _paymentList Is Nothing OrElse _paymentList.GeneralLedger.Count = 0 Then Return Nothing
            Return _paymentList.GeneralLedger(0)
        End Get
        Set(ByVal value As GeneralLedgerDataSet.GeneralLedgerRow)
        End Set
    End Property

    Public Property ClientGUID() As Guid Implements MPPresenter.IPaymentRecord1.ClientGUID
        Get
            Return _clientGUID
        End Get
        Set(ByVal value As Guid)
            _clientGUID = value
        End Set
    End Property

    Public Property ClientOutstandingInvoices() As DataSet Implements MPPresenter.IPaymentRecord1.ClientOutstandingInvoices
        Get
            Return _clientOutstandingInvoices
        End Get
        Set(ByVal value As DataSet)
            _clientOutstandingInvoices = value
            ' A Nothing data set clears the grid; otherwise only the first table is shown.
            grdOutstandingInvoices.DataSource = If(value Is Nothing, Nothing, value.Tables(0))
        End Set
    End Property

    Public Property InvoicesToBePaid() As DataSet Implements MPPresenter.IPaymentRecord1.InvoicesToBePaid
        Get
            Return _invoicesToBePaid
        End Get
        Set(ByVal value As DataSet)
            _invoicesToBePaid = value
            ' Unlike ClientOutstandingInvoices, this setter does not check for Nothing, so it
            ' needs a data set.
            grdInvoicesToBePaid.DataSource = value.Tables(0)
        End Set
    End Property

    Public Property LocationID() As Integer Implements MPPresenter.IPaymentRecord1.LocationID
        Get
            Return _locationID
        End Get
        Set(ByVal value As Integer)
            _locationID = value
        End Set
    End Property

    Public Property AccountCredit() As Decimal Implements MPPresenter.IPaymentRecord1.AccountCredit
        Get
            Return _accountCredit
        End Get
        Set(ByVal value As Decimal)
            _accountCredit = value
            ' The label shows the credit in the current culture's currency format.
            AccountCreditLabel.Text = Format(value, "c")
        End Set
    End Property

    Public Property LocationList() As LocationsDataSet Implements MPPresenter.IPaymentRecord1.LocationList
        Get
            Return _locationList
        End Get
        Set(ByVal value As LocationsDataSet)
            _locationList = value
            With ddLocation.Properties
                .DataSource = value.Locations
                .DisplayMember = value.Locations.LocationColumn.ColumnName
                .ValueMember = value.Locations.LocationIDColumn.ColumnName
            End With
        End Set
    End Property

    Public Property PaymentID() As Integer Implements MPPresenter.IPaymentRecord1.PaymentID
        Get
            Dim id As Integer
            ' TryParse leaves 0 when the text is empty or not a whole number.
            Integer.TryParse(PaymentIDTextEdit.Text, id)
            Return id
        End Get
        Set(ByVal value As Integer)
            ' This writes only the ID text box; the getter reads it back from there.
            PaymentIDTextEdit.EditValue = value
        End Set
    End Property

#End Region

End Class
