' Moves rows of the StateRegion table between a SQL Server database and a typed
' StateRegionDataSet, through the standard IDataAdapter fill and update calls plus lookup by key,
' paging and counting. Each public operation first calls InitializeMembers to build a fresh
' DataStore and takes a connection tied to the current transaction. It then works through shared
' fields such as rowStateRegion, Gx_mode and RcdFound66, and ends with Cleanup, which disposes the
' store. Reads build a SELECT text in a scan method, then LoadDataStateregion copies reader rows
' one at a time into new typed rows. Update walks the changed rows inside one connection
' transaction, checks each update or delete against a locked re-read of the stored value, and
' raises StateRegionUpdating before and StateRegionUpdated after each write.
Imports System.Data
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Text
Imports System.Collections
Imports System.Data.Common
Imports System.Runtime.Serialization

Imports Deklarit.Utils
Imports Deklarit.Data

Namespace MPBF.SQL

	''' <summary>
	''' Every operation keeps its cursor row, mode and found flag in instance fields, so two
	''' overlapping calls on one instance would overwrite each other's state.
	''' </summary>
	Public Class StateRegionDataAdapter
		Implements System.Data.IDataAdapter
		Implements IStateRegionDataAdapter
		
		''' <summary>
		''' The data set being filled or updated; public methods point it at the caller's set, so
		''' loaded rows land there directly.
		''' </summary>
		Private StateRegionSet As StateRegionDataSet
		
		''' <summary>
		''' Passed to GetReadWriteConnection by every operation; when it is unset, Initialize fills
		''' it from the thread's named data slot.
		''' </summary>
		Private daCurrentTransaction As IDbTransaction		
		''' <summary>
		''' Cursor row shared by all steps: during loads it is a detached new row filled from the
		''' reader and then added; during Update it is the row being written, or a clone of its
		''' original values when the row is deleted.
		''' </summary>
		Private rowStateRegion As StateRegionDataSet.StateRegionRow
		''' <summary>
		''' Created on demand by GetFillParameters; once a caller sets its single StateID value, the
		''' parameterless Fill reads that one key instead of the whole table.
		''' </summary>
		Private fillDataParameters() As System.Data.Common.DbParameter
		
		
		''' <summary>
		''' Resets state and builds a new DataStore; Cleanup disposes the store, so this must run
		''' before each operation's GetReadWriteConnection call.
		''' </summary>
		Private Sub InitializeMembers()
			StateRegionSet = New StateRegionDataSet
			Initialize()
			dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", _
               Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        End Sub

        Property Transaction() As IDbTransaction
            Get
                Return daCurrentTransaction
            End Get
            Set(ByVal NewTransaction As IDbTransaction)
                daCurrentTransaction = NewTransaction
            End Set
        End Property

        ''' <summary>
        ''' The getter always reports Passthrough, and the setter discards whatever is assigned.
        ''' </summary>
        Property MissingMappingAction() As MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
            Get
                Return Data.MissingMappingAction.Passthrough
            End Get
            Set(ByVal newMissingMappingAction As MissingMappingAction)
                ' Do nothing
            End Set
        End Property

        ''' <summary>
        ''' The getter always reports Ignore, and the setter discards whatever is assigned.
        ''' </summary>
        Property MissingSchemaAction() As MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
            Get
                Return Data.MissingSchemaAction.Ignore
            End Get
            Set(ByVal newMissingSchemaAction As MissingSchemaAction)
                ' Do nothing
            End Set
        End Property

        ''' <summary>
        ''' Each read builds a new empty collection, so mappings a caller adds to it are not kept.
        ''' </summary>
        ReadOnly Property TableMappings() As ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
            Get
				Dim mappings As New DataTableMappingCollection
                Return mappings
            End Get
        End Property

        ''' <summary>
        ''' Reads no schema from the database: it returns the tables already in the given set, in
        ''' order, and ignores schemaType. An empty set gives an empty array, because the upper
        ''' bound is Count - 1 = -1.
        ''' </summary>
        Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
            Dim tables(dataSet.Tables.Count - 1) As DataTable
            dataSet.Tables.CopyTo(tables, 0)
            Return tables
        End Function

        ''' <summary>
        ''' Uses only the StateID column of the record; a missing column or a non-numeric value
        ''' fails in the lookup or in CInt before any database work.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As StateRegionDataSet, ByVal dataRecord As System.Data.IDataRecord) As Integer
            Return Fill(dataSet, CInt(dataRecord("StateID")))
        End Function

        Public Overridable Function Fill(ByVal dataSet As StateRegionDataSet, ByVal dataRecord As System.Data.DataRow) As Integer
            Return Fill(dataSet, CInt(dataRecord("StateID")))
        End Function

		''' <summary>
		''' Turns a missing key into StateRegionNotFoundException, with a message built from the
		''' "inex" resource and the table name; on success it returns 0, not a row count.
		''' </summary>
		Public Overridable Function Fill(ByVal dataSet As StateRegionDataSet, ByVal stateID As Integer) As Integer Implements IStateRegionDataAdapter.Fill
            If Not Me.FillByStateID(dataSet, stateID) Then
                Throw New StateRegionNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, _
                    resourceManagerMessages.GetString("inex"), resourceManagerTables.GetString("StateRegion")))
            End If
            Return 0
        End Function

		''' <summary>
		''' Either loads the single key held in the fill parameter or, when no value is set, loads
		''' the whole table unpaged.
		''' </summary>
		Public Overridable Function Fill(ByVal dataSet As StateRegionDataSet) As Integer Implements IStateRegionDataAdapter.Fill
            Dim workingDs As StateRegionDataSet
            ' When the cached parameter's Value is set, it must be an integer, otherwise Parse
            ' throws.
            If Not (fillDataParameters Is Nothing) AndAlso Not fillDataParameters(0).Value Is Nothing Then
                ' The keyed Fill's return value is dropped; a missing key still throws from inside
                ' it.
                Fill(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString))
            Else
                Try
					InitializeMembers()
					connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                    workingDs = dataSet
					StateRegionSet = workingDs
					' startRow 0 with maxRows -1 picks the unpaged ORDER BY branch in
					' ScanStartStateregion, and LoadDataStateregion then reads until the reader
					' runs out, because count never equals -1.
					LoadChildStateregion(0, -1)
					' Loaded rows are marked Unchanged so that a later Update does not treat them
					' as inserts.
					workingDs.AcceptChanges()
                Finally
                    Cleanup()
                End Try
            End If
            Return 0
        End Function

		''' <summary>
		''' Returns True when a row with this key exists and has been loaded into the set, False
		''' otherwise.
		''' </summary>
		Public Overridable Function FillByStateID(ByVal dataSet As StateRegionDataSet, ByVal stateID As Integer) As _
			Boolean Implements IStateRegionDataAdapter.FillByStateID
			InitializeMembers()
			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			
				StateRegionSet = dataSet

				' The detached row only carries the key into ScanByStateID's parameter; it is
				' added to the table only if the reader returns a row.
				rowStateRegion = StateRegionSet.StateRegion.NewStateRegionRow()
				rowStateRegion.StateID = stateID
			
				LoadByStateID(0, -1)
				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try
			
			' RcdFound66 is read after Cleanup; it is 1 when LoadDataStateregion added at least
			' one row.
			If (RcdFound66 = 0) Then
				Return False
			End If
			Return True
		End Function

        ''' <summary>
        ''' A typed set is filled in place; any other set receives a temporary typed set that is
        ''' filled and then merged into it, so the StateRegion table and its rows arrive through
        ''' Merge.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IStateRegionDataAdapter.Fill
            StateRegionSet = TryCast(dataSet, StateRegionDataSet)

			If Not StateRegionSet Is Nothing Then
                Return Fill(StateRegionSet)
            Else
                StateRegionSet = New StateRegionDataSet
                Fill(StateRegionSet)
                dataSet.Merge(StateRegionSet)
                Return 0
            End If
        End Function
		
		''' <summary>
		''' Example: startRow 20 and maxRows 10 give ROW_NUMBER rows 21 to 30, while startRow 0 and
		''' maxRows 10 use SELECT TOP 10. A negative maxRows loads every row whatever startRow is.
		''' </summary>
		Public Overridable Function FillPage(ByVal dataSet As StateRegionDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As _
			Integer Implements IStateRegionDataAdapter.FillPage
			InitializeMembers()
			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

				StateRegionSet = dataSet
				LoadChildStateregion(startRow, maxRows)
				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try
			Return 0
		End Function
		
		Public Overridable Function GetRecordCount() As Integer Implements IStateRegionDataAdapter.GetRecordCount
			Try
				InitializeMembers()
				Return GetInternalRecordCount()
			Finally
				Cleanup()
			End Try
		End Function
		
		''' <summary>
		''' Reads the single COUNT(*) cell, reports a DBNull result as 0, and also leaves the result
		''' in recordCount.
		''' </summary>
		Private Function GetInternalRecordCount() As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			cmStateRegionSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [StateRegion] WITH (NOLOCK) ", False)
			StateRegionSelect1 = cmStateRegionSelect1.FetchData
            If StateRegionSelect1.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = StateRegionSelect1.GetInt32(0)
            End If
            StateRegionSelect1.Close()
            Return recordCount
        End Function

		''' <summary>
		''' Builds the parameter once through the SqlClient provider factory and returns the same
		''' array on every later call, so a value the caller sets stays in effect for later Fill
		''' calls on this instance.
		''' </summary>
		Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
            If fillDataParameters Is Nothing Then
                Dim dbFactory As DbProviderFactory
                Dim parameter As System.Data.Common.DbParameter
                dbFactory = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient")
                parameter = dbFactory.CreateParameter
                parameter.ParameterName = "StateID"
                parameter.DbType = DbType.Int32
                Me.fillDataParameters = New System.Data.Common.DbParameter() {parameter}
            End If
            Return Me.fillDataParameters
        End Function

        ''' <summary>
        ''' Visits the rows of the StateRegion table in table order inside one transaction on the
        ''' connection; rows that Helpers.IsRowChanged reports as unchanged are skipped.
        ''' </summary>
        Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Update, IStateRegionDataAdapter.Update
            Dim workingDs As StateRegionDataSet
            Dim enumStateRegion As IEnumerator
            Dim modifiedRow As StateRegionDataSet.StateRegionRow

            InitializeMembers()
            ' A DataSet of any other type gives Nothing here and, like Nothing, reaches the
            ' ArgumentException below.
            workingDs = TryCast(dataSet, StateRegionDataSet)

            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            If Not (workingDs Is Nothing) Then
                Try
                    connDefault.BeginTransaction()
                    Try
						enumStateRegion = workingDs.StateRegion.GetEnumerator()
						Do While enumStateRegion.MoveNext()
							modifiedRow = CType(enumStateRegion.Current, StateRegionDataSet.StateRegionRow)
							rowStateRegion = modifiedRow
							If Helpers.IsRowChanged(rowStateRegion) Then
								' Sets Gx_mode, captures the StateRegion value the database is
								' expected to hold, and for a deleted row swaps in a clone with
								' the original values, because the current values of a Deleted row
								' cannot be read.
								ReadRowStateregion()
								If rowStateRegion.RowState = DataRowState.Added Then
									InsertStateregion()
								Else
									' The delete decision comes from _Gxremove, set from the row's
									' state before rowStateRegion may have been replaced by the
									' clone.
									If _Gxremove Then
										Delete()
									Else
										UpdateStateregion()
									End If
								End If
							End If
						Loop
                    Finally
                        If TypeOf enumStateRegion Is System.IDisposable Then
                            CType(enumStateRegion, System.IDisposable).Dispose()
                        End If
                    End Try

                    ' AcceptChanges runs only after every row and the commit succeeded. It removes
                    ' rows in Deleted state and marks added and modified rows Unchanged. A failure
                    ' inside the loop or in the commit leaves the rows pending.
                    connDefault.Commit()
                    dataSet.AcceptChanges()
                Catch e As System.Exception
                    connDefault.Rollback()
                    Throw e
                Finally
                    Cleanup()
                End Try
            Else
                ' This branch lies outside the Try whose Finally disposes the store, so it calls
                ' Cleanup itself before throwing.
                Cleanup()
                Throw New System.ArgumentException(resourceManagerMessages.GetString("nulldset"))
            End If

            Return 0
        End Function

        Private Sub LoadRowStateregion()
            AddRowStateregion()
        End Sub

        Private Sub ReadRowStateregion()
            Gx_mode = Mode.FromRowState(rowStateRegion.RowState)

			If rowStateRegion.RowState = DataRowState.Added Then
				' An added row has no Original version, so its current value is used; the
				' concurrency check skips inserts anyway.
				m__StateRegionOriginal = rowStateRegion("StateRegion")
			Else
				' For modified and deleted rows, the Original version is the value the database
				' should still hold if no one else changed it.
				m__StateRegionOriginal = rowStateRegion("StateRegion", DataRowVersion.Original)
			End If
			
			_Gxremove = (rowStateRegion.RowState = DataRowState.Deleted)
			If (_Gxremove) Then
				rowStateRegion = CType(DataSetUtil.CloneOriginalDataRow(rowStateRegion), _
                    StateRegionDataSet.StateRegionRow)
            End If
        End Sub

        ''' <summary>
        ''' Loads the row whose key is in rowStateRegion into that same row and sets RcdFound66 to 1
        ''' when found, 0 when not.
        ''' </summary>
        Private Sub GetByPrimaryKey()
			Dim cmd As ReadWriteCommand

			cmd = connDefault.GetCommand("SELECT [StateID], [StateRegion] FROM [StateRegion] WITH (NOLOCK) WHERE " & _
				"[StateID] = @StateID ", False)
			' Parameters are added only when the command has none, so the command never gets a
			' second @StateID.
			If cmd.IDbCommand.Parameters.Count = 0 Then
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@StateID", DbType.Int32))
            End If
			cmd.SetParameter(0, rowStateRegion("StateID"))
			Dim reader As IDataReader
			reader = cmd.FetchData()
			
            If cmd.HasMoreRows Then
                RcdFound66 = 1
                rowStateRegion("StateID") = dsDefault.Db.GetInt32(reader, 0)
                rowStateRegion("StateRegion") = dsDefault.Db.GetString(reader, 1)
                sMode66 = Gx_mode
                Gx_mode = StatementType.Select
                Gx_mode = sMode66
            Else
                RcdFound66 = 0
            End If
            reader.Close()
        End Sub

		''' <summary>
		''' For updates and deletes, re-reads the row with UPDLOCK so it stays locked for the rest
		''' of the transaction, then compares its StateRegion with the value captured by
		''' ReadRowStateregion; inserts skip all of this.
		''' </summary>
		Private Sub CheckOptimisticConcurrencyStateregion()
			Dim dr As IDataReader
			Dim newparms() As Object
			Dim cmd As ReadWriteCommand

            If Not Gx_mode = StatementType.Insert Then

                ' Check Optimistic concurrency
                ' Lock and read row from database

                cmd = connDefault.GetCommand("SELECT [StateID], [StateRegion] FROM [StateRegion] WITH (UPDLOCK) WHERE " & _
					"[StateID] = @StateID ", False)
				If cmd.IDbCommand.Parameters.Count = 0 Then
                    cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@StateID", DbType.Int32))
                End If
				cmd.SetParameter(0, rowStateRegion("StateID"))
                dr = cmd.FetchData()

                ' Check for errors

                If cmd.Locked Then
                    ' The reader is closed before throwing so the connection is free for the
                    ' rollback that Update performs.
                    dr.Close()
                    newparms = New Object() {resourceManagerTables.GetString("StateRegion")}
                    Throw New StateRegionDataLockedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, _
                    resourceManagerMessages.GetString("lock"), newparms))
                End If

                ' Check for updates

                If Not (cmd.HasMoreRows) OrElse _
					 Not (StringUtil.ObjectStringEquals(m__StateRegionOriginal, dsDefault.Db.GetString(dr, 1))) Then
                    dr.Close()
                    newparms = New Object() {resourceManagerTables.GetString("StateRegion")}
                    Throw New StateRegionDataChangedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, _
                        resourceManagerMessages.GetString("waschg"), newparms))
                End If

                dr.Close()
            End If
        End Sub

		''' <summary>
		''' The concurrency check does its work only when Gx_mode is not Insert, then
		''' StateRegionUpdating is raised before the SQL runs.
		''' </summary>
		Private Sub InsertStateregion()
			Dim cmd As ReadWriteCommand
			Dim dr As IDataReader

			CheckOptimisticConcurrencyStateregion()

			AfterConfirmStateregion()

			' StateID is not sent because the database assigns it; SELECT SCOPE_IDENTITY() in the
			' same batch returns it as a decimal, which is written back into the row before
			' StateRegionUpdated is raised.
			cmd = connDefault.GetCommand("INSERT INTO [StateRegion] ([StateRegion]) VALUES (@StateRegion); SELECT SCOPE_IDENTITY()", False)
            If cmd.IDbCommand.Parameters.Count = 0 Then
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@StateRegion", DbType.AnsiString, 100))
            End If

            cmd.ErrorMask = cmd.ErrorMask Or Deklarit.Data.ErrorMask.ErrNullKeyIgnored

			cmd.SetParameter(0, rowStateRegion("StateRegion"))
			dr = cmd.FetchData
			rowStateRegion.StateID = CInt(dr.GetDecimal(0))
			dr.Close()
			OnStateRegionUpdated(New StateRegionEventArgs(rowStateRegion, StatementType.Insert))

			EndLevelStateregion()
        End Sub

		''' <summary>
		''' Writes only the StateRegion column, located by StateID; the key itself never changes in
		''' an update.
		''' </summary>
		Private Sub UpdateStateregion()
            CheckOptimisticConcurrencyStateregion()
            AfterConfirmStateregion()
			
			Dim cmd As ReadWriteCommand
			cmd = connDefault.GetCommand("UPDATE [StateRegion] SET [StateRegion]=@StateRegion  WHERE [StateID] = @St" & _
				"ateID", False)

            If cmd.IDbCommand.Parameters.Count = 0 Then
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@StateRegion", DbType.AnsiString, 100))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@StateID", DbType.Int32))
            End If

            cmd.SetParameter(0, rowStateRegion("StateRegion"))
            cmd.SetParameter(1, rowStateRegion("StateID"))
            cmd.ExecuteStmt()

            OnStateRegionUpdated(New StateRegionEventArgs(rowStateRegion, StatementType.Update))
            EndLevelStateregion()
        End Sub

		''' <summary>
		''' Sets Gx_mode to Delete first, so the concurrency check runs and StateRegionUpdating
		''' reports a delete.
		''' </summary>
		Private Sub Delete()
			Gx_mode = StatementType.Delete
			
			Dim cmd As ReadWriteCommand
			
            CheckOptimisticConcurrencyStateregion()
            AfterConfirmStateregion()

			cmd = connDefault.GetCommand("DELETE FROM [StateRegion]  WHERE [StateID] = @StateID", False)
            If cmd.IDbCommand.Parameters.Count = 0 Then
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@StateID", DbType.Int32))
            End If
            cmd.ErrorMask = cmd.ErrorMask Or ErrorMask.ErrNoRecord Or ErrorMask.ForeignKey

            cmd.SetParameter(0, rowStateRegion("StateID"))
            cmd.ExecuteStmt()

            ' On a foreign-key failure the Postcode table is probed; if a postcode still refers to
            ' this state, PostcodeInvalidDeleteException is raised and Update rolls back.
            If (cmd.ForeignKeyError) Then
                CheckDeleteErrorsStateregion()
            End If

            OnStateRegionUpdated(New StateRegionEventArgs(rowStateRegion, StatementType.Delete))

            ' Acts on the row object held in rowStateRegion, which for a deletion is the clone
            ' made in ReadRowStateregion.
            rowStateRegion.Delete()
            sMode66 = Gx_mode
            Gx_mode = StatementType.Delete

            EndLevelStateregion()
            Gx_mode = sMode66
        End Sub

        ''' <summary>
        ''' TOP 1 is enough because a single referring Postcode row blocks the delete. When none is
        ''' found, the method returns and Delete continues on to StateRegionUpdated.
        ''' </summary>
        Private Sub CheckDeleteErrorsStateregion()
			Dim cmd As ReadWriteCommand
            cmd = connDefault.GetCommand("SELECT TOP 1 [PostcodeGUID] FROM [Postcode] WITH (NOLOCK) WHERE [StateID] " & _
				"= @StateID ", False)
            If cmd.IDbCommand.Parameters.Count = 0 Then
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@StateID", DbType.Int32))
            End If
            cmd.SetParameter(0, rowStateRegion("StateID"))
            Dim reader As IDataReader
            reader = cmd.FetchData
            If cmd.HasMoreRows Then
                reader.Close()
                Throw New PostcodeInvalidDeleteException(String.Format(resourceManagerMessages.GetString("del"), "Postcode"))
            End If
            reader.Close()
        End Sub

        ''' <summary>
        ''' Clears IsModified after each written row.
        ''' </summary>
        Private Sub EndLevelStateregion()
            IsModified = 0
        End Sub

        ''' <summary>
        ''' Builds the same three query shapes as ScanStartStateregion, but filtered to the StateID
        ''' held in rowStateRegion. Paging numbers are put into the text, while the key goes in as a
        ''' parameter.
        ''' </summary>
        Private Sub ScanByStateID(ByVal startRow As Integer, ByVal maxRows As Integer)
			m_WhereString = " WHERE TM1.[StateID] = @StateID"
            If (maxRows >= 0) Then
                If startRow = 0 Then
                    scmdbuf = "SELECT TOP " + maxRows.ToString + "  " + m_SelectString66 + "  FROM [StateRegion] TM1 W" & _
						"ITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[StateID]"
                Else
                    scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString66 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[S" & _
						"tateID] ) AS DK_PAGENUM   FROM [StateRegion] TM1 WITH (NOLOCK) " + m_WhereString + " ) A" & _
						"S DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString + " AND " + (startRow + maxRows).ToString
                End If
            Else
                scmdbuf = "SELECT " + m_SelectString66 + " FROM [StateRegion] TM1 WITH (NOLOCK)" + m_WhereString + " O" & _
					"RDER BY TM1.[StateID] "
            End If

			cmStateRegionSelect4 = connDefault.GetCommand(scmdbuf, False)	
			If cmStateRegionSelect4.IDbCommand.Parameters.Count = 0 Then
                cmStateRegionSelect4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@StateID", DbType.Int32))
            End If
			cmStateRegionSelect4.SetParameter(0, rowStateRegion("StateID"))
			StateRegionSelect4 = cmStateRegionSelect4.FetchData
            ' RcdFound66 is reset so that ScanLoadStateregion alone decides, from the reader's
            ' first position, whether a row was found.
            RcdFound66 = 0
            ScanLoadStateregion()
            LoadDataStateregion(maxRows)
        End Sub

        ''' <summary>
        ''' Example: maxRows 5 with startRow 0 gives SELECT TOP 5 ... ORDER BY TM1.[StateID];
        ''' startRow 5 gives the ROW_NUMBER form with BETWEEN 6 AND 10; maxRows -1 gives a plain
        ''' ordered SELECT of all rows.
        ''' </summary>
        Private Sub ScanStartStateregion(ByVal startRow As Integer, ByVal maxRows As Integer)
			m_WhereString = ""
            If (maxRows >= 0) Then
                If startRow = 0 Then
                    scmdbuf = "SELECT TOP " + maxRows.ToString + "  " + m_SelectString66 + "  FROM [StateRegion] TM1 W" & _
						"ITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[StateID]"
                Else
                    scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString66 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[S" & _
						"tateID] ) AS DK_PAGENUM   FROM [StateRegion] TM1 WITH (NOLOCK) " + m_WhereString + " ) A" & _
						"S DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString + " AND " + (startRow + maxRows).ToString
                End If
            Else
                scmdbuf = "SELECT " + m_SelectString66 + " FROM [StateRegion] TM1 WITH (NOLOCK)" + m_WhereString + " O" & _
					"RDER BY TM1.[StateID] "
            End If

            cmStateRegionSelect4 = connDefault.GetCommand(scmdbuf, False)
			StateRegionSelect4 = cmStateRegionSelect4.FetchData
            RcdFound66 = 0
            ScanLoadStateregion()
            LoadDataStateregion(maxRows)
        End Sub

        ''' <summary>
        ''' Advances the reader and stores the result in HasMoreRows, which ScanLoadStateregion then
        ''' tests.
        ''' </summary>
        Private Sub ScanNextStateregion()
			cmStateRegionSelect4.HasMoreRows = StateRegionSelect4.Read
            RcdFound66 = 0
            ScanLoadStateregion()
        End Sub

        ''' <summary>
        ''' Copies the reader's current row into rowStateRegion and sets RcdFound66 to 1; with no
        ''' current row it leaves RcdFound66 at the 0 its callers set.
        ''' </summary>
        Private Sub ScanLoadStateregion()
            Gx_mode = StatementType.Select
			If cmStateRegionSelect4.HasMoreRows Then
				RcdFound66 = 1
				rowStateRegion("StateID") = dsDefault.Db.GetInt32(StateRegionSelect4, 0)
				rowStateRegion("StateRegion") = dsDefault.Db.GetString(StateRegionSelect4, 1)
			End If
        End Sub

		Private Sub ScanEndStateregion()
			StateRegionSelect4.Close()
		End Sub
		
        ''' <summary>
        ''' Raised before each write and after the concurrency check, with the current Gx_mode; a
        ''' handler that throws ends the batch, and Update rolls back.
        ''' </summary>
        Private Sub AfterConfirmStateregion()
            OnStateRegionUpdating(New StateRegionEventArgs(rowStateRegion, Gx_mode))
        End Sub

        Private Sub CreateNewRowStateregion()
			rowStateRegion = StateRegionSet.StateRegion.NewStateRegionRow
		End Sub

		''' <summary>
		''' BeginLoadData suspends notifications, index upkeep and constraints while rows are added,
		''' and EndLoadData turns them back on. EnforceConstraints is then restored to the value
		''' saved before loading.
		''' </summary>
		Private Sub LoadChildStateregion(ByVal startRow As Integer, ByVal maxRows As Integer)
			CreateNewRowStateregion()
			Dim prevEnforceConstraints As Boolean = StateRegionSet.EnforceConstraints
            StateRegionSet.StateRegion.BeginLoadData()
			ScanStartStateregion(startRow, maxRows)
			StateRegionSet.StateRegion.EndLoadData()
			StateRegionSet.EnforceConstraints = prevEnforceConstraints
        End Sub

        ''' <summary>
        ''' ScanLoadStateregion runs again on the same reader position to fill the current detached
        ''' row. With maxRows 2 and three rows available, rows 1 and 2 are added and the loop stops
        ''' when count reaches 2, leaving row 3 unread. With maxRows -1, count never equals maxRows,
        ''' so reading stops only when RcdFound66 falls to 0.
        ''' </summary>
        Private Sub LoadDataStateregion(ByVal maxRows As Integer)
            Dim count As Integer
            count = 0
            If Not (RcdFound66 = 0) Then
                ScanLoadStateregion()
                While Not (RcdFound66 = 0) AndAlso Not (count = maxRows)
                    count = count + 1
                    LoadRowStateregion()
                    ' A fresh detached row follows each added row, so the next reader row does not
                    ' overwrite a row already in the table.
                    CreateNewRowStateregion()
                    ScanNextStateregion()
                End While
            End If
            ' Any added row marks the load as found, whatever state the last reader step left in
            ' RcdFound66.
            If count > 0 Then
                RcdFound66 = 1
            End If
            ScanEndStateregion()
            ' Leaves rowStateRegion pointing at the last row in the table instead of the trailing
            ' detached row.
            If StateRegionSet.StateRegion.Count > 0 Then
                rowStateRegion = StateRegionSet.StateRegion(StateRegionSet.StateRegion.Count - 1)
            End If
        End Sub
        
        ''' <summary>
        ''' Unlike LoadChildStateregion, no new row is created first: the detached row that already
        ''' holds the key receives the first reader row.
        ''' </summary>
        Private Sub LoadByStateID(ByVal startRow As Integer, ByVal maxRows As Integer)
			Dim prevEnforceConstraints As Boolean = StateRegionSet.EnforceConstraints
            StateRegionSet.StateRegion.BeginLoadData()
			ScanByStateID(startRow, maxRows)
			StateRegionSet.StateRegion.EndLoadData()
			StateRegionSet.EnforceConstraints = prevEnforceConstraints
			If StateRegionSet.StateRegion.Count > 0 Then
				rowStateRegion = StateRegionSet.StateRegion(StateRegionSet.StateRegion.Count - 1)
			End If
		End Sub

		Private Sub AddRowStateregion()
			StateRegionSet.StateRegion.AddStateRegionRow(rowStateRegion)
		End Sub

        ''' <summary>
        ''' Raised after each insert, update or delete statement, while the transaction is still
        ''' open; for inserts the row already carries its new StateID.
        ''' </summary>
        Public Event StateRegionUpdated As StateRegionUpdateEventHandler
        Private Sub OnStateRegionUpdated(ByVal e As StateRegionEventArgs)
            RaiseEvent StateRegionUpdated(Me, e)
        End Sub

        Public Event StateRegionUpdating As StateRegionUpdateEventHandler
        Private Sub OnStateRegionUpdating(ByVal e As StateRegionEventArgs)
            RaiseEvent StateRegionUpdating(Me, e)
        End Sub

        Public Delegate Sub StateRegionUpdateEventHandler(ByVal sender As Object, ByVal e As StateRegionEventArgs)

        ''' <summary>
        ''' Handlers receive the same row object that is about to be written, so values a
        ''' StateRegionUpdating handler changes in that row reach the SQL that follows; assigning a
        ''' new Row only changes the argument object.
        ''' </summary>
        Public Class StateRegionEventArgs
            Inherits EventArgs

            Public Sub New(ByVal row As StateRegionDataSet.StateRegionRow, ByVal statementType As StatementType)
                m_dataRow = row
                m_statementType = statementType
            End Sub

            Public ReadOnly Property StatementType() As StatementType
                Get
                    Return m_statementType
                End Get
            End Property

            Private m_statementType As StatementType

            Private m_dataRow As StateRegionDataSet.StateRegionRow
            Public Property Row() As StateRegionDataSet.StateRegionRow
                Get
                    Return m_dataRow
                End Get
                Set(ByVal Value As StateRegionDataSet.StateRegionRow)
                    m_dataRow = Value
                End Set
            End Property
        End Class

		''' <summary>
		''' Thrown by the keyed Fill when no row matches the requested StateID.
		''' </summary>
		<Serializable()> _
       Public Class StateRegionNotFoundException
            Inherits Deklarit.DataNotFoundException
            Public Sub New()
                MyBase.New
            End Sub
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub
            Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class

		''' <summary>
		''' Thrown when the UPDLOCK re-read reports the row as locked.
		''' </summary>
		<Serializable()> _
        Public Class StateRegionDataLockedException
            Inherits Deklarit.DataLockedException
            Public Sub New()
                MyBase.New
            End Sub
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub
            Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class

		''' <summary>
		''' Thrown when the re-read finds the row gone, or its StateRegion different from the value
		''' that was loaded.
		''' </summary>
		<Serializable()> _
        Public Class StateRegionDataChangedException
            Inherits Deklarit.DataChangedException
            Public Sub New()
                MyBase.New
            End Sub
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub
            Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class

		''' <summary>
		''' Thrown when a Postcode row still refers to the state being deleted.
		''' </summary>
		<Serializable()> _
        Public Class PostcodeInvalidDeleteException
            Inherits Deklarit.InvalidDeleteException
            Public Sub New()
                MyBase.New
            End Sub
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub
            Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class
        
        ''' <summary>
        ''' Column list shared by every scan query; its order must match the reader ordinals 0 and 1
        ''' used in ScanLoadStateregion.
        ''' </summary>
        Private ReadOnly m_SelectString66 As String = "TM1.[StateID], TM1.[StateRegion]"
		
        Private dsDefault As DataStore

		Private resourceManagerMessages As System.Resources.ResourceManager
		
		Private resourceManagerTables As System.Resources.ResourceManager
		
		''' <summary>
		''' Set to 1 when the last read produced a row and to 0 otherwise; both the load loop and
		''' FillByStateID's result depend on it.
		''' </summary>
		Private RcdFound66 As Short
		Private IsModified As Short
		
		Private recordCount As Integer
        Private scmdbuf As String
        Private m_WhereString As String
		
        Private _Gxremove As Boolean
		
		Private connDefault As ReadWriteConnection
		
		Private cmStateRegionSelect1 As ReadWriteCommand
		Private StateRegionSelect1 As IDataReader
		Private cmStateRegionSelect4 As ReadWriteCommand
		Private StateRegionSelect4 As IDataReader
		
        ''' <summary>
        ''' Gx_mode holds the statement kind of the current step; sMode66 briefly saves it while
        ''' another value is set.
        ''' </summary>
        Private Gx_mode, sMode66 As StatementType
		
		''' <summary>
		''' Value captured from the row before writing, compared against the database during the
		''' concurrency check.
		''' </summary>
		Private m__StateRegionOriginal As Object

        ''' <summary>
        ''' Called through InitializeMembers at the start of each operation. Resets the per-call
        ''' fields and, when no transaction has been assigned, takes the object stored in the
        ''' thread's named data slot.
        ''' </summary>
        Private Sub Initialize()
			resourceManagerMessages = Deklarit.Utils.ResourceManager.Instance
			resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
			RcdFound66 = 0
			scmdbuf = ""
			recordCount = 0
			_Gxremove = False
			m__StateRegionOriginal = New Object()
			IsModified = 0
			m_WhereString = ""

            If Transaction Is Nothing Then
                Transaction = Threading.Thread.GetData(Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
            End If
		End Sub

		''' <summary>
		''' Disposes the DataStore built by InitializeMembers; public operations call it from
		''' Finally blocks, so no store is kept between calls.
		''' </summary>
		Protected Sub Cleanup()
			dsDefault.Dispose()
		End Sub
		
	End Class
End Namespace
