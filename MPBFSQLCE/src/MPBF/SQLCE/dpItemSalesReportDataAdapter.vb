' Fills a typed report dataset with invoice item rows, joined to their items, accounts, general
' ledger entries and clients, limited to a ledger transaction date range and an optional filter,
' and sorted by a configurable list of columns. The dated Fill and FillPage calls reset per-row
' state in Initialize, open a connection from the shared DataStore, store the dates, rebuild the
' ORDER BY text and then hand off to executePrivate. executePrivate skips startRow rows, copies up
' to maxRows rows, works out derived totals and appends each row to the dataset. GetRecordCount
' runs a COUNT(*) query with the same joins and WHERE text. Overloads without dates reuse the
' dates last stored in fillDataParameters, so a dated call or SetFillParameters must come first.
' Row values pass through instance fields, so one instance handles one fill at a time.
Imports System.Threading
Imports Deklarit.Data
Imports Deklarit
Imports Deklarit.Utils


Namespace MPBF.SQLCE
	''' <summary>
	''' Works as a read-only IDataAdapter: Update throws, the mapping actions are fixed, and schema
	''' calls return the tables already in the dataset.
	''' </summary>
	Public Class dpItemSalesReportDataAdapter
		Implements System.Data.IDataAdapter, IdpItemSalesReportDataAdapter

    ''' <summary>
    ''' Target dataset that executePrivate appends rows to; each Fill or FillPage overload sets it
    ''' before any rows are read.
    ''' </summary>
    Private dpItemSalesReportSet As dpItemSalesReportDataSet
    ''' <summary>
    ''' Passed to GetReadWriteConnection; if it is Nothing, Initialize takes it from the thread's
    ''' named data slot.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction

    ''' <summary>
    ''' Raw text given to the Filter property; filterString holds its converted form, which both
    ''' queries place right after " WHERE " with no connector added here.
    ''' </summary>
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
	''' <summary>
	''' ORDER BY text built with AscendingOrder = True; executePrivate appends it, and it is rebuilt
	''' on every dated fill so later edits to Order take effect.
	''' </summary>
	Private orderString As String
	Private reverseOrderString As String
	''' <summary>
	''' List of OrderAttribute entries, in sort priority order, read by GetOrderString.
	''' </summary>
	Private orderArray As ArrayList
	''' <summary>
	''' Created lazily by GetFillParameters. Index 0 holds the start date and index 1 the end date;
	''' date-less Fill and FillPage read their dates back from here.
	''' </summary>
	Private fillDataParameters() As System.Data.SqlServerCe.SqlCeParameter
	Private rowInvoicesItems As dpItemSalesReportDataSet.InvoicesItemsRow

    ''' <summary>
    ''' Starts with an empty Order list, so both order strings are empty until attributes are added.
    ''' </summary>
    Public Sub New()
        Init_order_Invoicesitems()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub

    Public Property Transaction() As IDbTransaction
        Get
            Return Me.daCurrentTransaction
        End Get
        Set(ByVal cTrans As IDbTransaction)
            daCurrentTransaction = cTrans
        End Set
    End Property

    Public Property [Order]() As ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property

    ''' <summary>
    ''' Builds the ORDER BY clause. The list [GLID ascending, ItemQuantity descending] with
    ''' AscendingOrder = True gives " ORDER BY  T4.[GLID],  T1.[ItemQuantity] DESC". With False,
    ''' both directions flip: " ORDER BY  T4.[GLID] DESC,  T1.[ItemQuantity]". An empty list returns
    ''' "". A Nothing list fails on Count.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim olstAttr As OrderAttribute
        Dim orderString As String = ""
        Dim separator As String = ""

        ' The keyword is set only when there is at least one entry, so an empty list adds no ORDER
        ' BY to the query.
        If ListOrder.Count > 0 Then
            separator = " ORDER BY "
        End If

        Dim e As System.Collections.IEnumerator = ListOrder.GetEnumerator()
        Try
            While (e.MoveNext())
                olstAttr = CType(e.Current, OrderAttribute)
                ' An entry whose ascending flag matches AscendingOrder is written plain, and any
                ' other entry gets DESC. Passing False therefore reverses every column's
                ' direction.
                If olstAttr.OrderAttributeAscending = AscendingOrder Then
                    orderString = orderString & separator & " " & olstAttr.OrderAttributeString
                Else
                    orderString = orderString & separator & " " & olstAttr.OrderAttributeString & " DESC"
                End If
                ' Every entry after the first is joined with a comma.
                separator = ", "
            End While
        Finally
            ' Disposes the enumerator only if it supports IDisposable, matching what For Each
            ' would do.
            If TypeOf e Is IDisposable Then
                DirectCast(e, IDisposable).Dispose()
            End If
        End Try

        Return orderString
    End Function

    ''' <summary>
    ''' Always reports Passthrough; the setter discards its value.
    ''' </summary>
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
        End Set
    End Property

    ''' <summary>
    ''' Always reports Ignore; the setter discards its value.
    ''' </summary>
    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
        End Set
    End Property

    ''' <summary>
    ''' Returns a new empty collection on each call, so mappings added to it are not kept.
    ''' </summary>
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            Dim mapCol As New System.Data.Common.DataTableMappingCollection

            Return CType(mapCol, System.Data.ITableMappingCollection)
        End Get
    End Property

    ''' <summary>
    ''' Does not read the database or use schemaType; it returns the dataset's current tables as an
    ''' array.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
        Dim tables(dataSet.Tables.Count - 1) As DataTable
        dataSet.Tables.CopyTo(tables, 0)
        Return tables
    End Function

    ''' <summary>
    ''' Writing back is not supported; any call throws.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Update
        Throw New InvalidOperationException
    End Function


	''' <summary>
	''' Creates the two DateTime parameters once and returns the same array afterwards. Values set
	''' on them later are what the date-less fill overloads parse.
	''' </summary>
	Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
    If fillDataParameters Is Nothing Then
      Dim paramStartDate As New System.Data.SqlServerCe.SqlCeParameter("StartDate", System.Data.SqlDbType.DateTime)
      Dim paramEndDate As New System.Data.SqlServerCe.SqlCeParameter("EndDate", System.Data.SqlDbType.DateTime)
      fillDataParameters = New System.Data.SqlServerCe.SqlCeParameter() {paramStartDate, paramEndDate}
    End If

		Return CType(fillDataParameters, System.Data.IDataParameter())
	End Function

    ''' <summary>
    ''' Makes sure the array exists, then stores the raw dates so later date-less calls can reuse
    ''' them.
    ''' </summary>
    Private Sub SetFillParameters(ByVal startDate as DateTime, ByVal endDate as DateTime)
		If fillDataParameters Is Nothing Then
	    Me.GetFillParameters()
		
        End If
		fillDataParameters(0).Value = startDate
		fillDataParameters(1).Value = endDate
    End Sub

    ''' <summary>
    ''' Initialize must run first. It clears the previous row's fields and picks up a thread-slot
    ''' transaction before the connection is requested. The return value is always 0, not the row
    ''' count.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As dpItemSalesReportDataSet, ByVal startDate As DateTime, ByVal endDate As DateTime) As Integer Implements IdpItemSalesReportDataAdapter.Fill
		Initialize()
        Try
            ' Uses the current Transaction, if any, so the read takes part in it.
            Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
		
            Me.dpItemSalesReportSet = dataSet
            SetFillParameters(startDate, endDate)
		

            ' The query binds these trimmed values. fillDataParameters keep the untrimmed
            ' arguments.
            AV8StartDa = Deklarit.Utils.DateTimeUtil.ResetMilliseconds(startDate)
            AV9EndDate = Deklarit.Utils.DateTimeUtil.ResetMilliseconds(endDate)

            ' Rebuilt here because callers may change Order after construction.
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)

            ' startRow 0 skips nothing. fetchCount starts at 0 and only increases, so it never
            ' equals -1, and every row is copied.
            executePrivate(0, -1)
        Finally
            Me.Cleanup()
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Same sequence as the dated Fill, but copies only the requested window of rows. Returns 0.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As dpItemSalesReportDataSet, ByVal startDate As DateTime, ByVal endDate As DateTime, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpItemSalesReportDataAdapter.FillPage
		Initialize()
        Try
            Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
	
            Me.dpItemSalesReportSet = dataSet
            SetFillParameters(startDate, endDate)
        
            AV8StartDa = Deklarit.Utils.DateTimeUtil.ResetMilliseconds(startDate)
            AV9EndDate = Deklarit.Utils.DateTimeUtil.ResetMilliseconds(endDate)

            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)

            Me.executePrivate(startRow, maxRows)
        Finally
            Me.Cleanup()
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Stores the dates for later date-less fills and counts matching rows. It does not call
    ''' Initialize, so it uses whatever Transaction is already set. Unlike Fill, it binds the dates
    ''' without trimming milliseconds.
    ''' </summary>
    Public Overridable Function GetRecordCount(ByVal startDate As DateTime, ByVal endDate as DateTime) As Integer Implements IdpItemSalesReportDataAdapter.GetRecordCount
        Try
            SetFillParameters(startDate, endDate)
            Return Me.GetInternalRecordCount(startDate, endDate)
		Finally
            Me.Cleanup()
		End Try
    End Function

    ''' <summary>
    ''' Builds and runs the count query, then reads one value from the reader. A DBNull count
    ''' becomes 0.
    ''' </summary>
    Private Function GetInternalRecordCount(ByVal startDate As DateTime, ByVal endDate As DateTime) As Integer

        Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        ' Same WHERE text as executePrivate: the converted filter, then the inclusive date range
        ' on the ledger transaction time.
        Dim whereString As String = " WHERE " & filterString & "  T4.[GLTransactionDateTime] >= ? and T4.[GLTransactionDateTime] <= ?"
        ' Uses the same joins as executePrivate's query, so for the same filter and dates it
        ' counts the rows a full Fill would read. Rows whose item, ledger entry or client is
        ' missing drop out through the inner joins. The left join keeps items with no account.
        Me.scmdbuf = "SELECT COUNT(*) FROM (((([InvoicesItems] T1 INNER JOIN [Items] T2 ON T2.[ItemGUID] = T1.[ItemGUID]) LEFT JOIN [Account] T3 ON T3.[AccountGUID] = T2.[AccountGUID]) INNER JOIN [GeneralLedger] T4 ON T4.[GLGUID] = T1.[GLGUID]) INNER JOIN [Client] T5 ON T5.[ClientGUID] = T4.[ClientGUID])" & whereString & "  "
        Me.cmInvoicesItemsSelect1 = Me.connDefault.GetNewCommand(Me.scmdbuf, False)
        ' Parameters are added only if the new command has none. The two ? markers bind by
        ' position, start then end.
        If Me.cmInvoicesItemsSelect1.IDbCommand.Parameters.Count = 0 Then
            Me.cmInvoicesItemsSelect1.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("StartDate", System.Data.SqlDbType.DateTime))
            Me.cmInvoicesItemsSelect1.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("EndDate", System.Data.SqlDbType.DateTime))
        End If

        Me.cmInvoicesItemsSelect1.SetParameterDateTimeObject(0, startDate)
        Me.cmInvoicesItemsSelect1.SetParameterDateTimeObject(1, endDate)
        Me.cmInvoicesItemsSelect1.ErrorMask = Me.cmInvoicesItemsSelect1.ErrorMask Or CType(1, Deklarit.Data.ErrorMask)
        InvoicesItemsSelect1 = Me.cmInvoicesItemsSelect1.FetchData()

        If InvoicesItemsSelect1.IsDBNull(0) Then
            m_RecordCount = 0
        Else
            m_RecordCount = InvoicesItemsSelect1.GetInt32(0)
        End If

        ' The reader is closed before returning. The caller's Finally then disposes the DataStore.
        InvoicesItemsSelect1.Close()
        Return m_RecordCount
    End Function

    ''' <summary>
    ''' Untyped entry point. A typed dataset is filled directly. Any other DataSet gets a fresh
    ''' typed set that is filled and then merged into it, and the call returns 0. Either path needs
    ''' dates already stored in fillDataParameters.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IdpItemSalesReportDataAdapter.Fill
        Me.dpItemSalesReportSet = TryCast(dataSet, dpItemSalesReportDataSet)
        If Not Me.dpItemSalesReportSet Is Nothing Then
            Return Me.Fill(Me.dpItemSalesReportSet)
        Else
            Me.dpItemSalesReportSet = New dpItemSalesReportDataSet
            Me.Fill(Me.dpItemSalesReportSet)
            dataSet.Merge(Me.dpItemSalesReportSet)

            Return 0
        End If
    End Function

    ''' <summary>
    ''' Paged version of the untyped Fill, with the same typed/merge split and the same need for
    ''' stored dates.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpItemSalesReportDataAdapter.FillPage
        Me.dpItemSalesReportSet = TryCast(dataSet, dpItemSalesReportDataSet)
        If Not Me.dpItemSalesReportSet Is Nothing Then
            Return Me.FillPage(dpItemSalesReportSet, startRow, maxRows)
        Else
            Me.dpItemSalesReportSet = New dpItemSalesReportDataSet
            Me.FillPage(Me.dpItemSalesReportSet, startRow, maxRows)
            dataSet.Merge(Me.dpItemSalesReportSet)

            Return 0
        End If
    End Function

    ''' <summary>
    ''' Reads the stored dates back by turning each Value into text and parsing it. The default
    ''' DateTime text form drops fractions of a second, and Value must already be set.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As dpItemSalesReportDataSet) As Integer Implements IdpItemSalesReportDataAdapter.Fill
        If Not Me.fillDataParameters Is Nothing Then
            Me.Fill(dataSet, DateTime.Parse(Me.fillDataParameters(0).Value.ToString()), DateTime.Parse(Me.fillDataParameters(1).Value.ToString()))
        Else
            ' Thrown when no parameters exist yet, meaning no dated call or GetFillParameters has
            ' run on this instance.
            Throw New ArgumentException
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Paged counterpart of the date-less typed Fill, with the same dependency on stored dates.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As dpItemSalesReportDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpItemSalesReportDataAdapter.FillPage
        If Not Me.fillDataParameters Is Nothing Then
		Me.FillPage(dataSet, DateTime.Parse(Me.fillDataParameters(0).Value.ToString()), DateTime.Parse(Me.fillDataParameters(1).Value.ToString()), startRow, maxRows)
        Else
            Throw New ArgumentException
        End If
        Return 0
    End Function
    
    ''' <summary>
    ''' Requires connDefault, dpItemSalesReportSet, AV8StartDa, AV9EndDate and orderString to be set
    ''' first, as the Fill and FillPage overloads do. Skips startRow rows, copies up to maxRows
    ''' rows, and closes the reader and DataStore at the end.
    ''' </summary>
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)

	m_WhereString = " WHERE " & filterString & "  T4.[GLTransactionDateTime] >= ? and T4.[GLTransactionDateTime] <= ?"
	
    ' The reads below use column positions 0 to 19, so reordering this SELECT list means
    ' renumbering every getter. FirstName and LastName are positions 18 and 19.
    Me.scmdbuf = "SELECT T1.[GLGUID], T4.[GLID], T4.[ClientGUID], T4.[GLTransactionDateTime], T4.[GLPractitionerID], T1.[InvoiceItemGUID], T1.[ItemGUID], T2.[AccountGUID], T3.[AccountAbbreviation], T1.[InvoiceItemDescription], T1.[InvoiceItemSellPrice], T1.[ItemDiscount], T1.[ItemGSTAmount], T1.[ItemQuantity], T1.[InvoiceItemCode], T2.[ConsultationTypeColour], T1.[InvoiceItemAppointmentGUID], T4.[GLLocationID], T5.[FirstName], T5.[LastName] FROM (((([InvoicesItems] T1 INNER JOIN [Items] T2 ON T2.[ItemGUID] = T1.[ItemGUID]) LEFT JOIN [Account] T3 ON T3.[AccountGUID] = T2.[AccountGUID]) INNER JOIN [GeneralLedger] T4 ON T4.[GLGUID] = T1.[GLGUID]) INNER JOIN [Client] T5 ON T5.[ClientGUID] = T4.[ClientGUID])" & Me.m_WhereString & " " & orderString & "  "
        Me.cmInvoicesItemsSelect2 = Me.connDefault.GetNewCommand(Me.scmdbuf, False)
        If Me.cmInvoicesItemsSelect2.IDbCommand.Parameters.Count = 0 Then
            Me.cmInvoicesItemsSelect2.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("StartDate", System.Data.SqlDbType.DateTime))
            Me.cmInvoicesItemsSelect2.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("EndDate", System.Data.SqlDbType.DateTime))
        End If

		' Binds the millisecond-trimmed dates set by the calling fill.
		Me.cmInvoicesItemsSelect2.SetParameterDateTimeObject(0, AV8StartDa)
		Me.cmInvoicesItemsSelect2.SetParameterDateTimeObject(1, AV9EndDate)
        Me.cmInvoicesItemsSelect2.ErrorMask = Me.cmInvoicesItemsSelect2.ErrorMask Or CType(1, Deklarit.Data.ErrorMask)
        InvoicesItemsSelect2 = Me.cmInvoicesItemsSelect2.FetchData()
	    ' The fetch loop reads columns before calling Read, so after FetchData the current row is
	    ' the first result. With startRow = 2, Read is called twice and the third row is the first
	    ' one copied. If the result runs out during the skip, nothing is copied.
	    While (Me.cmInvoicesItemsSelect2.HasMoreRows AndAlso (startRow > 0))
		startRow = startRow - 1
		Me.cmInvoicesItemsSelect2.HasMoreRows = Me.InvoicesItemsSelect2.Read()
	    End While
        Dim fetchCount As Integer = 0
        ' Stops when fetchCount reaches maxRows or rows run out. maxRows = 10 copies at most ten
        ' rows, and maxRows = 0 copies none.
        While (Me.cmInvoicesItemsSelect2.HasMoreRows AndAlso (fetchCount <> maxRows))
            ' Each getter receives the matching IsNull field. The IIf calls below read those flags
            ' to decide whether to store DBNull.
            Me.m_GLGUID = Me.dsDefault.Db.GetGuidNE(Me.InvoicesItemsSelect2, 0, Me.m__GLGUIDIsNull)
            Me.m_GLID = Me.dsDefault.Db.GetInt32(Me.InvoicesItemsSelect2, 1, Me.m__GLIDIsNull)
            Me.m_ClientGUID = Me.dsDefault.Db.GetGuidNE(Me.InvoicesItemsSelect2, 2, Me.m__ClientGUIDIsNull)
            Me.m_GLTransactionDateTime = Me.dsDefault.Db.GetDateTimeNE(Me.InvoicesItemsSelect2, 3, Me.m__GLTransactionDateTimeIsNull)
            Me.m_GLPractitionerID = Me.dsDefault.Db.GetInt32(Me.InvoicesItemsSelect2, 4, Me.m__GLPractitionerIDIsNull)
            Me.m_InvoiceItemGUID = Me.dsDefault.Db.GetGuidNE(Me.InvoicesItemsSelect2, 5, Me.m__InvoiceItemGUIDIsNull)
            Me.m_ItemGUID = Me.dsDefault.Db.GetGuidNE(Me.InvoicesItemsSelect2, 6, Me.m__ItemGUIDIsNull)
            Me.m_AccountGUID = Me.dsDefault.Db.GetGuidNE(Me.InvoicesItemsSelect2, 7, Me.m__AccountGUIDIsNull)
            Me.m_AccountAbbreviation = Me.dsDefault.Db.GetString(Me.InvoicesItemsSelect2, 8, Me.m__AccountAbbreviationIsNull)
            Me.m_InvoiceItemDescription = Me.dsDefault.Db.GetString(Me.InvoicesItemsSelect2, 9, Me.m__InvoiceItemDescriptionIsNull)
            Me.m_InvoiceItemSellPrice = Me.dsDefault.Db.GetDecimal(Me.InvoicesItemsSelect2, 10, Me.m__InvoiceItemSellPriceIsNull)
            Me.m_ItemDiscount = Me.dsDefault.Db.GetDecimal(Me.InvoicesItemsSelect2, 11, Me.m__ItemDiscountIsNull)
            Me.m_ItemGSTAmount = Me.dsDefault.Db.GetDecimal(Me.InvoicesItemsSelect2, 12, Me.m__ItemGSTAmountIsNull)
            Me.m_ItemQuantity = Me.dsDefault.Db.GetInt32(Me.InvoicesItemsSelect2, 13, Me.m__ItemQuantityIsNull)
            Me.m_InvoiceItemCode = Me.dsDefault.Db.GetString(Me.InvoicesItemsSelect2, 14, Me.m__InvoiceItemCodeIsNull)
            Me.m_ConsultationTypeColour = Me.dsDefault.Db.GetInt32(Me.InvoicesItemsSelect2, 15, Me.m__ConsultationTypeColourIsNull)
            Me.m_InvoiceItemAppointmentGUID = Me.dsDefault.Db.GetGuidNE(Me.InvoicesItemsSelect2, 16, Me.m__InvoiceItemAppointmentGUIDIsNull)
            Me.m_GLLocationID = Me.dsDefault.Db.GetInt32(Me.InvoicesItemsSelect2, 17, Me.m__GLLocationIDIsNull)
            ' Trailing spaces are trimmed from both name parts before they are combined.
            Me.m_FirstName = Me.dsDefault.Db.GetString(Me.InvoicesItemsSelect2, 18, Me.m__FirstNameIsNull).TrimEnd(" "c)
            Me.m_LastName = Me.dsDefault.Db.GetString(Me.InvoicesItemsSelect2, 19, Me.m__LastNameIsNull).TrimEnd(" "c)
            m_AccountGUID = Me.dsDefault.Db.GetGuidNE(Me.InvoicesItemsSelect2, 7, Me.m__AccountGUIDIsNull)
            m_ConsultationTypeColour = Me.dsDefault.Db.GetInt32(Me.InvoicesItemsSelect2, 15, Me.m__ConsultationTypeColourIsNull)
            m_AccountAbbreviation = Me.dsDefault.Db.GetString(Me.InvoicesItemsSelect2, 8, Me.m__AccountAbbreviationIsNull)
            m_GLID = Me.dsDefault.Db.GetInt32(Me.InvoicesItemsSelect2, 1, Me.m__GLIDIsNull)
            m_ClientGUID = Me.dsDefault.Db.GetGuidNE(Me.InvoicesItemsSelect2, 2, Me.m__ClientGUIDIsNull)
            m_GLTransactionDateTime = Me.dsDefault.Db.GetDateTimeNE(Me.InvoicesItemsSelect2, 3, Me.m__GLTransactionDateTimeIsNull)
            m_GLPractitionerID = Me.dsDefault.Db.GetInt32(Me.InvoicesItemsSelect2, 4, Me.m__GLPractitionerIDIsNull)
            m_GLLocationID = Me.dsDefault.Db.GetInt32(Me.InvoicesItemsSelect2, 17, Me.m__GLLocationIDIsNull)
            m_FirstName = Me.dsDefault.Db.GetString(Me.InvoicesItemsSelect2, 18, Me.m__FirstNameIsNull).TrimEnd(" "c)
            m_LastName = Me.dsDefault.Db.GetString(Me.InvoicesItemsSelect2, 19, Me.m__LastNameIsNull).TrimEnd(" "c)

            ' Needs both parts; if either is null the combined name is "". FirstName "Ann" and
            ' LastName "Lee" give "Ann Lee" here and "Lee, Ann" below.
            If Not (Me.m__FirstNameIsNull) AndAlso Not (Me.m__LastNameIsNull) Then
                m_ClientFirstLastName = m_FirstName & " " & m_LastName
            Else
                m_ClientFirstLastName = ""
            End If

            If Not (Me.m__LastNameIsNull) AndAlso Not (Me.m__FirstNameIsNull) Then
                m_ClientLastFirstName = m_LastName & ", " & m_FirstName
            Else
                m_ClientLastFirstName = ""
            End If

            ' Per-unit nett price is sell price minus discount plus GST. Sell 100, discount 10 and
            ' GST 9 give 99.
            m_ItemNettPrice = m_InvoiceItemSellPrice - m_ItemDiscount + m_ItemGSTAmount

            ' m__ItemNettPriceIsNull is set only by Initialize, to False, so this runs for each
            ' row. A nett price of 99 with quantity 2 gives an ItemTotal of 198.
            If Not m__ItemNettPriceIsNull Then
                m_ItemTotal = m_ItemNettPrice * m_ItemQuantity
            End If

            ' Each line total is the unit value times quantity. With quantity 2, sell 100 gives
            ' 200, discount 10 gives 20 and GST 9 gives 18.
            m_InvoiceItemSellPriceTotal = m_InvoiceItemSellPrice * m_ItemQuantity
            m_ItemDiscountTotal = m_ItemDiscount * m_ItemQuantity
            m_ItemGSTAmountTotal = m_ItemGSTAmount * m_ItemQuantity

            ' Database columns go through Item, with DBNull when their flag is set. Computed
            ' values such as names, totals and nett price are assigned directly through typed
            ' properties.
            rowInvoicesItems = dpItemSalesReportSet.InvoicesItems.NewInvoicesItemsRow
            rowInvoicesItems.Item("GLGUID") = IIf(m__GLGUIDIsNull, Convert.DBNull, Me.m_GLGUID)
            rowInvoicesItems.Item("GLID") = IIf(m__GLIDIsNull, Convert.DBNull, Me.m_GLID)
            rowInvoicesItems.Item("ClientGUID") = IIf(m__ClientGUIDIsNull, Convert.DBNull, Me.m_ClientGUID)
            rowInvoicesItems.Item("GLTransactionDateTime") = IIf(m__GLTransactionDateTimeIsNull, Convert.DBNull, Me.m_GLTransactionDateTime)
            rowInvoicesItems.Item("GLPractitionerID") = IIf(m__GLPractitionerIDIsNull, Convert.DBNull, Me.m_GLPractitionerID)
            rowInvoicesItems.ClientLastFirstName = m_ClientLastFirstName
            rowInvoicesItems.ClientFirstLastName = m_ClientFirstLastName
            rowInvoicesItems.Item("InvoiceItemGUID") = IIf(m__InvoiceItemGUIDIsNull, Convert.DBNull, Me.m_InvoiceItemGUID)
            rowInvoicesItems.Item("ItemGUID") = IIf(m__ItemGUIDIsNull, Convert.DBNull, Me.m_ItemGUID)
            rowInvoicesItems.Item("AccountGUID") = IIf(m__AccountGUIDIsNull, Convert.DBNull, Me.m_AccountGUID)
            rowInvoicesItems.Item("AccountAbbreviation") = IIf(m__AccountAbbreviationIsNull, Convert.DBNull, Me.m_AccountAbbreviation)
            rowInvoicesItems.Item("InvoiceItemDescription") = IIf(m__InvoiceItemDescriptionIsNull, Convert.DBNull, Me.m_InvoiceItemDescription)
            rowInvoicesItems.Item("InvoiceItemSellPrice") = IIf(m__InvoiceItemSellPriceIsNull, Convert.DBNull, Me.m_InvoiceItemSellPrice)
            rowInvoicesItems.InvoiceItemSellPriceTotal = m_InvoiceItemSellPriceTotal
            rowInvoicesItems.Item("ItemDiscount") = IIf(m__ItemDiscountIsNull, Convert.DBNull, Me.m_ItemDiscount)
            rowInvoicesItems.ItemDiscountTotal = m_ItemDiscountTotal
            rowInvoicesItems.Item("ItemGSTAmount") = IIf(m__ItemGSTAmountIsNull, Convert.DBNull, Me.m_ItemGSTAmount)
            rowInvoicesItems.ItemGSTAmountTotal = m_ItemGSTAmountTotal
            rowInvoicesItems.ItemNettPrice = m_ItemNettPrice
            rowInvoicesItems.Item("ItemQuantity") = IIf(m__ItemQuantityIsNull, Convert.DBNull, Me.m_ItemQuantity)
            rowInvoicesItems.ItemTotal = m_ItemTotal
            rowInvoicesItems.Item("InvoiceItemCode") = IIf(m__InvoiceItemCodeIsNull, Convert.DBNull, Me.m_InvoiceItemCode)
            rowInvoicesItems.Item("ConsultationTypeColour") = IIf(m__ConsultationTypeColourIsNull, Convert.DBNull, Me.m_ConsultationTypeColour)
            rowInvoicesItems.Item("InvoiceItemAppointmentGUID") = IIf(m__InvoiceItemAppointmentGUIDIsNull, Convert.DBNull, Me.m_InvoiceItemAppointmentGUID)
            rowInvoicesItems.Item("GLLocationID") = IIf(m__GLLocationIDIsNull, Convert.DBNull, Me.m_GLLocationID)
            ' Adds the row and marks it Unchanged.
            Me.AddRowInvoicesitems()
            fetchCount += 1
            ' Moving to the next row updates HasMoreRows, which both loops test.
            Me.cmInvoicesItemsSelect2.HasMoreRows = Me.InvoicesItemsSelect2.Read()
        End While
        
        ' Closes the reader and disposes the DataStore. The calling fill's Finally calls Cleanup
        ' again.
        Me.InvoicesItemsSelect2.Close()
        Me.Cleanup()
    End Sub

    ''' <summary>
    ''' Called at the end of executePrivate and in the Finally blocks of the fills and
    ''' GetRecordCount. It disposes the DataStore held in dsDefault.
    ''' </summary>
    Protected Sub Cleanup()
        Me.dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' AcceptChanges leaves each added row Unchanged, so the dataset shows no pending inserts after
    ''' a fill.
    ''' </summary>
    Private Sub AddRowInvoicesitems()
        dpItemSalesReportSet.InvoicesItems.AddInvoicesItemsRow(Me.rowInvoicesItems)
        Me.rowInvoicesItems.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Setting the filter also recomputes the converted text that both queries insert after WHERE.
    ''' Set it before calling Fill, FillPage or GetRecordCount.
    ''' </summary>
    Public Property Filter As String Implements IdpItemSalesReportDataAdapter.Filter
        Get
            Return filterCondition
        End Get
        Set ( Value As String)
            filterCondition = Value
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    ''' <summary>
    ''' Gives Order a fresh empty list.
    ''' </summary>
    Private Sub Init_order_Invoicesitems()
        Me.Order = New System.Collections.ArrayList
    End Sub

    ''' <summary>
    ''' Returns the SQL column text for an attribute. The enum value is used directly as the array
    ''' index.
    ''' </summary>
    Public Shared Function GetAttributeName(attribute As Attribute) as String
        Return attributeNames(attribute)
    End Function

    ''' <summary>
    ''' Positions must match the Attribute enum values 0 to 17. The client name columns are not
    ''' listed, so results cannot be ordered by them through this list.
    ''' </summary>
    Private Shared attributeNames() As String = {
        "T1.[GLGUID]",
        "T4.[GLID]",
        "T4.[ClientGUID]",
        "T4.[GLTransactionDateTime]",
        "T4.[GLPractitionerID]",
        "T1.[InvoiceItemGUID]",
        "T1.[ItemGUID]",
        "T2.[AccountGUID]",
        "T3.[AccountAbbreviation]",
        "T1.[InvoiceItemDescription]",
        "T1.[InvoiceItemSellPrice]",
        "T1.[ItemDiscount]",
        "T1.[ItemGSTAmount]",
        "T1.[ItemQuantity]",
        "T1.[InvoiceItemCode]",
        "T2.[ConsultationTypeColour]",
        "T1.[InvoiceItemAppointmentGUID]",
        "T4.[GLLocationID]"
    }

    ''' <summary>
    ''' Resets every per-row buffer and flag so nothing from an earlier fill carries into the first
    ''' row. Afterwards, if no Transaction is set, it takes one from the thread's named data slot. A
    ''' transaction taken this way stays set for later calls.
    ''' </summary>
    Private Sub Initialize()
        Me.resourceManager = Deklarit.Utils.ResourceManager.Instance
        Me.resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
	    AV8StartDa = DateTime.MinValue
	    AV9EndDate = DateTime.MinValue
	    scmdbuf = ""
	    m_WhereString = ""
	    m_RecordCount = 0
	    m__GLGUIDIsNull = False
	    m_GLGUID = Nothing
	    m__GLIDIsNull = False
	    m_GLID = Nothing
	    m__ClientGUIDIsNull = False
	    m_ClientGUID = Nothing
	    m__GLTransactionDateTimeIsNull = False
	    m_GLTransactionDateTime = DateTime.MinValue
	    m__GLPractitionerIDIsNull = False
	    m_GLPractitionerID = Nothing
	    m__InvoiceItemGUIDIsNull = False
	    m_InvoiceItemGUID = Nothing
	    m__ItemGUIDIsNull = False
	    m_ItemGUID = Nothing
	    m__AccountGUIDIsNull = False
	    m_AccountGUID = Nothing
	    m__AccountAbbreviationIsNull = False
	    m_AccountAbbreviation = ""
	    m__InvoiceItemDescriptionIsNull = False
	    m_InvoiceItemDescription = ""
	    m__InvoiceItemSellPriceIsNull = False
	    m_InvoiceItemSellPrice = Nothing
	    m__ItemDiscountIsNull = False
	    m_ItemDiscount = Nothing
	    m__ItemGSTAmountIsNull = False
	    m_ItemGSTAmount = Nothing
	    m__ItemQuantityIsNull = False
	    m_ItemQuantity = Nothing
	    m__InvoiceItemCodeIsNull = False
	    m_InvoiceItemCode = ""
	    m__ConsultationTypeColourIsNull = False
	    m_ConsultationTypeColour = Nothing
	    m__InvoiceItemAppointmentGUIDIsNull = False
	    m_InvoiceItemAppointmentGUID = Nothing
	    m__GLLocationIDIsNull = False
	    m_GLLocationID = Nothing
	    m__FirstNameIsNull = False
	    m_FirstName = ""
	    m__LastNameIsNull = False
	    m_LastName = ""
	    m_ClientFirstLastName = ""
	    m_ClientLastFirstName = ""
	    m_ItemNettPrice = Nothing
	    m_ItemTotal = Nothing
	    m__ItemNettPriceIsNull = False
		m_InvoiceItemSellPriceTotal = Nothing
		m_ItemDiscountTotal = Nothing
	    
            m_ItemGSTAmountTotal = Nothing
            If Transaction Is Nothing Then
                ' Reads the thread-local slot named by DeklaritTransaction.TransactionSlotName.
                ' The result may be Nothing, in which case no transaction is used.
                Transaction = Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
            End If
    End Sub

    ''' <summary>
    ''' One sort entry. Its column text is resolved once, at construction, by indexing
    ''' attributeNames. An enum value outside 0 to 17 throws IndexOutOfRangeException.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        ''' <summary>
        ''' Sets an explicit direction. For example, (Attribute.GLID, False) gives "T4.[GLID]",
        ''' which GetOrderString writes with DESC when AscendingOrder is True.
        ''' </summary>
        Public Sub New(orderAttributeName1 As Attribute, orderAttributeAscending1 As Boolean)
            Me.OrderAttributeName = orderAttributeName1
            Me.OrderAttributeAscending = orderAttributeAscending1
            OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

        ''' <summary>
        ''' Defaults to ascending. For example, New OrderAttribute(Attribute.GLTransactionDateTime)
        ''' resolves to "T4.[GLTransactionDateTime]".
        ''' </summary>
        Public Sub New(orderAttributeName1 As Attribute)
            Me.OrderAttributeName = orderAttributeName1
            OrderAttributeAscending = True
            OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub
    End Class


    ''' <summary>
    ''' The numeric values are indexes into attributeNames and follow the SELECT column order for
    ''' positions 0 to 17.
    ''' </summary>
    Public Enum Attribute
        GLGUID = 0
        GLID = 1
        ClientGUID = 2
        GLTransactionDateTime = 3
        GLPractitionerID = 4
        InvoiceItemGUID = 5
        ItemGUID = 6
        AccountGUID = 7
        AccountAbbreviation = 8
        InvoiceItemDescription = 9
        InvoiceItemSellPrice = 10
        ItemDiscount = 11
        ItemGSTAmount = 12
        ItemQuantity = 13
        InvoiceItemCode = 14
        ConsultationTypeColour = 15
        InvoiceItemAppointmentGUID = 16
        GLLocationID = 17
    End Enum

    ''' <summary>
    ''' Both managers are assigned on each Initialize call.
    ''' </summary>
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager


    'default datastore with db, sql, connection stringname
    Private dsDefault As DataStore = New DataStore(New SqlCeHandler, _
	Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

    'connection for default datastore
    Private connDefault As ReadWriteConnection

    ''' <summary>
    ''' Count command and reader used by GetInternalRecordCount. The Select2 pair below serves
    ''' executePrivate's data query.
    ''' </summary>
    Private cmInvoicesItemsSelect1 As ReadWriteCommand
    Private InvoicesItemsSelect1 As IDataReader
    Private cmInvoicesItemsSelect2 As ReadWriteCommand
    Private InvoicesItemsSelect2 As IDataReader

    ''' <summary>
    ''' Last result of GetInternalRecordCount; Initialize resets it to 0.
    ''' </summary>
    Private m_RecordCount As Int32
    ''' <summary>
    ''' Each column value below has a matching IsNull flag that is filled when the row is read and
    ''' checked when the row is built.
    ''' </summary>
    Private m_GLGUID As System.Guid
    Private m__GLGUIDIsNull As Boolean
    Private m_GLID As Int32
    Private m__GLIDIsNull As Boolean
    Private m_ClientGUID As System.Guid
    Private m__ClientGUIDIsNull As Boolean
    Private m_GLTransactionDateTime As System.DateTime
    Private m__GLTransactionDateTimeIsNull As Boolean
    Private m_GLPractitionerID As Int32
    Private m__GLPractitionerIDIsNull As Boolean
    Private m_InvoiceItemGUID As System.Guid
    Private m__InvoiceItemGUIDIsNull As Boolean
    Private m_ItemGUID As System.Guid
    Private m__ItemGUIDIsNull As Boolean
    Private m_AccountGUID As System.Guid
    Private m__AccountGUIDIsNull As Boolean
    Private m_AccountAbbreviation As String
    Private m__AccountAbbreviationIsNull As Boolean
    Private m_InvoiceItemDescription As String
    Private m__InvoiceItemDescriptionIsNull As Boolean
    Private m_InvoiceItemSellPrice As Decimal
    Private m__InvoiceItemSellPriceIsNull As Boolean
    Private m_ItemDiscount As Decimal
    Private m__ItemDiscountIsNull As Boolean
    Private m_ItemGSTAmount As Decimal
    Private m__ItemGSTAmountIsNull As Boolean
    Private m_ItemQuantity As Int32
    Private m__ItemQuantityIsNull As Boolean
    Private m_InvoiceItemCode As String
    Private m__InvoiceItemCodeIsNull As Boolean
    Private m_ConsultationTypeColour As Int32
    Private m__ConsultationTypeColourIsNull As Boolean
    Private m_InvoiceItemAppointmentGUID As System.Guid
    Private m__InvoiceItemAppointmentGUIDIsNull As Boolean
    Private m_GLLocationID As Int32
    Private m__GLLocationIDIsNull As Boolean
    Private m_FirstName As String
    Private m__FirstNameIsNull As Boolean
    Private m_LastName As String
    Private m__LastNameIsNull As Boolean
    Private m_ClientFirstLastName As String
    Private m_ClientLastFirstName As String
    ''' <summary>
    ''' Derived per-row values computed in executePrivate from sell price, discount, GST and
    ''' quantity.
    ''' </summary>
    Private m_ItemNettPrice As Decimal
    Private m_ItemTotal As Decimal
    Private m__ItemNettPriceIsNull As Boolean
    Private m_InvoiceItemSellPriceTotal As Decimal
    Private m_ItemDiscountTotal As Decimal
    Private m_ItemGSTAmountTotal As Decimal


    ''' <summary>
    ''' Holds the SQL text of the most recently built command.
    ''' </summary>
    Private scmdbuf As String
    Private m_WhereString As String

    ''' <summary>
    ''' Millisecond-trimmed copies of the requested dates, bound by executePrivate. Initialize
    ''' resets them to DateTime.MinValue.
    ''' </summary>
    Private AV8StartDa As Date
    Private AV9EndDate As Date
End Class
End Namespace
