Namespace MPBF.SQL
    ''' <summary>
    ''' Represents the methods to fill a Deklarit dataset or to update the datasource.
    ''' </summary>
    Public Class AccessLevelsDataAdapter
        Implements System.Data.IDataAdapter, IAccessLevelsDataAdapter
        ''' <summary>
        ''' The Deklarit DataSet.
        ''' </summary>
        Private AccessLevelsSet As MPBF.AccessLevelsDataSet
        ''' <summary>
        ''' Represents a current transaction for the database connection.
        ''' </summary>
        Private daCurrentTransaction As Data.IDbTransaction
        ''' <summary>
        ''' Table Generic Interface
        ''' </summary>
        Private rowAccessLevels As MPBF.AccessLevelsDataSet.AccessLevelsRow ' For generic interface
        ''' <summary>
        ''' Holds the parameters for Fill.
        ''' </summary>
        Private fillDataParameters() As System.Data.Common.DbParameter
        ''' <summary>
        ''' Represents the SQL SELECT statement.
        ''' </summary>
        Private ReadOnly m_SelectString1 As String = "TM1.[AccessLevelID], TM1.[AccessLevel]" ' Select string 1

        ''' <summary>
        ''' Creates a new dataset, initializes the members and the data store.
        ''' </summary>
        Private Sub InitializeMembers()
            ' A fresh dataset is created on every call. The public methods then replace it with
            ' the caller's dataset.
            AccessLevelsSet = New MPBF.AccessLevelsDataSet()
            Initialize()
            ' The DataStore targets SQL Server through System.Data.SqlClient, using
            ' Configuration.ConnectionString and the shared transaction slot name.
            dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        End Sub
#Region "Interface implementation"
        ''' <summary>
        ''' Represents a database transaction.
        ''' </summary>
        Public Property Transaction() As System.Data.IDbTransaction Implements IAccessLevelsDataAdapter.Transaction
            Get
                Return daCurrentTransaction
            End Get
            Set(ByVal Value As System.Data.IDbTransaction)
                daCurrentTransaction = Value
            End Set
        End Property
        ''' <summary>
        ''' Represents the behaviour if the mapping between database columns and dataset columns not match.
        ''' </summary>
        Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
            Get
                ' This is fixed at Passthrough, and assignments are ignored.
                Return System.Data.MissingMappingAction.Passthrough
            End Get
            Set(ByVal Value As System.Data.MissingMappingAction)
            End Set
        End Property
        ''' <summary>
        ''' Represents the behaviour if the Dataset does not have the necessary structure.
        ''' </summary>
        Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
            Get
                ' This is fixed at Ignore, and assignments are ignored.
                Return System.Data.MissingSchemaAction.Ignore
            End Get
            Set(ByVal Value As System.Data.MissingSchemaAction)
            End Set
        End Property
        ''' <summary>
        ''' Represents a collection of mapping between tables and underliyng datatables.
        ''' </summary>
        Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
            Get
                ' A new empty collection is returned on each read, so mappings added to it are not
                ' kept.
                Return New Data.Common.DataTableMappingCollection()
            End Get
        End Property

        Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
            Dim tblR(dataSet.Tables.Count - 1) As System.Data.DataTable
            dataSet.Tables.CopyTo(tblR, 0)
            Return tblR
        End Function
#End Region
#Region "Custom functions and methods"
        ''' <summary>
        ''' Fill the data.
        ''' </summary>
        ''' <param name="dataSet">The Dataset to Fill.</param>
        ''' <param name="dataRecord">A dataRecord supplying the information.</param>
        ''' <returns>An Integer representing the records filled.</returns>
        Public Overridable Function Fill(ByVal dataSet As MPBF.AccessLevelsDataSet, ByVal dataRecord As Data.IDataRecord) As Integer
            ' The record must contain an AccessLevelID value convertible to Integer.
            Return Fill(dataSet, CType(dataRecord("AccessLevelID"), Integer))
        End Function
        ''' <summary>
        ''' Fill the data.
        ''' </summary>
        ''' <param name="dataSet">The DataSet to Fill.</param>
        ''' <param name="dataRecord">A dataRecord supplying the information.</param>
        ''' <returns>An Integer representing the records filled.</returns>
        Public Overridable Function Fill(ByVal dataSet As MPBF.AccessLevelsDataSet, ByVal dataRecord As System.Data.DataRow) As Integer
            ' The row must contain an AccessLevelID value convertible to Integer.
            Return Fill(dataSet, CType(dataRecord("AccessLevelID"), Integer))
        End Function
        ''' <summary>
        ''' Fill the data.
        ''' </summary>
        ''' <param name="dataSet">The DataSet to Fill.</param>
        ''' <param name="accessLevelID">The accessLevelID of the record Filled</param>
        ''' <returns>An Integer representing the records filled.</returns>
        Public Overridable Function Fill(ByVal dataSet As MPBF.AccessLevelsDataSet, ByVal accessLevelID As Integer) As Integer Implements IAccessLevelsDataAdapter.Fill
            ' A key with no matching row raises AccessLevelsNotFoundException. On success the
            ' method returns 0, not a row count.
            If Not FillByAccessLevelID(dataSet, accessLevelID) Then
                Throw New MPBF.SQL.AccessLevelsDataAdapter.AccessLevelsNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Access Levels")))
            End If
            Return 0
        End Function
        ''' <summary>
        ''' Fill all data.
        ''' </summary>
        ''' <param name="dataSet">The DataSet to Fill.</param>
        ''' <returns>An Integer representing the records filled.</returns>
        Public Overridable Function Fill(ByVal dataSet As MPBF.AccessLevelsDataSet) As Integer Implements IAccessLevelsDataAdapter.Fill
            If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
                ' After GetFillParameters has been called, Fill loads only the row whose key is in
                ' the first parameter's Value, and that Value must hold an integer.
                Fill(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString))
            Else
                Try
                    ' InitializeMembers creates a new dataset, resets state and builds a new
                    ' DataStore. The adapter keeps no connection from one call to the next.
                    InitializeMembers()
                    ' The current transaction, which may be Nothing, is passed when obtaining the
                    ' connection.
                    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                    AccessLevelsSet = dataSet
                    ' Passing startRow 0 and maxRows -1 loads every row, with no paging.
                    LoadChildAccesslevels(0, -1)
                    ' AcceptChanges marks the loaded rows Unchanged, so a later Update skips them.
                    DirectCast(dataSet, System.Data.DataSet).AcceptChanges()
                Finally
                    ' Cleanup disposes the DataStore whether or not the load succeeded.
                    Cleanup()
                End Try
            End If
            Return 0
        End Function
        ''' <summary>
        ''' Fill by PrimaryKey.
        ''' </summary>
        ''' <param name="dataSet">The DataSet to Fill.</param>
        ''' <param name="accessLevelID">Field value to fill.</param>
        ''' <returns>True if data were filled.</returns>
        Public Overridable Function FillByAccessLevelID(ByVal dataSet As MPBF.AccessLevelsDataSet, ByVal accessLevelID As Integer) As Boolean Implements IAccessLevelsDataAdapter.FillByAccessLevelID

            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                AccessLevelsSet = dataSet
                rowAccessLevels = AccessLevelsSet.AccessLevels.NewAccessLevelsRow
                rowAccessLevels.AccessLevelID = accessLevelID
                LoadByAccessLevelID(0, -1)
                Dataset.AcceptChanges()
            Finally
                Cleanup()
            End Try
            ' RcdFound1 is 1 only if the scan loaded at least one row with the requested key.
            If RcdFound1 = 0 Then
                Return False
            Else
                Return True
            End If
        End Function
#End Region
#Region "IDataAdapter Generic Interface"
        ''' <summary>
        ''' Fill all data in the provided generic dataset.
        ''' </summary>
        ''' <param name="dataSet">The DataSet to Fill.</param>
        ''' <returns>An Integer representing the records filled.</returns>
        Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements IAccessLevelsDataAdapter.Fill, Data.IDataAdapter.Fill
            AccessLevelsSet = TryCast(dataSet, AccessLevelsDataSet)
            If Not AccessLevelsSet Is Nothing Then
                ' A typed AccessLevelsDataSet is filled in place, and all rows are loaded.
                Return Fill(AccessLevelsSet)
            Else
                AccessLevelsSet = New MPBF.AccessLevelsDataSet()
                Fill(AccessLevelsSet)
                dataSet.Merge(AccessLevelsSet)
                Return 0
            End If
        End Function
#End Region
#Region "Deklarit custom special functions"
        ''' <summary>
        ''' startRow counts the rows to skip, starting from 0, and a negative maxRows loads all
        ''' rows. The return value is always 0.
        ''' </summary>
        Public Overridable Function FillPage(ByVal dataSet As MPBF.AccessLevelsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IAccessLevelsDataAdapter.FillPage
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                AccessLevelsSet = dataSet
                LoadChildAccesslevels(startRow, maxRows)
                DirectCast(dataSet, System.Data.DataSet).AcceptChanges()
            Finally
                Cleanup()
            End Try
            Return 0
        End Function
        ''' <summary>
        ''' Get the number of total records.
        ''' </summary>
        ''' <returns>The number of total records.</returns>
        Public Overridable Function GetRecordCount() As Integer Implements IAccessLevelsDataAdapter.GetRecordCount
            Try
                Dim localRecordCount As Integer
                ' Each count builds its own DataStore, which Cleanup disposes.
                InitializeMembers()
                localRecordCount = GetInternalRecordCount()
                Return localRecordCount
            Finally
                Cleanup()
            End Try
        End Function
        ''' <summary>
        ''' Internal get the number of total records.
        ''' </summary>
        ''' <returns>The number of total records.</returns>
        Private Function GetInternalRecordCount() As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            ' get the count 
            cmAccessLevelsSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [AccessLevels] WITH (NOLOCK) ", False)
            ' The count is read WITH (NOLOCK), so it can include rows from uncommitted
            ' transactions and may differ from a page read later.
            AccessLevelsSelect1 = cmAccessLevelsSelect1.FetchData()


            If AccessLevelsSelect1.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = AccessLevelsSelect1.GetInt32(0)
            End If
            AccessLevelsSelect1.Close()
            Return recordCount
        End Function
        ''' <summary>
        ''' Get the necessary fill parameters.
        ''' </summary>
        ''' <returns>An array containing the necessary fill parameters</returns>
        Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements IDataAdapter.GetFillParameters
            ' The parameter array is created once and cached. Callers set Value on the returned
            ' array, and Fill(dataSet) then reads it.
            If fillDataParameters Is Nothing Then
                Dim tmpFillParameter As System.Data.Common.DbParameter
                Dim dbProviderFactory As Data.Common.DbProviderFactory
                dbProviderFactory = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient")

                tmpFillParameter = dbProviderFactory.CreateParameter()
                tmpFillParameter.ParameterName = "AccessLevelID"
                tmpFillParameter.DbType = Data.DbType.Int32
                ' There is a single parameter, the Int32 key named AccessLevelID.
                fillDataParameters = New Data.Common.DbParameter() {tmpFillParameter}

            End If
            Return Me.fillDataParameters
        End Function
#End Region
        ''' <summary>
        ''' Update rows that have changed within the dataset. Delete record if marked for deletion.
        ''' </summary>
        ''' <param name="dataSet">The DataSet to Update.</param>
        ''' <returns>An Integer that represent the updated records.</returns>
        Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements IAccessLevelsDataAdapter.Update, Data.IDataAdapter.Update
            InitializeMembers()
            AccessLevelsSet = TryCast(dataSet, AccessLevelsDataSet)
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ' A dataset that is not an AccessLevelsDataSet instance, or is Nothing, is refused
            ' with ArgumentException.
            If Not AccessLevelsSet Is Nothing Then
                Try
                    ' All inserts, edits and deletes of this call share one transaction, so either
                    ' every changed row is saved or none is.
                    connDefault.BeginTransaction()
                    ' Every row of the table is visited, and unchanged rows are skipped. Added
                    ' rows are inserted, Deleted rows are deleted, and all other changed rows are
                    ' updated.
                    For Each rowAccessLevels In AccessLevelsSet.AccessLevels
                        If Deklarit.Data.Helpers.IsRowChanged(rowAccessLevels) Then
                            ' ReadRowAccesslevels must run first, because it sets Gx_mode, the
                            ' original value and the delete flag that the branches below rely on.
                            ReadRowAccesslevels()
                            If rowAccessLevels.RowState = Data.DataRowState.Added Then
                                InsertAccesslevels()
                            ElseIf Me._Gxremove Then
                                Delete()
                            Else
                                UpdateAccesslevels()
                            End If
                        End If
                    Next
                    ' This is reached only if every row succeeded. Any exception above skips it
                    ' and goes to the rollback, so the rows keep their pending state.
                    connDefault.Commit()
                    dataSet.AcceptChanges()
                Catch t As Exception
                    ' A failure on any row undoes every row already written in this call, and the
                    ' exception is then passed on to the caller.
                    connDefault.Rollback()
                    Throw t
                Finally
                    Cleanup()
                End Try
            Else
                Cleanup()
                Throw New ArgumentException(resourceManager.GetString("nulldset"))
            End If
            Return 0
        End Function
#Region "Data command section"
        ''' <summary>
        ''' Load the data command for the current data row.
        ''' </summary>
        Private Sub LoadRowAccesslevels()
            AddRowAccesslevels()
        End Sub
        ''' <summary>
        ''' Reads the current row, and saves the original primary key value.
        ''' </summary>
        Private Sub ReadRowAccesslevels()
            Gx_mode = Deklarit.Utils.Mode.FromRowState(rowAccessLevels.RowState)
            If rowAccessLevels.RowState <> Data.DataRowState.Added Then
                ' For edited or deleted rows, the Original version holds the value as it was
                ' loaded, and that is what the concurrency check compares. An Added row has no
                ' Original version, so its current value is used instead.
                m__AccessLevelOriginal = rowAccessLevels("AccessLevel", Data.DataRowVersion.Original)
            Else
                m__AccessLevelOriginal = rowAccessLevels("AccessLevel")
            End If
            ' This flag tells Update to route the row to Delete rather than UpdateAccesslevels.
            _Gxremove = rowAccessLevels.RowState = Data.DataRowState.Deleted

            If _Gxremove Then
                ' The current values of a Deleted DataRow cannot be read. The row is therefore
                ' replaced by a copy holding its Original values, and the concurrency check and
                ' the DELETE read the key from that copy.
                rowAccessLevels = CType(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowAccessLevels), MPBF.AccessLevelsDataSet.AccessLevelsRow)
            End If
        End Sub
        ''' <summary>
        ''' Gets records from the database.
        ''' </summary>
        Private Sub GetByPrimaryKey()
            Dim GetByPrimaryKeyAccesslevels As Deklarit.Data.ReadWriteCommand
            Dim AccessLevelsGetByPrimaryKeySelectReader As Data.IDataReader

            GetByPrimaryKeyAccesslevels = connDefault.GetCommand("SELECT [AccessLevelID], [AccessLevel] FROM [AccessLevels] WITH (NOLOCK) WHERE [AccessLevelID] = @AccessLevelID ", False)
            ' Parameters are added only when the command has none yet, so a command that already
            ' carries its parameters does not get duplicates.
            If GetByPrimaryKeyAccesslevels.IDbCommand.Parameters.Count = 0 Then
                GetByPrimaryKeyAccesslevels.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AccessLevelID", System.Data.DbType.Int32))
            End If
            GetByPrimaryKeyAccesslevels.SetParameter(0, rowAccessLevels("AccessLevelID"))
            AccessLevelsGetByPrimaryKeySelectReader = GetByPrimaryKeyAccesslevels.FetchData()
            If GetByPrimaryKeyAccesslevels.HasMoreRows Then
                RcdFound1 = 1
                rowAccessLevels("AccessLevelID") = dsDefault.Db.GetInt32(AccessLevelsGetByPrimaryKeySelectReader, 0)
                rowAccessLevels("AccessLevel") = dsDefault.Db.GetString(AccessLevelsGetByPrimaryKeySelectReader, 1)
                sMode1 = Gx_mode
                Gx_mode = System.Data.StatementType.Select
                Gx_mode = sMode1
            Else
                RcdFound1 = 0
            End If
            AccessLevelsGetByPrimaryKeySelectReader.Close()
        End Sub
        ''' <summary>
        ''' CheckOptimisticConcurrency tries to lock the row that is soon to be updated or deleted.
        ''' </summary>
        ''' <remarks>Only in case of a successful lock the subsequent update or delete can be executed, else raise an error condition.</remarks>
        Private Sub CheckOptimisticConcurrencyAccesslevels()
            ' The check only runs when Gx_mode is not Insert, so a new row is never compared or
            ' locked.
            If (Gx_mode <> System.Data.StatementType.Insert) Then
                Dim RcdL1 As Deklarit.Data.ReadWriteCommand
                Dim RcdL1SelectReader As Data.IDataReader

                ' UPDLOCK holds an update lock on the row until the transaction begun in Update
                ' ends. Other writers therefore cannot change the row between this check and the
                ' UPDATE or DELETE that follows it.
                RcdL1 = connDefault.GetCommand("SELECT [AccessLevelID], [AccessLevel] FROM [AccessLevels] WITH (UPDLOCK) WHERE [AccessLevelID] = @AccessLevelID ", False)
                If RcdL1.IDbCommand.Parameters.Count = 0 Then
                    RcdL1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AccessLevelID", System.Data.DbType.Int32))
                End If
                RcdL1.SetParameter(0, rowAccessLevels("AccessLevelID"))
                RcdL1SelectReader = RcdL1.FetchData()

                ' Locked means the row could not be locked. The reader is closed before throwing,
                ' so the connection is free for the rollback in Update.
                If RcdL1.Locked Then
                    RcdL1SelectReader.Close()
                    Throw New MPBF.SQL.AccessLevelsDataAdapter.AccessLevelsDataLockedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("AccessLevels")))
                End If

                ' The save is refused if the row no longer exists or if its AccessLevel in the
                ' database differs from m__AccessLevelOriginal, the value read when the dataset
                ' was loaded. This catches a concurrent edit instead of overwriting it. Only
                ' AccessLevel is compared, because the key is what locates the row.
                If Not RcdL1.HasMoreRows OrElse Not Deklarit.Utils.StringUtil.ObjectStringEquals(m__AccessLevelOriginal, dsDefault.Db.GetString(RcdL1SelectReader, 1)) Then
                    RcdL1SelectReader.Close()
                    Throw New MPBF.SQL.AccessLevelsDataAdapter.AccessLevelsDataChangedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("AccessLevels")))
                End If
                RcdL1SelectReader.Close()
            End If
        End Sub
        ''' <summary>
        ''' Insert the current row in the database.
        ''' </summary>
        Private Sub InsertAccesslevels()
            ' A row reaching this point is in Insert mode, so the concurrency check returns
            ' without querying.
            CheckOptimisticConcurrencyAccesslevels()
            ' AccessLevelsUpdating is raised after the concurrency check and before the statement
            ' runs. A handler that throws aborts the whole batch and causes a rollback.
            AfterConfirmAccesslevels()
            Dim InsertAccesslevelsInsertCommand As Deklarit.Data.ReadWriteCommand
            Dim InsertAccesslevelsInsertReader As Data.IDataReader

            ' AccessLevelID is not sent with the insert; the database assigns it.
            InsertAccesslevelsInsertCommand = connDefault.GetCommand("INSERT INTO [AccessLevels] ([AccessLevel]) VALUES (@AccessLevel); SELECT SCOPE_IDENTITY()", False)
            If InsertAccesslevelsInsertCommand.IDbCommand.Parameters.Count = 0 Then
                InsertAccesslevelsInsertCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AccessLevel", System.Data.DbType.AnsiString, 50))
            End If
            InsertAccesslevelsInsertCommand.ErrorMask = InsertAccesslevelsInsertCommand.ErrorMask Or Deklarit.Data.ErrorMask.PrimaryKeyDuplicated
            InsertAccesslevelsInsertCommand.SetParameter(0, rowAccessLevels("AccessLevel"))
            InsertAccesslevelsInsertReader = InsertAccesslevelsInsertCommand.FetchData()
            ' SCOPE_IDENTITY returns the identity produced by this INSERT as a numeric value,
            ' hence GetDecimal and the conversion, for example 17D becomes 17. The generated key
            ' is written back into the dataset row so the caller sees it.
            rowAccessLevels.AccessLevelID = Convert.ToInt32(InsertAccesslevelsInsertReader.GetDecimal(0))
            InsertAccesslevelsInsertReader.Close()
            ' AccessLevelsUpdated is raised after the new key has been copied into the row.
            OnAccessLevelsUpdated(New MPBF.SQL.AccessLevelsDataAdapter.AccessLevelsEventArgs(rowAccessLevels, System.Data.StatementType.Insert))
            EndLevelAccesslevels()
        End Sub
        ''' <summary>
        ''' Update the current row in the database.
        ''' </summary>
        Private Sub UpdateAccesslevels()
            CheckOptimisticConcurrencyAccesslevels()
            AfterConfirmAccesslevels()
            Dim UpdateAccesslevelsUpdateCommand As Deklarit.Data.ReadWriteCommand

            ' The WHERE clause matches on the key only; protection against concurrent edits comes
            ' from the locked check that runs just before.
            UpdateAccesslevelsUpdateCommand = connDefault.GetCommand("UPDATE [AccessLevels] SET [AccessLevel]=@AccessLevel " & _
                " WHERE [AccessLevelID] = @AccessLevelID", False)
            If UpdateAccesslevelsUpdateCommand.IDbCommand.Parameters.Count = 0 Then
                UpdateAccesslevelsUpdateCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AccessLevel", System.Data.DbType.AnsiString, 50))
                UpdateAccesslevelsUpdateCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AccessLevelID", System.Data.DbType.Int32))
            End If
            UpdateAccesslevelsUpdateCommand.SetParameter(0, rowAccessLevels("AccessLevel"))
            UpdateAccesslevelsUpdateCommand.SetParameter(1, rowAccessLevels("AccessLevelID"))
            UpdateAccesslevelsUpdateCommand.ExecuteStmt()
            OnAccessLevelsUpdated(New MPBF.SQL.AccessLevelsDataAdapter.AccessLevelsEventArgs(rowAccessLevels, System.Data.StatementType.Update))
            EndLevelAccesslevels()
        End Sub
        ''' <summary>
        ''' Delete a row from the database.
        ''' </summary>
        Private Sub Delete()
            ' Delete mode is set before the concurrency check and the Updating event, because both
            ' read Gx_mode.
            Gx_mode = System.Data.StatementType.Delete
            CheckOptimisticConcurrencyAccesslevels()
            AfterConfirmAccesslevels()
            Dim AccesslevelsDeleteCommand As Deklarit.Data.ReadWriteCommand
            AccesslevelsDeleteCommand = connDefault.GetCommand("DELETE FROM [AccessLevels] " & _
                " WHERE [AccessLevelID] = @AccessLevelID", False)
            If AccesslevelsDeleteCommand.IDbCommand.Parameters.Count = 0 Then
                AccesslevelsDeleteCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AccessLevelID", System.Data.DbType.Int32))
            End If
            AccesslevelsDeleteCommand.ErrorMask = AccesslevelsDeleteCommand.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKeyViolated
            AccesslevelsDeleteCommand.SetParameter(0, rowAccessLevels("AccessLevelID"))
            AccesslevelsDeleteCommand.ExecuteStmt()
            ' When the DELETE fails on a foreign key, the Users table is searched for a user still
            ' using this level, and UsersInvalidDeleteException is thrown if one is found. If no
            ' such user is found, no exception is raised here.
            If AccesslevelsDeleteCommand.ForeignKeyError Then
                CheckDeleteErrorsAccesslevels()
            End If
            OnAccessLevelsUpdated(New MPBF.SQL.AccessLevelsDataAdapter.AccessLevelsEventArgs(rowAccessLevels, System.Data.StatementType.Delete))
            ' At this point rowAccessLevels is the copy made in ReadRowAccesslevels, not the row
            ' held by the caller's table.
            rowAccessLevels.Delete()
            ' Gx_mode is saved and restored around EndLevelAccesslevels, so it ends in the same
            ' mode it had before.
            sMode1 = Gx_mode
            Gx_mode = System.Data.StatementType.Delete
            EndLevelAccesslevels()
            Gx_mode = sMode1
        End Sub
        ''' <summary>
        ''' Check delete errors before and after delete row.
        ''' </summary>
        Private Sub CheckDeleteErrorsAccesslevels()
            Dim CheckDeleteErrorsAccesslevelsDeleteReader As Data.IDataReader
            Dim CheckDeleteErrorsAccesslevelsDeleteCommand As Deklarit.Data.ReadWriteCommand

            ' One referencing user is enough to refuse the delete, hence TOP 1. NOLOCK lets the
            ' search see rows from uncommitted transactions.
            CheckDeleteErrorsAccesslevelsDeleteCommand = connDefault.GetCommand("SELECT TOP 1 [UserID] FROM [Users] WITH (NOLOCK) WHERE [AccessLevelID] = @AccessLevelID ", False)
            If CheckDeleteErrorsAccesslevelsDeleteCommand.IDbCommand.Parameters.Count = 0 Then
                CheckDeleteErrorsAccesslevelsDeleteCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AccessLevelID", System.Data.DbType.Int32))
            End If
            CheckDeleteErrorsAccesslevelsDeleteCommand.SetParameter(0, rowAccessLevels("AccessLevelID"))
            CheckDeleteErrorsAccesslevelsDeleteReader = CheckDeleteErrorsAccesslevelsDeleteCommand.FetchData()

            If CheckDeleteErrorsAccesslevelsDeleteCommand.HasMoreRows Then
                CheckDeleteErrorsAccesslevelsDeleteReader.Close()
                Throw New MPBF.SQL.AccessLevelsDataAdapter.UsersInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Users"))
            End If
            CheckDeleteErrorsAccesslevelsDeleteReader.Close()
        End Sub
        ''' <summary>
        ''' Executes statements or methods that should be called at the end of a level.
        ''' </summary>
        Private Sub EndLevelAccesslevels()
            ' The modified flag is cleared after each row, so the next row starts clean.
            IsModified = 0
        End Sub
#End Region
#Region "Select command section"
        ''' <summary>
        ''' Scans records from the database in order to retrieve the page of data required.
        ''' </summary>
        ''' <param name="startRow">Represents the start row of the wanted page</param>
        ''' <param name="maxRows">Represents the maximum dimension of the wanted page</param>
        Private Sub ScanByAccessLevelID(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = " WHERE TM1.[AccessLevelID] = @AccessLevelID"
            ' A negative maxRows means no paging, so every matching row is read. When startRow is
            ' 0, TOP is enough. Otherwise ROW_NUMBER numbers the rows by key and keeps rows
            ' startRow+1 to startRow+maxRows. For example, startRow 20 and maxRows 10 give rows 21
            ' to 30.
            If (maxRows >= 0) Then
                ' Conditioned statement, applied only if startRow =0
                If startRow = 0 Then
                    scmdbuf = "SELECT TOP " & maxRows.ToString & "  " & m_SelectString1 & "  FROM [AccessLevels] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[AccessLevelID]"
                Else
                    scmdbuf = " SELECT * FROM ( " & _
                    "SELECT  " & m_SelectString1 & ", " & _
                    "ROW_NUMBER() OVER  (  ORDER BY TM1.[AccessLevelID] ) AS DK_PAGENUM  " & _
                    " FROM [AccessLevels] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & CStr(startRow + 1).ToString & " AND " & CStr(startRow + maxRows).ToString
                End If
            Else
                ' Unconditioned statement - no paging was required
                scmdbuf = "SELECT " & m_SelectString1 & " FROM [AccessLevels] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[AccessLevelID] "
            End If

            cmAccessLevelsSelect4 = connDefault.GetCommand(scmdbuf, False)
            If cmAccessLevelsSelect4.IDbCommand.Parameters.Count = 0 Then
                cmAccessLevelsSelect4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AccessLevelID", System.Data.DbType.Int32))
            End If
            ' The key comes from rowAccessLevels, which FillByAccessLevelID sets before the load.
            cmAccessLevelsSelect4.SetParameter(0, rowAccessLevels("AccessLevelID"))
            AccessLevelsSelect4 = cmAccessLevelsSelect4.FetchData
            RcdFound1 = 0
            ScanLoadAccesslevels()
            LoadDataAccesslevels(maxRows)
        End Sub
        ''' <summary>
        ''' Navigates through the recordset in order to retrieve the first page of data required.
        ''' </summary>
        ''' <param name="startRow">Represents the start row of the wanted page</param>
        ''' <param name="maxRows">Represents the maximum dimension of the wanted page</param>
        Private Sub ScanStartAccesslevels(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = ""
            ' This uses the same paging rules as ScanByAccessLevelID but with no WHERE clause.
            ' With startRow 0 and maxRows 0, TOP 0 returns no rows.
            If (maxRows >= 0) Then
                ' Conditioned statement, applied only if startRow =0
                If startRow = 0 Then
                    scmdbuf = "SELECT TOP " & maxRows.ToString & "  " & m_SelectString1 & "  FROM [AccessLevels] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[AccessLevelID]"
                Else
                    scmdbuf = " SELECT * FROM ( " & _
                    "SELECT  " & m_SelectString1 & ", " & _
                    "ROW_NUMBER() OVER  (  ORDER BY TM1.[AccessLevelID] ) AS DK_PAGENUM  " & _
                    " FROM [AccessLevels] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & CStr(startRow + 1).ToString & " AND " & CStr(startRow + maxRows).ToString
                End If
            Else
                ' Unconditioned statement - no paging was required
                scmdbuf = "SELECT " & m_SelectString1 & " FROM [AccessLevels] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[AccessLevelID] "
            End If

            cmAccessLevelsSelect4 = connDefault.GetCommand(scmdbuf, False)
            AccessLevelsSelect4 = cmAccessLevelsSelect4.FetchData()
            RcdFound1 = 0
            ScanLoadAccesslevels()
            LoadDataAccesslevels(maxRows)
        End Sub
        ''' <summary>
        ''' Scans all the records from the cursor.
        ''' </summary>
        ''' <remarks>Scan is a loop-less statement, this is the way the loop is iterated</remarks>
        Private Sub ScanNextAccesslevels()
            ' The result of Read becomes HasMoreRows, which ScanLoadAccesslevels checks before
            ' copying any values.
            cmAccessLevelsSelect4.HasMoreRows = AccessLevelsSelect4.Read()
            RcdFound1 = 0
            ScanLoadAccesslevels()
        End Sub
        ''' <summary>
        ''' Loads the data from the table reader into the dataset.
        ''' </summary>
        Private Sub ScanLoadAccesslevels()
            ' Rows loaded by a scan are treated as selects, not as pending changes.
            Gx_mode = System.Data.StatementType.Select
            If cmAccessLevelsSelect4.HasMoreRows Then
                RcdFound1 = 1
                rowAccessLevels("AccessLevelID") = dsDefault.Db.GetInt32(AccessLevelsSelect4, 0)
                rowAccessLevels("AccessLevel") = dsDefault.Db.GetString(AccessLevelsSelect4, 1)
            End If
        End Sub
        ''' <summary>
        ''' End of the scan.
        ''' </summary>
        Private Sub ScanEndAccesslevels()
            AccessLevelsSelect4.Close()
        End Sub
#End Region
        ''' <summary>
        ''' Uncommonly used events.
        ''' </summary>
        Private Sub AfterConfirmAccesslevels()
            OnAccessLevelsUpdating(New MPBF.SQL.AccessLevelsDataAdapter.AccessLevelsEventArgs(rowAccessLevels, Gx_mode))
        End Sub
        ''' <summary>
        ''' Creates a new row for a pending insert operation and initialize the key values.
        ''' </summary>
        Private Sub CreateNewRowAccesslevels()
            rowAccessLevels = AccessLevelsSet.AccessLevels.NewAccessLevelsRow()
        End Sub
        ''' <summary>
        ''' Navigates through the recordset in order to retrieve the first and next pages of data required.
        ''' </summary>
        ''' <param name="startRow">Represents the start row of the wanted page</param>
        ''' <param name="maxRows">Represents the maximum dimension of the wanted page</param>
        ''' <remarks>This method is really similar to the Load*** methods</remarks>
        Private Sub LoadChildAccesslevels(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim enforceConstraints As Boolean

            CreateNewRowAccesslevels()
            ' EnforceConstraints is saved before BeginLoadData and restored after EndLoadData, so
            ' the caller's setting survives the bulk load.
            enforceConstraints = AccessLevelsSet.EnforceConstraints
            AccessLevelsSet.AccessLevels.BeginLoadData()
            ' Load rows
            ScanStartAccesslevels(startRow, maxRows)
            AccessLevelsSet.AccessLevels.EndLoadData()
            AccessLevelsSet.EnforceConstraints = enforceConstraints
        End Sub
        ''' <summary>
        ''' Sub to manage the Move Next, implemented paging
        ''' </summary>
        Private Sub LoadDataAccesslevels(ByVal maxRows As Integer)
            Dim rcdCount As Integer
            rcdCount = 0
            If RcdFound1 <> 0 Then
                ScanLoadAccesslevels()
                ' With maxRows at -1, rcdCount never equals it, so the loop runs until the reader
                ' is empty. With a page size, the loop stops after that many rows.
                While RcdFound1 <> 0 AndAlso rcdCount <> maxRows
                    rcdCount = rcdCount + 1
                    ' Each row that was read is added to the table, and then a fresh detached row
                    ' is created to receive the next read. The last row created is never added.
                    LoadRowAccesslevels()
                    CreateNewRowAccesslevels()
                    ScanNextAccesslevels()
                End While
            End If
            ' RcdFound1 ends at 0 once the reader is exhausted. It is set back to 1 when any row
            ' was loaded, so FillByAccessLevelID reports the record as found.
            If rcdCount > 0 Then
                RcdFound1 = 1
            End If
            ScanEndAccesslevels()
            'set rowAccessLevels to the last row added (it will be the current)
            If AccessLevelsSet.AccessLevels.Count > 0 Then
                ' This points rowAccessLevels at the last row actually added, not at the spare
                ' detached row.
                rowAccessLevels = AccessLevelsSet.AccessLevels(AccessLevelsSet.AccessLevels.Count - 1)
            End If

        End Sub
        ''' <summary>
        ''' Fill by PrimaryKey.
        ''' </summary>
        ''' <param name="startRow">Represents the start row of the wanted page.</param>
        ''' <param name="maxRows">Represents the maximum dimension of the wanted page</param>
        Private Sub LoadByAccessLevelID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim enforceConstraints As Boolean
            ' This saves and restores EnforceConstraints in the same way as LoadChildAccesslevels.
            enforceConstraints = AccessLevelsSet.EnforceConstraints
            AccessLevelsSet.AccessLevels.BeginLoadData()
            ScanByAccessLevelID(startRow, maxRows)
            AccessLevelsSet.AccessLevels.EndLoadData()
            AccessLevelsSet.EnforceConstraints = enforceConstraints

            'set rowAccessLevels to the last row added (it will be the current)
            If AccessLevelsSet.AccessLevels.Count > 0 Then
                rowAccessLevels = AccessLevelsSet.AccessLevels(AccessLevelsSet.AccessLevels.Count - 1)
            End If

        End Sub
        ''' <summary>
        ''' Adds a new row to the dataset.
        ''' </summary>
        Private Sub AddRowAccesslevels()
            AccessLevelsSet.AccessLevels.AddAccessLevelsRow(rowAccessLevels)
        End Sub
        ''' <summary>
        ''' Occurs after a row is updated during Update.
        ''' </summary>
        Public Event AccessLevelsUpdated As AccessLevelsUpdateEventHandler
        ''' <summary>
        ''' Raises the AccessLevelsUpdated event.
        ''' </summary>
        ''' <param name="e">The AccessLevelsEventArgs containing the event data.</param>
        Private Sub OnAccessLevelsUpdated(ByVal e As AccessLevelsEventArgs)
            ' The event is raised only when at least one handler is attached.
            If Not (AccessLevelsUpdatedEvent Is Nothing) Then
                RaiseEvent AccessLevelsUpdated(Me, e)
            End If
        End Sub
        ''' <summary>
        ''' Occurs before a row is updated during Update
        ''' </summary>
        Public Event AccessLevelsUpdating As AccessLevelsUpdateEventHandler
        ''' <summary>
        ''' Raises the AccessLevelsUpdating event.
        ''' </summary>
        ''' <param name="e">The AccessLevelsEventArgs containing the event data. </param>
        Private Sub OnAccessLevelsUpdating(ByVal e As AccessLevelsEventArgs)
            If Not (AccessLevelsUpdatingEvent Is Nothing) Then
                RaiseEvent AccessLevelsUpdating(Me, e)
            End If
        End Sub
        Protected Sub Cleanup()
            ' The DataStore disposed here is the one built by InitializeMembers for the current
            ' call.
            dsDefault.Dispose()
        End Sub

        Private Sub Initialize()
            resourceManager = Deklarit.Utils.ResourceManager.Instance
            resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)
            RcdFound1 = 0
            scmdbuf = ""
            recordCount = 0
            _Gxremove = False
            ' This placeholder is always replaced by ReadRowAccesslevels before the concurrency
            ' check reads it.
            m__AccessLevelOriginal = New Object()
            IsModified = 0
            m_WhereString = ""
            If Transaction Is Nothing Then
                ' If no transaction was set through the property, one is taken from the thread's
                ' named data slot given by DeklaritTransaction.TransactionSlotName. It stays
                ' Nothing if the slot is empty.
                Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
            End If
        End Sub

        ''' <summary>
        ''' Event data carries the row and the statement type. For deletes, the row is the copy
        ''' holding the original values.
        ''' </summary>
        Public Class AccessLevelsEventArgs
            Inherits EventArgs
            Private m_statementType As System.Data.StatementType
            Private m_dataRow As MPBF.AccessLevelsDataSet.AccessLevelsRow
            Public Sub New(ByVal row As MPBF.AccessLevelsDataSet.AccessLevelsRow, ByVal statementType As System.Data.StatementType)
                m_dataRow = row
                m_statementType = statementType
            End Sub
            Public ReadOnly Property StatementType() As System.Data.StatementType
                Get
                    Return m_statementType
                End Get
            End Property
            Public Property Row() As MPBF.AccessLevelsDataSet.AccessLevelsRow
                Get
                    Return m_dataRow
                End Get
                Set(ByVal Value As MPBF.AccessLevelsDataSet.AccessLevelsRow)
                    m_dataRow = Value
                End Set
            End Property
        End Class

        ''' <summary>
        ''' Represents a not found record exception.
        ''' </summary>
        <Serializable()> _
        Public Class AccessLevelsNotFoundException
            Inherits Deklarit.DataNotFoundException

            ''' <summary>
            ''' Constructor.
            ''' </summary>
            Public Sub New()
                MyBase.New()
            End Sub

            ''' <summary>
            ''' Constructor.
            ''' </summary>
            ''' <param name="message">Message of the exception.</param>
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            ''' <summary>
            ''' Constructor.
            ''' </summary>
            ''' <param name="message">Message of the exception.</param>
            ''' <param name="inner">Inner Exception.</param>
            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub

            ''' <summary>
            ''' Constructor.
            ''' </summary>
            ''' <param name="info">Serialization info.</param>
            ''' <param name="context">Streaming context.</param>
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
             ByVal context As System.Runtime.Serialization.StreamingContext)
                ' This deserializing constructor lets the Serializable exception be rebuilt when
                ' it crosses a serialization boundary.
                MyBase.New(info, context)
            End Sub

        End Class
        ''' <summary>
        ''' Represents the exception thrown when a row is locked.
        ''' </summary>
        <Serializable()> _
        Public Class AccessLevelsDataLockedException
            Inherits Deklarit.DataLockedException

            ''' <summary>
            ''' Constructor.
            ''' </summary>
            Public Sub New()
                MyBase.New()
            End Sub

            ''' <summary>
            ''' Constructor.
            ''' </summary>
            ''' <param name="message">Message of the exception.</param>
            Public Sub New(ByVal message As String)
                MyBase.New(message)

            End Sub

            ''' <summary>
            ''' Constructor.
            ''' </summary>
            ''' <param name="message">Message of the exception.</param>
            ''' <param name="inner">Inner Exception.</param>
            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub

            ''' <summary>
            ''' Constructor.
            ''' </summary>
            ''' <param name="info">Serialization info.</param>
            ''' <param name="context">Streaming context.</param>
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
             ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub

        End Class
        ''' <summary>
        ''' Represent the Optimistic Lock exception thrown when a row is locked.
        ''' </summary>
        <Serializable()> _
            Public Class AccessLevelsDataChangedException
            Inherits Deklarit.DataChangedException

            ''' <summary>
            ''' Constructor.
            ''' </summary>
            Public Sub New()
                MyBase.New()
            End Sub

            ''' <summary>
            ''' Constructor.
            ''' </summary>
            ''' <param name="message">Message of the exception.</param>
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            ''' <summary>
            ''' Constructor.
            ''' </summary>
            ''' <param name="message">Message of the exception.</param>
            ''' <param name="inner">Inner Exception.</param>
            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub

            ''' <summary>
            ''' Constructor.
            ''' </summary>
            ''' <param name="info">Serialization info.</param>
            ''' <param name="context">Streaming context.</param>
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
             ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub

        End Class
        ''' <summary>
        ''' Represents the invalid delete exception thrown when a foreign key is violated.
        ''' </summary>
        <Serializable()> _
        Public Class UsersInvalidDeleteException
            Inherits Deklarit.InvalidDeleteException

            ''' <summary>
            ''' Constructor.
            ''' </summary>
            Public Sub New()
                MyBase.New()
            End Sub

            ''' <summary>
            ''' Constructor.
            ''' </summary>
            ''' <param name="message">Message of the exception.</param>
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            ''' <summary>
            ''' Constructor.
            ''' </summary>
            ''' <param name="message">Message of the exception.</param>
            ''' <param name="inner">Inner Exception.</param>
            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub

            ''' <summary>
            ''' Constructor.
            ''' </summary>
            ''' <param name="info">Serialization info.</param>
            ''' <param name="context">Streaming context.</param>
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
             ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub

        End Class

        ''' <summary>
        ''' This is the handler signature shared by AccessLevelsUpdating and AccessLevelsUpdated.
        ''' </summary>
        Public Delegate Sub AccessLevelsUpdateEventHandler(ByVal sender As Object, ByVal e As AccessLevelsEventArgs)
        ''' <summary>
        ''' Represents the command for the record count.
        ''' </summary>
        Private cmAccessLevelsSelect1 As Deklarit.Data.ReadWriteCommand
        ''' <summary>
        ''' AccessLevelsSelect1 is a DataReader that must be closed in case of error
        ''' </summary>
        Private AccessLevelsSelect1 As Data.IDataReader
        ''' <summary>
        ''' Represents the command for the Access Levels Select.
        ''' </summary>
        Private cmAccessLevelsSelect4 As Deklarit.Data.ReadWriteCommand
        ''' <summary>
        ''' AccessLevelsSelect4 is a DataReader that must be closed in case of error
        ''' </summary>
        Private AccessLevelsSelect4 As Data.IDataReader
        Private RcdFound1 As Int16
        Private IsModified As Int16
        Private recordCount As Integer
        Private scmdbuf As String
        Private m_WhereString As String
        Private _Gxremove As Boolean
        Private dsDefault As Deklarit.Data.DataStore
        Private resourceManager As System.Resources.ResourceManager
        Private resourceManagerTables As System.Resources.ResourceManager
        Private connDefault As Deklarit.Data.ReadWriteConnection
        Private Gx_mode As System.Data.StatementType
        Private sMode1 As System.Data.StatementType
        Private m__AccessLevelOriginal As Object ' Original primary key value(s)
    End Class
End Namespace
