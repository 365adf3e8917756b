' Reads and writes ClientFoodAnalysis records in a SQL Server Compact database. Records load into
' a typed ClientFoodAnalysisDataSet along with serve size and food nutrient columns joined from
' the ServeSize and Food tables. Each public fill, count and update call first runs
' InitializeMembers to build a fresh DataStore, takes a connection bound to the current
' transaction, and works through shared fields such as rowClientFoodAnalysis, the scan reader and
' RcdFound20; Cleanup then disposes the store. Reads go through a Scan method and then
' LoadDataClientfoodanalysis, which skips and counts rows for paging. Update walks the changed
' rows inside one database transaction, checking foreign keys, raising Updating and Updated events
' and rolling back on any exception.
Imports System.Globalization

Namespace MPBF.SQLCE
''' <summary>
''' Implements both the standard IDataAdapter contract and IClientFoodAnalysisDataAdapter. Calls on
''' one instance keep their working state in the fields below and overwrite it, so calls on the same
''' instance must not overlap.
''' </summary>
Public Class ClientFoodAnalysisDataAdapter : Implements System.Data.IDataAdapter, _
    IClientFoodAnalysisDataAdapter
	''' <summary>
	''' Dataset the current call reads into or updates. InitializeMembers sets a new empty one, and
	''' each fill or update then points it at the caller's dataset, so loaded rows land directly in
	''' the caller's tables.
	''' </summary>
	Dim ClientFoodAnalysisSet As ClientFoodAnalysisDataSet
	''' <summary>
	''' Passed to GetReadWriteConnection on every call. If it is still Nothing when Initialize runs,
	''' it is taken from the thread's named data slot and then kept for later calls.
	''' </summary>
	Private daCurrentTransaction As System.Data.IDbTransaction
    ''' <summary>
    ''' The single working row shared by the scan, load and write helpers. Scans copy columns into
    ''' it, LoadRow adds it to the table, and the write helpers read their parameters from it and
    ''' pass it to the events.
    ''' </summary>
    Private rowClientFoodAnalysis As ClientFoodAnalysisDataSet.ClientFoodAnalysisRow
    ''' <summary>
    ''' Created on first use by GetFillParameters. When the caller has given its first parameter a
    ''' value, the parameterless typed Fill loads by that GUID instead of loading every row.
    ''' </summary>
    Private fillDataParameters() As System.Data.SqlServerCe.SqlCeParameter


    ''' <summary>
    ''' Column list for every scan. ScanLoadClientfoodanalysis reads by position, so this order
    ''' fixes the indexes: 0 is the record GUID, 1 ServeQty, 2 FoodName, 3 to 33 the Food nutrient
    ''' columns, 34 AppointmentGUID, 35 ServeSizeID, 36 FoodID from ServeSize, 37 FoodCategoryID and
    ''' 38 ServeFrequencyID. Inserting a column here shifts every later index.
    ''' </summary>
    Private ReadOnly m_SelectString20 As String = "TM1.[ClientFoodAnalysisGUID]," &
" TM1.[ServeQty]," & " T3.[FoodName]," & " T3.[MOIS]," & " T3.[ENERGY]," & " T3.[ENERGYDF]," & _
    " T3.[PROT]," & " T3.[FAT]," & " T3.[CHO]," & " T3.[TOTSUG]," & " T3.[STARCH]," & " T3.[P]," & _
    " T3.[RET]," & " T3.[DFUN]," & " T3.[CHOL]," & " T3.[K]," & " T3.[CA]," &
" T3.[MG]," & " T3.[FE]," & " T3.[ZN]," & " T3.[RETEQ]," & " T3.[BCAREQ]," & " T3.[B1]," & _
" T3.[B2]," & " T3.[NIACEQ]," & " T3.[B3]," & " T3.[NIACDER]," & " T3.[FOLTOT]," & _
" T3.[VITC]," & " T3.[ETOHM]," & " T3.[TOTSATFD]," & " T3.[TOTMONOFD]," & " T3.[TOTPOLYFD]," & _
" T3.[SODIUM]," & " TM1.[AppointmentGUID]," & " TM1.[ServeSizeID]," & " T2.[FoodID]," & " T3.[FoodCategoryID]," &
" TM1.[ServeFrequencyID]"
    ''' <summary>
    ''' Set to 1 while a scan has a current record copied into rowClientFoodAnalysis, and to 0 when
    ''' the reader is exhausted or a lookup found nothing. LoadData loops on it, and
    ''' FillByClientFoodAnalysisGUID turns it into its Boolean result.
    ''' </summary>
    Private RcdFound20 As Short
    ''' <summary>
    ''' Reset to 0 by Initialize and by EndLevelClientfoodanalysis after each write.
    ''' </summary>
    Private IsModified As Short
    ''' <summary>
    ''' Recreated by InitializeMembers at the start of each public call and disposed by Cleanup at
    ''' its end. Its connection and commands therefore belong to a single call.
    ''' </summary>
    Private dsDefault As Deklarit.Data.DataStore
    ''' <summary>
    ''' Source of the message templates the adapter formats: inex, nulldset, noupdate, notnullempty
    ''' and refinterror.
    ''' </summary>
    Private resourceManager As System.Resources.ResourceManager
    ''' <summary>
    ''' Gives the display names of tables (ClientFoodAnalysis, ServeSize, Food, Appointments,
    ''' ServeFrequency) from this assembly's Tables resource; these names are formatted into the
    ''' inex message.
    ''' </summary>
    Private resourceManagerTables As System.Resources.ResourceManager
    ''' <summary>
    ''' Connection obtained from dsDefault for the current transaction. Every command of a call is
    ''' created from it.
    ''' </summary>
    Private connDefault As Deklarit.Data.ReadWriteConnection
    ''' <summary>
    ''' Commands and readers of the count queries: Select1 counts by appointment, Select2 by serve
    ''' size, Select3 by serve frequency, and Select4 counts all rows.
    ''' </summary>
    Private cmClientFoodAnalysisSelect1 As Deklarit.Data.ReadWriteCommand
    Private ClientFoodAnalysisSelect1 As System.Data.IDataReader
    Private cmClientFoodAnalysisSelect2 As Deklarit.Data.ReadWriteCommand
    Private ClientFoodAnalysisSelect2 As System.Data.IDataReader
    Private cmClientFoodAnalysisSelect3 As Deklarit.Data.ReadWriteCommand
    Private ClientFoodAnalysisSelect3 As System.Data.IDataReader
    Private cmClientFoodAnalysisSelect4 As Deklarit.Data.ReadWriteCommand
    Private ClientFoodAnalysisSelect4 As System.Data.IDataReader
    ''' <summary>
    ''' Command and reader of the current row scan. Every Scan method replaces them, and ScanNext,
    ''' SkipNext and ScanEnd act on whichever scan ran last.
    ''' </summary>
    Private cmClientFoodAnalysisSelect6 As Deklarit.Data.ReadWriteCommand
    Private ClientFoodAnalysisSelect6 As System.Data.IDataReader
    ''' <summary>
    ''' Statement type of the row being written. ReadRow takes it from the row's RowState, and it is
    ''' passed in the Updating event. sMode20 saves it while a helper switches temporarily to Select
    ''' or Delete.
    ''' </summary>
    Private Gx_mode As System.Data.StatementType
    Private sMode20 As System.Data.StatementType
    ''' <summary>
    ''' Values of the four writable columns captured by ReadRowClientfoodanalysis. Existing rows
    ''' supply their Original version; added rows supply their current values, because they have no
    ''' Original version.
    ''' </summary>
    Private m__ServeQtyOriginal As Object
    Private m__AppointmentGUIDOriginal As Object
    Private m__ServeSizeIDOriginal As Object
    Private m__ServeFrequencyIDOriginal As Object


    ''' <summary>
    ''' Gives each call a fresh state: a new empty dataset, fields reset by Initialize, and a new
    ''' DataStore on the configured connection string. Initialize runs before the store is built, so
    ''' any transaction it picks up from the thread slot is in place before a connection is
    ''' requested.
    ''' </summary>
    Private Sub InitializeMembers()
		ClientFoodAnalysisSet = New ClientFoodAnalysisDataSet
		Initialize()
		dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    End Sub

    ''' <summary>
    ''' Set this before calling Fill or Update to run them inside an existing transaction; every
    ''' call passes it to GetReadWriteConnection.
    ''' </summary>
    Public Property Transaction() As System.Data.IDbTransaction Implements _
        IClientFoodAnalysisDataAdapter.Transaction
        Get
            Return daCurrentTransaction
        End Get

        Set(ByVal Value As System.Data.IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

    ''' <summary>
    ''' Always returns Passthrough; an assigned value is ignored.
    ''' </summary>
    Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get

        Set(ByVal Value As System.Data.MissingMappingAction)
        End Set

    End Property

    ''' <summary>
    ''' Always returns Ignore; an assigned value is ignored. Fill adds no schema itself: rows go
    ''' into the typed dataset's existing tables.
    ''' </summary>
    Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get

        Set(ByVal Value As System.Data.MissingSchemaAction)
        End Set

    End Property

    ''' <summary>
    ''' Returns a new empty collection on each access, so mappings added to it are not kept. The
    ''' fills set columns by name without consulting any mapping.
    ''' </summary>
    ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            Dim mappings As ITableMappingCollection
            Dim coll As New System.Data.Common.DataTableMappingCollection()
            mappings = coll
            Return mappings
        End Get
    End Property


    ''' <summary>
    ''' Reads no schema from the database; it returns the tables already in the dataset as an array.
    ''' A dataset with no tables gives an array with upper bound -1, which is empty. schemaType is
    ''' not used.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() _
        Implements IClientFoodAnalysisDataAdapter.FillSchema
        Dim resultTable As System.Data.DataTable() = New System.Data.DataTable(dataSet.Tables.Count - 1) {}
        dataSet.Tables.CopyTo(resultTable, 0)
        Return resultTable
    End Function

    ''' <summary>
    ''' Reads the key from the record's ClientFoodAnalysisGUID column and hands it to the GUID
    ''' overload. A record whose key is not in the database therefore raises
    ''' ClientFoodAnalysisNotFoundException.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As ClientFoodAnalysisDataSet, ByVal dataRecord As System.Data.IDataRecord) As Integer _

        Return Fill(dataSet, CType(dataRecord("ClientFoodAnalysisGUID"), System.Guid))
    End Function
    ''' <summary>
    ''' Works like the IDataRecord overload but takes the key from a DataRow. A DBNull key fails in
    ''' the Guid conversion before any query runs.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As ClientFoodAnalysisDataSet, ByVal dataRecord As System.Data.DataRow) As Integer _

        Return Fill(dataSet, CType(dataRecord("ClientFoodAnalysisGUID"), System.Guid))
    End Function

    ''' <summary>
    ''' Strict single-record load. FillByClientFoodAnalysisGUID reports a missing record by
    ''' returning False; this overload turns that False into ClientFoodAnalysisNotFoundException.
    ''' The return value is always 0, not a row count.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataset As ClientFoodAnalysisDataSet, ByVal clientFoodAnalysisGUID As System.Guid) As Integer _
        Implements IClientFoodAnalysisDataAdapter.Fill
        If Not FillByClientFoodAnalysisGUID(dataset, clientFoodAnalysisGUID) Then
            ' The inex template is formatted with the table's display name from the Tables
            ' resource, using the invariant culture.
            Throw New ClientFoodAnalysisNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("ClientFoodAnalysis")))
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Loads every row, or only one record when GetFillParameters was called and its parameter was
    ''' given a value.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataset As ClientFoodAnalysisDataSet) As Integer _
        Implements IClientFoodAnalysisDataAdapter.Fill
        ' AndAlso keeps index 0 from being read when GetFillParameters was never called. The value
        ' goes through ToString and the Guid constructor, so either a Guid or a GUID string works,
        ' and any other text throws FormatException. This branch throws when the record is
        ' missing, while the all-rows branch just loads nothing.
        If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
            Fill(dataset, New System.Guid(fillDataParameters(0).Value.ToString))
        Else
            Try
                InitializeMembers()
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                ClientFoodAnalysisSet = dataset
                ' Start row 0 with maxRows -1 loads every row: LoadData stops only when its count
                ' equals maxRows, which never happens for -1.
                LoadChildClientfoodanalysis(0, -1)
                ' Marks the newly added rows Unchanged, so a later Update on the same dataset does
                ' not insert them again.
                dataset.AcceptChanges()
            Finally
                Cleanup()
            End Try
        End If

        Return 0
    End Function

    ' Parameters: ClientFoodAnalysis ClientFoodAnalysisGUID  - ClientfoodanalysisSelectByClientFoodAnalysisGUID
    Public Overridable Function FillByClientFoodAnalysisGUID(ByVal dataSet As ClientFoodAnalysisDataSet, ByVal clientFoodAnalysisGUID As System.Guid) As Boolean _
        Implements IClientFoodAnalysisDataAdapter.FillByClientFoodAnalysisGUID
        ' Returns True when at least one row matched. RcdFound20 keeps its value after Cleanup
        ' because it is a field, and LoadData sets it to 1 whenever it loaded a row.
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ClientFoodAnalysisSet = dataSet
            ' The detached new row only carries the key: the scan reads its ClientFoodAnalysisGUID
            ' as the query parameter. The same row object then receives the first loaded record
            ' and is added to the table.
            rowClientFoodAnalysis = ClientFoodAnalysisSet.ClientFoodAnalysis.NewClientFoodAnalysisRow()
            rowClientFoodAnalysis.ClientFoodAnalysisGUID = clientFoodAnalysisGUID
            LoadByClientFoodAnalysisGUID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        ' A missing key leaves the dataset unchanged and returns False rather than throwing.
        If (RcdFound20 = 0) Then
            Return False
        End If
        Return True
    End Function

    ' Parameters: ClientFoodAnalysis AppointmentGUID  - ClientfoodanalysisSelectByAppointmentGUID
    Public Overridable Function FillByAppointmentGUID(ByVal dataSet As ClientFoodAnalysisDataSet, ByVal appointmentGUID As System.Guid) As Integer _
        Implements IClientFoodAnalysisDataAdapter.FillByAppointmentGUID
        ' Loads every record of one appointment, ordered by record GUID. Records whose ServeSize
        ' or Food row is missing are not returned, because the scan uses inner joins. Returns 0
        ' whatever the number of rows.
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ClientFoodAnalysisSet = dataSet
            rowClientFoodAnalysis = ClientFoodAnalysisSet.ClientFoodAnalysis.NewClientFoodAnalysisRow()
            ' The filter value travels on the seed row; ScanByAppointmentGUID reads it back as the
            ' query parameter.
            rowClientFoodAnalysis.AppointmentGUID = appointmentGUID
            LoadByAppointmentGUID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        Return 0
    End Function

    ' Parameters: ClientFoodAnalysis AppointmentGUID  - ClientfoodanalysisSelectByAppointmentGUID
    Public Overridable Function FillPageByAppointmentGUID(ByVal dataSet As ClientFoodAnalysisDataSet, ByVal appointmentGUID As System.Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer _
        Implements IClientFoodAnalysisDataAdapter.FillPageByAppointmentGUID
        ' Paging example: with 10 matching rows, startRow 2 and maxRows 3 add the third, fourth
        ' and fifth rows in GUID order. A startRow past the end adds nothing, and so does maxRows
        ' 0.
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ClientFoodAnalysisSet = dataSet
            rowClientFoodAnalysis = ClientFoodAnalysisSet.ClientFoodAnalysis.NewClientFoodAnalysisRow()
            rowClientFoodAnalysis.AppointmentGUID = appointmentGUID
            LoadByAppointmentGUID(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Counts with a plain COUNT over ClientFoodAnalysis, without the ServeSize and Food joins the
    ''' fills use. The count can therefore exceed the number of rows FillByAppointmentGUID loads
    ''' when a linked row is missing.
    ''' </summary>
    Public Overridable Function GetRecordCountByAppointmentGUID(ByVal appointmentGUID As System.Guid) As Integer Implements _
        IClientFoodAnalysisDataAdapter.GetRecordCountByAppointmentGUID
        Try
            InitializeMembers()
            Return GetInternalRecordCountByAppointmentGUID(appointmentGUID)
        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Reads column 0 without calling Read first, so it relies on FetchData having positioned the
    ''' reader on the single COUNT row. The result goes through the recordCount field, which
    ''' Initialize resets.
    ''' </summary>
    Private Function GetInternalRecordCountByAppointmentGUID(ByVal appointmentGUID As System.Guid) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        cmClientFoodAnalysisSelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [ClientFoodAnalysis] WHERE [AppointmentGUID] = ? ", False)
        ' Parameters are added only when the command has none, so a command that already carries
        ' them keeps a single set. The ? marker is positional, so parameter 0 is the appointment
        ' GUID.
        If cmClientFoodAnalysisSelect1.IDbCommand.Parameters.Count = 0 Then
            cmClientFoodAnalysisSelect1.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("AppointmentGUID", SqlDbType.UniqueIdentifier))
        End If
        cmClientFoodAnalysisSelect1.SetParameterGuid(0, appointmentGUID)
        ClientFoodAnalysisSelect1 = cmClientFoodAnalysisSelect1.FetchData()
        ' A DBNull count is treated as 0.
        If ClientFoodAnalysisSelect1.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = ClientFoodAnalysisSelect1.GetInt32(0)
        End If
        ClientFoodAnalysisSelect1.Close()
        Return recordCount
    End Function


    ' Parameters: ClientFoodAnalysis ServeSizeID  - ClientfoodanalysisSelectByServeSizeID
    Public Overridable Function FillByServeSizeID(ByVal dataSet As ClientFoodAnalysisDataSet, ByVal serveSizeID As Integer) As Integer _
        Implements IClientFoodAnalysisDataAdapter.FillByServeSizeID
        ' Follows the FillByAppointmentGUID pattern but filters on the Integer ServeSizeID. The
        ' seed row's ServeSizeID column carries the value to ScanByServeSizeID.
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ClientFoodAnalysisSet = dataSet
            rowClientFoodAnalysis = ClientFoodAnalysisSet.ClientFoodAnalysis.NewClientFoodAnalysisRow()
            rowClientFoodAnalysis.ServeSizeID = serveSizeID
            LoadByServeSizeID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        Return 0
    End Function

    ' Parameters: ClientFoodAnalysis ServeSizeID  - ClientfoodanalysisSelectByServeSizeID
    Public Overridable Function FillPageByServeSizeID(ByVal dataSet As ClientFoodAnalysisDataSet, ByVal serveSizeID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer _
        Implements IClientFoodAnalysisDataAdapter.FillPageByServeSizeID
        ' Skips startRow rows, then adds at most maxRows rows; a negative maxRows such as -1 means
        ' no limit.
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ClientFoodAnalysisSet = dataSet
            rowClientFoodAnalysis = ClientFoodAnalysisSet.ClientFoodAnalysis.NewClientFoodAnalysisRow()
            rowClientFoodAnalysis.ServeSizeID = serveSizeID
            LoadByServeSizeID(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Plain COUNT without the joins. Cleanup runs in the Finally even when the count query throws.
    ''' </summary>
    Public Overridable Function GetRecordCountByServeSizeID(ByVal serveSizeID As Integer) As Integer Implements _
        IClientFoodAnalysisDataAdapter.GetRecordCountByServeSizeID
        Try
            InitializeMembers()
            Return GetInternalRecordCountByServeSizeID(serveSizeID)
        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Same shape as the appointment count, but binds an Int parameter through SetParameter instead
    ''' of SetParameterGuid.
    ''' </summary>
    Private Function GetInternalRecordCountByServeSizeID(ByVal serveSizeID As Integer) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        cmClientFoodAnalysisSelect2 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [ClientFoodAnalysis] WHERE [ServeSizeID] = ? ", False)
        If cmClientFoodAnalysisSelect2.IDbCommand.Parameters.Count = 0 Then
            cmClientFoodAnalysisSelect2.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("ServeSizeID", SqlDbType.Int))
        End If
        cmClientFoodAnalysisSelect2.SetParameter(0, serveSizeID)
        ClientFoodAnalysisSelect2 = cmClientFoodAnalysisSelect2.FetchData()
        If ClientFoodAnalysisSelect2.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = ClientFoodAnalysisSelect2.GetInt32(0)
        End If
        ClientFoodAnalysisSelect2.Close()
        Return recordCount
    End Function

    ' Parameters: ClientFoodAnalysis ServeFrequencyID  - ClientfoodanalysisSelectByServeFrequencyID
    Public Overridable Function FillByServeFrequencyID(ByVal dataSet As ClientFoodAnalysisDataSet, ByVal serveFrequencyID As Integer) As Integer _
        Implements IClientFoodAnalysisDataAdapter.FillByServeFrequencyID
        ' Loads the records linked to one serve frequency. The frequency is only a filter here; no
        ' ServeFrequency columns are joined in.
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ClientFoodAnalysisSet = dataSet
            rowClientFoodAnalysis = ClientFoodAnalysisSet.ClientFoodAnalysis.NewClientFoodAnalysisRow()
            rowClientFoodAnalysis.ServeFrequencyID = serveFrequencyID
            LoadByServeFrequencyID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        Return 0
    End Function

    ' Parameters: ClientFoodAnalysis ServeFrequencyID  - ClientfoodanalysisSelectByServeFrequencyID
    Public Overridable Function FillPageByServeFrequencyID(ByVal dataSet As ClientFoodAnalysisDataSet, ByVal serveFrequencyID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer _
        Implements IClientFoodAnalysisDataAdapter.FillPageByServeFrequencyID
        ' Paging happens row by row on the client after the query. The SQL has no row limit, so
        ' the skipped rows are still read from the database.
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ClientFoodAnalysisSet = dataSet
            rowClientFoodAnalysis = ClientFoodAnalysisSet.ClientFoodAnalysis.NewClientFoodAnalysisRow()
            rowClientFoodAnalysis.ServeFrequencyID = serveFrequencyID
            LoadByServeFrequencyID(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Plain COUNT by ServeFrequencyID, with the store disposed in the Finally.
    ''' </summary>
    Public Overridable Function GetRecordCountByServeFrequencyID(ByVal serveFrequencyID As Integer) As Integer Implements _
        IClientFoodAnalysisDataAdapter.GetRecordCountByServeFrequencyID
        Try
            InitializeMembers()
            Return GetInternalRecordCountByServeFrequencyID(serveFrequencyID)
        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Parameter 0 matches the single ? in the WHERE clause.
    ''' </summary>
    Private Function GetInternalRecordCountByServeFrequencyID(ByVal serveFrequencyID As Integer) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        cmClientFoodAnalysisSelect3 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [ClientFoodAnalysis] WHERE [ServeFrequencyID] = ? ", False)
        If cmClientFoodAnalysisSelect3.IDbCommand.Parameters.Count = 0 Then
            cmClientFoodAnalysisSelect3.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("ServeFrequencyID", SqlDbType.Int))
        End If
        cmClientFoodAnalysisSelect3.SetParameter(0, serveFrequencyID)
        ClientFoodAnalysisSelect3 = cmClientFoodAnalysisSelect3.FetchData()
        If ClientFoodAnalysisSelect3.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = ClientFoodAnalysisSelect3.GetInt32(0)
        End If
        ClientFoodAnalysisSelect3.Close()
        Return recordCount
    End Function

    ''' <summary>
    ''' Entry point of IDataAdapter.Fill. A typed ClientFoodAnalysisDataSet is filled in place. Any
    ''' other DataSet receives its rows through a temporary typed dataset merged into it.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As System.Data.DataSet) As Integer _
        Implements System.Data.IDataAdapter.Fill, IClientFoodAnalysisDataAdapter.Fill
        If dataSet Is Nothing Then
            Throw New ArgumentNullException("dataSet")
        End If
        ClientFoodAnalysisSet = TryCast(dataSet, ClientFoodAnalysisDataSet)
        If Not ClientFoodAnalysisSet Is Nothing Then
            ' Returns the typed overload's result, which is 0.
            Return Fill(ClientFoodAnalysisSet)
        Else
            ClientFoodAnalysisSet = New ClientFoodAnalysisDataSet
            Fill(ClientFoodAnalysisSet)
            ' Merge copies the loaded rows in, adding the ClientFoodAnalysis table and its columns
            ' when dataSet lacks them.
            dataSet.Merge(ClientFoodAnalysisSet)
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Pages over all rows in ClientFoodAnalysisGUID order. Unlike the parameterless Fill, it
    ''' ignores the fill parameters.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As ClientFoodAnalysisDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer _
        Implements IClientFoodAnalysisDataAdapter.FillPage
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ClientFoodAnalysisSet = dataSet
            LoadChildClientfoodanalysis(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Counts all ClientFoodAnalysis rows without the joins. FillPage can yield fewer rows in total
    ''' when linked ServeSize or Food rows are missing.
    ''' </summary>
    Public Overridable Function GetRecordCount() As Integer Implements _
        IClientFoodAnalysisDataAdapter.GetRecordCount
        Try
            InitializeMembers()
            Return GetInternalRecordCount()
        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' No WHERE clause, so no parameter is bound.
    ''' </summary>
    Private Function GetInternalRecordCount() As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        cmClientFoodAnalysisSelect4 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [ClientFoodAnalysis] ", False)
        ClientFoodAnalysisSelect4 = cmClientFoodAnalysisSelect4.FetchData()
        If ClientFoodAnalysisSelect4.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = ClientFoodAnalysisSelect4.GetInt32(0)
        End If
        ClientFoodAnalysisSelect4.Close()
        Return recordCount
    End Function

    ''' <summary>
    ''' Returns the same array on every call. A value set on its single ClientFoodAnalysisGUID
    ''' parameter therefore stays on the adapter and steers every later parameterless typed Fill
    ''' until it is set back to Nothing.
    ''' </summary>
    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements IClientFoodAnalysisDataAdapter.GetFillParameters
        If fillDataParameters Is Nothing Then
            Dim parameterClientFoodAnalysisGUID As New System.Data.SqlServerCe.SqlCeParameter("ClientFoodAnalysisGUID", System.Data.SqlDbType.UniqueIdentifier)
            fillDataParameters = New System.Data.SqlServerCe.SqlCeParameter() _
            {parameterClientFoodAnalysisGUID}
        End If

        Return fillDataParameters
    End Function

    ' Only modified ClientFoodAnalysis rows commands are executed (the ones with RowState not equal to  
    ' DataRowState.Unchanged).  
    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update, _
            IClientFoodAnalysisDataAdapter.Update
        ' Writes the changed rows in one transaction: Added rows are inserted, Deleted rows
        ' deleted and the rest updated, each through the shared working row. The dataset accepts
        ' nothing until the commit succeeds, so after a failure every row keeps its RowState.
        InitializeMembers()
        ' TryCast gives Nothing for any other DataSet type and for a Nothing argument, and both
        ' lead to the ArgumentException branch.
        ClientFoodAnalysisSet = TryCast(dataSet, ClientFoodAnalysisDataSet)
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        If Not ClientFoodAnalysisSet Is Nothing Then
            Try
                connDefault.BeginTransaction()
                Dim currentSet As ClientFoodAnalysisDataSet.ClientFoodAnalysisDataTable
                currentSet = ClientFoodAnalysisSet.ClientFoodAnalysis
                Dim row As ClientFoodAnalysisDataSet.ClientFoodAnalysisRow
                ' Enumerates the table's rows by hand and disposes the enumerator when it is
                ' IDisposable, as For Each would.
                Dim enumerator As IEnumerator = currentSet.GetEnumerator()
                Try
                    While enumerator.MoveNext()
                        row = CType(enumerator.Current, ClientFoodAnalysisDataSet.ClientFoodAnalysisRow)
                        rowClientFoodAnalysis = row
                        If Deklarit.Data.Helpers.IsRowChanged(rowClientFoodAnalysis) Then
                            ' ReadRow must run before the branch below. It sets Gx_mode, the
                            ' original-value fields and _Gxremove, and swaps a deleted row for a
                            ' readable clone.
                            ReadRowClientfoodanalysis()
                            ' The Added test comes first. _Gxremove is True only for Deleted rows,
                            ' so every other changed row goes to UpdateClientfoodanalysis.
                            If rowClientFoodAnalysis.RowState = DataRowState.Added Then
                                InsertClientfoodanalysis()
                            ElseIf _Gxremove Then
                                Delete()
                            Else
                                UpdateClientfoodanalysis()
                            End If
                        End If
                    End While
                Finally
                    If TypeOf enumerator Is IDisposable Then
                        CType(enumerator, IDisposable).Dispose()
                    End If
                End Try
                ' Commit comes before AcceptChanges, so the dataset marks rows unchanged and drops
                ' deleted rows only after the database has kept the changes.
                connDefault.Commit()
                dataSet.AcceptChanges()
            Catch e As Exception
                ' An exception from any row, check, event handler or the commit rolls back every
                ' row written so far in this call and is rethrown to the caller.
                connDefault.Rollback()
                Throw e
            Finally
                Cleanup()
            End Try
        Else
            ' Cleanup runs here as well, because this branch lies outside the Try that owns the
            ' Finally.
            Cleanup()
            Throw New ArgumentException(resourceManager.GetString("nulldset"))
        End If

        Return 0
    End Function

    ''' <summary>
    ''' Filter clause of the last scan, built into the command text; empty for the unfiltered scan.
    ''' </summary>
    Private m_WhereString As String
	''' <summary>
	''' True while the row being written was Deleted; ReadRow sets it and Update tests it.
	''' </summary>
	Private _Gxremove As Boolean

    ''' <summary>
    ''' Adds the working row to the table. LoadData calls this once per record and then creates a
    ''' new row, because a DataRow can belong to a table only once.
    ''' </summary>
    Private Sub LoadRowClientfoodanalysis()
        AddRowClientfoodanalysis()
    End Sub

    ''' <summary>
    ''' Prepares the shared row for a write. Gx_mode comes from RowState, and added rows, which have
    ''' no Original version, store their current values instead.
    ''' </summary>
    Private Sub ReadRowClientfoodanalysis()
        Gx_mode = Deklarit.Utils.Mode.FromRowState(rowClientFoodAnalysis.RowState)
        If rowClientFoodAnalysis.RowState <> DataRowState.Added Then
            m__ServeQtyOriginal = rowClientFoodAnalysis("ServeQty", DataRowVersion.Original)
            m__AppointmentGUIDOriginal = rowClientFoodAnalysis("AppointmentGUID", DataRowVersion.Original)
            m__ServeSizeIDOriginal = rowClientFoodAnalysis("ServeSizeID", DataRowVersion.Original)
            m__ServeFrequencyIDOriginal = rowClientFoodAnalysis("ServeFrequencyID", DataRowVersion.Original)
        Else
            m__ServeQtyOriginal = rowClientFoodAnalysis("ServeQty")
            m__AppointmentGUIDOriginal = rowClientFoodAnalysis("AppointmentGUID")
            m__ServeSizeIDOriginal = rowClientFoodAnalysis("ServeSizeID")
            m__ServeFrequencyIDOriginal = rowClientFoodAnalysis("ServeFrequencyID")
        End If
        ' A deleted DataRow's current values cannot be read, so the write helpers work on the row
        ' returned by CloneOriginalDataRow rather than on the deleted row itself.
        _Gxremove = rowClientFoodAnalysis.RowState = DataRowState.Deleted
        If _Gxremove Then
            rowClientFoodAnalysis = CType(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowClientFoodAnalysis), ClientFoodAnalysisDataSet.ClientFoodAnalysisRow)
        End If
    End Sub
    ''' <summary>
    ''' Fills the derived FoodID and Food columns of the working row from its ServeSizeID,
    ''' tolerating missing rows. With no ServeSize match, FoodID keeps its previous value; with no
    ''' Food match, the nutrient columns stay as they were. CheckExtendedTableClientfoodanalysis
    ''' runs the same lookups but throws instead.
    ''' </summary>
    Private Sub LoadClientfoodanalysis()
        Dim getCmdClientfoodanalysisSelect1 As Deklarit.Data.ReadWriteCommand = connDefault.GetNewCommand("SELECT [FoodID] FROM [ServeSize] WHERE [ServeSizeID] = ? ", False)
        If getCmdClientfoodanalysisSelect1.IDbCommand.Parameters.Count = 0 Then
            getCmdClientfoodanalysisSelect1.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("ServeSizeID", SqlDbType.Int))
        End If
        ' The ServeSize lookup has to run first, because the Food lookup is keyed by the FoodID it
        ' returns.
        getCmdClientfoodanalysisSelect1.SetParameter(0, rowClientFoodAnalysis("ServeSizeID"))
        Dim getReadDataReaderClientfoodanalysisSelect1 As IDataReader
        getReadDataReaderClientfoodanalysisSelect1 = getCmdClientfoodanalysisSelect1.FetchData()
        If getCmdClientfoodanalysisSelect1.HasMoreRows Then
            rowClientFoodAnalysis("FoodID") = dsDefault.Db.GetString(getReadDataReaderClientfoodanalysisSelect1, 0)
        End If
        getReadDataReaderClientfoodanalysisSelect1.Close()
        Dim getCmdClientfoodanalysisSelect2 As Deklarit.Data.ReadWriteCommand

        ' A null FoodID means no food can be looked up, so the Else branch blanks the food columns
        ' instead.
        If Not rowClientFoodAnalysis.IsFoodIDNull Then
            getCmdClientfoodanalysisSelect2 = connDefault.GetNewCommand("SELECT [FoodName], [MOIS], [ENERGY], [ENERGYDF], [PROT], [FAT], [CHO], [TOTSUG], [STARCH], [P], [RET], [DFUN], [CHOL], [K], [CA], [MG], [FE], [ZN], [RETEQ], [BCAREQ], [B1], [B2], [NIACEQ], [B3], [NIACDER], [FOLTOT], [VITC], [ETOHM], [TOTSATFD], [TOTMONOFD], [TOTPOLYFD], [SODIUM], [FoodCategoryID] FROM [Food] WHERE [FoodID] = ? ", False)
            If getCmdClientfoodanalysisSelect2.IDbCommand.Parameters.Count = 0 Then
                ' FoodID is bound as NChar of length 8.
                getCmdClientfoodanalysisSelect2.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("FoodID", SqlDbType.NChar, 8))
            End If
            getCmdClientfoodanalysisSelect2.SetParameter(0, rowClientFoodAnalysis("FoodID"))
            Dim getReadDataReaderClientfoodanalysisSelect2 As IDataReader
            getReadDataReaderClientfoodanalysisSelect2 = getCmdClientfoodanalysisSelect2.FetchData()
            ' Food columns are read by position: 0 is FoodName, 1 to 31 the nutrient values in
            ' SELECT order, and 32 FoodCategoryID.
            If getCmdClientfoodanalysisSelect2.HasMoreRows Then
                rowClientFoodAnalysis("FoodName") = dsDefault.Db.GetString(getReadDataReaderClientfoodanalysisSelect2, 0)
                rowClientFoodAnalysis("MOIS") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 1)
                rowClientFoodAnalysis("ENERGY") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 2)
                rowClientFoodAnalysis("ENERGYDF") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 3)
                rowClientFoodAnalysis("PROT") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 4)
                rowClientFoodAnalysis("FAT") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 5)
                rowClientFoodAnalysis("CHO") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 6)
                rowClientFoodAnalysis("TOTSUG") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 7)
                rowClientFoodAnalysis("STARCH") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 8)
                rowClientFoodAnalysis("P") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 9)
                rowClientFoodAnalysis("RET") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 10)
                rowClientFoodAnalysis("DFUN") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 11)
                rowClientFoodAnalysis("CHOL") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 12)
                rowClientFoodAnalysis("K") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 13)
                rowClientFoodAnalysis("CA") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 14)
                rowClientFoodAnalysis("MG") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 15)
                rowClientFoodAnalysis("FE") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 16)
                rowClientFoodAnalysis("ZN") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 17)
                rowClientFoodAnalysis("RETEQ") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 18)
                rowClientFoodAnalysis("BCAREQ") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 19)
                rowClientFoodAnalysis("B1") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 20)
                rowClientFoodAnalysis("B2") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 21)
                rowClientFoodAnalysis("NIACEQ") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 22)
                rowClientFoodAnalysis("B3") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 23)
                rowClientFoodAnalysis("NIACDER") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 24)
                rowClientFoodAnalysis("FOLTOT") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 25)
                rowClientFoodAnalysis("VITC") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 26)
                rowClientFoodAnalysis("ETOHM") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 27)
                rowClientFoodAnalysis("TOTSATFD") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 28)
                rowClientFoodAnalysis("TOTMONOFD") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 29)
                rowClientFoodAnalysis("TOTPOLYFD") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 30)
                rowClientFoodAnalysis("SODIUM") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 31)
                rowClientFoodAnalysis("FoodCategoryID") = dsDefault.Db.GetString(getReadDataReaderClientfoodanalysisSelect2, 32)
            End If
            getReadDataReaderClientfoodanalysisSelect2.Close()
        Else
            rowClientFoodAnalysis("FoodName") = "" 'GXLRVL
            rowClientFoodAnalysis("MOIS") = 0 'GXLRVL
            rowClientFoodAnalysis("ENERGY") = 0 'GXLRVL
            rowClientFoodAnalysis("ENERGYDF") = 0 'GXLRVL
            rowClientFoodAnalysis("PROT") = 0 'GXLRVL
            rowClientFoodAnalysis("FAT") = 0 'GXLRVL
            rowClientFoodAnalysis("CHO") = 0 'GXLRVL
            rowClientFoodAnalysis("TOTSUG") = 0 'GXLRVL
            rowClientFoodAnalysis("STARCH") = 0 'GXLRVL
            rowClientFoodAnalysis("P") = 0 'GXLRVL
            rowClientFoodAnalysis("RET") = 0 'GXLRVL
            rowClientFoodAnalysis("DFUN") = 0 'GXLRVL
            rowClientFoodAnalysis("CHOL") = 0 'GXLRVL
            rowClientFoodAnalysis("K") = 0 'GXLRVL
            rowClientFoodAnalysis("CA") = 0 'GXLRVL
            rowClientFoodAnalysis("MG") = 0 'GXLRVL
            rowClientFoodAnalysis("FE") = 0 'GXLRVL
            rowClientFoodAnalysis("ZN") = 0 'GXLRVL
            rowClientFoodAnalysis("RETEQ") = 0 'GXLRVL
            rowClientFoodAnalysis("BCAREQ") = 0 'GXLRVL
            rowClientFoodAnalysis("B1") = 0 'GXLRVL
            rowClientFoodAnalysis("B2") = 0 'GXLRVL
            rowClientFoodAnalysis("NIACEQ") = 0 'GXLRVL
            rowClientFoodAnalysis("B3") = 0 'GXLRVL
            rowClientFoodAnalysis("NIACDER") = 0 'GXLRVL
            rowClientFoodAnalysis("FOLTOT") = 0 'GXLRVL
            rowClientFoodAnalysis("VITC") = 0 'GXLRVL
            rowClientFoodAnalysis("ETOHM") = 0 'GXLRVL
            rowClientFoodAnalysis("TOTSATFD") = 0 'GXLRVL
            rowClientFoodAnalysis("TOTMONOFD") = 0 'GXLRVL
            rowClientFoodAnalysis("TOTPOLYFD") = 0 'GXLRVL
            rowClientFoodAnalysis("SODIUM") = 0 'GXLRVL
            rowClientFoodAnalysis("FoodCategoryID") = "" 'GXLRVL
        End If
    End Sub

    ''' <summary>
    ''' Validates the row before an insert or update and refreshes its Food columns. A missing
    ''' ServeSize row throws ServeSizeForeignKeyNotFoundException. When FoodID is not null, a
    ''' missing Food row throws FoodForeignKeyNotFoundException. An empty AppointmentGUID is
    ''' rejected last. Appointment and ServeFrequency rows are not looked up here; they are examined
    ''' only after the database reports a foreign key error.
    ''' </summary>
    Private Sub CheckExtendedTableClientfoodanalysis()
        Dim getCmdClientfoodanalysisSelect1 As Deklarit.Data.ReadWriteCommand = connDefault.GetNewCommand("SELECT [FoodID] FROM [ServeSize] WHERE [ServeSizeID] = ? ", False)
        If getCmdClientfoodanalysisSelect1.IDbCommand.Parameters.Count = 0 Then
            getCmdClientfoodanalysisSelect1.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("ServeSizeID", SqlDbType.Int))
        End If
        getCmdClientfoodanalysisSelect1.SetParameter(0, rowClientFoodAnalysis("ServeSizeID"))
        Dim getReadDataReaderClientfoodanalysisSelect1 As IDataReader
        getReadDataReaderClientfoodanalysisSelect1 = getCmdClientfoodanalysisSelect1.FetchData()
        ' The reader is closed before throwing so it is not left open on the connection.
        If Not getCmdClientfoodanalysisSelect1.HasMoreRows Then
            getReadDataReaderClientfoodanalysisSelect1.Close()
            Throw New ServeSizeForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("ServeSize")))
        End If
        ' The FoodID read from ServeSize replaces whatever the caller put in the row, so a written
        ' row always takes its food from its serve size.
        rowClientFoodAnalysis("FoodID") = dsDefault.Db.GetString(getReadDataReaderClientfoodanalysisSelect1, 0)
        getReadDataReaderClientfoodanalysisSelect1.Close()
        Dim getCmdClientfoodanalysisSelect2 As Deklarit.Data.ReadWriteCommand = Nothing
        If Not rowClientFoodAnalysis.IsFoodIDNull Then
            getCmdClientfoodanalysisSelect2 = connDefault.GetNewCommand("SELECT [FoodName], [MOIS], [ENERGY], [ENERGYDF], [PROT], [FAT], [CHO], [TOTSUG], [STARCH], [P], [RET], [DFUN], [CHOL], [K], [CA], [MG], [FE], [ZN], [RETEQ], [BCAREQ], [B1], [B2], [NIACEQ], [B3], [NIACDER], [FOLTOT], [VITC], [ETOHM], [TOTSATFD], [TOTMONOFD], [TOTPOLYFD], [SODIUM], [FoodCategoryID] FROM [Food] WHERE [FoodID] = ? ", False)
            If getCmdClientfoodanalysisSelect2.IDbCommand.Parameters.Count = 0 Then
                getCmdClientfoodanalysisSelect2.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("FoodID", SqlDbType.NChar, 8))
            End If
            getCmdClientfoodanalysisSelect2.SetParameter(0, rowClientFoodAnalysis("FoodID"))
            Dim getReadDataReaderClientfoodanalysisSelect2 As IDataReader
            getReadDataReaderClientfoodanalysisSelect2 = getCmdClientfoodanalysisSelect2.FetchData()
            If Not getCmdClientfoodanalysisSelect2.HasMoreRows Then
                getReadDataReaderClientfoodanalysisSelect2.Close()
                Throw New FoodForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Food")))
            End If
            rowClientFoodAnalysis("FoodName") = dsDefault.Db.GetString(getReadDataReaderClientfoodanalysisSelect2, 0)
            rowClientFoodAnalysis("MOIS") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 1)
            rowClientFoodAnalysis("ENERGY") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 2)
            rowClientFoodAnalysis("ENERGYDF") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 3)
            rowClientFoodAnalysis("PROT") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 4)
            rowClientFoodAnalysis("FAT") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 5)
            rowClientFoodAnalysis("CHO") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 6)
            rowClientFoodAnalysis("TOTSUG") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 7)
            rowClientFoodAnalysis("STARCH") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 8)
            rowClientFoodAnalysis("P") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 9)
            rowClientFoodAnalysis("RET") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 10)
            rowClientFoodAnalysis("DFUN") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 11)
            rowClientFoodAnalysis("CHOL") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 12)
            rowClientFoodAnalysis("K") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 13)
            rowClientFoodAnalysis("CA") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 14)
            rowClientFoodAnalysis("MG") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 15)
            rowClientFoodAnalysis("FE") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 16)
            rowClientFoodAnalysis("ZN") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 17)
            rowClientFoodAnalysis("RETEQ") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 18)
            rowClientFoodAnalysis("BCAREQ") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 19)
            rowClientFoodAnalysis("B1") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 20)
            rowClientFoodAnalysis("B2") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 21)
            rowClientFoodAnalysis("NIACEQ") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 22)
            rowClientFoodAnalysis("B3") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 23)
            rowClientFoodAnalysis("NIACDER") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 24)
            rowClientFoodAnalysis("FOLTOT") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 25)
            rowClientFoodAnalysis("VITC") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 26)
            rowClientFoodAnalysis("ETOHM") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 27)
            rowClientFoodAnalysis("TOTSATFD") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 28)
            rowClientFoodAnalysis("TOTMONOFD") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 29)
            rowClientFoodAnalysis("TOTPOLYFD") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 30)
            rowClientFoodAnalysis("SODIUM") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisSelect2, 31)
            rowClientFoodAnalysis("FoodCategoryID") = dsDefault.Db.GetString(getReadDataReaderClientfoodanalysisSelect2, 32)
            getReadDataReaderClientfoodanalysisSelect2.Close()
        Else
            rowClientFoodAnalysis("FoodName") = "" 'GXLRVL
            rowClientFoodAnalysis("MOIS") = 0 'GXLRVL
            rowClientFoodAnalysis("ENERGY") = 0 'GXLRVL
            rowClientFoodAnalysis("ENERGYDF") = 0 'GXLRVL
            rowClientFoodAnalysis("PROT") = 0 'GXLRVL
            rowClientFoodAnalysis("FAT") = 0 'GXLRVL
            rowClientFoodAnalysis("CHO") = 0 'GXLRVL
            rowClientFoodAnalysis("TOTSUG") = 0 'GXLRVL
            rowClientFoodAnalysis("STARCH") = 0 'GXLRVL
            rowClientFoodAnalysis("P") = 0 'GXLRVL
            rowClientFoodAnalysis("RET") = 0 'GXLRVL
            rowClientFoodAnalysis("DFUN") = 0 'GXLRVL
            rowClientFoodAnalysis("CHOL") = 0 'GXLRVL
            rowClientFoodAnalysis("K") = 0 'GXLRVL
            rowClientFoodAnalysis("CA") = 0 'GXLRVL
            rowClientFoodAnalysis("MG") = 0 'GXLRVL
            rowClientFoodAnalysis("FE") = 0 'GXLRVL
            rowClientFoodAnalysis("ZN") = 0 'GXLRVL
            rowClientFoodAnalysis("RETEQ") = 0 'GXLRVL
            rowClientFoodAnalysis("BCAREQ") = 0 'GXLRVL
            rowClientFoodAnalysis("B1") = 0 'GXLRVL
            rowClientFoodAnalysis("B2") = 0 'GXLRVL
            rowClientFoodAnalysis("NIACEQ") = 0 'GXLRVL
            rowClientFoodAnalysis("B3") = 0 'GXLRVL
            rowClientFoodAnalysis("NIACDER") = 0 'GXLRVL
            rowClientFoodAnalysis("FOLTOT") = 0 'GXLRVL
            rowClientFoodAnalysis("VITC") = 0 'GXLRVL
            rowClientFoodAnalysis("ETOHM") = 0 'GXLRVL
            rowClientFoodAnalysis("TOTSATFD") = 0 'GXLRVL
            rowClientFoodAnalysis("TOTMONOFD") = 0 'GXLRVL
            rowClientFoodAnalysis("TOTPOLYFD") = 0 'GXLRVL
            rowClientFoodAnalysis("SODIUM") = 0 'GXLRVL
            rowClientFoodAnalysis("FoodCategoryID") = "" 'GXLRVL
        End If
        ' Checked after the lookups, so a row with both a missing serve size and an empty
        ' appointment reports the serve size first. The message uses the notnullempty template
        ' with the label Appointment GUID.
        If System.Guid.Empty.Equals(rowClientFoodAnalysis.AppointmentGUID) Then
            Throw New Deklarit.EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Appointment GUID"))
        End If
    End Sub

    ''' <summary>
    ''' Called only when an insert or update set ForeignKeyError. It looks up the Appointments row
    ''' and then the ServeFrequency row, and throws the specific exception for the first one
    ''' missing. If both exist, it throws the nested ForeignKeyNotFoundException with the
    ''' refinterror message, so it never returns normally.
    ''' </summary>
    Private Sub CheckIntegrityErrorsClientfoodanalysis()
        Dim getCmdClientfoodanalysisRefint2 As Deklarit.Data.ReadWriteCommand = connDefault.GetNewCommand("SELECT [AppointmentGUID] FROM [Appointments] WHERE [AppointmentGUID] = ? ", False)
        If getCmdClientfoodanalysisRefint2.IDbCommand.Parameters.Count = 0 Then
            getCmdClientfoodanalysisRefint2.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("AppointmentGUID", SqlDbType.UniqueIdentifier))
        End If
        ' The appointment key is bound through SetParameterGuid, matching the UniqueIdentifier
        ' parameter.
        getCmdClientfoodanalysisRefint2.SetParameterGuid(0, rowClientFoodAnalysis("AppointmentGUID"))
        Dim getReadDataReaderClientfoodanalysisRefint2 As IDataReader
        getReadDataReaderClientfoodanalysisRefint2 = getCmdClientfoodanalysisRefint2.FetchData()
        If Not getCmdClientfoodanalysisRefint2.HasMoreRows Then
            getReadDataReaderClientfoodanalysisRefint2.Close()
            Throw New AppointmentsForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Appointments")))
        End If
        getReadDataReaderClientfoodanalysisRefint2.Close()
        Dim getCmdClientfoodanalysisRefint3 As Deklarit.Data.ReadWriteCommand = connDefault.GetNewCommand("SELECT [ServeFrequencyID] FROM [ServeFrequency] WHERE [ServeFrequencyID] = ? ", False)
        If getCmdClientfoodanalysisRefint3.IDbCommand.Parameters.Count = 0 Then
            getCmdClientfoodanalysisRefint3.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("ServeFrequencyID", SqlDbType.Int))
        End If
        getCmdClientfoodanalysisRefint3.SetParameter(0, rowClientFoodAnalysis("ServeFrequencyID"))
        Dim getReadDataReaderClientfoodanalysisRefint3 As IDataReader
        getReadDataReaderClientfoodanalysisRefint3 = getCmdClientfoodanalysisRefint3.FetchData()
        If Not getCmdClientfoodanalysisRefint3.HasMoreRows Then
            getReadDataReaderClientfoodanalysisRefint3.Close()
            Throw New ServeFrequencyForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("ServeFrequency")))
        End If
        getReadDataReaderClientfoodanalysisRefint3.Close()
        ' Reached only when both lookups succeeded. Here ForeignKeyNotFoundException resolves to
        ' the class nested in this adapter, not to the Deklarit base type.
        Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))
    End Sub

    ''' <summary>
    ''' Reloads the working row's stored columns by its ClientFoodAnalysisGUID and sets RcdFound20
    ''' to 1 or 0. On a hit it fills the food columns through LoadClientfoodanalysis with Gx_mode
    ''' switched to Select, then restores the previous mode.
    ''' </summary>
    Private Sub GetByPrimaryKey()
        Dim getCmdClientfoodanalysisSBP As Deklarit.Data.ReadWriteCommand = connDefault.GetNewCommand("SELECT [ClientFoodAnalysisGUID], [ServeQty], [AppointmentGUID], [ServeSizeID], [ServeFrequencyID] FROM [ClientFoodAnalysis] WHERE [ClientFoodAnalysisGUID] = ? ", False)
        If getCmdClientfoodanalysisSBP.IDbCommand.Parameters.Count = 0 Then
            getCmdClientfoodanalysisSBP.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("ClientFoodAnalysisGUID", SqlDbType.UniqueIdentifier))
        End If
        getCmdClientfoodanalysisSBP.SetParameter(0, rowClientFoodAnalysis("ClientFoodAnalysisGUID"))
        Dim getReadDataReaderClientfoodanalysisSBP As IDataReader
        getReadDataReaderClientfoodanalysisSBP = getCmdClientfoodanalysisSBP.FetchData()
        If getCmdClientfoodanalysisSBP.HasMoreRows Then
            RcdFound20 = 1
            ' Columns are read by position in SELECT order: GUID, ServeQty, AppointmentGUID,
            ' ServeSizeID, ServeFrequencyID.
            rowClientFoodAnalysis("ClientFoodAnalysisGUID") = dsDefault.Db.GetGuid(getReadDataReaderClientfoodanalysisSBP, 0)
            rowClientFoodAnalysis("ServeQty") = dsDefault.Db.GetDecimal(getReadDataReaderClientfoodanalysisSBP, 1)
            rowClientFoodAnalysis("AppointmentGUID") = dsDefault.Db.GetGuidNE(getReadDataReaderClientfoodanalysisSBP, 2)
            rowClientFoodAnalysis("ServeSizeID") = dsDefault.Db.GetInt32(getReadDataReaderClientfoodanalysisSBP, 3)
            rowClientFoodAnalysis("ServeFrequencyID") = dsDefault.Db.GetInt32(getReadDataReaderClientfoodanalysisSBP, 4)
            sMode20 = Gx_mode
            Gx_mode = StatementType.Select
            LoadClientfoodanalysis()
            Gx_mode = sMode20
        Else
            RcdFound20 = 0
        End If
        getReadDataReaderClientfoodanalysisSBP.Close()
    End Sub

    ''' <summary>
    ''' Order matters. Validation and the food lookups run first, then the Updating event, so
    ''' handlers see the refreshed food columns before the INSERT. The Updated event follows only
    ''' after the duplicate key and foreign key checks pass.
    ''' </summary>
    Private Sub InsertClientfoodanalysis()
        CheckExtendedTableClientfoodanalysis()
        AfterConfirmClientfoodanalysis()
        Dim insCmdClientfoodanalysis As Deklarit.Data.ReadWriteCommand
        ' Only the five stored columns are inserted; the food and nutrient columns on the row are
        ' derived and are never written.
        insCmdClientfoodanalysis = connDefault.GetNewCommand("INSERT INTO [ClientFoodAnalysis] ([ClientFoodAnalysisGUID], [ServeQty], [AppointmentGUID], [ServeSizeID], [ServeFrequencyID]) VALUES (?, ?, ?, ?, ?)", False)
        If insCmdClientfoodanalysis.IDbCommand.Parameters.Count = 0 Then
            insCmdClientfoodanalysis.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("ClientFoodAnalysisGUID", SqlDbType.UniqueIdentifier))
            insCmdClientfoodanalysis.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("ServeQty", SqlDbType.Money))
            insCmdClientfoodanalysis.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("AppointmentGUID", SqlDbType.UniqueIdentifier))
            insCmdClientfoodanalysis.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("ServeSizeID", SqlDbType.Int))
            insCmdClientfoodanalysis.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("ServeFrequencyID", SqlDbType.Int))
        End If
        ' The mask marks referential integrity and duplicate key errors. The code then reads these
        ' through the DupKey and ForeignKeyError flags after ExecuteStmt rather than catching a
        ' database exception.
        insCmdClientfoodanalysis.ErrorMask = insCmdClientfoodanalysis.ErrorMask Or Deklarit.Data.ErrorMask.ReferentialIntegrityError
        insCmdClientfoodanalysis.ErrorMask = insCmdClientfoodanalysis.ErrorMask Or Deklarit.Data.ErrorMask.DuplicateKeyError
        ' Parameter indexes follow the ? order of the VALUES list; the AppointmentGUID value goes
        ' through SetParameterGuid.
        insCmdClientfoodanalysis.SetParameter(0, rowClientFoodAnalysis("ClientFoodAnalysisGUID"))
        insCmdClientfoodanalysis.SetParameter(1, rowClientFoodAnalysis("ServeQty"))
        insCmdClientfoodanalysis.SetParameterGuid(2, rowClientFoodAnalysis("AppointmentGUID"))
        insCmdClientfoodanalysis.SetParameter(3, rowClientFoodAnalysis("ServeSizeID"))
        insCmdClientfoodanalysis.SetParameter(4, rowClientFoodAnalysis("ServeFrequencyID"))
        insCmdClientfoodanalysis.ExecuteStmt()
        ' A duplicate ClientFoodAnalysisGUID raises ClientFoodAnalysisDuplicateKeyException with
        ' the noupdate message, and the Catch in Update then rolls back.
        If insCmdClientfoodanalysis.DupKey Then
            Throw New ClientFoodAnalysisDuplicateKeyException(resourceManager.GetString("noupdate"))
        End If
        ' CheckIntegrityErrorsClientfoodanalysis always throws, so a foreign key error never
        ' reaches the Updated event.
        If insCmdClientfoodanalysis.ForeignKeyError Then
            CheckIntegrityErrorsClientfoodanalysis()
        End If
        OnClientFoodAnalysisUpdated(New ClientFoodAnalysisEventArgs(rowClientFoodAnalysis, StatementType.Insert))
        EndLevelClientfoodanalysis()
    End Sub

    ''' <summary>
    ''' Follows the insert's order, but only referential integrity errors are flagged, since the key
    ''' itself is not changed. The WHERE clause takes ClientFoodAnalysisGUID as the last parameter,
    ''' index 4.
    ''' </summary>
    Private Sub UpdateClientfoodanalysis()
        CheckExtendedTableClientfoodanalysis()
        AfterConfirmClientfoodanalysis()
        Dim updCmdClientfoodanalysis As Deklarit.Data.ReadWriteCommand
        ' All four data columns are written whether or not each one changed.
        updCmdClientfoodanalysis = connDefault.GetNewCommand("UPDATE [ClientFoodAnalysis] SET [ServeQty]=?, [AppointmentGUID]=?, [ServeSizeID]=?, [ServeFrequencyID]=?  WHERE [ClientFoodAnalysisGUID] = ?", False)
        If updCmdClientfoodanalysis.IDbCommand.Parameters.Count = 0 Then
            updCmdClientfoodanalysis.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("ServeQty", SqlDbType.Money))
            updCmdClientfoodanalysis.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("AppointmentGUID", SqlDbType.UniqueIdentifier))
            updCmdClientfoodanalysis.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("ServeSizeID", SqlDbType.Int))
            updCmdClientfoodanalysis.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("ServeFrequencyID", SqlDbType.Int))
            updCmdClientfoodanalysis.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("ClientFoodAnalysisGUID", SqlDbType.UniqueIdentifier))
        End If
        updCmdClientfoodanalysis.ErrorMask = updCmdClientfoodanalysis.ErrorMask Or Deklarit.Data.ErrorMask.ReferentialIntegrityError
        updCmdClientfoodanalysis.SetParameter(0, rowClientFoodAnalysis("ServeQty"))
        updCmdClientfoodanalysis.SetParameterGuid(1, rowClientFoodAnalysis("AppointmentGUID"))
        updCmdClientfoodanalysis.SetParameter(2, rowClientFoodAnalysis("ServeSizeID"))
        updCmdClientfoodanalysis.SetParameter(3, rowClientFoodAnalysis("ServeFrequencyID"))
        updCmdClientfoodanalysis.SetParameter(4, rowClientFoodAnalysis("ClientFoodAnalysisGUID"))
        updCmdClientfoodanalysis.ExecuteStmt()
        If updCmdClientfoodanalysis.ForeignKeyError Then
            CheckIntegrityErrorsClientfoodanalysis()
        End If
        OnClientFoodAnalysisUpdated(New ClientFoodAnalysisEventArgs(rowClientFoodAnalysis, StatementType.Update))
        EndLevelClientfoodanalysis()
    End Sub

    ''' <summary>
    ''' Runs on the clone made in ReadRow. OnDeleteControls refreshes the food columns without
    ''' validating them, so a delete goes ahead even when the ServeSize or Food rows are gone. Then
    ''' come the Updating event, the DELETE by key and the Updated event.
    ''' </summary>
    Private Sub Delete()
        Gx_mode = StatementType.Delete
        OnDeleteControlsClientfoodanalysis()
        AfterConfirmClientfoodanalysis()
        Dim delCmdClientfoodanalysis As Deklarit.Data.ReadWriteCommand
        delCmdClientfoodanalysis = connDefault.GetNewCommand("DELETE FROM [ClientFoodAnalysis]  WHERE [ClientFoodAnalysisGUID] = ?", False)
        If delCmdClientfoodanalysis.IDbCommand.Parameters.Count = 0 Then
            delCmdClientfoodanalysis.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("ClientFoodAnalysisGUID", SqlDbType.UniqueIdentifier))
        End If
        delCmdClientfoodanalysis.ErrorMask = delCmdClientfoodanalysis.ErrorMask Or Deklarit.Data.ErrorMask.ReferentialIntegrityError
        delCmdClientfoodanalysis.SetParameter(0, rowClientFoodAnalysis("ClientFoodAnalysisGUID"))
        delCmdClientfoodanalysis.ExecuteStmt()
        OnClientFoodAnalysisUpdated(New ClientFoodAnalysisEventArgs(rowClientFoodAnalysis, StatementType.Delete))
        ' Delete is called on the working row after the event. Update's AcceptChanges later
        ' removes the original deleted row from the table.
        rowClientFoodAnalysis.Delete()
        ' Gx_mode is saved and restored around EndLevel, so the mode during EndLevel is Delete.
        sMode20 = Gx_mode
        Gx_mode = StatementType.Delete
        EndLevelClientfoodanalysis()
        Gx_mode = sMode20
    End Sub

    ''' <summary>
    ''' Runs the same ServeSize and Food lookups as LoadClientfoodanalysis, so the delete events
    ''' receive the row with its food columns filled. Missing rows raise no exception here.
    ''' </summary>
    Private Sub OnDeleteControlsClientfoodanalysis()
        Dim getCmdClientfoodanalysisDC1 As Deklarit.Data.ReadWriteCommand = connDefault.GetNewCommand("SELECT [FoodID] FROM [ServeSize] WHERE [ServeSizeID] = ? ", False)
        If getCmdClientfoodanalysisDC1.IDbCommand.Parameters.Count = 0 Then
            getCmdClientfoodanalysisDC1.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("ServeSizeID", SqlDbType.Int))
        End If
        getCmdClientfoodanalysisDC1.SetParameter(0, rowClientFoodAnalysis("ServeSizeID"))
        Dim getReadDataReaderClientfoodanalysisDC1 As IDataReader
        getReadDataReaderClientfoodanalysisDC1 = getCmdClientfoodanalysisDC1.FetchData()
        If getCmdClientfoodanalysisDC1.HasMoreRows Then
            rowClientFoodAnalysis("FoodID") = dsDefault.Db.GetString(getReadDataReaderClientfoodanalysisDC1, 0)
        End If
        getReadDataReaderClientfoodanalysisDC1.Close()
        Dim getCmdClientfoodanalysisDC2 As Deklarit.Data.ReadWriteCommand
        If Not rowClientFoodAnalysis.IsFoodIDNull Then
            getCmdClientfoodanalysisDC2 = connDefault.GetNewCommand("SELECT [FoodName], [MOIS], [ENERGY], [ENERGYDF], [PROT], [FAT], [CHO], [TOTSUG], [STARCH], [P], [RET], [DFUN], [CHOL], [K], [CA], [MG], [FE], [ZN], [RETEQ], [BCAREQ], [B1], [B2], [NIACEQ], [B3], [NIACDER], [FOLTOT], [VITC], [ETOHM], [TOTSATFD], [TOTMONOFD], [TOTPOLYFD], [SODIUM], [FoodCategoryID] FROM [Food] WHERE [FoodID] = ? ", False)
            If getCmdClientfoodanalysisDC2.IDbCommand.Parameters.Count = 0 Then
                getCmdClientfoodanalysisDC2.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("FoodID", SqlDbType.NChar, 8))
            End If
            getCmdClientfoodanalysisDC2.SetParameter(0, rowClientFoodAnalysis("FoodID"))
            Dim getReadDataReaderClientfoodanalysisDC2 As IDataReader
            getReadDataReaderClientfoodanalysisDC2 = getCmdClientfoodanalysisDC2.FetchData()
            If getCmdClientfoodanalysisDC2.HasMoreRows Then
                rowClientFoodAnalysis("FoodName") = dsDefault.Db.GetString(getReadDataReaderClientfoodanalysisDC2, 0)
                rowClientFoodAnalysis("MOIS") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisDC2, 1)
                rowClientFoodAnalysis("ENERGY") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisDC2, 2)
                rowClientFoodAnalysis("ENERGYDF") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisDC2, 3)
                rowClientFoodAnalysis("PROT") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisDC2, 4)
                rowClientFoodAnalysis("FAT") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisDC2, 5)
                rowClientFoodAnalysis("CHO") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisDC2, 6)
                rowClientFoodAnalysis("TOTSUG") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisDC2, 7)
                rowClientFoodAnalysis("STARCH") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisDC2, 8)
                rowClientFoodAnalysis("P") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisDC2, 9)
                rowClientFoodAnalysis("RET") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisDC2, 10)
                rowClientFoodAnalysis("DFUN") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisDC2, 11)
                rowClientFoodAnalysis("CHOL") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisDC2, 12)
                rowClientFoodAnalysis("K") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisDC2, 13)
                rowClientFoodAnalysis("CA") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisDC2, 14)
                rowClientFoodAnalysis("MG") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisDC2, 15)
                rowClientFoodAnalysis("FE") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisDC2, 16)
                rowClientFoodAnalysis("ZN") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisDC2, 17)
                rowClientFoodAnalysis("RETEQ") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisDC2, 18)
                rowClientFoodAnalysis("BCAREQ") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisDC2, 19)
                rowClientFoodAnalysis("B1") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisDC2, 20)
                rowClientFoodAnalysis("B2") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisDC2, 21)
                rowClientFoodAnalysis("NIACEQ") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisDC2, 22)
                rowClientFoodAnalysis("B3") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisDC2, 23)
                rowClientFoodAnalysis("NIACDER") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisDC2, 24)
                rowClientFoodAnalysis("FOLTOT") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisDC2, 25)
                rowClientFoodAnalysis("VITC") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisDC2, 26)
                rowClientFoodAnalysis("ETOHM") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisDC2, 27)
                rowClientFoodAnalysis("TOTSATFD") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisDC2, 28)
                rowClientFoodAnalysis("TOTMONOFD") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisDC2, 29)
                rowClientFoodAnalysis("TOTPOLYFD") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisDC2, 30)
                rowClientFoodAnalysis("SODIUM") = dsDefault.Db.GetDecimalNE(getReadDataReaderClientfoodanalysisDC2, 31)
                rowClientFoodAnalysis("FoodCategoryID") = dsDefault.Db.GetString(getReadDataReaderClientfoodanalysisDC2, 32)
            End If
            getReadDataReaderClientfoodanalysisDC2.Close()
        Else
            rowClientFoodAnalysis("FoodName") = "" 'GXLRVL
            rowClientFoodAnalysis("MOIS") = 0 'GXLRVL
            rowClientFoodAnalysis("ENERGY") = 0 'GXLRVL
            rowClientFoodAnalysis("ENERGYDF") = 0 'GXLRVL
            rowClientFoodAnalysis("PROT") = 0 'GXLRVL
            rowClientFoodAnalysis("FAT") = 0 'GXLRVL
            rowClientFoodAnalysis("CHO") = 0 'GXLRVL
            rowClientFoodAnalysis("TOTSUG") = 0 'GXLRVL
            rowClientFoodAnalysis("STARCH") = 0 'GXLRVL
            rowClientFoodAnalysis("P") = 0 'GXLRVL
            rowClientFoodAnalysis("RET") = 0 'GXLRVL
            rowClientFoodAnalysis("DFUN") = 0 'GXLRVL
            rowClientFoodAnalysis("CHOL") = 0 'GXLRVL
            rowClientFoodAnalysis("K") = 0 'GXLRVL
            rowClientFoodAnalysis("CA") = 0 'GXLRVL
            rowClientFoodAnalysis("MG") = 0 'GXLRVL
            rowClientFoodAnalysis("FE") = 0 'GXLRVL
            rowClientFoodAnalysis("ZN") = 0 'GXLRVL
            rowClientFoodAnalysis("RETEQ") = 0 'GXLRVL
            rowClientFoodAnalysis("BCAREQ") = 0 'GXLRVL
            rowClientFoodAnalysis("B1") = 0 'GXLRVL
            rowClientFoodAnalysis("B2") = 0 'GXLRVL
            rowClientFoodAnalysis("NIACEQ") = 0 'GXLRVL
            rowClientFoodAnalysis("B3") = 0 'GXLRVL
            rowClientFoodAnalysis("NIACDER") = 0 'GXLRVL
            rowClientFoodAnalysis("FOLTOT") = 0 'GXLRVL
            rowClientFoodAnalysis("VITC") = 0 'GXLRVL
            rowClientFoodAnalysis("ETOHM") = 0 'GXLRVL
            rowClientFoodAnalysis("TOTSATFD") = 0 'GXLRVL
            rowClientFoodAnalysis("TOTMONOFD") = 0 'GXLRVL
            rowClientFoodAnalysis("TOTPOLYFD") = 0 'GXLRVL
            rowClientFoodAnalysis("SODIUM") = 0 'GXLRVL
            rowClientFoodAnalysis("FoodCategoryID") = "" 'GXLRVL
        End If
    End Sub

    ''' <summary>
    ''' Initialize resets scmdbuf. recordCount holds the last COUNT result, and a local of the same
    ''' name in LoadDataClientfoodanalysis shadows it.
    ''' </summary>
    Private scmdbuf As String, recordCount As Integer

    ''' <summary>
    ''' Called after every write to reset IsModified.
    ''' </summary>
    Private Sub EndLevelClientfoodanalysis()
        IsModified = 0
    End Sub

    ''' <summary>
    ''' Every Scan method builds the same joined query and differs only in its WHERE clause and
    ''' parameter. startRow and maxRows are not used in the Scan methods; LoadDataClientfoodanalysis
    ''' applies them by skipping and counting rows. After FetchData, ScanLoad copies the first row,
    ''' if any, into the working row.
    ''' </summary>
    Private Sub ScanByClientFoodAnalysisGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE TM1.[ClientFoodAnalysisGUID] = ?"
        ' The inner joins to ServeSize and Food leave out any record whose ServeSizeID or FoodID
        ' has no match. Ordering by the record GUID gives paging a fixed order.
        Dim cmdText As String = "SELECT " + m_SelectString20 & "  FROM (([ClientFoodAnalysis] TM1 INNER JOIN [ServeSize] T2 ON T2.[ServeSizeID] = TM1.[ServeSizeID]) INNER JOIN [Food] T3 ON T3.[FoodID] = T2.[FoodID])" + m_WhereString + "  ORDER BY TM1.[ClientFoodAnalysisGUID] "
        cmClientFoodAnalysisSelect6 = connDefault.GetNewCommand(cmdText, False)
        If cmClientFoodAnalysisSelect6.IDbCommand.Parameters.Count = 0 Then
            cmClientFoodAnalysisSelect6.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("ClientFoodAnalysisGUID", SqlDbType.UniqueIdentifier))
        End If
        cmClientFoodAnalysisSelect6.SetParameter(0, rowClientFoodAnalysis("ClientFoodAnalysisGUID"))
        ClientFoodAnalysisSelect6 = cmClientFoodAnalysisSelect6.FetchData()
        ' Reset before loading, so RcdFound20 stays 0 when the query returned no rows.
        RcdFound20 = 0
        ScanLoadClientfoodanalysis()
    End Sub
    ''' <summary>
    ''' Filters on AppointmentGUID, bound through SetParameterGuid as a UniqueIdentifier.
    ''' </summary>
    Private Sub ScanByAppointmentGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE TM1.[AppointmentGUID] = ?"
        Dim cmdText As String = "SELECT " + m_SelectString20 & "  FROM (([ClientFoodAnalysis] TM1 INNER JOIN [ServeSize] T2 ON T2.[ServeSizeID] = TM1.[ServeSizeID]) INNER JOIN [Food] T3 ON T3.[FoodID] = T2.[FoodID])" + m_WhereString + "  ORDER BY TM1.[ClientFoodAnalysisGUID] "
        cmClientFoodAnalysisSelect6 = connDefault.GetNewCommand(cmdText, False)
        If cmClientFoodAnalysisSelect6.IDbCommand.Parameters.Count = 0 Then
            cmClientFoodAnalysisSelect6.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("AppointmentGUID", SqlDbType.UniqueIdentifier))
        End If
        cmClientFoodAnalysisSelect6.SetParameterGuid(0, rowClientFoodAnalysis("AppointmentGUID"))
        ClientFoodAnalysisSelect6 = cmClientFoodAnalysisSelect6.FetchData()
        RcdFound20 = 0
        ScanLoadClientfoodanalysis()
    End Sub

    ''' <summary>
    ''' Filters on ServeSizeID as an Int parameter taken from the seed row.
    ''' </summary>
    Private Sub ScanByServeSizeID(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE TM1.[ServeSizeID] = ?"
        Dim cmdText As String = "SELECT " + m_SelectString20 & "  FROM (([ClientFoodAnalysis] TM1 INNER JOIN [ServeSize] T2 ON T2.[ServeSizeID] = TM1.[ServeSizeID]) INNER JOIN [Food] T3 ON T3.[FoodID] = T2.[FoodID])" + m_WhereString + "  ORDER BY TM1.[ClientFoodAnalysisGUID] "
        cmClientFoodAnalysisSelect6 = connDefault.GetNewCommand(cmdText, False)
        If cmClientFoodAnalysisSelect6.IDbCommand.Parameters.Count = 0 Then
            cmClientFoodAnalysisSelect6.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("ServeSizeID", SqlDbType.Int))
        End If
        cmClientFoodAnalysisSelect6.SetParameter(0, rowClientFoodAnalysis("ServeSizeID"))
        ClientFoodAnalysisSelect6 = cmClientFoodAnalysisSelect6.FetchData()
        RcdFound20 = 0
        ScanLoadClientfoodanalysis()
    End Sub

    ''' <summary>
    ''' Filters on ServeFrequencyID as an Int parameter taken from the seed row.
    ''' </summary>
    Private Sub ScanByServeFrequencyID(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE TM1.[ServeFrequencyID] = ?"
        Dim cmdText As String = "SELECT " + m_SelectString20 & "  FROM (([ClientFoodAnalysis] TM1 INNER JOIN [ServeSize] T2 ON T2.[ServeSizeID] = TM1.[ServeSizeID]) INNER JOIN [Food] T3 ON T3.[FoodID] = T2.[FoodID])" + m_WhereString + "  ORDER BY TM1.[ClientFoodAnalysisGUID] "
        cmClientFoodAnalysisSelect6 = connDefault.GetNewCommand(cmdText, False)
        If cmClientFoodAnalysisSelect6.IDbCommand.Parameters.Count = 0 Then
            cmClientFoodAnalysisSelect6.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("ServeFrequencyID", SqlDbType.Int))
        End If
        cmClientFoodAnalysisSelect6.SetParameter(0, rowClientFoodAnalysis("ServeFrequencyID"))
        ClientFoodAnalysisSelect6 = cmClientFoodAnalysisSelect6.FetchData()
        RcdFound20 = 0
        ScanLoadClientfoodanalysis()
    End Sub

    ''' <summary>
    ''' Unfiltered scan used by Fill and FillPage; with an empty WHERE clause no parameter is added.
    ''' </summary>
    Private Sub ScanStartClientfoodanalysis(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = ""
        Dim cmdText As String = "SELECT " + m_SelectString20 & "  FROM (([ClientFoodAnalysis] TM1 INNER JOIN [ServeSize] T2 ON T2.[ServeSizeID] = TM1.[ServeSizeID]) INNER JOIN [Food] T3 ON T3.[FoodID] = T2.[FoodID])" + m_WhereString + "  ORDER BY TM1.[ClientFoodAnalysisGUID] "
        cmClientFoodAnalysisSelect6 = connDefault.GetNewCommand(cmdText, False)
        ClientFoodAnalysisSelect6 = cmClientFoodAnalysisSelect6.FetchData()
        RcdFound20 = 0
        ScanLoadClientfoodanalysis()
    End Sub

    ''' <summary>
    ''' Advances the reader, records in HasMoreRows whether a row came back, and copies that row
    ''' into the working row. At the end of the data, ScanLoad leaves RcdFound20 at 0, which stops
    ''' the LoadData loop.
    ''' </summary>
    Private Sub ScanNextClientfoodanalysis()
        cmClientFoodAnalysisSelect6.HasMoreRows = ClientFoodAnalysisSelect6.Read()
        RcdFound20 = 0
        ScanLoadClientfoodanalysis()
    End Sub

    ''' <summary>
    ''' Advances without copying any columns, and is used to pass over the first startRow rows.
    ''' RcdFound20 tells LoadData whether a row is now current.
    ''' </summary>
    Private Sub SkipNextClientfoodanalysis()
        cmClientFoodAnalysisSelect6.HasMoreRows = ClientFoodAnalysisSelect6.Read()
        RcdFound20 = 0
        If cmClientFoodAnalysisSelect6.HasMoreRows Then
            RcdFound20 = 1
        End If
    End Sub

    ''' <summary>
    ''' Copies the current reader row into the working row by column index; m_SelectString20 gives
    ''' the index map. When HasMoreRows is False it returns early, leaving RcdFound20 at the 0 its
    ''' caller set.
    ''' </summary>
    Private Sub ScanLoadClientfoodanalysis()
        Gx_mode = StatementType.Select
        If Not cmClientFoodAnalysisSelect6.HasMoreRows Then
            Exit Sub
        End If
        RcdFound20 = 1
        rowClientFoodAnalysis("ClientFoodAnalysisGUID") = dsDefault.Db.GetGuid(ClientFoodAnalysisSelect6, 0)
        rowClientFoodAnalysis("ServeQty") = dsDefault.Db.GetDecimal(ClientFoodAnalysisSelect6, 1)
        rowClientFoodAnalysis("FoodName") = dsDefault.Db.GetString(ClientFoodAnalysisSelect6, 2)
        rowClientFoodAnalysis("MOIS") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 3)
        rowClientFoodAnalysis("ENERGY") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 4)
        rowClientFoodAnalysis("ENERGYDF") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 5)
        rowClientFoodAnalysis("PROT") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 6)
        rowClientFoodAnalysis("FAT") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 7)
        rowClientFoodAnalysis("CHO") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 8)
        rowClientFoodAnalysis("TOTSUG") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 9)
        rowClientFoodAnalysis("STARCH") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 10)
        rowClientFoodAnalysis("P") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 11)
        rowClientFoodAnalysis("RET") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 12)
        rowClientFoodAnalysis("DFUN") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 13)
        rowClientFoodAnalysis("CHOL") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 14)
        rowClientFoodAnalysis("K") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 15)
        rowClientFoodAnalysis("CA") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 16)
        rowClientFoodAnalysis("MG") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 17)
        rowClientFoodAnalysis("FE") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 18)
        rowClientFoodAnalysis("ZN") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 19)
        rowClientFoodAnalysis("RETEQ") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 20)
        rowClientFoodAnalysis("BCAREQ") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 21)
        rowClientFoodAnalysis("B1") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 22)
        rowClientFoodAnalysis("B2") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 23)
        rowClientFoodAnalysis("NIACEQ") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 24)
        rowClientFoodAnalysis("B3") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 25)
        rowClientFoodAnalysis("NIACDER") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 26)
        rowClientFoodAnalysis("FOLTOT") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 27)
        rowClientFoodAnalysis("VITC") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 28)
        rowClientFoodAnalysis("ETOHM") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 29)
        rowClientFoodAnalysis("TOTSATFD") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 30)
        rowClientFoodAnalysis("TOTMONOFD") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 31)
        rowClientFoodAnalysis("TOTPOLYFD") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 32)
        rowClientFoodAnalysis("SODIUM") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 33)
        rowClientFoodAnalysis("AppointmentGUID") = dsDefault.Db.GetGuidNE(ClientFoodAnalysisSelect6, 34)
        rowClientFoodAnalysis("ServeSizeID") = dsDefault.Db.GetInt32(ClientFoodAnalysisSelect6, 35)
        rowClientFoodAnalysis("FoodID") = dsDefault.Db.GetString(ClientFoodAnalysisSelect6, 36)
        rowClientFoodAnalysis("FoodCategoryID") = dsDefault.Db.GetString(ClientFoodAnalysisSelect6, 37)
        rowClientFoodAnalysis("ServeFrequencyID") = dsDefault.Db.GetInt32(ClientFoodAnalysisSelect6, 38)
        rowClientFoodAnalysis("FoodID") = dsDefault.Db.GetString(ClientFoodAnalysisSelect6, 36)
        rowClientFoodAnalysis("FoodName") = dsDefault.Db.GetString(ClientFoodAnalysisSelect6, 2)
        rowClientFoodAnalysis("MOIS") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 3)
        rowClientFoodAnalysis("ENERGY") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 4)
        rowClientFoodAnalysis("ENERGYDF") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 5)
        rowClientFoodAnalysis("PROT") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 6)
        rowClientFoodAnalysis("FAT") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 7)
        rowClientFoodAnalysis("CHO") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 8)
        rowClientFoodAnalysis("TOTSUG") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 9)
        rowClientFoodAnalysis("STARCH") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 10)
        rowClientFoodAnalysis("P") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 11)
        rowClientFoodAnalysis("RET") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 12)
        rowClientFoodAnalysis("DFUN") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 13)
        rowClientFoodAnalysis("CHOL") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 14)
        rowClientFoodAnalysis("K") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 15)
        rowClientFoodAnalysis("CA") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 16)
        rowClientFoodAnalysis("MG") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 17)
        rowClientFoodAnalysis("FE") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 18)
        rowClientFoodAnalysis("ZN") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 19)
        rowClientFoodAnalysis("RETEQ") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 20)
        rowClientFoodAnalysis("BCAREQ") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 21)
        rowClientFoodAnalysis("B1") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 22)
        rowClientFoodAnalysis("B2") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 23)
        rowClientFoodAnalysis("NIACEQ") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 24)
        rowClientFoodAnalysis("B3") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 25)
        rowClientFoodAnalysis("NIACDER") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 26)
        rowClientFoodAnalysis("FOLTOT") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 27)
        rowClientFoodAnalysis("VITC") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 28)
        rowClientFoodAnalysis("ETOHM") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 29)
        rowClientFoodAnalysis("TOTSATFD") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 30)
        rowClientFoodAnalysis("TOTMONOFD") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 31)
        rowClientFoodAnalysis("TOTPOLYFD") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 32)
        rowClientFoodAnalysis("SODIUM") = dsDefault.Db.GetDecimalNE(ClientFoodAnalysisSelect6, 33)
        rowClientFoodAnalysis("FoodCategoryID") = dsDefault.Db.GetString(ClientFoodAnalysisSelect6, 37)

    End Sub

    ''' <summary>
    ''' Closes the scan reader; LoadData calls this once the page is loaded.
    ''' </summary>
    Private Sub ScanEndClientfoodanalysis()
        ClientFoodAnalysisSelect6.Close()
    End Sub

    ''' <summary>
    ''' Raises the Updating event with the working row and Gx_mode just before each INSERT, UPDATE
    ''' or DELETE, so handlers know which statement is about to run.
    ''' </summary>
    Private Sub AfterConfirmClientfoodanalysis()
        OnClientFoodAnalysisUpdating(New ClientFoodAnalysisEventArgs(rowClientFoodAnalysis, Gx_mode))
    End Sub

    ''' <summary>
    ''' Creates a detached row from the typed table; the row joins the table only when AddRow runs.
    ''' </summary>
    Private Sub CreateNewRowClientfoodanalysis()
        rowClientFoodAnalysis = ClientFoodAnalysisSet.ClientFoodAnalysis.NewClientFoodAnalysisRow()
    End Sub

    ''' <summary>
    ''' Full-table load path. It creates the first working row, runs the unfiltered scan and the
    ''' paging loop between BeginLoadData and EndLoadData, then puts EnforceConstraints back to its
    ''' earlier value.
    ''' </summary>
    Private Sub LoadChildClientfoodanalysis(ByVal startRow As Integer,
ByVal maxRows As Integer)

        CreateNewRowClientfoodanalysis()
        Dim initConstraints As Boolean = ClientFoodAnalysisSet.EnforceConstraints
        ' BeginLoadData turns off notifications, index maintenance and constraints while rows are
        ' added. EndLoadData turns them back on and checks constraints, so a conflicting row fails
        ' there.
        ClientFoodAnalysisSet.ClientFoodAnalysis.BeginLoadData()
        ScanStartClientfoodanalysis(startRow, maxRows)
        LoadDataClientfoodanalysis(startRow, maxRows)
        ClientFoodAnalysisSet.ClientFoodAnalysis.EndLoadData()
        ClientFoodAnalysisSet.EnforceConstraints = initConstraints
    End Sub

    ''' <summary>
    ''' Applies paging. Example with 5 matching rows, startRow 1 and maxRows 2: the scan has copied
    ''' row 1, and one SkipNext moves to row 2, which ScanLoad copies. The loop adds row 2, creates
    ''' a new row, loads and adds row 3, loads row 4 into a fresh row, and stops when the count
    ''' reaches 2. Row 4 stays in a detached row that is never added.
    ''' </summary>
    Private Sub LoadDataClientfoodanalysis(ByVal startRow As Integer,
ByVal maxRows As Integer)
        While RcdFound20 <> 0 AndAlso startRow > 0
            SkipNextClientfoodanalysis()
            startRow = startRow - 1
        End While
        Dim recordCount As Integer = 0
        ' ScanLoad runs again because SkipNext only moves the reader. With startRow 0 it recopies
        ' the row the scan already copied.
        If RcdFound20 <> 0 Then
            ScanLoadClientfoodanalysis()

            ' maxRows -1 never equals the count, so that value loads every remaining row.
            While RcdFound20 <> 0 AndAlso recordCount <> maxRows
                recordCount = recordCount + 1

                LoadRowClientfoodanalysis()
                CreateNewRowClientfoodanalysis()
                'seleccionar el siguiente registro
                ScanNextClientfoodanalysis()
            End While
        End If
        ' RcdFound20 is set back to 1 when anything was loaded, because the last ScanNext at the
        ' end of the data set it to 0. FillByClientFoodAnalysisGUID relies on this.
        If recordCount > 0 Then
            RcdFound20 = 1
        End If
        ScanEndClientfoodanalysis()
    End Sub

    ''' <summary>
    ''' Same framing as LoadChildClientfoodanalysis, but it creates no row: the caller's seed row
    ''' already holds the filter value and becomes the first loaded row. The Load methods differ
    ''' only in the Scan they call.
    ''' </summary>
    Private Sub LoadByClientFoodAnalysisGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim initConstraints As Boolean = ClientFoodAnalysisSet.EnforceConstraints
        ClientFoodAnalysisSet.ClientFoodAnalysis.BeginLoadData()
        ScanByClientFoodAnalysisGUID(startRow, maxRows)
        LoadDataClientfoodanalysis(startRow, maxRows)
        ClientFoodAnalysisSet.ClientFoodAnalysis.EndLoadData()
        ClientFoodAnalysisSet.EnforceConstraints = initConstraints
    End Sub

    ''' <summary>
    ''' Frequency-filtered load; the paging values pass straight through to LoadData.
    ''' </summary>
    Private Sub LoadByServeFrequencyID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim initConstraints As Boolean = ClientFoodAnalysisSet.EnforceConstraints
        ClientFoodAnalysisSet.ClientFoodAnalysis.BeginLoadData()
        ScanByServeFrequencyID(startRow, maxRows)
        LoadDataClientfoodanalysis(startRow, maxRows)
        ClientFoodAnalysisSet.ClientFoodAnalysis.EndLoadData()
        ClientFoodAnalysisSet.EnforceConstraints = initConstraints
    End Sub

    ''' <summary>
    ''' Serve-size-filtered load with the same constraint save and restore.
    ''' </summary>
    Private Sub LoadByServeSizeID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim initConstraints As Boolean = ClientFoodAnalysisSet.EnforceConstraints
        ClientFoodAnalysisSet.ClientFoodAnalysis.BeginLoadData()
        ScanByServeSizeID(startRow, maxRows)
        LoadDataClientfoodanalysis(startRow, maxRows)
        ClientFoodAnalysisSet.ClientFoodAnalysis.EndLoadData()
        ClientFoodAnalysisSet.EnforceConstraints = initConstraints
    End Sub

    ''' <summary>
    ''' Appointment-filtered load with the same constraint save and restore.
    ''' </summary>
    Private Sub LoadByAppointmentGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim initConstraints As Boolean = ClientFoodAnalysisSet.EnforceConstraints
        ClientFoodAnalysisSet.ClientFoodAnalysis.BeginLoadData()
        ScanByAppointmentGUID(startRow, maxRows)
        LoadDataClientfoodanalysis(startRow, maxRows)
        ClientFoodAnalysisSet.ClientFoodAnalysis.EndLoadData()
        ClientFoodAnalysisSet.EnforceConstraints = initConstraints
    End Sub

    ''' <summary>
    ''' Adds the working row to the typed table; the row must not already belong to a table.
    ''' </summary>
    Private Sub AddRowClientfoodanalysis()
        ClientFoodAnalysisSet.ClientFoodAnalysis.AddClientFoodAnalysisRow(rowClientFoodAnalysis)
    End Sub

    ''' <summary>
    ''' Raised after each INSERT, UPDATE or DELETE while the transaction is still open, so an
    ''' exception from a handler rolls back the whole Update.
    ''' </summary>
    Public Event ClientFoodAnalysisUpdated As ClientFoodAnalysisUpdateEventHandler
    Private Sub OnClientFoodAnalysisUpdated(ByVal e As ClientFoodAnalysisEventArgs)
        ' ClientFoodAnalysisUpdatedEvent is the backing field Visual Basic creates for the event,
        ' and it is Nothing while no handler is attached.
        If Not ClientFoodAnalysisUpdatedEvent Is Nothing Then
            RaiseEvent ClientFoodAnalysisUpdated(Me, e)
        End If
    End Sub

    ''' <summary>
    ''' Raised before each write. Parameters are read from the row after this event, so changes a
    ''' handler makes to the columns of the row it receives go into the statement.
    ''' </summary>
    Public Event ClientFoodAnalysisUpdating As ClientFoodAnalysisUpdateEventHandler
    Private Sub OnClientFoodAnalysisUpdating(ByVal e As ClientFoodAnalysisEventArgs)
        If Not ClientFoodAnalysisUpdatingEvent Is Nothing Then
            RaiseEvent ClientFoodAnalysisUpdating(Me, e)
        End If
    End Sub
    ''' <summary>
    ''' Disposes the DataStore built by InitializeMembers. The public load, count and update methods
    ''' call this when they finish, either in a Finally or just before throwing.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' Resets the per-call fields and resolves both resource managers. It runs from
    ''' InitializeMembers before dsDefault exists.
    ''' </summary>
    Private Sub Initialize()
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())

        ' Instance Variables Initialization
        RcdFound20 = 0 : scmdbuf = "" : recordCount = 0
        _Gxremove = False

        ' Variable Definitions - To avoid compiler warnings
        m__ServeQtyOriginal = New Object() : m__AppointmentGUIDOriginal = New Object()
        m__ServeSizeIDOriginal = New Object() : m__ServeFrequencyIDOriginal = New Object()

        ' GeneXus Variables
        IsModified = 0 : m_WhereString = ""
        ' The thread slot is consulted only while Transaction is Nothing. Once a transaction has
        ' been picked up, it stays on this adapter for later calls.
        If (Transaction Is Nothing) Then
            Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
        End If
    End Sub
    ''' <summary>
    ''' Carries the working row and statement type to Updating and Updated handlers. The adapter
    ''' never reads the args back, so assigning Row only changes what later handlers of the same
    ''' event receive.
    ''' </summary>
    Public Class ClientFoodAnalysisEventArgs : Inherits EventArgs
        Private m_statementType As System.Data.StatementType
        Private m_dataRow As ClientFoodAnalysisDataSet.ClientFoodAnalysisRow

        Public Sub New(ByVal row As ClientFoodAnalysisDataSet.ClientFoodAnalysisRow, _
         ByVal statementType As System.Data.StatementType)
            m_dataRow = row
            m_statementType = statementType
        End Sub

        Public ReadOnly Property StatementType() As System.Data.StatementType
            Get
                Return m_statementType
            End Get
        End Property

        Public Property Row() As ClientFoodAnalysisDataSet.ClientFoodAnalysisRow
            Get
                Return m_dataRow
            End Get
            Set(ByVal Value As ClientFoodAnalysisDataSet.ClientFoodAnalysisRow)
                m_dataRow = Value
            End Set
        End Property
    End Class
    ''' <summary>
    ''' Thrown by the GUID Fill overloads when no record matches. It derives from
    ''' Deklarit.DataNotFoundException, so callers can catch the general type.
    ''' </summary>
    <Serializable()> _
    Public Class ClientFoodAnalysisNotFoundException : Inherits Deklarit.DataNotFoundException
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
        ' This constructor is needed for serialization.
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    ''' <summary>
    ''' Thrown by CheckExtendedTableClientfoodanalysis when the row's ServeSizeID has no ServeSize
    ''' row.
    ''' </summary>
    <Serializable()> _
    Public Class ServeSizeForeignKeyNotFoundException : Inherits Deklarit.ForeignKeyNotFoundException
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
        ' This constructor is needed for serialization.
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class
    ''' <summary>
    ''' Thrown when the FoodID taken from ServeSize has no Food row.
    ''' </summary>
    <Serializable()> _
    Public Class FoodForeignKeyNotFoundException : Inherits Deklarit.ForeignKeyNotFoundException
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
        ' This constructor is needed for serialization.
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class
    ''' <summary>
    ''' Thrown after a failed write when the AppointmentGUID has no Appointments row.
    ''' </summary>
    <Serializable()> _
    Public Class AppointmentsForeignKeyNotFoundException : Inherits Deklarit.ForeignKeyNotFoundException
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
        ' This constructor is needed for serialization.
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class
    ''' <summary>
    ''' Thrown after a failed write when the ServeFrequencyID has no ServeFrequency row.
    ''' </summary>
    <Serializable()> _
    Public Class ServeFrequencyForeignKeyNotFoundException : Inherits Deklarit.ForeignKeyNotFoundException
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
        ' This constructor is needed for serialization.
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class
    ''' <summary>
    ''' Has the same simple name as its Deklarit base, so inside this adapter the name resolves to
    ''' this class. Thrown when the database reports a foreign key error although both checked
    ''' parent rows exist.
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
        ' This constructor is needed for serialization.
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class
    ''' <summary>
    ''' Thrown when an insert reports a duplicate ClientFoodAnalysisGUID.
    ''' </summary>
    <Serializable()> _
    Public Class ClientFoodAnalysisDuplicateKeyException : Inherits Deklarit.DuplicateKeyException
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
        ' This constructor is needed for serialization.
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class
    ''' <summary>
    ''' Signature shared by the Updating and Updated events.
    ''' </summary>
    Public Delegate Sub ClientFoodAnalysisUpdateEventHandler(ByVal sender As Object, ByVal e As ClientFoodAnalysisEventArgs)
End Class
End Namespace
