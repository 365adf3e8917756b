' Loads lookup lists into an IPaymentRecord1 view and creates, loads, saves and deletes a payment
' held as a GeneralLedger row. It also manages how that payment is split across invoices through
' GeneralLedgerPayment rows. The constructor fills users, payment types and locations and reads
' the numbering-per-location flag; GetPayment or CreateNewPayment then sets _paymentList, which
' SavePayment, DeletePayment and PaymentList rely on. The allocation grid is a one-table DataSet
' built by GetNewInvoicesToBePaidDatatable: GetClientOutstandingInvoices supplies candidate rows,
' AddInvoice copies them in, and SavePaymentDetail writes the grid back as linked
' GeneralLedgerPayment rows plus an account-credit row with no invoice link. Payment numbers come
' from PaymentHelper and are advanced or rolled back through InvoiceNumberUpdater, per location
' when the flag is on.
Imports vellaLix.MPBF

<Serializable()> _
Public Class PaymentRecord1Presenter

#Region "Fields"
  ''' <summary>
  ''' Every result is pushed to the view through its properties, and LocationID, ClientGUID,
  ''' CurrentUser, AccountCredit and Payment are read back from it.
  ''' </summary>
  Dim _view As IPaymentRecord1
  Dim _userList As dpUserListDataSet
  Dim _paymentTypesList As PaymentTypesDataSet
  Dim _clientList As dpClientListDataSet
  ''' <summary>
  ''' Holds the current payment's GeneralLedger rows. It stays Nothing until GetPayment or
  ''' CreateNewPayment runs, so SavePayment and DeletePayment must come after one of them.
  ''' </summary>
  Dim _paymentList As GeneralLedgerDataSet
  ''' <summary>
  ''' Serves the payment GL rows and the numbering lookups. DeleteGLAutoGeneratedPaymentGUID
  ''' replaces it with a fresh adapter.
  ''' </summary>
  Dim _daPayment As IGeneralLedgerDataAdapter1
  Dim _paymentGUID As Guid
  Dim _clientOutstandingInvoices As DataTable
  Dim _paymentID As Integer
  Dim _paymentRow As GeneralLedgerDataSet.GeneralLedgerRow
  Dim _preferredPaymentTypeGUID As Guid
  ''' <summary>
  ''' Set once in the constructor; reading InvoiceNumberingPerLocation refreshes it from the
  ''' database.
  ''' </summary>
  Dim _invoiceNumberingPerLocation As Boolean
  ''' <summary>
  ''' Cached allocation grid; GetNewInvoicesToBePaidDatatable replaces it with an empty one on every
  ''' call.
  ''' </summary>
  Dim _invoicesToBePaidFromPayment As DataSet
#End Region

#Region " Constructors "
  Public Sub New(ByVal view As IPaymentRecord1)
    ' Supplies fresh, empty lookup datasets to the private constructor, which fills them.
    Me.New(view, New dpUserListDataSet, New PaymentTypesDataSet)
  End Sub

  ' special constructor for testing view looks after factory creation in normal cases...
  Private Sub New(ByVal view As IPaymentRecord1, ByVal UserList As dpUserListDataSet, _
                          ByVal PaymentTypesList As PaymentTypesDataSet)
    _view = view
    _paymentID = view.PaymentID
    _userList = UserList
    _paymentTypesList = PaymentTypesList
    ' The adapter must exist before the numbering flag is read from it, and Init runs last so the
    ' lists go to a fully set-up presenter.
    _daPayment = DataReaderFactory.GetInvoicesDataAdapter
    _invoiceNumberingPerLocation = _daPayment.GetInvoiceNumberingPerLocation
    Init()
  End Sub

  Private Sub Init()
    GetUsers()
    GetPaymentTypes()
    GetLocations()
  End Sub

  Private Sub GetLocations()
    Dim da As ILocationsDataAdapter = DataAdapterFactory.GetLocationsDataAdapter
    Dim ds As New LocationsDataSet
    da.Fill(ds)
    _view.LocationList = ds
  End Sub

  Private Sub GetUsers()
    Dim da As IdpUserListDataAdapter = DataAdapterFactory.GetdpUserListDataAdapter
    ' Cleared before Fill so a repeated call does not append duplicate users to the shared
    ' dataset.
    _userList.Clear()
    da.Fill(_userList, False)
    _view.UsersList = _userList
  End Sub

  Private Sub GetPaymentTypes()
    Dim da As IPaymentTypesDataAdapter = DataAdapterFactory.GetPaymentTypesDataAdapter
    ' Cleared before Fill for the same reason as the user list.
    _paymentTypesList.Clear()
    da.Fill(_paymentTypesList)
    _view.PaymentTypesList = _paymentTypesList
  End Sub
#End Region

#Region "Payment Record"
  Public Sub GetPayment(ByVal PaymentGUID As Guid)

    ' Reset first so a payment with no stored GL row shows no credit; GetPaidForInvoicesDataset
    ' recomputes it when the payment exists.
    _view.AccountCredit = 0

    _paymentList = New GeneralLedgerDataSet

    _daPayment.FillByGLGUID(_paymentList, PaymentGUID)

    _view.PaymentList = _paymentList

    If _paymentList.GeneralLedger.Count > 0 Then
      GetPaidForInvoicesDataset(PaymentGUID)
    Else
      ' With no stored payment the view keeps whatever grid it already holds; only the cached grid
      ' is reset here.
      GetEmptyPaidForInvoicesDataset()
    End If

  End Sub

  ''' <summary>
  ''' Rebuilds the allocation grid from stored GeneralLedgerPayment rows whose GLGUID is this
  ''' payment, looking up each linked invoice for its details and its total paid so far.
  ''' </summary>
  Private Sub GetPaidForInvoicesDataset(ByVal paymentGUID As Guid)

    ' Resets the cached grid so rows from a previously loaded payment are not carried over.
    GetNewInvoicesToBePaidDatatable()

    Dim dsGLIP As New GeneralLedgerPaymentDataSet
    Dim daGLIP As IGeneralLedgerPaymentDataAdapter = DataAdapterFactory.GetGeneralLedgerPaymentDataAdapter()
    daGLIP.FillByGLGUID(dsGLIP, paymentGUID)

    ' get invoice data 
    Dim dsGL As New GeneralLedgerDataSet

    For Each row As GeneralLedgerPaymentDataSet.GeneralLedgerPaymentRow In dsGLIP.GeneralLedgerPayment.Rows
      ' dsGL is reused across iterations; clearing it keeps GeneralLedger(0) the current invoice.
      dsGL.Clear()
      ' Rows with a null or empty invoice link are account credit; they are skipped here and
      ' summed by GetAccountCreditAmount.
      If Not row.IsGLPaymentForGLGUIDNull AndAlso Not Guid.Empty = row.GLPaymentForGLGUID Then
        Me._daPayment.FillByGLGUID(dsGL, row.GLPaymentForGLGUID)
        If dsGL.GeneralLedger.Rows.Count = 0 Then ' no corresponding invoice - clear the GLPayments record's invoice link
          ' The link is nulled and saved at once, so the same row is then counted as account
          ' credit when dsGLIP is summed at the end.
          row.SetGLPaymentForGLGUIDNull()
          daGLIP.Update(dsGLIP)
        Else
          Dim newInvoiceRow As DataRow
          newInvoiceRow = Me.InvoicesToBePaidFromPayment.Tables(0).NewRow()
          With newInvoiceRow
            .Item("InvoiceGUID") = row.GLPaymentForGLGUID
            ' PaidAmount is this payment's share of the invoice; AmountPaid below is the total
            ' from all payments.
            .Item("PaidAmount") = row.AmountPaid
            .Item("PaidGSTAmount") = row.GeneralLedgerPaymentGST
            .Item("ClientGUID") = dsGL.GeneralLedger(0).ClientGUID
            .Item("InvoiceDate") = dsGL.GeneralLedger(0).GLTransactionDateTime
            .Item("InvoicePractitionerID") = dsGL.GeneralLedger(0).GLPractitionerID
            .Item("LocationID") = dsGL.GeneralLedger(0).GLLocationID
            .Item("InvoiceID") = dsGL.GeneralLedger(0).GLID
            .Item("InvoiceAmount") = dsGL.GeneralLedger(0).GLAmount
            .Item("InvoiceGSTAmount") = dsGL.GeneralLedger(0).InvoiceGSTTotal

            Dim dsGLP As New GeneralLedgerPaymentDataSet
            Dim daGLP As IGeneralLedgerPaymentDataAdapter = DataAdapterFactory.GetGeneralLedgerPaymentDataAdapter
            daGLP.FillByGLPaymentForGLGUID(dsGLP, row.GLPaymentForGLGUID)
            ' Sums every allocation to the invoice, this payment included. Example: invoice 100,
            ' this payment 30 and another 50 give AmountPaid 80 and OutstandingBalance 20.
            Dim totalAmountPaid As Decimal = CType(dsGLP.GeneralLedgerPayment.Compute("Sum(AmountPaid)", ""), Decimal)
            .Item("AmountPaid") = totalAmountPaid
            .Item("OutstandingBalance") = dsGL.GeneralLedger(0).GLAmount - totalAmountPaid

          End With
          Me.InvoicesToBePaidFromPayment.Tables(0).Rows.Add(newInvoiceRow)
        End If
      End If
    Next

    ' Marks the loaded rows unchanged so later grid edits appear as changes against this baseline.
    Me.InvoicesToBePaidFromPayment.AcceptChanges()
    Me._view.InvoicesToBePaid = Me.InvoicesToBePaidFromPayment
    GetAccountCreditAmount(dsGLIP)
  End Sub

  ''' <summary>
  ''' Account credit is the part of the payment not linked to an invoice. Example: rows of 40
  ''' linked, 25 with a null link and 10 linked to Guid.Empty give a credit of 35.
  ''' </summary>
  Private Sub GetAccountCreditAmount(ByVal GLPayments As GeneralLedgerPaymentDataSet)
    Dim accountCredit As Decimal = 0
    For Each GLPayment As GeneralLedgerPaymentDataSet.GeneralLedgerPaymentRow In GLPayments.GeneralLedgerPayment
      If GLPayment.IsGLPaymentForGLGUIDNull OrElse Guid.Empty = GLPayment.GLPaymentForGLGUID Then
        accountCredit += GLPayment.AmountPaid
      End If
    Next
    Me._view.AccountCredit = accountCredit
  End Sub

  ''' <summary>
  ''' Writes the view's AccountCredit into the first row with a null invoice link, or adds such a
  ''' row. A row linked to Guid.Empty is not matched here.
  ''' </summary>
  Private Sub SetAccountCreditAmount(ByRef GLPaymentDSExistingRecords As GeneralLedgerPaymentDataSet)
    ' look for account credit record and update
    For Each glpRecord As GeneralLedgerPaymentDataSet.GeneralLedgerPaymentRow In GLPaymentDSExistingRecords.GeneralLedgerPayment
      If glpRecord.IsGLPaymentForGLGUIDNull Then
        glpRecord.AmountPaid = Me._view.AccountCredit
        ' Only the first null-link row is updated; any others keep their amounts.
        Exit Sub
      End If
    Next
    ' if there isn't one then add one
    Dim accountCreditRow As GeneralLedgerPaymentDataSet.GeneralLedgerPaymentRow = GLPaymentDSExistingRecords.GeneralLedgerPayment.NewGeneralLedgerPaymentRow
    With accountCreditRow
      .AmountPaid = Me._view.AccountCredit
      .GLGUID = Me._view.Payment.GLGUID
    End With
    GLPaymentDSExistingRecords.GeneralLedgerPayment.AddGeneralLedgerPaymentRow(accountCreditRow)
  End Sub
  ''' <summary>
  ''' Compares by InvoiceGUID against the grid the view holds, so both rows need a non-null
  ''' InvoiceGUID for the casts.
  ''' </summary>
  Public Function InvoiceAlreadyAdded(ByVal row As DataRow) As Boolean
    For Each existingItem As DataRow In Me._view.InvoicesToBePaid.Tables(0).Rows
      If CType(existingItem("InvoiceGUID"), Guid) = CType(row.Item("InvoiceGUID"), Guid) Then
        Return True
      End If
    Next
    Return False
  End Function
  Private Sub GetEmptyPaidForInvoicesDataset()
    GetNewInvoicesToBePaidDatatable()
  End Sub

  ''' <summary>
  ''' Inner query: per invoice (GLTransactionTypeID 2), the total AmountPaid across all payments and
  ''' the outstanding balance, keeping invoices with a balance above zero or a positive amount and
  ''' no payments. Outer query: adds InvoiceGSTAmount as the sum of ItemGSTAmount times ItemQuantity
  ''' (GST 1.5 with quantity 2 counts 3) and filters to one client.
  ''' </summary>
  Public Sub GetClientOutstandingInvoices(ByVal ClientGUID As Guid)
    Dim cmd As IDbCommand = MPLicense.Config.getDBCommand
    Dim ds As New DataSet
    Dim strSQL As String = "SELECT     a.InvoiceGUID, a.ClientGUID, a.InvoiceDate, a.InvoicePractitionerID, a.LocationID, a.InvoiceID, a.InvoiceAmount, " & _
                           "SUM(COALESCE (InvoicesItems.ItemGSTAmount,  " & _
                           "                     0) * COALESCE (InvoicesItems.ItemQuantity, 0)) AS InvoiceGSTAmount, a.AmountPaid, a.OutstandingBalance, a.InvoiceStatus " & _
                           "FROM         (SELECT     GeneralLedger.GLGUID AS InvoiceGUID, GeneralLedger.ClientGUID, GeneralLedger.GLTransactionDateTime AS InvoiceDate, " & _
                           "                                               GeneralLedger.GLPractitionerID AS InvoicePractitionerID, GeneralLedger.GLLocationID AS LocationID, GeneralLedger.GLID AS InvoiceID, " & _
                           "                                               GeneralLedger.GLAmount AS InvoiceAmount, SUM(COALESCE (GeneralLedgerPayment.AmountPaid, 0)) AS AmountPaid, " & _
                           "                                               GeneralLedger.GLAmount - SUM(COALESCE (GeneralLedgerPayment.AmountPaid, 0)) AS OutstandingBalance, GeneralLedger.InvoiceStatus, " & _
                           "                                               Client.ClientEntryTypeID " & _
                           "                        FROM          GeneralLedger INNER JOIN " & _
                           "                                              Client ON GeneralLedger.ClientGUID = Client.ClientGUID LEFT OUTER JOIN " & _
                           "                                              GeneralLedgerPayment ON GeneralLedger.GLGUID = GeneralLedgerPayment.GLPaymentForGLGUID " & _
                           "                       GROUP BY GeneralLedger.GLGUID, GeneralLedger.ClientGUID, GeneralLedger.GLTransactionTypeID, GeneralLedger.GLAmount, " & _
                           "                                               GeneralLedger.GLTransactionDateTime, GeneralLedger.InvoiceStatus, GeneralLedgerPayment.GLPaymentForGLGUID, " & _
                           "                                               GeneralLedger.GLPractitionerID, GeneralLedger.GLLocationID, GeneralLedger.GLID, Client.ClientEntryTypeID " & _
                           "                       HAVING      (GeneralLedger.GLTransactionTypeID = 2) AND (GeneralLedger.GLAmount - SUM(COALESCE (GeneralLedgerPayment.AmountPaid, 0)) > 0) OR " & _
                           "                                              (GeneralLedger.GLTransactionTypeID = 2) AND (GeneralLedger.GLAmount > 0) AND (GeneralLedgerPayment.GLPaymentForGLGUID IS NULL)) " & _
                           "                       AS a LEFT OUTER JOIN InvoicesItems ON a.InvoiceGUID = InvoicesItems.GLGUID WHERE (a.ClientGUID = '{0}')  GROUP BY a.InvoiceGUID, a.ClientGUID, a.InvoiceDate, a.InvoicePractitionerID, a.LocationID, a.InvoiceID, a.InvoiceAmount, a.AmountPaid, a.OutstandingBalance, a.InvoiceStatus"

    ' The client GUID text is placed inside the quoted '{0}'.
    strSQL = String.Format(strSQL, ClientGUID.ToString)
    With cmd
      .CommandText = strSQL
      .Connection.Open()
      Dim dr As IDataReader
      dr = .ExecuteReader()
      ' The table is built only when the first row arrives, so a client with no outstanding
      ' invoices leaves it Nothing and the view receives Nothing rather than an empty set.
      _clientOutstandingInvoices = Nothing
      While dr.Read
        If _clientOutstandingInvoices Is Nothing Then
          _clientOutstandingInvoices = New DataTable
          ' Columns are taken from the reader's schema, so their order matches what GetValues
          ' returns.
          Dim schemaTable As DataTable = dr.GetSchemaTable
          For Each row As DataRow In schemaTable.Rows
            _clientOutstandingInvoices.Columns.Add(row("ColumnName").ToString, System.Type.GetType(row("DataType").ToString))
          Next
          ' Selected is added last; AddInvoice copies every column but the last, which relies on
          ' this position.
          Me._clientOutstandingInvoices.Columns.Add(New DataColumn("Selected", System.Type.GetType("System.Boolean")))
          Me._clientOutstandingInvoices.Columns.Item("Selected").DefaultValue = False
        End If
        Dim newRow As DataRow
        newRow = Me._clientOutstandingInvoices.NewRow
        ' The array includes a slot for Selected that GetValues does not fill; leaving it Nothing
        ' in ItemArray keeps the column's default False.
        Dim rows(Me._clientOutstandingInvoices.Columns.Count - 1) As Object
        dr.GetValues(rows)
        newRow.ItemArray = rows
        Me._clientOutstandingInvoices.Rows.Add(newRow)
      End While
      .Connection.Close()
    End With
    ds.Tables.Clear()
    If Not (Me._clientOutstandingInvoices Is Nothing) Then
      ds.Tables.Add(Me._clientOutstandingInvoices)

      Me._view.ClientOutstandingInvoices = ds
    Else
      Me._view.ClientOutstandingInvoices = Nothing
    End If
  End Sub
#End Region

  Private Sub GetPreferredPaymentType()
    Dim daCD As IClientDetailsDataReader = DataReaderFactory.GetClientDetailsDataReader
    ' Reads the client named by the view's ClientGUID; CreateNewPayment uses the result as the new
    ' payment's type.
    Dim dr As IDataReader = daCD.OpenByClientGUID(Me._view.ClientGUID)
    ' PreferredPaymentTypeGUID keeps its previous value when the client is not found or the column
    ' is null.
    If dr.Read AndAlso Not dr.IsDBNull(dr.GetOrdinal("PreferredPaymentTypeGUID")) Then
      Me.PreferredPaymentTypeGUID = CType(dr("PreferredPaymentTypeGUID"), Guid)
    End If
    dr.Close()

  End Sub
  ''' <summary>
  ''' Does nothing when no payment row is loaded. The GL row is only marked deleted in memory, while
  ''' allocations, the invoice back-link and numbering are changed in the database first;
  ''' SavePayment then sends the GL delete.
  ''' </summary>
  Public Sub DeletePayment()
    If _paymentList.GeneralLedger.Count > 0 Then
      ' Read before Delete, because a deleted row's current values can no longer be read.
      Dim paymentID As Integer = _paymentList.GeneralLedger.Item(0).GLID
      Dim payGUID As Guid = _paymentList.GeneralLedger.Item(0).GLGUID
      _paymentList.GeneralLedger.Item(0).Delete()
      DeleteGeneralLedgerPaymentRecord(payGUID)
      ' Also replaces _daPayment, so the numbering check and SavePayment below use the new
      ' adapter.
      DeleteGLAutoGeneratedPaymentGUID(payGUID)
      ResetNextIDNumberOnDeletion(TransactionType.Payment, paymentID)
      SavePayment()

    End If
  End Sub
  ''' <summary>
  ''' Removes every allocation row of the payment, credit row included.
  ''' </summary>
  Private Sub DeleteGeneralLedgerPaymentRecord(ByVal PaymentGuid As Guid)
    Dim da As IGeneralLedgerPaymentDataAdapter = DataAdapterFactory.GetGeneralLedgerPaymentDataAdapter
    Dim ds As New GeneralLedgerPaymentDataSet
    da.FillByGLGUID(ds, PaymentGuid)
    DeleteGeneralLedgerPaymentRecordExtracted(da, ds)
  End Sub
  ''' <summary>
  ''' Removes only the allocation rows linking this payment to one invoice.
  ''' </summary>
  Private Sub DeleteGeneralLedgerPaymentRecord(ByVal PaymentGUID As Guid, ByVal InvoiceGUID As Guid)
    Dim da As IGeneralLedgerPaymentDataAdapter = DataAdapterFactory.GetGeneralLedgerPaymentDataAdapter
    Dim ds As New GeneralLedgerPaymentDataSet
    da.FillByGLGUIDGLPaymentForGLGUID(ds, PaymentGUID, InvoiceGUID)
    DeleteGeneralLedgerPaymentRecordExtracted(da, ds)
  End Sub

  ''' <summary>
  ''' Rows are marked deleted and sent in one Update; an empty set changes nothing.
  ''' </summary>
  Private Shared Sub DeleteGeneralLedgerPaymentRecordExtracted(ByVal daGLPayments As IGeneralLedgerPaymentDataAdapter, ByVal dsGLPayments As GeneralLedgerPaymentDataSet)
    For Each row As GeneralLedgerPaymentDataSet.GeneralLedgerPaymentRow In dsGLPayments.GeneralLedgerPayment.Rows
      row.Delete()
    Next
    daGLPayments.Update(dsGLPayments)
  End Sub

  ''' <summary>
  ''' Finds GL rows whose GLAutoGeneratedPaymentGUID points at this payment and clears it only when
  ''' exactly one matches; with none or several nothing is changed, though Update still runs.
  ''' </summary>
  Private Sub DeleteGLAutoGeneratedPaymentGUID(ByVal payGUID As Guid)
    Me._daPayment = DataReaderFactory.GetInvoicesDataAdapter()
    Dim dsGL As New GeneralLedgerDataSet
    Me._daPayment.FillByGLAutoGeneratedPaymentGUID(dsGL, payGUID)
    If dsGL.GeneralLedger.Rows.Count = 1 Then
      ' Assigning Nothing to a Guid stores Guid.Empty, not a database null; SavePaymentDetail
      ' treats Guid.Empty as unlinked, so the invoice can be claimed by another payment.
      dsGL.GeneralLedger.Item(0).GLAutoGeneratedPaymentGUID = Nothing
    End If
    Update(dsGL)
  End Sub

  ''' <summary>
  ''' Gives a number back only when the deleted payment was the last one issued. Example: deleting
  ''' 57 while the next is 58 passes 57 to ProcessNewID; deleting 50 while the next is 58 changes
  ''' nothing.
  ''' </summary>
  Private Sub ResetNextIDNumberOnDeletion(ByVal TransactionType As TransactionType, ByVal ID As Integer)
    Dim nextPaymentID As Integer
    Select Case _invoiceNumberingPerLocation
      Case False
        nextPaymentID = PaymentHelper.GetNextPaymentID(Me._daPayment, -1)
      Case True
        nextPaymentID = PaymentHelper.GetNextPaymentID(Me._daPayment, Me._view.LocationID)

    End Select
    If nextPaymentID = ID + 1 Then
      Dim updateInvoiceNumber As New InvoiceNumberUpdater
      Select Case _invoiceNumberingPerLocation
        Case False
          updateInvoiceNumber.ProcessNewID(TransactionType, -1, ID)
        Case True
          updateInvoiceNumber.ProcessNewID(TransactionType, Me._view.LocationID, ID)

      End Select

    End If
  End Sub

  Public Function CreateNewPayment() As Integer

    ' GetPaymentID returns -1 after showing the error, and creation stops without reserving a
    ' number.
    Me._paymentID = Me.GetPaymentID
    If Me._paymentID = -1 Then
      Return -1
    End If
    ' The next number is advanced before the row is saved; ID 41 makes 42 the next.
    IncrementNextGLID(TransactionType.Payment, Me._paymentID)
    GetPreferredPaymentType()

    Me._paymentList = New GeneralLedgerDataSet

    Me.PaymentRow = Me._paymentList.GeneralLedger.NewGeneralLedgerRow

    With PaymentRow
      .ClientGUID = Me._view.ClientGUID
      .GLEntryCreatedBy = Me._view.CurrentUser
      .GLTransactionDateTime = DateTime.Now
      .GLAmount = 0
      ' Guid.Empty means no preferred type was found, and the column is left unset.
      If Me.PreferredPaymentTypeGUID <> Guid.Empty Then
        .GLPaymentTypeGUID = Me.PreferredPaymentTypeGUID
      End If
      .GLID = Me._paymentID
      .GLPaymentBanked = False
      .GLLocationID = Me._view.LocationID
      .GLTransactionTypeID = TransactionType.Payment
    End With
    Me._paymentList.GeneralLedger.AddGeneralLedgerRow(PaymentRow)
    Me._view.PaymentList = Me._paymentList
    ' Saved at once, so the payment exists in the database and _paymentGUID is set before
    ' allocations are made.
    SavePayment()
    Return Me._paymentID
  End Function

  ''' <summary>
  ''' Stores ID + 1 as the next number, under location -1 when numbering is shared and under the
  ''' view's location otherwise.
  ''' </summary>
  Public Sub IncrementNextGLID(ByVal TransactionType As TransactionType, ByVal ID As Integer)
    Dim updateInvoiceNumber As New InvoiceNumberUpdater
    Select Case _invoiceNumberingPerLocation
      Case False
        updateInvoiceNumber.ProcessNewID(TransactionType, -1, _
                                         ID + 1)
      Case True
        updateInvoiceNumber.ProcessNewID(TransactionType, Me._view.LocationID, ID + 1)
    End Select

  End Sub

  Property PaymentRow() As GeneralLedgerDataSet.GeneralLedgerRow
    Get
      Return Me._paymentRow
    End Get
    Set(ByVal Value As GeneralLedgerDataSet.GeneralLedgerRow)
      Me._paymentRow = Value
    End Set
  End Property

  ReadOnly Property PaymentList() As GeneralLedgerDataSet
    Get
      Return Me._paymentList
    End Get
  End Property

  ''' <summary>
  ''' After the write, _paymentGUID takes the GUID of the first payment row when one remains.
  ''' </summary>
  Public Sub SavePayment()

    Update(Me._paymentList)
    If Me._paymentList.GeneralLedger.Rows.Count > 0 Then
      Me._paymentGUID = Me._paymentList.GeneralLedger(0).GLGUID
    End If

  End Sub

  Private Sub Update(ByVal dsGeneralLedger As GeneralLedgerDataSet)
    _daPayment.Update_Override(dsGeneralLedger)
  End Sub

#Region "Properties"

  Property PreferredPaymentTypeGUID() As Guid
    Get
      Return _preferredPaymentTypeGUID
    End Get
    Set(ByVal Value As Guid)
      _preferredPaymentTypeGUID = Value
    End Set
  End Property

  Property PaymentGUID() As Guid
    Get
      Return _paymentGUID
    End Get
    Set(ByVal Value As Guid)
      _paymentGUID = Value
    End Set
  End Property

  Private ReadOnly Property IsNetworkVersion() As Boolean
    Get
      Return MPLicense.Config.getIsNetworkVersion
    End Get
  End Property

  ReadOnly Property InvoiceNumberingPerLocation() As Boolean
    Get
      ' The constructor reads the flag as well, so GetPaymentID, IncrementNextGLID and
      ' ResetNextIDNumberOnDeletion number per location whenever it is on.
      _invoiceNumberingPerLocation = Me._daPayment.GetInvoiceNumberingPerLocation
      Return _invoiceNumberingPerLocation
    End Get
  End Property

  ''' <summary>
  ''' Location -1 selects shared numbering; any exception is shown in a message box and turned into
  ''' -1, which CreateNewPayment treats as failure.
  ''' </summary>
  Public Function GetPaymentID() As Integer
    Try
      Select Case Me._invoiceNumberingPerLocation
        Case False
          'not numbering per location so location is -1
          Return PaymentHelper.GetNextPaymentID(Me._daPayment, -1)

        Case True
          Return PaymentHelper.GetNextPaymentID(Me._daPayment, Me._view.LocationID)
      End Select
    Catch ex As Exception
      DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "GetPaymentID")
      Return -1
    End Try
  End Function

  ''' <summary>
  ''' The getter builds and caches an empty grid the first time it is read.
  ''' </summary>
  Property InvoicesToBePaidFromPayment() As DataSet
    Get
      If Me._invoicesToBePaidFromPayment Is Nothing Then
        Return Me.GetNewInvoicesToBePaidDatatable()
      Else
        Return Me._invoicesToBePaidFromPayment
      End If
    End Get
    Set(ByVal Value As DataSet)
      Me._invoicesToBePaidFromPayment = Value
    End Set
  End Property

  ''' <summary>
  ''' The first ten columns follow the order of the outstanding-invoices query, since AddInvoice
  ''' copies values by position.
  ''' </summary>
  Private Function GetNewInvoicesToBePaidDatatable() As DataSet
    Dim dt As New DataTable
    With dt.Columns
      .Add(New DataColumn("InvoiceGUID", System.Type.GetType("System.Guid")))
      .Add(New DataColumn("ClientGUID", System.Type.GetType("System.Guid")))
      .Add(New DataColumn("InvoiceDate", System.Type.GetType("System.DateTime")))
      .Add(New DataColumn("InvoicePractitionerID", System.Type.GetType("System.Int32")))
      .Add(New DataColumn("LocationID", System.Type.GetType("System.Int32")))
      .Add(New DataColumn("InvoiceID", System.Type.GetType("System.Int32")))
      .Add(New DataColumn("InvoiceAmount", System.Type.GetType("System.Decimal")))
      .Add(New DataColumn("InvoiceGSTAmount", System.Type.GetType("System.Decimal")))
      .Add(New DataColumn("AmountPaid", System.Type.GetType("System.Decimal")))
      .Add(New DataColumn("OutstandingBalance", System.Type.GetType("System.Decimal")))
      .Add(New DataColumn("PaidAmount", System.Type.GetType("System.Decimal")))
      .Add(New DataColumn("PaidGSTAmount", System.Type.GetType("System.Decimal")))
      ' PaidAmount defaults to 0, but PaidGSTAmount has no default and can stay DBNull, which
      ' SavePaymentDetail stores as 0.
      .Item("PaidAmount").DefaultValue = 0

    End With
    Me._invoicesToBePaidFromPayment = New DataSet
    Me._invoicesToBePaidFromPayment.Tables.Add(dt)
    Return Me._invoicesToBePaidFromPayment
  End Function
  ''' <summary>
  ''' Hands the view a new empty grid and discards the cached one.
  ''' </summary>
  Public Sub GetInvoicesToBePaidList()

    Me._view.InvoicesToBePaid = GetNewInvoicesToBePaidDatatable()
  End Sub
  ''' <summary>
  ''' Sets PaidAmount to the lesser of the invoice's outstanding balance and the unallocated
  ''' payment. Example: payment 100, 60 assigned, credit 0 leaves 40; an invoice owing 25 gets 25,
  ''' one owing 50 gets 40. When account credit is above zero it overrides this with the lesser of
  ''' balance and credit.
  ''' </summary>
  Public Sub AddInvoice(ByVal OutstandingInvoiceRow As DataRow)

    Dim newRow As DataRow = Me._view.InvoicesToBePaid.Tables(0).NewRow()
    Dim indx As Integer
    ' Copies every column except the trailing Selected column.
    For indx = 0 To Me._view.ClientOutstandingInvoices.Tables(0).Columns.Count - 2
      newRow(indx) = OutstandingInvoiceRow(indx)
    Next
    ' now sort the paid amount column out
    Dim RequiredPayment As Decimal = Me._view.PaymentAmount - (Me._view.AssignedToInvoices + Me._view.AccountCredit)

    ' test if the outstanding balance of invoice is more than payment amount
    If CType(newRow.Item("OutstandingBalance"), Decimal) >= RequiredPayment Then
      newRow.Item("PaidAmount") = RequiredPayment
    Else
      newRow.Item("PaidAmount") = newRow.Item("OutstandingBalance")
    End If

    If Me._view.AccountCredit > 0 Then
      If CType(newRow.Item("OutstandingBalance"), Decimal) <= Me._view.AccountCredit Then
        newRow.Item("PaidAmount") = newRow.Item("OutstandingBalance")
      Else
        newRow.Item("PaidAmount") = Me._view.AccountCredit
      End If
    End If
    Me._view.InvoicesToBePaid.Tables(0).Rows.Add(newRow)
  End Sub
  Public Sub RemoveInvoice(ByVal InvoiceToBePaid As DataRow)
    ' The stored allocation is deleted from the database at once, before the grid row goes;
    ' Rows.Remove needs the row to belong to the view's grid table.
    DeleteGeneralLedgerPaymentRecord(Me._view.Payment.GLGUID, CType(InvoiceToBePaid.Item("InvoiceGUID"), Guid))
    Me._view.InvoicesToBePaid.Tables(0).Rows.Remove(InvoiceToBePaid)
  End Sub

  ''' <summary>
  ''' Works in three passes over the payment's stored allocation rows: first existing linked rows
  ''' are updated or deleted to match the grid, then missing invoices and the credit row are added,
  ''' and finally each linked invoice is stamped with this payment in GLAutoGeneratedPaymentGUID.
  ''' </summary>
  Public Sub SavePaymentDetail(ByVal invoicesToBePaid As DataSet)
    Dim daGLP As IGeneralLedgerPaymentDataAdapter = DataAdapterFactory.GetGeneralLedgerPaymentDataAdapter
    Dim dsGLP As New GeneralLedgerPaymentDataSet
    daGLP.FillByGLGUID(dsGLP, Me._view.Payment.GLGUID)
    ' first remove any deleted items from payments datatable
    For Each row As GeneralLedgerPaymentDataSet.GeneralLedgerPaymentRow In dsGLP.GeneralLedgerPayment.Rows
      ' Null-link rows are account credit and are left to SetAccountCreditAmount.
      If Not row.IsGLPaymentForGLGUIDNull Then
        Dim rowFound As Boolean = False
        For Each invoice As DataRow In invoicesToBePaid.Tables(0).Rows
          If row.GLPaymentForGLGUID = CType(invoice("InvoiceGUID"), Guid) Then
            row.AmountPaid = invoice("PaidAmount")
            If IsDBNull(invoice("PaidGSTAmount")) Then
              row.GeneralLedgerPaymentGST = 0
            Else
              row.GeneralLedgerPaymentGST = invoice("PaidGSTAmount")
            End If
            rowFound = True
            Exit For
          End If
        Next
        If rowFound = False Then
          ' Delete only marks the row, so the For Each over Rows is not disturbed.
          row.Delete()
        End If
      End If
    Next
    daGLP.Update(dsGLP)

    For Each invoice As DataRow In invoicesToBePaid.Tables(0).Rows
      ' Grid rows without an InvoiceGUID are ignored.
      If Not IsDBNull(invoice("InvoiceGUID")) Then
        Dim rowFound As Boolean = False
        For Each row As GeneralLedgerPaymentDataSet.GeneralLedgerPaymentRow In dsGLP.GeneralLedgerPayment.Rows
          If Not row.IsGLPaymentForGLGUIDNull Then
            If CType(invoice("InvoiceGUID"), Guid) = row.GLPaymentForGLGUID Then
              rowFound = True
              Exit For
            End If
          End If
        Next
        'if the row isn't present in the GLPayments table then add it
        If rowFound = False Then
          Dim rowToAdd As GeneralLedgerPaymentDataSet.GeneralLedgerPaymentRow = dsGLP.GeneralLedgerPayment.NewGeneralLedgerPaymentRow
          With rowToAdd
            .GLGUID = Me._view.Payment.GLGUID
            .GLPaymentForGLGUID = CType(invoice("InvoiceGUID"), Guid)
            .AmountPaid = invoice("PaidAmount")
            If IsDBNull(invoice("PaidGSTAmount")) Then
              .GeneralLedgerPaymentGST = 0
            Else
              .GeneralLedgerPaymentGST = invoice("PaidGSTAmount")
            End If

          End With
          dsGLP.GeneralLedgerPayment.AddGeneralLedgerPaymentRow(rowToAdd)
        End If
      End If
    Next
    ' The credit row is set before the second Update so additions and credit go in together.
    SetAccountCreditAmount(dsGLP)
    daGLP.Update(dsGLP)
    ' An invoice already stamped with a non-empty payment GUID keeps it. Example: an invoice
    ' claimed by payment A stays with A when payment B is saved.
    For Each glp As GeneralLedgerPaymentDataSet.GeneralLedgerPaymentRow In dsGLP.GeneralLedgerPayment.Rows
      If Not glp.IsGLPaymentForGLGUIDNull Then
        Dim daGL As IGeneralLedgerDataAdapter = DataAdapterFactory.GetGeneralLedgerDataAdapter
        Dim dsGL As New GeneralLedgerDataSet
        daGL.FillByGLGUID(dsGL, glp.GLPaymentForGLGUID)
        ' Only an invoice found exactly once is stamped.
        If dsGL.GeneralLedger.Rows.Count = 1 Then
          If Not dsGL.GeneralLedger(0).IsGLAutoGeneratedPaymentGUIDNull Then
            If Not Guid.Empty.Equals(dsGL.GeneralLedger(0).GLAutoGeneratedPaymentGUID) Then
              Continue For
            End If
          End If
          If Not glp.IsGLGUIDNull Then
            dsGL.GeneralLedger(0).GLAutoGeneratedPaymentGUID = glp.GLGUID
            daGL.Update(dsGL)
          End If
        End If
      End If
    Next
  End Sub

#End Region
End Class
