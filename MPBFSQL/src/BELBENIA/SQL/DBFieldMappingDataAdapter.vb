' Loads rows of the DBFieldMapping table into a typed DBFieldMappingDataSet and writes the set's
' added, modified and deleted rows back to SQL Server. Each public entry point first calls
' InitializeMembers to build a fresh DataStore, then takes a connection bound to the current
' transaction, and ends with Cleanup, which disposes that store. Reads go through one of three
' Scan methods that build a SELECT for the whole table, one ID or one practitioner type,
' optionally paged. LoadDataDbfieldmapping then copies the reader's rows into the set through the
' shared rowDBFieldMapping field and the RcdFound30 flag. Writes run inside one connection
' transaction: each changed row has its original values captured, is compared with the stored row
' under an update lock, and is then inserted, updated or deleted, with Updating and Updated events
' raised around the SQL. Per-call state lives in fields, so calls on one instance must not
' overlap.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Text
Imports Deklarit.Data.DBCompatibility

Namespace MPBF.SQL
	
	''' <summary>
	''' Represents a set of data commands and a database connection that are used to fill a dataset and update a SQL Server database.
	''' </summary>
	Public Class DBFieldMappingDataAdapter
		Implements System.Data.IDataAdapter, IDBFieldMappingDataAdapter
		
		''' <summary>
		''' The set being filled or saved. Each public method points it at the caller's set,
		''' replacing the empty set that InitializeMembers creates.
		''' </summary>
		Private DBFieldMappingSet As DBFieldMappingDataSet
		
		''' <summary>
		''' Transaction passed to every GetReadWriteConnection call. When it is Nothing at
		''' initialization, Initialize fills it from the thread's named data slot.
		''' </summary>
		Private daCurrentTransaction As System.Data.IDbTransaction
		
		''' <summary>
		''' Row currently being read or written. Before a scan it is a detached row whose key
		''' columns supply the query parameter, and scans then overwrite its columns from the
		''' reader. After a load it points at the last row of the table.
		''' </summary>
		Private rowDBFieldMapping As DBFieldMappingDataSet.DBFieldMappingRow
		''' <summary>
		''' Built lazily by GetFillParameters. A value on its single element switches Fill(dataSet)
		''' from loading the whole table to loading one ID.
		''' </summary>
		Private fillDataParameters() As System.Data.Common.DbParameter
		
		''' <summary>
		''' Column list shared by all scan queries. ScanLoadDbfieldmapping reads reader columns by
		''' position 0 to 7, so this order must match those indexes.
		''' </summary>
		Private ReadOnly m_SelectString30 As String
		
		Public Delegate Sub DBFieldMappingUpdateEventHandler(ByVal sender As Object, ByVal e As DBFieldMappingEventArgs)
		
		''' <summary>
		''' Raised after a row's INSERT, UPDATE or DELETE has run without a foreign-key or
		''' duplicate-key error.
		''' </summary>
		Public Event DBFieldMappingUpdated As DBFieldMappingUpdateEventHandler
		''' <summary>
		''' Raised before a row's SQL runs, carrying Gx_mode, so a handler that throws stops the
		''' write and rolls back the whole Update transaction.
		''' </summary>
		Public Event DBFieldMappingUpdating As DBFieldMappingUpdateEventHandler
		
		''' <summary>
		''' Event data carrying the row being written and whether the statement is an insert, update
		''' or delete.
		''' </summary>
		Public Class DBFieldMappingEventArgs
			Inherits System.EventArgs
			Private m_statementType As System.Data.StatementType
			Private m_dataRow As DBFieldMappingDataSet.DBFieldMappingRow
			
			Public Sub New(ByVal row As DBFieldMappingDataSet.DBFieldMappingRow, ByVal statementType As System.Data.StatementType)
				m_dataRow = row
				m_statementType = statementType
			End Sub
			
			Public ReadOnly Property StatementType() As System.Data.StatementType
				Get
					Return m_statementType
				End Get
			End Property
			
			''' <summary>
			''' Settable, so a handler can replace the reference held by the event data. The adapter
			''' does not read it back and keeps writing rowDBFieldMapping.
			''' </summary>
			Public Property Row() As DBFieldMappingDataSet.DBFieldMappingRow
				Get
					Return m_dataRow
				End Get
				Set(ByVal Value As DBFieldMappingDataSet.DBFieldMappingRow)
					m_dataRow = Value
				End Set
			End Property
		End Class
		
		''' <summary>
		''' 1 when the last scan or load produced a row, otherwise 0. FillByDBFieldMappingID turns
		''' it into its True/False result.
		''' </summary>
		Private RcdFound30 As Short
		''' <summary>
		''' Set to 1 while a changed row is being written and reset to 0 by EndLevelDbfieldmapping.
		''' </summary>
		Private IsModified As Short
		Private recordCount As Integer
		''' <summary>
		''' SQL text built by the Scan methods just before it is passed to GetCommand.
		''' </summary>
		Private scmdbuf As String
		Private m_WhereString As String
		''' <summary>
		''' True while the row being handled in Update is a deletion. ReadRowDbfieldmapping sets it
		''' for each changed row.
		''' </summary>
		Private _Gxremove As Boolean
		
		''' <summary>
		''' Result of the first half of the concurrency comparison, carried into the second test.
		''' </summary>
		Private _Condition As Boolean
		
		''' <summary>
		''' Store created on every call by InitializeMembers and disposed by Cleanup. Code that uses
		''' it after Cleanup needs InitializeMembers to run again first.
		''' </summary>
		Private dsDefault As Deklarit.Data.DataStore
		Private resourceManager As System.Resources.ResourceManager
		Private resourceManagerTables As System.Resources.ResourceManager
		Private connDefault As Deklarit.Data.ReadWriteConnection
		''' <summary>
		''' Command and reader for the count filtered by practitioner type.
		''' </summary>
		Private cmDBFieldMappingSelect1 As Deklarit.Data.ReadWriteCommand
		Private DBFieldMappingSelect1 As IDataReader
		''' <summary>
		''' Command and reader for the unfiltered count.
		''' </summary>
		Private cmDBFieldMappingSelect2 As Deklarit.Data.ReadWriteCommand
		Private DBFieldMappingSelect2 As IDataReader
		''' <summary>
		''' Command and reader shared by the three Scan methods. ScanNextDbfieldmapping advances the
		''' reader and ScanEndDbfieldmapping closes it.
		''' </summary>
		Private cmDBFieldMappingSelect5 As Deklarit.Data.ReadWriteCommand
		Private DBFieldMappingSelect5 As IDataReader
		''' <summary>
		''' Statement type of the row being written. Updating handlers receive it, and the
		''' concurrency check skips its query when it is Insert.
		''' </summary>
		Private Gx_mode As StatementType
		
		''' <summary>
		''' Saved copy of Gx_mode while Gx_mode is briefly overwritten.
		''' </summary>
		Private sMode30 As StatementType
		
		''' <summary>
		''' Column values as last loaded (the Original version), or the current values for an added
		''' row. The concurrency check compares these seven values with the stored row before an
		''' update or delete.
		''' </summary>
		Private m__DBTableIDOriginal As Object
		Private m__DBFieldNameOriginal As Object
		Private m__DBFriendlyFieldNameOriginal As Object
		Private m__DBFieldTypeOriginal As Object
		Private m__UserDefinedFieldNameOriginal As Object
		Private m__DBFieldInUseOriginal As Object
		Private m__PractitionerTypeIDOriginal As Object
		
		Public Sub New()
			
			Me.m_SelectString30 = "TM1.[DBFieldMappingID], TM1.[DBTableID], TM1.[DBFieldName], TM1.[DBFriendlyFieldName], TM1.[DBFieldType], TM1.[UserDefinedFieldName], TM1.[DBFieldInUse], TM1.[PractitionerTypeID]"
			
		End Sub
		
		''' <summary>
		''' Starts every public operation: it creates a fresh typed set, resets per-call state
		''' through Initialize, then builds a new DataStore. Initialize runs first, so Transaction
		''' is already resolved when later steps call GetReadWriteConnection.
		''' </summary>
		Private Sub InitializeMembers()
			DBFieldMappingSet = New DBFieldMappingDataSet()
			
			Initialize()
			
			dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		End Sub
		
		Public Property Transaction() As System.Data.IDbTransaction Implements IDBFieldMappingDataAdapter.Transaction
			Get
				Transaction = daCurrentTransaction
			End Get
			Set(ByVal valTransaction As System.Data.IDbTransaction)
				daCurrentTransaction = valTransaction
			End Set
		End Property

        Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
            Get
                Return Data.MissingMappingAction.Passthrough
            End Get
            Set(ByVal value As Data.MissingMappingAction)

            End Set
        End Property

        Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
            Get
                Return Data.MissingSchemaAction.Ignore
            End Get
            Set(ByVal value As Data.MissingSchemaAction)

            End Set
        End Property

        Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
            Get
                Dim colTableMappings As New System.Data.Common.DataTableMappingCollection
                TableMappings = colTableMappings
            End Get
        End Property

        ''' <summary>
        ''' Makes no database call and builds no schema. It copies the tables already present in
        ''' dataSet into an array, whatever schemaType is.
        ''' </summary>
        Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
            Dim dataTables() As System.Data.DataTable
            ReDim dataTables(dataSet.Tables.Count - 1)
            dataSet.Tables.CopyTo(dataTables, 0)
            Return dataTables
        End Function

        'methods to fill the dataset per record (and other overloads)
        Public Overridable Overloads Function Fill(ByVal dataSet As DBFieldMappingDataSet, ByVal dataRecord As System.Data.IDataRecord) As Integer
            ' Uses only the DBFieldMappingID column of the record and loads that single row. It
            ' throws DBFieldMappingNotFoundException when no row has that ID.
            Return Me.Fill(dataSet, CInt(dataRecord("DBFieldMappingID")))
        End Function

        Public Overridable Overloads Function Fill(ByVal dataSet As DBFieldMappingDataSet, ByVal dataRecord As System.Data.DataRow) As Integer
            ' Same as the IDataRecord overload, but takes the ID from a DataRow.
            Return Me.Fill(dataSet, CInt(dataRecord("DBFieldMappingID")))
        End Function

        ''' <summary>
        ''' Turns a failed lookup into DBFieldMappingNotFoundException. On success it returns 0
        ''' rather than a row count.
        ''' </summary>
        Public Overridable Overloads Function Fill(ByVal dataSet As DBFieldMappingDataSet, ByVal dBFieldMappingID As Integer) As Integer Implements IDBFieldMappingDataAdapter.Fill
            If Not FillByDBFieldMappingID(dataSet, dBFieldMappingID) Then
                Throw New DBFieldMappingNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, Me.resourceManager.GetString("inex"), Me.resourceManagerTables.GetString("DBFieldMapping")))
            End If
            Return 0
        End Function
		
		'COMPLEX STATEMENT
		
		Public Overridable Overloads Function Fill(ByVal dataSet As DBFieldMappingDataSet) As Integer Implements IDBFieldMappingDataAdapter.Fill
			' Once a Value is set on the first GetFillParameters parameter, this overload loads the
			' single row with that ID instead of all rows. That value must hold text that parses
			' as an integer.
			If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
				' A valid ID with no matching row still ends in DBFieldMappingNotFoundException
				' through the ID overload.
				Fill(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString))
			Else
				Try
					InitializeMembers()
					
					connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
					
					DBFieldMappingSet = dataSet
					
					' startRow 0 with maxRows -1 loads every row without paging.
					LoadChildDbfieldmapping(0, -1)
					
					' Loaded rows are added to the table as new rows. Accepting changes marks them
					' Unchanged, so a later Update does not insert them again.
					dataSet.AcceptChanges()
				Finally
					' Disposes the store even when the load throws.
					Cleanup()
				End Try
			End If
			Return 0
		End Function
		
		''' <summary>
		''' Loads the row with the given ID into dataSet and reports whether it exists.
		''' </summary>
		Public Overridable Overloads Function FillByDBFieldMappingID(ByVal dataSet As DBFieldMappingDataSet, ByVal dBFieldMappingID As Integer) As Boolean Implements IDBFieldMappingDataAdapter.FillByDBFieldMappingID
			InitializeMembers()
			
			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			
				DBFieldMappingSet = dataSet
				' Detached row used only to carry the key into ScanByDBFieldMappingID's parameter.
				' LoadDataDbfieldmapping adds it to the table once the scan has filled it.
				rowDBFieldMapping = DBFieldMappingSet.DBFieldMapping.NewDBFieldMappingRow
			
				rowDBFieldMapping.DBFieldMappingID = dBFieldMappingID
				LoadByDBFieldMappingID(0, -1)
				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try
			
            ' LoadDataDbfieldmapping leaves RcdFound30 at 1 only when it added at least one row,
            ' so the result is True exactly when the ID was found.
            If RcdFound30 = 0 Then
                Return False
            Else
                Return True
            End If
		End Function
		
		''' <summary>
		''' Loads every row with the given practitioner type into dataSet. It returns 0 whatever the
		''' number of rows loaded.
		''' </summary>
		Public Overridable Overloads Function FillByPractitionerTypeID(ByVal dataSet As DBFieldMappingDataSet, ByVal practitionerTypeID As Integer) As Integer Implements IDBFieldMappingDataAdapter.FillByPractitionerTypeID
			InitializeMembers()
			
			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			
				DBFieldMappingSet = dataSet
				' Carries the practitioner type into ScanByPractitionerTypeID's parameter and is
				' filled by the first matching record.
				rowDBFieldMapping = DBFieldMappingSet.DBFieldMapping.NewDBFieldMappingRow
			
				rowDBFieldMapping.PractitionerTypeID = practitionerTypeID
				LoadByPractitionerTypeID(0, -1)
				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try
			
			Return 0
		End Function
		
		''' <summary>
		''' Loads one page of a practitioner type's rows in DBFieldMappingID order, with startRow
		''' zero-based. For example, startRow 20 and maxRows 10 give rows 21 to 30, and startRow 0
		''' with maxRows 10 gives a TOP 10 query.
		''' </summary>
		Public Overridable Overloads Function FillPageByPractitionerTypeID(ByVal dataSet As DBFieldMappingDataSet, ByVal practitionerTypeID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IDBFieldMappingDataAdapter.FillPageByPractitionerTypeID
			InitializeMembers()
			
			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			
				DBFieldMappingSet = dataSet
				rowDBFieldMapping = DBFieldMappingSet.DBFieldMapping.NewDBFieldMappingRow
			
				rowDBFieldMapping.PractitionerTypeID = practitionerTypeID
				LoadByPractitionerTypeID(startRow, maxRows)
				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try
			Return 0
		End Function
		
		'Record Count Complex Statement
		Public Overridable Overloads Function GetRecordCountByPractitionerTypeID(ByVal practitionerTypeID As Integer) As Integer Implements IDBFieldMappingDataAdapter.GetRecordCountByPractitionerTypeID
			Try
				InitializeMembers()
				
				' The Finally still runs after this Return, so the store is disposed once the
				' count has been read.
				Return GetInternalRecordCountByPractitionerTypeID(practitionerTypeID)
			Finally
				Cleanup()
			End Try
		End Function
		
		''' <summary>
		''' Counts the rows with the given practitioner type on a connection taken from the store
		''' created by the caller.
		''' </summary>
		Private Overloads Function GetInternalRecordCountByPractitionerTypeID(ByVal practitionerTypeID As Integer) As Integer
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			
			cmDBFieldMappingSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [DBFieldMapping] WITH (NOLOCK) WHERE [PractitionerTypeID] = @PractitionerTypeID ", False)
			' Parameters are added only to a command that has none yet, so a command handed back
			' with its parameter already in place does not get a duplicate.
			If cmDBFieldMappingSelect1.IDbCommand.Parameters.Count = 0 Then
				cmDBFieldMappingSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PractitionerTypeID", DbType.Int32))
			End If
			
			cmDBFieldMappingSelect1.SetParameter(0, practitionerTypeID)
			
			DBFieldMappingSelect1 = cmDBFieldMappingSelect1.FetchData()
			' A NULL count becomes 0.
			If DBFieldMappingSelect1.IsDBNull(0) Then
				recordCount = 0
			Else
				recordCount = DBFieldMappingSelect1.GetInt32(0)
			End If
			
			DBFieldMappingSelect1.Close()
			
			Return recordCount
		End Function
		
        Public Overridable Overloads Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IDBFieldMappingDataAdapter.Fill
            ' A typed set is filled directly. Any other DataSet is filled from a temporary typed
            ' set through Merge. Both paths return 0.
            Me.DBFieldMappingSet = TryCast(dataSet, DBFieldMappingDataSet)
            If Not DBFieldMappingSet Is Nothing Then
                Return Fill(DBFieldMappingSet)
            Else
                DBFieldMappingSet = New DBFieldMappingDataSet
                Fill(DBFieldMappingSet)
                dataSet.Merge(DBFieldMappingSet)
                Return 0
            End If
        End Function
		
		'Complex DBfieldmapping Pagging Statement()
		
		Public Overridable Overloads Function FillPage(ByVal dataSet As DBFieldMappingDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IDBFieldMappingDataAdapter.FillPage
			InitializeMembers()
			
			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			
				DBFieldMappingSet = dataSet
			
				LoadChildDbfieldmapping(startRow, maxRows)
				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try
			Return 0
		End Function
		
		''' <summary>
		''' Counts every row in the table, using its own store, which is disposed afterwards.
		''' </summary>
		Public Overridable Overloads Function GetRecordCount() As Integer Implements IDBFieldMappingDataAdapter.GetRecordCount
			Try
				InitializeMembers()
				
				Return GetInternalRecordCount()
			Finally
				Cleanup()
			End Try
		End Function
		
		Private Overloads Function GetInternalRecordCount() As Integer
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			
			cmDBFieldMappingSelect2 = connDefault.GetCommand("SELECT COUNT(*) FROM [DBFieldMapping] WITH (NOLOCK) ", False)
			DBFieldMappingSelect2 = cmDBFieldMappingSelect2.FetchData()
			If DBFieldMappingSelect2.IsDBNull(0) Then
				recordCount = 0
			Else
				recordCount = DBFieldMappingSelect2.GetInt32(0)
			End If
			
			DBFieldMappingSelect2.Close()
			
			Return recordCount
		End Function
		
		''' <summary>
		''' Creates the single Int32 parameter on the first call and returns the same array after
		''' that. A value the caller sets on it is therefore seen by Fill(dataSet).
		''' </summary>
		Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements IDBFieldMappingDataAdapter.GetFillParameters
			If fillDataParameters Is Nothing Then
				Dim factory As System.Data.Common.DbProviderFactory
				factory = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient")
				Dim myParm As System.Data.Common.DbParameter
				myParm = factory.CreateParameter
				myParm.ParameterName = "DBFieldMappingID"
				myParm.DbType = DbType.Int32
				Me.fillDataParameters = New System.Data.Common.DbParameter() {myParm}
			End If
			Return Me.fillDataParameters
		End Function
		
		'Update businesscomponent
		
        Public Overridable Overloads Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update, IDBFieldMappingDataAdapter.Update
            ' The store is created before the type check, and both branches below dispose it
            ' through Cleanup.
            InitializeMembers()
            ' A set that is not a DBFieldMappingDataSet gives Nothing here and, like a null set,
            ' reaches the ArgumentException below.
            Me.DBFieldMappingSet = TryCast(dataSet, DBFieldMappingDataSet)
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            If Not DBFieldMappingSet Is Nothing Then
                Try
                    ' All row writes share this transaction, so an exception from any row rolls
                    ' back the writes of every earlier row as well.
                    connDefault.BeginTransaction()
                    ' For Each assigns the shared rowDBFieldMapping field itself, and the Read,
                    ' Insert, Update and Delete helpers all work on that field.
                    For Each rowDBFieldMapping In DBFieldMappingSet.DBFieldMapping
                        If Deklarit.Data.Helpers.IsRowChanged(rowDBFieldMapping) Then
                            IsModified = 1
                            ReadRowDbfieldmapping()
                            ' Deleted rows are not Added, so they reach the _Gxremove test. Every
                            ' other changed row is written as an update.
                            If rowDBFieldMapping.RowState = DataRowState.Added Then
                                InsertDbfieldmapping()
                            Else
                                If _Gxremove Then
                                    Delete()
                                Else
                                    UpdateDbfieldmapping()
                                End If
                            End If
                        End If
                    Next
                    ' Changes are accepted after the commit. If the commit throws, the set keeps
                    ' its pending changes.
                    connDefault.Commit()
                    dataSet.AcceptChanges()
                Catch oe As Exception
                    ' Undoes every row written so far before the exception propagates. The set
                    ' keeps its pending changes.
                    connDefault.Rollback()
                    Throw oe
                Finally
                    Cleanup()
                End Try
            Else
                Cleanup()
                Throw New ArgumentException(Me.resourceManager.GetString("nulldset"))
            End If
            Return 0
        End Function
		
		''' <summary>
		''' Appends the current rowDBFieldMapping to the table.
		''' </summary>
		Private Sub LoadRowDbfieldmapping()
			
			AddRowDbfieldmapping()
		End Sub
		
		''' <summary>
		''' Captures the comparison values and the deletion flag for the current row before it is
		''' written.
		''' </summary>
		Private Sub ReadRowDbfieldmapping()
			Gx_mode = Deklarit.Utils.Mode.FromRowState(rowDBFieldMapping.RowState)
			' Modified and deleted rows are compared through their Original version, the values as
			' loaded. An added row has no original version, so its current values are taken.
			If rowDBFieldMapping.RowState <> DataRowState.Added Then
                m__DBTableIDOriginal = rowDBFieldMapping("DBTableID", DataRowVersion.Original)
                m__DBFieldNameOriginal = rowDBFieldMapping("DBFieldName", DataRowVersion.Original)
                m__DBFriendlyFieldNameOriginal = rowDBFieldMapping("DBFriendlyFieldName", DataRowVersion.Original)
                m__DBFieldTypeOriginal = rowDBFieldMapping("DBFieldType", DataRowVersion.Original)
                m__UserDefinedFieldNameOriginal = rowDBFieldMapping("UserDefinedFieldName", DataRowVersion.Original)
                m__DBFieldInUseOriginal = rowDBFieldMapping("DBFieldInUse", DataRowVersion.Original)
                m__PractitionerTypeIDOriginal = rowDBFieldMapping("PractitionerTypeID", DataRowVersion.Original)
            Else
                m__DBTableIDOriginal = rowDBFieldMapping("DBTableID")
                m__DBFieldNameOriginal = rowDBFieldMapping("DBFieldName")
                m__DBFriendlyFieldNameOriginal = rowDBFieldMapping("DBFriendlyFieldName")
                m__DBFieldTypeOriginal = rowDBFieldMapping("DBFieldType")
                m__UserDefinedFieldNameOriginal = rowDBFieldMapping("UserDefinedFieldName")
                m__DBFieldInUseOriginal = rowDBFieldMapping("DBFieldInUse")
                m__PractitionerTypeIDOriginal = rowDBFieldMapping("PractitionerTypeID")
            End If
			
			_Gxremove = (rowDBFieldMapping.RowState = DataRowState.Deleted)
			' ADO.NET does not allow the current values of a deleted row to be read. Delete
			' therefore works on a detached copy built from the original version.
			If _Gxremove Then
				rowDBFieldMapping = CType(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowDBFieldMapping), DBFieldMappingDataSet.DBFieldMappingRow)
			End If
		End Sub
		
		''' <summary>
		''' Called only after an insert or update reports a foreign-key error, and it throws in both
		''' outcomes. It throws PractitionerTypesForeignKeyNotFoundException when no practitioner
		''' type matches the row, otherwise the generic ForeignKeyNotFoundException.
		''' </summary>
		Private Sub CheckIntegrityErrorsDbfieldmapping()
			Dim cmCheck As Deklarit.Data.ReadWriteCommand
			Dim daCheck As IDataReader
			
			cmCheck = connDefault.GetCommand("SELECT [PractitionerTypeID] FROM [PractitionerTypes] WITH (NOLOCK) WHERE [PractitionerTypeID] = @PractitionerTypeID ", False)
			If cmCheck.IDbCommand.Parameters.Count = 0 Then
				cmCheck.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PractitionerTypeID", DbType.Int32))
			End If
			
			' The lookup uses the value being written, not the original one.
			cmCheck.SetParameter(0, rowDBFieldMapping("PractitionerTypeID"))
			daCheck = cmCheck.FetchData()
			If Not cmCheck.HasMoreRows Then
				daCheck.Close()
				Throw New PractitionerTypesForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, Me.resourceManager.GetString("inex"), Me.resourceManagerTables.GetString("Practitioner Types")))
			End If
			daCheck.Close()
			Throw New ForeignKeyNotFoundException(Me.resourceManager.GetString("refinterror"))
		End Sub
		
		''' <summary>
		''' Reads the stored row whose ID is in rowDBFieldMapping back into that row. It sets
		''' RcdFound30 to 1 when the row is found and to 0 when it is not.
		''' </summary>
		Private Sub GetByPrimaryKey()
			
			Dim cmGetByPrimaryKey As Deklarit.Data.ReadWriteCommand
			Dim dataPage As IDataReader
			
			cmGetByPrimaryKey = connDefault.GetCommand("SELECT [DBFieldMappingID], [DBTableID], [DBFieldName], [DBFriendlyFieldName], [DBFieldType], [UserDefinedFieldName], [DBFieldInUse], [PractitionerTypeID] FROM [DBFieldMapping] WITH (NOLOCK) WHERE [DBFieldMappingID] = @DBFieldMappingID ", False)
			If cmGetByPrimaryKey.IDbCommand.Parameters.Count = 0 Then
				cmGetByPrimaryKey.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DBFieldMappingID", DbType.Int32))
			End If
			
			cmGetByPrimaryKey.SetParameter(0, rowDBFieldMapping("DBFieldMappingID"))
			dataPage = cmGetByPrimaryKey.FetchData()
			If cmGetByPrimaryKey.HasMoreRows Then
				RcdFound30 = 1
				rowDBFieldMapping("DBFieldMappingID") = dsDefault.Db.GetInt32(dataPage, 0)
				rowDBFieldMapping("DBTableID") = dsDefault.Db.GetInt32(dataPage, 1)
				rowDBFieldMapping("DBFieldName") = dsDefault.Db.GetString(dataPage, 2)
				rowDBFieldMapping("DBFriendlyFieldName") = dsDefault.Db.GetString(dataPage, 3)
				rowDBFieldMapping("DBFieldType") = dsDefault.Db.GetInt32(dataPage, 4)
				rowDBFieldMapping("UserDefinedFieldName") = dsDefault.Db.GetString(dataPage, 5)
				rowDBFieldMapping("DBFieldInUse") = dsDefault.Db.GetBoolean(dataPage, 6)
				rowDBFieldMapping("PractitionerTypeID") = dsDefault.Db.GetInt32(dataPage, 7)
				sMode30 = Gx_mode
				Gx_mode = StatementType.Select
				Gx_mode = sMode30
			Else
				RcdFound30 = 0
				
			End If
			dataPage.Close()
		End Sub
		
		''' <summary>
		''' Compares the stored row with the values captured by ReadRowDbfieldmapping. The UPDLOCK
		''' hint keeps the row locked until the Update transaction ends, so the row cannot change
		''' between this check and the write.
		''' </summary>
		Private Sub CheckOptimisticConcurrencyDbfieldmapping()
			
			Dim cmOptimisticConcurrency As Deklarit.Data.ReadWriteCommand
			Dim dataPage As IDataReader
			
			' An insert has no stored row to compare, so the check ends here before any query
			' runs.
			If Gx_mode = StatementType.Insert Then
				Exit Sub
			End If
			cmOptimisticConcurrency = connDefault.GetCommand("SELECT [DBFieldMappingID], [DBTableID], [DBFieldName], [DBFriendlyFieldName], [DBFieldType], [UserDefinedFieldName], [DBFieldInUse], [PractitionerTypeID] FROM [DBFieldMapping] WITH (UPDLOCK) WHERE [DBFieldMappingID] = @DBFieldMappingID ", False)
			If cmOptimisticConcurrency.IDbCommand.Parameters.Count = 0 Then
				cmOptimisticConcurrency.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DBFieldMappingID", DbType.Int32))
			End If
			
			cmOptimisticConcurrency.SetParameter(0, rowDBFieldMapping("DBFieldMappingID"))
			dataPage = cmOptimisticConcurrency.FetchData()
			' A row held by another session is reported as locked rather than as changed.
			If cmOptimisticConcurrency.Locked Then
				dataPage.Close()
				Throw New DBFieldMappingDataLockedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, Me.resourceManager.GetString("lock"), Me.resourceManagerTables.GetString("DBFieldMapping")))
			End If
			_Condition = False
            ' A missing row, for example one deleted elsewhere, counts as changed, and OrElse
            ' stops before any column is read from the empty reader. String columns go through
            ' ObjectStringEquals. Other columns use Equals on boxed values, so a boxed Int32 5
            ' from the row equals a GetInt32 result of 5.
            If Not cmOptimisticConcurrency.HasMoreRows OrElse Not (m__DBTableIDOriginal.Equals(dsDefault.Db.GetInt32(dataPage, 1))) _
            OrElse Not ((Deklarit.Utils.StringUtil.ObjectStringEquals(m__DBFieldNameOriginal, dsDefault.Db.GetString(dataPage, 2)))) _
            OrElse Not ((Deklarit.Utils.StringUtil.ObjectStringEquals(m__DBFriendlyFieldNameOriginal, dsDefault.Db.GetString(dataPage, 3)))) _
            OrElse Not (m__DBFieldTypeOriginal.Equals(dsDefault.Db.GetInt32(dataPage, 4))) _
            OrElse Not ((Deklarit.Utils.StringUtil.ObjectStringEquals(m__UserDefinedFieldNameOriginal, dsDefault.Db.GetString(dataPage, 5)))) Then
                _Condition = True
            End If
            ' The comparison is split into two tests. _Condition carries the first test's result
            ' into this one, which adds the last two columns.
            If _Condition _
            OrElse Not ((m__DBFieldInUseOriginal.Equals(dsDefault.Db.GetBoolean(dataPage, 6)))) _
            OrElse Not (m__PractitionerTypeIDOriginal.Equals(dsDefault.Db.GetInt32(dataPage, 7))) Then
                dataPage.Close()
                Throw New DBFieldMappingDataChangedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, Me.resourceManager.GetString("waschg"), Me.resourceManagerTables.GetString("DBFieldMapping")))
            End If
            dataPage.Close()
		End Sub
		
		''' <summary>
		''' Writes the current added row and stores the identity generated by the database into its
		''' DBFieldMappingID.
		''' </summary>
		Private Sub InsertDbfieldmapping()
			
			Dim cmInsert As Deklarit.Data.ReadWriteCommand
			Dim dataPage As IDataReader
			
			CheckOptimisticConcurrencyDbfieldmapping()
			' Raises DBFieldMappingUpdating before the INSERT runs.
			AfterConfirmDbfieldmapping()
			' The trailing SELECT SCOPE_IDENTITY() returns the identity value created by this
			' INSERT in the same scope, and it is read below as the new key.
			cmInsert = connDefault.GetCommand("INSERT INTO [DBFieldMapping] ([DBTableID], [DBFieldName], [DBFriendlyFieldName], [DBFieldType], [UserDefinedFieldName], [DBFieldInUse], [PractitionerTypeID]) VALUES (@DBTableID, @DBFieldName, @DBFriendlyFieldName, @DBFieldType, @UserDefinedFieldName, @DBFieldInUse, @PractitionerTypeID); SELECT SCOPE_IDENTITY()", False)
			If cmInsert.IDbCommand.Parameters.Count = 0 Then
				cmInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DBTableID", DbType.Int32))
				cmInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DBFieldName", DbType.AnsiString, 100))
				cmInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DBFriendlyFieldName", DbType.AnsiString, 100))
				cmInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DBFieldType", DbType.Int32))
				cmInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserDefinedFieldName", DbType.AnsiString, 100))
				cmInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DBFieldInUse", DbType.Boolean))
				cmInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PractitionerTypeID", DbType.Int32))
			End If
			
			' These flags let the command report foreign-key and duplicate-key failures through
			' ForeignKeyError and DupKey, which are tested below.
			cmInsert.ErrorMask = cmInsert.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKey
			cmInsert.ErrorMask = cmInsert.ErrorMask Or Deklarit.Data.ErrorMask.DuplicateKey
			cmInsert.SetParameter(0, rowDBFieldMapping("DBTableID"))
			cmInsert.SetParameter(1, rowDBFieldMapping("DBFieldName"))
			cmInsert.SetParameter(2, rowDBFieldMapping("DBFriendlyFieldName"))
			cmInsert.SetParameter(3, rowDBFieldMapping("DBFieldType"))
			cmInsert.SetParameter(4, rowDBFieldMapping("UserDefinedFieldName"))
			cmInsert.SetParameter(5, rowDBFieldMapping("DBFieldInUse"))
			cmInsert.SetParameter(6, rowDBFieldMapping("PractitionerTypeID"))
			
			dataPage = cmInsert.FetchData()
			' The key is read only when the insert succeeded. SCOPE_IDENTITY comes back as a
			' decimal, so 42D becomes 42.
			If Not cmInsert.ForeignKeyError AndAlso Not cmInsert.DupKey Then
				rowDBFieldMapping.DBFieldMappingID = System.Convert.ToInt32(dataPage.GetDecimal(0))
				dataPage.Close()
			End If
			' A duplicate key surfaces as a ConstraintException whose message is the table's
			' resource name.
			If cmInsert.DupKey Then
				Throw New System.Data.ConstraintException(Me.resourceManagerTables.GetString("DBFieldMapping"))
			End If
			If cmInsert.ForeignKeyError Then
				CheckIntegrityErrorsDbfieldmapping()
			End If
			' Handlers see the row with its new key already set.
			OnDBFieldMappingUpdated(New DBFieldMappingEventArgs(rowDBFieldMapping, StatementType.Insert))
			EndLevelDbfieldmapping()
		End Sub
		
		''' <summary>
		''' Writes every column of the current modified row, keyed by DBFieldMappingID, after the
		''' concurrency check confirms the stored row still matches the loaded values.
		''' </summary>
		Private Sub UpdateDbfieldmapping()
			
			Dim cmUpdate As Deklarit.Data.ReadWriteCommand
			CheckOptimisticConcurrencyDbfieldmapping()
			AfterConfirmDbfieldmapping()
			cmUpdate = connDefault.GetCommand("UPDATE [DBFieldMapping] SET [DBTableID]=@DBTableID, [DBFieldName]=@DBFieldName, [DBFriendlyFieldName]=@DBFriendlyFieldName, [DBFieldType]=@DBFieldType, [UserDefinedFieldName]=@UserDefinedFieldName, [DBFieldInUse]=@DBFieldInUse, [PractitionerTypeID]=@PractitionerTypeID  WHERE [DBFieldMappingID] = @DBFieldMappingID", False)
			If cmUpdate.IDbCommand.Parameters.Count = 0 Then
				cmUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DBTableID", DbType.Int32))
				cmUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DBFieldName", DbType.AnsiString, 100))
				cmUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DBFriendlyFieldName", DbType.AnsiString, 100))
				cmUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DBFieldType", DbType.Int32))
				cmUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserDefinedFieldName", DbType.AnsiString, 100))
				cmUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DBFieldInUse", DbType.Boolean))
				cmUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PractitionerTypeID", DbType.Int32))
				' The key parameter comes last, so it must stay at index 7 to match the
				' SetParameter call below.
				cmUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DBFieldMappingID", DbType.Int32))
			End If
			
			cmUpdate.ErrorMask = cmUpdate.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKey
			cmUpdate.SetParameter(0, rowDBFieldMapping("DBTableID"))
			cmUpdate.SetParameter(1, rowDBFieldMapping("DBFieldName"))
			cmUpdate.SetParameter(2, rowDBFieldMapping("DBFriendlyFieldName"))
			cmUpdate.SetParameter(3, rowDBFieldMapping("DBFieldType"))
			cmUpdate.SetParameter(4, rowDBFieldMapping("UserDefinedFieldName"))
			cmUpdate.SetParameter(5, rowDBFieldMapping("DBFieldInUse"))
			cmUpdate.SetParameter(6, rowDBFieldMapping("PractitionerTypeID"))
			cmUpdate.SetParameter(7, rowDBFieldMapping("DBFieldMappingID"))
			
			cmUpdate.ExecuteStmt()
			If cmUpdate.ForeignKeyError Then
				CheckIntegrityErrorsDbfieldmapping()
			End If
			OnDBFieldMappingUpdated(New DBFieldMappingEventArgs(rowDBFieldMapping, StatementType.Update))
			EndLevelDbfieldmapping()
		End Sub
		
		''' <summary>
		''' Works on rowDBFieldMapping, which at this point is the detached original-value copy made
		''' in ReadRowDbfieldmapping.
		''' </summary>
		Private Sub Delete()
			Dim cmDelete As Deklarit.Data.ReadWriteCommand
			
			' Setting Delete first keeps the concurrency check from skipping its query, and
			' Updating handlers see Delete.
			Gx_mode = StatementType.Delete
			CheckOptimisticConcurrencyDbfieldmapping()
			AfterConfirmDbfieldmapping()
			cmDelete = connDefault.GetCommand("DELETE FROM [DBFieldMapping]  WHERE [DBFieldMappingID] = @DBFieldMappingID", False)
			If cmDelete.IDbCommand.Parameters.Count = 0 Then
				cmDelete.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DBFieldMappingID", DbType.Int32))
			End If
			
			cmDelete.ErrorMask = cmDelete.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKey
			cmDelete.SetParameter(0, rowDBFieldMapping("DBFieldMappingID"))
			
			cmDelete.ExecuteStmt()
			' A foreign-key failure on DELETE means other rows still reference this one.
			If cmDelete.ForeignKeyError Then
				Throw New ForeignKeyNotFoundException(Me.resourceManager.GetString("refinterror"))
			End If
			OnDBFieldMappingUpdated(New DBFieldMappingEventArgs(rowDBFieldMapping, StatementType.Delete))
			' Deletes the detached copy, not the row in the caller's set. That row is removed from
			' the set when Update calls AcceptChanges after the commit.
			rowDBFieldMapping.Delete()
			sMode30 = Gx_mode
			Gx_mode = StatementType.Delete
			EndLevelDbfieldmapping()
			Gx_mode = sMode30
		End Sub
		
		Private Sub EndLevelDbfieldmapping()
			IsModified = 0
		End Sub
		
		''' <summary>
		''' Builds the query for one ID, using the same three query shapes as the other Scan
		''' methods. With startRow 0 the page is a TOP query. Otherwise ROW_NUMBER numbers rows from
		''' 1, so startRow 5 with maxRows 5 selects numbers 6 to 10.
		''' </summary>
		Private Sub ScanByDBFieldMappingID(ByVal startRow As Integer, ByVal maxRows As Integer)
			m_WhereString = " WHERE TM1.[DBFieldMappingID] = @DBFieldMappingID"
			' Any negative maxRows, such as -1, turns paging off. A maxRows of 0 with startRow 0
			' gives TOP 0, which returns no rows.
			If maxRows >= 0 Then ' paging requested
				If startRow = 0 Then ' top page
					scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString30 + "  FROM [DBFieldMapping] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[DBFieldMappingID]"
				Else
					scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString30 + ", ROW_NUMBER() OVER  (" + "  ORDER BY TM1.[DBFieldMappingID]" + " ) AS DK_PAGENUM" + "   FROM [DBFieldMapping] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
				End If
			Else
				scmdbuf = "SELECT " & m_SelectString30 + " FROM [DBFieldMapping] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[DBFieldMappingID] "
			End If
			cmDBFieldMappingSelect5 = connDefault.GetCommand(scmdbuf, False)
			If cmDBFieldMappingSelect5.IDbCommand.Parameters.Count = 0 Then
				cmDBFieldMappingSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DBFieldMappingID", DbType.Int32))
			End If
			
			' The key comes from the detached row prepared by FillByDBFieldMappingID.
			cmDBFieldMappingSelect5.SetParameter(0, rowDBFieldMapping("DBFieldMappingID"))
			
			DBFieldMappingSelect5 = cmDBFieldMappingSelect5.FetchData()
			' Reset before ScanLoadDbfieldmapping, which sets it to 1 only when the reader has a
			' record.
			RcdFound30 = 0
			
			ScanLoadDbfieldmapping()
			' maxRows is passed on so the loading loop stops after one page.
			LoadDataDbfieldmapping(maxRows)
		End Sub
		
		''' <summary>
		''' Same query shapes as ScanByDBFieldMappingID, filtered by practitioner type.
		''' </summary>
		Private Sub ScanByPractitionerTypeID(ByVal startRow As Integer, ByVal maxRows As Integer)
			m_WhereString = " WHERE TM1.[PractitionerTypeID] = @PractitionerTypeID"
			If maxRows >= 0 Then ' paging requested
				If startRow = 0 Then ' top page
					scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString30 + "  FROM [DBFieldMapping] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[DBFieldMappingID]"
				Else
					scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString30 + ", ROW_NUMBER() OVER  (" + "  ORDER BY TM1.[DBFieldMappingID]" + " ) AS DK_PAGENUM" + "   FROM [DBFieldMapping] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
				End If
			Else
				scmdbuf = "SELECT " & m_SelectString30 + " FROM [DBFieldMapping] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[DBFieldMappingID] "
			End If
			cmDBFieldMappingSelect5 = connDefault.GetCommand(scmdbuf, False)
			If cmDBFieldMappingSelect5.IDbCommand.Parameters.Count = 0 Then
				cmDBFieldMappingSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PractitionerTypeID", DbType.Int32))
			End If
			
			cmDBFieldMappingSelect5.SetParameter(0, rowDBFieldMapping("PractitionerTypeID"))
			
			DBFieldMappingSelect5 = cmDBFieldMappingSelect5.FetchData()
			RcdFound30 = 0
			
			ScanLoadDbfieldmapping()
			LoadDataDbfieldmapping(maxRows)
		End Sub
		
		Private Sub ScanStartDbfieldmapping(ByVal startRow As Integer, ByVal maxRows As Integer)
			' With an empty filter the same templates select the whole table, and no parameter is
			' added.
			m_WhereString = ""
			If maxRows >= 0 Then ' paging requested
				If startRow = 0 Then ' top page
					scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString30 + "  FROM [DBFieldMapping] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[DBFieldMappingID]"
				Else
					scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString30 + ", ROW_NUMBER() OVER  (" + "  ORDER BY TM1.[DBFieldMappingID]" + " ) AS DK_PAGENUM" + "   FROM [DBFieldMapping] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
				End If
			Else
				scmdbuf = "SELECT " & m_SelectString30 + " FROM [DBFieldMapping] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[DBFieldMappingID] "
			End If
			cmDBFieldMappingSelect5 = connDefault.GetCommand(scmdbuf, False)
			
			DBFieldMappingSelect5 = cmDBFieldMappingSelect5.FetchData()
			RcdFound30 = 0
			
			ScanLoadDbfieldmapping()
			LoadDataDbfieldmapping(maxRows)
		End Sub
		
		''' <summary>
		''' Advances the shared reader and stores the result in HasMoreRows, which
		''' ScanLoadDbfieldmapping tests.
		''' </summary>
		Private Sub ScanNextDbfieldmapping()
			
			cmDBFieldMappingSelect5.HasMoreRows = DBFieldMappingSelect5.Read()
			RcdFound30 = 0
			ScanLoadDbfieldmapping()
		End Sub
		
		''' <summary>
		''' Copies the reader's current record into rowDBFieldMapping by column position, matching
		''' m_SelectString30. When there is no record, the row is left untouched and RcdFound30
		''' stays at 0.
		''' </summary>
		Private Sub ScanLoadDbfieldmapping()
			Gx_mode = StatementType.Select
			If cmDBFieldMappingSelect5.HasMoreRows Then
				RcdFound30 = 1
				rowDBFieldMapping("DBFieldMappingID") = dsDefault.Db.GetInt32(DBFieldMappingSelect5, 0)
				rowDBFieldMapping("DBTableID") = dsDefault.Db.GetInt32(DBFieldMappingSelect5, 1)
				rowDBFieldMapping("DBFieldName") = dsDefault.Db.GetString(DBFieldMappingSelect5, 2)
				rowDBFieldMapping("DBFriendlyFieldName") = dsDefault.Db.GetString(DBFieldMappingSelect5, 3)
				rowDBFieldMapping("DBFieldType") = dsDefault.Db.GetInt32(DBFieldMappingSelect5, 4)
				rowDBFieldMapping("UserDefinedFieldName") = dsDefault.Db.GetString(DBFieldMappingSelect5, 5)
				rowDBFieldMapping("DBFieldInUse") = dsDefault.Db.GetBoolean(DBFieldMappingSelect5, 6)
				rowDBFieldMapping("PractitionerTypeID") = dsDefault.Db.GetInt32(DBFieldMappingSelect5, 7)
			End If
		End Sub
		
		Private Sub ScanEndDbfieldmapping()
			
			' Closes the shared reader once the loading loop is done.
			DBFieldMappingSelect5.Close()
		End Sub
		
		Private Sub AfterConfirmDbfieldmapping()
			' Raised after the concurrency check and before the SQL, with the mode of the row
			' being written.
			OnDBFieldMappingUpdating(New DBFieldMappingEventArgs(rowDBFieldMapping, Gx_mode))
		End Sub
		
		'Complex Start Child
		
		Private Sub CreateNewRowDbfieldmapping()
			' Each new row comes from the target table, so it has that table's schema but is not
			' yet in it.
			rowDBFieldMapping = DBFieldMappingSet.DBFieldMapping.NewDBFieldMappingRow()
		End Sub
		
		''' <summary>
		''' Starts from a new detached row, since the unfiltered scan takes no key from it.
		''' BeginLoadData and EndLoadData suspend notifications, index maintenance and constraints
		''' while the rows are added, and EnforceConstraints is saved and restored around the load.
		''' </summary>
		Private Sub LoadChildDbfieldmapping(ByVal startRow As Integer, ByVal maxRows As Integer)
			Dim keepConstraints As Boolean
			CreateNewRowDbfieldmapping()
			keepConstraints = DBFieldMappingSet.EnforceConstraints
			DBFieldMappingSet.DBFieldMapping.BeginLoadData()
			ScanStartDbfieldmapping(startRow, maxRows)
			DBFieldMappingSet.DBFieldMapping.EndLoadData()
			DBFieldMappingSet.EnforceConstraints = keepConstraints
		End Sub
		
		''' <summary>
		''' Adds up to maxRows records to the table. With three matching rows and maxRows 2, the
		''' first two are added (recordIndex 1, then 2), and the loop stops because recordIndex
		''' equals maxRows. The third record, already read into a fresh detached row, is never
		''' added. With maxRows -1 recordIndex never matches, so every row loads.
		''' </summary>
		Private Sub LoadDataDbfieldmapping(ByVal maxRows As Integer)
			Dim recordIndex As Integer
			recordIndex = 0
			
			If RcdFound30 <> 0 Then
				' Puts the current record into rowDBFieldMapping before it is added.
				ScanLoadDbfieldmapping()
				While RcdFound30 <> 0 AndAlso (recordIndex <> maxRows)
					recordIndex = recordIndex + 1
					LoadRowDbfieldmapping()
					' The added row now belongs to the table, so the next record needs a fresh
					' detached row.
					CreateNewRowDbfieldmapping()
					ScanNextDbfieldmapping()
				End While
			End If
			
			' The loop ends with RcdFound30 at 0 when the reader runs out, so the flag is set back
			' to 1 to report that rows were loaded.
			If recordIndex > 0 Then
				RcdFound30 = 1
			End If
			ScanEndDbfieldmapping()
			' Leaves rowDBFieldMapping on the last row of the table, which can be a row that was
			' already in the caller's set.
			If DBFieldMappingSet.DBFieldMapping.Count > 0 Then
				rowDBFieldMapping = DBFieldMappingSet.DBFieldMapping(DBFieldMappingSet.DBFieldMapping.Count - 1)
			End If
		End Sub
		
		''' <summary>
		''' Works like LoadChildDbfieldmapping but keeps the detached key row that
		''' FillByDBFieldMappingID prepared instead of creating a new one.
		''' </summary>
		Private Sub LoadByDBFieldMappingID(ByVal startRow As Integer, ByVal maxRows As Integer)
			Dim keepConstraints As Boolean
			keepConstraints = DBFieldMappingSet.EnforceConstraints
			DBFieldMappingSet.DBFieldMapping.BeginLoadData()
			ScanByDBFieldMappingID(startRow, maxRows)
			DBFieldMappingSet.DBFieldMapping.EndLoadData()
			DBFieldMappingSet.EnforceConstraints = keepConstraints
            If DBFieldMappingSet.DBFieldMapping.Count > 0 Then
                rowDBFieldMapping = DBFieldMappingSet.DBFieldMapping(DBFieldMappingSet.DBFieldMapping.Count - 1)
            End If
		End Sub
		
		''' <summary>
		''' Works like LoadByDBFieldMappingID, using the practitioner type already set on the
		''' detached row.
		''' </summary>
		Private Sub LoadByPractitionerTypeID(ByVal startRow As Integer, ByVal maxRows As Integer)
			Dim keepConstraints As Boolean
			keepConstraints = DBFieldMappingSet.EnforceConstraints
			DBFieldMappingSet.DBFieldMapping.BeginLoadData()
			ScanByPractitionerTypeID(startRow, maxRows)
			DBFieldMappingSet.DBFieldMapping.EndLoadData()
			DBFieldMappingSet.EnforceConstraints = keepConstraints
            If DBFieldMappingSet.DBFieldMapping.Count > 0 Then
                rowDBFieldMapping = DBFieldMappingSet.DBFieldMapping(DBFieldMappingSet.DBFieldMapping.Count - 1)
            End If
		End Sub
		
		Private Sub AddRowDbfieldmapping()
			' Throws if a row with the same DBFieldMappingID is already in the table and the
			' table's key constraint is active.
			DBFieldMappingSet.DBFieldMapping.AddDBFieldMappingRow(rowDBFieldMapping)
		End Sub
		
		Private Sub OnDBFieldMappingUpdated(ByVal e As DBFieldMappingEventArgs)
			RaiseEvent DBFieldMappingUpdated(Me, e)
		End Sub
		
		Private Sub OnDBFieldMappingUpdating(ByVal e As DBFieldMappingEventArgs)
			RaiseEvent DBFieldMappingUpdating(Me, e)
		End Sub
		
		''' <summary>
		''' Disposes the store created by InitializeMembers. Callers run it in Finally blocks, so
		''' the store is also released when an operation throws.
		''' </summary>
		Protected Sub Cleanup()
			dsDefault.Dispose()
		End Sub
		
		''' <summary>
		''' Resets the per-call fields and resource managers. The original-value fields get
		''' placeholder objects until ReadRowDbfieldmapping fills them.
		''' </summary>
		Private Sub Initialize()
			resourceManager = Deklarit.Utils.ResourceManager.Instance
			' Supplies the table names used in exception messages.
			resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
			RcdFound30 = 0
			scmdbuf = ""
			recordCount = 0
			_Gxremove = False
			m__DBTableIDOriginal = New Object
            m__DBFieldNameOriginal = New Object
            m__DBFriendlyFieldNameOriginal = New Object
            m__DBFieldTypeOriginal = New Object
            m__UserDefinedFieldNameOriginal = New Object
            m__DBFieldInUseOriginal = New Object
            m__PractitionerTypeIDOriginal = New Object
            _Condition = False
			IsModified = 0
			
			m_WhereString = ""
			
			' Runs only when no transaction has been assigned. A transaction stored in the named
			' thread slot is then shared with this adapter; if the slot holds nothing, Transaction
			' stays Nothing.
			If Me.Transaction Is Nothing Then
				Me.Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
			End If
		End Sub
		
		''' <summary>
		''' Thrown when a written row's PractitionerTypeID matches no row in PractitionerTypes.
		''' </summary>
		<System.Serializable()> Public Class PractitionerTypesForeignKeyNotFoundException
			Inherits Deklarit.ForeignKeyNotFoundException
			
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
			''' Serialization constructor, which a Serializable exception needs so it can be rebuilt
			''' after crossing a serialization boundary.
			''' </summary>
			Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
				MyBase.New(info, context)
			End Sub
		End Class
		
		''' <summary>
		''' Thrown by the ID overload of Fill when no row has the requested DBFieldMappingID.
		''' </summary>
		<System.Serializable()> Public Class DBFieldMappingNotFoundException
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
		''' Referential-integrity error raised by the foreign-key handling of inserts, updates and
		''' deletes.
		''' </summary>
		<System.Serializable()> Public Class ForeignKeyNotFoundException
			Inherits Deklarit.ForeignKeyNotFoundException
			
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
		''' Thrown when the concurrency check finds the stored row locked by another session.
		''' </summary>
		<System.Serializable()> Public Class DBFieldMappingDataLockedException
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
		''' Thrown when the stored row is missing or any of its columns differs from the values the
		''' set was loaded with.
		''' </summary>
		<System.Serializable()> Public Class DBFieldMappingDataChangedException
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
		
	End Class
	
End Namespace
