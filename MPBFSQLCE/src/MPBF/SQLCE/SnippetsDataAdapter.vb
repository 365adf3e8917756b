' Loads, pages, counts and saves rows of the Snippets table in a SQL Server Compact database
' through a typed SnippetsDataSet. Each public operation calls InitializeMembers to create a fresh
' DataStore, gets a connection bound to the current transaction, works through the shared
' rowSnippets and scan reader fields, and ends with Cleanup, which disposes that DataStore. Reads
' go through a scan sequence (start, skip, load, next, end) that copies reader columns into
' rowSnippets and appends it to the table. Update walks changed rows inside one transaction and
' raises SnippetsUpdating before and SnippetsUpdated after each SQL statement.
Option Strict On
Option Explicit On 

Imports System.Data.SqlServerCe
Imports System.Runtime.Serialization
Imports Deklarit.Utils
Imports System.Globalization
Imports vellaLix.MPBF.SQLCE
Imports Deklarit.Data

Namespace MPBF.SQLCE
''' <summary>
''' Instance state is shared by all calls and rebuilt on each public call, so one instance should
''' not run two operations at once.
''' </summary>
Public Class SnippetsDataAdapter
	Implements System.Data.IDataAdapter, ISnippetsDataAdapter
	
	''' <summary>
	''' Target typed set for the current operation; InitializeMembers creates a new one, and the
	''' public methods then replace it with the caller's set.
	''' </summary>
	Private SnippetsSet As SnippetsDataSet
	
	Private daCurrentTransaction As system.Data.IDbTransaction
	
	''' <summary>
	''' Row currently being loaded or saved; the scan and write methods all read and write this
	''' field instead of taking a row argument.
	''' </summary>
	Private rowSnippets As SnippetsDataSet.SnippetsRow
	
	''' <summary>
	''' Stays Nothing until GetFillParameters is called; the parameterless Fill checks its first
	''' Value to decide whether to load one GUID.
	''' </summary>
	Private fillDataParameters() As system.Data.SqlServerCe.SQLCEParameter
	
	''' <summary>
	''' Column order here fixes the reader ordinals used in ScanLoadSnippets: 0 is the GUID, 1 the
	''' description, 2 the text.
	''' </summary>
	Private ReadOnly m_SelectString134 As String = "TM1.[SnippetGUID], TM1.[SnippetDescription], TM1.[SnippetText]"
	
	''' <summary>
	''' Set to 1 when the current reader position or lookup holds a record and 0 otherwise; the load
	''' loops and FillBySnippetGUID's result depend on it.
	''' </summary>
	Private RcdFound134 As Short
	
	Private IsModified As Short
	
	Private recordCount As Integer
	
	Private scmdbuf As String
	
	Private m_WhereString As String
	
	Private _Gxremove As Boolean
	
	Private dsDefault As DataStore
	
	Private resourceManager As System.Resources.ResourceManager
	
	Private resourceManagerTables As System.Resources.ResourceManager
	
	Private connDefault As ReadWriteConnection
	
	Private cmSnippetsSelect1 As ReadWriteCommand
	
	Private SnippetsSelect1 As System.Data.IDataReader
	
	Private cmSnippetsSelect3 As ReadWriteCommand
	
	Private SnippetsSelect3 As System.Data.IDataReader
	
	''' <summary>
	''' Statement type of the row being handled, passed to the SnippetsUpdating event.
	''' </summary>
	Private Gx_mode As System.Data.StatementType
	
	Private sMode134 As System.Data.StatementType
	
	Private m__SnippetDescriptionOriginal As Object
	
	Private m__SnippetTextOriginal As Object
	
	''' <summary>
	''' A new DataStore is made on every call, and Cleanup disposes it, so each public operation
	''' must pair the two.
	''' </summary>
	Private Sub InitializeMembers()
		SnippetsSet = New SnippetsDataSet
		Initialize
		dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
	End Sub
	
	Public Property Transaction() As System.Data.IDbTransaction
		Get
			return daCurrentTransaction
		End Get
		Set(Value As System.Data.IDbTransaction)
			daCurrentTransaction = Value
		End Set
	End Property
	
	''' <summary>
	''' The setter discards the value; the getter always returns Passthrough.
	''' </summary>
	Public Property MissingMappingAction() As system.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
		Get
			Return System.Data.MissingMappingAction.Passthrough
		End Get
		Set
		End Set
	End Property

	Public Property MissingSchemaAction() As system.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
		Get
			Return System.Data.MissingSchemaAction.Ignore
		End Get
		Set
		End Set
	End Property

	''' <summary>
	''' Returns a new empty collection on every read; the code here never reads table mappings.
	''' </summary>
	Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
		Get
			Return New System.Data.Common.DataTableMappingCollection
		End Get
	End Property
	
	''' <summary>
	''' Returns the tables already in the set, unchanged, whatever schemaType is passed.
	''' </summary>
	Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
		Dim tabs(dataSet.Tables.Count - 1) As System.Data.DataTable
		dataSet.Tables.CopyTo(tabs, 0)
		Return tabs
	End Function

	Overridable Function Fill(ByVal dataSet As SnippetsDataSet, ByVal dataRecord As System.Data.IDataRecord) As Integer
		Return Fill(dataSet, CType(dataRecord("SnippetGUID"),Guid))
	End Function
	
	Overridable Function Fill(ByVal dataSet As SnippetsDataSet, ByVal dataRecord As System.Data.DataRow) As Integer
		Return Fill(dataSet, CType(dataRecord("SnippetGUID"),Guid))
	End Function
	
	''' <summary>
	''' Unlike FillBySnippetGUID, a missing GUID is reported by throwing rather than by a False
	''' result.
	''' </summary>
	Overridable Function Fill(ByVal dataSet As SnippetsDataSet, ByVal snippetGUID As Guid) As Integer Implements ISnippetsDataAdapter.Fill
		If (Not FillBySnippetGUID(dataSet, snippetGUID)) Then
			Throw New SnippetsNotFoundException(string.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Snippets")))
		End If
		Return 0
	End Function
	
	Overridable Function Fill(ByVal dataSet As SnippetsDataSet) As Integer Implements ISnippetsDataAdapter.Fill
		' If a caller set the Value of the parameter from GetFillParameters, only that GUID is
		' loaded; the Value is passed through ToString into New Guid, so it must be a Guid or its
		' string form, and a miss throws through the GUID overload.
		If ((Not fillDataParameters Is Nothing)) AndAlso Not fillDataParameters(0).Value Is Nothing Then
			Fill(dataSet, New Guid(fillDataParameters(0).Value.ToString))
		Else
			Try 
				InitializeMembers
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				SnippetsSet = dataSet
				
				LoadChildSnippets(0, -1)
				dataSet.AcceptChanges
			Finally
				Cleanup
			End Try
		End If
		Return 0
	End Function
	
	''' <summary>
	''' Returns True when at least one row with the GUID was added to the set, False when none was
	''' found.
	''' </summary>
	Overridable Function FillBySnippetGUID(ByVal dataSet As SnippetsDataSet, ByVal snippetGUID As Guid) As Boolean Implements ISnippetsDataAdapter.FillBySnippetGUID
		InitializeMembers
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			SnippetsSet = dataSet
			' A detached new row carries the key into ScanBySnippetGUID, which reads its
			' SnippetGUID as the query parameter.
			rowSnippets = SnippetsSet.Snippets.NewSnippetsRow
			rowSnippets.SnippetGUID = snippetGUID
			
			LoadBySnippetGUID(0, -1)
			dataSet.AcceptChanges
		Finally
			Cleanup
		End Try
		' RcdFound134 is still readable after Cleanup because it is a plain field set by
		' LoadDataSnippets.
		If (RcdFound134 = 0) Then Return False Else Return True
	End Function
	
	Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, ISnippetsDataAdapter.Fill
		' A DataSet that is not a SnippetsDataSet is filled through a new typed set and merged.
		SnippetsSet = TryCast(dataSet, SnippetsDataSet)
		If (Not SnippetsSet Is Nothing)  Then
			Return Fill(SnippetsSet)
		Else
			' The typed set is filled and then merged, so the caller's set receives the Snippets
			' table in whatever schema Merge produces.
			SnippetsSet = New SnippetsDataSet(  )
			Fill(SnippetsSet)
			dataSet.Merge(SnippetsSet)
			Return 0
		End If
	End Function
	
	''' <summary>
	''' Rows are ordered by SnippetGUID; startRow rows are skipped and at most maxRows are added,
	''' and -1 means no limit (see LoadDataSnippets).
	''' </summary>
	Overridable Function FillPage(ByVal dataSet As SnippetsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements ISnippetsDataAdapter.FillPage
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			SnippetsSet = dataSet
			LoadChildSnippets(startRow, maxRows)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		Return 0
	End Function
	
	Overridable Function GetRecordCount() As Integer Implements ISnippetsDataAdapter.GetRecordCount
		Try 
			InitializeMembers
			Return GetInternalRecordCount
		Finally
			Cleanup
		End Try
	End Function
	
	''' <summary>
	''' A DBNull count is read as 0; the reader is closed before returning, and the public caller
	''' disposes the DataStore in its Finally.
	''' </summary>
	Private Function GetInternalRecordCount() As Integer
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		cmSnippetsSelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Snippets] ", false)
		SnippetsSelect1 = cmSnippetsSelect1.FetchData
		If SnippetsSelect1.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = SnippetsSelect1.GetInt32(0)
		End If
		SnippetsSelect1.Close
		Return recordCount
	End Function
	
	''' <summary>
	''' The parameter list is created once and then the same array is returned, so a Value set on it
	''' persists for later Fill calls.
	''' </summary>
	Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements IDataAdapter.GetFillParameters
		If (fillDataParameters Is Nothing)  Then			
			Dim parameterSnippetGUID As New System.Data.SqlServerCe.SQLCEParameter("SnippetGUID", System.Data.SqlDbType.UniqueIdentifier)
			fillDataParameters = New System.Data.SqlServerCe.SQLCEParameter() {parameterSnippetGUID}
		End If
		Return fillDataParameters
	End Function

	''' <summary>
	''' All changed rows are written in one transaction: any exception rolls everything back and
	''' rethrows, and AcceptChanges runs only after Commit, so a failed save leaves the row states
	''' pending.
	''' </summary>
	Overridable Function Update(ByVal dataSet As system.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update, ISnippetsDataAdapter.Update
		InitializeMembers
		SnippetsSet = TryCast(dataSet, SnippetsDataSet)
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		If (Not SnippetsSet Is Nothing)  Then
			
			Try 
				' Begun only for a typed set; a non-typed set skips the transaction and throws
				' ArgumentException after Cleanup.
				connDefault.BeginTransaction
				For Each row as SnippetsDataSet.SnippetsRow in SnippetsSet.Snippets
					rowSnippets = row
					If (Deklarit.Data.Helpers.IsRowChanged(rowSnippets) ) Then
						ReadRowSnippets
						' Added rows insert; other changed rows delete if ReadRowSnippets marked
						' them removed, otherwise update.
						If rowSnippets.RowState = System.Data.DataRowState.Added Then
							InsertSnippets
						Else
							If _Gxremove Then
								Delete
							Else
								UpdateSnippets
							End If
						End If
					End If
				Next
				connDefault.Commit
				dataSet.AcceptChanges
			Catch ex as Exception
				connDefault.Rollback
				Throw ex
			Finally
				Cleanup
			End Try
		Else
			Cleanup()
			Throw New ArgumentException(resourceManager.GetString("nulldset"))
		End If
		Return 0
	End Function
	
	Private Sub LoadRowSnippets()
		AddRowSnippets
	End Sub
	
	''' <summary>
	''' Captures the original description and text (current values for added rows) and flags deleted
	''' rows.
	''' </summary>
	Private Sub ReadRowSnippets()
		Gx_mode = Mode.FromRowState(rowSnippets.RowState)
		If Not (rowSnippets.RowState = System.Data.DataRowState.Added) Then
			m__SnippetDescriptionOriginal = rowSnippets.Item("SnippetDescription", System.Data.DataRowVersion.Original)
			m__SnippetTextOriginal = rowSnippets.Item("SnippetText", System.Data.DataRowVersion.Original)
		Else
			m__SnippetDescriptionOriginal = rowSnippets.Item("SnippetDescription")
			m__SnippetTextOriginal = rowSnippets.Item("SnippetText")
		End If
		_Gxremove = (rowSnippets.RowState = DataRowState.Deleted)
		If (_Gxremove = True) Then
			' Current values of a deleted ADO.NET row cannot be read, so a copy built from the
			' original version replaces rowSnippets and supplies the GUID for the DELETE.
			rowSnippets = DirectCast(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowSnippets), SnippetsDataSet.SnippetsRow)
		End If
	End Sub
	
	''' <summary>
	''' Looks up rowSnippets' GUID and overwrites the row's columns with the stored values, setting
	''' RcdFound134 to 1 on a hit and 0 on a miss.
	''' </summary>
	Private Sub GetByPrimaryKey()
		Dim currentSnippets As ReadWriteCommand
		currentSnippets = connDefault.GetNewCommand("SELECT [SnippetGUID], [SnippetDescription], [SnippetText] FROM [Snippets] WHERE [SnippetGUID] = ? ", false)
		' Parameters are added only when the command has none, so a command that already carries
		' them does not get a second set.
		If (currentSnippets.IDbCommand.Parameters.Count = 0) Then
			currentSnippets.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SQLCEParameter("SnippetGUID", System.Data.SqlDbType.UniqueIdentifier))
		End If
		currentSnippets.SetParameter(0, rowSnippets("SnippetGUID"))
		Dim SnippetsTable1 As System.Data.IDataReader = currentSnippets.FetchData
		If currentSnippets.HasMoreRows Then
			RcdFound134 = 1
			rowSnippets("SnippetGUID") = dsDefault.DB.GetGuid(SnippetsTable1, 0)
			rowSnippets("SnippetDescription") = dsDefault.DB.GetString(SnippetsTable1, 1)
			rowSnippets("SnippetText") = dsDefault.DB.GetString(SnippetsTable1, 2)
			' Gx_mode is switched to Select and straight back, so it ends with its previous value.
			sMode134 = Gx_mode
			Gx_mode = StatementType.Select
			Gx_mode = sMode134
		Else
			RcdFound134 = 0
		End If
		SnippetsTable1.Close
	End Sub
	
	''' <summary>
	''' Raises SnippetsUpdating, inserts the row, turns a duplicate key into an exception, then
	''' raises SnippetsUpdated; an exception here reaches Update's rollback.
	''' </summary>
	Private Sub InsertSnippets()
		AfterConfirmSnippets
		Dim cmdInsert As ReadWriteCommand
		cmdInsert = connDefault.GetNewCommand("INSERT INTO [Snippets] ([SnippetGUID], [SnippetDescription], [SnippetText]) VALUES (?, ?, ?)", false)
		If (cmdInsert.IDbCommand.Parameters.Count = 0) Then
			cmdInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SQLCEParameter("SnippetGUID", System.Data.SqlDbType.UniqueIdentifier))
			cmdInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SQLCEParameter("SnippetDescription", System.Data.SqlDbType.NVarChar, 100))
			cmdInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SQLCEParameter("SnippetText", System.Data.SqlDbType.NText))
		End If
		' Adding DuplicateKeyError to the mask pairs with the DupKey check after execution, which
		' turns a duplicate GUID into SnippetsDuplicateKeyException.
		cmdInsert.ErrorMask = cmdInsert.ErrorMask Or ErrorMask.DuplicateKeyError
		cmdInsert.SetParameter(0, rowSnippets("SnippetGUID"))
		cmdInsert.SetParameter(1, rowSnippets("SnippetDescription"))
		cmdInsert.SetParameter(2, rowSnippets("SnippetText"))
		cmdInsert.ExecuteStmt()
		If cmdInsert.DupKey Then
			Throw New SnippetsDuplicateKeyException(resourceManager.GetString("noupdate"))
		End If
		OnSnippetsUpdated(New SnippetsEventArgs(rowSnippets, StatementType.Insert))
		EndLevelSnippets
	End Sub
	
	Private Sub UpdateSnippets()
		AfterConfirmSnippets
		Dim cmdUpdate As ReadWriteCommand
		' Placeholders are positional, so the GUID parameter is added and set last to match the
		' WHERE clause at the end of the statement.
		cmdUpdate = connDefault.GetNewCommand("UPDATE [Snippets] SET [SnippetDescription]=?, [SnippetText]=? " & " WHERE [SnippetGUID] = ?", false)
		If (cmdUpdate.IDbCommand.Parameters.Count = 0) Then
			cmdUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SQLCEParameter("SnippetDescription", System.Data.SqlDbType.NVarChar, 100))
			cmdUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SQLCEParameter("SnippetText", System.Data.SqlDbType.NText))
			cmdUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SQLCEParameter("SnippetGUID", System.Data.SqlDbType.UniqueIdentifier))
		End If
		cmdUpdate.SetParameter(0, rowSnippets("SnippetDescription"))
		cmdUpdate.SetParameter(1, rowSnippets("SnippetText"))
		cmdUpdate.SetParameter(2, rowSnippets("SnippetGUID"))
		cmdUpdate.ExecuteStmt()
		OnSnippetsUpdated(New SnippetsEventArgs(rowSnippets, StatementType.Update))
		EndLevelSnippets
	End Sub
	
	''' <summary>
	''' Uses the copy made by ReadRowSnippets, so the GUID comes from the row's original version.
	''' </summary>
	Private Sub Delete()
		Gx_mode = StatementType.Delete
		AfterConfirmSnippets
		Dim cmdDeleteSnippets as ReadWriteCommand
		cmdDeleteSnippets = connDefault.GetNewCommand("DELETE FROM [Snippets]  WHERE [SnippetGUID] = ?", False)
		If (cmdDeleteSnippets.IDbCommand.Parameters.Count = 0) Then
			cmdDeleteSnippets.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SQLCEParameter("SnippetGUID", System.Data.SqlDbType.UniqueIdentifier))
		End If
		cmdDeleteSnippets.ErrorMask = cmdDeleteSnippets.ErrorMask Or ErrorMask.ForeignKeyError
		cmdDeleteSnippets.SetParameter(0, rowSnippets("SnippetGUID"))
		cmdDeleteSnippets.ExecuteStmt()
		OnSnippetsUpdated(New SnippetsEventArgs(rowSnippets, StatementType.Delete))
		' Runs after SnippetsUpdated, so event handlers see the row before it is marked deleted.
		rowSnippets.Delete
		sMode134 = Gx_mode
		Gx_mode = StatementType.Delete
		EndLevelSnippets
		Gx_mode = sMode134
	End Sub
	
	Private Sub EndLevelSnippets()
		IsModified = 0
	End Sub
	
	''' <summary>
	''' startRow and maxRows are not used here; paging is applied afterwards by LoadDataSnippets.
	''' </summary>
	Private Sub ScanBySnippetGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
		m_WhereString = " WHERE TM1.[SnippetGUID] = ?"
		cmSnippetsSelect3 = connDefault.GetNewCommand("SELECT " & m_SelectString134 & "  FROM [Snippets] TM1" & m_WhereString & "  ORDER BY TM1.[SnippetGUID] ", false)
		If (cmSnippetsSelect3.IDbCommand.Parameters.Count = 0) Then
			cmSnippetsSelect3.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SQLCEParameter("SnippetGUID", System.Data.SqlDbType.UniqueIdentifier))
		End If
		cmSnippetsSelect3.SetParameter(0, rowSnippets("SnippetGUID"))

		SnippetsSelect3 = cmSnippetsSelect3.FetchData
		RcdFound134 = 0
		ScanLoadSnippets
	End Sub
	
	''' <summary>
	''' Reads the whole table in GUID order; HasMoreRows as left by FetchData tells ScanLoadSnippets
	''' whether a first row exists.
	''' </summary>
	Private Sub ScanStartSnippets(ByVal startRow As Integer, ByVal maxRows As Integer)
		m_WhereString = ""
		cmSnippetsSelect3 = connDefault.GetNewCommand("SELECT " & m_SelectString134 & "  FROM [Snippets] TM1" & m_WhereString & "  ORDER BY TM1.[SnippetGUID] ", false)
		SnippetsSelect3 = cmSnippetsSelect3.FetchData
		RcdFound134 = 0
		ScanLoadSnippets
	End Sub
	
	''' <summary>
	''' Advances the reader and copies the new position's columns into the current rowSnippets.
	''' </summary>
	Private Sub ScanNextSnippets()
		cmSnippetsSelect3.HasMoreRows = SnippetsSelect3.Read
		RcdFound134 = 0
		ScanLoadSnippets
	End Sub
	
	''' <summary>
	''' Advances without copying columns, which is why LoadDataSnippets calls ScanLoadSnippets again
	''' after skipping.
	''' </summary>
	Private Sub SkipNextSnippets()
		cmSnippetsSelect3.HasMoreRows = SnippetsSelect3.Read
		RcdFound134 = 0
		If cmSnippetsSelect3.HasMoreRows Then RcdFound134 = 1
	End Sub
	
	''' <summary>
	''' Leaves RcdFound134 unchanged when the reader is exhausted; callers reset it to 0 first.
	''' </summary>
	Private Sub ScanLoadSnippets()
		Gx_mode = StatementType.Select
		If cmSnippetsSelect3.HasMoreRows Then
			RcdFound134 = 1
			rowSnippets("SnippetGUID") = dsDefault.DB.GetGuid(SnippetsSelect3, 0)
			rowSnippets("SnippetDescription") = dsDefault.DB.GetString(SnippetsSelect3, 1)
			rowSnippets("SnippetText") = dsDefault.DB.GetString(SnippetsSelect3, 2)
		End If
	End Sub
	
	Private Sub ScanEndSnippets()
		SnippetsSelect3.Close
	End Sub
	
	Private Sub AfterConfirmSnippets()
		OnSnippetsUpdating(New SnippetsEventArgs(rowSnippets, Gx_mode))
	End Sub
	
	Private Sub CreateNewRowSnippets()
		rowSnippets = SnippetsSet.Snippets.NewSnippetsRow
	End Sub
	
	''' <summary>
	''' Starts with a detached new row that the first scan position is copied into.
	''' </summary>
	Private Sub LoadChildSnippets(ByVal startRow As Integer, ByVal maxRows As Integer)
		CreateNewRowSnippets
		' BeginLoadData suspends notifications, index upkeep and constraints during the bulk add;
		' the saved flag is written back after EndLoadData.
		Dim previousEnforceConstraints As Boolean = SnippetsSet.EnforceConstraints
		SnippetsSet.Snippets.beginLoadData
		
		ScanStartSnippets(startRow, maxRows)
		LoadDataSnippets(startRow, maxRows)
		SnippetsSet.Snippets.EndLoadData
		SnippetsSet.EnforceConstraints = previousEnforceConstraints
	End Sub
	
	''' <summary>
	''' Example with startRow 2 and maxRows 3 over five rows: two skips move the reader to the third
	''' row, which is reloaded, then the third, fourth and fifth rows are added and rowCount stops
	''' at 3.
	''' </summary>
	Private Sub LoadDataSnippets(ByVal startRow As Integer, ByVal maxRows As Integer)
		' Skipping past the end leaves RcdFound134 at 0, so no rows are added.
		While RcdFound134 <> 0 AndAlso startRow > 0
			SkipNextSnippets
			startRow -= 1
		End While
		Dim rowCount As Integer = 0
		If RcdFound134 <> 0 Then
			ScanLoadSnippets
							
			' rowCount counts up from 0 and never equals -1, so maxRows -1 loads every remaining
			' row.
			While RcdFound134 <> 0 AndAlso rowCount <> maxRows
				rowCount += 1
				LoadRowSnippets
				CreateNewRowSnippets
				ScanNextSnippets
			End While
		End If
		' The loop normally ends with RcdFound134 at 0 after reading past the last row; this
		' restores 1 when anything was added, which FillBySnippetGUID reports as True.
		If rowCount > 0 Then RcdFound134 = 1
		ScanEndSnippets
	End Sub
	
	''' <summary>
	''' Same load path as LoadChildSnippets but scanning only rows equal to rowSnippets' GUID, with
	''' the row already created by the caller.
	''' </summary>
	Private Sub LoadBySnippetGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim previousEnforceConstraints As Boolean = SnippetsSet.EnforceConstraints
		SnippetsSet.Snippets.beginLoadData
		ScanBySnippetGUID(startRow, maxRows)
		LoadDataSnippets(startRow, maxRows)
		SnippetsSet.Snippets.EndLoadData
		SnippetsSet.EnforceConstraints = previousEnforceConstraints
	End Sub
	
	Private Sub AddRowSnippets()
		SnippetsSet.Snippets.AddSnippetsRow(rowSnippets)
	End Sub

	''' <summary>
	''' Carries the row and its statement type to SnippetsUpdating and SnippetsUpdated handlers.
	''' </summary>
	Public Class SnippetsEventArgs
		Inherits System.EventArgs
		Public Sub New(ByVal row As SnippetsDataSet.SnippetsRow,
		               ByVal statementType As System.Data.StatementType)

			m_dataRow = row
			m_statementType = statementType
		End Sub

		Private m_statementType As StatementType
		Public ReadOnly Property StatementType() As StatementType
			Get
				Return Me.m_statementType
			End Get
		End Property

		Private m_dataRow As SnippetsDataSet.SnippetsRow
		Public Property Row() As SnippetsDataSet.SnippetsRow
			Get
				Return Me.m_dataRow
			End Get
			Set(Value As SnippetsDataSet.SnippetsRow)
				Me.m_dataRow = Value
			End Set
		End Property

	End Class

	Public Event SnippetsUpdated As SnippetsUpdateEventHandler
	''' <summary>
	''' Raised after each INSERT, UPDATE or DELETE has executed, inside the open transaction.
	''' </summary>
	Private Sub OnSnippetsUpdated(Byval e As SnippetsEventArgs)
		If (Not SnippetsUpdatedEvent Is Nothing)  Then
			RaiseEvent SnippetsUpdated (Me, e)
		End If
	End Sub
	
	Public Event SnippetsUpdating As SnippetsUpdateEventHandler
	''' <summary>
	''' Raised before the SQL runs for a row; an exception thrown by a handler reaches Update's
	''' rollback.
	''' </summary>
	Private Sub OnSnippetsUpdating(Byval e As SnippetsEventArgs)
		If (Not SnippetsUpdatingEvent Is Nothing)  Then
			RaiseEvent SnippetsUpdating (Me, e)
		End If
	End Sub
	
	''' <summary>
	''' Disposes the per-call DataStore; it runs in a Finally or before throwing, so a new operation
	''' must call InitializeMembers again.
	''' </summary>
	Protected Sub Cleanup()
		dsDefault.Dispose
	End Sub
	
	Private Sub Initialize()
		resourceManager = Deklarit.Utils.ResourceManager.Instance
		resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)
		RcdFound134 = 0
		scmdbuf = ""
		recordCount = 0
		_Gxremove = false
		m__SnippetDescriptionOriginal = New Object
		m__SnippetTextOriginal = New Object
		IsModified = 0
		m_WhereString = ""
		' With no transaction set explicitly, the one stored in the thread's named data slot is
		' used, letting outer code share a transaction through that slot.
		If Transaction Is Nothing Then
			Transaction = DirectCast(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
		End If
	End Sub
	
	''' <summary>
	''' Thrown by Fill(dataSet, guid) when no row has the requested GUID.
	''' </summary>
	<Serializable()>
	Public Class SnippetsNotFoundException
		Inherits Deklarit.DataNotFoundException

		Public Sub New()
			MyBase.New
		End Sub

		Public Sub New(ByVal message As String)
			MyBase.New(message)
		End Sub

		Public Sub New(ByVal message As String, ByVal inner As Exception)
			MyBase.New(message, inner)
		End Sub

		''' <summary>
		''' Deserialization constructor required for a Serializable exception.
		''' </summary>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class
	
	<Serializable()>
	Public Class SnippetsDuplicateKeyException
		Inherits Deklarit.DuplicateKeyException

		Public Sub New()
			MyBase.New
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

	''' <summary>
	''' Handler signature shared by the SnippetsUpdating and SnippetsUpdated events.
	''' </summary>
	Public Delegate Sub SnippetsUpdateEventHandler(sender As Object, e As SnippetsEventArgs)

End Class
End Namespace
