' Reads and writes rows of the CancellationReason table, which holds a GUID key and one ANSI text
' column, between SQL Server and a typed CancellationReasonDataSet. Each fill, count and update
' call first runs InitializeMembers, which builds a fresh DataStore and picks up a thread-level
' transaction, and then disposes that store through Cleanup. Loading goes through a scan pipeline:
' a Scan method opens a reader on a shared command field, ScanLoadCancellationreason copies the
' current record into a pending row, and LoadDataCancellationreason adds pending rows to the table
' until the reader or the row limit runs out. Update walks the changed rows in one connection
' transaction and sends each to insert, update or delete after a concurrency check, raising
' Updating and Updated events around each statement.
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Globalization
Imports System.EventArgs
Imports System.Reflection
Imports System.Resources
Imports System.Runtime.Serialization
Imports System.Threading

Imports Deklarit
Imports Deklarit.Utils
Imports Deklarit.ResourceManager
Imports Deklarit.Data
Imports Deklarit.Data.Helpers


Imports System.Text
'------------------------------------------------------------------------------
' Data Adapter CancellationReasonDataAdapter
'------------------------------------------------------------------------------
Namespace MPBF.SQL
''' <summary>
''' Implements both the plain IDataAdapter contract and the table-specific interface; most
''' IDataAdapter members forward to the typed overloads that take a CancellationReasonDataSet.
''' </summary>
Public Class CancellationReasonDataAdapter
    Implements System.Data.IDataAdapter, ICancellationReasonDataAdapter

#Region " Class Constructors "

    ''' <summary>
    ''' Run at the start of every database operation. It resets the per-call state through
    ''' Initialize and creates a new SQL Server DataStore on Configuration.ConnectionString, because
    ''' Cleanup disposes the previous store at the end of each call. The transaction slot name is
    ''' passed so the store can see the same thread-level transaction that Initialize reads.
    ''' </summary>
    Private Sub InitializeMembers()
        CancellationReasonSet = New CancellationReasonDataSet()
        Me.Initialize()
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    End Sub
#End Region

#Region " Private Class Variables "
    ''' <summary>
    ''' Target of the current fill or update. Operations first point it at a new set in
    ''' InitializeMembers and then at the caller's set, so the private scan and write helpers always
    ''' work on the set given to the public call.
    ''' </summary>
    Private CancellationReasonSet As CancellationReasonDataSet
    ''' <summary>
    ''' Transaction handed to GetReadWriteConnection. When it is Nothing, Initialize tries to take
    ''' one from the thread's named data slot.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction
    ''' <summary>
    ''' The row the private helpers read and write. During a scan it is the pending row being filled
    ''' from the reader. During Update it is the For Each loop variable, replaced by a clone for
    ''' deleted rows.
    ''' </summary>
    Private rowCancellationReason As CancellationReasonDataSet.CancellationReasonRow
	''' <summary>
	''' Built lazily by GetFillParameters and read by the parameterless typed Fill. Holds exactly
	''' one Guid parameter.
	''' </summary>
	Private fillDataParameters As DbParameter()
    ''' <summary>
    ''' Column list shared by every scan query. The order matters: readers take the GUID from index
    ''' 0 and the text from index 1.
    ''' </summary>
    Private ReadOnly m_SelectString125 As String = "TM1.[CancellationReasonGUID], TM1.[CancellationReason]"
#End Region

#Region " Interface Properties "

    '----------------------------------------------------------------------
    ' Transaction
    ' Get/Set the Transaction property used in batch update operations
    '----------------------------------------------------------------------
    Public Property Transaction() As IDbTransaction Implements ICancellationReasonDataAdapter.Transaction
        Get
            ' Returns whatever was last set, or the value Initialize copied from the thread data
            ' slot.
            Return (Me.daCurrentTransaction)
        End Get
        Set(ByVal Value As IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property


#End Region

#Region " Interface Implementation "

    '----------------------------------------------------------------------
    ' MissingMappingAction
    '----------------------------------------------------------------------
    Public Property MissingMappingAction() As MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            ' The setter discards its value, so this always reports Passthrough whatever a caller
            ' assigns.
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As MissingMappingAction)
        End Set
    End Property
    '----------------------------------------------------------------------
    ' MissingSchemaAction
    '----------------------------------------------------------------------
    Public Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
        Get
            ' Like MissingMappingAction, the setter discards its value and the getter always
            ' returns Ignore.
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As MissingSchemaAction)
        End Set
    End Property
    '----------------------------------------------------------------------
    ' TableMappings
    '----------------------------------------------------------------------
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            ' Returns a fresh, empty collection on every read, so no mappings are kept between
            ' calls.
            Return New System.Data.Common.DataTableMappingCollection()
        End Get
    End Property
    '----------------------------------------------------------------------
    ' FillSchema
    ' Add a DataTable object to a DataSet.
    '----------------------------------------------------------------------
    Public Overloads Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
        ' Does not touch the database and ignores schemaType. It only returns the tables already
        ' in the set; an empty set gives ReDim to -1, which is an empty array.
        Dim dataTables() As DataTable
        ReDim dataTables(dataSet.Tables.Count - 1)
        dataSet.Tables.CopyTo(dataTables, 0)
        Return dataTables

    End Function

    '----------------------------------------------------------------------
    ' Fill
    ' Populate the dataset using the IDataRecord.
    '----------------------------------------------------------------------
    Public Overloads Overridable Function Fill(ByVal dataSet As CancellationReasonDataSet, ByVal dataRecord As System.Data.IDataRecord) As Integer
        ' Only the key column is used. The rest of the record is reloaded from the database by the
        ' key-based Fill.
        Dim keyValue As Object = dataRecord("CancellationReasonGUID")
        ' A missing key value falls back to a new Guid instead of failing here. The key-based Fill
        ' then throws CancellationReasonNotFoundException if that key matches no row.
        Return Me.Fill(dataSet, If(keyValue Is Nothing, New System.Guid, CType(keyValue, System.Guid)))
    End Function

    '----------------------------------------------------------------------
    ' Fill
    ' Populate the dataset using the DataRow.
    '----------------------------------------------------------------------
    Public Overloads Overridable Function Fill(ByVal dataSet As CancellationReasonDataSet, ByVal dataRecord As System.Data.DataRow) As Integer
        ' Same key extraction as the IDataRecord overload, read from a DataRow column of the same
        ' name.
        Dim keyValue As Object = dataRecord("CancellationReasonGUID")
        Return Me.Fill(dataSet, If(keyValue Is Nothing, New System.Guid, CType(keyValue, System.Guid)))
    End Function

    '----------------------------------------------------------------------
    ' Fill
    ' Populate the dataset based on the primary key
    '----------------------------------------------------------------------
    Public Overloads Overridable Function Fill(ByVal dataSet As CancellationReasonDataSet, ByVal cancellationReasonGUID As System.Guid) As Integer Implements ICancellationReasonDataAdapter.Fill
        ' FillByCancellationReasonGUID returns False when the scan found nothing. This overload
        ' turns that into an exception, so a caller always gets either a loaded row or a
        ' CancellationReasonNotFoundException.
        If Not Me.FillByCancellationReasonGUID(dataSet, cancellationReasonGUID) Then
            Throw New CancellationReasonNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("CancellationReason")))
        End If
        ' Always returns 0, not a row count. Success is shown by the absence of an exception.
        Return (0)
    End Function
    '----------------------------------------------------------------------
    ' Fill
    ' Populate the dataset based onbuffer structure
    '----------------------------------------------------------------------
    Public Overloads Overridable Function Fill(ByVal dataSet As CancellationReasonDataSet) As Integer Implements ICancellationReasonDataAdapter.Fill
        ' When a caller has obtained the parameter array from GetFillParameters and set its Value,
        ' the fill is narrowed to that key. Value.ToString() must parse as a Guid, and a key with
        ' no row raises the not-found exception. A parameter left without a value falls through to
        ' the full-table load.
        If Not Me.fillDataParameters Is Nothing AndAlso Not Me.fillDataParameters(0).Value Is Nothing Then
            Me.Fill(dataSet, New System.Guid(Me.fillDataParameters(0).Value.ToString()))
        Else
            Try
                ' InitializeMembers runs inside the Try here, so Cleanup also runs if building the
                ' DataStore fails part-way.
                Me.InitializeMembers()
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                ' Set after InitializeMembers, which would otherwise leave the helpers pointed at
                ' the throwaway set it creates.
                CancellationReasonSet = dataSet
                ' startRow 0 with maxRows -1 selects the unpaged query with no TOP clause and lets
                ' the load loop run until the reader is exhausted.
                LoadChildCancellationreason(0, -1)
                ' Loaded rows are marked Unchanged, so a later Update sees only the caller's own
                ' edits.
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
        End If
        Return (0)
    End Function

    '----------------------------------------------------------------------
    ' Fill by Key: CancellationReasonGUID
    '----------------------------------------------------------------------
    Public Overloads Overridable Function FillByCancellationReasonGUID(ByVal dataSet As CancellationReasonDataSet, ByVal cancellationReasonGUID As System.Guid) As Boolean Implements ICancellationReasonDataAdapter.FillByCancellationReasonGUID
        ' Unlike Fill, InitializeMembers runs before the Try, so a failure while building the
        ' store does not reach Cleanup.
        Me.InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            CancellationReasonSet = dataSet
            ' A detached row is created only to carry the key. ScanByCancellationReasonGUID reads
            ' its parameter from this row, and the load loop then adds this same row to the table
            ' if a match is found.
            rowCancellationReason = CancellationReasonSet.CancellationReason.NewCancellationReasonRow
            rowCancellationReason.CancellationReasonGUID = cancellationReasonGUID
            ' maxRows -1 uses the unpaged keyed query. Because the key is the primary key, at most
            ' one row is expected.
            LoadByCancellationReasonGUID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        ' RcdFound125 is a field, so it still holds the result of the load after Cleanup has
        ' disposed the store.
        If RcdFound125 = 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    '----------------------------------------------------------------------
    ' Fill
    ' Populate the dataset based on buffer structure 
    '----------------------------------------------------------------------
    Public Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, ICancellationReasonDataAdapter.Fill
        If dataSet Is Nothing Then
            Throw New ArgumentNullException("dataSet")
        End If
        ' TryCast gives Nothing instead of throwing for an untyped set, which selects the merge
        ' path below.
        CancellationReasonSet = TryCast(dataSet, CancellationReasonDataSet)
        If Not CancellationReasonSet Is Nothing Then
            ' A typed set is filled directly through the parameterless typed overload, including
            ' its fillDataParameters check.
            Return Fill(CancellationReasonSet)
        Else
            ' An untyped or differently typed set is filled indirectly. A new typed set is loaded
            ' and then merged in, so the caller's set gains the CancellationReason table and rows
            ' through DataSet.Merge.
            CancellationReasonSet = New CancellationReasonDataSet()
            Fill(CancellationReasonSet)
            dataSet.Merge(CancellationReasonSet)
            Return (0)
        End If
    End Function
    '----------------------------------------------------------------------
    ' FillPage
    ' Populate the dataset based on buffer structure
    '----------------------------------------------------------------------
    Public Overloads Overridable Function FillPage(ByVal dataSet As CancellationReasonDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements ICancellationReasonDataAdapter.FillPage
        ' Same flow as the full Fill, but with the caller's window. For example, startRow 20 and
        ' maxRows 10 produce the ROW_NUMBER query for rows 21 to 30, while startRow 0 and maxRows
        ' 10 produce SELECT TOP 10.
        Me.InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            CancellationReasonSet = dataSet
            LoadChildCancellationreason(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return (0)
    End Function
    ''' <summary>
    ''' Opens and disposes its own DataStore, so the count is taken in a separate operation from any
    ''' fill.
    ''' </summary>
    Public Overridable Overloads Function GetRecordCount() As Integer Implements ICancellationReasonDataAdapter.GetRecordCount
        Dim internalRecordCount As Integer
        Try
            Me.InitializeMembers()
            ' InitializeMembers is inside the Try, so Cleanup runs even if building the store
            ' fails.
            internalRecordCount = Me.GetInternalRecordCount()
        Finally
            Cleanup()
        End Try
        Return internalRecordCount
    End Function
    Private Function GetInternalRecordCount() As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        ' COUNT(*) over the whole table with NOLOCK, so rows from uncommitted transactions may be
        ' counted.
        cmCancellationReasonSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [CancellationReason] WITH (NOLOCK) " + "", False)
        CancellationReasonSelect1 = cmCancellationReasonSelect1.FetchData
        ' COUNT(*) normally returns a number. A DBNull result is still mapped to 0 rather than
        ' passed to GetInt32.
        If CancellationReasonSelect1.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = CancellationReasonSelect1.GetInt32(0)
        End If
        ' The reader is closed before returning so the connection is free before Cleanup disposes
        ' the store.
        CancellationReasonSelect1.Close()

        Return (recordCount)
    End Function


    '----------------------------------------------------------------------
    ' GetFillParameters
    ' Returns an array of IDataParameters with the parameters used when Fill called with no CancellationReasonDataSet 
    ' are populated.
    '----------------------------------------------------------------------
	Public Overridable Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        ' Created once per adapter and returned as the same array each time. A Value set on it by
        ' a caller changes what the parameterless typed Fill loads.
        If Me.fillDataParameters Is Nothing Then
            ' Uses the SqlClient factory so the parameter matches the provider the DataStore is
            ' built with.
            Dim factory As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
            ' Setup the select parameters
            Dim parameter As DbParameter = factory.CreateParameter()
            parameter.ParameterName = "CancellationReasonGUID"
            parameter.DbType = DbType.Guid
            Me.fillDataParameters = New DbParameter() {parameter}
        End If
        Return Me.fillDataParameters
    End Function

    '----------------------------------------------------------------------
    ' Update
    ' Update the database using the dataset.
    '----------------------------------------------------------------------
	Public Overridable Overloads Function Update(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Update, ICancellationReasonDataAdapter.Update
        ' Runs before the type check, so even the failure branch below has a store to dispose.
        Me.InitializeMembers()
        CancellationReasonSet = TryCast(dataSet, CancellationReasonDataSet)
        ' The connection is obtained outside the Try, so a failure here leaves the store
        ' undisposed and skips the rollback.
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        If Not CancellationReasonSet Is Nothing Then
            Try
                ' One transaction covers all rows. A failure on any row rolls back every earlier
                ' insert, update and delete in this call.
                connDefault.BeginTransaction()
                ' The loop variable is the rowCancellationReason field itself, so every private
                ' helper called below works on the current row without being passed it.
                For Each rowCancellationReason In CancellationReasonSet.CancellationReason
                    ' Only rows that IsRowChanged accepts are written. The row state then picks
                    ' the statement: Added goes to insert, Deleted (through _Gxremove) goes to
                    ' delete, and anything else goes to update.
                    If IsRowChanged(rowCancellationReason) Then
                        ' Must run before the dispatch. It sets Gx_mode, the original text used by
                        ' the concurrency check, and _Gxremove, and it swaps a deleted row for a
                        ' clone.
                        ReadRowCancellationreason()
                        If rowCancellationReason.RowState = DataRowState.Added Then
                            InsertCancellationreason()
                        Else
                            If _Gxremove Then
                                Me.Delete()
                            Else
                                UpdateCancellationreason()
                            End If
                        End If
                    End If
                Next
                ' AcceptChanges runs only after a successful commit. A rolled-back call leaves the
                ' row states unchanged, so the same set can be submitted again.
                connDefault.Commit()
                dataSet.AcceptChanges()
            Catch ex As Exception
                ' Rollback happens before Cleanup in the Finally, so the transaction is undone
                ' while the store is still alive.
                connDefault.Rollback()
                Throw ex
            Finally
                Me.Cleanup()
            End Try
        Else
            Me.Cleanup()
            ' A set that is not a CancellationReasonDataSet is rejected without opening a
            ' transaction.
            Throw New ArgumentException(resourceManager.GetString("nulldset"))
        End If
        Return (0)
    End Function


#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Each scanned row goes into the table through the typed Add method.
    ''' </summary>
    Private Sub LoadRowCancellationreason()
        Me.AddRowCancellationreason()

    End Sub

    Private Sub ReadRowCancellationreason()
        ' The mode set here is reported to the Updating event and tells the concurrency check to
        ' skip inserts.
        Gx_mode = Deklarit.Utils.Mode.FromRowState(rowCancellationReason.RowState)
        If rowCancellationReason.RowState <> DataRowState.Added Then
            ' Rows that are not Added use the Original version. This value is what the database
            ' must still hold for the concurrency check to pass, and it also avoids reading the
            ' current version of a Deleted row, which ADO.NET does not allow.
            Me.m__CancellationReasonOriginal = rowCancellationReason("CancellationReason", DataRowVersion.Original)
        Else
            ' Added rows have no Original version, so the current value is used. The insert path
            ' does not compare it anyway.
            Me.m__CancellationReasonOriginal = rowCancellationReason("CancellationReason")
        End If

        ' We track if the row is marked for deletion in the dataset
        Me._Gxremove = (rowCancellationReason.RowState = DataRowState.Deleted)
        ' NOTE: We need to work with a clone of the row because our queries can cause more calls to RowChanged/RowChanging
        ' for the row to be updated. At the end, the row is removed from the dataset but we need to retain a reference
        ' to dispose this clone right before exiting the method.
        ' To perform SQL operations, We must first delete the row (which means marking the row as unchanged) and then
        ' delete it from the dataset (otherwise the programmer may not be able to re-update this row).
        If Me._Gxremove Then
            ' From here on, rowCancellationReason no longer refers to the row inside the caller's
            ' set for this iteration.
            Me.rowCancellationReason = DataSetUtil.CloneOriginalDataRow(rowCancellationReason)
        End If
    End Sub
    ' -------------------------------------------------------------------- 
    ' CancellationreasonExtendedChecks
    ' --------------------------------------------------------------------
    Private Sub CheckExtendedTableCancellationreason()
        ' Check required field: Cancellation Reason GUID 
        If System.Guid.Empty.Equals(rowCancellationReason.CancellationReasonGUID) Then
            ' Runs for insert and update only; Delete does not call it.
            Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Cancellation Reason GUID"))
        End If
    End Sub

    ' -------------------------------------------------------------------- 
    ' LoadByPrimaryKey
    ' --------------------------------------------------------------------
    Private Sub GetByPrimaryKey()

        ' Loads one row by the key held in rowCancellationReason into that same row, setting
        ' RcdFound125 to 1 on a hit and 0 on a miss.
        Dim CancellationReasonLoadCancellationreason As ReadWriteCommand
        Dim anotherCancellationReasonLoadCancellationreason As IDataReader
        CancellationReasonLoadCancellationreason = connDefault.GetCommand("SELECT [CancellationReasonGUID], [CancellationReason] FROM [CancellationReason] WITH (NOLOCK) " + "WHERE [CancellationReasonGUID] = @CancellationReasonGUID " + "", False)
        'Set parameter types for MSSQL
        If CancellationReasonLoadCancellationreason.IDbCommand.Parameters.Count = 0 Then
            ' The parameter is added only when the command has none, so a command that already
            ' carries its parameter is not given a second one.
            CancellationReasonLoadCancellationreason.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CancellationReasonGUID", DbType.Guid))
        End If
        ' The key is read from the current row, so callers must set rowCancellationReason before
        ' calling this.
        CancellationReasonLoadCancellationreason.SetParameterGuid(0, rowCancellationReason("CancellationReasonGUID"))

        anotherCancellationReasonLoadCancellationreason = CancellationReasonLoadCancellationreason.FetchData


        If CancellationReasonLoadCancellationreason.HasMoreRows Then
            RcdFound125 = 1
            rowCancellationReason("CancellationReasonGUID") = dsDefault.Db.GetGuidNE(anotherCancellationReasonLoadCancellationreason, 0)

            rowCancellationReason("CancellationReason") = dsDefault.Db.[GetString](anotherCancellationReasonLoadCancellationreason, 1)

            ' Gx_mode ends up unchanged: it is saved in sMode125, set to Select, and restored
            ' right away.
            sMode125 = Gx_mode
            Gx_mode = StatementType.Select
            Gx_mode = sMode125

        Else
            RcdFound125 = 0
        End If
        ' The reader is closed on both the hit and the miss path.
        anotherCancellationReasonLoadCancellationreason.Close()

    End Sub
    ' -------------------------------------------------------------------- 
    ' CheckOptimisticConcurrencyCancellationreason
    ' --------------------------------------------------------------------
    Private Sub CheckOptimisticConcurrencyCancellationreason()
        ' Inserts have no stored row to compare, so the check is skipped for them. It runs for
        ' updates and deletes.
        If Gx_mode <> StatementType.Insert Then
            Dim CancellationReasonCheckOptimisticConcurrencyCancellationreason As ReadWriteCommand
            Dim anotherCancellationReasonCheckOptimisticConcurrencyCancellationreason As IDataReader
            ' UPDLOCK takes an update lock on the row inside the Update transaction, so the row is
            ' held until commit or rollback.
            CancellationReasonCheckOptimisticConcurrencyCancellationreason = connDefault.GetCommand("SELECT [CancellationReasonGUID], [CancellationReason] FROM [CancellationReason] WITH (UPDLOCK) " + "WHERE [CancellationReasonGUID] = @CancellationReasonGUID " + "", False)

            'Set parameter types for MSSQL 
            If CancellationReasonCheckOptimisticConcurrencyCancellationreason.IDbCommand.Parameters.Count = 0 Then CancellationReasonCheckOptimisticConcurrencyCancellationreason.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CancellationReasonGUID", DbType.Guid))

            CancellationReasonCheckOptimisticConcurrencyCancellationreason.SetParameterGuid(0, rowCancellationReason("CancellationReasonGUID"))
            anotherCancellationReasonCheckOptimisticConcurrencyCancellationreason = CancellationReasonCheckOptimisticConcurrencyCancellationreason.FetchData

            ' A lock the command could not obtain is reported as
            ' CancellationReasonDataLockedException. The reader is closed first so the connection
            ' stays usable for the rollback.
            If CancellationReasonCheckOptimisticConcurrencyCancellationreason.Locked Then
                anotherCancellationReasonCheckOptimisticConcurrencyCancellationreason.Close()
                Throw New CancellationReasonDataLockedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("CancellationReason")))
            End If
            ' Only the text column is compared. For example, a row loaded as "Weather", changed
            ' elsewhere to "Illness" and edited locally to "Sick" reads back "Illness", which
            ' differs from the original "Weather", so a DataChanged exception is thrown. A row
            ' deleted elsewhere fails the same way through HasMoreRows.
            If (Not CancellationReasonCheckOptimisticConcurrencyCancellationreason.HasMoreRows) OrElse (Not StringUtil.ObjectStringEquals(Me.m__CancellationReasonOriginal, dsDefault.Db.[GetString](anotherCancellationReasonCheckOptimisticConcurrencyCancellationreason, 1)) ) Then
                anotherCancellationReasonCheckOptimisticConcurrencyCancellationreason.Close()
                Throw New CancellationReasonDataChangedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("CancellationReason")))
            End If
            anotherCancellationReasonCheckOptimisticConcurrencyCancellationreason.Close()
        End If
    End Sub

    ' -------------------------------------------------------------------- 
    ' InsertCancellationreason
    ' --------------------------------------------------------------------
    Private Sub InsertCancellationreason()
        Dim CancellationReasonInsertCancellationreason As ReadWriteCommand
        ' For inserts this call does nothing because Gx_mode is Insert. It is kept so all three
        ' write paths follow the same order.
        CheckOptimisticConcurrencyCancellationreason()
        CheckExtendedTableCancellationreason()
        ' Raises CancellationReasonUpdating before the statement runs, so a handler that throws
        ' stops this row and, through Update's Catch, rolls back the whole batch.
        Me.AfterConfirmCancellationreason()
        CancellationReasonInsertCancellationreason = connDefault.GetCommand("INSERT INTO [CancellationReason] " + "([CancellationReasonGUID], " + "[CancellationReason]) " + "VALUES (@CancellationReasonGUID, " + "@CancellationReason)", False)
        If CancellationReasonInsertCancellationreason.IDbCommand.Parameters.Count = 0 Then
            CancellationReasonInsertCancellationreason.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CancellationReasonGUID", DbType.Guid))
            ' Text is sent as a 50-character AnsiString, so the value is passed as non-Unicode
            ' text of that size.
            CancellationReasonInsertCancellationreason.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CancellationReason", DbType.AnsiString, 50))
        End If
        ' The mask lets a duplicate key be reported through the DupKey flag checked below, which
        ' becomes a CancellationReasonDuplicateKeyException.
        CancellationReasonInsertCancellationreason.ErrorMask = CancellationReasonInsertCancellationreason.ErrorMask Or ErrorMask.DupKey
        CancellationReasonInsertCancellationreason.SetParameterGuid(0, rowCancellationReason("CancellationReasonGUID"))
        ' Parameter indexes follow the order the parameters were added: 0 is the GUID and 1 is the
        ' text.
        CancellationReasonInsertCancellationreason.SetParameter(1, rowCancellationReason("CancellationReason"))
        CancellationReasonInsertCancellationreason.ExecuteStmt()
        If CancellationReasonInsertCancellationreason.DupKey Then Throw New CancellationReasonDuplicateKeyException(resourceManager.GetString("noupdate"))
        ' Call onCancellationReasonUpdated
        Me.OnCancellationReasonUpdated(New CancellationReasonEventArgs(rowCancellationReason, StatementType.Insert))
        Me.EndLevelCancellationreason()
    End Sub

    ' -------------------------------------------------------------------- 
    ' UpdateCancellationreason
    ' --------------------------------------------------------------------
    Private Sub UpdateCancellationreason()
        Dim CancellationReasonUpdateCancellationreason As ReadWriteCommand
        CheckOptimisticConcurrencyCancellationreason()
        CheckExtendedTableCancellationreason()
        Me.AfterConfirmCancellationreason()
        CancellationReasonUpdateCancellationreason = connDefault.GetCommand("UPDATE [CancellationReason] " + "SET [CancellationReason]=@CancellationReason " + " " + "WHERE [CancellationReasonGUID] = @CancellationReasonGUID", False)
        If CancellationReasonUpdateCancellationreason.IDbCommand.Parameters.Count = 0 Then
            ' Parameters are added text first and GUID second, matching the placeholder order in
            ' the UPDATE and the indexes used just below.
            CancellationReasonUpdateCancellationreason.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CancellationReason", DbType.AnsiString, 50))
            CancellationReasonUpdateCancellationreason.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CancellationReasonGUID", DbType.Guid))
        End If
        CancellationReasonUpdateCancellationreason.SetParameter(0, rowCancellationReason("CancellationReason"))
        CancellationReasonUpdateCancellationreason.SetParameterGuid(1, rowCancellationReason("CancellationReasonGUID"))
        ' There is no duplicate or row-count check. A row removed between the concurrency check
        ' and here is already excluded by the UPDLOCK taken in that check.
        CancellationReasonUpdateCancellationreason.ExecuteStmt()
        Me.OnCancellationReasonUpdated(New CancellationReasonEventArgs(rowCancellationReason, StatementType.Update))
        Me.EndLevelCancellationreason()
    End Sub

    ' -------------------------------------------------------------------- 
    ' DeleteCancellationreason
    ' --------------------------------------------------------------------
    Private Sub Delete()
        ' Set explicitly because the Updating and Updated events for this row must report Delete.
        Gx_mode = System.Data.StatementType.Delete
        Dim CancellationReasonDeleteCancellationreason As ReadWriteCommand
        CheckOptimisticConcurrencyCancellationreason()
        Me.AfterConfirmCancellationreason()
        CancellationReasonDeleteCancellationreason = connDefault.GetCommand("DELETE FROM [CancellationReason] " + " " + "WHERE [CancellationReasonGUID] = @CancellationReasonGUID", False)
        If CancellationReasonDeleteCancellationreason.IDbCommand.Parameters.Count = 0 Then
            CancellationReasonDeleteCancellationreason.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CancellationReasonGUID", DbType.Guid))
        End If
        ' The mask lets a foreign key conflict be reported through ForeignKeyError instead of
        ' failing the statement outright.
        CancellationReasonDeleteCancellationreason.ErrorMask = CancellationReasonDeleteCancellationreason.ErrorMask Or ErrorMask.ReservedFK
        CancellationReasonDeleteCancellationreason.SetParameterGuid(0, rowCancellationReason("CancellationReasonGUID"))
        CancellationReasonDeleteCancellationreason.ExecuteStmt()
        ' On a foreign key error, the Appointments table is checked for a referencing row so the
        ' failure can be reported as AppointmentsInvalidDeleteException.
        If CancellationReasonDeleteCancellationreason.ForeignKeyError Then CheckDeleteErrorsCancellationreason()
        ' Call onCancellationReasonUpdated

        Me.OnCancellationReasonUpdated(New CancellationReasonEventArgs(rowCancellationReason, StatementType.Delete))

        ' Acts on the clone made in ReadRowCancellationreason, not on the row in the caller's set.
        rowCancellationReason.Delete()
        ' Gx_mode is saved and forced to Delete around EndLevelCancellationreason, then restored.
        sMode125 = Gx_mode
        Gx_mode = StatementType.Delete
        Me.EndLevelCancellationreason()
        Gx_mode = sMode125

    End Sub
    ' -------------------------------------------------------------------- 
    ' CheckDeleteErrorsCancellationreason
    ' --------------------------------------------------------------------
    Private Sub CheckDeleteErrorsCancellationreason()
        Dim CancellationReasonCheckDeleteErrorsCancellationreason As ReadWriteCommand
        Dim anotherCancellationReasonCheckDeleteErrorsCancellationreason As IDataReader
        ' Only existence matters, so TOP 1 stops at the first Appointments row that still points
        ' at this reason.
        CancellationReasonCheckDeleteErrorsCancellationreason = connDefault.GetCommand("SELECT TOP 1 [AppointmentGUID] FROM [Appointments] WITH (NOLOCK) " + "WHERE [CancellationReasonGUID] = @CancellationReasonGUID " + "", False)
        'Set parameter types for MSSQL
        If CancellationReasonCheckDeleteErrorsCancellationreason.IDbCommand.Parameters.Count = 0 Then
            CancellationReasonCheckDeleteErrorsCancellationreason.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CancellationReasonGUID", DbType.Guid))
        End If

        CancellationReasonCheckDeleteErrorsCancellationreason.SetParameterGuid(0, rowCancellationReason("CancellationReasonGUID"))
        anotherCancellationReasonCheckDeleteErrorsCancellationreason = CancellationReasonCheckDeleteErrorsCancellationreason.FetchData

        If CancellationReasonCheckDeleteErrorsCancellationreason.HasMoreRows Then
            anotherCancellationReasonCheckDeleteErrorsCancellationreason.Close()
            ' Thrown with the reader closed first. Update's Catch then rolls back the transaction.
            Throw New AppointmentsInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Appointments"))
        End If
        anotherCancellationReasonCheckDeleteErrorsCancellationreason.Close()

    End Sub
    ' -------------------------------------------------------------------- 
    ' EndLevelCancellationreason
    ' --------------------------------------------------------------------
    Private Sub EndLevelCancellationreason()
        ' Clears the modified flag at the end of each insert, update or delete.
        IsModified = 0

    End Sub
    Private Sub ScanByCancellationReasonGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        ' Uses the same TM1 alias as the shared column list. The key value is bound from
        ' rowCancellationReason below.
        m_WhereString = " WHERE TM1.[CancellationReasonGUID] = @CancellationReasonGUID"

        ' maxRows below zero means no limit. Zero or more chooses between TOP for the first page
        ' and a ROW_NUMBER window for later pages.
        If maxRows >= 0 Then
            If startRow = 0 Then
                Me.scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString125 + "  FROM [CancellationReason] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[CancellationReasonGUID]"
            Else
                ' ROW_NUMBER counts from 1, so startRow is shifted by one. For example, startRow 5
                ' and maxRows 5 give BETWEEN 6 AND 10.
                Me.scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString125 + ", ROW_NUMBER() OVER " + " ( " + " ORDER BY TM1.[CancellationReasonGUID] ) AS DK_PAGENUM  " + " FROM [CancellationReason] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()

            End If
        Else
            Me.scmdbuf = "SELECT " + m_SelectString125 + " FROM [CancellationReason] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[CancellationReasonGUID] "
        End If
        ' The command and reader go into shared fields because ScanNextCancellationreason,
        ' ScanLoadCancellationreason and ScanEndCancellationreason use them later.
        cmCancellationReasonSelect4 = connDefault.GetCommand(scmdbuf, False)
        If cmCancellationReasonSelect4.IDbCommand.Parameters.Count = 0 Then
            cmCancellationReasonSelect4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CancellationReasonGUID", DbType.Guid))
        End If
        cmCancellationReasonSelect4.SetParameterGuid(0, rowCancellationReason("CancellationReasonGUID"))
        CancellationReasonSelect4 = cmCancellationReasonSelect4.FetchData()
        ' Reset before the first ScanLoadCancellationreason, which sets it to 1 only when the
        ' reader has a record.
        Me.RcdFound125 = 0
        ScanLoadCancellationreason()
        ' LoadDataCancellationreason also closes the reader through ScanEndCancellationreason, so
        ' every scan opened here is closed on the normal path.
        LoadDataCancellationreason(maxRows)
    End Sub

    ''' <summary>
    ''' Same structure as ScanByCancellationReasonGUID but with an empty WHERE clause, so no
    ''' parameter is bound.
    ''' </summary>
    Private Sub ScanStartCancellationreason(ByVal startRow As Integer, ByVal maxRows As Integer)

        m_WhereString = ""
        If maxRows >= 0 Then
            If startRow = 0 Then
                ' With maxRows 0 and startRow 0 this becomes SELECT TOP 0, which returns no rows.
                Me.scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString125 + "  FROM [CancellationReason] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[CancellationReasonGUID]"
            Else
                Me.scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString125 + ", ROW_NUMBER() OVER " + " ( " + " ORDER BY TM1.[CancellationReasonGUID] ) AS DK_PAGENUM  " + " FROM [CancellationReason] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()

            End If
        Else
            Me.scmdbuf = "SELECT " + m_SelectString125 + " FROM [CancellationReason] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[CancellationReasonGUID] "
        End If
        cmCancellationReasonSelect4 = connDefault.GetCommand(scmdbuf, False)
        CancellationReasonSelect4 = cmCancellationReasonSelect4.FetchData()
        Me.RcdFound125 = 0
        ScanLoadCancellationreason()
        LoadDataCancellationreason(maxRows)
    End Sub
    Private Sub ScanNextCancellationreason()
        ' The Read result is stored in HasMoreRows so that ScanLoadCancellationreason, which only
        ' checks that flag, sees whether the reader moved to a record.
        cmCancellationReasonSelect4.HasMoreRows = CancellationReasonSelect4.Read()
        Me.RcdFound125 = 0
        ScanLoadCancellationreason()
    End Sub
    ''' <summary>
    ''' Copies the reader's current record into the pending row and sets RcdFound125 to 1. When the
    ''' reader is past its end, the row is left as is and RcdFound125 keeps the 0 set by the caller.
    ''' </summary>
    Private Sub ScanLoadCancellationreason()
        ' Mode is set to Select for rows being loaded.
        Gx_mode = StatementType.Select
        If cmCancellationReasonSelect4.HasMoreRows Then
            Me.RcdFound125 = 1
            rowCancellationReason("CancellationReasonGUID") = dsDefault.Db.GetGuidNE(CancellationReasonSelect4, 0)

            rowCancellationReason("CancellationReason") = dsDefault.Db.[GetString](CancellationReasonSelect4, 1)

        End If

    End Sub

    ''' <summary>
    ''' Closes the scan reader. It is reached only through LoadDataCancellationreason, so the reader
    ''' stays open if the load throws before then.
    ''' </summary>
    Private Sub ScanEndCancellationreason()
        CancellationReasonSelect4.Close()
    End Sub
    ' -------------------------------------------------------------------- 
    ' AfterConfirmCancellationreason
    ' --------------------------------------------------------------------
    Private Sub AfterConfirmCancellationreason()
        ' Passes the current Gx_mode, so handlers can tell Insert, Update and Delete apart.
        Me.OnCancellationReasonUpdating(New CancellationReasonEventArgs(rowCancellationReason, Gx_mode))

    End Sub

    ' -------------------------------------------------------------------- 
    ' Adds a new CancellationReasonDataRow to the CancellationReasonDataSet
    ' --------------------------------------------------------------------
    Private Sub CreateNewRowCancellationreason()
        ' Creates a detached row. It joins the table only when LoadRowCancellationreason adds it.
        rowCancellationReason = CancellationReasonSet.CancellationReason.NewCancellationReasonRow
    End Sub

    Private Sub LoadChildCancellationreason(ByVal startRow As Integer, ByVal maxRows As Integer)
        CreateNewRowCancellationreason()
        ' EnforceConstraints is saved and restored around the load, and BeginLoadData and
        ' EndLoadData suspend notifications, index upkeep and constraints while the rows are
        ' added.
        Dim constraintsEnabled As Boolean = CancellationReasonSet.EnforceConstraints
        CancellationReasonSet.CancellationReason.BeginLoadData()
        ScanStartCancellationreason(startRow, maxRows)
        CancellationReasonSet.CancellationReason.EndLoadData()
        CancellationReasonSet.EnforceConstraints = constraintsEnabled
    End Sub
    ''' <summary>
    ''' Adds pending rows to the table while the reader has records and fewer than maxRows have been
    ''' added. With maxRows -1 the count never equals it, so the loop runs until the reader is
    ''' exhausted. Each pass adds the filled row, creates a fresh one and advances the reader.
    ''' </summary>
    Private Sub LoadDataCancellationreason(ByVal maxRows As Integer)
        Dim rowCount As Integer = 0
        If Me.RcdFound125 <> 0 Then
            ' Reloads the record that the Scan method already copied, writing the same values into
            ' the same pending row.
            ScanLoadCancellationreason()
            Do While Me.RcdFound125 <> 0 AndAlso rowCount <> maxRows
                rowCount = rowCount + 1
                LoadRowCancellationreason()
                CreateNewRowCancellationreason()
                ScanNextCancellationreason()
            Loop
        End If
        ' The loop leaves RcdFound125 at 0 after its last read, so it is set back to 1 when any
        ' row was loaded. The keyed Fill reports success from this value.
        If rowCount > 0 Then Me.RcdFound125 = 1
        ScanEndCancellationreason()
        If CancellationReasonSet.CancellationReason.Count > 0 Then
            ' Points the shared row at the last added row instead of the leftover detached one.
            rowCancellationReason = CancellationReasonSet.CancellationReason(CancellationReasonSet.CancellationReason.Count - 1)
        End If
    End Sub

    ''' <summary>
    ''' Keyed counterpart of LoadChildCancellationreason. It does not create a pending row because
    ''' FillByCancellationReasonGUID has already made one that holds the key.
    ''' </summary>
    Private Sub LoadByCancellationReasonGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim constraintsEnabled As Boolean = CancellationReasonSet.EnforceConstraints
        CancellationReasonSet.CancellationReason.BeginLoadData()
        ScanByCancellationReasonGUID(startRow, maxRows)
        CancellationReasonSet.CancellationReason.EndLoadData()
        CancellationReasonSet.EnforceConstraints = constraintsEnabled
        If CancellationReasonSet.CancellationReason.Count > 0 Then
            rowCancellationReason = CancellationReasonSet.CancellationReason(CancellationReasonSet.CancellationReason.Count - 1)
        End If
    End Sub

    Private Sub AddRowCancellationreason()
        ' Adding the row attaches it to the caller's set. Rows loaded this way are marked
        ' Unchanged later by the caller's AcceptChanges.
        CancellationReasonSet.CancellationReason.AddCancellationReasonRow(rowCancellationReason)
    End Sub

#End Region

#Region " Public Events "

	''' <summary>
	''' Raised after each insert, update or delete statement has run, while the transaction is still
	''' open.
	''' </summary>
	Public Event CancellationReasonUpdated As CancellationReasonUpdateEventHandler

	'----------------------------------------------------------------------
    ' OnCancellationReasonUpdated
    ' raises the OnUpdated event
    '----------------------------------------------------------------------
	Private Sub OnCancellationReasonUpdated(ByVal e As CancellationReasonEventArgs)
        ' Returns early when no handler is attached.
        If CancellationReasonUpdatedEvent Is Nothing Then
            Return
        End If
        RaiseEvent CancellationReasonUpdated(Me, e)
    End Sub

    ''' <summary>
    ''' Raised before each write statement, after the concurrency and required-field checks.
    ''' </summary>
    Public Event CancellationReasonUpdating As CancellationReasonUpdateEventHandler

    '----------------------------------------------------------------------
    ' OnCancellationReasonUpdating
    ' raises the OnUpdating event
    '----------------------------------------------------------------------
    Private Sub OnCancellationReasonUpdating(ByVal e As CancellationReasonEventArgs)
        If CancellationReasonUpdatingEvent Is Nothing Then
            Return
        End If
        RaiseEvent CancellationReasonUpdating(Me, e)
    End Sub

    '----------------------------------------------------------------------
    ' EventArgs to pass to the CancellationReason Update Events
    '----------------------------------------------------------------------
    Public Class CancellationReasonEventArgs
        Inherits System.EventArgs

        ''' <summary>
        ''' The row is passed by reference. For deletes it is the clone, not the row in the caller's
        ''' set.
        ''' </summary>
        Public Sub New(ByVal row As CancellationReasonDataSet.CancellationReasonRow, ByVal statementType As System.Data.StatementType)
            MyBase.New()
            Me.m_dataRow = row
            Me.m_statementType = statementType
        End Sub

        ''' <summary>
        ''' Insert, Update or Delete, taken from the statement that raised the event.
        ''' </summary>
        Public ReadOnly Property StatementType() As System.Data.StatementType
            Get
                Return (Me.m_statementType)
            End Get
        End Property

        ' Summary: Gets/sets the data row object.
        Public Property Row() As CancellationReasonDataSet.CancellationReasonRow
            Get
                Return (Me.m_dataRow)
            End Get
            Set(ByVal Value As CancellationReasonDataSet.CancellationReasonRow)
                Me.m_dataRow = Value
            End Set
        End Property

        ' Declare the variables used in the class
        Private m_statementType As System.Data.StatementType
        ''' <summary>
        ''' Settable through Row, so a handler can replace the row the args refer to.
        ''' </summary>
        Private m_dataRow As CancellationReasonDataSet.CancellationReasonRow
    End Class

    ''' <summary>
    ''' Signature used by both the Updating and Updated events.
    ''' </summary>
    Public Delegate Sub CancellationReasonUpdateEventHandler(ByVal sender As System.Object, ByVal e As CancellationReasonDataAdapter.CancellationReasonEventArgs)
#End Region
    ''' <summary>
    ''' Replaced in every InitializeMembers call and disposed in Cleanup, so it lasts for a single
    ''' public operation.
    ''' </summary>
    Private dsDefault As Deklarit.Data.DataStore
    ''' <summary>
    ''' Set in Initialize from the shared Deklarit instance. Messages such as inex, lock, waschg,
    ''' noupdate, del and nulldset are read from it.
    ''' </summary>
    Dim resourceManager As System.Resources.ResourceManager
    ''' <summary>
    ''' Loaded from the Tables resources of this assembly and used for the table's display name in
    ''' exception messages.
    ''' </summary>
    Private resourceManagerTables As System.Resources.ResourceManager

#Region " Exceptions "

    ''' <summary>
    ''' Thrown by the key-based Fill when no row matches.
    ''' </summary>
    <Serializable()> Public Class CancellationReasonNotFoundException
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
        ''' The serialization constructor lets the exception be rebuilt after crossing a
        ''' serialization boundary, as the Serializable attribute expects.
        ''' </summary>
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
        End Sub

    End Class

    ' The exception that is thrown if the row is locked for update on the database'
    <Serializable()> Public Class CancellationReasonDataLockedException
        Inherits Deklarit.DataLockedException

        ''' <summary>
        ''' Thrown by the concurrency check when the row cannot be locked for update.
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

        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
        End Sub

    End Class

    ' The exception that is thrown if the row content bas changed on the database
    <Serializable()> Public Class CancellationReasonDataChangedException
        Inherits Deklarit.DataChangedException

        ''' <summary>
        ''' Thrown when the stored text no longer matches the original value, or when the row is
        ''' gone.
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

        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
        End Sub

    End Class

    ' The exception that is thrown if a duplicate key is attemped
    <Serializable()> Public Class CancellationReasonDuplicateKeyException
        Inherits Deklarit.DuplicateKeyException

        ''' <summary>
        ''' Thrown when an insert reports a duplicate key.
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

        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
        End Sub

    End Class
    ' The exception that is thrown if the row failed integrity check
    <Serializable()> Public Class AppointmentsInvalidDeleteException
        Inherits Deklarit.InvalidDeleteException

        ''' <summary>
        ''' Thrown when a delete fails because an Appointments row still references the cancellation
        ''' reason.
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

        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
        End Sub

    End Class
#End Region


#Region "Internal Statements"

    ''' <summary>
    ''' Disposes only the DataStore. The command and reader fields keep their last references until
    ''' the next call replaces them.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' Initialize variables
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Initialize()
        ' Resource managers are rebuilt on every operation together with the rest of the per-call
        ' state.
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())

        ' Resets the scan and write state so nothing from a previous call leaks into this one.
        RcdFound125 = 0
        scmdbuf = ""
        recordCount = 0
        _Gxremove = False
        ' A new object is used as a neutral value until ReadRowCancellationreason stores the row's
        ' original text.
        Me.m__CancellationReasonOriginal = New Object
        IsModified = 0
        m_WhereString = ""
        If (Me.Transaction Is Nothing) Then
            ' Picks up a transaction that other code has stored in this thread's named data slot,
            ' so this adapter can join it. A transaction set explicitly through Transaction takes
            ' precedence.
            Me.Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If

    End Sub


    ' Declare the following variables for internal use only
    Private RcdFound125 As Short
    ''' <summary>
    ''' Cleared by EndLevelCancellationreason after each write and reset in Initialize.
    ''' </summary>
    Private IsModified As Short
    ''' <summary>
    ''' Written by GetInternalRecordCount and returned by it.
    ''' </summary>
    Private recordCount As Integer
    ''' <summary>
    ''' SQL text built by the Scan methods and passed to GetCommand.
    ''' </summary>
    Private scmdbuf As String
    ''' <summary>
    ''' WHERE clause used by the Scan methods. It is empty for full-table loads.
    ''' </summary>
    Private m_WhereString As String
    ''' <summary>
    ''' True when the row being written was Deleted in the dataset. Update uses it to choose Delete
    ''' over an update.
    ''' </summary>
    Private _Gxremove As Boolean

    ''' <summary>
    ''' Connection taken from dsDefault at the start of each operation. It is shared by every helper
    ''' so all statements in one Update run in the same transaction.
    ''' </summary>
    Dim connDefault As Deklarit.Data.ReadWriteConnection


    ''' <summary>
    ''' Command and reader used only by GetInternalRecordCount.
    ''' </summary>
    Dim cmCancellationReasonSelect1 As ReadWriteCommand
    Dim CancellationReasonSelect1 As IDataReader
    ''' <summary>
    ''' Command and reader shared by the Scan methods, ScanNextCancellationreason,
    ''' ScanLoadCancellationreason and ScanEndCancellationreason during one load.
    ''' </summary>
    Dim cmCancellationReasonSelect4 As ReadWriteCommand
    Dim CancellationReasonSelect4 As IDataReader

    ' Declare the member variable to hold the mode of the Level.
    Dim Gx_mode As System.Data.StatementType
    ''' <summary>
    ''' Holds Gx_mode while it is temporarily replaced.
    ''' </summary>
    Dim sMode125 As System.Data.StatementType

    ''' <summary>
    ''' Original text of the row being written, compared by
    ''' CheckOptimisticConcurrencyCancellationreason with the value stored in the database.
    ''' </summary>
    Private m__CancellationReasonOriginal As Object

#End Region

End Class
End Namespace
