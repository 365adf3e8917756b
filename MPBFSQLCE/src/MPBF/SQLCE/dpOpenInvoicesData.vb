' Reads GeneralLedger rows whose GLTransactionTypeID is 2 and InvoiceStatus is 1 from a SQL Server
' Compact database through Deklarit data classes. The adapter copies them into the GeneralLedger
' table of a dpOpenInvoicesDataSet, either all rows or one page, and can count them. The reader
' instead hands back a live forward-only IDataReader over the same query. In both classes the
' WHERE clause is the Filter string placed before the fixed condition, and the ORDER BY clause is
' built from an Order list of OrderAttribute entries, whose column names come from a shared array
' indexed by the Attribute enum. The adapter disposes its DataStore at the end of every Fill,
' FillPage and GetRecordCount, while the reader builds a new DataStore on each Open and releases
' it on Dispose or Close.
Imports MPBF
Namespace MPBF.SQLCE
''' <summary>
''' Implements IDataAdapter only for reading: the mapping and schema settings are fixed, Update
''' throws, and the typed Fill and FillPage overloads do the work.
''' </summary>
Public Class dpOpenInvoicesDataAdapter
    Implements System.Data.IDataAdapter
    Implements IdpOpenInvoicesDataAdapter

#Region "Attributen"
    ''' <summary>
    ''' Target dataset of the current fill; each Fill or FillPage sets it before executePrivate and
    ''' AddRowGeneralledger read it.
    ''' </summary>
    Private dpOpenInvoicesSet As dpOpenInvoicesDataSet
    ''' <summary>
    ''' Passed to GetReadWriteConnection; if it is still Nothing when Initialize runs, it is taken
    ''' from the thread data slot named by DeklaritTransaction.TransactionSlotName.
    ''' </summary>
    Private daCurrentTransaction As System.Data.IDbTransaction
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList 'of OrderAttribute objects.
    ''' <summary>
    ''' Built lazily by GetFillParameters as an empty array, since the query has no parameters.
    ''' </summary>
    Private fillDataParameters() As System.Data.SqlServerCe.SqlCeParameter
    ''' <summary>
    ''' Row being built for the current record; executePrivate replaces it with a fresh
    ''' NewGeneralLedgerRow for each record.
    ''' </summary>
    Private rowGeneralLedger As dpOpenInvoicesDataSet.GeneralLedgerRow

    Private m_RecordCount As Integer
    ''' <summary>
    ''' These value fields and their IsNull flags hold one record between the reader and the
    ''' DataRow; Initialize resets all of them before each fill.
    ''' </summary>
    Private m_GLTransactionTypeID As Integer
    Private m_GLEntryCreatedBy As Integer
    Private m_GLLocationID As Integer
    Private m_GLPractitionerID As Integer
    Private m_GLID As Integer
    Private m_InvoiceStatus As Integer
    Private m_GLAmount As Decimal
    Private scmdbuf As String
    Private m_WhereString As String
    Private m_GLTransactionDateTime As System.DateTime
    Private m__GLGUIDIsNull As Boolean
    Private m__ClientGUIDIsNull As Boolean
    Private m__GLTransactionDateTimeIsNull As Boolean
    Private m__GLTransactionTypeIDIsNull As Boolean
    Private m__GLAmountIsNull As Boolean
    Private m__GLEntryCreatedByIsNull As Boolean
    Private m__GLLocationIDIsNull As Boolean
    Private m__GLPractitionerIDIsNull As Boolean
    Private m__GLTransactionNotesIsNull As Boolean
    Private m__GLIDIsNull As Boolean
    Private m__InvoicePrintedIsNull As Boolean
    Private m_InvoicePrinted As Boolean
    Private m__InvoiceStatusIsNull As Boolean
    Private m_GLTransactionNotes As String

    Private m_GLGUID As System.Guid
    Private m_ClientGUID As System.Guid

    ''' <summary>
    ''' Created once in the constructor; Cleanup disposes it at the end of every Fill, FillPage and
    ''' GetRecordCount.
    ''' </summary>
    Private dsDefault As Deklarit.Data.DataStore
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager
    Private connDefault As Deklarit.Data.ReadWriteConnection
    ''' <summary>
    ''' Select1 runs the COUNT(*) query in GetInternalRecordCount, and Select2 runs the row query in
    ''' executePrivate.
    ''' </summary>
    Private cmGeneralLedgerSelect1 As Deklarit.Data.ReadWriteCommand
    Private GeneralLedgerSelect1 As System.Data.IDataReader
    Private cmGeneralLedgerSelect2 As Deklarit.Data.ReadWriteCommand
    Private GeneralLedgerSelect2 As System.Data.IDataReader

#End Region 'Attributen

#Region "Constructors"

    Public Sub New()
        MyBase.New()
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler, vellaLix.MPBF.SQLCE.Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        Init_order_Generalledger()
        ' Order is empty at this point, so both strings are "" here; Fill and FillPage rebuild
        ' them from the current Order anyway.
        orderString = GetOrderString(Order, True)
        Me.reverseOrderString = GetOrderString(Order, False)
    End Sub

#End Region 'Constructors

#Region "Properties"

    Public Property Transaction() As System.Data.IDbTransaction Implements IdpOpenInvoicesDataAdapter.Transaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As System.Data.IDbTransaction)
            ' Set this before Fill to run the query inside that transaction. Initialize fills it
            ' from the thread slot only while it is still Nothing.
            daCurrentTransaction = Value
        End Set
    End Property


    Public Property Order() As System.Collections.ArrayList Implements IdpOpenInvoicesDataAdapter.Order
        Get
            Return orderArray
        End Get
        Set(ByVal Value As System.Collections.ArrayList)
            orderArray = Value
        End Set
    End Property

#End Region 'Properties

#Region "Public Methods"

    ''' <summary>
    ''' ListOrder must not be Nothing and may hold only this class's OrderAttribute items, because
    ''' the CType throws otherwise. Example: GLID ascending, then GLAmount descending, with
    ''' AscendingOrder True gives " ORDER BY  [GLID],  [GLAmount] DESC". With False every direction
    ''' flips, giving " ORDER BY  [GLID] DESC,  [GLAmount]".
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim oa As dpOpenInvoicesDataAdapter.OrderAttribute
        Dim ascString As String
        Dim orderString As String
        ascString = ""
        orderString = ""
        ' An empty list leaves the prefix empty and skips the loop, so the result is "".
        If ListOrder.Count > 0 Then
            orderString = " ORDER BY "
        End If
        Dim enumList As System.Collections.IEnumerator
        enumList = ListOrder.GetEnumerator
        Do While (enumList.MoveNext())
            oa = CType(enumList.Current, dpOpenInvoicesDataAdapter.OrderAttribute)
            If oa.OrderAttributeAscending = AscendingOrder Then
                ascString = ascString & orderString & " " & oa.OrderAttributeString
            Else
                ascString = ascString & orderString & " " & oa.OrderAttributeString & " DESC"
            End If
            ' After the first term the separator becomes a comma, so ORDER BY appears only once.
            orderString = ", "
        Loop
        If TypeOf (enumList) Is IDisposable Then
            CType(enumList, IDisposable).Dispose()
        End If
        Return ascString
    End Function

    'IDataAdapter

    Public Overloads Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            ' Always reports Passthrough; the setter ignores any assignment.
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
            'nothing to do.
        End Set
    End Property

    Public Overloads Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
            'nothing to do.
        End Set
    End Property

    Public Overloads ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            ' Returns a new empty collection on each call, so mappings added to it are not kept.
            Return New System.Data.Common.DataTableMappingCollection
        End Get
    End Property

    Public Overridable Overloads Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
        ' Returns the dataset's existing tables and changes no schema; schemaType is not read.
        ' With no tables the upper bound is -1, which gives an empty array.
        Dim dataTables(dataSet.Tables.Count - 1) As System.Data.DataTable
        dataSet.Tables.CopyTo(dataTables, 0)
        Return dataTables
    End Function

    Public Overridable Overloads Function Update(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Update
        ' The adapter only reads, so any Update call throws.
        Throw New InvalidOperationException()
    End Function

    Public Overridable Overloads Function GetFillParameters() As System.Data.IDataParameter() Implements IDataAdapter.GetFillParameters
        If Me.fillDataParameters Is Nothing Then
            ' Created on the first call and returned again on later calls.
            Me.fillDataParameters = New System.Data.SqlServerCe.SqlCeParameter() {}
        End If
        Return Me.fillDataParameters
    End Function

    Public Overridable Overloads Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
        ' A typed dataset goes straight to the typed overload. Any other DataSet is filled through
        ' a temporary typed dataset that is then merged into it. Both paths return 0, not a row
        ' count.
        Me.dpOpenInvoicesSet = TryCast(dataSet, dpOpenInvoicesDataSet)
        If Not Me.dpOpenInvoicesSet Is Nothing Then
            Return Me.Fill(Me.dpOpenInvoicesSet)
        End If
        Me.dpOpenInvoicesSet = New dpOpenInvoicesDataSet
        Me.Fill(Me.dpOpenInvoicesSet)
        dataSet.Merge(Me.dpOpenInvoicesSet)
        Return 0
    End Function

    ''' <summary>
    ''' Both interface Fill members land here and then go through the DataSet overload, which
    ''' chooses the typed path by the runtime type.
    ''' </summary>
    Private Function IDataAdapter_Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements IDataAdapter.Fill, IdpOpenInvoicesDataAdapter.Fill
        Return Me.Fill(dataSet)
    End Function

    ''' <summary>
    ''' Same dispatch as Fill(DataSet): a typed dataset is paged directly, and any other dataset
    ''' gets a merged temporary copy.
    ''' </summary>
    Public Overridable Overloads Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpOpenInvoicesDataAdapter.FillPage
        Me.dpOpenInvoicesSet = TryCast(dataSet, dpOpenInvoicesDataSet)
        If Not Me.dpOpenInvoicesSet Is Nothing Then
            Return Me.FillPage(Me.dpOpenInvoicesSet, startRow, maxRows)
        End If
        Me.dpOpenInvoicesSet = New dpOpenInvoicesDataSet
        Me.FillPage(Me.dpOpenInvoicesSet, startRow, maxRows)
        dataSet.Merge(Me.dpOpenInvoicesSet)
        Return 0
    End Function

    ''' <summary>
    ''' Loads every matching row: executePrivate(0, -1) skips nothing, and its counter never equals
    ''' -1, so reading runs to the end of the result. Returns 0 whatever the number of rows.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As dpOpenInvoicesDataSet) As Integer Implements IdpOpenInvoicesDataAdapter.Fill
        ' Runs first, so a missing Transaction is taken from the thread slot before the connection
        ' is requested with it.
        Initialize()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            dpOpenInvoicesSet = dataSet
            ' Only a placeholder; executePrivate creates a new row for each record.
            Me.rowGeneralLedger = Me.dpOpenInvoicesSet.GeneralLedger.NewGeneralLedgerRow
            Me.orderString = GetOrderString(Order, True)
            Me.reverseOrderString = GetOrderString(Order, False)
            Me.executePrivate(0, -1)
        Finally
            ' The DataStore is disposed even when the query throws.
            Me.Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Skips startRow rows, then adds at most maxRows. Example: startRow 20 and maxRows 10 read
    ''' past rows 0 to 19 and add rows 20 to 29, or fewer if the result ends first. maxRows 0 adds
    ''' nothing, and -1 adds all remaining rows.
    ''' </summary>
    Public Overridable Overloads Function FillPage(ByVal dataSet As dpOpenInvoicesDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpOpenInvoicesDataAdapter.FillPage
        Initialize()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            dpOpenInvoicesSet = dataSet
            Me.rowGeneralLedger = Me.dpOpenInvoicesSet.GeneralLedger.NewGeneralLedgerRow()
            Me.orderString = GetOrderString(Order, True)
            Me.reverseOrderString = GetOrderString(Order, False)
            Me.executePrivate(startRow, maxRows)
        Finally
            Me.Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Counts with the same WHERE clause Fill uses, so it matches what Fill would load under the
    ''' same Filter. The Finally disposes the DataStore on every path.
    ''' </summary>
    Public Overridable Function GetRecordCount() As Integer Implements IdpOpenInvoicesDataAdapter.GetRecordCount
        Dim retval As Integer
        Try
            retval = Me.GetInternalRecordCount()
        Finally
            Cleanup()
        End Try
        Return retval
    End Function

#End Region 'Public Methods

#Region "Private Methods"

    Private Function GetInternalRecordCount() As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        ' filterString, set through Filter, goes before the fixed condition. Until Filter is set
        ' it is Nothing, and VB string concatenation treats Nothing as "".
        Dim sDefaultWhereClause As String = " WHERE " + Me.filterString + "  ([GLTransactionTypeID] = 2) AND ([InvoiceStatus] = 1)"
        Me.scmdbuf = "SELECT COUNT(*) FROM [GeneralLedger]" + sDefaultWhereClause + "  "
        Me.cmGeneralLedgerSelect1 = Me.connDefault.GetNewCommand(Me.scmdbuf, False)
        ' Adding ErrNoMoreRows to the mask keeps the command from raising an error when no row
        ' comes back.
        Me.cmGeneralLedgerSelect1.ErrorMask = (Me.cmGeneralLedgerSelect1.ErrorMask Or Deklarit.Data.Err.ErrNoMoreRows)
        Me.GeneralLedgerSelect1 = Me.cmGeneralLedgerSelect1.FetchData()
        ' A NULL count is stored as 0.
        If Me.GeneralLedgerSelect1.IsDBNull(0) Then
            Me.m_RecordCount = 0
        Else
            Me.m_RecordCount = Me.GeneralLedgerSelect1.GetInt32(0)
        End If
        ' Closes only the reader here; GetRecordCount's Finally disposes the DataStore.
        Me.GeneralLedgerSelect1.Close()
        Return Me.m_RecordCount
    End Function

    ''' <summary>
    ''' Needs the caller to have set connDefault, dpOpenInvoicesSet and orderString first, as Fill
    ''' and FillPage do. Rows are appended to the existing GeneralLedger table.
    ''' </summary>
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
        ' where string and sort order
        Me.m_WhereString = " WHERE " + Me.filterString + "  ([GLTransactionTypeID] = 2) AND ([InvoiceStatus] = 1)"

        ' select statement for command.
        Me.scmdbuf = "SELECT [GLGUID], [ClientGUID], [GLTransactionDateTime], [GLTransactionTypeID], [GLAmount], [GLEntryCreatedBy], [GLLocationID], [GLPractitionerID], [GLTransactionNotes], [GLID], [InvoicePrinted], [InvoiceStatus] FROM [GeneralLedger]" + Me.m_WhereString + " " + Me.orderString + "  "

        ' The ORDER BY part comes from orderString, which the calling Fill or FillPage has just
        ' rebuilt from Order.
        Me.cmGeneralLedgerSelect2 = Me.connDefault.GetNewCommand(Me.scmdbuf, False)

        ' now inform the command object to ignore errors when no more rows are available
        ' this allows for easy cleanup and closing of the readers
        Me.cmGeneralLedgerSelect2.ErrorMask = (Me.cmGeneralLedgerSelect2.ErrorMask Or Deklarit.Data.Err.ErrNoMoreRows)
        ' Both loops below test the command's HasMoreRows, and each Read updates it.
        Me.GeneralLedgerSelect2 = Me.cmGeneralLedgerSelect2.FetchData()

        ' fill the dataset. Any error conditions like no more rows will be ignored
        ' and the readers will be properly closed.
        While Me.cmGeneralLedgerSelect2.HasMoreRows And startRow > 0
            ' Skipping uses one Read per row. A startRow of zero or less skips nothing.
            startRow = startRow - 1
            Me.cmGeneralLedgerSelect2.HasMoreRows = Me.GeneralLedgerSelect2.Read()
        End While
        Dim n As Integer = 0
        ' n counts the rows added. With maxRows -1, n <> maxRows stays true, so only the end of
        ' the rows stops the loop.
        While Me.cmGeneralLedgerSelect2.HasMoreRows And n <> maxRows
            ' Columns are read by position, so these indexes must follow the SELECT list; each
            ' call also sets the matching IsNull flag.
            Me.m_GLGUID = dsDefault.Db.GetGuidNE(Me.GeneralLedgerSelect2, 0, Me.m__GLGUIDIsNull)
            Me.m_ClientGUID = dsDefault.Db.GetGuidNE(Me.GeneralLedgerSelect2, 1, Me.m__ClientGUIDIsNull)
            Me.m_GLTransactionDateTime = dsDefault.Db.GetDateTimeNE(Me.GeneralLedgerSelect2, 2, Me.m__GLTransactionDateTimeIsNull)
            Me.m_GLTransactionTypeID = dsDefault.Db.GetInt32NE(Me.GeneralLedgerSelect2, 3, Me.m__GLTransactionTypeIDIsNull)
            Me.m_GLAmount = dsDefault.Db.GetDecimal(Me.GeneralLedgerSelect2, 4, Me.m__GLAmountIsNull)
            Me.m_GLEntryCreatedBy = dsDefault.Db.GetInt32(Me.GeneralLedgerSelect2, 5, Me.m__GLEntryCreatedByIsNull)
            Me.m_GLLocationID = dsDefault.Db.GetInt32(Me.GeneralLedgerSelect2, 6, Me.m__GLLocationIDIsNull)
            Me.m_GLPractitionerID = dsDefault.Db.GetInt32(Me.GeneralLedgerSelect2, 7, Me.m__GLPractitionerIDIsNull)
            Me.m_GLTransactionNotes = dsDefault.Db.GetStringNE(Me.GeneralLedgerSelect2, 8, Me.m__GLTransactionNotesIsNull)
            Me.m_GLID = dsDefault.Db.GetInt32(Me.GeneralLedgerSelect2, 9, Me.m__GLIDIsNull)
            Me.m_InvoicePrinted = dsDefault.Db.GetBoolean(Me.GeneralLedgerSelect2, 10, Me.m__InvoicePrintedIsNull)
            Me.m_InvoiceStatus = dsDefault.Db.GetInt32(Me.GeneralLedgerSelect2, 11, Me.m__InvoiceStatusIsNull)
            ' A fresh row for each record, so every added row is a separate object.
            Me.rowGeneralLedger = Me.dpOpenInvoicesSet.GeneralLedger.NewGeneralLedgerRow
            ' IIf evaluates both branches, so the value field is always read; DBNull is stored
            ' whenever its flag is set.
            rowGeneralLedger.Item("GLGUID") = IIf(Me.m__GLGUIDIsNull, System.Convert.DBNull, Me.m_GLGUID)
            rowGeneralLedger.Item("ClientGUID") = IIf(Me.m__ClientGUIDIsNull, System.Convert.DBNull, Me.m_ClientGUID)
            rowGeneralLedger.Item("GLTransactionDateTime") = IIf(Me.m__GLTransactionDateTimeIsNull, System.Convert.DBNull, Me.m_GLTransactionDateTime)
            rowGeneralLedger.Item("GLTransactionTypeID") = IIf(Me.m__GLTransactionTypeIDIsNull, System.Convert.DBNull, Me.m_GLTransactionTypeID)
            rowGeneralLedger.Item("GLAmount") = IIf(Me.m__GLAmountIsNull, System.Convert.DBNull, Me.m_GLAmount)
            rowGeneralLedger.Item("GLEntryCreatedBy") = IIf(Me.m__GLEntryCreatedByIsNull, System.Convert.DBNull, Me.m_GLEntryCreatedBy)
            rowGeneralLedger.Item("GLLocationID") = IIf(Me.m__GLLocationIDIsNull, System.Convert.DBNull, Me.m_GLLocationID)
            rowGeneralLedger.Item("GLPractitionerID") = IIf(Me.m__GLPractitionerIDIsNull, System.Convert.DBNull, Me.m_GLPractitionerID)
            rowGeneralLedger.Item("GLTransactionNotes") = IIf(Me.m__GLTransactionNotesIsNull, System.Convert.DBNull, Me.m_GLTransactionNotes)
            rowGeneralLedger.Item("GLID") = IIf(Me.m__GLIDIsNull, System.Convert.DBNull, Me.m_GLID)
            rowGeneralLedger.Item("InvoicePrinted") = IIf(Me.m__InvoicePrintedIsNull, System.Convert.DBNull, Me.m_InvoicePrinted)
            rowGeneralLedger.Item("InvoiceStatus") = IIf(Me.m__InvoiceStatusIsNull, System.Convert.DBNull, Me.m_InvoiceStatus)

            Me.AddRowGeneralledger()
            n = n + 1
            ' Moves to the next record; once Read returns False the loop ends.
            Me.cmGeneralLedgerSelect2.HasMoreRows = Me.GeneralLedgerSelect2.Read()
        End While
        Me.GeneralLedgerSelect2.Close()
        ' Disposes the DataStore as soon as reading ends. The caller's Finally covers the path
        ' where an exception skips this line.
        Me.Cleanup()
    End Sub

    'used for cleanup, needed to immediately close any connections
    Protected Sub Cleanup()
        ' No Nothing check is needed, because the constructor always sets dsDefault.
        dsDefault.Dispose()
    End Sub

    Private Sub AddRowGeneralledger()
        Me.dpOpenInvoicesSet.GeneralLedger.AddGeneralLedgerRow(Me.rowGeneralLedger)
        ' AcceptChanges marks the loaded row Unchanged, so it does not look like a pending insert.
        Me.rowGeneralLedger.AcceptChanges()
    End Sub

#End Region

#Region "Filter"
    Public Property Filter() As String Implements IdpOpenInvoicesDataAdapter.Filter
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            ' The raw condition is kept for the getter, and the AddFilterString form is what the
            ' WHERE clauses use.
            filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

#End Region
#Region "Order"
    Private Sub Init_order_Generalledger()
        ' Starts empty, so no ORDER BY is produced until the caller adds OrderAttribute entries.
        Order = New System.Collections.ArrayList
    End Sub

#End Region
    ''' <summary>
    ''' Bracketed column names indexed by Attribute value, so their order must match the enum below.
    ''' </summary>
    Private Shared attributeNames() As String = {"[GLGUID]", "[ClientGUID]", "[GLTransactionDateTime]", "[GLTransactionTypeID]", "[GLAmount]", "[GLEntryCreatedBy]", "[GLLocationID]", "[GLPractitionerID]", "[GLTransactionNotes]", "[GLID]", "[InvoicePrinted]", "[InvoiceStatus]"}

    Public Enum Attribute
        GLGUID
        ClientGUID
        GLTransactionDateTime
        GLTransactionTypeID
        GLAmount
        GLEntryCreatedBy
        GLLocationID
        GLPractitionerID
        GLTransactionNotes
        GLID
        InvoicePrinted
        InvoiceStatus
    End Enum

    ''' <summary>
    ''' There is no range check; a value outside the enum throws IndexOutOfRangeException.
    ''' </summary>
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function

#Region "Initialize"
    ''' <summary>
    ''' Resets the per-record fields before each fill. When no transaction was set, it picks one up
    ''' from the thread data slot, so fills on that thread use a transaction stored there.
    ''' </summary>
    Private Sub Initialize()
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)
        ' Initialize
        Me.scmdbuf = ""
        Me.m_WhereString = ""
        m_RecordCount = 0
        m__GLGUIDIsNull = False
        m_GLGUID = Guid.Empty
        m__ClientGUIDIsNull = False
        m_ClientGUID = Guid.Empty
        m__GLTransactionDateTimeIsNull = False
        m_GLTransactionDateTime = Nothing
        m__GLTransactionTypeIDIsNull = False
        m_GLTransactionTypeID = 0
        m__GLAmountIsNull = False
        m_GLAmount = 0
        m__GLEntryCreatedByIsNull = False
        m_GLEntryCreatedBy = 0
        m__GLLocationIDIsNull = False
        m_GLLocationID = 0
        m__GLPractitionerIDIsNull = False
        m_GLPractitionerID = 0
        m__GLTransactionNotesIsNull = False
        m_GLTransactionNotes = ""
        m__GLIDIsNull = False
        m_GLID = 0
        m__InvoicePrintedIsNull = False
        m_InvoicePrinted = False
        m__InvoiceStatusIsNull = False
        m_InvoiceStatus = 0
        If Me.Transaction Is Nothing Then
            ' GetData returns Nothing when nothing was stored in the slot on this thread, and then
            ' Transaction stays Nothing.
            Me.Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
        End If
    End Sub
#End Region

#Region "OrderAttribute"
    ''' <summary>
    ''' One ORDER BY term: a column from attributeNames and a direction. The one-argument
    ''' constructor means ascending.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            ' The column string is looked up once here, so changing OrderAttributeName later does
            ' not change it.
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub
    End Class
#End Region
End Class

''' <summary>
''' Returns a forward-only reader over the same GeneralLedger query as the adapter. The caller reads
''' it, then calls Dispose or Close to release the reader, connection and DataStore.
''' </summary>
Public Class dpOpenInvoicesDataReader
    Implements System.IDisposable

    'Attributen
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList 'of OrderAttribute objects.

    Private scmdbuf As String
    Private m_WhereString As String
    ''' <summary>
    ''' Dispose sets it so that repeated Dispose or Close calls do nothing; Initialize clears it on
    ''' each Open.
    ''' </summary>
    Private m_Disposed As Boolean


    ''' <summary>
    ''' Stays Nothing until the first Open, and each Open creates a new one.
    ''' </summary>
    Private dsDefault As Deklarit.Data.DataStore
    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmGeneralLedgerSelect3 As Deklarit.Data.ReadWriteCommand
    Private GeneralLedgerSelect3 As System.Data.IDataReader

    'Constructors
    Public Sub New()
        MyBase.New()
        Init_order_Generalledger()
        ' Order is empty here; Open rebuilds both strings from whatever Order holds at that time.
        orderString = GetOrderString(Order, True)
        Me.reverseOrderString = GetOrderString(Order, False)
    End Sub

    'public methods
    Private Sub init_reader()
        ' When an earlier Open left a DataStore, its reader, connection and store are released
        ' first. If Dispose already ran, this call does nothing.
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler, vellaLix.MPBF.SQLCE.Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
    End Sub

    Public Function Open() As System.Data.IDataReader
        init_reader()
        ' No transaction is passed here, unlike the adapter, and this class never reads the thread
        ' slot.
        connDefault = dsDefault.GetReadWriteConnection()
        ' where string and sort order
        m_WhereString = " WHERE " + filterString + "  ([GLTransactionTypeID] = 2) AND ([InvoiceStatus] = 1)"

        ' select statement for command.
        Me.scmdbuf = "SELECT [GLGUID], [ClientGUID], [GLTransactionDateTime], [GLTransactionTypeID], [GLAmount], [GLEntryCreatedBy], [GLLocationID], [GLPractitionerID], [GLTransactionNotes], [GLID], [InvoicePrinted], [InvoiceStatus] FROM [GeneralLedger]" + Me.m_WhereString + " " + Me.orderString + "  "

        cmGeneralLedgerSelect3 = connDefault.GetNewCommand(scmdbuf, False)
        cmGeneralLedgerSelect3.ErrorMask = (cmGeneralLedgerSelect3.ErrorMask _
                    Or Deklarit.Data.Err.ErrNoMoreRows)

        ' With CloseConnection, closing the returned reader also closes its connection. Only
        ' Dispose releases the DataStore.
        Me.GeneralLedgerSelect3 = cmGeneralLedgerSelect3.ExecuteReader(CommandBehavior.CloseConnection)
        Return GeneralLedgerSelect3
    End Function

    Public Sub Dispose() Implements System.IDisposable.Dispose
        If Not m_Disposed Then
            m_Disposed = True
            Try
                ' The reader closes before the connection. The nested Finally blocks still close
                ' the connection and run Cleanup if an earlier close throws.
                If GeneralLedgerSelect3 IsNot Nothing Then GeneralLedgerSelect3.Close()
            Finally
                Try
                    If connDefault IsNot Nothing Then connDefault.Close()
                Finally
                    Cleanup()
                End Try
            End Try
        End If
    End Sub

    Public Sub Close()
        Dispose()
    End Sub

    Public Property Order() As System.Collections.ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal Value As System.Collections.ArrayList)
            orderArray = Value
        End Set
    End Property

    ''' <summary>
    ''' Follows the same rules and gives the same output as the adapter's GetOrderString, but takes
    ''' only this class's OrderAttribute items.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim oa As OrderAttribute
        Dim ascString As String
        Dim orderString As String
        ascString = ""
        orderString = ""
        If ListOrder.Count > 0 Then
            orderString = " ORDER BY "
        End If
        Dim enumList As System.Collections.IEnumerator
        enumList = ListOrder.GetEnumerator
        Do While (enumList.MoveNext())
            oa = CType(enumList.Current, OrderAttribute)
            If oa.OrderAttributeAscending = AscendingOrder Then
                ascString = ascString & orderString & " " & oa.OrderAttributeString
            Else
                ascString = ascString & orderString & " " & oa.OrderAttributeString & " DESC"
            End If
            orderString = ", "
        Loop
        If TypeOf (enumList) Is IDisposable Then
            CType(enumList, IDisposable).Dispose()
        End If
        Return ascString
    End Function

    Public Property Filter() As String
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    ''' <summary>
    ''' Indexed by this class's Attribute value, so its order must match that enum.
    ''' </summary>
    Private Shared attributeNames() As String = {"[GLGUID]", "[ClientGUID]", "[GLTransactionDateTime]", "[GLTransactionTypeID]", "[GLAmount]", "[GLEntryCreatedBy]", "[GLLocationID]", "[GLPractitionerID]", "[GLTransactionNotes]", "[GLID]", "[InvoicePrinted]", "[InvoiceStatus]"}

    Private Sub Init_order_Generalledger()
        Order = New System.Collections.ArrayList
    End Sub

    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function

    Public Enum Attribute
        GLGUID
        ClientGUID
        GLTransactionDateTime
        GLTransactionTypeID
        GLAmount
        GLEntryCreatedBy
        GLLocationID
        GLPractitionerID
        GLTransactionNotes
        GLID
        InvoicePrinted
        InvoiceStatus
    End Enum

    'used for cleanup, needed to immediately close any connections
    Protected Sub Cleanup()
        ' The Nothing check covers a Dispose that comes before any Open.
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' Leaves Order and Filter alone, so they carry over from one Open to the next.
    ''' </summary>
    Private Sub Initialize()
        ' Initialize 
        m_Disposed = False
        Me.scmdbuf = ""
        Me.m_WhereString = ""
    End Sub

    ''' <summary>
    ''' Same shape as the adapter's OrderAttribute, but it resolves names through this class's array
    ''' and enum. The two types cannot be mixed in one Order list, because the cast in
    ''' GetOrderString would throw.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

    End Class

End Class

End Namespace
