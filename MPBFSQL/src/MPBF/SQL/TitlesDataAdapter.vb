' Reads and writes rows of the Titles table (TitleGUID, Title) between SQL Server and a typed
' TitlesDataSet, and also serves as a plain IDataAdapter. The Fill methods build a SELECT, walk
' the reader with a skip-then-load loop into new rows and then accept the changes. Update walks
' the changed rows inside one connection transaction and sends each one to insert, update or
' delete code, raising TitlesUpdating before each statement and TitlesUpdated after it. Each
' public data method first calls InitializeMembers to get a fresh DataStore and reset counters,
' and disposes that store in Cleanup. Between those two calls, rowTitles, connDefault, RcdFound114
' and the open reader are shared instance fields, so one instance runs one call at a time.
Imports System.Text
Imports System.Reflection
Imports System.Threading
Imports System.Globalization
Imports System.Runtime.Serialization
Imports System.Resources

Imports System.Data.SqlClient

Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Utils
Imports Deklarit.Web
Imports Deklarit.EnterpriseLibrary.Security

Namespace MPBF.SQL
	''' <summary>
	''' The mapping and schema members required by IDataAdapter are fixed stubs; the real work is in
	''' the Fill, FillPage and Update methods.
	''' </summary>
	Public Class TitlesDataAdapter
		Implements System.Data.IDataAdapter, ITitlesDataAdapter

#Region "Declarations"
		' TitlesUpdated event is raised each time Titles data is updated.
		' Event listeners can validate and/or commit insert and updates from Titles
		Public Class TitlesEventArgs
			Inherits EventArgs

			Private m_statementType As StatementType
			Private m_dataRow As TitlesDataSet.TitlesRow

			' Constructor
			Public Sub New(ByVal row As TitlesDataSet.TitlesRow, ByVal statementType As StatementType)
				m_dataRow = row
				m_statementType = statementType
			End Sub

			Public ReadOnly Property StatementType() As StatementType
				Get
					Return m_statementType
				End Get
			End Property

			''' <summary>
			''' Setting Row changes only this event object; the adapter keeps using its own
			''' rowTitles field after the handler returns.
			''' </summary>
			Public Property Row() As TitlesDataSet.TitlesRow
				Get
					Return m_dataRow
				End Get
				Set(ByVal Value As TitlesDataSet.TitlesRow)
					m_dataRow = Value
				End Set
			End Property
		End Class


		' This typed data adapter contains a typed DataSet.
		Private TitlesSet As TitlesDataSet
		''' <summary>
		''' Passed to GetReadWriteConnection on every call; when still Nothing at initialization,
		''' Initialize fills it from the thread data slot.
		''' </summary>
		Private daCurrentTransaction As IDbTransaction
		''' <summary>
		''' Cursor row shared by the scan and write helpers, which read and write through this field
		''' instead of taking parameters.
		''' </summary>
		Dim rowTitles As TitlesDataSet.TitlesRow
		''' <summary>
		''' Created lazily by GetFillParameters; a non-Nothing Value in its first entry turns
		''' Fill(TitlesDataSet) into a single-title load.
		''' </summary>
		Dim fillDataParameters() As SqlParameter

		''' <summary>
		''' Column order matters: ScanLoadTitles and GetByPrimaryKey read ordinal 0 as the GUID and
		''' ordinal 1 as the title, and TM1 must match the alias in the FROM clause.
		''' </summary>
		Private ReadOnly m_SelectString114 As String = "TM1.[TitleGUID], TM1.[Title]"

		' The event listeners receive this type of event data from the data
		' adapter when the Titles data is updated.
		Public Delegate Sub TitlesUpdateEventHandler(ByVal sender As Object, ByVal e As TitlesEventArgs)


		Dim resourceManager As System.Resources.ResourceManager
		Dim resourceManagerTables As System.Resources.ResourceManager
		''' <summary>
		''' Set to 1 while the reader is positioned on a row and 0 otherwise; it drives the loops in
		''' LoadDataTitles and the result of FillByTitleGUID.
		''' </summary>
		Private RcdFound114 As Int16
		Private IsModified As Int16
		Dim recordCount As Integer
		Dim scmdbuf As String
		Dim m_WhereString As String
		''' <summary>
		''' True while the row being written was Deleted in the dataset; set by ReadRowTitles and
		''' read by Update.
		''' </summary>
		Dim _Gxremove As Boolean
		Dim connDefault As ReadWriteConnection

		''' <summary>
		''' The count query's command and reader; the "3" pair below is the scan cursor, which stays
		''' open across SkipNextTitles and ScanNextTitles until ScanEndTitles closes it.
		''' </summary>
		Dim cmTitlesSelect1 As ReadWriteCommand
		Dim TitlesSelect1 As IDataReader
		Dim cmTitlesSelect3 As ReadWriteCommand
		Dim TitlesSelect3 As IDataReader
		''' <summary>
		''' Statement kind reported to TitlesUpdating listeners through AfterConfirmTitles.
		''' </summary>
		Dim Gx_mode As StatementType
		Dim dsDefault As DataStore
		Dim sMode114 As StatementType

		''' <summary>
		''' Holds the Original version of Title for existing rows and the current value for added
		''' rows.
		''' </summary>
		Dim m__TitleOriginal As Object

#End Region ' Declarations

#Region "Constructors"

		Public Sub New()

		End Sub

#End Region

#Region "TableAdapter (starting with Deklarit V5.1)"

		''' <summary>
		''' Replaces TitlesSet with an empty dataset (callers then point it at their argument),
		''' resets counters, and builds a new DataStore from the configured connection string. It
		''' must run before any connection is requested, because Cleanup disposes the previous
		''' store.
		''' </summary>
		Private Sub InitializeMembers ()
			TitlesSet = New TitlesDataSet
			Initialize ()
			dsDefault = New DataStore (New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, _
				DeklaritTransaction.TransactionSlotName)
		End Sub

		Public Property Transaction As IDbTransaction Implements ITitlesDataAdapter.Transaction
			Get
				Return daCurrentTransaction
			End Get
			Set(ByVal value As IDbTransaction)
				daCurrentTransaction = value
			End Set
		End Property

		''' <summary>
		''' Always reports Passthrough; assignments are ignored.
		''' </summary>
		Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
			Get
				Return System.Data.MissingMappingAction.Passthrough
			End Get
			Set(ByVal Value As System.Data.MissingMappingAction)
				' unsupported
			End Set
		End Property

		''' <summary>
		''' Always reports Ignore; assignments are ignored.
		''' </summary>
		Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
			Get
				Return System.Data.MissingSchemaAction.Ignore
			End Get
			Set(ByVal Value As System.Data.MissingSchemaAction)
				' unsupported
			End Set
		End Property

		''' <summary>
		''' Returns a new empty collection on each get, so mappings added to it are not kept.
		''' </summary>
		Public ReadOnly Property TableMappings() As ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
			Get
				Dim tablemappingcollection As New System.Data.Common.DataTableMappingCollection()
				Return tablemappingcollection
			End Get
		End Property

		''' <summary>
		''' Queries nothing; returns the dataset's existing tables as an array. A dataset with no
		''' tables gives dt(-1), an empty array.
		''' </summary>
		Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
			' Here we'd have to implement the method according to what's necessary to fill the DataSet schema
			' Basically this was implemented as a stub to override the default implementation provided by the sqlCommand Object
			Dim dt(dataSet.Tables.Count - 1) As DataTable
			dataSet.Tables.CopyTo(dt, 0)
			Return dt
		End Function

		''' <summary>
		''' CType throws InvalidCastException when the TitleGUID column holds DBNull or any non-Guid
		''' value.
		''' </summary>
		Public Overridable Overloads Function Fill (ByVal dataSet As TitlesDataSet, ByVal dataRecord As IDataRecord) As Integer
			Return Fill (dataSet, CType (dataRecord("TitleGUID"), System.Guid))
		End Function

		Public Overridable Overloads Function Fill (ByVal dataSet As TitlesDataSet, ByVal dataRecord As DataRow) As Integer
			Return Fill (dataSet, CType (dataRecord("TitleGUID"), System.Guid))
		End Function

		''' <summary>
		''' Converts the Boolean result of FillByTitleGUID into TitlesNotFoundException with a
		''' localized message; on success it returns 0, not a row count.
		''' </summary>
		Public Overridable Overloads Function Fill (ByVal dataSet As TitlesDataSet, ByVal titleGUID As System.Guid) As Integer Implements ITitlesDataAdapter.Fill
			If Not FillByTitleGUID (dataSet, titleGUID) Then
				Throw New TitlesNotFoundException ( _
					String.Format (CultureInfo.InvariantCulture, resourceManager.GetString("inex"), _
						resourceManagerTables.GetString ("Titles")))
			End If

			Return 0
		End Function

		Public Overridable Overloads Function Fill(ByVal dataSet As TitlesDataSet) As Integer Implements ITitlesDataAdapter.Fill
			' Once GetFillParameters has been called and its Value set, every later Fill loads only
			' the title whose GUID is in that Value. It throws TitlesNotFoundException when no
			' such title exists.
			If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
				' We have to fill this dataset based on the parameters used in the most recent call
				Fill (dataSet, New System.Guid (fillDataParameters (0).Value.ToString ()))
			Else
				' The parameter branch above gets its own Cleanup through FillByTitleGUID, so only
				' this full-table branch needs the Try.
				Try
					' Reinitialize all the variables because we could be filling a dataset that has removed records (pagination)
					InitializeMembers()

					' The connection joins the current transaction when one is set.
					connDefault = dsDefault.GetReadWriteConnection (daCurrentTransaction)

					' Pointing TitlesSet at the caller's dataset makes the loaded rows land there
					' instead of in the empty set made by InitializeMembers.
					TitlesSet = dataSet
					' (0, -1) means skip nothing and take everything: rowCount starts at 0 and
					' only grows, so it never equals -1.
					LoadChildTitles (0, -1)
					' Marks the loaded rows Unchanged, so a later Update does not treat them as
					' inserts.
					dataSet.AcceptChanges()

				Finally
					Cleanup()
				End Try
			End If

			Return 0
		End Function

		''' <summary>
		''' Builds a detached row holding only the key so that ScanByTitleGUID can read the
		''' parameter from it. The result comes from RcdFound114 after Cleanup has run.
		''' </summary>
		Public Overridable Function FillByTitleGUID(ByVal dataSet As TitlesDataSet, ByVal titleGUID As System.Guid) As Boolean Implements ITitlesDataAdapter.FillByTitleGUID
			InitializeMembers()
			Try
				connDefault = dsDefault.GetReadWriteConnection (daCurrentTransaction)
				TitlesSet = dataSet
				' The row is not yet in the table; LoadRowTitles adds it only when the query
				' returns a match.
				rowTitles = TitlesSet.Titles.NewTitlesRow
				rowTitles.TitleGUID = titleGUID

				LoadByTitleGUID (0, -1)
				dataSet.AcceptChanges

			Finally
				Cleanup()
			End Try

			' LoadDataTitles leaves 1 here when at least one row was loaded. For a GUID with no
			' match, ScanLoadTitles never sets the flag, so this returns False.
			If RcdFound114 = 0 Then
				Return False
			Else
				Return True
			End If
		End Function

		''' <summary>
		''' A typed dataset is filled directly. Any other dataset gets a temporary TitlesDataSet
		''' that is filled and then merged into it; both paths return 0.
		''' </summary>
		Public Overridable Overloads Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, ITitlesDataAdapter.Fill
			' Verify that arguments are of the right type
			TitlesSet = TryCast (dataSet, TitlesDataSet)
			'Primary Fill
			If Not TitlesSet Is Nothing Then
				Return Fill(TitlesSet)
			Else
				TitlesSet = New TitlesDataSet

				' Fill the data set
				Fill (TitlesSet)

				' Now copy the TitlesSet contents into the dataSet argument
				' Merge it into the arg dataSet
				dataSet.Merge (TitlesSet)
				Return 0
			End If
		End Function

		''' <summary>
		''' Skipping happens on the client by reading and discarding rows in TitleGUID order. For
		''' example, startRow 20 and maxRows 10 load the 21st through 30th titles.
		''' </summary>
		Public Overridable Function FillPage (ByVal dataSet As TitlesDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements ITitlesDataAdapter.FillPage
			InitializeMembers()
			Try
				connDefault = dsDefault.GetReadWriteConnection (daCurrentTransaction)
				TitlesSet = dataSet

				LoadChildTitles (startRow, maxRows)
				dataSet.AcceptChanges()

			Finally
				Cleanup()
			End Try

			Return 0
		End Function

		''' <summary>
		''' Uses its own fresh DataStore and disposes it even if the count query throws.
		''' </summary>
		Public Overridable Function GetRecordCount () As Integer Implements ITitlesDataAdapter.GetRecordCount
			Dim result As Integer
			Try
				InitializeMembers ()
				result = GetInternalRecordCount ()

			Finally
				Cleanup ()
			End Try

			Return result
		End Function

		Private Function GetInternalRecordCount () As Integer
			connDefault = dsDefault.GetReadWriteConnection (daCurrentTransaction)
			cmTitlesSelect1 = connDefault.GetNewCommand ("SELECT COUNT(*) FROM [Titles] ", False)

			' FetchData hands back a reader already on its first row, as the direct column read
			' below and the HasMoreRows checks in the scans rely on.
			TitlesSelect1 = cmTitlesSelect1.FetchData ()
			' Falls back to 0 if the first column comes back as DBNull.
			If TitlesSelect1.IsDBNull (0) Then
				recordCount = 0
			Else
				recordCount = TitlesSelect1.GetInt32 (0)
			End If

			TitlesSelect1.Close ()

			Return recordCount
		End Function

		Public Overridable Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
			' Return the parameters used to retrieve the HLP and filter the load. This function can be used after the HLP is loaded
			If (fillDataParameters Is Nothing) Then
				Dim TitleGUID As New SqlParameter("@TitleGUID", SqlDbType.UniqueIdentifier)
				fillDataParameters = New SqlParameter() {TitleGUID}
			End If
			Return fillDataParameters
		End Function


		''' <summary>
		''' The whole batch runs in one transaction: any exception, including one thrown by an event
		''' handler, rolls back every row and is rethrown. AcceptChanges runs only after a
		''' successful commit, and the method returns 0.
		''' </summary>
		Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Update, ITitlesDataAdapter.Update
			InitializeMembers ()
			TitlesSet = TryCast(dataSet, TitlesDataSet)
			connDefault = dsDefault.GetReadWriteConnection (daCurrentTransaction)

			If Not TitlesSet Is Nothing Then
				Try
					connDefault.BeginTransaction()
					' For each row: Update the Titles
					For Each rowTitles In TitlesSet.Titles
						If Helpers.IsRowChanged (rowTitles) Then
							ReadRowTitles ()
							' Added rows become inserts; among the other changed rows, Deleted
							' ones go to Delete and the rest to UpdateTitles.
							If rowTitles.RowState = System.Data.DataRowState.Added Then
								InsertTitles ()
							Else
								If _Gxremove Then
									Delete ()
								Else
									UpdateTitles ()
								End If
							End If
						End If
					Next

					connDefault.Commit()
					' Removes the rows marked Deleted from the dataset and marks all remaining
					' rows Unchanged.
					dataSet.AcceptChanges()

				Catch ex As Exception
					connDefault.Rollback()
					Throw ex

				Finally
					Cleanup()
				End Try
			Else
				' Also reached when a non-typed DataSet is passed, because TryCast then yields
				' Nothing.
				Cleanup()
				Throw New ArgumentException (resourceManager.GetString ("nulldset"))
			End If

			Return 0
		End Function

		Private Sub LoadRowTitles()
			AddRowTitles()
		End Sub

		''' <summary>
		''' Derives Gx_mode from the row state. Reading current values of a Deleted DataRow throws,
		''' so for deletions rowTitles is swapped for the row that CloneOriginalDataRow returns, and
		''' the delete SQL and events then read from that row.
		''' </summary>
		Private Sub ReadRowTitles()
			Gx_mode = Mode.FromRowState (rowTitles.RowState)
			If rowTitles.RowState <> DataRowState.Added Then
				' Keep the Original value of the key for the where condition
				m__TitleOriginal = rowTitles.Item ("Title", DataRowVersion.Original)

			Else
				' For new rows keep the new value
				m__TitleOriginal = rowTitles.Item ("Title")
			End If

			_Gxremove = (rowTitles.RowState = DataRowState.Deleted)
			If _Gxremove Then
				rowTitles = DataSetUtil.CloneOriginalDataRow (rowTitles)
			End If
		End Sub
#End Region ' TableAdapter

#Region "Extended Table WRITE Methods"
		''' <summary>
		''' Rejects Guid.Empty before an insert or update; callers must assign a key to new rows,
		''' because none is generated here.
		''' </summary>
		Private Sub CheckExtendedTableTitles()
			If System.Guid.Empty.Equals (rowTitles.TitleGUID) Then
				Throw New EmptyNotAllowedException (String.Format (resourceManager.GetString("notnullempty"), "Title GUID"))
			End If
		End Sub

		''' <summary>
		''' Reloads the row for the GUID held in rowTitles and sets RcdFound114 to 1 or 0; Gx_mode
		''' ends up with the value it had on entry.
		''' </summary>
		Private Sub GetByPrimaryKey ()
			Dim cmGetByPK114 As ReadWriteCommand
			cmGetByPK114 = connDefault.GetNewCommand( _
					"SELECT [TitleGUID], [Title] FROM [Titles] WHERE [TitleGUID] = @TitleGUID ", False)

			' Parameters are added only when the command has none, so a command handed back with
			' its list already built does not get duplicates.
			If cmGetByPK114.IDbCommand.Parameters.Count = 0 Then
				cmGetByPK114.IDbCommand.Parameters.Add (New SqlParameter ("@TitleGUID", SqlDbType.UniqueIdentifier))
			End If

			Dim GetByPK114 As IDataReader

			' Index 0 is the @TitleGUID parameter added above.
			cmGetByPK114.SetParameterGuid(0, rowTitles.Item ("TitleGUID"))
			GetByPK114 = cmGetByPK114.FetchData()
			If cmGetByPK114.HasMoreRows Then
				RcdFound114 = 1
				rowTitles.Item ("TitleGUID") = (dsDefault.Db.GetGuidNE ( GetByPK114, 0))
				rowTitles.Item ("Title") = (dsDefault.Db.GetString ( GetByPK114, 1))
				sMode114 = Gx_mode
				Gx_mode = StatementType.Select
				Gx_mode = sMode114
			Else
				RcdFound114 = 0
			End If
			GetByPK114.Close()
		End Sub

		''' <summary>
		''' Steps run in this order: validate the key, raise TitlesUpdating so a handler can throw
		''' before any SQL runs, execute the INSERT, then raise TitlesUpdated.
		''' </summary>
		Private Sub InsertTitles()
			CheckExtendedTableTitles()
			AfterConfirmTitles()

			Dim cmInsert114 As ReadWriteCommand

			cmInsert114 = connDefault.GetNewCommand( _
				"INSERT INTO [Titles] ([TitleGUID], [Title]) VALUES (@TitleGUID, @Title)", False)

			If cmInsert114.IDbCommand.Parameters.Count = 0 Then

				cmInsert114.IDbCommand.Parameters.Add (New SqlParameter ("@TitleGUID", SqlDbType.UniqueIdentifier))
				cmInsert114.IDbCommand.Parameters.Add (New SqlParameter ("@Title", SqlDbType.NVarChar, 50))
			End If
			' With the duplicate-key bit set, the DupKey check below is what turns a key collision
			' into TitlesDuplicateKeyException.
			cmInsert114.ErrorMask = cmInsert114.ErrorMask Or ErrorMask.DuplicateKeyMask

			cmInsert114.SetParameterGuid(0, rowTitles.Item ("TitleGUID"))
			cmInsert114.SetParameter (1, rowTitles.Item ("Title"))
			cmInsert114.ExecuteStmt()
			If cmInsert114.DupKey Then
				Throw New TitlesDuplicateKeyException (resourceManager.GetString("noupdate"))
			End If

			OnTitlesUpdated(New TitlesEventArgs(rowTitles, StatementType.Insert))

			EndLevelTitles()
		End Sub

		''' <summary>
		''' Same sequence as InsertTitles, with an UPDATE keyed by TitleGUID.
		''' </summary>
		Private Sub UpdateTitles()

			CheckExtendedTableTitles()
			AfterConfirmTitles()

			Dim cmUpdate114 As ReadWriteCommand
			cmUpdate114 = connDefault.GetNewCommand( _
				"UPDATE [Titles] SET [Title]=@Title  WHERE [TitleGUID] = @TitleGUID", False)

			If cmUpdate114.IDbCommand.Parameters.Count = 0 Then
				cmUpdate114.IDbCommand.Parameters.Add (New SqlParameter ("@Title", SqlDbType.NVarChar, 50))
				cmUpdate114.IDbCommand.Parameters.Add (New SqlParameter ("@TitleGUID", SqlDbType.UniqueIdentifier))
			End If

			' Indexes follow the order the parameters were added (@Title, then @TitleGUID), not
			' the order they appear in the SQL text.
			cmUpdate114.SetParameter (0, rowTitles.Item ("Title"))
			cmUpdate114.SetParameterGuid(1, rowTitles.Item ("TitleGUID"))
			cmUpdate114.ExecuteStmt()

			OnTitlesUpdated(New TitlesEventArgs(rowTitles, StatementType.Update))

			EndLevelTitles()
		End Sub

		''' <summary>
		''' Sets Gx_mode to Delete before raising TitlesUpdating, so listeners see a Delete
		''' regardless of the row state.
		''' </summary>
		Private Sub Delete()
			Gx_mode = StatementType.Delete
			AfterConfirmTitles()

			Dim cmDelete114 As ReadWriteCommand

			cmDelete114 = connDefault.GetNewCommand( _
				"DELETE FROM [Titles]  WHERE [TitleGUID] = @TitleGUID", False)

			If cmDelete114.IDbCommand.Parameters.Count = 0 Then
				cmDelete114.IDbCommand.Parameters.Add (New SqlParameter ("@TitleGUID", SqlDbType.UniqueIdentifier))
			End If
			' Adding the foreign-key bit lets a reference violation surface as ForeignKeyError,
			' which is checked below.
			cmDelete114.ErrorMask = cmDelete114.ErrorMask Or ErrorMask.NotFoundKeyMask Or ErrorMask.ForeignKey

			cmDelete114.SetParameterGuid(0, rowTitles.Item ("TitleGUID"))
			cmDelete114.ExecuteStmt ()
			' On a reference violation, CheckDeleteErrorsTitles searches Referrers, Users and
			' Client for the table that still refers to this title.
			If cmDelete114.ForeignKeyError Then
				CheckDeleteErrorsTitles()
			End If

			OnTitlesUpdated(New TitlesEventArgs(rowTitles, StatementType.Delete))
			' Marks the row held in rowTitles as deleted, after listeners have been told about it.
			rowTitles.Delete()

			sMode114 = Gx_mode
			Gx_mode = StatementType.Delete
			EndLevelTitles()
			Gx_mode = sMode114

		End Sub

		''' <summary>
		''' Checks Referrers, Users and Client in that order and throws the matching
		''' InvalidDeleteException for the first one with a referencing row. Each reader is closed
		''' before the throw; if none matches, the method returns quietly.
		''' </summary>
		Private Sub CheckDeleteErrorsTitles()
			Dim cmDelFKCheck0 As ReadWriteCommand
			Dim cmDelFKCheck1 As ReadWriteCommand
			Dim cmDelFKCheck2 As ReadWriteCommand
			Dim DelFKCheck114 As IDataReader

			cmDelFKCheck0 = connDefault.GetNewCommand( _
				"SELECT [ReferrerGUID] FROM [Referrers] WHERE [ReferrerTitleGUID] = @TitleGUID ", False)

			If cmDelFKCheck0.IDbCommand.Parameters.Count = 0 Then
				cmDelFKCheck0.IDbCommand.Parameters.Add (New SqlParameter ("@TitleGUID", SqlDbType.UniqueIdentifier))
			End If

			cmDelFKCheck0.SetParameterGuid(0, rowTitles.Item ("TitleGUID"))
			DelFKCheck114 = cmDelFKCheck0.FetchData ()
			If cmDelFKCheck0.HasMoreRows Then
				DelFKCheck114.Close()
				Throw New ReferrersInvalidDeleteException (String.Format (resourceManager.GetString("del"), "Referrers"))
			Else
				DelFKCheck114.Close()
			End If
			cmDelFKCheck1 = connDefault.GetNewCommand( _
				"SELECT [UserID] FROM [Users] WHERE [UserTitleGUID] = @TitleGUID ", False)

			If cmDelFKCheck1.IDbCommand.Parameters.Count = 0 Then
				cmDelFKCheck1.IDbCommand.Parameters.Add (New SqlParameter ("@TitleGUID", SqlDbType.UniqueIdentifier))
			End If

			cmDelFKCheck1.SetParameterGuid(0, rowTitles.Item ("TitleGUID"))
			DelFKCheck114 = cmDelFKCheck1.FetchData ()
			If cmDelFKCheck1.HasMoreRows Then
				DelFKCheck114.Close()
				Throw New UsersInvalidDeleteException (String.Format (resourceManager.GetString("del"), "Users"))
			Else
				DelFKCheck114.Close()
			End If
			cmDelFKCheck2 = connDefault.GetNewCommand( _
				"SELECT [ClientGUID] FROM [Client] WHERE [ClientTitleGUID] = @TitleGUID ", False)

			If cmDelFKCheck2.IDbCommand.Parameters.Count = 0 Then
				cmDelFKCheck2.IDbCommand.Parameters.Add (New SqlParameter ("@TitleGUID", SqlDbType.UniqueIdentifier))
			End If

			cmDelFKCheck2.SetParameterGuid(0, rowTitles.Item ("TitleGUID"))
			DelFKCheck114 = cmDelFKCheck2.FetchData ()
			If cmDelFKCheck2.HasMoreRows Then
				DelFKCheck114.Close()
				Throw New ClientInvalidDeleteException (String.Format (resourceManager.GetString("del"), "Client"))
			Else
				DelFKCheck114.Close()
			End If
		End Sub

		''' <summary>
		''' Clears the modification flag after each written row.
		''' </summary>
		Private Sub EndLevelTitles()
			IsModified = 0

		End Sub

#End Region ' Extended Table Methods

#Region "Extended Table READ Methods"

		''' <summary>
		''' The key is read from rowTitles, which FillByTitleGUID prepared. startRow and maxRows are
		''' not used in the SQL; LoadDataTitles applies them afterwards.
		''' </summary>
		Private Sub ScanByTitleGUID (ByVal startRow As Integer, ByVal maxRows As Integer)
			m_WhereString = " WHERE TM1.[TitleGUID] = @TitleGUID"
			Dim scmdbuf As String = "SELECT " & m_SelectString114 & _
				"  FROM [Titles] TM1" & m_WhereString & "  ORDER BY TM1.[TitleGUID] "

			cmTitlesSelect3 = connDefault.GetNewCommand ( _
				scmdbuf, False)

			If cmTitlesSelect3.IDbCommand.Parameters.Count = 0 Then
				cmTitlesSelect3.IDbCommand.Parameters.Add (New SqlParameter ("@TitleGUID", SqlDbType.UniqueIdentifier))
			End If

			cmTitlesSelect3.SetParameterGuid(0, rowTitles.Item ("TitleGUID"))
			TitlesSelect3 = cmTitlesSelect3.FetchData ()
			' Cleared here so that ScanLoadTitles alone decides whether a row was found.
			RcdFound114 = 0

			ScanLoadTitles()
		End Sub

		''' <summary>
		''' No filter; ordering by TitleGUID keeps the row order the same from one FillPage call to
		''' the next while the table is unchanged.
		''' </summary>
		Private Sub ScanStartTitles ( ByVal startRow As Integer, ByVal maxRows As Integer)
			m_WhereString = ""
			Dim scmdbuf As String = "SELECT " & m_SelectString114 & "  FROM [Titles] TM1" & _
				m_WhereString & "  ORDER BY TM1.[TitleGUID] "

			cmTitlesSelect3 = connDefault.GetNewCommand (scmdbuf, False)
			TitlesSelect3 = cmTitlesSelect3.FetchData ()
			RcdFound114 = 0

			ScanLoadTitles()
		End Sub

		Private Sub ScanNextTitles ()
			' Stores the result of Read in HasMoreRows, which ScanLoadTitles then checks.
			cmTitlesSelect3.HasMoreRows = TitlesSelect3.Read ()
			RcdFound114 = 0

			ScanLoadTitles()
		End Sub

		''' <summary>
		''' Advances past one row without copying it into rowTitles, which lets LoadDataTitles skip
		''' rows.
		''' </summary>
		Private Sub SkipNextTitles()
			cmTitlesSelect3.HasMoreRows = TitlesSelect3.Read ()
			RcdFound114 = 0
			If cmTitlesSelect3.HasMoreRows Then
				RcdFound114 = 1
			End If
		End Sub

		''' <summary>
		''' Copies the reader's current row into rowTitles when one exists; at end of data it leaves
		''' RcdFound114 at the 0 its caller set.
		''' </summary>
		Private Sub ScanLoadTitles()
			Gx_mode = StatementType.Select
			If cmTitlesSelect3.HasMoreRows Then
				RcdFound114 = 1
				rowTitles.Item ("TitleGUID") = (dsDefault.Db.GetGuidNE ( TitlesSelect3, 0))
				rowTitles.Item ("Title") = (dsDefault.Db.GetString ( TitlesSelect3, 1))
			End If
		End Sub

		Private Sub ScanEndTitles()
			TitlesSelect3.Close()
		End Sub
#End Region ' Extended Table Methods

#Region "Populate Dependent Levels"

		Private Sub AfterConfirmTitles()
			' OnTitlesUpdating is actually where it makes sense to 
			' execute the AfterConfirm blocks of code.
			OnTitlesUpdating(New TitlesEventArgs(rowTitles, Gx_mode))
		End Sub

		' Create a new row object not yet bound to the dataset
		Private Sub CreateNewRowTitles()
			rowTitles = TitlesSet.Titles.NewTitlesRow()
		End Sub

		''' <summary>
		''' BeginLoadData suspends notifications, index upkeep and constraints while rows are added
		''' in bulk; the EnforceConstraints setting is saved and restored around the load.
		''' </summary>
		Private Sub LoadChildTitles(ByVal startRow As Integer, ByVal maxRows As Integer)
			' Create one row that represents the record that starts the new level
			CreateNewRowTitles()

			Dim enforce As Boolean = TitlesSet.EnforceConstraints
			TitlesSet.Titles.BeginLoadData()

			ScanStartTitles(startRow, maxRows)
			LoadDataTitles(startRow, maxRows)

			TitlesSet.Titles.EndLoadData()
			TitlesSet.EnforceConstraints = enforce
		End Sub

		''' <summary>
		''' Example with five rows, startRow 2 and maxRows 2: the two skips move to row 3,
		''' ScanLoadTitles copies row 3, the loop then adds rows 3 and 4 and stops when rowCount
		''' reaches 2. The last new row, already holding row 5, is never added to the table.
		''' </summary>
		Private Sub LoadDataTitles(ByVal startRow As Integer, ByVal maxRows As Integer)
			While Me.RcdFound114 <> 0 AndAlso (startRow > 0)
				Me.SkipNextTitles()
				startRow -= 1
			End While

			Dim rowCount As Integer = 0
			If Me.RcdFound114 <> 0 Then
				' Re-copies the current reader row, because the skip loop moved the reader without
				' copying.
				Me.ScanLoadTitles()
				While Me.RcdFound114 <> 0 AndAlso rowCount <> maxRows
					rowCount += 1
					LoadRowTitles()
					CreateNewRowTitles ()
					ScanNextTitles ()
				End While
			End If
			' When the loop ends at end of data RcdFound114 is 0, so it is set back to 1 to report
			' that rows were loaded.
			If rowCount > 0 Then
				Me.RcdFound114 = 1
			End If

			ScanEndTitles()
		End Sub

		''' <summary>
		''' Same bracket as LoadChildTitles, but with the key-filtered scan and the row already
		''' created by FillByTitleGUID.
		''' </summary>
		Private Sub LoadByTitleGUID (ByVal startRow As Integer, ByVal maxRows As Integer)
			Dim enforce As Boolean = TitlesSet.EnforceConstraints
			TitlesSet.Titles.BeginLoadData()

			ScanByTitleGUID (startRow, maxRows)
			LoadDataTitles(startRow, maxRows)

			TitlesSet.Titles.EndLoadData()
			TitlesSet.EnforceConstraints = enforce
		End Sub

		Private Sub AddRowTitles()
			TitlesSet.Titles.AddTitlesRow (rowTitles)
		End Sub

#End Region '  Populate Dependent Levels

#Region "Events"

		' The actual event when the DataAdapter successfully updates a Titles DataRow.
		' This is where the listeners can insert code to 
		' "commit" the changes to the database
		Public Event TitlesUpdated As TitlesUpdateEventHandler

		' Protected Call function for client-side extending purposes for access methods code
		Private Sub OnTitlesUpdated(ByVal e As TitlesEventArgs)
			' RaiseEvent does nothing when no handler is attached.
			RaiseEvent TitlesUpdated(Me, e)
		End Sub

		Public Event TitlesUpdating As TitlesUpdateEventHandler

		Private Sub OnTitlesUpdating(ByVal e As TitlesEventArgs)
			RaiseEvent TitlesUpdating(Me, e)
		End Sub

#End Region  ' Events

#Region "Ancillary Members"
		'Dispose
		Protected Sub Cleanup ()
			' Disposes the DataStore; the next public call builds a new one in InitializeMembers.
			dsDefault.Dispose ()
		End Sub

		'Initialize all variables
		Private Sub Initialize()
			resourceManager = Deklarit.Utils.ResourceManager.Instance
			' Used only to get the localized "Titles" table name for the not-found message.
			resourceManagerTables = New System.Resources.ResourceManager ("Tables", Assembly.GetExecutingAssembly ())
			RcdFound114 = 0
			scmdbuf = ""
			recordCount = 0
			_Gxremove = False
			m__TitleOriginal = New Object
			IsModified = 0
			m_WhereString = ""

			'If the Adapter is Stand Alone then it has to set its own Transaction
			If Transaction Is Nothing Then
				' Picks up a transaction stored in the named thread slot. Once set, Transaction
				' stays on this instance for later calls, because it is only filled while still
				' Nothing.
				Transaction = Thread.GetData (Thread.GetNamedDataSlot (DeklaritTransaction.TransactionSlotName))
			End If
		End Sub
#End Region ' Ancillary Members

#Region "Exceptions"

		''' <summary>
		''' The protected SerializationInfo constructor lets this Serializable exception be rebuilt
		''' when it is deserialized; the other exception classes below follow the same pattern.
		''' </summary>
		<Serializable> Public Class TitlesNotFoundException
			Inherits DataNotFoundException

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

		<Serializable> Public Class TitlesDuplicateKeyException
			Inherits DuplicateKeyException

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

		<Serializable> Public Class ReferrersInvalidDeleteException
			Inherits InvalidDeleteException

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

		<Serializable> Public Class UsersInvalidDeleteException
			Inherits InvalidDeleteException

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

		<Serializable> Public Class ClientInvalidDeleteException
			Inherits InvalidDeleteException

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
#End Region ' Exceptions

	End Class

End Namespace
