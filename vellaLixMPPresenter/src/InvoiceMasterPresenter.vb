' Feeds the invoice master view with ledger data. At construction it copies the client identifiers
' from the view, then sets the price-edit flag, a small transaction type lookup table and the
' client's transaction list, and adds third-party invoices for client-type entries. The
' transaction list comes from raw SQL run through a DataTableBuilder, and ReloadTransactions
' re-runs that query for the client GUID captured at construction. GetAssociatedTransactions
' fetches linked payment or invoice rows for one ledger entry on demand.
Option Explicit On
Imports vellaLix.MPBF
Imports vellaLix.Data
Imports DevExpress.Xpo

Public Class InvoiceMasterPresenter

  Private _session As UnitOfWork
  Private _view As IInvoiceMaster
  Private _clientGUID As Guid
  Private _referencedCientGUID As Guid
  Private TransactionTypeDatatable As New DataTable

  Public Property Session() As UnitOfWork
    Get
      Return _session
    End Get
    Set(value As UnitOfWork)
      _session = value
    End Set
  End Property

  Public Sub New(ByVal session As UnitOfWork, ByVal view As IInvoiceMaster)
    _view = view
    ' Captured once, so later changes to the view's ClientGUID do not reach GetTransactions or
    ' GetThirdPartyTransactions.
    _clientGUID = _view.ClientGUID
    _referencedCientGUID = _view.ReferencedClientGUID
    _session = session
    Init()
  End Sub

  Private Sub Init()

    _view.AllowInvoiceItemPriceEdit = GetAllowInvoiceItemPriceEdit()
    _view.TransactionTypeList = GetTransactionTypes()
    GetTransactions()

    ' Third-party invoices are fetched only when ClientEntryTypeID is the Client type; otherwise
    ' ClientThirdPartyInvoices is left untouched.
    If _view.ClientEntryTypeID = ApplicationEnums.ClientType.Client Then
      GetThirdPartyTransactions()
    End If

  End Sub

  Private Function GetAllowInvoiceItemPriceEdit() As Boolean
    Dim da As IGeneralLedgerDataAdapter1
    da = DataReaderFactory.GetInvoicesDataAdapter

    Return da.GetAllowInvoicePriceEditing
  End Function

  Private Sub GetTransactions()
    Dim dt As DataTable
    Dim da As New DataTableBuilder
    Dim strSQL As String
    ' Ledger rows are split by how many distinct non-null referenced clients their invoice items
    ' have, since COUNT skips nulls. The first branch takes rows with none (ClientQty is null
    ' after the right outer join) or with several. It gives type 1 rows and unreferenced rows a
    ' fixed GUID literal and the rest null. The second branch takes rows with exactly one and
    ' joins the items to expose that client's GUID, except for type 1 rows. For example, items
    ' referencing X and X give ClientQty 1 and reference X, while X and Y give 2 and null. UNION
    ' drops duplicates, and rows come newest first.
    strSQL = String.Format("SELECT DISTINCT GeneralLedger.GLGUID, GeneralLedger.ClientGUID, CASE WHEN ( GeneralLedger.GLTransactionTypeID = 1 OR a.ClientQty IS NULL ) THEN '00000000-0000-0000-0000-000000000000' ELSE NULL END AS GLReferenceToClientGUID, GeneralLedger.GLTransactionDateTime, GeneralLedger.GLTransactionTypeID, GeneralLedger.GLAmount, GeneralLedger.GLID, GeneralLedger.GLPaidByClientEntryTypeID, " & _
                           "GeneralLedger.InvoicePrinted, GeneralLedger.InvoiceStatus " & _
                           "FROM (SELECT t.GLGUID, COUNT(InvoiceItemReferencedClientGUID) AS ClientQty FROM (SELECT DISTINCT GLGUID, InvoiceItemReferencedClientGUID FROM InvoicesItems) t GROUP BY t.GLGUID HAVING (COUNT(InvoiceItemReferencedClientGUID) > 0)) AS a " & _
                           "RIGHT OUTER JOIN GeneralLedger ON a.GLGUID = GeneralLedger.GLGUID " & _
                           "WHERE ( GeneralLedger.ClientGUID = '{0}' ) AND ( a.ClientQty > 1 OR a.ClientQty IS NULL ) " & _
                           "union " & _
                           "SELECT DISTINCT GeneralLedger.GLGUID, GeneralLedger.ClientGUID, " & _
                           "CASE WHEN GeneralLedger.GLTransactionTypeID = 1 THEN '00000000-0000-0000-0000-000000000000' ELSE InvoicesItems.InvoiceItemReferencedClientGUID END AS GLReferenceToClientGUID, " & _
                           "GeneralLedger.GLTransactionDateTime, " & _
                           "GeneralLedger.GLTransactionTypeID, GeneralLedger.GLAmount, GeneralLedger.GLID, GeneralLedger.GLPaidByClientEntryTypeID, " & _
                           "GeneralLedger.InvoicePrinted, GeneralLedger.InvoiceStatus " & _
                           "FROM (SELECT t.GLGUID, COUNT(InvoiceItemReferencedClientGUID) AS ClientQty FROM (SELECT DISTINCT GLGUID, InvoiceItemReferencedClientGUID FROM InvoicesItems) t GROUP BY t.GLGUID HAVING (COUNT(InvoiceItemReferencedClientGUID) > 0)) b " & _
                           "RIGHT OUTER JOIN GeneralLedger ON b.GLGUID = GeneralLedger.GLGUID " & _
                           "LEFT OUTER JOIN InvoicesItems ON InvoicesItems.GLGUID = GeneralLedger.GLGUID AND InvoicesItems.InvoiceItemReferencedClientGUID IS NOT NULL " & _
                           "WHERE ( b.ClientQty = 1 ) AND GeneralLedger.ClientGUID = '{0}' " & _
                           "ORDER BY GeneralLedger.GLTransactionDateTime DESC", _clientGUID)
    dt = da.GetDataTable(strSQL)
    _view.TransactionList = dt
  End Sub

  Private Sub GetThirdPartyTransactions()
    _view.ClientThirdPartyInvoices = vwClientThirdPartyInvoices.GetList(_clientGUID)
  End Sub

  Public Function GetAssociatedTransactions(ByVal transactionType As TransactionType, ByVal transactionGUID As Guid) As GeneralLedgerPaymentDataSet
    Dim da As IGeneralLedgerPaymentDataAdapter = DataAdapterFactory.GetGeneralLedgerPaymentDataAdapter()
    Dim ds As New GeneralLedgerPaymentDataSet
    ' A transaction type matching neither case fills nothing, so an empty dataset is returned.
    Select Case transactionType
      Case MPBF.TransactionType.Invoice
        da.FillByGLPaymentForGLGUID(ds, transactionGUID)
      Case MPBF.TransactionType.Payment
        da.FillByGLGUID(ds, transactionGUID)
    End Select
    Return ds
  End Function


  ''' <summary>
  ''' Only the transaction list is refreshed; the type list, price-edit flag and third-party
  ''' invoices keep their constructor values.
  ''' </summary>
  Public Sub ReloadTransactions()
    GetTransactions()
  End Sub

  Private Function GetTransactionTypes() As DataTable

    ' Two rows are added between BeginLoadData and EndLoadData, and AcceptChanges then marks them
    ' unchanged, so the lookup holds no pending additions.
    With TransactionTypeDatatable
      .Columns.Add("ID", GetType(System.Int32))
      .Columns.Add("TType", GetType(System.String))

      .BeginLoadData()
      Dim drTTypeI As DataRow = TransactionTypeDatatable.NewRow
      drTTypeI.Item(0) = 2
      drTTypeI.Item(1) = "I"
      .Rows.Add(drTTypeI)

      Dim drTTypeP As DataRow = TransactionTypeDatatable.NewRow
      drTTypeP.Item(0) = 1
      drTTypeP.Item(1) = "P"
      .Rows.Add(drTTypeP)
      .EndLoadData()
      .AcceptChanges()
    End With
    Return TransactionTypeDatatable
  End Function

End Class
