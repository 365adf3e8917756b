' Loads rows of the PractitionerTypes table into a typed PractitionerTypesDataSet and writes
' changed rows back, implementing IDataAdapter for SQL Server through the Deklarit data layer.
' Every public database call first runs InitializeMembers to build a fresh DataStore and reset
' working fields, opens a connection bound to the current transaction, and disposes the store in
' Cleanup when done. Reads go through a scan chain that builds a SELECT, fetches a reader, copies
' each record into rowPractitionerTypes and adds it to the table. Update walks changed rows inside
' one database transaction, picking insert, update or delete by row state, and checks stored
' values against the row's originals before writing. Because the working fields are instance-wide
' and reset per call, calls on one instance must not overlap.
Option Explicit On 

Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Globalization
Imports System.Resources
Imports System.Text
Imports System.Configuration
Imports System.Data.Common
Imports Deklarit.Data
Imports Deklarit

Namespace MPBF.SQL

    ''' <summary>
    ''' Also implements the project's IPractitionerTypesDataAdapter, so most public members answer
    ''' both interfaces.
    ''' </summary>
    Public Class PractitionerTypesDataAdapter
        Implements IDataAdapter, vellaLix.MPBF.IPractitionerTypesDataAdapter

        ''' <summary>
        ''' Target dataset of the current call; each Fill or Update overwrites it with the caller's
        ''' set, and the scan methods add rows to its PractitionerTypes table.
        ''' </summary>
        Private PractitionerTypesSet As PractitionerTypesDataSet

        ''' <summary>
        ''' Explicit transaction set through Transaction; when Nothing, Initialize copies in the one
        ''' held in the thread's named data slot, and every GetReadWriteConnection call passes it
        ''' on.
        ''' </summary>
        Private daCurrentTransaction As IDbTransaction

        ''' <summary>
        ''' Working row shared by the scan and write methods: scans fill it before it is added,
        ''' FillByPractitionerTypeID uses it to carry the key into the query, and Update points it
        ''' at each changed row in turn.
        ''' </summary>
        Private rowPractitionerTypes As PractitionerTypesDataSet.PractitionerTypesRow

        ''' <summary>
        ''' Created lazily by GetFillParameters; once its single Value is set, the parameterless
        ''' typed Fill loads only that ID.
        ''' </summary>
        Private fillDataParameters() As DbParameter

        ''' <summary>
        ''' Column list used by every scan query; ScanLoadPractitionertypes reads by ordinal, so the
        ''' ID must stay first and the name second.
        ''' </summary>
        Private ReadOnly m_SelectString58 As String = "TM1.[PractitionerTypeID], TM1.[PractitionerType]" 
        
        ''' <summary>
        ''' Runs at the start of each database call so each one gets reset state and its own
        ''' DataStore; Initialize runs first so the transaction fallback is in place before the
        ''' store is built.
        ''' </summary>
        Private Sub InitializeMembers()
            PractitionerTypesSet = New PractitionerTypesDataSet()
            Initialize()
            dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        End Sub

        Public Property Transaction() As IDbTransaction
            Get
                Return daCurrentTransaction
            End Get
            Set(ByVal value As IDbTransaction)
                daCurrentTransaction = value
            End Set
        End Property

        ''' <summary>
        ''' Fixed at Passthrough; values assigned through the setter are discarded.
        ''' </summary>
        Public Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
            Get
                Return System.Data.MissingMappingAction.Passthrough
            End Get
            Set(ByVal value As MissingMappingAction)
            End Set
        End Property

        ''' <summary>
        ''' Fixed at Ignore; values assigned through the setter are discarded.
        ''' </summary>
        Public Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
            Get
                Return System.Data.MissingSchemaAction.Ignore
            End Get
            Set(ByVal value As MissingSchemaAction)
            End Set
        End Property

        ''' <summary>
        ''' Builds a new, empty collection on every read, so mappings added to it are not held, and
        ''' no method here reads it.
        ''' </summary>
        Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
            Get
                Dim collTable As System.Data.Common.DataTableMappingCollection
                collTable = New System.Data.Common.DataTableMappingCollection()
                Return collTable
            End Get
        End Property

        ''' <summary>
        ''' Runs no query and ignores schemaType: it returns the tables already in dataSet as an
        ''' array, which is empty for a set with no tables because the upper bound Count - 1 is then
        ''' -1.
        ''' </summary>
        Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements IDataAdapter.FillSchema
            Dim _dataTables(dataSet.Tables.Count - 1) As DataTable
            dataSet.Tables.CopyTo(_dataTables, 0)
            Return _dataTables
        End Function

        ''' <summary>
        ''' Reads the PractitionerTypeID column from the record and delegates to the ID overload, so
        ''' a record without that column, or whose value does not convert to Integer, fails before
        ''' any database work.
        ''' </summary>
        Public Overridable Overloads Function Fill(ByVal dataSet As PractitionerTypesDataSet, ByVal dataRecord As IDataRecord) As Integer
            Return Fill(dataSet, CType(dataRecord("PractitionerTypeID"), Integer))
        End Function

        ''' <summary>
        ''' Same as the IDataRecord overload, taking the key from a DataRow.
        ''' </summary>
        Public Overridable Overloads Function Fill(ByVal dataSet As PractitionerTypesDataSet, ByVal dataRecord As DataRow) As Integer
            Return Fill(dataSet, CType(dataRecord("PractitionerTypeID"), Integer))
        End Function


        ''' <summary>
        ''' Wraps FillByPractitionerTypeID and turns a False result into
        ''' PractitionerTypesNotFoundException with a message built from resource strings; on
        ''' success it returns 0, not a row count.
        ''' </summary>
        Public Overridable Overloads Function Fill(ByVal dataSet As PractitionerTypesDataSet, ByVal practitionerTypeID As Integer) As Integer Implements IPractitionerTypesDataAdapter.Fill

            If Not FillByPractitionerTypeID(dataSet, practitionerTypeID) Then
                Throw New PractitionerTypesDataAdapter.PractitionerTypesNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Practitioner Types")))
            End If
            Return 0
        End Function

        Public Overridable Overloads Function Fill(ByVal dataSet As PractitionerTypesDataSet) As Integer Implements IPractitionerTypesDataAdapter.Fill

            ' Once GetFillParameters has been called and its Value set, this overload loads only the
            ' single type whose ID is in parameter 0. The Value must parse as Int32, and a missing
            ' ID throws PractitionerTypesNotFoundException.
            If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
                Fill(dataSet, Int32.Parse(fillDataParameters(0).Value.ToString()))
            Else
                Try

                    InitializeMembers()

                    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                    PractitionerTypesSet = dataSet

                    ' startRow 0 with maxRows -1 selects the unbounded query, so every row of the
                    ' table is loaded in ID order.
                    LoadChildPractitionertypes(0, -1)

                    ' AcceptChanges moves the newly added rows out of the Added state, so they no
                    ' longer count as pending changes.
                    dataSet.AcceptChanges()

                Finally
                    Cleanup()
                End Try
            End If
            Return 0
        End Function

        ''' <summary>
        ''' Returns True when a row matched. A detached new row carries the ID into
        ''' ScanByPractitionerTypeID, which fills that same row from the record and adds it; the
        ''' result comes from RcdFound58, which LoadDataPractitionertypes sets to 1 when it added
        ''' any row.
        ''' </summary>
        Public Overridable Function FillByPractitionerTypeID(ByVal dataSet As PractitionerTypesDataSet, ByVal practitionerTypeID As Integer) As Boolean Implements IPractitionerTypesDataAdapter.FillByPractitionerTypeID
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                PractitionerTypesSet = dataSet

                ' The new row is not yet in the table; it only holds the key for the query
                ' parameter until a match is loaded into it.
                rowPractitionerTypes = PractitionerTypesSet.PractitionerTypes.NewPractitionerTypesRow()

                rowPractitionerTypes.PractitionerTypeID = practitionerTypeID

                ' maxRows -1 picks the unbounded form of the keyed query.
                LoadByPractitionerTypeID(0, -1)

                dataSet.AcceptChanges()

            Finally
                Cleanup()
            End Try

            ' RcdFound58 is a plain field, so it still holds the scan result after Cleanup has
            ' disposed the store.
            If (RcdFound58 = 0) Then
                Return False
            End If
            Return True
        End Function

        ''' <summary>
        ''' Accepts any DataSet. A typed set is filled directly; any other set gets a temporary
        ''' typed set that is filled and then merged in, so the caller receives the
        ''' PractitionerTypes table and its rows. Null throws ArgumentNullException before any
        ''' database work.
        ''' </summary>
        Public Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, vellaLix.MPBF.IPractitionerTypesDataAdapter.Fill

            If dataSet Is Nothing Then
                Throw New ArgumentNullException("dataSet")
            End If

            PractitionerTypesSet = TryCast(dataSet, PractitionerTypesDataSet)

            If (Not (PractitionerTypesSet Is Nothing)) Then
                ' PractitionerTypesSet is declared as the typed set, so this resolves to the typed
                ' overload and honours a fill parameter value.
                Return Fill(PractitionerTypesSet)
            End If

            PractitionerTypesSet = New PractitionerTypesDataSet()

            Fill(PractitionerTypesSet)

            dataSet.Merge(PractitionerTypesSet)

            Return 0
        End Function

        ''' <summary>
        ''' Loads one page in ID order: startRow is the number of rows to skip and maxRows the page
        ''' size, a negative size meaning no limit. For example startRow 20 and maxRows 10 load the
        ''' 21st to 30th rows. Returns 0 whatever the number of rows loaded.
        ''' </summary>
        Public Overridable Function FillPage(ByVal dataSet As PractitionerTypesDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IPractitionerTypesDataAdapter.FillPage

            InitializeMembers()

            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                PractitionerTypesSet = dataSet


                LoadChildPractitionertypes(startRow, maxRows)

                dataSet.AcceptChanges()

            Finally
                Cleanup()
            End Try
            Return 0
        End Function

        ''' <summary>
        ''' Returns the table's row count using its own DataStore, disposed in the Finally.
        ''' </summary>
        Public Overridable Function GetRecordCount() As Integer Implements IPractitionerTypesDataAdapter.GetRecordCount
            Dim InternalRecordCount As Integer
            Try
                InitializeMembers()
                InternalRecordCount = GetInternalRecordCount()
            Finally
                Cleanup()
            End Try
            Return InternalRecordCount
        End Function

        ''' <summary>
        ''' The count is taken WITH (NOLOCK), so it can include rows other transactions have not yet
        ''' committed; a DBNull result is treated as 0.
        ''' </summary>
        Private Function GetInternalRecordCount() As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            cmPractitionerTypesSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [PractitionerTypes] WITH (NOLOCK) ", False)

            PractitionerTypesSelect1 = cmPractitionerTypesSelect1.FetchData

            If (PractitionerTypesSelect1.IsDBNull(0)) Then
                recordCount = 0
            Else
                recordCount = PractitionerTypesSelect1.GetInt32(0)
            End If
            PractitionerTypesSelect1.Close()
            Return recordCount
        End Function

        ''' <summary>
        ''' Builds the single Int32 parameter through the SqlClient provider factory on the first
        ''' call and returns the same array afterwards, so a Value set on it is what the
        ''' parameterless typed Fill later reads.
        ''' </summary>
        Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
            If fillDataParameters Is Nothing Then
                Dim dbFactory As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
                Dim dbParameter0 As DbParameter = dbFactory.CreateParameter()
                dbParameter0.ParameterName = "PractitionerTypeID"
                dbParameter0.DbType = DbType.Int32
                fillDataParameters = New DbParameter() {dbParameter0}
            End If
            Return fillDataParameters
        End Function

        ''' <summary>
        ''' Writes every changed row of the typed set in one database transaction: it commits and
        ''' accepts changes only when all rows succeed, otherwise it rolls back, rethrows and skips
        ''' AcceptChanges. Returns 0, not the number of affected rows.
        ''' </summary>
        Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update, vellaLix.MPBF.IPractitionerTypesDataAdapter.Update

            ' A Nothing argument stays Nothing here and leads to the ArgumentException branch
            ' below; a DataSet of another type fails this conversion with InvalidCastException.
            Dim typedSet As PractitionerTypesDataSet = dataSet

            InitializeMembers()

            PractitionerTypesSet = typedSet

            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            If (Not (PractitionerTypesSet Is Nothing)) Then

                Try
                    ' The transaction is begun on the connection obtained above, so all inserts,
                    ' updates and deletes below commit or roll back together.
                    connDefault.BeginTransaction()

                    Dim PractitionerTypesRow As PractitionerTypesDataSet.PractitionerTypesRow
                    For Each PractitionerTypesRow In PractitionerTypesSet.PractitionerTypes

                        rowPractitionerTypes = PractitionerTypesRow

                        ' Unchanged rows are skipped entirely, so no concurrency check or event
                        ' runs for them.
                        If (deklarit.Data.Helpers.IsRowChanged(rowPractitionerTypes)) Then

                            ' Must run first: it sets Gx_mode, records the original name for the
                            ' concurrency check, and swaps a deleted row for a copy of its
                            ' original values.
                            ReadRowPractitionertypes()

                            If (rowPractitionerTypes.RowState = DataRowState.Added) Then

                                InsertPractitionertypes()

                            Else
                                ' _Gxremove was set by ReadRowPractitionertypes from the Deleted
                                ' state; the remaining modified rows become UPDATE statements.
                                If (_Gxremove) Then

                                    Delete()

                                Else

                                    UpdatePractitionertypes()

                                End If
                            End If

                        End If
                    Next

                    connDefault.Commit()
                    ' AcceptChanges runs only after a successful commit, so the set's pending
                    ' changes remain when the commit fails.
                    dataSet.AcceptChanges()

                Catch e As Exception
                    connDefault.Rollback()
                    Throw e
                Finally
                    Cleanup()
                End Try
            Else
                ' Cleanup is needed here too because the store and connection were already
                ' obtained before the null check.
                Cleanup()
                Throw New ArgumentException(resourceManager.GetString("nulldset"))
            End If
            Return 0
        End Function

        Private Sub LoadRowPractitionertypes()
            AddRowPractitionertypes()
        End Sub

        ''' <summary>
        ''' Name as it was when the row was loaded, compared with the database value in
        ''' CheckOptimisticConcurrencyPractitionertypes.
        ''' </summary>
        Dim m__PractitionerTypeOriginal As Object

        ''' <summary>
        ''' Snapshots the row before its statement runs. For a modified or deleted row the Original
        ''' version of the name is kept, since that is the value the database is expected to still
        ''' hold; an added row has no Original version, so its current value is taken. A deleted
        ''' row's values cannot be read through its current version, so the row is replaced by a
        ''' copy built from its original values.
        ''' </summary>
        Private Sub ReadRowPractitionertypes()
            Gx_mode = deklarit.Utils.Mode.FromRowState(rowPractitionerTypes.RowState)

            If (Not (rowPractitionerTypes.RowState = DataRowState.Added)) Then
                m__PractitionerTypeOriginal = rowPractitionerTypes("PractitionerType", DataRowVersion.Original)
            Else
                m__PractitionerTypeOriginal = rowPractitionerTypes("PractitionerType")
            End If

            _Gxremove = (rowPractitionerTypes.RowState = DataRowState.Deleted)

            If (_Gxremove) Then
                rowPractitionerTypes = CType(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowPractitionerTypes), PractitionerTypesDataSet.PractitionerTypesRow)
            End If

        End Sub

        ''' <summary>
        ''' Reloads rowPractitionerTypes from the database by its current ID without locking,
        ''' setting RcdFound58 to 1 with the fetched values or to 0 when no row matches; Gx_mode
        ''' ends as it started.
        ''' </summary>
        Private Sub GetByPrimaryKey()
            Dim stmt As ReadWriteCommand = connDefault.GetCommand("SELECT [PractitionerTypeID], [PractitionerType] FROM [PractitionerTypes] WITH (NOLOCK) WHERE [PractitionerTypeID] = @PractitionerTypeID ", False)

            ' Parameters are added only when the command has none, so a command that already
            ' carries them is reused with just its value reset.
            If (stmt.IDbCommand.Parameters.Count = 0) Then
                stmt.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PractitionerTypeID", DbType.Int32))
            End If
            stmt.SetParameter(0, rowPractitionerTypes("PractitionerTypeID"))

            Dim dr As IDataReader = stmt.FetchData()

            If (stmt.HasMoreRows) Then

                RcdFound58 = 1

                rowPractitionerTypes("PractitionerTypeID") = dsDefault.Db.GetInt32(dr, 0)

                rowPractitionerTypes("PractitionerType") = dsDefault.Db.GetString(dr, 1)

                sMode58 = Gx_mode

                Gx_mode = System.Data.StatementType.Select

                Gx_mode = sMode58

            Else

                RcdFound58 = 0

            End If

            dr.Close()
        End Sub


        ''' <summary>
        ''' Guards updates and deletes: the row is read WITH (UPDLOCK) so it stays locked for the
        ''' rest of the transaction, and the write is refused when the lock cannot be taken, the row
        ''' is gone, or its PractitionerType no longer equals the original captured in
        ''' ReadRowPractitionertypes. For example, if the row was loaded as "Nurse" and another
        ''' session has since renamed it, DataChangedException is thrown and Update rolls back. When
        ''' Gx_mode is Insert there is no stored row to compare, so the check is skipped.
        ''' </summary>
        Private Sub CheckOptimisticConcurrencyPractitionertypes()
            If (Not (Gx_mode = System.Data.StatementType.Insert)) Then

                Dim stmt As ReadWriteCommand = connDefault.GetCommand("SELECT [PractitionerTypeID], [PractitionerType] FROM [PractitionerTypes] WITH (UPDLOCK) WHERE [PractitionerTypeID] = @PractitionerTypeID ", False)

                If (stmt.IDbCommand.Parameters.Count = 0) Then
                    stmt.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PractitionerTypeID", DbType.Int32))
                End If
                stmt.SetParameter(0, rowPractitionerTypes("PractitionerTypeID"))

                Dim dr As IDataReader = stmt.FetchData()


                If (stmt.Locked) Then
                    dr.Close()
                    Throw New PractitionerTypesDataAdapter.PractitionerTypesDataLockedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("PractitionerTypes")))
                End If

                If ((Not (stmt.HasMoreRows)) OrElse (Not (deklarit.Utils.StringUtil.ObjectStringEquals(m__PractitionerTypeOriginal, dsDefault.Db.GetString(dr, 1))))) Then
                    dr.Close()
                    Throw New PractitionerTypesDataAdapter.PractitionerTypesDataChangedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("PractitionerTypes")))
                End If
                dr.Close()
            End If
        End Sub

        ''' <summary>
        ''' Inserts the row's name and lets the database assign the key; SCOPE_IDENTITY returns a
        ''' numeric, read as Decimal and converted to Int32, then written back so the dataset row
        ''' carries the new ID. The Updating event fires before the statement and Updated after it,
        ''' with the ID already set.
        ''' </summary>
        Private Sub InsertPractitionertypes()
            CheckOptimisticConcurrencyPractitionertypes()

            AfterConfirmPractitionertypes()

            Dim stmt As ReadWriteCommand = connDefault.GetCommand("INSERT INTO [PractitionerTypes] ([PractitionerType]) VALUES (@PractitionerType); SELECT SCOPE_IDENTITY()", False)

            If (stmt.IDbCommand.Parameters.Count = 0) Then
                stmt.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PractitionerType", DbType.AnsiString, 50))
            End If

            stmt.ErrorMask = stmt.ErrorMask Or deklarit.Data.ErrorMask.UpdateReturnsDBValues

            stmt.SetParameter(0, rowPractitionerTypes("PractitionerType"))

            Dim dr As IDataReader = stmt.FetchData()

            rowPractitionerTypes.PractitionerTypeID = Convert.ToInt32(dr.GetDecimal(0))

            dr.Close()

            OnPractitionerTypesUpdated(New PractitionerTypesDataAdapter.PractitionerTypesEventArgs(rowPractitionerTypes, System.Data.StatementType.Insert))

            EndLevelPractitionertypes()
        End Sub


        ''' <summary>
        ''' Writes the name for the row's ID after the concurrency check has locked that row.
        ''' Parameters are bound by position: index 0 is the name and index 1 the ID, matching the
        ''' order they are added.
        ''' </summary>
        Private Sub UpdatePractitionertypes()
            CheckOptimisticConcurrencyPractitionertypes()

            AfterConfirmPractitionertypes()

            Dim stmt As ReadWriteCommand = connDefault.GetCommand("UPDATE [PractitionerTypes] SET [PractitionerType]=@PractitionerType  WHERE [PractitionerTypeID] = @PractitionerTypeID", False)

            If (stmt.IDbCommand.Parameters.Count = 0) Then
                stmt.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PractitionerType", DbType.AnsiString, 50))
                stmt.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PractitionerTypeID", DbType.Int32))
            End If

            stmt.SetParameter(0, rowPractitionerTypes("PractitionerType"))

            stmt.SetParameter(1, rowPractitionerTypes("PractitionerTypeID"))

            stmt.ExecuteStmt()

            OnPractitionerTypesUpdated(New PractitionerTypesDataAdapter.PractitionerTypesEventArgs(rowPractitionerTypes, System.Data.StatementType.Update))

            EndLevelPractitionertypes()
        End Sub


        ''' <summary>
        ''' True while the row being written came from the Deleted state; set per row by
        ''' ReadRowPractitionertypes.
        ''' </summary>
        Dim _Gxremove As Boolean

        ''' <summary>
        ''' Gx_mode is forced to Delete first, so the concurrency check runs and the Updating event
        ''' reports a delete. After the statement the working row is marked deleted and
        ''' EndLevelPractitionertypes runs with Gx_mode temporarily Delete, after which the previous
        ''' mode is restored.
        ''' </summary>
        Private Sub Delete()
            Gx_mode = System.Data.StatementType.Delete

            CheckOptimisticConcurrencyPractitionertypes()

            AfterConfirmPractitionertypes()

            Dim stmt As ReadWriteCommand = connDefault.GetCommand("DELETE FROM [PractitionerTypes]  WHERE [PractitionerTypeID] = @PractitionerTypeID", False)

            If (stmt.IDbCommand.Parameters.Count = 0) Then
                stmt.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PractitionerTypeID", DbType.Int32))
            End If

            stmt.ErrorMask = stmt.ErrorMask Or deklarit.Data.ErrorMask.DeleteSetDBMissingForSBR Or deklarit.Data.ErrorMask.ForeignKey

            stmt.SetParameter(0, rowPractitionerTypes("PractitionerTypeID"))

            stmt.ExecuteStmt()

            ' Only when the command reports a foreign-key error are referencing rows looked for;
            ' if none is found the delete goes on to the event and row deletion.
            If (stmt.ForeignKeyError) Then
                CheckDeleteErrorsPractitionertypes()
            End If

            OnPractitionerTypesUpdated(New PractitionerTypesDataAdapter.PractitionerTypesEventArgs(rowPractitionerTypes, System.Data.StatementType.Delete))

            rowPractitionerTypes.Delete()

            sMode58 = Gx_mode

            Gx_mode = System.Data.StatementType.Delete

            EndLevelPractitionertypes()

            Gx_mode = sMode58

        End Sub

        ''' <summary>
        ''' Looks for any DBFieldMapping row that still uses this PractitionerTypeID and throws
        ''' DBFieldMappingInvalidDeleteException when one exists, which makes Update roll back.
        ''' </summary>
        Private Sub CheckDeleteErrorsPractitionertypes()

            Dim stmt As ReadWriteCommand = connDefault.GetCommand("SELECT TOP 1 [DBFieldMappingID] FROM [DBFieldMapping] WITH (NOLOCK) WHERE [PractitionerTypeID] = @PractitionerTypeID ", False)

            If (stmt.IDbCommand.Parameters.Count = 0) Then
                stmt.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PractitionerTypeID", DbType.Int32))
            End If
            stmt.SetParameter(0, rowPractitionerTypes("PractitionerTypeID"))

            Dim dr As IDataReader = stmt.FetchData()

            If (stmt.HasMoreRows) Then
                dr.Close()
                Throw New PractitionerTypesDataAdapter.DBFieldMappingInvalidDeleteException(String.Format(resourceManager.GetString("del"), "DBFieldMapping"))
            End If
            dr.Close()
        End Sub

        ''' <summary>
        ''' Only clears IsModified; called at the end of every insert, update and delete.
        ''' </summary>
        Private Sub EndLevelPractitionertypes()
            IsModified = 0
        End Sub

        ''' <summary>
        ''' Uses the same query shapes as ScanStartPractitionertypes plus a WHERE on the working
        ''' row's ID, so at most the one matching row is returned. It fetches the reader, copies the
        ''' first record into rowPractitionerTypes and hands off to LoadDataPractitionertypes.
        ''' </summary>
        Private Sub ScanByPractitionerTypeID(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = " WHERE TM1.[PractitionerTypeID] = @PractitionerTypeID"

            If (maxRows >= 0) Then

                If (startRow = 0) Then

                    ' startRow 0 with a limit uses TOP; maxRows 5 gives SELECT TOP 5.
                    scmdbuf = "SELECT TOP " + maxRows.ToString + "  " + m_SelectString58 + "  FROM [PractitionerTypes] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[PractitionerTypeID]"

                Else

                    ' A later page numbers rows with ROW_NUMBER in ID order and keeps positions
                    ' startRow+1 through startRow+maxRows; startRow 20 and maxRows 10 give BETWEEN
                    ' 21 AND 30.
                    scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString58 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[PractitionerTypeID] ) AS DK_PAGENUM   FROM [PractitionerTypes] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()

                End If

            Else
                ' A negative maxRows, as the Fill overloads pass with -1, removes the limit.
                scmdbuf = "SELECT " + m_SelectString58 + " FROM [PractitionerTypes] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[PractitionerTypeID] "
            End If
            cmPractitionerTypesSelect4 = connDefault.GetCommand(scmdbuf, False)

            If (cmPractitionerTypesSelect4.IDbCommand.Parameters.Count = 0) Then
                cmPractitionerTypesSelect4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PractitionerTypeID", DbType.Int32))
            End If
            cmPractitionerTypesSelect4.SetParameter(0, rowPractitionerTypes("PractitionerTypeID"))

            ' The reader is held in a field because ScanNextPractitionertypes and
            ' ScanEndPractitionertypes read and close it later.
            PractitionerTypesSelect4 = cmPractitionerTypesSelect4.FetchData

            ' Reset so ScanLoadPractitionertypes alone decides whether a first record exists.
            RcdFound58 = 0

            ScanLoadPractitionertypes()

            LoadDataPractitionertypes(maxRows)
        End Sub

        ''' <summary>
        ''' Builds a SELECT over the whole table in ID order, limited by startRow and maxRows,
        ''' fetches the reader and loads the first record into rowPractitionerTypes before handing
        ''' off to LoadDataPractitionertypes.
        ''' </summary>
        Private Sub ScanStartPractitionertypes(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = ""

            If (maxRows >= 0) Then

                If (startRow = 0) Then

                    scmdbuf = "SELECT TOP " + maxRows.ToString + "  " + m_SelectString58 + "  FROM [PractitionerTypes] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[PractitionerTypeID]"

                Else

                    scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString58 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[PractitionerTypeID] ) AS DK_PAGENUM   FROM [PractitionerTypes] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()

                End If

            Else
                scmdbuf = "SELECT " + m_SelectString58 + " FROM [PractitionerTypes] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[PractitionerTypeID] "
            End If
            cmPractitionerTypesSelect4 = connDefault.GetCommand(scmdbuf, False)

            PractitionerTypesSelect4 = cmPractitionerTypesSelect4.FetchData

            RcdFound58 = 0

            ScanLoadPractitionertypes()

            LoadDataPractitionertypes(maxRows)
        End Sub

        ''' <summary>
        ''' Advances the shared reader, stores whether it found a record, then copies that record
        ''' into the working row.
        ''' </summary>
        Private Sub ScanNextPractitionertypes()

            cmPractitionerTypesSelect4.HasMoreRows = PractitionerTypesSelect4.Read()

            RcdFound58 = 0

            ScanLoadPractitionertypes()

        End Sub

        ''' <summary>
        ''' Copies the reader's current record into rowPractitionerTypes by ordinal and sets
        ''' RcdFound58 to 1; with no current record the row is untouched and RcdFound58 keeps what
        ''' the caller set.
        ''' </summary>
        Private Sub ScanLoadPractitionertypes()

            Gx_mode = System.Data.StatementType.Select

            If (cmPractitionerTypesSelect4.HasMoreRows) Then

                RcdFound58 = 1

                rowPractitionerTypes("PractitionerTypeID") = dsDefault.Db.GetInt32(PractitionerTypesSelect4, 0)

                rowPractitionerTypes("PractitionerType") = dsDefault.Db.GetString(PractitionerTypesSelect4, 1)

            End If
        End Sub

        Private Sub ScanEndPractitionertypes()
            PractitionerTypesSelect4.Close()
        End Sub

        ''' <summary>
        ''' Raises PractitionerTypesUpdating with the current mode before the row's values are bound
        ''' to the write statement, so a handler's changes to the row reach the database.
        ''' </summary>
        Private Sub AfterConfirmPractitionertypes()
            OnPractitionerTypesUpdating(New PractitionerTypesDataAdapter.PractitionerTypesEventArgs(rowPractitionerTypes, Gx_mode))
        End Sub

        ''' <summary>
        ''' Gives the scan a fresh detached row to fill; it enters the table only through
        ''' AddRowPractitionertypes.
        ''' </summary>
        Private Sub CreateNewRowPractitionertypes()
            rowPractitionerTypes = PractitionerTypesSet.PractitionerTypes.NewPractitionerTypesRow()
        End Sub

        ''' <summary>
        ''' Loads rows into a fresh working row while the table is in load mode, which suspends
        ''' notifications and constraint checks; EnforceConstraints is saved first and put back
        ''' afterwards.
        ''' </summary>
        Private Sub LoadChildPractitionertypes(ByVal startRow As Integer, ByVal maxRows As Integer)
            CreateNewRowPractitionertypes()

            Dim enforce As Boolean = PractitionerTypesSet.EnforceConstraints

            PractitionerTypesSet.PractitionerTypes.BeginLoadData()

            ScanStartPractitionertypes(startRow, maxRows)

            PractitionerTypesSet.PractitionerTypes.EndLoadData()

            PractitionerTypesSet.EnforceConstraints = enforce
        End Sub


        ''' <summary>
        ''' Copies scanned records into the table until the reader runs out or maxRows rows were
        ''' added; a negative maxRows never equals the count, so it means no limit. With three
        ''' records and maxRows 2, two rows are added and the loop exits before the third.
        ''' RcdFound58 ends as 1 when any row was added, the reader is closed, and
        ''' rowPractitionerTypes is left on the table's last row.
        ''' </summary>
        Private Sub LoadDataPractitionertypes(ByVal maxRows As Integer)
            Dim count As Integer = 0

            If (RcdFound58 <> 0) Then
                ' Copies the current record into the working row again; the scan method already
                ' did the same.
                ScanLoadPractitionertypes()

                Do While (RcdFound58 <> 0)

                    If (count = maxRows) Then
                        Exit Do
                    End If

                    count += 1

                    LoadRowPractitionertypes()

                    ' A new row is needed each pass because the previous one now belongs to the
                    ' table.
                    CreateNewRowPractitionertypes()

                    ScanNextPractitionertypes()
                Loop

            End If

            If (count > 0) Then
                RcdFound58 = 1
            End If

            ScanEndPractitionertypes()

            ' The table's last row, which may come from an earlier fill into the same set, becomes
            ' the working row.
            If (PractitionerTypesSet.PractitionerTypes.Count > 0) Then
                rowPractitionerTypes = PractitionerTypesSet.PractitionerTypes(PractitionerTypesSet.PractitionerTypes.Count - 1)
            End If
        End Sub

        ''' <summary>
        ''' Keyed counterpart of LoadChildPractitionertypes: it keeps the row the caller prepared,
        ''' since that row carries the ID parameter, instead of creating a new one.
        ''' </summary>
        Private Sub LoadByPractitionerTypeID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim enforce As Boolean = PractitionerTypesSet.EnforceConstraints
            PractitionerTypesSet.PractitionerTypes.BeginLoadData()
            ScanByPractitionerTypeID(startRow, maxRows)
            PractitionerTypesSet.PractitionerTypes.EndLoadData()
            PractitionerTypesSet.EnforceConstraints = enforce

            If (PractitionerTypesSet.PractitionerTypes.Count > 0) Then
                rowPractitionerTypes = PractitionerTypesSet.PractitionerTypes(PractitionerTypesSet.PractitionerTypes.Count - 1)
            End If

        End Sub

        Private Sub AddRowPractitionertypes()
            PractitionerTypesSet.PractitionerTypes.AddPractitionerTypesRow(rowPractitionerTypes)
        End Sub

        ''' <summary>
        ''' Raised after each insert, update or delete statement succeeds, with the row and
        ''' statement type.
        ''' </summary>
        Public Event PractitionerTypesUpdated As PractitionerTypesUpdateEventHandler

        Private Sub OnPractitionerTypesUpdated(ByVal e As PractitionerTypesDataAdapter.PractitionerTypesEventArgs)
            ' PractitionerTypesUpdatedEvent is the hidden delegate field Visual Basic generates
            ' for the event; it is Nothing when no handler is attached.
            If (Not PractitionerTypesUpdatedEvent Is Nothing) Then
                RaiseEvent PractitionerTypesUpdated(Me, e)
            End If
        End Sub

        ''' <summary>
        ''' Raised before each write statement; an exception thrown by a handler propagates to
        ''' Update, which then rolls back.
        ''' </summary>
        Public Event PractitionerTypesUpdating As PractitionerTypesUpdateEventHandler

        Private Sub OnPractitionerTypesUpdating(ByVal e As PractitionerTypesDataAdapter.PractitionerTypesEventArgs)
            If (Not PractitionerTypesUpdatingEvent Is Nothing) Then
                RaiseEvent PractitionerTypesUpdating(Me, e)
            End If
        End Sub

        ''' <summary>
        ''' Carries the affected row and statement type to both update events; Row is settable, so a
        ''' handler can replace the reference it sees.
        ''' </summary>
        Public Class PractitionerTypesEventArgs
            Inherits EventArgs
            Private m_statementType As StatementType
            Private m_dataRow As PractitionerTypesDataSet.PractitionerTypesRow

            Public Sub New(ByVal row As PractitionerTypesDataSet.PractitionerTypesRow, ByVal statementType As StatementType)
                Me.m_dataRow = row
                Me.m_statementType = statementType
            End Sub

            Public ReadOnly Property StatementType() As StatementType
                Get
                    Return m_statementType
                End Get
            End Property

            Public Property Row() As PractitionerTypesDataSet.PractitionerTypesRow
                Get
                    Return m_dataRow
                End Get
                Set(ByVal value As PractitionerTypesDataSet.PractitionerTypesRow)
                    m_dataRow = value
                End Set
            End Property
        End Class

        ''' <summary>
        ''' Thrown by Fill(dataSet, practitionerTypeID) when no row has the requested ID; the
        ''' protected constructor rebuilds the exception from serialized data.
        ''' </summary>
        <Serializable()> _
        Public Class PractitionerTypesNotFoundException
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

            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class

        ''' <summary>
        ''' Thrown when the UPDLOCK read in CheckOptimisticConcurrencyPractitionertypes reports the
        ''' row as locked.
        ''' </summary>
        <Serializable()> _
        Public Class PractitionerTypesDataLockedException
            Inherits Deklarit.DataLockedException
            Public Sub New()
                MyBase.New()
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
        ''' Thrown when the row to update or delete is missing or its name differs from the loaded
        ''' original.
        ''' </summary>
        <Serializable()> _
        Public Class PractitionerTypesDataChangedException
            Inherits Deklarit.DataChangedException
            Public Sub New()
                MyBase.New()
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
        ''' Thrown when a delete hits a foreign-key error and DBFieldMapping rows still refer to the
        ''' type.
        ''' </summary>
        <Serializable()> _
        Public Class DBFieldMappingInvalidDeleteException
            Inherits Deklarit.InvalidDeleteException
            Public Sub New()
                MyBase.New()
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
        ''' Signature shared by PractitionerTypesUpdating and PractitionerTypesUpdated.
        ''' </summary>
        Public Delegate Sub PractitionerTypesUpdateEventHandler(ByVal sender As Object, ByVal e As PractitionerTypesDataAdapter.PractitionerTypesEventArgs)

        '--GeneratorTemplate--
        Private dsDefault As Deklarit.Data.DataStore
        ''' <summary>
        ''' Library message source, looked up by short resource keys.
        ''' </summary>
        Private resourceManager As System.Resources.ResourceManager
        ''' <summary>
        ''' Table names for messages, read from the "Tables" resources of this assembly.
        ''' </summary>
        Private resourceManagerTables As System.Resources.ResourceManager
        Private connDefault As Deklarit.Data.ReadWriteConnection

        Private cmPractitionerTypesSelect1 As Deklarit.Data.ReadWriteCommand
        Private PractitionerTypesSelect1 As System.Data.IDataReader

        Private cmPractitionerTypesSelect4 As Deklarit.Data.ReadWriteCommand
        Private PractitionerTypesSelect4 As System.Data.IDataReader
        ''' <summary>
        ''' 1 when the last scan or key read found a row, 0 otherwise; FillByPractitionerTypeID
        ''' turns it into its Boolean result.
        ''' </summary>
        Dim RcdFound58 As Short
        Dim IsModified As Short
        Dim recordCount As Integer
        Dim scmdbuf As String
        Dim m_WhereString As String
        ''' <summary>
        ''' Statement kind of the row being processed; set from row state in
        ''' ReadRowPractitionertypes and passed to the Updating event.
        ''' </summary>
        Dim Gx_mode As System.Data.StatementType

        ''' <summary>
        ''' Disposes the DataStore created by InitializeMembers; the public database methods call it
        ''' from a Finally so the store is released even when the call fails.
        ''' </summary>
        Protected Sub Cleanup()
            dsDefault.Dispose()
        End Sub
        ''' <summary>
        ''' Holds Gx_mode while it is temporarily overridden so it can be restored.
        ''' </summary>
        Dim sMode58 As System.Data.StatementType
        ''' <summary>
        ''' Resets the working fields so values from a previous call do not carry over into the next
        ''' one.
        ''' </summary>
        Private Sub Initialize()
            resourceManager = Deklarit.Utils.ResourceManager.Instance
            resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)
            RcdFound58 = 0
            scmdbuf = ""
            recordCount = 0
            _Gxremove = False
            m__PractitionerTypeOriginal = New Object()
            IsModified = 0
            m_WhereString = ""


            ' We can use the locally defined transaction instance if it's set explicitly by the user, 
            ' otherwise drop down to the thread-storage version which will serve as a default in this instance
            If (Transaction Is Nothing) Then
                Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
            End If
        End Sub
        '--/GeneratorTemplate--

    End Class

End Namespace
