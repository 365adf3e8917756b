' Loads general-ledger transactions for the date range held by an ITransactions view and hands
' them back to that view as DataSets. Construction fills the view's client, payment method,
' location and practitioner lists. Each Fill method formats a SQL string with the view's FromDate
' and ToDate and runs it on a command from Config. It copies the rows into a DataTable whose
' columns come from the reader schema, then sets the view's TransactionList, or sets it to Nothing
' when the first query returns no rows. Some Fill methods run follow-up queries keyed on the first
' table's GUIDs to add payment details, referenced clients or a related invoice table.
Imports vellaLix.MPBF
Imports MPLicense


<Serializable()> Public Class TransactionsPresenter

#Region " Class Variables"
    ''' <summary>
    ''' View that supplies FromDate and ToDate to every Fill method and receives the lookup lists
    ''' and result DataSets.
    ''' </summary>
    Private _view As ITransactions
    Private _transactionListDA As IdpTransactionsByStartDateEndDateDataAdapter = DataAdapterFactory.GetdpTransactionsByStartDateEndDateDataAdapter()
    ''' <summary>
    ''' _transactionList backs the TransactionList property and is set to an empty dataset by the
    ''' public constructor.
    ''' </summary>
    Private _transactionList, _transactionList_ALL As dpTransactionsByStartDateEndDateDataSet
    Private _startDate, _endDate As DateTime
    Private _transactionType As TransactionType

    ''' <summary>
    ''' Returns every ledger row in the range, newest first, labelling type 2 as Invoice and every
    ''' other type as Payment. Subquery x sums ItemGSTAmount × ItemQuantity per invoice and subquery
    ''' y sums GeneralLedgerPaymentGST per payment, so each row has a value in at most the matching
    ''' one of InvoiceGST and PaymentGST. The Client column holds the GUID of the client in
    ''' GLReferenceToClientGUID, not a name. The upper bound is one day past {1}, exclusive, so
    ''' transactions late on the end day are still included.
    ''' </summary>
    Private sqlExtendedInvoicePayments As String = "SELECT GeneralLedger.GLGUID, CASE WHEN GLTransactionTypeID = 2 THEN 'Invoice' ELSE 'Payment' END AS TransactionType, " & _
                                                    "GeneralLedger.GLID, GeneralLedger.GLTransactionDateTime, GeneralLedger.GLAmount, PaymentTypes.PaymentType, " & _
                                                    "GeneralLedger.ClientGUID, Client_1.ClientGUID AS Client, Locations.Location, Users.UserFirstname + ' ' + Users.UserLastName AS Practitioner, " & _
                                                    "x.InvoiceGST, y.PaymentGST FROM GeneralLedger LEFT OUTER JOIN " & _
                                                    "(SELECT GLGUID, SUM(GeneralLedgerPaymentGST) AS PaymentGST FROM GeneralLedgerPayment GROUP BY GLGUID) AS y ON GeneralLedger.GLGUID = y.GLGUID LEFT OUTER JOIN " & _
                                                    "(SELECT GLGUID, SUM(ItemGSTAmount * ItemQuantity) AS InvoiceGST FROM InvoicesItems GROUP BY GLGUID) AS x ON " & _
                                                    "GeneralLedger.GLGUID = x.GLGUID LEFT OUTER JOIN " & _
                                                    "Users ON GeneralLedger.GLPractitionerID = Users.UserID LEFT OUTER JOIN Locations ON GeneralLedger.GLLocationID = Locations.LocationID LEFT OUTER JOIN " & _
                                                    "Client AS Client_1 ON GeneralLedger.GLReferenceToClientGUID = Client_1.ClientGUID LEFT OUTER JOIN Client ON GeneralLedger.ClientGUID = Client.ClientGUID LEFT OUTER JOIN " & _
                                                    "PaymentTypes ON GeneralLedger.GLPaymentTypeGUID = PaymentTypes.PaymentTypeGUID WHERE ( GeneralLedger.GLTransactionDateTime >= CONVERT(DATETIME, '{0}', 102) ) AND ( GeneralLedger.GLTransactionDateTime < DATEADD(day, 1, CONVERT(DATETIME, '{1}', 102)) ) " & _
                                                    "ORDER BY GeneralLedger.GLTransactionDateTime DESC "
    ''' <summary>
    ''' Sums per ledger row InvoiceTotal = (sell price + GST − discount) × quantity over its items.
    ''' For example, price 10, GST 1, discount 2 and quantity 3 gives 27, with InvoiceGSTTotal 3.
    ''' PaidAmount is the sum of allocations that point at the row, or 0 when there are none. The
    ''' string has no {0} or {1} placeholders and no date or type filter, so formatting it with the
    ''' view's dates leaves it unchanged.
    ''' </summary>
    Private Const sqlInvoicesString As String = "SELECT     GeneralLedger.GLGUID AS InvoiceGUID, GeneralLedger.ClientGUID, GeneralLedger.GLTransactionDateTime AS InvoiceDate, " & _
                                              "                      GeneralLedger.GLLocationID AS LocationID, GeneralLedger.GLPractitionerID AS InvoicePractitionerID, " & _
                                              "                       SUM(COALESCE ((InvoicesItems.InvoiceItemSellPrice + InvoicesItems.ItemGSTAmount - InvoicesItems.ItemDiscount) * InvoicesItems.ItemQuantity, " & _
                                              "                       0)) AS InvoiceTotal, SUM(COALESCE (InvoicesItems.ItemGSTAmount * InvoicesItems.ItemQuantity, 0)) AS InvoiceGSTTotal, " & _
                                              "                       GeneralLedger.GLID AS InvoiceID, GeneralLedger.InvoicePrinted, COALESCE(a.TotalAmountPaid,0) AS PaidAmount " & _
                                              "FROM         (SELECT     GLPaymentForGLGUID, SUM(COALESCE (AmountPaid, 0)) AS TotalAmountPaid " & _
                                              "                       FROM          GeneralLedgerPayment " & _
                                              "                       GROUP BY GLPaymentForGLGUID) AS a RIGHT OUTER JOIN " & _
                                              "                      GeneralLedger ON a.GLPaymentForGLGUID = GeneralLedger.GLGUID LEFT OUTER JOIN " & _
                                              "                      InvoicesItems ON GeneralLedger.GLGUID = InvoicesItems.GLGUID " & _
                                              "GROUP BY GeneralLedger.GLGUID, GeneralLedger.ClientGUID, GeneralLedger.GLTransactionDateTime, GeneralLedger.GLLocationID, " & _
                                              "                       GeneralLedger.GLPractitionerID, GeneralLedger.GLID, GeneralLedger.InvoicePrinted, a.TotalAmountPaid, " & _
                                              "                       GeneralLedger.GLTransactionTypeID  "

    ''' <summary>
    ''' Returns one row per allocation made by a type 1 payment to a ledger row dated within the
    ''' range. A payment made after the range still appears if the row it pays falls inside it.
    ''' PaymentTotal is the whole GLAmount of the payment, while PaidOffInvoice and
    ''' GSTPaidOffInvoice are the parts applied to this particular invoice. InvoiceID is the GLID of
    ''' the paid row.
    ''' </summary>
    Private Const sqlInvoicesPayments As String = "SELECT     GeneralLedger.GLGUID, GeneralLedger.ClientGUID, GeneralLedger.GLTransactionDateTime, GeneralLedger.GLLocationID, " & _
                                                  "                       GeneralLedger.GLPractitionerID, GeneralLedger.GLID, GeneralLedger.GLAmount AS PaymentTotal, GeneralLedger.GLPaymentBanked, " & _
                                                  "                       GeneralLedger.GLPaymentBankedDate, GeneralLedger.GLPaymentTypeGUID, GeneralLedger.ChequeNumber, " & _
                                                  "                       GeneralLedgerPayment.GLPaymentForGLGUID, GeneralLedgerPayment.AmountPaid AS PaidOffInvoice, " & _
                                                  "                       GeneralLedgerPayment.GeneralLedgerPaymentGST AS GSTPaidOffInvoice, GeneralLedger_1.GLID AS InvoiceID " & _
                                                  "FROM         GeneralLedger INNER JOIN " & _
                                                  "                       GeneralLedgerPayment ON GeneralLedger.GLGUID = GeneralLedgerPayment.GLGUID INNER JOIN " & _
                                                  "                       GeneralLedger AS GeneralLedger_1 ON GeneralLedgerPayment.GLPaymentForGLGUID = GeneralLedger_1.GLGUID " & _
                                                  "WHERE     (GeneralLedger.GLTransactionTypeID = 1) AND (GeneralLedgerPayment.GLPaymentForGLGUID IN " & _
                                                  "                          (SELECT GLGUID FROM GeneralLedger AS GeneralLedger1 " & _
                                                  "                             WHERE      (GLTransactionDateTime >= CONVERT(DATETIME, '{0}', 102)) AND (GLTransactionDateTime < DATEADD(day, 1, CONVERT(DATETIME, '{1}', 102))))) "

    ''' <summary>
    ''' Returns type 1 payments dated within the range, one row per payment GUID. TotalAmountPaid
    ''' and GSTAmount sum that payment's allocation rows and give 0 through COALESCE when the LEFT
    ''' JOIN finds none. The date test sits in HAVING on a grouped column, so it filters the same
    ''' rows a WHERE clause would.
    ''' </summary>
    Private Const sqlPaymentsString As String = "SELECT     GeneralLedger.GLGUID, GeneralLedger.ClientGUID, GeneralLedger.GLTransactionDateTime, GeneralLedger.GLLocationID, " & _
                                               "                       GeneralLedger.GLPractitionerID, GeneralLedger.GLID, GeneralLedger.GLAmount, GeneralLedger.GLPaymentBanked, " & _
                                               "                       GeneralLedger.GLPaymentBankedDate, GeneralLedger.GLPaymentTypeGUID, GeneralLedger.ChequeNumber, GeneralLedger.GLFullPartialPayment, " & _
                                               "                       SUM(COALESCE (GeneralLedgerPayment_1.AmountPaid, 0)) AS TotalAmountPaid, SUM(COALESCE (GeneralLedgerPayment_1.GeneralLedgerPaymentGST, 0)) " & _
                                               "                       AS GSTAmount " & _
                                               "FROM         GeneralLedger LEFT OUTER JOIN " & _
                                               "                       GeneralLedgerPayment AS GeneralLedgerPayment_1 ON GeneralLedger.GLGUID = GeneralLedgerPayment_1.GLGUID " & _
                                               "WHERE     (GeneralLedger.GLTransactionTypeID = 1) " & _
                                               "GROUP BY GeneralLedger.GLGUID, GeneralLedger.ClientGUID, GeneralLedger.GLTransactionDateTime, GeneralLedger.GLLocationID, " & _
                                               "                       GeneralLedger.GLPractitionerID, GeneralLedger.GLID, GeneralLedger.GLAmount, GeneralLedger.GLPaymentBankedDate, " & _
                                               "                       GeneralLedger.GLPaymentTypeGUID, GeneralLedger.ChequeNumber, GeneralLedger.GLFullPartialPayment, GeneralLedger.GLPaymentBanked " & _
                                               "HAVING      (GeneralLedger.GLTransactionDateTime >= CONVERT(DATETIME, '{0}', 102)) AND (GeneralLedger.GLTransactionDateTime < DATEADD(day, " & _
                                               "                       1, CONVERT(DATETIME, '{1}', 102))) "

    ''' <summary>
    ''' Returns one row per allocation whose paying ledger row (a.GLGUID) is a type 1 payment dated
    ''' within the range. Each row carries the type 2 invoice it pays, that invoice's item totals
    ''' and the payment's GLID as PaymentID. Grouping includes GeneralLedgerPaymentGUID, so an
    ''' invoice paid by two payments appears twice, once under each payment.
    ''' </summary>
    Private Const sqlPaymentsInvoices As String = "SELECT     GeneralLedger_2.GLGUID AS InvoiceGUID, GeneralLedger_2.ClientGUID, GeneralLedger_2.GLTransactionDateTime AS InvoiceDate, " & _
                                                   "                       GeneralLedger_2.GLLocationID AS LocationID, GeneralLedger_2.GLPractitionerID AS InvoicePractitionerID, " & _
                                                   "                       SUM(COALESCE ((InvoicesItems.InvoiceItemSellPrice + InvoicesItems.ItemGSTAmount - InvoicesItems.ItemDiscount) * InvoicesItems.ItemQuantity, " & _
                                                    "                      0)) AS InvoiceTotal, SUM(COALESCE (InvoicesItems.ItemGSTAmount * InvoicesItems.ItemQuantity, 0)) AS InvoiceGSTTotal, " & _
                                                    "                      GeneralLedger_2.GLID AS InvoiceID, GeneralLedger_2.InvoicePrinted, a.GLGUID, a.GeneralLedgerPaymentGUID, a.AmountPaid, a.GeneralLedgerPaymentGST, " & _
                                                    "                      GeneralLedger.GLID AS PaymentID " & _
                                                    "FROM         (SELECT     GeneralLedgerPaymentGUID, GLGUID, GLPaymentForGLGUID, AmountPaid, GeneralLedgerPaymentGST " & _
                                                    "                      FROM          GeneralLedgerPayment) AS a LEFT OUTER JOIN " & _
                                                    "                      GeneralLedger ON a.GLGUID = GeneralLedger.GLGUID RIGHT OUTER JOIN " & _
                                                    "                      GeneralLedger AS GeneralLedger_2 ON a.GLPaymentForGLGUID = GeneralLedger_2.GLGUID LEFT OUTER JOIN " & _
                                                    "                      InvoicesItems ON GeneralLedger_2.GLGUID = InvoicesItems.GLGUID " & _
                                                    "GROUP BY GeneralLedger_2.GLGUID, GeneralLedger_2.ClientGUID, GeneralLedger_2.GLTransactionDateTime, GeneralLedger_2.GLLocationID, " & _
                                                    "                       GeneralLedger_2.GLPractitionerID, GeneralLedger_2.GLID, GeneralLedger_2.InvoicePrinted, a.AmountPaid, GeneralLedger_2.GLTransactionTypeID, a.GLGUID, " & _
                                                    "                       a.GeneralLedgerPaymentGUID, a.GeneralLedgerPaymentGST, GeneralLedger.GLID " & _
                                                    "HAVING      (GeneralLedger_2.GLTransactionTypeID = 2) AND (a.GLGUID IN " & _
                                                    "                          (SELECT     GeneralLedger_1.GLGUID " & _
                                                    "                            FROM          GeneralLedger AS GeneralLedger_1 LEFT OUTER JOIN " & _
                                                    "                                                   GeneralLedgerPayment AS GeneralLedgerPayment_1 ON GeneralLedger_1.GLGUID = GeneralLedgerPayment_1.GLGUID " & _
                                                    "                            WHERE      (GeneralLedger_1.GLTransactionDateTime >= CONVERT(DATETIME, '{0}', 102)) AND (GeneralLedger_1.GLTransactionDateTime < DATEADD(day, 1, " & _
                                                    "                                                    CONVERT(DATETIME, '{1}', 102))) AND (GeneralLedger_1.GLTransactionTypeID = 1)))"

    ''' <summary>
    ''' Finds invoice items that reference a client, for the ledger GUIDs listed in {0}, and returns
    ''' the client's first and last name joined by a space. {0} must be a non-empty, comma-separated
    ''' list of quoted GUIDs as built by GetGuidList or GetGuidList2, because an empty IN () is not
    ''' valid SQL.
    ''' </summary>
    Private Const sqlGLReferenceToClientGUID As String = "SELECT InvoicesItems.GLGUID, InvoicesItems.InvoiceItemReferencedClientGUID, Client.FirstName + ' ' + Client.LastName AS Client " & _
                                                        "FROM InvoicesItems INNER JOIN Client ON InvoicesItems.InvoiceItemReferencedClientGUID = Client.ClientGUID " & _
                                                        "WHERE InvoicesItems.InvoiceItemReferencedClientGUID IS NOT NULL AND InvoicesItems.GLGUID IN ({0})"

    ''' <summary>
    ''' HAVING clause that keeps type 2 rows dated from {0} up to the end of day {1}. It is the same
    ''' clause that ends strInvoices.
    ''' </summary>
    Private Const sqlByInvoiceDate As String = "HAVING      (GeneralLedger.GLTransactionDateTime >= CONVERT(DATETIME, '{0}', 102) AND GeneralLedger.GLTransactionDateTime < DATEADD(day, 1, " & _
                                  "CONVERT(DATETIME, '{1}', 102)) AND (GeneralLedger.GLTransactionTypeID = 2)) "

    ''' <summary>
    ''' GetTransactionTypes fills this table with ID 2 for Invoice and ID 1 for Payment. These are
    ''' the GLTransactionTypeID values the queries test.
    ''' </summary>
    Private TransactionTypeDatatable As New DataTable


    ''' <summary>
    ''' Set by GetClientList during construction and exposed through ClientList.
    ''' </summary>
    Private _clientList As dpClientListDataSet
#End Region

#Region " Constructors"
    ''' <summary>
    ''' Starts the presenter with an empty transaction dataset and loads the view's lookup lists
    ''' straight away.
    ''' </summary>
    Public Sub New(ByVal view As ITransactions)
        Me.New(view, New dpTransactionsByStartDateEndDateDataSet)
    End Sub


    ''' <summary>
    ''' _view must be assigned before Init runs, because Init writes its lists into the view.
    ''' </summary>
    Private Sub New(ByVal view As ITransactions, ByVal TransactionList As dpTransactionsByStartDateEndDateDataSet)
        _transactionList = TransactionList
        _view = view
        Init()
    End Sub
    ''' <summary>
    ''' Makes four database reads, one for each list, each time a presenter is constructed. The
    ''' client list is also kept in _clientList.
    ''' </summary>
    Private Sub Init()
        _view.ClientList = GetClientList()
        _view.PaymentMethodList = GetPaymentMethodsList()
        _view.LocationList = GetLocationList()
        _view.PractitionerList = GetPractitionerList()

    End Sub
#End Region

#Region " Publics "

    ''' <summary>
    ''' Returns a TransactionList based from Start Date End Date
    ''' </summary>
    Public Property TransactionList() As dpTransactionsByStartDateEndDateDataSet
        Get
            Return _transactionList
        End Get
        Set(ByVal Value As dpTransactionsByStartDateEndDateDataSet)

            _transactionList = Value
        End Set
    End Property

    ''' <summary>
    ''' Fills a new practitioner dataset through the factory's adapter, passing False as the
    ''' adapter's second argument.
    ''' </summary>
    Private Function GetPractitionerList() As dpPractitionerListDataSet

        Dim da As IdpPractitionerListDataAdapter = DataAdapterFactory.GetdpPractitionerListDataAdapter()
        Dim usersDS As New dpPractitionerListDataSet
        da.Fill(usersDS, False)
        Return usersDS
    End Function

    ''' <summary>
    ''' Loads every location the adapter returns into a new dataset.
    ''' </summary>
    Private Function GetLocationList() As LocationsDataSet

        Dim da As ILocationsDataAdapter = DataAdapterFactory.GetLocationsDataAdapter()
        Dim ds As New LocationsDataSet
        da.Fill(ds)
        Return ds
    End Function

    ''' <summary>
    ''' Loads every payment type into a new dataset. The view uses this dataset for its payment
    ''' method list.
    ''' </summary>
    Private Function GetPaymentMethodsList() As PaymentTypesDataSet

        Dim da As IPaymentTypesDataAdapter = DataAdapterFactory.GetPaymentTypesDataAdapter()
        Dim ds As New PaymentTypesDataSet
        da.Fill(ds)
        Return ds
    End Function
    ''' <summary>
    ''' Stores the dataset in _clientList so ClientList returns the same instance the view received.
    ''' Config.IncludeInactiveClientsInClientList decides whether the adapter includes inactive
    ''' clients.
    ''' </summary>
    Private Function GetClientList() As dpClientListDataSet

        _clientList = New dpClientListDataSet
        Dim da As IdpClientListDataAdapter = DataAdapterFactory.GetdpClientListDataAdapter()
        da.Fill(_clientList, 0, 0, Config.IncludeInactiveClientsInClientList, True)
        Return _clientList

    End Function

    ''' <summary>
    ''' Builds the invoice view in three queries on one command. First it loads the invoices dated
    ''' in the range into Invoices. Next it loads their payment allocations into Payments and folds
    ''' them into payment columns on each invoice. Last it loads the clients referenced by invoice
    ''' items into a Client column. When no invoice is found, the follow-up queries are skipped and
    ''' the view gets Nothing.
    ''' </summary>
    Public Sub FillInvoicesList()
        Dim dbCommand As IDbCommand
        Dim sqlString As String = String.Empty
        ' Same as sqlInvoicesString plus a HAVING clause that keeps only type 2 rows dated in the
        ' range.
        Const strInvoices As String = "SELECT     GeneralLedger.GLGUID AS InvoiceGUID, GeneralLedger.ClientGUID, GeneralLedger.GLTransactionDateTime AS InvoiceDate, " & _
                                                 "                       GeneralLedger.GLLocationID AS LocationID, GeneralLedger.GLPractitionerID AS InvoicePractitionerID, " & _
                                                 "                       SUM(COALESCE ((InvoicesItems.InvoiceItemSellPrice + InvoicesItems.ItemGSTAmount - InvoicesItems.ItemDiscount) * InvoicesItems.ItemQuantity, " & _
                                                 "                       0)) AS InvoiceTotal, SUM(COALESCE (InvoicesItems.ItemGSTAmount * InvoicesItems.ItemQuantity, 0)) AS InvoiceGSTTotal, " & _
                                                 "                       GeneralLedger.GLID AS InvoiceID, GeneralLedger.InvoicePrinted, COALESCE(a.TotalAmountPaid,0) AS PaidAmount " & _
                                                 "FROM         (SELECT     GLPaymentForGLGUID, SUM(COALESCE (AmountPaid, 0)) AS TotalAmountPaid " & _
                                                 "                       FROM          GeneralLedgerPayment " & _
                                                 "                       GROUP BY GLPaymentForGLGUID) AS a RIGHT OUTER JOIN " & _
                                                 "                      GeneralLedger ON a.GLPaymentForGLGUID = GeneralLedger.GLGUID LEFT OUTER JOIN " & _
                                                 "                      InvoicesItems ON GeneralLedger.GLGUID = InvoicesItems.GLGUID " & _
                                                 "GROUP BY GeneralLedger.GLGUID, GeneralLedger.ClientGUID, GeneralLedger.GLTransactionDateTime, GeneralLedger.GLLocationID, " & _
                                                 "                       GeneralLedger.GLPractitionerID, GeneralLedger.GLID, GeneralLedger.InvoicePrinted, a.TotalAmountPaid, " & _
                                                 "                       GeneralLedger.GLTransactionTypeID  " & _
                                                 "HAVING      (GeneralLedger.GLTransactionDateTime >= CONVERT(DATETIME, '{0}', 102) AND GeneralLedger.GLTransactionDateTime < DATEADD(day, 1, " & _
                                                                        "CONVERT(DATETIME, '{1}', 102)) AND (GeneralLedger.GLTransactionTypeID = 2)) "

        dbCommand = Config.getDBCommand()

        sqlString = strInvoices

        With dbCommand
            .CommandType = CommandType.Text
            .CommandText = String.Format(sqlString, _view.FromDate, _view.ToDate)
            ' This reader is opened without CloseConnection. The connection is therefore closed by
            ' hand before the next Open, because opening a connection that is already open throws.
            .Connection.Open()

            Dim reader As IDataReader = .ExecuteReader
            Dim dt As DataTable = Nothing
            Dim ds As New DataSet

            ' The table is created on the first row, with columns named and typed from
            ' GetSchemaTable through Type.GetType on the DataType name, for example System.Guid.
            ' An empty result leaves dt as Nothing, and that is how the method detects that no
            ' invoices were found.
            While reader.Read
                If dt Is Nothing Then
                    dt = New DataTable("Invoices")

                    Dim schemaTable As DataTable = reader.GetSchemaTable
                    For Each dr As DataRow In schemaTable.Rows
                        dt.Columns.Add(dr("ColumnName").ToString, System.Type.GetType(dr("DataType").ToString))
                    Next
                End If

                Dim datarow As DataRow = dt.NewRow
                ' GetValues fills the array in reader column order, which matches the order the
                ' schema loop added the columns, so ItemArray lines up column by column.
                Dim objectArray(dt.Columns.Count - 1) As Object
                reader.GetValues(objectArray)
                datarow.ItemArray = objectArray
                dt.Rows.Add(datarow)

            End While

            If dt IsNot Nothing Then

                ' These columns start as DBNull in every row and are filled only by the payment
                ' and client loops below.
                dt.Columns.Add("Client", System.Type.GetType("System.String"))
                dt.Columns.Add("ClientQtyOnInvoice", System.Type.GetType("System.Int32"))

                dt.Columns.Add("PaymentID", System.Type.GetType("System.String"))
                dt.Columns.Add("PaymentDate", System.Type.GetType("System.DateTime"))
                dt.Columns.Add("PaymentMethod", System.Type.GetType("System.Guid"))
                dt.Columns.Add("PaymentAmount", System.Type.GetType("System.Decimal"))
                ds.Tables.Add(dt)

                If .Connection.State <> ConnectionState.Closed Then
                    .Connection.Close()
                End If

                .CommandText = String.Format(sqlInvoicesPayments, _view.FromDate, _view.ToDate)
                .Connection.Open()
                ' With CloseConnection the connection closes when this reader is closed. The State
                ' checks further down close it if it is still open.
                reader = .ExecuteReader(CommandBehavior.CloseConnection)

                Dim dtPaymentsNdxd As DataTable = Nothing
                While reader.Read
                    If dtPaymentsNdxd Is Nothing Then
                        dtPaymentsNdxd = New DataTable("Payments")

                        Dim schemaTable As DataTable = reader.GetSchemaTable
                        For Each dr As DataRow In schemaTable.Rows
                            dtPaymentsNdxd.Columns.Add(dr("ColumnName").ToString, System.Type.GetType(dr("DataType").ToString))
                        Next
                    End If

                    Dim drPayment As DataRow = dtPaymentsNdxd.NewRow
                    Dim objectArray(dtPaymentsNdxd.Columns.Count - 1) As Object
                    reader.GetValues(objectArray)
                    drPayment.ItemArray = objectArray
                    dtPaymentsNdxd.Rows.Add(drPayment)

                End While
                ' The Payments table and its relation are added only when at least one allocation
                ' exists. Otherwise the payment columns stay DBNull.
                If dtPaymentsNdxd IsNot Nothing Then
                    ds.Tables.Add(dtPaymentsNdxd)

                    'In order to use DataSet.Relations you MUST make sure that DataRelationship between parent - child 
                    '(the key is child property) is UNIQUE!
                    ds.Relations.Add("Payments", ds.Tables("Invoices").Columns("InvoiceGUID"), ds.Tables("Payments").Columns("GLPaymentForGLGUID"))

                    'dtPaymentsNdxd - represent child table

                    For Each drMaster As DataRow In ds.Tables("Invoices").Rows

                        ' Compares every invoice with every allocation. The first match copies the
                        ' payment's GLID, date, payment type and whole GLAmount, so a payment of
                        ' 100 split 60/40 over two invoices shows 100 on each. A second match
                        ' replaces PaymentID with Multiple* and clears amount, date and method to
                        ' DBNull.
                        For Each drChild As DataRow In ds.Tables("Payments").Rows

                            ' Object.Equals compares the boxed GUIDs by value. The differently
                            ' cased column name still resolves, because DataRow lookups by name
                            ' fall back to a case-insensitive match.
                            If Object.Equals(drMaster("InvoiceGUID"), drChild("GLPaymentFORGLGUID")) Then
                                If IsDBNull(drMaster("PaymentID")) Then
                                    drMaster("PaymentID") = drChild("GLID")
                                    drMaster("PaymentAmount") = drChild("PaymentTotal")
                                    drMaster("PaymentDate") = drChild("GLTransactionDateTime")
                                    drMaster("PaymentMethod") = drChild("GLPaymentTypeGUID")
                                Else
                                    drMaster("PaymentID") = "Multiple*"
                                    drMaster("PaymentAmount") = System.DBNull.Value
                                    drMaster("PaymentDate") = System.DBNull.Value
                                    drMaster("PaymentMethod") = System.DBNull.Value
                                End If
                            End If
                        Next

                    Next
                End If


                If .Connection.State <> ConnectionState.Closed Then
                    .Connection.Close()
                End If

                ' dt holds at least one invoice here, so the list is never empty and the IN clause
                ' stays valid.
                Dim strGuidList As String = GetGuidList(dt)
                .CommandText = String.Format(sqlGLReferenceToClientGUID, strGuidList)
                .Connection.Open()
                reader = .ExecuteReader(CommandBehavior.CloseConnection)

                Dim dtGLRef As DataTable = Nothing
                While reader.Read
                    If dtGLRef Is Nothing Then
                        dtGLRef = New DataTable("RefGLGUID")

                        Dim schemaTable As DataTable = reader.GetSchemaTable
                        For Each dr As DataRow In schemaTable.Rows
                            dtGLRef.Columns.Add(dr("ColumnName").ToString, System.Type.GetType(dr("DataType").ToString))
                        Next
                    End If

                    Dim drGLRef As DataRow = dtGLRef.NewRow
                    Dim objectArray(dtGLRef.Columns.Count - 1) As Object
                    reader.GetValues(objectArray)
                    drGLRef.ItemArray = objectArray
                    dtGLRef.Rows.Add(drGLRef)

                End While

                ' ClientQtyOnInvoice is set to 0 only inside this branch, so when no item
                ' references a client the column stays DBNull on every invoice.
                If dtGLRef IsNot Nothing Then

                    For Each drInvoicesRow As DataRow In ds.Tables("Invoices").Rows
                        drInvoicesRow("ClientQtyOnInvoice") = 0
                        For Each drGLRef As DataRow In dtGLRef.Rows
                            If Object.Equals(drInvoicesRow("InvoiceGUID"), drGLRef("GLGUID")) Then
                                ' The first referenced client sets Client and a count of 1. A
                                ' repeat of the same name changes nothing. A different name sets
                                ' *Multiple* and adds one to the count. Items referencing A, A, B
                                ' give *Multiple* and 2, while A, B, A gives 3, because A differs
                                ' from *Multiple*.
                                If IsDBNull(drInvoicesRow("Client")) AndAlso CInt(drInvoicesRow("ClientQtyOnInvoice")) = 0 Then
                                    drInvoicesRow("Client") = drGLRef("Client")
                                    drInvoicesRow("ClientQtyOnInvoice") = 1
                                Else
                                    If Not Object.Equals(drInvoicesRow("Client"), drGLRef("Client")) Then
                                        drInvoicesRow("Client") = "*Multiple*"
                                        drInvoicesRow("ClientQtyOnInvoice") = CInt(drInvoicesRow("ClientQtyOnInvoice")) + 1
                                    End If
                                End If
                            End If
                        Next
                    Next
                End If
                ' The DataSet holds Invoices and, when allocations exist, Payments together with
                ' their relation.
                _view.TransactionList = ds
            Else
                _view.TransactionList = Nothing
            End If

            ' Covers the path with no invoices, where the first connection was never closed.
            If .Connection.State <> ConnectionState.Closed Then
                .Connection.Close()
            End If
        End With
        dbCommand = Nothing
    End Sub

    ''' <summary>
    ''' Loads invoices and payments in the range into one flat ExtendedInvoicePayments table.
    ''' Invoice rows then get a ClientQtyOnInvoice count of the clients their items reference. The
    ''' Try/Finally makes sure the connection is closed even if a query or the row copying throws.
    ''' </summary>
    Public Sub FillExtendedInvoicesPaymentsList()
        Dim dbCommand As IDbCommand
        Dim sqlString As String = String.Empty
        dbCommand = Config.getDBCommand()

        sqlString = sqlExtendedInvoicePayments

        With dbCommand
            .CommandType = CommandType.Text
            .CommandText = String.Format(sqlString, _view.FromDate, _view.ToDate)
            .Connection.Open()
            Try
            ' The connection closes when this reader is closed. The explicit close below ensures
            ' it is closed before the second Open.
            Dim reader As IDataReader = .ExecuteReader(CommandBehavior.CloseConnection)
            Dim ds As New DataSet

            Dim dtInvPmnts As DataTable = Nothing
            While reader.Read
                If dtInvPmnts Is Nothing Then
                    dtInvPmnts = New DataTable("ExtendedInvoicePayments")

                    Dim schemaTable As DataTable = reader.GetSchemaTable
                    For Each dr As DataRow In schemaTable.Rows
                        dtInvPmnts.Columns.Add(dr("ColumnName").ToString, System.Type.GetType(dr("DataType").ToString))
                    Next
                End If

                Dim datarow As DataRow = dtInvPmnts.NewRow
                Dim objectArray(dtInvPmnts.Columns.Count - 1) As Object
                reader.GetValues(objectArray)
                datarow.ItemArray = objectArray
                dtInvPmnts.Rows.Add(datarow)

            End While

            If dtInvPmnts IsNot Nothing Then
                ds.Tables.Add(dtInvPmnts)
                ' The ClientQtyOnInvoice column is added to ds later, after ds has already been
                ' assigned to the view.
                _view.TransactionList = ds
            Else
                _view.TransactionList = Nothing
            End If

            If .Connection.State <> ConnectionState.Closed Then
                .Connection.Close()
            End If

            ' GetGuidList2 keeps only Invoice rows. When there are no rows or only payments, the
            ' list stays empty and the client query is skipped rather than run with an empty IN
            ' ().
            Dim strGuidList As String = String.Empty
            If dtInvPmnts IsNot Nothing Then
                strGuidList = GetGuidList2(dtInvPmnts)
            End If

            Dim dtGLRef As DataTable = Nothing
            If strGuidList.Length > 0 Then
                .CommandText = String.Format(sqlGLReferenceToClientGUID, strGuidList)
                .Connection.Open()
                reader = .ExecuteReader(System.Data.CommandBehavior.CloseConnection)

                While reader.Read
                    If dtGLRef Is Nothing Then
                        dtGLRef = New DataTable("RefGLGUID")

                        Dim schemaTable As DataTable = reader.GetSchemaTable
                        For Each dr As DataRow In schemaTable.Rows
                            dtGLRef.Columns.Add(dr("ColumnName").ToString, System.Type.GetType(dr("DataType").ToString))
                        Next
                    End If

                    Dim drGLRef As DataRow = dtGLRef.NewRow
                    Dim objectArray(dtGLRef.Columns.Count - 1) As Object
                    reader.GetValues(objectArray)
                    drGLRef.ItemArray = objectArray
                    dtGLRef.Rows.Add(drGLRef)

                End While
            End If

            ' The column is added only when some invoice item references a client. Otherwise the
            ' table has no ClientQtyOnInvoice column at all.
            If dtGLRef IsNot Nothing Then

                ds.Tables("ExtendedInvoicePayments").Columns.Add("ClientQtyOnInvoice", System.Type.GetType("System.Int32"))

                For Each drInvoicesRow As DataRow In ds.Tables("ExtendedInvoicePayments").Rows
                    drInvoicesRow("ClientQtyOnInvoice") = 0
                    For Each drGLRef As DataRow In dtGLRef.Rows
                        If Object.Equals(drInvoicesRow("GLGUID"), drGLRef("GLGUID")) Then
                            ' Client starts as the GUID from GLReferenceToClientGUID, not a name,
                            ' so the first branch applies only to rows without one. For items
                            ' referencing X then Y, X gives Client X and 1, Y sets DBNull and 2,
                            ' and a third Z keeps DBNull and makes 3. A row that already holds X
                            ' and meets item Y becomes DBNull and 1.
                            If IsDBNull(drInvoicesRow("Client")) AndAlso CInt(drInvoicesRow("ClientQtyOnInvoice")) = 0 Then
                                drInvoicesRow("Client") = drGLRef("InvoiceItemReferencedClientGUID")
                                drInvoicesRow("ClientQtyOnInvoice") = 1
                            Else
                                If Not Object.Equals(drInvoicesRow("Client"), drGLRef("InvoiceItemReferencedClientGUID")) Then
                                    drInvoicesRow("Client") = System.DBNull.Value
                                    drInvoicesRow("ClientQtyOnInvoice") = CInt(drInvoicesRow("ClientQtyOnInvoice")) + 1
                                End If
                            End If
                        End If
                    Next
                Next

            End If

            Finally
            ' Runs on both success and failure, closing whichever connection state the body left
            ' behind.
            If .Connection.State <> ConnectionState.Closed Then
                .Connection.Close()
            End If
            End Try
        End With
        dbCommand = Nothing

    End Sub

    ''' <summary>
    ''' Quotes each row's InvoiceGUID and joins the values with ", ", so two rows give 'g1', 'g2'.
    ''' An empty table returns an empty string. The table must have an InvoiceGUID column.
    ''' </summary>
    Private Function GetGuidList(ByVal dt As DataTable) As String
        If dt.Rows.Count = 0 Then Return ""
        Dim str As String = ""
        For Each dr As DataRow In dt.Rows
            If str.Length > 0 Then
                str &= ", "
            End If
            str &= "'" & dr("InvoiceGUID").ToString & "'"
        Next
        Return str
    End Function

    ''' <summary>
    ''' Uses GLGUID from rows whose TransactionType is Invoice, the label set by the CASE in
    ''' sqlExtendedInvoicePayments. It returns an empty string when no row is an invoice, even if
    ''' the table has rows.
    ''' </summary>
    Private Function GetGuidList2(ByVal dt As DataTable) As String
        If dt.Rows.Count = 0 Then Return ""
        Dim str As String = ""
        For Each dr As DataRow In dt.Rows

            If dr("TransactionType").ToString = "Invoice" Then
                If str.Length > 0 Then
                    str &= ", "
                End If
                str &= "'" & dr("GLGUID").ToString & "'"
            End If
        Next
        Return str
    End Function

    ''' <summary>
    ''' Loads the payments in the range into Payments and their allocations, with invoice details,
    ''' into Invoices. It then relates them on GLGUID so the view can move from a payment to the
    ''' invoices it pays. The relation's constraints hold because both queries select the same type
    ''' 1 payments in the same range, and Payments has one row per GLGUID.
    ''' </summary>
    Public Sub FillPaymentsList()
        Dim dbCommand As IDbCommand
        Dim sqlString As String = String.Empty

        dbCommand = Config.getDBCommand()
        sqlString = sqlPaymentsString

        With dbCommand
            .CommandType = CommandType.Text
            .CommandText = String.Format(sqlString, _view.FromDate, _view.ToDate)
            .Connection.Open()
            Dim reader As IDataReader = .ExecuteReader(CommandBehavior.CloseConnection)
            Dim dt As DataTable = Nothing
            Dim ds As New DataSet

            While reader.Read
                If dt Is Nothing Then
                    dt = New DataTable("Payments")

                    Dim schemaTable As DataTable = reader.GetSchemaTable
                    For Each dr As DataRow In schemaTable.Rows
                        dt.Columns.Add(dr("ColumnName").ToString, System.Type.GetType(dr("DataType").ToString))
                    Next
                End If

                Dim datarow As DataRow = dt.NewRow
                Dim objectArray(dt.Columns.Count - 1) As Object
                reader.GetValues(objectArray)
                datarow.ItemArray = objectArray
                dt.Rows.Add(datarow)

            End While

            If dt IsNot Nothing Then
                ds.Tables.Add(dt)

                ' Closed directly because the first reader does not close the connection, and Open
                ' would fail on an open connection.
                .Connection.Close()
                .CommandText = String.Format(sqlPaymentsInvoices, _view.FromDate, _view.ToDate)
                .Connection.Open()
                reader = .ExecuteReader(CommandBehavior.CloseConnection)
                Dim dtInvoices As DataTable = Nothing

                While reader.Read
                    If dtInvoices Is Nothing Then
                        dtInvoices = New DataTable("Invoices")

                        Dim schemaTable As DataTable = reader.GetSchemaTable
                        For Each dr As DataRow In schemaTable.Rows
                            dtInvoices.Columns.Add(dr("ColumnName").ToString, System.Type.GetType(dr("DataType").ToString))
                        Next
                    End If

                    Dim datarow As DataRow = dtInvoices.NewRow
                    Dim objectArray(dtInvoices.Columns.Count - 1) As Object
                    reader.GetValues(objectArray)
                    datarow.ItemArray = objectArray
                    dtInvoices.Rows.Add(datarow)

                End While
                ' If the payments have no allocations, the DataSet holds only Payments and no
                ' relation is added.
                If dtInvoices IsNot Nothing Then
                    ds.Tables.Add(dtInvoices)
                    ds.Relations.Add("Invoices", ds.Tables("Payments").Columns("GLGUID"), ds.Tables("Invoices").Columns("GLGUID"))
                End If

                _view.TransactionList = ds

            Else
                _view.TransactionList = Nothing
            End If

            If .Connection.State <> ConnectionState.Closed Then
                .Connection.Close()
            End If
        End With
        dbCommand = Nothing
    End Sub

    ''' <summary>
    ''' 0 selects the invoices dated in the range, and 1 selects sqlInvoicesString, which has no
    ''' date filter. Any other value leaves sqlString as String.Empty.
    ''' </summary>
    Public Sub FillTransactionList(ByVal TransactionDateType As Integer)
        Dim dbCommand As IDbCommand
        Dim sqlString As String = String.Empty
        Const strInvoices As String = "SELECT     GeneralLedger.GLGUID AS InvoiceGUID, GeneralLedger.ClientGUID, GeneralLedger.GLTransactionDateTime AS InvoiceDate, " & _
                                               "                       GeneralLedger.GLLocationID AS LocationID, GeneralLedger.GLPractitionerID AS InvoicePractitionerID, " & _
                                               "                       SUM(COALESCE ((InvoicesItems.InvoiceItemSellPrice + InvoicesItems.ItemGSTAmount - InvoicesItems.ItemDiscount) * InvoicesItems.ItemQuantity, " & _
                                               "                       0)) AS InvoiceTotal, SUM(COALESCE (InvoicesItems.ItemGSTAmount * InvoicesItems.ItemQuantity, 0)) AS InvoiceGSTTotal, " & _
                                               "                       GeneralLedger.GLID AS InvoiceID, GeneralLedger.InvoicePrinted, COALESCE(a.TotalAmountPaid,0) AS PaidAmount " & _
                                               "FROM         (SELECT     GLPaymentForGLGUID, SUM(COALESCE (AmountPaid, 0)) AS TotalAmountPaid " & _
                                               "                       FROM          GeneralLedgerPayment " & _
                                               "                       GROUP BY GLPaymentForGLGUID) AS a RIGHT OUTER JOIN " & _
                                               "                      GeneralLedger ON a.GLPaymentForGLGUID = GeneralLedger.GLGUID LEFT OUTER JOIN " & _
                                               "                      InvoicesItems ON GeneralLedger.GLGUID = InvoicesItems.GLGUID " & _
                                               "GROUP BY GeneralLedger.GLGUID, GeneralLedger.ClientGUID, GeneralLedger.GLTransactionDateTime, GeneralLedger.GLLocationID, " & _
                                               "                       GeneralLedger.GLPractitionerID, GeneralLedger.GLID, GeneralLedger.InvoicePrinted, a.TotalAmountPaid, " & _
                                               "                       GeneralLedger.GLTransactionTypeID  " & _
                                               "HAVING      (GeneralLedger.GLTransactionDateTime >= CONVERT(DATETIME, '{0}', 102) AND GeneralLedger.GLTransactionDateTime < DATEADD(day, 1, " & _
                                                                      "CONVERT(DATETIME, '{1}', 102)) AND (GeneralLedger.GLTransactionTypeID = 2)) "

        Select Case TransactionDateType
            Case 0
                sqlString = strInvoices
            Case 1
                sqlString = sqlInvoicesString
        End Select

        dbCommand = Config.getDBCommand()

        With dbCommand
            .CommandType = CommandType.Text
            .CommandText = String.Format(sqlString, _view.FromDate, _view.ToDate)
            .Connection.Open()

            Dim reader As IDataReader = .ExecuteReader(CommandBehavior.CloseConnection)
            Dim dt As DataTable = Nothing
            Dim ds As New DataSet

            While reader.Read
                If dt Is Nothing Then
                    ' The table is created without a name, so the DataSet gives it a default name
                    ' when it is added.
                    dt = New DataTable

                    Dim schemaTable As DataTable = reader.GetSchemaTable
                    For Each dr As DataRow In schemaTable.Rows
                        dt.Columns.Add(dr("ColumnName").ToString, System.Type.GetType(dr("DataType").ToString))
                    Next
                End If

                Dim datarow As DataRow = dt.NewRow
                Dim objectArray(dt.Columns.Count - 1) As Object
                reader.GetValues(objectArray)
                datarow.ItemArray = objectArray
                dt.Rows.Add(datarow)

            End While

            If dt IsNot Nothing Then
                ds.Tables.Add(dt)
                _view.TransactionList = ds
            Else
                _view.TransactionList = Nothing
            End If

            ' Closes the connection in every case, whether or not rows were found.
            .Connection.Close()
        End With

        dbCommand = Nothing
    End Sub

    ''' <summary>
    ''' Builds an empty table with a fixed, typed schema that combines invoice, payment, banking and
    ''' third-party billing fields in one row.
    ''' </summary>
    Private Function GetTransactionReportDatatable() As DataTable
        Dim dt As New DataTable

        With dt.Columns
            .Add("InvoiceGUID", System.Type.GetType("System.Guid"))
            .Add("ClientGUID", System.Type.GetType("System.Guid"))
            .Add("InvoiceDate", System.Type.GetType("System.DateTime"))
            .Add("LocationID", System.Type.GetType("System.Int32"))
            .Add("InvoicePractitionerID", System.Type.GetType("System.Int32"))
            .Add("PaidAmount", System.Type.GetType("System.Decimal"))

            .Add("PaymentDate", System.Type.GetType("System.DateTime"))
            .Add("PaymentTypeGUID", System.Type.GetType("System.Guid"))
            .Add("PaymentID", System.Type.GetType("System.Int32"))
            .Add("PaymentLocationID", System.Type.GetType("System.Int32"))
            .Add("PaymentBanked", System.Type.GetType("System.Boolean"))
            .Add("PaymentBankedDate", System.Type.GetType("System.DateTime"))

            .Add("InvoiceTotal", System.Type.GetType("System.Decimal"))
            .Add("InvoiceGSTTotal", System.Type.GetType("System.Decimal"))

            .Add("InvoiceID", System.Type.GetType("System.Int32"))
            .Add("GLPaidByClientEntryTypeID", System.Type.GetType("System.Int32"))
            .Add("GLThirdPartyBillableAmount", System.Type.GetType("System.Decimal"))
            .Add("InvoicePrinted", System.Type.GetType("System.Boolean"))
        End With

        Return dt
    End Function

    ''' <summary>
    ''' Adds columns to the shared TransactionTypeDatatable field. It must run at most once per
    ''' instance, because a second call would add ID and TType again and the column collection
    ''' rejects duplicate names.
    ''' </summary>
    Private Function GetTransactionTypes() As DataTable
        Dim dr As DataRow
        Dim drr As DataRow
        With TransactionTypeDatatable
            .Columns.Add("ID", GetType(Integer))
            .Columns.Add("TType", GetType(String))

            ' BeginLoadData suspends notifications and constraint checks while the two rows are
            ' added. AcceptChanges then marks the rows as Unchanged rather than Added.
            .BeginLoadData()
            dr = TransactionTypeDatatable.NewRow
            dr(0) = 2
            dr(1) = "Invoice"
            .Rows.Add(dr)

            drr = TransactionTypeDatatable.NewRow
            drr(0) = 1
            drr(1) = "Payment"
            .Rows.Add(drr)

            .EndLoadData()
            .AcceptChanges()

        End With
        Return TransactionTypeDatatable
    End Function

    ''' <summary>
    ''' Returns the list loaded at construction unless replaced. Setting it does not change the list
    ''' already given to the view.
    ''' </summary>
    Public Property ClientList() As MPBF.dpClientListDataSet
        Get
            Return _clientList
        End Get
        Set(ByVal Value As MPBF.dpClientListDataSet)
            _clientList = Value
        End Set
    End Property

#End Region

End Class
