' Loads rows of the SQL Server MedicalConditions table into a typed MedicalConditionsDataSet and
' writes the set's pending changes back, through both the generic IDataAdapter contract and
' IMedicalConditionsDataAdapter. Each public entry point calls InitializeMembers to build a new
' DataStore, takes a connection bound to the current or thread-ambient transaction, and disposes
' the store in Cleanup when it finishes. Reads build a SELECT, either plain, limited with TOP, or
' paged with ROW_NUMBER, and stream it through one shared reader into the cursor row
' rowMedicalConditions, which is added to the table one row at a time. Update walks the changed
' rows inside a single transaction. For each non-insert it re-reads the row under UPDLOCK to
' detect concurrent edits, then runs INSERT, UPDATE or DELETE and raises Updating before each
' statement and Updated after it. The helpers pass state through instance fields rather than
' parameters, so the order in which they are called matters.
Imports System.Resources
Imports Deklarit.Data
Imports Deklarit.Utils
Imports Deklarit.Utils.StringUtil
Imports vellaLix.BELBENIA


Namespace MPBF.SQL
    ''' <summary>
    ''' Serves both the generic IDataAdapter and the typed IMedicalConditionsDataAdapter contracts;
    ''' the untyped Fill(DataSet) and Update(DataSet) route into the typed paths.
    ''' </summary>
    Public Class MedicalConditionsDataAdapter
        Implements IDataAdapter, IMedicalConditionsDataAdapter

        ''' <summary>
        ''' Typed set being filled or saved; InitializeMembers replaces it with an empty set, and
        ''' each entry point then points it at the caller's set so rows are read from or added to
        ''' that set.
        ''' </summary>
        Private MedicalConditionsSet As MedicalConditionsDataSet

        ''' <summary>
        ''' Transaction passed to GetReadWriteConnection; when it is Nothing at Initialize time it
        ''' is taken from the thread's named data slot.
        ''' </summary>
        Private daCurrentTransaction As IDbTransaction

        ''' <summary>
        ''' Cursor row shared by the scan, read and write helpers: scans copy reader values into it
        ''' before it is added, and the loop in Update assigns each changed row to it so
        ''' InsertMedicalconditions, UpdateMedicalconditions and Delete act on it.
        ''' </summary>
        Private rowMedicalConditions As MedicalConditionsDataSet.MedicalConditionsRow
        ''' <summary>
        ''' Created once by GetFillParameters; when its first Value is set,
        ''' Fill(MedicalConditionsDataSet) loads only that key instead of the whole table.
        ''' </summary>
        Private fillDataParameters() As System.Data.Common.DbParameter
        ''' <summary>
        ''' Column list for every scan; ScanLoadMedicalconditions reads ordinals 0 and 1, so the
        ''' order here must stay GUID first, then description.
        ''' </summary>
        Private Const m_SelectString122 As String = "TM1.[MedicalConditionGUID], TM1.[MedicalConditionDescription]"

        'Declare variables to hold events
        Public Event MedicalConditionsUpdated As MedicalConditionsUpdateEventHandler
        ''' <summary>
        ''' Updating is raised before each INSERT, UPDATE or DELETE, and Updated after the statement
        ''' has run, both carrying the affected row and the statement type.
        ''' </summary>
        Public Event MedicalConditionsUpdating As MedicalConditionsUpdateEventHandler

        'Declare global variables
        Dim RcdFound122 As Int16
        Dim IsModified As Int16
        Dim recordCount As Int32
        Dim scmdbuf As String
        Dim m_WhereString As String
        ''' <summary>
        ''' True while Update is handling a deleted row; set by ReadRowMedicalconditions and used to
        ''' route that row to Delete.
        ''' </summary>
        Dim _Gxremove As Boolean
        Dim dsDefault As DataStore
        Dim resourceManager As System.Resources.ResourceManager
        Dim resourceManagerTables As System.Resources.ResourceManager
        Dim connDefault As ReadWriteConnection

        ''' <summary>
        ''' Command and reader used only by GetInternalRecordCount for the COUNT(*) query.
        ''' </summary>
        Dim cmMedicalConditionsSelect1 As ReadWriteCommand
        Dim MedicalConditionsSelect1 As IDataReader
        ''' <summary>
        ''' Command and reader shared by the scan helpers: ScanStart or ScanBy opens them, ScanNext
        ''' and ScanLoad read through them, and ScanEnd closes the reader, all within one load.
        ''' </summary>
        Dim cmMedicalConditionsSelect4 As ReadWriteCommand
        Dim MedicalConditionsSelect4 As IDataReader
        ''' <summary>
        ''' Statement kind for the current row; reported in the Updating event and checked by the
        ''' concurrency test, which skips inserts.
        ''' </summary>
        Dim Gx_mode As StatementType
        Dim sMode122 As StatementType

        ''' <summary>
        ''' Description as it stood when the row was read, taken from the current value for added
        ''' rows. The concurrency check compares it with the value now in the database.
        ''' </summary>
        Dim m__MedicalConditionDescriptionOriginal As Object

        ''' <summary>
        ''' Must run before any connection is taken, because it creates the DataStore that
        ''' GetReadWriteConnection and GetDbParameter use and that Cleanup disposes at the end of
        ''' each call.
        ''' </summary>
        Private Sub InitializeMembers()
            MedicalConditionsSet = New MedicalConditionsDataSet
            Initialize()
            dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        End Sub

        ''' <summary>
        ''' Set this before calling Fill or Update to join an existing transaction. It is not
        ''' cleared afterwards, so later calls on the same instance reuse it.
        ''' </summary>
        Public Property Transaction() As IDbTransaction
            Get
                Return Me.daCurrentTransaction
            End Get
            Set(ByVal Value As IDbTransaction)
                daCurrentTransaction = Value
            End Set
        End Property

        ''' <summary>
        ''' The setters of the three mapping properties ignore their value; columns are always
        ''' mapped by name in code.
        ''' </summary>
        Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements IDataAdapter.MissingMappingAction
            Get
                Return System.Data.MissingMappingAction.Passthrough
            End Get
            Set(ByVal Value As System.Data.MissingMappingAction)
                'does not support direct mapping.
            End Set
        End Property

        Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
            Get
                Return System.Data.MissingSchemaAction.Ignore
            End Get
            Set(ByVal Value As System.Data.MissingSchemaAction)
                'does not support direct mapping.
            End Set
        End Property

        ''' <summary>
        ''' Returns a new, empty collection on every get, so any mappings added to it are lost.
        ''' </summary>
        Public Property TableMappings() As System.Data.ITableMappingCollection Implements IDataAdapter.TableMappings
            Get
                Dim tableMapping As ITableMappingCollection
                tableMapping = New System.Data.Common.DataTableMappingCollection
                Return tableMapping
            End Get
            Set(ByVal Value As System.Data.ITableMappingCollection)
                'does not support direct mapping.
            End Set
        End Property

        ''' <summary>
        ''' Returns the tables already in dataSet without adding any schema, and schemaType is
        ''' unused. An empty set gives a zero-length array because the upper bound is Count - 1 =
        ''' -1.
        ''' </summary>
        Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() _
        Implements IDataAdapter.FillSchema
            Dim dataTables(dataSet.Tables.Count - 1) As DataTable
            dataSet.Tables.CopyTo(dataTables, 0)
            Return dataTables
        End Function

        ''' <summary>
        ''' Takes the key from the record's MedicalConditionGUID column. A DBNull there fails the
        ''' Guid cast before any query runs.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As MedicalConditionsDataSet, ByVal dataRecord As IDataRecord) As Integer
            Return Me.Fill(dataSet, CType(dataRecord("MedicalConditionGUID"), Guid))
        End Function


        ''' <summary>
        ''' Same as the IDataRecord overload, but reads the key from a DataRow column.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As MedicalConditionsDataSet, ByVal dataRecord As DataRow) As Integer
            Return Me.Fill(dataSet, CType(dataRecord("MedicalConditionGUID"), Guid))
        End Function


        ''' <summary>
        ''' Throws MedicalConditionsNotFoundException when no row has the key, with the message
        ''' built from the "inex" resource and the table's display name. Otherwise it returns 0, not
        ''' a row count.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As MedicalConditionsDataSet, ByVal medicalConditionGUID As Guid) As Integer Implements IMedicalConditionsDataAdapter.Fill
            If (Not Me.FillByMedicalConditionGUID(dataSet, medicalConditionGUID)) Then
                Throw New MedicalConditionsNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("MedicalConditions")))
            End If
            Return 0
        End Function

        Public Overridable Function Fill(ByVal dataSet As MedicalConditionsDataSet) As Integer Implements IMedicalConditionsDataAdapter.Fill
            If (Not fillDataParameters Is Nothing) AndAlso Not fillDataParameters(0).Value Is Nothing Then
                ' When GetFillParameters was called and its Value set, its first parameter supplies
                ' the key. The Value must parse as a GUID, and a missing record raises
                ' NotFoundException.
                Me.Fill(dataSet, New Guid(fillDataParameters(0).Value.ToString))
            Else
                Try
                    ' InitializeMembers must come before GetReadWriteConnection because it creates
                    ' dsDefault.
                    Me.InitializeMembers()
                    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                    ' Swaps the empty set made by InitializeMembers for the caller's set, so
                    ' loaded rows land there.
                    Me.MedicalConditionsSet = dataSet

                    ' Start row 0 with maxRows -1 selects the plain, unlimited query shape, so
                    ' every row in the table is loaded.
                    LoadChildMedicalconditions(0, -1)

                    ' Marks the loaded rows Unchanged, so a later Update on the same set skips
                    ' them.
                    dataSet.AcceptChanges()
                Finally
                    Cleanup()
                End Try
            End If
            Return 0
        End Function

        ''' <summary>
        ''' Returns False instead of throwing when the key is absent. The key travels in an
        ''' unattached row, because the scan binds its parameter from rowMedicalConditions.
        ''' </summary>
        Public Overridable Function FillByMedicalConditionGUID(ByVal dataSet As MedicalConditionsDataSet, ByVal medicalConditionGUID As Guid) As Boolean Implements IMedicalConditionsDataAdapter.FillByMedicalConditionGUID
            Me.InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                Me.MedicalConditionsSet = dataSet
                ' The new row is not added to the table here. ScanLoadMedicalconditions overwrites
                ' it with the fetched values, and LoadDataMedicalconditions adds it only if a row
                ' came back.
                rowMedicalConditions = Me.MedicalConditionsSet.MedicalConditions.NewMedicalConditionsRow()
                rowMedicalConditions.MedicalConditionGUID = medicalConditionGUID

                Me.LoadByMedicalConditionGUID(0, -1)
                dataSet.AcceptChanges()


            Finally
                Cleanup()
            End Try
            ' RcdFound122 is still readable after Cleanup. LoadDataMedicalconditions leaves it at
            ' 1 when at least one row was added, and at 0 otherwise.
            If RcdFound122 = 0 Then
                Return False
            End If

            Return True
        End Function
        ''' <summary>
        ''' Typed sets go straight to the typed Fill. Any other DataSet is filled through a
        ''' temporary typed set whose tables and rows are then merged in, and both branches return
        ''' 0.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IMedicalConditionsDataAdapter.Fill
            MedicalConditionsSet = TryCast(dataSet, MedicalConditionsDataSet)

            If Not (MedicalConditionsSet Is Nothing) Then
                Return Fill(MedicalConditionsSet)
            Else
                MedicalConditionsSet = New MedicalConditionsDataSet
                Fill(MedicalConditionsSet)
                dataSet.Merge(MedicalConditionsSet)
                Return 0
            End If
        End Function


        ''' <summary>
        ''' Loads one page ordered by MedicalConditionGUID: startRow is zero-based and maxRows is
        ''' the page size. For example, startRow 20 with maxRows 10 loads table rows 21 to 30, and a
        ''' negative maxRows loads everything.
        ''' </summary>
        Public Overridable Function FillPage(ByVal dataSet As MedicalConditionsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IMedicalConditionsDataAdapter.FillPage
            Me.InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                Me.MedicalConditionsSet = dataSet

                LoadChildMedicalconditions(startRow, maxRows)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
            Return 0
        End Function

        ''' <summary>
        ''' Uses its own DataStore and disposes it afterwards, so it can be called between fills.
        ''' </summary>
        Public Overridable Function GetRecordCount() As Integer Implements IMedicalConditionsDataAdapter.GetRecordCount
            Try
                Me.InitializeMembers()
                Return GetInternalRecordCount()
            Finally
                Cleanup()
            End Try
        End Function

        Private Function GetInternalRecordCount() As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ' NOLOCK reads without shared locks, so the count can include rows from transactions
            ' that have not committed.
            cmMedicalConditionsSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [MedicalConditions] WITH (NOLOCK) ", False)
            MedicalConditionsSelect1 = cmMedicalConditionsSelect1.FetchData()
            ' A NULL in the first column yields 0 rather than an exception from GetInt32.
            If MedicalConditionsSelect1.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = MedicalConditionsSelect1.GetInt32(0)
            End If
            MedicalConditionsSelect1.Close()
            Return recordCount
        End Function

        ''' <summary>
        ''' Creates a single SqlClient parameter named MedicalConditionGUID, typed Guid and with no
        ''' Value, on the first call and returns that same array afterwards. Setting its Value makes
        ''' the next Fill(MedicalConditionsDataSet) load just that key.
        ''' </summary>
        Public Overridable Function GetFillParameters() As IDataParameter() Implements IMedicalConditionsDataAdapter.GetFillParameters
            If (fillDataParameters Is Nothing) Then
                Dim factory As System.Data.Common.DbProviderFactory
                factory = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient")
                Dim parameter As System.Data.Common.DbParameter
                parameter = factory.CreateParameter
                parameter.ParameterName = "MedicalConditionGUID"
                parameter.DbType = DbType.Guid

                Me.fillDataParameters = New System.Data.Common.DbParameter() {parameter}
            End If
            Return Me.fillDataParameters
        End Function

        ''' <summary>
        ''' Saves every changed row of a typed set in one transaction and returns 0. An untyped set
        ''' raises ArgumentException after disposing the DataStore.
        ''' </summary>
        Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update, IMedicalConditionsDataAdapter.Update
            Me.InitializeMembers()
            MedicalConditionsSet = TryCast(dataSet, MedicalConditionsDataSet)
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            If Not (MedicalConditionsSet Is Nothing) Then
                Try
                    connDefault.BeginTransaction()
                    ' The field rowMedicalConditions is the loop variable, so the helpers see each
                    ' row through it. Because the enumerator is separate from the field,
                    ' ReadRowMedicalconditions can swap the field for a clone without disturbing
                    ' the iteration.
                    For Each rowMedicalConditions In MedicalConditionsSet.MedicalConditions
                        If Helpers.IsRowChanged(rowMedicalConditions) Then
                            Me.ReadRowMedicalconditions()
                            ' Added rows are inserted, deleted rows (flagged by
                            ' ReadRowMedicalconditions) are deleted, and any other changed row is
                            ' updated.
                            If rowMedicalConditions.RowState = System.Data.DataRowState.Added Then
                                InsertMedicalconditions()
                            Else
                                If _Gxremove Then
                                    Delete()
                                Else
                                    UpdateMedicalconditions()
                                End If
                            End If
                        End If
                    Next
                    ' Changes are accepted only after the commit, so a failed commit leaves the
                    ' rows pending in the DataSet.
                    connDefault.Commit()
                    dataSet.AcceptChanges()
                Catch ex As Exception
                    ' Any exception raised in the loop, including the lock, changed-data,
                    ' duplicate-key and invalid-delete ones, rolls back every statement already
                    ' run in this call.
                    connDefault.Rollback()
                    Throw ex
                Finally
                    Cleanup()
                End Try
            Else
                ' Needed here as well because InitializeMembers has already created the DataStore.
                Cleanup()
                Throw New ArgumentException(resourceManager.GetString("nulldset"))
            End If
            Return 0
        End Function


        ''' <summary>
        ''' Adds the filled cursor row to the table; LoadDataMedicalconditions calls it once per
        ''' fetched row.
        ''' </summary>
        Private Sub LoadRowMedicalconditions()
            AddRowMedicalconditions()
        End Sub


        ''' <summary>
        ''' Sets up the per-row state that the write helpers rely on: Gx_mode from the row state,
        ''' the original description for the concurrency test, and the delete flag.
        ''' </summary>
        Private Sub ReadRowMedicalconditions()
            Gx_mode = Deklarit.Utils.Mode.FromRowState(rowMedicalConditions.RowState)
            If rowMedicalConditions.RowState = DataRowState.Added Then
                ' An added row has no Original version, and reading one would throw, so its
                ' current value is used instead.
                m__MedicalConditionDescriptionOriginal = rowMedicalConditions.Item("MedicalConditionDescription")

            Else
                m__MedicalConditionDescriptionOriginal = rowMedicalConditions.Item("MedicalConditionDescription", DataRowVersion.Original)
            End If
            _Gxremove = rowMedicalConditions.RowState = DataRowState.Deleted
            If (_Gxremove) Then
                ' The current values of a deleted row cannot be read, so the row is replaced with
                ' a copy built from its original values. Later Item reads of the key and
                ' description then work.
                rowMedicalConditions = CType(DataSetUtil.CloneOriginalDataRow(rowMedicalConditions), MedicalConditionsDataSet.MedicalConditionsRow)
            End If
        End Sub

        Private Sub GetByPrimaryKey()
            Dim cmGetByPrimaryKey122 As ReadWriteCommand
            Dim GetByPrimaryKey122 As IDataReader
            cmGetByPrimaryKey122 = connDefault.GetCommand("SELECT [MedicalConditionGUID], [MedicalConditionDescription] FROM [MedicalConditions] WITH (NOLOCK) WHERE [MedicalConditionGUID] = @MedicalConditionGUID ", False)
            If (cmGetByPrimaryKey122.IDbCommand.Parameters.Count = 0) Then
                cmGetByPrimaryKey122.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicalConditionGUID", DbType.Guid))
            End If
            cmGetByPrimaryKey122.SetParameter(0, rowMedicalConditions.Item("MedicalConditionGUID"))
            GetByPrimaryKey122 = cmGetByPrimaryKey122.FetchData()
            If cmGetByPrimaryKey122.HasMoreRows Then
                RcdFound122 = 1
                rowMedicalConditions.Item("MedicalConditionGUID") = dsDefault.Db.GetGuid(GetByPrimaryKey122, 0)
                rowMedicalConditions.Item("MedicalConditionDescription") = dsDefault.Db.GetString(GetByPrimaryKey122, 1)
                sMode122 = Gx_mode
                Gx_mode = System.Data.StatementType.Select
                Gx_mode = sMode122
            Else
                RcdFound122 = 0
            End If
            GetByPrimaryKey122.Close()
        End Sub

        ''' <summary>
        ''' Uses optimistic concurrency: it rereads the row under an update lock and fails if the
        ''' row has gone or its description differs from the value captured by
        ''' ReadRowMedicalconditions. For a row whose Gx_mode is Insert it returns at once without
        ''' querying.
        ''' </summary>
        Private Sub CheckOptimisticConcurrencyMedicalconditions()
            If Not Gx_mode = System.Data.StatementType.Insert Then
                Dim cmGetByPrimaryKey As ReadWriteCommand
                Dim GetByPrimaryKey As IDataReader
                ' UPDLOCK holds an update lock on the row until the transaction ends, so no other
                ' writer can change it between this check and the statement that follows.
                cmGetByPrimaryKey = connDefault.GetCommand("SELECT [MedicalConditionGUID], [MedicalConditionDescription] FROM [MedicalConditions] WITH (UPDLOCK) WHERE [MedicalConditionGUID] = @MedicalConditionGUID ", False)
                If (cmGetByPrimaryKey.IDbCommand.Parameters.Count = 0) Then
                    cmGetByPrimaryKey.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicalConditionGUID", DbType.Guid))
                End If
                cmGetByPrimaryKey.SetParameter(0, rowMedicalConditions.Item("MedicalConditionGUID"))
                GetByPrimaryKey = cmGetByPrimaryKey.FetchData()
                ' If the row cannot be locked, the reader is closed before the throw so it is not
                ' left open on the connection.
                If (cmGetByPrimaryKey.Locked) Then
                    GetByPrimaryKey.Close()
                    Throw New MedicalConditionsDataLockedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("MedicalConditions")))
                End If

                ' Example: the row was read with the description "Asthma" and someone else has
                ' since saved "Asthma, mild". The comparison fails, DataChangedException is
                ' thrown, and Update rolls back the whole batch. A row deleted by someone else
                ' fails through HasMoreRows instead.
                If Not cmGetByPrimaryKey.HasMoreRows OrElse Not ObjectStringEquals(m__MedicalConditionDescriptionOriginal, dsDefault.Db.GetString(GetByPrimaryKey, 1)) Then
                    GetByPrimaryKey.Close()
                    Throw New MedicalConditionsDataChangedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("MedicalConditions")))
                End If
                GetByPrimaryKey.Close()
            End If
        End Sub


        ''' <summary>
        ''' Order matters: the concurrency check and the Updating event run before the INSERT, and
        ''' Updated is raised only if no duplicate key was reported.
        ''' </summary>
        Private Sub InsertMedicalconditions()
            CheckOptimisticConcurrencyMedicalconditions()
            AfterConfirmMedicalconditions()
            Dim cmInsertMedicalconditions As ReadWriteCommand = connDefault.GetCommand("INSERT INTO [MedicalConditions] ([MedicalConditionGUID], [MedicalConditionDescription]) VALUES (@MedicalConditionGUID, @MedicalConditionDescription)", False)
            ' Parameters are added only when the command has none, so a command that GetCommand
            ' returns already carrying them just gets new values. Their order must match the
            ' SetParameter indexes below.
            If (cmInsertMedicalconditions.IDbCommand.Parameters.Count = 0) Then
                cmInsertMedicalconditions.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicalConditionGUID", DbType.Guid))
                cmInsertMedicalconditions.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicalConditionDescription", DbType.AnsiString, 200))
            End If
            ' Adding DUP_KEY to the ErrorMask lets a primary-key collision be reported through
            ' DupKey, which is then turned into MedicalConditionsDuplicateKeyException with the
            ' "noupdate" message.
            cmInsertMedicalconditions.ErrorMask = cmInsertMedicalconditions.ErrorMask Or ErrorMask.DUP_KEY
            cmInsertMedicalconditions.SetParameter(0, rowMedicalConditions.Item("MedicalConditionGUID"))
            cmInsertMedicalconditions.SetParameter(1, rowMedicalConditions.Item("MedicalConditionDescription"))
            cmInsertMedicalconditions.ExecuteStmt()
            If cmInsertMedicalconditions.DupKey Then
                Throw New MedicalConditionsDuplicateKeyException(resourceManager.GetString("noupdate"))
            End If
            OnMedicalConditionsUpdated(New MedicalConditionsEventArgs(rowMedicalConditions, System.Data.StatementType.Insert))
            EndLevelMedicalconditions()
        End Sub

        ''' <summary>
        ''' The concurrency check runs first and throws if the row no longer exists or was changed,
        ''' so the UPDATE always targets a row that was just confirmed under UPDLOCK.
        ''' </summary>
        Private Sub UpdateMedicalconditions()
            CheckOptimisticConcurrencyMedicalconditions()
            AfterConfirmMedicalconditions()
            Dim cmUpdateMedicalconditions As ReadWriteCommand = connDefault.GetCommand("UPDATE [MedicalConditions] SET [MedicalConditionDescription]=@MedicalConditionDescription  WHERE [MedicalConditionGUID] = @MedicalConditionGUID", False)
            If (cmUpdateMedicalconditions.IDbCommand.Parameters.Count = 0) Then
                cmUpdateMedicalconditions.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicalConditionDescription", DbType.AnsiString, 200))
                cmUpdateMedicalconditions.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicalConditionGUID", DbType.Guid))
            End If
            ' Indexes follow the Add order above, with the description at 0 and the GUID at 1.
            ' Changing one without the other would bind values to the wrong placeholders.
            cmUpdateMedicalconditions.SetParameter(0, rowMedicalConditions.Item("MedicalConditionDescription"))
            cmUpdateMedicalconditions.SetParameter(1, rowMedicalConditions.Item("MedicalConditionGUID"))
            cmUpdateMedicalconditions.ExecuteStmt()
            OnMedicalConditionsUpdated(New MedicalConditionsEventArgs(rowMedicalConditions, System.Data.StatementType.Update))
            EndLevelMedicalconditions()
        End Sub

        Private Sub Delete()
            ' Forced to Delete so the concurrency check queries the row and the Updating event
            ' reports a delete, whatever ReadRowMedicalconditions derived.
            Gx_mode = System.Data.StatementType.Delete
            CheckOptimisticConcurrencyMedicalconditions()
            AfterConfirmMedicalconditions()
            Dim cmDeleteMedicalconditions As ReadWriteCommand = connDefault.GetCommand("DELETE FROM [MedicalConditions]  WHERE [MedicalConditionGUID] = @MedicalConditionGUID", False)
            If (cmDeleteMedicalconditions.IDbCommand.Parameters.Count = 0) Then
                cmDeleteMedicalconditions.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicalConditionGUID", DbType.Guid))
            End If
            ' FK_NO_ACTION lets a reference violation be reported through ForeignKeyError.
            ' CheckDeleteErrorsMedicalconditions then looks for the referencing row.
            cmDeleteMedicalconditions.ErrorMask = cmDeleteMedicalconditions.ErrorMask Or ErrorMask.FK_NO_ACTION
            cmDeleteMedicalconditions.SetParameter(0, rowMedicalConditions.Item("MedicalConditionGUID"))
            cmDeleteMedicalconditions.ExecuteStmt()
            If cmDeleteMedicalconditions.ForeignKeyError Then
                CheckDeleteErrorsMedicalconditions()
            End If
            OnMedicalConditionsUpdated(New MedicalConditionsEventArgs(rowMedicalConditions, System.Data.StatementType.Delete))
            ' Deletes the row held in rowMedicalConditions, which for a deleted DataSet row is the
            ' clone made by ReadRowMedicalconditions.
            rowMedicalConditions.Delete()
            ' Gx_mode is saved and restored around EndLevelMedicalconditions, so the mode active
            ' before this step is back in place afterwards.
            sMode122 = Gx_mode
            Gx_mode = System.Data.StatementType.Delete
            EndLevelMedicalconditions()
            Gx_mode = sMode122
        End Sub

        ''' <summary>
        ''' Looks for any ClientMedicalConditions row that still references the key and throws
        ''' ClientMedicalConditionsInvalidDeleteException if one exists. If none is found, it
        ''' returns quietly and Delete goes on to raise Updated.
        ''' </summary>
        Private Sub CheckDeleteErrorsMedicalconditions()
            Dim MedicalConditionsCheckKey1 As IDataReader
            Dim cmMedicalConditionsCheckKey1 As ReadWriteCommand
            cmMedicalConditionsCheckKey1 = connDefault.GetCommand("SELECT TOP 1 [ClientMedicalConditionGUID] FROM [ClientMedicalConditions] WITH (NOLOCK) WHERE [MedicalConditionGUID] = @MedicalConditionGUID ", False)
            If (cmMedicalConditionsCheckKey1.IDbCommand.Parameters.Count = 0) Then
                cmMedicalConditionsCheckKey1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicalConditionGUID", DbType.Guid))
            End If
            cmMedicalConditionsCheckKey1.SetParameter(0, rowMedicalConditions.Item("MedicalConditionGUID"))
            MedicalConditionsCheckKey1 = cmMedicalConditionsCheckKey1.FetchData()
            If cmMedicalConditionsCheckKey1.HasMoreRows Then
                MedicalConditionsCheckKey1.Close()
                Throw New ClientMedicalConditionsInvalidDeleteException(String.Format(resourceManager.GetString("del"), "ClientMedicalConditions"))
            End If
            MedicalConditionsCheckKey1.Close()
        End Sub


        Private Sub EndLevelMedicalconditions()
            IsModified = 0
        End Sub

        ''' <summary>
        ''' Builds a keyed SELECT in one of the three shapes that ScanStartMedicalconditions also
        ''' uses, binds the key from rowMedicalConditions, positions on the first row and hands the
        ''' rest of the load to LoadDataMedicalconditions.
        ''' </summary>
        Private Sub ScanByMedicalConditionGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = " WHERE TM1.[MedicalConditionGUID] = @MedicalConditionGUID"

            ' A negative maxRows means no limit. With startRow 0, a TOP clause is enough; any
            ' other start needs the ROW_NUMBER wrapper.
            If maxRows >= 0 Then
                If startRow = 0 Then
                    scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString122 + "  FROM [MedicalConditions] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[MedicalConditionGUID]"
                Else
                    ' The page numbers are 1-based: startRow 20 with maxRows 10 becomes BETWEEN 21
                    ' AND 30. SELECT * adds DK_PAGENUM as a third column, so ordinals 0 and 1
                    ' still hold the GUID and description.
                    scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString122 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[MedicalConditionGUID] ) AS DK_PAGENUM   FROM [MedicalConditions] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
                End If
            Else
                scmdbuf = "SELECT " + m_SelectString122 + " FROM [MedicalConditions] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[MedicalConditionGUID] "
            End If

            cmMedicalConditionsSelect4 = connDefault.GetCommand(scmdbuf, False)
            If (cmMedicalConditionsSelect4.IDbCommand.Parameters.Count = 0) Then
                cmMedicalConditionsSelect4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicalConditionGUID", DbType.Guid))
            End If
            ' Binds the key from the cursor row, which FillByMedicalConditionGUID filled before
            ' the scan.
            cmMedicalConditionsSelect4.SetParameter(0, rowMedicalConditions.Item("MedicalConditionGUID"))
            MedicalConditionsSelect4 = cmMedicalConditionsSelect4.FetchData()
            ' Reset here; ScanLoadMedicalconditions sets it back to 1 only if the command reports
            ' a row.
            RcdFound122 = 0
            ScanLoadMedicalconditions()
            LoadDataMedicalconditions(maxRows)
        End Sub

        ''' <summary>
        ''' Same query shapes as ScanByMedicalConditionGUID, but with an empty WHERE clause and no
        ''' parameter, so the whole table is read in GUID order.
        ''' </summary>
        Private Sub ScanStartMedicalconditions(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = ""


            If maxRows >= 0 Then
                If startRow = 0 Then
                    scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString122 + "  FROM [MedicalConditions] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[MedicalConditionGUID]"
                Else
                    scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString122 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[MedicalConditionGUID] ) AS DK_PAGENUM   FROM [MedicalConditions] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
                End If
            Else
                scmdbuf = "SELECT " + m_SelectString122 + " FROM [MedicalConditions] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[MedicalConditionGUID] "
            End If

            cmMedicalConditionsSelect4 = connDefault.GetCommand(scmdbuf, False)
            MedicalConditionsSelect4 = cmMedicalConditionsSelect4.FetchData()
            RcdFound122 = 0

            ScanLoadMedicalconditions()
            LoadDataMedicalconditions(maxRows)
        End Sub

        ''' <summary>
        ''' Advances the shared reader and stores the result in the command's HasMoreRows, which
        ''' ScanLoadMedicalconditions then tests.
        ''' </summary>
        Private Sub ScanNextMedicalconditions()
            cmMedicalConditionsSelect4.HasMoreRows = MedicalConditionsSelect4.Read()
            RcdFound122 = 0
            ScanLoadMedicalconditions()
        End Sub

        ''' <summary>
        ''' Copies the reader's current row into rowMedicalConditions and sets RcdFound122 to 1.
        ''' When the reader has no row, the cursor row is left untouched and RcdFound122 keeps the
        ''' value the caller reset.
        ''' </summary>
        Private Sub ScanLoadMedicalconditions()
            Gx_mode = System.Data.StatementType.Select
            If cmMedicalConditionsSelect4.HasMoreRows Then
                RcdFound122 = 1
                rowMedicalConditions.Item("MedicalConditionGUID") = dsDefault.Db.GetGuid(MedicalConditionsSelect4, 0)
                rowMedicalConditions.Item("MedicalConditionDescription") = dsDefault.Db.GetString(MedicalConditionsSelect4, 1)
            End If
        End Sub

        ''' <summary>
        ''' Must run after the read loop; it is the only place where the scan reader is closed.
        ''' </summary>
        Private Sub ScanEndMedicalconditions()
            MedicalConditionsSelect4.Close()
        End Sub

        ''' <summary>
        ''' Raises Updating with the current Gx_mode. All three write helpers call it after the
        ''' concurrency check and before their SQL.
        ''' </summary>
        Private Sub AfterConfirmMedicalconditions()
            OnMedicalConditionsUpdating(New MedicalConditionsEventArgs(rowMedicalConditions, Gx_mode))
        End Sub

        Private Sub CreateNewRowMedicalconditions()
            rowMedicalConditions = MedicalConditionsSet.MedicalConditions.NewMedicalConditionsRow()

        End Sub

        ''' <summary>
        ''' A fresh row must exist before the scan starts, because ScanLoadMedicalconditions writes
        ''' into rowMedicalConditions rather than creating rows.
        ''' </summary>
        Private Sub LoadChildMedicalconditions(ByVal startRow As Integer, ByVal maxRows As Integer)
            CreateNewRowMedicalconditions()
            Dim oldEnforceConstraints As Boolean = Me.MedicalConditionsSet.EnforceConstraints
            ' BeginLoadData suspends notifications, index maintenance and constraints while rows
            ' are added, and EndLoadData turns them back on. The caller's EnforceConstraints
            ' setting is restored afterwards.
            Me.MedicalConditionsSet.MedicalConditions.BeginLoadData()
            ScanStartMedicalconditions(startRow, maxRows)
            Me.MedicalConditionsSet.MedicalConditions.EndLoadData()
            Me.MedicalConditionsSet.EnforceConstraints = oldEnforceConstraints
        End Sub

        ''' <summary>
        ''' Adds rows until the reader runs out or maxRows rows have been added. Each pass adds the
        ''' filled cursor row, makes a new empty row for the next read, and advances the reader.
        ''' </summary>
        Private Sub LoadDataMedicalconditions(ByVal maxRows As Integer)
            Dim bCont As Integer = 0
            If RcdFound122 <> 0 Then
                ScanLoadMedicalconditions()
                ' bCont starts at 0 and only grows, so a maxRows of -1 never stops the loop and
                ' the reader's end does. For example, maxRows 0 adds nothing, and maxRows 3 stops
                ' after three rows even if more were fetched.
                While RcdFound122 <> 0 AndAlso (maxRows <> bCont)
                    bCont += 1
                    LoadRowMedicalconditions()
                    ' A new row is created before the reader advances, so the row just added is
                    ' not overwritten by the next ScanLoadMedicalconditions.
                    CreateNewRowMedicalconditions()
                    ScanNextMedicalconditions()
                End While
            End If

            ' The loop can only end on a failed read, which reset RcdFound122 to 0, or on the page
            ' limit. Setting it back to 1 when any row was added lets FillByMedicalConditionGUID
            ' report success.
            If bCont > 0 Then
                RcdFound122 = 1
            End If

            ScanEndMedicalconditions()
            ' After the loop, the cursor field holds the unadded spare row, so it is pointed back
            ' at the last row actually in the table.
            If Me.MedicalConditionsSet.MedicalConditions.Count > 0 Then
                Me.rowMedicalConditions = Me.MedicalConditionsSet.MedicalConditions(Me.MedicalConditionsSet.MedicalConditions.Count - 1)
            End If
        End Sub


        ''' <summary>
        ''' Keyed counterpart of LoadChildMedicalconditions. It reuses the key row that its caller
        ''' set up instead of creating a new one, then points the cursor at the last loaded row.
        ''' </summary>
        Private Sub LoadByMedicalConditionGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

            Dim oldEnforceConstraints As Boolean = Me.MedicalConditionsSet.EnforceConstraints
            Me.MedicalConditionsSet.MedicalConditions.BeginLoadData()
            ScanByMedicalConditionGUID(startRow, maxRows)
            Me.MedicalConditionsSet.MedicalConditions.EndLoadData()
            Me.MedicalConditionsSet.EnforceConstraints = oldEnforceConstraints
            If Me.MedicalConditionsSet.MedicalConditions.Count > 0 Then
                Me.rowMedicalConditions = Me.MedicalConditionsSet.MedicalConditions(Me.MedicalConditionsSet.MedicalConditions.Count - 1)
            End If
        End Sub

        Private Sub AddRowMedicalconditions()
            Me.MedicalConditionsSet.MedicalConditions.AddMedicalConditionsRow(rowMedicalConditions)
        End Sub



        Private Sub OnMedicalConditionsUpdated(ByVal e As MedicalConditionsEventArgs)
            RaiseEvent MedicalConditionsUpdated(Me, e)
        End Sub

        Private Sub OnMedicalConditionsUpdating(ByVal e As MedicalConditionsEventArgs)
            RaiseEvent MedicalConditionsUpdating(Me, e)
        End Sub

        ''' <summary>
        ''' Disposes the DataStore built by InitializeMembers. Each entry point builds a new one, so
        ''' the instance can be used again afterwards.
        ''' </summary>
        Protected Sub Cleanup()
            dsDefault.Dispose()
        End Sub

        ''' <summary>
        ''' Resets the per-call scan and write state and loads the message resources used in
        ''' exception texts. If no transaction has been assigned, it picks one up from the thread's
        ''' named data slot.
        ''' </summary>
        Private Sub Initialize()
            resourceManager = Deklarit.Utils.ResourceManager.Instance
            resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
            RcdFound122 = 0
            scmdbuf = ""
            recordCount = 0
            _Gxremove = False
            m__MedicalConditionDescriptionOriginal = New Object

            IsModified = 0
            m_WhereString = ""
            If Transaction Is Nothing Then
                Transaction = CType(Threading.Thread.GetData(Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
            End If
        End Sub

        ''' <summary>
        ''' Carries the affected row and its statement type to handlers of the Updating and Updated
        ''' events.
        ''' </summary>
        Public Class MedicalConditionsEventArgs
            Inherits EventArgs

            Private m_statementType As StatementType
            Private m_dataRow As MedicalConditionsDataSet.MedicalConditionsRow

            Public Sub New(ByVal row As MedicalConditionsDataSet.MedicalConditionsRow, ByVal statementType As StatementType)
                m_dataRow = row
                m_statementType = statementType
            End Sub

            Public ReadOnly Property StatementType() As StatementType
                Get
                    Return Me.m_statementType
                End Get
            End Property

            Public Property Row() As MedicalConditionsDataSet.MedicalConditionsRow
                Get
                    Return Me.m_dataRow
                End Get
                Set(ByVal Value As MedicalConditionsDataSet.MedicalConditionsRow)
                    Me.m_dataRow = Value
                End Set
            End Property
        End Class

        ''' <summary>
        ''' Serializable exceptions specific to this table. Each passes its constructor arguments,
        ''' including the serialization pair, straight to its base exception.
        ''' </summary>
        <Serializable()> Public Class MedicalConditionsNotFoundException
            Inherits Deklarit.DataNotFoundException

            Public Sub New()
                MyBase.New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub

            Protected Sub New(ByVal info As  _
                System.Runtime.Serialization.SerializationInfo, ByVal context  _
                As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class

        <Serializable()> Public Class MedicalConditionsDataLockedException
            Inherits Deklarit.DataLockedException

            Public Sub New()
                MyBase.New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub

            Protected Sub New(ByVal info As  _
                System.Runtime.Serialization.SerializationInfo, ByVal context  _
                As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class
        <Serializable()> Public Class MedicalConditionsDataChangedException
            Inherits Deklarit.DataChangedException

            Public Sub New()
                MyBase.New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub

            Protected Sub New(ByVal info As  _
                System.Runtime.Serialization.SerializationInfo, ByVal context  _
                As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class
        <Serializable()> Public Class MedicalConditionsDuplicateKeyException
            Inherits Deklarit.DuplicateKeyException

            Public Sub New()
                MyBase.New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub

            Protected Sub New(ByVal info As  _
                System.Runtime.Serialization.SerializationInfo, ByVal context  _
                As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class
        <Serializable()> Public Class ClientMedicalConditionsInvalidDeleteException
            Inherits Deklarit.InvalidDeleteException

            Public Sub New()
                MyBase.New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub

            Protected Sub New(ByVal info As  _
                System.Runtime.Serialization.SerializationInfo, ByVal context  _
                As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class
        ''' <summary>
        ''' Signature shared by the Updating and Updated events; the sender is the adapter instance.
        ''' </summary>
        Public Delegate Sub MedicalConditionsUpdateEventHandler(ByVal sender As Object, ByVal e As MedicalConditionsEventArgs)
    End Class
End Namespace
