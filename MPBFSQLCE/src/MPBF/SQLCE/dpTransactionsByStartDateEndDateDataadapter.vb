' Reads general ledger entries from a SQL Server Compact database into the GeneralLedger table of
' a typed DataSet, joining each entry to its client and filtering by a date range and an optional
' transaction type. Each public Fill or FillPage overload sets up state, stores the three filter
' values, builds the ORDER BY text from the Order list and then calls executePrivate.
' executePrivate builds the SELECT, skips and takes rows for paging, and for each row runs a
' second query that totals GST over the invoice items linked to that ledger entry. GetRecordCount
' runs the same FROM and WHERE as a COUNT(*). Update throws, so the adapter only reads.
Imports System
Imports System.Data
Imports System.Data.SqlServerCe
Imports vellaLix.MPBF.SQLCE
Imports Deklarit.Data
Imports Deklarit.Utils

Namespace MPBF.SQLCE
''' <summary>
''' Implements IDataAdapter with fixed answers for mapping and schema actions, and adds typed Fill,
''' FillPage and GetRecordCount overloads that take a date range and a transaction type.
''' </summary>
Public Class dpTransactionsByStartDateEndDateDataAdapter
    Implements IDataAdapter, IdpTransactionsByStartDateEndDateDataAdapter


    ' TRANSACTIONS ADAPTABILITY ----------------------------------------
    Dim dpTransactionsByStartDateEndDateSet As dpTransactionsByStartDateEndDateDataSet
    Private daCurrentTransaction As IDbTransaction
    ''' <summary>
    ''' Passed to GetReadWriteConnection on every fill and count; when it is Nothing, Initialize
    ''' takes the transaction stored in the thread's named data slot, and that value is then kept
    ''' for later fills.
    ''' </summary>
    Public Property Transaction As IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

    '--------------------------------------------------------------------

    '/ Variables needed for filtering 
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    ''' <summary>
    ''' Either an empty string or text starting with " ORDER BY ", built from Order with its
    ''' ascending flags as given; executePrivate appends it to the SELECT when it is not blank.
    ''' </summary>
    Private orderString As String
    ''' <summary>
    ''' Same list as orderString with every direction inverted, rebuilt together with it on
    ''' construction and on each Fill.
    ''' </summary>
    Private reverseOrderString As String
    ''' <summary>
    ''' Holds OrderAttribute items, read in list order to build the ORDER BY clause.
    ''' </summary>
    Private orderArray As ArrayList


    ' ---------------------------------------------------------------------------------
    ' AdapterClasses.vb                                                   AdapterClasses  
    ' ---------------------------------------------------------------------------------
    Public Class OrderAttribute
        ''' <summary>
        ''' Enum value that also serves as the index into attributeNames.
        ''' </summary>
        Public OrderAttributeName As dpTransactionsByStartDateEndDateDataAdapter.Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String
        Public Sub New(ByVal attributeName As dpTransactionsByStartDateEndDateDataAdapter.Attribute, ByVal ascending As Boolean)
            Me.OrderAttributeName = attributeName
            Me.OrderAttributeAscending = ascending
            ' The column text is resolved once, here, so a later change to OrderAttributeName does
            ' not change OrderAttributeString.
            Me.OrderAttributeString = dpTransactionsByStartDateEndDateDataAdapter.attributeNames(CInt(Me.OrderAttributeName))
        End Sub
        ''' <summary>
        ''' Ascending is the default when no direction is given.
        ''' </summary>
        Public Sub New(ByVal attributeName As dpTransactionsByStartDateEndDateDataAdapter.Attribute)
            Me.OrderAttributeName = attributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = dpTransactionsByStartDateEndDateDataAdapter.attributeNames(CInt(Me.OrderAttributeName))
        End Sub
    End Class

    ''' <summary>
    ''' Each value must equal the position of its column in attributeNames, because CInt(value) is
    ''' used as the array index.
    ''' </summary>
    Public Enum Attribute As Integer
        GLGUID = 0
        GLID = 1
        ClientGUID = 2
        GLTransactionDateTime = 3
        GLTransactionTypeID = 4
        GLAmount = 5
        GLTransactionNotes = 6
        GLPaymentTypeGUID = 7
        FriendlyClientID = 8
    End Enum

    ''' <summary>
    ''' T1 and T2 are the aliases for GeneralLedger and Client in the FROM clauses built below, so
    ''' these strings can go straight into ORDER BY.
    ''' </summary>
    Private Shared attributeNames As String() = { _
        "T1.[GLGUID]", _
        "T1.[GLID]", _
        "T1.[ClientGUID]", _
        "T1.[GLTransactionDateTime]", _
        "T1.[GLTransactionTypeID]", _
        "T1.[GLAmount]", _
        "T1.[GLTransactionNotes]", _
        "T1.[GLPaymentTypeGUID]", _
        "T2.[FriendlyClientID]"}

    ''' <summary>
    ''' A column whose flag equals AscendingOrder is emitted bare, otherwise with " DESC". Example:
    ''' [GLTransactionDateTime asc, GLAmount desc] with True gives " ORDER BY
    ''' T1.[GLTransactionDateTime],  T1.[GLAmount] DESC"; with False, DESC moves to the first
    ''' column. An empty list gives "".
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String

        Dim strOrder As String
        Dim strOrderVirgule As String
        Dim current As OrderAttribute
        ' NewBofLine

        strOrder = ""
        strOrderVirgule = ""
        If ListOrder.Count > 0 Then
            strOrderVirgule = " ORDER BY "
        End If

        ' For Each casts each element to OrderAttribute, so any other object in Order raises
        ' InvalidCastException, and an Order of Nothing fails at the Count check above.
        For Each current In ListOrder
            If current.OrderAttributeAscending = AscendingOrder Then
                strOrder = strOrder & strOrderVirgule & " " & current.OrderAttributeString
            Else
                strOrder = strOrder & strOrderVirgule & " " & current.OrderAttributeString & " DESC"
            End If
            ' The first column follows " ORDER BY " and every later column follows a comma.
            strOrderVirgule = ", "
        Next

        Return strOrder
    End Function

    Public Sub New()
        ' One DataStore serves the adapter for its whole life; Cleanup disposes it after each
        ' fill, and the next call asks the same instance for a connection again.
        dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        Init_order_Generalledger()
        ' NewBofLine
        orderString = GetOrderString(Order, True)
        ' Order is still empty here, so both strings start as "" and no ORDER BY is used until the
        ' caller fills Order.
        reverseOrderString = GetOrderString(Order, False)
    End Sub

    ''' <summary>
    ''' May be replaced or changed at any time; Fill and FillPage rebuild the order strings from it
    ''' on every call.
    ''' </summary>
    Public Property Order As ArrayList
        Get
            Return orderArray
        End Get

        Set(ByVal value As ArrayList)
            orderArray = value
        End Set
    End Property
    #Region "Generic Adapter Variables"

    #End Region

    #Region "Generic Variables"
    ' --------------------------------------------------------------------------------
    ' Application.cwx                                                 Application 
    ' --------------------------------------------------------------------------------
    Private AV8StartDa As Date

    ' ---------------------------------------------------------------------------------
    ' Core.cwx                                                                   Core 
    ' ---------------------------------------------------------------------------------
    Private scmdbuf As String
    ''' <summary>
    ''' Holds the optional transaction-type condition that is appended after the date-range WHERE.
    ''' </summary>
    Private sWhereString As String
    ' NewBofLine
    Private dktmp_char2 As String
    Private dktmp_char1 As String
    ''' <summary>
    ''' AV8StartDa, AV9EndDate and AV10Transa are copies of the filter arguments, with milliseconds
    ''' dropped from the dates, that executePrivate reads when it builds its query.
    ''' </summary>
    Private AV9EndDate As Date


    ' --------------------------------------------------------------------------------
    ' Application.cwx                                                 Application 
    ' --------------------------------------------------------------------------------
    Private AV10Transa As Integer

    #End Region

    #Region "Specific Columns Variables"

    ' ---------------------------------------------------------------------------------
    ' Tables.cwx                                                             GeneralLedger
    ' ---------------------------------------------------------------------------------
    Private m_RecordCount As Integer
    Private m_GLID As Integer
    Private m__GLGUIDIsNull As Boolean
    Private m_GLGUID As System.Guid
    Private m__GLIDIsNull As Boolean
    Private m__ClientGUIDIsNull As Boolean
    Private m_ClientGUID As System.Guid
    Private m__GLTransactionDateTimeIsNull As Boolean
    Private m_GLTransactionDateTime As Date
    Private m__GLTransactionTypeIDIsNull As Boolean
    Private m_GLTransactionTypeID As Integer
    Private m__GLAmountIsNull As Boolean
    Private m_GLAmount As Decimal
    Private m__GLTransactionNotesIsNull As Boolean
    Private m_GLTransactionNotes As String
    Private m__GLPaymentTypeGUIDIsNull As Boolean
    Private m_GLPaymentTypeGUID As System.Guid
    Private m__FriendlyClientIDIsNull As Boolean
    Private m_FriendlyClientID As String
    ''' <summary>
    ''' Nothing in the class sets this flag to True, so InvoiceGSTTotal is always written as a
    ''' number, 0 when no invoice items match.
    ''' </summary>
    Private m__InvoiceGSTTotalIsNull As Boolean
    Private m_InvoiceGSTTotal As Decimal
    ''' <summary>
    ''' Holds one item's GST times its quantity while GetInvoiceGSTTotal sums the items.
    ''' </summary>
    Private m_ItemGSTAmountTotal As Decimal

    #End Region


    #Region "Table Variables"
    ''' <summary>
    ''' The row being built, shared by executePrivate and AddRowGeneralledger.
    ''' </summary>
    Private rowGeneralLedger As dpTransactionsByStartDateEndDateDataSet.GeneralLedgerRow

    #End Region

    Private dsDefault As DataStore
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager
    #Region "Generic Connection Objects"
    Private connDefault As ReadWriteConnection

    #End Region

    #Region "Dataset Command Objects"
    ''' <summary>
    ''' Command and reader pair for the COUNT query; the Select2 pair below serves the main row
    ''' query, and the InvoicesItems pair serves the per-row GST lookup.
    ''' </summary>
    Private cmGeneralLedgerSelect1 As ReadWriteCommand

    Private GeneralLedgerSelect1 As IDataReader

    Private cmGeneralLedgerSelect2 As ReadWriteCommand

    Private GeneralLedgerSelect2 As IDataReader

    Private cmInvoicesItemsSelect1 As ReadWriteCommand

    Private InvoicesItemsSelect1 As IDataReader


    #End Region

    ''' <summary>
    ''' Stays Nothing until GetFillParameters runs; after that it keeps the last filter values,
    ''' which the parameterless Fill and FillPage overloads read back.
    ''' </summary>
    Private fillDataParameters() As SqlCeParameter

    ''' <summary>
    ''' Always reports Passthrough, and the setter discards what it is given.
    ''' </summary>
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
        End Set
    End Property

    ''' <summary>
    ''' Always reports Ignore, and the setter discards what it is given.
    ''' </summary>
    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
        End Set
    End Property

    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            ' Each read returns a new empty collection, so mappings added to it are not kept.
            Return New System.Data.Common.DataTableMappingCollection()
        End Get
    End Property


    ''' <summary>
    ''' Leaves the DataSet's schema unchanged and ignores schemaType; it only returns the tables the
    ''' DataSet already holds.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
        Dim tables As DataTable()
        ReDim tables(dataSet.Tables.Count - 1)

        dataSet.Tables.CopyTo(tables, 0)

        Return tables
    End Function

    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
        ' The adapter only reads, so any request to write changes back fails.
        Throw New System.InvalidOperationException
    End Function

    ''' <summary>
    ''' Builds the array only once and then returns the same instance, so values a caller assigns to
    ''' these parameters are what the parameterless Fill and FillPage use.
    ''' </summary>
    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        If fillDataParameters Is Nothing Then
            Dim startDate As SqlCeParameter = New SqlCeParameter("StartDate", System.Data.SqlDbType.DateTime)
            Dim endDate As SqlCeParameter = New SqlCeParameter("EndDate", System.Data.SqlDbType.DateTime)
            Dim transactionTypeID As SqlCeParameter = New SqlCeParameter("TransactionTypeID", System.Data.SqlDbType.Int)
            fillDataParameters = New SqlCeParameter() {startDate, endDate, transactionTypeID}
        End If

        Return fillDataParameters
    End Function

    ''' <summary>
    ''' The parameter array is built on the first call; every call stores its values, which the
    ''' parameterless Fill and FillPage overloads reuse.
    ''' </summary>
    Private Sub SetFillParameters(ByVal startDate As System.DateTime, ByVal endDate As System.DateTime, ByVal transactionTypeID As TransactionType)
        If fillDataParameters Is Nothing Then
            GetFillParameters()
        End If
        fillDataParameters(0).Value = startDate
        fillDataParameters(1).Value = endDate
        ' The TransactionType enum is stored as it is; the parameterless overloads turn it back
        ' with CInt and CType.
        fillDataParameters(2).Value = transactionTypeID
    End Sub

    ''' <summary>
    ''' Initialize must run first, because it resets the per-row fields and picks up a thread-slot
    ''' transaction before the connection is requested. Returns 0 rather than the number of rows
    ''' added.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As dpTransactionsByStartDateEndDateDataSet, ByVal startDate As System.DateTime, ByVal endDate As System.DateTime, ByVal transactionTypeID As TransactionType) As Integer Implements IdpTransactionsByStartDateEndDateDataAdapter.Fill

        Initialize()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            dpTransactionsByStartDateEndDateSet = dataSet

            SetFillParameters(startDate, endDate, transactionTypeID)

            ' executePrivate reads these copies rather than the arguments; the order strings are
            ' rebuilt next so that changes to Order since the last call take effect.
            AV8StartDa = DateTimeUtil.ResetMilliseconds(startDate)
            AV9EndDate = DateTimeUtil.ResetMilliseconds(endDate)
            AV10Transa = CInt(transactionTypeID)
            ' NewBofLine
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
            ' NewBofLine
            executePrivate(0, -1)
        Finally

            ' Runs even when the query throws, so the data store is disposed on every path out.
            Cleanup()
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Same sequence as Fill, except that startRow rows are skipped and at most maxRows rows are
    ''' added. Fill passes 0 and -1 for these.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As dpTransactionsByStartDateEndDateDataSet, ByVal startDate As System.DateTime, ByVal endDate As System.DateTime, ByVal transactionTypeID As TransactionType, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpTransactionsByStartDateEndDateDataAdapter.FillPage

        Initialize()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            dpTransactionsByStartDateEndDateSet = dataSet

            SetFillParameters(startDate, endDate, transactionTypeID)

            AV8StartDa = DateTimeUtil.ResetMilliseconds(startDate)
            AV9EndDate = DateTimeUtil.ResetMilliseconds(endDate)
            AV10Transa = CInt(transactionTypeID)
            ' NewBofLine
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
            ' NewBofLine
            executePrivate(startRow, maxRows)
        Finally

            Cleanup()
        End Try

        Return 0
    End Function
    ''' <summary>
    ''' Stores the filter values, as Fill does, so a later parameterless Fill uses the same filter.
    ''' It does not call Initialize, so the transaction is whatever Transaction already holds.
    ''' </summary>
    Public Overridable Function GetRecordCount(ByVal startDate As System.DateTime, ByVal endDate As System.DateTime, ByVal transactionTypeID As TransactionType) As Integer Implements IdpTransactionsByStartDateEndDateDataAdapter.GetRecordCount

        Try
            SetFillParameters(startDate, endDate, transactionTypeID)
            Return GetInternalRecordCount(startDate, endDate, transactionTypeID)
        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Uses the same join and filters as executePrivate but applies startDate and endDate as
    ''' passed, without dropping milliseconds.
    ''' </summary>
    Private Function GetInternalRecordCount(ByVal startDate As System.DateTime, ByVal endDate As System.DateTime, ByVal transactionTypeID As TransactionType) As Integer

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        ' NewBofLine

        scmdbuf = "SELECT COUNT(*) " & _
            "FROM ([GeneralLedger] T1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = T1.[ClientGUID])"
        ' A date at or before 1753-01-01 is replaced by that date through convert style 112
        ' (yyyymmdd). For example, Date.MinValue yields convert( DATETIME, '17530101', 112 ), so
        ' an unset start date places no lower limit above that date. Later dates are placed in the
        ' SQL text as quoted literals made by TToC.
        scmdbuf = scmdbuf & " WHERE (T1.[GLTransactionDateTime] >= " & CStr(IIf(startDate > DateTimeUtil.YMDToD(1753, 1, 1), "'" & DateTimeUtil.TToC(startDate, 10, 8, 0, 0) & "'", "convert( DATETIME, '17530101', 112 )")) & _
                " and T1.[GLTransactionDateTime] <= " & CStr(IIf(endDate > DateTimeUtil.YMDToD(1753, 1, 1), "'" & DateTimeUtil.TToC(endDate, 10, 8, 0, 0) & "'", "convert( DATETIME, '17530101', 112 )")) & ")"
        sWhereString = ""
        ' NewBofLine
        If fillDataParameters(2).Value IsNot Nothing Then
            ' Transaction type 0 means no type filter. Any other value adds an equality condition
            ' on GLTransactionTypeID, with the number formatted by StringUtil.Str.
            If (transactionTypeID <> 0) Then
                sWhereString = sWhereString & " and (T1.[GLTransactionTypeID] = " & StringUtil.Str(CDec(transactionTypeID), 5, 0) & ")"
            End If
        End If
        scmdbuf = scmdbuf & sWhereString

        cmGeneralLedgerSelect1 = connDefault.GetNewCommand(scmdbuf, False)
        cmGeneralLedgerSelect1.ErrorMask = cmGeneralLedgerSelect1.ErrorMask Or ErrorMask.Lock
        GeneralLedgerSelect1 = cmGeneralLedgerSelect1.FetchData()

        ' NewBofLine
        ' Reading the count value
        If GeneralLedgerSelect1.IsDBNull(0) Then
            ' A null count is read as 0.
            m_RecordCount = 0
        Else
            m_RecordCount = GeneralLedgerSelect1.GetInt32(0)
        End If
        ' NewBofLine
        GeneralLedgerSelect1.Close()
        Return m_RecordCount
    End Function


    ''' <summary>
    ''' A typed DataSet is filled directly. Any other DataSet gets a new typed set that is filled
    ''' and then merged in. Either way the stored filter values are used.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IdpTransactionsByStartDateEndDateDataAdapter.Fill
        dpTransactionsByStartDateEndDateSet = TryCast(dataSet, dpTransactionsByStartDateEndDateDataSet)
        If (Not dpTransactionsByStartDateEndDateSet Is Nothing) Then
            Return Fill(dpTransactionsByStartDateEndDateSet)
        Else
            dpTransactionsByStartDateEndDateSet = New dpTransactionsByStartDateEndDateDataSet()
            Fill(dpTransactionsByStartDateEndDateSet)
            ' Merge adds the GeneralLedger table and its rows to the caller's DataSet.
            dataSet.Merge(dpTransactionsByStartDateEndDateSet)
            Return 0
        End If
    End Function


    ''' <summary>
    ''' Routes to the typed paging overload, merging in the same way when the DataSet is not the
    ''' typed type.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpTransactionsByStartDateEndDateDataAdapter.FillPage
        dpTransactionsByStartDateEndDateSet = TryCast(dataSet, dpTransactionsByStartDateEndDateDataSet)
        If (Not dpTransactionsByStartDateEndDateSet Is Nothing) Then
            Return FillPage(dpTransactionsByStartDateEndDateSet, startRow, maxRows)
        Else
            dpTransactionsByStartDateEndDateSet = New dpTransactionsByStartDateEndDateDataSet()
            FillPage(dpTransactionsByStartDateEndDateSet, startRow, maxRows)
            dataSet.Merge(dpTransactionsByStartDateEndDateSet)
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Reuses the filter stored by an earlier Fill, FillPage, GetRecordCount or GetFillParameters.
    ''' With no parameter array it throws ArgumentException.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As dpTransactionsByStartDateEndDateDataSet) As Integer Implements IdpTransactionsByStartDateEndDateDataAdapter.Fill

        If (Not fillDataParameters Is Nothing) Then
            ' The dates pass through ToString and DateTime.Parse. If the array exists but a value
            ' was never assigned, Value is Nothing and the call fails with a null reference.
            Fill(dataSet, DateTime.Parse(fillDataParameters(0).Value.ToString()), DateTime.Parse(fillDataParameters(1).Value.ToString()), CType(CInt(fillDataParameters(2).Value), TransactionType))
        Else
            Throw New System.ArgumentException
        End If
        Return 0

    End Function


    ''' <summary>
    ''' Paging form of the parameterless Fill, with the same precondition on the stored filter
    ''' values.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As dpTransactionsByStartDateEndDateDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpTransactionsByStartDateEndDateDataAdapter.FillPage

        If (Not fillDataParameters Is Nothing) Then
            FillPage(dataSet, DateTime.Parse(fillDataParameters(0).Value.ToString()), DateTime.Parse(fillDataParameters(1).Value.ToString()), CType(CInt(fillDataParameters(2).Value), TransactionType), startRow, maxRows)
        Else
            Throw New System.ArgumentException
        End If
        Return 0

    End Function

    ''' <summary>
    ''' Expects Fill or FillPage to have set the connection, the target DataSet, the AV copies and
    ''' the order strings first. With maxRows -1, rowCount never equals maxRows, so every remaining
    ''' row is added; with maxRows 0, none are added.
    ''' </summary>
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)

        ' Column positions 0 to 8 here match the ordinals read below and the positions in
        ' attributeNames.
        scmdbuf = "SELECT T1.[GLGUID], T1.[GLID], T1.[ClientGUID], T1.[GLTransactionDateTime], T1.[GLTransactionTypeID], T1.[GLAmount], T1.[GLTransactionNotes], T1.[GLPaymentTypeGUID], T2.[FriendlyClientID] " & _
            "FROM ([GeneralLedger] T1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = T1.[ClientGUID])"
        scmdbuf = scmdbuf & " WHERE (T1.[GLTransactionDateTime] >= " & CStr(IIf(AV8StartDa > DateTimeUtil.YMDToD(1753, 1, 1), "'" & DateTimeUtil.TToC(AV8StartDa, 10, 8, 0, 0) & "'", "convert( DATETIME, '17530101', 112 )")) & _
                " and T1.[GLTransactionDateTime] <= " & CStr(IIf(AV9EndDate > DateTimeUtil.YMDToD(1753, 1, 1), "'" & DateTimeUtil.TToC(AV9EndDate, 10, 8, 0, 0) & "'", "convert( DATETIME, '17530101', 112 )")) & ")"
        sWhereString = ""
        ' NewBofLine
        If fillDataParameters(2).Value IsNot Nothing Then
            If (AV10Transa <> 0) Then
                sWhereString = sWhereString & " and (T1.[GLTransactionTypeID] = " & StringUtil.Str(CDec(AV10Transa), 5, 0) & ")"
            End If
        End If
        scmdbuf = scmdbuf & sWhereString
        ' NewBofLine
        If String.Compare(orderString.TrimEnd(" "c), "".TrimEnd(" "c), False, System.Globalization.CultureInfo.CurrentCulture) <> 0 Then
            scmdbuf = scmdbuf & orderString
        End If

        cmGeneralLedgerSelect2 = connDefault.GetNewCommand(scmdbuf, False)
        cmGeneralLedgerSelect2.ErrorMask = cmGeneralLedgerSelect2.ErrorMask Or ErrorMask.Lock
        GeneralLedgerSelect2 = cmGeneralLedgerSelect2.FetchData()

        ' NewBofLine
        While cmGeneralLedgerSelect2.HasMoreRows AndAlso startRow > 0
            startRow -= 1
            cmGeneralLedgerSelect2.HasMoreRows = GeneralLedgerSelect2.Read()
        End While
        Dim rowCount As Integer = 0
        While cmGeneralLedgerSelect2.HasMoreRows AndAlso rowCount <> maxRows
            ' Each getter reports a database null through its ByRef flag, and that flag decides
            ' below whether the column gets DBNull.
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
            ' I'm using this private procedure to read an additional table before saving the General Ledger
            ' I need to examine the InvoicesItems table in order to find out whether items were taxed or not.
            GetInvoiceGSTTotal(m_GLGUID)
            ' The GST lookup above runs first so that m_InvoiceGSTTotal belongs to this entry
            ' before the row is filled. The row is created from the table and added only after
            ' every column is set.
            rowGeneralLedger = dpTransactionsByStartDateEndDateSet.GeneralLedger.NewGeneralLedgerRow()

            rowGeneralLedger.Item("GLGUID") = IIf(m__GLGUIDIsNull, System.DBNull.Value, CType(m_GLGUID, Object))

            rowGeneralLedger.Item("GLID") = IIf(m__GLIDIsNull, System.DBNull.Value, CType(m_GLID, Object))

            rowGeneralLedger.Item("ClientGUID") = IIf(m__ClientGUIDIsNull, System.DBNull.Value, CType(m_ClientGUID, Object))

            rowGeneralLedger.Item("GLTransactionDateTime") = IIf(m__GLTransactionDateTimeIsNull, System.DBNull.Value, CType(m_GLTransactionDateTime, Object))

            rowGeneralLedger.Item("GLTransactionTypeID") = IIf(m__GLTransactionTypeIDIsNull, System.DBNull.Value, CType(m_GLTransactionTypeID, Object))

            rowGeneralLedger.Item("GLAmount") = IIf(m__GLAmountIsNull, System.DBNull.Value, CType(m_GLAmount, Object))

            rowGeneralLedger.Item("GLTransactionNotes") = IIf(m__GLTransactionNotesIsNull, System.DBNull.Value, CType(m_GLTransactionNotes, Object))

            rowGeneralLedger.Item("GLPaymentTypeGUID") = IIf(m__GLPaymentTypeGUIDIsNull, System.DBNull.Value, CType(m_GLPaymentTypeGUID, Object))

            ' A column computed here rather than read from the main query.
            rowGeneralLedger.Item("InvoiceGSTTotal") = IIf(m__InvoiceGSTTotalIsNull, System.DBNull.Value, CType(m_InvoiceGSTTotal, Object))

            rowGeneralLedger.Item("FriendlyClientID") = IIf(m__FriendlyClientIDIsNull, System.DBNull.Value, CType(m_FriendlyClientID, Object))

            AddRowGeneralledger()
            rowCount += 1
            ' The loop condition reads HasMoreRows, so it is updated after every row.
            cmGeneralLedgerSelect2.HasMoreRows = GeneralLedgerSelect2.Read()
        End While
        ' NewBofLine
        GeneralLedgerSelect2.Close()
        ' Disposes the data store once the reader is closed; Fill's Finally then runs Cleanup as
        ' well.
        Cleanup()
    End Sub




    ''' <summary>
    ''' Resets the total and then adds ItemGSTAmount times ItemQuantity for each InvoicesItems row
    ''' linked to the given ledger entry. Example: two items at 1.50 times 2 and 0.75 times 4 give
    ''' 3.00 + 3.00 = 6.00. If there are no matching items, the total stays 0.
    ''' </summary>
    Protected Sub GetInvoiceGSTTotal(ByVal GLGUID As System.Guid)
        m_InvoiceGSTTotal = 0
        cmInvoicesItemsSelect1 = connDefault.GetNewCommand("SELECT [InvoiceItemGUID], [ItemQuantity], [ItemGSTAmount] FROM [InvoicesItems] WHERE [GLGUID] = ? ", False)
        ' The parameter is added only when the command has none, so a command that already carries
        ' it does not get a second one.
        If cmInvoicesItemsSelect1.IDbCommand.Parameters.Count = 0 Then
            cmInvoicesItemsSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("GLGUID", SqlDbType.UniqueIdentifier))
        End If
        ' Binds the ledger entry's GUID to the ? placeholder by position 0.
        cmInvoicesItemsSelect1.SetParameterGuid(0, GLGUID)
        cmInvoicesItemsSelect1.ErrorMask = cmInvoicesItemsSelect1.ErrorMask Or ErrorMask.Lock
        InvoicesItemsSelect1 = cmInvoicesItemsSelect1.FetchData()
        While cmInvoicesItemsSelect1.HasMoreRows
            m_ItemGSTAmountTotal = InvoicesItemsSelect1.GetDecimal(2) * InvoicesItemsSelect1.GetInt32(1)
            m_InvoiceGSTTotal = m_InvoiceGSTTotal + m_ItemGSTAmountTotal
            cmInvoicesItemsSelect1.HasMoreRows = InvoicesItemsSelect1.Read()
        End While
        ' Closed after each entry, while the outer ledger reader remains open on the same
        ' connection.
        InvoicesItemsSelect1.Close()
    End Sub


    ''' <summary>
    ''' Disposes the shared DataStore, which ends the fill.
    ''' </summary>
    Protected Sub Cleanup()

        dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' AcceptChanges marks the new row as Unchanged, so the DataSet does not treat it as a pending
    ''' insert.
    ''' </summary>
    Private Sub AddRowGeneralledger()
        dpTransactionsByStartDateEndDateSet.GeneralLedger.AddGeneralLedgerRow(rowGeneralLedger)
        rowGeneralLedger.AcceptChanges()
    End Sub

    ' NewBofLine

    Private Sub Init_order_Generalledger()
        ' An empty list means no ORDER BY; callers add OrderAttribute items through Order.
        Order = New ArrayList()

    End Sub
    ' NewBofLine

    Public Shared Function GetAttributeName(ByVal attribute As dpTransactionsByStartDateEndDateDataAdapter.Attribute) As String

        ' Gives the same aliased column text that OrderAttribute stores, for use in caller-built
        ' expressions.
        Return attributeNames(CInt(attribute))
    End Function
    ''' <summary>
    ''' Clears every per-fill and per-row field so nothing from an earlier fill leaks into a new
    ''' one.
    ''' </summary>
    Private Sub Initialize()
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())

        ' Application.cwx                                                 Application 
        AV8StartDa = Date.MinValue
        ' NewBofLine
        AV9EndDate = Date.MinValue
        ' NewBofLine
        AV10Transa = 0
        ' NewBofLine

        ' Core.cwx                                                                   Core 
        scmdbuf = ""
        sWhereString = ""

        ' Tables.cwx                                                 GeneralLedger
        m_RecordCount = 0
        dktmp_char2 = ""
        dktmp_char1 = ""
        ' NewBofLine
        m__GLGUIDIsNull = False
        m_GLGUID = Guid.Empty
        m__GLIDIsNull = False
        m_GLID = 0
        m__ClientGUIDIsNull = False
        m_ClientGUID = Guid.Empty
        m__GLTransactionDateTimeIsNull = False
        m_GLTransactionDateTime = Date.MinValue
        m__GLTransactionTypeIDIsNull = False
        m_GLTransactionTypeID = 0
        m__GLAmountIsNull = False
        m_GLAmount = 0
        m__GLTransactionNotesIsNull = False
        m_GLTransactionNotes = ""
        m__GLPaymentTypeGUIDIsNull = False
        m_GLPaymentTypeGUID = Guid.Empty
        m__FriendlyClientIDIsNull = False
        m_FriendlyClientID = ""
        m__InvoiceGSTTotalIsNull = False
        m_InvoiceGSTTotal = 0
        ' Smallcalc
        m_ItemGSTAmountTotal = 0

        ' --------------------------------------------------------------------------------
        If Transaction Is Nothing Then
            ' Only when no transaction has been assigned: the value stored in the thread's named
            ' slot becomes this adapter's transaction and stays until it is changed.
            Transaction = DirectCast(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If
        ' --------------------------------------------------------------------------------
    End Sub
End Class
End Namespace
