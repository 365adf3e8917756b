' Builds and previews a client's statement of account. It uses one client's general ledger rows,
' the client and practice addresses, an ABN and an aged balance breakdown. The constructor loads
' the client and its address. FillStatement then sets the optional date range, loads the practice
' location, runs the ledger query, fills the report labels and computes opening and closing
' balances. It next runs the four aged-balance queries through TrialAgedBalance and finally opens
' the preview. The ledger query is not limited by date, so the range is applied twice: when the
' balances are summed, and row by row in the detail band's BeforePrint handler.
Imports DevExpress.Xpo
Imports DevExpress.XtraReports.UI
Imports vellaLix.MPBF
Imports vellaLix.MPBFSQL
Imports vellaLix.Data
Imports vellaLix.MPPresenter
Imports System.Data.SqlClient
Imports System.Drawing.Printing

Public Class StatementHelper

#Region "Inner classes"
    ''' <summary>
    ''' Computes one client's unpaid invoice totals in four age buckets, counted back from a base
    ''' date. All four queries run in the constructor, so the bucket properties are filled as soon
    ''' as the object exists.
    ''' </summary>
    Public Class TrialAgedBalance
        Dim _baseDate As Date = Nothing

        ''' <summary>
        ''' Placeholders: {0} is the inclusive window start, {1} the exclusive window end and {2}
        ''' the client GUID. The inner query keeps invoices (transaction type 2) dated in the
        ''' window. It keeps them either when the amount minus all linked payments is above zero, or
        ''' when no payment is linked and the amount is positive. The outer query returns invoiced
        ''' total minus paid total. When the client has no qualifying invoices it returns no row at
        ''' all.
        ''' </summary>
        Dim STR_SQLTAB As String = _
            "SELECT SUM(InvoiceAmount) - SUM(AmountPaid) AS Balance " & _
            "FROM (" & _
            "SELECT     GeneralLedger.ClientGUID, GeneralLedger.GLTransactionDateTime, GeneralLedger.GLAmount AS InvoiceAmount, " & _
            "SUM(COALESCE (GeneralLedgerPayment.AmountPaid, 0)) AS AmountPaid, " & _
            "GeneralLedger.GLAmount - SUM(COALESCE (GeneralLedgerPayment.AmountPaid, 0)) AS OutstandingBalance " & _
            "FROM          GeneralLedger INNER JOIN " & _
            "Client ON GeneralLedger.ClientGUID = Client.ClientGUID LEFT OUTER JOIN " & _
            "GeneralLedgerPayment ON GeneralLedger.GLGUID = GeneralLedgerPayment.GLPaymentForGLGUID " & _
            "GROUP BY GeneralLedger.ClientGUID, GeneralLedger.GLTransactionTypeID, GeneralLedger.GLTransactionDateTime,  " & _
            "GeneralLedgerPayment.GLPaymentForGLGUID, GeneralLedger.GLAmount, GeneralLedger.GLGUID " & _
            "HAVING      (GeneralLedger.GLTransactionTypeID = 2) AND (GeneralLedger.GLAmount - SUM(COALESCE (GeneralLedgerPayment.AmountPaid, 0)) > 0) AND  " & _
            "(GeneralLedger.GLTransactionDateTime >= CONVERT(DATETIME, '{0}', 102)) AND  " & _
            "(GeneralLedger.GLTransactionDateTime < CONVERT(DATETIME, '{1}', 102)) OR (GeneralLedger.GLTransactionTypeID = 2) AND " & _
            "(GeneralLedger.GLTransactionDateTime >= CONVERT(DATETIME, '{0}', 102)) AND  " & _
            "(GeneralLedger.GLTransactionDateTime < CONVERT(DATETIME, '{1}', 102)) AND  (GeneralLedgerPayment.GLPaymentForGLGUID IS NULL) " & _
            "AND (GeneralLedger.GLAmount > 0)" & _
            ") AS a " & _
            "GROUP BY ClientGUID HAVING (ClientGUID = '{2}')"

        ''' <summary>
        ''' Same query as STR_SQLTAB but with only an upper bound: {0} is the exclusive cutoff and
        ''' {1} the client GUID. It is used for everything older than 90 days.
        ''' </summary>
        Dim STR_SQLRemainder As String = _
    "SELECT SUM(InvoiceAmount) - SUM(AmountPaid) AS Balance " & _
    "FROM (" & _
    "SELECT     GeneralLedger.ClientGUID, GeneralLedger.GLTransactionDateTime, GeneralLedger.GLAmount AS InvoiceAmount, " & _
    "SUM(COALESCE (GeneralLedgerPayment.AmountPaid, 0)) AS AmountPaid, " & _
    "GeneralLedger.GLAmount - SUM(COALESCE (GeneralLedgerPayment.AmountPaid, 0)) AS OutstandingBalance " & _
    "FROM          GeneralLedger INNER JOIN " & _
    "Client ON GeneralLedger.ClientGUID = Client.ClientGUID LEFT OUTER JOIN " & _
    "GeneralLedgerPayment ON GeneralLedger.GLGUID = GeneralLedgerPayment.GLPaymentForGLGUID " & _
    "GROUP BY GeneralLedger.ClientGUID, GeneralLedger.GLTransactionTypeID, GeneralLedger.GLTransactionDateTime,  " & _
    "GeneralLedgerPayment.GLPaymentForGLGUID, GeneralLedger.GLAmount, GeneralLedger.GLGUID " & _
    "HAVING      (GeneralLedger.GLTransactionTypeID = 2) AND (GeneralLedger.GLAmount - SUM(COALESCE (GeneralLedgerPayment.AmountPaid, 0)) > 0) AND  " & _
    "(GeneralLedger.GLTransactionDateTime < CONVERT(DATETIME, '{0}', 102)) OR (GeneralLedger.GLTransactionTypeID = 2) AND " & _
    "(GeneralLedger.GLTransactionDateTime < CONVERT(DATETIME, '{0}', 102)) AND  (GeneralLedgerPayment.GLPaymentForGLGUID IS NULL) " & _
    "AND (GeneralLedger.GLAmount > 0)" & _
    ") AS a " & _
    "GROUP BY ClientGUID HAVING (ClientGUID = '{1}')"

        Private _dt As DataTable

        ''' <summary>
        ''' The base date must be set before ProcessTrialBalance runs, because the DateMinus
        ''' properties used to build each window are derived from it.
        ''' </summary>
        Sub New(ByVal clientGuid As Guid, ByVal BaseDate As Date)
            _baseDate = BaseDate
            ProcessTrialBalance(clientGuid)
        End Sub
        ''' <summary>
        ''' Runs four scalar queries on one opened connection. The bucket windows are [base-30,
        ''' base), [base-60, base-30) and [base-90, base-60), plus everything before base-90. If the
        ''' base date is day 100, the 0-30 bucket covers days 70 through 99, and day 70 itself never
        ''' falls in the 31-60 bucket.
        ''' </summary>
        Private Sub ProcessTrialBalance(ByVal clientGuid As Guid)
            Dim sc As IDbCommand = MPLicense.Config.getDBCommand

            Dim result As Object
            Try
            ' Dates are passed as yyyy-MM-dd text and converted on the server with CONVERT style
            ' 102. Any time of day on the base date is cut off, so the window ends at midnight.
            With sc
                .Connection.Open()

                'ThirtyDayBalance
                .CommandText = String.Format(STR_SQLTAB, Format(DateMinus30, "yyyy-MM-dd"), Format(_baseDate, "yyyy-MM-dd"), clientGuid)
                result = .ExecuteScalar()

                ' ExecuteScalar returns Nothing when the outer GROUP BY yields no row, which
                ' happens when the client has nothing outstanding in the window. That case becomes
                ' a zero bucket.
                If IsNothing(result) Then

                    ThirtyDays = 0

                Else

                    ThirtyDays = result

                End If

                'SixtyDayBalance
                .CommandText = String.Format(STR_SQLTAB, Format(DateMinus60, "yyyy-MM-dd"), Format(DateMinus30, "yyyy-MM-dd"), clientGuid)
                ' Cleared before each query so that a Nothing result cannot leave the previous
                ' bucket's value behind.
                result = Nothing
                result = .ExecuteScalar()

                If IsNothing(result) Then

                    SixtyDays = 0

                Else

                    SixtyDays = result

                End If

                'NinetyDayBalance
                .CommandText = String.Format(STR_SQLTAB, Format(DateMinus90, "yyyy-MM-dd"), Format(DateMinus60, "yyyy-MM-dd"), clientGuid)
                result = Nothing
                result = .ExecuteScalar()

                If IsNothing(result) Then

                    NinetyDays = 0

                Else

                    NinetyDays = result

                End If

                'Over90DayBalance
                .CommandText = String.Format(STR_SQLRemainder, Format(DateMinus90, "yyyy-MM-dd"), clientGuid)
                ' The over-90 query takes DateMinus90 as its only date, so it starts exactly where
                ' the 61-90 window's lower bound ends.
                result = Nothing
                result = .ExecuteScalar()

                If IsNothing(result) Then

                    OverNinetyDays = 0

                Else

                    OverNinetyDays = result

                End If

            End With
            Finally
                ' Runs even if opening the connection or a query throws, so the command is always
                ' closed and disposed after use.
                sc.Connection.Close()
                sc.Dispose()
            End Try

        End Sub

        ''' <summary>
        ''' Day arithmetic is done on the base date itself. A base date of day 100 gives day 70
        ''' here, day 40 for DateMinus60 and day 10 for DateMinus90.
        ''' </summary>
        Public ReadOnly Property DateMinus30() As Date
            Get
                Return DateAdd(DateInterval.Day, -30, _baseDate)
            End Get
        End Property

        Public ReadOnly Property DateMinus60() As Date
            Get
                Return DateAdd(DateInterval.Day, -60, _baseDate)
            End Get
        End Property

        Public ReadOnly Property DateMinus90() As Date
            Get
                Return DateAdd(DateInterval.Day, -90, _baseDate)
            End Get
        End Property

        ''' <summary>
        ''' Holds the 0-30 day bucket as a Double converted from the query's scalar result. The
        ''' value is positive when invoices exceed payments.
        ''' </summary>
        Public Property ThirtyDays() As Double

        Public Property SixtyDays() As Double

        Public Property NinetyDays() As Double

        Public Property OverNinetyDays() As Double

    End Class
    
#End Region

    ''' <summary>
    ''' Filled once in the constructor with the client's address rows. ProcessClientAddress later
    ''' reads the first row from this table.
    ''' </summary>
    Private _clientAddressDS As New MPBF.InvoicePrint3DataSet
    Private _clientAddressDA As MPBF.IInvoicePrint3DataAdapter = MPBF.DataAdapterFactory.GetInvoicePrint3DataAdapter
    Private _client As Client
    Private _data As DataTable
    Private _location As Locations
    ''' <summary>
    ''' Locations and the client are loaded through two separate units of work on the default data
    ''' layer.
    ''' </summary>
    Private _uowLocations As New UnitOfWork(XpoDefault.DataLayer)
    Private _practitionerID As Integer
    Private _uowClient As New UnitOfWork(XpoDefault.DataLayer)
    Private _clientGUID As Guid
    Private _userABN As String
    Private _endDate As DateTime
    Private _startDate As DateTime
    ''' <summary>
    ''' Declared WithEvents, but the detail band's BeforePrint handler is attached explicitly in the
    ''' constructor.
    ''' </summary>
    Private WithEvents _sTemplate As StatementOfAccount
    ''' <summary>
    ''' {0} is the client GUID. Each ledger row is grouped with the sum of its invoice items' GST
    ''' times quantity. Type 2 rows fill Debit, type 1 rows fill Credit and TransactionType is
    ''' 'Invoice' or 'Payment'. Amount is signed positive for type 1 and negative for every other
    ''' type. For example, an invoice of 100 and a payment of 40 give Amounts of -100 and +40. No
    ''' date filter is applied, and rows come back ordered by transaction time.
    ''' </summary>
    Dim STR_SQL As String = "SELECT GeneralLedger.ClientGUID, GeneralLedger.GLTransactionDateTime, GeneralLedger.GLID, SUM(InvoicesItems.ItemGSTAmount * InvoicesItems.ItemQuantity) AS GST, " & _
    "CASE WHEN GLTransactionTypeID = 2 THEN GLAmount END AS Debit, CASE WHEN GLTransactionTypeID = 1 THEN GLAmount END AS Credit, " & _
    "CASE WHEN GLTransactionTypeID = 1 THEN GLAmount ELSE GLAmount * - 1 END AS Amount, CASE WHEN GLTransactionTypeID = 2 THEN 'Invoice' " & _
    "ELSE 'Payment' END AS TransactionType FROM GeneralLedger LEFT OUTER JOIN " & _
    "InvoicesItems ON GeneralLedger.GLGUID = InvoicesItems.GLGUID GROUP BY GeneralLedger.GLTransactionDateTime, " & _
    "GeneralLedger.GLID, CASE WHEN GLTransactionTypeID = 2 THEN GLAmount END,  GeneralLedger.ClientGUID, " & _
    "CASE WHEN GLTransactionTypeID = 1 THEN GLAmount END, CASE WHEN GLTransactionTypeID = 1 THEN GLAmount ELSE (GLAmount * - 1) END, " & _
    "CASE WHEN GLTransactionTypeID = 2 THEN 'Invoice' ELSE 'Payment' END HAVING (GeneralLedger.ClientGUID = '{0}') " & _
    "ORDER BY GeneralLedger.GLTransactionDateTime"

    ''' <summary>
    ''' Expects a client with this GUID to exist, because its practitioner ID is read straight away.
    ''' After construction, call LoadStatementTemplate if needed and then one of the FillStatement
    ''' overloads.
    ''' </summary>
    Public Sub New(ByVal ClientGUID As Guid)
        _clientGUID = ClientGUID
        _sTemplate = New StatementOfAccount

        ' The address table is loaded here rather than during Fill, so later fills on the same
        ' instance reuse it.
        _clientAddressDA.Fill(_clientAddressDS, _clientGUID)

        _client = _uowClient.GetObjectByKey(Of Client)(_clientGUID)
        _practitionerID = _client.ClientPractitionerID

        ' Hooks row-level filtering, which hides detail rows outside the requested date range
        ' while the report prints.
        AddHandler _sTemplate.Detail.BeforePrint, AddressOf StatementDetail_BeforePrint

    End Sub

    ''' <summary>
    ''' Replaces the report layout with the given saved layout. Controls looked up later by name
    ''' through FindControl must exist in that layout to be filled.
    ''' </summary>
    Public Sub LoadStatementTemplate(ByVal Template As String)
        _sTemplate.LoadLayout(Template)
    End Sub

    ''' <summary>
    ''' Leaves _startDate and _endDate as they were. On a new instance they are Date.MinValue, which
    ''' means no range, no opening balance, an all-rows closing balance and no row filtering. After
    ''' a dated fill, the earlier range is kept.
    ''' </summary>
    Public Sub FillStatement()
        Fill()
    End Sub

    ''' <summary>
    ''' Both fields persist on the instance, so later parameterless fills reuse this range.
    ''' </summary>
    Public Sub FillStatement(ByVal StartDate As DateTime, ByVal EndDate As DateTime)
        _startDate = StartDate
        ' Ledger timestamps may carry a time of day. Using midnight of the following day as an
        ' exclusive cutoff takes in every transaction at any time on the end date.
        _endDate = DateAdd(DateInterval.Day, 1, EndDate) 'Date must be inclusive (ie if there is a transaction with the same date as EndDate then the record should be displayed)
        Fill()
    End Sub

    ''' <summary>
    ''' The practice location must be loaded first, because GetData ends up reading _location
    ''' through ProcessPracticeAddress.
    ''' </summary>
    Private Sub Fill()
        GetPracticeInfo()
        GetData()
    End Sub

    ''' <summary>
    ''' Always loads the location whose key is 0. ProcessPracticeAddress reads its properties
    ''' without a null check.
    ''' </summary>
    Private Sub GetPracticeInfo()
        _location = _uowLocations.GetObjectByKey(Of Locations)(0)
    End Sub

    ''' <summary>
    ''' Loads the ledger rows and binds them to the report, then fills the header labels and both
    ''' balances. It then builds the aged breakdown and opens the preview. The labels and balances
    ''' are set before the preview is shown.
    ''' </summary>
    Private Sub GetData()

        ' Formats the client GUID into the statement query's only placeholder.
        Dim _sql = String.Format(STR_SQL, _clientGUID)

        Dim b As New DataTableBuilder
        _data = b.GetDataTableStatement(_sql)

        ' Set datasource of report
        _sTemplate.DataSource = _data

        ' These steps each write to separate controls, so their relative order does not matter.
        ' All of them must run after the data and location are loaded.
        ProcessClientName()
        ProcessClientAddress()
        ProcessABN()
        ProcessPracticeName()
        ProcessPracticeAddress()
        SetOpeningClosingBalance()

        Dim baseDate As DateTime

        ' An unset DateTime equals Nothing, so this branch is taken when no end date was given.
        ' The base becomes tomorrow, which makes today's invoices fall in the 0-30 bucket.
        If _endDate.Equals(Nothing) Then

            baseDate = DateAdd(DateInterval.Day, 1, Today)

        Else

            baseDate = _endDate

            ' With a date range the aged table is hidden. The buckets are still computed and
            ' written to the text boxes below.
            _sTemplate.tblTrialAgedBalance.Visible = False

        End If

        'build object
        Dim tb As New TrialAgedBalance(_clientGUID, baseDate)

        'set values
        SetTrialAgedBalance(tb)


        ' Opens the report in a ribbon preview window. Each fill therefore ends by showing the
        ' statement.
        _sTemplate.ShowRibbonPreview()

    End Sub
    ''' <summary>
    ''' Writes each bucket as currency into its text box when that control exists in the layout.
    ''' Missing controls are skipped silently.
    ''' </summary>
    Private Sub SetTrialAgedBalance(ByVal tb As TrialAgedBalance)

        If _sTemplate.FindControl("txt90Plus", True) IsNot Nothing Then
            _sTemplate.FindControl("txt90Plus", True).Text = String.Format("{0:C}", tb.OverNinetyDays)
        End If

        If _sTemplate.FindControl("txt6190", True) IsNot Nothing Then
            _sTemplate.FindControl("txt6190", True).Text = String.Format("{0:C}", tb.NinetyDays)
        End If

        If _sTemplate.FindControl("txt3160", True) IsNot Nothing Then
            _sTemplate.FindControl("txt3160", True).Text = String.Format("{0:C}", tb.SixtyDays)
        End If

        If _sTemplate.FindControl("txt030", True) IsNot Nothing Then
            _sTemplate.FindControl("txt030", True).Text = String.Format("{0:C}", tb.ThirtyDays)
        End If


    End Sub
    ''' <summary>
    ''' Totals the signed Amount column. Because invoices are negative, a negative total means the
    ''' client owes money and is labelled Debit. A total of zero or more is labelled Credit.
    ''' </summary>
    Private Sub SetOpeningClosingBalance()

        Dim balance As Double = 0
        Dim dbCrOpen As String
        Dim drO As DataRow
        Dim dbCrClose As String
        Dim drC As DataRow


        ' The opening balance is shown only when a start date was given. It is the sum of every
        ' row strictly before the start. With rows of -100 and +40 both before the start, it shows
        ' -60 as Debit.
        If Not IsNothing(_data) AndAlso Not Date.MinValue.Equals(_startDate) Then

            For Each drO In _data.Rows
                If CDate(drO("GLTransactionDateTime")) < _startDate Then
                    balance += CDbl(drO("Amount"))
                End If
            Next

            If balance < 0 Then
                dbCrOpen = "Debit"
            Else
                dbCrOpen = "Credit"
            End If

            _sTemplate.lblOpeningBal.Text = String.Format("Opening Balance {0}  {1} ({2})  ", _
                                                            Format(_startDate, "dd/MM/yyyy"), _
                                                            Format(balance, "c"), _
                                                            dbCrOpen)
        Else

            _sTemplate.lblOpeningBal.Text = ""

        End If

        ' Reset so the closing total does not include the opening sum.
        balance = 0

        ' With an end date, the closing balance sums rows before the stored cutoff and displays
        ' the cutoff minus one day, which is the date the caller passed in.
        If Not IsNothing(_data) AndAlso Not Date.MinValue.Equals(_endDate) Then

            For Each drC In _data.Rows
                If CDate(drC("GLTransactionDateTime")) < _endDate Then ' "<" not "<=" because the cutoff date has already been moved forward one day
                    balance += CDbl(drC("Amount"))
                End If
            Next

            If balance < 0 Then
                dbCrClose = "Debit"
            Else
                dbCrClose = "Credit"
            End If

            _sTemplate.lblClosingBal.Text = String.Format("Closing Balance {0}  {1} ({2})  ", _
                                                            Format(DateAdd(DateInterval.Day, -1, _endDate), "dd/MM/yyyy"), _
                                                            Format(balance, "c"), _
                                                            dbCrClose)
        Else

            ' Without an end date, every ledger row is summed. The label shows only the amount,
            ' and the Debit/Credit word is computed but not displayed.
            For Each drC In _data.Rows
                balance += CDbl(drC("Amount"))
            Next

            If balance < 0 Then
                dbCrClose = "Debit"
            Else
                dbCrClose = "Credit"
            End If

            _sTemplate.lblClosingBal.Text = String.Format("Closing Balance {0}", _
                                                          Format(balance, "c"))

        End If

    End Sub
    ''' <summary>
    ''' Fills the practice name from application-level settings, or an empty string when none is
    ''' set.
    ''' </summary>
    Private Sub ProcessPracticeName()
        If _sTemplate.FindControl("PracticeNameValue", True) IsNot Nothing Then
            If Not String.IsNullOrEmpty(My.MyApplication.LANNEVEL.PracticeName) Then
                _sTemplate.FindControl("PracticeNameValue", True).Text = My.MyApplication.LANNEVEL.PracticeName
            Else
                _sTemplate.FindControl("PracticeNameValue", True).Text = String.Empty
            End If
        End If
    End Sub
    ''' <summary>
    ''' Chooses between the practitioner's own ABN and the business ABN. It relies on UseBusinessABN
    ''' having filled _userABN before that field is read.
    ''' </summary>
    Private Sub ProcessABN()
        If _sTemplate.FindControl("ABNValue", True) IsNot Nothing Then
            Dim result As Boolean = UseBusinessABN()

            If result = False Then

                If Not String.IsNullOrEmpty(_userABN) Then
                    _sTemplate.FindControl("ABNValue", True).Text = _userABN
                Else
                    _sTemplate.FindControl("ABNValue", True).Text = String.Empty
                End If

            ElseIf result = True Then
                If Not String.IsNullOrEmpty(My.MyApplication.LANNEVEL.ABN) Then
                    _sTemplate.FindControl("ABNValue", True).Text = My.MyApplication.LANNEVEL.ABN
                Else
                    _sTemplate.FindControl("ABNValue", True).Text = String.Empty
                End If
            Else

            End If


        End If
    End Sub
    ''' <summary>
    ''' Looks up the client's practitioner in Users by UserID. Returns True when no matching user
    ''' row is found. When the user is flagged not to use the business ABN, it stores that user's
    ''' ABN in _userABN as a side effect before returning False.
    ''' </summary>
    Private Function UseBusinessABN() As Boolean

        If String.IsNullOrEmpty(_practitionerID.ToString) Then
            Return True
        End If

        ' The session is disposed on leaving the Using block, including the early Return when the
        ' view is empty.
        Using ss As New Session(XpoDefault.DataLayer)
        Dim view As New XPView(ss, GetType(Users))

        view.CriteriaString = "UserID = " + _practitionerID.ToString
        With view.Properties
            .AddRange(New ViewProperty() { _
                New ViewProperty("UserID", SortDirection.None, "[UserID]", False, True), _
                New ViewProperty("UserUseBusinessABN", SortDirection.None, "[UserUseBusinessABN]", False, True), _
                New ViewProperty("UserABN", SortDirection.None, "[UserABN]", False, True)})
        End With


        ' Items in the view are read only after this count check, so Item(0) always exists below.
        If view.Count = 0 Then Return True

        Dim useBusiness As Boolean = CBool(view.Item(0)("UserUseBusinessABN"))

        If useBusiness = False Then _userABN = CStr(view.Item(0)("UserABN"))

        Return useBusiness
        End Using

    End Function
    Private Sub ProcessClientName()

        If _sTemplate.FindControl("ClientFirstLastName", True) IsNot Nothing Then
            _sTemplate.FindControl("ClientFirstLastName", True).Text = _client.ClientFirstLastName
        End If

    End Sub

    ''' <summary>
    ''' Only the first address row is ever used. Extra rows are ignored, and an empty table blanks
    ''' all three client address fields.
    ''' </summary>
    Private Sub ProcessClientAddress()

        ' Return the different address cases
        Select Case _clientAddressDS.Address.Rows.Count
            Case 0 'This should not be the case!!!
                If _sTemplate.FindControl("ClientAddressLine1Value", True) IsNot Nothing Then
                    _sTemplate.FindControl("ClientAddressLine1Value", True).Text = String.Empty
                End If
                If _sTemplate.FindControl("ClientAddressLine2Value", True) IsNot Nothing Then
                    _sTemplate.FindControl("ClientAddressLine2Value", True).Text = String.Empty
                End If
                If _sTemplate.FindControl("ClientSuburbPostcode", True) IsNot Nothing Then
                    _sTemplate.FindControl("ClientSuburbPostcode", True).Text = String.Empty
                End If

            Case 1
                GetAddressInfo(0)
            Case Else
                GetAddressInfo(0)
        End Select
    End Sub

    ''' <summary>
    ''' Each address field is blanked when its column is null, so text from an earlier fill does not
    ''' remain.
    ''' </summary>
    Private Sub GetAddressInfo(ByVal rowindex As Integer)
        ' Get the current row of data
        Dim r As InvoicePrint3DataSet.AddressRow = _clientAddressDS.Address(rowindex)

        ' AddressLine1
        If _sTemplate.FindControl("ClientAddressLine1Value", True) IsNot Nothing Then
            If Not r.IsAddressLine1Null Then
                _sTemplate.FindControl("ClientAddressLine1Value", True).Text = r.AddressLine1
            Else
                _sTemplate.FindControl("ClientAddressLine1Value", True).Text = String.Empty
            End If
        End If

        ' AddressLine2
        If _sTemplate.FindControl("ClientAddressLine2Value", True) IsNot Nothing Then
            If Not r.IsAddressLine2Null Then
                _sTemplate.FindControl("ClientAddressLine2Value", True).Text = r.AddressLine2
            Else
                _sTemplate.FindControl("ClientAddressLine2Value", True).Text = String.Empty
            End If
        End If

        ' SuburbPostcode
        If _sTemplate.FindControl("ClientSuburbPostcode", True) IsNot Nothing Then
            ' Suburb and postcode are shown only when the row has a postcode GUID.
            If Not r.IsPostcodeGUIDNull Then
                _sTemplate.FindControl("ClientSuburbPostcode", True).Text = r.Suburb & " " & r.Postcode
                If Not IsNothing(_sTemplate.FindControl("ClientAddressLine2Value", True)) Then
                    If _sTemplate.FindControl("ClientAddressLine2Value", True).Text = String.Empty Then
                        _sTemplate.FindControl("ClientAddressLine2Value", True).Text = _sTemplate.FindControl("ClientSuburbPostcode", True).Text
                        _sTemplate.FindControl("ClientSuburbPostcode", True).Text = String.Empty
                    End If
                End If
            Else
                _sTemplate.FindControl("ClientSuburbPostcode", True).Text = String.Empty
            End If
        End If

        ' Destroy our row reference
        r = Nothing

    End Sub

    ''' <summary>
    ''' Copies the practice location into the labels, and also into the duplicate "a"-suffixed
    ''' controls when the layout has them. Returns 0 in every case, and GetData ignores the result.
    ''' </summary>
    Private Function ProcessPracticeAddress() As Integer

        ' Get the Practice's address
        Dim _practiceLocation As Locations = _location

        If _sTemplate.FindControl("lblLocation", True) IsNot Nothing Then
            If Not IsNothing(_practiceLocation.Location) Then
                _sTemplate.FindControl("lblLocation", True).Text = _practiceLocation.Location
            Else
                _sTemplate.FindControl("lblLocation", True).Text = String.Empty
            End If
        End If

        If _sTemplate.FindControl("PracticeLocationAddressLine1", True) IsNot Nothing Then
            If Not IsNothing(_practiceLocation.LocationAddressLine1) Then
                _sTemplate.FindControl("PracticeLocationAddressLine1", True).Text = _practiceLocation.LocationAddressLine1
            Else
                _sTemplate.FindControl("PracticeLocationAddressLine1", True).Text = String.Empty
            End If
        End If
        If _sTemplate.FindControl("PracticeLocationAddressLine1a", True) IsNot Nothing Then
            If Not IsNothing(_practiceLocation.LocationAddressLine1) Then
                _sTemplate.FindControl("PracticeLocationAddressLine1a", True).Text = _practiceLocation.LocationAddressLine1
            Else
                _sTemplate.FindControl("PracticeLocationAddressLine1a", True).Text = String.Empty
            End If
        End If


        If _sTemplate.FindControl("PracticeLocationAddressLine2", True) IsNot Nothing Then
            If Not IsNothing(_practiceLocation.LocationAddressLine2) Then
                _sTemplate.FindControl("PracticeLocationAddressLine2", True).Text = _practiceLocation.LocationAddressLine2
            Else
                _sTemplate.FindControl("PracticeLocationAddressLine2", True).Text = String.Empty
            End If
        End If
        If _sTemplate.FindControl("PracticeLocationAddressLine2a", True) IsNot Nothing Then
            If Not IsNothing(_practiceLocation.LocationAddressLine2) Then
                _sTemplate.FindControl("PracticeLocationAddressLine2a", True).Text = _practiceLocation.LocationAddressLine2
            Else
                _sTemplate.FindControl("PracticeLocationAddressLine2a", True).Text = String.Empty
            End If
        End If
        ' SuburbPostcode is assigned without a null check, unlike the other location fields.
        If _sTemplate.FindControl("PracticeLocationSuburb", True) IsNot Nothing Then
            _sTemplate.FindControl("PracticeLocationSuburb", True).Text = _practiceLocation.SuburbPostcode
        End If
        If _sTemplate.FindControl("PracticeLocationSuburba", True) IsNot Nothing Then
            _sTemplate.FindControl("PracticeLocationSuburba", True).Text = _practiceLocation.SuburbPostcode
        End If
        If _sTemplate.FindControl("PracticeLocationPhone", True) IsNot Nothing Then
            If Not IsNothing(_practiceLocation.LocationPhone) Then
                _sTemplate.FindControl("PracticeLocationPhone", True).Text = _practiceLocation.LocationPhone
            Else
                _sTemplate.FindControl("PracticeLocationPhone", True).Text = String.Empty
            End If
        End If

        ' Destroy our location reference
        _practiceLocation = Nothing

        Return 0

    End Function

    ''' <summary>
    ''' Runs before each detail row prints. Setting e.Cancel suppresses that row, which is how the
    ''' date range is applied to the displayed lines.
    ''' </summary>
    Private Sub StatementDetail_BeforePrint(ByVal sender As Object, ByVal e As PrintEventArgs)

        ' No start date means no filtering at all. The end-date check below is reached only when a
        ' start date exists.
        If Date.MinValue.Equals(_startDate) Then Exit Sub

        ' Rows before the start are hidden, but they still count towards the opening balance
        ' computed from the full table.
        If CDate(_sTemplate.GetCurrentColumnValue("GLTransactionDateTime")) < _startDate Then
            e.Cancel = True
        End If

        ' The cutoff is already one day past the requested end date, so ">=" hides only rows after
        ' the end date.
        If Date.MinValue.Equals(_endDate) Then Exit Sub

        If CDate(_sTemplate.GetCurrentColumnValue("GLTransactionDateTime")) >= _endDate Then
            e.Cancel = True
        End If
    End Sub

End Class
