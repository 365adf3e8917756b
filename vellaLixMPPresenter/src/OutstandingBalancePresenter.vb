' Builds a per-client aged balance table for an IOutstandingBalance view, and hands that view a
' client list as soon as the presenter is created. GetOutstandingBalance loads each client's
' positive outstanding total. Depending on the report type, it then runs a set of date-bounded
' queries and copies their per-client balances into new Double columns on that same table. Each
' step opens the caller's command connection for its batch of queries and closes it in Finally, so
' the connection must be closed on entry. The day bands and the older monthly windows are measured
' from _baseDate.
Imports vellaLix.MPBF
Public Class OutstandingBalancePresenter
    ''' <summary>
    ''' Per client, takes the rounded type 2 GLAmount sum minus the rounded type 1 sum, with
    ''' COALESCE making a missing type 1 sum zero. Only clients whose result is above zero are kept,
    ''' and these rows are the ones the aging columns are later attached to.
    ''' </summary>
    Private Const str_OutstandingBalance As String = "SELECT x.ClientGUID, x.Outstanding FROM (SELECT a.ClientGUID, ROUND(a.Invoices,2) - ROUND(COALESCE (b.Payments, 0),2) AS Outstanding FROM (SELECT ClientGUID, SUM(GLAmount) AS Invoices FROM GeneralLedger GROUP BY ClientGUID, GLTransactionTypeID HAVING (GLTransactionTypeID = 2)) AS a LEFT OUTER JOIN (SELECT ClientGUID, SUM(GLAmount) AS Payments FROM GeneralLedger AS GeneralLedger_1 WHERE (GLTransactionTypeID = 1) GROUP BY ClientGUID) AS b ON a.ClientGUID = b.ClientGUID ) AS x WHERE  x.Outstanding > 0"
    Private _view As IOutstandingBalance
    ''' <summary>
    ''' Captured once when the presenter is created and never reassigned in this class, so a
    ''' long-lived instance keeps aging from its creation day.
    ''' </summary>
    Private _baseDate As Date = Today
    ''' <summary>
    ''' For each type 2 ledger entry dated from {0} inclusive to {1} exclusive, subtracts the
    ''' rounded AmountPaid of GeneralLedgerPayment rows pointing at it. It keeps entries with a
    ''' positive remainder, or with no payment row and a positive amount, then sums the remainders
    ''' per client as Balance. Because the windows are half-open, two windows that share a boundary
    ''' date never count the same entry twice.
    ''' </summary>
    Private STR_SQLTAB As String = "SELECT ClientGUID, SUM(InvoiceAmount) - SUM(AmountPaid) AS Balance FROM (SELECT     GeneralLedger.ClientGUID, GeneralLedger.GLTransactionDateTime, ROUND(GeneralLedger.GLAmount,2) AS InvoiceAmount, SUM(COALESCE (ROUND(GeneralLedgerPayment.AmountPaid,2), 0)) AS AmountPaid, GeneralLedger.GLAmount - SUM(COALESCE (GeneralLedgerPayment.AmountPaid, 0)) AS OutstandingBalance FROM GeneralLedger INNER JOIN Client ON GeneralLedger.ClientGUID = Client.ClientGUID LEFT OUTER JOIN GeneralLedgerPayment ON GeneralLedger.GLGUID = GeneralLedgerPayment.GLPaymentForGLGUID GROUP BY GeneralLedger.ClientGUID, GeneralLedger.GLTransactionTypeID, GeneralLedger.GLTransactionDateTime,  GeneralLedgerPayment.GLPaymentForGLGUID, GeneralLedger.GLAmount, GeneralLedger.GLGUID HAVING      (GeneralLedger.GLTransactionTypeID = 2) AND (ROUND(GeneralLedger.GLAmount,2) - SUM(COALESCE (ROUND(GeneralLedgerPayment.AmountPaid,2), 0)) > 0) AND  (GeneralLedger.GLTransactionDateTime >= CONVERT(DATETIME, '{0}', 102)) AND  (GeneralLedger.GLTransactionDateTime < CONVERT(DATETIME, '{1}', 102)) OR (GeneralLedger.GLTransactionTypeID = 2) AND (GeneralLedger.GLTransactionDateTime >= CONVERT(DATETIME, '{0}', 102)) AND  (GeneralLedger.GLTransactionDateTime < CONVERT(DATETIME, '{1}', 102)) AND  (GeneralLedgerPayment.GLPaymentForGLGUID IS NULL) AND (GeneralLedger.GLAmount > 0)) AS a GROUP BY ClientGUID"
    ''' <summary>
    ''' Same per-entry remainder logic as STR_SQLTAB, but with only an exclusive upper bound {0}, so
    ''' it collects every qualifying entry dated before that day.
    ''' </summary>
    Private STR_SQLRemainder As String = "SELECT ClientGUID, SUM(InvoiceAmount) - SUM(AmountPaid) AS Balance FROM (SELECT     GeneralLedger.ClientGUID, GeneralLedger.GLTransactionDateTime, ROUND(GeneralLedger.GLAmount,2) AS InvoiceAmount, SUM(COALESCE (ROUND(GeneralLedgerPayment.AmountPaid,2), 0)) AS AmountPaid, ROUND(GeneralLedger.GLAmount,2) - SUM(COALESCE (ROUND(GeneralLedgerPayment.AmountPaid,2), 0)) AS OutstandingBalance FROM          GeneralLedger INNER JOIN Client ON GeneralLedger.ClientGUID = Client.ClientGUID LEFT OUTER JOIN GeneralLedgerPayment ON GeneralLedger.GLGUID = GeneralLedgerPayment.GLPaymentForGLGUID GROUP BY GeneralLedger.ClientGUID, GeneralLedger.GLTransactionTypeID, GeneralLedger.GLTransactionDateTime,  GeneralLedgerPayment.GLPaymentForGLGUID, GeneralLedger.GLAmount, GeneralLedger.GLGUID HAVING      (GeneralLedger.GLTransactionTypeID = 2) AND (ROUND(GeneralLedger.GLAmount,2) - SUM(COALESCE (ROUND(GeneralLedgerPayment.AmountPaid,2), 0)) > 0) AND  (GeneralLedger.GLTransactionDateTime < CONVERT(DATETIME, '{0}', 102)) OR (GeneralLedger.GLTransactionTypeID = 2) AND (GeneralLedger.GLTransactionDateTime < CONVERT(DATETIME, '{0}', 102)) AND  (GeneralLedgerPayment.GLPaymentForGLGUID IS NULL) AND (GeneralLedger.GLAmount > 0)) AS a GROUP BY ClientGUID"
    ''' <summary>
    ''' The client list is fetched and assigned inside the constructor, so the view must already
    ''' accept a ClientList value when it is passed in.
    ''' </summary>
    Public Sub New(ByVal view As IOutstandingBalance)
        _view = view
        Init()
    End Sub
    Private Sub Init()
        GetClientList()
    End Sub
    Private Sub GetClientList()
        Dim da As IdpClientListDataAdapter = DataAdapterFactory.GetdpClientListDataAdapter()
        Dim ds As New dpClientListDataSet
        da.Fill(ds, 0, 0, True, False)
        _view.ClientList = ds
    End Sub
    ''' <summary>
    ''' cmd needs a connection that is set and closed, because this method opens it and the aging
    ''' method opens it again. ReportType 0 adds calendar-month columns and 1 adds 30/60/90-day
    ''' columns. Any other value returns only ClientGUID and Outstanding.
    ''' </summary>
    Public Function GetOutstandingBalance(ByVal cmd As IDbCommand, ByVal ReportType As Integer) As DataTable
        Dim dt As New DataTable
        Try
            With cmd
                .CommandType = CommandType.Text
                .CommandText = str_OutstandingBalance
                .Connection.Open()
                dt.Load(.ExecuteReader)
            End With
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "GetOutstandingBalance")
            Return Nothing
        Finally
            ' Also runs on the error path before Nothing is returned. This leaves the connection
            ' closed for the aging queries, which reopen it.
            cmd.Connection.Close()
        End Try
        Select Case ReportType
            Case 0
                dt = ProcessAgedBalanceMonthly(cmd, dt)
            Case 1
                dt = ProcessAgedBalance306090(cmd, dt)
        End Select
        Return dt
    End Function
    ''' <summary>
    ''' Runs all four bucket queries on one open connection, then adds four Double columns to the
    ''' passed table itself and returns that same instance. Each bucket is copied by scanning every
    ''' base row for a matching ClientGUID. A client missing from a bucket keeps DBNull in that
    ''' column, and bucket rows for clients not in the base table are dropped.
    ''' </summary>
    Private Function ProcessAgedBalance306090(ByVal cmd As IDbCommand, ByRef dt As DataTable) As DataTable
        Dim dtLast30 As New DataTable
        Dim dtLast31_60 As New DataTable
        Dim dtLast61_90 As New DataTable
        Dim dtRemainder As New DataTable
        With cmd
            .Connection.Open()
            ' If a query throws, the connection is still closed, but the exception reaches the
            ' caller of GetOutstandingBalance, because that method's own Try has already ended.
            Try
            ' Bands are counted in days back from _baseDate, not in months. For example, 0-30
            ' covers base minus 30 days up to and including the base date, and 31-60 covers base minus 60 up
            ' to base minus 30.
            .CommandText = String.Format(STR_SQLTAB, Format(DateMinus30, "yyyy-MM-dd"), Format(DateAdd(DateInterval.Day, 1, _baseDate), "yyyy-MM-dd"))
            dtLast30.Load(.ExecuteReader)

            ' DateMinus30 is the exclusive upper bound here and the inclusive lower bound of the
            ' 0-30 query, so an entry dated exactly that day lands only in 0-30.
            .CommandText = String.Format(STR_SQLTAB, Format(DateMinus60, "yyyy-MM-dd"), Format(DateMinus30, "yyyy-MM-dd"))
            dtLast31_60.Load(.ExecuteReader)

            .CommandText = String.Format(STR_SQLTAB, Format(DateMinus90, "yyyy-MM-dd"), Format(DateMinus60, "yyyy-MM-dd"))
            dtLast61_90.Load(.ExecuteReader)

            ' Everything dated before DateMinus90, which is the inclusive start of the 61-90 band,
            ' goes to Over90.
            .CommandText = String.Format(STR_SQLRemainder, Format(DateMinus90, "yyyy-MM-dd"))
            dtRemainder.Load(.ExecuteReader)
            Finally
            .Connection.Close()
            End Try
        End With
        dt.Columns.Add("0_30", Type.GetType("System.Double"))
        dt.Columns.Add("31_60", Type.GetType("System.Double"))
        dt.Columns.Add("61_90", Type.GetType("System.Double"))
        dt.Columns.Add("Over90", Type.GetType("System.Double"))
        For Each r1 As DataRow In dtLast30.Rows
            For Each r2 As DataRow In dt.Rows
                If r1("ClientGUID").Equals(r2("ClientGUID")) Then
                    r2("0_30") = r1("Balance")
                End If
            Next
        Next
        For Each r1 As DataRow In dtLast31_60.Rows
            For Each r2 As DataRow In dt.Rows
                If r1("ClientGUID").Equals(r2("ClientGUID")) Then
                    r2("31_60") = r1("Balance")
                End If
            Next
        Next
        For Each r1 As DataRow In dtLast61_90.Rows
            For Each r2 As DataRow In dt.Rows
                If r1("ClientGUID").Equals(r2("ClientGUID")) Then
                    r2("61_90") = r1("Balance")
                End If
            Next
        Next
        For Each r1 As DataRow In dtRemainder.Rows
            For Each r2 As DataRow In dt.Rows
                If r1("ClientGUID").Equals(r2("ClientGUID")) Then
                    r2("Over90") = r1("Balance")
                End If
            Next
        Next
        Return dt
    End Function
    ''' <summary>
    ''' Works like the day-based version, but with five calendar-month windows. dt is passed ByVal,
    ''' yet the new columns still appear on the caller's table, because DataTable is a reference
    ''' type.
    ''' </summary>
    Private Function ProcessAgedBalanceMonthly(ByVal cmd As IDbCommand, ByVal dt As DataTable) As DataTable
        Dim dtCurrent As New DataTable
        Dim dtLast As New DataTable
        Dim dt2Ago As New DataTable
        Dim dt3Ago As New DataTable
        Dim dtOver3Ago As New DataTable
        Dim d As Date
        With cmd
            .Connection.Open()
            Try
            ' Current runs from the first of Today's month up to tomorrow, exclusive, so entries
            ' dated today are included.
            .CommandText = String.Format(STR_SQLTAB, Format(New Date(Today.Year, Today.Month, 1), "yyyy-MM-dd"), Format(DateAdd(DateInterval.Day, 1, Today), "yyyy-MM-dd"))
            dtCurrent.Load(.ExecuteReader)

            ' For example, with a base date in month 5, d falls in month 4 and the window runs
            ' from the 1st of month 4 up to, but not including, the 1st of month 5. A base date in
            ' month 1 gives month 12 of the previous year. Only d's year and month are used, so
            ' DateAdd clamping the day of the month has no effect.
            d = DateAdd(DateInterval.Month, -1, _baseDate)
            .CommandText = String.Format(STR_SQLTAB, Format(New Date(d.Year, d.Month, 1), "yyyy-MM-dd"), Format(DateAdd(DateInterval.Month, 1, New Date(d.Year, d.Month, 1)), "yyyy-MM-dd"))
            dtLast.Load(.ExecuteReader)

            d = DateAdd(DateInterval.Month, -2, _baseDate)
            .CommandText = String.Format(STR_SQLTAB, Format(New Date(d.Year, d.Month, 1), "yyyy-MM-dd"), Format(DateAdd(DateInterval.Month, 1, New Date(d.Year, d.Month, 1)), "yyyy-MM-dd"))
            dt2Ago.Load(.ExecuteReader)

            d = DateAdd(DateInterval.Month, -3, _baseDate)
            .CommandText = String.Format(STR_SQLTAB, Format(New Date(d.Year, d.Month, 1), "yyyy-MM-dd"), Format(DateAdd(DateInterval.Month, 1, New Date(d.Year, d.Month, 1)), "yyyy-MM-dd"))
            dt3Ago.Load(.ExecuteReader)

            ' Reuses d from the 3-months-ago step, so this line must stay after that step.
            ' Everything before the first of that month counts as over three months old.
            .CommandText = String.Format(STR_SQLRemainder, Format(New Date(d.Year, d.Month, 1), "yyyy-MM-dd"))
            dtOver3Ago.Load(.ExecuteReader)

            Finally
            .Connection.Close()
            End Try
        End With
        dt.Columns.Add("Current", Type.GetType("System.Double"))
        dt.Columns.Add("LastMonth", Type.GetType("System.Double"))
        dt.Columns.Add("2MonthsAgo", Type.GetType("System.Double"))
        dt.Columns.Add("3MonthsAgo", Type.GetType("System.Double"))
        dt.Columns.Add("Over3MonthsAgo", Type.GetType("System.Double"))
        ' The bucket balances come from payments linked to each entry, not from the type 1 sums
        ' behind Outstanding, so these columns are filled independently of that figure.
        For Each r1 As DataRow In dtCurrent.Rows
            For Each r2 As DataRow In dt.Rows
                If r1("ClientGUID").Equals(r2("ClientGUID")) Then
                    r2("Current") = r1("Balance")
                End If
            Next
        Next
        For Each r1 As DataRow In dtLast.Rows
            For Each r2 As DataRow In dt.Rows
                If r1("ClientGUID").Equals(r2("ClientGUID")) Then
                    r2("LastMonth") = r1("Balance")
                End If
            Next
        Next
        For Each r1 As DataRow In dt2Ago.Rows
            For Each r2 As DataRow In dt.Rows
                If r1("ClientGUID").Equals(r2("ClientGUID")) Then
                    r2("2MonthsAgo") = r1("Balance")
                End If
            Next
        Next
        For Each r1 As DataRow In dt3Ago.Rows
            For Each r2 As DataRow In dt.Rows
                If r1("ClientGUID").Equals(r2("ClientGUID")) Then
                    r2("3MonthsAgo") = r1("Balance")
                End If
            Next
        Next
        For Each r1 As DataRow In dtOver3Ago.Rows
            For Each r2 As DataRow In dt.Rows
                If r1("ClientGUID").Equals(r2("ClientGUID")) Then
                    r2("Over3MonthsAgo") = r1("Balance")
                End If
            Next
        Next
        Return dt
    End Function
    ''' <summary>
    ''' Recomputed on every read from _baseDate, so the day bands and any caller reading these
    ''' properties use the same boundaries.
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
End Class
