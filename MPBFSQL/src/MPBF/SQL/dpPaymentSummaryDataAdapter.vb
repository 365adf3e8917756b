' Reads rows from the GeneralLedger table into a typed GeneralLedgerDataSet, keeping only rows
' with GLTransactionTypeID 1 and filtering them by an inclusive date range and by banked status,
' with optional paging and sort order. The typed Fill and FillPage overloads store the four filter
' values, copy them into the AV fields, rebuild the ORDER BY text from the Order list, and hand
' off to executePrivate. executePrivate builds the SELECT, copies each reader row into a new
' DataRow, and then disposes the DataStore through Cleanup. The untyped overloads reuse the values
' already held in fillDataParameters, and GetRecordCount builds a matching COUNT query. Every call
' writes the same instance fields, so overlapping calls on one instance would overwrite each
' other's query and row state.
Imports System.Data.Common

Imports Deklarit.Data
Imports vellaLix.MPBF.GL
Imports Deklarit.Utils

Namespace MPBF.SQL

    Public Class dpPaymentSummaryDataAdapter
        Implements IDataAdapter
        Implements IdpPaymentSummaryDataAdapter

        ''' <summary>
        ''' Target set for the current fill; the untyped overloads point it at either the caller's
        ''' set or a temporary one that is merged back afterwards.
        ''' </summary>
        Private dpPaymentSummarySet As GeneralLedgerDataSet

        ''' <summary>
        ''' Transaction handed to the DataStore when a connection is opened; Initialize fills it
        ''' from a thread data slot if nothing was assigned.
        ''' </summary>
        Private daCurrentTransaction As IDbTransaction

        Private filterCondition As String

        Private filterString As String
        Private filterStringCond As String
        ''' <summary>
        ''' Sort clauses built by GetOrderString from orderArray; both are rebuilt at the start of
        ''' every typed Fill, so changes to Order take effect on the next call.
        ''' </summary>
        Private orderString As String
        Private reverseOrderString As String
        ''' <summary>
        ''' List of OrderAttribute entries; it starts empty, and any element of another type makes
        ''' the For Each in GetOrderString throw an InvalidCastException.
        ''' </summary>
        Private orderArray As ArrayList

        ''' <summary>
        ''' The member order must match attributeNames, because each member's integer value is used
        ''' as an index into that array.
        ''' </summary>
        Public Enum Attribute
            GLGUID
            ClientGUID
            GLAmount
            GLTransactionDateTime
            GLEntryCreatedBy
            GLPaymentTypeGUID
            GLTransactionNotes
            GLID
            GLLocationID
            GLPaymentBanked
            GLPaymentBankedDate
            GLTransactionTypeID
        End Enum


        ''' <summary>
        ''' One sort key: resolves the column's SQL text when it is constructed, so GetOrderString
        ''' only concatenates stored strings.
        ''' </summary>
        Public Class OrderAttribute

            Public OrderAttributeName As Attribute

            Public OrderAttributeAscending As Boolean

            Public OrderAttributeString As String

            Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = orderAttributeAscending
                Me.OrderAttributeString = dpPaymentSummaryDataAdapter.attributeNames(Me.OrderAttributeName)
            End Sub

            ''' <summary>
            ''' Overload that sorts ascending by default.
            ''' </summary>
            Public Sub New(ByVal orderAttributeName As Attribute)
                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = True
                Me.OrderAttributeString = dpPaymentSummaryDataAdapter.attributeNames(Me.OrderAttributeName)
            End Sub

        End Class

        Public Property Transaction() As IDbTransaction
            Get
                Return Me.daCurrentTransaction
            End Get
            Set(ByVal Value As IDbTransaction)
                Me.daCurrentTransaction = Value
            End Set
        End Property

        ''' <summary>
        ''' Callers may replace the list or add to it; the typed Fill and FillPage overloads read it
        ''' again on every call.
        ''' </summary>
        Public Property Order() As ArrayList Implements IdpPaymentSummaryDataAdapter.Order
            Get
                Return Me.orderArray
            End Get
            Set(ByVal Value As ArrayList)
                Me.orderArray = Value
            End Set
        End Property

        ''' <summary>
        ''' Four cached parameters in fixed positions: 0 start date, 1 end date, 2 banked flag, 3
        ''' all-payments flag; SetFillParameters and the parameterless Fill overloads rely on these
        ''' indexes.
        ''' </summary>
        Private fillDataParameters() As DbParameter

        Private rowGeneralLedger As GeneralLedgerDataSet.GeneralLedgerRow

        ''' <summary>
        ''' Result of the last COUNT query, or 0 when the database returned NULL.
        ''' </summary>
        Private m_RecordCount As Integer

        ''' <summary>
        ''' The m_ fields and their IsNull flags below form a buffer for one reader row;
        ''' executePrivate overwrites them for each row before copying them into a DataRow.
        ''' </summary>
        Private m_GLEntryCreatedBy As Integer

        Private m_GLID As Integer

        Private m_GLLocationID As Integer

        Private m_GLTransactionTypeID As Integer

        Private m_GLAmount As Decimal

        Private scmdbuf As String

        Private sWhereString As String

        Private m_WhereString As String

        Private dktmp_char2 As String

        Private dktmp_char1 As String

        Private sDynOrderString As String

        Private sDynRevOrderString As String

        Private sWhereSep As String

        ''' <summary>
        ''' Filter values used by executePrivate; Initialize resets them, and Fill copies them from
        ''' its arguments after ResetMilliseconds.
        ''' </summary>
        Private AV8StartDa As Date

        Private AV9EndDate As Date

        Private m_GLTransactionDateTime As Date

        Private m_GLPaymentBankedDate As Date

        Private AV10Banked As Boolean

        Private AV11AllPay As Boolean

        Private m__GLGUIDIsNull As Boolean

        Private m__ClientGUIDIsNull As Boolean

        Private m__GLAmountIsNull As Boolean

        Private m__GLTransactionDateTimeIsNull As Boolean

        Private m__GLEntryCreatedByIsNull As Boolean

        Private m__GLPaymentTypeGUIDIsNull As Boolean

        Private m__GLTransactionNotesIsNull As Boolean

        Private m__GLIDIsNull As Boolean

        Private m__GLLocationIDIsNull As Boolean

        Private m__GLPaymentBankedIsNull As Boolean

        Private m_GLPaymentBanked As Boolean

        Private m__GLPaymentBankedDateIsNull As Boolean

        Private m__GLTransactionTypeIDIsNull As Boolean

        Private m_GLTransactionNotes As String

        Private m_GLGUID As Guid

        Private m_ClientGUID As Guid

        Private m_GLPaymentTypeGUID As Guid

        Private dsDefault As DataStore

        Private resourceManager As System.Resources.ResourceManager

        Private resourceManagerTables As System.Resources.ResourceManager

        Private connDefault As ReadWriteConnection
        Private cmGeneralLedgerSelect1 As ReadWriteCommand
        Private GeneralLedgerSelect1 As IDataReader

        Private cmGeneralLedgerSelect2 As ReadWriteCommand
        Private GeneralLedgerSelect2 As IDataReader

        ''' <summary>
        ''' Column text indexed by the Attribute enum; the TM1 alias matches the table alias used in
        ''' executePrivate's queries.
        ''' </summary>
        Private Shared attributeNames() As String = _
            New String(11) {"TM1.[GLGUID]", _
                            "TM1.[ClientGUID]", _
                            "TM1.[GLAmount]", _
                            "TM1.[GLTransactionDateTime]", _
                            "TM1.[GLEntryCreatedBy]", _
                            "TM1.[GLPaymentTypeGUID]", _
                            "TM1.[GLTransactionNotes]", _
                            "TM1.[GLID]", _
                            "TM1.[GLLocationID]", _
                            "TM1.[GLPaymentBanked]", _
                            "TM1.[GLPaymentBankedDate]", _
                            "TM1.[GLTransactionTypeID]"}

        Public Sub New()
            ' A single DataStore built once for this adapter on SQL Server through
            ' System.Data.SqlClient; Cleanup disposes it at the end of each fill and count.
            Me.dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
            ' The Order list starts empty, so both order strings are empty until the caller adds
            ' keys.
            Me.Init_order_Generalledger()
            Me.orderString = dpPaymentSummaryDataAdapter.GetOrderString(Order, True)
            Me.reverseOrderString = dpPaymentSummaryDataAdapter.GetOrderString(Order, False)
        End Sub

        ''' <summary>
        ''' Builds an ORDER BY clause; when AscendingOrder is False, each key's direction is
        ''' flipped. Example: keys GLAmount ascending and GLID descending give " ORDER BY
        ''' TM1.[GLAmount],  TM1.[GLID] DESC" for True and " ORDER BY  TM1.[GLAmount] DESC,
        ''' TM1.[GLID]" for False. An empty list gives "".
        ''' </summary>
        Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
            Dim order As OrderAttribute
            Dim orderString As String = ""
            Dim delimiter As String = ""
            If (ListOrder.Count > 0) Then
                delimiter = " ORDER BY "
            End If
            For Each order In ListOrder
                ' A key gets no suffix when its own direction matches the requested one; otherwise
                ' DESC is appended.
                If (order.OrderAttributeAscending = AscendingOrder) Then
                    orderString = orderString & delimiter & " " & order.OrderAttributeString
                Else
                    orderString = orderString & delimiter & " " & order.OrderAttributeString & " DESC"
                End If
                ' Only the first key follows " ORDER BY "; every later key follows a comma.
                delimiter = ", "
            Next
            GetOrderString = orderString
        End Function


        ''' <summary>
        ''' The value is fixed and the setter discards its input.
        ''' </summary>
        Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements IDataAdapter.MissingMappingAction
            Get
                Return System.Data.MissingMappingAction.Passthrough
            End Get
            Set(ByVal Value As System.Data.MissingMappingAction)
            End Set
        End Property


        ''' <summary>
        ''' The value is fixed and the setter discards its input.
        ''' </summary>
        Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
            Get
                Return System.Data.MissingSchemaAction.Ignore
            End Get
            Set(ByVal Value As System.Data.MissingSchemaAction)
            End Set
        End Property


        ''' <summary>
        ''' A new empty collection is returned on each read, so mappings added to it are not kept.
        ''' </summary>
        Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
            Get
                Dim mappings As ITableMappingCollection
                Dim tempMapping As New DataTableMappingCollection()
                mappings = tempMapping
                Return mappings
            End Get
        End Property


        ''' <summary>
        ''' Returns the set's existing tables without loading or changing any schema; schemaType is
        ''' ignored.
        ''' </summary>
        Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
            Dim retValue(dataSet.Tables.Count - 1) As DataTable
            dataSet.Tables.CopyTo(retValue, 0)
            Return retValue
        End Function

        ''' <summary>
        ''' The adapter is read-only: every call throws.
        ''' </summary>
        Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update
            Throw New InvalidOperationException
        End Function


        ''' <summary>
        ''' The parameters are created once and cached, so callers can set Value on the returned
        ''' array and then call a parameterless Fill or FillPage overload, which reads those values.
        ''' </summary>
        Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
            If (fillDataParameters Is Nothing) Then
                Dim factory As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")

                Dim __startDateParam As DbParameter = factory.CreateParameter()
                __startDateParam.ParameterName = "StartDate"
                __startDateParam.DbType = DbType.DateTime

                Dim __endDateParam As DbParameter = factory.CreateParameter()
                __endDateParam.ParameterName = "EndDate"
                __endDateParam.DbType = DbType.DateTime

                Dim __bankedPaymentsParam As DbParameter = factory.CreateParameter()
                __bankedPaymentsParam.ParameterName = "BankedPayments"
                __bankedPaymentsParam.DbType = DbType.Boolean

                Dim __allPaymentsParam As DbParameter = factory.CreateParameter()
                __allPaymentsParam.ParameterName = "AllPayments"
                __allPaymentsParam.DbType = DbType.Boolean

                Me.fillDataParameters = New DbParameter() {__startDateParam, __endDateParam, __bankedPaymentsParam, __allPaymentsParam}
            End If
            Return fillDataParameters
        End Function

        ''' <summary>
        ''' Stores the filter values so a later parameterless Fill or FillPage, or the null checks
        ''' in executePrivate, can read them.
        ''' </summary>
        Private Sub SetFillParameters(ByVal startDate As Date, ByVal endDate As Date, ByVal bankedPayments As Boolean, ByVal allPayments As Boolean)
            If (Me.fillDataParameters Is Nothing) Then
                Me.GetFillParameters()
            End If
            Me.fillDataParameters(0).Value = startDate
            Me.fillDataParameters(1).Value = endDate
            Me.fillDataParameters(2).Value = bankedPayments
            Me.fillDataParameters(3).Value = allPayments
        End Sub

        ''' <summary>
        ''' Initialize runs first so that no value from an earlier call leaks into this query;
        ''' Cleanup in Finally disposes the DataStore even when the query throws. The return value
        ''' is always 0, not a row count.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As GeneralLedgerDataSet, ByVal startDate As Date, ByVal endDate As Date, ByVal bankedPayments As Boolean, ByVal allPayments As Boolean) As Integer Implements IdpPaymentSummaryDataAdapter.Fill
            Me.Initialize()
            Try
                Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
                Me.dpPaymentSummarySet = dataSet
                Me.SetFillParameters(startDate, endDate, bankedPayments, allPayments)
                ' The AV fields get the dates after ResetMilliseconds, while fillDataParameters
                ' keeps the raw values passed in.
                Me.AV8StartDa = DateTimeUtil.ResetMilliseconds(startDate)
                Me.AV9EndDate = DateTimeUtil.ResetMilliseconds(endDate)
                Me.AV10Banked = bankedPayments
                Me.AV11AllPay = allPayments
                Me.orderString = dpPaymentSummaryDataAdapter.GetOrderString(Order, True)
                Me.reverseOrderString = dpPaymentSummaryDataAdapter.GetOrderString(Order, False)
                ' Row 0 with maxRows -1 selects the unpaged query, and the loop's row limit is
                ' never reached.
                Me.executePrivate(0, -1)
            Finally
                Me.Cleanup()
            End Try
            Return 0
        End Function

        ''' <summary>
        ''' Same steps as Fill, but startRow and maxRows are passed on so that executePrivate builds
        ''' a TOP or ROW_NUMBER query; it also returns 0.
        ''' </summary>
        Public Overridable Function FillPage(ByVal dataSet As GeneralLedgerDataSet, ByVal startDate As Date, ByVal endDate As Date, ByVal bankedPayments As Boolean, ByVal allPayments As Boolean, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpPaymentSummaryDataAdapter.FillPage
            Me.Initialize()
            Try
                Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
                Me.dpPaymentSummarySet = dataSet
                Me.SetFillParameters(startDate, endDate, bankedPayments, allPayments)
                Me.AV8StartDa = DateTimeUtil.ResetMilliseconds(startDate)
                Me.AV9EndDate = DateTimeUtil.ResetMilliseconds(endDate)
                Me.AV10Banked = bankedPayments
                Me.AV11AllPay = allPayments
                Me.orderString = dpPaymentSummaryDataAdapter.GetOrderString(Order, True)
                Me.reverseOrderString = dpPaymentSummaryDataAdapter.GetOrderString(Order, False)
                Me.executePrivate(startRow, maxRows)
            Finally
                Me.Cleanup()
            End Try
            Return 0
        End Function


        ''' <summary>
        ''' Counts the rows that the same filters would return, without reading them; Initialize is
        ''' not called here, so the current Transaction value is used as it stands.
        ''' </summary>
        Public Overridable Function GetRecordCount(ByVal startDate As Date, ByVal endDate As Date, ByVal bankedPayments As Boolean, ByVal allPayments As Boolean) As Integer Implements IdpPaymentSummaryDataAdapter.GetRecordCount
            Try
                Me.SetFillParameters(startDate, endDate, bankedPayments, allPayments)
                Return Me.GetInternalRecordCount(startDate, endDate, bankedPayments, allPayments)
            Finally
                Me.Cleanup()
            End Try
        End Function

        Private Function GetInternalRecordCount(ByVal startDate As Date, ByVal endDate As Date, ByVal bankedPayments As Boolean, ByVal allPayments As Boolean) As Integer
            Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
            ' The table has no alias in this query, so column names are unqualified, unlike in
            ' executePrivate.
            Me.scmdbuf = "SELECT COUNT(*)" & " FROM [GeneralLedger]"
            Me.scmdbuf = (Me.scmdbuf & " WHERE ([GLTransactionTypeID] = 1)")
            Me.sWhereString = ""
            ' The date filter is added only when both bounds are set and neither is Date.MinValue;
            ' if either is missing, every date is counted.
            If ((Not (fillDataParameters(0).Value) Is Nothing AndAlso (startDate <> Date.MinValue)) AndAlso (Not (fillDataParameters(1).Value) Is Nothing AndAlso (endDate <> Date.MinValue))) Then
                ' Both bounds are inclusive. A date on or before 1753-01-01 becomes the literal
                ' 17530101 (style 112), which is the lower limit of SQL Server DATETIME; later
                ' dates are formatted by TToC and parsed with style 120.
                Me.sWhereString = (Me.sWhereString & " and ([GLTransactionDateTime] >= " & CStr(iif(((startDate > DateTimeUtil.YMDToD(1753, 1, 1))), ("convert( DATETIME,'" & DateTimeUtil.TToC(startDate, 10, 8, 0, 0) & "',120)"), "convert( DATETIME, '17530101', 112 )")) & " and [GLTransactionDateTime] <= " & CStr(iif(((endDate > DateTimeUtil.YMDToD(1753, 1, 1))), ("convert( DATETIME,'" & DateTimeUtil.TToC(endDate, 10, 8, 0, 0) & "',120)"), "convert( DATETIME, '17530101', 112 )")) & ")")
            End If
            ' allPayments True drops the banked test; otherwise only rows whose GLPaymentBanked
            ' equals the bankedPayments flag are counted.
            If Not allPayments Then
                Me.sWhereString = (Me.sWhereString & " and ([GLPaymentBanked] = " & CStr(iif(bankedPayments, "1", "0")) & ")")
            End If
            Me.scmdbuf = (Me.scmdbuf & Me.sWhereString)
            Me.cmGeneralLedgerSelect1 = Me.connDefault.GetCommand(Me.scmdbuf, False)
            Me.cmGeneralLedgerSelect1.ErrorMask = (Me.cmGeneralLedgerSelect1.ErrorMask Or ErrorMask.DA_MASK_ROWS_AFFECTED)
            Me.GeneralLedgerSelect1 = Me.cmGeneralLedgerSelect1.FetchData
            ' COUNT(*) never yields NULL, but a NULL value would still be read as 0.
            If Not Me.GeneralLedgerSelect1.IsDBNull(0) Then
                Me.m_RecordCount = Me.GeneralLedgerSelect1.GetInt32(0)
            Else
                Me.m_RecordCount = 0
            End If
            Me.GeneralLedgerSelect1.Close()
            Return Me.m_RecordCount
        End Function


        ''' <summary>
        ''' A typed set is filled directly; any other DataSet is filled through a temporary
        ''' GeneralLedgerDataSet whose rows are then merged into it. Both branches use the stored
        ''' fillDataParameters.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IdpPaymentSummaryDataAdapter.Fill
            Me.dpPaymentSummarySet = TryCast(dataSet, GeneralLedgerDataSet)
            If (Not (Me.dpPaymentSummarySet) Is Nothing) Then
                Return Me.Fill(Me.dpPaymentSummarySet)
            Else
                Me.dpPaymentSummarySet = New GeneralLedgerDataSet()
                Me.Fill(Me.dpPaymentSummarySet)
                dataSet.Merge(Me.dpPaymentSummarySet)
                Return 0
            End If
        End Function


        ''' <summary>
        ''' Paged counterpart of the untyped Fill, using the same pattern of direct fill or
        ''' temporary set and merge.
        ''' </summary>
        Public Overridable Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpPaymentSummaryDataAdapter.FillPage
            Me.dpPaymentSummarySet = TryCast(dataSet, GeneralLedgerDataSet)
            If (Not (Me.dpPaymentSummarySet) Is Nothing) Then
                Return Me.FillPage(Me.dpPaymentSummarySet, startRow, maxRows)
            Else
                Me.dpPaymentSummarySet = New GeneralLedgerDataSet()
                Me.FillPage(Me.dpPaymentSummarySet, startRow, maxRows)
                dataSet.Merge(Me.dpPaymentSummarySet)
                Return 0
            End If
        End Function


        ''' <summary>
        ''' Needs fillDataParameters from GetFillParameters or an earlier typed call, otherwise it
        ''' throws ArgumentException; each Value must be set, because it is turned into text and
        ''' parsed back.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As GeneralLedgerDataSet) As Integer Implements IdpPaymentSummaryDataAdapter.Fill
            If (Not (fillDataParameters) Is Nothing) Then
                Me.Fill(dataSet, DateTime.Parse(fillDataParameters(0).Value.ToString()), DateTime.Parse(fillDataParameters(1).Value.ToString()), Boolean.Parse(fillDataParameters(2).Value.ToString()), Boolean.Parse(fillDataParameters(3).Value.ToString()))
            Else
                Throw New ArgumentException()
            End If
            Return 0
        End Function


        ''' <summary>
        ''' Paged form of the parameterless Fill, with the same requirement that fillDataParameters
        ''' exists and holds values.
        ''' </summary>
        Public Overridable Function FillPage(ByVal dataSet As GeneralLedgerDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpPaymentSummaryDataAdapter.FillPage
            If (Not (fillDataParameters) Is Nothing) Then
                Me.FillPage(dataSet, DateTime.Parse(fillDataParameters(0).Value.ToString()), DateTime.Parse(fillDataParameters(1).Value.ToString()), Boolean.Parse(fillDataParameters(2).Value.ToString()), Boolean.Parse(fillDataParameters(3).Value.ToString()), startRow, maxRows)
            Else
                Throw New ArgumentException()
            End If
            Return 0
        End Function


        ''' <summary>
        ''' Builds the query from the AV fields and order strings, then copies each row into
        ''' dpPaymentSummarySet. maxRows below 0 means no limit; a connection must already be open
        ''' in connDefault.
        ''' </summary>
        Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
            Me.m_WhereString = ""
            ' The query always begins with the GLTransactionTypeID 1 condition, so every later
            ' filter is appended with "and".
            Me.m_WhereString = (Me.m_WhereString & " WHERE (TM1.[GLTransactionTypeID] = 1)")
            Me.sWhereString = ""
            ' Applies the same rules as GetInternalRecordCount: both dates must be set and not
            ' MinValue, and dates up to 1753-01-01 are clamped to the DATETIME minimum.
            If ((Not (fillDataParameters(0).Value) Is Nothing AndAlso (Me.AV8StartDa <> Date.MinValue)) AndAlso (Not (fillDataParameters(1).Value) Is Nothing AndAlso (Me.AV9EndDate <> Date.MinValue))) Then
                Me.sWhereString = (Me.sWhereString & " and (TM1.[GLTransactionDateTime] >= " & CStr(iif(((AV8StartDa > DateTimeUtil.YMDToD(1753, 1, 1))), ("convert( DATETIME,'" & DateTimeUtil.TToC(Me.AV8StartDa, 10, 8, 0, 0) & "',120)"), "convert( DATETIME, '17530101', 112 )")) & " and TM1.[GLTransactionDateTime] <= " & CStr(iif(((AV9EndDate > DateTimeUtil.YMDToD(1753, 1, 1))), ("convert( DATETIME,'" & DateTimeUtil.TToC(Me.AV9EndDate, 10, 8, 0, 0) & "',120)"), "convert( DATETIME, '17530101', 112 )")) & ")")
            End If
            If Not Me.AV11AllPay Then
                Me.sWhereString = (Me.sWhereString & " and (TM1.[GLPaymentBanked] = " & CStr(iif(Me.AV10Banked, "1", "0")) & ")")
            End If
            Me.m_WhereString = (Me.m_WhereString & Me.sWhereString)
            Me.sDynOrderString = ""
            Me.sDynRevOrderString = ""
            If (Me.orderString.Trim <> "".Trim) Then
                Me.sDynOrderString = (Me.sDynOrderString & Me.orderString)
                Me.sDynRevOrderString = (Me.sDynRevOrderString & Me.reverseOrderString)
            End If
            Me.sWhereSep = ""
            If (Me.m_WhereString.Trim <> "".Trim) Then
                Me.sWhereSep = " AND "
            Else
                Me.sWhereSep = " WHERE "
            End If
            ' Example: startRow 0 and maxRows 10 give TOP 10; startRow 20 and maxRows 10 number
            ' the rows and keep DK_PAGENUM 21 to 30. With no sort keys, both paged forms sort by
            ' GLGUID so that pages have a fixed order.
            If (maxRows >= 0) Then
                If (startRow = 0) Then
                    Me.scmdbuf = "SELECT TOP " & maxRows.ToString() & "  TM1.[GLGUID], TM1.[ClientGUID], TM1.[GLAmount], TM1.[GLTransactionDateTime], TM1.[GLEntryCreatedBy], TM1.[GLPaymentTypeGUID], TM1.[GLTransactionNotes], TM1.[GLID], TM1.[GLLocationID], TM1.[GLPaymentBanked], TM1.[GLPaymentBankedDate], TM1.[GLTransactionTypeID] " & " FROM [GeneralLedger] TM1" & Me.m_WhereString & CStr(iif(Me.sDynOrderString.Length = 0, " ORDER BY TM1.[GLGUID] ", Me.sDynOrderString))
                Else
                    ' ROW_NUMBER runs over the full filtered set, and the outer WHERE keeps the
                    ' window startRow+1 to startRow+maxRows; maxRows 0 gives an empty range.
                    Me.scmdbuf = " SELECT * FROM ( SELECT " & " TM1.[GLGUID], TM1.[ClientGUID], TM1.[GLAmount], TM1.[GLTransactionDateTime], TM1.[GLEntryCreatedBy], TM1.[GLPaymentTypeGUID], TM1.[GLTransactionNotes], TM1.[GLID], TM1.[GLLocationID], TM1.[GLPaymentBanked], TM1.[GLPaymentBankedDate], TM1.[GLTransactionTypeID], ROW_NUMBER() OVER " & " ( " & CStr(iif(Me.sDynOrderString.Length = 0, " ORDER BY TM1.[GLGUID] ", Me.sDynOrderString)) & " ) AS DK_PAGENUM  " & " FROM [GeneralLedger] TM1 " & Me.m_WhereString & " ) AS DK_PAGE" & " WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
                End If
            Else
                ' The unpaged query has no ORDER BY when Order is empty, so the row order is then
                ' up to the database.
                Me.scmdbuf = "SELECT TM1.[GLGUID], TM1.[ClientGUID], TM1.[GLAmount], TM1.[GLTransactionDateTime], TM1.[GLEntryCreatedBy], TM1.[GLPaymentTypeGUID], TM1.[GLTransactionNotes], TM1.[GLID], TM1.[GLLocationID], TM1.[GLPaymentBanked], TM1.[GLPaymentBankedDate], TM1.[GLTransactionTypeID]" & " FROM [GeneralLedger] TM1" & Me.m_WhereString & Me.sDynOrderString
            End If
            Me.cmGeneralLedgerSelect2 = Me.connDefault.GetCommand(Me.scmdbuf, False)
            Me.cmGeneralLedgerSelect2.ErrorMask = (Me.cmGeneralLedgerSelect2.ErrorMask Or ErrorMask.DA_MASK_ROWS_AFFECTED)
            Me.GeneralLedgerSelect2 = Me.cmGeneralLedgerSelect2.FetchData
            Dim iAh7 As Integer
            iAh7 = 0
            ' Stops when the reader runs out of rows or after maxRows rows; with maxRows -1 the
            ' counter never matches, so all rows are read.
            Do While Me.cmGeneralLedgerSelect2.HasMoreRows AndAlso (iAh7 <> maxRows)
                ' Column indexes 0 to 11 follow the SELECT list order, and each reader call sets
                ' the matching IsNull flag.
                Me.m_GLGUID = Me.dsDefault.Db.GetGuidNE(Me.GeneralLedgerSelect2, 0, Me.m__GLGUIDIsNull)
                Me.m_ClientGUID = Me.dsDefault.Db.GetGuidNE(Me.GeneralLedgerSelect2, 1, Me.m__ClientGUIDIsNull)
                Me.m_GLAmount = Me.dsDefault.Db.GetDecimal(Me.GeneralLedgerSelect2, 2, Me.m__GLAmountIsNull)
                Me.m_GLTransactionDateTime = Me.dsDefault.Db.GetDateTimeNE(Me.GeneralLedgerSelect2, 3, Me.m__GLTransactionDateTimeIsNull)
                Me.m_GLEntryCreatedBy = Me.dsDefault.Db.GetInt32(Me.GeneralLedgerSelect2, 4, Me.m__GLEntryCreatedByIsNull)
                Me.m_GLPaymentTypeGUID = Me.dsDefault.Db.GetGuid(Me.GeneralLedgerSelect2, 5, Me.m__GLPaymentTypeGUIDIsNull)
                Me.m_GLTransactionNotes = Me.dsDefault.Db.GetStringNE(Me.GeneralLedgerSelect2, 6, Me.m__GLTransactionNotesIsNull)
                Me.m_GLID = Me.dsDefault.Db.GetInt32(Me.GeneralLedgerSelect2, 7, Me.m__GLIDIsNull)
                Me.m_GLLocationID = Me.dsDefault.Db.GetInt32(Me.GeneralLedgerSelect2, 8, Me.m__GLLocationIDIsNull)
                Me.m_GLPaymentBanked = Me.dsDefault.Db.GetBooleanNE(Me.GeneralLedgerSelect2, 9, Me.m__GLPaymentBankedIsNull)
                Me.m_GLPaymentBankedDate = Me.dsDefault.Db.GetDateTimeNE(Me.GeneralLedgerSelect2, 10, Me.m__GLPaymentBankedDateIsNull)
                Me.m_GLTransactionTypeID = Me.dsDefault.Db.GetInt32NE(Me.GeneralLedgerSelect2, 11, Me.m__GLTransactionTypeIDIsNull)
                Me.rowGeneralLedger = Me.dpPaymentSummarySet.GeneralLedger.NewGeneralLedgerRow
                ' Each column receives DBNull when its flag is set, or the buffered value
                ' otherwise.
                CType(Me.rowGeneralLedger, DataRow).Item("GLGUID") = CType(iif(m__GLGUIDIsNull, CType(System.Convert.DBNull, Object), m_GLGUID), Object)
                CType(Me.rowGeneralLedger, DataRow).Item("ClientGUID") = CType(iif(m__ClientGUIDIsNull, CType(System.Convert.DBNull, Object), m_ClientGUID), Object)
                CType(Me.rowGeneralLedger, DataRow).Item("GLAmount") = CType(iif(m__GLAmountIsNull, CType(System.Convert.DBNull, Object), m_GLAmount), Object)
                CType(Me.rowGeneralLedger, DataRow).Item("GLTransactionDateTime") = CType(iif(m__GLTransactionDateTimeIsNull, CType(System.Convert.DBNull, Object), m_GLTransactionDateTime), Object)
                CType(Me.rowGeneralLedger, DataRow).Item("GLEntryCreatedBy") = CType(iif(m__GLEntryCreatedByIsNull, CType(System.Convert.DBNull, Object), m_GLEntryCreatedBy), Object)
                CType(Me.rowGeneralLedger, DataRow).Item("GLPaymentTypeGUID") = CType(iif(m__GLPaymentTypeGUIDIsNull, CType(System.Convert.DBNull, Object), m_GLPaymentTypeGUID), Object)
                CType(Me.rowGeneralLedger, DataRow).Item("GLTransactionNotes") = CType(iif(m__GLTransactionNotesIsNull, CType(System.Convert.DBNull, Object), m_GLTransactionNotes), Object)
                CType(Me.rowGeneralLedger, DataRow).Item("GLID") = CType(iif(m__GLIDIsNull, CType(System.Convert.DBNull, Object), m_GLID), Object)
                CType(Me.rowGeneralLedger, DataRow).Item("GLLocationID") = CType(iif(m__GLLocationIDIsNull, CType(System.Convert.DBNull, Object), m_GLLocationID), Object)
                CType(Me.rowGeneralLedger, DataRow).Item("GLPaymentBanked") = CType(iif(m__GLPaymentBankedIsNull, CType(System.Convert.DBNull, Object), m_GLPaymentBanked), Object)
                CType(Me.rowGeneralLedger, DataRow).Item("GLPaymentBankedDate") = CType(iif(m__GLPaymentBankedDateIsNull, CType(System.Convert.DBNull, Object), m_GLPaymentBankedDate), Object)
                CType(Me.rowGeneralLedger, DataRow).Item("GLTransactionTypeID") = CType(iif(m__GLTransactionTypeIDIsNull, CType(System.Convert.DBNull, Object), m_GLTransactionTypeID), Object)
                ' Adding the row and accepting its changes leaves it Unchanged, so the filled set
                ' does not treat fetched rows as new inserts.
                Me.AddRowGeneralledger()
                iAh7 = (iAh7 + 1)
                ' Advancing here keeps HasMoreRows in step with the reader for the next test of
                ' the loop condition.
                Me.cmGeneralLedgerSelect2.HasMoreRows = Me.GeneralLedgerSelect2.Read
            Loop
            Me.GeneralLedgerSelect2.Close()
            ' Cleanup is called here as well as in the Finally block of the calling Fill, so the
            ' DataStore is disposed as soon as the rows are read.
            Me.Cleanup()
        End Sub

        Protected Sub Cleanup()
            Me.dsDefault.Dispose()
        End Sub

        Private Sub AddRowGeneralledger()
            ' The row must be added to the table before AcceptChanges, because AcceptChanges acts
            ' on the row's state in that table.
            Me.dpPaymentSummarySet.GeneralLedger.AddGeneralLedgerRow(Me.rowGeneralLedger)
            CType(Me.rowGeneralLedger, DataRow).AcceptChanges()
        End Sub


        Private Sub Init_order_Generalledger()
            Order = New ArrayList
        End Sub

        ''' <summary>
        ''' Gives callers the same column text that OrderAttribute uses, so custom SQL can match
        ''' this adapter's alias.
        ''' </summary>
        Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
            Return dpPaymentSummaryDataAdapter.attributeNames(attribute)
        End Function


        ''' <summary>
        ''' Resets every per-query field to its default, so a fill starts from the same state each
        ''' time.
        ''' </summary>
        Private Sub Initialize()
            Me.resourceManager = Deklarit.Utils.ResourceManager.Instance
            Me.resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)
            Me.AV8StartDa = Date.MinValue
            Me.AV9EndDate = Date.MinValue
            Me.AV10Banked = False
            Me.AV11AllPay = False
            Me.scmdbuf = ""
            Me.sWhereString = ""
            Me.m_RecordCount = 0
            Me.m_WhereString = ""
            Me.dktmp_char2 = ""
            Me.dktmp_char1 = ""
            Me.sDynOrderString = ""
            Me.sDynRevOrderString = ""
            Me.sWhereSep = ""
            Me.m__GLGUIDIsNull = False
            Me.m_GLGUID = Guid.Empty
            Me.m__ClientGUIDIsNull = False
            Me.m_ClientGUID = Guid.Empty
            Me.m__GLAmountIsNull = False
            Me.m_GLAmount = 0
            Me.m__GLTransactionDateTimeIsNull = False
            Me.m_GLTransactionDateTime = Date.MinValue
            Me.m__GLEntryCreatedByIsNull = False
            Me.m_GLEntryCreatedBy = 0
            Me.m__GLPaymentTypeGUIDIsNull = False
            Me.m_GLPaymentTypeGUID = Guid.Empty
            Me.m__GLTransactionNotesIsNull = False
            Me.m_GLTransactionNotes = ""
            Me.m__GLIDIsNull = False
            Me.m_GLID = 0
            Me.m__GLLocationIDIsNull = False
            Me.m_GLLocationID = 0
            Me.m__GLPaymentBankedIsNull = False
            Me.m_GLPaymentBanked = False
            Me.m__GLPaymentBankedDateIsNull = False
            Me.m_GLPaymentBankedDate = Date.MinValue
            Me.m__GLTransactionTypeIDIsNull = False
            Me.m_GLTransactionTypeID = 0
            ' A transaction set through the property takes precedence; otherwise the one stored in
            ' the thread's named slot is used, and it may be Nothing.
            If (Me.Transaction Is Nothing) Then
                Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
            End If
        End Sub

    End Class

End Namespace
