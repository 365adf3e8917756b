' Copies rows of the SQL Server CreditCardTypes table into a typed CreditCardTypesDataSet and
' writes changed rows back. Reads go either through a key lookup (FillByCreditCardTypeID,
' LoadByCreditCardTypeID, ScanByCreditCardTypeID) or a full or paged scan
' (LoadChildCreditcardtypes, ScanStartCreditcardtypes). Both paths end in LoadDataCreditcardtypes,
' which copies each reader row into the shared rowCreditCardTypes and appends it to the table.
' Update walks the changed rows inside one transaction, checks each stored row against its
' original values under an update lock, then inserts, updates or deletes, raising Updating before
' and Updated after each statement. Each public entry point builds a fresh data store through
' InitializeMembers and disposes it through Cleanup, and the steps between share the row, reader
' and found-flag fields, so calls on one instance run one at a time.
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Globalization
Imports System.Reflection
Imports System.Runtime.Serialization

Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Utils

Namespace MPBF.SQL
	
	Public Class CreditCardTypesDataAdapter
		Implements IDataAdapter, ICreditCardTypesDataAdapter
		
		''' <summary>
		''' The typed dataset being filled or saved; most entry points replace it with the caller's
		''' dataset right after InitializeMembers creates a new one.
		''' </summary>
		Private CreditCardTypesSet As CreditCardTypesDataSet
		''' <summary>
		''' Transaction supplied by the caller; when it is Nothing, Initialize takes the one stored
		''' in the thread's named data slot.
		''' </summary>
		Dim daCurrentTransaction As System.Data.IDbTransaction
		''' <summary>
		''' The row currently being read from the database or written to it; the scan, load and save
		''' steps all work through this one field.
		''' </summary>
		Private rowCreditCardTypes As CreditCardTypesDataSet.CreditCardTypesRow
		
		''' <summary>
		''' Created on demand by GetFillParameters; a caller that sets the value of its single
		''' parameter turns Fill(dataSet) into a lookup by that key.
		''' </summary>
		Private fillDataParameters() As DbParameter
		
		''' <summary>
		''' Column list shared by both scan queries; its order fixes the reader ordinals 0 to 3 that
		''' ScanLoadCreditcardtypes reads.
		''' </summary>
		Private ReadOnly m_SelectString29 As String = "TM1.[CreditCardTypeID], TM1.[CreditCard], TM1.[CreditCard_CardPrefix], TM1.[MerchantID]"
		
		Public Event CreditCardTypesUpdated As CreditCardTypesUpdateEventHandler
		Public Event CreditCardTypesUpdating As CreditCardTypesUpdateEventHandler
		
		''' <summary>
		''' Set to 1 when the last lookup or scan step loaded a row and to 0 otherwise;
		''' FillByCreditCardTypeID turns it into its Boolean result.
		''' </summary>
		Dim RcdFound29 As Int16
		Dim IsModified As Int16
		Dim recordCount As Int32
		Dim scmdbuf As String
		Dim m_WhereString As String
		''' <summary>
		''' True while the row being saved was marked Deleted, which sends Update to Delete instead
		''' of UpdateCreditcardtypes.
		''' </summary>
		Dim _Gxremove As Boolean
		
		''' <summary>
		''' Rebuilt by every InitializeMembers call and disposed by Cleanup, so it lives for a
		''' single public operation.
		''' </summary>
		Private dsDefault As DataStore
		Private resourceManager As System.Resources.ResourceManager
		Private resourceManagerTables As System.Resources.ResourceManager
		
		Private connDefault As ReadWriteConnection
		Private cmCreditCardTypesSelect1 As ReadWriteCommand
		Private CreditCardTypesSelect1 As IDataReader
		
		Private cmCreditCardTypesSelect4 As ReadWriteCommand
		Private CreditCardTypesSelect4 As IDataReader
		''' <summary>
		''' Statement kind for the current row; CheckOptimisticConcurrencyCreditcardtypes skips its
		''' check when it is Insert, and the Updating event reports it.
		''' </summary>
		Private Gx_mode As StatementType
		Private sMode29 As StatementType
		
		''' <summary>
		''' Values the row held when it was read, captured by ReadRowCreditcardtypes and compared
		''' with the stored row before any write.
		''' </summary>
		Private m__CreditCardOriginal As Object
		Private m__CreditCard_CardPrefixOriginal As Object
		Private m__MerchantIDOriginal As Object
		
		''' <summary>
		''' Must run before any database work: it resets the per-call state and opens a new data
		''' store bound to the configured connection string and the thread's transaction slot.
		''' </summary>
		Private Sub InitializeMembers()
			
			CreditCardTypesSet = New CreditCardTypesDataSet()
			
			Me.Initialize()
			
			dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
			
		End Sub
		
		Public Property Transaction() As System.Data.IDbTransaction Implements ICreditCardTypesDataAdapter.Transaction
			Get
				Return daCurrentTransaction
			End Get
			
			Set(ByVal Value As System.Data.IDbTransaction)
				daCurrentTransaction = Value
			End Set
		End Property
		
		''' <summary>
		''' Reports Passthrough and ignores assignments, so callers cannot change how this adapter
		''' maps columns.
		''' </summary>
		Public Property MissingMappingAction() As  System.Data.MissingMappingAction Implements IDataAdapter.MissingMappingAction
			Get
				Return System.Data.MissingMappingAction.Passthrough
			End Get
			
			Set(ByVal Value As System.Data.MissingMappingAction)
				
			End Set
		End Property
		
		Public Property MissingSchemaAction() As  System.Data.MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
			Get
				Return System.Data.MissingSchemaAction.Ignore
			End Get
			
			Set(ByVal Value As System.Data.MissingSchemaAction)
				
			End Set
		End Property
		
		''' <summary>
		''' Hands back a new, empty collection on each call; mappings added to it are not kept.
		''' </summary>
		Public ReadOnly Property TableMappings() As  ITableMappingCollection Implements IDataAdapter.TableMappings
			Get
				Dim DefaultTableMappings as New DataTableMappingCollection()
				Return DefaultTableMappings
			End Get
		End Property
		
		''' <summary>
		''' Touches no database: it returns the tables already in the dataset, copied into an array,
		''' and ignores schemaType.
		''' </summary>
		Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
			
			Dim tableSchemas(dataSet.Tables.Count - 1) As DataTable
			dataSet.Tables.CopyTo(tableSchemas, 0)
			Return tableSchemas
		End Function
		
		''' <summary>
		''' Takes the key from the record's CreditCardTypeID column and delegates to the key
		''' overload, so a missing row raises CreditCardTypesNotFoundException.
		''' </summary>
		Public Overridable Overloads Function Fill(ByVal dataSet As CreditCardTypesDataSet, ByVal dataRecord As IDataRecord) As Integer
			Return Me.Fill(dataSet, CType(dataRecord("CreditCardTypeID"),Integer))
		End Function
		
		Public Overridable Overloads Function Fill(ByVal dataSet As CreditCardTypesDataSet, ByVal dataRecord As DataRow) As Integer
			Return Me.Fill(dataSet, CType(dataRecord("CreditCardTypeID"),Integer))
		End Function
		
		''' <summary>
		''' Returns 0 on success rather than a row count; when FillByCreditCardTypeID finds no row
		''' it throws CreditCardTypesNotFoundException with a localized message.
		''' </summary>
		Public Overridable Overloads Function Fill(ByVal dataSet As CreditCardTypesDataSet, ByVal creditCardTypeID As Integer) As Integer Implements ICreditCardTypesDataAdapter.Fill
			If (Not (Me.FillByCreditCardTypeID(dataSet, creditCardTypeID))) Then
				Throw New CreditCardTypesNotFoundException(String.Format(CultureInfo.InvariantCulture, Me.resourceManager.GetString("inex"), New Object() {Me.resourceManagerTables.GetString("Credit Card Types")}))
			End If
			Return 0
		End Function
		
		''' <summary>
		''' With a fill parameter whose value is set, the value's text is parsed as Int32 and used
		''' as the key; otherwise every row is loaded, using startRow 0 and maxRows -1 for no limit.
		''' </summary>
		Public Overridable Overloads Function Fill(ByVal dataSet As CreditCardTypesDataSet) As Integer Implements ICreditCardTypesDataAdapter.Fill
			
			If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
				Me.Fill(dataSet, Int32.Parse(fillDataParameters(0).Value.ToString()))
			Else
				Try
					Me.InitializeMembers()
					connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
					
					CreditCardTypesSet = dataSet
					Me.LoadChildCreditcardtypes(0, -1)
					dataSet.AcceptChanges()
				Finally
					Me.Cleanup()
				End Try
			End If
			
			Return 0
		End Function
		
		''' <summary>
		''' Puts the requested key into a new unattached row, which ScanByCreditCardTypeID reads as
		''' its query parameter and ScanLoadCreditcardtypes then overwrites with the stored values.
		''' RcdFound29 is read after Cleanup and gives True only when a row was loaded.
		''' </summary>
		Public Overridable Overloads Function FillByCreditCardTypeID(ByVal dataSet As CreditCardTypesDataSet, ByVal creditCardTypeID As Integer) As Boolean Implements ICreditCardTypesDataAdapter.FillByCreditCardTypeID
			
			Me.InitializeMembers()
			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				CreditCardTypesSet = dataSet
				rowCreditCardTypes = CreditCardTypesSet.CreditCardTypes.NewCreditCardTypesRow()
				rowCreditCardTypes.CreditCardTypeID = creditCardTypeID
	
				Me.LoadByCreditCardTypeID(0, -1)
				dataSet.AcceptChanges()
			Finally
				Me.Cleanup()
			End Try
			
			If RcdFound29 = 0 Then
				Return False
			Else
				Return True
			End If
			
		End Function
		
		
		''' <summary>
		''' A dataset of another type is filled through a new typed dataset that is then merged into
		''' it.
		''' </summary>
		Public Overridable Overloads Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements IDataAdapter.Fill, ICreditCardTypesDataAdapter.Fill
			
			Me.CreditCardTypesSet = TryCast(dataSet, CreditCardTypesDataSet)
			
			If Not Me.CreditCardTypesSet Is Nothing Then
				Return Me.Fill(Me.CreditCardTypesSet)
			Else
				Me.CreditCardTypesSet = New CreditCardTypesDataSet()
				Me.Fill(Me.CreditCardTypesSet)
				dataSet.Merge(CreditCardTypesSet)
				Return 0
			End If
			
		End Function
		
		''' <summary>
		''' Pages are zero-based by row: startRow 20 with maxRows 10 loads rows 21 to 30 in
		''' CreditCardTypeID order, and a negative maxRows loads every row from the start.
		''' </summary>
		Public Overridable Function FillPage(ByVal dataSet As CreditCardTypesDataSet, ByVal startRow as Integer, ByVal maxRows As Integer) As Integer Implements ICreditCardTypesDataAdapter.FillPage
			
			Me.InitializeMembers()
			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				CreditCardTypesSet = dataSet
	
				Me.LoadChildCreditcardtypes(startRow,maxRows)
				dataSet.AcceptChanges()
			Finally
				Me.Cleanup()
			End Try
			Return 0
			
		End Function
		
		Public Overridable Function GetRecordCount() As Integer Implements ICreditCardTypesDataAdapter.GetRecordCount
			
			Try
				Me.InitializeMembers()
				Return GetInternalRecordCount()
			Finally
				Me.Cleanup()
			End Try
			
		End Function
		
		''' <summary>
		''' A NULL count is read as 0; the connection comes from dsDefault, so InitializeMembers
		''' must have run first.
		''' </summary>
		Private Function GetInternalRecordCount() As Integer
			
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			
			cmCreditCardTypesSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [CreditCardTypes] WITH (NOLOCK) ", False)
			CreditCardTypesSelect1 = cmCreditCardTypesSelect1.FetchData()
			
			If CreditCardTypesSelect1.IsDBNull(0) Then
				recordCount = 0
			Else
				recordCount = CreditCardTypesSelect1.GetInt32(0)
			End If
			
			CreditCardTypesSelect1.Close()
			
			Return recordCount
			
		End Function
		
		Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
			
			If Me.fillDataParameters Is Nothing Then
				
				Dim factory As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
				Dim parameter As DbParameter = factory.CreateParameter()
				parameter.ParameterName = "CreditCardTypeID"
				parameter.DbType = DbType.Int32
				Me.fillDataParameters = New DbParameter() {parameter}
				
			End If
			
			Return Me.fillDataParameters
			
		End Function
		
		''' <summary>
		''' The whole save is one transaction: any exception rolls back every row written so far and
		''' is rethrown, and AcceptChanges runs only after the commit succeeds. A dataset that is
		''' not a CreditCardTypesDataSet raises ArgumentException after the data store is disposed.
		''' </summary>
		Public Overridable Overloads Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements IDataAdapter.Update, ICreditCardTypesDataAdapter.Update
			
			Me.InitializeMembers()
			Me.CreditCardTypesSet = TryCast(dataSet, CreditCardTypesDataSet)
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			
			If Not Me.CreditCardTypesSet Is Nothing Then
				Try
					connDefault.BeginTransaction()
					Dim rowReader1 As CreditCardTypesDataSet.CreditCardTypesRow
					For Each rowReader1 in Me.CreditCardTypesSet.CreditCardTypes
						Me.rowCreditCardTypes = rowReader1
						' Rows that Helpers.IsRowChanged does not report as changed are passed
						' over and cause no statement or event.
						If Helpers.IsRowChanged(Me.rowCreditCardTypes) Then
							Me.ReadRowCreditcardtypes()
							If Me.rowCreditCardTypes.RowState = DataRowState.Added Then
								Me.InsertCreditcardtypes()
							Else
								If _Gxremove Then
									Me.Delete()
								Else
									Me.UpdateCreditcardtypes()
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
					Me.Cleanup()
				End Try
			Else
				Me.Cleanup()
				Throw New ArgumentException(Me.resourceManager.GetString("nulldset"))
			End If
			Return 0
			
		End Function
		
		Private Sub LoadRowCreditcardtypes()
			
			Me.AddRowCreditcardtypes()
			
		End Sub
		
		''' <summary>
		''' Must run before each write, since it sets Gx_mode and the original values the
		''' concurrency check compares.
		''' </summary>
		Private Sub ReadRowCreditcardtypes()
			
			Me.Gx_mode = Mode.FromRowState(Me.rowCreditCardTypes.RowState)
			
			' An Added row has no Original version, so its current values stand in as the
			' originals.
			If Me.rowCreditCardTypes.RowState <> DataRowState.Added Then
				Me.m__CreditCardOriginal = Me.rowCreditCardTypes("CreditCard", DataRowVersion.Original)
				Me.m__CreditCard_CardPrefixOriginal = Me.rowCreditCardTypes("CreditCard_CardPrefix", DataRowVersion.Original)
				Me.m__MerchantIDOriginal = Me.rowCreditCardTypes("MerchantID", DataRowVersion.Original)
			Else
				Me.m__CreditCardOriginal = Me.rowCreditCardTypes("CreditCard")
				Me.m__CreditCard_CardPrefixOriginal = Me.rowCreditCardTypes("CreditCard_CardPrefix")
				Me.m__MerchantIDOriginal = Me.rowCreditCardTypes("MerchantID")
			End If
			
			_Gxremove = (Me.rowCreditCardTypes.RowState = DataRowState.Deleted)
			' A Deleted row's current values cannot be read, so the row is swapped for the copy
			' returned by CloneOriginalDataRow, from which Delete reads the key.
			If _Gxremove Then
				Me.rowCreditCardTypes = CType(DataSetUtil.CloneOriginalDataRow(Me.rowCreditCardTypes), CreditCardTypesDataSet.CreditCardTypesRow)
			End If
			
		End Sub
		
		''' <summary>
		''' Key lookup that reads without locks and copies the stored columns into
		''' rowCreditCardTypes, setting RcdFound29 to 1 on a hit and 0 on a miss.
		''' </summary>
		Private Sub GetByPrimaryKey()
			
			Dim cmd As ReadWriteCommand = connDefault.GetCommand("SELECT [CreditCardTypeID], [CreditCard], [CreditCard_CardPrefix], [MerchantID] FROM [CreditCardTypes] WITH (NOLOCK) WHERE [CreditCardTypeID] = @CreditCardTypeID ", False)
	
			' Parameters are added only to a command that has none, so one that GetCommand returns
			' with its parameter already attached is not given a second.
			If cmd.IDbCommand.Parameters.Count = 0 Then
				cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CreditCardTypeID", DbType.Int32))
			End If
	
			cmd.SetParameter(0, Me.rowCreditCardTypes("CreditCardTypeID"))
			
			Dim reader As IDataReader = cmd.FetchData()
	
			If cmd.HasMoreRows Then
				RcdFound29 = 1
				Me.rowCreditCardTypes("CreditCardTypeID") = dsDefault.Db.GetInt32(reader, 0)
				Me.rowCreditCardTypes("CreditCard") = dsDefault.Db.GetString(reader, 1)
				Me.rowCreditCardTypes("CreditCard_CardPrefix") = dsDefault.Db.GetString(reader, 2)
				Me.rowCreditCardTypes("MerchantID") = dsDefault.Db.GetString(reader, 3)
				sMode29 = Gx_mode
				Gx_mode = StatementType.Select
				Gx_mode = sMode29
			Else
				RcdFound29 = 0
			End If
	
			reader.Close()
			
		End Sub
		
		''' <summary>
		''' Re-reads the stored row WITH (UPDLOCK) inside the save transaction, so the row stays
		''' locked until commit or rollback. If the row is gone or any of the three data columns
		''' differs from the captured original, it throws CreditCardTypesDataChangedException; for
		''' example, a MerchantID captured as "A" and now stored as "B" fails the check and Update
		''' rolls back.
		''' </summary>
		Private Sub CheckOptimisticConcurrencyCreditcardtypes()
			
			If (Me.Gx_mode <> StatementType.Insert) Then
				
				Dim cmd As ReadWriteCommand = connDefault.GetCommand("SELECT [CreditCardTypeID], [CreditCard], [CreditCard_CardPrefix], [MerchantID] FROM [CreditCardTypes] WITH (UPDLOCK) WHERE [CreditCardTypeID] = @CreditCardTypeID ", False)
	
				If cmd.IDbCommand.Parameters.Count = 0 Then
					cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CreditCardTypeID", DbType.Int32))
				End If
	
				cmd.SetParameter(0, Me.rowCreditCardTypes("CreditCardTypeID"))
	
				Dim reader As IDataReader = cmd.FetchData()
	
				' A locked row raises CreditCardTypesDataLockedException before any value is
				' compared.
				If cmd.Locked Then
					reader.Close()
					Throw New CreditCardTypesDataLockedException(String.Format(CultureInfo.InvariantCulture, Me.resourceManager.GetString("lock"), New Object() {Me.resourceManagerTables.GetString("CreditCardTypes")}))
				End If
				
				' Each empty branch falls through to the DataChanged exception below; only the
				' Else branch, reached when the row exists and all three values match, returns
				' normally.
				If (Not (cmd.HasMoreRows)) Then
				ElseIf (Not (StringUtil.ObjectStringEquals(Me.m__CreditCardOriginal, dsDefault.Db.GetString(reader, 1)))) Then
				ElseIf (Not(StringUtil.ObjectStringEquals(Me.m__CreditCard_CardPrefixOriginal, dsDefault.Db.GetString(reader, 2)))) Then
				ElseIf (Not(StringUtil.ObjectStringEquals(Me.m__MerchantIDOriginal, dsDefault.Db.GetString(reader, 3)))) Then
				Else
					reader.Close()
					Return
				End If
				 
				reader.Close()
				Throw New CreditCardTypesDataChangedException(String.Format(CultureInfo.InvariantCulture, Me.resourceManager.GetString("waschg"), New Object() {Me.resourceManagerTables.GetString("CreditCardTypes")}))
				
			End If
			
		End Sub
		
		''' <summary>
		''' Because Gx_mode is Insert for Added rows, the concurrency check does nothing here. The
		''' key column is left out of the INSERT and is filled from the identity value the batch
		''' selects afterwards.
		''' </summary>
		Private Sub InsertCreditcardtypes()
			
			Me.CheckOptimisticConcurrencyCreditcardtypes()
			Me.AfterConfirmCreditcardtypes()
			
			Dim cmd As ReadWriteCommand = connDefault.GetCommand("INSERT INTO [CreditCardTypes] ([CreditCard], [CreditCard_CardPrefix], [MerchantID]) VALUES (@CreditCard, @CreditCard_CardPrefix, @MerchantID); SELECT SCOPE_IDENTITY()", False)
			
			If cmd.IDbCommand.Parameters.Count = 0 Then
				cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CreditCard", DbType.AnsiStringFixedLength, 20))
				cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CreditCard_CardPrefix", DbType.AnsiStringFixedLength, 20))
				cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MerchantID", DbType.AnsiString, 50))
			End If
			
			' Only the insert adds DataTruncation to the error mask; the update and delete
			' statements do not.
			cmd.ErrorMask = cmd.ErrorMask Or ErrorMask.DataTruncation
			cmd.SetParameter(0, Me.rowCreditCardTypes("CreditCard"))
			cmd.SetParameter(1, Me.rowCreditCardTypes("CreditCard_CardPrefix"))
			cmd.SetParameter(2, Me.rowCreditCardTypes("MerchantID"))
			
			Dim Insertreader As IDataReader = cmd.FetchData()
			
			' SCOPE_IDENTITY() comes back as a decimal, hence GetDecimal and the conversion; the
			' row gets its new key before the Updated event so handlers see it.
			Me.rowCreditCardTypes.CreditCardTypeID = Convert.ToInt32(Insertreader.GetDecimal(0))
			
			Insertreader.Close()
			OnCreditCardTypesUpdated(New CreditCardTypesEventArgs(Me.rowCreditCardTypes, StatementType.Insert))
			Me.EndLevelCreditcardtypes()
			
		End Sub
		
		''' <summary>
		''' The concurrency check runs before the Updating event and the UPDATE, so a stale row is
		''' refused before any handler or statement sees it; parameters are set after the event, so
		''' column changes a handler makes to the row are what gets written.
		''' </summary>
		Private Sub UpdateCreditcardtypes()
			
			Me.CheckOptimisticConcurrencyCreditcardtypes()
			Me.AfterConfirmCreditcardtypes()
			
			Dim cmd As ReadWriteCommand = connDefault.GetCommand("UPDATE [CreditCardTypes] SET [CreditCard]=@CreditCard, [CreditCard_CardPrefix]=@CreditCard_CardPrefix, [MerchantID]=@MerchantID  WHERE [CreditCardTypeID] = @CreditCardTypeID", False)
			
			If cmd.IDbCommand.Parameters.Count = 0 Then
				cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CreditCard", DbType.AnsiStringFixedLength, 20))
				cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CreditCard_CardPrefix", DbType.AnsiStringFixedLength, 20))
				cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MerchantID", DbType.AnsiString, 50))
				cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CreditCardTypeID", DbType.Int32))
			End If
			
			cmd.SetParameter(0, Me.rowCreditCardTypes("CreditCard"))
			cmd.SetParameter(1, Me.rowCreditCardTypes("CreditCard_CardPrefix"))
			cmd.SetParameter(2, Me.rowCreditCardTypes("MerchantID"))
			cmd.SetParameter(3, Me.rowCreditCardTypes("CreditCardTypeID"))
			cmd.ExecuteStmt()
			OnCreditCardTypesUpdated(New CreditCardTypesEventArgs(Me.rowCreditCardTypes, StatementType.Update))
			Me.EndLevelCreditcardtypes()
			
		End Sub
		
		''' <summary>
		''' Gx_mode is forced to Delete before the check so that the row is checked even if
		''' FromRowState gave another mode.
		''' </summary>
		Private Sub Delete()
			
			Me.Gx_mode = StatementType.Delete
			Me.CheckOptimisticConcurrencyCreditcardtypes()
			Me.AfterConfirmCreditcardtypes()
			
			Dim cmd As ReadWriteCommand = connDefault.GetCommand("DELETE FROM [CreditCardTypes]  WHERE [CreditCardTypeID] = @CreditCardTypeID", False)
			
			If cmd.IDbCommand.Parameters.Count = 0 Then
				cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CreditCardTypeID", DbType.Int32))
			End If
			
			' NonExistingRecord is added to the mask for this DELETE, which targets only the key.
			cmd.ErrorMask = cmd.ErrorMask Or ErrorMask.NonExistingRecord
			cmd.SetParameter(0, Me.rowCreditCardTypes("CreditCardTypeID"))
			cmd.ExecuteStmt()
			OnCreditCardTypesUpdated(New CreditCardTypesEventArgs(Me.rowCreditCardTypes, StatementType.Delete))
			' This deletes the row returned by CloneOriginalDataRow, not the row in the table that
			' Update is iterating.
			Me.rowCreditCardTypes.Delete()
			sMode29 = Gx_mode
			Gx_mode = StatementType.Delete
			Me.EndLevelCreditcardtypes()
			Gx_mode = sMode29
			
		End Sub
		
		Private Sub EndLevelCreditcardtypes()
			
			IsModified = 0
			
		End Sub
		
		''' <summary>
		''' Builds the same three query shapes as ScanStartCreditcardtypes but limited to one key,
		''' whose value comes from rowCreditCardTypes as set by FillByCreditCardTypeID.
		''' </summary>
		Private Sub ScanByCreditCardTypeID(ByVal startRow As Integer, ByVal maxRows As Integer)
			
			m_WhereString = " WHERE TM1.[CreditCardTypeID] = @CreditCardTypeID"
			If maxRows >= 0 Then
				If startRow = 0 Then
					scmdbuf =  "SELECT TOP " & maxRows.ToString() & " " & " " & m_SelectString29 & " " & " FROM [CreditCardTypes] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[CreditCardTypeID]" 
				Else
					' Rows are numbered from 1 by ROW_NUMBER, so startRow 20 with maxRows 10 gives
					' BETWEEN 21 AND 30.
					scmdbuf =  " SELECT * FROM ( SELECT " & " " & m_SelectString29 & ", ROW_NUMBER() OVER  (" & "  ORDER BY TM1.[CreditCardTypeID] ) AS DK_PAGENUM " & "  FROM [CreditCardTypes] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
				End If
			Else
				scmdbuf =  "SELECT " & m_SelectString29 & " FROM [CreditCardTypes] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[CreditCardTypeID] " 
			End If
	
			cmCreditCardTypesSelect4 = connDefault.GetCommand(scmdbuf, False)
	
			If cmCreditCardTypesSelect4.IDbCommand.Parameters.Count = 0 Then
				cmCreditCardTypesSelect4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CreditCardTypeID", DbType.Int32))
			End If
	
			cmCreditCardTypesSelect4.SetParameter(0, Me.rowCreditCardTypes("CreditCardTypeID"))
	
			CreditCardTypesSelect4 = cmCreditCardTypesSelect4.FetchData()
	
			RcdFound29 = 0
			Me.ScanLoadCreditcardtypes()
			Me.LoadDataCreditcardtypes(maxRows)
		End Sub
		
		''' <summary>
		''' maxRows of 0 or more limits the result: with startRow 0 it uses TOP, otherwise the
		''' ROW_NUMBER window; a negative maxRows reads the whole table.
		''' </summary>
		Private Sub ScanStartCreditcardtypes(ByVal startRow As Integer, ByVal maxRows As Integer)
			
			m_WhereString = ""
			If maxRows >= 0 Then
				If startRow = 0 Then
					scmdbuf =  "SELECT TOP " & maxRows.ToString() & " " & " " & m_SelectString29 & " " & " FROM [CreditCardTypes] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[CreditCardTypeID]" 
				Else
					scmdbuf =  " SELECT * FROM ( SELECT " & " " & m_SelectString29 & ", ROW_NUMBER() OVER  (" & "  ORDER BY TM1.[CreditCardTypeID] ) AS DK_PAGENUM " & "  FROM [CreditCardTypes] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
				End If
			Else
				scmdbuf =  "SELECT " & m_SelectString29 & " FROM [CreditCardTypes] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[CreditCardTypeID] " 
			End If
	
			cmCreditCardTypesSelect4 = connDefault.GetCommand(scmdbuf, False)
			' No parameters are bound; ScanLoadCreditcardtypes reads the first row straight away,
			' with HasMoreRows as its only guard.
			CreditCardTypesSelect4 = cmCreditCardTypesSelect4.FetchData()
	
			RcdFound29 = 0
			Me.ScanLoadCreditcardtypes()
			Me.LoadDataCreditcardtypes(maxRows)
		End Sub
	
		''' <summary>
		''' Advances the shared reader and records the outcome in HasMoreRows, which
		''' ScanLoadCreditcardtypes tests before copying columns.
		''' </summary>
		Private Sub ScanNextCreditcardtypes()
			
			cmCreditCardTypesSelect4.HasMoreRows = CreditCardTypesSelect4.Read()
			RcdFound29 = 0
			Me.ScanLoadCreditcardtypes()
			
		End Sub
		
		''' <summary>
		''' Copies the current reader row into rowCreditCardTypes by ordinal, matching the order of
		''' m_SelectString29, and sets RcdFound29 to 1; with no current row it leaves the row
		''' untouched and RcdFound29 at 0.
		''' </summary>
		Private Sub ScanLoadCreditcardtypes()
			
			Gx_mode = StatementType.Select
			If cmCreditCardTypesSelect4.HasMoreRows Then
				RcdFound29 = 1
				Me.rowCreditCardTypes("CreditCardTypeID") = dsDefault.Db.GetInt32(CreditCardTypesSelect4,0)
				Me.rowCreditCardTypes("CreditCard") = dsDefault.Db.GetString(CreditCardTypesSelect4,1)
				Me.rowCreditCardTypes("CreditCard_CardPrefix") = dsDefault.Db.GetString(CreditCardTypesSelect4,2)
				Me.rowCreditCardTypes("MerchantID") = dsDefault.Db.GetString(CreditCardTypesSelect4,3)
			End If
			
		End Sub
		
		Private Sub ScanEndCreditcardtypes()
			
			CreditCardTypesSelect4.Close()
			
		End Sub
		
		''' <summary>
		''' Raises Updating with the live row, so handlers can change its column values before they
		''' are bound to the statement; replacing e.Row has no effect because the adapter keeps its
		''' own reference.
		''' </summary>
		Private Sub AfterConfirmCreditcardtypes()
			
			OnCreditCardTypesUpdating(New CreditCardTypesEventArgs(Me.rowCreditCardTypes, Gx_mode))
			
		End Sub
		
		Private Sub CreateNewRowCreditcardtypes()
			
			Me.rowCreditCardTypes = CreditCardTypesSet.CreditCardTypes.NewCreditCardTypesRow()
			
		End Sub
		
		''' <summary>
		''' Starts from a new unattached row for the scan to fill. BeginLoadData and EndLoadData
		''' wrap the load so rows are appended in bulk, and the dataset's EnforceConstraints setting
		''' is put back afterwards.
		''' </summary>
		Private Sub LoadChildCreditcardtypes(ByVal startRow As Integer, ByVal maxRows As Integer)
			
			Me.CreateNewRowCreditcardtypes()
			Dim tmpEC As Boolean
			tmpEC = Me.CreditCardTypesSet.EnforceConstraints
			Me.CreditCardTypesSet.CreditCardTypes.BeginLoadData()
			Me.ScanStartCreditcardtypes(startRow, maxRows)
			Me.CreditCardTypesSet.CreditCardTypes.EndLoadData()
			Me.CreditCardTypesSet.EnforceConstraints = tmpEC
			
		End Sub
		
		''' <summary>
		''' Each pass appends the filled row, makes a new empty one and reads the next record,
		''' stopping at end of data or after maxRows rows; a negative maxRows never equals RowCount,
		''' so every record is loaded. The reader is closed here, and rowCreditCardTypes ends on the
		''' table's last row rather than the unused empty one.
		''' </summary>
		Private Sub LoadDataCreditcardtypes(ByVal maxRows As Integer)
			
			Dim RowCount As Integer
			RowCount = 0
			
			If RcdFound29 <> 0 Then
				Me.ScanLoadCreditcardtypes()
				Do While RcdFound29 <> 0 AndAlso RowCount <> maxRows
					RowCount = RowCount + 1
					Me.LoadRowCreditcardtypes()
					Me.CreateNewRowCreditcardtypes()
					Me.ScanNextCreditcardtypes()
				Loop
			End If
			
			If RowCount > 0 Then
				RcdFound29 = 1
			End If
			
			Me.ScanEndCreditcardtypes()
			
			If Me.CreditCardTypesSet.CreditCardTypes.Count > 0 Then
				Me.rowCreditCardTypes = Me.CreditCardTypesSet.CreditCardTypes(CreditCardTypesSet.CreditCardTypes.Count - 1)
			End If
			
		End Sub
		
		''' <summary>
		''' Same bulk-load wrapping as LoadChildCreditcardtypes, but around the key scan, and
		''' without creating a new row because FillByCreditCardTypeID already made one holding the
		''' key.
		''' </summary>
		Private Sub LoadByCreditCardTypeID(ByVal startRow As Integer, ByVal maxRows As Integer)
			
			Dim tmpEC As Boolean
			tmpEC = Me.CreditCardTypesSet.EnforceConstraints
			Me.CreditCardTypesSet.CreditCardTypes.BeginLoadData()
			Me.ScanByCreditCardTypeID(startRow, maxRows)
			Me.CreditCardTypesSet.CreditCardTypes.EndLoadData()
			Me.CreditCardTypesSet.EnforceConstraints = tmpEC
			
			If Me.CreditCardTypesSet.CreditCardTypes.Count > 0 Then
				Me.rowCreditCardTypes = Me.CreditCardTypesSet.CreditCardTypes(CreditCardTypesSet.CreditCardTypes.Count - 1)
			End If
			
		End Sub
		
		Private Sub AddRowCreditcardtypes()
			
			CreditCardTypesSet.CreditCardTypes.AddCreditCardTypesRow(Me.rowCreditCardTypes)
			
		End Sub
		
		''' <summary>
		''' Raised after each insert, update or delete statement, still inside the open transaction.
		''' </summary>
		Private Sub OnCreditCardTypesUpdated(ByVal e As CreditCardTypesEventArgs)
			
			If Not CreditCardTypesUpdatedEvent Is Nothing Then
				RaiseEvent CreditCardTypesUpdated(Me, e)
			End If
			
		End Sub
		
		Private Sub OnCreditCardTypesUpdating(ByVal e As CreditCardTypesEventArgs)
			
			If Not CreditCardTypesUpdatingEvent Is Nothing Then
				RaiseEvent CreditCardTypesUpdating(Me, e)
			End If
			
		End Sub
		
		''' <summary>
		''' Disposes the data store built by InitializeMembers; the next public call builds a new
		''' one.
		''' </summary>
		Protected Sub Cleanup()
			
			dsDefault.Dispose()
			
		End Sub
		
		''' <summary>
		''' Resets the per-call state and loads the message resources used in exception text. A
		''' transaction already assigned to the Transaction property takes precedence over the one
		''' in the thread's named data slot.
		''' </summary>
		Private Sub Initialize()
			
			resourceManager = Deklarit.Utils.ResourceManager.Instance
			resourceManagerTables = New System.Resources.ResourceManager("Tables", Assembly.GetExecutingAssembly())
			
			RcdFound29 = 0
			scmdbuf = ""
			recordCount = 0
			_Gxremove = False
			m__CreditCardOriginal = New Object()
			m__CreditCard_CardPrefixOriginal = New Object()
			m__MerchantIDOriginal = New Object()
			IsModified = 0
			m_WhereString = ""
			
			If Me.Transaction Is Nothing Then
				Me.Transaction = CType(Threading.Thread.GetData(Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
			End If
	
		End Sub
		
		''' <summary>
		''' Event data for CreditCardTypesUpdating and CreditCardTypesUpdated, carrying the affected
		''' row and the statement kind.
		''' </summary>
		Public Class CreditCardTypesEventArgs
			Inherits EventArgs
			
			Private m_statementType As System.Data.StatementType
			Private m_dataRow As CreditCardTypesDataSet.CreditCardTypesRow
			
			Public Sub New(ByVal row As CreditCardTypesDataSet.CreditCardTypesRow, ByVal statementType As System.Data.StatementType)
				m_dataRow = row
				m_statementType = statementType
			End Sub
			
			Public ReadOnly Property StatementType() As System.Data.StatementType
				Get
					Return m_statementType
				End Get
			End Property
			
			Public Property Row() As CreditCardTypesDataSet.CreditCardTypesRow
				Get
					Return m_dataRow
				End Get
				Set(ByVal Value As CreditCardTypesDataSet.CreditCardTypesRow)
					m_dataRow = Value
				End Set
			End Property
			
		End Class
		
		''' <summary>
		''' Thrown by Fill when no row has the requested CreditCardTypeID.
		''' </summary>
		<Serializable()> _
		Public Class CreditCardTypesNotFoundException
			Inherits DataNotFoundException
			
			Public Sub New()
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
		''' Thrown when the row to be saved is locked at the moment the concurrency check reads it.
		''' </summary>
		<Serializable()> _
		Public Class CreditCardTypesDataLockedException
			Inherits DataLockedException
			
			Public Sub New()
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
		''' Thrown when the stored row is missing or no longer holds the values it had when read.
		''' </summary>
		<Serializable()> _
		Public Class CreditCardTypesDataChangedException
			Inherits DataChangedException
			
			Public Sub New()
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
		''' Signature shared by the Updating and Updated events, whose sender is the adapter.
		''' </summary>
		Public Delegate Sub CreditCardTypesUpdateEventHandler(ByVal sender As Object, ByVal e As CreditCardTypesEventArgs)
		
	End Class
	

End Namespace
