' Loads and saves rows of the ServeSize table (ServeSizeID, Measure, GramWeight, FoodID) between
' SQL Server and a typed ServeSizeDataSet, and implements IDataAdapter over them. Each public call
' starts with InitializeMembers, which resets the shared fields and builds a fresh DataStore. It
' then opens a connection bound to the current transaction and ends with Cleanup, which disposes
' that store. Reads build a SELECT in one of the Scan methods, and LoadDataServesize then walks
' the reader through the shared field rowServeSize, copying each record into a new row that is
' added to the table. Update walks the changed rows inside one transaction, checks every
' non-insert row against a locked copy in the database, raises ServeSizeUpdating before and
' ServeSizeUpdated after each statement, and commits or rolls back all rows together. Calls on one
' instance share these fields, so they cannot overlap.
Imports System.Resources
Imports System.Globalization
Imports System.Reflection
Imports System.Data.Common
Imports DeKlarit.Data


Namespace MPBF.SQL
	''' <summary>
	''' Working state lives in fields rather than locals: most private methods read and write
	''' rowServeSize, RcdFound65, Gx_mode and the connection that the calling public method set up.
	''' </summary>
	Public Class ServeSizeDataAdapter
        Implements System.Data.IDataAdapter, IServeSizeDataAdapter

		''' <summary>
		''' Typed DataSet that the current call reads from or fills; each public method replaces it
		''' with the caller's DataSet after opening the connection.
		''' </summary>
		Private ServeSizeSet As ServeSizeDataSet
		''' <summary>
		''' Transaction the connection is bound to; when it is left Nothing, Initialize takes one
		''' from the thread's named data slot.
		''' </summary>
		Private daCurrentTransaction As IDbTransaction
		''' <summary>
		''' Row in progress: a detached row carrying the search key before a load, the next record
		''' during a scan, and each changed row during Update.
		''' </summary>
		Private rowServeSize As ServeSizeDataSet.ServeSizeRow
		''' <summary>
		''' Created once by GetFillParameters; when the first entry's Value is set,
		''' Fill(ServeSizeDataSet) loads only that ServeSizeID.
		''' </summary>
		Private fillDataParameters As DbParameter()
		''' <summary>
		''' Column list shared by every SELECT in the Scan methods; its order fixes the reader
		''' ordinals 0 to 3 that ScanLoadServesize reads.
		''' </summary>
		Private ReadOnly m_SelectString65 As String = "TM1.[ServeSizeID], TM1.[Measure], TM1.[GramWeight], TM1.[FoodID]"

		Public Event ServeSizeUpdated As ServeSizeUpdateEventHandler
		Public Event ServeSizeUpdating As ServeSizeUpdateEventHandler
		''' <summary>
		''' Set to 1 when the last scan or key lookup was positioned on a record, and to 0
		''' otherwise; FillByServeSizeID turns it into its Boolean result.
		''' </summary>
		Private RcdFound65 As Short
		Private IsModified As Short
		Private recordCount As Integer
		Private scmdbuf As String
		Private m_WhereString As String
		Private _Gxremove As Boolean
		''' <summary>
		''' Built anew by InitializeMembers on each public call and disposed by Cleanup.
		''' </summary>
		Private dsDefault As DataStore

		Private resourceManager As ResourceManager
		Private resourceManagerTables As ResourceManager

		Private connDefault As ReadWriteConnection
		Private cmServeSizeSelect1 As ReadWriteCommand
		Private ServeSizeSelect1 As IDataReader
		Private cmServeSizeSelect2 As ReadWriteCommand
		Private ServeSizeSelect2 As IDataReader
		Private cmServeSizeSelect5 As ReadWriteCommand
		Private ServeSizeSelect5 As IDataReader
		''' <summary>
		''' Statement kind for the row in progress; CheckOptimisticConcurrencyServesize skips its
		''' check when this is Insert, and the value is passed to ServeSizeUpdating handlers.
		''' </summary>
		Private Gx_mode As StatementType
		Private sMode65 As StatementType
		''' <summary>
		''' Measure, GramWeight and FoodID as the row held them when loaded; ReadRowServesize sets
		''' them, and they are compared with the locked database row before an update or delete.
		''' </summary>
		Private m__MeasureOriginal As Object
		Private m__GramWeightOriginal As Object
		Private m__FoodIDOriginal As Object

		''' <summary>
		''' Must run before any use of dsDefault or the resource managers. Initialize runs first so
		''' that a transaction from the thread slot is in place before the DataStore is built.
		''' </summary>
		Private Sub InitializeMembers()
			ServeSizeSet = New ServeSizeDataSet
            Initialize()
			' The store targets SQL Server through System.Data.SqlClient with the configured
			' connection string; the slot name lets it find a transaction shared on the current
			' thread.
			dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		End Sub

        Public Property Transaction() As IDbTransaction
            Get
                Transaction = daCurrentTransaction
            End Get
            Set(ByVal Value As IDbTransaction)
                daCurrentTransaction = Value
            End Set
        End Property

        ''' <summary>
        ''' The getter returns Passthrough in every case, and assigned values are not stored.
        ''' </summary>
        Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
            Get
                Return System.Data.MissingMappingAction.Passthrough
            End Get
            Set(ByVal Value As System.Data.MissingMappingAction)
            End Set
        End Property

        ''' <summary>
        ''' The getter returns Ignore in every case, and assigned values are not stored.
        ''' </summary>
        Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
            Get
                Return System.Data.MissingSchemaAction.Ignore
            End Get
            Set(ByVal Value As System.Data.MissingSchemaAction)
            End Set
        End Property

        ''' <summary>
        ''' Each read returns a new, empty collection, so mappings added to it are not kept.
        ''' </summary>
        Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
            Get
                Dim tableMappingCollection As New DataTableMappingCollection
                TableMappings = tableMappingCollection
            End Get
        End Property

        ''' <summary>
        ''' No schema is read from the database: the tables already in the given DataSet are
        ''' returned in their order, whatever schemaType is. An empty DataSet gives an array of
        ''' length zero.
        ''' </summary>
        Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
            Dim dataTables(dataSet.Tables.Count - 1) As DataTable
            dataSet.Tables.CopyTo(dataTables, 0)
            Return dataTables
        End Function

        ''' <summary>
        ''' The key comes from the record's ServeSizeID column; CInt throws if that column is DBNull
        ''' or cannot be converted.
        ''' </summary>
        Public Overridable Overloads Function Fill(ByVal dataSet As ServeSizeDataSet, ByVal dataRecord As System.Data.IDataRecord) As Integer
            Return Fill(dataSet, CInt(dataRecord("ServeSizeID")))
        End Function

        Public Overridable Overloads Function Fill(ByVal dataSet As ServeSizeDataSet, ByVal dataRecord As DataRow) As Integer
            Return Fill(dataSet, CInt(dataRecord("ServeSizeID")))
        End Function

        ''' <summary>
        ''' Unlike FillByServeSizeID, a missing row is an error here. The message is the "inex"
        ''' resource text formatted with the localized table name, and every call that does not
        ''' throw returns 0.
        ''' </summary>
        Public Overridable Overloads Function Fill(ByVal dataSet As ServeSizeDataSet, ByVal serveSizeID As Integer) As Integer Implements IServeSizeDataAdapter.Fill
            If Not FillByServeSizeID(dataSet, serveSizeID) Then
                Throw New ServeSizeNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), New Object() {resourceManagerTables.GetString("ServeSize")}))
            End If

            Return 0
        End Function

        ''' <summary>
        ''' When the first fill parameter's Value holds a ServeSizeID, only that row is loaded.
        ''' Without such a value, every row is loaded.
        ''' </summary>
        Public Overridable Overloads Function Fill(ByVal dataSet As ServeSizeDataSet) As Integer Implements IServeSizeDataAdapter.Fill
            If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
                ' Value is turned into text and parsed, so a value of any type whose text is a
                ' valid Int32 works. Any other value makes Int32.Parse throw.
                Fill(dataSet, Int32.Parse(fillDataParameters(0).Value.ToString))
            Else
                Try
                    InitializeMembers()
                    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                    ServeSizeSet = dataSet

                    ' startRow 0 with maxRows -1 selects every row, with no TOP or paging clause.
                    LoadChildServesize(0, -1)

                    ' Loaded rows are marked Unchanged, so a later Update on the same DataSet does
                    ' not treat them as inserts.
                    dataSet.AcceptChanges()
                Finally
                    Cleanup()
                End Try
            End If
            Return 0
        End Function

        ''' <summary>
        ''' Returns False instead of throwing when no row has the key. On True, the table holds the
        ''' row and rowServeSize points at it.
        ''' </summary>
        Public Overridable Function FillByServeSizeID(ByVal dataSet As ServeSizeDataSet, ByVal serveSizeID As Integer) As Boolean Implements IServeSizeDataAdapter.FillByServeSizeID
            InitializeMembers()

            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                ServeSizeSet = dataSet
                ' This row is not added here. It only carries the key that ScanByServeSizeID binds
                ' as @ServeSizeID, and it is filled and added only if a record comes back.
                rowServeSize = ServeSizeSet.ServeSize.NewServeSizeRow
                rowServeSize.ServeSizeID = serveSizeID

                LoadByServeSizeID(0, -1)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
            ' RcdFound65 is a field, so it still holds its value after Cleanup; LoadDataServesize
            ' sets it to 1 whenever at least one row was added.
            If (RcdFound65 = 0) Then
                Return False
            Else
                Return True
            End If
        End Function

        ''' <summary>
        ''' Loads every ServeSize row whose FoodID matches, ordered by ServeSizeID. When nothing
        ''' matches, the table is left as it was and the method still returns 0.
        ''' </summary>
        Public Overridable Function FillByFoodID(ByVal dataSet As ServeSizeDataSet, ByVal foodID As String) As Integer Implements IServeSizeDataAdapter.FillByFoodID
            InitializeMembers()

            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                ServeSizeSet = dataSet
                rowServeSize = ServeSizeSet.ServeSize.NewServeSizeRow
                rowServeSize.FoodID = foodID

                LoadByFoodID(0, -1)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
            Return 0
        End Function

        ''' <summary>
        ''' Skips startRow matching rows and loads at most maxRows; for example, startRow 10 and
        ''' maxRows 5 load the 11th to 15th matches by ServeSizeID. A negative maxRows loads every
        ''' match and ignores startRow.
        ''' </summary>
        Public Overridable Function FillPageByFoodID(ByVal dataSet As ServeSizeDataSet, ByVal foodID As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IServeSizeDataAdapter.FillPageByFoodID
            InitializeMembers()

            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                ServeSizeSet = dataSet
                rowServeSize = ServeSizeSet.ServeSize.NewServeSizeRow
                rowServeSize.FoodID = foodID

                LoadByFoodID(startRow, maxRows)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
            Return 0
        End Function

        ''' <summary>
        ''' Cleanup runs after the count has been computed, and also when the count query throws.
        ''' </summary>
        Public Overridable Function GetRecordCountByFoodID(ByVal foodID As String) As Integer Implements IServeSizeDataAdapter.GetRecordCountByFoodID
            Try
                InitializeMembers()
                Return GetInternalRecordCountByFoodID(foodID)
            Finally
                Cleanup()
            End Try
        End Function

        Private Function GetInternalRecordCountByFoodID(ByVal foodID As String) As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ' FoodID is bound as an 8-character fixed-length ANSI parameter, the same size used
            ' wherever FoodID is bound in this class.
            cmServeSizeSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [ServeSize] WITH (NOLOCK) WHERE [FoodID] = @FoodID ", False)

            ' Parameters are added only while the command has none, so a command that already
            ' carries them is reused and SetParameter gives it fresh values.
            If (cmServeSizeSelect1.IDbCommand.Parameters.Count = 0) Then
                cmServeSizeSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodID", DbType.AnsiStringFixedLength, 8))
            End If
            cmServeSizeSelect1.SetParameter(0, foodID)

            ServeSizeSelect1 = cmServeSizeSelect1.FetchData
            ' COUNT(*) yields a single row; the DBNull test guards the read, and the result falls
            ' back to 0.
            If ServeSizeSelect1.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = ServeSizeSelect1.GetInt32(0)
            End If
            ServeSizeSelect1.Close()
            GetInternalRecordCountByFoodID = recordCount
        End Function

        ''' <summary>
        ''' A plain DataSet is filled through a temporary typed one and then merged, so its tables
        ''' take the typed schema. That path always returns 0, while the typed path returns what
        ''' Fill(ServeSizeDataSet) returns.
        ''' </summary>
        Public Overridable Overloads Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IServeSizeDataAdapter.Fill
            ServeSizeSet = TryCast(dataSet, ServeSizeDataSet)
            If Not ServeSizeSet Is Nothing Then
                Return Fill(ServeSizeSet)
            Else
                ServeSizeSet = New ServeSizeDataSet
                Fill(ServeSizeSet)
                dataSet.Merge(ServeSizeSet)

                Return 0
            End If
        End Function

        ''' <summary>
        ''' Follows the same paging rules as FillPageByFoodID but over the whole table; for example,
        ''' startRow 0 and maxRows 20 give the first 20 rows by ServeSizeID.
        ''' </summary>
        Public Overridable Function FillPage(ByVal dataSet As ServeSizeDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IServeSizeDataAdapter.FillPage
            InitializeMembers()

            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                ServeSizeSet = dataSet

                LoadChildServesize(startRow, maxRows)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
            Return 0
        End Function

        Public Overridable Function GetRecordCount() As Integer Implements IServeSizeDataAdapter.GetRecordCount
            Try
                InitializeMembers()
                Return GetInternalRecordCount()
            Finally
                Cleanup()
            End Try
        End Function

        Private Function GetInternalRecordCount() As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ' No filter is applied, so every row in the table is counted.
            cmServeSizeSelect2 = connDefault.GetCommand("SELECT COUNT(*) FROM [ServeSize] WITH (NOLOCK) ", False)

            ServeSizeSelect2 = cmServeSizeSelect2.FetchData
            If ServeSizeSelect2.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = ServeSizeSelect2.GetInt32(0)
            End If
            ServeSizeSelect2.Close()
            GetInternalRecordCount = recordCount
        End Function

        ''' <summary>
        ''' The array is built on the first call and the same one is returned afterwards, so a Value
        ''' the caller sets on it is still there for the next Fill(ServeSizeDataSet).
        ''' </summary>
        Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
            If fillDataParameters Is Nothing Then
                Dim factory As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
                Dim iDParam0 As DbParameter = factory.CreateParameter
                iDParam0.ParameterName = "ServeSizeID"
                iDParam0.DbType = DbType.Int32
                fillDataParameters = New DbParameter() {iDParam0}
            End If
            Return fillDataParameters
        End Function

        ''' <summary>
        ''' Writes all changed rows in one transaction on the connection. An exception from any row,
        ''' including one thrown by an event handler, rolls back every row written so far and is
        ''' rethrown. Changes are accepted only after a successful commit, and the return value is
        ''' 0.
        ''' </summary>
        Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update, IServeSizeDataAdapter.Update
            InitializeMembers()

		    ServeSizeSet = TryCast(dataSet, ServeSizeDataSet) 
		    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		    If Not ServeSizeSet Is Nothing Then
			    Try
				    connDefault.BeginTransaction()

				    For Each rowServeSize In ServeSizeSet.ServeSize
                        ' Unchanged rows are skipped. Added rows are inserted, rows in Deleted
                        ' state are deleted, and other changed rows are updated.
                        If DeKlarit.Data.Helpers.IsRowChanged(rowServeSize) Then
                            ' Must run before the statement is chosen, because it sets Gx_mode,
                            ' captures the original values and sets _Gxremove.
                            ReadRowServesize()
                            If rowServeSize.RowState = DataRowState.Added Then
                                InsertServesize()
                            Else
                                If (_Gxremove) Then
                                    Delete()
                                Else
                                    UpdateServesize()
                                End If
                            End If
                        End If
				    Next rowServeSize
				    connDefault.Commit()
				    ' AcceptChanges after the commit removes deleted rows from the table and marks
				    ' the others Unchanged.
				    dataSet.AcceptChanges()
			    Catch ex As Exception
				    connDefault.Rollback()
				    Throw ex
			    Finally
				    Cleanup()
			    End Try
		    Else
			    ' Reached for Nothing and for a DataSet that is not a ServeSizeDataSet, which the
			    ' TryCast above turns into Nothing.
			    Cleanup()
			    Throw New ArgumentException(resourceManager.GetString("nulldset"))
		    End If
		    Update = 0
        End Function

		Private Sub LoadRowServesize()
            AddRowServesize()
        End Sub

		''' <summary>
		''' For rows that existed before, the Original version holds the values loaded from the
		''' database, which is what the concurrency check compares. An added row has no Original
		''' version, so its current values are stored instead.
		''' </summary>
		Private Sub ReadRowServesize()
            Gx_mode = DeKlarit.Utils.Mode.FromRowState(rowServeSize.RowState)
            If (rowServeSize.RowState <> DataRowState.Added) Then
                m__MeasureOriginal = rowServeSize("Measure", DataRowVersion.Original)
                m__GramWeightOriginal = rowServeSize("GramWeight", DataRowVersion.Original)
                m__FoodIDOriginal = rowServeSize("FoodID", DataRowVersion.Original)
		    Else
                m__MeasureOriginal = rowServeSize("Measure")
                m__GramWeightOriginal = rowServeSize("GramWeight")
                m__FoodIDOriginal = rowServeSize("FoodID")
		    End If
		    _Gxremove = rowServeSize.RowState = DataRowState.Deleted

		    If _Gxremove Then
			    ' A Deleted row has no Current version, so reading its columns without naming a
			    ' version would throw. The row is therefore replaced by the one
			    ' CloneOriginalDataRow returns before Delete reads its key.
			    rowServeSize = CType(DeKlarit.Utils.DataSetUtil.CloneOriginalDataRow(rowServeSize), ServeSizeDataSet.ServeSizeRow)
		    End If
        End Sub

        ''' <summary>
        ''' Runs only after the database reported a foreign key error, and it always ends by
        ''' throwing. If the row's FoodID has no Food row, it throws
        ''' FoodForeignKeyNotFoundException; otherwise it throws the generic
        ''' ForeignKeyNotFoundException with the "refinterror" text.
        ''' </summary>
        Private Sub CheckIntegrityErrorsServesize()
            Dim cmServeSizeCheck1 As ReadWriteCommand


            Dim ServeSizeCheck1 As IDataReader
            cmServeSizeCheck1 = connDefault.GetCommand("SELECT [FoodID] FROM [Food] WITH (NOLOCK) WHERE [FoodID] = @FoodID ", False)

            If (cmServeSizeCheck1.IDbCommand.Parameters.Count = 0) Then
                cmServeSizeCheck1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodID", DbType.AnsiStringFixedLength, 8))
            End If
            cmServeSizeCheck1.SetParameter(0, rowServeSize("FoodID"))

            ServeSizeCheck1 = cmServeSizeCheck1.FetchData

            ' HasMoreRows is False when no Food row has this FoodID.
            If Not cmServeSizeCheck1.HasMoreRows Then
                ServeSizeCheck1.Close()
                Throw New FoodForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), New Object() {resourceManagerTables.GetString("Food")}))
            End If
            ServeSizeCheck1.Close()
            Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))
        End Sub

        ''' <summary>
        ''' Copies the stored columns for rowServeSize's ServeSizeID onto that row and sets
        ''' RcdFound65 to 1. When no row has that key, it sets RcdFound65 to 0 and leaves the row
        ''' alone.
        ''' </summary>
        Private Sub GetByPrimaryKey()
            Dim cmServeSizeSelect3 As ReadWriteCommand


            Dim ServeSizeSelect3 As IDataReader
            cmServeSizeSelect3 = connDefault.GetCommand("SELECT [ServeSizeID], [Measure], [GramWeight], [FoodID] FROM [ServeSize] WITH (NOLOCK) WHERE [ServeSizeID] = @ServeSizeID ", False)

            If (cmServeSizeSelect3.IDbCommand.Parameters.Count = 0) Then
                cmServeSizeSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ServeSizeID", DbType.Int32))
            End If
            cmServeSizeSelect3.SetParameter(0, rowServeSize("ServeSizeID"))

            ServeSizeSelect3 = cmServeSizeSelect3.FetchData

            If cmServeSizeSelect3.HasMoreRows Then
                RcdFound65 = 1
                rowServeSize("ServeSizeID") = dsDefault.Db.GetInt32(ServeSizeSelect3, 0)
                rowServeSize("Measure") = dsDefault.Db.GetString(ServeSizeSelect3, 1)
                rowServeSize("GramWeight") = dsDefault.Db.GetDecimal(ServeSizeSelect3, 2)
                rowServeSize("FoodID") = dsDefault.Db.GetString(ServeSizeSelect3, 3)
                sMode65 = Gx_mode
                Gx_mode = StatementType.Select
                Gx_mode = sMode65
            Else
                RcdFound65 = 0
            End If
            ServeSizeSelect3.Close()
        End Sub

        ''' <summary>
        ''' Reads the stored row WITH (UPDLOCK) inside the Update transaction, so the row stays
        ''' locked until commit or rollback.
        ''' </summary>
        Private Sub CheckOptimisticConcurrencyServesize()
            Dim cmServeSizeLock As ReadWriteCommand
            Dim ServeSizeLock As IDataReader
            If (Gx_mode <> StatementType.Insert) Then
                cmServeSizeLock = connDefault.GetCommand("SELECT [ServeSizeID], [Measure], [GramWeight], [FoodID] FROM [ServeSize] WITH (UPDLOCK) WHERE [ServeSizeID] = @ServeSizeID ", False)
                If (cmServeSizeLock.IDbCommand.Parameters.Count = 0) Then
                    cmServeSizeLock.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ServeSizeID", DbType.Int32))
                End If
                cmServeSizeLock.SetParameter(0, rowServeSize("ServeSizeID"))
                ServeSizeLock = cmServeSizeLock.FetchData
                ' Locked is tested before the values, so a row held by another session gives
                ' ServeSizeDataLockedException rather than a data-changed error.
                If (cmServeSizeLock.Locked) Then
                    ServeSizeLock.Close()
                    Throw New ServeSizeDataLockedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("lock"), New Object() {resourceManagerTables.GetString("ServeSize")}))
                End If
                ' The statement goes ahead only if the row still exists and Measure, GramWeight
                ' and FoodID equal the values ReadRowServesize captured. For example, a row loaded
                ' with GramWeight 28.35 that another session changed to 30 fails the Equals test
                ' and throws ServeSizeDataChangedException. Measure and FoodID are compared with
                ' ObjectStringEquals.
                If ((Not cmServeSizeLock.HasMoreRows) OrElse _
                  (Not DeKlarit.Utils.StringUtil.ObjectStringEquals(m__MeasureOriginal, dsDefault.Db.GetString(ServeSizeLock, 1))) OrElse (Not m__GramWeightOriginal.Equals(dsDefault.Db.GetDecimal(ServeSizeLock, 2))) OrElse _
                  (Not DeKlarit.Utils.StringUtil.ObjectStringEquals(m__FoodIDOriginal, dsDefault.Db.GetString(ServeSizeLock, 3))) _
                  ) Then

                    ServeSizeLock.Close()
                    Throw New ServeSizeDataChangedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), New Object() {resourceManagerTables.GetString("ServeSize")}))
                End If
                ServeSizeLock.Close()
            End If
        End Sub

        ''' <summary>
        ''' The concurrency check does nothing in Insert mode. ServeSizeUpdating is raised before
        ''' the values are bound, so a handler that changes rowServeSize's columns changes what is
        ''' inserted.
        ''' </summary>
        Private Sub InsertServesize()
            CheckOptimisticConcurrencyServesize()
            AfterConfirmServesize()
            Dim cmServeSizeInsert1 As ReadWriteCommand

            ' ServeSizeID is not inserted because the database assigns it. SCOPE_IDENTITY() in the
            ' same batch returns the identity made by this statement's scope, not one made by a
            ' trigger.
            cmServeSizeInsert1 = connDefault.GetCommand("INSERT INTO [ServeSize] ([Measure], [GramWeight], [FoodID]) VALUES (@Measure, @GramWeight, @FoodID); SELECT SCOPE_IDENTITY()", False)

            If (cmServeSizeInsert1.IDbCommand.Parameters.Count = 0) Then
                cmServeSizeInsert1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@Measure", DbType.AnsiString, 255))
                cmServeSizeInsert1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GramWeight", DbType.Decimal))
                cmServeSizeInsert1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodID", DbType.AnsiStringFixedLength, 8))
            End If
            ' With these flags set, a foreign key or duplicate key failure is read below from the
            ' command's ForeignKeyError and DupKey properties instead of being caught as an
            ' exception.
            cmServeSizeInsert1.ErrorMask = cmServeSizeInsert1.ErrorMask Or ErrorMask.ForeignKeyError
            cmServeSizeInsert1.ErrorMask = cmServeSizeInsert1.ErrorMask Or ErrorMask.DupKey

            cmServeSizeInsert1.SetParameter(0, rowServeSize("Measure"))
            cmServeSizeInsert1.SetParameter(1, rowServeSize("GramWeight"))
            cmServeSizeInsert1.SetParameter(2, rowServeSize("FoodID"))

            Dim serveSizeDataReaderInsert1 As IDataReader = cmServeSizeInsert1.FetchData

            ' The identity is read only on success. SCOPE_IDENTITY() returns a decimal, so CInt
            ' converts it before it replaces the row's temporary ServeSizeID.
            If Not cmServeSizeInsert1.ForeignKeyError AndAlso Not cmServeSizeInsert1.DupKey Then
                rowServeSize.ServeSizeID = CInt(serveSizeDataReaderInsert1.GetDecimal(0))
            End If
            If serveSizeDataReaderInsert1 IsNot Nothing Then
                serveSizeDataReaderInsert1.Close()
            End If

            ' The reader is closed before this point because CheckIntegrityErrorsServesize runs
            ' another query on the same connection.
            If cmServeSizeInsert1.ForeignKeyError Then
                CheckIntegrityErrorsServesize()
            End If
            If cmServeSizeInsert1.DupKey Then
                Throw New Deklarit.DuplicateKeyException(resourceManager.GetString("noupdate"))
            End If
            ' ServeSizeUpdated handlers see the row with its database-assigned ServeSizeID.
            OnServeSizeUpdated(New ServeSizeEventArgs(rowServeSize, StatementType.Insert))
            EndLevelServesize()
        End Sub

        ''' <summary>
        ''' Order: concurrency check against the original values, then ServeSizeUpdating, then the
        ''' UPDATE keyed by ServeSizeID. A foreign key failure on FoodID ends in
        ''' CheckIntegrityErrorsServesize.
        ''' </summary>
        Private Sub UpdateServesize()
            Dim cmServeSizeUpdate1 As ReadWriteCommand

            CheckOptimisticConcurrencyServesize()
            AfterConfirmServesize()
            ' All three data columns are written each time, whether or not they changed.
            cmServeSizeUpdate1 = connDefault.GetCommand("UPDATE [ServeSize] SET [Measure]=@Measure, [GramWeight]=@GramWeight, [FoodID]=@FoodID " & " WHERE [ServeSizeID] = @ServeSizeID", False)
            If (cmServeSizeUpdate1.IDbCommand.Parameters.Count = 0) Then
                cmServeSizeUpdate1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@Measure", DbType.AnsiString, 255))
                cmServeSizeUpdate1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GramWeight", DbType.Decimal))
                cmServeSizeUpdate1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodID", DbType.AnsiStringFixedLength, 8))
                cmServeSizeUpdate1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ServeSizeID", DbType.Int32))
            End If
            cmServeSizeUpdate1.ErrorMask = cmServeSizeUpdate1.ErrorMask Or ErrorMask.ForeignKeyError
            cmServeSizeUpdate1.SetParameter(0, rowServeSize("Measure"))
            cmServeSizeUpdate1.SetParameter(1, rowServeSize("GramWeight"))
            cmServeSizeUpdate1.SetParameter(2, rowServeSize("FoodID"))
            cmServeSizeUpdate1.SetParameter(3, rowServeSize("ServeSizeID"))
            cmServeSizeUpdate1.ExecuteStmt()

            If (cmServeSizeUpdate1.ForeignKeyError) Then
                CheckIntegrityErrorsServesize()
            End If
            OnServeSizeUpdated(New ServeSizeEventArgs(rowServeSize, StatementType.Update))
            EndLevelServesize()
        End Sub

        Private Sub Delete()
            ' The mode is set explicitly so that CheckOptimisticConcurrencyServesize runs its
            ' check for this row.
            Gx_mode = StatementType.Delete
            CheckOptimisticConcurrencyServesize()
            AfterConfirmServesize()

            Dim cmServeSizeDelete1 As ReadWriteCommand

            cmServeSizeDelete1 = connDefault.GetCommand("DELETE FROM [ServeSize] " & " WHERE [ServeSizeID] = @ServeSizeID", False)

            If (cmServeSizeDelete1.IDbCommand.Parameters.Count = 0) Then
                cmServeSizeDelete1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ServeSizeID", DbType.Int32))
            End If
            cmServeSizeDelete1.ErrorMask = cmServeSizeDelete1.ErrorMask Or ErrorMask.ForeignKeyError
            cmServeSizeDelete1.SetParameter(0, rowServeSize("ServeSizeID"))

            cmServeSizeDelete1.ExecuteStmt()
            ' On a delete, a foreign key error means another table still refers to the row;
            ' CheckDeleteErrorsServesize looks in ClientFoodAnalysis for such a row.
            If (cmServeSizeDelete1.ForeignKeyError) Then
                CheckDeleteErrorsServesize()
            End If
            OnServeSizeUpdated(New ServeSizeEventArgs(rowServeSize, StatementType.Delete))
            rowServeSize.Delete()
            sMode65 = Gx_mode
            Gx_mode = StatementType.Delete
            EndLevelServesize()
            Gx_mode = sMode65
        End Sub

        ''' <summary>
        ''' Throws ClientFoodAnalysisInvalidDeleteException when at least one ClientFoodAnalysis row
        ''' has this ServeSizeID; TOP 1 is enough because only existence matters. If none is found,
        ''' it returns normally and Delete continues.
        ''' </summary>
        Private Sub CheckDeleteErrorsServesize()
            Dim cmServeSizeCheck2 As ReadWriteCommand


            Dim ServeSizeCheck2 As IDataReader
            cmServeSizeCheck2 = connDefault.GetCommand("SELECT TOP 1 [ClientFoodAnalysisGUID] FROM [ClientFoodAnalysis] WITH (NOLOCK) WHERE [ServeSizeID] = @ServeSizeID ", False)

            If (cmServeSizeCheck2.IDbCommand.Parameters.Count = 0) Then
                cmServeSizeCheck2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ServeSizeID", DbType.Int32))
            End If
            cmServeSizeCheck2.SetParameter(0, rowServeSize("ServeSizeID"))

            ServeSizeCheck2 = cmServeSizeCheck2.FetchData
            If cmServeSizeCheck2.HasMoreRows Then
                ServeSizeCheck2.Close()
                Throw New ClientFoodAnalysisInvalidDeleteException(String.Format(resourceManager.GetString("del"), New Object() {"ClientFoodAnalysis"}))
            End If

            ServeSizeCheck2.Close()
        End Sub

        Private Sub EndLevelServesize()

            IsModified = 0
        End Sub

        ''' <summary>
        ''' Builds one of three queries. A negative maxRows returns every match. maxRows of 0 or
        ''' more with startRow 0 uses TOP maxRows. Otherwise rows are numbered by ServeSizeID and
        ''' filtered BETWEEN startRow+1 AND startRow+maxRows, so startRow 40 with maxRows 20 gives
        ''' BETWEEN 41 AND 60.
        ''' </summary>
        Private Sub ScanByServeSizeID(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = " WHERE TM1.[ServeSizeID] = @ServeSizeID"
            If maxRows >= 0 Then
                If startRow = 0 Then
                    scmdbuf = "SELECT TOP " & maxRows.ToString & "  " & m_SelectString65 & "  FROM [ServeSize] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[ServeSizeID]"
                Else
                    scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString65 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ServeSizeID] ) AS DK_PAGENUM " & _
                     "  FROM [ServeSize] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString & " AND " & (startRow + maxRows).ToString
                End If
            Else
                scmdbuf = "SELECT " & m_SelectString65 & " FROM [ServeSize] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[ServeSizeID] "
            End If
            cmServeSizeSelect5 = connDefault.GetCommand(scmdbuf, False)

            If (cmServeSizeSelect5.IDbCommand.Parameters.Count = 0) Then
                cmServeSizeSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ServeSizeID", DbType.Int32))
            End If
            ' The key itself is bound as a parameter; only the two row numbers are concatenated
            ' into the SQL text.
            cmServeSizeSelect5.SetParameter(0, rowServeSize("ServeSizeID"))

            ServeSizeSelect5 = cmServeSizeSelect5.FetchData
            ' RcdFound65 is cleared here, and ScanLoadServesize sets it from HasMoreRows for the
            ' first record.
            RcdFound65 = 0
            ScanLoadServesize()
            LoadDataServesize(maxRows)
        End Sub

        ''' <summary>
        ''' Uses the same three query shapes as ScanByServeSizeID, filtered on FoodID instead.
        ''' </summary>
        Private Sub ScanByFoodID(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = " WHERE TM1.[FoodID] = @FoodID"
            If maxRows >= 0 Then
                If startRow = 0 Then
                    scmdbuf = "SELECT TOP " & maxRows.ToString & "  " & m_SelectString65 & "  FROM [ServeSize] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[ServeSizeID]"
                Else
                    scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString65 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ServeSizeID] ) AS DK_PAGENUM " & _
                     "  FROM [ServeSize] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString & " AND " & (startRow + maxRows).ToString
                End If
            Else
                scmdbuf = "SELECT " & m_SelectString65 & " FROM [ServeSize] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[ServeSizeID] "
            End If
            cmServeSizeSelect5 = connDefault.GetCommand(scmdbuf, False)

            If (cmServeSizeSelect5.IDbCommand.Parameters.Count = 0) Then
                cmServeSizeSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodID", DbType.AnsiStringFixedLength, 8))
            End If
            cmServeSizeSelect5.SetParameter(0, rowServeSize("FoodID"))

            ServeSizeSelect5 = cmServeSizeSelect5.FetchData
            RcdFound65 = 0
            ScanLoadServesize()
            LoadDataServesize(maxRows)
        End Sub

        ''' <summary>
        ''' Uses the same query shapes with an empty WHERE clause, so it covers every row and binds
        ''' no parameters.
        ''' </summary>
        Private Sub ScanStartServesize(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = ""
            If maxRows >= 0 Then
                If startRow = 0 Then
                    scmdbuf = "SELECT TOP " & maxRows.ToString & "  " & m_SelectString65 & "  FROM [ServeSize] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[ServeSizeID]"
                Else
                    scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString65 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ServeSizeID] ) AS DK_PAGENUM " & _
                     "  FROM [ServeSize] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString & " AND " & (startRow + maxRows).ToString
                End If
            Else
                scmdbuf = "SELECT " & m_SelectString65 & " FROM [ServeSize] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[ServeSizeID] "
            End If
            cmServeSizeSelect5 = connDefault.GetCommand(scmdbuf, False)
            ServeSizeSelect5 = cmServeSizeSelect5.FetchData
            RcdFound65 = 0
            ScanLoadServesize()
            LoadDataServesize(maxRows)
        End Sub

        ''' <summary>
        ''' Advances the reader and stores the result in HasMoreRows, which ScanLoadServesize reads.
        ''' RcdFound65 is cleared first, so reaching the end of the reader leaves it at 0 and ends
        ''' the loop in LoadDataServesize.
        ''' </summary>
        Private Sub ScanNextServesize()
            cmServeSizeSelect5.HasMoreRows = ServeSizeSelect5.Read()
            RcdFound65 = 0
            ScanLoadServesize()
        End Sub

        ''' <summary>
        ''' Copies the reader's current record into rowServeSize by ordinals 0 to 3, which match
        ''' m_SelectString65. When there is no record, the row is left as it is and RcdFound65 keeps
        ''' the value the caller set.
        ''' </summary>
        Private Sub ScanLoadServesize()
            Gx_mode = StatementType.Select
            If cmServeSizeSelect5.HasMoreRows Then
                RcdFound65 = 1
                rowServeSize("ServeSizeID") = dsDefault.Db.GetInt32(ServeSizeSelect5, 0)
                rowServeSize("Measure") = dsDefault.Db.GetString(ServeSizeSelect5, 1)
                rowServeSize("GramWeight") = dsDefault.Db.GetDecimal(ServeSizeSelect5, 2)
                rowServeSize("FoodID") = dsDefault.Db.GetString(ServeSizeSelect5, 3)
            End If
        End Sub

        ''' <summary>
        ''' Must run only after the load loop, because ScanNextServesize and ScanLoadServesize need
        ''' the reader open.
        ''' </summary>
        Private Sub ScanEndServesize()
            ServeSizeSelect5.Close()
        End Sub

        ''' <summary>
        ''' Called just before each INSERT, UPDATE or DELETE runs, with the current mode.
        ''' </summary>
        Private Sub AfterConfirmServesize()
            OnServeSizeUpdating(New ServeSizeEventArgs(rowServeSize, Gx_mode))
        End Sub

        Private Sub CreateNewRowServesize()
            rowServeSize = ServeSizeSet.ServeSize.NewServeSizeRow()
        End Sub

        ''' <summary>
        ''' Starts with a fresh detached row for ScanLoadServesize to fill. BeginLoadData suspends
        ''' notifications, index maintenance and constraint checks while rows are added, and
        ''' EnforceConstraints is then restored to its earlier value.
        ''' </summary>
        Private Sub LoadChildServesize(ByVal startRow As Integer, ByVal maxRows As Integer)
            CreateNewRowServesize()
            Dim cons As Boolean = ServeSizeSet.EnforceConstraints
            ServeSizeSet.ServeSize.BeginLoadData()
            ScanStartServesize(startRow, maxRows)
            ServeSizeSet.ServeSize.EndLoadData()
            ServeSizeSet.EnforceConstraints = cons
        End Sub

        ''' <summary>
        ''' Each pass adds the filled row, creates a new detached one and reads the next record.
        ''' With maxRows 2 and three matches, two rows are added, and the loop stops at scanCount 2
        ''' with the third record read into a row that is never added. With maxRows -1, scanCount
        ''' never equals maxRows, so the loop runs until the reader ends.
        ''' </summary>
        Private Sub LoadDataServesize(ByVal maxRows As Integer)
            Dim scanCount As Integer = 0
            If RcdFound65 <> 0 Then
                ScanLoadServesize()
                While (RcdFound65 <> 0 AndAlso (scanCount <> maxRows))
                    scanCount = scanCount + 1
                    LoadRowServesize()
                    CreateNewRowServesize()
                    ScanNextServesize()
                End While

            End If
            ' When the reader ran out, the last ScanNextServesize left RcdFound65 at 0; setting it
            ' back to 1 reports that rows were loaded.
            If (scanCount > 0) Then
                RcdFound65 = 1
            End If
            ScanEndServesize()
            ' Leaves rowServeSize on the last row of the table, which may be a row that was there
            ' before this load.
            If ServeSizeSet.ServeSize.Count > 0 Then
                rowServeSize = ServeSizeSet.ServeSize(ServeSizeSet.ServeSize.Count - 1)
            End If
        End Sub

        ''' <summary>
        ''' No new row is created here, because rowServeSize must already be the detached row
        ''' holding the ServeSizeID to search for.
        ''' </summary>
        Private Sub LoadByServeSizeID(ByVal startRow As Integer, ByVal maxRows As Integer)

            Dim cons As Boolean = ServeSizeSet.EnforceConstraints
            ServeSizeSet.ServeSize.BeginLoadData()
            ScanByServeSizeID(startRow, maxRows)
            ServeSizeSet.ServeSize.EndLoadData()
            ServeSizeSet.EnforceConstraints = cons
            If ServeSizeSet.ServeSize.Count > 0 Then
                rowServeSize = ServeSizeSet.ServeSize(ServeSizeSet.ServeSize.Count - 1)
            End If
        End Sub

        ''' <summary>
        ''' rowServeSize must already be the detached row holding the FoodID that ScanByFoodID
        ''' binds.
        ''' </summary>
        Private Sub LoadByFoodID(ByVal startRow As Integer, ByVal maxRows As Integer)

            Dim cons As Boolean = ServeSizeSet.EnforceConstraints
            ServeSizeSet.ServeSize.BeginLoadData()
            ScanByFoodID(startRow, maxRows)
            ServeSizeSet.ServeSize.EndLoadData()
            ServeSizeSet.EnforceConstraints = cons
            If ServeSizeSet.ServeSize.Count > 0 Then
                rowServeSize = ServeSizeSet.ServeSize(ServeSizeSet.ServeSize.Count - 1)
            End If
        End Sub

        Private Sub AddRowServesize()

            ' Every row added here came from CreateNewRowServesize right after the previous add,
            ' so no row is added twice.
            ServeSizeSet.ServeSize.AddServeSizeRow(rowServeSize)
        End Sub

        Private Sub OnServeSizeUpdated(ByVal e As ServeSizeEventArgs)
            ' ServeSizeUpdatedEvent is the delegate field Visual Basic declares for the event, and
            ' it is Nothing while no handler is attached.
            If Not (ServeSizeUpdatedEvent Is Nothing) Then
                RaiseEvent ServeSizeUpdated(Me, e)
            End If
        End Sub

        Private Sub OnServeSizeUpdating(ByVal e As ServeSizeEventArgs)
            If Not (ServeSizeUpdatingEvent Is Nothing) Then
                RaiseEvent ServeSizeUpdating(Me, e)
            End If
        End Sub

        ''' <summary>
        ''' Disposes the DataStore created by InitializeMembers. Public methods call it in a Finally
        ''' block or before throwing, so the store does not outlive the call.
        ''' </summary>
        Protected Sub Cleanup()
            dsDefault.Dispose()
        End Sub

        ''' <summary>
        ''' Resets the shared state between calls. The original-value fields get placeholder objects
        ''' until ReadRowServesize fills them.
        ''' </summary>
        Private Sub Initialize()
            resourceManager = DeKlarit.Utils.ResourceManager.Instance
            resourceManagerTables = New ResourceManager("Tables", Assembly.GetExecutingAssembly)

            RcdFound65 = 0
            scmdbuf = ""
            recordCount = 0
            _Gxremove = False
            m__MeasureOriginal = New Object
            m__GramWeightOriginal = New Object
            m__FoodIDOriginal = New Object
            IsModified = 0
            m_WhereString = ""
            ' A transaction the caller set through the Transaction property takes precedence over
            ' the one in the thread slot.
            If Transaction Is Nothing Then
                Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
            End If
        End Sub

        ''' <summary>
        ''' Carries the row and statement type to ServeSizeUpdating and ServeSizeUpdated handlers.
        ''' The row is the same object as rowServeSize, so changes a ServeSizeUpdating handler makes
        ''' to its columns are what gets bound into the statement.
        ''' </summary>
        Public Class ServeSizeEventArgs
            Inherits System.EventArgs

            Private m_statementType As StatementType
            Private m_dataRow As ServeSizeDataSet.ServeSizeRow

            Public Sub New(ByVal row As ServeSizeDataSet.ServeSizeRow, ByVal statementType As StatementType)
                m_dataRow = row
                m_statementType = statementType
            End Sub

            Public ReadOnly Property StatementType() As StatementType
                Get
                    Return m_statementType
                End Get
            End Property

            Public Property Row() As ServeSizeDataSet.ServeSizeRow
                Get
                    Return m_dataRow
                End Get
                Set(ByVal Value As ServeSizeDataSet.ServeSizeRow)
                    m_dataRow = Value
                End Set
            End Property
        End Class

        ''' <summary>
        ''' Thrown by Fill(dataSet, serveSizeID) when no row has the requested key.
        ''' </summary>
        <Serializable()> _
        Public Class ServeSizeNotFoundException
            Inherits Deklarit.DataNotFoundException
            Public Sub New()
            End Sub
            Public Sub New(message As String)
                MyBase.New(message)
            End Sub
            Public Sub New(message As String, inner As Exception)
                MyBase.New(message, inner)
            End Sub

            ''' <summary>
            ''' Serialization constructor; a serializable exception needs it to be rebuilt when
            ''' deserialized.
            ''' </summary>
            Protected Sub New( _
             info As System.Runtime.Serialization.SerializationInfo, _
             context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class

        ''' <summary>
        ''' Thrown when an insert or update fails on a FoodID that has no Food row.
        ''' </summary>
        <Serializable()> _
        Public Class FoodForeignKeyNotFoundException
            Inherits Deklarit.ForeignKeyNotFoundException
            Public Sub New()
            End Sub
            Public Sub New(message As String)
                MyBase.New(message)
            End Sub
            Public Sub New(message As String, inner As Exception)
                MyBase.New(message, inner)
            End Sub

            Protected Sub New( _
             info As System.Runtime.Serialization.SerializationInfo, _
             context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class

        ''' <summary>
        ''' Thrown when the database reports a foreign key error but the row's FoodID does exist in
        ''' Food.
        ''' </summary>
        <Serializable()> _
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

            Protected Sub New( _
             info As System.Runtime.Serialization.SerializationInfo, _
             context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class

        ''' <summary>
        ''' Thrown when the row to update or delete is locked by another session.
        ''' </summary>
        <Serializable()> _
        Public Class ServeSizeDataLockedException
            Inherits Deklarit.DataLockedException
            Public Sub New()
            End Sub
            Public Sub New(message As String)
                MyBase.New(message)
            End Sub
            Public Sub New(message As String, inner As Exception)
                MyBase.New(message, inner)
            End Sub

            Protected Sub New( _
             info As System.Runtime.Serialization.SerializationInfo, _
             context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class

        ''' <summary>
        ''' Thrown when the stored row is gone or differs from the values the DataSet loaded.
        ''' </summary>
        <Serializable()> _
        Public Class ServeSizeDataChangedException
            Inherits Deklarit.DataChangedException
            Public Sub New()
            End Sub
            Public Sub New(message As String)
                MyBase.New(message)
            End Sub
            Public Sub New(message As String, inner As Exception)
                MyBase.New(message, inner)
            End Sub

            Protected Sub New( _
             info As System.Runtime.Serialization.SerializationInfo, _
             context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class

        ''' <summary>
        ''' Thrown when a delete is refused because ClientFoodAnalysis still has rows with this
        ''' ServeSizeID.
        ''' </summary>
        <Serializable()> _
        Public Class ClientFoodAnalysisInvalidDeleteException
            Inherits Deklarit.InvalidDeleteException
            Public Sub New()
            End Sub
            Public Sub New(message As String)
                MyBase.New(message)
            End Sub
            Public Sub New(message As String, inner As Exception)
                MyBase.New(message, inner)
            End Sub

            Protected Sub New( _
             info As System.Runtime.Serialization.SerializationInfo, _
             context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class

        ''' <summary>
        ''' Signature shared by the ServeSizeUpdating and ServeSizeUpdated events; the sender is the
        ''' adapter.
        ''' </summary>
        Public Delegate Sub ServeSizeUpdateEventHandler(ByVal sender As Object, ByVal e As ServeSizeEventArgs)

    End Class
End Namespace
