' Reads general-ledger rows joined to their client within a date range, optionally narrowed to one
' transaction type, into the GeneralLedger table of a typed dataset, either all at once or one
' page at a time. The typed Fill and FillPage overloads store their arguments in a cached
' parameter array and in the AV fields. executePrivate then builds the SELECT text and walks the
' reader, and for each ledger row it calls GetInvoiceGSTTotal to add up the GST of that entry's
' invoice items before the row is added. The DataSet-only overloads replay the values held in that
' parameter array, so those values must already be there, from an earlier typed call or set
' through GetFillParameters. GetRecordCount runs a COUNT over the same join and filters, and sort
' order comes from the Order list, which GetOrderString turns into ORDER BY text.
Option Explicit On
Option Strict On

Imports System.Data.Common
Imports System.Threading
Imports Deklarit.Data
Imports Deklarit.Utils

Namespace MPBF.SQL

    ''' <summary>
    ''' Read-only adapter: it satisfies IDataAdapter so it can be handed to code that expects one,
    ''' but Update throws and the schema members return fixed values; all reading goes through the
    ''' Fill, FillPage and GetRecordCount overloads.
    ''' </summary>
    Public Class dpTransactionsByStartDateEndDateDataAdapter
        Implements IDataAdapter, IdpTransactionsByStartDateEndDateDataAdapter

#Region "Private properties"

        ''' <summary>
        ''' Typed dataset being filled by the current call; executePrivate and AddRowGeneralledger
        ''' add rows to its GeneralLedger table, so it must be set before executePrivate runs.
        ''' </summary>
        Private dpTransactionsByStartDateEndDateSet As dpTransactionsByStartDateEndDateDataSet

        ''' <summary>
        ''' Transaction the connection is requested under; when it is Nothing at the start of a
        ''' fill, Initialize takes one from the thread's named data slot instead.
        ''' </summary>
        Private daCurrentTransaction As IDbTransaction

        Private filterCondition As String
        Private filterString As String
        Private filterStringCond As String
        ''' <summary>
        ''' orderString is the ORDER BY text built from Order with each attribute in its own
        ''' direction; reverseOrderString is the same list with every direction flipped. Both are
        ''' rebuilt on each fill, so changes to Order take effect on the next call.
        ''' </summary>
        Private orderString As String
        Private reverseOrderString As String
        ''' <summary>
        ''' List of OrderAttribute entries, empty after construction; an empty list makes the paged
        ''' queries fall back to ordering by GLGUID and leaves the unpaged query with no ORDER BY.
        ''' </summary>
        Private orderArray As ArrayList
        ''' <summary>
        ''' Cached parameters in fixed positions: 0 start date, 1 end date, 2 transaction type. They
        ''' also hold the last arguments, which the Fill and FillPage overloads without dates
        ''' replay.
        ''' </summary>
        Private fillDataParameters As DbParameter()
        Private rowGeneralLedger As dpTransactionsByStartDateEndDateDataSet.GeneralLedgerRow
        ''' <summary>
        ''' Filter values executePrivate reads: AV8StartDa and AV9EndDate hold the date arguments
        ''' after ResetMilliseconds, and AV10Transa holds the transaction type as an integer, where
        ''' 0 means no type filter.
        ''' </summary>
        Private AV10Transa As Integer
        Private m_RecordCount As Integer
        ''' <summary>
        ''' Per-row buffers: executePrivate reads each column of the current reader row into one of
        ''' the m_ fields and sets the matching m__...IsNull flag, then copies them into a new
        ''' dataset row, writing DBNull wherever a flag is set.
        ''' </summary>
        Private m_GLID As Integer
        Private m_GLTransactionTypeID As Integer
        Private m_GLAmount As Decimal
        ''' <summary>
        ''' Running GST total for the current ledger row, reset to 0 and recomputed by
        ''' GetInvoiceGSTTotal for every row; m_ItemGSTAmountTotal holds one invoice item's share of
        ''' it.
        ''' </summary>
        Private m_InvoiceGSTTotal As Decimal
        Private m_ItemGSTAmountTotal As Decimal
        ''' <summary>
        ''' SQL text of the command about to run; each query method overwrites it completely.
        ''' </summary>
        Private scmdbuf As String
        Private sWhereString As String
        Private m_WhereString As String
        Private dktmp_char2 As String
        Private dktmp_char1 As String
        Private sDynOrderString As String
        Private sDynRevOrderString As String
        Private sWhereSep As String
        Private AV8StartDa As DateTime
        Private AV9EndDate As DateTime
        Private m_GLTransactionDateTime As DateTime
        Private m__GLGUIDIsNull As Boolean
        Private m__GLIDIsNull As Boolean
        Private m__ClientGUIDIsNull As Boolean
        Private m__GLTransactionDateTimeIsNull As Boolean
        Private m__GLTransactionTypeIDIsNull As Boolean
        Private m__GLAmountIsNull As Boolean
        Private m__GLTransactionNotesIsNull As Boolean
        Private m__GLPaymentTypeGUIDIsNull As Boolean
        Private m__FriendlyClientIDIsNull As Boolean
        Private m__InvoiceGSTTotalIsNull As Boolean
        Private m_GLTransactionNotes As String
        Private m_FriendlyClientID As String
        Private m_GLGUID As Guid
        Private m_ClientGUID As Guid
        Private m_GLPaymentTypeGUID As Guid

        ''' <summary>
        ''' Data store created once in the constructor and shared by every call; connections and
        ''' commands come from it, and Cleanup disposes it at the end of each public read.
        ''' </summary>
        Private dsDefault As DataStore
        Private resourceManager As System.Resources.ResourceManager
        Private resourceManagerTables As System.Resources.ResourceManager

        ''' <summary>
        ''' Connection for the current call, fetched from dsDefault with the current transaction at
        ''' the start of each fill or count.
        ''' </summary>
        Private connDefault As ReadWriteConnection

        ''' <summary>
        ''' Command and reader pairs: Select1 runs the count, Select2 the main ledger query, and
        ''' InvoicesItemsSelect1 the per-row invoice item query, which runs while Select2's reader
        ''' is still open.
        ''' </summary>
        Private cmGeneralLedgerSelect1 As ReadWriteCommand
        Private GeneralLedgerSelect1 As IDataReader
        Private cmGeneralLedgerSelect2 As ReadWriteCommand
        Private GeneralLedgerSelect2 As IDataReader
        Private cmInvoicesItemsSelect1 As ReadWriteCommand
        Private InvoicesItemsSelect1 As IDataReader
#End Region

#Region "Public properties"
        ''' <summary>
        ''' Column expressions indexed by the Attribute enum value, so their order must match the
        ''' enum's member order exactly; TM1 is the ledger table and T2 the joined Client table in
        ''' executePrivate's queries.
        ''' </summary>
        Private Shared attributeNames() As String = {"TM1.[GLGUID]", "TM1.[GLID]", "TM1.[ClientGUID]", "TM1.[GLTransactionDateTime]", "TM1.[GLTransactionTypeID]", "TM1.[GLAmount]", "TM1.[GLTransactionNotes]", "TM1.[GLPaymentTypeGUID]", "T2.[FriendlyClientID]"}


        ''' <summary>
        ''' Builds the SQL Server data store from the configured connection string and starts with
        ''' an empty sort order, so both order strings begin as empty text.
        ''' </summary>
        Public Sub New()
            dsDefault = New DataStore(New SqlServer2005Handler(), _
                "System.Data.SqlClient", _
                Configuration.ConnectionString, _
                DeklaritTransaction.TransactionSlotName)

            ' Must run before the GetOrderString calls, which read Order.Count and would fail on a
            ' Nothing list.
            Init_order_Generalledger()

            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
        End Sub

#End Region

#Region "Public methods"

        ''' <summary>
        ''' Setting this before a fill makes the queries run under that transaction. Leaving it
        ''' Nothing lets Initialize pick up the thread-slot transaction.
        ''' </summary>
        Public Property Transaction() As IDbTransaction
            Get
                Return daCurrentTransaction
            End Get
            Set(ByVal Value As IDbTransaction)
                daCurrentTransaction = Value
            End Set
        End Property

        ''' <summary>
        ''' Sort list read by every fill; replacing it, or adding OrderAttribute items to it,
        ''' changes the ORDER BY of the next Fill or FillPage.
        ''' </summary>
        Public Property Order() As ArrayList
            Get
                Return orderArray
            End Get
            Set(ByVal Value As ArrayList)
                orderArray = Value
            End Set
        End Property

        ''' <summary>
        ''' Turns the sort list into ORDER BY text. An attribute keeps its own direction when its
        ''' ascending flag equals AscendingOrder and gets DESC otherwise, so passing False yields
        ''' the reverse order. For [GLID ascending, GLAmount descending] and True the result is "
        ''' ORDER BY  TM1.[GLID],  TM1.[GLAmount] DESC"; with False it is " ORDER BY  TM1.[GLID]
        ''' DESC,  TM1.[GLAmount]". An empty list gives an empty string.
        ''' </summary>
        Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
            Dim s As String = ""
            Dim Att As OrderAttribute
            Dim comma As String = ""

            If ListOrder.Count > 0 Then
                comma = " ORDER BY "
            End If

            For Each Att In ListOrder
                If Att.OrderAttributeAscending = AscendingOrder Then
                    s += comma + " " + Att.OrderAttributeString
                Else
                    s += comma + " " + Att.OrderAttributeString + " DESC"
                End If

                ' The first item is preceded by " ORDER BY "; every later item by a comma.
                comma = ", "
            Next

            Return s
        End Function

        ''' <summary>
        ''' Fixed at Passthrough; the setter discards its value.
        ''' </summary>
        Public Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
            Get
                Return MissingMappingAction.Passthrough
            End Get
            Set(ByVal Value As MissingMappingAction)

            End Set
        End Property

        ''' <summary>
        ''' Fixed at Ignore; assigning another value has no effect.
        ''' </summary>
        Public Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
            Get
                Return MissingSchemaAction.Ignore
            End Get
            Set(ByVal Value As MissingSchemaAction)

            End Set
        End Property

        ''' <summary>
        ''' Returns a new, empty collection on each read, so mappings added to it are neither kept
        ''' nor used.
        ''' </summary>
        Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
            Get
                Dim tables As New System.Data.Common.DataTableMappingCollection()
                Return tables
            End Get
        End Property

        ''' <summary>
        ''' Does not read the database or change the schema; it only returns the tables the dataset
        ''' already holds, in a new array of the same length.
        ''' </summary>
        Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
            Dim tables As DataTable()
            tables = New DataTable(dataSet.Tables.Count - 1) {}
            dataSet.Tables.CopyTo(tables, 0)
            Return tables
        End Function

        ''' <summary>
        ''' Writing back is not supported; any call throws InvalidOperationException.
        ''' </summary>
        Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update
            Throw New InvalidOperationException()
        End Function

        ''' <summary>
        ''' Creates the three parameters once through the SqlClient provider factory and returns the
        ''' same array afterwards; callers may set their Value properties, which the Fill and
        ''' FillPage overloads without dates then read.
        ''' </summary>
        Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
            If fillDataParameters Is Nothing Then
                Dim objFactory As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")

                Dim STARTDATE As DbParameter = objFactory.CreateParameter()
                STARTDATE.ParameterName = "StartDate"
                STARTDATE.DbType = DbType.DateTime
                Dim ENDDATE As DbParameter = objFactory.CreateParameter()
                ENDDATE.ParameterName = "EndDate"
                ENDDATE.DbType = DbType.DateTime
                Dim TRANSACTIONTYPEID As DbParameter = objFactory.CreateParameter()
                TRANSACTIONTYPEID.ParameterName = "TransactionTypeID"
                TRANSACTIONTYPEID.DbType = DbType.Int32
                fillDataParameters = New DbParameter() {STARTDATE, ENDDATE, TRANSACTIONTYPEID}
            End If
            Return fillDataParameters
        End Function

        ''' <summary>
        ''' Stores the arguments in the cached parameters, creating them first if needed, so later
        ''' overloads without dates can reuse them and executePrivate can check the type slot.
        ''' </summary>
        Private Sub SetFillParameters(ByVal startDate As DateTime, ByVal endDate As DateTime, ByVal transactionTypeID As TransactionType)
            If (fillDataParameters Is Nothing) Then
                GetFillParameters()
            End If

            fillDataParameters(0).Value = startDate
            fillDataParameters(1).Value = endDate
            fillDataParameters(2).Value = transactionTypeID
        End Sub

        ''' <summary>
        ''' Fills the whole result: executePrivate gets maxRows -1, which removes both the TOP limit
        ''' and the loop's row limit. Rows go into dataSet's GeneralLedger table; the Integer
        ''' returned is 0 (Nothing), not a row count.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As dpTransactionsByStartDateEndDateDataSet, ByVal startDate As DateTime, ByVal endDate As DateTime, ByVal transactionTypeID As TransactionType) As Integer Implements IdpTransactionsByStartDateEndDateDataAdapter.Fill
            ' Resets the per-call fields and, if no transaction is set, takes one from the thread
            ' slot, before the connection below is requested with it.
            Initialize()

            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                dpTransactionsByStartDateEndDateSet = dataSet

                SetFillParameters(startDate, endDate, transactionTypeID)

                ' executePrivate builds its filter from these fields, not from the parameters.
                AV8StartDa = DateTimeUtil.ResetMilliseconds(startDate)
                AV9EndDate = DateTimeUtil.ResetMilliseconds(endDate)
                AV10Transa = CType(transactionTypeID, Integer)

                ' Rebuilt here so changes made to Order since construction or the last call are
                ' used.
                orderString = GetOrderString(Order, True)
                reverseOrderString = GetOrderString(Order, False)

                executePrivate(0, -1)
            Finally
                ' Disposes the data store whether the query succeeds or throws.
                Cleanup()
            End Try

            Return Nothing
        End Function

        ''' <summary>
        ''' Same as the unpaged Fill but returns at most maxRows rows that follow the first startRow
        ''' rows of the sorted result; for startRow 20 and maxRows 10 the query keeps row numbers 21
        ''' to 30.
        ''' </summary>
        Public Overridable Function FillPage(ByVal dataSet As dpTransactionsByStartDateEndDateDataSet, ByVal startDate As DateTime, ByVal endDate As DateTime, ByVal transactionTypeID As TransactionType, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpTransactionsByStartDateEndDateDataAdapter.FillPage
            Initialize()

            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                dpTransactionsByStartDateEndDateSet = dataSet
                SetFillParameters(startDate, endDate, transactionTypeID)

                AV8StartDa = DateTimeUtil.ResetMilliseconds(startDate)
                AV9EndDate = DateTimeUtil.ResetMilliseconds(endDate)
                AV10Transa = CType(transactionTypeID, Integer)

                orderString = GetOrderString(Order, True)
                reverseOrderString = GetOrderString(Order, False)
                executePrivate(startRow, maxRows)
            Finally
                Cleanup()
            End Try

            Return Nothing
        End Function

        ''' <summary>
        ''' Counts matching ledger rows with the same join, date range and type filter as the fills,
        ''' without adding anything to a dataset. It does not call Initialize, so it uses whatever
        ''' transaction is already set.
        ''' </summary>
        Public Overridable Function GetRecordCount(ByVal startDate As DateTime, ByVal endDate As DateTime, ByVal transactionTypeID As TransactionType) As Integer Implements IdpTransactionsByStartDateEndDateDataAdapter.GetRecordCount

            Dim RecordCount As Integer

            Try
                SetFillParameters(startDate, endDate, transactionTypeID)
                RecordCount = GetInternalRecordCount(startDate, endDate, transactionTypeID)
            Finally
                Cleanup()
            End Try

            Return RecordCount
        End Function

        ''' <summary>
        ''' Builds a COUNT(*) over GeneralLedger joined to Client, with T1 as the ledger alias here
        ''' rather than TM1, and returns the single value it reads.
        ''' </summary>
        Private Function GetInternalRecordCount(ByVal startDate As DateTime, ByVal endDate As DateTime, ByVal transactionTypeID As TransactionType) As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            scmdbuf = "SELECT COUNT(*) FROM ([GeneralLedger] T1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = T1.[ClientGUID])"
            ' Both bounds are inclusive. A date not later than 1753-01-01 is replaced by that date
            ' written in style 112; a later date is formatted by TToC and converted with style
            ' 120.
            scmdbuf = scmdbuf + " WHERE (T1.[GLTransactionDateTime] >= " & CStr(Microsoft.VisualBasic.IIf((startDate > DateTimeUtil.YMDToD(1753, 1, 1)), "convert( DATETIME,'" & DateTimeUtil.TToC(startDate, 10, 8, 0, 0) & "',120)", "convert( DATETIME, '17530101', 112 )")) & " and T1.[GLTransactionDateTime] <= " & CStr(Microsoft.VisualBasic.IIf((endDate > DateTimeUtil.YMDToD(1753, 1, 1)), "convert( DATETIME,'" & DateTimeUtil.TToC(endDate, 10, 8, 0, 0) & "',120)", "convert( DATETIME, '17530101', 112 )")) & ")"
            sWhereString = ""

            ' A transaction type of 0 adds no clause, so every type is counted; any other value
            ' restricts the count to that GLTransactionTypeID.
            If (fillDataParameters(2).Value IsNot Nothing) AndAlso Not (transactionTypeID = 0) Then
                sWhereString = sWhereString + " and (T1.[GLTransactionTypeID] = " & StringUtil.Str(CDec(transactionTypeID), 5, 0) & ")"
            End If

            scmdbuf = (scmdbuf + sWhereString)
            cmGeneralLedgerSelect1 = connDefault.GetCommand(scmdbuf, False)
            cmGeneralLedgerSelect1.ErrorMask = (cmGeneralLedgerSelect1.ErrorMask Or CType(1, ErrorMask))
            GeneralLedgerSelect1 = cmGeneralLedgerSelect1.FetchData()

            ' A DBNull in the first column is reported as 0 rows.
            If (GeneralLedgerSelect1.IsDBNull(0)) Then
                m_RecordCount = 0
            Else
                m_RecordCount = GeneralLedgerSelect1.GetInt32(0)
            End If

            GeneralLedgerSelect1.Close()

            Return m_RecordCount
        End Function

        ''' <summary>
        ''' Generic IDataAdapter entry point. A typed dataset is filled directly; any other DataSet
        ''' gets a fresh typed dataset that is filled and then merged into it. Both paths replay the
        ''' dates and type last stored in the fill parameters.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IdpTransactionsByStartDateEndDateDataAdapter.Fill

            dpTransactionsByStartDateEndDateSet = TryCast(dataSet, dpTransactionsByStartDateEndDateDataSet)

            If Not dpTransactionsByStartDateEndDateSet Is Nothing Then
                Return Fill(dpTransactionsByStartDateEndDateSet)
            End If

            dpTransactionsByStartDateEndDateSet = New dpTransactionsByStartDateEndDateDataSet()
            Fill(dpTransactionsByStartDateEndDateSet)
            ' Merge brings the GeneralLedger table and its rows into the caller's dataset, adding
            ' the table if it is missing there.
            dataSet.Merge(dpTransactionsByStartDateEndDateSet)

            Return Nothing
        End Function

        ''' <summary>
        ''' Paged counterpart of the generic Fill, with the same typed-or-merge handling.
        ''' </summary>
        Public Overridable Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpTransactionsByStartDateEndDateDataAdapter.FillPage
            dpTransactionsByStartDateEndDateSet = TryCast(dataSet, dpTransactionsByStartDateEndDateDataSet)

            If Not dpTransactionsByStartDateEndDateSet Is Nothing Then
                Return FillPage(dpTransactionsByStartDateEndDateSet, startRow, maxRows)
            End If

            dpTransactionsByStartDateEndDateSet = New dpTransactionsByStartDateEndDateDataSet()
            FillPage(dpTransactionsByStartDateEndDateSet, startRow, maxRows)
            dataSet.Merge(dpTransactionsByStartDateEndDateSet)

            Return Nothing
        End Function

        ''' <summary>
        ''' Replays the last stored arguments. Each value is turned into text and parsed back, so
        ''' the stored values must be in a form DateTime.Parse and Integer.Parse accept; if the
        ''' parameters were never created it throws ArgumentException.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As dpTransactionsByStartDateEndDateDataSet) As Integer Implements IdpTransactionsByStartDateEndDateDataAdapter.Fill
            If (Not fillDataParameters Is Nothing) Then
                Me.Fill(dataSet, DateTime.Parse(fillDataParameters(0).Value.ToString()), DateTime.Parse(fillDataParameters(1).Value.ToString()), CType(Integer.Parse(fillDataParameters(2).Value.ToString()), TransactionType))
            Else
                Throw New ArgumentException()
            End If
            Return Nothing
        End Function

        ''' <summary>
        ''' Paged form of the replaying Fill, with the same preconditions on the stored parameters.
        ''' </summary>
        Public Overridable Function FillPage(ByVal dataSet As dpTransactionsByStartDateEndDateDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpTransactionsByStartDateEndDateDataAdapter.FillPage
            If (Not fillDataParameters Is Nothing) Then
                Me.FillPage(dataSet, DateTime.Parse(fillDataParameters(0).Value.ToString()), DateTime.Parse(fillDataParameters(1).Value.ToString()), CType(Integer.Parse(fillDataParameters(2).Value.ToString()), TransactionType), startRow, maxRows)
            Else
                Throw New ArgumentException()
            End If
            Return Nothing
        End Function


        ''' <summary>
        ''' One sort key for Order: the enum member chosen, its direction, and the column expression
        ''' looked up from attributeNames when it is constructed.
        ''' </summary>
        Public Class OrderAttribute
            Public OrderAttributeName As Attribute
            Public OrderAttributeAscending As Boolean
            Public OrderAttributeString As String

            Public Sub New(ByVal attributeName As Attribute, ByVal ascending As Boolean)
                Me.OrderAttributeName = attributeName
                Me.OrderAttributeAscending = ascending
                ' The Attribute value is used as an array index, so it must be a defined member;
                ' for GLAmount, value 5, the string is "TM1.[GLAmount]".
                Me.OrderAttributeString = attributeNames(CType(Me.OrderAttributeName, Integer))
            End Sub

            ' Default ascending sort
            Public Sub New(ByVal attributeName As Attribute)
                Me.OrderAttributeName = attributeName
                Me.OrderAttributeAscending = True
                Me.OrderAttributeString = attributeNames(CType(Me.OrderAttributeName, Integer))
            End Sub
        End Class

        ''' <summary>
        ''' Sortable columns; each member's numeric value is its position in attributeNames.
        ''' </summary>
        Enum Attribute
            GLGUID
            GLID
            ClientGUID
            GLTransactionDateTime
            GLTransactionTypeID
            GLAmount
            GLTransactionNotes
            GLPaymentTypeGUID
            FriendlyClientID
        End Enum
#End Region

#Region "Private methods"

        ''' <summary>
        ''' Builds and runs the main query for the current call and appends one GeneralLedger row
        ''' per result row. startRow and maxRows choose the query form: a negative maxRows reads
        ''' everything, startRow 0 uses TOP maxRows, and any other startRow numbers the sorted rows
        ''' with ROW_NUMBER and keeps a window. Before it runs, connDefault, the target dataset, the
        ''' AV fields and the cached parameters must already be set, which the typed Fill and
        ''' FillPage do.
        ''' </summary>
        Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)

            Dim whereCount As Integer

            m_WhereString = ""
            ' Same inclusive date bounds and 1753-01-01 substitution as the count query, with TM1
            ' as the ledger alias.
            m_WhereString = m_WhereString + " WHERE (TM1.[GLTransactionDateTime] >= " & CStr(Microsoft.VisualBasic.IIf((AV8StartDa > DateTimeUtil.YMDToD(1753, 1, 1)), "convert( DATETIME,'" & DateTimeUtil.TToC(AV8StartDa, 10, 8, 0, 0) & "',120)", "convert( DATETIME, '17530101', 112 )")) & " and TM1.[GLTransactionDateTime] <= " & CStr(Microsoft.VisualBasic.IIf((AV9EndDate > DateTimeUtil.YMDToD(1753, 1, 1)), "convert( DATETIME,'" & DateTimeUtil.TToC(AV9EndDate, 10, 8, 0, 0) & "',120)", "convert( DATETIME, '17530101', 112 )")) & ")"
            sWhereString = ""

            ' A transaction type of 0 means no type restriction.
            If (fillDataParameters(2).Value IsNot Nothing) AndAlso Not (AV10Transa = 0) Then
                sWhereString = sWhereString + " and (TM1.[GLTransactionTypeID] = " & StringUtil.Str(CDec(AV10Transa), 5, 0) & ")"
            End If

            m_WhereString = (m_WhereString + sWhereString)
            sDynOrderString = ""
            sDynRevOrderString = ""

            ' The dynamic order text is used only when the order string is not blank once trailing
            ' spaces are trimmed.
            If (String.Compare(orderString.TrimEnd(" "c), "".TrimEnd(" "c), False, System.Globalization.CultureInfo.CurrentCulture) <> 0) Then
                sDynOrderString = (sDynOrderString + orderString)
                sDynRevOrderString = (sDynRevOrderString + reverseOrderString)
            End If

            sWhereSep = ""

            If (String.Compare(m_WhereString.TrimEnd(" "c), "".TrimEnd(" "c), False, System.Globalization.CultureInfo.CurrentCulture) <> 0) Then
                sWhereSep = " AND "
            Else
                sWhereSep = " WHERE "
            End If

            ' For maxRows 10, startRow 0 gives SELECT TOP 10 and startRow 20 gives a subquery
            ' whose DK_PAGENUM is kept between 21 and 30. Both paged forms fall back to ORDER BY
            ' TM1.[GLGUID] when no order is set, since ROW_NUMBER requires an ORDER BY in its OVER
            ' clause and the TOP form then uses the same default.
            If Not maxRows < 0 Then
                If (startRow = 0) Then
                    scmdbuf = "SELECT TOP " & maxRows.ToString() & "  TM1.[GLGUID], TM1.[GLID], TM1.[ClientGUID], TM1.[GLTransactionDateTime], TM1.[GLTransactionTypeID], TM1.[GLAmount], TM1.[GLTransactionNotes], TM1.[GLPaymentTypeGUID], T2.[FriendlyClientID]" & _
                       "  FROM ([GeneralLedger] TM1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = TM1.[ClientGUID])" & m_WhereString & _
                       CStr(Microsoft.VisualBasic.IIf(sDynOrderString.Length = 0, " ORDER BY TM1.[GLGUID] ", sDynOrderString))
                Else
                    ' The inner query numbers every matching row in sort order and the outer WHERE
                    ' trims it to the page; SELECT * also returns DK_PAGENUM as a tenth column,
                    ' which the reading loop does not read.
                    scmdbuf = " SELECT * FROM ( SELECT  TM1.[GLGUID], TM1.[GLID], TM1.[ClientGUID], TM1.[GLTransactionDateTime], TM1.[GLTransactionTypeID], TM1.[GLAmount], TM1.[GLTransactionNotes], TM1.[GLPaymentTypeGUID], T2.[FriendlyClientID], ROW_NUMBER() OVER  ( " & _
                       CStr(Microsoft.VisualBasic.IIf(sDynOrderString.Length = 0, " ORDER BY TM1.[GLGUID] ", sDynOrderString)) + " ) AS DK_PAGENUM" & _
                       "   FROM ([GeneralLedger] TM1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = TM1.[ClientGUID]) " & m_WhereString & _
                       " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
                End If
            Else
                ' Unpaged form: sDynOrderString is appended as it is, so with an empty Order the
                ' rows come back in no defined order.
                scmdbuf = "SELECT TM1.[GLGUID], TM1.[GLID], TM1.[ClientGUID], TM1.[GLTransactionDateTime], TM1.[GLTransactionTypeID], TM1.[GLAmount], TM1.[GLTransactionNotes], TM1.[GLPaymentTypeGUID], T2.[FriendlyClientID]" & _
                   " FROM ([GeneralLedger] TM1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = TM1.[ClientGUID])" & m_WhereString & sDynOrderString
            End If

            cmGeneralLedgerSelect2 = connDefault.GetCommand(scmdbuf, False)
            cmGeneralLedgerSelect2.ErrorMask = (cmGeneralLedgerSelect2.ErrorMask Or CType(1, ErrorMask))
            GeneralLedgerSelect2 = cmGeneralLedgerSelect2.FetchData()

            whereCount = 0

            ' The loop reads the current row before calling Read(), so it relies on the reader
            ' already being on a row after FetchData, with HasMoreRows telling whether one exists.
            ' whereCount stops the loop at maxRows; with maxRows -1 it never matches, so every row
            ' is read.
            Do While (cmGeneralLedgerSelect2.HasMoreRows) AndAlso Not whereCount = maxRows
                m_GLGUID = dsDefault.Db.GetGuidNE(GeneralLedgerSelect2, 0, m__GLGUIDIsNull)
                m_GLID = dsDefault.Db.GetInt32(GeneralLedgerSelect2, 1, m__GLIDIsNull)
                m_ClientGUID = dsDefault.Db.GetGuidNE(GeneralLedgerSelect2, 2, m__ClientGUIDIsNull)
                m_GLTransactionDateTime = dsDefault.Db.GetDateTimeNE(GeneralLedgerSelect2, 3, m__GLTransactionDateTimeIsNull)
                m_GLTransactionTypeID = dsDefault.Db.GetInt32NE(GeneralLedgerSelect2, 4, m__GLTransactionTypeIDIsNull)
                m_GLAmount = dsDefault.Db.GetDecimal(GeneralLedgerSelect2, 5, m__GLAmountIsNull)
                m_GLTransactionNotes = dsDefault.Db.GetStringNE(GeneralLedgerSelect2, 6, m__GLTransactionNotesIsNull)
                m_GLPaymentTypeGUID = dsDefault.Db.GetGuid(GeneralLedgerSelect2, 7, m__GLPaymentTypeGUIDIsNull)
                m_FriendlyClientID = dsDefault.Db.GetString(GeneralLedgerSelect2, 8, m__FriendlyClientIDIsNull)
                m_FriendlyClientID = dsDefault.Db.GetString(GeneralLedgerSelect2, 8, m__FriendlyClientIDIsNull)

                ' Runs a second query for this row's GLGUID while the ledger reader is still open,
                ' leaving the sum in m_InvoiceGSTTotal for the row built below.
                Call GetInvoiceGSTTotal(m_GLGUID)

                rowGeneralLedger = dpTransactionsByStartDateEndDateSet.GeneralLedger.NewGeneralLedgerRow()

                ' Each null flag set by the reads above turns into DBNull in the row; otherwise
                ' the buffered value is stored.
                rowGeneralLedger("GLGUID") = IIf(m__GLGUIDIsNull, Convert.DBNull, m_GLGUID)
                rowGeneralLedger("GLID") = IIf(m__GLIDIsNull, Convert.DBNull, m_GLID)
                rowGeneralLedger("ClientGUID") = IIf(m__ClientGUIDIsNull, Convert.DBNull, m_ClientGUID)
                rowGeneralLedger("GLTransactionDateTime") = IIf(m__GLTransactionDateTimeIsNull, Convert.DBNull, m_GLTransactionDateTime)
                rowGeneralLedger("GLTransactionTypeID") = IIf(m__GLTransactionTypeIDIsNull, Convert.DBNull, m_GLTransactionTypeID)
                rowGeneralLedger("GLAmount") = IIf(m__GLAmountIsNull, Convert.DBNull, m_GLAmount)
                rowGeneralLedger("GLTransactionNotes") = IIf(m__GLTransactionNotesIsNull, Convert.DBNull, m_GLTransactionNotes)
                rowGeneralLedger("GLPaymentTypeGUID") = IIf(m__GLPaymentTypeGUIDIsNull, Convert.DBNull, m_GLPaymentTypeGUID)
                rowGeneralLedger("InvoiceGSTTotal") = IIf(m__InvoiceGSTTotalIsNull, Convert.DBNull, m_InvoiceGSTTotal)
                rowGeneralLedger("FriendlyClientID") = IIf(m__FriendlyClientIDIsNull, Convert.DBNull, m_FriendlyClientID)

                ' Called once per result row; this method does not clear rows already in the table
                ' from earlier calls.
                AddRowGeneralledger()

                whereCount = whereCount + 1
                cmGeneralLedgerSelect2.HasMoreRows = GeneralLedgerSelect2.Read()
            Loop

            GeneralLedgerSelect2.Close()

            Cleanup()


        End Sub

        ''' <summary>
        ''' Sets m_InvoiceGSTTotal to the sum of ItemGSTAmount times ItemQuantity over the invoice
        ''' items linked to GLGUID. For items (quantity 2, GST 1.50) and (quantity 1, GST 0.75) the
        ''' total is 3.00 + 0.75 = 3.75; with no linked items it stays 0.
        ''' </summary>
        Protected Sub GetInvoiceGSTTotal(ByVal GLGUID As Guid)
            m_InvoiceGSTTotal = 0
            cmInvoicesItemsSelect1 = connDefault.GetCommand("SELECT [InvoiceItemGUID], [ItemQuantity], [ItemGSTAmount] FROM [InvoicesItems] WHERE [GLGUID] = @GLGUID ", False)
            ' The @GLGUID parameter is added only when the command has none, so a command object
            ' that already carries it does not get a second one; its value is set again on every
            ' call.
            If cmInvoicesItemsSelect1.IDbCommand.Parameters.Count = 0 Then
                cmInvoicesItemsSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLGUID", DbType.Guid))
            End If

            cmInvoicesItemsSelect1.SetParameterGuid(0, GLGUID)
            cmInvoicesItemsSelect1.ErrorMask = (cmInvoicesItemsSelect1.ErrorMask Or CType(1, ErrorMask))
            InvoicesItemsSelect1 = cmInvoicesItemsSelect1.FetchData()
            Do While (cmInvoicesItemsSelect1.HasMoreRows)

                ' Column 2 is ItemGSTAmount and column 1 is ItemQuantity, following the SELECT
                ' list order.
                m_ItemGSTAmountTotal = InvoicesItemsSelect1.GetDecimal(2) * InvoicesItemsSelect1.GetInt32(1)

                m_InvoiceGSTTotal += m_ItemGSTAmountTotal
                cmInvoicesItemsSelect1.HasMoreRows = InvoicesItemsSelect1.Read()
            Loop

            InvoicesItemsSelect1.Close()
        End Sub

        ''' <summary>
        ''' Disposes the data store created in the constructor; every fill, paged fill and count
        ''' reaches it.
        ''' </summary>
        Protected Sub Cleanup()
            dsDefault.Dispose()
        End Sub

        Private Sub AddRowGeneralledger()
            dpTransactionsByStartDateEndDateSet.GeneralLedger.AddGeneralLedgerRow(rowGeneralLedger)
            ' AcceptChanges marks the new row Unchanged, so the dataset does not report the loaded
            ' rows as pending inserts.
            rowGeneralLedger.AcceptChanges()
        End Sub

        ''' <summary>
        ''' Starts with an empty sort list; the constructor calls this before building the order
        ''' strings.
        ''' </summary>
        Private Sub Init_order_Generalledger()
            Order = New ArrayList()
        End Sub

        ''' <summary>
        ''' Column expression for one Attribute, the same lookup OrderAttribute performs.
        ''' </summary>
        Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
            Return attributeNames(CType(attribute, Integer))
        End Function

        ''' <summary>
        ''' Resets the per-call fields to their defaults before each fill, so the SQL text and row
        ''' buffers start empty. It also loads the resource managers, and when no transaction is set
        ''' it reads one from the thread's named data slot, which Fill then uses when it requests
        ''' the connection.
        ''' </summary>
        Private Sub Initialize()
            resourceManager = Deklarit.Utils.ResourceManager.Instance
            resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
            ' method level field initialization 

            AV8StartDa = New DateTime()
            AV9EndDate = New DateTime()
            AV10Transa = Nothing
            scmdbuf = ""
            sWhereString = ""
            m_RecordCount = Nothing
            m_WhereString = ""

            dktmp_char2 = ""
            dktmp_char1 = ""
            sDynOrderString = ""
            sDynRevOrderString = ""
            sWhereSep = ""

            ' member variable initialization 

            m__GLGUIDIsNull = False
            m_GLGUID = New Guid()
            m__GLIDIsNull = False
            m_GLID = Nothing
            m__ClientGUIDIsNull = False
            m_ClientGUID = New Guid()
            m__GLTransactionDateTimeIsNull = False
            m_GLTransactionDateTime = New DateTime()
            m__GLTransactionTypeIDIsNull = False
            m_GLTransactionTypeID = Nothing
            m__GLAmountIsNull = False
            m_GLAmount = Nothing
            m__GLTransactionNotesIsNull = False
            m_GLTransactionNotes = ""
            m__GLPaymentTypeGUIDIsNull = False
            m_GLPaymentTypeGUID = New Guid()
            m__FriendlyClientIDIsNull = False
            m_FriendlyClientID = ""
            m__InvoiceGSTTotalIsNull = False
            m_InvoiceGSTTotal = Nothing
            m_ItemGSTAmountTotal = Nothing

            ' A transaction taken from the slot stays in daCurrentTransaction and is used by later
            ' calls too, until the Transaction property is set again.
            If (daCurrentTransaction Is Nothing) Then
                daCurrentTransaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
            End If
        End Sub

#End Region

    End Class

End Namespace
