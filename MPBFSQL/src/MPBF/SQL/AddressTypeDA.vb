' Loads and saves rows of the SQL Server AddressType table through a typed AddressTypeDataSet and
' implements IDataAdapter. Each Fill, FillPage, GetRecordCount or Update call builds a new
' DataStore in InitializeMembers, takes a connection bound to the current transaction, and
' disposes the store in Cleanup. Reads build a SELECT (plain, TOP or ROW_NUMBER paged), copy each
' reader row into the shared rowAddressType field and add it to the table. Update walks the
' changed rows inside one connection transaction and picks insert, update or delete for each row.
' Before every update or delete it checks optimistic concurrency on the stored AddressType text,
' and it raises the Updating and Updated events around each statement; an exception during the
' loop or the commit rolls the whole batch back.
#Region "Imports"

Imports vellaLix.MPBF
Imports System.Data.Common
Imports System.Resources
Imports System.Reflection
Imports System.Globalization
Imports System.Threading
Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Utils

#End Region

Namespace MPBF.SQL

    ''' <summary>
    ''' All working state (current row, readers, mode flags, data store) lives in instance fields
    ''' shared by the methods below, and each public load or save entry point resets that state
    ''' through InitializeMembers before using it.
    ''' </summary>
    Public Class AddressTypeDataAdapter
        Implements System.Data.IDataAdapter, IAddressTypeDataAdapter

        '************************************************************************
        '* Useful DataAdapter general Variables                                 *
        '************************************************************************

        Private AddressTypeSet As AddressTypeDataSet
        ''' <summary>
        ''' Transaction handed to GetReadWriteConnection; set through the Transaction property or,
        ''' when still Nothing, taken from the thread's named data slot in Initialize.
        ''' </summary>
        Private daCurrentTransaction As IDbTransaction
        ''' <summary>
        ''' The row currently being read or written: scan methods copy reader values into it before
        ''' it is added to the table, and Update points it at each changed row (or at a copy of its
        ''' original values for deletions) before issuing SQL from it.
        ''' </summary>
        Private rowAddressType As AddressTypeDataSet.AddressTypeRow
        ''' <summary>
        ''' Created lazily by GetFillParameters; when element 0 carries a Value, Fill(dataSet) loads
        ''' only that key instead of the whole table.
        ''' </summary>
        Private fillDataParameters() As DbParameter

        '************************************************************************
        '* DataAdapter Level 0 Variables                                        *
        '************************************************************************
        '* Keyset                                                               *
        '************************************************************************
        Private ReadOnly m_SelectString112 As String = "TM1.[AddressTypeGUID], TM1.[AddressType]"
        '************************************************************************
        '* Dataset Events                                                       *
        '************************************************************************ 
        Public Event AddressTypeUpdated As AddressTypeUpdateEventHandler

        ''' <summary>
        ''' Raises AddressTypeUpdated after a row's INSERT, UPDATE or DELETE has run, returning
        ''' early when no handler is attached.
        ''' </summary>
        Private Sub OnAddressTypeUpdated(ByVal e As AddressTypeEventArgs)
            If (AddressTypeUpdatedEvent Is Nothing) Then
                Return
            End If

            RaiseEvent AddressTypeUpdated(Me, e)
        End Sub

        ''' <summary>
        ''' Raised from AfterConfirmAddresstype after the concurrency check and before the write
        ''' statement runs, with the pending statement type taken from Gx_mode.
        ''' </summary>
        Public Event AddressTypeUpdating As AddressTypeUpdateEventHandler

        Private Sub OnAddressTypeUpdating(ByVal e As AddressTypeEventArgs)
            If (AddressTypeUpdatingEvent Is Nothing) Then
                Return
            End If

            RaiseEvent AddressTypeUpdating(Me, e)
        End Sub

        '*********************************************************
        '* Non-Abstract Methods                                  *
        '*********************************************************

        Protected Sub Cleanup()
            ' Disposes the DataStore built by InitializeMembers; Fill, FillPage, GetRecordCount
            ' and Update call this in a Finally block or just before throwing, so a new store is
            ' made for each call.
            dsDefault.Dispose()
        End Sub

        Private Sub Initialize()
            resourceManager = Deklarit.Utils.ResourceManager.Instance
            ' Display names of tables come from the "Tables" resource of this assembly; they fill
            ' the placeholder of the localized error messages.
            resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
            ' RcdFound112 is the found flag: 1 once a reader row has been copied into
            ' rowAddressType, 0 otherwise.
            RcdFound112 = 0
            scmdbuf = String.Empty
            recordCount = 0
            Gxremove = False
            ' Replaced in ReadRowAddresstype by the AddressType value the row had when read, which
            ' CheckOptimisticConcurrencyAddresstype compares with the stored value.
            m__AddressTypeOriginal = New Object
            IsModified = 0

            m_WhereString = String.Empty

            ' An explicitly set Transaction wins; only when none was set does the adapter join the
            ' ambient transaction that DeklaritTransaction keeps in the thread's named data slot.
            If Transaction Is Nothing Then
                Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
            End If
        End Sub


        ''' <summary>
        ''' Signature shared by the Updating and Updated events; the sender is this adapter.
        ''' </summary>
        Public Delegate Sub AddressTypeUpdateEventHandler(ByVal sender As Object, ByVal e As AddressTypeEventArgs)

        '************************************************************************
        '********************* Private Variables ********************************        
        '************************************************************************
        Dim RcdFound112 As Short
        Dim IsModified As Short
        ''' <summary>
        ''' Last result of GetInternalRecordCount.
        ''' </summary>
        Dim recordCount As Integer
        ''' <summary>
        ''' SQL text built by the scan methods before it is passed to GetCommand.
        ''' </summary>
        Dim scmdbuf As String
        ' Defines whether to delete the row in subsequent Update method. 
        Dim Gxremove As Boolean
        ''' <summary>
        ''' WHERE clause appended by the scan methods: empty for full loads, a key filter in
        ''' ScanByAddressTypeGUID.
        ''' </summary>
        Dim m_WhereString As String


        ''' <summary>
        ''' Localized message templates looked up by key (inex, lock, waschg, noupdate, del,
        ''' nulldset) for the exceptions thrown here.
        ''' </summary>
        Private resourceManager As System.Resources.ResourceManager
        Private resourceManagerTables As System.Resources.ResourceManager

    ''' <summary>
    ''' Event data for AddressTypeUpdating and AddressTypeUpdated. Replacing Row through the setter
    ''' changes only this object; the adapter keeps issuing SQL from its own rowAddressType field.
    ''' </summary>
    Public Class AddressTypeEventArgs
        Inherits EventArgs

        Private m_statementType As StatementType
        Private m_dataRow As AddressTypeDataSet.AddressTypeRow

        Public Sub New(ByVal row As AddressTypeDataSet.AddressTypeRow, ByVal statementType As StatementType)
            m_dataRow = row
            m_statementType = statementType
        End Sub

        Public ReadOnly Property [StatementType]() As StatementType
            Get
                Return m_statementType
            End Get
        End Property

        Public Property [Row]() As AddressTypeDataSet.AddressTypeRow
            Get
                Return m_dataRow
            End Get
            Set(ByVal Value As AddressTypeDataSet.AddressTypeRow)
                m_dataRow = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Thrown by Fill(dataSet, guid) when no AddressType row has the requested key.
    ''' </summary>
    <Serializable()> _
    Public Class AddressTypeNotFoundException
        Inherits Deklarit.DataNotFoundException

        Public Sub New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        ''' <summary>
        ''' Serialization constructor, so the exception can be rebuilt when it is deserialized.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    ''' <summary>
    ''' Thrown by the concurrency check when its read under UPDLOCK reports the row as locked.
    ''' </summary>
    <Serializable()> _
    Public Class AddressTypeDataLockedException
        Inherits Deklarit.DataLockedException

        Public Sub New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    ''' <summary>
    ''' Thrown when the stored row has vanished or its AddressType text differs from the value
    ''' captured when the row was read.
    ''' </summary>
    <Serializable()> _
    Public Class AddressTypeDataChangedException
        Inherits Deklarit.DataChangedException

        Public Sub New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    ''' <summary>
    ''' Thrown by InsertAddresstype when the INSERT reports a duplicate key.
    ''' </summary>
    <Serializable()> _
    Public Class AddressTypeDuplicateKeyException
        Inherits Deklarit.DuplicateKeyException

        Public Sub New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    ''' <summary>
    ''' Thrown when a delete hits a foreign key and an Address row still refers to the address type.
    ''' </summary>
    <Serializable()> _
    Public Class AddressInvalidDeleteException
        Inherits Deklarit.InvalidDeleteException

        Public Sub New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    ''' <summary>
    ''' Builds the per-call state: a fresh working dataset, fields reset by Initialize, and a new
    ''' SQL Server DataStore on the configured connection string, tied to the DeklaritTransaction
    ''' thread slot.
    ''' </summary>
    Private Sub InitializeMembers()
        'Data set to load with the result of the sql query 
        AddressTypeSet = New AddressTypeDataSet

        Initialize()

        ' Callers pair this with Cleanup, which disposes the store created here.
        dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)


    End Sub 'InitializeMembers


    ''' <summary>
    ''' Read by every operation when it asks dsDefault for a connection, so it must be set before
    ''' Fill or Update to run inside an existing transaction.
    ''' </summary>
    Public Property Transaction() As IDbTransaction Implements IAddressTypeDataAdapter.Transaction
        Get
            Transaction = daCurrentTransaction
        End Get
        Set(ByVal Value As IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            ' Fixed at Passthrough; the setter discards any value.
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
        End Set
    End Property

    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            ' Fixed at Ignore; the setter discards any value.
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
        End Set
    End Property

    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            ' A new, empty collection is returned on each call, so mappings added to it are not
            ' kept.
            Return New System.Data.Common.DataTableMappingCollection
        End Get
    End Property

        '************************************************************************
        '* DataAdapter Contructors                                              *
        '************************************************************************
        Private connDefault As Deklarit.Data.ReadWriteConnection

        'public available DataAdapter constructor
        Public Sub New()
        End Sub

        '************************************************************************
        '* Level 0 : Basic DML Statement Implementation                         *
        '************************************************************************

        Dim cmAddressTypeSelect1 As Deklarit.Data.ReadWriteCommand
        ''' <summary>
        ''' Reader for the COUNT(*) query in GetInternalRecordCount.
        ''' </summary>
        Dim AddressTypeSelect1 As IDataReader

        ''' <summary>
        ''' Command and reader shared by the scan methods: ScanStart or ScanBy opens the reader,
        ''' ScanNext advances it, ScanEnd closes it.
        ''' </summary>
        Dim cmAddressTypeSelect4 As Deklarit.Data.ReadWriteCommand
        Dim AddressTypeSelect4 As IDataReader

        ''' <summary>
        ''' Statement type of the current row (Select, Insert, Update or Delete); it decides whether
        ''' the concurrency check runs and is passed to the Updating event.
        ''' </summary>
        Private Gx_mode As StatementType


        ''' <summary>
        ''' Holds Gx_mode while it is switched, so it can be restored afterwards.
        ''' </summary>
        Dim sMode112 As StatementType

        Dim m__AddressTypeOriginal As Object

        ''' <summary>
        ''' Builds no schema: returns the dataset's current tables copied into a new array, which is
        ''' empty when the dataset has no tables because the upper bound is then -1.
        ''' </summary>
        Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
            ' Build Schema based on current row set
            Dim additionalTables(dataSet.Tables.Count - 1) As DataTable
            ' Perserve current tables
            dataSet.Tables.CopyTo(additionalTables, 0)
            Return additionalTables
        End Function 'FillSchema

        Public Overridable Overloads Function Fill(ByVal dataSet As AddressTypeDataSet, ByVal dataRecord As IDataRecord) As Integer
            ' Reads the key from the record's AddressTypeGUID column; the cast fails if that
            ' column does not hold a Guid.
            Return Fill(dataSet, CType(dataRecord("AddressTypeGUID"), Guid))
        End Function 'Fill

        Public Overridable Overloads Function Fill(ByVal dataSet As AddressTypeDataSet, ByVal dataRecord As DataRow) As Integer
            Return Fill(dataSet, CType(dataRecord("AddressTypeGUID"), Guid))
        End Function

        ''' <summary>
        ''' Returns 0 in all cases; a missing key surfaces as AddressTypeNotFoundException rather
        ''' than as a count.
        ''' </summary>
        Public Overridable Overloads Function Fill(ByVal dataSet As AddressTypeDataSet, ByVal addressTypeGUID As Guid) As Integer Implements IAddressTypeDataAdapter.Fill
            If Not FillByAddressTypeGUID(dataSet, addressTypeGUID) Then
                ' The inex template takes the table's display name as its only argument.
                Throw New AddressTypeNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Address Type")))
            End If
            Return 0
        End Function


        ''' <summary>
        ''' Once GetFillParameters has created the parameter list and its Value is set, this
        ''' overload stops loading every row. It loads only the key held in parameter 0, which must
        ''' be a GUID or its text form.
        ''' </summary>
        Public Overridable Overloads Function Fill(ByVal dataSet As AddressTypeDataSet) As Integer Implements IAddressTypeDataAdapter.Fill
            ' With no fill parameter, or no Value on it, the whole table is loaded; otherwise the
            ' value's text is parsed as a Guid and only that key is loaded, throwing when it is
            ' absent.
            If fillDataParameters Is Nothing OrElse fillDataParameters(0).Value Is Nothing Then
                Try
                    InitializeMembers()

                    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                    AddressTypeSet = dataSet
                    ' startRow 0 with maxRows -1 means no paging: the unpaged SELECT is used and
                    ' LoadDataAddresstype never reaches its count limit.
                    LoadChildAddresstype(0, -1)

                    ' Accepts changes on the whole dataset so loaded rows become Unchanged and a
                    ' later Update does not insert them again; edits already pending in the
                    ' dataset are accepted too.
                    dataSet.AcceptChanges()

                Finally
                    Cleanup()
                End Try
            Else
                Dim addressTypeGUID As Guid
                ' New Guid throws a FormatException when the text is not a valid Guid.
                addressTypeGUID = New Guid(fillDataParameters(0).Value.ToString)
                Fill(dataSet, addressTypeGUID)
            End If

            Return 0
        End Function 'Fill


        ''' <summary>
        ''' Returns True when at least one row with the key was loaded, judged by the RcdFound112
        ''' flag left by LoadDataAddresstype.
        ''' </summary>
        Public Overridable Overloads Function FillByAddressTypeGUID(ByVal dataSet As AddressTypeDataSet, ByVal addressTypeGUID As Guid) As Boolean Implements IAddressTypeDataAdapter.FillByAddressTypeGUID
            InitializeMembers()

            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                AddressTypeSet = dataSet

                ' A detached row is created just to carry the key: ScanByAddressTypeGUID reads its
                ' AddressTypeGUID as the query parameter, then the same row receives the fetched
                ' values and is added to the table.
                rowAddressType = AddressTypeSet.AddressType.NewAddressTypeRow
                rowAddressType.AddressTypeGUID = addressTypeGUID

                LoadByAddressTypeGUID(0, -1)

                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            ' RcdFound112 is a plain field, so Cleanup does not reset it; LoadDataAddresstype sets
            ' it to 1 whenever a row was added.
            If (RcdFound112 = 0) Then
                Return False
            Else
                Return True
            End If

        End Function 'Fill by Key

        Public Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IAddressTypeDataAdapter.Fill

            ' Typed datasets are filled directly; any other DataSet receives the rows by merging a
            ' temporary typed set into it.
            AddressTypeSet = TryCast(dataSet, AddressTypeDataSet)
            If AddressTypeSet IsNot Nothing Then
                Return Fill(AddressTypeSet)
            Else
                AddressTypeSet = New AddressTypeDataSet
                Fill(AddressTypeSet)
                dataSet.Merge(AddressTypeSet)
                Return 0
            End If

        End Function 'Fill


        ''' <summary>
        ''' Loads up to maxRows rows after skipping startRow rows in AddressTypeGUID order; a
        ''' negative maxRows ignores startRow and loads every row.
        ''' </summary>
        Public Overridable Function FillPage(ByVal dataSet As AddressTypeDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IAddressTypeDataAdapter.FillPage
            InitializeMembers()

            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                AddressTypeSet = dataSet


                LoadChildAddresstype(startRow, maxRows)

                dataSet.AcceptChanges()

            Finally
                Cleanup()
            End Try

            ' Returns 0 rather than the number of rows loaded.
            Return 0

        End Function 'FillPage

        Public Overridable Function GetRecordCount() As Integer Implements IAddressTypeDataAdapter.GetRecordCount
            ' A DataStore is opened just for the count and disposed in Finally even when the query
            ' throws.
            Try
                InitializeMembers()

                Return GetInternalRecordCount()
            Finally
                Cleanup()
            End Try

        End Function


        Private Function GetInternalRecordCount() As Integer

            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            ' NOLOCK reads without shared locks, so the count can include rows from uncommitted
            ' transactions.
            cmAddressTypeSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [AddressType] WITH (NOLOCK) ", False)


            AddressTypeSelect1 = cmAddressTypeSelect1.FetchData
            ' Column 0 is read straight after FetchData, so the first row is already current; a
            ' NULL count is treated as 0.
            If (AddressTypeSelect1.IsDBNull(0)) Then
                recordCount = 0
            Else
                recordCount = AddressTypeSelect1.GetInt32(0)
            End If

            AddressTypeSelect1.Close()

            Return recordCount
        End Function

        Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
            ' The single AddressTypeGUID parameter is created once through the SqlClient provider
            ' factory and the same array is returned afterwards; setting its Value is what
            ' switches Fill(dataSet) to a single-key load.
            If fillDataParameters Is Nothing Then
                Dim factory As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
                Dim parameter As DbParameter = factory.CreateParameter
                parameter.ParameterName = "AddressTypeGUID"
                parameter.DbType = DbType.Guid
                ReDim fillDataParameters(0)
                fillDataParameters(0) = parameter
            End If

            Return fillDataParameters
        End Function


        ''' <summary>
        ''' Writes every changed row of the typed dataset inside one transaction on the connection;
        ''' the transaction is committed only after all rows succeed, and any exception in the loop
        ''' rolls back all rows written so far and is rethrown.
        ''' </summary>
        Public Overridable Overloads Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update, IAddressTypeDataAdapter.Update

            InitializeMembers()
            ' A DataSet of another type fails this cast; the DataStore is disposed before the
            ' exception propagates.
            Try
                AddressTypeSet = CType(dataSet, AddressTypeDataSet)
            Catch
                Cleanup()
                Throw
            End Try

            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            ' A Nothing argument passes the cast and is rejected here with the nulldset message.
            If Not AddressTypeSet Is Nothing Then

                Try
                    connDefault.BeginTransaction()

                    For Each row As AddressTypeDataSet.AddressTypeRow In AddressTypeSet.AddressType
                        rowAddressType = row

                        ' Unchanged rows are skipped; Helpers.IsRowChanged decides which rows
                        ' count as changed.
                        If (Helpers.IsRowChanged(rowAddressType)) Then
                            ReadRowAddresstype()
                            ' Added rows are inserted; of the rest, rows that ReadRowAddresstype
                            ' flagged as removed are deleted and all others updated.
                            If (rowAddressType.RowState = DataRowState.Added) Then
                                InsertAddresstype()
                            Else
                                If (Gxremove) Then
                                    Delete()
                                Else
                                    UpdateAddresstype()
                                End If
                            End If
                        End If
                    Next

                    connDefault.Commit()

                    ' AcceptChanges runs only after Commit, so after a failure the dataset keeps
                    ' its row states and can be submitted again.
                    dataSet.AcceptChanges()
                Catch ex As Exception
                    connDefault.Rollback()
                    Throw ex
                Finally
                    Cleanup()
                End Try
            Else
                Cleanup()
                Throw New ArgumentException(resourceManager.GetString("nulldset"))
            End If
            Return 0


        End Function 'Update

        ''' <summary>
        ''' Adds the row filled by ScanLoadAddresstype to the table.
        ''' </summary>
        Private Sub LoadRowAddresstype()
            AddRowAddresstype()
            Return
        End Sub


        ''' <summary>
        ''' Prepares rowAddressType for writing: sets Gx_mode from its RowState, captures the
        ''' AddressType value for the concurrency check, and flags deletions.
        ''' </summary>
        Private Sub ReadRowAddresstype()
            Gx_mode = Mode.FromRowState(rowAddressType.RowState)

            ' For existing rows the Original version is captured, the value the row had when
            ' loaded; an Added row has no Original version, so its current value is used.
            If rowAddressType.RowState <> DataRowState.Added Then
                m__AddressTypeOriginal = rowAddressType("AddressType", DataRowVersion.Original)
            Else
                m__AddressTypeOriginal = rowAddressType("AddressType")

            End If


            'retrieve Remove (Business Rules).
            Gxremove = (rowAddressType.RowState = DataRowState.Deleted)

            'remove rows to Clear (Business Rules).
            If Gxremove Then
                ' Fields of a Deleted row can only be read through the Original version, so the
                ' DELETE and the events that follow work on a copy holding the original values.
                rowAddressType = CType(DataSetUtil.CloneOriginalDataRow(rowAddressType), AddressTypeDataSet.AddressTypeRow)
            End If
        End Sub


        ''' <summary>
        ''' Reads one row by key into rowAddressType and sets RcdFound112 to 1 when found, 0
        ''' otherwise; Gx_mode ends as it started.
        ''' </summary>
        Private Sub GetByPrimaryKey()

            Dim cmAddressType As Deklarit.Data.ReadWriteCommand

            cmAddressType = connDefault.GetCommand("SELECT [AddressTypeGUID], [AddressType] FROM [AddressType] WITH (NOLOCK) WHERE [AddressTypeGUID] = @AddressTypeGUID ", False)

            ' Parameters are added only when the command has none, so a command already carrying
            ' them is not given duplicates.
            If (cmAddressType.IDbCommand.Parameters.Count = 0) Then
                'check parameters.          
                cmAddressType.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AddressTypeGUID", DbType.Guid))
            End If
            cmAddressType.SetParameter(0, rowAddressType("AddressTypeGUID"))

            Dim AddressTypeSelect As IDataReader
            AddressTypeSelect = cmAddressType.FetchData

            If cmAddressType.HasMoreRows Then
                RcdFound112 = 1
                ' Column indexes 0 and 1 follow the SELECT list order: AddressTypeGUID first, then
                ' AddressType.
                rowAddressType("AddressTypeGUID") = dsDefault.Db.GetGuid(AddressTypeSelect, 0)
                rowAddressType("AddressType") = dsDefault.Db.GetString(AddressTypeSelect, 1)
                sMode112 = Gx_mode
                Gx_mode = StatementType.Select
                Gx_mode = sMode112

            Else
                RcdFound112 = 0

            End If

            AddressTypeSelect.Close()
        End Sub

        ''' <summary>
        ''' Reads the stored row again under UPDLOCK, within Update's transaction, and compares it
        ''' with the captured AddressType value before a write; inserts return at once because there
        ''' is no stored row to compare.
        ''' </summary>
        Private Sub CheckOptimisticConcurrencyAddresstype()

            If (Gx_mode = StatementType.Insert) Then
                Return 'Skip concurrency check for insert.
            End If


            Dim cmAddressType As Deklarit.Data.ReadWriteCommand

            cmAddressType = connDefault.GetCommand("SELECT [AddressTypeGUID], [AddressType] FROM [AddressType] WITH (UPDLOCK) WHERE [AddressTypeGUID] = @AddressTypeGUID ", False)

            If (cmAddressType.IDbCommand.Parameters.Count = 0) Then
                'check parameters.          
                cmAddressType.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AddressTypeGUID", DbType.Guid))
            End If
            cmAddressType.SetParameter(0, rowAddressType("AddressTypeGUID"))

            Dim AddressTypeSelect As IDataReader
            AddressTypeSelect = cmAddressType.FetchData

            ' The lock check comes first, so a blocked read reports AddressTypeDataLockedException
            ' rather than a data change.
            If (cmAddressType.Locked) Then
                AddressTypeSelect.Close()
                Throw New AddressTypeDataLockedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("AddressType")))
            End If

            ' A missing row or a different AddressType text both count as a concurrent change.
            ' Example: the row was read as Home and another session saved Work; the stored Work
            ' does not match Home, so the write is refused.
            If (Not cmAddressType.HasMoreRows) OrElse (Not StringUtil.ObjectStringEquals(m__AddressTypeOriginal, dsDefault.Db.GetString(AddressTypeSelect, 1))) Then
                AddressTypeSelect.Close()
                Throw New AddressTypeDataChangedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("AddressType")))
            End If

            AddressTypeSelect.Close()
        End Sub


        ''' <summary>
        ''' Raises Updating, then inserts the row; the concurrency call returns at once here because
        ''' Gx_mode is Insert.
        ''' </summary>
        Private Sub InsertAddresstype()

            Dim cmAddressType As Deklarit.Data.ReadWriteCommand

            CheckOptimisticConcurrencyAddresstype()
            AfterConfirmAddresstype()

            cmAddressType = connDefault.GetCommand("INSERT INTO [AddressType] ([AddressTypeGUID], [AddressType]) VALUES (@AddressTypeGUID, @AddressType)", False)

            'check for the correct number of parameters 
            If (cmAddressType.IDbCommand.Parameters.Count = 0) Then
                'add the parameters
                cmAddressType.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AddressTypeGUID", DbType.Guid))
                ' AnsiString of size 50 sends the text as a non-Unicode parameter of length 50.
                cmAddressType.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AddressType", DbType.AnsiString, 50))
            End If

            ' DuplicateKey is added to the command's error mask, and the outcome is then read from
            ' DupKey and turned into AddressTypeDuplicateKeyException.
            cmAddressType.ErrorMask = CType(cmAddressType.ErrorMask Or ErrorMask.DuplicateKey, ErrorMask)

            ' SetParameter works by position, so the values must follow the order in which the
            ' parameters were added.
            cmAddressType.SetParameter(0, rowAddressType("AddressTypeGUID"))
            'Optimization: killing else condition.
            cmAddressType.SetParameter(1, rowAddressType("AddressType"))

            cmAddressType.ExecuteStmt()

            If (cmAddressType.DupKey) Then
                Throw New AddressTypeDuplicateKeyException(resourceManager.GetString("noupdate"))
            End If


            ' Updated is raised only after the statement ran; an exception from a handler still
            ' reaches Update's Catch and rolls back the transaction.
            OnAddressTypeUpdated(New AddressTypeEventArgs(rowAddressType, StatementType.Insert))

            EndLevelAddresstype()
            Return
        End Sub


        ''' <summary>
        ''' Writes the new AddressType text for the row's key after the concurrency check and the
        ''' Updating event.
        ''' </summary>
        Private Sub UpdateAddresstype()

            Dim cmAddressType As Deklarit.Data.ReadWriteCommand

            CheckOptimisticConcurrencyAddresstype()
            AfterConfirmAddresstype()

            cmAddressType = connDefault.GetCommand("UPDATE [AddressType] SET [AddressType]=@AddressType  WHERE [AddressTypeGUID] = @AddressTypeGUID", False)

            'check for the correct number of parameters 
            If (cmAddressType.IDbCommand.Parameters.Count = 0) Then
                'add the parameters
                cmAddressType.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AddressType", DbType.AnsiString, 50))
                ' Here AddressType is parameter 0 and the key is parameter 1, matching the
                ' SetParameter calls below.
                cmAddressType.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AddressTypeGUID", DbType.Guid))
            End If

            cmAddressType.SetParameter(0, rowAddressType("AddressType"))
            'Optimization: killing else condition.
            cmAddressType.SetParameter(1, rowAddressType("AddressTypeGUID"))

            ' The UPDLOCK read in the concurrency check has already confirmed that the row exists
            ' with its original text.
            cmAddressType.ExecuteStmt()

            OnAddressTypeUpdated(New AddressTypeEventArgs(rowAddressType, StatementType.Update))

            EndLevelAddresstype()
            Return
        End Sub


        ''' <summary>
        ''' Deletes the row by key after the concurrency check and the Updating event; Gx_mode is
        ''' forced to Delete so both see that statement type.
        ''' </summary>
        Private Sub Delete()
            Gx_mode = StatementType.Delete

            Dim cmAddressType As Deklarit.Data.ReadWriteCommand

            CheckOptimisticConcurrencyAddresstype()
            AfterConfirmAddresstype()


            cmAddressType = connDefault.GetCommand("DELETE FROM [AddressType]  WHERE [AddressTypeGUID] = @AddressTypeGUID", False)

            'check for the correct number of parameters 
            If (cmAddressType.IDbCommand.Parameters.Count = 0) Then
                'add the parameters
                cmAddressType.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AddressTypeGUID", DbType.Guid))
            End If

            ' With ForeignKey in the error mask, a delete blocked by a reference is reported
            ' through ForeignKeyError and then explained by CheckDeleteErrorsAddresstype.
            cmAddressType.ErrorMask = CType(cmAddressType.ErrorMask Or ErrorMask.ForeignKey, ErrorMask)
            cmAddressType.SetParameter(0, rowAddressType("AddressTypeGUID"))

            cmAddressType.ExecuteStmt()

            If (cmAddressType.ForeignKeyError) Then
                CheckDeleteErrorsAddresstype()
            End If

            OnAddressTypeUpdated(New AddressTypeEventArgs(rowAddressType, StatementType.Delete))

            ' Marks rowAddressType, which for removals is the copy made in ReadRowAddresstype, as
            ' deleted.
            rowAddressType.Delete()

            ' Gx_mode is saved, held at Delete for EndLevelAddresstype and restored afterwards.
            sMode112 = Gx_mode
            Gx_mode = StatementType.Delete

            EndLevelAddresstype()


            Gx_mode = sMode112

            Return
        End Sub

        ''' <summary>
        ''' Looks for any Address row still pointing at this key (TOP 1 is enough to decide) and
        ''' throws AddressInvalidDeleteException if one exists.
        ''' </summary>
        Private Sub CheckDeleteErrorsAddresstype()

            'Check Foreign Keys 
            Dim cm As Deklarit.Data.ReadWriteCommand
            Dim reader As IDataReader

            'Check restricted references
            cm = connDefault.GetCommand("SELECT TOP 1 [AddressGUID] FROM [Address] WITH (NOLOCK) WHERE [AddressTypeGUID] = @AddressTypeGUID ", False)

            'check for the correct number of parameters 
            If (cm.IDbCommand.Parameters.Count = 0) Then
                'add the parameters
                cm.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AddressTypeGUID", DbType.Guid))
            End If

            cm.SetParameter(0, rowAddressType("AddressTypeGUID"))

            reader = cm.FetchData()
            If (cm.HasMoreRows) Then
                reader.Close()
                Throw New AddressInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Address"))
            End If

            reader.Close()

            Return


        End Sub


        ''' <summary>
        ''' Called after each write to clear IsModified.
        ''' </summary>
        Private Sub EndLevelAddresstype()
            IsModified = 0

        End Sub

        ''' <summary>
        ''' Loads rows whose key equals rowAddressType's AddressTypeGUID, which the caller must set
        ''' first; the SQL text follows the same paging rules as ScanStartAddresstype.
        ''' </summary>
        Private Sub ScanByAddressTypeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

            m_WhereString = " WHERE TM1.[AddressTypeGUID] = @AddressTypeGUID"

            ' FillByAddressTypeGUID passes maxRows -1, so there the unpaged SELECT is chosen.
            If maxRows >= 0 Then
                If startRow = 0 Then
                    scmdbuf = "SELECT TOP " & maxRows.ToString & " " & " " & m_SelectString112 & " " & " FROM [AddressType] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[AddressTypeGUID]"
                Else
                    scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString112 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[AddressTypeGUID] ) AS DK_PAGENUM   FROM [AddressType] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString & " AND " & (startRow + maxRows).ToString
                End If
            Else
                scmdbuf = "SELECT " & m_SelectString112 & " FROM [AddressType] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[AddressTypeGUID] "
            End If

            cmAddressTypeSelect4 = connDefault.GetCommand(scmdbuf, False)
            'check for the correct number of parameters 
            If (cmAddressTypeSelect4.IDbCommand.Parameters.Count = 0) Then
                'add the parameters
                cmAddressTypeSelect4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AddressTypeGUID", DbType.Guid))
            End If

            ' The key comes from the detached row set up by FillByAddressTypeGUID.
            cmAddressTypeSelect4.SetParameter(0, rowAddressType("AddressTypeGUID"))

            AddressTypeSelect4 = cmAddressTypeSelect4.FetchData
            ' RcdFound112 is cleared before ScanLoadAddresstype sets it from HasMoreRows.
            RcdFound112 = 0

            ScanLoadAddresstype()
            LoadDataAddresstype(maxRows)
        End Sub


        ''' <summary>
        ''' Opens the reader over the whole table in AddressTypeGUID order, paged when maxRows is 0
        ''' or more, then hands over to LoadDataAddresstype.
        ''' </summary>
        Private Sub ScanStartAddresstype(ByVal startRow As Integer, ByVal maxRows As Integer)

            m_WhereString = ""


            If maxRows >= 0 Then
                ' From the first row, TOP is enough; maxRows 10 gives SELECT TOP 10.
                If startRow = 0 Then
                    scmdbuf = "SELECT TOP " & maxRows.ToString & " " & " " & m_SelectString112 & " " & " FROM [AddressType] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[AddressTypeGUID]"
                Else
                    ' Otherwise ROW_NUMBER numbers rows from 1 and BETWEEN keeps startRow+1 to
                    ' startRow+maxRows; startRow 20 and maxRows 10 keep rows 21 to 30.
                    scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString112 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[AddressTypeGUID] ) AS DK_PAGENUM   FROM [AddressType] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString & " AND " & (startRow + maxRows).ToString
                End If
            Else
                ' A negative maxRows loads every row and ignores startRow.
                scmdbuf = "SELECT " & m_SelectString112 & " FROM [AddressType] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[AddressTypeGUID] "
            End If


            ' The full-table query has no parameters to add.
            cmAddressTypeSelect4 = connDefault.GetCommand(scmdbuf, False)

            AddressTypeSelect4 = cmAddressTypeSelect4.FetchData
            RcdFound112 = 0

            ScanLoadAddresstype()
            LoadDataAddresstype(maxRows)
        End Sub


        Private Sub ScanNextAddresstype()
            ' Advances the reader, records in HasMoreRows whether a row was read, and copies that
            ' row into rowAddressType.
            cmAddressTypeSelect4.HasMoreRows = AddressTypeSelect4.Read
            RcdFound112 = 0
            ScanLoadAddresstype()
        End Sub


        ''' <summary>
        ''' Copies the current reader row into rowAddressType and sets RcdFound112 to 1; with no
        ''' current row it leaves the flag as the caller set it.
        ''' </summary>
        Private Sub ScanLoadAddresstype()
            Gx_mode = StatementType.Select

            If (cmAddressTypeSelect4.HasMoreRows) Then
                RcdFound112 = 1
                rowAddressType("AddressTypeGUID") = dsDefault.Db.GetGuid(AddressTypeSelect4, 0)
                rowAddressType("AddressType") = dsDefault.Db.GetString(AddressTypeSelect4, 1)
            End If

        End Sub


        Private Sub ScanEndAddresstype()
            ' Closes the scan reader; LoadDataAddresstype calls this once its loop ends.
            AddressTypeSelect4.Close()
        End Sub

        Private Sub AfterConfirmAddresstype()
            ' Gives Updating handlers the row and the pending statement type before the SQL runs;
            ' a handler that throws stops the write and rolls back Update's transaction.
            OnAddressTypeUpdating(New AddressTypeEventArgs(rowAddressType, Gx_mode))
        End Sub


        ''' <summary>
        ''' Each loaded record needs its own new row object, because a row already added to the
        ''' table cannot be reused for the next record.
        ''' </summary>
        Private Sub CreateNewRowAddresstype()

            rowAddressType = AddressTypeSet.AddressType.NewAddressTypeRow
        End Sub


        ''' <summary>
        ''' Loads the whole table or a page; BeginLoadData and EndLoadData suspend notifications,
        ''' index upkeep and constraints while rows are added, and EnforceConstraints is then
        ''' restored to its earlier value.
        ''' </summary>
        Private Sub LoadChildAddresstype(ByVal startRow As Integer, ByVal maxRows As Integer)

            CreateNewRowAddresstype()

            Dim constraints As Boolean = AddressTypeSet.EnforceConstraints

            AddressTypeSet.AddressType.BeginLoadData()
            ScanStartAddresstype(startRow, maxRows)
            AddressTypeSet.AddressType.EndLoadData()

            AddressTypeSet.EnforceConstraints = constraints
        End Sub


        ''' <summary>
        ''' Moves the open reader's rows into the table until none remain or maxRows rows were
        ''' added; a negative maxRows never equals count, so it means no limit. Example: maxRows 2
        ''' over three rows adds two rows and stops.
        ''' </summary>
        Private Sub LoadDataAddresstype(ByVal maxRows As Integer)

            Dim count As Integer = 0

            If (RcdFound112 <> 0) Then
                ' Copies the current reader row again into rowAddressType, already filled by the
                ' scan method, before the loop adds it.
                ScanLoadAddresstype()
                Do While ((RcdFound112 <> 0) AndAlso (count <> maxRows))
                    count = count + 1
                    LoadRowAddresstype()
                    ' A fresh row is created before reading the next record, so the row just added
                    ' is not overwritten.
                    CreateNewRowAddresstype()
                    ScanNextAddresstype()
                Loop
            End If
            ' The loop ends with RcdFound112 at 0 when the reader runs out, so it is set back to 1
            ' to report that rows were loaded.
            If count > 0 Then
                RcdFound112 = 1
            End If
            ScanEndAddresstype()
            If (AddressTypeSet.AddressType.Count > 0) Then
                ' Leaves rowAddressType on the table's last row, which may be a row that was
                ' already there before this load.
                rowAddressType = AddressTypeSet.AddressType.Item(AddressTypeSet.AddressType.Count - 1)
            End If

        End Sub


        ''' <summary>
        ''' Single-key counterpart of LoadChildAddresstype, with the same constraint handling, built
        ''' around ScanByAddressTypeGUID.
        ''' </summary>
        Private Sub LoadByAddressTypeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

            Dim constraints As Boolean = AddressTypeSet.EnforceConstraints

            AddressTypeSet.AddressType.BeginLoadData()

            ScanByAddressTypeGUID(startRow, maxRows)

            AddressTypeSet.AddressType.EndLoadData()

            AddressTypeSet.EnforceConstraints = constraints

            If (AddressTypeSet.AddressType.Count > 0) Then
                rowAddressType = AddressTypeSet.AddressType.Item(AddressTypeSet.AddressType.Count - 1)
            End If

        End Sub

        Private Sub AddRowAddresstype()

            AddressTypeSet.AddressType.AddAddressTypeRow(rowAddressType)

        End Sub

    ''' <summary>
    ''' Created per operation by InitializeMembers and disposed by Cleanup; supplies connections,
    ''' parameters and typed column readers.
    ''' </summary>
    Private dsDefault As DataStore

    End Class

End Namespace
