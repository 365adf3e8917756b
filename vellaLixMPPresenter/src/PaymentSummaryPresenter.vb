' Loads ledger payments for a date range into a payment summary view and writes changes to their
' banked state back to the database. Building the presenter fills the view's lookup lists for
' payment types, locations, clients, invoices and practitioners. FillPaymentsList records the
' range and the banked filter, then GetPayments queries the ledger, keeps the raw result in
' _paymentList and gives the view a copy widened with each payment's linked invoice and
' practitioner. Save later takes the view's edited copy, matches changed rows back to _paymentList
' by GLGUID and issues one UPDATE per matched row.
Imports System.Windows.Forms
Imports vellaLix.MPBF
Imports DevExpress.XtraEditors
Imports MPLicense

<Serializable()> _
Public Class PaymentSummaryPresenter
    Private _view As IPaymentSummary
    ''' <summary>
    ''' Raw query result. ProcessChanges updates only rows whose GLGUID appears here, and Save does
    ''' nothing while it is Nothing.
    ''' </summary>
    Private _paymentList As DataTable
    ''' <summary>
    ''' Copy of _paymentList with InvoiceID and InvoicePractitionerID added; this is the table the
    ''' view displays and edits.
    ''' </summary>
    Private _paymentListClone As DataTable
    ''' <summary>
    ''' _startDate, _endDate and _bankedPayments are set together by FillPaymentsList just before it
    ''' calls GetPayments, which reads them.
    ''' </summary>
    Private _startDate As Date
    Private _endDate As Date
    Private _bankedPayments As Integer
    ''' <summary>
    ''' Filled by GetPaymentTypes and handed to the view as the same object.
    ''' </summary>
    Private _paymentTypesList As New PaymentTypesDataSet
    Private _paymentListDA As IGeneralLedgerDataAdapter1 = DataReaderFactory.GetInvoicesDataAdapter()
    Private _dppaymentListDA As IdpPaymentSummaryDataAdapter = DataAdapterFactory.GetdpPaymentSummaryDataAdapter()
    Public Sub New(ByVal view As IPaymentSummary)
        MyClass.New(view, New DataTable(), New PaymentTypesDataSet())
    End Sub
    Private Sub New(ByVal view As IPaymentSummary, ByVal PaymentList As DataTable, ByVal PaymentTypesList As PaymentTypesDataSet)
        _paymentList = PaymentList
        _view = view
        ' Init runs inside the constructor, so every lookup list is queried and assigned to the
        ' view while the presenter is being built.
        Init()
    End Sub

    Private Sub Init()
        GetPaymentTypes()
        GetLocations()
        GetClients()
        GetInvoiceList()
        GetPractitionerList()
    End Sub

    Private Sub GetPractitionerList()
        Dim dp As dpUserListDataSet = New dpUserListDataSet
        Dim da As IdpUserListDataAdapter
        da = DataAdapterFactory.GetdpUserListDataAdapter()

        da.Fill(dp, False)
        _view.UserList = dp
    End Sub

    Private Sub GetInvoiceList()

        Dim da As IdpInvoiceListDataAdapter = DataAdapterFactory.GetdpInvoiceListDataAdapter
        Dim dp As dpInvoiceListDataSet = New dpInvoiceListDataSet
        da.Fill(dp)

        _view.InvoiceList = dp

    End Sub

    Private Sub GetClients()
        Dim da As IdpClientListDataAdapter = DataAdapterFactory.GetdpClientListDataAdapter()
        Dim dp As dpClientListDataSet = New dpClientListDataSet
        da.Fill(dp, 0, 0, Config.IncludeInactiveClientsInClientList(), True)

        _view.ClientList = dp
    End Sub

    Private Sub GetLocations()
        Dim da As ILocationsDataAdapter = DataAdapterFactory.GetLocationsDataAdapter()
        Dim dp As New LocationsDataSet
        da.Fill(dp)

        _view.LocationsList = dp
    End Sub

    Private Sub GetPaymentTypes()
        Dim da As IPaymentTypesDataAdapter = DataAdapterFactory.GetPaymentTypesDataAdapter()
        da.Fill(_paymentTypesList)

        _view.PaymentTypesList = _paymentTypesList
    End Sub

    Public Property PaymentList() As DataTable
        Get
            Return _paymentList
        End Get
        Set(ByVal Value As DataTable)
            _paymentList = Value
        End Set
    End Property

    Public Sub FillPaymentsList(ByVal StartDate As Date, ByVal EndDate As Date, ByVal BankedPayments As Integer)
        _startDate = StartDate
        ' Pushes the end to the last second of EndDate's day: an EndDate at midnight becomes
        ' 23:59:59 that day, since 86399 is 24 * 3600 - 1 seconds.
        _endDate = DateAdd(DateInterval.Second, 86399, EndDate)
        _bankedPayments = BankedPayments
        GetPayments()

    End Sub

    Private Sub GetPayments()
        Dim SQL As String = "SELECT TM1.[GLGUID], TM1.[ClientGUID], TM1.[GLAmount], TM1.[GLPractitionerID], TM1.[GLTransactionDateTime], TM1.[ChequeNumber], TM1.[GLEntryCreatedBy], TM1.[GLPaymentTypeGUID], TM1.[GLTransactionNotes], TM1.[GLID], TM1.[GLLocationID], TM1.[GLPaymentBanked], TM1.[GLPaymentBankedDate], TM1.[GLTransactionTypeID] FROM [GeneralLedger] TM1 WHERE (TM1.[GLTransactionTypeID] = 1) and (TM1.[GLTransactionDateTime] >= convert( DATETIME,'{0}',102) and TM1.[GLTransactionDateTime] <= convert( DATETIME,'{1}',102))"
        Dim SQLBanked As String = "SELECT TM1.[GLGUID], TM1.[ClientGUID], TM1.[GLAmount], TM1.[GLPractitionerID], TM1.[GLTransactionDateTime], TM1.[ChequeNumber], TM1.[GLEntryCreatedBy], TM1.[GLPaymentTypeGUID], TM1.[GLTransactionNotes], TM1.[GLID], TM1.[GLLocationID], TM1.[GLPaymentBanked], TM1.[GLPaymentBankedDate], TM1.[GLTransactionTypeID] FROM [GeneralLedger] TM1 WHERE (TM1.[GLTransactionTypeID] = 1) and (TM1.[GLTransactionDateTime] >= convert( DATETIME,'{0}',102) and TM1.[GLTransactionDateTime] <= convert( DATETIME,'{1}',102)) and (TM1.[GLPaymentBanked] = {2})"
        Dim SQLToUse As String = ""

        ' Clear the datatable, then re-fill it
        _paymentList = Nothing

        ' A value of 0 returns all payments, 1 only rows with GLPaymentBanked = 0 and 2 only rows
        ' with GLPaymentBanked = 1, with the same date bounds in each case. Only day parts are
        ' sent. The lower bound is midnight of StartDate, and the upper bound is midnight of the
        ' day after _endDate, compared with <=.
        Select Case _bankedPayments
            Case 0
                SQLToUse = String.Format(SQL, Format(_startDate, "yyyy-MM-dd"), Format(DateAdd(DateInterval.Day, 1, _endDate), "yyyy-MM-dd"))
            Case 1
                SQLToUse = String.Format(SQLBanked, Format(_startDate, "yyyy-MM-dd"), Format(DateAdd(DateInterval.Day, 1, _endDate), "yyyy-MM-dd"), 0)
            Case 2
                SQLToUse = String.Format(SQLBanked, Format(_startDate, "yyyy-MM-dd"), Format(DateAdd(DateInterval.Day, 1, _endDate), "yyyy-MM-dd"), 1)
        End Select

        Dim dtb As New DataTableBuilder()

        _paymentList = dtb.GetDataTable(SQLToUse)

        ' When the builder returns Nothing the view is cleared rather than left showing the
        ' previous range.
        If Not IsNothing(_paymentList) Then
            ' Working on a copy keeps _paymentList a plain snapshot of the queried rows without
            ' the extra columns.
            _paymentListClone = AddColumnsToPaymentList(_paymentList.Copy())
            _paymentListClone = FillAdditionalColumns(_paymentListClone, _startDate, _endDate)
            _view.PaymentsList = _paymentListClone
        Else
            _view.PaymentsList = Nothing
        End If


    End Sub

    ''' <summary>
    ''' Both new columns start as DBNull in every row. FillAdditionalColumns relies on that to tell
    ''' a payment's first invoice match from a repeat.
    ''' </summary>
    Private Function AddColumnsToPaymentList(ByVal paymentList As DataTable) As DataTable
        With paymentList.Columns
            .Add("InvoiceID", Type.GetType("System.String"))
            .Add("InvoicePractitionerID", Type.GetType("System.Int32"))
        End With

        Return paymentList

    End Function

    Private Function FillAdditionalColumns(ByVal paymentList As DataTable, ByVal startDate As Date, ByVal endDate As Date) As DataTable

        ' Returns one row per payment-to-invoice link through GeneralLedgerPayment, giving the
        ' payment's GLGUID with the linked entry's GLID and practitioner. Its upper bound uses <,
        ' unlike the <= in the payment query.
        Dim SQL As String = "SELECT GeneralLedger.GLGUID, GeneralLedger_1.GLID AS InvoiceID, GeneralLedger_1.GLPractitionerID FROM GeneralLedger INNER JOIN GeneralLedgerPayment ON GeneralLedger.GLGUID = GeneralLedgerPayment.GLGUID INNER JOIN GeneralLedger AS GeneralLedger_1 ON GeneralLedgerPayment.GLPaymentForGLGUID = GeneralLedger_1.GLGUID WHERE     (GeneralLedger.GLTransactionTypeID = 1) AND (GeneralLedger.GLTransactionDateTime >= CONVERT(DATETIME, '{0}', 102) AND GeneralLedger.GLTransactionDateTime < CONVERT(DATETIME, '{1}', 102))"

        Dim dr As IDataReader

        Dim cmd As IDbCommand = Config.getDBCommand
        Dim dt As DataTable = Nothing

        Try
            With cmd
                .CommandText = String.Format(SQL, Format(startDate, "yyyy-MM-dd"), Format(DateAdd(DateInterval.Day, 1, endDate), "yyyy-MM-dd"))
                .Connection.Open()
                dr = .ExecuteReader()

                ' An exception is thrown if "Connection not open" so it is safe to use 'dr' from here on
                Do While dr.Read()
                    ' The column layout is taken from the first row read. With no rows dt stays
                    ' Nothing, and the payment list is returned with its new columns left empty.
                    If IsNothing(dt) Then
                        ' Populate the DataTable definition if it hasn't been done yet
                        dt = New DataTable("Invoices")
                        Dim myTable As DataTable
                        Dim row As DataRow

                        myTable = dr.GetSchemaTable()
                        ' For each field in the table...
                        For Each row In myTable.Rows
                            ' Add the field as a column in the data table.
                            dt.Columns.Add(row("ColumnName").ToString(), Type.GetType(row("DataType").ToString()))

                        Next
                    End If

                    ' Read data into a new row
                    Dim myNewRow As DataRow
                    myNewRow = dt.NewRow()
                    ' Sized to the column count so GetValues fills every field of the row at once.
                    Dim myValues(dt.Columns.Count - 1) As [Object]

                    ' Put all of the row values into an array so they
                    ' can all be assigned at once.
                    dr.GetValues(myValues)
                    myNewRow.ItemArray = myValues
                    dt.Rows.Add(myNewRow)

                Loop
            End With
        Finally
            ' Closes the connection even when the query or a read throws.
            cmd.Connection.Close()
        End Try

        If Not IsNothing(dt) Then
            ' Every link row is compared with every payment row. A payment with one link gets that
            ' invoice's GLID and practitioner. With two or more links, the second match finds
            ' InvoiceID already set and replaces it with "Multiple" and a null practitioner.
            For Each r1 As DataRow In dt.Rows
                For Each r2 As DataRow In paymentList.Rows
                    If Equals(r1("GLGUID"), r2("GLGUID")) Then
                        If IsDBNull(r2("InvoiceID")) Then
                            r2("InvoiceID") = r1("InvoiceID")
                            r2("InvoicePractitionerID") = r1("GLPractitionerID")
                        Else
                            r2("InvoiceID") = "Multiple"
                            r2("InvoicePractitionerID") = DBNull.Value
                        End If
                    End If
                Next
            Next
            ' Marks the filled values as unchanged so that GetChanges in ProcessChanges reports
            ' only edits made afterwards in the view.
            paymentList.AcceptChanges()
        End If

        Return paymentList

    End Function

    ''' <summary>
    ''' Writes back only those changed rows of the view's table whose GLGUID also appears in
    ''' _paymentList.
    ''' </summary>
    Private Sub ProcessChanges(ByVal paymentsList As DataTable)
        If Not IsNothing(paymentsList.GetChanges()) Then

            ' Set up a database command object
            Dim cmd As IDbCommand = Config.getDBCommand

            Dim Banked1SQL As String = "UPDATE GeneralLedger SET GLPaymentBanked = 1, GLPaymentBankedDate = CONVERT(DATETIME, '{0}', 102) WHERE GLGUID = '{1}'"
            Dim Banked0SQL As String = "UPDATE GeneralLedger SET GLPaymentBanked = 0, GLPaymentBankedDate = Null WHERE GLGUID = '{0}'"
            Dim UpdateSQL As String

            ' Loop through changes to Payment List and Update GL Table On Disk
            For Each r1 As DataRow In paymentsList.GetChanges.Rows
                For Each r2 As DataRow In _paymentList.Rows
                    If Equals(r1("GLGUID"), r2("GLGUID")) Then

                        ' The banked flag is derived from GLPaymentBankedDate alone. A null date
                        ' stores 0 and clears the date, and any other date stores 1 with that date
                        ' cut to its day part.
                        If IsDBNull(r1("GLPaymentBankedDate")) Then
                            UpdateSQL = String.Format(Banked0SQL, r1("GLGUID").ToString())
                        Else
                            UpdateSQL = String.Format(Banked1SQL, Format(r1("GLPaymentBankedDate"), "yyyy-MM-dd"), r1("GLGUID").ToString())
                        End If

                        cmd.CommandText = UpdateSQL
                        ' The connection is opened and closed around each statement, with no
                        ' transaction spanning the rows.
                        cmd.Connection.Open()
                        Try
                            cmd.ExecuteNonQuery()
                        Finally
                            cmd.Connection.Close()
                        End Try

                    End If
                Next
            Next
        End If
    End Sub

    Public Sub Save()
        Try
            ' There is nothing to write until FillPaymentsList has produced a result.
            If Not _paymentList Is Nothing Then

                ' Make any updates to the Payments Banked field
                ProcessChanges(_view.PaymentsList())


            End If
        Catch ex As Exception
            ' A concurrency error gets its own message. Any other exception is reported with
            ' its message, possibly after some rows were already updated.
            If ex.Message = "GeneralLedger was modified by another user." Then
                ' The concurrency case is recognised only by this exact message text, and any
                ' other wording goes to the generic error branch.
                XtraMessageBox.Show("Payment Records have been altered since this screen was displayed.  Click ""GO"" again to refresh your data.", "Records updated by another user", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                XtraMessageBox.Show("Payment Records could not be saved.  " & ex.Message, "Save failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub

End Class
