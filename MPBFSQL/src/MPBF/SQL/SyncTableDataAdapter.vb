' Reads and writes rows of the SyncTable database table through a typed SyncTableDataSet on SQL
' Server, using a DataStore and its ReadWriteConnection. Every public operation follows the same
' order. InitializeMembers builds a fresh DataStore and resources, a connection bound to the
' current transaction is taken, the work runs, and Cleanup disposes the DataStore in a Finally.
' Reads build a SELECT over the whole table, by SyncTableID or by SyncGroupID, optionally paged,
' and walk the reader one record at a time through the shared rowSyncTable field and the
' RcdFound69 flag. Update saves changed rows inside one transaction, checks each against the
' values it was read with, and inserts, updates or deletes it, raising SyncTableUpdating before
' each statement and SyncTableUpdated after.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data.Common
Imports System.Threading.Thread
Imports Deklarit.Data
Imports vellaLix.MPBF

Namespace MPBF.SQL
    ''' <summary>
    ''' Per-operation state lives in fields shared by all methods (current row, reader, command
    ''' text, found flag), so operations on one instance run one after another, each resetting that
    ''' state through InitializeMembers.
    ''' </summary>
    Public Class SyncTableDataAdapter
        Implements IDataAdapter, ISyncTableDataAdapter

        ''' <summary>
        ''' Typed DataSet being filled or saved; each operation points it at the caller's set right
        ''' after InitializeMembers replaces it with an empty one.
        ''' </summary>
        Private SyncTableSet As SyncTableDataSet
        ''' <summary>
        ''' Passed to GetReadWriteConnection by every operation; when still Nothing, Initialize
        ''' looks it up in the current thread's named data slot.
        ''' </summary>
        Private daCurrentTransaction As IDbTransaction
        ''' <summary>
        ''' Cursor row shared by the load, scan and save steps: scans write each fetched record into
        ''' it before it is added, and Update points it at each changed row in turn.
        ''' </summary>
        Private rowSyncTable As SyncTableDataSet.SyncTableRow
        ''' <summary>
        ''' Created lazily by GetFillParameters and kept, so a Value later set on the returned
        ''' parameter redirects Fill(dataSet) to a single-key load.
        ''' </summary>
        Private fillDataParameters() As DbParameter

        ''' <summary>
        ''' Does no setup; each operation builds its DataStore and resources itself through
        ''' InitializeMembers.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Called at the start of every operation; Cleanup disposes the DataStore created here, so
        ''' the two must bracket every use of dsDefault.
        ''' </summary>
        Private Sub InitializeMembers()
            SyncTableSet = New SyncTableDataSet
            Initialize()
            ' The DataStore targets SQL Server with the configured connection string and uses the
            ' same thread slot name that Initialize reads the transaction from.
            dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        End Sub

        ''' <summary>
        ''' The value is handed to GetReadWriteConnection on each operation, so a transaction set
        ''' here applies to the operations that follow.
        ''' </summary>
        Public Property Transaction() As System.Data.IDbTransaction
            Get
                Return daCurrentTransaction
            End Get
            Set(ByVal Value As System.Data.IDbTransaction)
                daCurrentTransaction = Value
            End Set
        End Property

        ''' <summary>
        ''' The setter discards the value and Passthrough is always reported, since columns are
        ''' copied by name in code rather than through mappings.
        ''' </summary>
        Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements IDataAdapter.MissingMappingAction
            Get
                Return System.Data.MissingMappingAction.Passthrough
            End Get
            Set(ByVal Value As System.Data.MissingMappingAction)
            End Set
        End Property

        ''' <summary>
        ''' The setter discards the value; Ignore is always reported.
        ''' </summary>
        Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
            Get
                Return System.Data.MissingSchemaAction.Ignore
            End Get
            Set(ByVal Value As System.Data.MissingSchemaAction)
            End Set
        End Property

        ''' <summary>
        ''' Returns a new, empty collection on every call, so mappings added to it are not kept and
        ''' do not affect any Fill.
        ''' </summary>
        Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements IDataAdapter.TableMappings
            Get
                Return New System.Data.Common.DataTableMappingCollection
            End Get
        End Property


        ' IDataAdapter
        Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As System.Data.DataTable() Implements IDataAdapter.FillSchema
            ' Copies the DataSet's existing tables into an array; nothing is read from the
            ' database and schemaType is not used. An empty DataSet gives a zero-length array,
            ' since the upper bound is -1.
            Dim tables(dataSet.Tables.Count - 1) As DataTable
            dataSet.Tables.CopyTo(tables, 0)
            Return tables
        End Function


        ' Retrieve rows.

        ''' <summary>
        ''' Retrieves a variable nummber of rows, based on the IDataRecord passed as argument
        ''' and fills the given <c>SyncTableDataSet</c> with them.
        ''' </summary>
        ''' <param name="dataSet">S A populated SyncTableDataSet.</param>
        ''' <param name="dataRecord">An IDataRecord which is used to determine the number of rows 
        ''' to retrieve and which of them to restrict the retrieval to.</param>
        ''' <returns>Invariably zero.</returns>
        Public Overridable Function Fill(ByVal dataSet As SyncTableDataSet, ByVal dataRecord As IDataRecord) As Integer
            ' CInt converts the SyncTableID column, so a DBNull or non-numeric value throws before
            ' any query runs; a missing row then surfaces as SyncTableNotFoundException from the
            ' key overload.
            Return Fill(dataSet, CInt(dataRecord.Item("SyncTableID")))
        End Function
        Public Overridable Function Fill(ByVal dataSet As SyncTableDataSet, ByVal dataRecord As DataRow) As Integer
            ' Same as the IDataRecord overload, with the key taken from a DataRow.
            Return Fill(dataSet, CInt(dataRecord.Item("SyncTableID")))
        End Function


        ''' <summary>
        ''' Retrieves a one row, based on its primiary key, given as argument, 
        ''' and fills the given <c>SyncTableDataSet</c> with it.
        ''' </summary>
        ''' <param name="dataSet">A reference to a populated <c>SyncTableDataSet</c>.</param>
        ''' <param name="syncTableID">The primary key for the requested row.</param>
        ''' <returns>Zero auto generated keys are not supported.</returns>
        ''' <exception cref="SyncTableNotFoundException">Thrown if no rows were retrieved.</exception>
        ''' <remarks>Auto generated key(s) is not supported; this method always returns zero.</remarks>
        Public Overridable Function Fill(ByVal dataSet As SyncTableDataSet, ByVal syncTableID As Integer) As Integer Implements ISyncTableDataAdapter.Fill
            ' FillBySyncTableID reports found or not as a Boolean; this overload turns False into
            ' an exception whose message joins the 'inex' resource with the table name.
            If Not (FillBySyncTableID(dataSet, syncTableID)) Then Throw New SyncTableNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("SyncTable")))
            Return 0
        End Function


        ''' <summary>
        ''' Retrieves all rows in the SyncTable table and fills the given <c>SyncTableDataSet</c> with them.
        ''' </summary>
        ''' <param name="dataSet">A populated SyncTableDataSet.</param>
        ''' <returns>Invariably zero. </returns>
        ''' <remarks>Auto generated key(s) is not supported; this method always returns zero.</remarks>
        Public Overridable Function Fill(ByVal dataSet As SyncTableDataSet) As Integer Implements ISyncTableDataAdapter.Fill
            ' Once GetFillParameters has been called and its Value set, this overload loads only
            ' the row whose key is in that Value. Value must hold an integer, because non-numeric
            ' text throws here. A missing row raises SyncTableNotFoundException.
            If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
                Return Fill(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString()))
            End If
            ' Loads the whole table; (0, -1) means start at the first row with no row limit.
            Try
                Me.InitializeMembers()
                connDefault = Me.dsDefault.GetReadWriteConnection(daCurrentTransaction)
                SyncTableSet = dataSet
                LoadChildSynctable(0, -1)
                ' AcceptChanges marks the loaded rows Unchanged so a later Update does not insert
                ' them again; it also accepts any edits the caller already had pending in the set.
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
            Return 0
        End Function


        ''' <summary>
        ''' Retrieves a single row in the SyncTable table and fills the given <c>SyncTableDataSet</c> with it.
        ''' </summary>
        ''' <param name="dataSet">A populated <c>SyncTableDataSet</c>.</param>
        ''' <param name="syncTableID">The requested primary key value.</param>
        ''' <returns><c>True</c> if the requested row was found, <c>False</c> otherwise.</returns>
        Public Overridable Function FillBySyncTableID(ByVal dataSet As SyncTableDataSet, ByVal syncTableID As Integer) As Boolean Implements ISyncTableDataAdapter.FillBySyncTableID
            Me.InitializeMembers()
            Try
                connDefault = Me.dsDefault.GetReadWriteConnection(daCurrentTransaction)
                SyncTableSet = dataSet
                ' The detached row only carries the key: ScanBySyncTableID reads its SyncTableID
                ' as the query parameter, and the scan then overwrites the same row with the
                ' fetched values.
                rowSyncTable = SyncTableSet.SyncTable.NewSyncTableRow
                rowSyncTable.SyncTableID = syncTableID
                LoadBySyncTableID(0, -1)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
            ' LoadDataSynctable leaves RcdFound69 at 1 when at least one row was added and at 0
            ' when the query returned nothing; Cleanup only disposes the DataStore, so the flag
            ' survives it.
            If RcdFound69 = 0 Then Return False
            Return True
        End Function


        ''' <summary>
        ''' Retrieves a all rows in the SyncTable table, with the given value
        ''' in the SyncGroupID column in the last requested column , and fills the 
        ''' given <c>SyncTableDataSet</c> with them.
        ''' </summary>
        ''' <param name="dataSet">A populated <c>SyncTableDataSet</c>.</param>
        ''' <param name="syncGroupID">The value of the SyncGroupID column used as retrieval criteria.</param>
        ''' <returns>Invariably zero. </returns>
        Public Overridable Function FillBySyncGroupID(ByVal dataSet As SyncTableDataSet, ByVal syncGroupID As Integer) As Integer Implements ISyncTableDataAdapter.FillBySyncGroupID
            Me.InitializeMembers()
            Try
                connDefault = Me.dsDefault.GetReadWriteConnection(daCurrentTransaction)
                SyncTableSet = dataSet
                ' As in FillBySyncTableID, the new row only carries the filter value into
                ' ScanBySyncGroupID.
                rowSyncTable = SyncTableSet.SyncTable.NewSyncTableRow
                rowSyncTable.SyncGroupID = syncGroupID
                ' (0, -1) asks for every matching row, unpaged.
                LoadBySyncGroupID(0, -1)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
            Return 0
        End Function


        ''' <summary>
        ''' Retrieves a range of rows in the SyncTable table, with the given value
        ''' in the SyncGroupID column in the last requested column , and fills the 
        ''' given <c>SyncTableDataSet</c> with them.
        ''' </summary>
        ''' <param name="dataSet">A populated <c>SyncTableDataSet</c>.</param>
        ''' <param name="syncGroupID">The value of the SyncGroupID column used as retrieval criteria.</param>
        ''' <returns>Invariably zero. </returns>
        Public Overridable Function FillPageBySyncGroupID(ByVal dataSet As SyncTableDataSet, ByVal syncGroupID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements ISyncTableDataAdapter.FillPageBySyncGroupID
            Me.InitializeMembers()
            Try
                connDefault = Me.dsDefault.GetReadWriteConnection(daCurrentTransaction)
                SyncTableSet = dataSet
                rowSyncTable = SyncTableSet.SyncTable.NewSyncTableRow
                rowSyncTable.SyncGroupID = syncGroupID
                ' startRow counts rows to skip and maxRows caps the rows returned, both in
                ' SyncTableID order; startRow 20 with maxRows 10 fetches matching rows 21 to 30. A
                ' negative maxRows returns all rows and ignores startRow.
                LoadBySyncGroupID(startRow, maxRows)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
            Return 0
        End Function


        ''' <summary>
        ''' Retrieves the current number of rows in the SyncTable table which have the given value
        ''' in their SyncGroupID column, corresponding
        ''' to the arguments used to identify the rows., and returns the count.
        ''' </summary>
        ''' <param name="syncGroupID">The value of the SyncGroupID column used as retrieval criteria.</param>
        ''' <returns>The number of rows found.</returns>
        Public Overridable Function GetRecordCountBySyncGroupID(ByVal syncGroupID As Integer) As Integer Implements ISyncTableDataAdapter.GetRecordCountBySyncGroupID
            ' InitializeMembers sits inside the Try, so Cleanup runs even if setup fails.
            Try
                Me.InitializeMembers()
                Return Me.GetInternalRecordCountBySyncGroupID(syncGroupID)
            Finally
                Me.Cleanup()
            End Try
        End Function

        ''' <summary>
        ''' Runs a parameterised COUNT(*) on the open connection, treats a NULL result as 0 and
        ''' closes the reader before returning; the caller owns setup and Cleanup.
        ''' </summary>
        Private Function GetInternalRecordCountBySyncGroupID(ByVal syncGroupID As Integer) As Integer
            connDefault = Me.dsDefault.GetReadWriteConnection(daCurrentTransaction)
            cmSyncTableSelect1 = connDefault.GetCommand _
                                             ("SELECT COUNT(*) FROM [SyncTable] WITH (NOLOCK) WHERE [SyncGroupID] = @SyncGroupID ", False _
)
            ' Parameters are added only when the command has none, so a command that already holds
            ' them is not given a second set; the same test precedes every SetParameter in this
            ' class.
            If cmSyncTableSelect1.IDbCommand.Parameters.Count = 0 Then
                cmSyncTableSelect1.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@SyncGroupID", DbType.Int32))
            End If
            cmSyncTableSelect1.SetParameter(0, syncGroupID)
            SyncTableSelect1 = cmSyncTableSelect1.FetchData()

            If SyncTableSelect1.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = SyncTableSelect1.GetInt32(0)
            End If
            SyncTableSelect1.Close()
            Return recordCount
        End Function

        ''' <summary>
        ''' For a SyncTableDataSet the rows load in place and the typed overload's result is
        ''' returned; for any other DataSet the table is loaded into a temporary typed set and
        ''' merged by table and column names, and 0 is returned.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, ISyncTableDataAdapter.Fill
            ' A DataSet of any other type is filled through a new SyncTableDataSet and merged.
            SyncTableSet = TryCast(dataSet, SyncTableDataSet)
            If Not SyncTableSet Is Nothing Then
                Return Fill(SyncTableSet)
            Else
                SyncTableSet = New SyncTableDataSet
                Fill(SyncTableSet)
                dataSet.Merge(SyncTableSet)
                Return 0
            End If
        End Function

        ''' <summary>
        ''' Pages through the whole table in SyncTableID order: startRow 0 with maxRows 50 becomes
        ''' SELECT TOP 50, and startRow 50 with maxRows 50 selects row numbers 51 to 100.
        ''' </summary>
        Public Overridable Function FillPage(ByVal dataSet As SyncTableDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements ISyncTableDataAdapter.FillPage
            Me.InitializeMembers()
            Try
                connDefault = Me.dsDefault.GetReadWriteConnection(daCurrentTransaction)
                SyncTableSet = dataSet
                LoadChildSynctable(startRow, maxRows)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
            Return 0
        End Function


        ''' <summary>
        ''' Retrieves the current number of rows in the SyncTable table, and returns the count.
        ''' </summary>
        ''' <returns>The number of rows found.</returns>
        Public Overridable Function GetRecordCount() As Integer Implements ISyncTableDataAdapter.GetRecordCount
            Try
                Me.InitializeMembers()
                Return Me.GetInternalRecordCount()
            Finally
                Me.Cleanup()
            End Try
        End Function

        ''' <summary>
        ''' Same as GetInternalRecordCountBySyncGroupID without a filter, so every row in the table
        ''' is counted.
        ''' </summary>
        Private Function GetInternalRecordCount() As Integer
            connDefault = Me.dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ' NOLOCK lets the count run without waiting on row locks, so rows of uncommitted
            ' transactions may be included.
            cmSyncTableSelect2 = connDefault.GetCommand _
                                             ("SELECT COUNT(*) FROM [SyncTable] WITH (NOLOCK) ", False _
)
            SyncTableSelect2 = cmSyncTableSelect2.FetchData()

            If SyncTableSelect2.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = SyncTableSelect2.GetInt32(0)
            End If
            SyncTableSelect2.Close()
            Return recordCount
        End Function

        ''' <summary>
        ''' Initializes and returns an array of DbParameter objects
        ''' such that they may be used when calling the Fill method.
        ''' </summary>
        Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
            ' Built only once; later calls return the same array, which lets a caller set its
            ' Value and then call Fill(dataSet).
            If fillDataParameters Is Nothing Then
                ' GetFactory throws when no provider is registered under this invariant name.
                Dim dbp As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
                Dim dbparam As DbParameter
                dbparam = dbp.CreateParameter
                dbparam.ParameterName = "SyncTableID"
                dbparam.DbType = DbType.Int32
                fillDataParameters = New DbParameter() {dbparam}
            End If
            Return fillDataParameters
        End Function

        ' Save rows
        Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update, ISyncTableDataAdapter.Update
            Me.InitializeMembers()
            SyncTableSet = TryCast(dataSet, SyncTableDataSet)
            connDefault = Me.dsDefault.GetReadWriteConnection(daCurrentTransaction)
            If Not SyncTableSet Is Nothing Then
                Try
                    connDefault.BeginTransaction()
                    ' For Each assigns the shared rowSyncTable field itself, so every save step
                    ' works on the current row through that field.
                    For Each rowSyncTable In SyncTableSet.SyncTable
                        If Deklarit.Data.Helpers.IsRowChanged(rowSyncTable) Then
                            ' ReadRowSynctable sets Gx_mode and _Gxremove and records the original
                            ' values used by the concurrency check, so it must run before the
                            ' insert, update or delete.
                            ReadRowSynctable()
                            If rowSyncTable.RowState = DataRowState.Added Then
                                InsertSynctable()
                            Else
                                If _Gxremove Then
                                    Delete()
                                Else
                                    UpdateSynctable()
                                End If
                            End If
                        End If
                    Next
                    connDefault.Commit()
                    dataSet.AcceptChanges()
                Catch e As Exception
                    connDefault.Rollback()
                    Throw e
                Finally
                    Cleanup()
                End Try
            Else
                ' Reached for Nothing and for a DataSet that is not a SyncTableDataSet, which the
                ' TryCast above turns into Nothing.
                Cleanup()
                Throw New ArgumentException(resourceManager.GetString("nulldset"))
            End If
            Return 0
        End Function

        ' Common methods

        Private Sub LoadRowSynctable()

            AddRowSynctable()
        End Sub

        Private Sub ReadRowSynctable()

            ' Gx_mode is derived from the row state; it is later passed to SyncTableUpdating and
            ' tested by CheckOptimisticConcurrencySynctable.
            Gx_mode = Deklarit.Utils.Mode.FromRowState(rowSyncTable.RowState)
            If rowSyncTable.RowState <> DataRowState.Added Then
                ' For rows already stored, the Original version holds the values as read, which
                ' the concurrency check compares with what the database holds now.
                m__SyncTableOriginal = rowSyncTable("SyncTable", DataRowVersion.Original)
                m__SyncOrderOriginal = rowSyncTable("SyncOrder", DataRowVersion.Original)
                m__SyncGroupIDOriginal = rowSyncTable("SyncGroupID", DataRowVersion.Original)
            Else
                ' An Added row has no Original version, so its current values are recorded
                ' instead; the concurrency check is skipped whenever Gx_mode is Insert.
                m__SyncTableOriginal = rowSyncTable("SyncTable")
                m__SyncOrderOriginal = rowSyncTable("SyncOrder")
                m__SyncGroupIDOriginal = rowSyncTable("SyncGroupID")
            End If
            _Gxremove = (rowSyncTable.RowState = DataRowState.Deleted)
            If _Gxremove Then
                ' A deleted row's current values cannot be read, yet Delete reads SyncTableID
                ' through rowSyncTable, so the field is switched to a copy built from the original
                ' values.
                rowSyncTable = CType(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowSyncTable), SyncTableDataSet.SyncTableRow)
            End If
        End Sub

        ''' <summary>
        ''' Called after a statement reported a foreign key error, to name its cause. With no
        ''' SyncGroup row for the row's SyncGroupID it throws SyncGroupForeignKeyNotFoundException;
        ''' otherwise it throws the general ForeignKeyNotFoundException. Every path ends in an
        ''' exception.
        ''' </summary>
        Private Sub CheckIntegrityErrorsSynctable()
            Dim cm As ReadWriteCommand
            cm = connDefault.GetCommand("SELECT [SyncGroupID] FROM [SyncGroup] WITH (NOLOCK) WHERE [SyncGroupID] = @SyncGroupID ", False _
)
            If cm.IDbCommand.Parameters.Count = 0 Then
                cm.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SyncGroupID", DbType.Int32))
            End If
            cm.SetParameter(0, rowSyncTable("SyncGroupID"))
            Dim ds As IDataReader = cm.FetchData()
            If Not cm.HasMoreRows Then
                ds.Close()
                Throw New SyncGroupForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("SyncGroup")))
            End If
            ds.Close()
            Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))
        End Sub

        ''' <summary>
        ''' Looks up rowSyncTable's SyncTableID; when found it overwrites the row's columns with the
        ''' stored values and sets RcdFound69 to 1, otherwise it sets RcdFound69 to 0.
        ''' </summary>
        Private Sub GetByPrimaryKey()
            Dim cm As ReadWriteCommand
            cm = connDefault.GetCommand("SELECT [SyncTableID], [SyncTable], [SyncOrder], [SyncGroupID] FROM [SyncTable] WITH (NOLOCK) WHERE [SyncTableID] = @SyncTableID ", False _
)
            If cm.IDbCommand.Parameters.Count = 0 Then
                cm.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SyncTableID", DbType.Int32))
            End If
            cm.SetParameter(0, rowSyncTable("SyncTableID"))
            Dim ds As IDataReader = cm.FetchData()
            If cm.HasMoreRows Then
                RcdFound69 = 1
                rowSyncTable("SyncTableID") = dsDefault.Db.GetInt32(ds, 0)
                rowSyncTable("SyncTable") = dsDefault.Db.GetString(ds, 1)
                rowSyncTable("SyncOrder") = dsDefault.Db.GetInt32(ds, 2)
                rowSyncTable("SyncGroupID") = dsDefault.Db.GetInt32(ds, 3)
                sMode69 = Gx_mode
                Gx_mode = StatementType.Select
                Gx_mode = sMode69
            Else
                RcdFound69 = 0
            End If
            ds.Close()
        End Sub
        ' Common methods

        Private Sub CheckOptimisticConcurrencySynctable()
            ' Inserts have no stored row to compare with, so the check covers only updates and
            ' deletes.
            If Gx_mode <> StatementType.Insert Then
                Dim cm As ReadWriteCommand
                ' UPDLOCK takes an update lock that the surrounding transaction holds until Commit
                ' or Rollback, so the row cannot change between this check and the statement that
                ' follows.
                cm = connDefault.GetCommand("SELECT [SyncTableID], [SyncTable], [SyncOrder], [SyncGroupID] FROM [SyncTable] WITH (UPDLOCK) WHERE [SyncTableID] = @SyncTableID ", False _
)
                If cm.IDbCommand.Parameters.Count = 0 Then
                    cm.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SyncTableID", DbType.Int32))
                End If
                cm.SetParameter(0, rowSyncTable("SyncTableID"))
                Dim ds As IDataReader = cm.FetchData()
                ' When the command reports the row as locked, SyncTableDataLockedException is
                ' raised before any column is compared.
                If cm.Locked Then
                    ds.Close()
                    Throw New SyncTableDataLockedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("SyncTable")))
                End If
                ' The row must still exist and all three data columns must equal the values
                ' recorded by ReadRowSynctable; if SyncOrder was read as 3 and the database now
                ' holds 4, SyncTableDataChangedException is thrown. SyncTable is compared as
                ' strings, the integer columns through Equals on the recorded boxed values.
                If (Not cm.HasMoreRows OrElse (Not (Deklarit.Utils.StringUtil.ObjectStringEquals(m__SyncTableOriginal, dsDefault.Db.GetString(ds, 1))) OrElse (Not (m__SyncOrderOriginal.Equals(dsDefault.Db.GetInt32(ds, 2))) OrElse Not (m__SyncGroupIDOriginal.Equals(dsDefault.Db.GetInt32(ds, 3)))))) Then
                    ds.Close()
                    Throw New SyncTableDataChangedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("SyncTable")))
                End If
                ds.Close()
            End If
        End Sub

        ''' <summary>
        ''' Inserts the current row and writes the identity value the database assigned back into
        ''' its SyncTableID, replacing whatever key the DataSet held.
        ''' </summary>
        Private Sub InsertSynctable()
            CheckOptimisticConcurrencySynctable()
            ' Raises SyncTableUpdating so handlers see the row before the statement runs.
            AfterConfirmSynctable()
            Dim cm As ReadWriteCommand
            ' SELECT SCOPE_IDENTITY() in the same batch returns the identity created by this
            ' INSERT, so one round trip both inserts the row and yields its key.
            cm = connDefault.GetCommand("INSERT INTO [SyncTable] ([SyncTable], [SyncOrder], [SyncGroupID]) VALUES (@SyncTable, @SyncOrder, @SyncGroupID); SELECT SCOPE_IDENTITY()" , False)
            If cm.IDbCommand.Parameters.Count = 0 Then
                ' SyncTable is sent as a non-Unicode string of at most 50 characters.
                cm.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SyncTable", DbType.AnsiString, 50))
                cm.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SyncOrder", DbType.Int32))
                cm.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SyncGroupID", DbType.Int32))
            End If
            ' With these flags set, foreign key and duplicate key failures are reported through
            ' ForeignKeyError and DupKey, which the code below turns into its own exceptions.
            cm.ErrorMask = cm.ErrorMask Or Deklarit.Data.ErrorMask.FKNF_ERROR
            cm.ErrorMask = cm.ErrorMask Or Deklarit.Data.ErrorMask.DUPKEY_ERROR
            cm.SetParameter(0, rowSyncTable("SyncTable"))
            cm.SetParameter(1, rowSyncTable("SyncOrder"))
            cm.SetParameter(2, rowSyncTable("SyncGroupID"))
            Dim ds As IDataReader = cm.FetchData()
            If (Not cm.ForeignKeyError AndAlso Not cm.DupKey) Then
                ' SCOPE_IDENTITY returns a numeric value read as Decimal, hence the conversion to
                ' Int32; it is read only when no key error was reported.
                Me.rowSyncTable.SyncTableID = Convert.ToInt32(ds.GetDecimal(0))
            End If
            ' The reader is closed before the error checks, because they may run another query on
            ' the same connection or throw.
            If ds IsNot Nothing Then
                ds.Close()
            End If
            ' CheckIntegrityErrorsSynctable always throws, so SyncTableUpdated below fires only
            ' when neither key error occurred.
            If cm.ForeignKeyError Then
                CheckIntegrityErrorsSynctable()
            End If
            If cm.DupKey Then
                Throw New Deklarit.DuplicateKeyException(resourceManager.GetString("noupdate"))
            End If
            OnSyncTableUpdated(New SyncTableEventArgs(Me.rowSyncTable, StatementType.Insert))
            EndLevelSynctable()
        End Sub

        ''' <summary>
        ''' Writes the three data columns back by SyncTableID after the concurrency check and the
        ''' Updating event.
        ''' </summary>
        Private Sub UpdateSynctable()
            CheckOptimisticConcurrencySynctable()
            AfterConfirmSynctable()
            Dim cm As ReadWriteCommand
            cm = connDefault.GetCommand("UPDATE [SyncTable] SET [SyncTable]=@SyncTable, [SyncOrder]=@SyncOrder, [SyncGroupID]=@SyncGroupID  WHERE [SyncTableID] = @SyncTableID" , False)
            If cm.IDbCommand.Parameters.Count = 0 Then
                cm.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SyncTable", DbType.AnsiString, 50))
                cm.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SyncOrder", DbType.Int32))
                cm.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SyncGroupID", DbType.Int32))
                ' SyncTableID is added last because it fills the WHERE clause; its position 3 must
                ' match the SetParameter call below.
                cm.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SyncTableID", DbType.Int32))
            End If
            cm.ErrorMask = cm.ErrorMask Or Deklarit.Data.ErrorMask.FKNF_ERROR
            cm.SetParameter(0, rowSyncTable("SyncTable"))
            cm.SetParameter(1, rowSyncTable("SyncOrder"))
            cm.SetParameter(2, rowSyncTable("SyncGroupID"))
            cm.SetParameter(3, rowSyncTable("SyncTableID"))
            ' Only the foreign key flag is set for this statement, so a foreign key failure is the
            ' one error checked afterwards.
            cm.ExecuteStmt()
            If cm.ForeignKeyError Then
                CheckIntegrityErrorsSynctable()
            End If
            OnSyncTableUpdated(New SyncTableEventArgs(rowSyncTable, StatementType.Update))
            EndLevelSynctable()
        End Sub

        Private Sub Delete()
            ' Forced to Delete so the concurrency check runs and SyncTableUpdating reports a
            ' delete.
            Gx_mode = StatementType.Delete
            CheckOptimisticConcurrencySynctable()
            AfterConfirmSynctable()
            Dim cm As ReadWriteCommand
            cm = connDefault.GetCommand("DELETE FROM [SyncTable]  WHERE [SyncTableID] = @SyncTableID" , False)
            If cm.IDbCommand.Parameters.Count = 0 Then
                cm.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SyncTableID", DbType.Int32))
            End If
            cm.ErrorMask = cm.ErrorMask Or Deklarit.Data.ErrorMask.FKNF_ERROR
            cm.SetParameter(0, rowSyncTable("SyncTableID"))
            cm.ExecuteStmt()
            ' SyncTableUpdated fires before the row copy is marked deleted, so handlers still see
            ' it in its unmarked state.
            OnSyncTableUpdated(New SyncTableEventArgs(Me.rowSyncTable, StatementType.Delete))
            Me.rowSyncTable.Delete()
            sMode69 = Gx_mode
            Gx_mode = StatementType.Delete
            EndLevelSynctable()
            Gx_mode = sMode69
        End Sub

        ''' <summary>
        ''' Resets the modified flag after each saved row.
        ''' </summary>
        Private Sub EndLevelSynctable()
            IsModified = 0
        End Sub

        ' Scan whole SyncTable table

        Private ReadOnly m_SelectString69 As String = "TM1.[SyncTableID], TM1.[SyncTable], TM1.[SyncOrder], TM1.[SyncGroupID]"

        Private Sub ScanBySyncTableID(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = " WHERE TM1.[SyncTableID] = @SyncTableID"
            If maxRows >= 0 Then
                If startRow = 0 Then
                    scmdbuf = "SELECT TOP " + maxRows.ToString + "  " + m_SelectString69 + "  FROM [SyncTable] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[SyncTableID]"  
                Else
                    ' ROW_NUMBER starts at 1 while startRow counts skipped rows, so startRow 10
                    ' with maxRows 5 gives BETWEEN 11 AND 15.
                    scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString69 + ", ROW_NUMBER() OVER " + " (  ORDER BY TM1.[SyncTableID] ) AS DK_PAGENUM  " + " FROM [SyncTable] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString + " AND " + (startRow + maxRows).ToString
                End If
            Else
                scmdbuf = "SELECT " + m_SelectString69 + " FROM [SyncTable] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[SyncTableID] " 
            End If
            cmSyncTableSelect5 = connDefault.GetCommand(scmdbuf, False)
            If cmSyncTableSelect5.IDbCommand.Parameters.Count = 0 Then
                cmSyncTableSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SyncTableID", DbType.Int32))
            End If
            cmSyncTableSelect5.SetParameter(0, rowSyncTable("SyncTableID"))
            SyncTableSelect5 = cmSyncTableSelect5.FetchData()
            ' RcdFound69 is cleared so that ScanLoadSynctable alone decides, from HasMoreRows,
            ' whether a first record was fetched.
            RcdFound69 = 0
            ScanLoadSynctable()
            LoadDataSynctable(maxRows)
        End Sub

        ''' <summary>
        ''' Same three query forms as ScanBySyncTableID, filtered on SyncGroupID and still ordered
        ''' by SyncTableID, so pages follow key order.
        ''' </summary>
        Private Sub ScanBySyncGroupID(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = " WHERE TM1.[SyncGroupID] = @SyncGroupID"
            If maxRows >= 0 Then
                If startRow = 0 Then
                    scmdbuf = "SELECT TOP " + maxRows.ToString + "  " + m_SelectString69 + "  FROM [SyncTable] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[SyncTableID]"  
                Else
                    scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString69 + ", ROW_NUMBER() OVER " + " (  ORDER BY TM1.[SyncTableID] ) AS DK_PAGENUM  " + " FROM [SyncTable] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString + " AND " + (startRow + maxRows).ToString
                End If
            Else
                scmdbuf = "SELECT " + m_SelectString69 + " FROM [SyncTable] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[SyncTableID] " 
            End If
            cmSyncTableSelect5 = connDefault.GetCommand(scmdbuf, False)
            If cmSyncTableSelect5.IDbCommand.Parameters.Count = 0 Then
                cmSyncTableSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SyncGroupID", DbType.Int32))
            End If
            cmSyncTableSelect5.SetParameter(0, rowSyncTable("SyncGroupID"))
            SyncTableSelect5 = cmSyncTableSelect5.FetchData()
            RcdFound69 = 0
            ScanLoadSynctable()
            LoadDataSynctable(maxRows)
        End Sub

        ''' <summary>
        ''' Same query forms with no WHERE clause, used by the whole-table and paged loads.
        ''' </summary>
        Private Sub ScanStartSynctable(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = ""
            If maxRows >= 0 Then
                If startRow = 0 Then
                    scmdbuf = "SELECT TOP " + maxRows.ToString + "  " + m_SelectString69 + "  FROM [SyncTable] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[SyncTableID]"  
                Else
                    scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString69 + ", ROW_NUMBER() OVER " + " (  ORDER BY TM1.[SyncTableID] ) AS DK_PAGENUM  " + " FROM [SyncTable] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString + " AND " + (startRow + maxRows).ToString
                End If
            Else
                scmdbuf = "SELECT " + m_SelectString69 + " FROM [SyncTable] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[SyncTableID] " 
            End If
            cmSyncTableSelect5 = connDefault.GetCommand(scmdbuf, False)
            SyncTableSelect5 = cmSyncTableSelect5.FetchData()
            RcdFound69 = 0
            ScanLoadSynctable()
            LoadDataSynctable(maxRows)
        End Sub

        ''' <summary>
        ''' Advances the reader, stores on the command whether a record remains, and copies it into
        ''' rowSyncTable; RcdFound69 stays 0 once the reader is exhausted, which ends the
        ''' LoadDataSynctable loop.
        ''' </summary>
        Private Sub ScanNextSynctable()
            cmSyncTableSelect5.HasMoreRows = SyncTableSelect5.Read()
            RcdFound69 = 0
            ScanLoadSynctable()
        End Sub

        ''' <summary>
        ''' Copies the current record by column positions 0 to 3, the order set by m_SelectString69;
        ''' the ROW_NUMBER form adds DK_PAGENUM as a fifth column, which is not read.
        ''' </summary>
        Private Sub ScanLoadSynctable()
            Gx_mode = StatementType.Select
            If cmSyncTableSelect5.HasMoreRows Then
                RcdFound69 = 1
                rowSyncTable("SyncTableID") = dsDefault.Db.GetInt32(SyncTableSelect5, 0)
                rowSyncTable("SyncTable") = dsDefault.Db.GetString(SyncTableSelect5, 1)
                rowSyncTable("SyncOrder") = dsDefault.Db.GetInt32(SyncTableSelect5, 2)
                rowSyncTable("SyncGroupID") = dsDefault.Db.GetInt32(SyncTableSelect5, 3)
            End If
        End Sub

        Private Sub ScanEndSynctable()
            SyncTableSelect5.Close()
        End Sub

        ''' <summary>
        ''' Gx_mode is passed along as the statement type, which Delete sets to Delete beforehand.
        ''' </summary>
        Private Sub AfterConfirmSynctable()
            OnSyncTableUpdating(New SyncTableEventArgs(Me.rowSyncTable, Me.Gx_mode))
        End Sub

        ''' <summary>
        ''' Gives the scan a fresh detached row, since a row already added to the table must not be
        ''' filled with the next record.
        ''' </summary>
        Private Sub CreateNewRowSynctable()
            rowSyncTable = SyncTableSet.SyncTable.NewSyncTableRow
        End Sub

        ''' <summary>
        ''' Runs the unfiltered scan between BeginLoadData and EndLoadData, which suspend
        ''' notifications, index upkeep and constraints while rows are added; EnforceConstraints is
        ''' saved first and written back afterwards.
        ''' </summary>
        Private Sub LoadChildSynctable(ByVal startRow As Integer, ByVal maxRows As Integer)
            CreateNewRowSynctable()

            Dim EnforceConstraints As Boolean = SyncTableSet.EnforceConstraints
            SyncTableSet.SyncTable.BeginLoadData()
            ScanStartSynctable(startRow, maxRows)
            SyncTableSet.SyncTable.EndLoadData()
            SyncTableSet.EnforceConstraints = EnforceConstraints
        End Sub

        ''' <summary>
        ''' Adds rows while RcdFound69 shows a loaded record and fewer than maxRows have been added;
        ''' with maxRows -1 the count never matches, so every record is taken, and with maxRows 5
        ''' the loop stops after the fifth. Each pass adds the filled row, makes a new empty one and
        ''' reads the next record.
        ''' </summary>
        Private Sub LoadDataSynctable(ByVal maxRows As Integer)
            Dim rowsAdded As Integer = 0
            If RcdFound69 <> 0 Then
                ScanLoadSynctable()
                Do While RcdFound69 <> 0 AndAlso rowsAdded <> maxRows
                    rowsAdded = rowsAdded + 1
                    LoadRowSynctable()
                    CreateNewRowSynctable()
                    ScanNextSynctable()
                Loop
            End If
            ' Afterwards RcdFound69 is 1 exactly when at least one row was added, which
            ' FillBySyncTableID reports as found.
            If rowsAdded > 0 Then
                RcdFound69 = 1
            End If
            ScanEndSynctable()
            ' rowSyncTable is left on the table's last row, which may be one the caller's DataSet
            ' held before this load.
            If SyncTableSet.SyncTable.Count > 0 Then
                rowSyncTable = SyncTableSet.SyncTable.Item(SyncTableSet.SyncTable.Count - 1)
            End If
        End Sub

        ''' <summary>
        ''' No new row is created here, because rowSyncTable already carries the key set by
        ''' FillBySyncTableID and the scan fills that row first.
        ''' </summary>
        Private Sub LoadBySyncTableID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim EnforceConstraints As Boolean = SyncTableSet.EnforceConstraints
            SyncTableSet.SyncTable.BeginLoadData()
            ScanBySyncTableID(startRow, maxRows)
            SyncTableSet.SyncTable.EndLoadData()
            SyncTableSet.EnforceConstraints = EnforceConstraints
            If SyncTableSet.SyncTable.Count > 0 Then
                rowSyncTable = SyncTableSet.SyncTable.Item(SyncTableSet.SyncTable.Count - 1)
            End If
        End Sub

        ''' <summary>
        ''' The row carrying the caller's SyncGroupID is the first one the scan fills.
        ''' </summary>
        Private Sub LoadBySyncGroupID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim EnforceConstraints As Boolean = SyncTableSet.EnforceConstraints
            SyncTableSet.SyncTable.BeginLoadData()
            ScanBySyncGroupID(startRow, maxRows)
            SyncTableSet.SyncTable.EndLoadData()
            SyncTableSet.EnforceConstraints = EnforceConstraints
            If SyncTableSet.SyncTable.Count > 0 Then
                rowSyncTable = SyncTableSet.SyncTable.Item(SyncTableSet.SyncTable.Count - 1)
            End If
        End Sub

        ''' <summary>
        ''' Called once for each fetched record from LoadDataSynctable.
        ''' </summary>
        Private Sub AddRowSynctable()
            SyncTableSet.SyncTable.AddSyncTableRow(rowSyncTable)
        End Sub

        ' SyncTable events 
        Public Class SyncTableEventArgs
            Inherits System.EventArgs
            ''' <summary>
            ''' Statement type supplied by the save step that raises the event.
            ''' </summary>
            Dim m_statementType As System.Data.StatementType
            Dim m_dataRow As SyncTableDataSet.SyncTableRow

            Public Sub New(ByVal row As SyncTableDataSet.SyncTableRow, ByVal statementType As System.Data.StatementType)
                m_dataRow = row
                m_statementType = statementType
            End Sub

            Public ReadOnly Property StatementType() As System.Data.StatementType
                Get
                    Return m_statementType
                End Get
            End Property

            ''' <summary>
            ''' Writable, but the adapter creates a new instance for every raise and does not read
            ''' it back afterwards.
            ''' </summary>
            Public Property Row() As SyncTableDataSet.SyncTableRow
                Get
                    Return m_dataRow
                End Get
                Set(ByVal Value As SyncTableDataSet.SyncTableRow)
                    m_dataRow = Value
                End Set
            End Property

        End Class

        ' Special editBC exceptions
        ''' <summary>
        ''' The exception that is thrown when a SyncTable table 
        ''' cannot be found by the Fill or FillBy method; that is,
        ''' the requested row cannot be found in the database.
        ''' </summary>
        <Serializable()> _
        Public Class SyncTableNotFoundException
            Inherits Deklarit.DataNotFoundException
            Public Sub New()
                MyBase.New()
            End Sub
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub
            ''' <summary>
            ''' Serialization constructor, so the exception can be rebuilt when deserialized, as the
            ''' Serializable attribute expects.
            ''' </summary>
            Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class
        ''' <summary>
        ''' The exception that is thrown when an add or update operation
        ''' on the SyncTable table tries to reference a foreign key in the 
        ''' SyncGroup table 
        ''' which cannot be found.
        ''' </summary>
        <Serializable()> _
        Public Class SyncGroupForeignKeyNotFoundException
            Inherits Deklarit.ForeignKeyNotFoundException
            ''' <summary>
            ''' Thrown by CheckIntegrityErrorsSynctable when no SyncGroup row has the saved row's
            ''' SyncGroupID.
            ''' </summary>
            Public Sub New()
                MyBase.New()
            End Sub
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub
            Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class
        ''' <summary>
        ''' The exception that is thrown when an add or update operation
        ''' on the SyncTable table tries to reference a foreign key which cannot be found.
        ''' The foreign key table cannot be identified in the current context.
        ''' </summary>
        <Serializable()> _
        Public Class ForeignKeyNotFoundException
            Inherits Deklarit.ForeignKeyNotFoundException
            ''' <summary>
            ''' Thrown by CheckIntegrityErrorsSynctable when the SyncGroup row does exist.
            ''' </summary>
            Public Sub New()
                MyBase.New()
            End Sub
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub
            Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class
        ''' <summary>
        ''' The exception that is thrown when an update or delete operation
        ''' is requested, but the row is locked.
        ''' </summary>
        <Serializable()> _
        Public Class SyncTableDataLockedException
            Inherits Deklarit.DataLockedException
            ''' <summary>
            ''' Thrown by CheckOptimisticConcurrencySynctable when the command reports the row as
            ''' locked.
            ''' </summary>
            Public Sub New()
                MyBase.New()
            End Sub
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub
            Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class
        ''' <summary>
        ''' The exception that is thrown when an update or delete operation is attempted, but the data in
        ''' the datasource has been changed since the command was executed. 
        ''' This implements the BeforeAndAfterImage dirty checking option.
        ''' </summary>
        <Serializable()> _
        Public Class SyncTableDataChangedException
            Inherits Deklarit.DataChangedException
            ''' <summary>
            ''' Thrown by CheckOptimisticConcurrencySynctable when the row is gone or any data
            ''' column differs from its recorded original value.
            ''' </summary>
            Public Sub New()
                MyBase.New()
            End Sub
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub
            Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class

        ''' <summary>
        ''' Values the current row had when read, captured by ReadRowSynctable; Initialize sets each
        ''' to a new Object that matches no column value until a row is read.
        ''' </summary>
        Private m__SyncTableOriginal As Object
        Private m__SyncOrderOriginal As Object
        Private m__SyncGroupIDOriginal As Object

        ''' <summary>
        ''' Statement kind for the row being processed: Select while scanning, otherwise taken from
        ''' the row state or forced to Delete.
        ''' </summary>
        Private Gx_mode As System.Data.StatementType
        Private IsModified As Short

        ''' <summary>
        ''' Disposes the DataStore built by InitializeMembers; the next operation builds a new one.
        ''' </summary>
        Protected Sub Cleanup()
            dsDefault.Dispose()
        End Sub

        Private m_WhereString As String

        Public Delegate Sub SyncTableUpdateEventHandler(ByVal sender As Object, ByVal e As SyncTableEventArgs)

        Public Event SyncTableUpdated As SyncTableUpdateEventHandler

        ''' <summary>
        ''' Raised only when a handler is attached, after each insert, update or delete statement
        ''' and still inside Update's transaction, so an exception from a handler rolls the whole
        ''' save back.
        ''' </summary>
        Private Sub OnSyncTableUpdated(ByVal e As SyncTableEventArgs)
            If SyncTableUpdatedEvent IsNot Nothing Then
                RaiseEvent SyncTableUpdated(Me, e)
            End If
        End Sub
        Public Event SyncTableUpdating As SyncTableUpdateEventHandler

        ''' <summary>
        ''' Raised before each statement and after the concurrency check; an exception from a
        ''' handler stops the save and rolls back everything done so far.
        ''' </summary>
        Private Sub OnSyncTableUpdating(ByVal e As SyncTableEventArgs)
            If SyncTableUpdatingEvent IsNot Nothing Then
                RaiseEvent SyncTableUpdating(Me, e)
            End If
        End Sub

        ''' <summary>
        ''' Rebuilt by every InitializeMembers call and disposed by Cleanup.
        ''' </summary>
        Dim dsDefault As DataStore
        Dim resourceManager As System.Resources.ResourceManager
        Dim resourceManagerTables As System.Resources.ResourceManager
        ''' <summary>
        ''' Connection obtained from dsDefault for the current operation and shared by every command
        ''' that operation runs.
        ''' </summary>
        Dim connDefault As ReadWriteConnection

        Dim cmSyncTableSelect1 As ReadWriteCommand
        Dim SyncTableSelect1 As IDataReader

        Dim cmSyncTableSelect2 As ReadWriteCommand
        Dim SyncTableSelect2 As IDataReader

        ''' <summary>
        ''' Command and reader for the row scans; the Scan methods open them and ScanEndSynctable
        ''' closes the reader.
        ''' </summary>
        Dim cmSyncTableSelect5 As ReadWriteCommand
        Dim SyncTableSelect5 As IDataReader

        ''' <summary>
        ''' 1 while a fetched record sits in rowSyncTable, 0 otherwise; after a load it tells
        ''' whether any row was added.
        ''' </summary>
        Dim RcdFound69 As Short
        Dim scmdbuf As String
        Dim sMode69 As System.Data.StatementType
        Dim recordCount As Integer
        ''' <summary>
        ''' True while the row being saved is a deleted row, as set by ReadRowSynctable.
        ''' </summary>
        Dim _Gxremove As Boolean

        ''' <summary>
        ''' Resets the per-operation state and loads the message resources.
        ''' </summary>
        Private Sub Initialize()
            resourceManager = Deklarit.Utils.ResourceManager.Instance
            ' Table names used in messages come from the 'Tables' resources embedded in this
            ' assembly.
            resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())

            RcdFound69 = 0
            scmdbuf = ""
            recordCount = 0
            _Gxremove = False
            m__SyncTableOriginal = New Object
            m__SyncOrderOriginal = New Object
            m__SyncGroupIDOriginal = New Object
            IsModified = 0
            m_WhereString = ""

            ' A Transaction set explicitly takes precedence; otherwise the value in the current
            ' thread's named data slot is used, which may also be Nothing. Once picked up, it
            ' stays in the property for later operations on this instance.
            If Me.Transaction Is Nothing Then
                Me.Transaction = CType(GetData(GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
            End If
        End Sub

    End Class

End Namespace
