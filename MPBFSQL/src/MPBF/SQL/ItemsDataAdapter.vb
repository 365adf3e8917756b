' Loads rows of the Items table into an ItemsDataSet and writes the dataset's pending changes back
' to SQL Server through the Deklarit DataStore and ReadWriteConnection classes. Each public entry
' point first calls InitializeMembers to build a fresh DataStore and reset the per-operation
' fields. It then points the shared itemsSet field at the caller's dataset, runs a load or a save,
' and disposes the store through Cleanup. Loads build SELECT text, then a scan loop copies each
' record into the shared rowItems, adds that row to the table and starts a new one. Update walks
' the changed rows inside one connection transaction, checks optimistic concurrency for each row,
' and raises ItemsUpdating and ItemsUpdated around every statement. Because all of this state
' lives in fields, one instance must not run two operations at the same time.
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Reflection
Imports System.Threading
Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Utils


Namespace MPBF.SQL

' Data adapter for the Items table
Public Class ItemsDataAdapter
	Implements IDataAdapter
    Implements IItemsDataAdapter

	#Region "Members"
		
	''' <summary>
	''' VB names are case-insensitive, so ItemsSet and itemsSet throughout this class are this one
	''' field. InitializeMembers replaces it with a new empty ItemsDataSet, so every method assigns
	''' the caller's dataset to it only after InitializeMembers has run.
	''' </summary>
	Dim ItemsSet As ItemsDataSet
	''' <summary>
	''' Passed to DataStore.GetReadWriteConnection on every operation. When it is still Nothing,
	''' Initialize fills it from the thread's named transaction data slot.
	''' </summary>
	Dim daCurrentTransaction As IDbTransaction	
	
	' Helpers for commands and specific data rows.	
	Dim rowItems As ItemsDataSet.ItemsRow
		
	' parameters used for the SelectCommand
	Dim fillDataParameters() As DbParameter
	
	#End Region
			
	#Region "Properties"
	
	''' <summary>
	''' Setting this before calling Fill or Update makes the adapter's connection use that
	''' transaction instead of the one in the thread's data slot.
	''' </summary>
	Public Property Transaction() As IDbTransaction Implements IItemsDataAdapter.Transaction
	Get
		Transaction = daCurrentTransaction
	End Get
	Set(ByVal value As IDbTransaction)
		daCurrentTransaction = value
	End Set
	End Property
	
	''' Needed to implement IDataAdapter.MissingMappingAction
	Public Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
		Get
			' Not implemented. This property is only there
			' so that .NET classes that use the IDataAdapter
			' interface will not error
			Return System.Data.MissingMappingAction.Passthrough
		End Get
		Set(ByVal Value As MissingMappingAction)
		End Set
	End Property
	
	''' Needed to implement IDataAdapter.MissingSchemaAction
	Public Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
		Get
			' Not implemented. This property is only there
			' so that .NET classes that use the IDataAdapter
			' interface will not error
			Return System.Data.MissingSchemaAction.Ignore
		End Get
		Set(ByVal Value As MissingSchemaAction)
		End Set
	End Property
	
	''' Needed to implement IDataAdapter.TableMappings
	Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
		Get
			' Not implemented. This property is only there
			' so that .NET classes that use the IDataAdapter
			' interface will not error
			TableMappings = new DataTableMappingCollection()
		End Get
	End Property
		
	           	
    #End Region

    #Region "General Methods"
   


    	''' Needed to implement IDataAdapter.FillSchema
	Public Overridable Function FillSchema(dataSet As DataSet, schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
		' Reads no schema from the data source and ignores schemaType; it only copies the tables
		' the dataset already holds. For example, a dataset with one table gives an upper bound of
		' 0 and a one-element array. An empty dataset gives an upper bound of -1 and an empty
		' array.
		Dim tables(dataSet.Tables.Count - 1) As DataTable
		dataSet.Tables.CopyTo(tables, 0)
		Return tables
	End Function
    
#End Region

#Region "Fill - ItemsDataSet"

    ''' Fill overload that accepts a dataRecord
	''' <param name="dataSet">The dataset to fill</param>
	''' <param name="dataRecord">The records in dataSet.ItemsRow format to fill the dataset with</param>
    Public Overridable Overloads Function Fill(dataSet As ItemsDataSet, dataRecord as IDataRecord) As Integer
        ' Only the ItemGUID column of the record is used. A DBNull there fails the CType to Guid,
        ' and a key that matches no row throws ItemsNotFoundException through the keyed overload.
        Return Me.Fill(dataSet, CType(dataRecord("ItemGUID"), System.Guid))
    End Function

    ''' Fill overload that accepts a dataRecord
    ''' <param name="dataSet">The dataset to fill</param>
    ''' <param name="dataRecord">The records in dataSet.ItemsRow format to fill the dataset with</param>
    Public Overridable Overloads Function Fill(dataSet As ItemsDataSet, dataRecord as DataRow) As Integer
        ' Any DataRow that has an ItemGUID column can be passed, not only a row of the Items
        ' table.
        Return Me.Fill(dataSet, CType(dataRecord("ItemGUID"), System.Guid))
    End Function

    ''' Fill overload that accepts a primary key
	''' <param name="dataSet">The dataset to fill</param>
	''' <param name="itemGUID">The primary key for the table</param>
	''' <exception cref="ItemsDataAdapter+ItemsNotFoundException">Thrown when no rows in the data source correspond to the primary key.</exception>
	 Public Overridable Overloads Function Fill(dataSet As ItemsDataSet, itemGUID As System.Guid) As Integer Implements IItemsDataAdapter.Fill
		' FillByItemGUID reports whether at least one row came back. An unknown key is turned into
		' an exception here rather than returned as False.
		if Not Me.FillByItemGUID(dataSet, itemGUID) then
			Throw New ItemsNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Items")))
		Else
			' The return value is 0 on success, not the number of rows loaded.
			Return 0
		End if
	End Function

    ''' Fill overload that accepts a Dataset
	''' <param name="dataSet">The dataset to fill</param>
	''' <exception cref="ItemsDataAdapter+ItemsNotFoundException">Thrown when no rows in the data source correspond to the primary key.</exception>
    Public Overridable Overloads Function Fill(dataSet As ItemsDataSet) As Integer Implements IItemsDataAdapter.Fill
         ' Once GetFillParameters has been called and its Value set, this overload loads the single
         ' item whose key is that value. Its text must parse as a Guid, or the conversion throws;
         ' an unknown key throws ItemsNotFoundException.
         If fillDataParameters IsNot Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
            ' The Boolean result of the keyed load is discarded, and the method still returns 0 at
            ' the end.
            Me.Fill(dataSet, CType(New System.Guid(fillDataParameters(0).Value.ToString()), System.Guid))
        Else
            Try
			    ' Without a key parameter the whole Items table is loaded. InitializeMembers sits
			    ' inside the Try so that Cleanup also runs if opening the connection fails.
			    InitializeMembers()
                
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                
                                
                ' This assignment must follow InitializeMembers, which would otherwise replace the
                ' caller's dataset with a new empty one.
                itemsSet = dataSet
                ' startRow 0 with maxRows -1 selects the unbounded query branch in ScanStartItems,
                ' so every row is read.
                LoadChildItems(0, -1)
                ' Marks the loaded rows Unchanged, so a later Update does not treat freshly loaded
                ' rows as inserts.
                CType(dataset, System.Data.DataSet).AcceptChanges()
                                 
            Finally
                ' Disposes the DataStore created by InitializeMembers, whether the load succeeded
                ' or threw.
                Cleanup()
            End Try
        End If

		Return 0
	End Function
	
	''' Fill a ItemsDataSet with the specified record
	''' <param name="dataSet">The dataset to fill</param>
	''' <param name="itemGUID">The primary key for the table</param>
	Public Overridable Overloads Function FillByItemGUID(dataSet As ItemsDataSet, itemGUID As System.Guid) As [Boolean] Implements IItemsDataAdapter.FillByItemGUID
		' Unlike the other load methods, this call is outside the Try, so a failure here happens
		' before any DataStore needs disposing.
		InitializeMembers()
		
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		
			itemsSet = dataSet
			' This detached row only carries the key that ScanByItemGUID binds as its parameter.
			' The scan then overwrites its columns with the first record found.
			rowItems = itemsSet.Items.NewItemsRow()
			rowItems.ItemGUID = itemGUID
		
			' maxRows -1 means no paging, so every row with this ItemGUID is loaded.
			LoadByItemGUID(0, -1)
			CType(dataSet, System.Data.DataSet).AcceptChanges()
		Finally
			Cleanup()
		End Try

		' After LoadDataItems, RcdFound113 is 1 exactly when at least one row was loaded. The True
		' or False result is therefore "found" or "not found".
		If RcdFound113 = 0 Then
			Return False
		Else
			Return True
		End If
	End Function

	''' Fill a ItemsDataSet with the specified records
	''' <param name="dataSet">The dataset to fill</param>
	''' <param name="accountGUID">foreign key field</param>
	Public Overridable Overloads Function FillByAccountGUID(dataSet As ItemsDataSet, accountGUID As System.Guid) As Integer Implements IItemsDataAdapter.FillByAccountGUID
		' Loads every Items row whose AccountGUID matches. Rows already in the dataset are kept,
		' because the table is never cleared.
		InitializeMembers()
		
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		
			itemsSet = dataSet
			rowItems = itemsSet.Items.NewItemsRow()
			' The detached row carries the AccountGUID that ScanByAccountGUID reads back as its
			' query parameter.
			rowItems.AccountGUID = accountGUID
		
			LoadByAccountGUID(0, -1)
			CType(dataSet, System.Data.DataSet).AcceptChanges()
		Finally
			Cleanup()
		End Try
		
		' Always returns 0. GetRecordCountByAccountGUID gives the number of matching rows.
		Return 0
	End Function

	''' Fill a ItemsDataSet a page of data
	''' <param name="dataSet">The dataset to fill</param>
	''' <param name="accountGUID">foreign key field</param>
	''' <param name="startRow">The start row of this page</param>
	''' <param name="maxRows">The number of rows in the page</param>
	Public Overridable Overloads Function FillPageByAccountGUID(dataSet As ItemsDataSet, accountGUID As System.Guid, startRow As Integer, maxRows As Integer) As Integer Implements IItemsDataAdapter.FillPageByAccountGUID
		' Pages are zero-based by row, not by page number. For example, startRow 20 with maxRows
		' 10 loads rows 21 to 30 of the account's items ordered by ItemGUID.
		InitializeMembers()
		
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		
			itemsSet = dataSet
			rowItems = itemsSet.Items.NewItemsRow()
			rowItems.AccountGUID = accountGUID
		
			' A negative maxRows turns paging off and loads all matching rows, whatever startRow
			' is.
			LoadByAccountGUID(startRow, maxRows)
			CType(dataSet, System.Data.DataSet).AcceptChanges()
		Finally
			Cleanup()
		End Try
		
		Return 0
	End Function

	''' Count the number of rows in the underlying table.
	''' <param name="accountGUID">foreign key field</param>
	Public Overridable Overloads Function GetRecordCountByAccountGUID(accountGUID As System.Guid) As Integer Implements IItemsDataAdapter.GetRecordCountByAccountGUID
		' InitializeMembers runs inside the Try, so Cleanup disposes the store even if the count
		' query fails.
		Try
			InitializeMembers()
			Return GetInternalRecordCountByAccountGUID(accountGUID)
		Finally
			Cleanup()
		End Try
	End Function
	
	Private Function GetInternalRecordCountByAccountGUID(accountGUID As System.Guid) As Integer
		' NOLOCK reads without shared locks, so the count can include rows from transactions that
		' have not committed.
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		
		' Build Command
		cmItemsSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [Items] WITH (NOLOCK) WHERE [AccountGUID] = @AccountGUID ", False)
		
		' Add parameters
		if cmItemsSelect1.IDbCommand.Parameters.Count = 0 then
			' The parameter is added only when the command has none yet, because the command
			' handed back for this SQL text may already carry it.
			cmItemsSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AccountGUID", DbType.Guid))
		End if
		cmItemsSelect1.SetParameterGuid(0, accountGUID)
				
		' The code reads column 0 straight after FetchData, so it relies on FetchData leaving the
		' reader positioned on the single COUNT row.
		ItemsSelect1 = cmItemsSelect1.FetchData()
		
		' COUNT(*) returns 0 rather than NULL for no rows, but a NULL is still mapped to 0 here.
		If ItemsSelect1.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = ItemsSelect1.GetInt32(0)
		End If
		' The reader is closed before returning so the connection can be used by the next command.
		itemsSelect1.Close()
		
		Return recordCount
	End Function
	
	''' Needed to implement IDataAdapter.Fill
	''' <param name="dataSet">The dataset to fill</param>
	Public Overridable Overloads Function Fill(dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IItemsDataAdapter.Fill
		' An ItemsDataSet is filled directly. Any other DataSet goes through a temporary
		' ItemsDataSet and Merge.
		itemsSet = TryCast(dataSet, ItemsDataSet)
		
		If Not itemsSet Is Nothing Then
			' This delegates to Fill(ItemsDataSet), which loads the keyed row when
			' GetFillParameters has been given a Value, and the whole table otherwise.
			Return Me.Fill(itemsSet)
		Else
			' A fresh ItemsDataSet is needed because the loaders expect the typed Items table.
			itemsSet = new ItemsDataSet()
			Me.Fill(itemsSet)
			' Merge copies the Items table and its rows into the caller's dataset, adding the
			' table there if it has none.
			dataSet.Merge(itemsSet)
			' Fill(itemsSet) already accepted the rows in the temporary dataset, and the code
			' leaves the caller's merged rows as Merge produced them.
			Return 0
		End If
	End Function

	''' Fill a ItemsDataSet a page of data
	''' <param name="dataSet">The dataset to fill</param>
	''' <param name="startRow">The start row of this page</param>
	''' <param name="maxRows">The number of rows in the page</param>
	Public Overridable Overloads Function FillPage(dataSet As ItemsDataSet, startRow As Integer, maxRows As Integer) As Integer Implements IItemsDataAdapter.FillPage
		' This is the unfiltered form of FillPageByAccountGUID. For example, startRow 0 with
		' maxRows 25 issues a SELECT TOP 25 ordered by ItemGUID.
		InitializeMembers()
		
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		
			itemsSet = dataSet
		
			' Unlike FillByItemGUID, no key row is prepared first, because LoadChildItems creates
			' its own empty row before scanning.
			LoadChildItems(startRow, maxRows)
			CType(dataSet, System.Data.DataSet).AcceptChanges()
		Finally
			Cleanup()
		End Try
		
		Return 0
	End Function
	
		
	''' Count the number of rows in the underlying table.
	Public Overridable Overloads Function GetRecordCount() As Integer Implements IItemsDataAdapter.GetRecordCount
		' Counts every row of the Items table. The count and the work of opening and disposing the
		' store are the same as in GetRecordCountByAccountGUID.
		Try
			InitializeMembers()
			Return GetInternalRecordCount()
		Finally
			Cleanup()
		End Try
	End Function
	
	''' <summary>
	''' This query has no parameters, so the command is executed as built.
	''' </summary>
	Private Function GetInternalRecordCount() As Integer
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		
		' Build Command
		cmItemsSelect2 = connDefault.GetCommand("SELECT COUNT(*) FROM [Items] WITH (NOLOCK) ", False)
		
		' As with the keyed count, column 0 is read straight after FetchData.
		ItemsSelect2 = cmItemsSelect2.FetchData()
		
		If ItemsSelect2.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = ItemsSelect2.GetInt32(0)
		End If
		itemsSelect2.Close()
		
		Return recordCount
	End Function
	
	#End Region

#Region " GetFillParameters "

	''' Lazy load the SELECT parameters
    Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
        ' The parameter array is created once per adapter and cached. Callers get the same objects
        ' back, so a Value they set is what Fill(ItemsDataSet) later reads from element 0.
        If fillDataParameters Is Nothing Then
            ' The factory is looked up by invariant name, so the SqlClient provider must be
            ' registered with DbProviderFactories or this call throws.
            Dim factory As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
            
            Dim parameterItemGUID As DbParameter = factory.CreateParameter()
            parameterItemGUID.ParameterName = "ItemGUID"
            parameterItemGUID.DbType = DbType.Guid
            
            ' This holds a single ItemGUID parameter of type Guid. Fill(ItemsDataSet) converts its
            ' Value through ToString and the Guid constructor.
            fillDataParameters = New DbParameter () {parameterItemGUID}
        End If

        ' The DbParameter array is returned as IDataParameter(), which array covariance allows.
        Return fillDataParameters
    End Function
#End Region
			
#Region " Update "

	''' Needed to implement IDataAdapter.Update
    '''<exception cref="System.ArgumentException">Thrown if Update is called with a non-Itemsdataset or null dataSet.</exception>
    Public Overridable Overloads Function Update(dataSet As DataSet) As Integer Implements IDataAdapter.Update, IItemsDataAdapter.Update
    	' A new DataStore is created before the dataset type is checked, which is why the Else
    	' branch must also call Cleanup.
    	InitializeMembers()

        itemsSet = TryCast(dataSet, ItemsDataSet)
        ' The connection is fetched before the Try, so a failure to connect skips both the
        ' Rollback and the Finally.
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            
        If Not itemsSet Is Nothing Then
            Try
                ' Every row change below runs in this one transaction, so the first failing row
                ' undoes all the earlier ones.
                connDefault.BeginTransaction()

                ' The field rowItems is used as the loop variable so that the helper methods
                ' called below see the current row without taking it as an argument.
                For Each rowItems in itemsSet.Items
                    
                    ' Step one, deal with all the inserts/updates/deletes
                    If Deklarit.Data.Helpers.IsRowChanged(rowItems) Then 
                                             
                        ' This must run before the branch. It captures the original column values
                        ' for the concurrency check and sets _Gxremove for deleted rows.
                        ReadRowItems()                       
                        ' Added rows are inserted, deleted rows are removed, and any other changed
                        ' row is updated.
                        If rowItems.RowState = DataRowState.Added Then
                        	
                            InsertItems()
                        ElseIf _Gxremove Then
                            Delete()
                        Else
                            UpdateItems()
                        End If
                        

                    End If    
                Next
                
                ' update the original dataset here since its been confirmed 
                ' that the changes made to all rows are ok...
                connDefault.Commit()

                ' Pending changes are accepted only after the commit succeeds. If any row fails,
                ' the dataset keeps its changes and can be retried.
                DataSet.AcceptChanges()
                
            Catch e As Exception
                ' The transaction is rolled back before the exception is rethrown, and the Finally
                ' then disposes the store.
                connDefault.Rollback()
                Throw e
                
            Finally
                Cleanup()
            End Try
        Else
            ' A null dataset is rejected here, after the DataStore that InitializeMembers opened is
            ' cleaned up.
            Cleanup()
            ' The dataset is checked only after the store is created, so Cleanup must run before
            ' this throw.
            Throw New ArgumentException(resourceManager.GetString("nulldset"))
        End If        

        ' Always returns 0, not the number of rows written.
        Return 0
    End Function	

    ' Updates the table with the data from this row
    Private Sub LoadRowItems()
        ' Called by LoadDataItems for each record. It appends the row that ScanLoadItems just
        ' filled to the Items table.
        AddRowItems()
    End Sub
    
    ' Reads the original values of the current row
    Private Sub ReadRowItems()
  
        ' The statement type follows from the row state. It is used by the concurrency check and
        ' is passed to the ItemsUpdating event.
        Gx_mode = Deklarit.Utils.Mode.FromRowState(rowItems.RowState )

        ' Modified and deleted rows keep an Original version. Reading a deleted row's default
        ' version throws, so the Original version must be used here.
        If rowItems.RowState <> DataRowState.Added Then
            m__IsSaleableOriginal = rowItems("IsSaleable", DataRowVersion.Original)
            m__IsConsultationTypeOriginal = rowItems("IsConsultationType", DataRowVersion.Original)
            m__GSTApplicableOriginal = rowItems("GSTApplicable", DataRowVersion.Original)
            m__SellPriceIncludesGSTOriginal = rowItems("SellPriceIncludesGST", DataRowVersion.Original)
            m__ConsultationTypeColourOriginal = rowItems("ConsultationTypeColour", DataRowVersion.Original)
            m__ItemCodeOriginal = rowItems("ItemCode", DataRowVersion.Original)
            m__ItemDescriptionOriginal = rowItems("ItemDescription", DataRowVersion.Original)
            m__ItemLongDescriptionOriginal = rowItems("ItemLongDescription", DataRowVersion.Original)
            m__ItemSellPriceOriginal = rowItems("ItemSellPrice", DataRowVersion.Original)
            m__DefaultConsultationDurationOriginal = rowItems("DefaultConsultationDuration", DataRowVersion.Original)
            m__AccountGUIDOriginal = rowItems("AccountGUID", DataRowVersion.Original)
        Else
            ' Added rows have no Original version, so their current values are recorded instead.
            ' The concurrency check returns early for inserts anyway.
            m__IsSaleableOriginal = rowItems("IsSaleable")
            m__IsConsultationTypeOriginal = rowItems("IsConsultationType")
            m__GSTApplicableOriginal = rowItems("GSTApplicable")
            m__SellPriceIncludesGSTOriginal = rowItems("SellPriceIncludesGST")
            m__ConsultationTypeColourOriginal = rowItems("ConsultationTypeColour")
            m__ItemCodeOriginal = rowItems("ItemCode")
            m__ItemDescriptionOriginal = rowItems("ItemDescription")
            m__ItemLongDescriptionOriginal = rowItems("ItemLongDescription")
            m__ItemSellPriceOriginal = rowItems("ItemSellPrice")
            m__DefaultConsultationDurationOriginal = rowItems("DefaultConsultationDuration")
            m__AccountGUIDOriginal = rowItems("AccountGUID")
        End If

         ' After this point the deletion state is known from _Gxremove, because rowItems may be
         ' replaced by a clone.
         _Gxremove = rowItems.RowState = DataRowState.Deleted
        If _Gxremove Then
            ' The clone holds the original values, so Delete and the event handlers can read
            ' ItemGUID and the other columns of a row that was already marked deleted.
            rowItems = CType(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowItems), ItemsDataSet.ItemsRow)
        End If
  	End Sub

	''' <summary>
	''' Insert and Update call this check, and Delete does not. The only rule it enforces is a
	''' non-empty ItemGUID, so a key of Guid.Empty is rejected before any SQL runs.
	''' </summary>
	Private Sub CheckExtendedTableItems()
        ' Not Null, Empty Columns
        If Guid.Empty.Equals(rowItems.ItemGUID) Then
            Throw new EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Item GUID"))
        End If
		
    End Sub
    
    ''' Checks the integrity errors in the table
	Private Sub CheckIntegrityErrorsItems()
		' Reached only when the database reported a foreign key error on insert or update. It
		' looks up the row's AccountGUID in Account to give a specific error.
		Dim datareader as IDataReader
		Dim readWriteCommand as ReadWriteCommand
		Dim emptyGuid as Guid
		
		' A null or empty AccountGUID skips the lookup, because there is no account to look for.
		If not rowItems.IsAccountGUIDNull() Then
		    emptyGuid = Guid.Empty
			If not emptyGuid.Equals(rowItems.AccountGUID) then
				readWriteCommand = connDefault.GetCommand("SELECT [AccountGUID] FROM [Account] WITH (NOLOCK) WHERE [AccountGUID] = @AccountGUID ", False)
				if readWriteCommand.IDbCommand.Parameters.Count = 0 then
					readWriteCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AccountGUID", DbType.Guid))
				End if
				readWriteCommand.SetParameterGuid(0, rowItems("AccountGUID"))
				datareader = readWriteCommand.FetchData()
				
				' No matching Account row means the item refers to a missing account. The reader
				' is closed before the typed exception is thrown.
				If not readWriteCommand.HasMoreRows Then
					If not rowItems.AccountGUID.Equals(Guid.Empty) Then 
						datareader.Close()
						Dim messageString as String = String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Account"))
						Throw New AccountForeignKeyNotFoundException(messageString)
					End If
				End If

				datareader.Close()
			End if
		End If
		
		Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))
	End Sub
	

    ' Get the Correct Row to update
    Private Sub GetByPrimaryKey()
        ' Reloads the row with the current rowItems key from the database into rowItems. It sets
        ' RcdFound113 to 1 when the row exists and to 0 when it does not.
        Dim readWriteCommand As ReadWriteCommand = connDefault.GetCommand("SELECT [ItemGUID], [IsSaleable], [IsConsultationType], [GSTApplicable], [SellPriceIncludesGST], [ConsultationTypeColour], [ItemCode], [ItemDescription], [ItemLongDescription], [ItemSellPrice], [DefaultConsultationDuration], [AccountGUID] FROM [Items] WITH (NOLOCK) WHERE [ItemGUID] = @ItemGUID ", False)
        if readWriteCommand.IDbCommand.Parameters.Count = 0 then
            readWriteCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ItemGUID", DbType.Guid))
        End if
        readWriteCommand.SetParameterGuid(0, rowItems("ItemGUID"))
        ' The column ordinals 0 to 11 read below follow the column order of this SELECT.
        Dim dataReader As IDataReader = readWriteCommand.FetchData()
        
        If readWriteCommand.HasMoreRows Then
            RcdFound113 = 1
            							
            ' The NE getters are used for the key and the two short strings, and the plain getters
            ' for the other columns.
            rowItems("ItemGUID") = dsDefault.Db.GetGuidNE(dataReader, 0)
            rowItems("IsSaleable") = dsDefault.Db.GetBoolean(dataReader, 1)
            
            rowItems("IsConsultationType") = dsDefault.Db.GetBoolean(dataReader, 2)
            
            rowItems("GSTApplicable") = dsDefault.Db.GetBoolean(dataReader, 3)
            
            rowItems("SellPriceIncludesGST") = dsDefault.Db.GetBoolean(dataReader, 4)
            
            rowItems("ConsultationTypeColour") = dsDefault.Db.GetInt32(dataReader, 5)
            
            rowItems("ItemCode") = dsDefault.Db.GetStringNE(dataReader, 6)
            
            rowItems("ItemDescription") = dsDefault.Db.GetStringNE(dataReader, 7)
            
            rowItems("ItemLongDescription") = dsDefault.Db.GetString(dataReader, 8)
            
            rowItems("ItemSellPrice") = dsDefault.Db.GetDecimal(dataReader, 9)
            
            rowItems("DefaultConsultationDuration") = dsDefault.Db.GetInt32(dataReader, 10)
            
            rowItems("AccountGUID") = dsDefault.Db.GetGuidNE(dataReader, 11)
            
                        
            sMode113 = Gx_mode
            Gx_mode = StatementType.Select
            Gx_mode = sMode113
        Else 
        	' With no matching row, rowItems keeps whatever values it had.
        	RcdFound113 = 0
        End If
        
        dataReader.Close()
    End Sub

    Private Sub CheckOptimisticConcurrencyItems()
		' A new row has nothing in the database to compare against, so the check is skipped for
		' inserts.
		If Gx_mode = StatementType.Insert Then
			Exit Sub
		End If
		
		' UPDLOCK, taken inside the open transaction, keeps other writers off this row between the
		' comparison and the UPDATE or DELETE that follows.
		Dim readWriteCommand As ReadWriteCommand = connDefault.GetCommand("SELECT [ItemGUID], [IsSaleable], [IsConsultationType], [GSTApplicable], [SellPriceIncludesGST], [ConsultationTypeColour], [ItemCode], [ItemDescription], [ItemLongDescription], [ItemSellPrice], [DefaultConsultationDuration], [AccountGUID] FROM [Items] WITH (UPDLOCK) WHERE [ItemGUID] = @ItemGUID ", False)
		if (readWriteCommand.IDbCommand.Parameters.Count = 0)
			readWriteCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ItemGUID", DbType.Guid))
		End if
		readWriteCommand.SetParameterGuid(0, rowItems("ItemGUID"))
		Dim dataReader As IDataReader = readWriteCommand.FetchData()
		
		' When the command reports the row as locked, the adapter raises its own lock exception
		' instead of waiting.
		If readWriteCommand.Locked Then
			dataReader.Close()
			Throw New ItemsDataLockedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("Items")))
		End If

		_Condition = false
		' A missing row counts as changed. For example, an item loaded with ItemSellPrice 10.00
		' that another user saved as 12.00 fails here, because the stored original 10.00 does not
		' equal 12.00.
		If (Not readWriteCommand.HasMoreRows) _
			OrElse (Not m__IsSaleableOriginal.Equals(dsDefault.Db.GetBoolean(dataReader, 1))) _
			OrElse (Not m__IsConsultationTypeOriginal.Equals(dsDefault.Db.GetBoolean(dataReader, 2))) _
			OrElse (Not m__GSTApplicableOriginal.Equals(dsDefault.Db.GetBoolean(dataReader, 3))) _
			OrElse (Not m__SellPriceIncludesGSTOriginal.Equals(dsDefault.Db.GetBoolean(dataReader, 4))) _
			OrElse (Not m__ConsultationTypeColourOriginal.Equals(dsDefault.Db.GetInt32(dataReader, 5))) Then
			_Condition = True
		End If
		
		' Strings are compared through StringUtil.ObjectStringEquals rather than Equals, so the
		' recorded original, held as Object, can be compared with a String.
		If (_Condition) _
			OrElse (Not StringUtil.ObjectStringEquals(m__ItemCodeOriginal, dsDefault.Db.GetStringNE(dataReader, 6))) _
			OrElse (Not StringUtil.ObjectStringEquals(m__ItemDescriptionOriginal, dsDefault.Db.GetStringNE(dataReader, 7))) _
			OrElse (Not StringUtil.ObjectStringEquals(m__ItemLongDescriptionOriginal, dsDefault.Db.GetString(dataReader, 8))) _
			OrElse (Not m__ItemSellPriceOriginal.Equals(dsDefault.Db.GetDecimal(dataReader, 9))) _
			OrElse (Not m__DefaultConsultationDurationOriginal.Equals(dsDefault.Db.GetInt32(dataReader, 10))) Then
			_Condition = True
		End if
		
		' The result of all three groups of comparisons ends in one ItemsDataChangedException,
		' which makes the whole Update roll back.
		If ((_Condition) OrElse (Not m__AccountGUIDOriginal.Equals(dsDefault.Db.GetGuidNE(dataReader, 11))))
			dataReader.Close()
			Throw new ItemsDataChangedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("Items")))
		End If
		
		dataReader.Close()
	End Sub
	         
		
  
	''' <summary>
	''' The steps run in a fixed order: concurrency check, key check, ItemsUpdating event, INSERT,
	''' error mapping, ItemsUpdated event. A handler of ItemsUpdating can therefore see the row
	''' before anything is written.
	''' </summary>
	Private Sub InsertItems()
		' For an added row Gx_mode is Insert, so this call returns at once.
		CheckOptimisticConcurrencyItems()
		CheckExtendedTableItems()
		AfterConfirmItems()
		
		Dim readWriteCommand as ReadWriteCommand
		readWriteCommand = connDefault.GetCommand("INSERT INTO [Items] ([ItemGUID], [IsSaleable], [IsConsultationType], [GSTApplicable], [SellPriceIncludesGST], [ConsultationTypeColour], [ItemCode], [ItemDescription], [ItemLongDescription], [ItemSellPrice], [DefaultConsultationDuration], [AccountGUID]) VALUES (@ItemGUID, @IsSaleable, @IsConsultationType, @GSTApplicable, @SellPriceIncludesGST, @ConsultationTypeColour, @ItemCode, @ItemDescription, @ItemLongDescription, @ItemSellPrice, @DefaultConsultationDuration, @AccountGUID)", False)
		' Parameters are added only on the command's first use. They are set by ordinal below, so
		' their order here must match the SetParameter indexes.
		If readWriteCommand.IDbCommand.Parameters.Count = 0 Then
			readWriteCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ItemGUID", DbType.Guid))
			readWriteCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@IsSaleable", DbType.Boolean))
			readWriteCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@IsConsultationType", DbType.Boolean))
			readWriteCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GSTApplicable", DbType.Boolean))
			readWriteCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SellPriceIncludesGST", DbType.Boolean))
			readWriteCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ConsultationTypeColour", DbType.Int32))
			readWriteCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ItemCode", DbType.AnsiString, 50))
			readWriteCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ItemDescription", DbType.AnsiString, 50))
			readWriteCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ItemLongDescription", DbType.AnsiString))
			readWriteCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ItemSellPrice", DbType.Currency))
			readWriteCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DefaultConsultationDuration", DbType.Int32))
			readWriteCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AccountGUID", DbType.Guid))
		End If
		
		' With these masks, duplicate keys and foreign key errors are read from the DupKey and
		' ForeignKeyError flags below rather than left to surface on their own.
		readWriteCommand.ErrorMask = readWriteCommand.ErrorMask Or ErrorMask.IgnoreForeignKeyErrors
		readWriteCommand.ErrorMask = readWriteCommand.ErrorMask Or ErrorMask.IgnoreDuplicates
		' Indexes 0 to 11 follow the order of the INSERT column list and of the parameters added
		' above.
		readWriteCommand.SetParameterGuid(0, rowItems("ItemGUID"))
		readWriteCommand.SetParameter(1, rowItems("IsSaleable"))
		readWriteCommand.SetParameter(2, rowItems("IsConsultationType"))
		readWriteCommand.SetParameter(3, rowItems("GSTApplicable"))
		readWriteCommand.SetParameter(4, rowItems("SellPriceIncludesGST"))
		readWriteCommand.SetParameter(5, rowItems("ConsultationTypeColour"))
		readWriteCommand.SetParameterString(6, rowItems("ItemCode"))
		readWriteCommand.SetParameterString(7, rowItems("ItemDescription"))
		readWriteCommand.SetParameter(8, rowItems("ItemLongDescription"))
		readWriteCommand.SetParameter(9, rowItems("ItemSellPrice"))
		readWriteCommand.SetParameter(10, rowItems("DefaultConsultationDuration"))
		readWriteCommand.SetParameterGuid(11, rowItems("AccountGUID"))
		readWriteCommand.ExecuteStmt()
		
		' A duplicate ItemGUID becomes ItemsDuplicateKeyException, which rolls back the whole
		' Update.
		If readWriteCommand.DupKey Then
			Throw new ItemsDuplicateKeyException(resourceManager.GetString("noupdate"))
		End if

        ' A foreign key failure on insert can only come from AccountGUID, so this maps it to an
        ' exception about the Account table.
        If readWriteCommand.ForeignKeyError Then
            CheckIntegrityErrorsItems()
        End If
	
		' Fired after the statement succeeds but before the commit, so a handler that throws still
		' rolls back every row.
		OnItemsUpdated(New ItemsEventArgs(rowItems, StatementType.Insert))
		EndLevelItems()
		
	End Sub
	
    ''' <summary>
    ''' The steps follow the same order as InsertItems. Here the concurrency check is real,
    ''' comparing against the originals captured by ReadRowItems.
    ''' </summary>
    Private Sub UpdateItems()
    	CheckOptimisticConcurrencyItems()
		CheckExtendedTableItems()
		AfterConfirmItems()
	
		Dim readWriteCommand as ReadWriteCommand
		readWriteCommand = connDefault.GetCommand("UPDATE [Items] SET [IsSaleable]=@IsSaleable, [IsConsultationType]=@IsConsultationType, [GSTApplicable]=@GSTApplicable, [SellPriceIncludesGST]=@SellPriceIncludesGST, [ConsultationTypeColour]=@ConsultationTypeColour, [ItemCode]=@ItemCode, [ItemDescription]=@ItemDescription, [ItemLongDescription]=@ItemLongDescription, [ItemSellPrice]=@ItemSellPrice, [DefaultConsultationDuration]=@DefaultConsultationDuration, [AccountGUID]=@AccountGUID  WHERE [ItemGUID] = @ItemGUID", False)
		If readWriteCommand.IDbCommand.Parameters.Count = 0 Then
			readWriteCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@IsSaleable", DbType.Boolean))
			readWriteCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@IsConsultationType", DbType.Boolean))
			readWriteCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GSTApplicable", DbType.Boolean))
			readWriteCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SellPriceIncludesGST", DbType.Boolean))
			readWriteCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ConsultationTypeColour", DbType.Int32))
			readWriteCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ItemCode", DbType.AnsiString, 50))
			readWriteCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ItemDescription", DbType.AnsiString, 50))
			readWriteCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ItemLongDescription", DbType.AnsiString))
			readWriteCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ItemSellPrice", DbType.Currency))
			readWriteCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DefaultConsultationDuration", DbType.Int32))
			readWriteCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AccountGUID", DbType.Guid))
			' ItemGUID is added last because it belongs to the WHERE clause after the SET list. It
			' is bound as index 11 below.
			readWriteCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ItemGUID", DbType.Guid))
		End If
		
		' Unlike the insert, duplicates are not masked, because the key is not written by this
		' statement.
		readWriteCommand.ErrorMask = readWriteCommand.ErrorMask Or ErrorMask.IgnoreForeignKeyErrors
		readWriteCommand.SetParameter(0, rowItems("IsSaleable"))
		readWriteCommand.SetParameter(1, rowItems("IsConsultationType"))
		readWriteCommand.SetParameter(2, rowItems("GSTApplicable"))
		readWriteCommand.SetParameter(3, rowItems("SellPriceIncludesGST"))
		readWriteCommand.SetParameter(4, rowItems("ConsultationTypeColour"))
		readWriteCommand.SetParameterString(5, rowItems("ItemCode"))
		readWriteCommand.SetParameterString(6, rowItems("ItemDescription"))
		readWriteCommand.SetParameter(7, rowItems("ItemLongDescription"))
		readWriteCommand.SetParameter(8, rowItems("ItemSellPrice"))
		readWriteCommand.SetParameter(9, rowItems("DefaultConsultationDuration"))
		readWriteCommand.SetParameterGuid(10, rowItems("AccountGUID"))
		' The WHERE key comes from the row's current ItemGUID, so a changed key would miss the
		' stored row. The concurrency check before it reads by the same current value.
		readWriteCommand.SetParameterGuid(11, rowItems("ItemGUID"))
		readWriteCommand.ExecuteStmt()
		

        ' An UPDATE can break a foreign key only through a changed AccountGUID, which
        ' CheckIntegrityErrorsItems looks up.
        If readWriteCommand.ForeignKeyError Then
            CheckIntegrityErrorsItems()
        End If
	
		OnItemsUpdated(new ItemsEventArgs(rowItems, StatementType.Update))
		EndLevelItems()
	End Sub   

    ''' <summary>
    ''' Works on the clone of the original values made in ReadRowItems. No key check runs, because
    ''' the row already exists in the database.
    ''' </summary>
    Private Sub Delete()    	
        ' The mode is set explicitly so that the concurrency check and the ItemsUpdating event
        ' both see Delete.
        Gx_mode = StatementType.Delete
        
        CheckOptimisticConcurrencyItems()            
	    AfterConfirmItems()
	    
		Dim readWriteCommand As ReadWriteCommand
		readWriteCommand = connDefault.GetCommand("DELETE FROM [Items]  WHERE [ItemGUID] = @ItemGUID", False)    
		
		If readWriteCommand.IDbCommand.Parameters.Count = 0 Then
			readWriteCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ItemGUID", DbType.Guid))
		End If
		
		' A delete blocked by a referencing row is reported through ForeignKeyError, and then the
		' referencing tables are probed for a clearer message.
		readWriteCommand.ErrorMask = readWriteCommand.ErrorMask Or ErrorMask.IgnoreForeignKeyErrors
		readWriteCommand.SetParameterGuid(0, rowItems("ItemGUID"))
		readWriteCommand.ExecuteStmt()
         
 		If readWriteCommand.ForeignKeyError Then
 		    CheckDeleteErrorsItems()
 		End If
 				
		' Handlers get the clone with its original values, before that clone is marked deleted on
		' the next line.
		OnItemsUpdated(New ItemsEventArgs(rowItems, StatementType.Delete))
		rowItems.Delete()

		' Gx_mode is saved, forced to Delete around EndLevelItems, and restored afterwards.
		sMode113 = Gx_mode
        Gx_mode = StatementType.Delete
        EndLevelItems()
        Gx_mode = sMode113
	
	End Sub
    

	''' Checks the integrity errors in the table
	Private Sub CheckDeleteErrorsItems()
		' The tables are probed in a fixed order, Appointments first and InvoicesItems second.
		' When both reference the item, only the Appointments exception is raised.
		Dim readWriteCommand1 as ReadWriteCommand
		' TOP 1 is enough, because only the existence of a referencing row matters.
		readWriteCommand1 = connDefault.GetCommand("SELECT TOP 1 [AppointmentGUID] FROM [Appointments] WITH (NOLOCK) WHERE [AppointmentItemGUID] = @ItemGUID ", False)
		If readWriteCommand1.IDbCommand.Parameters.Count = 0 Then
			readWriteCommand1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ItemGUID", DbType.Guid))
		End If
		readWriteCommand1.SetParameterGuid(0, rowItems("ItemGUID"))
		Dim dataReader1 as IDataReader = readWriteCommand1.FetchData()

		If readWriteCommand1.HasMoreRows Then
			dataReader1.Close()
			' The message is built with a fixed table name rather than a localized one.
			Throw New AppointmentsInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Appointments"))
		End If

		' The first reader must be closed before the second command runs on the same connection.
		dataReader1.Close()
		Dim readWriteCommand2 as ReadWriteCommand
		readWriteCommand2 = connDefault.GetCommand("SELECT TOP 1 [InvoiceItemGUID] FROM [InvoicesItems] WITH (NOLOCK) WHERE [ItemGUID] = @ItemGUID ", False)
		If readWriteCommand2.IDbCommand.Parameters.Count = 0 Then
			readWriteCommand2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ItemGUID", DbType.Guid))
		End If
		readWriteCommand2.SetParameterGuid(0, rowItems("ItemGUID"))
		Dim dataReader2 as IDataReader = readWriteCommand2.FetchData()

		If readWriteCommand2.HasMoreRows Then
			dataReader2.Close()
			Throw New InvoicesItemsInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Invoices Items"))
		End If

		dataReader2.Close()
	End Sub
	
	Private Sub EndLevelItems()
        ' IsModified is reset after each row's write, so per-row state does not carry into the
        ' next row.
        IsModified = 0
	End Sub
	
    'Load Methods

    Private Sub ScanByItemGUID(startRow As Integer, maxRows As Integer)
		
		' Build the where clause
		m_WhereString = " WHERE TM1.[ItemGUID] = @ItemGUID"
		
		' A negative maxRows loads everything. Zero or more selects one of two paging forms.
		If maxRows >= 0 Then 

			' The first page uses TOP. For example, maxRows 10 gives SELECT TOP 10 ... ORDER BY
			' ItemGUID.
			If startRow = 0 Then ' first page
				scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString113 + "  FROM [Items] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ItemGUID]"
			Else
				' Later pages number the rows with ROW_NUMBER over ItemGUID and keep an inclusive
				' range. For example, startRow 30 with maxRows 10 gives BETWEEN 31 AND 40. When
				' maxRows is 0, the range BETWEEN 31 AND 30 is empty.
				scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString113 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ItemGUID] ) AS DK_PAGENUM   FROM [Items] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
			End If

		Else

			scmdbuf = "SELECT " + m_SelectString113 + " FROM [Items] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ItemGUID] "
		End If
		
		' The SQL text differs with startRow and maxRows, and the command is requested for each
		' exact text.
		cmItemsSelect5 = connDefault.GetCommand(scmdbuf, False)
		
		If cmItemsSelect5.IDbCommand.Parameters.Count = 0 Then
			cmItemsSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ItemGUID", DbType.Guid))
		End If
		' The key comes from the detached row that FillByItemGUID prepared before calling
		' LoadByItemGUID.
		cmItemsSelect5.SetParameterGuid(0, rowItems("ItemGUID"))
		
		' The loaders treat HasMoreRows after FetchData as telling whether a first record is
		' positioned. RcdFound113 is cleared so that ScanLoadItems can set it from that.
		ItemsSelect5 = cmItemsSelect5.FetchData()
		RcdFound113 = 0
		ScanLoadItems()
		' LoadDataItems adds the rows, closes the reader through ScanEndItems, and leaves
		' RcdFound113 at 1 only when it added a row.
		LoadDataItems(maxRows)
    End Sub
    
    ''' <summary>
    ''' This has the same structure and paging rules as ScanByItemGUID, with the filter and
    ''' parameter on AccountGUID.
    ''' </summary>
    Private Sub ScanByAccountGUID(startRow As Integer, maxRows As Integer)
		
		' Build the where clause
		m_WhereString = " WHERE TM1.[AccountGUID] = @AccountGUID"
		
		If maxRows >= 0 Then 

			If startRow = 0 Then ' first page
				scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString113 + "  FROM [Items] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ItemGUID]"
			Else
				scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString113 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ItemGUID] ) AS DK_PAGENUM   FROM [Items] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
			End If

		Else

			scmdbuf = "SELECT " + m_SelectString113 + " FROM [Items] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ItemGUID] "
		End If
		
		cmItemsSelect5 = connDefault.GetCommand(scmdbuf, False)
		
		If cmItemsSelect5.IDbCommand.Parameters.Count = 0 Then
			cmItemsSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AccountGUID", DbType.Guid))
		End If
		' The AccountGUID comes from the detached row prepared by FillByAccountGUID or
		' FillPageByAccountGUID.
		cmItemsSelect5.SetParameterGuid(0, rowItems("AccountGUID"))
		
		ItemsSelect5 = cmItemsSelect5.FetchData()
		RcdFound113 = 0
		ScanLoadItems()
		LoadDataItems(maxRows)
    End Sub

    ''' <summary>
    ''' This is the unfiltered scan. m_WhereString stays empty and no parameter is bound, so it
    ''' reads the whole table or one page of it.
    ''' </summary>
    Private Sub ScanStartItems(startRow As Integer, maxRows As Integer)
    	m_WhereString = ""

	If maxRows >= 0 Then
		If startRow = 0 Then ' first page
			scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString113 +  "  FROM [Items] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[ItemGUID]"
		Else
			scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString113 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ItemGUID] ) AS DK_PAGENUM   FROM [Items] TM1 WITH (NOLOCK) " & m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
		End If
	Else		
		scmdbuf = "SELECT " + m_SelectString113 + " FROM [Items] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[ItemGUID] "
	End If
	
	' This command uses the same field as the keyed scans, so ScanNextItems and ScanEndItems work
	' the same way for every load.
	cmItemsSelect5 = connDefault.GetCommand(scmdbuf, False)

	ItemsSelect5 = cmItemsSelect5.FetchData()
   	RcdFound113 = 0
   	ScanLoadItems()
   	LoadDataItems(maxRows)
	End Sub
	
	Private Sub ScanNextItems()
        ' The next record is fetched by advancing the reader directly, and HasMoreRows is updated
        ' with the result.
        cmItemsSelect5.HasMoreRows = itemsSelect5.Read()
		RcdFound113 = 0
        ScanLoadItems()
	End Sub
	
	''' <summary>
	''' Copies the current record into rowItems. The ordinals 0 to 11 must match the column order of
	''' m_SelectString113, because values are read by position.
	''' </summary>
	Private Sub ScanLoadItems()
		Gx_mode = StatementType.Select
	
        ' When no record is positioned, rowItems is left as it is and RcdFound113 stays 0, which
        ' ends the loop in LoadDataItems.
        If cmItemsSelect5.HasMoreRows Then
            RcdFound113 = 1
            								
            rowItems("ItemGUID") = dsDefault.Db.GetGuidNE(itemsSelect5, 0)
            rowItems("IsSaleable") = dsDefault.Db.GetBoolean(itemsSelect5, 1)
            
            rowItems("IsConsultationType") = dsDefault.Db.GetBoolean(itemsSelect5, 2)
            
            rowItems("GSTApplicable") = dsDefault.Db.GetBoolean(itemsSelect5, 3)
            
            rowItems("SellPriceIncludesGST") = dsDefault.Db.GetBoolean(itemsSelect5, 4)
            
            rowItems("ConsultationTypeColour") = dsDefault.Db.GetInt32(itemsSelect5, 5)
            
            rowItems("ItemCode") = dsDefault.Db.GetStringNE(itemsSelect5, 6)
            
            rowItems("ItemDescription") = dsDefault.Db.GetStringNE(itemsSelect5, 7)
            
            rowItems("ItemLongDescription") = dsDefault.Db.GetString(itemsSelect5, 8)
            
            rowItems("ItemSellPrice") = dsDefault.Db.GetDecimal(itemsSelect5, 9)
            
            rowItems("DefaultConsultationDuration") = dsDefault.Db.GetInt32(itemsSelect5, 10)
            
            rowItems("AccountGUID") = dsDefault.Db.GetGuidNE(itemsSelect5, 11)
            
        End If
	End Sub
	
    ''' <summary>
    ''' Every scan reaches this call from LoadDataItems, so the reader is closed even when no rows
    ''' matched.
    ''' </summary>
    Private Sub ScanEndItems()
    	itemsSelect5.Close()
    End Sub


    ''' <summary>
    ''' Handlers see the row and the statement type before the SQL statement runs. An exception they
    ''' throw aborts the whole Update.
    ''' </summary>
    Private Sub AfterConfirmItems()
    	OnItemsUpdating(New ItemsEventArgs(rowItems, Gx_mode))
    End Sub

	''' Creates a new instance of a Row in the dataTable
    Private Sub CreateNewRowItems()
        ' The row is only created here. It joins the table when AddRowItems runs, so a trailing
        ' empty row is never added.
        rowItems = itemsSet.Items.NewItemsRow()
    End Sub
    
    ''' <summary>
    ''' Turning off notifications, index maintenance and constraints while loading makes bulk adds
    ''' faster. The EnforceConstraints value is captured first so it can be put back afterwards.
    ''' </summary>
    Private Sub LoadChildItems(startRow As Integer, maxRows As Integer)
        CreateNewRowItems()
       
        Dim enforceConstraints as Boolean = itemsSet.EnforceConstraints
        itemsSet.Items.BeginLoadData()
        ScanStartItems(startRow, maxRows)
        itemsSet.Items.EndLoadData()
        ' Because VB names are case-insensitive, this EnforceConstraints is the local captured
        ' above, so the dataset's setting is restored to its value before the load.
        itemsSet.EnforceConstraints = EnforceConstraints
	End Sub

    ''' <summary>
    ''' A negative maxRows never equals rowsLoaded, so it places no limit. For example, with maxRows
    ''' 2 and three records available, two rows are added and the loop stops with the third record
    ''' unread.
    ''' </summary>
    Private Sub LoadDataItems(maxRows As Integer)
        Dim rowsLoaded As Integer = 0
        If RcdFound113 <> 0 Then
            ' The first record was already copied by the scan method. Calling ScanLoadItems again
            ' copies the same values into rowItems once more.
            ScanLoadItems()
            ' Each pass adds the filled row, creates an empty one, and reads the next record into
            ' it. The loop stops when no record remains or maxRows rows have been added.
            Do While RcdFound113 <> 0 AndAlso rowsLoaded <> maxRows
                ' Process
                rowsLoaded = rowsLoaded + 1
                LoadRowItems()
                CreateNewRowItems()
                ScanNextItems()
            Loop
        End If
        
        ' Necessary So that the last StatementType is loaded.
        ' DataAdapters for detailed (n to 1) relationships might not 
        ' FetchData (i.e. load the result of a stored procedure nor query,
        ' but they clone an inmemory dataset
        If rowsLoaded > 0 Then
            ' When the reader runs out, the loop leaves RcdFound113 at 0. It is set back to 1 so
            ' that callers such as FillByItemGUID know that rows were found.
            RcdFound113 = 1
        End If
        
        ' The reader is closed only after the loop, because ScanNextItems reads from it on every
        ' pass.
        ScanEndItems()
        
        ' The current row is always the last row loaded and the last statementType
        If itemsSet.Items.Count > 0 Then
            ' This points rowItems at the last row in the table, which may be a row that was in
            ' the dataset before this load.
            rowItems = itemsSet.Items(itemsSet.Items.Count - 1)
        End If
    End Sub
    
	''' <summary>
	''' This has the same load wrapper as LoadChildItems, except that the caller has already created
	''' the key-carrying row.
	''' </summary>
	Private Sub LoadByItemGUID(startRow As Integer, maxRows As Integer)
		Dim enforceConstraints as Boolean = itemsSet.EnforceConstraints
		itemsSet.Items.BeginLoadData()
		ScanByItemGUID(startRow, maxRows)
		itemsSet.Items.EndLoadData()
		itemsSet.EnforceConstraints = EnforceConstraints
		
        ' The current row is always the last row loaded and the last statementType
        If itemsSet.Items.Count > 0 Then
			rowItems = itemsSet.Items(itemsSet.Items.Count - 1)
		End If
	End Sub
    
	''' <summary>
	''' This has the same load wrapper, driving the AccountGUID scan with the row prepared by the
	''' calling fill method.
	''' </summary>
	Private Sub LoadByAccountGUID(startRow As Integer, maxRows As Integer)
		Dim enforceConstraints as Boolean = itemsSet.EnforceConstraints
		itemsSet.Items.BeginLoadData()
		ScanByAccountGUID(startRow, maxRows)
		itemsSet.Items.EndLoadData()
		itemsSet.EnforceConstraints = EnforceConstraints
		
        ' The current row is always the last row loaded and the last statementType
        If itemsSet.Items.Count > 0 Then
			rowItems = itemsSet.Items(itemsSet.Items.Count - 1)
		End If
	End Sub

    ''' <summary>
    ''' Adding the row requires that it belongs to this dataset's Items table, which holds because
    ''' CreateNewRowItems and the fill methods create it from itemsSet.Items.
    ''' </summary>
    Private Sub AddRowItems()
        itemsSet.Items.AddItemsRow(rowItems)
    End Sub
  
	
#End Region
	#Region "Events"
    ''' <summary>
    ''' Shared handler signature for both row events. The sender is the adapter and the arguments
    ''' carry the row and its statement type.
    ''' </summary>
    Public Delegate Sub ItemsUpdateEventHandler(sender As Object, e As ItemsEventArgs)

        ''' <summary>
        ''' Raised after each successful INSERT, UPDATE or DELETE, while the transaction is still
        ''' open.
        ''' </summary>
        Public Event ItemsUpdated As ItemsUpdateEventHandler

    Private Sub OnItemsUpdated(e As ItemsEventArgs)
        RaiseEvent ItemsUpdated(Me, e)
    End Sub

        ''' <summary>
        ''' Raised before each statement, after the concurrency and key checks.
        ''' </summary>
        Public Event ItemsUpdating As ItemsUpdateEventHandler

    Private Sub OnItemsUpdating(e As ItemsEventArgs)
        RaiseEvent ItemsUpdating(Me, e)
    End Sub
#End Region

#Region "eventArgs"

    ''' Event argument class
    Public Class ItemsEventArgs
        Inherits EventArgs

        ''' <summary>
        ''' This is fixed by the constructor and exposed read-only, so handlers cannot change which
        ''' kind of statement is reported.
        ''' </summary>
        Private m_statementType As StatementType
        Private m_dataRow As ItemsDataSet.ItemsRow
        Public Sub New(row As ItemsDataSet.ItemsRow, statementType As StatementType)
            m_dataRow = row
            m_statementType = statementType
        End Sub

        Public ReadOnly Property StatementType() As StatementType
            Get
                Return m_statementType
            End Get
        End Property

        ''' <summary>
        ''' Writable, although the adapter keeps using its own reference to the row after raising
        ''' the event.
        ''' </summary>
        Public Property Row() As ItemsDataSet.ItemsRow
            Get
                Return m_dataRow
            End Get

            Set(value As ItemsDataSet.ItemsRow)
                m_dataRow = value
            End Set
        End Property
    End Class
#End Region


#Region "Required Exceptions"
   
	''' <summary>
	''' Each adapter exception is serializable and offers the standard constructor set, including
	''' the protected serialization constructor, so it can cross serialization boundaries. This one
	''' is thrown by Fill when a key matches no row.
	''' </summary>
	<Serializable()>
	Public Class ItemsNotFoundException
		Inherits DataNotFoundException
		
		Public Sub New()
		End Sub
		Public Sub New(message As String)
			MyBase.New(message)
		End Sub
		Public Sub New(message As String, inner As Exception)
			MyBase.New(message, inner)
		End Sub
		Protected Sub New(info As System.Runtime.Serialization.SerializationInfo, context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
	End Class
	''' <summary>
	''' Thrown by CheckIntegrityErrorsItems when an insert or update refers to an AccountGUID that
	''' has no Account row.
	''' </summary>
	<Serializable()>
	Public Class AccountForeignKeyNotFoundException
		Inherits Deklarit.ForeignKeyNotFoundException
		
		Public Sub New()
		End Sub
		Public Sub New(message As String)
			MyBase.New(message)
		End Sub
		Public Sub New(message As String, inner As Exception)
			MyBase.New(message, inner)
		End Sub
		Protected Sub New(info As System.Runtime.Serialization.SerializationInfo, context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
	End Class
	
	''' <summary>
	''' This shares its name with the Deklarit base class it derives from, so inside this class the
	''' unqualified name means this nested type.
	''' </summary>
	<Serializable()>
	Public Class ForeignKeyNotFoundException
		Inherits Deklarit.ForeignKeyNotFoundException
		
		Public Sub New()
		End Sub
		Public Sub New(message As String)
			MyBase.New(message)
		End Sub
		Public Sub New(message As String, inner As Exception)
			MyBase.New(message, inner)
		End Sub
		Protected Sub New(info As System.Runtime.Serialization.SerializationInfo, context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
	End Class
	''' <summary>
	''' Thrown by the concurrency check when the command reports the Items row as locked.
	''' </summary>
	<Serializable()>
	Public Class ItemsDataLockedException
		Inherits DataLockedException
		
		Public Sub New()
		End Sub
		Public Sub New(message As String)
			MyBase.New(message)
		End Sub
		Public Sub New(message As String, inner As Exception)
			MyBase.New(message, inner)
		End Sub
		Protected Sub New(info As System.Runtime.Serialization.SerializationInfo, context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
	End Class
	''' <summary>
	''' Thrown when the stored row is missing or differs from the values originally loaded into the
	''' dataset.
	''' </summary>
	<Serializable()>
	Public Class ItemsDataChangedException
		Inherits DataChangedException
		
		Public Sub New()
		End Sub
		Public Sub New(message As String)
			MyBase.New(message)
		End Sub
		Public Sub New(message As String, inner As Exception)
			MyBase.New(message, inner)
		End Sub
		Protected Sub New(info As System.Runtime.Serialization.SerializationInfo, context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
	End Class
	''' <summary>
	''' Thrown by InsertItems when the command reports a duplicate key.
	''' </summary>
	<Serializable()>
	Public Class ItemsDuplicateKeyException
		Inherits DuplicateKeyException
		
		Public Sub New()
		End Sub
		Public Sub New(message As String)
			MyBase.New(message)
		End Sub
		Public Sub New(message As String, inner As Exception)
			MyBase.New(message, inner)
		End Sub
		Protected Sub New(info As System.Runtime.Serialization.SerializationInfo, context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
	End Class
	
	''' <summary>
	''' Thrown by CheckDeleteErrorsItems when an Appointments row still refers to the item being
	''' deleted.
	''' </summary>
	<Serializable()>
	Public Class AppointmentsInvalidDeleteException
		Inherits InvalidDeleteException
		
		Public Sub New()
		End Sub
		Public Sub New(message As String)
			MyBase.New(message)
		End Sub
		Public Sub New(message As String, inner As Exception)
			MyBase.New(message, inner)
		End Sub
		Protected Sub New(info As System.Runtime.Serialization.SerializationInfo, context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
	End Class
	
	
	''' <summary>
	''' Thrown by CheckDeleteErrorsItems when an InvoicesItems row still refers to the item, and
	''' only when no appointment does.
	''' </summary>
	<Serializable()>
	Public Class InvoicesItemsInvalidDeleteException
		Inherits InvalidDeleteException
		
		Public Sub New()
		End Sub
		Public Sub New(message As String)
			MyBase.New(message)
		End Sub
		Public Sub New(message As String, inner As Exception)
			MyBase.New(message, inner)
		End Sub
		Protected Sub New(info As System.Runtime.Serialization.SerializationInfo, context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
	End Class

#End Region


#Region "Initialize"

	''' <summary>
	''' Every public operation calls this first, and Cleanup must follow it, because each call
	''' creates a new DataStore.
	''' </summary>
	Private Sub InitializeMembers()
		ItemsSet = New ItemsDataSet()
		Initialize()
		' The SqlServer2005Handler is paired with the ROW_NUMBER paging the scans build. The slot
		' name lets the store share the thread's transaction slot.
		dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
	End Sub

	Protected Sub Cleanup()
		' Disposes the store created by the most recent InitializeMembers. Calling it before that
		' has ever run would fail on a Nothing reference.
		dsDefault.Dispose()
	End Sub

    ' Initialize all members before use
    Private Sub Initialize()
    	resourceManager     = Deklarit.Utils.ResourceManager.Instance
		' The table-name resources come from a resource set named Tables in this assembly and
		' supply the localized names used in error messages.
		resourceManagerTables   = New System.Resources.ResourceManager("Tables", Assembly.GetExecutingAssembly())
		
    	' Resetting these fields keeps one operation's results, such as a found flag or count,
    	' from leaking into the next.
    	RcdFound113 = 0
		scmdbuf = ""
		recordCount = 0
		_Gxremove = False
		' Each original-value holder starts as a new Object, which equals only itself, until
		' ReadRowItems assigns the row's real values.
		m__IsSaleableOriginal = New object()
		m__IsConsultationTypeOriginal = New object()
		m__GSTApplicableOriginal = New object()
		m__SellPriceIncludesGSTOriginal = New object()
		m__ConsultationTypeColourOriginal = New object()
		m__ItemCodeOriginal = New object()
		m__ItemDescriptionOriginal = New object()
		m__ItemLongDescriptionOriginal = New object()
		m__ItemSellPriceOriginal = New object()
		m__DefaultConsultationDurationOriginal = New object()
		m__AccountGUIDOriginal = New object()
		
		_Condition = False
		IsModified = 0
      
        m_WhereString = ""

        ' An explicitly set Transaction wins. Otherwise the transaction stored in the thread's
        ' named data slot, if any, is used.
        If Transaction Is Nothing Then
            Transaction = DirectCast(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If
		
		End Sub
#End Region

   ' Members
	Private ReadOnly m_SelectString113 As String = "TM1.[ItemGUID], TM1.[IsSaleable], TM1.[IsConsultationType], TM1.[GSTApplicable], TM1.[SellPriceIncludesGST], TM1.[ConsultationTypeColour], TM1.[ItemCode], TM1.[ItemDescription], TM1.[ItemLongDescription], TM1.[ItemSellPrice], TM1.[DefaultConsultationDuration], TM1.[AccountGUID]"
	''' <summary>
	''' Created anew by InitializeMembers for each operation, disposed by Cleanup, and the source of
	''' every connection and parameter.
	''' </summary>
	Private dsDefault As DataStore
	Private resourceManager As System.Resources.ResourceManager
	Private resourceManagerTables As System.Resources.ResourceManager
	''' <summary>
	''' This is the connection for the current operation. Update begins, commits and rolls back its
	''' transaction here.
	''' </summary>
	Private connDefault As ReadWriteConnection
	Private cmItemsSelect1 As ReadWriteCommand
	Private ItemsSelect1 As IDataReader
	Private cmItemsSelect2 As ReadWriteCommand
	Private ItemsSelect2 As IDataReader
	''' <summary>
	''' This is the command and reader of the scan in progress, shared by the Scan methods so that
	''' ScanNextItems and ScanEndItems can work on whichever scan started it.
	''' </summary>
	Private cmItemsSelect5 As ReadWriteCommand
	Private ItemsSelect5 As IDataReader
	''' <summary>
	''' RcdFound113 is 1 while the current scan position holds a record, or after a load that added
	''' rows. IsModified is reset per row by EndLevelItems.
	''' </summary>
	Private RcdFound113, IsModified As Short
	Private scmdbuf As String
	Private recordCount As Integer
	''' <summary>
	''' This is the statement type of the row being processed, handed to the ItemsUpdating event and
	''' the concurrency check.
	''' </summary>
	Private Gx_mode As StatementType
	''' <summary>
	''' True while Update is processing a deleted row whose values were cloned from its Original
	''' version.
	''' </summary>
	Private _Gxremove As Boolean
	Private sMode113 As StatementType
	''' <summary>
	''' These hold the Original-version column values captured by ReadRowItems and compared by
	''' CheckOptimisticConcurrencyItems against the stored row.
	''' </summary>
	Private m__IsSaleableOriginal As Object
	Private m__IsConsultationTypeOriginal As Object
	Private m__GSTApplicableOriginal As Object
	Private m__SellPriceIncludesGSTOriginal As Object
	Private m__ConsultationTypeColourOriginal As Object
	Private m__ItemCodeOriginal As Object
	Private m__ItemDescriptionOriginal As Object
	Private m__ItemLongDescriptionOriginal As Object
	Private m__ItemSellPriceOriginal As Object
	Private m__DefaultConsultationDurationOriginal As Object
	Private m__AccountGUIDOriginal As Object
	''' <summary>
	''' This accumulates the result of the first two comparison groups in the concurrency check, so
	''' the third group can raise one exception for any difference.
	''' </summary>
	Private _Condition As Boolean
	''' <summary>
	''' This holds the WHERE clause of the current scan, empty for unfiltered loads, joined into the
	''' SELECT text that the Scan methods build.
	''' </summary>
	Private m_WhereString As String


End Class

End Namespace
