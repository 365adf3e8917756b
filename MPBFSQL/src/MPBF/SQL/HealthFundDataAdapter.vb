' Loads rows of the [HealthFund] SQL Server table into a typed HealthFundDataSet and writes added,
' changed and deleted rows back, raising events around each write. Each public operation that
' touches the database calls InitializeMembers to build a fresh DataStore and reset per-call
' state, takes a connection bound to the current transaction, and ends with Cleanup to dispose the
' store. Reads share one scan pipeline: a Scan method builds the SELECT, ScanLoadHealthfund copies
' the reader's current row into the shared rowHealthFund, and LoadDataHealthfund appends rows
' until the reader ends or the page limit is reached. Writes run inside one connection transaction
' and check a row lock and the original HealthFund value before each update or delete.
#If Not PocketPC Then
Imports System
Imports System.Data
Imports System.Data.Common
Imports Microsoft.VisualBasic
Imports Deklarit
Imports Deklarit.Data
Imports System.Text
Imports System.Threading
#End If
Imports System.Runtime.Serialization
#If PocketPC Then
Imports System.Resources
Imports System.Reflection
Imports Deklarit.Data.DataAdapter
#End If
Namespace MPBF.SQL
    ''' <summary>
    ''' The fields below are per-call working state (current row, reader, connection, mode), so
    ''' overlapping calls on one instance would overwrite each other's values.
    ''' </summary>
    Public Class HealthFundDataAdapter
#If Not PocketPC Then
        Implements IDataAdapter
        Implements IHealthFundDataAdapter
#End If

#Region "member variables"
        ''' <summary>
        ''' The typed set the current operation reads into or writes from; Fill, FillPage and Update
        ''' replace it with the caller's set.
        ''' </summary>
        Private HealthFundSet As HealthFundDataSet

        ''' <summary>
        ''' Transaction the connection is obtained for; when it is still Nothing, Initialize fills
        ''' it from the thread's named data slot.
        ''' </summary>
        Private daCurrentTransaction As IDbTransaction
        ''' <summary>
        ''' The row currently being scanned or written: scans fill it from the reader before it is
        ''' added to the table, and Update points it at each changed row in turn.
        ''' </summary>
        Private rowHealthFund As HealthFundDataSet.HealthFundRow
        ''' <summary>
        ''' Created lazily by GetFillParameters and read by Fill(HealthFundDataSet).
        ''' </summary>
        Dim fillDataParameters() As DbParameter
        ''' <summary>
        ''' Column list shared by every scan query, so ScanLoadHealthfund can read ordinal 0 as the
        ''' GUID and ordinal 1 as the name.
        ''' </summary>
        Dim m_SelectString118 As String = "TM1.[HealthFundGUID], TM1.[HealthFund]"
        Public Event HealthFundUpdated As HealthFundUpdateEventHandler
        Public Event HealthFundUpdating As HealthFundUpdateEventHandler
        ''' <summary>
        ''' 1 while the scan reader is positioned on a row and 0 otherwise; FillByHealthFundGUID
        ''' reports success from it.
        ''' </summary>
        Dim RcdFound118 As Int16
        Dim IsModified As Int16
        Dim recordCount As Int32
        Dim scmdbuf As String
        Dim m_WhereString As String
        ''' <summary>
        ''' True when the row being written is deleted; Update routes such rows to Delete.
        ''' </summary>
        Dim _Gxremove As Boolean
        ''' <summary>
        ''' Rebuilt by InitializeMembers on each public database call and disposed by Cleanup at the
        ''' end of that call.
        ''' </summary>
        Dim dsDefault As DataStore
        Dim resourceManager As System.Resources.ResourceManager
        Dim resourceManagerTables As System.Resources.ResourceManager
        Dim connDefault As ReadWriteConnection
        Dim cmHealthFundSelect1 As ReadWriteCommand
        Dim HealthFundSelect1 As IDataReader
        ''' <summary>
        ''' The scan command and its reader are fields because ScanStartHealthfund or
        ''' ScanByHealthFundGUID opens them, ScanNextHealthfund advances them and ScanEndHealthfund
        ''' closes them, each in a separate method.
        ''' </summary>
        Dim cmHealthFundSelect4 As ReadWriteCommand
        Dim HealthFundSelect4 As IDataReader
        ''' <summary>
        ''' Statement kind for the current row, passed to the HealthFundUpdating event and read by
        ''' CheckOptimisticConcurrencyHealthfund; sMode118 holds a saved copy while it is
        ''' temporarily overwritten.
        ''' </summary>
        Dim Gx_mode As System.Data.StatementType
        Dim sMode118 As System.Data.StatementType
        ''' <summary>
        ''' HealthFund value the row had when it was loaded, compared with the locked database value
        ''' to detect a concurrent change.
        ''' </summary>
        Dim m__HealthFundOriginal As Object
#End Region

#Region "HealthFundDataAdapter"
        ''' <summary>
        ''' Gives each call a new empty HealthFundSet, resets the counters and builds a fresh
        ''' SqlClient DataStore from the configured connection string; callers that pass a data set
        ''' then replace HealthFundSet with it.
        ''' </summary>
        Private Sub InitializeMembers()
            HealthFundSet = New HealthFundDataSet()
            Initialize()

            dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        End Sub 'InitializeMembers

        Public Property Transaction() As IDbTransaction
            Get
                Return daCurrentTransaction
            End Get
            Set(ByVal Value As IDbTransaction)
                daCurrentTransaction = Value
            End Set
        End Property

        ''' <summary>
        ''' Fixed at Passthrough; the setter discards its value, and the MissingSchemaAction setter
        ''' below does the same.
        ''' </summary>
        Public Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
            Get
                Return MissingMappingAction.Passthrough
            End Get
            Set(ByVal Value As MissingMappingAction)
            End Set
        End Property

        Public Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
            Get
                Return MissingSchemaAction.Ignore
            End Get
            Set(ByVal Value As MissingSchemaAction)
            End Set
        End Property

        ''' <summary>
        ''' Returns a new, empty mapping collection on each read, so mappings added through it are
        ''' not kept.
        ''' </summary>
        Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
            Get
                Dim dtm As New DataTableMappingCollection
                TableMappings = dtm
            End Get
        End Property

        ''' <summary>
        ''' Adds no schema: it returns the data set's existing tables copied into an array, whatever
        ''' schemaType is.
        ''' </summary>
        Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
            Dim dta As DataTable() = Nothing
            ReDim dta(dataSet.Tables.Count - 1)
            dataSet.Tables.CopyTo(dta, 0)
            FillSchema = dta
        End Function

        ''' <summary>
        ''' Takes the key from the record's HealthFundGUID column and delegates to the GUID
        ''' overload, so it throws HealthFundNotFoundException when no row matches.
        ''' </summary>
        Public Overridable Overloads Function Fill(ByVal dataSet As HealthFundDataSet, ByVal dataRecord As IDataRecord) As Integer

            Return Me.Fill(dataSet, CType(dataRecord("HealthFundGUID"), System.Guid))
        End Function

        ''' <summary>
        ''' Same as the IDataRecord overload, with the key read from a DataRow column.
        ''' </summary>
        Public Overridable Overloads Function Fill(ByVal dataSet As HealthFundDataSet, ByVal dataRecord As DataRow) As Integer
            Return Me.Fill(dataSet, CType(dataRecord("HealthFundGUID"), System.Guid))
        End Function

        ''' <summary>
        ''' Strict single-row fill that turns a False from FillByHealthFundGUID into
        ''' HealthFundNotFoundException; on success it returns 0, not a row count.
        ''' </summary>
        Public Overridable Overloads Function Fill(ByVal dataSet As HealthFundDataSet, ByVal healthFundGUID As System.Guid) As Integer Implements IHealthFundDataAdapter.Fill
            If (Me.FillByHealthFundGUID(dataSet, healthFundGUID) = False) Then
                Throw New HealthFundNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Health Fund")))
            End If

            Return 0
        End Function

        ''' <summary>
        ''' Loads one row when GetFillParameters has been called and its parameter given a value;
        ''' otherwise it loads every row of the table.
        ''' </summary>
        Public Overridable Overloads Function Fill(ByVal dataSet As HealthFundDataSet) As Integer Implements IHealthFundDataAdapter.Fill
            If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
                ' The parameter Value is converted through ToString back to a Guid, so it may hold
                ' a Guid or its string form; a missing row throws from the GUID overload.
                Fill(dataSet, CType(New Guid(fillDataParameters(0).Value.ToString), System.Guid))
            Else
                Try
                    InitializeMembers()
                    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                    Me.HealthFundSet = dataSet
                    ' Start 0 with maxRows -1 selects the unpaged query, and LoadDataHealthfund
                    ' never reaches its limit, so all rows load.
                    LoadChildHealthfund(0, -1)
                    ' AcceptChanges marks the loaded rows Unchanged, so a later Update does not
                    ' insert them again.
                    dataSet.AcceptChanges()
                Finally
                    Cleanup()
                End Try
            End If

            Return 0

        End Function

        ''' <summary>
        ''' Builds a detached row that carries only the key, which ScanByHealthFundGUID reads as its
        ''' query parameter; the scan overwrites that row with the stored values and adds it to the
        ''' table.
        ''' </summary>
        Public Overridable Overloads Function FillByHealthFundGUID(ByVal dataSet As HealthFundDataSet, ByVal healthFundGUID As System.Guid) As Boolean Implements IHealthFundDataAdapter.FillByHealthFundGUID
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                Me.HealthFundSet = dataSet
                rowHealthFund = HealthFundSet.HealthFund.NewHealthFundRow()
                rowHealthFund.HealthFundGUID = healthFundGUID
                LoadByHealthFundGUID(0, -1)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
            ' LoadDataHealthfund leaves RcdFound118 at 1 when at least one row was added and at 0
            ' when none matched.
            If (Me.RcdFound118 = 0) Then
                Return False
            End If

            Return True

        End Function

        ''' <summary>
        ''' An untyped set is filled through a temporary typed set and then merged, so its tables
        ''' receive the HealthFund schema and rows.
        ''' </summary>
        Public Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IHealthFundDataAdapter.Fill
            Me.HealthFundSet = TryCast(dataSet, HealthFundDataSet)
            If Not Me.HealthFundSet Is Nothing Then
                Return Fill(Me.HealthFundSet)
            End If
            HealthFundSet = New HealthFundDataSet
            Fill(HealthFundSet)
            dataSet.Merge(HealthFundSet)
            Return 0
        End Function

        ''' <summary>
        ''' Loads up to maxRows rows that follow the first startRow rows in GUID order (query shapes
        ''' in ScanStartHealthfund); returns 0, not the number loaded.
        ''' </summary>
        Public Overridable Overloads Function FillPage(ByVal dataSet As HealthFundDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IHealthFundDataAdapter.FillPage

            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                Me.HealthFundSet = dataSet
                LoadChildHealthfund(startRow, maxRows)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
            Return 0

        End Function

        Public Overridable Overloads Function GetRecordCount() As Integer Implements IHealthFundDataAdapter.GetRecordCount
            Dim rc As Integer
            Try
                InitializeMembers()
                rc = GetInternalRecordCount()
            Finally
                Cleanup()
            End Try
            Return rc
        End Function

        Private Overloads Function GetInternalRecordCount() As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ' NOLOCK reads without waiting on other transactions' locks, so their uncommitted
            ' inserts or deletes can affect the count.
            cmHealthFundSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [HealthFund] WITH (NOLOCK) ", False)
            HealthFundSelect1 = cmHealthFundSelect1.FetchData()
            ' A NULL count is treated as zero.
            If (HealthFundSelect1.IsDBNull(0)) Then
                recordCount = 0
            Else
                recordCount = HealthFundSelect1.GetInt32(0)
            End If
            HealthFundSelect1.Close()
            GetInternalRecordCount = recordCount
        End Function

        ''' <summary>
        ''' Returns the same one-element array on every call; setting Value on its single
        ''' HealthFundGUID parameter switches Fill(HealthFundDataSet) to a single-row load.
        ''' </summary>
        Public Overridable Overloads Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
            If fillDataParameters Is Nothing Then
                Dim fact As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
                Dim param As DbParameter = fact.CreateParameter
                param.ParameterName = "HealthFundGUID"
                param.DbType = DbType.Guid
                fillDataParameters = New DbParameter() {param}
            End If
            Return fillDataParameters
        End Function

        ''' <summary>
        ''' Writes every changed row of a typed set in one connection transaction: Added rows are
        ''' inserted, Deleted rows are deleted and other changed rows are updated. Any exception
        ''' rolls back all of them and is rethrown; AcceptChanges runs only after a full commit.
        ''' </summary>
        Public Overridable Overloads Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update, IHealthFundDataAdapter.Update
            InitializeMembers()
            Me.HealthFundSet = TryCast(dataSet, HealthFundDataSet)
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            If Not Me.HealthFundSet Is Nothing Then
                Try
                    ' Begun before the loop so a failure on a later row also undoes the statements
                    ' already run for earlier rows.
                    connDefault.BeginTransaction()

                    Dim rowHealthFund As HealthFundDataSet.HealthFundRow
                    For Each rowHealthFund In Me.HealthFundSet.HealthFund
                        Me.rowHealthFund = rowHealthFund
                        ' Unchanged rows are skipped, so they cost no lock query or statement.
                        If Deklarit.Data.Helpers.IsRowChanged(Me.rowHealthFund) Then
                            ReadRowHealthfund()
                            If Me.rowHealthFund.RowState = DataRowState.Added Then
                                ' Insert HealthFund record.
                                Me.InsertHealthfund()
                            Else
                                If (_Gxremove) Then
                                    'Delete
                                    Me.Delete()
                                Else
                                    'Update
                                    Me.UpdateHealthfund()
                                End If
                            End If
                        End If
                    Next rowHealthFund
                    connDefault.Commit()
                    dataSet.AcceptChanges()
                Catch ex As Exception
                    connDefault.Rollback()
                    Throw ex
                Finally
                    Cleanup()
                End Try
            Else
                ' A set that is not a HealthFundDataSet is rejected after the DataStore built
                ' above has been disposed.
                Cleanup()
                Throw New ArgumentException(resourceManager.GetString("nulldset"))
            End If

            Return 0

        End Function

        ''' <summary>
        ''' Adds the filled rowHealthFund to the table; it is called only from LoadDataHealthfund.
        ''' </summary>
        Private Sub LoadRowHealthfund()
            Me.AddRowHealthfund()
        End Sub 'LoadRowHealthfund

        ''' <summary>
        ''' Prepares the current row for writing: derives the statement kind from its RowState,
        ''' records the original HealthFund value for the concurrency check and flags deleted rows.
        ''' </summary>
        Private Sub ReadRowHealthfund()
            Me.Gx_mode = Deklarit.Utils.Mode.FromRowState(Me.rowHealthFund.RowState)
            'Load original values of fields
            If Me.rowHealthFund.RowState <> DataRowState.Added Then
                ' ADO.NET gives Added rows no Original version, so for them the current value is
                ' used instead.
                Me.m__HealthFundOriginal = rowHealthFund("HealthFund", DataRowVersion.Original)
            Else
                Me.m__HealthFundOriginal = rowHealthFund("HealthFund")
            End If
            'Load deleted status
            Me._Gxremove = (Me.rowHealthFund.RowState = DataRowState.Deleted)
            If (Me._Gxremove) Then
                ' A deleted row's current values cannot be read in ADO.NET, so the later steps
                ' work on the row returned by CloneOriginalDataRow, which carries the original
                ' values, including the key used in the DELETE.
                Me.rowHealthFund = Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(Me.rowHealthFund)
            End If

        End Sub 'ReadRowHealthfund

        ''' <summary>
        ''' Rejects a row whose key equals the default Guid before it is inserted or updated.
        ''' </summary>
        Private Sub CheckExtendedTableHealthfund()
            Dim empty As Guid = Nothing
            If empty.Equals(rowHealthFund.HealthFundGUID) Then
                Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Health Fund GUID"))
            End If

        End Sub 'CheckExtendedTableHealthfund

        Private Sub GetByPrimaryKey()
            'Get Rows with Primary Key
            Dim cmHealthFundGetByPrimaryKey As ReadWriteCommand = connDefault.GetCommand("SELECT [HealthFundGUID], [HealthFund] FROM [HealthFund] WITH (NOLOCK) WHERE [HealthFundGUID] = @HealthFundGUID ", False)
            If cmHealthFundGetByPrimaryKey.IDbCommand.Parameters.Count = 0 Then
                cmHealthFundGetByPrimaryKey.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@HealthFundGUID", DbType.Guid))
            End If
            cmHealthFundGetByPrimaryKey.SetParameterGuid(0, rowHealthFund("HealthFundGUID"))
            Dim hfdr As System.Data.IDataReader = cmHealthFundGetByPrimaryKey.FetchData
            If cmHealthFundGetByPrimaryKey.HasMoreRows Then
                Me.RcdFound118 = 1
                Me.rowHealthFund("HealthFundGUID") = dsDefault.Db.GetGuidNE(hfdr, 0)
                Me.rowHealthFund("HealthFund") = dsDefault.Db.GetString(hfdr, 1)
                Me.sMode118 = Me.Gx_mode
                Me.Gx_mode = System.Data.StatementType.Select
                Me.Gx_mode = Me.sMode118
            Else
                Me.RcdFound118 = 0
            End If
            hfdr.Close()
        End Sub

        ''' <summary>
        ''' Does nothing when Gx_mode is Insert. Otherwise it reads the row under UPDLOCK inside the
        ''' write transaction and throws HealthFundDataLockedException if the command reports the
        ''' row locked. It throws HealthFundDataChangedException if the row is gone or its
        ''' HealthFund differs from m__HealthFundOriginal. Example: loaded as "Alpha" but now "Beta"
        ''' in the database, the write stops before its statement runs.
        ''' </summary>
        Private Sub CheckOptimisticConcurrencyHealthfund()
            If Me.Gx_mode <> System.Data.StatementType.Insert Then
                Dim cmHealthFundLockByPrimaryKey As ReadWriteCommand = connDefault.GetCommand("SELECT [HealthFundGUID], [HealthFund] FROM [HealthFund] WITH (UPDLOCK) WHERE [HealthFundGUID] = @HealthFundGUID ", False)
                ' Parameters are added only when the command has none, so a command returned with
                ' its parameter already in place does not get a second one; the same guard
                ' precedes each statement below.
                If cmHealthFundLockByPrimaryKey.IDbCommand.Parameters.Count = 0 Then
                    cmHealthFundLockByPrimaryKey.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@HealthFundGUID", DbType.Guid))
                End If
                cmHealthFundLockByPrimaryKey.SetParameterGuid(0, rowHealthFund("HealthFundGUID"))
                Dim HealthFundSelect1 As IDataReader = cmHealthFundLockByPrimaryKey.FetchData()
                If cmHealthFundLockByPrimaryKey.Locked Then
                    HealthFundSelect1.Close()
                    Throw New HealthFundDataLockedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("HealthFund")))
                End If
                ' Only the HealthFund column is compared; the GUID has already matched through the
                ' WHERE clause.
                If Not cmHealthFundLockByPrimaryKey.HasMoreRows OrElse Not Deklarit.Utils.StringUtil.ObjectStringEquals(m__HealthFundOriginal, dsDefault.Db.GetString(HealthFundSelect1, 1)) Then
                    HealthFundSelect1.Close()
                    Throw New HealthFundDataChangedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("HealthFund")))
                End If
                HealthFundSelect1.Close()
            End If
        End Sub 'CheckOptimisticConcurrencyHealthfund

        ''' <summary>
        ''' Order matters: the concurrency and empty-key checks must pass before HealthFundUpdating
        ''' is raised, and HealthFundUpdated fires only after the INSERT has run without a duplicate
        ''' key.
        ''' </summary>
        Private Sub InsertHealthfund()
            Me.CheckOptimisticConcurrencyHealthfund()
            Me.CheckExtendedTableHealthfund()
            Me.AfterConfirmHealthfund()
            Dim cmHealthFundInsert As ReadWriteCommand
            cmHealthFundInsert = connDefault.GetCommand("INSERT INTO [HealthFund] ([HealthFundGUID], [HealthFund]) VALUES (@HealthFundGUID, @HealthFund)", False)
            If cmHealthFundInsert.IDbCommand.Parameters.Count = 0 Then
                cmHealthFundInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@HealthFundGUID", DbType.Guid))
                ' Parameters are positional: index 0 is the GUID and index 1 the name, sent as an
                ' ANSI string of at most 50 characters, matching the SetParameter calls below.
                cmHealthFundInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@HealthFund", DbType.AnsiString, 50))
            End If
            ' Adding DupKey to the error mask lets a duplicate-key failure be checked through the
            ' DupKey flag after ExecuteStmt, where it becomes HealthFundDuplicateKeyException.
            cmHealthFundInsert.ErrorMask = cmHealthFundInsert.ErrorMask Or ErrorMask.DupKey
            cmHealthFundInsert.SetParameterGuid(0, rowHealthFund("HealthFundGUID"))
            cmHealthFundInsert.SetParameter(1, rowHealthFund("HealthFund"))
            cmHealthFundInsert.ExecuteStmt()
            If cmHealthFundInsert.DupKey Then

                Throw New HealthFundDuplicateKeyException(resourceManager.GetString("noupdate"))
            End If
            OnHealthFundUpdated(New HealthFundEventArgs(rowHealthFund, System.Data.StatementType.Insert))
            Me.EndLevelHealthfund()
        End Sub

        ''' <summary>
        ''' Follows the same check-event-statement-event sequence as InsertHealthfund, with an
        ''' UPDATE keyed on the GUID.
        ''' </summary>
        Private Sub UpdateHealthfund()
            Me.CheckOptimisticConcurrencyHealthfund()
            Me.CheckExtendedTableHealthfund()
            Me.AfterConfirmHealthfund()
            Dim cmHealthFundUpdate As ReadWriteCommand
            cmHealthFundUpdate = connDefault.GetCommand("UPDATE [HealthFund] SET [HealthFund]=@HealthFund  WHERE [HealthFundGUID] = @HealthFundGUID", False)
            If cmHealthFundUpdate.IDbCommand.Parameters.Count = 0 Then
                ' Here the name is parameter 0 and the GUID parameter 1, the order in which the
                ' SetParameter calls below bind them by index.
                cmHealthFundUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@HealthFund", DbType.AnsiString, 50))
                cmHealthFundUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@HealthFundGUID", DbType.Guid))
            End If
            cmHealthFundUpdate.SetParameter(0, rowHealthFund("HealthFund"))
            cmHealthFundUpdate.SetParameterGuid(1, rowHealthFund("HealthFundGUID"))
            cmHealthFundUpdate.ExecuteStmt()
            OnHealthFundUpdated(New HealthFundEventArgs(rowHealthFund, System.Data.StatementType.Update))
            Me.EndLevelHealthfund()
        End Sub

        ''' <summary>
        ''' The mode is forced to Delete first, so the concurrency check runs and HealthFundUpdating
        ''' reports a delete; this path has no empty-key check.
        ''' </summary>
        Private Sub Delete()
            Me.Gx_mode = System.Data.StatementType.Delete
            Me.CheckOptimisticConcurrencyHealthfund()
            Me.AfterConfirmHealthfund()
            Dim cmHealthFundDelete As ReadWriteCommand
            cmHealthFundDelete = connDefault.GetCommand("DELETE FROM [HealthFund]  WHERE [HealthFundGUID] = @HealthFundGUID", False)
            If cmHealthFundDelete.IDbCommand.Parameters.Count = 0 Then
                cmHealthFundDelete.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@HealthFundGUID", DbType.Guid))
            End If
            ' With NoDelete and ForeignKey masked, a reference violation is reported through
            ' ForeignKeyError, which CheckDeleteErrorsHealthfund turns into an exception naming
            ' the referencing table.
            cmHealthFundDelete.ErrorMask = cmHealthFundDelete.ErrorMask Or ErrorMask.NoDelete
            cmHealthFundDelete.ErrorMask = cmHealthFundDelete.ErrorMask Or ErrorMask.ForeignKey
            cmHealthFundDelete.SetParameterGuid(0, rowHealthFund("HealthFundGUID"))
            cmHealthFundDelete.ExecuteStmt()
            If cmHealthFundDelete.ForeignKeyError Then
                Me.CheckDeleteErrorsHealthfund()
            End If
            ' HealthFundUpdated fires before the row is marked deleted; Gx_mode is saved and
            ' restored around EndLevelHealthfund.
            OnHealthFundUpdated(New HealthFundEventArgs(rowHealthFund, System.Data.StatementType.Delete))
            Me.rowHealthFund.Delete()
            Me.sMode118 = Me.Gx_mode
            Me.Gx_mode = System.Data.StatementType.Delete
            Me.EndLevelHealthfund()
            Me.Gx_mode = Me.sMode118
        End Sub 'Delete

        ''' <summary>
        ''' Looks first for any ProviderDetails row and then for any Client row that still holds
        ''' this fund's GUID, and throws the matching InvalidDeleteException for the first table
        ''' where it finds one; each reader is closed before the method throws or moves on.
        ''' </summary>
        Private Sub CheckDeleteErrorsHealthfund()

            Dim cmHealthFundCheckDeleteProviderDetailsError1 As ReadWriteCommand = connDefault.GetCommand("SELECT TOP 1 [ProviderDetailsGUID] FROM [ProviderDetails] WITH (NOLOCK) WHERE [HealthFundGUID] = @HealthFundGUID ", False)
            If cmHealthFundCheckDeleteProviderDetailsError1.IDbCommand.Parameters.Count = 0 Then
                cmHealthFundCheckDeleteProviderDetailsError1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@HealthFundGUID", DbType.Guid))
            End If
            cmHealthFundCheckDeleteProviderDetailsError1.SetParameterGuid(0, rowHealthFund("HealthFundGUID"))
            Dim HealthFundSelect2 As IDataReader = cmHealthFundCheckDeleteProviderDetailsError1.FetchData()
            If cmHealthFundCheckDeleteProviderDetailsError1.HasMoreRows Then
                HealthFundSelect2.Close()
                Throw New ProviderDetailsInvalidDeleteException(String.Format(resourceManager.GetString("del"), "ProviderDetails"))
            End If
            HealthFundSelect2.Close()
            Dim cmHealthFundCheckDeleteClientError1 As ReadWriteCommand = connDefault.GetCommand("SELECT TOP 1 [ClientGUID] FROM [Client] WITH (NOLOCK) WHERE [HealthFundGUID] = @HealthFundGUID ", False)
            If cmHealthFundCheckDeleteClientError1.IDbCommand.Parameters.Count = 0 Then
                cmHealthFundCheckDeleteClientError1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@HealthFundGUID", DbType.Guid))
            End If
            cmHealthFundCheckDeleteClientError1.SetParameterGuid(0, rowHealthFund("HealthFundGUID"))
            Dim HealthFundSelect3 As IDataReader = cmHealthFundCheckDeleteClientError1.FetchData()
            If cmHealthFundCheckDeleteClientError1.HasMoreRows Then
                HealthFundSelect3.Close()
                Throw New ClientInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Client"))
            End If
            HealthFundSelect3.Close()
        End Sub

        ''' <summary>
        ''' Resets IsModified after each written row.
        ''' </summary>
        Private Sub EndLevelHealthfund()
            IsModified = 0
        End Sub

        ''' <summary>
        ''' Uses the same three query shapes as ScanStartHealthfund, filtered by the GUID already
        ''' placed in rowHealthFund.
        ''' </summary>
        Private Sub ScanByHealthFundGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = " WHERE TM1.[HealthFundGUID] = @HealthFundGUID"
            If maxRows >= 0 Then
                If startRow = 0 Then
                    scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString118 & "" & "  FROM [HealthFund] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[HealthFundGUID]"
                Else
                    scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString118 & ", ROW_NUMBER() OVER " & " (  ORDER BY TM1.[HealthFundGUID] )" & " AS DK_PAGENUM   FROM [HealthFund] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
                End If
            Else
                scmdbuf = "SELECT " & m_SelectString118 & " FROM [HealthFund] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[HealthFundGUID] "
            End If
            cmHealthFundSelect4 = connDefault.GetCommand(scmdbuf, False)
            If cmHealthFundSelect4.IDbCommand.Parameters.Count = 0 Then
                cmHealthFundSelect4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@HealthFundGUID", DbType.Guid))
            End If
            cmHealthFundSelect4.SetParameterGuid(0, rowHealthFund("HealthFundGUID"))
            Me.HealthFundSelect4 = cmHealthFundSelect4.FetchData()
            Me.RcdFound118 = 0
            ScanLoadHealthfund()
            LoadDataHealthfund(maxRows)
        End Sub 'ScanByHealthFundGUID

        ''' <summary>
        ''' Chooses one of three SELECTs over the whole table, all ordered by GUID: unpaged when
        ''' maxRows is negative, TOP maxRows when startRow is 0, and ROW_NUMBER paging otherwise.
        ''' Example: startRow 20 with maxRows 10 keeps DK_PAGENUM 21 to 30, the 21st to 30th rows.
        ''' </summary>
        Private Sub ScanStartHealthfund(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = ""
            If maxRows >= 0 Then
                If startRow = 0 Then
                    scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString118 & "" & "  FROM [HealthFund] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[HealthFundGUID]"
                Else
                    scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString118 & ", ROW_NUMBER() OVER " & " (  ORDER BY TM1.[HealthFundGUID] )" & " AS DK_PAGENUM   FROM [HealthFund] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
                End If
            Else
                scmdbuf = "SELECT " & m_SelectString118 & " FROM [HealthFund] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[HealthFundGUID] "
            End If
            cmHealthFundSelect4 = connDefault.GetCommand(scmdbuf, False)
            Me.HealthFundSelect4 = cmHealthFundSelect4.FetchData()
            ' RcdFound118 is reset here and then set by ScanLoadHealthfund from the command's
            ' HasMoreRows, so it shows whether the first fetch found a row.
            Me.RcdFound118 = 0
            ScanLoadHealthfund()
            LoadDataHealthfund(maxRows)
        End Sub 'ScanstartHealthfund

        ''' <summary>
        ''' Advances the shared reader, stores in HasMoreRows whether a row was read, and loads that
        ''' row into rowHealthFund.
        ''' </summary>
        Private Sub ScanNextHealthfund()
            cmHealthFundSelect4.HasMoreRows = HealthFundSelect4.Read()
            Me.RcdFound118 = 0
            ScanLoadHealthfund()
        End Sub 'ScanNextHealthfund

        ''' <summary>
        ''' Copies the reader's current row into rowHealthFund and sets RcdFound118 to 1; when no
        ''' row is available, RcdFound118 keeps the 0 its caller set and the row is left untouched.
        ''' </summary>
        Private Sub ScanLoadHealthfund()
            Me.Gx_mode = System.Data.StatementType.Select
            If cmHealthFundSelect4.HasMoreRows Then
                Me.RcdFound118 = 1
                Me.rowHealthFund("HealthFundGUID") = dsDefault.Db.GetGuidNE(Me.HealthFundSelect4, 0)
                Me.rowHealthFund("HealthFund") = dsDefault.Db.GetString(Me.HealthFundSelect4, 1)
            End If
        End Sub

        Private Sub ScanEndHealthfund()
            Me.HealthFundSelect4.Close()
        End Sub

        Private Sub AfterConfirmHealthfund()
            OnHealthFundUpdating(New HealthFundEventArgs(Me.rowHealthFund, Me.Gx_mode))
        End Sub

        ''' <summary>
        ''' Each loaded row needs a fresh detached row, because AddHealthFundRow keeps the row just
        ''' filled.
        ''' </summary>
        Private Sub CreateNewRowHealthfund()
            Me.rowHealthFund = Me.HealthFundSet.HealthFund.NewHealthFundRow()
        End Sub

        ''' <summary>
        ''' BeginLoadData and EndLoadData suspend notifications, constraints and index upkeep during
        ''' the bulk add; EnforceConstraints is saved first and restored afterwards.
        ''' </summary>
        Private Sub LoadChildHealthfund(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim tmpdb As Boolean
            CreateNewRowHealthfund()
            tmpdb = Me.HealthFundSet.EnforceConstraints
            Me.HealthFundSet.HealthFund.BeginLoadData()
            ScanStartHealthfund(startRow, maxRows)
            Me.HealthFundSet.HealthFund.EndLoadData()
            Me.HealthFundSet.EnforceConstraints = tmpdb
        End Sub

        ''' <summary>
        ''' Appends rows until the reader runs out or rowCount reaches maxRows; a negative maxRows
        ''' never equals the count, so every row loads. Example: maxRows 2 over three matching rows
        ''' adds two.
        ''' </summary>
        Private Sub LoadDataHealthfund(ByVal maxRows As Integer)
            Dim rowCount As Integer = 0
            If Me.RcdFound118 <> 0 Then
                ' Loads the first row again into rowHealthFund, on which the scan is already
                ' positioned.
                ScanLoadHealthfund()
                While Me.RcdFound118 <> 0 AndAlso rowCount <> maxRows
                    rowCount = rowCount + 1
                    LoadRowHealthfund()
                    ' The row created after the last add is never added and stays detached.
                    CreateNewRowHealthfund()
                    ScanNextHealthfund()
                End While
            End If
            ' When the reader runs out the loop ends with RcdFound118 at 0, so it is set back to 1
            ' whenever anything was added, which lets FillByHealthFundGUID report success.
            If rowCount > 0 Then
                Me.RcdFound118 = 1
            End If
            ScanEndHealthfund()
            ' Leaves rowHealthFund on the last table row rather than on the unused detached row.
            If Me.HealthFundSet.HealthFund.Count > 0 Then
                Me.rowHealthFund = Me.HealthFundSet.HealthFund(Me.HealthFundSet.HealthFund.Count - 1)
            End If
        End Sub

        ''' <summary>
        ''' Unlike LoadChildHealthfund it creates no new row first, because FillByHealthFundGUID has
        ''' already set rowHealthFund up with the key to search for.
        ''' </summary>
        Private Sub LoadByHealthFundGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim tmpdb As Boolean
            tmpdb = Me.HealthFundSet.EnforceConstraints
            Me.HealthFundSet.HealthFund.BeginLoadData()
            ScanByHealthFundGUID(startRow, maxRows)
            Me.HealthFundSet.HealthFund.EndLoadData()
            Me.HealthFundSet.EnforceConstraints = tmpdb
            If Me.HealthFundSet.HealthFund.Count > 0 Then
                Me.rowHealthFund = Me.HealthFundSet.HealthFund(Me.HealthFundSet.HealthFund.Count - 1)
            End If
        End Sub

        Private Sub AddRowHealthfund()
            Me.HealthFundSet.HealthFund.AddHealthFundRow(Me.rowHealthFund)
        End Sub

        Public Delegate Sub HealthFundUpdateEventHandler(ByVal sender As Object, ByVal e As HealthFundEventArgs)
        ''' <summary>
        ''' Raised after each successful INSERT, UPDATE or DELETE but before the transaction
        ''' commits, so a later failure can still roll that write back.
        ''' </summary>
        Private Sub OnHealthFundUpdated(ByVal e As HealthFundEventArgs)
            If Not (HealthFundUpdatedEvent Is Nothing) Then
                RaiseEvent HealthFundUpdated(Me, e)
            End If
        End Sub
        ''' <summary>
        ''' Raised before each statement runs, after its checks have passed; an exception from a
        ''' handler reaches Update's Catch and rolls back the transaction.
        ''' </summary>
        Private Sub OnHealthFundUpdating(ByVal e As HealthFundEventArgs)
            If Not (HealthFundUpdatingEvent Is Nothing) Then
                RaiseEvent HealthFundUpdating(Me, e)
            End If
        End Sub
#End Region

        ''' <summary>
        ''' Disposes the DataStore built by InitializeMembers; operations that call
        ''' InitializeMembers run this in a Finally block or before throwing.
        ''' </summary>
        Protected Sub Cleanup()
            dsDefault.Dispose()
        End Sub
        ''' <summary>
        ''' Resets the per-call fields so nothing from a previous operation carries over;
        ''' m__HealthFundOriginal gets a placeholder object until ReadRowHealthfund sets it.
        ''' </summary>
        Private Sub Initialize()
            resourceManager = Deklarit.Utils.ResourceManager.Instance
            resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)
            RcdFound118 = 0
            scmdbuf = ""
            recordCount = 0
            _Gxremove = False
            m__HealthFundOriginal = New Object
            IsModified = 0
            m_WhereString = ""
            ' Falls back to a transaction stored in the thread's named data slot, so code that
            ' opened one on this thread shares it without passing it in.
            If Me.Transaction Is Nothing Then
                Me.Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
            End If
        End Sub
        ''' <summary>
        ''' Passed to both events, carrying the affected row and whether it was an insert, update or
        ''' delete.
        ''' </summary>
        Public Class HealthFundEventArgs
            Inherits EventArgs

            Public Sub New(ByVal row As HealthFundDataSet.HealthFundRow, ByVal statementType As System.Data.StatementType)
                m_dataRow = row
                m_statementType = statementType
            End Sub

            Public ReadOnly Property StatementType() As System.Data.StatementType
                Get
                    Return m_statementType
                End Get
            End Property

            Private m_statementType As System.Data.StatementType

            Public Property Row() As HealthFundDataSet.HealthFundRow
                Get
                    Return m_dataRow
                End Get
                Set(ByVal Value As HealthFundDataSet.HealthFundRow)
                    m_dataRow = Value
                End Set
            End Property
            Private m_dataRow As HealthFundDataSet.HealthFundRow
        End Class 'HealthFundEventArgs

#Region " custom exceptions "

        'Provide for the raising of strongly typed exceptions

        <Serializable()> _
        Public Class HealthFundNotFoundException
            Inherits DataNotFoundException

            ''' <summary>
            ''' Thrown by the GUID Fill overload when no row matches; the message is built from the
            ''' "inex" resource and the table name.
            ''' </summary>
            Public Sub New()
            End Sub
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub
            'Deserialize the exception
            Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
                ' The protected constructor lets the exception be rebuilt from serialized data;
                ' each exception class below has the same four constructors.
                MyBase.New(info, context)
            End Sub
        End Class 'HealthFundNotFoundException

        ''' <summary>
        ''' Thrown when the UPDLOCK read reports the row as locked.
        ''' </summary>
        <Serializable()> _
        Public Class HealthFundDataLockedException
            Inherits DataLockedException

            Public Sub New()
            End Sub
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub
            'Deserialize the exception
            Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class 'HealthFundDataLockedException

        ''' <summary>
        ''' Thrown when the row has vanished or its HealthFund value has changed since it was
        ''' loaded.
        ''' </summary>
        <Serializable()> _
        Public Class HealthFundDataChangedException
            Inherits DataChangedException

            Public Sub New()
            End Sub
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub
            'Deserialize the exception
            Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class 'HealthFundDataChangedException

        ''' <summary>
        ''' Thrown when an INSERT reports a duplicate key.
        ''' </summary>
        <Serializable()> _
        Public Class HealthFundDuplicateKeyException
            Inherits DuplicateKeyException

            'Provide for the raising of strongly typed exceptions
            Public Sub New()
            End Sub
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub

            'Deserialize the exception
            Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class 'HealthFundDuplicateKeyException

        ''' <summary>
        ''' Thrown when a delete is blocked by a ProviderDetails row that refers to the fund.
        ''' </summary>
        <Serializable()> _
        Public Class ProviderDetailsInvalidDeleteException
            Inherits InvalidDeleteException

            'Provide for the raising of strongly typed exceptions
            Public Sub New()
            End Sub
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub

            'Deserialize the exception
            Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class 'ProviderDetailsInvalidDeleteException

        ''' <summary>
        ''' Thrown when a delete is blocked by a Client row that refers to the fund.
        ''' </summary>
        <Serializable()> _
        Public Class ClientInvalidDeleteException
            Inherits InvalidDeleteException

            'Provide for the raising of strongly typed exceptions
            Public Sub New()
            End Sub
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub

            'Deserialize the exception
            Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class 'ClientInvalidDeleteException
#End Region
    End Class
End Namespace
