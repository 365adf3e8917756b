' Moves rows of the Supplements table between SQL Server and a typed SupplementsDataSet through
' the IDataAdapter contract. Each public operation calls InitializeMembers to get a fresh
' DataStore, opens a connection bound to the current transaction, and disposes the store in
' Cleanup when it is done. Reads run a forward cursor (ScanStart or ScanBy, then Skip/ScanNext,
' then ScanEnd) whose current record is copied into the shared rowSupplements field and added to
' the table by LoadDataSupplements, with RcdFound124 telling whether the cursor sits on a record.
' Update walks changed rows inside one database transaction and sends each to InsertSupplements,
' UpdateSupplements or Delete, each of which raises SupplementsUpdating before its statement and
' SupplementsUpdated after it. All of this state lives in instance fields, so overlapping calls on
' one instance overwrite each other.
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Resources
Imports System.Reflection
Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Threading
Imports System.Data.SqlTypes

Namespace MPBF.SQL
	Public Class SupplementsDataAdapter
    	Implements IDataAdapter, ISupplementsDataAdapter
#Region "Private Members"
    Private SupplementsSet As SupplementsDataSet
    Private daCurrentTransaction As IDbTransaction
    ''' <summary>
    ''' The row being loaded or saved right now; the scan, insert, update and delete helpers all
    ''' read and write it rather than taking a parameter.
    ''' </summary>
    Private rowSupplements As SupplementsDataSet.SupplementsRow
    ''' <summary>
    ''' Created lazily by GetFillParameters; once parameter 0 has a value, Fill(SupplementsDataSet)
    ''' switches from loading the whole table to loading that one GUID.
    ''' </summary>
    Private fillDataParameters() As SqlParameter
    
    Private ReadOnly m_SelectString124 As String = "TM1.[SupplementGUID], TM1.[SupplementDescription]"
	
    ''' <summary>
    ''' Cursor flag, 1 when the reader is positioned on a record and 0 when it is exhausted or
    ''' nothing matched; FillBySupplementGUID turns it into its Boolean result.
    ''' </summary>
    Private RcdFound124 As Short
		Private IsModified As Short
		Private recordCount As Integer
		Private scmdbuf As String
		Private m_WhereString As String
    ''' <summary>
    ''' Set by ReadRowSupplements for rows in the Deleted state; Update uses it to route a non-added
    ''' row to Delete instead of UpdateSupplements.
    ''' </summary>
    Private _Gxremove as Boolean
    Private dsDefault As DataStore
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager
		Private connDefault As ReadWriteConnection
		Private cmSupplementsSelect1 As ReadWriteCommand
		Private SupplementsSelect1 As IDataReader
		Private Gx_mode As StatementType
		Private cmSupplementsSelect3 As ReadWriteCommand
		Private SupplementsSelect3 As IDataReader
		Private sMode124 As StatementType
		
    ''' <summary>
    ''' Description captured by ReadRowSupplements: the Original version for modified or deleted
    ''' rows, the current value for added rows, which have no Original version.
    ''' </summary>
    Private m__SupplementDescriptionOriginal as Object
    
    
		''' <summary>
		''' Runs at the start of every public operation, so each call gets a new DataStore that its
		''' own Cleanup disposes; the connection string comes from Configuration and the thread slot
		''' name from DeklaritTransaction.
		''' </summary>
		Private Sub InitializeMembers()
			SupplementsSet = New SupplementsDataSet
			Initialize()
			dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    End Sub
#End Region

#Region "IDataAdapter Members"
    ''' <summary>
    ''' The value set here is passed to GetReadWriteConnection so reads and writes join that
    ''' transaction; when it is Nothing, Initialize copies one from the thread data slot.
    ''' </summary>
    Public Property Transaction() As IDbTransaction
      Get
        Return daCurrentTransaction
      End Get
      Set(ByVal Value As IDbTransaction)
        daCurrentTransaction = Value
      End Set
    End Property
    
    ''' <summary>
    ''' The setter discards its value, so the mapping action is always Passthrough.
    ''' </summary>
    Public Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
      Get
        Return System.Data.MissingMappingAction.Passthrough
      End Get
      Set(ByVal Value As MissingMappingAction)
      End Set
  End Property

    
    Public Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
      Get
        Return System.Data.MissingSchemaAction.Ignore
      End Get
      Set(ByVal Value As MissingSchemaAction)
      End Set
    End Property

    ''' <summary>
    ''' A new empty collection is built on each call, so mappings added to it are not kept and never
    ''' affect a fill.
    ''' </summary>
    Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
      Get
        Dim tableMappingCollection As New DataTableMappingCollection()
        Return tableMappingCollection
      End Get
    End Property

    ''' <summary>
    ''' Ignores schemaType and returns the dataset's existing tables in an array sized to
    ''' Tables.Count; nothing is read from the database.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
      Dim tables(dataSet.Tables.Count - 1) As DataTable
      dataSet.Tables.CopyTo(tables, 0)
      Return tables
    End Function
    
    
    ''' <summary>
    ''' The record must have a SupplementGUID column holding a Guid, otherwise the CType conversion
    ''' throws before any query runs.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As SupplementsDataSet, ByVal dataRecord As IDataRecord) As Integer
      Return Fill(dataSet, _
                  CType(dataRecord("SupplementGUID"), Guid))
    End Function
    
    Public Overridable Function Fill(ByVal dataSet As SupplementsDataSet, ByVal dataRecord As DataRow) As Integer
      Return Fill(dataSet, _
                  CType(dataRecord("SupplementGUID"), Guid))
    End Function
                  
    
    ''' <summary>
    ''' Unlike FillBySupplementGUID, a missing supplement raises SupplementsNotFoundException, whose
    ''' message is the "inex" resource formatted with the localized "Supplements" table name; the
    ''' return value is 0 either way.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As SupplementsDataSet, ByVal supplementGUID As Guid) As Integer Implements ISupplementsDataAdapter.Fill
      If Not FillBySupplementGUID(dataSet, supplementGUID) Then
        Throw New SupplementsNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, _
          resourceManager.GetString("inex"), _
          resourceManagerTables.GetString("Supplements")))
      End If
      return 0
    End Function
        
    ''' <summary>
    ''' The row made here is never added to the table; it only carries the key for
    ''' ScanBySupplementGUID to bind, and the table gets a row only when LoadDataSupplements finds a
    ''' match.
    ''' </summary>
    Public Overridable Function FillBySupplementGUID(ByVal dataSet As SupplementsDataSet, ByVal supplementGUID As Guid) As Boolean Implements ISupplementsDataAdapter.FillBySupplementGUID
      InitializeMembers()
			Try																  
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				Me.SupplementsSet = dataSet
			
				Me.rowSupplements = Me.SupplementsSet.Supplements.NewSupplementsRow()
				Me.rowSupplements.SupplementGUID = supplementGUID
			
				' startRow 0 and maxRows -1 mean no skipping and no row limit, because currentRows
				' counts up from 0 and never equals -1.
				LoadBySupplementGUID(0, -1)
				dataSet.AcceptChanges()
			Finally 
				Cleanup()
			End Try		

      ' RcdFound124 is still 1 after the load when at least one row was added, because
      ' LoadDataSupplements sets it back to 1 once currentRows is positive.
      If RcdFound124 = 0 Then
        Return False
      Else
        Return True
      End If
    End Function
    
    ''' <summary>
    ''' A dataset of another type is filled through a temporary typed SupplementsDataSet and then
    ''' merged in, so its own schema must accept the Supplements table.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, ISupplementsDataAdapter.Fill
      ' This is added as part of Typed Datasets
      SupplementsSet = TryCast(dataSet, SupplementsDataSet)
      If Not SupplementsSet Is Nothing Then
        Return Fill(SupplementsSet)
      Else
        SupplementsSet = New SupplementsDataSet
        Me.Fill(SupplementsSet)
        dataSet.Merge(SupplementsSet)
        Return 0
      End If
    End Function
    
    ''' <summary>
    ''' With no fill parameter value, every row of the table is loaded in GUID order and the added
    ''' rows are marked unchanged by AcceptChanges.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As SupplementsDataSet) As Integer Implements ISupplementsDataAdapter.Fill
      If Not Me.fillDataParameters Is Nothing AndAlso Not Me.fillDataParameters(0).Value Is Nothing Then
      	' Once GetFillParameters has been called and its Value set, Fill loads only the supplement
      	' whose GUID is in parameter 0. It throws SupplementsNotFoundException if that supplement
      	' is absent. Parameter 0 must hold a GUID or its string form.
      	Fill(dataSet, New Guid(fillDataParameters(0).Value.ToString()))
			Else
			
				Try
					InitializeMembers()
					connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
					SupplementsSet = dataSet
					LoadChildSupplements(0, -1)																 
					dataSet.AcceptChanges()
				Finally 
					Cleanup()
				End Try
      End If
      
      Return 0
    End Function
    
    ''' <summary>
    ''' startRow is a zero-based offset in GUID order and maxRows caps how many rows are added; for
    ''' example startRow 2 and maxRows 3 on a ten-row table adds the third, fourth and fifth rows.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As SupplementsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements ISupplementsDataAdapter.FillPage
      InitializeMembers()
      Try
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        SupplementsSet = dataSet
        LoadChildSupplements(startRow, maxRows)
        dataSet.AcceptChanges()
      Finally
        Cleanup()
      End Try
      Return 0
    End Function

		''' <summary>
		''' Counts every row of the table, ignoring any fill parameter, and opens and disposes its
		''' own DataStore.
		''' </summary>
		Public Overridable Function GetRecordCount() As Integer Implements ISupplementsDataAdapter.GetRecordCount
			Try
				InitializeMembers()
				Return GetInternalRecordCount()
			Finally 
				Cleanup()
			End Try
		End Function					  
    Private Function GetInternalRecordCount() As Integer
					connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
					cmSupplementsSelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Supplements] ", false)
					
					SupplementsSelect1 = cmSupplementsSelect1.FetchData()
					' The reader is read at column 0 without calling Read, so FetchData has to
					' leave it on the first record; a NULL count is reported as 0.
					If SupplementsSelect1.IsDBNull(0) Then
						recordCount = 0
					Else
						recordCount = SupplementsSelect1.GetInt32(0)
					End If
					SupplementsSelect1.Close()
					Return recordCount
    End Function

    ''' <summary>
    ''' The same array is returned on every call, so a caller sets the GUID on the returned
    ''' parameter and the next Fill sees it.
    ''' </summary>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
      If (fillDataParameters Is Nothing) Then
        Dim ParamSupplementGUID As New SqlParameter("@SupplementGUID", SqlDbType.UniqueIdentifier)
        fillDataParameters = New SqlParameter() {ParamSupplementGUID}
      End If
      Return fillDataParameters
    End Function
    
		''' <summary>
		''' Every changed row is written inside one connection transaction, so one failing row rolls
		''' back all the rows before it and leaves the dataset's row states unaccepted.
		''' </summary>
		Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update, ISupplementsDataAdapter.Update
			InitializeMembers()
			' TryCast passes Nothing through and gives Nothing for any other dataset type, so both
			' reach the nulldset error below.
			SupplementsSet = TryCast(dataSet, SupplementsDataSet)
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			If Not SupplementsSet Is Nothing Then
				Try
					' The For Each control variable is the rowSupplements field itself, which is
					' how ReadRowSupplements and the write helpers get the current row.
					connDefault.BeginTransaction()					
					For Each rowSupplements In SupplementsSet.Supplements
            ' Before creating a Command object in each 
            ' update related method there's a IsRowChanged() check.
    				If Helpers.IsRowChanged(rowSupplements) Then
    				    ' Must run before the dispatch below: it sets _Gxremove and, for deleted
    				    ' rows, swaps in a readable copy of the row.
    				    ReadRowSupplements()
    					If rowSupplements.RowState = DataRowState.Added Then
								InsertSupplements()
							Else
                If _Gxremove Then
								  Delete()
                Else
    							UpdateSupplements()
                End If
							End If
    				End If																					 
					Next rowSupplements
					' AcceptChanges runs only after Commit succeeds, so after a rollback the rows
					' keep their Added, Modified or Deleted state and can be submitted again.
					connDefault.Commit()
					dataSet.AcceptChanges()
				Catch E As Exception
					connDefault.Rollback()
					Throw E
				Finally
					Cleanup()
				End Try
			Else
				Cleanup()
				Throw New ArgumentException(resourceManager.GetString("nulldset"))
			End If
			Return 0
		End Function
#End Region
		
#Region "Insert / Update / Delete"
    Private Sub LoadRowSupplements()
    
      'This method isn't really necessary. It's implemented just 
      'in order to allow the final user overload only one method (AfterConfirm)  
      'in case a logic is added in both Insert and Update.

      AddRowSupplements()
    End Sub
    
    ''' <summary>
    ''' Gx_mode follows the row state so the Updating event reports the right statement type for
    ''' added and modified rows.
    ''' </summary>
    Private Sub ReadRowSupplements()
      
      ' This is done in order to be able to process Added and Modified
      ' rows even.
      Gx_mode = Mode.FromRowState(rowSupplements.RowState)
      
      If rowSupplements.RowState <> DataRowState.Added Then
        m__SupplementDescriptionOriginal = rowSupplements("SupplementDescription", DataRowVersion.Original)
      
      Else
        m__SupplementDescriptionOriginal = rowSupplements("SupplementDescription")
      End If
      
      _Gxremove = (rowSupplements.RowState = DataRowState.Deleted)
      If _Gxremove Then
        ' A Deleted row throws when its current values are read, so the key and description are
        ' taken from a copy built from the Original version.
        rowSupplements = CType(DataSetUtil.CloneOriginalDataRow(rowSupplements), SupplementsDataSet.SupplementsRow)
      End If
    End Sub

		''' <summary>
		''' Only the key is checked; an empty GUID is rejected before any SQL is sent, while the
		''' description is not checked here.
		''' </summary>
		Private Sub CheckExtendedTableSupplements()
    	If Guid.Empty.Equals(rowSupplements.SupplementGUID) Then
        Throw new Deklarit.EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Supplement GUID"))
    	End If
		End Sub

		Private Sub GetByPrimaryKey()
			Dim cmSupplementsSelect2 As ReadWriteCommand
		    cmSupplementsSelect2 = connDefault.GetNewCommand("SELECT [SupplementGUID], [SupplementDescription] FROM [Supplements] WHERE [SupplementGUID] = @SupplementGUID ", false)
		    If cmSupplementsSelect2.IDbCommand.Parameters.Count = 0 Then
			    cmSupplementsSelect2.IDbCommand.Parameters.Add(New SqlParameter("@SupplementGUID", SqlDbType.UniqueIdentifier))
	    	End If
    		' Binds the key of the current row, so rowSupplements must already hold the
    		' SupplementGUID to look up.
    		cmSupplementsSelect2.SetParameterGuid(0, rowSupplements("SupplementGUID"))
	
				Dim SupplementsSelect2 As IDataReader
				SupplementsSelect2 = cmSupplementsSelect2.FetchData()
				If cmSupplementsSelect2.HasMoreRows Then
				  RcdFound124 = 1
					rowSupplements("SupplementGUID") = dsDefault.Db.GetGuidNE(SupplementsSelect2, 0)
					rowSupplements("SupplementDescription") = dsDefault.Db.GetString(SupplementsSelect2, 1)
					sMode124 = Gx_mode
					Gx_mode = System.Data.StatementType.Select
					Gx_mode = sMode124
				Else
					RcdFound124 = 0
				End If
				SupplementsSelect2.Close()
		End Sub
		
    ''' <summary>
    ''' The Updating event fires before the parameters are bound, so values a handler writes into
    ''' the row are the values that get inserted.
    ''' </summary>
    Private Sub InsertSupplements()
      CheckExtendedTableSupplements()
      
      AfterConfirmSupplements()
      Dim cmSupplementsInsert As ReadWriteCommand
      cmSupplementsInsert = connDefault.GetNewCommand("INSERT INTO [Supplements] ([SupplementGUID], [SupplementDescription]) VALUES (@SupplementGUID, @SupplementDescription)", false)
      
      If cmSupplementsInsert.IDbCommand.Parameters.Count = 0 Then
				cmSupplementsInsert.IDbCommand.Parameters.Add(New SqlParameter("@SupplementGUID", SqlDbType.UniqueIdentifier))
				cmSupplementsInsert.IDbCommand.Parameters.Add(New SqlParameter("@SupplementDescription", SqlDbType.NVarChar, 100))
			End If
      ' Adding DuplicateKey to the mask makes the command report a primary key clash through
      ' DupKey, which is turned into SupplementsDuplicateKeyException just below.
      cmSupplementsInsert.ErrorMask = cmSupplementsInsert.ErrorMask Or Deklarit.Data.ErrorMask.DuplicateKey
      cmSupplementsInsert.SetParameterGuid(0, rowSupplements("SupplementGUID"))
      cmSupplementsInsert.SetParameter(1, rowSupplements("SupplementDescription"))
      
      cmSupplementsInsert.ExecuteStmt()
      If cmSupplementsInsert.DupKey Then
      	Throw New SupplementsDuplicateKeyException(resourceManager.GetString("noupdate"))
      End If
      
      OnSupplementsUpdated(new SupplementsEventArgs(rowSupplements, StatementType.Insert))
      EndLevelSupplements()
    End Sub
   
    ''' <summary>
    ''' The parameter indexes follow the order the parameters were added, description at 0 and GUID
    ''' at 1, not the order they appear in the SQL text.
    ''' </summary>
    Private Sub UpdateSupplements()
      CheckExtendedTableSupplements()
      
      AfterConfirmSupplements()
      Dim cmSupplementsUpdate As ReadWriteCommand
      cmSupplementsUpdate = connDefault.GetNewCommand("UPDATE [Supplements] SET [SupplementDescription]=@SupplementDescription  WHERE [SupplementGUID] = @SupplementGUID", false)
      If cmSupplementsUpdate.IDbCommand.Parameters.Count = 0 Then
				cmSupplementsUpdate.IDbCommand.Parameters.Add(New SqlParameter("@SupplementDescription", SqlDbType.NVarChar, 100))
				cmSupplementsUpdate.IDbCommand.Parameters.Add(New SqlParameter("@SupplementGUID", SqlDbType.UniqueIdentifier))
			End If
			
			
      cmSupplementsUpdate.SetParameter(0, rowSupplements("SupplementDescription"))
      cmSupplementsUpdate.SetParameterGuid(1, rowSupplements("SupplementGUID"))
      cmSupplementsUpdate.ExecuteStmt()
      
      OnSupplementsUpdated(new SupplementsEventArgs(rowSupplements, StatementType.Update))
      EndLevelSupplements()
    End Sub
    
    ''' <summary>
    ''' Gx_mode is forced to Delete so the Updating event reports a delete even though
    ''' ReadRowSupplements derived it from the row state.
    ''' </summary>
    Private Sub Delete()
      Gx_mode = StatementType.Delete
      AfterConfirmSupplements()
      
      Dim cmSupplementsDelete As ReadWriteCommand
      cmSupplementsDelete = connDefault.GetNewCommand("DELETE FROM [Supplements]  WHERE [SupplementGUID] = @SupplementGUID", false)
      
      If cmSupplementsDelete.IDbCommand.Parameters.Count = 0 Then
				cmSupplementsDelete.IDbCommand.Parameters.Add(New SqlParameter("@SupplementGUID", SqlDbType.UniqueIdentifier))
			End If
      
			' With ForeignKey in the mask a reference violation is surfaced through
			' ForeignKeyError, which is then explained by CheckDeleteErrorsSupplements.
			cmSupplementsDelete.ErrorMask = cmSupplementsDelete.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKey
      cmSupplementsDelete.SetParameterGuid(0, rowSupplements("SupplementGUID"))
      cmSupplementsDelete.ExecuteStmt()
      
      If cmSupplementsDelete.ForeignKeyError Then
        CheckDeleteErrorsSupplements()
      End If

      OnSupplementsUpdated(new SupplementsEventArgs(rowSupplements, StatementType.Delete))
      rowSupplements.Delete()
      
      sMode124 = Gx_mode
      Gx_mode = StatementType.Delete
			EndLevelSupplements()
			Gx_mode = sMode124
			
    End Sub


    ''' <summary>
    ''' Throws ClientSupplementsInvalidDeleteException when at least one ClientSupplements row still
    ''' points at this supplement; if none does, it returns without an exception and Delete carries
    ''' on.
    ''' </summary>
    Private Sub CheckDeleteErrorsSupplements()

			Dim SupplementsSelect2 As IDataReader 
			Dim cmSupplementsSelect2 As ReadWriteCommand
      cmSupplementsSelect2 = connDefault.GetNewCommand("SELECT [ClientSupplementGUID] FROM [ClientSupplements] WHERE [SupplementGUID] = @SupplementGUID ", false)
      If cmSupplementsSelect2.IDbCommand.Parameters.Count = 0 Then
	      cmSupplementsSelect2.IDbCommand.Parameters.Add(New SqlParameter("@SupplementGUID", SqlDbType.UniqueIdentifier))
      End If
      cmSupplementsSelect2.SetParameterGuid(0, rowSupplements("SupplementGUID"))
      SupplementsSelect2 = cmSupplementsSelect2.FetchData()

      If cmSupplementsSelect2.HasMoreRows Then
        SupplementsSelect2.Close()
        Throw new ClientSupplementsInvalidDeleteException(String.Format(resourceManager.GetString("del"), "ClientSupplements"))
      End If
      SupplementsSelect2.Close()
    End Sub
		
    Private Sub EndLevelSupplements()
      IsModified = 0
    End Sub
    
#End Region
		
		''' <summary>
		''' startRow and maxRows are not used here; paging is applied afterwards by
		''' LoadDataSupplements as it walks the reader.
		''' </summary>
		Private Sub ScanBySupplementGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
			m_WhereString = " WHERE TM1.[SupplementGUID] = @SupplementGUID"
			Dim scmdbuf As String
			scmdbuf = "SELECT " + m_SelectString124 + "  FROM [Supplements] TM1" + m_WhereString + "  ORDER BY TM1.[SupplementGUID] "
			cmSupplementsSelect3 = connDefault.GetNewCommand(scmdbuf, false)
			If cmSupplementsSelect3.IDbCommand.Parameters.Count = 0 Then
				cmSupplementsSelect3.IDbCommand.Parameters.Add(New SqlParameter("@SupplementGUID", SqlDbType.UniqueIdentifier))
			End If
			cmSupplementsSelect3.SetParameterGuid(0, rowSupplements("SupplementGUID"))
			SupplementsSelect3 = cmSupplementsSelect3.FetchData()
			RcdFound124 = 0
			ScanLoadSupplements()
		End Sub
		
    ''' <summary>
    ''' The ORDER BY on SupplementGUID gives a stable order, which FillPage relies on so that the
    ''' same offset lands on the same row between calls.
    ''' </summary>
    Private Sub ScanStartSupplements(ByVal startRow As Integer, ByVal maxRows As Integer)
      m_WhereString = ""
			Dim scmdbuf As String
			scmdbuf = "SELECT " + m_SelectString124 + "  FROM [Supplements] TM1" + m_WhereString + "  ORDER BY TM1.[SupplementGUID] "
			cmSupplementsSelect3 = connDefault.GetNewCommand(scmdbuf, false)					   
			SupplementsSelect3 = cmSupplementsSelect3.FetchData()
		  RcdFound124 = 0
		  ScanLoadSupplements()
		End Sub
		
    ''' <summary>
    ''' Advances the reader and copies the new record into rowSupplements, so the caller must
    ''' already have replaced the previous row with a fresh one.
    ''' </summary>
    Private Sub ScanNextSupplements()
      cmSupplementsSelect3.HasMoreRows = SupplementsSelect3.Read()
      RcdFound124 = 0
      ScanLoadSupplements()
    End Sub
    
    ''' <summary>
    ''' Advances without copying anything, which is how LoadDataSupplements skips the rows before
    ''' startRow.
    ''' </summary>
    Private Sub SkipNextSupplements()
      cmSupplementsSelect3.HasMoreRows = SupplementsSelect3.Read()
      RcdFound124 = 0
      If cmSupplementsSelect3.HasMoreRows Then
        RcdFound124 = 1
      End If
    End Sub

    ''' <summary>
    ''' When the reader is exhausted RcdFound124 stays at 0 as its caller set it, which ends the
    ''' load loops.
    ''' </summary>
    Private Sub ScanLoadSupplements()
      Gx_mode = StatementType.Select
      
      If cmSupplementsSelect3.HasMoreRows Then
        RcdFound124 = 1
				rowSupplements("SupplementGUID") = dsDefault.Db.GetGuidNE(SupplementsSelect3, 0)
				rowSupplements("SupplementDescription") = dsDefault.Db.GetString(SupplementsSelect3, 1)
			End If
    End Sub    
    
    Private Sub ScanEndSupplements()
      SupplementsSelect3.Close()
		End Sub		
	
    Private Sub AfterConfirmSupplements()
      
      OnSupplementsUpdating(New SupplementsEventArgs(rowSupplements, Gx_mode))
    End Sub
    
    Private Sub CreateNewRowSupplements()

      rowSupplements = SupplementsSet.Supplements.NewSupplementsRow()
    End Sub
    
    ''' <summary>
    ''' The first NewSupplementsRow gives the scan a detached row to copy the first record into;
    ''' after the last record one more detached row is created and simply never added.
    ''' </summary>
    Private Sub LoadChildSupplements(ByVal startRow As Integer, ByVal maxRows As Integer)
      CreateNewRowSupplements()
      
      ' This is done in order to access directly to the columns by their
      ' indexes
      
      Dim enforceConstraints As Boolean = SupplementsSet.EnforceConstraints
      SupplementsSet.Supplements.BeginLoadData()
			
      ScanStartSupplements(startRow, maxRows)
			
      LoadDataSupplements(startRow, maxRows)
			
      SupplementsSet.Supplements.EndLoadData()
      SupplementsSet.EnforceConstraints = enforceConstraints
    End Sub

    ''' <summary>
    ''' Walks the open reader: skips startRow records, then adds up to maxRows rows. With ten
    ''' records, startRow 2 and maxRows 3 it skips to the third record, adds the third, fourth and
    ''' fifth, then stops when currentRows reaches 3. maxRows 0 adds nothing, and -1 never matches
    ''' so every remaining row is added.
    ''' </summary>
    Private Sub LoadDataSupplements(ByVal startRow As Integer, ByVal maxRows As Integer)
      While (RcdFound124 <> 0) AndAlso (startRow > 0)
        SkipNextSupplements()
        startRow = startRow - 1
      End While
      
      Dim currentRows As Integer = 0
      If RcdFound124 <> 0 Then
        ' Copies the record the cursor ended on after skipping, because SkipNextSupplements moves
        ' the reader without loading the row.
        ScanLoadSupplements()
        While (RcdFound124 <> 0) AndAlso (currentRows <> maxRows)
          currentRows = currentRows + 1
          LoadRowSupplements()
          CreateNewRowSupplements()
          ScanNextSupplements()
        End While
      End If
      ' Leaves RcdFound124 at 1 whenever anything was added, even after the reader ran out and
      ' cleared it, so callers can tell a match from an empty result.
      If currentRows > 0 Then
        RcdFound124 = 1
      End If
      ScanEndSupplements()
    End Sub
    
    
   	
    ''' <summary>
    ''' Same load steps as LoadChildSupplements, except that rowSupplements is not replaced first,
    ''' because it already carries the key the scan binds.
    ''' </summary>
    Private Sub LoadBySupplementGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
      Dim enforceConstraints As Boolean = SupplementsSet.EnforceConstraints
      SupplementsSet.Supplements.BeginLoadData()
			
      ScanBySupplementGUID(startRow, maxRows)
			
      LoadDataSupplements(startRow, maxRows)
      SupplementsSet.Supplements.EndLoadData()
      SupplementsSet.EnforceConstraints = enforceConstraints
    End Sub
    
    
    
    Private Sub AddRowSupplements()
      SupplementsSet.Supplements.AddSupplementsRow(rowSupplements)
    End Sub
    
    
#Region "Events"
    
    ' Event Handler declarations
    Public Event SupplementsUpdated As SupplementsUpdateEventHandler
 
    ''' <summary>
    ''' Raised after a statement succeeds, inside the still-open transaction, so a later row failing
    ''' can still roll this change back.
    ''' </summary>
    Private Sub OnSupplementsUpdated(ByVal e As SupplementsEventArgs)
      RaiseEvent SupplementsUpdated(Me, e)
	  End Sub
    
    ' Event Handler declarations
    Public Event SupplementsUpdating As SupplementsUpdateEventHandler
		
    ''' <summary>
    ''' Raised before each insert, update or delete; an exception thrown by a handler ends Update
    ''' and rolls back the whole transaction.
    ''' </summary>
    Private Sub OnSupplementsUpdating(ByVal e As SupplementsEventArgs)
      RaiseEvent SupplementsUpdating(Me, e)
	  End Sub    
    
    Public Delegate Sub SupplementsUpdateEventHandler(ByVal sender As Object, ByVal e As SupplementsEventArgs)
    
    ' Event Argument classes
    Public Class SupplementsEventArgs
      Inherits EventArgs
      
      Private m_statementType as System.Data.StatementType
      Public Sub New (ByVal row as SupplementsDataSet.SupplementsRow, ByVal statementType As System.Data.StatementType)
        m_dataRow = row
        m_statementType = statementType
      End Sub
      
      Public ReadOnly Property StatementType() as System.Data.StatementType
        Get
          Return m_statementType
        End Get
      End Property

      Private m_dataRow as SupplementsDataSet.SupplementsRow
      Public Property Row() As SupplementsDataSet.SupplementsRow
        Get
          Return m_dataRow
        End Get
        Set(ByVal Value As SupplementsDataSet.SupplementsRow)
          m_dataRow = Value
        End Set
      End Property
    End Class

#End Region

#Region "Errors"
    
    ''' <summary>
    ''' Disposes the DataStore made by InitializeMembers, so every public operation must call
    ''' InitializeMembers before it can touch the database again.
    ''' </summary>
    Protected Sub Cleanup()
      dsDefault.Dispose()
    End Sub
    
    ' Error Class
    <Serializable()> _
    Public Class SupplementsNotFoundException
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
      
      ''' <summary>
      ''' Serialization constructor used when the exception is deserialized, for example when it
      ''' crosses a remoting or AppDomain boundary.
      ''' </summary>
      Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
      End Sub
    End Class
    
          
    ' Error Class
    <Serializable()> _
    Public Class SupplementsDuplicateKeyException
      Inherits Deklarit.DuplicateKeyException
      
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
    
          
    ' Error Class
    <Serializable()> _
    Public Class ClientSupplementsInvalidDeleteException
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
    
#End Region
''' <summary>
''' Resets the per-call cursor and write state; when no Transaction has been set, it copies the
''' transaction stored in the thread's named data slot, so work started elsewhere on the same thread
''' joins that transaction.
''' </summary>
Private Sub Initialize() 
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
        RcdFound124 = 0
        scmdbuf = ""
        recordCount = 0
        _Gxremove = False
        m__SupplementDescriptionOriginal = new Object
        
        IsModified = 0
        m_WhereString = ""
        If Me.Transaction Is Nothing Then
					Me.Transaction = DirectCast(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
				End If
			End Sub
    End Class
End Namespace
