' Moves rows of the ClientMedications table between a SQL Server database and a typed
' ClientMedicationsDataSet: it loads by key, by client or medication GUID, as a page or in full,
' and writes back added, changed and deleted rows. Each public operation builds a fresh data store
' and connection through InitializeMembers, then works through fields shared by all methods, such
' as rowClientMedications, the scan command and reader, and RcdFound23. It disposes the store
' through Cleanup in a Finally block. Loading brackets a Scan method with BeginLoadData and
' EndLoadData, and the scan fills one detached row at a time before adding it to the table.
' Writing runs in one database transaction per call, and each changed row is read for its original
' values, checked against the stored row, validated, announced, written and announced again, so
' calls on one instance must not overlap.
Imports System.Reflection
Imports System.Resources
Imports System.Data
Imports System.Data.Common
Imports System.Globalization
Imports System.Threading
Namespace MPBF.SQL
    ''' <summary>
    ''' Implements the plain IDataAdapter contract alongside the typed interface; the IDataAdapter
    ''' mapping and schema members return fixed values, while Fill and Update do the database work.
    ''' </summary>
    Public Class ClientMedicationsDataAdapter
        Implements System.Data.IDataAdapter, IClientMedicationsDataAdapter
        '****************************************************
        ' Constructors
        '****************************************************

        ' Private methods
        Private Sub InitializeMembers()
            ' Replaced with a new empty set on every call; the fill and update paths then point
            ' ClientMedicationsSet at the DataSet they were given, and the count methods never
            ' touch it.
            ClientMedicationsSet = New ClientMedicationsDataSet()
            ' Initialize resets the per-operation fields and, when Transaction is Nothing, takes
            ' it from the thread's named data slot before any connection is requested.
            Initialize()
            ' A new store is built for every operation and disposed by Cleanup, so connDefault and
            ' every command from it are only usable between InitializeMembers and the matching
            ' Cleanup. The transaction slot name given here is the same one Initialize reads.
            dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        End Sub

        '****************************************************
        ' Document level members
        '****************************************************
        Private ClientMedicationsSet As ClientMedicationsDataSet
        ''' <summary>
        ''' Transaction handed to every GetReadWriteConnection call. Once set, by the property or by
        ''' Initialize from the thread slot, it stays on this instance for later operations.
        ''' </summary>
        Private daCurrentTransaction As IDbTransaction
        ''' <summary>
        ''' The single row that scan, read and write steps all work on. Loading writes fetched
        ''' values into it before it is added; writing points it at each changed row in turn, or at
        ''' a copy of the original values for a deleted row.
        ''' </summary>
        Private rowClientMedications As ClientMedicationsDataSet.ClientMedicationsRow
        ''' <summary>
        ''' Column list shared by every scan query. Its order fixes the reader indexes 0 to 3 read
        ''' by ScanLoadClientmedications, so a column added or moved here must be matched there.
        ''' </summary>
        Private ReadOnly m_SelectString23 As String = "TM1.[ClientMedicationGUID], TM1.[MedicationNotes], TM1.[ClientGUID], TM1.[MedicationGUID]"
        ''' <summary>
        ''' Nothing until GetFillParameters runs; after that Fill(dataSet) reads the first
        ''' parameter's Value to choose between loading one record and loading all.
        ''' </summary>
        Private fillDataParameters As DbParameter()
        '****************************************************
        ' Public properties
        '****************************************************
        Public Property Transaction() As IDbTransaction
            Get
                Return daCurrentTransaction
            End Get
            Set(ByVal value As IDbTransaction)
                ' Setting Nothing lets the next Initialize take the transaction from the thread
                ' slot again.
                daCurrentTransaction = value
            End Set
        End Property

        ''' <summary>
        ''' NOT SUPPORTED
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
            Get
                ' The getter reports Passthrough on every read and the setter discards its value,
                ' so callers cannot change mapping behaviour.
                Return Data.MissingMappingAction.Passthrough
            End Get
            Set(ByVal value As MissingMappingAction)
                ' Do nothing
            End Set
        End Property

        ''' <summary>
        ''' NOT SUPPORTED
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
            Get
                ' Always Ignore; assignments are dropped.
                Return Data.MissingSchemaAction.Ignore
            End Get
            Set(ByVal value As MissingSchemaAction)
                ' Do nothing
            End Set
        End Property

        ''' <summary>
        ''' NOT SUPPORTED
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
            Get
                ' A new empty collection is made on each get, so mappings added to it are not kept
                ' and Fill never consults them.
                Dim mappingsCollection As New DataTableMappingCollection()
                Return mappingsCollection
            End Get
        End Property

        ''' <summary>
        ''' NOT SUPPORTED
        ''' </summary>
        ''' <param name="dataSet"></param>
        ''' <param name="schemaType"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As Data.SchemaType) As DataTable() Implements IDataAdapter.FillSchema
            ' Builds an array sized to the DataSet's current tables and copies them in; nothing is
            ' read from the database and schemaType is not used. With no tables the upper bound is
            ' -1, which gives an empty array.
            Dim dt(dataSet.Tables.Count - 1) As DataTable
            dataSet.Tables.CopyTo(dt, 0)
            Return dt
        End Function

        '****************************************************
        ' Fill by specific DataRecord
        '****************************************************

        ''' <summary>
        ''' Load and return values of type ClientMedicationsDataSet.ClientMedicationsRow in DataSet
        ''' </summary>
        ''' <param name="dataRecord"></param>
        ''' <param name="dataSet"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overridable Overloads Function Fill(ByVal dataSet As ClientMedicationsDataSet, ByVal dataRecord As IDataRecord) As Integer
            ' Only the ClientMedicationGUID column of the record is used; the Guid overload then
            ' queries the database, so a key absent there throws
            ' ClientMedicationsNotFoundException. A DBNull in that column fails the Guid
            ' conversion before any query runs.
            Return Fill(dataSet, CType(dataRecord.Item("ClientMedicationGUID"), Guid))
        End Function

        ''' <summary>
        ''' Load and return values of type ClientMedicationsDataSet.ClientMedicationsRow in DataSet
        ''' </summary>
        ''' <param name="dataRecord"></param>
        ''' <param name="dataSet"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overridable Overloads Function Fill(ByVal dataSet As ClientMedicationsDataSet, ByVal dataRecord As DataRow) As Integer
            ' Same path as the IDataRecord overload, reading the key from a DataRow of any table
            ' that has a ClientMedicationGUID column.
            Return Fill(dataSet, CType(dataRecord.Item("ClientMedicationGUID"), Guid))
        End Function

        '****************************************************
        ' Methods to fill rows from database
        '****************************************************


        ''' <summary>
        ''' Load and return values of type ClientMedicationsDataSet.ClientMedicationsRow in DataSet
        ''' </summary>
        ''' <param name="clientMedicationGUID"></param>
        ''' <param name="dataSet"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overridable Overloads Function Fill(ByVal dataSet As ClientMedicationsDataSet, ByVal clientMedicationGUID As Guid) As Integer Implements IClientMedicationsDataAdapter.Fill

            ' FillByClientMedicationGUID returns False when no row came back, which turns this
            ' into a load that requires the record to exist.
            If Not FillByClientMedicationGUID(dataSet, clientMedicationGUID) Then
                ' The message comes from the inex resource filled with the table name text from
                ' the Tables resources, formatted with the invariant culture.
                Throw New ClientMedicationsNotFoundException(String.Format(CultureInfo.InvariantCulture, m_resourceManager.GetString("inex"), resourceManagerTables.GetString("ClientMedications")))
            End If
            ' The result is always 0, not a count of loaded rows.
            Return 0
        End Function

        ''' <summary>
        ''' Refresh data in DataSet. Note that the DataSet will be brought to
        ''' AcceptChanges state after loading;
        ''' this may result in data loss, meaning that changes are accepted without
        ''' calling Update() first.
        ''' </summary>
        ''' <param name="dataSet"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overridable Overloads Function Fill(ByVal dataSet As ClientMedicationsDataSet) As Integer Implements IClientMedicationsDataAdapter.Fill
            ' After GetFillParameters has been called, this overload loads only the single record
            ' named by the parameter's Value, which must be a GUID or its text. An unset Value
            ' loads every record.
            If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
                ' Value.ToString must parse as a GUID, or the Guid constructor throws. The keyed
                ' overload then throws ClientMedicationsNotFoundException when no row has that
                ' key.
                Fill(dataSet, New Guid(fillDataParameters(0).Value.ToString))
            Else
                Try
                    ' A fresh store and connection for this load; the Finally below disposes the
                    ' store whether or not the load succeeds.
                    InitializeMembers()
                    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                    ClientMedicationsSet = dataSet
                    ' Start row 0 with maxRows -1 selects every row with no TOP or ROW_NUMBER
                    ' paging.
                    LoadChildClientmedications(0, -1)
                    ' Loaded rows are marked Unchanged, so a following Update sends nothing for
                    ' them.
                    dataSet.AcceptChanges()
                Finally
                    Cleanup()
                End Try
            End If
            Return 0
        End Function

        ''' <summary>
        ''' Loads the one row with the given key and reports whether it was found. The GUID is
        ''' placed in a new detached row because ScanByClientMedicationGUID takes its parameter
        ''' value from rowClientMedications; the scan then overwrites that same row with the fetched
        ''' columns and adds it to the table.
        ''' </summary>
        Public Overridable Function FillByClientMedicationGUID(ByVal dataSet As ClientMedicationsDataSet, ByVal clientMedicationGUID As Guid) As Boolean Implements IClientMedicationsDataAdapter.FillByClientMedicationGUID
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                ClientMedicationsSet = dataSet
                rowClientMedications = ClientMedicationsSet.ClientMedications.NewClientMedicationsRow()
                rowClientMedications.ClientMedicationGUID = clientMedicationGUID

                LoadByClientMedicationGUID(0, -1)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            ' RcdFound23 is 1 after LoadDataClientmedications when at least one row was added, and
            ' 0 otherwise, because the scan loop leaves it at 0 once the reader runs out.
            If RcdFound23 = 0 Then
                Return False
            Else
                Return True
            End If
        End Function
        ''' <summary>
        ''' Loads every row for one medication into dataSet. The result is always 0;
        ''' GetRecordCountByMedicationGUID gives the count.
        ''' </summary>
        Public Overridable Function FillByMedicationGUID(ByVal dataSet As ClientMedicationsDataSet, ByVal medicationGUID As Guid) As Integer Implements IClientMedicationsDataAdapter.FillByMedicationGUID
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                ClientMedicationsSet = dataSet
                rowClientMedications = ClientMedicationsSet.ClientMedications.NewClientMedicationsRow()
                ' Only MedicationGUID is set; the scan reads the filter value from this detached
                ' row.
                rowClientMedications.MedicationGUID = medicationGUID

                LoadByMedicationGUID(0, -1)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function

        ''' <summary>
        ''' Fill DataSet with specific page of clientMedications data
        ''' </summary>
        ''' <param name="startRow"></param>
        ''' <param name="maxRows"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overridable Function FillPageByMedicationGUID(ByVal dataSet As ClientMedicationsDataSet, ByVal medicationGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientMedicationsDataAdapter.FillPageByMedicationGUID
            ' Same as FillByMedicationGUID but passes the page bounds through; for example
            ' startRow 20 and maxRows 10 load matches 21 to 30 in ClientMedicationGUID order.
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                ClientMedicationsSet = dataSet
                rowClientMedications = ClientMedicationsSet.ClientMedications.NewClientMedicationsRow()
                rowClientMedications.MedicationGUID = medicationGUID

                LoadByMedicationGUID(startRow, maxRows)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function

        ''' <summary>
        ''' Opens and disposes its own store like the fills; no DataSet is touched.
        ''' </summary>
        Public Overridable Function GetRecordCountByMedicationGUID(ByVal medicationGUID As Guid) As Integer Implements IClientMedicationsDataAdapter.GetRecordCountByMedicationGUID
            Try
                InitializeMembers()
                Return GetInternalRecordCountByMedicationGUID(medicationGUID)
            Finally
                Cleanup()
            End Try
        End Function

        Private cmClientMedicationsSelect1 As Deklarit.Data.ReadWriteCommand
        Private ClientMedicationsSelect1 As IDataReader
        Private RcdFound23 As Short
        Private IsModified As Short
        Private Gx_mode As StatementType
        Private sMode23 As StatementType
        Private scmdbuf As String
        Private m_WhereString As String
        Private recordCount As Integer
        ''' <summary>
        ''' Runs a COUNT(*) with NOLOCK, so the figure can include rows from other uncommitted
        ''' transactions. The result passes through the shared recordCount field.
        ''' </summary>
        Private Function GetInternalRecordCountByMedicationGUID(ByVal medicationGUID As Guid) As Integer

            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            cmClientMedicationsSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [ClientMedications] WITH (NOLOCK) WHERE [MedicationGUID] = @MedicationGUID ", False)
            ' Parameters are added only when the command has none, so a command already carrying
            ' its parameter is not given a second one; index 0 below relies on there being exactly
            ' one.
            If cmClientMedicationsSelect1.IDbCommand.Parameters.Count = 0 Then
                cmClientMedicationsSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicationGUID", DbType.Guid))
            End If
            cmClientMedicationsSelect1.SetParameterGuid(0, medicationGUID)
            ClientMedicationsSelect1 = cmClientMedicationsSelect1.FetchData()
            ' A DBNull result is treated as 0.
            If ClientMedicationsSelect1.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = ClientMedicationsSelect1.GetInt32(0)
            End If
            ' Cleanup disposes only the store, so the reader is closed here.
            ClientMedicationsSelect1.Close()
            Return recordCount

        End Function

        ''' <summary>
        ''' Loads every row for one client, passing the GUID through a detached row as
        ''' FillByMedicationGUID does; always returns 0.
        ''' </summary>
        Public Overridable Function FillByClientGUID(ByVal dataSet As ClientMedicationsDataSet, ByVal clientGUID As Guid) As Integer Implements IClientMedicationsDataAdapter.FillByClientGUID
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                ClientMedicationsSet = dataSet
                rowClientMedications = ClientMedicationsSet.ClientMedications.NewClientMedicationsRow()
                rowClientMedications.ClientGUID = clientGUID

                LoadByClientGUID(0, -1)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function

        ''' <summary>
        ''' Fill DataSet with specific page of clientMedications data
        ''' </summary>
        ''' <param name="startRow"></param>
        ''' <param name="maxRows"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overridable Function FillPageByClientGUID(ByVal dataSet As ClientMedicationsDataSet, ByVal clientGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientMedicationsDataAdapter.FillPageByClientGUID
            ' startRow 0 with maxRows 5 becomes a TOP 5 query; any startRow above 0 switches to
            ' the ROW_NUMBER form, and a negative maxRows ignores startRow and loads every match.
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                ClientMedicationsSet = dataSet
                rowClientMedications = ClientMedicationsSet.ClientMedications.NewClientMedicationsRow()
                rowClientMedications.ClientGUID = clientGUID

                LoadByClientGUID(startRow, maxRows)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function

        ''' <summary>
        ''' Counts rows for one client with the same store lifecycle as
        ''' GetRecordCountByMedicationGUID.
        ''' </summary>
        Public Overridable Function GetRecordCountByClientGUID(ByVal clientGUID As Guid) As Integer Implements IClientMedicationsDataAdapter.GetRecordCountByClientGUID
            Try
                InitializeMembers()
                Return GetInternalRecordCountByClientGUID(clientGUID)
            Finally
                Cleanup()
            End Try
        End Function

        ''' <summary>
        ''' Command and reader kept in fields for the client count only.
        ''' </summary>
        Private cmClientMedicationsSelect2 As Deklarit.Data.ReadWriteCommand
        Private ClientMedicationsSelect2 As IDataReader
        ''' <summary>
        ''' Same shape as the medication count, filtered on ClientGUID.
        ''' </summary>
        Private Function GetInternalRecordCountByClientGUID(ByVal clientGUID As Guid) As Integer

            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            cmClientMedicationsSelect2 = connDefault.GetCommand("SELECT COUNT(*) FROM [ClientMedications] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ", False)
            If cmClientMedicationsSelect2.IDbCommand.Parameters.Count = 0 Then
                cmClientMedicationsSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
            End If
            cmClientMedicationsSelect2.SetParameterGuid(0, clientGUID)
            ClientMedicationsSelect2 = cmClientMedicationsSelect2.FetchData()
            If ClientMedicationsSelect2.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = ClientMedicationsSelect2.GetInt32(0)
            End If
            ClientMedicationsSelect2.Close()
            Return recordCount

        End Function

        '****************************************************
        ' Fill methods
        '****************************************************
        Public Overridable Overloads Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements IDataAdapter.Fill, IClientMedicationsDataAdapter.Fill
            ' A DataSet of any other type yields Nothing here and is filled through a merge.
            ClientMedicationsSet = TryCast(dataSet, ClientMedicationsDataSet)
            ' A typed set is filled directly and the typed overload's result, 0, is returned.
            If Not ClientMedicationsSet Is Nothing Then
                Return Fill(ClientMedicationsSet)
            Else
                ' For another DataSet type a temporary typed set is filled first, and Merge then
                ' copies its ClientMedications rows into dataSet, adding the table when dataSet
                ' lacks it.
                ClientMedicationsSet = New ClientMedicationsDataSet()
                Fill(ClientMedicationsSet)
                dataSet.Merge(ClientMedicationsSet)
                Return 0
            End If

        End Function

        ''' <summary>
        ''' Fill DataSet with specific page of Client Medications data
        ''' </summary>
        ''' <param name="startRow"></param>
        ''' <param name="maxRows"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overridable Function FillPage(ByVal dataSet As ClientMedicationsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientMedicationsDataAdapter.FillPage
            ' Pages over the whole table: the scan builds TOP or ROW_NUMBER SQL from startRow and
            ' maxRows, and a negative maxRows ignores startRow and loads every row.
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                ClientMedicationsSet = dataSet

                LoadChildClientmedications(startRow, maxRows)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function

        ''' <summary>
        ''' Return table record count by asking database
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overridable Function GetRecordCount() As Integer Implements IClientMedicationsDataAdapter.GetRecordCount
            ' Counts all rows in the table, opening and disposing its own store.
            Try
                InitializeMembers()
                Return GetInternalRecordCount()
            Finally
                Cleanup()
            End Try
        End Function

        Private cmClientMedicationsSelect3 As Deklarit.Data.ReadWriteCommand
        Private ClientMedicationsSelect3 As IDataReader
        ''' <summary>
        ''' The query has no parameters, so the command is used as returned.
        ''' </summary>
        Private Function GetInternalRecordCount() As Integer

            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            cmClientMedicationsSelect3 = connDefault.GetCommand("SELECT COUNT(*) FROM [ClientMedications] WITH (NOLOCK) ", False)

            ClientMedicationsSelect3 = cmClientMedicationsSelect3.FetchData()
            If ClientMedicationsSelect3.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = ClientMedicationsSelect3.GetInt32(0)
            End If
            ClientMedicationsSelect3.Close()

            Return recordCount

        End Function

        '****************************************************
        ' Return parameters info, used to support GEnerator Intelligence On Referential Integrity
        '****************************************************

        Public Overridable Function GetFillParameters() As IDataParameter() Implements IClientMedicationsDataAdapter.GetFillParameters
            ' Built once and cached, so the caller sets Value on the same object that
            ' Fill(dataSet) later reads.
            If fillDataParameters Is Nothing Then
                ' Created through the provider factory for System.Data.SqlClient, the same
                ' provider name given to the data store.
                Dim factory As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
                Dim param1 As DbParameter = factory.CreateParameter()
                param1.ParameterName = "ClientMedicationGUID"
                param1.DbType = DbType.Guid

                ' A one-element array; Fill(dataSet) reads only index 0.
                fillDataParameters = New DbParameter() {param1}

            End If

            Return fillDataParameters

        End Function

        '****************************************************
        ' Update methods
        '****************************************************
        Public Overridable Overloads Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update, IClientMedicationsDataAdapter.Update
            ' Runs first so that connDefault exists in both branches below.
            InitializeMembers()
            ClientMedicationsSet = TryCast(dataSet, ClientMedicationsDataSet)
            ' The connection is taken before the type check, so the Else branch still disposes the
            ' store through Cleanup.
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            If Not ClientMedicationsSet Is Nothing Then
                Try
                    ' All inserts, updates and deletes in this call share this one transaction on
                    ' connDefault.
                    connDefault.BeginTransaction()

                    ' Deleted rows are part of this enumeration too, since the table holds them
                    ' until AcceptChanges.
                    For Each clientMedicationsRow As ClientMedicationsDataSet.ClientMedicationsRow In ClientMedicationsSet.ClientMedications
                        rowClientMedications = clientMedicationsRow
                        ' Rows whose state shows no change are skipped without any database call.
                        If Deklarit.Data.Helpers.IsRowChanged(rowClientMedications) Then
                            ' Fills the original-value fields and _Gxremove, and for a deleted row
                            ' swaps rowClientMedications for a copy of its original values, so it
                            ' must run before the branch below.
                            ReadRowClientmedications()
                            ' Added rows are inserted; any other changed row is deleted when
                            ' _Gxremove is set and updated otherwise.
                            If rowClientMedications.RowState = DataRowState.Added Then
                                InsertClientmedications()
                            Else
                                If _Gxremove Then
                                    Delete()
                                Else
                                    UpdateClientmedications()
                                End If
                            End If
                        End If
                    Next clientMedicationsRow

                    ' Changes are accepted only after the commit. An exception while writing rows
                    ' or committing skips this, so the DataSet keeps its row states for a retry.
                    connDefault.Commit()

                    dataSet.AcceptChanges()
                Catch ex As Exception
                    ' Any failure, including a lock, concurrency, duplicate key or foreign key
                    ' exception or one thrown by an event handler, rolls back every row written
                    ' earlier in the same call.
                    connDefault.Rollback()
                    Throw ex
                Finally
                    Cleanup()
                End Try
            Else
                ' A Nothing data set ends here, and so does a DataSet of another type, which the
                ' TryCast above turns into Nothing.
                Cleanup()
                ' The message text comes from the nulldset resource.
                Throw New System.ArgumentException(m_resourceManager.GetString("nulldset"))
            End If
            ' Returns 0 rather than the number of rows written.
            Return 0
        End Function

        '****************************************************
        ' Batch level methods
        '****************************************************

        '****************************************************
        ' Level methods
        '****************************************************
        Private Sub LoadRowClientmedications()
            ' Adds the filled detached row to the table; the caller must create a new row before
            ' the next fetch so this one is not overwritten.
            AddRowClientmedications()
        End Sub
        ''' <summary>
        ''' Original column values of the row being written, compared with the stored row by
        ''' CheckOptimisticConcurrencyClientmedications.
        ''' </summary>
        Private m__MedicationNotesOriginal As Object
        Private m__ClientGUIDOriginal As Object
        Private m__MedicationGUIDOriginal As Object
        ''' <summary>
        ''' True while the row being written is a deleted one; Update uses it to choose Delete.
        ''' </summary>
        Private _Gxremove As Boolean
        '****************************************************
        ' ReadRow methods
        '****************************************************
        Private Sub ReadRowClientmedications()
            ' Gx_mode is derived from the row state and later passed to the Updating event and
            ' read by the concurrency check.
            Gx_mode = Deklarit.Utils.Mode.FromRowState(rowClientMedications.RowState)
            ' An added row has no Original version, so its current values stand in. Every other
            ' row, a deleted one included, is read through DataRowVersion.Original, the version
            ' ADO.NET still allows for deleted rows.
            If rowClientMedications.RowState <> DataRowState.Added Then
                m__MedicationNotesOriginal = rowClientMedications("MedicationNotes", DataRowVersion.Original)
                m__ClientGUIDOriginal = rowClientMedications("ClientGUID", DataRowVersion.Original)
                m__MedicationGUIDOriginal = rowClientMedications("MedicationGUID", DataRowVersion.Original)
            Else
                m__MedicationNotesOriginal = rowClientMedications("MedicationNotes")
                m__ClientGUIDOriginal = rowClientMedications("ClientGUID")
                m__MedicationGUIDOriginal = rowClientMedications("MedicationGUID")
            End If
            _Gxremove = rowClientMedications.RowState = DataRowState.Deleted
            If _Gxremove Then
                ' Reading current values of a deleted row throws in ADO.NET, so the following
                ' steps work on a row built from its original values; the key used by the DELETE
                ' comes from this copy.
                rowClientMedications = CType(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowClientMedications), ClientMedicationsDataSet.ClientMedicationsRow)
            End If
        End Sub

        '****************************************************
        ' CheckExtendedTable methods
        '****************************************************
        Private Sub CheckExtendedTableClientmedications()
            ' Insert and update refuse an empty GUID in any of the three key columns before any
            ' SQL runs; Delete does not call this check. Each message is built from the
            ' notnullempty resource and a fixed column label.
            If Guid.Empty.Equals(rowClientMedications.ClientMedicationGUID) Then
                Throw New Deklarit.EmptyNotAllowedException(String.Format(m_resourceManager.GetString("notnullempty"), "Client Medication GUID"))
            End If

            If Guid.Empty.Equals(rowClientMedications.ClientGUID) Then
                Throw New Deklarit.EmptyNotAllowedException(String.Format(m_resourceManager.GetString("notnullempty"), "Client GUID"))
            End If

            If Guid.Empty.Equals(rowClientMedications.MedicationGUID) Then
                Throw New Deklarit.EmptyNotAllowedException(String.Format(m_resourceManager.GetString("notnullempty"), "Medication GUID"))
            End If

        End Sub
        '****************************************************
        ' CheckIntegrityErrors methods
        '****************************************************
        Private Sub CheckIntegrityErrorsClientmedications()
            ' Called only after a write reported a foreign key error, to tell which parent row is
            ' missing. Client is checked first, so a row whose client and medication are both
            ' missing reports the client.
            Dim cmClient2 As Deklarit.Data.ReadWriteCommand = connDefault.GetCommand("SELECT [ClientGUID] FROM [Client] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ", False)
            If cmClient2.IDbCommand.Parameters.Count = 0 Then
                cmClient2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
            End If
            cmClient2.SetParameterGuid(0, rowClientMedications("ClientGUID"))
            Dim Client2 As IDataReader = cmClient2.FetchData()
            ' No row back means the ClientGUID does not exist in Client.
            If Not cmClient2.HasMoreRows Then
                Client2.Close()
                Throw New ClientForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, m_resourceManager.GetString("inex"), resourceManagerTables.GetString("Client")))
            End If
            Client2.Close()

            Dim cmMedications3 As Deklarit.Data.ReadWriteCommand = connDefault.GetCommand("SELECT [MedicationGUID] FROM [Medications] WITH (NOLOCK) WHERE [MedicationGUID] = @MedicationGUID ", False)
            If cmMedications3.IDbCommand.Parameters.Count = 0 Then
                cmMedications3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicationGUID", DbType.Guid))
            End If
            cmMedications3.SetParameterGuid(0, rowClientMedications("MedicationGUID"))
            Dim Medications3 As IDataReader = cmMedications3.FetchData()
            ' No row back means the MedicationGUID does not exist in Medications.
            If Not cmMedications3.HasMoreRows Then
                Medications3.Close()
                Throw New MedicationsForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, m_resourceManager.GetString("inex"), resourceManagerTables.GetString("Medications")))
            End If
            Medications3.Close()

            ' Reached when both parent rows exist, so the foreign key error is reported with the
            ' general refinterror message.
            Throw New ForeignKeyNotFoundException(m_resourceManager.GetString("refinterror"))

        End Sub
        '****************************************************
        ' GetByPrimaryKey methods
        '****************************************************
        Private Sub GetByPrimaryKey()
            ' Reads the stored row for the key in rowClientMedications back into that same row,
            ' setting RcdFound23 to 1 when found and 0 otherwise.
            Dim cmClientMedications1 As Deklarit.Data.ReadWriteCommand = connDefault.GetCommand("SELECT [ClientMedicationGUID], [MedicationNotes], [ClientGUID], [MedicationGUID] FROM [ClientMedications] WITH (NOLOCK) WHERE [ClientMedicationGUID] = @ClientMedicationGUID ", False)
            If cmClientMedications1.IDbCommand.Parameters.Count = 0 Then
                cmClientMedications1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientMedicationGUID", DbType.Guid))
            End If
            cmClientMedications1.SetParameterGuid(0, rowClientMedications("ClientMedicationGUID"))
            Dim ClientMedications1 As IDataReader = cmClientMedications1.FetchData()
            If cmClientMedications1.HasMoreRows Then
                RcdFound23 = 1
                ' Columns are read by index in SELECT order: 0 key, 1 notes, 2 client, 3
                ' medication.
                rowClientMedications("ClientMedicationGUID") = dsDefault.Db.GetGuidNE(ClientMedications1, 0)
                rowClientMedications("MedicationNotes") = dsDefault.Db.GetString(ClientMedications1, 1)
                rowClientMedications("ClientGUID") = dsDefault.Db.GetGuidNE(ClientMedications1, 2)
                rowClientMedications("MedicationGUID") = dsDefault.Db.GetGuidNE(ClientMedications1, 3)
                sMode23 = Gx_mode
                Gx_mode = StatementType.Select
                Gx_mode = sMode23
            Else
                RcdFound23 = 0
            End If
            ClientMedications1.Close()
        End Sub
        '****************************************************
        ' CheckOptimisticConcurrency methods
        '****************************************************
        Private Sub CheckOptimisticConcurrencyClientmedications()
            ' Only non-insert statements are checked, since a new row has no stored version to
            ' compare with.
            If Gx_mode <> StatementType.Insert Then
                ' UPDLOCK holds the stored row inside the write transaction, so it cannot change
                ' between this comparison and the following UPDATE or DELETE.
                Dim cmClientMedications2 As Deklarit.Data.ReadWriteCommand = connDefault.GetCommand("SELECT [ClientMedicationGUID], [MedicationNotes], [ClientGUID], [MedicationGUID] FROM [ClientMedications] WITH (UPDLOCK) WHERE [ClientMedicationGUID] = @ClientMedicationGUID ", False)
                If cmClientMedications2.IDbCommand.Parameters.Count = 0 Then
                    cmClientMedications2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientMedicationGUID", DbType.Guid))
                End If
                cmClientMedications2.SetParameterGuid(0, rowClientMedications("ClientMedicationGUID"))
                Dim ClientMedications2 As IDataReader = cmClientMedications2.FetchData()
                ' A lock reported by the command raises ClientMedicationsDataLockedException
                ' before any comparison is made.
                If cmClientMedications2.Locked Then
                    ClientMedications2.Close()
                    Throw New ClientMedicationsDataLockedException(String.Format(CultureInfo.InvariantCulture, m_resourceManager.GetString("lock"), resourceManagerTables.GetString("ClientMedications")))
                End If
                ' The write goes ahead only when the row still exists and notes, client and
                ' medication all equal the originals; notes loaded as A but now stored as B throw
                ' ClientMedicationsDataChangedException, and so does a row that has since been
                ' deleted.
                If (cmClientMedications2.HasMoreRows) AndAlso
                    (Deklarit.Utils.StringUtil.ObjectStringEquals(m__MedicationNotesOriginal, dsDefault.Db.GetString(ClientMedications2, 1))) AndAlso
                    (m__ClientGUIDOriginal.Equals(dsDefault.Db.GetGuidNE(ClientMedications2, 2))) AndAlso
                    (m__MedicationGUIDOriginal.Equals(dsDefault.Db.GetGuidNE(ClientMedications2, 3))) Then
                    ClientMedications2.Close()
                Else
                    ClientMedications2.Close()
                    Throw New ClientMedicationsDataChangedException(String.Format(CultureInfo.InvariantCulture, m_resourceManager.GetString("waschg"), resourceManagerTables.GetString("ClientMedications")))
                End If
            End If
        End Sub
        '****************************************************
        ' Insert methods
        ' If any blob field exists, do a FOR EACH on the
        ' TBL file, and copy gxblob to Tablename, see
        ' Categories for an example
        '****************************************************
        Private Sub InsertClientmedications()
            ' Order matters: concurrency, then empty-GUID validation, then the Updating event, all
            ' before the INSERT, so handlers see only rows that passed validation and can still
            ' stop the write by throwing, which rolls back the transaction.
            CheckOptimisticConcurrencyClientmedications()
            CheckExtendedTableClientmedications()
            AfterConfirmClientmedications()

            Dim cmClientMedicationsInsert As Deklarit.Data.ReadWriteCommand = connDefault.GetCommand("INSERT INTO [ClientMedications] ([ClientMedicationGUID], [MedicationNotes], [ClientGUID], [MedicationGUID]) VALUES (@ClientMedicationGUID, @MedicationNotes, @ClientGUID, @MedicationGUID)", False)
            If cmClientMedicationsInsert.IDbCommand.Parameters.Count = 0 Then
                cmClientMedicationsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientMedicationGUID", DbType.Guid))
                ' Notes are sent as a non-Unicode string sized 250.
                cmClientMedicationsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicationNotes", DbType.AnsiString, 250))
                cmClientMedicationsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
                cmClientMedicationsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicationGUID", DbType.Guid))
            End If
            ' Both the foreign key and duplicate key bits are set; the DupKey and ForeignKeyError
            ' checks below read the outcome of ExecuteStmt.
            cmClientMedicationsInsert.ErrorMask = cmClientMedicationsInsert.ErrorMask Or Deklarit.Data.ErrorMask.DK_FK
            cmClientMedicationsInsert.ErrorMask = cmClientMedicationsInsert.ErrorMask Or Deklarit.Data.ErrorMask.DK_DK
            ' Parameter indexes follow the order the parameters were added, which matches the
            ' VALUES list.
            cmClientMedicationsInsert.SetParameterGuid(0, rowClientMedications("ClientMedicationGUID"))
            cmClientMedicationsInsert.SetParameter(1, rowClientMedications("MedicationNotes"))
            cmClientMedicationsInsert.SetParameterGuid(2, rowClientMedications("ClientGUID"))
            cmClientMedicationsInsert.SetParameterGuid(3, rowClientMedications("MedicationGUID"))
            cmClientMedicationsInsert.ExecuteStmt()

            ' An existing ClientMedicationGUID is reported as
            ' ClientMedicationsDuplicateKeyException with the noupdate message.
            If cmClientMedicationsInsert.DupKey Then
                Throw New ClientMedicationsDuplicateKeyException(m_resourceManager.GetString("noupdate"))
            End If
            If cmClientMedicationsInsert.ForeignKeyError Then
                CheckIntegrityErrorsClientmedications()
            End If
            ' Updated is raised after the statement and its checks succeed but before the commit,
            ' so a later row's failure can still roll this one back.
            OnClientMedicationsUpdated(New ClientMedicationsEventArgs(rowClientMedications, StatementType.Insert))
            EndLevelClientmedications()
        End Sub
        '****************************************************
        ' Update methods
        ' If any blob field exists, do a FOR EACH on the
        ' TBL file, and copy gxblob to Tablename if not null
        ' see Categories for an example
        '****************************************************
        Private Sub UpdateClientmedications()
            ' Same order of checks and the same Updating event as the insert.
            CheckOptimisticConcurrencyClientmedications()
            CheckExtendedTableClientmedications()
            AfterConfirmClientmedications()

            ' ClientMedicationGUID appears only in the WHERE clause, as the fourth parameter added
            ' below.
            Dim cmClientMedicationsUpdate As Deklarit.Data.ReadWriteCommand = connDefault.GetCommand("UPDATE [ClientMedications] SET [MedicationNotes]=@MedicationNotes, [ClientGUID]=@ClientGUID, [MedicationGUID]=@MedicationGUID  WHERE [ClientMedicationGUID] = @ClientMedicationGUID", False)
            If cmClientMedicationsUpdate.IDbCommand.Parameters.Count = 0 Then
                cmClientMedicationsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicationNotes", DbType.AnsiString, 250))
                cmClientMedicationsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
                cmClientMedicationsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicationGUID", DbType.Guid))
                cmClientMedicationsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientMedicationGUID", DbType.Guid))
            End If
            ' Only the foreign key bit is set, and this path has no duplicate key check.
            cmClientMedicationsUpdate.ErrorMask = cmClientMedicationsUpdate.ErrorMask Or Deklarit.Data.ErrorMask.DK_FK
            cmClientMedicationsUpdate.SetParameter(0, rowClientMedications("MedicationNotes"))
            cmClientMedicationsUpdate.SetParameterGuid(1, rowClientMedications("ClientGUID"))
            cmClientMedicationsUpdate.SetParameterGuid(2, rowClientMedications("MedicationGUID"))
            cmClientMedicationsUpdate.SetParameterGuid(3, rowClientMedications("ClientMedicationGUID"))
            cmClientMedicationsUpdate.ExecuteStmt()
            If cmClientMedicationsUpdate.ForeignKeyError Then
                CheckIntegrityErrorsClientmedications()
            End If
            OnClientMedicationsUpdated(New ClientMedicationsEventArgs(rowClientMedications, StatementType.Update))
            EndLevelClientmedications()
        End Sub
        '****************************************************
        ' Delete methods
        '****************************************************

        Private Sub Delete()
            ' Gx_mode is forced to Delete so the concurrency check runs and the Updating event
            ' reports a delete.
            Gx_mode = StatementType.Delete
            CheckOptimisticConcurrencyClientmedications()
            ' No empty-GUID validation runs for deletes.
            AfterConfirmClientmedications()

            Dim cmClientMedicationsDelete As Deklarit.Data.ReadWriteCommand = connDefault.GetCommand("DELETE FROM [ClientMedications]  WHERE [ClientMedicationGUID] = @ClientMedicationGUID", False)
            If cmClientMedicationsDelete.IDbCommand.Parameters.Count = 0 Then
                cmClientMedicationsDelete.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientMedicationGUID", DbType.Guid))
            End If
            cmClientMedicationsDelete.ErrorMask = cmClientMedicationsDelete.ErrorMask Or Deklarit.Data.ErrorMask.DK_FK
            cmClientMedicationsDelete.SetParameterGuid(0, rowClientMedications("ClientMedicationGUID"))
            cmClientMedicationsDelete.ExecuteStmt()
            OnClientMedicationsUpdated(New ClientMedicationsEventArgs(rowClientMedications, StatementType.Delete))
            ' Called on the copy made by ReadRowClientmedications, after the Updated event has
            ' received it; the row in the table is already marked deleted.
            rowClientMedications.Delete()
            sMode23 = Gx_mode
            Gx_mode = StatementType.Delete
            EndLevelClientmedications()
            Gx_mode = sMode23
        End Sub
        '****************************************************
        ' EndLevel methods
        '****************************************************
        Private Sub EndLevelClientmedications()
            'Note: nothing to do for this case: no children, no UPDATE for vars, no vartables
            IsModified = 0
        End Sub
        '****************************************************
        ' Scan methods
        '****************************************************
        Private cmClientMedicationsSelect6 As Deklarit.Data.ReadWriteCommand
        ''' <summary>
        ''' Command and reader shared by every scan method and by ScanNext and ScanEnd, so only one
        ''' scan can be open at a time.
        ''' </summary>
        Private ClientMedicationsSelect6 As IDataReader
        ''' <summary>
        ''' Builds the SELECT for one key and fills rows through LoadDataClientmedications. A
        ''' negative maxRows selects all matches; startRow 0 uses TOP; a higher startRow wraps the
        ''' query in ROW_NUMBER and keeps positions startRow+1 through startRow+maxRows, so startRow
        ''' 20 and maxRows 10 keep 21 to 30.
        ''' </summary>
        Private Sub ScanByClientMedicationGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = " WHERE TM1.[ClientMedicationGUID] = @ClientMedicationGUID"
            If (maxRows >= 0) Then
                If (startRow = 0) Then
                    ' Only integers are joined into the SQL text; the filter value goes through
                    ' the parameter.
                    scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString23 + "  FROM [ClientMedications] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ClientMedicationGUID]"
                Else
                    scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString23 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientMedicationGUID] ) AS DK_PAGENUM   FROM [ClientMedications] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
                End If
            Else
                scmdbuf = "SELECT " + m_SelectString23 + " FROM [ClientMedications] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ClientMedicationGUID] "
            End If

            cmClientMedicationsSelect6 = connDefault.GetCommand(scmdbuf, False)
            If cmClientMedicationsSelect6.IDbCommand.Parameters.Count = 0 Then
                cmClientMedicationsSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientMedicationGUID", DbType.Guid))
            End If
            ' The filter value is read from rowClientMedications, which the caller must have
            ' created and keyed beforehand.
            cmClientMedicationsSelect6.SetParameterGuid(0, rowClientMedications("ClientMedicationGUID"))
            ClientMedicationsSelect6 = cmClientMedicationsSelect6.FetchData()

            ' Reset so that ScanLoadClientmedications sets it to 1 only when the reader returned a
            ' row.
            RcdFound23 = 0
            ScanLoadClientmedications()

            ' maxRows bounds the loop; with -1 the count never matches it and every fetched row is
            ' loaded.
            LoadDataClientmedications(maxRows)
        End Sub

        ''' <summary>
        ''' Same SQL forms as the key scan, filtered on MedicationGUID and still ordered by
        ''' ClientMedicationGUID, so page boundaries follow that order.
        ''' </summary>
        Private Sub ScanByMedicationGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = " WHERE TM1.[MedicationGUID] = @MedicationGUID"
            If (maxRows >= 0) Then
                If (startRow = 0) Then
                    scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString23 + "  FROM [ClientMedications] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ClientMedicationGUID]"
                Else
                    scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString23 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientMedicationGUID] ) AS DK_PAGENUM   FROM [ClientMedications] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
                End If
            Else
                scmdbuf = "SELECT " + m_SelectString23 + " FROM [ClientMedications] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ClientMedicationGUID] "
            End If

            cmClientMedicationsSelect6 = connDefault.GetCommand(scmdbuf, False)
            If cmClientMedicationsSelect6.IDbCommand.Parameters.Count = 0 Then
                cmClientMedicationsSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicationGUID", DbType.Guid))
            End If
            cmClientMedicationsSelect6.SetParameterGuid(0, rowClientMedications("MedicationGUID"))
            ClientMedicationsSelect6 = cmClientMedicationsSelect6.FetchData()

            RcdFound23 = 0
            ScanLoadClientmedications()

            LoadDataClientmedications(maxRows)
        End Sub

        ''' <summary>
        ''' Same SQL forms, filtered on ClientGUID.
        ''' </summary>
        Private Sub ScanByClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = " WHERE TM1.[ClientGUID] = @ClientGUID"
            If (maxRows >= 0) Then
                If (startRow = 0) Then
                    scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString23 + "  FROM [ClientMedications] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ClientMedicationGUID]"
                Else
                    scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString23 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientMedicationGUID] ) AS DK_PAGENUM   FROM [ClientMedications] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
                End If
            Else
                scmdbuf = "SELECT " + m_SelectString23 + " FROM [ClientMedications] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ClientMedicationGUID] "
            End If

            cmClientMedicationsSelect6 = connDefault.GetCommand(scmdbuf, False)
            If cmClientMedicationsSelect6.IDbCommand.Parameters.Count = 0 Then
                cmClientMedicationsSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
            End If
            cmClientMedicationsSelect6.SetParameterGuid(0, rowClientMedications("ClientGUID"))
            ClientMedicationsSelect6 = cmClientMedicationsSelect6.FetchData()

            RcdFound23 = 0
            ScanLoadClientmedications()

            LoadDataClientmedications(maxRows)
        End Sub

        ''' <summary>
        ''' Unfiltered scan over the whole table; with m_WhereString empty the SQL has no WHERE and
        ''' no parameter is added or set.
        ''' </summary>
        Private Sub ScanStartClientmedications(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = ""
            If (maxRows >= 0) Then
                If (startRow = 0) Then
                    scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString23 + "  FROM [ClientMedications] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ClientMedicationGUID]"
                Else
                    scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString23 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientMedicationGUID] ) AS DK_PAGENUM   FROM [ClientMedications] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
                End If
            Else
                scmdbuf = "SELECT " + m_SelectString23 + " FROM [ClientMedications] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ClientMedicationGUID] "
            End If
            cmClientMedicationsSelect6 = connDefault.GetCommand(scmdbuf, False)
            ClientMedicationsSelect6 = cmClientMedicationsSelect6.FetchData()

            RcdFound23 = 0
            ScanLoadClientmedications()
            LoadDataClientmedications(maxRows)
        End Sub
        Private Sub ScanNextClientmedications()
            ' Read advances the reader and its result becomes HasMoreRows, which
            ' ScanLoadClientmedications checks before reading columns.
            cmClientMedicationsSelect6.HasMoreRows = ClientMedicationsSelect6.Read()
            RcdFound23 = 0
            ScanLoadClientmedications()
        End Sub
        ''' <summary>
        ''' Writes the current reader row into rowClientMedications and sets RcdFound23 to 1; when
        ''' no row is available both are left as they were, so callers reset RcdFound23 to 0 first.
        ''' </summary>
        Private Sub ScanLoadClientmedications()
            Gx_mode = StatementType.Select
            If cmClientMedicationsSelect6.HasMoreRows Then
                RcdFound23 = 1
                rowClientMedications("ClientMedicationGUID") = dsDefault.Db.GetGuidNE(ClientMedicationsSelect6, 0)
                rowClientMedications("MedicationNotes") = dsDefault.Db.GetString(ClientMedicationsSelect6, 1)
                rowClientMedications("ClientGUID") = dsDefault.Db.GetGuidNE(ClientMedicationsSelect6, 2)
                rowClientMedications("MedicationGUID") = dsDefault.Db.GetGuidNE(ClientMedicationsSelect6, 3)
            End If
        End Sub
        Private Sub ScanEndClientmedications()
            ' Closes the shared reader; LoadDataClientmedications calls this on every path,
            ' including when no row was found.
            ClientMedicationsSelect6.Close()
        End Sub
        '****************************************************
        ' AfterTrn and BeforeTrn methods
        '****************************************************
        Private Sub AfterConfirmClientmedications()
            ' Handlers receive the row and Gx_mode before the SQL runs; an exception thrown by a
            ' handler stops that row and, inside Update, rolls back the transaction.
            OnClientMedicationsUpdating(New ClientMedicationsEventArgs(rowClientMedications, Gx_mode))
        End Sub
        ''' <summary>
        ''' Instantiate a new child ClientMedications row and add to data set
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub CreateNewRowClientmedications()
            ' The new row stays detached until AddRowClientmedications adds it.
            rowClientMedications = ClientMedicationsSet.ClientMedications.NewClientMedicationsRow()
        End Sub
        ''' <summary>
        ''' A detached row must exist before the scan because ScanLoadClientmedications writes into
        ''' rowClientMedications. EnforceConstraints is saved before BeginLoadData and put back
        ''' after EndLoadData, keeping the DataSet's own setting.
        ''' </summary>
        Private Sub LoadChildClientmedications(ByVal startRow As Integer, ByVal maxRows As Integer)
            CreateNewRowClientmedications()
            Dim addConstraints As Boolean = ClientMedicationsSet.EnforceConstraints
            ClientMedicationsSet.ClientMedications.BeginLoadData()
            ScanStartClientmedications(startRow, maxRows)
            ClientMedicationsSet.ClientMedications.EndLoadData()
            ClientMedicationsSet.EnforceConstraints = addConstraints
        End Sub
        ''' <summary>
        ''' Load Data until maxRows is reached. If maxrows is reached the record cursor is left open by intention
        '''  If no record is found the recordcursor is also close by intention
        ''' </summary>
        ''' <param name="maxRows"></param>
        ''' <remarks></remarks>
        Private Sub LoadDataClientmedications(ByVal maxRows As Integer)
            ' Counts the rows added in this call, for comparison with maxRows.
            Dim rowCount As Integer = 0
            If RcdFound23 <> 0 Then
                ScanLoadClientmedications()
                ' Each pass adds the filled row, creates a fresh detached row and fetches the next
                ' record. With maxRows 3 over 5 matches the loop adds 3 rows and stops; with -1 it
                ' stops only when Read returns False.
                Do While (RcdFound23 <> 0 AndAlso rowCount <> maxRows)
                    rowCount += 1
                    LoadRowClientmedications()
                    CreateNewRowClientmedications()
                    ScanNextClientmedications()
                Loop
            End If
            ' A stop at maxRows leaves RcdFound23 at 1 already; this also sets it to 1 when the
            ' reader ran out after at least one row, where ScanNextClientmedications had reset it
            ' to 0.
            If (rowCount > 0) Then
                RcdFound23 = 1
            End If
            ScanEndClientmedications()
            ' The last detached row created in the loop is never added; rowClientMedications is
            ' pointed back at the table's last row, which may be one that was there before this
            ' load.
            If ClientMedicationsSet.ClientMedications.Count > 0 Then
                rowClientMedications = ClientMedicationsSet.ClientMedications(ClientMedicationsSet.ClientMedications.Count - 1)
            End If
        End Sub

        ''' <summary>
        ''' Keyed load with the same EnforceConstraints save and restore as
        ''' LoadChildClientmedications; the caller has already created rowClientMedications holding
        ''' the filter value.
        ''' </summary>
        Private Sub LoadByClientMedicationGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim addConstraints As Boolean = ClientMedicationsSet.EnforceConstraints
            ClientMedicationsSet.ClientMedications.BeginLoadData()
            ScanByClientMedicationGUID(startRow, maxRows)
            ClientMedicationsSet.ClientMedications.EndLoadData()
            ClientMedicationsSet.EnforceConstraints = addConstraints
            If ClientMedicationsSet.ClientMedications.Count > 0 Then
                rowClientMedications = ClientMedicationsSet.ClientMedications(ClientMedicationsSet.ClientMedications.Count - 1)
            End If
        End Sub
        ''' <summary>
        ''' Client-filtered counterpart of LoadByClientMedicationGUID, with the same ordering of
        ''' load-mode and constraint steps.
        ''' </summary>
        Private Sub LoadByClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim addConstraints As Boolean = ClientMedicationsSet.EnforceConstraints
            ClientMedicationsSet.ClientMedications.BeginLoadData()
            ScanByClientGUID(startRow, maxRows)
            ClientMedicationsSet.ClientMedications.EndLoadData()
            ClientMedicationsSet.EnforceConstraints = addConstraints
            If ClientMedicationsSet.ClientMedications.Count > 0 Then
                rowClientMedications = ClientMedicationsSet.ClientMedications(ClientMedicationsSet.ClientMedications.Count - 1)
            End If
        End Sub
        ''' <summary>
        ''' Medication-filtered counterpart of LoadByClientMedicationGUID, with the same ordering of
        ''' load-mode and constraint steps.
        ''' </summary>
        Private Sub LoadByMedicationGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim addConstraints As Boolean = ClientMedicationsSet.EnforceConstraints
            ClientMedicationsSet.ClientMedications.BeginLoadData()
            ScanByMedicationGUID(startRow, maxRows)
            ClientMedicationsSet.ClientMedications.EndLoadData()
            ClientMedicationsSet.EnforceConstraints = addConstraints
            If ClientMedicationsSet.ClientMedications.Count > 0 Then
                rowClientMedications = ClientMedicationsSet.ClientMedications(ClientMedicationsSet.ClientMedications.Count - 1)
            End If
        End Sub

        Private Sub AddRowClientmedications()
            ' Rows are added while the table is in the load mode set by BeginLoadData in the
            ' calling Load method.
            ClientMedicationsSet.ClientMedications.AddClientMedicationsRow(rowClientMedications)
        End Sub
#Region "Events"
        '****************************************************
        ' Event source code
        '****************************************************
        ''' <summary>
        ''' ClientMedicationsUpdated event signature. This event is triggered after any succesful
        ''' update on the data source (Insert, Delete and Update)
        ''' </summary>
        ''' <param name="sender">Data adapter which runs the Update command</param>
        ''' <param name="e">Event arguments: DataRow being updated and its statement type</param>
        ''' <remarks></remarks>
        Public Delegate Sub ClientMedicationsUpdateEventHandler(ByVal sender As Object, ByVal e As ClientMedicationsEventArgs)

        ''' <summary>
        ''' ClientMedicationsUpdated event. This event is triggered after any succesful
        ''' update on the data source (Insert, Delete and Update)
        ''' </summary>
        ''' <remarks></remarks>
        Public Event ClientMedicationsUpdated As ClientMedicationsUpdateEventHandler

        ''' <summary>
        ''' ClientMedicationsUpdate event triggering method. This method will throw the
        ''' ClientMedicationsUpdated event for every updated record in a batch
        ''' update
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub OnClientMedicationsUpdated(ByVal e As ClientMedicationsEventArgs)
            ' ClientMedicationsUpdatedEvent is the delegate field Visual Basic creates for the
            ' event; it is Nothing while no handler is attached.
            If Not ClientMedicationsUpdatedEvent Is Nothing Then
                RaiseEvent ClientMedicationsUpdated(Me, e)
            End If
        End Sub

        ''' <summary>
        ''' ClientMedicationsUpdating event. This event is triggered before any update on
        ''' the data source (Insert, Delete and Update)
        ''' </summary>
        ''' <remarks></remarks>
        Public Event ClientMedicationsUpdating As ClientMedicationsUpdateEventHandler

        ''' <summary>
        ''' ClientMedicationsUpdating event triggering method. This method will throw the
        ''' ClientMedicationsUpdating event for every record being updated in a batch
        ''' update
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub OnClientMedicationsUpdating(ByVal e As ClientMedicationsEventArgs)
            ' Same check on the delegate field behind the Updating event.
            If Not ClientMedicationsUpdatingEvent Is Nothing Then
                RaiseEvent ClientMedicationsUpdating(Me, e)
            End If
        End Sub

        ''' <summary>
        ''' Event arguments passed to clients when events are thrown
        ''' </summary>
        ''' <remarks></remarks>
        Public Class ClientMedicationsEventArgs
            Inherits System.EventArgs
            ''' <summary>
            ''' Set once by the constructor; StatementType has no setter, while Row can be replaced.
            ''' </summary>
            Private m_statementType As StatementType
            Private m_dataRow As ClientMedicationsDataSet.ClientMedicationsRow

            ''' <summary>
            ''' Build a ClientMedicationsEventArgs object based on the updated/deleted
            ''' row and the Statement type
            ''' </summary>
            ''' <param name="row"></param>
            ''' <param name="statementType"></param>
            ''' <remarks></remarks>
            Public Sub New(ByVal row As ClientMedicationsDataSet.ClientMedicationsRow, ByVal statementType As StatementType)
                Me.m_dataRow = row
                Me.m_statementType = statementType
            End Sub
            ''' <summary>
            ''' Get the Statement-Type of the event
            ''' </summary>
            ''' <value></value>
            ''' <returns></returns>
            ''' <remarks></remarks>
            Public ReadOnly Property StatementType() As StatementType
                Get
                    Return m_statementType
                End Get
            End Property

            ''' <summary>
            ''' Get or set the DataRow being updated
            ''' </summary>
            ''' <value></value>
            ''' <returns></returns>
            ''' <remarks></remarks>
            Public Property Row() As ClientMedicationsDataSet.ClientMedicationsRow
                Get
                    Return Me.m_dataRow
                End Get
                Set(ByVal Value As ClientMedicationsDataSet.ClientMedicationsRow)
                    ' Replacing Row changes only this argument object; the adapter builds a new
                    ' one for each event and never reads it back.
                    Me.m_dataRow = Value
                End Set
            End Property
        End Class

        ''' <summary>
        ''' Thrown by Fill(dataSet, Guid) when no row has the requested key. Every exception class
        ''' here has the same four constructors and adds no members.
        ''' </summary>
        <Serializable()> Public Class ClientMedicationsNotFoundException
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
            'A constructor is needed for serialization when an 
            'exception propagates from a remoting server to the client. 
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
            ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub

        End Class

        ''' <summary>
        ''' Thrown when a written row's ClientGUID has no row in Client.
        ''' </summary>
        <Serializable()> Public Class ClientForeignKeyNotFoundException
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
            'A constructor is needed for serialization when an 
            'exception propagates from a remoting server to the client. 
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
            ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub

        End Class

        ''' <summary>
        ''' Thrown when a written row's MedicationGUID has no row in Medications.
        ''' </summary>
        <Serializable()> Public Class MedicationsForeignKeyNotFoundException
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
            'A constructor is needed for serialization when an 
            'exception propagates from a remoting server to the client. 
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
            ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub

        End Class

        ''' <summary>
        ''' Shares its name with the base class it inherits, so inside this adapter the unqualified
        ''' name refers to this nested class; raised after both parent lookups succeed.
        ''' </summary>
        <Serializable()> Public Class ForeignKeyNotFoundException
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
            'A constructor is needed for serialization when an 
            'exception propagates from a remoting server to the client. 
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
            ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub

        End Class
        ''' <summary>
        ''' Thrown by the concurrency check when the stored row is reported locked.
        ''' </summary>
        <Serializable()> Public Class ClientMedicationsDataLockedException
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
            'A constructor is needed for serialization when an 
            'exception propagates from a remoting server to the client. 
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
            ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub

        End Class

        ''' <summary>
        ''' Thrown when the stored row is gone or differs from the written row's original values.
        ''' </summary>
        <Serializable()> Public Class ClientMedicationsDataChangedException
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
            'A constructor is needed for serialization when an 
            'exception propagates from a remoting server to the client. 
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
            ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub

        End Class

        ''' <summary>
        ''' Thrown when an insert hits an existing ClientMedicationGUID.
        ''' </summary>
        <Serializable()> Public Class ClientMedicationsDuplicateKeyException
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
            'A constructor is needed for serialization when an 
            'exception propagates from a remoting server to the client. 
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
            ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub

        End Class
#End Region


        ''' <summary>
        ''' Frees unmanaged resources
        ''' </summary>
        ''' <remarks></remarks>
        Protected Sub Cleanup()
            ' Disposes the per-operation store; connDefault and any reader taken from it are not
            ' used again until InitializeMembers builds a new store.
            dsDefault.Dispose()
        End Sub

        ''' <summary>
        ''' Rebuilt by every InitializeMembers call and disposed by every Cleanup.
        ''' </summary>
        Private dsDefault As Deklarit.Data.DataStore
        ''' <summary>
        ''' Source of the shared message texts such as inex, lock, waschg and notnullempty.
        ''' </summary>
        Private m_resourceManager As ResourceManager
        Private resourceManagerTables As ResourceManager
        ''' <summary>
        ''' Taken from dsDefault at the start of each operation and used by every command in it.
        ''' </summary>
        Private connDefault As Deklarit.Data.ReadWriteConnection
        Private Sub Initialize()
            'Obtain the current assembly
            m_resourceManager = Deklarit.Utils.ResourceManager.Instance
            ' Table name texts for messages come from the Tables resources in the executing
            ' assembly.
            resourceManagerTables = New ResourceManager("Tables", Assembly.GetExecutingAssembly())
            RcdFound23 = 0
            scmdbuf = ""
            recordCount = 0
            _Gxremove = False
            ' Fresh placeholder objects until ReadRowClientmedications stores the real original
            ' values.
            m__MedicationNotesOriginal = New Object()
            m__ClientGUIDOriginal = New Object()
            m__MedicationGUIDOriginal = New Object()
            IsModified = 0
            m_WhereString = ""
            ' The transaction is taken from the slot only when none is set, so an explicitly
            ' assigned Transaction takes precedence over the thread's named data slot.
            If Me.Transaction Is Nothing Then
                Me.Transaction = Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
            End If
        End Sub
    End Class
End Namespace
