' Loads Address rows from SQL Server into a typed AddressDataSet and writes that set's changes
' back. Each public call builds a fresh DataStore in InitializeMembers, opens a connection inside
' the current transaction, and disposes the store in Cleanup. Reads go through a Scan method that
' builds a plain, TOP or ROW_NUMBER query. LoadDataAddress then copies each record into the shared
' rowAddress field and adds it to the table, while RcdFound3 tracks whether a record is current.
' Update runs ReadRowAddress on every changed row, then InsertAddress, UpdateAddress or Delete,
' all in one transaction. rowAddress, RcdFound3, Gx_mode and the command fields are instance
' state, so two overlapping calls on one instance would overwrite each other's work.
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Resources
Imports System.Runtime.Serialization
Imports System.Globalization

Imports Deklarit

Imports Deklarit.Data

Namespace MPBF.SQL

    ''' <summary>
    ''' This reads Address rows into an AddressDataSet by key, client, postcode or address type,
    ''' with optional paging and counts. It writes changed rows in one transaction after lock,
    ''' concurrency, empty-key and parent checks.
    ''' </summary>
    Public Class AddressDataAdapter
        Implements System.Data.IDataAdapter, IAddressDataAdapter

        ''' <summary>
        ''' Each Fill points this at the caller's set, so loaded rows go straight into the caller's
        ''' tables. Update points it at the set being saved.
        ''' </summary>
        Private AddressSet As AddressDataSet
        ''' <summary>
        ''' Holds the transaction passed to every GetReadWriteConnection call. It comes from the
        ''' Transaction property or, if that is Nothing, from the thread's named data slot in
        ''' Initialize.
        ''' </summary>
        Protected daCurrentTransaction As IDbTransaction
        ''' <summary>
        ''' The row currently being worked on. During loads it is a detached row that the reader
        ''' fills before it is added to the table. During Update it is the changed row, or the copy
        ''' of a deleted one. Search methods put their key value here for the Scan methods to read.
        ''' </summary>
        Private rowAddress As AddressDataSet.AddressRow
        ''' <summary>
        ''' Stays Nothing until GetFillParameters creates it. After that it is kept for the life of
        ''' the instance, and Fill(AddressDataSet) tests the Value of its first element.
        ''' </summary>
        Dim fillDataParameters As DbParameter()
        ''' <summary>
        ''' The column order must match the reader indexes 0 to 5 in ScanLoadAddress and
        ''' GetByPrimaryKey.
        ''' </summary>
        Private ReadOnly m_SelectString3 As String = "TM1.[AddressGUID], TM1.[AddressLine1], TM1.[AddressLine2], TM1.[ClientGUID], TM1.[AddressTypeGUID], TM1.[PostcodeGUID]"

        'Handle updates according to specific
        'table adapter
#Region "Custom Update Handling"

        ''' <summary>
        ''' Each public operation starts with a new DataStore and ends by disposing it in Cleanup.
        ''' No connection is carried between calls.
        ''' </summary>
        Private Sub InitializeMembers()

            ' The new set is only a placeholder, because every Fill and Update replaces it with
            ' the caller's set right after this call.
            AddressSet = New AddressDataSet()
            ' Initialize runs before the store is created, so per-call state such as RcdFound3,
            ' the captured originals and the where string starts from its reset values, and the
            ' transaction is already resolved.
            Me.Initialize()

            'Connection and datastore handling
            'variables
            dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        End Sub

        ''' <summary>
        ''' Setting this before a load, count or save makes the connection join that transaction.
        ''' When it is Nothing, Initialize fills it from the thread slot on the next call.
        ''' </summary>
        Public Property Transaction() As IDbTransaction
            Get

                Return daCurrentTransaction
            End Get
            Set(ByVal value As IDbTransaction)

                daCurrentTransaction = value
            End Set
        End Property


#End Region

        ''' <summary>
        ''' No code in this class reads MissingMappingAction, MissingSchemaAction or TableMappings,
        ''' so none of them changes how rows are loaded or saved.
        ''' </summary>
        Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
            Get

                ' The setter ignores the value; passthrough is always reported.
                Return System.Data.MissingMappingAction.Passthrough
            End Get
            Set(ByVal Value As System.Data.MissingMappingAction)

            End Set
        End Property

        Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
            Get

                ' The setter ignores the value; Ignore is always reported.
                Return System.Data.MissingSchemaAction.Ignore
            End Get
            Set(ByVal Value As System.Data.MissingSchemaAction)

            End Set
        End Property

        Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
            Get

                ' A new empty collection is returned on every call, so mappings added to it are
                ' lost.
                Return New DataTableMappingCollection()
            End Get
        End Property


        Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema

            ' This copies the tables already in the DataSet and reads nothing from the database.
            ' schemaType is ignored. An empty DataSet gives an upper bound of -1, which is an
            ' empty array; three tables give bounds 0 to 2.
            Dim toReturn As DataTable() = New DataTable(dataSet.Tables.Count - 1) {}

            ' CopyTo places references to the set's own DataTable objects in the array, so changes
            ' made to a returned table show up in the DataSet.
            dataSet.Tables.CopyTo(toReturn, 0)

            Return toReturn
        End Function

        ''' <summary>
        ''' The key is taken from the record's AddressGUID column. DirectCast throws
        ''' InvalidCastException when that column holds DBNull or a non-Guid value.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As AddressDataSet, ByVal dataRecord As IDataRecord) As Integer

            Return Fill(dataSet, DirectCast(dataRecord("AddressGUID"), Guid))
        End Function

        ''' <summary>
        ''' Same as the IDataRecord overload. A row without an AddressGUID column makes the indexer
        ''' throw ArgumentException before any query runs.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As AddressDataSet, ByVal dataRecord As DataRow) As Integer

            Return Fill(dataSet, DirectCast(dataRecord("AddressGUID"), Guid))
        End Function

        ''' <summary>
        ''' This wraps FillByAddressGUID, so the rows land in dataSet the same way and only the
        ''' not-found outcome differs.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As AddressDataSet, ByVal addressGUID As Guid) As Integer Implements IAddressDataAdapter.Fill

            If Not FillByAddressGUID(dataSet, addressGUID) Then
                ' Fill by key turns a missing address into AddressNotFoundException, whereas
                ' FillByAddressGUID returns False.
                Throw New AddressNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Address")))
            End If

            ' The return value is always 0 and is not a row count. Use the GetRecordCount methods
            ' for counts.
            Return 0
        End Function

        Public Overridable Function Fill(ByVal dataSet As AddressDataSet) As Integer Implements IAddressDataAdapter.Fill

            ' Once GetFillParameters has been called, this overload stops loading the whole table
            ' and loads a single address instead. The key comes from the string form of the first
            ' parameter's value. A value that is not a GUID makes the Guid constructor throw
            ' FormatException. With no value set, the whole table is loaded.
            If Not (Me.fillDataParameters Is Nothing) AndAlso Not fillDataParameters(0).Value Is Nothing Then
                Me.Fill(dataSet, New Guid(fillDataParameters(0).Value.ToString()))
            Else
                Try
                    ' Unlike the keyed Fill methods, this overload creates the store inside the
                    ' Try, so Cleanup runs even when store creation is what fails.
                    Me.InitializeMembers()
                    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                    AddressSet = dataSet

                    ' A start row of 0 with maxRows -1 picks the unpaged query in
                    ' ScanStartAddress, so every Address row is read.
                    LoadChildAddress(0, -1)

                    ' AcceptChanges marks the loaded rows Unchanged, so a later Update does not
                    ' take them for inserts. It also accepts any edits the caller had pending
                    ' anywhere in the same set.
                    dataSet.AcceptChanges()

                Finally
                    Me.Cleanup()
                End Try
            End If

            Return 0
        End Function

        Public Overridable Function FillByAddressGUID(ByVal dataSet As AddressDataSet, ByVal addressGUID As Guid) As Boolean Implements IAddressDataAdapter.FillByAddressGUID
            ' The store is created before the Try, so an exception here skips Cleanup. Inside the
            ' Try, every path ends in Cleanup.
            Me.InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                AddressSet = dataSet
                ' The detached row only carries the search key. The scan reads the key from rowAddress
                ' and then overwrites the row with the first result.
                rowAddress = AddressSet.Address.NewAddressRow()
                rowAddress.AddressGUID = addressGUID


                ' maxRows -1 selects the unpaged query, so every record matching the key is added
                ' to the set.
                LoadByAddressGUID(0, -1)

                dataSet.AcceptChanges()

            Finally
                Me.Cleanup()
            End Try

            ' Read after Cleanup. It holds the outcome of the load and nothing else.
            If RcdFound3 = 0 Then
                Return False
            Else
                Return True
            End If


        End Function

        ''' <summary>
        ''' Only PostcodeGUID is set on the detached row, because ScanByPostcodeGUID reads nothing
        ''' else from it.
        ''' </summary>
        Public Overridable Function FillByPostcodeGUID(ByVal dataSet As AddressDataSet, ByVal postcodeGUID As Guid) As Integer Implements IAddressDataAdapter.FillByPostcodeGUID


            Me.InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                AddressSet = dataSet
                ' The detached row is reused as a row, not only as a key holder. Once the scan
                ' copies the first record into it, LoadDataAddress adds it to the table as the
                ' first loaded row. With no matches, it is never added.
                rowAddress = AddressSet.Address.NewAddressRow()
                rowAddress.PostcodeGUID = postcodeGUID

                LoadByPostcodeGUID(0, -1)

                dataSet.AcceptChanges()

            Finally
                Me.Cleanup()
            End Try

            ' As with the other Fill methods, 0 is returned whatever the number of rows loaded.
            Return 0

        End Function

        ''' <summary>
        ''' startRow is zero-based. For example, the third page of 25 rows is startRow 50 and
        ''' maxRows 25, which ScanByPostcodeGUID turns into ROW_NUMBER values 51 to 75.
        ''' </summary>
        Public Overridable Function FillPageByPostcodeGUID(ByVal dataSet As AddressDataSet, ByVal postcodeGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IAddressDataAdapter.FillPageByPostcodeGUID


            Me.InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                AddressSet = dataSet
                rowAddress = AddressSet.Address.NewAddressRow()
                rowAddress.PostcodeGUID = postcodeGUID

                ' The paging numbers pass unchanged to ScanByPostcodeGUID, which is the only place
                ' they are interpreted.
                LoadByPostcodeGUID(startRow, maxRows)

                dataSet.AcceptChanges()

            Finally
                Me.Cleanup()
            End Try

            Return 0

        End Function

        ''' <summary>
        ''' Counting touches no DataSet. It only opens a connection within the current transaction,
        ''' runs one COUNT query and releases the store.
        ''' </summary>
        Public Overridable Function GetRecordCountByPostcodeGUID(ByVal postcodeGUID As Guid) As Integer Implements IAddressDataAdapter.GetRecordCountByPostcodeGUID

            Dim recordCount As Integer

            Try
                Me.InitializeMembers()

                recordCount = GetInternalRecordCountByPostcodeGUID(postcodeGUID)

            Finally
                Me.Cleanup()
            End Try

            Return recordCount
        End Function

        ''' <summary>
        ''' The result is also stored in the class field recordCount, not in the caller's local
        ''' variable. The caller gets it only through the return value.
        ''' </summary>
        Private Function GetInternalRecordCountByPostcodeGUID(ByVal postcodeGUID As Guid) As Integer

            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            ' NOLOCK reads uncommitted data, so the count can include rows that another
            ' transaction has not committed.
            cmAddressSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [Address] WITH (NOLOCK) WHERE [PostcodeGUID] = @PostcodeGUID ", False)

            ' The parameter is added only when the command has none, so repeat calls do not add a
            ' second one.
            If cmAddressSelect1.IDbCommand.Parameters.Count = 0 Then
                cmAddressSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PostcodeGUID", DbType.Guid))
            End If

            cmAddressSelect1.SetParameterGuid(0, postcodeGUID)
            ' The COUNT query returns exactly one row, and the IsDBNull guard turns a NULL first
            ' column into 0.
            AddressSelect1 = cmAddressSelect1.FetchData()
            If AddressSelect1.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = AddressSelect1.GetInt32(0)
            End If

            ' The reader is closed here, before the caller's Finally disposes the store.
            AddressSelect1.Close()

            Return recordCount
        End Function

        ''' <summary>
        ''' Same flow as FillByPostcodeGUID, with the key placed in AddressTypeGUID and read back by
        ''' ScanByAddressTypeGUID.
        ''' </summary>
        Public Overridable Function FillByAddressTypeGUID(ByVal dataSet As AddressDataSet, ByVal addressTypeGUID As Guid) As Integer Implements IAddressDataAdapter.FillByAddressTypeGUID


            Me.InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                AddressSet = dataSet
                rowAddress = AddressSet.Address.NewAddressRow()
                rowAddress.AddressTypeGUID = addressTypeGUID

                LoadByAddressTypeGUID(0, -1)

                dataSet.AcceptChanges()

            Finally
                Me.Cleanup()
            End Try

            Return 0

        End Function

        ''' <summary>
        ''' Same paging rules as FillPageByPostcodeGUID: a zero-based startRow, and a negative
        ''' maxRows for no limit.
        ''' </summary>
        Public Overridable Function FillPageByAddressTypeGUID(ByVal dataSet As AddressDataSet, ByVal addressTypeGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IAddressDataAdapter.FillPageByAddressTypeGUID


            Me.InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                AddressSet = dataSet
                rowAddress = AddressSet.Address.NewAddressRow()
                rowAddress.AddressTypeGUID = addressTypeGUID

                LoadByAddressTypeGUID(startRow, maxRows)

                dataSet.AcceptChanges()

            Finally
                Me.Cleanup()
            End Try

            Return 0

        End Function

        ''' <summary>
        ''' Counts rows with the given address type and uses its own command, cmAddressSelect2, so
        ''' it does not disturb the scan command.
        ''' </summary>
        Public Overridable Function GetRecordCountByAddressTypeGUID(ByVal addressTypeGUID As Guid) As Integer Implements IAddressDataAdapter.GetRecordCountByAddressTypeGUID

            Dim recordCount As Integer

            Try
                Me.InitializeMembers()

                recordCount = GetInternalRecordCountByAddressTypeGUID(addressTypeGUID)

            Finally
                Me.Cleanup()
            End Try

            Return recordCount
        End Function

        Private Function GetInternalRecordCountByAddressTypeGUID(ByVal addressTypeGUID As Guid) As Integer

            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            cmAddressSelect2 = connDefault.GetCommand("SELECT COUNT(*) FROM [Address] WITH (NOLOCK) WHERE [AddressTypeGUID] = @AddressTypeGUID ", False)

            If cmAddressSelect2.IDbCommand.Parameters.Count = 0 Then
                cmAddressSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AddressTypeGUID", DbType.Guid))
            End If

            ' AddressTypeGUID is always bound with SetParameter and read with GetGuid, while the
            ' other GUID columns use SetParameterGuid and GetGuidNE. Every method of this class
            ' follows that split, which the concurrency comparison depends on.
            cmAddressSelect2.SetParameter(0, addressTypeGUID)
            AddressSelect2 = cmAddressSelect2.FetchData()
            If AddressSelect2.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = AddressSelect2.GetInt32(0)
            End If

            AddressSelect2.Close()

            Return recordCount
        End Function

        ''' <summary>
        ''' The client key is placed in the detached row and becomes the first loaded row if any
        ''' address matches.
        ''' </summary>
        Public Overridable Function FillByClientGUID(ByVal dataSet As AddressDataSet, ByVal clientGUID As Guid) As Integer Implements IAddressDataAdapter.FillByClientGUID


            Me.InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                AddressSet = dataSet
                rowAddress = AddressSet.Address.NewAddressRow()
                rowAddress.ClientGUID = clientGUID


                LoadByClientGUID(0, -1)

                dataSet.AcceptChanges()

            Finally
                Me.Cleanup()
            End Try

            Return 0

        End Function

        ''' <summary>
        ''' Client-filtered paging. The rows are still ordered by AddressGUID, so consecutive pages
        ''' do not overlap while the data is unchanged.
        ''' </summary>
        Public Overridable Function FillPageByClientGUID(ByVal dataSet As AddressDataSet, ByVal clientGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IAddressDataAdapter.FillPageByClientGUID


            Me.InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                AddressSet = dataSet
                rowAddress = AddressSet.Address.NewAddressRow()
                rowAddress.ClientGUID = clientGUID


                LoadByClientGUID(startRow, maxRows)

                dataSet.AcceptChanges()

            Finally
                Me.Cleanup()
            End Try

            Return 0

        End Function

        ''' <summary>
        ''' Counts a client's addresses through cmAddressSelect3. A count of 0 and a client with no
        ''' Client row cannot be told apart here.
        ''' </summary>
        Public Overridable Function GetRecordCountByClientGUID(ByVal clientGUID As Guid) As Integer Implements IAddressDataAdapter.GetRecordCountByClientGUID

            Dim recordCount As Integer

            Try
                Me.InitializeMembers()

                recordCount = GetInternalRecordCountByClientGUID(clientGUID)

            Finally
                Me.Cleanup()
            End Try

            Return recordCount
        End Function

        ''' <summary>
        ''' An empty ClientGUID is bound like any other value, so addresses stored with the empty
        ''' GUID are counted when it is passed.
        ''' </summary>
        Private Function GetInternalRecordCountByClientGUID(ByVal clientGUID As Guid) As Integer

            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            cmAddressSelect3 = connDefault.GetCommand("SELECT COUNT(*) FROM [Address] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ", False)

            If cmAddressSelect3.IDbCommand.Parameters.Count = 0 Then
                cmAddressSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
            End If

            cmAddressSelect3.SetParameterGuid(0, clientGUID)
            AddressSelect3 = cmAddressSelect3.FetchData()
            If AddressSelect3.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = AddressSelect3.GetInt32(0)
            End If

            AddressSelect3.Close()

            Return recordCount
        End Function

        Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IAddressDataAdapter.Fill

            ' A typed set is filled directly. Any other DataSet is filled through a fresh typed
            ' set and then merged in.
            AddressSet = TryCast(dataSet, AddressDataSet)
            If Not (AddressSet Is Nothing) Then
                ' A typed set goes through Fill(AddressDataSet), so a value set through
                ' GetFillParameters also applies on this path.
                Return Fill(AddressSet)
            Else
                AddressSet = New AddressDataSet()

                ' Fill(AddressSet) replaces the AddressSet field internally but ends with it
                ' pointing at this same new set, so the Merge below sees the loaded rows.
                Fill(AddressSet)

                ' Merge copies the rows into the caller's untyped set, adding the Address schema
                ' where it is missing. The rows keep the Unchanged state that AcceptChanges gave
                ' them.
                dataSet.Merge(AddressSet)


                Return 0
            End If

        End Function


        ''' <summary>
        ''' Unlike Fill(AddressDataSet), paging never looks at fillDataParameters and always reads
        ''' from the whole table.
        ''' </summary>
        Public Overridable Function FillPage(ByVal dataSet As AddressDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IAddressDataAdapter.FillPage

            Me.InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                AddressSet = dataSet

                ' For example, startRow 0 with maxRows 20 becomes TOP 20 in ScanStartAddress,
                ' while startRow 20 with maxRows 20 becomes ROW_NUMBER values 21 to 40.
                LoadChildAddress(startRow, maxRows)

                dataSet.AcceptChanges()

            Finally
                Me.Cleanup()
            End Try

            Return 0

        End Function

        ''' <summary>
        ''' Counts every Address row. A filter used by an earlier Fill has no effect on it.
        ''' </summary>
        Public Overridable Function GetRecordCount() As Integer Implements IAddressDataAdapter.GetRecordCount

            Dim recordCount As Integer

            Try
                Me.InitializeMembers()

                recordCount = GetInternalRecordCount()

            Finally
                Me.Cleanup()
            End Try

            Return recordCount
        End Function

        Private Function GetInternalRecordCount() As Integer

            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            ' With no WHERE clause, no parameter is added, and the command is used as built.
            cmAddressSelect4 = connDefault.GetCommand("SELECT COUNT(*) FROM [Address] WITH (NOLOCK) ", False)
            AddressSelect4 = cmAddressSelect4.FetchData()
            If AddressSelect4.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = AddressSelect4.GetInt32(0)
            End If

            AddressSelect4.Close()

            Return recordCount
        End Function

        ''' <summary>
        ''' The first call creates one parameter named AddressGUID with no value. Until the caller
        ''' sets Value, Fill(AddressDataSet) still loads the whole table. Later calls return the
        ''' same array, so a Value set once stays in effect.
        ''' </summary>
        Public Overridable Function GetFillParameters() As Global.System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters

            If Me.fillDataParameters Is Nothing Then
                ' The parameter comes from the SqlClient provider factory registered with
                ' DbProviderFactories, which matches the provider name given to the DataStore.
                Dim factory As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
                Dim parameter0 As DbParameter = factory.CreateParameter()
                parameter0.ParameterName = "AddressGUID"
                parameter0.DbType = DbType.Guid

                Me.fillDataParameters = New DbParameter() {parameter0}
            End If

            Return fillDataParameters
        End Function

        Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Update, IAddressDataAdapter.Update

            Me.InitializeMembers()

            ' A DataSet of another type gives Nothing here and, like Nothing, reaches the
            ' ArgumentException below.
            AddressSet = TryCast(dataSet, AddressDataSet)
            ' The connection is opened before the type check, which is why the ArgumentException
            ' branch below also calls Cleanup.
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            If Not (AddressSet Is Nothing) Then

                Try

                    ' All inserts, updates and deletes of one call share this transaction. The
                    ' first row that throws rolls back the rows already written in this call.
                    connDefault.BeginTransaction()

                    ' Every row of the Address table is visited, including Deleted ones. Rows that
                    ' Helpers.IsRowChanged reports as unchanged are skipped without any database
                    ' call.
                    For Each modifiedRow As AddressDataSet.AddressRow In AddressSet.Address

                        rowAddress = modifiedRow

                        If Helpers.IsRowChanged(rowAddress) Then
                            ' Must run before the branch below, because it sets _Gxremove and
                            ' swaps in the copy of a deleted row.
                            ReadRowAddress()

                            If rowAddress.RowState = DataRowState.Added Then

                                InsertAddress()
                            Else
                                If _Gxremove Then

                                    Delete()

                                Else

                                    UpdateAddress()
                                End If
                            End If

                        End If

                    Next


                    ' Commit runs only after every changed row has passed its checks and
                    ' statement. Only then does AcceptChanges clear the row states.
                    connDefault.Commit()

                    dataSet.AcceptChanges()

                Catch ex As Exception
                    ' After a rollback, no AcceptChanges runs, so the caller's rows keep their
                    ' Added, Modified or Deleted state and can be saved again.
                    connDefault.Rollback()
                    Throw ex

                Finally
                    ' Cleanup runs on success and after a rethrow, so the store never outlives the
                    ' call.
                    Me.Cleanup()
                End Try

            Else
                ' This branch is outside the Try, so the store created above has to be released
                ' here before throwing.
                Me.Cleanup()
                Throw New ArgumentException(resourceManager.GetString("nulldset"))

            End If

            Return 0
        End Function

        ''' <summary>
        ''' Called once for each record in LoadDataAddress. It adds the current rowAddress to the
        ''' table.
        ''' </summary>
        Private Sub LoadRowAddress()

            AddRowAddress()
        End Sub

        Private Sub ReadRowAddress()

            ' Gx_mode decides whether CheckOptimisticConcurrencyAddress runs, and it is the
            ' statement type reported to AddressUpdating handlers.
            Gx_mode = Utils.Mode.FromRowState(rowAddress.RowState)

            If rowAddress.RowState <> DataRowState.Added Then


                ' These values are the baseline for the concurrency check. Taking the Original
                ' version compares the database with what was loaded, not with the user's edits.
                m__AddressLine1Original = rowAddress("AddressLine1", DataRowVersion.Original)

                m__AddressLine2Original = rowAddress("AddressLine2", DataRowVersion.Original)

                m__ClientGUIDOriginal = rowAddress("ClientGUID", DataRowVersion.Original)

                m__AddressTypeGUIDOriginal = rowAddress("AddressTypeGUID", DataRowVersion.Original)

                m__PostcodeGUIDOriginal = rowAddress("PostcodeGUID", DataRowVersion.Original)

            Else


                ' An added row has no Original version, so its current values are captured
                ' instead.
                m__AddressLine1Original = rowAddress("AddressLine1")

                m__AddressLine2Original = rowAddress("AddressLine2")

                m__ClientGUIDOriginal = rowAddress("ClientGUID")

                m__AddressTypeGUIDOriginal = rowAddress("AddressTypeGUID")

                m__PostcodeGUIDOriginal = rowAddress("PostcodeGUID")

            End If

            ' Update reads this flag right after this method returns to choose Delete over
            ' UpdateAddress.
            _Gxremove = rowAddress.RowState = DataRowState.Deleted


            If _Gxremove Then

                ' The current values of a deleted DataRow cannot be read in ADO.NET. From here on
                ' the work uses a copy holding the original values, so Delete gets the key from
                ' that copy.
                rowAddress = Utils.DataSetUtil.CloneOriginalDataRow(rowAddress)

            End If

        End Sub

        ''' <summary>
        ''' Delete does not call this check, so the empty-key rule applies only to inserts and
        ''' updates.
        ''' </summary>
        Private Sub CheckExtendedTableAddress()

            ' Empty keys are rejected before any statement runs. ClientGUID may be empty, and
            ' AddressTypeGUID is not checked here.
            If Guid.Empty.Equals(rowAddress.AddressGUID) Then
                Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Address GUID"))
            End If

            ' A PostcodeGUID of Guid.Empty is refused here, before the foreign key lookup could
            ' report it as a missing postcode.
            If Guid.Empty.Equals(rowAddress.PostcodeGUID) Then
                Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Postcode GUID"))
            End If

        End Sub

        Private Sub CheckIntegrityErrorsAddress()


            ' A client is optional. A null or empty ClientGUID is not looked up, whereas postcode
            ' and address type are always checked.
            If Not rowAddress.IsClientGUIDNull Then

                If Not (Guid.Empty.Equals(rowAddress.ClientGUID)) Then

                    ' The NOLOCK lookups run on the same connection and transaction as the failed
                    ' statement, and they also see parent rows that are not yet committed.
                    Dim cmClientSelect As ReadWriteCommand = connDefault.GetCommand("SELECT [ClientGUID] FROM [Client] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ", False)

                    If cmClientSelect.IDbCommand.Parameters.Count = 0 Then
                        cmClientSelect.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
                    End If

                    ' The value is read through the row indexer, so rowAddress must still hold the
                    ' values that were written, which is why this runs before EndLevelAddress.
                    cmClientSelect.SetParameterGuid(0, rowAddress.Item("ClientGUID"))

                    Dim clientReader As IDataReader = cmClientSelect.FetchData()

                    If Not cmClientSelect.HasMoreRows Then

                        If Not (rowAddress.ClientGUID.Equals(Guid.Empty)) Then


                            ' Every reader opened here is closed before the method leaves, whether
                            ' by throwing or by moving on to the next lookup.
                            clientReader.Close()

                            Throw New ClientForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Client")))

                        End If

                    End If

                    clientReader.Close()

                End If

            End If
            ' The lookups run in the order client, postcode, address type, so the exception names
            ' the first missing parent in that order.
            Dim cmPostcodeSelect As ReadWriteCommand = connDefault.GetCommand("SELECT [PostcodeGUID] FROM [Postcode] WITH (NOLOCK) WHERE [PostcodeGUID] = @PostcodeGUID ", False)

            If cmPostcodeSelect.IDbCommand.Parameters.Count = 0 Then
                cmPostcodeSelect.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PostcodeGUID", DbType.Guid))
            End If

            cmPostcodeSelect.SetParameterGuid(0, rowAddress.Item("PostcodeGUID"))

            Dim postcodeReader As IDataReader = cmPostcodeSelect.FetchData()

            If Not cmPostcodeSelect.HasMoreRows Then

                postcodeReader.Close()

                Throw New PostcodeForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Postcode")))

            End If

            postcodeReader.Close()

            ' The address type lookup runs even when AddressTypeGUID is null in the row, and a
            ' lookup with a null value finds no row.
            Dim cmAddressTypeSelect As ReadWriteCommand = connDefault.GetCommand("SELECT [AddressTypeGUID] FROM [AddressType] WITH (NOLOCK) WHERE [AddressTypeGUID] = @AddressTypeGUID ", False)

            If cmAddressTypeSelect.IDbCommand.Parameters.Count = 0 Then
                cmAddressTypeSelect.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AddressTypeGUID", DbType.Guid))
            End If

            cmAddressTypeSelect.SetParameter(0, rowAddress.Item("AddressTypeGUID"))

            Dim addressTypeReader As IDataReader = cmAddressTypeSelect.FetchData()

            If Not cmAddressTypeSelect.HasMoreRows Then

                addressTypeReader.Close()

                Throw New AddressTypeForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Address Type")))

            End If

            addressTypeReader.Close()

            ' Reached only when the database reported a foreign key error but all three parent
            ' lookups found a row. The generic exception keeps the save failing, so this method
            ' never returns normally.
            Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))

        End Sub

        ''' <summary>
        ''' This loads the row whose AddressGUID is in rowAddress and sets RcdFound3 to 1 or 0.
        ''' </summary>
        Private Sub GetByPrimaryKey()

            Dim addressReader As IDataReader
            Dim cmAddressByKey As ReadWriteCommand = connDefault.GetCommand("SELECT [AddressGUID], [AddressLine1], [AddressLine2], [ClientGUID], [AddressTypeGUID], [PostcodeGUID] FROM [Address] WITH (NOLOCK) WHERE [AddressGUID] = @AddressGUID ", False)

            If cmAddressByKey.IDbCommand.Parameters.Count = 0 Then
                cmAddressByKey.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AddressGUID", DbType.Guid))
            End If

            cmAddressByKey.SetParameterGuid(0, rowAddress.Item("AddressGUID"))

            addressReader = cmAddressByKey.FetchData()
            If cmAddressByKey.HasMoreRows Then
                RcdFound3 = 1

                ' These columns are read with the same reader calls as ScanLoadAddress, so values
                ' loaded either way compare equal in the concurrency check.
                rowAddress.Item("AddressGUID") = dsDefault.Db.GetGuidNE(addressReader, 0)
                rowAddress.Item("AddressLine1") = dsDefault.Db.GetString(addressReader, 1)
                rowAddress.Item("AddressLine2") = dsDefault.Db.GetString(addressReader, 2)
                rowAddress.Item("ClientGUID") = dsDefault.Db.GetGuidNE(addressReader, 3)
                rowAddress.Item("AddressTypeGUID") = dsDefault.Db.GetGuid(addressReader, 4)
                rowAddress.Item("PostcodeGUID") = dsDefault.Db.GetGuidNE(addressReader, 5)

                sMode3 = Gx_mode

                Gx_mode = StatementType.Select

                Gx_mode = sMode3

            Else
                ' With no match, the row keeps the key it was searched with, and its other columns
                ' are unchanged.
                RcdFound3 = 0
            End If

            addressReader.Close()

        End Sub

        Private Sub CheckOptimisticConcurrencyAddress()


            ' This check is skipped only when Gx_mode is Insert, so added rows are compared only
            ' if their mode says otherwise.
            If Not (Gx_mode = StatementType.Insert) Then

                Dim addressLockReader As IDataReader
                ' UPDLOCK holds the row until the transaction ends. Between this check and the
                ' following UPDATE or DELETE, no other transaction can change it.
                Dim cmAddressLock As ReadWriteCommand = connDefault.GetCommand("SELECT [AddressGUID], [AddressLine1], [AddressLine2], [ClientGUID], [AddressTypeGUID], [PostcodeGUID] FROM [Address] WITH (UPDLOCK) WHERE [AddressGUID] = @AddressGUID ", False)

                If cmAddressLock.IDbCommand.Parameters.Count = 0 Then
                    cmAddressLock.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AddressGUID", DbType.Guid))
                End If

                ' The key comes from the current row, or from the copy for a deleted row, so the
                ' lock is taken on the row about to be written.
                cmAddressLock.SetParameterGuid(0, rowAddress.Item("AddressGUID"))

                addressLockReader = cmAddressLock.FetchData()

                ' Locked is checked before the values are compared, so a row held by another
                ' transaction raises AddressDataLockedException rather than a changed-data error.
                If cmAddressLock.Locked Then

                    addressLockReader.Close()

                    Throw New AddressDataLockedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("Address")))

                End If

                ' The save is refused unless the row still exists and every column still equals
                ' the value captured in ReadRowAddress. This covers a row deleted by someone else
                ' as well as a changed one. Column indexes follow the SELECT above, and each
                ' column must be read with the same reader call used when loading, or equal values
                ' would compare as different.
                If Not cmAddressLock.HasMoreRows OrElse Not Utils.StringUtil.ObjectStringEquals(m__AddressLine1Original, dsDefault.Db.GetString(addressLockReader, 1)) OrElse Not Utils.StringUtil.ObjectStringEquals(m__AddressLine2Original, dsDefault.Db.GetString(addressLockReader, 2)) OrElse Not m__ClientGUIDOriginal.Equals(dsDefault.Db.GetGuidNE(addressLockReader, 3)) OrElse Not m__AddressTypeGUIDOriginal.Equals(dsDefault.Db.GetGuid(addressLockReader, 4)) OrElse Not m__PostcodeGUIDOriginal.Equals(dsDefault.Db.GetGuidNE(addressLockReader, 5)) Then
                    addressLockReader.Close()

                    Throw New AddressDataChangedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("Address")))

                End If

                ' The reader is closed, but the UPDLOCK stays in place until Update commits or
                ' rolls back.
                addressLockReader.Close()

            End If

        End Sub

        Private Sub InsertAddress()

            CheckOptimisticConcurrencyAddress()
            ' Empty keys are refused here, before any INSERT text is built, so no statement
            ' reaches the database for such a row.
            CheckExtendedTableAddress()
            ' AddressUpdating handlers run before the parameter values are taken from rowAddress.
            ' Changes they make to that row are therefore written to the database.
            AfterConfirmAddress()

            Dim cmAddressInsert As ReadWriteCommand = connDefault.GetCommand("INSERT INTO [Address] ([AddressGUID], [AddressLine1], [AddressLine2], [ClientGUID], [AddressTypeGUID], [PostcodeGUID]) VALUES (@AddressGUID, @AddressLine1, @AddressLine2, @ClientGUID, @AddressTypeGUID, @PostcodeGUID)", False)

            ' SetParameter and SetParameterGuid bind by index, so the parameters are added in the
            ' order of the VALUES list, with indexes 0 to 5 matching that order.
            If cmAddressInsert.IDbCommand.Parameters.Count = 0 Then
                cmAddressInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AddressGUID", DbType.Guid))
                cmAddressInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AddressLine1", DbType.AnsiString, 200))
                cmAddressInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AddressLine2", DbType.AnsiString, 200))
                cmAddressInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
                cmAddressInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AddressTypeGUID", DbType.Guid))
                cmAddressInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PostcodeGUID", DbType.Guid))
            End If

            ' These flags go with the DupKey and ForeignKeyError checks that follow ExecuteStmt.
            ' UpdateAddress sets no DuplicateKey flag and does not check DupKey.
            cmAddressInsert.ErrorMask = cmAddressInsert.ErrorMask Or ErrorMask.StatementScope
            cmAddressInsert.ErrorMask = cmAddressInsert.ErrorMask Or ErrorMask.ForeignKey
            cmAddressInsert.ErrorMask = cmAddressInsert.ErrorMask Or ErrorMask.DuplicateKey

            cmAddressInsert.SetParameterGuid(0, rowAddress.Item("AddressGUID"))
            cmAddressInsert.SetParameter(1, rowAddress.Item("AddressLine1"))
            cmAddressInsert.SetParameter(2, rowAddress.Item("AddressLine2"))
            cmAddressInsert.SetParameterGuid(3, rowAddress.Item("ClientGUID"))
            cmAddressInsert.SetParameter(4, rowAddress.Item("AddressTypeGUID"))
            cmAddressInsert.SetParameterGuid(5, rowAddress.Item("PostcodeGUID"))

            cmAddressInsert.ExecuteStmt()

            ' A duplicate AddressGUID is reported as its own exception, not as a generic database
            ' error.
            If cmAddressInsert.DupKey Then
                Throw New AddressDuplicateKeyException(resourceManager.GetString("noupdate"))
            End If

            ' The database only signals a failed reference. The lookups in
            ' CheckIntegrityErrorsAddress turn this into an exception naming the missing parent.
            If cmAddressInsert.ForeignKeyError Then

                CheckIntegrityErrorsAddress()
            End If

            ' This point is reached only when neither a duplicate key nor a foreign key error was
            ' reported. Handlers run inside the open transaction.
            OnAddressUpdated(New AddressEventArgs(rowAddress, StatementType.Insert))
            ' Resets IsModified after the row is written.
            EndLevelAddress()

        End Sub


        Private Sub UpdateAddress()

            ' For a modified row, the UPDLOCK read and the value comparison run before anything is
            ' written, so a stale edit fails without touching the table.
            CheckOptimisticConcurrencyAddress()
            CheckExtendedTableAddress()
            AfterConfirmAddress()

            Dim cmAddressUpdate As ReadWriteCommand = connDefault.GetCommand("UPDATE [Address] SET [AddressLine1]=@AddressLine1, [AddressLine2]=@AddressLine2, [ClientGUID]=@ClientGUID, [AddressTypeGUID]=@AddressTypeGUID, [PostcodeGUID]=@PostcodeGUID  WHERE [AddressGUID] = @AddressGUID", False)

            ' The key parameter comes last, at index 5, because @AddressGUID is the last
            ' placeholder in the UPDATE text.
            If cmAddressUpdate.IDbCommand.Parameters.Count = 0 Then
                cmAddressUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AddressLine1", DbType.AnsiString, 200))
                cmAddressUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AddressLine2", DbType.AnsiString, 200))
                cmAddressUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
                cmAddressUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AddressTypeGUID", DbType.Guid))
                cmAddressUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PostcodeGUID", DbType.Guid))
                cmAddressUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AddressGUID", DbType.Guid))
            End If

            ' No DuplicateKey flag is set, because the key column is only in the WHERE clause and
            ' is never changed by this statement.
            cmAddressUpdate.ErrorMask = cmAddressUpdate.ErrorMask Or ErrorMask.StatementScope
            cmAddressUpdate.ErrorMask = cmAddressUpdate.ErrorMask Or ErrorMask.ForeignKey

            cmAddressUpdate.SetParameter(0, rowAddress.Item("AddressLine1"))
            cmAddressUpdate.SetParameter(1, rowAddress.Item("AddressLine2"))
            cmAddressUpdate.SetParameterGuid(2, rowAddress.Item("ClientGUID"))
            cmAddressUpdate.SetParameter(3, rowAddress.Item("AddressTypeGUID"))
            cmAddressUpdate.SetParameterGuid(4, rowAddress.Item("PostcodeGUID"))
            cmAddressUpdate.SetParameterGuid(5, rowAddress.Item("AddressGUID"))
            cmAddressUpdate.ExecuteStmt()

            ' As in InsertAddress, a foreign key error leads to CheckIntegrityErrorsAddress, which
            ' always throws, so the rest of this method is skipped.
            If cmAddressUpdate.ForeignKeyError Then
                CheckIntegrityErrorsAddress()
            End If

            OnAddressUpdated(New AddressEventArgs(rowAddress, StatementType.Update))
            EndLevelAddress()
        End Sub

        Private Sub Delete()

            ' The mode must be Delete before the concurrency check. Otherwise a deleted row could
            ' be treated as an insert and skip the check.
            Gx_mode = StatementType.Delete
            CheckOptimisticConcurrencyAddress()
            ' Handlers of AddressUpdating see StatementType.Delete and the copy of the deleted
            ' row, so they can read its original values.
            AfterConfirmAddress()

            Dim cmAddressDelete As ReadWriteCommand = connDefault.GetCommand("DELETE FROM [Address]  WHERE [AddressGUID] = @AddressGUID", False)

            If cmAddressDelete.IDbCommand.Parameters.Count = 0 Then
                cmAddressDelete.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AddressGUID", DbType.Guid))
            End If

            ' Only StatementScope is set. A delete blocked by a row in another table is not turned
            ' into one of this class's exceptions here.
            cmAddressDelete.ErrorMask = cmAddressDelete.ErrorMask Or ErrorMask.StatementScope

            cmAddressDelete.SetParameterGuid(0, rowAddress.Item("AddressGUID"))
            cmAddressDelete.ExecuteStmt()

            ' Raised after the statement ran but before Update commits. An exception thrown by a
            ' handler still rolls back every row of the batch.
            OnAddressUpdated(New AddressEventArgs(rowAddress, StatementType.Delete))

            ' rowAddress is the copy here. The caller's deleted row is removed from its table by
            ' the AcceptChanges that follows the commit.
            rowAddress.Delete()

            sMode3 = Gx_mode

            Gx_mode = StatementType.Delete
            EndLevelAddress()

            Gx_mode = sMode3

        End Sub

        Private Sub EndLevelAddress()

            IsModified = 0

        End Sub

        ''' <summary>
        ''' A key search uses the same three query shapes as the other scans, so a negative maxRows
        ''' still means all matches.
        ''' </summary>
        Private Sub ScanByAddressGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

            m_WhereString = " WHERE TM1.[AddressGUID] = @AddressGUID"

            ' A negative maxRows means no limit. With maxRows 0 and startRow 0 the query is TOP 0
            ' and returns no rows. Ordering by AddressGUID keeps page boundaries stable between
            ' calls.
            If maxRows >= 0 Then
                If startRow = 0 Then

                    scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString3 & "  FROM [Address] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[AddressGUID]"
                Else
                    ' ROW_NUMBER is one-based, so a zero-based startRow is shifted. For example,
                    ' startRow 20 with maxRows 10 gives rows 21 to 30. Both numbers are
                    ' concatenated as integers, while the key stays a parameter.
                    scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString3 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[AddressGUID] ) AS DK_PAGENUM   FROM [Address] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()

                End If

            Else
                scmdbuf = "SELECT " & m_SelectString3 & " FROM [Address] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[AddressGUID] "

            End If

            ' The Count check below guards against a command that already has its parameter in
            ' place, so the single named parameter always stays at index 0.
            cmAddressSelect7 = connDefault.GetCommand(scmdbuf, False)

            If cmAddressSelect7.IDbCommand.Parameters.Count = 0 Then
                cmAddressSelect7.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AddressGUID", DbType.Guid))
            End If

            cmAddressSelect7.SetParameterGuid(0, rowAddress.Item("AddressGUID"))

            ' ScanLoadAddress reads HasMoreRows right after FetchData, so FetchData's own
            ' positioning decides whether a first record is loaded.
            AddressSelect7 = cmAddressSelect7.FetchData()

            ' The reset keeps a result from an earlier call on this instance from leaking into
            ' this one.
            RcdFound3 = 0

            ScanLoadAddress()
            LoadDataAddress(maxRows)

        End Sub


        ''' <summary>
        ''' Filtered on PostcodeGUID but still ordered by AddressGUID, so page boundaries stay
        ''' stable when many addresses share one postcode.
        ''' </summary>
        Private Sub ScanByPostcodeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

            m_WhereString = " WHERE TM1.[PostcodeGUID] = @PostcodeGUID"

            If maxRows >= 0 Then
                If startRow = 0 Then

                    scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString3 & "  FROM [Address] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[AddressGUID]"
                Else
                    scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString3 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[AddressGUID] ) AS DK_PAGENUM   FROM [Address] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()

                End If

            Else
                scmdbuf = "SELECT " & m_SelectString3 & " FROM [Address] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[AddressGUID] "

            End If

            cmAddressSelect7 = connDefault.GetCommand(scmdbuf, False)

            If cmAddressSelect7.IDbCommand.Parameters.Count = 0 Then
                cmAddressSelect7.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PostcodeGUID", DbType.Guid))
            End If

            ' The value is read from rowAddress, which FillByPostcodeGUID or
            ' FillPageByPostcodeGUID set just before.
            cmAddressSelect7.SetParameterGuid(0, rowAddress.Item("PostcodeGUID"))

            AddressSelect7 = cmAddressSelect7.FetchData()

            RcdFound3 = 0

            ScanLoadAddress()
            LoadDataAddress(maxRows)

        End Sub

        ''' <summary>
        ''' Filtered on AddressTypeGUID. Rows with a null AddressTypeGUID never match the equality
        ''' test.
        ''' </summary>
        Private Sub ScanByAddressTypeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

            m_WhereString = " WHERE TM1.[AddressTypeGUID] = @AddressTypeGUID"

            If maxRows >= 0 Then
                If startRow = 0 Then

                    scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString3 & "  FROM [Address] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[AddressGUID]"
                Else
                    scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString3 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[AddressGUID] ) AS DK_PAGENUM   FROM [Address] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()

                End If

            Else
                scmdbuf = "SELECT " & m_SelectString3 & " FROM [Address] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[AddressGUID] "

            End If

            cmAddressSelect7 = connDefault.GetCommand(scmdbuf, False)

            If cmAddressSelect7.IDbCommand.Parameters.Count = 0 Then
                cmAddressSelect7.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AddressTypeGUID", DbType.Guid))
            End If

            ' As elsewhere, AddressTypeGUID is bound with SetParameter rather than
            ' SetParameterGuid.
            cmAddressSelect7.SetParameter(0, rowAddress.Item("AddressTypeGUID"))

            AddressSelect7 = cmAddressSelect7.FetchData()

            RcdFound3 = 0

            ScanLoadAddress()
            LoadDataAddress(maxRows)

        End Sub

        ''' <summary>
        ''' Filtered on ClientGUID, following the same pattern as the other filtered scans.
        ''' </summary>
        Private Sub ScanByClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

            m_WhereString = " WHERE TM1.[ClientGUID] = @ClientGUID"

            If maxRows >= 0 Then
                If startRow = 0 Then

                    scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString3 & "  FROM [Address] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[AddressGUID]"
                Else
                    scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString3 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[AddressGUID] ) AS DK_PAGENUM   FROM [Address] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()

                End If

            Else
                scmdbuf = "SELECT " & m_SelectString3 & " FROM [Address] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[AddressGUID] "

            End If

            cmAddressSelect7 = connDefault.GetCommand(scmdbuf, False)

            If cmAddressSelect7.IDbCommand.Parameters.Count = 0 Then
                cmAddressSelect7.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
            End If

            ' The ClientGUID was placed in rowAddress by FillByClientGUID or FillPageByClientGUID.
            cmAddressSelect7.SetParameterGuid(0, rowAddress.Item("ClientGUID"))

            AddressSelect7 = cmAddressSelect7.FetchData()

            RcdFound3 = 0

            ScanLoadAddress()
            LoadDataAddress(maxRows)

        End Sub


        ''' <summary>
        ''' An empty where string makes all three query shapes cover the whole table, so no
        ''' parameter is added.
        ''' </summary>
        Private Sub ScanStartAddress(ByVal startRow As Integer, ByVal maxRows As Integer)

            m_WhereString = ""

            If maxRows >= 0 Then
                If startRow = 0 Then

                    scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString3 & "  FROM [Address] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[AddressGUID]"
                Else
                    ' Edge cases of the range: startRow 10 with maxRows 0 gives BETWEEN 11 AND 10,
                    ' which is empty. A negative startRow such as -5 with maxRows 10 gives BETWEEN
                    ' -4 AND 5, so rows 1 to 5 are returned.
                    scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString3 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[AddressGUID] ) AS DK_PAGENUM   FROM [Address] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()

                End If

            Else
                scmdbuf = "SELECT " & m_SelectString3 & " FROM [Address] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[AddressGUID] "

            End If

            cmAddressSelect7 = connDefault.GetCommand(scmdbuf, False)

            ' There are no parameters to bind, so the command is run as soon as it is built.
            AddressSelect7 = cmAddressSelect7.FetchData()


            RcdFound3 = 0

            ScanLoadAddress()
            LoadDataAddress(maxRows)

        End Sub

        Private Sub ScanNextAddress()

            ' The Read result is stored in HasMoreRows, so the check in ScanLoadAddress sees the
            ' new reader position.
            cmAddressSelect7.HasMoreRows = AddressSelect7.Read()

            ' The flag is cleared before the load, so reaching the end of the reader leaves it at
            ' 0, which ends the loop in LoadDataAddress.
            RcdFound3 = 0

            ScanLoadAddress()

        End Sub

        Private Sub ScanLoadAddress()

            ' Fields are copied only while a record is current. RcdFound3 stays 0 once the reader
            ' is exhausted.
            Gx_mode = StatementType.Select

            ' HasMoreRows is set by FetchData for the first record and by ScanNextAddress after
            ' that.
            If cmAddressSelect7.HasMoreRows Then
                RcdFound3 = 1

                ' Indexes follow m_SelectString3. The paged query adds DK_PAGENUM as a seventh
                ' column at index 6, which is never read.
                rowAddress.Item("AddressGUID") = dsDefault.Db.GetGuidNE(AddressSelect7, 0)
                rowAddress.Item("AddressLine1") = dsDefault.Db.GetString(AddressSelect7, 1)
                rowAddress.Item("AddressLine2") = dsDefault.Db.GetString(AddressSelect7, 2)
                rowAddress.Item("ClientGUID") = dsDefault.Db.GetGuidNE(AddressSelect7, 3)
                rowAddress.Item("AddressTypeGUID") = dsDefault.Db.GetGuid(AddressSelect7, 4)
                rowAddress.Item("PostcodeGUID") = dsDefault.Db.GetGuidNE(AddressSelect7, 5)

            End If


        End Sub

        ''' <summary>
        ''' Called once at the end of LoadDataAddress, including when no record matched.
        ''' </summary>
        Private Sub ScanEndAddress()

            AddressSelect7.Close()

        End Sub

        ''' <summary>
        ''' Handlers see Gx_mode as the statement type, which is the mode derived in ReadRowAddress,
        ''' or Delete.
        ''' </summary>
        Private Sub AfterConfirmAddress()

            ' A handler that changes the row here changes the values that are written next,
            ' because the parameters are read afterwards.
            OnAddressUpdating(New AddressEventArgs(rowAddress, Gx_mode))

        End Sub

        ''' <summary>
        ''' The new row is detached. It joins the table only when AddRowAddress adds it.
        ''' </summary>
        Private Sub CreateNewRowAddress()

            rowAddress = AddressSet.Address.NewAddressRow()

        End Sub

        ''' <summary>
        ''' Unlike the LoadBy methods, this creates a fresh row first, because there is no search
        ''' key to carry into the scan.
        ''' </summary>
        Private Sub LoadChildAddress(ByVal startRow As Integer, ByVal maxRows As Integer)

            CreateNewRowAddress()

            ' The caller's EnforceConstraints setting is captured here and written back after the
            ' load.
            Dim enforceConstraints As Boolean = AddressSet.EnforceConstraints

            ' BeginLoadData suspends notifications, index maintenance and constraints while rows
            ' are added. EndLoadData turns them back on and throws ConstraintException if the
            ' loaded rows break a constraint.
            AddressSet.Address.BeginLoadData()


            ScanStartAddress(startRow, maxRows)


            AddressSet.Address.EndLoadData()

            ' Restored after EndLoadData, so the load cannot leave the caller's set with a
            ' different EnforceConstraints value.
            AddressSet.EnforceConstraints = enforceConstraints

        End Sub
        Private Sub LoadDataAddress(ByVal maxRows As Integer)


            ' For five matching records with maxRows 3, the loop adds three rows and stops with
            ' rowCount 3. The remaining two records are never read before the reader is closed.
            Dim rowCount As Integer = 0

            If RcdFound3 <> 0 Then


                ' This refills the same fields again from the record the scan already loaded,
                ' before the first row is added.
                ScanLoadAddress()

                ' The count test never matches a negative maxRows, so the loop then runs until the
                ' reader is exhausted. With maxRows 0 it never runs. Each pass adds the filled
                ' row, creates a fresh one and reads the next record.
                Do While RcdFound3 <> 0 AndAlso rowCount <> maxRows


                    rowCount += 1


                    ' The row is added before the next one is created, because ScanLoadAddress
                    ' always writes into whatever rowAddress currently holds.
                    LoadRowAddress()

                    CreateNewRowAddress()

                    ' After the last record, ScanNextAddress leaves RcdFound3 at 0, which ends the
                    ' loop even when maxRows is negative.
                    ScanNextAddress()


                Loop

            End If

            ' A non-zero RcdFound3 after loading is what FillByAddressGUID reports as found.
            If rowCount > 0 Then
                RcdFound3 = 1

            End If

            ' The reader is closed whether or not any row was added.
            ScanEndAddress()

            If AddressSet.Address.Count > 0 Then

                ' Afterwards rowAddress points at the last row of the table. This can be a row the
                ' caller's set held before the load, not necessarily one read now.
                rowAddress = CType(AddressSet.Address(AddressSet.Address.Count - 1), AddressDataSet.AddressRow)
            End If

        End Sub


        ''' <summary>
        ''' Wraps ScanByAddressGUID in the same way as LoadChildAddress but keeps the detached
        ''' search row, which becomes the first loaded row.
        ''' </summary>
        Private Sub LoadByAddressGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

            Dim enforceConstraints As Boolean = AddressSet.EnforceConstraints
            AddressSet.Address.BeginLoadData()


            ScanByAddressGUID(startRow, maxRows)

            AddressSet.Address.EndLoadData()

            AddressSet.EnforceConstraints = enforceConstraints

            If AddressSet.Address.Count > 0 Then


                ' Afterwards rowAddress points at the last row of the table, as in
                ' LoadDataAddress.
                rowAddress = CType(AddressSet.Address(AddressSet.Address.Count - 1), AddressDataSet.AddressRow)


            End If
        End Sub

        ''' <summary>
        ''' Same wrapper as LoadByAddressGUID, driven by the ClientGUID in rowAddress.
        ''' </summary>
        Private Sub LoadByClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

            Dim enforceConstraints As Boolean = AddressSet.EnforceConstraints
            AddressSet.Address.BeginLoadData()


            ScanByClientGUID(startRow, maxRows)

            AddressSet.Address.EndLoadData()

            AddressSet.EnforceConstraints = enforceConstraints

            If AddressSet.Address.Count > 0 Then


                rowAddress = CType(AddressSet.Address(AddressSet.Address.Count - 1), AddressDataSet.AddressRow)


            End If
        End Sub

        ''' <summary>
        ''' Same wrapper as LoadByAddressGUID, driven by the AddressTypeGUID in rowAddress.
        ''' </summary>
        Private Sub LoadByAddressTypeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

            Dim enforceConstraints As Boolean = AddressSet.EnforceConstraints
            AddressSet.Address.BeginLoadData()


            ScanByAddressTypeGUID(startRow, maxRows)

            AddressSet.Address.EndLoadData()

            AddressSet.EnforceConstraints = enforceConstraints

            If AddressSet.Address.Count > 0 Then


                rowAddress = CType(AddressSet.Address(AddressSet.Address.Count - 1), AddressDataSet.AddressRow)


            End If
        End Sub

        ''' <summary>
        ''' Same wrapper as LoadByAddressGUID, driven by the PostcodeGUID in rowAddress.
        ''' </summary>
        Private Sub LoadByPostcodeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

            Dim enforceConstraints As Boolean = AddressSet.EnforceConstraints
            AddressSet.Address.BeginLoadData()


            ScanByPostcodeGUID(startRow, maxRows)

            AddressSet.Address.EndLoadData()

            AddressSet.EnforceConstraints = enforceConstraints

            If AddressSet.Address.Count > 0 Then


                rowAddress = CType(AddressSet.Address(AddressSet.Address.Count - 1), AddressDataSet.AddressRow)


            End If
        End Sub
        ''' <summary>
        ''' Added rows get the Added state, and the Fill method's AcceptChanges later turns them
        ''' into Unchanged.
        ''' </summary>
        Private Sub AddRowAddress()

            AddressSet.Address.AddAddressRow(rowAddress)

        End Sub


        ''' <summary>
        ''' Raised after each successful INSERT, UPDATE or DELETE and before the commit, with the
        ''' row and the statement type that was run.
        ''' </summary>
        Public Event AddressUpdated As AddressUpdateEventHandler

        Private Sub OnAddressUpdated(ByVal e As AddressEventArgs)

            ' Events are raised only when at least one handler is attached.
            If Not (Me.AddressUpdatedEvent Is Nothing) Then
                RaiseEvent AddressUpdated(Me, e)

            End If
        End Sub


        ''' <summary>
        ''' Raised by AfterConfirmAddress for every write, after the concurrency and empty-key
        ''' checks and before the statement parameters are read.
        ''' </summary>
        Public Event AddressUpdating As AddressUpdateEventHandler
        Private Sub OnAddressUpdating(ByVal e As AddressEventArgs)

            If Not (Me.AddressUpdatingEvent Is Nothing) Then
                RaiseEvent AddressUpdating(Me, e)

            End If

        End Sub

        Protected Sub Cleanup()

            ' Every public load, count and save calls this in a Finally block, so the store is
            ' released even when a query throws.
            dsDefault.Dispose()
        End Sub


#Region "Member variables"

        'Connection and datastore to marshall implementation area

        Private dsDefault As DataStore

        ''' <summary>
        ''' Supplies the message templates looked up by key, such as inex, lock, waschg, noupdate,
        ''' notnullempty and nulldset.
        ''' </summary>
        Private resourceManager As ResourceManager

        ''' <summary>
        ''' Reads the Tables resources of this assembly for the table names inserted into exception
        ''' messages.
        ''' </summary>
        Private resourceManagerTables As ResourceManager

        Private connDefault As ReadWriteConnection

        ''' <summary>
        ''' Count queries each have their own command and reader pair, numbered 1 to 4.
        ''' </summary>
        Private cmAddressSelect1 As ReadWriteCommand

        Private AddressSelect1 As IDataReader

        Private cmAddressSelect2 As ReadWriteCommand

        Private AddressSelect2 As IDataReader

        Private cmAddressSelect3 As ReadWriteCommand

        Private AddressSelect3 As IDataReader

        Private cmAddressSelect4 As ReadWriteCommand

        Private AddressSelect4 As IDataReader

        ''' <summary>
        ''' Pair 7 serves every scan. Only one scan runs per public call, so sharing it is enough.
        ''' </summary>
        Private cmAddressSelect7 As ReadWriteCommand

        Private AddressSelect7 As IDataReader

        ''' <summary>
        ''' 1 while a reader record is current, or after at least one row was loaded, and 0
        ''' otherwise. FillByAddressGUID turns it into its Boolean result.
        ''' </summary>
        Private RcdFound3 As Short
        Private IsModified As Short
        ''' <summary>
        ''' The statement type in effect. It steers the concurrency check and is passed to
        ''' AddressUpdating handlers.
        ''' </summary>
        Private Gx_mode As StatementType
        ''' <summary>
        ''' Holds Gx_mode while it is temporarily overwritten, so it can be restored.
        ''' </summary>
        Private sMode3 As StatementType

        ''' <summary>
        ''' Filled by ReadRowAddress and compared in CheckOptimisticConcurrencyAddress. The two
        ''' string columns are compared with ObjectStringEquals, and the GUID columns with Equals.
        ''' </summary>
        Private m__AddressLine1Original As Object
        Private m__AddressLine2Original As Object
        Private m__ClientGUIDOriginal As Object
        Private m__AddressTypeGUIDOriginal As Object
        Private m__PostcodeGUIDOriginal As Object


        ''' <summary>
        ''' The query text built by the latest Scan method, kept only until GetCommand receives it.
        ''' </summary>
        Private scmdbuf As String

        ''' <summary>
        ''' The WHERE clause of the latest scan. It is empty for the whole-table scan.
        ''' </summary>
        Private m_WhereString As String

        ''' <summary>
        ''' Written by the GetInternal count methods, which also return it.
        ''' </summary>
        Private recordCount As Integer

        ''' <summary>
        ''' True only while the row being saved was Deleted in the DataSet.
        ''' </summary>
        Private _Gxremove As Boolean


#End Region

        Private Sub Initialize()


            resourceManager = Deklarit.Utils.ResourceManager.Instance
            ' A new ResourceManager for the Tables resources is created on each call.
            resourceManagerTables = New ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())

            RcdFound3 = 0

            scmdbuf = ""
            recordCount = 0
            _Gxremove = False

            ' Each new Object equals only itself, so nothing read from the database matches these
            ' placeholders until ReadRowAddress replaces them.
            m__AddressLine1Original = New Object()

            m__AddressLine2Original = New Object()

            m__ClientGUIDOriginal = New Object()

            m__AddressTypeGUIDOriginal = New Object()

            m__PostcodeGUIDOriginal = New Object()

            IsModified = 0

            ' Cleared so that a whole-table scan does not inherit a filter from an earlier call.
            m_WhereString = ""

            ' An explicitly set Transaction always wins. Otherwise the transaction stored in the
            ' thread's named data slot is joined. Once copied into daCurrentTransaction, it is
            ' reused on every later call of this instance, even if the slot changes afterwards.
            If Me.Transaction Is Nothing Then
                Me.Transaction = DirectCast(Threading.Thread.GetData(Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
            End If
        End Sub

        ''' <summary>
        ''' Handlers receive the adapter as sender, and the row and statement type in e.
        ''' </summary>
        Public Delegate Sub AddressUpdateEventHandler(ByVal sender As Object, ByVal e As AddressEventArgs)


        ''' <summary>
        ''' Carries the row being written and the statement type to AddressUpdating and
        ''' AddressUpdated handlers.
        ''' </summary>
        Public Class AddressEventArgs : Inherits EventArgs

            Private m_statementType As StatementType
            Private m_dataRow As AddressDataSet.AddressRow

            ''' <summary>
            ''' The adapter keeps using its own rowAddress field. Assigning a different row to Row
            ''' does not change what is saved.
            ''' </summary>
            Public Sub New(ByVal row As AddressDataSet.AddressRow, ByVal statementType As StatementType)
                m_dataRow = row
                Me.m_statementType = statementType
            End Sub


            ''' <summary>
            ''' Insert, Update or Delete for AddressUpdated. For AddressUpdating it is the Gx_mode
            ''' current at that moment.
            ''' </summary>
            Public ReadOnly Property StatementType() As StatementType
                Get

                    Return m_statementType
                End Get
            End Property

            Public Property Row() As AddressDataSet.AddressRow
                Get

                    Return m_dataRow
                End Get
                Set(ByVal value As AddressDataSet.AddressRow)

                    m_dataRow = value
                End Set
            End Property


        End Class


        ''' <summary>
        ''' Each exception offers the standard constructors, including the protected one that .NET
        ''' serialization needs to rebuild it.
        ''' </summary>
        <Serializable()> _
        Public Class AddressNotFoundException : Inherits Deklarit.DataNotFoundException

            Public Sub New()

                MyBase.New()
            End Sub

            ''' <summary>
            ''' The adapter builds messages from resource templates and passes them to this
            ''' constructor.
            ''' </summary>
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
        ''' Thrown by CheckIntegrityErrorsAddress when a write fails on a foreign key and the
        ''' non-empty ClientGUID has no Client row.
        ''' </summary>
        <Serializable()> _
        Public Class ClientForeignKeyNotFoundException : Inherits Deklarit.ForeignKeyNotFoundException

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

        ''' <summary>
        ''' Thrown when a write fails on a foreign key and the PostcodeGUID has no Postcode row.
        ''' </summary>
        <Serializable()> _
        Public Class PostcodeForeignKeyNotFoundException : Inherits Deklarit.ForeignKeyNotFoundException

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

        ''' <summary>
        ''' Thrown when a write fails on a foreign key and the AddressTypeGUID has no AddressType
        ''' row.
        ''' </summary>
        <Serializable()> _
        Public Class AddressTypeForeignKeyNotFoundException : Inherits Deklarit.ForeignKeyNotFoundException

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

        ''' <summary>
        ''' Inside this class, the unqualified name refers to this nested type rather than its base.
        ''' It is thrown when all three parent lookups found their rows.
        ''' </summary>
        <Serializable()> _
        Public Class ForeignKeyNotFoundException : Inherits Deklarit.ForeignKeyNotFoundException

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

        ''' <summary>
        ''' Thrown by the concurrency check when the UPDLOCK read reports the row as locked by
        ''' another transaction.
        ''' </summary>
        <Serializable()> _
        Public Class AddressDataLockedException : Inherits Deklarit.DataLockedException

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

        ''' <summary>
        ''' Thrown when the row is missing or any column differs from the values captured before the
        ''' save.
        ''' </summary>
        <Serializable()> _
        Public Class AddressDataChangedException : Inherits Deklarit.DataChangedException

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

        ''' <summary>
        ''' Thrown by InsertAddress when the INSERT reports a duplicate key.
        ''' </summary>
        <Serializable()> _
        Public Class AddressDuplicateKeyException : Inherits Deklarit.DuplicateKeyException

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


    End Class

End Namespace
