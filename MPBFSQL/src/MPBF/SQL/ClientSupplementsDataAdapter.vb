' Moves rows of the ClientSupplements table between a SQL Server database and a typed
' ClientSupplementsDataSet. It can read the whole table, one key, all rows for a client, or all
' rows for a supplement, each optionally paged, and it writes back inserts, updates and deletes.
' Every public call first runs InitializeMembers to build a fresh DataStore, works through one
' ReadWriteConnection, and ends in Cleanup, which disposes that store. Reads run Fill, then a Load
' method, then a Scan method, then ScanLoad and LoadData; the shared field rowClientSupplements
' carries the filter value into the query and then receives each fetched record before it is
' added. Writes run Update, then ReadRow, then the Insert, Update or Delete step, which check
' concurrency and raise the Updating and Updated events inside one transaction. Per-call state
' lives in instance fields, so one instance serves one call at a time.
Imports System.Resources
Imports System.Runtime.Serialization
Imports System.Globalization
Imports System.Threading
Imports System.Reflection
Imports Deklarit.Data
Imports Deklarit.Utils
Imports Deklarit.Diagnostics
Imports Deklarit
Imports Deklarit.Validation
Imports System.ComponentModel
Imports vellaLix.MPBF


Namespace MPBF.SQL
''' <summary>
''' Implements IDataAdapter so the adapter can be passed where ADO.NET expects one, although most of
''' its IDataAdapter properties return fixed values.
''' </summary>
Public Class ClientSupplementsDataAdapter
    Implements System.Data.IDataAdapter
    Implements IClientSupplementsDataAdapter

#Region " Variable Declaration "

    ''' <summary>
    ''' Typed DataSet that the current call reads into or writes from. InitializeMembers replaces it
    ''' with a new empty set, and each Fill or Update then points it at the caller's DataSet.
    ''' </summary>
    Private ClientSupplementsSet As ClientSupplementsDataSet

    ''' <summary>
    ''' Transaction that the connection joins. When it is Nothing, Initialize takes one from the
    ''' thread's named data slot, and once set it is kept for later calls on this instance.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction
    ''' <summary>
    ''' Row that every load and write step works on. On reads it first holds the filter value bound
    ''' as the query parameter and then receives each fetched record. On writes it is the row being
    ''' saved, or a copy of its original values for a delete.
    ''' </summary>
    Private rowClientSupplements As ClientSupplementsDataSet.ClientSupplementsRow

    ''' <summary>
    ''' Built lazily by GetFillParameters. A non-null Value in its first element makes Fill(dataSet)
    ''' load only that key.
    ''' </summary>
    Private fillDataParameters() As System.Data.Common.DbParameter

    ''' <summary>
    ''' Column list shared by every Scan method. Its order fixes the reader indices 0 to 3 that
    ''' ScanLoadClientsupplements reads, so a column added here must be read there at the matching
    ''' index.
    ''' </summary>
    Private ReadOnly m_SelectString24 As String = "TM1.[ClientSupplementGUID], TM1.[SupplementQty], TM1.[ClientGUID], TM1.[SupplementGUID]"

    ''' <summary>
    ''' Found flag: 1 when the last scan step read a record or the load added at least one row,
    ''' otherwise 0. FillByClientSupplementGUID turns it into its Boolean result.
    ''' </summary>
    Private RcdFound24 As Int16
    Private IsModified As Int16
    Private recordCount As Int32
    ''' <summary>
    ''' SQL text that the Scan methods build before passing it to GetCommand.
    ''' </summary>
    Private scmdbuf As String
    Private m_WhereString As String
    ''' <summary>
    ''' Set by ReadRowClientsupplements when the row is Deleted; Update uses it to route the row to
    ''' Delete.
    ''' </summary>
    Private _Gxremove As Boolean
    ''' <summary>
    ''' Created anew by InitializeMembers on each public call and disposed by Cleanup. Every
    ''' connection and command used in a call comes through it.
    ''' </summary>
    Private dsDefault As DataStore
    Private resourceManager As ResourceManager
    Private resourceManagerTables As ResourceManager
    Private connDefault As ReadWriteConnection
    ''' <summary>
    ''' Command and reader pairs 1 to 3 serve the three COUNT queries. Pair 6 serves the Scan
    ''' methods and stays open across ScanNext until ScanEnd closes its reader.
    ''' </summary>
    Private cmClientSupplementsSelect1 As ReadWriteCommand
    Private recClientSupplementsSelect1 As System.Data.IDataReader
    Private cmClientSupplementsSelect2 As ReadWriteCommand
    Private recClientSupplementsSelect2 As System.Data.IDataReader
    Private cmClientSupplementsSelect3 As ReadWriteCommand
    Private recClientSupplementsSelect3 As System.Data.IDataReader
    Private cmClientSupplementsSelect6 As ReadWriteCommand
    Private recClientSupplementsSelect6 As System.Data.IDataReader
    ''' <summary>
    ''' Statement type of the row being handled. It is passed to the Updating event, and the
    ''' concurrency check skips its work when it is Insert. sMode24 holds a saved value while
    ''' Gx_mode is changed for a moment.
    ''' </summary>
    Private Gx_mode As System.Data.StatementType
    Private sMode24 As System.Data.StatementType

    ''' <summary>
    ''' Resets all per-call state. It creates a fresh empty typed DataSet, runs Initialize for
    ''' counters, resources and the transaction, and builds a new SQL Server DataStore from the
    ''' configured connection string and the same transaction slot name that Initialize reads.
    ''' </summary>
    Private Sub InitializeMembers()
        ClientSupplementsSet = New ClientSupplementsDataSet()
        Me.Initialize()
        dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    End Sub

    ''' <summary>
    ''' Setting this before a call makes the connection join that transaction. Update still calls
    ''' BeginTransaction and Commit on the connection it gets.
    ''' </summary>
    Public Property Transaction() As IDbTransaction
        Get
            Return Me.daCurrentTransaction
        End Get
        Set(ByVal Value As IDbTransaction)
            Me.daCurrentTransaction = Value
        End Set
    End Property

    ''' <summary>
    ''' The setter discards its value, so the getter always reports Passthrough and no column
    ''' mapping is applied.
    ''' </summary>
    Public Property MissingMappingAction() As MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As MissingMappingAction)
        End Set
    End Property

    ''' <summary>
    ''' Also fixed: the getter always returns Ignore and assignments are dropped.
    ''' </summary>
    Public Property MissingSchemaAction() As MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As MissingSchemaAction)
        End Set
    End Property

    ''' <summary>
    ''' Each read returns a new empty collection, so mappings added to it are not kept and never
    ''' affect loading.
    ''' </summary>
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            Dim vReturn As System.Data.ITableMappingCollection
            vReturn = New System.Data.Common.DataTableMappingCollection()
            Return vReturn
        End Get
    End Property

    ''' <summary>
    ''' Reads no schema from the database and ignores schemaType. It returns the tables already in
    ''' dataSet, in collection order. The upper bound Count - 1 gives Count slots, so an empty
    ''' DataSet yields an empty array.
    ''' </summary>
    Public Overridable Overloads Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
        Dim vReturn(dataSet.Tables.Count - 1) As DataTable
        dataSet.Tables.CopyTo(vReturn, 0)
        Return vReturn
    End Function

#End Region

#Region " Fill Methods "

    ''' <summary>
    ''' Takes the key from the record's ClientSupplementGUID column, which must hold a Guid or the
    ''' DirectCast fails. It delegates to the Guid overload, so a missing row throws
    ''' ClientSupplementsNotFoundException.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As ClientSupplementsDataSet, ByVal dataRecord As System.Data.IDataRecord) As Integer
        Return Fill(dataSet, DirectCast(dataRecord("ClientSupplementGUID"), System.Guid))
    End Function

    ''' <summary>
    ''' Same as the IDataRecord overload, reading the key from a DataRow instead.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As ClientSupplementsDataSet, ByVal dataRecord As System.Data.DataRow) As Integer
        Return Fill(dataSet, DirectCast(dataRecord("ClientSupplementGUID"), System.Guid))
    End Function

    ''' <summary>
    ''' Loads the single row with this key into dataSet. It throws
    ''' ClientSupplementsNotFoundException when FillByClientSupplementGUID finds none. The return
    ''' value is always 0, not a row count.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As ClientSupplementsDataSet, ByVal clientSupplementGUID As System.Guid) As Integer Implements IClientSupplementsDataAdapter.Fill
        If FillByClientSupplementGUID(dataSet, clientSupplementGUID) = False Then
            ' The message is the 'inex' resource formatted with the localized table name.
            Throw (New ClientSupplementsDataAdapter.ClientSupplementsNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("ClientSupplements"))))
        End If
        Return 0
    End Function

    ''' <summary>
    ''' When a fill parameter carries a value, this goes through the Guid overload, so a missing key
    ''' throws. Otherwise every row of the table is loaded.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As ClientSupplementsDataSet) As Integer Implements IClientSupplementsDataAdapter.Fill
        If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
            ' The parameter Value must be a GUID or its text form; other text fails in the
            ' Guid constructor. An unset Value loads the whole table.
            Fill(dataSet, New System.Guid(fillDataParameters(0).Value.ToString))
        Else
            Try

                InitializeMembers()
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                ClientSupplementsSet = dataSet
                ' Start row 0 with maxRows -1 selects the unpaged query in
                ' ScanStartClientsupplements and lets LoadData read to the end.
                LoadChildClientsupplements(0, -1)
                ' AcceptChanges marks the loaded rows Unchanged so a later Update does not insert
                ' them again. It acts on the whole DataSet, so any pending edits the caller had in
                ' it are accepted too.
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Returns True when a row with this key was read. The key travels in a new detached row: the
    ''' scan binds its ClientSupplementGUID as the query parameter, then overwrites the same row
    ''' with the fetched record before adding it to the table.
    ''' </summary>
    Public Overridable Function FillByClientSupplementGUID(ByVal dataSet As ClientSupplementsDataSet, ByVal clientSupplementGUID As System.Guid) As Boolean Implements IClientSupplementsDataAdapter.FillByClientSupplementGUID
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ClientSupplementsSet = dataSet
            rowClientSupplements = ClientSupplementsSet.ClientSupplements.NewClientSupplementsRow
            rowClientSupplements.ClientSupplementGUID = clientSupplementGUID
            LoadByClientSupplementGUID(0, -1)
            dataSet.AcceptChanges()
            ' RcdFound24 is 1 here only when LoadDataClientsupplements added at least one row.
            If Me.RcdFound24 = 0 Then
                Return False
            Else
                Return True
            End If
        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Loads every row for one supplement, unpaged. Rows already in dataSet stay, and the return
    ''' value is always 0.
    ''' </summary>
    Public Overridable Overloads Function FillBySupplementGUID(ByVal dataSet As ClientSupplementsDataSet, ByVal supplementGUID As System.Guid) As Integer Implements IClientSupplementsDataAdapter.FillBySupplementGUID
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ClientSupplementsSet = dataSet
            rowClientSupplements = ClientSupplementsSet.ClientSupplements.NewClientSupplementsRow
            rowClientSupplements.SupplementGUID = supplementGUID
            LoadBySupplementGUID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Paged variant. startRow is the zero-based number of matching rows to skip and maxRows is the
    ''' page size, both in ClientSupplementGUID order. Example: startRow 20 and maxRows 10 load the
    ''' 21st to 30th matching rows.
    ''' </summary>
    Public Overridable Overloads Function FillPageBySupplementGUID(ByVal dataSet As ClientSupplementsDataSet, ByVal supplementGUID As System.Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientSupplementsDataAdapter.FillPageBySupplementGUID
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ClientSupplementsSet = dataSet
            rowClientSupplements = ClientSupplementsSet.ClientSupplements.NewClientSupplementsRow
            rowClientSupplements.SupplementGUID = supplementGUID
            LoadBySupplementGUID(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function


    ''' <summary>
    ''' Counts rows for one supplement without loading them. The DataStore is disposed even when the
    ''' query throws.
    ''' </summary>
    Public Overridable Overloads Function GetRecordCountBySupplementGUID(ByVal supplementGUID As System.Guid) As Integer Implements IClientSupplementsDataAdapter.GetRecordCountBySupplementGUID
        Dim vReturn As Integer

        Try

            InitializeMembers()
            vReturn = GetInternalRecordCountBySupplementGUID(supplementGUID)

        Finally
            Cleanup()
        End Try
        Return vReturn
    End Function


    ''' <summary>
    ''' Runs COUNT(*) with NOLOCK, so the count can include rows that other transactions have not
    ''' yet committed.
    ''' </summary>
    Private Overloads Function GetInternalRecordCountBySupplementGUID(ByVal supplementGUID As System.Guid) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        cmClientSupplementsSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [ClientSupplements] WITH (NOLOCK) WHERE [SupplementGUID] = @SupplementGUID ", False)

        ' The parameter is added only when the command has none. A command that already carries it
        ' therefore gets no second one, and index 0 stays the right slot.
        If (cmClientSupplementsSelect1.IDbCommand.Parameters.Count = 0) Then
            cmClientSupplementsSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SupplementGUID", DbType.Guid))
        End If

        cmClientSupplementsSelect1.SetParameterGuid(0, supplementGUID)
        recClientSupplementsSelect1 = cmClientSupplementsSelect1.FetchData


        ' A NULL result becomes 0. Otherwise the COUNT value is read as a 32-bit integer.
        If recClientSupplementsSelect1.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = recClientSupplementsSelect1.GetInt32(0)
        End If

        recClientSupplementsSelect1.Close()
        Return recordCount
    End Function

    ''' <summary>
    ''' Loads all rows for one client, unpaged, the same way FillBySupplementGUID does for a
    ''' supplement.
    ''' </summary>
    Public Overridable Overloads Function FillByClientGUID(ByVal dataSet As ClientSupplementsDataSet, ByVal clientGUID As System.Guid) As Integer Implements IClientSupplementsDataAdapter.FillByClientGUID
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ClientSupplementsSet = dataSet
            rowClientSupplements = ClientSupplementsSet.ClientSupplements.NewClientSupplementsRow
            rowClientSupplements.ClientGUID = clientGUID
            LoadByClientGUID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Paged by client, with the same startRow and maxRows rules as FillPageBySupplementGUID. With
    ''' startRow 0 a TOP query is used instead of ROW_NUMBER.
    ''' </summary>
    Public Overridable Overloads Function FillPageByClientGUID(ByVal dataSet As ClientSupplementsDataSet, ByVal clientGUID As System.Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientSupplementsDataAdapter.FillPageByClientGUID
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ClientSupplementsSet = dataSet
            rowClientSupplements = ClientSupplementsSet.ClientSupplements.NewClientSupplementsRow
            rowClientSupplements.ClientGUID = clientGUID
            LoadByClientGUID(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function


    ''' <summary>
    ''' Counts one client's rows without loading them, disposing the store afterwards.
    ''' </summary>
    Public Overridable Overloads Function GetRecordCountByClientGUID(ByVal clientGUID As System.Guid) As Integer Implements IClientSupplementsDataAdapter.GetRecordCountByClientGUID
        Dim vReturn As Integer

        Try

            InitializeMembers()
            vReturn = GetInternalRecordCountByClientGUID(clientGUID)

        Finally
            Cleanup()
        End Try
        Return vReturn
    End Function


    ''' <summary>
    ''' Same steps as the supplement count, filtered on ClientGUID through its own command and
    ''' reader pair.
    ''' </summary>
    Private Overloads Function GetInternalRecordCountByClientGUID(ByVal clientGUID As System.Guid) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        cmClientSupplementsSelect2 = connDefault.GetCommand("SELECT COUNT(*) FROM [ClientSupplements] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ", False)

        If (cmClientSupplementsSelect2.IDbCommand.Parameters.Count = 0) Then
            cmClientSupplementsSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
        End If

        cmClientSupplementsSelect2.SetParameterGuid(0, clientGUID)
        recClientSupplementsSelect2 = cmClientSupplementsSelect2.FetchData


        If recClientSupplementsSelect2.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = recClientSupplementsSelect2.GetInt32(0)
        End If

        recClientSupplementsSelect2.Close()
        Return recordCount
    End Function

    ''' <summary>
    ''' IDataAdapter entry point. A typed ClientSupplementsDataSet is filled directly and the typed
    ''' Fill's result is returned. Any other DataSet is filled through a new typed set, which is
    ''' then merged into it, so the caller's set gains the ClientSupplements table and its rows.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IClientSupplementsDataAdapter.Fill

        ClientSupplementsSet = TryCast(dataSet, ClientSupplementsDataSet)
        If (Not (ClientSupplementsSet) Is Nothing) Then
            Return Fill(ClientSupplementsSet)
        Else
            ClientSupplementsSet = New ClientSupplementsDataSet
            Fill(ClientSupplementsSet)
            dataSet.Merge(ClientSupplementsSet)
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Pages through the whole table in ClientSupplementGUID order. A negative maxRows ignores
    ''' startRow and loads every row.
    ''' </summary>
    Public Overridable Overloads Function FillPage(ByVal dataSet As ClientSupplementsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientSupplementsDataAdapter.FillPage
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ClientSupplementsSet = dataSet
            LoadChildClientsupplements(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function


    ''' <summary>
    ''' Counts all rows of the table, with the same NOLOCK reading as the filtered counts.
    ''' </summary>
    Public Overridable Overloads Function GetRecordCount() As Integer Implements IClientSupplementsDataAdapter.GetRecordCount
        Dim vReturn As Integer

        Try
            InitializeMembers()
            vReturn = GetInternalRecordCount()

        Finally
            Cleanup()
        End Try
        Return vReturn
    End Function


    ''' <summary>
    ''' Whole-table COUNT with no parameter, so no parameter setup is needed before FetchData.
    ''' </summary>
    Private Overloads Function GetInternalRecordCount() As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        cmClientSupplementsSelect3 = connDefault.GetCommand("SELECT COUNT(*) FROM [ClientSupplements] WITH (NOLOCK) ", False)
        recClientSupplementsSelect3 = cmClientSupplementsSelect3.FetchData


        If recClientSupplementsSelect3.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = recClientSupplementsSelect3.GetInt32(0)
        End If

        recClientSupplementsSelect3.Close()
        Return recordCount
    End Function


    ''' <summary>
    ''' On the first call, creates one SqlClient Guid parameter named ClientSupplementGUID and
    ''' returns the same array afterwards. A Value set on it therefore persists and steers the next
    ''' Fill(dataSet) to a single-key load.
    ''' </summary>
    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        If (fillDataParameters Is Nothing) Then
            Dim factory As System.Data.Common.DbProviderFactory = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient")

            Dim fillParameterClientSupplementGUID As System.Data.Common.DbParameter = factory.CreateParameter
            fillParameterClientSupplementGUID.ParameterName = "ClientSupplementGUID"
            fillParameterClientSupplementGUID.DbType = System.Data.DbType.Guid

            Me.fillDataParameters = New System.Data.Common.DbParameter() {fillParameterClientSupplementGUID}


        End If

        Return Me.fillDataParameters
    End Function


#End Region

#Region " Update Methods "

    ''' <summary>
    ''' Saves every changed row of the ClientSupplements table in one database transaction, in table
    ''' order. On any exception the transaction is rolled back and the exception rethrown, and
    ''' AcceptChanges is skipped, so the DataSet keeps its pending changes. The return value is
    ''' always 0.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update, IClientSupplementsDataAdapter.Update
        InitializeMembers()
        ' The argument must be a ClientSupplementsDataSet. Other DataSet types give Nothing here,
        ' so the Nothing test below covers them as well as a null argument.
        ClientSupplementsSet = TryCast(dataSet, ClientSupplementsDataSet)
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        If (Not (ClientSupplementsSet) Is Nothing) Then
            Try
                connDefault.BeginTransaction()
                Dim rowClientSupplements_Enumerator As System.Collections.IEnumerator = Nothing
                Try
                    rowClientSupplements_Enumerator = ClientSupplementsSet.ClientSupplements.GetEnumerator
                    While (rowClientSupplements_Enumerator.MoveNext)
                        Me.rowClientSupplements = DirectCast(rowClientSupplements_Enumerator.Current, ClientSupplementsDataSet.ClientSupplementsRow)
                        ' Rows the helper does not report as changed are skipped. ReadRow then
                        ' captures the original values and the delete flag before the row is
                        ' routed.
                        If Deklarit.Data.Helpers.IsRowChanged(Me.rowClientSupplements) Then
                            ReadRowClientsupplements()
                            ' The Added test comes first. For other states, _Gxremove picks
                            ' Delete, and remaining changed rows go to UpdateClientsupplements.
                            If (rowClientSupplements.RowState = DataRowState.Added) Then
                                InsertClientsupplements()
                            ElseIf _Gxremove = True Then
                                Delete()
                            Else
                                UpdateClientsupplements()
                            End If
                        End If
                    End While
                Finally
                    ' The enumerator is disposed when it supports IDisposable, the same cleanup a
                    ' For Each loop performs.
                    If TypeOf rowClientSupplements_Enumerator Is IDisposable Then
                        TryCast(rowClientSupplements_Enumerator, IDisposable).Dispose()
                    End If
                End Try
                ' Commit happens only after every row succeeded. The AcceptChanges that follows
                ' turns added and modified rows Unchanged and removes deleted ones.
                connDefault.Commit()
                dataSet.AcceptChanges()
            Catch exApp As Exception
                ' Rollback undoes rows already written in this call, so a failure commits none of
                ' them.
                connDefault.Rollback()
                Throw exApp
            Finally
                Cleanup()
            End Try
        Else
            ' A non-typed or Nothing argument disposes the fresh store and fails with the
            ' 'nulldset' message.
            Cleanup()
            Throw (New ArgumentException(resourceManager.GetString("nulldset")))
        End If
        Return 0
    End Function

#End Region

#Region " Table Level Functions "

    ''' <summary>
    ''' Adds the current working row to the table; LoadDataClientsupplements calls it once per
    ''' fetched record.
    ''' </summary>
    Private Sub LoadRowClientsupplements()
        AddRowClientsupplements()
    End Sub

    ''' <summary>
    ''' Pre-edit column values captured by ReadRowClientsupplements and compared against the
    ''' database by the concurrency check. Initialize resets them to fresh Objects.
    ''' </summary>
    Private m__SupplementQtyOriginal As Object
    Private m__ClientGUIDOriginal As Object
    Private m__SupplementGUIDOriginal As Object
    ''' <summary>
    ''' Captures the row's state before it is written: Gx_mode from its RowState, and the values the
    ''' concurrency check compares. Added rows have no Original version in ADO.NET, so their current
    ''' values are used instead.
    ''' </summary>
    Private Sub ReadRowClientsupplements()
        Gx_mode = Utils.Mode.FromRowState(rowClientSupplements.RowState)
        If rowClientSupplements.RowState <> DataRowState.Added Then
            Me.m__SupplementQtyOriginal = rowClientSupplements.Item("SupplementQty", DataRowVersion.Original)
            Me.m__ClientGUIDOriginal = rowClientSupplements.Item("ClientGUID", DataRowVersion.Original)
            Me.m__SupplementGUIDOriginal = rowClientSupplements.Item("SupplementGUID", DataRowVersion.Original)

        Else
            Me.m__SupplementQtyOriginal = rowClientSupplements.Item("SupplementQty")
            Me.m__ClientGUIDOriginal = rowClientSupplements.Item("ClientGUID")
            Me.m__SupplementGUIDOriginal = rowClientSupplements.Item("SupplementGUID")

        End If
        _Gxremove = rowClientSupplements.RowState = DataRowState.Deleted
        ' A Deleted row's current values cannot be read in ADO.NET, so the working row is replaced
        ' by a copy built from its original values. The key lookup and DELETE that follow read
        ' that copy.
        If _Gxremove = True Then
            Me.rowClientSupplements = DirectCast(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(Me.rowClientSupplements), ClientSupplementsDataSet.ClientSupplementsRow)
        End If

    End Sub

    ''' <summary>
    ''' Rejects a row whose ClientSupplementGUID, ClientGUID or SupplementGUID equals Guid.Empty,
    ''' throwing EmptyNotAllowedException. The fields are checked in that order, so the first empty
    ''' one names the error. Insert and update run this check; Delete does not.
    ''' </summary>
    Private Sub CheckExtendedTableClientsupplements()
        Dim GUIDEmpty As Guid
        GUIDEmpty = System.Guid.Empty
        If GUIDEmpty.Equals(Me.rowClientSupplements.ClientSupplementGUID) Then
            Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Client Supplement GUID"))
        End If

        GUIDEmpty = System.Guid.Empty
        If GUIDEmpty.Equals(Me.rowClientSupplements.ClientGUID) Then
            Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Client GUID"))
        End If

        GUIDEmpty = System.Guid.Empty
        If GUIDEmpty.Equals(Me.rowClientSupplements.SupplementGUID) Then
            Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Supplement GUID"))
        End If

    End Sub

    ''' <summary>
    ''' Runs only after an INSERT or UPDATE reports a foreign-key error, to name the missing parent.
    ''' It looks up the row's ClientGUID in Client, then its SupplementGUID in Supplements, and
    ''' throws the specific exception for the first one absent. When both parents exist it still
    ''' throws the generic ForeignKeyNotFoundException with the 'refinterror' message, so this
    ''' method never returns normally.
    ''' </summary>
    Private Sub CheckIntegrityErrorsClientsupplements()
        Dim connCheckIntegrity As ReadWriteConnection
        Dim cmCheckIntegrity As ReadWriteCommand
        Dim recCheckintegrity As System.Data.IDataReader
        ' Both lookups use the adapter's own connection, so they run inside its open transaction.
        connCheckIntegrity = connDefault
        cmCheckIntegrity = connCheckIntegrity.GetCommand("SELECT [ClientGUID] FROM [Client] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ", False)

        If (cmCheckIntegrity.IDbCommand.Parameters.Count = 0) Then
            cmCheckIntegrity.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
        End If

        cmCheckIntegrity.SetParameterGuid(0, rowClientSupplements.Item("ClientGUID"))
        recCheckintegrity = cmCheckIntegrity.FetchData

        If Not (cmCheckIntegrity.HasMoreRows) Then
            recCheckintegrity.Close()
            Throw (New ClientSupplementsDataAdapter.ClientForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Client"))))
        End If

        recCheckintegrity.Close()
        Dim connCheckIntegrity1 As ReadWriteConnection
        Dim cmCheckIntegrity1 As ReadWriteCommand
        Dim recCheckintegrity1 As System.Data.IDataReader
        connCheckIntegrity1 = connDefault
        cmCheckIntegrity1 = connCheckIntegrity1.GetCommand("SELECT [SupplementGUID] FROM [Supplements] WITH (NOLOCK) WHERE [SupplementGUID] = @SupplementGUID ", False)

        If (cmCheckIntegrity1.IDbCommand.Parameters.Count = 0) Then
            cmCheckIntegrity1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SupplementGUID", DbType.Guid))
        End If

        cmCheckIntegrity1.SetParameterGuid(0, rowClientSupplements.Item("SupplementGUID"))
        recCheckintegrity1 = cmCheckIntegrity1.FetchData

        If Not (cmCheckIntegrity1.HasMoreRows) Then
            recCheckintegrity1.Close()
            Throw (New ClientSupplementsDataAdapter.SupplementsForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Supplements"))))
        End If

        recCheckintegrity1.Close()
        Throw (New ClientSupplementsDataAdapter.ForeignKeyNotFoundException(resourceManager.GetString("refinterror")))
    End Sub

    ''' <summary>
    ''' Reads the row whose key is in rowClientSupplements from the database into that same row and
    ''' sets RcdFound24 to 1, or to 0 when no such row exists. Gx_mode ends with the value it had on
    ''' entry.
    ''' </summary>
    Private Sub GetByPrimaryKey()
        Dim cmClientSupplementsSelect1 As ReadWriteCommand
        Dim recClientSupplementsSelect1 As System.Data.IDataReader
        cmClientSupplementsSelect1 = connDefault.GetCommand("SELECT [ClientSupplementGUID], [SupplementQty], [ClientGUID], [SupplementGUID] FROM [ClientSupplements] WITH (NOLOCK) WHERE [ClientSupplementGUID] = @ClientSupplementGUID ", False)

        If (cmClientSupplementsSelect1.IDbCommand.Parameters.Count = 0) Then
            cmClientSupplementsSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientSupplementGUID", DbType.Guid))
        End If

        cmClientSupplementsSelect1.SetParameterGuid(0, rowClientSupplements.Item("ClientSupplementGUID"))
        recClientSupplementsSelect1 = cmClientSupplementsSelect1.FetchData

        If (cmClientSupplementsSelect1.HasMoreRows) Then
            RcdFound24 = 1

            rowClientSupplements.Item("ClientSupplementGUID") = DirectCast(dsDefault.Db.GetGuidNE(recClientSupplementsSelect1, 0), System.Guid)
            rowClientSupplements.Item("SupplementQty") = DirectCast(dsDefault.Db.GetString(recClientSupplementsSelect1, 1), System.String)
            rowClientSupplements.Item("ClientGUID") = DirectCast(dsDefault.Db.GetGuidNE(recClientSupplementsSelect1, 2), System.Guid)
            rowClientSupplements.Item("SupplementGUID") = DirectCast(dsDefault.Db.GetGuidNE(recClientSupplementsSelect1, 3), System.Guid)
            Me.sMode24 = Gx_mode
            Gx_mode = StatementType.Select

            Gx_mode = sMode24

        Else
            RcdFound24 = 0

        End If
        recClientSupplementsSelect1.Close()
    End Sub

    ''' <summary>
    ''' For updates and deletes, rereads the stored row with UPDLOCK inside the Update transaction,
    ''' which holds a lock on it until commit or rollback, and compares it with the values ReadRow
    ''' captured. When Gx_mode is Insert the method does nothing.
    ''' </summary>
    Private Sub CheckOptimisticConcurrencyClientsupplements()

        If Gx_mode <> StatementType.Insert Then
            Dim cmClientSupplementsSelect1 As ReadWriteCommand
            Dim recClientSupplementsSelect1 As System.Data.IDataReader
            cmClientSupplementsSelect1 = connDefault.GetCommand("SELECT [ClientSupplementGUID], [SupplementQty], [ClientGUID], [SupplementGUID] FROM [ClientSupplements] WITH (UPDLOCK) WHERE [ClientSupplementGUID] = @ClientSupplementGUID ", False)

            If (cmClientSupplementsSelect1.IDbCommand.Parameters.Count = 0) Then
                cmClientSupplementsSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientSupplementGUID", DbType.Guid))
            End If

            cmClientSupplementsSelect1.SetParameterGuid(0, rowClientSupplements.Item("ClientSupplementGUID"))
            recClientSupplementsSelect1 = cmClientSupplementsSelect1.FetchData

            ' When the command reports the row as locked, ClientSupplementsDataLockedException is
            ' thrown before any comparison.
            If cmClientSupplementsSelect1.Locked Then
                recClientSupplementsSelect1.Close()
                Throw (New ClientSupplementsDataAdapter.ClientSupplementsDataLockedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("ClientSupplements"))))
            End If
            ' The empty branches fall through to the data-changed exception: a vanished row or any
            ' differing column throws, and only the final Else, where all three match, returns.
            ' Example: ReadRow captured SupplementQty '2' and another user saved '3', so the first
            ' test is true and the write fails with the 'waschg' message.
            If Not cmClientSupplementsSelect1.HasMoreRows OrElse Not Utils.StringUtil.ObjectStringEquals(Me.m__SupplementQtyOriginal, dsDefault.Db.GetString(recClientSupplementsSelect1, 1)) Then
            ElseIf Me.m__ClientGUIDOriginal.Equals(dsDefault.Db.GetGuidNE(recClientSupplementsSelect1, 2)) = False Then
            ElseIf Me.m__SupplementGUIDOriginal.Equals(dsDefault.Db.GetGuidNE(recClientSupplementsSelect1, 3)) = False Then
            Else
                recClientSupplementsSelect1.Close()
                Return
            End If
            recClientSupplementsSelect1.Close()
            Throw (New ClientSupplementsDataAdapter.ClientSupplementsDataChangedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("ClientSupplements"))))
        End If
    End Sub

    ''' <summary>
    ''' Validates the row, raises Updating, then inserts it. A duplicate key throws
    ''' ClientSupplementsDuplicateKeyException, and a foreign-key error goes to
    ''' CheckIntegrityErrorsClientsupplements, which always throws. Updated is raised only when
    ''' neither occurred.
    ''' </summary>
    Private Sub InsertClientsupplements()

        CheckOptimisticConcurrencyClientsupplements()
        CheckExtendedTableClientsupplements()
        ' Updating fires after validation but before parameters are read from the row. Column
        ' changes a handler makes to that row are therefore the values written.
        AfterConfirmClientsupplements()
        Dim cmClientSupplementsSelect1 As ReadWriteCommand
        cmClientSupplementsSelect1 = connDefault.GetCommand("INSERT INTO [ClientSupplements] ([ClientSupplementGUID], [SupplementQty], [ClientGUID], [SupplementGUID]) VALUES (@ClientSupplementGUID, @SupplementQty, @ClientGUID, @SupplementGUID)", False)

        ' Parameters are added in the order ClientSupplementGUID, SupplementQty, ClientGUID,
        ' SupplementGUID, matching the VALUES list and the indices 0 to 3 set below. SupplementQty
        ' is sent as a non-Unicode string of up to 400 characters.
        If (cmClientSupplementsSelect1.IDbCommand.Parameters.Count = 0) Then
            cmClientSupplementsSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientSupplementGUID", DbType.Guid))

            cmClientSupplementsSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SupplementQty", DbType.AnsiString, 400))

            cmClientSupplementsSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))

            cmClientSupplementsSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SupplementGUID", DbType.Guid))


        End If

        ' Duplicate-key and foreign-key failures are requested through ErrorMask, and the DupKey
        ' and ForeignKeyError flags are read after ExecuteStmt.
        cmClientSupplementsSelect1.ErrorMask = cmClientSupplementsSelect1.ErrorMask Or ErrorMask.DuplicateKey Or ErrorMask.ForeignKey
        cmClientSupplementsSelect1.SetParameterGuid(0, rowClientSupplements.Item("ClientSupplementGUID"))
        cmClientSupplementsSelect1.SetParameter(1, rowClientSupplements.Item("SupplementQty"))

        cmClientSupplementsSelect1.SetParameterGuid(2, rowClientSupplements.Item("ClientGUID"))

        cmClientSupplementsSelect1.SetParameterGuid(3, rowClientSupplements.Item("SupplementGUID"))
        cmClientSupplementsSelect1.ExecuteStmt()
        If (cmClientSupplementsSelect1.DupKey) Then
            Throw (New ClientSupplementsDataAdapter.ClientSupplementsDuplicateKeyException(resourceManager.GetString("noupdate")))
        End If
        If (cmClientSupplementsSelect1.ForeignKeyError) Then
            CheckIntegrityErrorsClientsupplements()
        End If
        OnClientSupplementsUpdated(New ClientSupplementsDataAdapter.ClientSupplementsEventArgs(rowClientSupplements, StatementType.Insert))

        EndLevelClientsupplements()
    End Sub

    ''' <summary>
    ''' Same sequence as the insert, but only foreign-key errors are masked. The row is matched by
    ''' ClientSupplementGUID, so the key itself is never changed.
    ''' </summary>
    Private Sub UpdateClientsupplements()
        CheckOptimisticConcurrencyClientsupplements()
        CheckExtendedTableClientsupplements()
        AfterConfirmClientsupplements()
        Dim cmClientSupplementsSelect1 As ReadWriteCommand
        cmClientSupplementsSelect1 = connDefault.GetCommand("UPDATE [ClientSupplements] SET [SupplementQty]=@SupplementQty, [ClientGUID]=@ClientGUID, [SupplementGUID]=@SupplementGUID  WHERE [ClientSupplementGUID] = @ClientSupplementGUID", False)

        ' Here the key is added last, so index 3 is ClientSupplementGUID and indices 0 to 2 follow
        ' the SET list. The order must keep matching the SetParameter calls below.
        If (cmClientSupplementsSelect1.IDbCommand.Parameters.Count = 0) Then
            cmClientSupplementsSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SupplementQty", DbType.AnsiString, 400))

            cmClientSupplementsSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))

            cmClientSupplementsSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SupplementGUID", DbType.Guid))

            cmClientSupplementsSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientSupplementGUID", DbType.Guid))


        End If

        cmClientSupplementsSelect1.ErrorMask = cmClientSupplementsSelect1.ErrorMask Or ErrorMask.ForeignKey
        cmClientSupplementsSelect1.SetParameter(0, rowClientSupplements.Item("SupplementQty"))

        cmClientSupplementsSelect1.SetParameterGuid(1, rowClientSupplements.Item("ClientGUID"))

        cmClientSupplementsSelect1.SetParameterGuid(2, rowClientSupplements.Item("SupplementGUID"))

        cmClientSupplementsSelect1.SetParameterGuid(3, rowClientSupplements.Item("ClientSupplementGUID"))
        cmClientSupplementsSelect1.ExecuteStmt()

        If (cmClientSupplementsSelect1.ForeignKeyError) Then
            CheckIntegrityErrorsClientsupplements()
        End If
        OnClientSupplementsUpdated(New ClientSupplementsDataAdapter.ClientSupplementsEventArgs(rowClientSupplements, StatementType.Update))

        EndLevelClientsupplements()
    End Sub

    ''' <summary>
    ''' Deletes by key after the concurrency check and the Updating event, with no empty-GUID check.
    ''' After the statement, Updated is raised and the working row is marked deleted. Gx_mode is
    ''' held at Delete for EndLevel and then restored.
    ''' </summary>
    Private Sub Delete()
        ' Set before the check so the concurrency read runs and the Updating event reports Delete.
        Gx_mode = StatementType.Delete
        CheckOptimisticConcurrencyClientsupplements()
        AfterConfirmClientsupplements()
        Dim cmClientSupplementsSelect1 As ReadWriteCommand
        cmClientSupplementsSelect1 = connDefault.GetCommand("DELETE FROM [ClientSupplements]  WHERE [ClientSupplementGUID] = @ClientSupplementGUID", False)

        If (cmClientSupplementsSelect1.IDbCommand.Parameters.Count = 0) Then
            cmClientSupplementsSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientSupplementGUID", DbType.Guid))


        End If

        cmClientSupplementsSelect1.ErrorMask = cmClientSupplementsSelect1.ErrorMask Or ErrorMask.ForeignKey
        cmClientSupplementsSelect1.SetParameterGuid(0, rowClientSupplements.Item("ClientSupplementGUID"))
        cmClientSupplementsSelect1.ExecuteStmt()

        OnClientSupplementsUpdated(New ClientSupplementsDataAdapter.ClientSupplementsEventArgs(rowClientSupplements, StatementType.Delete))

        rowClientSupplements.Delete()
        Me.sMode24 = Gx_mode
        Gx_mode = StatementType.Delete

        EndLevelClientsupplements()
        Gx_mode = sMode24

    End Sub

    ''' <summary>
    ''' Ends the per-row write by clearing the modified flag; insert, update and delete each call it
    ''' last.
    ''' </summary>
    Private Sub EndLevelClientsupplements()
        IsModified = 0

    End Sub

#End Region

#Region " Scan Methods "

    ''' <summary>
    ''' Loads rows matching one ClientSupplementGUID, with the filter bound as a parameter and only
    ''' integer paging values built into the SQL text. A negative maxRows gives an unpaged query,
    ''' and startRow 0 uses TOP. Otherwise ROW_NUMBER numbers rows in key order and keeps numbers
    ''' startRow+1 through startRow+maxRows; for example, startRow 5 and maxRows 5 keep rows 6 to
    ''' 10.
    ''' </summary>
    Private Sub ScanByClientSupplementGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

        m_WhereString = " WHERE TM1.[ClientSupplementGUID] = @ClientSupplementGUID"
        If (maxRows >= 0) Then
            If (startRow = 0) Then
                scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString24 & "  FROM [ClientSupplements] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[ClientSupplementGUID]"
            Else
                scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString24 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientSupplementGUID] ) AS DK_PAGENUM   FROM [ClientSupplements] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
            End If
        Else
            scmdbuf = "SELECT " & m_SelectString24 & " FROM [ClientSupplements] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[ClientSupplementGUID] "
        End If
        cmClientSupplementsSelect6 = connDefault.GetCommand(scmdbuf, False)

        If (cmClientSupplementsSelect6.IDbCommand.Parameters.Count = 0) Then
            cmClientSupplementsSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientSupplementGUID", DbType.Guid))
        End If

        cmClientSupplementsSelect6.SetParameterGuid(0, Me.rowClientSupplements.Item("ClientSupplementGUID"))

        recClientSupplementsSelect6 = cmClientSupplementsSelect6.FetchData

        ' RcdFound24 is cleared, then ScanLoad sets it to 1 if the reader has a current record,
        ' which LoadData needs to start its loop.
        Me.RcdFound24 = 0
        ScanLoadClientsupplements()
        LoadDataClientsupplements(maxRows)
    End Sub

    ''' <summary>
    ''' Same paging rules as ScanByClientSupplementGUID, filtered on SupplementGUID. The value comes
    ''' from the working row the Fill method set.
    ''' </summary>
    Private Sub ScanBySupplementGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

        m_WhereString = " WHERE TM1.[SupplementGUID] = @SupplementGUID"
        If (maxRows >= 0) Then
            If (startRow = 0) Then
                scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString24 & "  FROM [ClientSupplements] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[ClientSupplementGUID]"
            Else
                scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString24 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientSupplementGUID] ) AS DK_PAGENUM   FROM [ClientSupplements] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
            End If
        Else
            scmdbuf = "SELECT " & m_SelectString24 & " FROM [ClientSupplements] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[ClientSupplementGUID] "
        End If
        cmClientSupplementsSelect6 = connDefault.GetCommand(scmdbuf, False)

        If (cmClientSupplementsSelect6.IDbCommand.Parameters.Count = 0) Then
            cmClientSupplementsSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SupplementGUID", DbType.Guid))
        End If

        cmClientSupplementsSelect6.SetParameterGuid(0, Me.rowClientSupplements.Item("SupplementGUID"))

        recClientSupplementsSelect6 = cmClientSupplementsSelect6.FetchData

        Me.RcdFound24 = 0
        ScanLoadClientsupplements()
        LoadDataClientsupplements(maxRows)
    End Sub

    ''' <summary>
    ''' Same paging rules again, filtered on ClientGUID taken from the working row.
    ''' </summary>
    Private Sub ScanByClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

        m_WhereString = " WHERE TM1.[ClientGUID] = @ClientGUID"
        If (maxRows >= 0) Then
            If (startRow = 0) Then
                scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString24 & "  FROM [ClientSupplements] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[ClientSupplementGUID]"
            Else
                scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString24 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientSupplementGUID] ) AS DK_PAGENUM   FROM [ClientSupplements] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
            End If
        Else
            scmdbuf = "SELECT " & m_SelectString24 & " FROM [ClientSupplements] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[ClientSupplementGUID] "
        End If
        cmClientSupplementsSelect6 = connDefault.GetCommand(scmdbuf, False)

        If (cmClientSupplementsSelect6.IDbCommand.Parameters.Count = 0) Then
            cmClientSupplementsSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
        End If

        cmClientSupplementsSelect6.SetParameterGuid(0, Me.rowClientSupplements.Item("ClientGUID"))

        recClientSupplementsSelect6 = cmClientSupplementsSelect6.FetchData

        Me.RcdFound24 = 0
        ScanLoadClientsupplements()
        LoadDataClientsupplements(maxRows)
    End Sub

    ''' <summary>
    ''' Whole-table scan: the WHERE text is empty, so the same three query shapes run over all rows.
    ''' No parameter is bound because none is referenced.
    ''' </summary>
    Private Sub ScanStartClientsupplements(ByVal startRow As Integer, ByVal maxRows As Integer)

        m_WhereString = ""
        If (maxRows >= 0) Then
            If (startRow = 0) Then
                scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString24 & "  FROM [ClientSupplements] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[ClientSupplementGUID]"
            Else
                scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString24 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientSupplementGUID] ) AS DK_PAGENUM   FROM [ClientSupplements] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
            End If
        Else
            scmdbuf = "SELECT " & m_SelectString24 & " FROM [ClientSupplements] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[ClientSupplementGUID] "
        End If
        cmClientSupplementsSelect6 = connDefault.GetCommand(scmdbuf, False)

        recClientSupplementsSelect6 = cmClientSupplementsSelect6.FetchData

        Me.RcdFound24 = 0
        ScanLoadClientsupplements()
        LoadDataClientsupplements(maxRows)
    End Sub

    ''' <summary>
    ''' Advances the shared reader one record and stores the Read result in HasMoreRows, so ScanLoad
    ''' knows whether to copy a record into the working row.
    ''' </summary>
    Private Sub ScanNextClientsupplements()

        cmClientSupplementsSelect6.HasMoreRows = recClientSupplementsSelect6.Read
        Me.RcdFound24 = 0
        ScanLoadClientsupplements()
    End Sub

    ''' <summary>
    ''' Copies the reader's current record into rowClientSupplements in the column order of
    ''' m_SelectString24 (0 key, 1 SupplementQty, 2 ClientGUID, 3 SupplementGUID) and sets
    ''' RcdFound24 to 1. When no record remains, the row and RcdFound24 are left unchanged.
    ''' </summary>
    Private Sub ScanLoadClientsupplements()
        Gx_mode = StatementType.Select

        If (cmClientSupplementsSelect6.HasMoreRows) Then
            Me.RcdFound24 = 1

            rowClientSupplements.Item("ClientSupplementGUID") = DirectCast(dsDefault.Db.GetGuidNE(recClientSupplementsSelect6, 0), System.Guid)
            rowClientSupplements.Item("SupplementQty") = DirectCast(dsDefault.Db.GetString(recClientSupplementsSelect6, 1), System.String)
            rowClientSupplements.Item("ClientGUID") = DirectCast(dsDefault.Db.GetGuidNE(recClientSupplementsSelect6, 2), System.Guid)
            rowClientSupplements.Item("SupplementGUID") = DirectCast(dsDefault.Db.GetGuidNE(recClientSupplementsSelect6, 3), System.Guid)
        End If
    End Sub

    ''' <summary>
    ''' Closes the scan reader; LoadDataClientsupplements calls it once its loop ends, whether or
    ''' not rows were found.
    ''' </summary>
    Private Sub ScanEndClientsupplements()
        recClientSupplementsSelect6.Close()

    End Sub

#End Region

#Region " After Confirm Methods "

    ''' <summary>
    ''' Raises ClientSupplementsUpdating with the working row and the current Gx_mode. An exception
    ''' from a handler propagates out of Update and rolls back the transaction.
    ''' </summary>
    Private Sub AfterConfirmClientsupplements()
        OnClientSupplementsUpdating(New ClientSupplementsDataAdapter.ClientSupplementsEventArgs(rowClientSupplements, Gx_mode))
    End Sub

#End Region

#Region " Load Methods "

    ''' <summary>
    ''' Replaces the working row with a new detached row of the target table, ready for the next
    ''' fetched record.
    ''' </summary>
    Private Sub CreateNewRowClientsupplements()
        rowClientSupplements = ClientSupplementsSet.ClientSupplements.NewClientSupplementsRow
    End Sub


    ''' <summary>
    ''' Loads the whole table. It starts a fresh working row, then runs the scan between
    ''' BeginLoadData and EndLoadData, which in ADO.NET suspends notifications, index upkeep and
    ''' constraint checks while rows are added. EndLoadData can throw ConstraintException if the
    ''' loaded rows break a constraint. The caller's EnforceConstraints setting is restored
    ''' afterwards.
    ''' </summary>
    Private Sub LoadChildClientsupplements(ByVal startRow As Integer, ByVal maxRows As Integer)
        CreateNewRowClientsupplements()
        Dim saveState As Boolean = ClientSupplementsSet.EnforceConstraints
        ClientSupplementsSet.ClientSupplements.BeginLoadData()
        ScanStartClientsupplements(startRow, maxRows)
        ClientSupplementsSet.ClientSupplements.EndLoadData()
        ClientSupplementsSet.EnforceConstraints = saveState
    End Sub


    ''' <summary>
    ''' Adds fetched records to the table until the reader runs out or i reaches maxRows. Since i
    ''' starts at 0 and only grows, a maxRows of -1 is never reached and all rows load; with maxRows
    ''' 2 and 5 matching records, two rows are added. Each pass adds the working row, creates a new
    ''' one and advances the reader.
    ''' </summary>
    Private Sub LoadDataClientsupplements(ByVal maxRows As Integer)
        Dim i As Integer = 0
        If (Not Me.RcdFound24 = 0) Then
            ScanLoadClientsupplements()

            While (Not Me.RcdFound24 = 0) AndAlso (Not i = maxRows)
                i += 1
                LoadRowClientsupplements()
                CreateNewRowClientsupplements()
                ScanNextClientsupplements()
            End While
        End If
        ' RcdFound24 is 0 after the final ScanNext, so it is set back to 1 when any row was added.
        If (i > 0) Then
            Me.RcdFound24 = 1
        End If
        ScanEndClientsupplements()
        ' Points the working row at the table's last row. If nothing was added, that is a row the
        ' table already held.
        If (ClientSupplementsSet.ClientSupplements.Count > 0) Then
            rowClientSupplements = DirectCast(ClientSupplementsSet.ClientSupplements.Item(ClientSupplementsSet.ClientSupplements.Count - 1), ClientSupplementsDataSet.ClientSupplementsRow)
        End If
    End Sub


    ''' <summary>
    ''' Key lookup wrapped in BeginLoadData and EndLoadData like LoadChildClientsupplements, but
    ''' without creating a working row, because the Fill method has already put the key in it.
    ''' </summary>
    Private Sub LoadByClientSupplementGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim saveState As Boolean = Me.ClientSupplementsSet.EnforceConstraints
        ClientSupplementsSet.ClientSupplements.BeginLoadData()
        Me.ScanByClientSupplementGUID(startRow, maxRows)
        ClientSupplementsSet.ClientSupplements.EndLoadData()
        ClientSupplementsSet.EnforceConstraints = saveState
        If (ClientSupplementsSet.ClientSupplements.Count > 0) Then
            rowClientSupplements = DirectCast(ClientSupplementsSet.ClientSupplements.Item(ClientSupplementsSet.ClientSupplements.Count - 1), ClientSupplementsDataSet.ClientSupplementsRow)
        End If
    End Sub


    ''' <summary>
    ''' Client lookup with the same load wrapping and the same rule that the Fill method supplies
    ''' the working row.
    ''' </summary>
    Private Sub LoadByClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim saveState As Boolean = Me.ClientSupplementsSet.EnforceConstraints
        ClientSupplementsSet.ClientSupplements.BeginLoadData()
        Me.ScanByClientGUID(startRow, maxRows)
        ClientSupplementsSet.ClientSupplements.EndLoadData()
        ClientSupplementsSet.EnforceConstraints = saveState
        If (ClientSupplementsSet.ClientSupplements.Count > 0) Then
            rowClientSupplements = DirectCast(ClientSupplementsSet.ClientSupplements.Item(ClientSupplementsSet.ClientSupplements.Count - 1), ClientSupplementsDataSet.ClientSupplementsRow)
        End If
    End Sub


    ''' <summary>
    ''' Supplement lookup with the same load wrapping; the working row holding SupplementGUID must
    ''' exist before this call.
    ''' </summary>
    Private Sub LoadBySupplementGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim saveState As Boolean = Me.ClientSupplementsSet.EnforceConstraints
        ClientSupplementsSet.ClientSupplements.BeginLoadData()
        Me.ScanBySupplementGUID(startRow, maxRows)
        ClientSupplementsSet.ClientSupplements.EndLoadData()
        ClientSupplementsSet.EnforceConstraints = saveState
        If (ClientSupplementsSet.ClientSupplements.Count > 0) Then
            rowClientSupplements = DirectCast(ClientSupplementsSet.ClientSupplements.Item(ClientSupplementsSet.ClientSupplements.Count - 1), ClientSupplementsDataSet.ClientSupplementsRow)
        End If
    End Sub


    ''' <summary>
    ''' Attaches the working row to the table. Each working row comes from NewClientSupplementsRow
    ''' and is added at most once.
    ''' </summary>
    Private Sub AddRowClientsupplements()
        ClientSupplementsSet.ClientSupplements.AddClientSupplementsRow(rowClientSupplements)
    End Sub

#End Region

#Region " On Methods "

    ''' <summary>
    ''' Event data for the Updating and Updated events: the row being written and the kind of
    ''' statement. The adapter does not read Row back after raising an event, so assigning a
    ''' different row to it does not change what is saved.
    ''' </summary>
    Public Class ClientSupplementsEventArgs
        Inherits System.EventArgs
        Private m_statementType As System.Data.StatementType
        Private m_dataRow As ClientSupplementsDataSet.ClientSupplementsRow
        Public Sub New(ByVal row As ClientSupplementsDataSet.ClientSupplementsRow, ByVal statementType As System.Data.StatementType)
            m_dataRow = row
            m_statementType = statementType
        End Sub
        Public ReadOnly Property StatementType() As System.Data.StatementType
            Get
                Return m_statementType
            End Get
        End Property
        Public Property Row() As ClientSupplementsDataSet.ClientSupplementsRow
            Get
                Return Me.m_dataRow
            End Get
            Set(ByVal value As ClientSupplementsDataSet.ClientSupplementsRow)
                Me.m_dataRow = value
            End Set
        End Property

    End Class

#End Region

#Region " Event Handlers "
    ''' <summary>
    ''' Thrown by Fill when no row has the requested key.
    ''' </summary>
    <Serializable()> Public Class ClientSupplementsNotFoundException
        Inherits DataNotFoundException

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
        ''' Serialization constructor, which lets the Serializable exception be rebuilt from
        ''' serialized data; each exception below has the same four constructors.
        ''' </summary>
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    ''' <summary>
    ''' Thrown when the row's ClientGUID has no match in Client after a foreign-key error.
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

        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    ''' <summary>
    ''' Thrown when the row's SupplementGUID has no match in Supplements after a foreign-key error.
    ''' </summary>
    <Serializable()> Public Class SupplementsForeignKeyNotFoundException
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

        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    ''' <summary>
    ''' Thrown for a foreign-key error when both Client and Supplements contain the referenced rows.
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

        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    ''' <summary>
    ''' Thrown by the concurrency check when the stored row is reported locked.
    ''' </summary>
    <Serializable()> Public Class ClientSupplementsDataLockedException
        Inherits DataLockedException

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
    ''' Thrown when the stored row is missing or differs from the values captured before the write.
    ''' </summary>
    <Serializable()> Public Class ClientSupplementsDataChangedException
        Inherits DataChangedException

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
    ''' Thrown when an insert hits an existing key.
    ''' </summary>
    <Serializable()> Public Class ClientSupplementsDuplicateKeyException
        Inherits DuplicateKeyException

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
    ''' Handler signature shared by the Updating and Updated events.
    ''' </summary>
    Public Delegate Sub ClientSupplementsUpdateEventHandler(ByVal sender As Object, ByVal e As ClientSupplementsDataAdapter.ClientSupplementsEventArgs)

    ''' <summary>
    ''' Raised after each insert, update or delete statement succeeds, while the Update transaction
    ''' is still open.
    ''' </summary>
    Public Event ClientSupplementsUpdated As ClientSupplementsDataAdapter.ClientSupplementsUpdateEventHandler
    Private Sub OnClientSupplementsUpdated(ByVal e As ClientSupplementsDataAdapter.ClientSupplementsEventArgs)

        If Not ClientSupplementsUpdatedEvent Is Nothing Then
            RaiseEvent ClientSupplementsUpdated(Me, e)
        End If
    End Sub

    ''' <summary>
    ''' Raised before each write statement; for inserts and updates this comes after the empty-GUID
    ''' validation.
    ''' </summary>
    Public Event ClientSupplementsUpdating As ClientSupplementsDataAdapter.ClientSupplementsUpdateEventHandler
    Private Sub OnClientSupplementsUpdating(ByVal e As ClientSupplementsDataAdapter.ClientSupplementsEventArgs)

        If Not ClientSupplementsUpdatingEvent Is Nothing Then
            RaiseEvent ClientSupplementsUpdating(Me, e)
        End If
    End Sub

#End Region

#Region " Cleanup "

    ''' <summary>
    ''' Disposes the DataStore that InitializeMembers created. Every public method calls this in a
    ''' Finally block or before throwing, so the store must not be used again until
    ''' InitializeMembers builds a new one.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

#End Region

    ''' <summary>
    ''' Resets per-call state and loads two resource managers: the shared Utils one for messages,
    ''' and a 'Tables' resource set from this assembly for localized table names.
    ''' </summary>
    Private Sub Initialize()
        resourceManager = Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)
        RcdFound24 = 0
        scmdbuf = ""
        recordCount = 0
        _Gxremove = False
        Me.m__SupplementQtyOriginal = New Object
        Me.m__ClientGUIDOriginal = New Object
        Me.m__SupplementGUIDOriginal = New Object
        IsModified = 0
        m_WhereString = ""
        ' Only an unset Transaction is filled from the thread's named data slot, so a transaction
        ' assigned earlier is kept.
        If (Me.Transaction Is Nothing) Then
            Me.Transaction = DirectCast(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If
    End Sub

End Class
End Namespace
