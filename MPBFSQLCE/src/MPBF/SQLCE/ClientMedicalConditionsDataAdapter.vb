' Reads and writes rows of the ClientMedicalConditions table in a SQL Server Compact database,
' moving them in and out of a typed ClientMedicalConditionsDataSet. Each public fill, count and
' update first calls InitializeMembers, which resets shared state and builds a fresh DataStore. It
' then takes a connection tied to the current transaction and ends with Cleanup, which disposes
' that store. Reads run a SELECT through one of the Scan methods, then
' LoadDataClientmedicalconditions copies each record into the working row field and adds it to the
' table, honouring a start offset and row limit. Update walks the table's changed rows inside one
' database transaction and sends each to insert, update or delete, raising Updating before and
' Updated after every statement.
Option Strict Off
Imports vellaLix.MPBF.SQLCE
Imports Deklarit.Data
Imports Deklarit.Db
Imports Deklarit.Utils
Imports Deklarit

Namespace MPBF.SQLCE
''' <summary>
''' Working state lives in instance fields that every operation resets and reuses: the current row,
''' open readers, the found flag and the connection. Each call therefore relies on no other call
''' running on the same instance at that moment.
''' </summary>
Public Class ClientMedicalConditionsDataAdapter
    Implements System.Data.IDataAdapter, IClientMedicalConditionsDataAdapter


#Region " Member variables "
    ''' <summary>
    ''' The typed set that the load and write methods read from and add rows to. InitializeMembers
    ''' replaces it with an empty set, and each fill or update then points it at the caller's set.
    ''' </summary>
    Private ClientMedicalConditionsSet As ClientMedicalConditionsDataSet
    ''' <summary>
    ''' Handed to GetReadWriteConnection by every operation. When nothing has been assigned,
    ''' Initialize fills it from the thread's named data slot.
    ''' </summary>
    Private daCurrentTransaction As System.Data.IDbTransaction

    ''' <summary>
    ''' The single working row. Scans copy each database record into it before it is added to the
    ''' table. Update points it at each changed row, or at a clone of a deleted row's original
    ''' values, while the write methods run.
    ''' </summary>
    Private rowClientMedicalConditions As ClientMedicalConditionsDataSet.ClientMedicalConditionsRow
    ''' <summary>
    ''' Created on first call to GetFillParameters. Once its first element has a Value, the
    ''' no-argument Fill loads only the row with that primary key.
    ''' </summary>
    Private fillDataParameters() As System.Data.SqlServerCe.SqlCeParameter
    ''' <summary>
    ''' Column list shared by every scan, aliased TM1. Its order fixes the reader ordinals 0, 1 and
    ''' 2 that ScanLoadClientmedicalconditions and GetByPrimaryKey read.
    ''' </summary>
    Private ReadOnly m_SelectString22 As String = "TM1.[ClientMedicalConditionGUID], TM1.[ClientGUID], TM1.[MedicalConditionGUID]"
#End Region

#Region " Constructor "
    ''' <summary>
    ''' The typed set is replaced first, then resource managers and flags are reset by Initialize.
    ''' Finally a new DataStore is created with the same thread slot name that Initialize reads the
    ''' ambient transaction from. Cleanup disposes this store, so every public operation pairs the
    ''' two calls.
    ''' </summary>
    Private Sub InitializeMembers()
        ClientMedicalConditionsSet = New ClientMedicalConditionsDataSet()
        Initialize()
        dsDefault = New DataStore(New SqlCeHandler(), Configuration.ConnectionString, vellaLix.MPBF.SQLCE.DeklaritTransaction.TransactionSlotName)
    End Sub
#End Region

#Region " Default Transactions "
    ''' <summary>
    ''' Setting this before an operation makes that operation's connection use the given
    ''' transaction. Initialize only falls back to the thread slot while it is Nothing.
    ''' </summary>
    Public Property Transaction() As System.Data.IDbTransaction
        Get
            Transaction = daCurrentTransaction
        End Get
        Set(ByVal Value As System.Data.IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property
#End Region

#Region " IDataAdapter "
    ''' <summary>
    ''' The getter reports Passthrough whatever is assigned, because the setter stores nothing.
    ''' </summary>
    Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            MissingMappingAction = System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
        End Set
    End Property

    ''' <summary>
    ''' Fixed at Ignore in the same way; assigned values are dropped.
    ''' </summary>
    Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            MissingSchemaAction = System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
        End Set
    End Property

    ''' <summary>
    ''' Each read builds a new, empty mapping collection, so mappings added through the returned
    ''' object are not kept for the next read.
    ''' </summary>
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            Dim dtm As New System.Data.Common.DataTableMappingCollection
            TableMappings = dtm
        End Get
    End Property    ' TableMappings

#Region " Virtual Methods "
    ''' <summary>
    ''' Returns the tables already present in the supplied set without querying the database, and
    ''' schemaType is not consulted. A set with no tables gives an empty array, since the upper
    ''' bound is Count - 1 = -1.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
        Dim al(dataSet.Tables.Count - 1) As System.Data.DataTable

        dataSet.Tables.CopyTo(al, 0)
        FillSchema = al
    End Function
#End Region

#End Region

#Region " Methods "

#Region " Row Based Data Adapter Methods "
    ''' <summary>
    ''' The key comes from the record's ClientMedicalConditionGUID column. A DBNull there makes the
    ''' cast to Guid throw before any query runs.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As ClientMedicalConditionsDataSet, ByVal dataRecord As System.Data.IDataRecord) As Integer
        Return Fill(dataSet, CType(dataRecord("ClientMedicalConditionGUID"), System.Guid))
    End Function
    ''' <summary>
    ''' Same as the IDataRecord overload, reading the key from a DataRow.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As ClientMedicalConditionsDataSet, ByVal dataRecord As DataRow) As Integer
        Return Fill(dataSet, CType(dataRecord("ClientMedicalConditionGUID"), System.Guid))
    End Function
    ''' <summary>
    ''' Loads the single row with this key and throws when none exists. The message fills the "inex"
    ''' resource pattern with the localized table name from the Tables resource. The 0 returned on
    ''' success is not a row count.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As ClientMedicalConditionsDataSet, ByVal clientMedicalConditionGUID As System.Guid) As Integer Implements IClientMedicalConditionsDataAdapter.Fill
        If Not FillByClientMedicalConditionGUID(dataSet, clientMedicalConditionGUID) Then
            Throw New ClientMedicalConditionsNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), _
                                                                        resourceManagerTables.GetString("ClientMedicalConditions")))
        Else
            Return 0
        End If
    End Function
#End Region

#Region " No-arg Fill Methods "
    ''' <summary>
    ''' There are two paths. If GetFillParameters was called and a key Value set, the value's text
    ''' is parsed into a Guid (a non-GUID string throws) and the keyed Fill runs, which throws when
    ''' the row is missing. Otherwise every row in the table is loaded.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As ClientMedicalConditionsDataSet) As Integer Implements IClientMedicalConditionsDataAdapter.Fill
        If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
            Call Fill(dataSet, New System.Guid(fillDataParameters(0).Value.ToString))
        Else
            Try
                InitializeMembers()
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                ClientMedicalConditionsSet = dataSet
                ' Start row 0 with a limit of -1 loads all rows. The row counter starts at 0 and
                ' only rises, so it never equals -1.
                LoadChildClientmedicalconditions(0, -1)

                'Accept changes before exiting
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
        End If
        Return 0
    End Function

#End Region

#Region " By Pk "
    ''' <summary>
    ''' Reports found or not-found instead of throwing. The key is placed in a new detached working
    ''' row because the scan binds its parameter from that row, not from the argument.
    ''' </summary>
    Public Overridable Function FillByClientMedicalConditionGUID(ByVal dataSet As ClientMedicalConditionsDataSet, _
                                                           ByVal clientMedicalConditionGUID As System.Guid) As Boolean Implements IClientMedicalConditionsDataAdapter.FillByClientMedicalConditionGUID
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ClientMedicalConditionsSet = dataSet
            rowClientMedicalConditions = ClientMedicalConditionsSet.ClientMedicalConditions.NewClientMedicalConditionsRow()
            rowClientMedicalConditions.ClientMedicalConditionGUID = clientMedicalConditionGUID

            ' Afterwards RcdFound22 is 1 exactly when at least one row was added, and the check
            ' below turns that into the return value.
            LoadByClientMedicalConditionGUID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        ' RcdFound22 is read after Cleanup, which only disposes the data store and leaves this
        ' field as the load set it.
        If RcdFound22 = 0 Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Adds every row referring to the given medical condition to the caller's set. It returns 0
    ''' rather than a count; totals come from GetRecordCountByMedicalConditionGUID.
    ''' </summary>
    Public Overridable Function FillByMedicalConditionGUID(ByVal dataSet As ClientMedicalConditionsDataSet, _
                                                           ByVal medicalConditionGUID As System.Guid) As Integer Implements IClientMedicalConditionsDataAdapter.FillByMedicalConditionGUID
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ClientMedicalConditionsSet = dataSet
            rowClientMedicalConditions = ClientMedicalConditionsSet.ClientMedicalConditions.NewClientMedicalConditionsRow()
            rowClientMedicalConditions.MedicalConditionGUID = medicalConditionGUID

            LoadByMedicalConditionGUID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Paged form: skips startRow matching rows in primary-key order, then loads up to maxRows.
    ''' Example: with 7 matches, startRow 5 and maxRows 10 add only the 6th and 7th rows, because
    ''' the reader runs out before the limit.
    ''' </summary>
    Public Overridable Function FillPageByMedicalConditionGUID(ByVal dataSet As ClientMedicalConditionsDataSet, _
                                                           ByVal medicalConditionGUID As System.Guid, _
                                                           ByVal startRow As Integer, _
                                                           ByVal maxRows As Integer) As Integer Implements IClientMedicalConditionsDataAdapter.FillPageByMedicalConditionGUID
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ClientMedicalConditionsSet = dataSet
            rowClientMedicalConditions = ClientMedicalConditionsSet.ClientMedicalConditions.NewClientMedicalConditionsRow()
            rowClientMedicalConditions.MedicalConditionGUID = medicalConditionGUID

            LoadByMedicalConditionGUID(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        Return 0
    End Function
    ''' <summary>
    ''' Counts without loading any rows. InitializeMembers sits inside the Try so Cleanup still
    ''' disposes the store if the query fails.
    ''' </summary>
    Public Overridable Function GetRecordCountByMedicalConditionGUID(ByVal medicalConditionGUID As System.Guid) As Integer Implements IClientMedicalConditionsDataAdapter.GetRecordCountByMedicalConditionGUID
        Try
            InitializeMembers()
            Return GetInternalRecordCountByMedicalConditionGUID(medicalConditionGUID)
        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' The parameter is added only when the command has none, so a command that already carries one
    ''' is not given a second. A DBNull result is treated as 0. The reader is closed before
    ''' returning so the connection can run the next command.
    ''' </summary>
    Private Function GetInternalRecordCountByMedicalConditionGUID(ByVal medicalConditionGUID As System.Guid) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        cmClientMedicalConditionsSelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [ClientMedicalConditions] WHERE [MedicalConditionGUID] = ? ", False)
        If cmClientMedicalConditionsSelect1.IDbCommand.Parameters.Count = 0 Then
            cmClientMedicalConditionsSelect1.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("MedicalConditionGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
        cmClientMedicalConditionsSelect1.SetParameter(0, medicalConditionGUID)
        ClientMedicalConditionsSelect1 = cmClientMedicalConditionsSelect1.FetchData
        If ClientMedicalConditionsSelect1.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = ClientMedicalConditionsSelect1.GetInt32(0)
        End If
        ClientMedicalConditionsSelect1.Close()

        Return recordCount
    End Function


    ''' <summary>
    ''' Adds every row belonging to the given client to the caller's set, the same way as the
    ''' medical-condition filter, and returns 0.
    ''' </summary>
    Public Overridable Function FillByClientGUID(ByVal dataSet As ClientMedicalConditionsDataSet, _
                                                           ByVal clientGUID As System.Guid) As Integer Implements IClientMedicalConditionsDataAdapter.FillByClientGUID
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ClientMedicalConditionsSet = dataSet
            rowClientMedicalConditions = ClientMedicalConditionsSet.ClientMedicalConditions.NewClientMedicalConditionsRow()
            rowClientMedicalConditions.ClientGUID = clientGUID

            LoadByClientGUID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Paged form of the client filter. Skipping and limiting work as in
    ''' FillPageByMedicalConditionGUID, in primary-key order.
    ''' </summary>
    Public Overridable Function FillPageByClientGUID(ByVal dataSet As ClientMedicalConditionsDataSet, _
                                                           ByVal clientGUID As System.Guid, _
                                                           ByVal startRow As Integer, _
                                                           ByVal maxRows As Integer) As Integer Implements IClientMedicalConditionsDataAdapter.FillPageByClientGUID
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ClientMedicalConditionsSet = dataSet
            rowClientMedicalConditions = ClientMedicalConditionsSet.ClientMedicalConditions.NewClientMedicalConditionsRow()
            rowClientMedicalConditions.ClientGUID = clientGUID

            LoadByClientGUID(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        Return 0
    End Function
    ''' <summary>
    ''' Counts the client's rows; the store is disposed in Finally whether or not the query
    ''' succeeds.
    ''' </summary>
    Public Overridable Function GetRecordCountByClientGUID(ByVal clientGUID As System.Guid) As Integer Implements IClientMedicalConditionsDataAdapter.GetRecordCountByClientGUID
        Try
            InitializeMembers()
            Return GetInternalRecordCountByClientGUID(clientGUID)
        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Same shape as the medical-condition count, filtered on ClientGUID and bound through
    ''' SetParameterGuid.
    ''' </summary>
    Private Function GetInternalRecordCountByClientGUID(ByVal clientGUID As System.Guid) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        cmClientMedicalConditionsSelect2 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [ClientMedicalConditions] WHERE [ClientGUID] = ? ", False)
        If cmClientMedicalConditionsSelect2.IDbCommand.Parameters.Count = 0 Then
            cmClientMedicalConditionsSelect2.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ClientGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
        cmClientMedicalConditionsSelect2.SetParameterGuid(0, clientGUID)
        ClientMedicalConditionsSelect2 = cmClientMedicalConditionsSelect2.FetchData
        If ClientMedicalConditionsSelect2.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = ClientMedicalConditionsSelect2.GetInt32(0)
        End If
        ClientMedicalConditionsSelect2.Close()

        Return recordCount
    End Function

#End Region

#Region " IDataAdapter and IClientMedicalConditionsDataAdapter implementation "
    ''' <summary>
    ''' A DataSet that is not a ClientMedicalConditionsDataSet is filled through a new typed set
    ''' and merged.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IClientMedicalConditionsDataAdapter.Fill
        ClientMedicalConditionsSet = TryCast(dataSet, ClientMedicalConditionsDataSet)
        If Not ClientMedicalConditionsSet Is Nothing Then
            Return Fill(ClientMedicalConditionsSet)
        Else
            ' The untyped set receives the table and rows through Merge. The rows were already
            ' accepted in the typed set, so they arrive as unchanged rows rather than as pending
            ' additions.
            ClientMedicalConditionsSet = New ClientMedicalConditionsDataSet
            Call Fill(ClientMedicalConditionsSet)
            dataSet.Merge(ClientMedicalConditionsSet)
            Return 0
        End If
    End Function

    ''' <summary>
    ''' The same load as the no-argument Fill, but paged in primary-key order. fillDataParameters is
    ''' not consulted here.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As ClientMedicalConditionsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientMedicalConditionsDataAdapter.FillPage
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ClientMedicalConditionsSet = dataSet
            LoadChildClientmedicalconditions(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Counts every row in the table; the store is disposed in Finally.
    ''' </summary>
    Public Overridable Function GetRecordCount() As Integer Implements IClientMedicalConditionsDataAdapter.GetRecordCount
        Try
            InitializeMembers()
            Return GetInternalRecordCount()
        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' No parameter is needed because the count covers the whole table. A DBNull result becomes 0
    ''' and the reader is closed before returning.
    ''' </summary>
    Private Function GetInternalRecordCount() As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        cmClientMedicalConditionsSelect3 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [ClientMedicalConditions] ", False)
        ClientMedicalConditionsSelect3 = cmClientMedicalConditionsSelect3.FetchData
        If ClientMedicalConditionsSelect3.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = ClientMedicalConditionsSelect3.GetInt32(0)
        End If
        ClientMedicalConditionsSelect3.Close()
        Return recordCount
    End Function
    ''' <summary>
    ''' After the first call the same array comes back every time. A Value set on its single element
    ''' therefore persists and steers later calls to the no-argument Fill.
    ''' </summary>
    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements IClientMedicalConditionsDataAdapter.GetFillParameters
        If fillDataParameters Is Nothing Then
            Dim sqlParameter1 As New System.Data.SqlServerCe.SqlCeParameter("ClientMedicalConditionGUID", System.Data.SqlDbType.UniqueIdentifier)
            fillDataParameters = New System.Data.SqlServerCe.SqlCeParameter(0) {sqlParameter1}
        End If
        GetFillParameters = fillDataParameters
    End Function
    ''' <summary>
    ''' Writes every changed row of a typed set and returns 0, not the number of rows written.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update, IClientMedicalConditionsDataAdapter.Update
        InitializeMembers()
        ClientMedicalConditionsSet = TryCast(dataSet, ClientMedicalConditionsDataSet)
        ' The connection is taken before the type check. For a set that is not a
        ' ClientMedicalConditionsDataSet, Cleanup runs and an ArgumentException built from the
        ' "nulldset" resource is thrown, with no row written.
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        Dim ClientMedicalConditionsRow As ClientMedicalConditionsDataSet.ClientMedicalConditionsRow
        If Not ClientMedicalConditionsSet Is Nothing Then
            Try
                ' All writes share one transaction: either every changed row is committed, or any
                ' exception rolls them all back and is thrown on to the caller.
                connDefault.BeginTransaction()
                For Each ClientMedicalConditionsRow In ClientMedicalConditionsSet.ClientMedicalConditions
                    rowClientMedicalConditions = ClientMedicalConditionsRow
                    ' Rows the helper does not report as changed are skipped, so unchanged rows
                    ' cause no SQL.
                    If Helpers.IsRowChanged(rowClientMedicalConditions) Then
                        ' Must run before the branch below. It sets Gx_mode, captures the original
                        ' foreign-key values and sets _Gxremove, and for a deleted row it swaps
                        ' the working row for a clone.
                        ReadRowClientmedicalconditions()
                        ' Added is tested before _Gxremove, and any other changed row is treated
                        ' as a modification.
                        If rowClientMedicalConditions.RowState = DataRowState.Added Then
                            InsertClientmedicalconditions()
                        ElseIf _Gxremove Then
                            Delete()
                        Else
                            UpdateClientmedicalconditions()
                        End If
                    End If
                Next
                ' AcceptChanges runs only after a successful Commit. After a rollback the rows
                ' keep their states, so the same set can be submitted again.
                connDefault.Commit()
                dataSet.AcceptChanges()
            Catch e As System.Exception
                connDefault.Rollback()
                Throw e
            Finally
                Cleanup()
            End Try
        Else
            Cleanup()
            Throw New System.ArgumentException(resourceManager.GetString("nulldset"))
        End If

        Return 0

    End Function
#End Region

#Region " Row Methods "

    ''' <summary>
    ''' Adds the current working row to the typed table.
    ''' </summary>
    Private Sub LoadRowClientmedicalconditions()
        AddRowClientmedicalconditions()
    End Sub

    Private Sub ReadRowClientmedicalconditions()

        ' This mode is later passed in the Updating event arguments through
        ' AfterConfirmClientmedicalconditions.
        Gx_mode = Utils.Mode.FromRowState(rowClientMedicalConditions.RowState)
        ' For modified and deleted rows, the foreign-key values come from the Original version,
        ' since a deleted row's current values cannot be read. An added row has no original
        ' version, so its current values are used.
        If rowClientMedicalConditions.RowState <> System.Data.DataRowState.Added Then
            m__ClientGUIDOriginal = rowClientMedicalConditions("ClientGUID", System.Data.DataRowVersion.Original)
            m__MedicalConditionGUIDOriginal = rowClientMedicalConditions("MedicalConditionGUID", System.Data.DataRowVersion.Original)

        Else
            m__ClientGUIDOriginal = rowClientMedicalConditions("ClientGUID")
            m__MedicalConditionGUIDOriginal = rowClientMedicalConditions("MedicalConditionGUID")

        End If

        'load original values in case of row deletion
        _Gxremove = rowClientMedicalConditions.RowState = DataRowState.Deleted
        ' Reading columns of a deleted DataRow throws, so the working row becomes a clone holding
        ' the original values, and Delete reads the key from that clone. The caller's row stays
        ' deleted until AcceptChanges.
        If (_Gxremove) Then
            rowClientMedicalConditions = Utils.DataSetUtil.CloneOriginalDataRow(rowClientMedicalConditions)
        End If
    End Sub

    ''' <summary>
    ''' Only the primary key and ClientGUID are compared with Guid.Empty. The "notnullempty" message
    ''' is filled with a readable column label.
    ''' </summary>
    Private Sub CheckExtendedTableClientmedicalconditions()
        If System.Guid.Empty.Equals(rowClientMedicalConditions.ClientMedicalConditionGUID) Then
            Throw New Deklarit.EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Client Medical Condition GUID"))
        End If

        If System.Guid.Empty.Equals(rowClientMedicalConditions.ClientGUID) Then
            Throw New Deklarit.EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Client GUID"))
        End If
    End Sub

    ''' <summary>
    ''' Called only after the database reported a foreign-key error. It looks up the Client parent
    ''' first, then the MedicalConditions parent, and throws the specific exception for the first
    ''' one missing; each reader is closed before the throw. When both parents exist, the generic
    ''' exception at the end reports the failure.
    ''' </summary>
    Private Sub CheckIntegrityErrorsClientmedicalconditions()
        Dim datareader As System.Data.IDataReader
        Dim opencmdwrt1 As ReadWriteCommand
        opencmdwrt1 = connDefault.GetNewCommand("SELECT [ClientGUID] FROM [Client] WHERE [ClientGUID] = ? ", False)
        If opencmdwrt1.IDbCommand.Parameters.Count = 0 Then
            opencmdwrt1.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ClientGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
        opencmdwrt1.SetParameterGuid(0, rowClientMedicalConditions("ClientGUID"))
        datareader = opencmdwrt1.FetchData()

        ' After FetchData, HasMoreRows tells whether the lookup found the parent row.
        If Not opencmdwrt1.HasMoreRows Then
            datareader.Close()
            Throw New ClientForeignKeyNotFoundException(System.String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), _
                                                                           resourceManagerTables.GetString("Client")))
        Else
            datareader.Close()
        End If


        Dim opencmdwrt2 As ReadWriteCommand
        opencmdwrt2 = connDefault.GetNewCommand("SELECT [MedicalConditionGUID] FROM [MedicalConditions] WHERE [MedicalConditionGUID] = ? ", False)
        If opencmdwrt2.IDbCommand.Parameters.Count = 0 Then
            opencmdwrt2.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("MedicalConditionGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
        opencmdwrt2.SetParameter(0, rowClientMedicalConditions("MedicalConditionGUID"))
        datareader = opencmdwrt2.FetchData()

        If Not opencmdwrt2.HasMoreRows Then
            datareader.Close()
            Throw New MedicalConditionsForeignKeyNotFoundException(System.String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), _
                                                                           resourceManagerTables.GetString("MedicalConditions")))
        Else
            datareader.Close()
        End If

        ' Inside this class the name resolves to the nested ForeignKeyNotFoundException declared
        ' below, not to the Deklarit one it inherits from.
        Throw New ForeignKeyNotFoundException((resourceManager.GetString("refinterror")))

    End Sub

    ''' <summary>
    ''' Reads the row matching the working row's primary key back into that row. RcdFound22 is set
    ''' to 1 when found and 0 otherwise.
    ''' </summary>
    Private Sub GetByPrimaryKey()
        Dim datareader As System.Data.IDataReader
        Dim opencmdwrt As ReadWriteCommand
        opencmdwrt = connDefault.GetNewCommand("SELECT [ClientMedicalConditionGUID], [ClientGUID], [MedicalConditionGUID] FROM [ClientMedicalConditions] WHERE [ClientMedicalConditionGUID] = ? ", False)
        If opencmdwrt.IDbCommand.Parameters.Count = 0 Then
            opencmdwrt.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ClientMedicalConditionGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
        opencmdwrt.SetParameterGuid(0, rowClientMedicalConditions("ClientMedicalConditionGUID"))
        datareader = opencmdwrt.FetchData()

        If opencmdwrt.HasMoreRows Then
            RcdFound22 = 1
            rowClientMedicalConditions("ClientMedicalConditionGUID") = dsDefault.Db.GetGuidNE(datareader, 0)
            rowClientMedicalConditions("ClientGUID") = dsDefault.Db.GetGuidNE(datareader, 1)
            rowClientMedicalConditions("MedicalConditionGUID") = dsDefault.Db.GetGuid(datareader, 2)
            sMode22 = Gx_mode
            Gx_mode = System.Data.StatementType.Select
            Gx_mode = sMode22
        Else
            RcdFound22 = 0
        End If
        datareader.Close()
    End Sub

    ''' <summary>
    ''' Validates, raises Updating, then executes and checks the error flags. Updating fires before
    ''' the parameters are read from the row, so a handler's changes to the row reach the INSERT.
    ''' </summary>
    Private Sub InsertClientmedicalconditions()
        Dim opencmdwrt As ReadWriteCommand
        CheckExtendedTableClientmedicalconditions()
        AfterConfirmClientmedicalconditions()
        opencmdwrt = connDefault.GetNewCommand("INSERT INTO [ClientMedicalConditions] ([ClientMedicalConditionGUID], [ClientGUID], [MedicalConditionGUID]) VALUES (?, ?, ?)", False)
        If opencmdwrt.IDbCommand.Parameters.Count = 0 Then
            opencmdwrt.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ClientMedicalConditionGUID", System.Data.SqlDbType.UniqueIdentifier))
            opencmdwrt.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ClientGUID", System.Data.SqlDbType.UniqueIdentifier))
            opencmdwrt.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("MedicalConditionGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
        ' OR-ing keeps any bits already in the mask. With these bits set, the duplicate-key and
        ' foreign-key outcomes are read from DupKey and ForeignKeyError after execution.
        opencmdwrt.ErrorMask = opencmdwrt.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKeyIsError
        opencmdwrt.ErrorMask = opencmdwrt.ErrorMask Or Deklarit.Data.ErrorMask.DupKeyIsError

        opencmdwrt.SetParameterGuid(0, rowClientMedicalConditions("ClientMedicalConditionGUID"))
        opencmdwrt.SetParameterGuid(1, rowClientMedicalConditions("ClientGUID"))
        opencmdwrt.SetParameter(2, rowClientMedicalConditions("MedicalConditionGUID"))
        opencmdwrt.ExecuteStmt()
        ' The duplicate check comes before the foreign-key check, so a row failing both reports
        ' the duplicate.
        If opencmdwrt.DupKey Then
            Throw New ClientMedicalConditionsDuplicateKeyException(resourceManager.GetString("noupdate"))
        End If
        If opencmdwrt.ForeignKeyError Then

            CheckIntegrityErrorsClientmedicalconditions()

        End If

        ' Updated is raised only once the statement has run and neither error check has thrown.
        OnClientMedicalConditionsUpdated(New ClientMedicalConditionsEventArgs(rowClientMedicalConditions, System.Data.StatementType.Insert))
        EndLevelClientmedicalconditions()
    End Sub

    ''' <summary>
    ''' Rows are matched by primary key. Only ClientGUID and MedicalConditionGUID are written, with
    ''' parameters in SET order first and the key last at index 2.
    ''' </summary>
    Private Sub UpdateClientmedicalconditions()
        Dim opencmdwrt As ReadWriteCommand

        CheckExtendedTableClientmedicalconditions()
        AfterConfirmClientmedicalconditions()
        opencmdwrt = connDefault.GetNewCommand("UPDATE [ClientMedicalConditions] SET [ClientGUID]=?, [MedicalConditionGUID]=?  WHERE [ClientMedicalConditionGUID] = ?", False)
        If opencmdwrt.IDbCommand.Parameters.Count = 0 Then
            opencmdwrt.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ClientGUID", System.Data.SqlDbType.UniqueIdentifier))
            opencmdwrt.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("MedicalConditionGUID", System.Data.SqlDbType.UniqueIdentifier))
            opencmdwrt.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ClientMedicalConditionGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
        ' Only the foreign-key bit is added; the statement does not write the key column, so no
        ' duplicate check follows.
        opencmdwrt.ErrorMask = opencmdwrt.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKeyIsError

        opencmdwrt.SetParameterGuid(0, rowClientMedicalConditions("ClientGUID"))
        opencmdwrt.SetParameter(1, rowClientMedicalConditions("MedicalConditionGUID"))
        opencmdwrt.SetParameterGuid(2, rowClientMedicalConditions("ClientMedicalConditionGUID"))

        opencmdwrt.ExecuteStmt()
        If opencmdwrt.ForeignKeyError Then

            CheckIntegrityErrorsClientmedicalconditions()

        End If
        OnClientMedicalConditionsUpdated(New ClientMedicalConditionsEventArgs(rowClientMedicalConditions, System.Data.StatementType.Update))
        EndLevelClientmedicalconditions()
    End Sub

    'delete action
    Private Sub Delete()
        ' Setting the mode first makes the Updating event report a delete. No empty-value checks
        ' run, since the values come from the original-version clone made in
        ' ReadRowClientmedicalconditions.
        Gx_mode = System.Data.StatementType.Delete
        'values are obtained from the original row in a delete statement.
        Dim opencmdwrt As ReadWriteCommand

        AfterConfirmClientmedicalconditions()
        opencmdwrt = connDefault.GetNewCommand("DELETE FROM [ClientMedicalConditions]  WHERE [ClientMedicalConditionGUID] = ?", False)
        If opencmdwrt.IDbCommand.Parameters.Count = 0 Then
            opencmdwrt.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ClientMedicalConditionGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
        opencmdwrt.ErrorMask = opencmdwrt.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKeyIsError

        opencmdwrt.SetParameterGuid(0, rowClientMedicalConditions("ClientMedicalConditionGUID"))

        opencmdwrt.ExecuteStmt()
        OnClientMedicalConditionsUpdated(New ClientMedicalConditionsEventArgs(rowClientMedicalConditions, System.Data.StatementType.Delete))
        ' Deletes the working clone, not the row in the caller's set. That row is settled by the
        ' AcceptChanges that follows a successful commit.
        rowClientMedicalConditions.Delete()

        'save Gx_mode for end level.
        sMode22 = Gx_mode
        Gx_mode = System.Data.StatementType.Delete
        EndLevelClientmedicalconditions()
        Gx_mode = sMode22
    End Sub

    ''' <summary>
    ''' The only effect is clearing IsModified.
    ''' </summary>
    Private Sub EndLevelClientmedicalconditions()
        IsModified = 0
    End Sub

#End Region

#Region " ScanMethods "

    ''' <summary>
    ''' Builds the statement from the shared column list and WHERE clause, then binds the key from
    ''' the working row and opens the reader. RcdFound22 is zeroed so
    ''' ScanLoadClientmedicalconditions alone decides whether a record is current. Paging is applied
    ''' afterwards by LoadDataClientmedicalconditions, which receives the same startRow and maxRows.
    ''' </summary>
    Private Sub ScanByClientMedicalConditionGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

        m_WhereString = " WHERE TM1.[ClientMedicalConditionGUID] = ?"


        Dim cmdBuffer As String
        ' Ordering by primary key gives skipping and paging a stable row order from one call to
        ' the next.
        cmdBuffer = "SELECT " & m_SelectString22 & "  FROM [ClientMedicalConditions] TM1" & m_WhereString & "  ORDER BY TM1.[ClientMedicalConditionGUID] "
        cmClientMedicalConditionsSelect5 = connDefault.GetNewCommand(cmdBuffer, False)
        If cmClientMedicalConditionsSelect5.IDbCommand.Parameters.Count = 0 Then
            cmClientMedicalConditionsSelect5.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ClientMedicalConditionGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
        cmClientMedicalConditionsSelect5.SetParameterGuid(0, rowClientMedicalConditions("ClientMedicalConditionGUID"))
        ClientMedicalConditionsSelect5 = cmClientMedicalConditionsSelect5.FetchData
        RcdFound22 = 0

        ScanLoadClientmedicalconditions()
    End Sub
    ''' <summary>
    ''' Same as the key scan, filtered on MedicalConditionGUID and bound from the working row's
    ''' MedicalConditionGUID.
    ''' </summary>
    Private Sub ScanByMedicalConditionGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

        m_WhereString = " WHERE TM1.[MedicalConditionGUID] = ?"


        Dim cmdBuffer As String
        cmdBuffer = "SELECT " & m_SelectString22 & "  FROM [ClientMedicalConditions] TM1" & m_WhereString & "  ORDER BY TM1.[ClientMedicalConditionGUID] "
        cmClientMedicalConditionsSelect5 = connDefault.GetNewCommand(cmdBuffer, False)
        If cmClientMedicalConditionsSelect5.IDbCommand.Parameters.Count = 0 Then
            cmClientMedicalConditionsSelect5.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("MedicalConditionGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
        cmClientMedicalConditionsSelect5.SetParameter(0, rowClientMedicalConditions("MedicalConditionGUID"))
        ClientMedicalConditionsSelect5 = cmClientMedicalConditionsSelect5.FetchData
        RcdFound22 = 0

        ScanLoadClientmedicalconditions()
    End Sub


    ''' <summary>
    ''' Same as the key scan, filtered on ClientGUID and bound from the working row's ClientGUID.
    ''' </summary>
    Private Sub ScanByClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

        m_WhereString = " WHERE TM1.[ClientGUID] = ?"


        Dim cmdBuffer As String
        cmdBuffer = "SELECT " & m_SelectString22 & "  FROM [ClientMedicalConditions] TM1" & m_WhereString & "  ORDER BY TM1.[ClientMedicalConditionGUID] "
        cmClientMedicalConditionsSelect5 = connDefault.GetNewCommand(cmdBuffer, False)
        If cmClientMedicalConditionsSelect5.IDbCommand.Parameters.Count = 0 Then
            cmClientMedicalConditionsSelect5.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ClientGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
        cmClientMedicalConditionsSelect5.SetParameterGuid(0, rowClientMedicalConditions("ClientGUID"))
        ClientMedicalConditionsSelect5 = cmClientMedicalConditionsSelect5.FetchData
        RcdFound22 = 0

        ScanLoadClientmedicalconditions()
    End Sub

    ''' <summary>
    ''' The empty WHERE clause selects every row, and no parameter is bound.
    ''' </summary>
    Private Sub ScanStartClientmedicalconditions(ByVal startRow As Integer, ByVal maxRows As Integer)

        m_WhereString = ""
        Dim cmdBuffer As String

        cmdBuffer = "SELECT " & m_SelectString22 & "  FROM [ClientMedicalConditions] TM1" & m_WhereString & "  ORDER BY TM1.[ClientMedicalConditionGUID] "
        cmClientMedicalConditionsSelect5 = connDefault.GetNewCommand(cmdBuffer, False)
        ClientMedicalConditionsSelect5 = cmClientMedicalConditionsSelect5.FetchData
        RcdFound22 = 0

        ScanLoadClientmedicalconditions()
    End Sub
    Private Sub ScanNextClientmedicalconditions()
        ' The result of Read is stored on the command so that ScanLoadClientmedicalconditions can
        ' test it.
        cmClientMedicalConditionsSelect5.HasMoreRows = ClientMedicalConditionsSelect5.Read()
        RcdFound22 = 0

        ScanLoadClientmedicalconditions()
    End Sub
    ''' <summary>
    ''' Moves past a record without copying its columns; used for the rows before startRow.
    ''' </summary>
    Private Sub SkipNextClientmedicalconditions()
        cmClientMedicalConditionsSelect5.HasMoreRows = ClientMedicalConditionsSelect5.Read()
        RcdFound22 = 0
        If cmClientMedicalConditionsSelect5.HasMoreRows Then
            RcdFound22 = 1
        End If

    End Sub

    ''' <summary>
    ''' Copies the reader's current record into the working row. RcdFound22 becomes 1 only when a
    ''' record is current; otherwise it stays at the 0 the caller set, which ends the load loops.
    ''' </summary>
    Private Sub ScanLoadClientmedicalconditions()
        Gx_mode = System.Data.StatementType.Select
        If cmClientMedicalConditionsSelect5.HasMoreRows Then
            RcdFound22 = 1
            rowClientMedicalConditions("ClientMedicalConditionGUID") = dsDefault.Db.GetGuidNE(ClientMedicalConditionsSelect5, 0)
            rowClientMedicalConditions("ClientGUID") = dsDefault.Db.GetGuidNE(ClientMedicalConditionsSelect5, 1)
            rowClientMedicalConditions("MedicalConditionGUID") = dsDefault.Db.GetGuid(ClientMedicalConditionsSelect5, 2)
        End If

    End Sub
    ''' <summary>
    ''' Closes the shared scan reader so the connection can run further commands.
    ''' </summary>
    Private Sub ScanEndClientmedicalconditions()
        ClientMedicalConditionsSelect5.Close()
    End Sub
#End Region

#Region " Events "
    ''' <summary>
    ''' Raises Updating with the current mode and working row; each write method calls it before
    ''' building its SQL.
    ''' </summary>
    Private Sub AfterConfirmClientmedicalconditions()

        OnClientMedicalConditionsUpdating(New ClientMedicalConditionsEventArgs(rowClientMedicalConditions, Gx_mode))
    End Sub
#End Region

#Region " Load "
    ''' <summary>
    ''' The new row is detached and joins the table only when AddRowClientmedicalconditions adds it.
    ''' </summary>
    Private Sub CreateNewRowClientmedicalconditions()
        rowClientMedicalConditions = ClientMedicalConditionsSet.ClientMedicalConditions.NewClientMedicalConditionsRow()
    End Sub

    ''' <summary>
    ''' Creates the working row before the scan, because the scan copies its first record straight
    ''' into it. EnforceConstraints is saved and restored around BeginLoadData/EndLoadData, so the
    ''' set keeps the setting it had before the load.
    ''' </summary>
    Private Sub LoadChildClientmedicalconditions(ByVal startRow As Integer, ByVal maxRows As Integer)
        CreateNewRowClientmedicalconditions()
        Dim enforceConstraints As Boolean = ClientMedicalConditionsSet.EnforceConstraints
        ClientMedicalConditionsSet.ClientMedicalConditions.BeginLoadData()
        ScanStartClientmedicalconditions(startRow, maxRows)
        LoadDataClientmedicalconditions(startRow, maxRows)

        ClientMedicalConditionsSet.ClientMedicalConditions.EndLoadData()
        ClientMedicalConditionsSet.EnforceConstraints = enforceConstraints

    End Sub
    ''' <summary>
    ''' Example with 10 matching records, startRow 2 and maxRows 3: the reader starts on record 1,
    ''' two skips leave it on record 3, and the loop adds records 3, 4 and 5 before rows reaches 3.
    ''' If startRow reaches past the last record, RcdFound22 is 0 and nothing is added.
    ''' </summary>
    Private Sub LoadDataClientmedicalconditions(ByVal startRow As Integer, ByVal maxRows As Integer)
        While (RcdFound22 <> 0) AndAlso (startRow > 0)
            SkipNextClientmedicalconditions()
            startRow = startRow - 1
        End While

        Dim rows As Integer = 0
        If Not (RcdFound22 = 0) Then
            ScanLoadClientmedicalconditions()
            ' A maxRows of -1 is never reached, so the loop runs until the reader is exhausted.
            While (Not (RcdFound22 = 0) AndAlso Not (rows = maxRows))
                rows = rows + 1
                LoadRowClientmedicalconditions()

                ' A fresh row is made after each add so the next record is not written into the
                ' row just added to the table.
                CreateNewRowClientmedicalconditions()
                ScanNextClientmedicalconditions()
            End While
        End If
        ' After the loop, RcdFound22 is 0 if the reader ran out. Setting it back to 1 whenever
        ' rows were added lets FillByClientMedicalConditionGUID report the row as found.
        If (rows > 0) Then
            'An there is at least one record in the db.
            RcdFound22 = 1
        End If
        ScanEndClientmedicalconditions()

    End Sub

    ''' <summary>
    ''' No working row is created here; the caller has already made one holding the filter value
    ''' that the scan binds.
    ''' </summary>
    Private Sub LoadByClientMedicalConditionGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim enforceConstraints As Boolean = ClientMedicalConditionsSet.EnforceConstraints
        ClientMedicalConditionsSet.ClientMedicalConditions.BeginLoadData()
        ScanByClientMedicalConditionGUID(startRow, maxRows)
        LoadDataClientmedicalconditions(startRow, maxRows)

        ClientMedicalConditionsSet.ClientMedicalConditions.EndLoadData()
        ClientMedicalConditionsSet.EnforceConstraints = enforceConstraints
    End Sub

    Private Sub LoadByClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim enforceConstraints As Boolean = ClientMedicalConditionsSet.EnforceConstraints
        ClientMedicalConditionsSet.ClientMedicalConditions.BeginLoadData()
        ScanByClientGUID(startRow, maxRows)
        LoadDataClientmedicalconditions(startRow, maxRows)

        ClientMedicalConditionsSet.ClientMedicalConditions.EndLoadData()
        ClientMedicalConditionsSet.EnforceConstraints = enforceConstraints
    End Sub

    Private Sub LoadByMedicalConditionGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim enforceConstraints As Boolean = ClientMedicalConditionsSet.EnforceConstraints
        ClientMedicalConditionsSet.ClientMedicalConditions.BeginLoadData()
        ScanByMedicalConditionGUID(startRow, maxRows)
        LoadDataClientmedicalconditions(startRow, maxRows)

        ClientMedicalConditionsSet.ClientMedicalConditions.EndLoadData()
        ClientMedicalConditionsSet.EnforceConstraints = enforceConstraints
    End Sub


#End Region

#Region " AddRow "
    ''' <summary>
    ''' Adds the current working row to the typed table.
    ''' </summary>
    Private Sub AddRowClientmedicalconditions()
        ClientMedicalConditionsSet.ClientMedicalConditions.AddClientMedicalConditionsRow(rowClientMedicalConditions)

    End Sub
#End Region

#End Region

#Region " Events "

    Public Delegate Sub ClientMedicalConditionsUpdateEventHandler(ByVal sender As Object, ByVal e As ClientMedicalConditionsEventArgs)

    ''' <summary>
    ''' Raised after each insert, update or delete statement, carrying the written row and statement
    ''' type.
    ''' </summary>
    Public Event ClientMedicalConditionsUpdated As ClientMedicalConditionsUpdateEventHandler

    Private Sub OnClientMedicalConditionsUpdated(ByVal e As ClientMedicalConditionsEventArgs)
        RaiseEvent ClientMedicalConditionsUpdated(Me, e)
    End Sub

    ''' <summary>
    ''' Raised before each write. Handlers run inside Update's open transaction, so an exception
    ''' thrown by one rolls back every row in that Update.
    ''' </summary>
    Public Event ClientMedicalConditionsUpdating As ClientMedicalConditionsUpdateEventHandler

    Private Sub OnClientMedicalConditionsUpdating(ByVal e As ClientMedicalConditionsEventArgs)
        RaiseEvent ClientMedicalConditionsUpdating(Me, e)
    End Sub

    ''' <summary>
    ''' Carries the row being written and the kind of statement to both events.
    ''' </summary>
    Public Class ClientMedicalConditionsEventArgs
        Inherits EventArgs
        Private m_statementType As System.Data.StatementType
        Private m_dataRow As ClientMedicalConditionsDataSet.ClientMedicalConditionsRow

        Public Sub New(ByVal row As ClientMedicalConditionsDataSet.ClientMedicalConditionsRow, ByVal statementType As System.Data.StatementType)
            m_dataRow = row
            Me.m_statementType = statementType
        End Sub

        Public ReadOnly Property StatementType() As System.Data.StatementType
            Get
                StatementType = Me.m_statementType
            End Get
        End Property

        ''' <summary>
        ''' Settable, so a handler can replace the row object held by the arguments.
        ''' </summary>
        Public Property Row() As ClientMedicalConditionsDataSet.ClientMedicalConditionsRow
            Get
                Row = Me.m_dataRow
            End Get
            Set(ByVal Value As ClientMedicalConditionsDataSet.ClientMedicalConditionsRow)
                m_dataRow = Value
            End Set
        End Property
    End Class
#End Region

#Region " Exceptions "
    ''' <summary>
    ''' Thrown by the keyed Fill when no row has the requested primary key.
    ''' </summary>
    <Serializable()> _
    Public Class ClientMedicalConditionsNotFoundException
        Inherits Deklarit.DataNotFoundException
        Public Sub New()
            MyBase.new()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As System.Exception)
            MyBase.New(message, inner)
        End Sub

        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class
    ''' <summary>
    ''' Thrown when a write fails on a foreign key and no Client row has the written ClientGUID.
    ''' </summary>
    <Serializable()> _
Public Class ClientForeignKeyNotFoundException
    Inherits Deklarit.ForeignKeyNotFoundException
    Public Sub New()
        MyBase.new()
    End Sub

    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub

    Public Sub New(ByVal message As String, ByVal inner As System.Exception)
        MyBase.New(message, inner)
    End Sub

    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
    End Sub
End Class

    ''' <summary>
    ''' Thrown when a write fails on a foreign key and no MedicalConditions row has the written
    ''' MedicalConditionGUID.
    ''' </summary>
    <Serializable()> _
Public Class MedicalConditionsForeignKeyNotFoundException
    Inherits Deklarit.ForeignKeyNotFoundException
    Public Sub New()
        MyBase.new()
    End Sub

    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub

    Public Sub New(ByVal message As String, ByVal inner As System.Exception)
        MyBase.New(message, inner)
    End Sub

    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
    End Sub
End Class

    ''' <summary>
    ''' Declared inside the adapter, so within this class it shadows the inherited Deklarit type of
    ''' the same name.
    ''' </summary>
    <Serializable()> _
Public Class ForeignKeyNotFoundException
    Inherits Deklarit.ForeignKeyNotFoundException
    Public Sub New()
        MyBase.new()
    End Sub

    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub

    Public Sub New(ByVal message As String, ByVal inner As System.Exception)
        MyBase.New(message, inner)
    End Sub

    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
    End Sub
End Class

    ''' <summary>
    ''' Thrown when an insert reports a duplicate key.
    ''' </summary>
    <Serializable()> _
Public Class ClientMedicalConditionsDuplicateKeyException
    Inherits Deklarit.DuplicateKeyException
    Public Sub New()
        MyBase.new()
    End Sub

    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub

    Public Sub New(ByVal message As String, ByVal inner As System.Exception)
        MyBase.New(message, inner)
    End Sub

    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
    End Sub
End Class
#End Region

#Region " Member variables "
    ''' <summary>
    ''' Set to 1 when the last scan step or key lookup found a record and 0 otherwise; the load
    ''' loops stop on 0.
    ''' </summary>
    Private RcdFound22 As Short
    Private IsModified As Short
    Private recordCount As Integer
    Private scmdbuf As String
    Private m_WhereString As String
    Private _Gxremove As Boolean


    ''' <summary>
    ''' Hold the row's foreign-key values as captured by ReadRowClientmedicalconditions, taking the
    ''' original version for rows that already exist.
    ''' </summary>
    Private m__ClientGUIDOriginal As Object
    Private m__MedicalConditionGUIDOriginal As Object




    ''' <summary>
    ''' Recreated by every InitializeMembers call and disposed by Cleanup, so it is valid only for
    ''' the duration of one public call.
    ''' </summary>
    Private dsDefault As DataStore
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager
    Private connDefault As ReadWriteConnection
    ''' <summary>
    ''' Each count method has its own command and reader pair. The fifth pair is shared by all scans
    ''' and is the one read by the skip, next and load steps.
    ''' </summary>
    Private cmClientMedicalConditionsSelect1 As ReadWriteCommand
    Private ClientMedicalConditionsSelect1 As System.Data.IDataReader
    Private cmClientMedicalConditionsSelect2 As ReadWriteCommand
    Private ClientMedicalConditionsSelect2 As System.Data.IDataReader
    Private cmClientMedicalConditionsSelect3 As ReadWriteCommand
    Private ClientMedicalConditionsSelect3 As System.Data.IDataReader
    Private cmClientMedicalConditionsSelect5 As ReadWriteCommand
    Private ClientMedicalConditionsSelect5 As System.Data.IDataReader
    ''' <summary>
    ''' The current statement kind, reported to Updating handlers; sMode22 holds a saved value
    ''' around temporary changes.
    ''' </summary>
    Private Gx_mode As System.Data.StatementType
    Private sMode22 As System.Data.StatementType
#End Region

#Region " Initialization "
    ''' <summary>
    ''' Loads the shared resource manager and the Tables resources from this assembly, and returns
    ''' the counters, flags and WHERE clause to their starting values.
    ''' </summary>
    Private Sub Initialize()
        resourceManager = Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
        RcdFound22 = 0
        scmdbuf = ""
        recordCount = 0
        _Gxremove = False


        m__ClientGUIDOriginal = New Object()
        m__MedicalConditionGUIDOriginal = New Object()
        IsModified = 0
        m_WhereString = ""

        ' An explicitly set transaction is kept. Only when none is set does the thread's named
        ' data slot supply one, which may itself be Nothing.
        If Transaction Is Nothing Then
            Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
        End If

    End Sub

#End Region

#Region " Dispose "
    'Dispose method
    Protected Sub Cleanup()
        ' Disposes the DataStore made by InitializeMembers; the public methods call this from
        ' Finally blocks, and Update also calls it before throwing for an untyped set.
        dsDefault.Dispose()
    End Sub
#End Region

End Class


End Namespace
