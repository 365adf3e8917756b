' Reads and writes rows of the ServeFrequency table in a SQL Server Compact database, moving them
' between that table and a typed ServeFrequencyDataSet. The methods that reach the database start
' with InitializeMembers, which builds a new DataStore and resets the shared state. They then open
' a connection bound to the current transaction, run private scan or save routines, and finish
' with Cleanup, which disposes the store. The private routines pass data through fields rather
' than arguments: rowServeFrequency is the row being read or written, RcdFound64 says whether the
' cursor holds a row, and Gx_mode is the statement type handed to the Updating and Updated events.
' Update saves all changed rows inside one database transaction and rolls it back on the first
' error.
Option Strict On
Option Explicit On

Imports System.Data.Common
Imports System.Data.SqlServerCe
Imports System.Globalization
Imports Deklarit
Imports Deklarit.Data

Namespace MPBF.SQLCE
''' <summary>
''' Implements IDataAdapter so it can be passed to code that expects a generic adapter, though
''' several members of that interface only return fixed values.
''' </summary>
Public Class ServeFrequencyDataAdapter
	Inherits Object
	Implements System.Data.IDataAdapter
	Implements IServeFrequencyDataAdapter

	''' <summary>
	''' Dataset that the private load and save routines work on. InitializeMembers replaces it with
	''' an empty set, so each public method assigns the caller's set after that call.
	''' </summary>
	Dim ServeFrequencySet As ServeFrequencyDataSet

	''' <summary>
	''' Transaction passed to GetReadWriteConnection. When it is Nothing at initialization,
	''' Initialize fills it from the thread data slot named by
	''' DeklaritTransaction.TransactionSlotName.
	''' </summary>
	Private daCurrentTransaction As IDbTransaction
	''' <summary>
	''' Current row shared by the scan, insert, update and delete routines. Update also uses it as
	''' its For Each loop variable, and the delete path swaps it for a clone.
	''' </summary>
	Private rowServeFrequency As ServeFrequencyDataSet.ServeFrequencyRow
	''' <summary>
	''' Created lazily by GetFillParameters. When the caller sets the first parameter's Value,
	''' Fill(dataSet) loads only that one key instead of every row.
	''' </summary>
	Private fillDataParameters() As SqlCeParameter
	''' <summary>
	''' Column list with the TM1 alias, used by both scan queries. Its order gives the ordinals 0, 1
	''' and 2 that ScanLoadServefrequency reads.
	''' </summary>
	Private ReadOnly m_SelectString64 As String = "TM1.[ServeFrequencyID], TM1.[ServeFrequency], TM1.[ServeFrequencyNumeric]"

	''' <summary>
	''' Must run before GetReadWriteConnection, because it creates the DataStore that supplies the
	''' connection. Cleanup disposes that store, so the two calls bracket each database operation.
	''' </summary>
	Private Sub InitializeMembers()
		ServeFrequencySet = New ServeFrequencyDataSet
		Initialize()
		dsDefault = New DataStore(New SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
	End Sub


	''' <summary>
	''' Get / Set the Transaction used in all Command that belongs to this DataAdapter
	''' </summary>
	Public Property Transaction() As System.Data.IDbTransaction
		Get
			Return Me.daCurrentTransaction
		End Get

		Set(ByVal Value As System.Data.IDbTransaction)
			Me.daCurrentTransaction = Value
		End Set
	End Property


	''' <summary>
	''' Dummy Property for compatibility
	''' </summary>
	Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
		Get
			' Fixed value; the setter ignores what it is given.
			Return System.Data.MissingMappingAction.Passthrough
		End Get
		Set(ByVal Value As System.Data.MissingMappingAction)
		End Set
	End Property


	''' <summary>
	''' Dummy Property for compatibility
	''' </summary>
	Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
		Get
			' Fixed value; the setter ignores what it is given.
			Return System.Data.MissingSchemaAction.Ignore
		End Get
		Set(ByVal Value As System.Data.MissingSchemaAction)
		End Set
	End Property


	''' <summary>
	''' Dummy Property for compatibility
	''' </summary>
	Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
		Get
			' Returns a new empty collection on each call, so mappings added through it are not
			' kept.
			Return New System.Data.Common.DataTableMappingCollection()
		End Get
	End Property


	''' <summary>
	''' Dummy method for compatibility
	''' </summary>
	Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
		' Copies the set's existing tables without reading the database and ignores schemaType.
		' For a set with no tables the array bound is -1, which gives an empty array.
		Dim dataTableArray(dataSet.Tables.Count - 1) As System.Data.DataTable
		dataSet.Tables.CopyTo(dataTableArray, 0)
		Return dataTableArray
	End Function

	''' <summary>
	''' Fills the data set with the record identified by the data record
	''' </summary>
	Public Overridable Function Fill(ByVal dataSet As ServeFrequencyDataSet, ByVal dataRecord As IDataRecord) As Integer
		' Reads only the ServeFrequencyID column of the record and converts it with CInt, then
		' delegates to the key overload, which throws when no row has that key.
		Return Fill(dataSet, CInt(dataRecord("ServeFrequencyID")))
	End Function

	''' <summary>
	''' Fills the data set with the record identified by the data row
	''' </summary>
	Public Overridable Function Fill(ByVal dataSet As ServeFrequencyDataSet, ByVal dataRecord As System.Data.DataRow) As Integer
		' Same as the record overload, but takes the key from a DataRow column.
		Return Fill(dataSet, CInt(dataRecord("ServeFrequencyID")))
	End Function

	''' <summary>
	''' Fills the data set with the record identified by the key, throws if it is not found
	''' </summary>
	Public Overridable Function Fill(ByVal dataSet As ServeFrequencyDataSet, ByVal serveFrequencyID As Integer) As Integer Implements IServeFrequencyDataAdapter.Fill
		' FillByServeFrequencyID returns False when the key is absent. That result becomes a
		' ServeFrequencyNotFoundException whose message is built from the inex resource and the
		' localized table name.
		If Not FillByServeFrequencyID(dataSet, serveFrequencyID) Then
			Throw New ServeFrequencyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("ServeFrequency")))
		End If
		Return 0
	End Function


	''' <summary>
	''' GXGEN - @Link(Fill all records)
	''' </summary>
	Public Overridable Function Fill(ByVal dataSet As ServeFrequencyDataSet) As Integer Implements IServeFrequencyDataAdapter.Fill
		' When GetFillParameters has been called and its parameter given a value, only that key is
		' loaded. For example, a Value of 5 becomes the string 5, is parsed back to 5 and passed
		' to Fill(dataSet, 5), which throws if the row is missing.
		If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
			Fill(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString))
			Return 0
		End If
		Try
			Me.InitializeMembers()
			Me.connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			Me.ServeFrequencySet = dataSet
			' Start row 0 with maxRows -1 loads every row. The row counter starts at 0 and only
			' grows, so it never equals -1, and the loop ends only when the cursor runs out.
			Me.LoadChildServefrequency(0, -1)
			' Accepting changes marks the loaded rows Unchanged, so a later Update does not try to
			' insert them again.
			dataSet.AcceptChanges()
		Finally
			Me.Cleanup()
		End Try
		Return 0
	End Function

	''' <summary>
	''' Fill the data set with any record with the criteria
	''' </summary>
	''' <remarks>GXGEN - @Link(Fill the data set with any record with the criteria)</remarks>
	Public Overridable Function FillByServeFrequencyID(ByVal dataSet As ServeFrequencyDataSet, ByVal serveFrequencyID As Integer) As Boolean Implements IServeFrequencyDataAdapter.FillByServeFrequencyID
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			ServeFrequencySet = dataSet
			' The new row is not yet in the table. It carries the key into the query parameter
			' and, if the record exists, is filled from the record and added to the set.
			rowServeFrequency = ServeFrequencySet.ServeFrequency.NewServeFrequencyRow
			rowServeFrequency.ServeFrequencyID = serveFrequencyID
			LoadByServeFrequencyID(0, -1)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		' LoadDataServefrequency sets RcdFound64 back to 1 when at least one row was loaded, so it
		' reads as found here even though the scan ended on an exhausted cursor.
		If RcdFound64 = 0 Then
			Return False
		Else
			Return True
		End If

	End Function

	''' <summary>
	''' GXGEN - @Link(Fill all records)
	''' </summary>
	Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IServeFrequencyDataAdapter.Fill
		' A data set of another type is filled through a new typed set and merged.
		If dataSet Is Nothing Then
			Throw New ArgumentNullException("dataSet")
		End If
		' A ServeFrequencyDataSet is filled in place through the typed overload.
		ServeFrequencySet = TryCast(dataSet, ServeFrequencyDataSet)
		If Not ServeFrequencySet Is Nothing Then
			Return Fill(ServeFrequencySet)
		Else
			ServeFrequencySet = New ServeFrequencyDataSet
			Me.Fill(ServeFrequencySet)
			' Merge copies the typed set's tables and rows into the caller's set.
			dataSet.Merge(ServeFrequencySet)
		End If
		Return 0
	End Function

	''' <summary>
	''' GXGEN - @Link(Fill a page of results depending on the paging parameters)
	''' </summary>
	Public Overridable Function FillPage(ByVal dataSet As ServeFrequencyDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IServeFrequencyDataAdapter.FillPage
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			ServeFrequencySet = dataSet
			' startRow is zero-based. With startRow 10 and maxRows 5, the scan passes over ten
			' rows and then loads up to five, giving the eleventh to fifteenth rows in key order.
			Me.LoadChildServefrequency(startRow, maxRows)
			dataSet.AcceptChanges()
		Finally
			Me.Cleanup()
		End Try
		Return 0
	End Function


	''' <summary>
	''' GXGEN - @Link(Return the total number of records)
	''' </summary>
	Public Overridable Function GetRecordCount() As Integer Implements IServeFrequencyDataAdapter.GetRecordCount
		Dim retval As Integer
		Try
			InitializeMembers()
			retval = GetInternalRecordCount()
		Finally
			Cleanup()
		End Try
		Return retval
	End Function

	''' <summary>
	''' GXGEN - @Link(Return the total number of records)
	''' </summary>
	Private Function GetInternalRecordCount() As Integer
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		' Counts the whole table with no filter, so it is independent of any paging arguments.
		cmServeFrequencySelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [ServeFrequency] ", False)
		ServeFrequencySelect1 = cmServeFrequencySelect1.FetchData
		' A null result is reported as 0.
		If ServeFrequencySelect1.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = ServeFrequencySelect1.GetInt32(0)
		End If
		ServeFrequencySelect1.Close()
		Return recordCount
	End Function


	''' <summary>
	''' GXGEN - @Link(Returns the fill parameters)
	''' </summary>
	Public Overridable Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
		' The array is built once and the same instance is returned afterwards, so a Value the
		' caller sets on it is seen by Fill(dataSet).
		If fillDataParameters Is Nothing Then
			Dim paramServeFrequencyID As New SqlCeParameter("ServeFrequencyID", SqlDbType.Int)
			fillDataParameters = New SqlCeParameter() {paramServeFrequencyID}
		End If
		Return fillDataParameters
	End Function

	''' <summary>
	''' GXGEN - @Link(Update the database)
	''' </summary>
	Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update, IServeFrequencyDataAdapter.Update

		InitializeMembers()
		' Only a ServeFrequencyDataSet can be saved. Any other set, or Nothing, leaves this field
		' Nothing and takes the ArgumentException branch after the store is released.
		ServeFrequencySet = TryCast(dataSet, ServeFrequencyDataSet)
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		If Not ServeFrequencySet Is Nothing Then
			Try
				' All rows share one transaction. A failure on any row rolls back the rows already
				' written, and AcceptChanges runs only after the commit, so the set keeps its
				' pending changes when saving fails.
				connDefault.BeginTransaction()
				For Each rowServeFrequency In ServeFrequencySet.ServeFrequency
					' Unchanged rows are skipped. ReadRowServefrequency must run first because it
					' sets Gx_mode and _Gxremove and, for deleted rows, replaces the current row
					' with a readable clone.
					If Deklarit.Data.Helpers.IsRowChanged(rowServeFrequency) Then
						ReadRowServefrequency()
						' Added rows go to InsertServefrequency, deleted rows to Delete, and
						' modified rows to UpdateServefrequency.
						If rowServeFrequency.RowState = DataRowState.Added Then
							Me.InsertServefrequency()
						Else
							If _Gxremove Then
								Me.Delete()
							Else
								Me.UpdateServefrequency()
							End If
						End If

					End If

				Next
				connDefault.Commit()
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
	End Function


	''' <summary>
	''' GXGEN - @Link(Loads a row from a dataset)
	''' </summary>
	Private Sub LoadRowServefrequency()
		' Adds the filled current row to the table. The caller must then create a new current row,
		' as LoadDataServefrequency does.
		AddRowServefrequency()
	End Sub

	''' <summary>
	''' Reads the row to see if it is deleted and loads the original values
	''' </summary>
	Private Sub ReadRowServefrequency()
		' Gx_mode mirrors the row state and is later passed to the Updating event.
		Gx_mode = Deklarit.Utils.Mode.FromRowState(rowServeFrequency.RowState)
		' Added rows have no original version, so their current values are taken as the originals.
		If Not rowServeFrequency.RowState = DataRowState.Added Then
			m__ServeFrequencyOriginal = rowServeFrequency("ServeFrequency", DataRowVersion.Original)
			m__ServeFrequencyNumericOriginal = rowServeFrequency("ServeFrequencyNumeric", DataRowVersion.Original)
		Else
			m__ServeFrequencyOriginal = rowServeFrequency("ServeFrequency")
			m__ServeFrequencyNumericOriginal = rowServeFrequency("ServeFrequencyNumeric")
		End If
		_Gxremove = (rowServeFrequency.RowState = DataRowState.Deleted)
		If _Gxremove Then
			' A deleted DataRow throws when its current values are read. The delete path therefore
			' works on a clone that holds the original values, including the key used by the
			' DELETE statement.
			rowServeFrequency = CType(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowServeFrequency), ServeFrequencyDataSet.ServeFrequencyRow)
		End If
	End Sub

	''' <summary>
	''' Verify the record to see that it has all the required values
	''' </summary>
	Private Sub CheckExtendedTableServefrequency()
		' Only an empty string is rejected here; the message names the column as Serve Frequency.
		If rowServeFrequency.ServeFrequency.Length = 0 Then
			Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Serve Frequency"))
		End If
	End Sub

	''' <summary>
	''' Reads the record by its primary key
	''' </summary>
	Private Sub GetByPrimaryKey()
		' Looks up the current row's key. When the record is found, it overwrites the row's three
		' columns and sets RcdFound64 to 1; otherwise RcdFound64 becomes 0.
		Dim cmServeFrequencyChild1 As ReadWriteCommand
		cmServeFrequencyChild1 = connDefault.GetNewCommand("SELECT [ServeFrequencyID], [ServeFrequency], [ServeFrequencyNumeric] FROM [ServeFrequency] WHERE [ServeFrequencyID] = ? ", False)
		' Parameters are added only when the command has none, so a command that already carries
		' them does not get duplicates. Their positions match the ? markers in order.
		If cmServeFrequencyChild1.IDbCommand.Parameters.Count = 0 Then
			cmServeFrequencyChild1.IDbCommand.Parameters.Add(
				New SqlCeParameter("ServeFrequencyID", SqlDbType.Int))
		End If
		cmServeFrequencyChild1.SetParameter(0, rowServeFrequency("ServeFrequencyID"))
		Dim ServeFrequencyChild1 As IDataReader = cmServeFrequencyChild1.FetchData
		If cmServeFrequencyChild1.HasMoreRows Then
			RcdFound64 = 1
			rowServeFrequency("ServeFrequencyID") = dsDefault.Db.GetInt32(ServeFrequencyChild1, 0)
			rowServeFrequency("ServeFrequency") = dsDefault.Db.GetStringNE(ServeFrequencyChild1, 1)
			rowServeFrequency("ServeFrequencyNumeric") = dsDefault.Db.GetInt32(ServeFrequencyChild1, 2)
			sMode64 = Gx_mode
			Gx_mode = System.Data.StatementType.Select
			Gx_mode = sMode64
		Else
			RcdFound64 = 0
		End If
		ServeFrequencyChild1.Close()
	End Sub

	''' <summary>
	''' Inserts a record with the next free primary key
	''' </summary>
	Private Sub InsertServefrequency()
		' The empty-text check and the Updating event both run before the new key is chosen, so a
		' handler sees whatever ID the row held before it is replaced.
		CheckExtendedTableServefrequency()
		AfterConfirmServefrequency()
		Dim cmServeFrequencyChild1 As ReadWriteCommand
		' The key is the current maximum plus one. An empty table yields NULL and the first ID is
		' 1, while a maximum of 7 gives 8. The value is written into the row from the caller's
		' set, so after a successful save the set holds the assigned ID.
		Dim cmServeFrequencyMAX As ReadWriteCommand = connDefault.GetNewCommand("SELECT  MAX(ServeFrequencyID) FROM [ServeFrequency] ", True)
		Dim ServeFrequencyMAX As IDataReader = cmServeFrequencyMAX.FetchData 'executes the sql
		If ServeFrequencyMAX.IsDBNull(0) Then
			rowServeFrequency.ServeFrequencyID = 1
		Else
			rowServeFrequency.ServeFrequencyID = CInt(ServeFrequencyMAX.GetInt64(0) + 1)
		End If
		ServeFrequencyMAX.Close()
		' Parameters follow the ? order: key, then text declared as NVarChar of size 20, then the
		' number.
		cmServeFrequencyChild1 = connDefault.GetNewCommand("INSERT INTO [ServeFrequency] ([ServeFrequencyID], [ServeFrequency], [ServeFrequencyNumeric]) VALUES (?, ?, ?)", False)
		If cmServeFrequencyChild1.IDbCommand.Parameters.Count = 0 Then
			cmServeFrequencyChild1.IDbCommand.Parameters.Add(
				New SqlCeParameter("ServeFrequencyID", SqlDbType.Int))
			cmServeFrequencyChild1.IDbCommand.Parameters.Add(
				New SqlCeParameter("ServeFrequency", SqlDbType.NVarChar, 20))
			cmServeFrequencyChild1.IDbCommand.Parameters.Add(
				New SqlCeParameter("ServeFrequencyNumeric", SqlDbType.Int))
		End If
		cmServeFrequencyChild1.ErrorMask = cmServeFrequencyChild1.ErrorMask Or ErrorMask.NoUseLastID
		cmServeFrequencyChild1.SetParameter(0, rowServeFrequency("ServeFrequencyID"))
		cmServeFrequencyChild1.SetParameterString(1, rowServeFrequency("ServeFrequency"))
		cmServeFrequencyChild1.SetParameter(2, rowServeFrequency("ServeFrequencyNumeric"))
		cmServeFrequencyChild1.ExecuteStmt()
		' Updated is raised only after the statement has executed without an exception.
		OnServeFrequencyUpdated(New ServeFrequencyEventArgs(rowServeFrequency, System.Data.StatementType.Insert))
		EndLevelServefrequency()
	End Sub

	''' <summary>
	''' Writes the current row's text and number over the record with the same key, after the same
	''' empty-text check and Updating event that insert uses.
	''' </summary>
	Private Sub UpdateServefrequency()
		CheckExtendedTableServefrequency()
		AfterConfirmServefrequency()
		Dim cmServeFrequencyChild1 As ReadWriteCommand
		cmServeFrequencyChild1 = connDefault.GetNewCommand("UPDATE [ServeFrequency] SET [ServeFrequency]=?, [ServeFrequencyNumeric]=?  WHERE [ServeFrequencyID] = ?", False)
		If cmServeFrequencyChild1.IDbCommand.Parameters.Count = 0 Then
			cmServeFrequencyChild1.IDbCommand.Parameters.Add(
				New SqlCeParameter("ServeFrequency", SqlDbType.NVarChar, 20))
			cmServeFrequencyChild1.IDbCommand.Parameters.Add(
				New SqlCeParameter("ServeFrequencyNumeric", SqlDbType.Int))
			cmServeFrequencyChild1.IDbCommand.Parameters.Add(
				New SqlCeParameter("ServeFrequencyID", SqlDbType.Int))
		End If
		' Parameter order follows the SQL text, with the key last for the WHERE clause.
		cmServeFrequencyChild1.SetParameterString(0, rowServeFrequency("ServeFrequency"))
		cmServeFrequencyChild1.SetParameter(1, rowServeFrequency("ServeFrequencyNumeric"))
		cmServeFrequencyChild1.SetParameter(2, rowServeFrequency("ServeFrequencyID"))
		cmServeFrequencyChild1.ExecuteStmt()
		OnServeFrequencyUpdated(New ServeFrequencyEventArgs(rowServeFrequency, System.Data.StatementType.Update))
		EndLevelServefrequency()
	End Sub

	''' <summary>
	''' Deletes a record
	''' </summary>
	Private Sub Delete()
		' Set before the event so that Updating handlers receive Delete as the statement type.
		Gx_mode = System.Data.StatementType.Delete
		AfterConfirmServefrequency()
		Dim cmServeFrequencyChild1 As ReadWriteCommand
		cmServeFrequencyChild1 = connDefault.GetNewCommand("DELETE FROM [ServeFrequency]  WHERE [ServeFrequencyID] = ?", False)
		If cmServeFrequencyChild1.IDbCommand.Parameters.Count = 0 Then
			cmServeFrequencyChild1.IDbCommand.Parameters.Add(
				New SqlCeParameter("ServeFrequencyID", SqlDbType.Int))
		End If
		cmServeFrequencyChild1.ErrorMask = cmServeFrequencyChild1.ErrorMask Or ErrorMask.NoDelete Or ErrorMask.ForeignKey
		cmServeFrequencyChild1.SetParameter(0, rowServeFrequency("ServeFrequencyID"))
		cmServeFrequencyChild1.ExecuteStmt()
		' On a foreign key failure, CheckDeleteErrorsServefrequency looks for ClientFoodAnalysis
		' rows that use this key and throws if it finds one. That exception reaches Update's
		' handler, which rolls back the whole batch.
		If cmServeFrequencyChild1.ForeignKeyError Then
			CheckDeleteErrorsServefrequency()
		End If
		OnServeFrequencyUpdated(New ServeFrequencyEventArgs(rowServeFrequency, System.Data.StatementType.Delete))

		' Called on the clone made by ReadRowServefrequency, not on the row in the caller's set.
		rowServeFrequency.Delete()
		sMode64 = Gx_mode
		Gx_mode = System.Data.StatementType.Delete
		EndLevelServefrequency()
		Gx_mode = sMode64
	End Sub

	Private Sub CheckDeleteErrorsServefrequency()

		Dim cmServeFrequencyChild1 As ReadWriteCommand
		Dim ServeFrequencyChild1 As IDataReader
		cmServeFrequencyChild1 = connDefault.GetNewCommand("SELECT [ClientFoodAnalysisGUID] FROM [ClientFoodAnalysis] WHERE [ServeFrequencyID] = ? ", False)
		If cmServeFrequencyChild1.IDbCommand.Parameters.Count = 0 Then
			cmServeFrequencyChild1.IDbCommand.Parameters.Add(
				New SqlCeParameter("ServeFrequencyID", SqlDbType.Int))
		End If
		cmServeFrequencyChild1.SetParameter(0, rowServeFrequency("ServeFrequencyID"))
		ServeFrequencyChild1 = cmServeFrequencyChild1.FetchData()
		' A single matching row is enough to refuse the delete; the reader is closed before the
		' exception is thrown.
		If cmServeFrequencyChild1.HasMoreRows Then
			ServeFrequencyChild1.Close()
			Throw New ClientFoodAnalysisInvalidDeleteException(String.Format(resourceManager.GetString("del"), "ClientFoodAnalysis"))

		End If
		ServeFrequencyChild1.Close()
	End Sub

	''' <summary>
	''' Resets IsModified after each insert, update or delete.
	''' </summary>
	Private Sub EndLevelServefrequency()
		IsModified = 0
	End Sub

	''' <summary>
	''' - @Link(Scan a record)
	''' </summary>
	Private Sub ScanByServeFrequencyID(ByVal startRow As Integer, ByVal maxRows As Integer)
		' Filters on the key held by the current row.
		m_WhereString = " WHERE TM1.[ServeFrequencyID] = ?"
		Dim commandText As String = "SELECT " & m_SelectString64 & "  FROM [ServeFrequency] TM1" & m_WhereString & "  ORDER BY TM1.[ServeFrequencyID] "
		cmServeFrequencySelect4 = connDefault.GetNewCommand(commandText, False)
		If cmServeFrequencySelect4.IDbCommand.Parameters.Count = 0 Then
			cmServeFrequencySelect4.IDbCommand.Parameters.Add(
				New SqlCeParameter("ServeFrequencyID", SqlDbType.Int))
		End If
		cmServeFrequencySelect4.SetParameter(0, rowServeFrequency("ServeFrequencyID"))
		ServeFrequencySelect4 = cmServeFrequencySelect4.FetchData
		RcdFound64 = 0
		ScanLoadServefrequency()
	End Sub

	''' <summary>
	''' - @Link(Scan the first record)
	''' </summary>
	Private Sub ScanStartServefrequency(ByVal startRow As Integer, ByVal maxRows As Integer)
		' No filter, so every row is read in ascending ServeFrequencyID order. That order is what
		' paging counts through.
		m_WhereString = ""
		Dim commandText As String = "SELECT " & m_SelectString64 & "  FROM [ServeFrequency] TM1" & m_WhereString & "  ORDER BY TM1.[ServeFrequencyID] "
		cmServeFrequencySelect4 = connDefault.GetNewCommand(commandText, False)
		ServeFrequencySelect4 = cmServeFrequencySelect4.FetchData
		RcdFound64 = 0
		ScanLoadServefrequency()
	End Sub

	''' <summary>
	''' Mark that the Cursor have to go to next
	''' </summary>
	Private Sub ScanNextServefrequency()
		' Advancing the reader updates HasMoreRows, which ScanLoadServefrequency checks before
		' copying any values.
		cmServeFrequencySelect4.HasMoreRows = ServeFrequencySelect4.Read
		RcdFound64 = 0
		ScanLoadServefrequency()
	End Sub

	''' <summary>
	''' Moves the cursor to the next record without loading it
	''' </summary>
	Private Sub SkipNextServefrequency()
		' Used to pass over rows before startRow. The reader moves and RcdFound64 tracks whether a
		' row is there, but no column is copied.
		cmServeFrequencySelect4.HasMoreRows = ServeFrequencySelect4.Read
		RcdFound64 = 0
		If cmServeFrequencySelect4.HasMoreRows Then
			RcdFound64 = 1
		End If
	End Sub

	''' <summary>
	''' Load a record from the cursor
	''' </summary>
	Private Sub ScanLoadServefrequency()
		' RcdFound64 is not cleared here; the callers reset it to 0 first, so it stays 0 once the
		' cursor is exhausted.
		Gx_mode = System.Data.StatementType.Select
		If cmServeFrequencySelect4.HasMoreRows Then
			RcdFound64 = 1
			rowServeFrequency("ServeFrequencyID") = dsDefault.Db.GetInt32(ServeFrequencySelect4, 0)
			rowServeFrequency("ServeFrequency") = dsDefault.Db.GetStringNE(ServeFrequencySelect4, 1)
			rowServeFrequency("ServeFrequencyNumeric") = dsDefault.Db.GetInt32(ServeFrequencySelect4, 2)
		End If
	End Sub

	''' <summary>
	''' Closes the cursor
	''' </summary>
	Private Sub ScanEndServefrequency()
		ServeFrequencySelect4.Close()
	End Sub

	''' <summary>
	''' - @Link(This event is fired while updating the database.)
	''' </summary>
	Private Sub AfterConfirmServefrequency()
		' Raised before each SQL statement with the current row and Gx_mode. If a handler throws,
		' the statement is not executed.
		OnServeFrequencyUpdating(New ServeFrequencyEventArgs(rowServeFrequency, Gx_mode))
	End Sub


	Private Sub CreateNewRowServefrequency()
		' A new detached row from the table; it becomes part of the set only when
		' AddRowServefrequency adds it.
		rowServeFrequency = ServeFrequencySet.ServeFrequency.NewServeFrequencyRow
	End Sub

	''' <summary>
	''' Load to Set
	''' </summary>
	Private Sub LoadChildServefrequency(ByVal startRow As Integer, ByVal maxRows As Integer)
		CreateNewRowServefrequency()
		' BeginLoadData suspends notifications, index maintenance and constraints while rows are
		' added. EndLoadData turns them back on, and EnforceConstraints is restored to the value
		' saved here.
		Dim oldEnforce As Boolean = ServeFrequencySet.EnforceConstraints
		ServeFrequencySet.ServeFrequency.BeginLoadData()
		ScanStartServefrequency(startRow, maxRows)
		LoadDataServefrequency(startRow, maxRows)
		ServeFrequencySet.ServeFrequency.EndLoadData()
		ServeFrequencySet.EnforceConstraints = oldEnforce
	End Sub

	''' <summary>
	''' Scans all the records loading in the dataset until the
	''' maxRows or desired page are reached
	''' </summary>
	Private Sub LoadDataServefrequency(ByVal startRow As Integer, ByVal maxRows As Integer)
		' Skipping stops early if the cursor runs out. For startRow 2, the first two rows are
		' passed over and the third becomes current.
		While RcdFound64 <> 0 AndAlso startRow > 0 ' we have to skip rows until the start row
			Call SkipNextServefrequency()
			startRow -= 1
		End While
		Dim totalRows As Integer = 0
		If RcdFound64 <> 0 Then
			' Copies the row reached after skipping into the current row. When nothing was
			' skipped, the row already copied at scan start is simply copied again.
			ScanLoadServefrequency()
			' Each pass adds the filled row, creates a fresh row so the added one is not
			' overwritten, and reads the next record into it. With maxRows 3, the loop stops after
			' the third add.
			While (RcdFound64 <> 0 AndAlso totalRows <> maxRows)
				totalRows += 1
				LoadRowServefrequency()
				CreateNewRowServefrequency()
				ScanNextServefrequency()
			End While
		End If
		' The loop leaves RcdFound64 at 0 once the cursor ends. It is set back to 1 when anything
		' was loaded, and FillByServeFrequencyID relies on that.
		If totalRows > 0 Then
			RcdFound64 = 1
		End If
		' Closes the reader before the caller's Cleanup disposes the store.
		ScanEndServefrequency()
	End Sub

	''' <summary>
	''' Unlike LoadChildServefrequency, this keeps the row created by FillByServeFrequencyID, so
	''' that key-bearing row is the one filled and added.
	''' </summary>
	Private Sub LoadByServeFrequencyID(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim oldEnforce As Boolean = ServeFrequencySet.EnforceConstraints
		ServeFrequencySet.ServeFrequency.BeginLoadData()
		ScanByServeFrequencyID(startRow, maxRows)
		LoadDataServefrequency(startRow, maxRows)
		ServeFrequencySet.ServeFrequency.EndLoadData()
		ServeFrequencySet.EnforceConstraints = oldEnforce
	End Sub

	''' <summary>
	''' Adds a record to the Dataset
	''' </summary>
	Private Sub AddRowServefrequency()
		ServeFrequencySet.ServeFrequency.AddServeFrequencyRow(rowServeFrequency)
	End Sub
#Region "Serve Frequency ADO.NET 2.0 Conversion Code"
	Public Event ServeFrequencyUpdated As ServeFrequencyUpdateEventHandler
	Private Sub OnServeFrequencyUpdated(ByVal e As ServeFrequencyEventArgs)
		' Raised only when at least one handler is attached.
		If Not ServeFrequencyUpdatedEvent Is Nothing Then
			RaiseEvent ServeFrequencyUpdated(Me, e)
		End If
	End Sub
	Public Event ServeFrequencyUpdating As ServeFrequencyUpdateEventHandler
	Private Sub OnServeFrequencyUpdating(ByVal e As ServeFrequencyEventArgs)
		If Not ServeFrequencyUpdatingEvent Is Nothing Then
			RaiseEvent ServeFrequencyUpdating(Me, e)
		End If
	End Sub
#End Region


	''' <summary>
	''' Releases the data store
	''' </summary>
	Protected Sub Cleanup()
		' Disposing the store after each operation means the adapter holds no store between calls;
		' the next operation builds a new one through InitializeMembers.
		dsDefault.Dispose()
	End Sub

	''' <summary>
	''' Initialize the context
	''' </summary>
	Private Sub Initialize()
		resourceManager = Deklarit.Utils.ResourceManager.Instance
		' Table names used in messages come from the Tables resources of this assembly.
		resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
		RcdFound64 = 0
		scmdbuf = ""
		recordCount = 0
		_Gxremove = False
		m__ServeFrequencyOriginal = New Object
		m__ServeFrequencyNumericOriginal = New Object
		IsModified = 0
		m_WhereString = ""
		' An explicitly set Transaction is kept. Otherwise the value stored in the thread's named
		' data slot is used, and that value may be Nothing.
		If (Transaction Is Nothing) Then
			Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
		End If
	End Sub

	''' <summary>
	''' Passed to the Updating and Updated events with the row being written and its statement type.
	''' A handler that reassigns Row changes only the event argument, not the adapter's current row.
	''' </summary>
	Public Class ServeFrequencyEventArgs
		Inherits System.EventArgs

		Private m_statementType As System.Data.StatementType
		Private m_dataRow As ServeFrequencyDataSet.ServeFrequencyRow

		Public Sub New(ByVal row As ServeFrequencyDataSet.ServeFrequencyRow, ByVal statementType As System.Data.StatementType)
			m_dataRow = row
			m_statementType = statementType
		End Sub

		Public ReadOnly Property StatementType() As System.Data.StatementType
			Get
				Return m_statementType
			End Get
		End Property

		Public Property Row() As ServeFrequencyDataSet.ServeFrequencyRow
			Get
				Return m_dataRow
			End Get
			Set(ByVal Value As ServeFrequencyDataSet.ServeFrequencyRow)
				m_dataRow = Value
			End Set
		End Property
	End Class

	''' <summary>
	''' Thrown by Fill(dataSet, serveFrequencyID) when the key is absent; the protected constructor
	''' supports serialization.
	''' </summary>
	<Global.System.Serializable()> _
	Public Class ServeFrequencyNotFoundException
		Inherits DataNotFoundException

		Public Sub New()
			MyBase.New()
		End Sub

		Public Sub New(ByVal message As String)
			MyBase.New(message)
		End Sub

		Public Sub New(ByVal message As String, ByVal inner As System.Exception)
			MyBase.New(message, inner)
		End Sub

		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class

	''' <summary>
	''' Thrown when a delete is refused because ClientFoodAnalysis rows still reference the key.
	''' </summary>
	<Global.System.Serializable()> _
	Public Class ClientFoodAnalysisInvalidDeleteException
		Inherits InvalidDeleteException

		Public Sub New()
			MyBase.New()
		End Sub

		Public Sub New(ByVal message As String)
			MyBase.New(message)
		End Sub

		Public Sub New(ByVal message As String, ByVal inner As System.Exception)
			MyBase.New(message, inner)
		End Sub

		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class

	''' <summary>
	''' - @Link(Event Handler for Inserting, Updating and Deleting)
	''' </summary>
	Public Delegate Sub ServeFrequencyUpdateEventHandler(ByVal sender As Object, ByVal e As ServeFrequencyEventArgs)


#Region " Field Declarations. "
	''' <summary>
	''' Set to 0 or 1: whether the last scan or lookup step found a row.
	''' </summary>
	Private RcdFound64 As Short
	Private IsModified As Short
	Private recordCount As Integer
	Private scmdbuf As String
	''' <summary>
	''' Filter text appended to the scan query; empty means all rows.
	''' </summary>
	Private m_WhereString As String

	''' <summary>
	''' True while the current row came from a deleted DataRow; Update uses it to choose Delete.
	''' </summary>
	Private _Gxremove As Boolean

	Private dsDefault As DataStore

	Private resourceManager As System.Resources.ResourceManager
	Private resourceManagerTables As System.Resources.ResourceManager

	''' <summary>
	''' Connection for the current operation, taken from dsDefault with daCurrentTransaction.
	''' </summary>
	Private connDefault As ReadWriteConnection

	Private cmServeFrequencySelect1 As ReadWriteCommand
	Private ServeFrequencySelect1 As IDataReader

	''' <summary>
	''' Command and reader of the open scan cursor, shared by the scan, skip, load and end routines.
	''' </summary>
	Private cmServeFrequencySelect4 As ReadWriteCommand
	Private ServeFrequencySelect4 As IDataReader

	''' <summary>
	''' Statement type reported to events; sMode64 holds a saved copy while Gx_mode is changed
	''' temporarily.
	''' </summary>
	Private Gx_mode As System.Data.StatementType
	Private sMode64 As System.Data.StatementType

	''' <summary>
	''' Original column values captured by ReadRowServefrequency before each save.
	''' </summary>
	Private m__ServeFrequencyOriginal As Object
	Private m__ServeFrequencyNumericOriginal As Object
#End Region


End Class
End Namespace
