' Moves rows of the ClientEntryType table between a SQL Server Compact database and a typed
' ClientEntryTypeDataSet: it reads all rows, a page of rows, one row by key or a row count, and
' writes changed rows back. Each public entry point builds a fresh DataStore and connection and
' works through shared fields: the current row, the found flag and the scan command and reader. It
' then disposes the store in Cleanup, so one instance should serve one call at a time. Reads run a
' scan that skips, loads and advances, copying each reader row into the current row and adding it
' to the table. Writes walk the changed rows inside one transaction, raising Updating before and
' Updated after each INSERT, UPDATE or DELETE.
Imports System
Imports System.Data
Imports System.Data.SqlServerCe
Imports System.Resources
Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Utils
Imports vellaLix.MPBF.SQLCE
Namespace MPBF.SQLCE
Public Class ClientEntryTypeDataAdapter
    Implements System.Data.IDataAdapter, IClientEntryTypeDataAdapter
    ''' <summary>
    ''' Target dataset for the current call; every load and write step reads and adds rows through
    ''' it.
    ''' </summary>
    Private ClientEntryTypeSet As ClientEntryTypeDataSet
    ''' <summary>
    ''' Transaction handed to GetReadWriteConnection; if none is set, Initialize fills it from the
    ''' thread's named data slot.
    ''' </summary>
    Private daCurrentTransaction As System.Data.IDbTransaction
    ''' <summary>
    ''' The single row the scan and write steps share: scans overwrite its columns from the reader,
    ''' and write steps bind its columns as parameters.
    ''' </summary>
    Private rowClientEntryType As ClientEntryTypeDataSet.ClientEntryTypeRow
    ''' <summary>
    ''' Created lazily by GetFillParameters; when its first Value is set, Fill(dataSet) loads only
    ''' that key.
    ''' </summary>
    Private fillDataParameters() As System.Data.SqlServerCe.SqlCeParameter
    ''' <summary>
    ''' Column list shared by both scan queries; ScanLoadCliententrytype reads by ordinal, so the ID
    ''' must stay first and the name second.
    ''' </summary>
    Private ReadOnly m_SelectString19 As String = "TM1.[ClientEntryTypeID], TM1.[ClientEntryType]"
    Public Event ClientEntryTypeUpdated As ClientEntryTypeUpdateEventHandler
    Public Event ClientEntryTypeUpdating As ClientEntryTypeUpdateEventHandler
    ''' <summary>
    ''' Found flag, 0 or 1, set by the scan and key-lookup steps; FillByClientEntryTypeID turns it
    ''' into its Boolean result.
    ''' </summary>
    Dim RcdFound19 As Short
    Dim IsModified As Short
    Private recordCount As Integer
    Dim scmdbuf As String
    Dim m_WhereString As String
    ''' <summary>
    ''' True while the row being written was deleted, which routes it to Delete instead of
    ''' UpdateCliententrytype.
    ''' </summary>
    Dim _Gxremove As Boolean
    Private dsDefault As Deklarit.Data.DataStore
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager
    Private connDefault As Deklarit.Data.ReadWriteConnection
    ''' <summary>
    ''' Command and reader used only by the COUNT query.
    ''' </summary>
    Dim cmClientEntryTypeSelect1 As Deklarit.Data.ReadWriteCommand
    Dim ClientEntryTypeSelect1 As System.Data.IDataReader
    ''' <summary>
    ''' Command and reader of the active scan, shared by the ScanStart/ScanBy, SkipNext, ScanNext,
    ''' ScanLoad and ScanEnd steps.
    ''' </summary>
    Dim cmClientEntryTypeSelect3 As Deklarit.Data.ReadWriteCommand
    Dim ClientEntryTypeSelect3 As System.Data.IDataReader
    ''' <summary>
    ''' Statement kind of the current write, derived from the row state and passed to Updating
    ''' handlers.
    ''' </summary>
    Dim Gx_mode As System.Data.StatementType
    Dim sMode19 As System.Data.StatementType
    Private m__ClientEntryTypeOriginal As Object

    ''' <summary>
    ''' Called at the start of each public operation, so every call gets a new empty dataset
    ''' placeholder, reset counters and a new DataStore. Initialize runs first so the transaction
    ''' from the thread slot is already in place when the DataStore is built.
    ''' </summary>
    Private Sub InitializeMembers()
        ClientEntryTypeSet = New ClientEntryTypeDataSet()
        Initialize()
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler(), Configuration.ConnectionString, _
        DeklaritTransaction.TransactionSlotName)
    End Sub
    Public Property Transaction() As System.Data.IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As System.Data.IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property
    ''' <summary>
    ''' The setter discards its value, so the getter always reports Passthrough.
    ''' </summary>
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
        End Set
    End Property
    ''' <summary>
    ''' As with MissingMappingAction, assignments are ignored and Ignore is always returned.
    ''' </summary>
    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
        End Set
    End Property
    ''' <summary>
    ''' A new empty collection is built on each read, so mappings added by a caller are not kept.
    ''' </summary>
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            Return New System.Data.Common.DataTableMappingCollection()
        End Get
    End Property

    ''' <summary>
    ''' Builds no schema and ignores schemaType; it only returns the tables the dataset already
    ''' holds, in their collection order.
    ''' </summary>
    Public Overridable Function FillSchema _
        (ByVal dataSet As DataSet, ByVal schemaType As SchemaType) _
        As DataTable() Implements IDataAdapter.FillSchema
        Dim arr(dataSet.Tables.Count - 1) As System.Data.DataTable
        dataSet.Tables.CopyTo(arr, 0)
        Return arr
    End Function
    ''' <summary>
    ''' Reads the key column of the record and delegates to the key overload, so it throws
    ''' ClientEntryTypeNotFoundException when no row matches.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As ClientEntryTypeDataSet, ByVal dataRecord As IDataRecord) As Integer
        Return Fill(dataSet, CInt(dataRecord.Item("ClientEntryTypeID")))
    End Function
    Public Overridable Function Fill(ByVal dataSet As ClientEntryTypeDataSet, ByVal dataRecord As DataRow) As Integer
        Return Fill(dataSet, CInt(dataRecord.Item("ClientEntryTypeID")))
    End Function
    ''' <summary>
    ''' Unlike FillByClientEntryTypeID, a missing key is an error here: a False result becomes a
    ''' ClientEntryTypeNotFoundException whose message is built from the "inex" resource and the
    ''' table's display name.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As ClientEntryTypeDataSet, ByVal clientEntryTypeID As Int32) As Integer Implements IClientEntryTypeDataAdapter.Fill
        If Not FillByClientEntryTypeID(dataSet, clientEntryTypeID) Then
            Throw New ClientEntryTypeNotFoundException(String.Format(Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("ClientEntryType")))
        End If
        Return 0
    End Function
    ''' <summary>
    ''' With a fill parameter whose Value is set, only that key is loaded. For example, a Value of 7
    ''' is parsed from its string form into 7 and loads row 7. Otherwise every row is loaded with no
    ''' start offset and no row limit.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As ClientEntryTypeDataSet) As Integer Implements IClientEntryTypeDataAdapter.Fill
        If Not Me.fillDataParameters Is Nothing AndAlso Not Me.fillDataParameters(0).Value Is Nothing Then
            Call Me.Fill(dataSet, Integer.Parse(Me.fillDataParameters(0).Value.ToString()))
        Else
            Try
                InitializeMembers()
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                ClientEntryTypeSet = dataSet
                ' A start of 0 and a maximum of -1 load every row, because the grouped counter in
                ' LoadDataCliententrytype counts up from zero and never equals -1.
                LoadChildCliententrytype(0, -1)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Seeds a new, unattached row with the wanted key so that ScanByClientEntryTypeID can bind it
    ''' as the query parameter. It returns True only when a matching row was loaded into the table.
    ''' </summary>
    Public Overridable Function FillByClientEntryTypeID(ByVal dataSet As ClientEntryTypeDataSet, ByVal clientEntryTypeID As Integer) As Boolean Implements IClientEntryTypeDataAdapter.FillByClientEntryTypeID

        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ClientEntryTypeSet = dataSet
            rowClientEntryType = ClientEntryTypeSet.ClientEntryType.NewClientEntryTypeRow()
            rowClientEntryType.ClientEntryTypeID = clientEntryTypeID
            LoadByClientEntryTypeID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        ' RcdFound19 is read after Cleanup, which only disposes the store, so the flag left by
        ' LoadDataCliententrytype is still valid here.
        If RcdFound19 = 0 Then
            Return False
        Else
            Return True
        End If
    End Function


    ''' <summary>
    ''' A typed dataset is filled in place. Any other DataSet gets a temporary typed set that is
    ''' filled and then merged in, so the caller receives the ClientEntryType table without its
    ''' typed row class.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IClientEntryTypeDataAdapter.Fill
        ClientEntryTypeSet = TryCast(dataSet, ClientEntryTypeDataSet)
        If Not ClientEntryTypeSet Is Nothing Then
            Return Fill(ClientEntryTypeSet)
        Else
            ClientEntryTypeSet = New ClientEntryTypeDataSet()
            Me.Fill(ClientEntryTypeSet)
            dataSet.Merge(ClientEntryTypeSet)
            Return 0
        End If
    End Function
    ''' <summary>
    ''' startRow is a zero-based count of rows to skip and maxRows caps how many rows are added. For
    ''' example, startRow 2 and maxRows 3 load the third to fifth rows in key order.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As ClientEntryTypeDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientEntryTypeDataAdapter.FillPage
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ClientEntryTypeSet = dataSet
            LoadChildCliententrytype(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function
    Public Overridable Function GetRecordCount() As Integer Implements IClientEntryTypeDataAdapter.GetRecordCount
        Dim oReturnValue As Int32
        Try
            InitializeMembers()
            oReturnValue = GetInternalRecordCount()
        Finally
            Cleanup()
        End Try
        Return oReturnValue
    End Function

    ''' <summary>
    ''' A NULL count is taken as 0; the reader is closed before returning, while the store is left
    ''' for GetRecordCount to dispose.
    ''' </summary>
    Private Function GetInternalRecordCount() As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        cmClientEntryTypeSelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [ClientEntryType] ", False)
        ClientEntryTypeSelect1 = cmClientEntryTypeSelect1.FetchData()
        If ClientEntryTypeSelect1.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = ClientEntryTypeSelect1.GetInt32(0)
        End If
        ClientEntryTypeSelect1.Close()
        Return recordCount
    End Function
    ''' <summary>
    ''' The same array is returned on every call, so a Value set on its single parameter stays
    ''' visible to later Fill calls on this instance.
    ''' </summary>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
        ' ClientEntryTypeID
        If Me.fillDataParameters Is Nothing Then
            Dim parameter As New System.Data.SqlServerCe.SqlCeParameter("ClientEntryTypeID", SqlDbType.Int)
            Me.fillDataParameters = New System.Data.SqlServerCe.SqlCeParameter() {parameter}
        End If
        Return Me.fillDataParameters
    End Function

    ''' <summary>
    ''' Every added, modified or deleted row is written inside one transaction. If any write throws,
    ''' all earlier writes in this call are rolled back and the exception is thrown again, and
    ''' AcceptChanges is skipped so the rows keep their pending state. A DataSet that is not a
    ''' ClientEntryTypeDataSet is rejected with ArgumentException.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements IDataAdapter.Update, IClientEntryTypeDataAdapter.Update
        InitializeMembers()
        ClientEntryTypeSet = TryCast(dataSet, ClientEntryTypeDataSet)
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        If Not ClientEntryTypeSet Is Nothing Then
            Try
                connDefault.BeginTransaction()
                ' Deleted rows are still enumerated here, because a deleted DataRow stays in its
                ' table until AcceptChanges.
                For Each rowClientEntryType2 As ClientEntryTypeDataSet.ClientEntryTypeRow In ClientEntryTypeSet.ClientEntryType
                    rowClientEntryType = rowClientEntryType2
                    If Deklarit.Data.Helpers.IsRowChanged(rowClientEntryType) Then
                        ReadRowCliententrytype()
                        If rowClientEntryType.RowState = DataRowState.Added Then
                            InsertCliententrytype()
                        Else
                            If _Gxremove Then
                                Delete()
                            Else
                                UpdateCliententrytype()
                            End If
                        End If
                    End If
                Next
                connDefault.Commit()
                ' Runs only after a successful commit, turning added and modified rows into
                ' unchanged ones and removing deleted ones.
                dataSet.AcceptChanges()

            Catch ex As Exception
                connDefault.Rollback()
                Throw ex
            Finally
                Cleanup()
            End Try
        Else
            Cleanup()
            Throw New ArgumentException(resourceManager.GetString("nulldset"))
        End If
        Return 0
    End Function
    Private Sub LoadRowCliententrytype()
        AddRowCliententrytype()
    End Sub
    ''' <summary>
    ''' Prepares the shared row for a write: it derives the statement kind from the row state and
    ''' keeps the pre-change name, or the current name for a new row. A deleted row's current values
    ''' cannot be read in ADO.NET, so a deleted row is swapped for a copy built from its original
    ''' version, and Delete then binds that copy's key.
    ''' </summary>
    Private Sub ReadRowCliententrytype()
        Gx_mode = Mode.FromRowState(rowClientEntryType.RowState)
        If rowClientEntryType.RowState <> DataRowState.Added Then
            m__ClientEntryTypeOriginal = rowClientEntryType("ClientEntryType", DataRowVersion.Original)
        Else
            m__ClientEntryTypeOriginal = rowClientEntryType("ClientEntryType")
        End If
        _Gxremove = rowClientEntryType.RowState = DataRowState.Deleted
        If Me._Gxremove Then
            rowClientEntryType = CType(DataSetUtil.CloneOriginalDataRow(rowClientEntryType), ClientEntryTypeDataSet.ClientEntryTypeRow)
        End If
    End Sub
    ''' <summary>
    ''' Looks up the current row's key. On a hit it sets RcdFound19 to 1 and copies both columns
    ''' from the database into the row; on a miss it sets the flag to 0 and leaves the row
    ''' unchanged.
    ''' </summary>
    Private Sub GetByPrimaryKey()
        Dim dvCommand As Deklarit.Data.ReadWriteCommand
        Dim Found As IDataReader
        dvCommand = connDefault.GetNewCommand("SELECT [ClientEntryTypeID], [ClientEntryType] FROM [ClientEntryType] WHERE [ClientEntryTypeID] = ? ", False)
        If dvCommand.IDbCommand.Parameters.Count = 0 Then
            'add parameters
            dvCommand.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ClientEntryTypeID", System.Data.SqlDbType.Int))
        End If
        dvCommand.SetParameter(0, rowClientEntryType("ClientEntryTypeID"))
        Found = dvCommand.FetchData()
        If dvCommand.HasMoreRows Then
            RcdFound19 = 1
            rowClientEntryType("ClientEntryTypeID") = dsDefault.Db.GetInt32(Found, 0)
            rowClientEntryType("ClientEntryType") = dsDefault.Db.GetString(Found, 1)
            sMode19 = Gx_mode
            Gx_mode = StatementType.Select
            Gx_mode = sMode19
        Else
            RcdFound19 = 0
        End If
        Found.Close()
    End Sub

    ''' <summary>
    ''' Updating handlers receive the same row object that is bound afterwards, so values they
    ''' change on it are the values inserted. A duplicate key surfaces as
    ''' ClientEntryTypeDuplicateKeyException, and Updated is raised only after a successful insert.
    ''' </summary>
    Private Sub InsertCliententrytype()
        AfterConfirmCliententrytype()
        Dim Insert As Deklarit.Data.ReadWriteCommand
        Insert = connDefault.GetNewCommand("INSERT INTO [ClientEntryType] ([ClientEntryTypeID], [ClientEntryType]) VALUES (?, ?)", False)
        If Insert.IDbCommand.Parameters.Count = 0 Then
            'add parameters
            Insert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ClientEntryTypeID", System.Data.SqlDbType.Int))
            ' The name parameter is declared as NVarChar of length 50.
            Insert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ClientEntryType", System.Data.SqlDbType.NVarChar, 50))
        End If
        Insert.ErrorMask = Insert.ErrorMask Or &H10
        Insert.SetParameter(0, rowClientEntryType("ClientEntryTypeID"))
        Insert.SetParameter(1, rowClientEntryType("ClientEntryType"))
        Insert.ExecuteStmt()
        If Insert.DupKey Then
            Throw New ClientEntryTypeDuplicateKeyException(resourceManager.GetString("noupdate"))
        End If
        OnClientEntryTypeUpdated(New ClientEntryTypeEventArgs(rowClientEntryType, System.Data.StatementType.Insert))
        EndLevelCliententrytype()

    End Sub
    ''' <summary>
    ''' The current key value is used in the WHERE clause, and only the name column is set. Updating
    ''' handlers run before binding, so their edits to the row are written.
    ''' </summary>
    Private Sub UpdateCliententrytype()
        Dim Update As Deklarit.Data.ReadWriteCommand

        AfterConfirmCliententrytype()
        Update = connDefault.GetNewCommand("UPDATE [ClientEntryType] SET [ClientEntryType]=?  WHERE [ClientEntryTypeID] = ?", False)
        If Update.IDbCommand.Parameters.Count = 0 Then
            'add parameters
            Update.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ClientEntryType", System.Data.SqlDbType.NVarChar, 50))
            Update.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ClientEntryTypeID", System.Data.SqlDbType.Int))
        End If

        Update.SetParameter(0, rowClientEntryType("ClientEntryType"))
        Update.SetParameter(1, rowClientEntryType("ClientEntryTypeID"))
        Update.ExecuteStmt()
        OnClientEntryTypeUpdated(New ClientEntryTypeEventArgs(rowClientEntryType, System.Data.StatementType.Update))
        EndLevelCliententrytype()
    End Sub
    ''' <summary>
    ''' If the DELETE reports a foreign key error, the referencing Client rows are checked and an
    ''' invalid-delete exception stops the loop. Otherwise Updated is raised and the row copy made
    ''' in ReadRowCliententrytype is marked deleted.
    ''' </summary>
    Private Sub Delete()
        Gx_mode = StatementType.Delete
        AfterConfirmCliententrytype()
        Dim deleteCommand As Deklarit.Data.ReadWriteCommand
        deleteCommand = connDefault.GetNewCommand("DELETE FROM [ClientEntryType]  WHERE [ClientEntryTypeID] = ?", False)
        If deleteCommand.IDbCommand.Parameters.Count = 0 Then
            'add parameters
            deleteCommand.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ClientEntryTypeID", System.Data.SqlDbType.Int))
        End If
        deleteCommand.ErrorMask = deleteCommand.ErrorMask Or &H2
        deleteCommand.SetParameter(0, rowClientEntryType("ClientEntryTypeID"))
        deleteCommand.ExecuteStmt()
        If deleteCommand.ForeignKeyError Then
            CheckDeleteErrorsCliententrytype()
        End If
        OnClientEntryTypeUpdated(New ClientEntryTypeEventArgs(rowClientEntryType, System.Data.StatementType.Delete))
        rowClientEntryType.Delete()
        sMode19 = Gx_mode
        Gx_mode = StatementType.Delete
        EndLevelCliententrytype()
        Gx_mode = sMode19
    End Sub
    ''' <summary>
    ''' Any Client row that still points at this type makes the delete fail with
    ''' ClientInvalidDeleteException naming "Client". The reader is closed before the throw, so the
    ''' exception does not leave it open.
    ''' </summary>
    Private Sub CheckDeleteErrorsCliententrytype()
        Dim Found As IDataReader
        Dim dvCommand As Deklarit.Data.ReadWriteCommand
        dvCommand = connDefault.GetNewCommand("SELECT [ClientGUID] FROM [Client] WHERE [ClientEntryTypeID] = ? ", False)
        If dvCommand.IDbCommand.Parameters.Count = 0 Then
            'add parameters
            dvCommand.IDbCommand.Parameters.Add(New SqlCeParameter("ClientEntryTypeID", SqlDbType.Int))
        End If
        dvCommand.SetParameter(0, rowClientEntryType("ClientEntryTypeID"))
        Found = dvCommand.FetchData()
        If dvCommand.HasMoreRows Then
            Found.Close()
            Throw New ClientInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Client"))
        End If
        Found.Close()
    End Sub
    Private Sub EndLevelCliententrytype()
        IsModified = 0
    End Sub
    ''' <summary>
    ''' Key-filtered variant of ScanStartCliententrytype: it binds the current row's key, so at most
    ''' the matching row is scanned; startRow and maxRows are applied later by
    ''' LoadDataCliententrytype.
    ''' </summary>
    Private Sub ScanByClientEntryTypeID(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE TM1.[ClientEntryTypeID] = ?"
        Dim cmdbuff As String
        cmdbuff = "SELECT " + m_SelectString19 + "  FROM [ClientEntryType] TM1" + m_WhereString + "  ORDER BY TM1.[ClientEntryTypeID] "
        cmClientEntryTypeSelect3 = connDefault.GetNewCommand(cmdbuff, False)
        If cmClientEntryTypeSelect3.IDbCommand.Parameters.Count = 0 Then
            'add parameters
            cmClientEntryTypeSelect3.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ClientEntryTypeID", System.Data.SqlDbType.Int))
        End If
        ' The key comes from the row seeded in FillByClientEntryTypeID.
        cmClientEntryTypeSelect3.SetParameter(0, rowClientEntryType("ClientEntryTypeID"))
        ClientEntryTypeSelect3 = cmClientEntryTypeSelect3.FetchData()
        ' The flag is cleared before the load, so it ends at 1 only if ScanLoadCliententrytype
        ' finds a current row.
        RcdFound19 = 0
        ScanLoadCliententrytype()
    End Sub
    ''' <summary>
    ''' Opens the unfiltered scan in ascending key order; this order fixes which rows a page covers.
    ''' </summary>
    Private Sub ScanStartCliententrytype(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = ""
        Dim Cmdbuff As String
        Cmdbuff = "SELECT " + m_SelectString19 + "  FROM [ClientEntryType] TM1" + m_WhereString + "  ORDER BY TM1.[ClientEntryTypeID] "
        cmClientEntryTypeSelect3 = connDefault.GetNewCommand(Cmdbuff, False)
        ClientEntryTypeSelect3 = cmClientEntryTypeSelect3.FetchData()
        RcdFound19 = 0
        ScanLoadCliententrytype()
    End Sub

    ''' <summary>
    ''' Advances the reader and copies the new current row, if any, into the shared row; the flag
    ''' ends at 0 when the reader is exhausted.
    ''' </summary>
    Private Sub ScanNextCliententrytype()
        cmClientEntryTypeSelect3.HasMoreRows = ClientEntryTypeSelect3.Read()
        RcdFound19 = 0
        ScanLoadCliententrytype()
    End Sub
    ''' <summary>
    ''' Advances without copying any columns; it is used to pass over the rows before startRow.
    ''' </summary>
    Private Sub SkipNextCliententrytype()
        cmClientEntryTypeSelect3.HasMoreRows = ClientEntryTypeSelect3.Read()
        RcdFound19 = 0
        If cmClientEntryTypeSelect3.HasMoreRows Then
            RcdFound19 = 1
        End If
    End Sub
    ''' <summary>
    ''' Copies the reader's current record into the shared row by ordinal, 0 for the ID and 1 for
    ''' the name, and sets the found flag when a record is present.
    ''' </summary>
    Private Sub ScanLoadCliententrytype()
        Gx_mode = StatementType.Select
        If cmClientEntryTypeSelect3.HasMoreRows Then
            RcdFound19 = 1
            rowClientEntryType("ClientEntryTypeID") = dsDefault.Db.GetInt32(ClientEntryTypeSelect3, 0)
            rowClientEntryType("ClientEntryType") = dsDefault.Db.GetString(ClientEntryTypeSelect3, 1)
        End If
    End Sub
    Private Sub ScanEndCliententrytype()
        ClientEntryTypeSelect3.Close()
    End Sub
    Private Sub AfterConfirmCliententrytype()
        OnClientEntryTypeUpdating(New ClientEntryTypeEventArgs(rowClientEntryType, Gx_mode))
    End Sub

    ''' <summary>
    ''' The new row is not attached to the table; it is added only by AddRowCliententrytype once the
    ''' scan has filled it.
    ''' </summary>
    Private Sub CreateNewRowCliententrytype()
        rowClientEntryType = ClientEntryTypeSet.ClientEntryType.NewClientEntryTypeRow()
    End Sub
    ''' <summary>
    ''' Wraps the scan in BeginLoadData and EndLoadData so notifications and constraint checks are
    ''' suspended while rows are added, then restores the dataset's EnforceConstraints setting.
    ''' </summary>
    Private Sub LoadChildCliententrytype(ByVal startRow As Integer, ByVal maxRows As Integer)
        CreateNewRowCliententrytype()
        Dim enforceConstraints As Boolean = ClientEntryTypeSet.EnforceConstraints
        ClientEntryTypeSet.ClientEntryType.BeginLoadData()
        ScanStartCliententrytype(startRow, maxRows)
        LoadDataCliententrytype(startRow, maxRows)
        ClientEntryTypeSet.ClientEntryType.EndLoadData()
        ClientEntryTypeSet.EnforceConstraints = enforceConstraints
    End Sub
    ''' <summary>
    ''' Worked example with rows keyed 1 to 6, startRow 2 and maxRows 3. The skip loop steps past
    ''' rows 1 and 2, so ScanLoad copies row 3. The main loop then adds rows 3, 4 and 5 and stops
    ''' when grouped reaches 3. A maxRows of -1 never stops the loop early, and 0 adds nothing.
    ''' </summary>
    Private Sub LoadDataCliententrytype(ByVal startRow As Integer, ByVal maxRows As Integer)
        ' The skip loop ends early if the reader runs out, so a startRow past the end adds no
        ' rows.
        While RcdFound19 <> 0 AndAlso startRow > 0
            SkipNextCliententrytype()
            startRow -= 1
        End While
        Dim grouped As Integer = 0
        If RcdFound19 <> 0 Then
            ScanLoadCliententrytype()
            While (RcdFound19 <> 0) AndAlso grouped <> maxRows
                grouped += 1
                ' The shared row is added before a new one is created, so each table row holds one
                ' record and the next record is never copied over it.
                LoadRowCliententrytype()
                CreateNewRowCliententrytype()
                ScanNextCliententrytype()
            End While
        End If

        ' Marks the call as found whenever at least one row was added, even if the final read left
        ' the flag at 0.
        If grouped > 0 Then
            RcdFound19 = 1
        End If
        ScanEndCliententrytype()

    End Sub
    ''' <summary>
    ''' Same load sequence as LoadChildCliententrytype but over the key-filtered scan. It does not
    ''' create a fresh row first, so the row seeded with the key is the one filled and added.
    ''' </summary>
    Private Sub LoadByClientEntryTypeID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim enforceConstraints As Boolean = ClientEntryTypeSet.EnforceConstraints
        ClientEntryTypeSet.ClientEntryType.BeginLoadData()
        ScanByClientEntryTypeID(startRow, maxRows)
        LoadDataCliententrytype(startRow, maxRows)
        ClientEntryTypeSet.ClientEntryType.EndLoadData()
        ClientEntryTypeSet.EnforceConstraints = enforceConstraints
    End Sub

    Private Sub AddRowCliententrytype()
        ClientEntryTypeSet.ClientEntryType.AddClientEntryTypeRow(rowClientEntryType)
    End Sub

    ''' <summary>
    ''' Handlers are raised only when at least one is attached.
    ''' </summary>
    Private Sub OnClientEntryTypeUpdated(ByVal e As ClientEntryTypeEventArgs)
        If Not ClientEntryTypeUpdatedEvent Is Nothing Then
            RaiseEvent ClientEntryTypeUpdated(Me, e)
        End If
    End Sub
    Private Sub OnClientEntryTypeUpdating(ByVal e As ClientEntryTypeEventArgs)
        If Not ClientEntryTypeUpdatingEvent Is Nothing Then
            RaiseEvent ClientEntryTypeUpdating(Me, e)
        End If
    End Sub
    ''' <summary>
    ''' Disposes the DataStore built by InitializeMembers, so each public method must run
    ''' InitializeMembers again before touching the database.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub
    ''' <summary>
    ''' Resets all per-call state. An explicitly set Transaction wins; otherwise the one stored in
    ''' the thread's named data slot is used, which may leave it Nothing.
    ''' </summary>
    Private Sub Initialize()
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
        RcdFound19 = 0
        scmdbuf = ""
        recordCount = 0
        _Gxremove = False
        m__ClientEntryTypeOriginal = New Object
        IsModified = 0
        m_WhereString = ""
        If Transaction Is Nothing Then
            Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
        End If
    End Sub
    ''' <summary>
    ''' Passed to Updating before each write statement and to Updated after it; Row is the adapter's
    ''' shared row object itself.
    ''' </summary>
    Public Class ClientEntryTypeEventArgs
        Inherits System.EventArgs
        Private m_statementType As System.Data.StatementType
        Private m_dataRow As ClientEntryTypeDataSet.ClientEntryTypeRow
        Public Sub New(ByVal row As ClientEntryTypeDataSet.ClientEntryTypeRow, ByVal statementType As System.Data.StatementType)
            MyBase.New()
            m_dataRow = row
            m_statementType = statementType
        End Sub
        Public ReadOnly Property StatementType() As System.Data.StatementType
            Get
                Return m_statementType
            End Get
        End Property
        ''' <summary>
        ''' Assigning Row only changes this argument object; the adapter keeps binding its own row
        ''' reference.
        ''' </summary>
        Public Property Row() As ClientEntryTypeDataSet.ClientEntryTypeRow
            Get
                Return m_dataRow
            End Get
            Set(ByVal Value As ClientEntryTypeDataSet.ClientEntryTypeRow)
                m_dataRow = Value
            End Set
        End Property
    End Class
    ''' <summary>
    ''' Thrown by Fill(dataSet, key) when no row has the requested key.
    ''' </summary>
    <Serializable()> Public Class ClientEntryTypeNotFoundException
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
        ''' Deserialization constructor, required for a Serializable exception to cross
        ''' serialization boundaries.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class
    ''' <summary>
    ''' Thrown by InsertCliententrytype when the insert reports a duplicate key.
    ''' </summary>
    <Serializable()> Public Class ClientEntryTypeDuplicateKeyException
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
    ''' <summary>
    ''' Thrown when a ClientEntryType row cannot be deleted because Client rows still reference it.
    ''' </summary>
    <Serializable()> Public Class ClientInvalidDeleteException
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
    ''' <summary>
    ''' Signature shared by the ClientEntryTypeUpdating and ClientEntryTypeUpdated events; sender is
    ''' the adapter.
    ''' </summary>
    Public Delegate Sub ClientEntryTypeUpdateEventHandler(ByVal sender As System.Object, ByVal e As ClientEntryTypeEventArgs)

End Class
End Namespace
