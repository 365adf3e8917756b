' Loads ledger rows of transaction type 2 into the GeneralLedger table of a typed invoice-list
' DataSet, either all at once or one page at a time, and counts the same rows. Fill and FillPage
' reset per-call state through Initialize and open a connection on the current or thread-slot
' transaction. They then rebuild the ORDER BY text from Order and hand off to executePrivate,
' which builds and runs the SELECT and copies each row in. GetRecordCount and the paged path share
' GetInternalRecordCount, so counts and pages use the same WHERE clause. Update throws, and the
' IDataAdapter mapping members return fixed values.
Imports Deklarit.Data
Imports System.Data.Common
Imports System.Reflection
Imports System.Resources
Imports Deklarit.Utils

Namespace MPBF.SQL
Public Class dpInvoiceListDataAdapter
    Implements IDataAdapter
    Implements IdpInvoiceListDataAdapter
    '
    '    Fill DataSet (Strongly typed dataset)
    '
    Private dpInvoiceListSet As dpInvoiceListDataSet
    Private daCurrentTransaction As System.Data.IDbTransaction
    ''Member variables to support Filter property
    ''On Dataadapters
    Private filterCondition, filterString, filterStringCond As String
    Private orderString, reverseOrderString As String
    Private orderArray As ArrayList
    Private fillDataParameters() As DbParameter
    Private rowGeneralLedger As dpInvoiceListDataSet.GeneralLedgerRow
    ''' <summary>
    ''' m_RecordCount holds the latest COUNT(*) result; m_TopRowCount is how many rows the requested
    ''' page can still hold.
    ''' </summary>
    Private m_RecordCount, m_TopRowCount As Integer
    Private m_GLID, m_GLTransactionTypeID As Integer
    Private scmdbuf As String
    Private m_WhereString As String
    Private sWhereSep As String
    ''' <summary>
    ''' Set by the Db getters when a column is NULL; the row copy turns them into DBNull.
    ''' </summary>
    Private m__GLGUIDIsNull, m__GLIDIsNull, m__GLTransactionTypeIDIsNull As Boolean
    Private m_GLGUID As Guid
    Private dsDefault As Deklarit.Data.DataStore
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager
    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmGeneralLedgerSelect1 As Deklarit.Data.ReadWriteCommand
    Private GeneralLedgerSelect1 As IDataReader
    Private cmGeneralLedgerSelect2 As Deklarit.Data.ReadWriteCommand
    Private GeneralLedgerSelect2 As IDataReader
    ''' <summary>
    ''' The data store is created only here, once per adapter, and Cleanup disposes it at the end of
    ''' each Fill, FillPage and GetRecordCount.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        Init_order_Generalledger()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub
    ''' <summary>
    ''' When left as Nothing, Initialize fills it from the thread's named transaction slot on the
    ''' next Fill or FillPage.
    ''' </summary>
    Public Property Transaction() As System.Data.IDbTransaction Implements IdpInvoiceListDataAdapter.Transaction
        Get
            Transaction = daCurrentTransaction
        End Get
        Set(ByVal Value As System.Data.IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

    Public Property Order() As ArrayList Implements IdpInvoiceListDataAdapter.Order
        Get
            Return orderArray
        End Get
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim OrderString As String = ""
        Dim separatorOrder As String = ""
        If ListOrder.Count > 0 Then separatorOrder = " ORDER BY "
        Dim oneOrderAttribute As OrderAttribute
        For Each oneOrderAttribute In ListOrder
            '' Check the order of the attribute required
            If oneOrderAttribute.OrderAttributeAscending = AscendingOrder Then
                OrderString = OrderString & separatorOrder & " " & oneOrderAttribute.OrderAttributeString
            Else
                OrderString = OrderString & separatorOrder & " " & oneOrderAttribute.OrderAttributeString & " DESC"
            End If
            separatorOrder = ", "
        Next
        GetOrderString = OrderString
    End Function

    ''' <summary>
    ''' Always reports Passthrough and discards assignments.
    ''' </summary>
    Public Shadows Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)

        End Set
    End Property

    ''' <summary>
    ''' Always reports Ignore and discards assignments.
    ''' </summary>
    Public Shadows Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)

        End Set
    End Property

    ''' <summary>
    ''' Returns a new empty collection on each read, so mappings added to it are not kept.
    ''' </summary>
    Public Shadows ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            Dim tables As New System.Data.Common.DataTableMappingCollection
            Return tables
        End Get
    End Property

    ''' <summary>
    ''' Reads no schema from the database and ignores schemaType; it returns the tables the DataSet
    ''' already holds, in their current order.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
        Dim Tables(dataSet.Tables.Count - 1) As DataTable
        dataSet.Tables.CopyTo(Tables, 0)
        Return Tables
    End Function

    ''' <summary>
    ''' Rows are only read by this adapter, so any update request fails.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
        Throw New InvalidOperationException
    End Function

    ''' <summary>
    ''' Returns an empty parameter array, built on the first call and cached; the queries take no
    ''' caller parameters.
    ''' </summary>
    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        If fillDataParameters Is Nothing Then
            Dim provider As DbProviderFactory = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient")
            Dim parameters(-1) As DbParameter

            fillDataParameters = parameters
        End If

        Return fillDataParameters
    End Function

    ''' <summary>
    ''' A typed set is filled in place; any other DataSet gets the rows through a temporary typed
    ''' set merged into it. Either way the result is 0 rather than a row count, so use
    ''' GetRecordCount for a count.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IdpInvoiceListDataAdapter.Fill
        dpInvoiceListSet = TryCast(dataSet, dpInvoiceListDataSet)

        If (Not dpInvoiceListSet Is Nothing) Then
            Return Fill(dpInvoiceListSet)
        Else
            dpInvoiceListSet = New dpInvoiceListDataSet
            Fill(dpInvoiceListSet)
            dataSet.Merge(dpInvoiceListSet)
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Same dispatch as Fill, passing the page bounds through unchanged.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpInvoiceListDataAdapter.FillPage
        dpInvoiceListSet = TryCast(dataSet, dpInvoiceListDataSet)

        If (Not dpInvoiceListSet Is Nothing) Then
            Return FillPage(dpInvoiceListSet, startRow, maxRows)
        Else
            dpInvoiceListSet = New dpInvoiceListDataSet
            FillPage(dpInvoiceListSet, startRow, maxRows)
            dataSet.Merge(dpInvoiceListSet)
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Order is turned into SQL here, so changes to Order after construction apply to this call. A
    ''' maxRows of -1 tells executePrivate to add no TOP and read every row. Cleanup in Finally runs
    ''' even when the query fails.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As dpInvoiceListDataSet) As Integer Implements IdpInvoiceListDataAdapter.Fill
        Initialize()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            '' temporary dataset is the parameter
            dpInvoiceListSet = dataSet
            rowGeneralLedger = dpInvoiceListSet.GeneralLedger.NewGeneralLedgerRow
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)

            executePrivate(0, -1)
        Finally
            Cleanup()
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' startRow is the number of filtered, ordered rows to skip and maxRows the page size; a
    ''' startRow of 0 takes the first page with a plain TOP.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As dpInvoiceListDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpInvoiceListDataAdapter.FillPage

        Initialize()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            '' temporary dataset is the parameter

            dpInvoiceListSet = dataSet
            rowGeneralLedger = dpInvoiceListSet.GeneralLedger.NewGeneralLedgerRow
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)

            executePrivate(startRow, maxRows)
        Finally
            Cleanup()
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Counts the rows of type 2 that pass Filter, as Fill loads them.
    ''' </summary>
    Public Overridable Function GetRecordCount() As Integer Implements IdpInvoiceListDataAdapter.GetRecordCount
        Dim retval As Integer

        ' Cleanup releases the data store even if the count query throws.
        Try
            retval = GetInternalRecordCount()
        Finally
            Cleanup()
        End Try

        Return retval

    End Function
    ''' <summary>
    ''' Replaces connDefault with a connection on the current transaction, so on the paged path
    ''' executePrivate runs its page query on this connection.
    ''' </summary>
    Private Function GetInternalRecordCount() As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        ' The local shadows the field, so counting leaves the page query's WHERE text untouched.
        Dim m_WhereString As String
        ' Uses the same filter and type-2 condition as executePrivate, so the count matches the
        ' rows a full Fill would load.
        m_WhereString = " WHERE " & filterString & "  TM1.[GLTransactionTypeID] = 2"
        scmdbuf = "SELECT COUNT(*) FROM [GeneralLedger] TM1" & m_WhereString & "  "
        cmGeneralLedgerSelect1 = connDefault.GetCommand(scmdbuf, False)
        cmGeneralLedgerSelect1.ErrorMask = cmGeneralLedgerSelect1.ErrorMask Or ErrorMask.EOF
        GeneralLedgerSelect1 = cmGeneralLedgerSelect1.FetchData
        ' A NULL count is taken as 0.
        If GeneralLedgerSelect1.IsDBNull(0) Then
            m_RecordCount = 0
        Else
            m_RecordCount = GeneralLedgerSelect1.GetInt32(0)
        End If
        GeneralLedgerSelect1.Close()
        GetInternalRecordCount = m_RecordCount
    End Function
    ''' <summary>
    ''' A maxRows below 0 means no limit. A maxRows of 0 or more caps the rows twice: in the SQL TOP
    ''' and in the read loop, which stops once i reaches maxRows.
    ''' </summary>
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE " & filterString & "  TM1.[GLTransactionTypeID] = 2"

        If maxRows >= 0 Then
            If startRow = 0 Then
                scmdbuf = "SELECT TOP " & maxRows.ToString & "  TM1.[GLGUID], TM1.[GLID], TM1.[GLTransactionTypeID] FROM [GeneralLedger] TM1" & m_WhereString & "" & orderString & ""
            Else
                '		Paged Query Processing
                If m_WhereString.TrimEnd(" ") = " WHERE ".TrimEnd(" ") Then
                    ' m_WhereString always ends with the type-2 condition, so the trimmed text
                    ' never equals bare WHERE and the AND branch is the one taken.
                    sWhereSep = " WHERE "
                Else
                    sWhereSep = " AND "
                End If
                m_TopRowCount = GetInternalRecordCount()
                ' Clamps the page to the rows that exist. With 25 matching rows, startRow 20 and
                ' maxRows 10, 25 is below 30 but at least 20, so the result is 5. With 15 rows it
                ' is 0. The value only decides the early exit below; the SQL still uses maxRows.
                m_TopRowCount = CInt(IIf(m_TopRowCount >= startRow + maxRows, maxRows, IIf(m_TopRowCount >= startRow, m_TopRowCount - startRow, 0)))
                ' Returning here skips the read loop and its Cleanup; the caller's Finally still
                ' disposes the store.
                If m_TopRowCount = 0 Then Exit Sub
                ' The innermost subquery takes the first startRow keys in order, the middle one
                ' takes the next maxRows keys not among them, and the outer query reselects those
                ' rows sorted. For startRow 20 and maxRows 10 that is rows 21 to 30. Pages only
                ' line up if orderString gives a fixed ordering; with no Order, SQL does not fix
                ' which rows TOP picks.
                scmdbuf = "SELECT TM1.[GLGUID], TM1.[GLID], TM1.[GLTransactionTypeID] FROM [GeneralLedger] TM1 WHERE TM1.[GLGUID] IN ( SELECT TOP " & maxRows.ToString & " TM1.[GLGUID]  FROM [GeneralLedger] TM1" & m_WhereString & "" & sWhereSep & "TM1.[GLGUID] NOT IN ( SELECT TOP " & startRow.ToString & " TM1.[GLGUID]  FROM [GeneralLedger] TM1" & m_WhereString & "" & orderString & ")" & orderString & ")" & orderString & ""
            End If
        Else
            scmdbuf = "SELECT TM1.[GLGUID], TM1.[GLID], TM1.[GLTransactionTypeID] FROM [GeneralLedger] TM1" & m_WhereString & "" & orderString & " "
        End If
        cmGeneralLedgerSelect2 = connDefault.GetCommand(scmdbuf, False)
        cmGeneralLedgerSelect2.ErrorMask = cmGeneralLedgerSelect2.ErrorMask Or ErrorMask.EOF
        GeneralLedgerSelect2 = cmGeneralLedgerSelect2.FetchData
        Dim i As Integer = 0
        ' The loop ends when Read reports no more rows or when i reaches maxRows; with maxRows of
        ' -1, only the first test can end it.
        Do While cmGeneralLedgerSelect2.HasMoreRows() And i <> maxRows
            m_GLGUID = dsDefault.Db.GetGuidNE(GeneralLedgerSelect2, 0, m__GLGUIDIsNull)
            m_GLID = dsDefault.Db.GetInt32(GeneralLedgerSelect2, 1, m__GLIDIsNull)
            m_GLTransactionTypeID = dsDefault.Db.GetInt32NE(GeneralLedgerSelect2, 2, m__GLTransactionTypeIDIsNull)

            rowGeneralLedger = dpInvoiceListSet.GeneralLedger.NewGeneralLedgerRow
            ' The NULL flag picks DBNull, so NULL columns stay NULL in the table.
            ' GLTransactionTypeID is read but not copied into the row.
            rowGeneralLedger("GLGUID") = IIf(m__GLGUIDIsNull, DBNull.Value, m_GLGUID)
            rowGeneralLedger("GLID") = IIf(m__GLIDIsNull, DBNull.Value, m_GLID)

            '
            '      Fill one row in DataSet
            '
            AddRowGeneralledger()

            i = i + 1
            cmGeneralLedgerSelect2.HasMoreRows = GeneralLedgerSelect2.Read
        Loop
        GeneralLedgerSelect2.Close()
        Cleanup()
    End Sub
    ''' <summary>
    ''' Disposes the data store without a null check, relying on the constructor having set
    ''' dsDefault.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub
    ''' <summary>
    ''' AcceptChanges marks each loaded row Unchanged, so the DataSet does not treat fetched rows as
    ''' pending inserts.
    ''' </summary>
    Private Sub AddRowGeneralledger()
        dpInvoiceListSet.GeneralLedger.AddGeneralLedgerRow(rowGeneralLedger)
        rowGeneralLedger.AcceptChanges()
    End Sub

    '' procciding function to support filter
    '' and order
    Public Shadows Property Filter() As String Implements IdpInvoiceListDataAdapter.Filter
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            ' Only the query form is used, placed straight after WHERE and before the type-2
            ' condition, so it must be empty or end with a connective such as AND.
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property
    Private Sub Init_order_Generalledger()
        Order = New ArrayList
    End Sub
    Public Enum Attribute
        GLGUID
        GLID
    End Enum
    ''' <summary>
    ''' Column text is resolved once in the constructor; the one-argument constructor sorts
    ''' ascending.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String
        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub
        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub
    End Class
    ''' <summary>
    ''' Indexed by the Attribute enum value, so the array must keep the enum's order: GLGUID is 0
    ''' and GLID is 1.
    ''' </summary>
    Private Shared attributeNames As String() = New String() {"TM1.[GLGUID]", "TM1.[GLID]"}
    Public Shared Function GetAttributeName(ByVal attribute As dpInvoiceListDataAdapter.Attribute) As String
        GetAttributeName = attributeNames(attribute)
    End Function
    ''' <summary>
    ''' Resets the per-call fields so values from an earlier call cannot leak into this one.
    ''' </summary>
    Private Sub Initialize()
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", [Assembly].GetExecutingAssembly)
        scmdbuf = ""
        m_WhereString = ""
        m_RecordCount = 0
        sWhereSep = ""
        m_TopRowCount = 0

        m__GLGUIDIsNull = False
        m_GLGUID = Guid.Empty
        m__GLIDIsNull = False
        m_GLID = 0
        m__GLTransactionTypeIDIsNull = False
        m_GLTransactionTypeID = 0
        ' A transaction taken from the thread slot is stored in the property, so it stays on the
        ' adapter for later calls even if the slot changes.
        If Transaction Is Nothing Then
            Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If
    End Sub
End Class
End Namespace
