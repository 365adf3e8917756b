' Loads rows of the Letters table from a SQL Server Compact database into a typed LettersDataSet
' and writes the set's pending changes back. Every public entry point calls InitializeMembers,
' gets a connection for the current transaction, points LettersSet at the caller's set and calls
' Cleanup when it is done. Reads build a query over all rows or one LetterID, then LoadDataLetters
' walks the reader through rowLetters and RcdFound45, skipping and limiting rows for paging.
' Update walks the changed rows inside one transaction and picks an insert, update or delete for
' each. It raises LettersUpdating before each statement and LettersUpdated after it.
Option Strict Off
Option Explicit On
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlServerCe
Imports System.Text
Imports Deklarit.Data
Imports Deklarit.ErrorHandling
Imports Deklarit.Utils

Namespace MPBF.SQLCE
	  Public Class LettersDataAdapter
		Implements System.Data.IDataAdapter, vellaLix.MPBF.ILettersDataAdapter

		''' <summary>
		''' The typed set being filled or saved; each public call replaces it with the caller's set.
		''' </summary>
		Private LettersSet As LettersDataSet

		''' <summary>
		''' Passed to GetReadWriteConnection; when still Nothing, Initialize takes it from the
		''' thread's named data slot.
		''' </summary>
		Private daCurrentTransaction As IDbTransaction

		''' <summary>
		''' Current row: scans copy columns into it before it is added, and Update points it at each
		''' changed row, or at a copy of the original values for a deleted one.
		''' </summary>
		Private rowLetters As LettersDataSet.LettersRow
		''' <summary>
		''' Created by GetFillParameters; once its first value is set, Fill(LettersDataSet) loads
		''' only that LetterID.
		''' </summary>
		Private fillDataParameters() As SqlCeParameter
		''' <summary>
		''' Shared by both scan queries; the column order must match ordinals 0 to 2 read in
		''' ScanLoadLetters.
		''' </summary>
		Private ReadOnly m_SelectString45 As String = "TM1.[LetterID], TM1.[LetterDescription], TM1.[LetterFileLocation]"

		Public Event LettersUpdated As LettersUpdateEventHandler
		Public Event LettersUpdating As LettersUpdateEventHandler

		''' <summary>
		''' 1 while the current reader position holds a row, else 0; FillByLetterID's result comes
		''' from it.
		''' </summary>
		Private RcdFound45 As Int16
		Private IsModified As Int16

		Private recordCount As Integer
		Private scmdbuf As String

		Private m_WhereString As String
		Private _Gxremove As Boolean
		Private m__LetterIDIsNull As Boolean
		Private dsDefault As Deklarit.Data.DataStore
		Private resourceManager As System.Resources.ResourceManager
		Private resourceManagerTables As System.Resources.ResourceManager
		

		Private connDefault As Deklarit.Data.ReadWriteConnection
		Private cmLettersSelect1 As Deklarit.Data.ReadWriteCommand
		Private LettersSelect1 As IDataReader
		Private cmLettersSelect4 As Deklarit.Data.ReadWriteCommand
		Private LettersSelect4 As IDataReader
		''' <summary>
		''' Statement type handed to LettersUpdating handlers; ReadRowLetters sets it from the row
		''' state and Delete sets it to Delete.
		''' </summary>
		Private Gx_mode As StatementType
		Private sMode45 As StatementType
		''' <summary>
		''' Captured in ReadRowLetters: Original versions for existing rows, current values for
		''' added rows.
		''' </summary>
		Private m__LetterDescriptionOriginal As Object
		Private m__LetterFileLocationOriginal As Object
		''' <summary>
		''' Runs at the start of each public call because Cleanup disposes the DataStore at the end
		''' of the previous one.
		''' </summary>
		Private Sub InitializeMembers()
			LettersSet = new LettersDataSet()
			Initialize
			dsDefault = new DataStore(new SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName) 
		End Sub
		Public Property Transaction() As IDbTransaction
			Get
				Return daCurrentTransaction
			End Get
			Set
				daCurrentTransaction = Value
			End Set
		End Property

		Public Property MissingMappingAction() As MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
			Get
				Return System.Data.MissingMappingAction.Passthrough
			End Get
			Set
			End Set
		End Property
		Public Property MissingSchemaAction() As MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
			Get
				Return System.Data.MissingSchemaAction.Ignore
			End Get
			Set
			End Set
		End Property
		''' <summary>
		''' A new empty collection is returned on every call, so mappings added to it are not kept.
		''' </summary>
		Public ReadOnly Property TableMappings() As ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
			Get
				Dim a As DataTableMappingCollection
				Dim Tmp As New DataTableMappingCollection()
				a = Tmp
				Return a
			End Get
		End Property

		''' <summary>
		''' Returns the tables already in dataSet; schemaType is not used and the database is not
		''' read.
		''' </summary>
		Public Overridable Function [FillSchema](dataSet As DataSet, schemaType As SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
			Dim schemaTable() As DataTable = new DataTable(dataSet.Tables.Count - 1){}
			dataSet.Tables.CopyTo(schemaTable, 0)
			Return schemaTable
		End Function

		Public Overridable Function Fill(ByVal dataSet As LettersDataSet, ByVal dataRecord As IDataRecord) As Integer
			' LetterID is converted with CInt and passed to the key overload, which throws when no
			' row matches.
			Return Fill(dataSet, CInt(dataRecord("LetterID"))			)
		End Function

		Public Overridable Function Fill(ByVal dataSet As LettersDataSet, ByVal dataRecord As DataRow) As Integer
			Return Fill(dataSet, CInt(dataRecord("LetterID"))			)
		End Function
		''' <summary>
		''' Unlike FillByLetterID, a missing row raises LettersNotFoundException, built from the
		''' "inex" resource and the localized table name.
		''' </summary>
		Public Overridable Function Fill(ByVal dataSet As LettersDataSet, ByVal letterID As Int32) As Integer Implements ILettersDataAdapter.Fill
			If FillByLetterID(dataSet, letterID) Then
			Else
				Throw new LettersNotFoundException( _
                      String.Format( _
                                System.Globalization.CultureInfo.InvariantCulture, _
                                resourceManager.GetString( "inex" ), _
                                resourceManagerTables.GetString( "Letters" ) _
                                 ) _
                            )
			End If
			Return 0
		End Function
		Public Overridable Function Fill(ByVal dataSet As LettersDataSet) As Integer Implements ILettersDataAdapter.Fill
			' When GetFillParameters was called and its value set, only that letter is loaded
			' (throwing if absent) instead of the whole table.
			If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
				Fill(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString()))
				Exit Function
			End If
			Try
				InitializeMembers()
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				LettersSet = dataSet
				' startRow 0 and maxRows -1: LoadCount starts at 0 and only grows, so it never
				' equals -1 and every row is loaded.
				LoadChildLetters( 0 , -1 )
				' Marks loaded rows unchanged so a later Update does not insert them again.
				dataSet.AcceptChanges()
			Finally
				Cleanup
			End Try
			Return 0
		End Function
		Public Overridable Function FillByLetterID(ByVal dataSet As LettersDataSet, ByVal letterID As Int32) As Boolean Implements ILettersDataAdapter.FillByLetterID
			InitializeMembers()
			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				LettersSet = dataSet
				' A detached row holding only the key for ScanByLetterID's parameter;
				' ScanLoadLetters overwrites its columns and it is added only if found.
				rowLetters = LettersSet.Letters.NewLettersRow()
				rowLetters.LetterID = letterID
				LoadByLetterID( 0 , -1 )
				dataSet.AcceptChanges()
			Finally
				Cleanup
			End Try
			' LoadDataLetters leaves RcdFound45 at 1 when at least one row was loaded.
			If RcdFound45 = 0 Then
				Return False
			Else
				Return True
			End If
		End Function


#Region " IDataAdapter "
		''' <summary>
		''' A dataset that is not a LettersDataSet takes the Else branch: it is filled through a
		''' new typed set and merged.
		''' </summary>
		Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, ILettersDataAdapter.Fill
			LettersSet = TryCast(dataSet, LettersDataSet)
			If Not LettersSet Is Nothing Then
				Return Fill(LettersSet)
			Else
				LettersSet = new LettersDataSet()
				Fill( LettersSet)
				' Copies the rows loaded into the typed set into the caller's set.
				dataSet.Merge(LettersSet)
				Return 0
			End If
		End Function
#End Region
		''' <summary>
		''' Skips startRow rows in LetterID order, then loads at most maxRows; with 30 rows,
		''' startRow 10 and maxRows 5 load the 11th to 15th, and maxRows 0 loads none.
		''' </summary>
		Public Overridable Function FillPage(ByVal dataSet As LettersDataSet, ByVal startRow As Int32, ByVal maxRows As Int32) As Integer Implements ILettersDataAdapter.FillPage
			InitializeMembers()
			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				LettersSet = dataSet
				LoadChildLetters( startRow, maxRows)
				dataSet.AcceptChanges()
			Finally
				Cleanup
			End Try
			Return 0
		End Function
		Public Overridable Function GetRecordCount() As Integer Implements ILettersDataAdapter.GetRecordCount
			Dim Tmp As Integer
			Try
				InitializeMembers()
				Tmp = GetInternalRecordCount()
			Finally
				Cleanup
			End Try
			Return Tmp
		End Function
		Private Function GetInternalRecordCount() As Integer
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				cmLettersSelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Letters] ", false)
				LettersSelect1 = cmLettersSelect1.FetchData()
				' COUNT(*) at ordinal 0; a DBNull result counts as 0.
				If LettersSelect1.IsDBNull(0) Then
					recordCount = 0
				Else
					recordCount = LettersSelect1.GetInt32(0)
				End If
				LettersSelect1.Close()
				Return recordCount
		End Function

		Public Overridable Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
			If fillDataParameters Is Nothing Then 
				' The same array is returned on later calls, so a value the caller sets on it is
				' seen by Fill.
				fillDataParameters = New SqlCeParameter(){ New SqlCeParameter("LetterID", SqlDbType.Int)}
			End If
			Return fillDataParameters
		End Function

		''' <summary>
		''' All changed rows are written in one transaction; any exception rolls it back and is
		''' rethrown, and a set that is not a LettersDataSet raises ArgumentException.
		''' </summary>
		Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Update, ILettersDataAdapter.Update
			
			InitializeMembers
			LettersSet = TryCast(dataSet, LettersDataSet)
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			If Not(LettersSet Is Nothing) Then
				Try
					connDefault.BeginTransaction()
					Dim ienumVarLetters As IEnumerator
					Try
						ienumVarLetters = LettersSet.Letters.GetEnumerator()
						Do While (ienumVarLetters.MoveNext())
							Dim letters1 As LettersDataSet.LettersRow
							letters1 = CType(ienumVarLetters.Current, LettersDataSet.LettersRow)
							rowLetters = letters1
							' Unchanged rows send no statement.
							If Deklarit.Data.Helpers.IsRowChanged(rowLetters) Then
								ReadRowLetters()
								' Added is tested first; _Gxremove is true only for Deleted rows,
								' so the remaining case is a modified row.
								If rowLetters.RowState = DataRowState.Added Then
									InsertLetters()
								ElseIf _Gxremove Then
									Delete()
								Else
									UpdateLetters()
								End If
							End If
						Loop
					Finally
						' Runs in Finally so the enumerator is released even when a statement
						' throws.
						If TypeOf ienumVarLetters Is IDisposable Then
							CType(ienumVarLetters, IDisposable).Dispose()
						End If
					End Try
					connDefault.Commit()
					' Marks the rows accepted after committing, so a failing commit rolls
					' back the database and leaves the rows pending.
					dataSet.AcceptChanges()
				Catch ex As Exception
					connDefault.Rollback()
					Throw ex
				Finally
					Cleanup()
				End Try
			Else
				Cleanup()
				Throw new System.ArgumentException( resourceManager.GetString("nulldset"))
			End If
			Return 0
		End Function
		Private Sub LoadRowLetters()
		    AddRowLetters()
		End Sub
		''' <summary>
		''' Current values of a deleted DataRow cannot be read, so Original versions are used and a
		''' deleted row is swapped for a copy of its original values, which Delete then reads its
		''' key from.
		''' </summary>
		Private Sub ReadRowLetters()
		    Gx_mode = Deklarit.Utils.Mode.FromRowState(rowLetters.RowState)
		    If rowLetters.RowState <> DataRowState.Added Then
			m__LetterDescriptionOriginal = rowLetters("LetterDescription", DataRowVersion.Original)
			m__LetterFileLocationOriginal = rowLetters("LetterFileLocation", DataRowVersion.Original)
		    Else
			m__LetterDescriptionOriginal = rowLetters("LetterDescription")
			m__LetterFileLocationOriginal = rowLetters("LetterFileLocation")
		    End If
		    _Gxremove = rowLetters.RowState = DataRowState.Deleted
           	    If _Gxremove Then
                       rowLetters = CType(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowLetters), LettersDataSet.LettersRow)
                    End If
		End Sub

		''' <summary>
		''' Looks up rowLetters' LetterID and copies the three columns into it, setting RcdFound45
		''' to 1 or 0.
		''' </summary>
		Private Sub GetByPrimaryKey()
			Dim cmPK As Deklarit.Data.ReadWriteCommand
			Dim retPK As IDataReader
			cmPK = connDefault.GetNewCommand("SELECT [LetterID], [LetterDescription], [LetterFileLocation] FROM [Letters] WHERE [LetterID] = ? ", False)
			' Parameters are added only when the command has none, so a command that already
			' carries them gets no duplicates.
			If cmPK.IDbCommand.Parameters.Count = 0 Then
				cmPK.IDbCommand.Parameters.Add(new SqlCeParameter("LetterID", SqlDbType.Int))
			End If
			cmPK.SetParameter(0, rowLetters("LetterID"))
			retPK = cmPK.FetchData()
			If cmPK.HasMoreRows Then
				RcdFound45 = 1
				rowLetters("LetterID") = dsDefault.Db.GetInt32(retPK, 0)
				rowLetters("LetterDescription") = dsDefault.Db.GetString(retPK, 1)
				rowLetters("LetterFileLocation") = dsDefault.Db.GetString(retPK, 2)
				sMode45 = Gx_mode
				Gx_mode = StatementType.Select
				Gx_mode = sMode45
			Else
				RcdFound45 = 0
			End If
			retPK.Close()
		End Sub

		''' <summary>
		''' LettersUpdating fires before the key is assigned; the key is MAX(LetterID)+1 and
		''' overwrites any value set on the row, so an empty table gives 1 and a max of 41 gives 42.
		''' </summary>
		Private Sub InsertLetters()
			AfterConfirmLetters()
            Dim cmInsert As Deklarit.Data.ReadWriteCommand
			Dim cmHigh As Deklarit.Data.ReadWriteCommand
			Dim retHigh As System.Data.IDataReader
			cmHigh = connDefault.GetNewCommand("SELECT  MAX(LetterID) FROM [Letters] ", True )
			retHigh = cmHigh.FetchData()
                If retHigh.IsDBNull(0) Then
                    rowLetters.LetterID = 1
                Else
                    rowLetters.LetterID = CInt(retHigh.GetInt64(0) + 1)
                End If
                retHigh.Close()
                m__LetterIDIsNull = False
			cmInsert = connDefault.GetNewCommand("INSERT INTO [Letters] ([LetterID], [LetterDescription], [LetterFileLocation]) VALUES (?, ?, ?)", False)
			If cmInsert.IDbCommand.Parameters.Count = 0 Then
				cmInsert.IDbCommand.Parameters.Add(new SqlCeParameter("LetterID", SqlDbType.Int))
				cmInsert.IDbCommand.Parameters.Add(new SqlCeParameter("LetterDescription", SqlDbType.NText))
				' Order matches the VALUES placeholders: Int key, NText description, NVarChar(200)
				' file location.
				cmInsert.IDbCommand.Parameters.Add(new SqlCeParameter("LetterFileLocation", SqlDbType.NVarChar, 200))
			End If
			cmInsert.ErrorMask = cmInsert.ErrorMask Or ErrorMask.IdentityInsert
			' Values are read after LettersUpdating, so column changes handlers make on e.Row are
			' what gets inserted.
			cmInsert.SetParameter(0, rowLetters("LetterID"))
			cmInsert.SetParameter(1, rowLetters("LetterDescription"))
			cmInsert.SetParameter(2, rowLetters("LetterFileLocation"))
			cmInsert.ExecuteStmt()
			OnLettersUpdated(New LettersDataAdapter.LettersEventArgs(rowLetters, StatementType.Insert ))
			EndLevelLetters()
		End Sub
		''' <summary>
		''' The WHERE clause uses only LetterID; parameters follow the SET order, then the key.
		''' </summary>
		Private Sub UpdateLetters()
			AfterConfirmLetters()
            Dim cmUpdate As Deklarit.Data.ReadWriteCommand
			cmUpdate = connDefault.GetNewCommand("UPDATE [Letters] SET [LetterDescription]=?, [LetterFileLocation]=?  WHERE [LetterID] = ?", False)
			If cmUpdate.IDbCommand.Parameters.Count = 0 Then
				cmUpdate.IDbCommand.Parameters.Add(new SqlCeParameter("LetterDescription", SqlDbType.NText))
				cmUpdate.IDbCommand.Parameters.Add(new SqlCeParameter("LetterFileLocation", SqlDbType.NVarChar, 200))
				cmUpdate.IDbCommand.Parameters.Add(new SqlCeParameter("LetterID", SqlDbType.Int))
			End If
			cmUpdate.SetParameter(0, rowLetters("LetterDescription"))
			cmUpdate.SetParameter(1, rowLetters("LetterFileLocation"))
			cmUpdate.SetParameter(2, rowLetters("LetterID"))
			cmUpdate.ExecuteStmt()
			OnLettersUpdated(New LettersDataAdapter.LettersEventArgs(rowLetters, StatementType.Update ))
			EndLevelLetters()
		End Sub
		''' <summary>
		''' When the delete reports a foreign-key error, CheckDeleteErrorsLetters decides whether to
		''' throw, and Update's handler then rolls back.
		''' </summary>
		Private Sub Delete()
			Gx_mode = StatementType.Delete
			AfterConfirmLetters()
            Dim cmDelete As Deklarit.Data.ReadWriteCommand
			cmDelete = connDefault.GetNewCommand("DELETE FROM [Letters]  WHERE [LetterID] = ?", False)
			If cmDelete.IDbCommand.Parameters.Count = 0 Then
				cmDelete.IDbCommand.Parameters.Add(new SqlCeParameter("LetterID", SqlDbType.Int))
			End If
			cmDelete.ErrorMask = cmDelete.ErrorMask Or ErrorMask.Concurrency Or ErrorMask.ForeignKeyError
			cmDelete.SetParameter(0, rowLetters("LetterID"))
			cmDelete.ExecuteStmt()
			If cmDelete.ForeignKeyError Then
				CheckDeleteErrorsLetters()
			End If
			OnLettersUpdated(New LettersDataAdapter.LettersEventArgs(rowLetters, StatementType.Delete ))
			' rowLetters here is the copy made in ReadRowLetters, not the row enumerated in the
			' caller's set.
			rowLetters.Delete()
			sMode45 = Gx_mode
			Gx_mode = StatementType.Delete
			EndLevelLetters()
			Gx_mode = sMode45
		End Sub
		''' <summary>
		''' Throws ContactsInvalidDeleteException when any Contacts row references this LetterID;
		''' the reader is closed on both paths.
		''' </summary>
		Private Sub CheckDeleteErrorsLetters()
			Dim cmOne As Deklarit.Data.ReadWriteCommand
			Dim retTmp As IDataReader
			cmOne = connDefault.GetNewCommand("SELECT [ContactGUID] FROM [Contacts] WHERE [LetterID] = ? ", False)
			If cmOne.IDbCommand.Parameters.Count = 0 Then
				cmOne.IDbCommand.Parameters.Add(new SqlCeParameter("LetterID", SqlDbType.Int))
			End If
			cmOne.SetParameter(0, rowLetters("LetterID"))
			retTmp = cmOne.FetchData()
			If cmOne.HasMoreRows Then 
				retTmp.Close()
				Throw new ContactsInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Contacts"))
			End If
			retTmp.Close()
		End Sub
		Private Sub EndLevelLetters()
			IsModified = 0
		End Sub
		''' <summary>
		''' Same column list filtered to one LetterID; the paging arguments are applied later in
		''' LoadDataLetters.
		''' </summary>
		Private Sub ScanByLetterID(ByVal startRow As Int32, ByVal maxRows As Int32)
            Dim SelectString As String
			m_WhereString = " WHERE TM1.[LetterID] = ?"
			SelectString = "SELECT " & m_SelectString45 & "  FROM [Letters] TM1" + m_WhereString + "  ORDER BY TM1.[LetterID] "
			cmLettersSelect4 = connDefault.GetNewCommand(SelectString, false)
			If cmLettersSelect4.IDbCommand.Parameters.Count = 0 Then
				cmLettersSelect4.IDbCommand.Parameters.Add(new SqlCeParameter("LetterID", SqlDbType.Int))
			End If
			cmLettersSelect4.SetParameter(0, rowLetters("LetterID"))
			LettersSelect4 = cmLettersSelect4.FetchData()
			RcdFound45 = 0
			ScanLoadLetters()
		End Sub
		''' <summary>
		''' Reads the whole table ordered by LetterID, so FillPage pages in key order.
		''' </summary>
		Private Sub ScanStartLetters(ByVal startRow As Int32, ByVal maxRows As Int32)
            Dim SelectString As String
			m_WhereString = ""
			SelectString = "SELECT " & m_SelectString45 & "  FROM [Letters] TM1" + m_WhereString + "  ORDER BY TM1.[LetterID] "
			cmLettersSelect4 = connDefault.GetNewCommand(SelectString, false)
			LettersSelect4 = cmLettersSelect4.FetchData()
			' Reset here; ScanLoadLetters sets it to 1 only if the reader is on a row.
			RcdFound45 = 0
			ScanLoadLetters()
		End Sub
		''' <summary>
		''' Advances the reader, stores the result in HasMoreRows and copies the new row into
		''' rowLetters.
		''' </summary>
		Private Sub ScanNextLetters()
			cmLettersSelect4.HasMoreRows = LettersSelect4.Read()
			RcdFound45 = 0
			ScanLoadLetters()
		End Sub
		''' <summary>
		''' Advances without copying columns; used to pass over the first startRow rows.
		''' </summary>
		Private Sub SkipNextLetters()
			cmLettersSelect4.HasMoreRows = LettersSelect4.Read()
			RcdFound45 = 0
			If cmLettersSelect4.HasMoreRows  Then
				RcdFound45 = 1
			End If
		End Sub
		''' <summary>
		''' When the reader is exhausted rowLetters is left untouched and RcdFound45 keeps the 0 its
		''' caller set.
		''' </summary>
		Private Sub ScanLoadLetters()
			Gx_mode = StatementType.Select
			If cmLettersSelect4.HasMoreRows  Then
				RcdFound45 = 1
				rowLetters("LetterID") = dsDefault.Db.GetInt32(LettersSelect4, 0)
				rowLetters("LetterDescription") = dsDefault.Db.GetString(LettersSelect4, 1)
				rowLetters("LetterFileLocation") = dsDefault.Db.GetString(LettersSelect4, 2)
			End If
		End Sub
		Private Sub ScanEndLetters()
			LettersSelect4.Close()
		End Sub
		Private Sub AfterConfirmLetters()
			OnLettersUpdating(New LettersDataAdapter.LettersEventArgs(rowLetters, Gx_mode ))
		End Sub
		Private Sub CreateNewRowLetters()
			rowLetters = LettersSet.Letters.NewLettersRow()
		End Sub
		''' <summary>
		''' BeginLoadData/EndLoadData suspend notifications, index upkeep and constraints during the
		''' bulk load; EnforceConstraints is restored afterwards.
		''' </summary>
		Private Sub LoadChildLetters(ByVal startRow As Int32, ByVal maxRows As Int32)
			CreateNewRowLetters()
			Dim prevEnforce45 As Boolean = LettersSet.EnforceConstraints
			LettersSet.Letters.BeginLoadData()
			ScanStartLetters(startRow, maxRows)
			LoadDataLetters(startRow, maxRows)
			LettersSet.Letters.EndLoadData()
			LettersSet.EnforceConstraints = prevEnforce45
		End Sub
		''' <summary>
		''' With three rows, startRow 1 and maxRows 1: the scan is on row 1, one skip moves to row
		''' 2, ScanLoadLetters copies it, the loop adds it and stops at LoadCount 1, and row 3 is
		''' never read.
		''' </summary>
		Private Sub LoadDataLetters(ByVal startRow As Int32, ByVal maxRows As Int32)
			Dim LoadCount As Integer
			While RcdFound45 <> 0 AndAlso startRow > 0
				SkipNextLetters()
				startRow -= 1
			End While
			LoadCount = 0
			If RcdFound45 <> 0 Then
				' Needed because SkipNextLetters moves the reader without copying, so the current
				' row must be loaded here.
				ScanLoadLetters()
				Do While RcdFound45 <> 0 AndAlso LoadCount <> maxRows
					LoadCount = LoadCount + 1
					LoadRowLetters()
					CreateNewRowLetters()
					ScanNextLetters()
				Loop
			End If
			' An exhausted reader leaves RcdFound45 at 0, so it is set back to 1 here to report
			' that rows were loaded.
			If LoadCount > 0 Then
				RcdFound45 = 1
			End If
			ScanEndLetters()
		End Sub
		''' <summary>
		''' Unlike LoadChildLetters it creates no row first; it uses the key row FillByLetterID
		''' prepared.
		''' </summary>
		Private Sub LoadByLetterID(ByVal startRow As Int32, ByVal maxRows As Int32)
			Dim prevEnforce45 As Boolean = LettersSet.EnforceConstraints
			LettersSet.Letters.BeginLoadData()
			ScanByLetterID(startRow, maxRows)
			LoadDataLetters(startRow, maxRows)
			LettersSet.Letters.EndLoadData()
			LettersSet.EnforceConstraints = prevEnforce45
		End Sub
		Private Sub AddRowLetters()
			LettersSet.Letters.AddLettersRow(rowLetters)
		End Sub
		
		Private Sub OnLettersUpdated( e As LettersDataAdapter.LettersEventArgs )
			RaiseEvent LettersUpdated( Me, e )
		End Sub
		Private Sub OnLettersUpdating( e As LettersDataAdapter.LettersEventArgs )
			RaiseEvent LettersUpdating( Me, e )
		End Sub
		Public Sub New()
			MyBase.New
		End Sub
		''' <summary>
		''' Disposes the DataStore made by InitializeMembers; every public entry point ends with it.
		''' </summary>
		Protected Sub Cleanup()
			dsDefault.Dispose
		End Sub
		Private Sub Initialize()
			resourceManager = Deklarit.Utils.ResourceManager.Instance
			resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
			RcdFound45 = 0
			scmdbuf = ""
			recordCount = 0
			_Gxremove = false
			m__LetterDescriptionOriginal = New [Object]()
			m__LetterFileLocationOriginal = New [Object]()
			m__LetterIDIsNull = false
			IsModified = 0
			m_WhereString = ""
			if (Me.Transaction is nothing ) Then
				' Adapters on the same thread thereby join the transaction stored in that named
				' slot.
				Me.Transaction = Ctype(System.Threading.Thread.GetData(  System.Threading.Thread.GetNamedDataSlot( DeklaritTransaction.TransactionSlotName ) ), IDbTransaction)
			End If

		End Sub
		''' <summary>
		''' Replacing Row only changes the args; the adapter keeps writing its own row object, so
		''' only edits to that row's columns reach the statement.
		''' </summary>
		Public Class LettersEventArgs
			Inherits System.EventArgs
			Public Sub New( row As LettersDataSet.LettersRow,  statementType As StatementType)
				MyBase.New()
				m_dataRow = row
				m_statementType = statementType
			End Sub
			Private m_statementType As StatementType
			Private m_dataRow As LettersDataSet.LettersRow
			Public ReadOnly Property StatementType() As StatementType
				Get
					Return m_statementType
				End Get
			End Property

			Public Property Row() As LettersDataSet.LettersRow
				Get
					Return m_dataRow
				End Get
				Set
					m_dataRow = Value
				End Set
			End Property

		End Class
		
		''' <summary>
		''' Raised by Fill(dataSet, letterID) when no row has that key.
		''' </summary>
		<Serializable()> Public Class LettersNotFoundException
            Inherits Deklarit.DataNotFoundException
            Public Sub New()
                MyBase.New
            End Sub
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
            Public Sub New(ByVal message As String,  ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class


		''' <summary>
		''' Raised when a delete is blocked because Contacts rows still reference the letter.
		''' </summary>
		<Serializable()> Public Class ContactsInvalidDeleteException
            Inherits Deklarit.InvalidDeleteException
            Public Sub New()
                MyBase.New
            End Sub
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
            Public Sub New(ByVal message As String,  ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class


		''' <summary>
		''' Signature shared by the LettersUpdating and LettersUpdated events.
		''' </summary>
		Public Delegate Sub LettersUpdateEventHandler( sender As Object,  e As vellaLix.MPBF.SQLCE.LettersDataAdapter.LettersEventArgs)

End Class
End Namespace
