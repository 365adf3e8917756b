' Loads and saves rows of the AddressType table in a SQL Server Compact database through a
' strongly typed AddressTypeDataSet, serving both the IDataAdapter contract and
' IAddressTypeDataAdapter. Each read or write of the database builds a fresh DataStore in
' InitializeMembers, takes a connection bound to the current transaction, and disposes the store
' in Cleanup when it finishes. Reads run through a scan cursor: a Scan method opens the reader,
' ScanLoadAddresstype copies the current record into the shared rowAddressType, and
' LoadDataAddresstype skips and adds rows for paging. Update walks the changed rows inside one
' connection transaction, choosing insert, update or delete for each row and raising
' AddressTypeUpdating before and AddressTypeUpdated after each statement.
Imports System
Imports System.Configuration
Imports System.Data
Imports System.Data.SqlServerCe
Imports System.Globalization
Imports vellaLix.MPBF
Imports vellaLix.MPBF.SQLCE.Configuration
Imports vellaLix.MPBF.DataDictionary
Imports Deklarit.Utils
Imports Deklarit.Data
Imports System.Reflection
Imports vellaLix.MPBF.Util

Namespace MPBF.SQLCE

    ''' <summary>
    ''' Per-call state lives in fields (the working row, readers, mode, found flag), so one call
    ''' must finish before the next starts on the same instance.
    ''' </summary>
    Public Class AddressTypeDataAdapter
        Implements System.Data.IDataAdapter, _
IAddressTypeDataAdapter


        ' Ensures that generated Update code is working with a strongly typed DataSet
        Dim AddressTypeSet As AddressTypeDataSet

        ''' <summary>
        ''' Passed to every GetReadWriteConnection call; when left Nothing, Initialize fills it from
        ''' the thread's named data slot.
        ''' </summary>
        Dim daCurrentTransaction As IDbTransaction

        ''' <summary>
        ''' Working row shared by the scan, load and DML methods; scans write the current record
        ''' into it, and Update points it at each changed row in turn.
        ''' </summary>
        Dim rowAddressType As AddressTypeDataSet.AddressTypeRow

        ''' <summary>
        ''' Created by GetFillParameters; when its single GUID parameter has a value,
        ''' Fill(AddressTypeDataSet) loads just that key.
        ''' </summary>
        Dim fillDataParameters As SqlCeParameter()

        ''' <summary>
        ''' The column order fixes the reader ordinals: 0 is AddressTypeGUID and 1 is AddressType,
        ''' as ScanLoadAddresstype reads them.
        ''' </summary>
        Private ReadOnly m_SelectString112 As String = "TM1.[AddressTypeGUID], TM1.[AddressType]"


#Region "Events"
        ''' <summary>
        ''' Raised after an insert, update or delete statement has run for a row.
        ''' </summary>
        Public Event AddressTypeUpdated As AddressTypeUpdateEventHandler
        ''' <summary>
        ''' Raised from AfterConfirmAddresstype before each insert, update or delete statement,
        ''' carrying the row and the statement type.
        ''' </summary>
        Public Event AddressTypeUpdating As AddressTypeUpdateEventHandler
#End Region

#Region "Variable Declarations"
        ''' <summary>
        ''' 1 when the last scan or lookup produced a record, 0 otherwise; FillByAddressTypeGUID
        ''' turns it into its Boolean result.
        ''' </summary>
        Dim RcdFound112 As Short
        Dim IsModified As Short
        Dim recordCount As Integer
        Dim scmdbuf As String
        Dim m_WhereString As String
        Dim _Gxremove As Boolean
        Dim dsDefault As DataStore
        Dim resourceManager As System.Resources.ResourceManager
        Dim resourceManagerTables As System.Resources.ResourceManager
        Dim connDefault As ReadWriteConnection
        Dim cmAddressTypeSelect1 As ReadWriteCommand
        Dim AddressTypeSelect1 As IDataReader
        Dim cmAddressTypeSelect3 As ReadWriteCommand
        Dim AddressTypeSelect3 As IDataReader
        Dim Gx_mode As StatementType
        Dim sMode112 As StatementType
        Dim m__AddressTypeOriginal As Object
#End Region

#Region "Initialization"

        ''' <summary>
        ''' Runs at the start of each data operation so every call gets its own DataStore, which
        ''' Cleanup disposes; the DataSet created here is replaced by the caller's before any
        ''' loading.
        ''' </summary>
        Private Sub InitializeMembers()
            AddressTypeSet = New AddressTypeDataSet()
            Initialize()
            dsDefault = New DataStore(New Deklarit.Data.SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        End Sub

        Public Property Transaction As IDbTransaction Implements IAddressTypeDataAdapter.Transaction
            Get
                Return daCurrentTransaction
            End Get
            Set(ByVal Value As IDbTransaction)
                daCurrentTransaction = Value
            End Set
        End Property

        ''' <summary>
        ''' Fixed at Passthrough; assignments are ignored.
        ''' </summary>
        Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
            Get
                Return System.Data.MissingMappingAction.Passthrough
            End Get
            Set(ByVal Value As System.Data.MissingMappingAction)
            End Set
        End Property

        ''' <summary>
        ''' Fixed at Ignore; assignments are ignored.
        ''' </summary>
        Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
            Get
                Return System.Data.MissingSchemaAction.Ignore
            End Get
            Set(ByVal Value As System.Data.MissingSchemaAction)
            End Set
        End Property

        ''' <summary>
        ''' A new, empty collection is returned on each read, so mappings added to it are not kept.
        ''' </summary>
        Public ReadOnly Property TableMappings() As ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
            Get
                Return New System.Data.Common.DataTableMappingCollection()
            End Get
        End Property

        ''' <summary>
        ''' Does not touch the database or use schemaType; it returns the DataSet's existing tables,
        ''' so an empty DataSet gives an array of length 0, because New DataTable(-1) {} has no
        ''' elements.
        ''' </summary>
        Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema

            Dim dataTables As DataTable() = New DataTable(dataSet.Tables.Count - 1) {}
            dataSet.Tables.CopyTo(dataTables, 0)

            Return dataTables
        End Function

        ''' <summary>
        ''' The key comes from the record's AddressTypeGUID field; a DBNull there fails the cast to
        ''' Guid.
        ''' </summary>
        Public Overridable Overloads Function Fill(ByVal dataSet As AddressTypeDataSet, ByVal dataRecord As IDataRecord) As Integer
            Return Me.Fill(dataSet, CType(dataRecord.Item("AddressTypeGUID"), Guid))
        End Function

        Public Overridable Overloads Function Fill(ByVal dataSet As AddressTypeDataSet, ByVal dataRecord As DataRow) As Integer
            Return Me.Fill(dataSet, CType(dataRecord.Item("AddressTypeGUID"), Guid))
        End Function

        ''' <summary>
        ''' Throws AddressTypeNotFoundException when no row matches, with a message built from the
        ''' "inex" resource and the "Address Type" table name; on success it returns 0, not a row
        ''' count.
        ''' </summary>
        Public Overridable Overloads Function Fill(ByVal dataSet As AddressTypeDataSet, ByVal addressTypeGUID As Guid) As Integer Implements IAddressTypeDataAdapter.Fill
            If Not FillByAddressTypeGUID(dataSet, addressTypeGUID) Then
                Throw New AddressTypeNotFoundException(String.Format(CultureInfo.InvariantCulture, Me.resourceManager.GetString("inex"), New Object(0) {Me.resourceManagerTables.GetString("Address Type")}))
            End If

            Return 0
        End Function

        ''' <summary>
        ''' With a fill parameter whose Value is set, loads only that key and throws if it is
        ''' absent; otherwise loads the whole table ordered by AddressTypeGUID.
        ''' </summary>
        Public Overridable Overloads Function Fill(ByVal dataSet As AddressTypeDataSet) As Integer Implements IAddressTypeDataAdapter.Fill

            If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then

                ' Value goes through ToString, so a Guid or its string form both work; any other
                ' string makes the Guid constructor throw.
                Dim addressTypeGUID As Guid = New Guid(fillDataParameters(0).Value.ToString)

                Me.Fill(dataSet, addressTypeGUID)

            Else

                Try

                    InitializeMembers()
                    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                    AddressTypeSet = dataSet
                    ' startRow 0 and maxRows -1 mean no skipping and no limit, since the load
                    ' count starts at 0 and only grows.
                    LoadChildAddresstype(0, -1)
                    dataSet.AcceptChanges()

                Finally
                    Cleanup()
                End Try

            End If

            Return 0
        End Function

        ''' <summary>
        ''' Seeds a detached new row with the key so ScanByAddressTypeGUID can read it as its
        ''' parameter; that row is filled from the database and added to the table only if a record
        ''' is found.
        ''' </summary>
        Public Overridable Overloads Function FillByAddressTypeGUID(ByVal dataSet As AddressTypeDataSet, ByVal addressTypeGUID As Guid) As Boolean Implements IAddressTypeDataAdapter.FillByAddressTypeGUID

            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                AddressTypeSet = dataSet
                Me.rowAddressType = Me.AddressTypeSet.AddressType.NewAddressTypeRow()

                Me.rowAddressType.AddressTypeGUID = addressTypeGUID
                LoadByAddressTypeGUID(0, -1)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
            ' LoadDataAddresstype sets RcdFound112 to 1 when it loaded anything, so True means the
            ' key exists.
            If Me.RcdFound112 = 0 Then
                Return False
            Else
                Return True
            End If

        End Function

        ''' <summary>
        ''' A DataSet of another type is filled through a temporary AddressTypeDataSet, which is
        ''' then merged into it.
        ''' </summary>
        Public Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IAddressTypeDataAdapter.Fill

            Me.AddressTypeSet = TryCast(dataSet, AddressTypeDataSet)

            If Not Me.AddressTypeSet Is Nothing Then
                Return Me.Fill(Me.AddressTypeSet)
            Else
                Me.AddressTypeSet = New AddressTypeDataSet()
                Me.Fill(Me.AddressTypeSet)

                dataSet.Merge(Me.AddressTypeSet)

                Return 0
            End If

        End Function

        ''' <summary>
        ''' Skips startRow records and then loads up to maxRows; for startRow 20 and maxRows 10 it
        ''' adds records 21 to 30 in GUID order, or fewer near the end. A maxRows of 0 adds nothing
        ''' and a negative one adds all remaining records.
        ''' </summary>
        Public Overridable Function FillPage(ByVal dataSet As AddressTypeDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IAddressTypeDataAdapter.FillPage

            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                AddressTypeSet = dataSet
                LoadChildAddresstype(startRow, maxRows)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
            Return 0
        End Function

        Public Overridable Function GetRecordCount() As Integer Implements IAddressTypeDataAdapter.GetRecordCount
            Try

                InitializeMembers()
                Return GetInternalRecordCount()

            Finally
                Cleanup()
            End Try
        End Function

        ''' <summary>
        ''' Reads the single COUNT(*) value; a DBNull result is reported as 0.
        ''' </summary>
        Private Function GetInternalRecordCount() As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            cmAddressTypeSelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [AddressType] ", False)
            AddressTypeSelect1 = cmAddressTypeSelect1.FetchData()
            If AddressTypeSelect1.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = AddressTypeSelect1.GetInt32(0)
            End If
            AddressTypeSelect1.Close()

            Return recordCount
        End Function

        ''' <summary>
        ''' Created once and reused; set the returned parameter's Value before calling
        ''' Fill(AddressTypeDataSet) to load one key.
        ''' </summary>
        Public Overridable Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters

            If fillDataParameters Is Nothing Then

                Dim addressTypeGUIDParam As New SqlCeParameter("AddressTypeGUID", SqlDbType.UniqueIdentifier)
                fillDataParameters = New SqlCeParameter() {addressTypeGUIDParam}
            End If

            Return fillDataParameters

        End Function

#End Region


#Region "Update"

        ''' <summary>
        ''' All changed rows are written inside one connection transaction. AcceptChanges runs only
        ''' after Commit, so on failure the rollback leaves the DataSet's row states unchanged and
        ''' the exception is rethrown. Returns 0.
        ''' </summary>
        Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Update, IAddressTypeDataAdapter.Update

            InitializeMembers()
            ' A DataSet of another type gives Nothing here and, like Nothing, reaches the
            ' ArgumentException below.
            AddressTypeSet = TryCast(dataSet, AddressTypeDataSet)

            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            If Not Me.AddressTypeSet Is Nothing Then
                Try
                    connDefault.BeginTransaction()
                    Dim addressTypeRow As AddressTypeDataSet.AddressTypeRow
                    For Each addressTypeRow In Me.AddressTypeSet.AddressType
                        rowAddressType = addressTypeRow
                        ' Rows that IsRowChanged rejects are skipped; Added rows are inserted,
                        ' Deleted rows are deleted, and any other changed row is updated.
                        If Helpers.IsRowChanged(rowAddressType) Then
                            ReadRowAddresstype()
                            If Me.rowAddressType.RowState = DataRowState.Added Then
                                InsertAddresstype()
                            Else
                                If _Gxremove Then
                                    Delete()
                                Else
                                    UpdateAddresstype()
                                End If
                            End If
                        End If
                    Next

                    connDefault.Commit()
                    dataSet.AcceptChanges()
                Catch ex As Exception

                    connDefault.Rollback()
                    Throw ex
                Finally
                    Cleanup()
                End Try
            Else
                Cleanup()
                Throw New ArgumentException(Me.resourceManager.GetString("nulldset"))
            End If
            Return 0
        End Function

        Private Sub LoadRowAddresstype()
            AddRowAddresstype()
        End Sub

#Region "DML Statements"

        ''' <summary>
        ''' Sets the statement mode from the row state and, for a Deleted row, swaps in the row
        ''' CloneOriginalDataRow returns, since ADO.NET throws when the current values of a Deleted
        ''' row are read.
        ''' </summary>
        Private Sub ReadRowAddresstype()
            Gx_mode = Deklarit.Utils.Mode.FromRowState(rowAddressType.RowState)
            If Me.rowAddressType.RowState = DataRowState.Added Then
                m__AddressTypeOriginal = Me.rowAddressType.Item("AddressType")
            Else
                ' Rows that are not Added have an original version to read; Added rows have none,
                ' so their current value is taken.
                m__AddressTypeOriginal = Me.rowAddressType.Item("AddressType", DataRowVersion.Original)
            End If
            _Gxremove = Me.rowAddressType.RowState = DataRowState.Deleted
            If _Gxremove Then
                Me.rowAddressType = CType(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(Me.rowAddressType), AddressTypeDataSet.AddressTypeRow)
            End If

        End Sub

        ''' <summary>
        ''' Looks up the key in rowAddressType; when found, it overwrites the row's columns and sets
        ''' RcdFound112 to 1, otherwise it sets RcdFound112 to 0 and leaves the row as is.
        ''' </summary>
        Private Sub GetByPrimaryKey()

            Dim AddressTypeSelect As ReadWriteCommand = connDefault.GetNewCommand("SELECT [AddressTypeGUID], [AddressType] FROM [AddressType] WHERE [AddressTypeGUID] = ? ", False)
            ' Parameters are added only when the command has none, so the list is built once per
            ' command object; the same check appears before every statement here.
            If AddressTypeSelect.IDbCommand.Parameters.Count = 0 Then
                AddressTypeSelect.IDbCommand.Parameters.Add(New SqlCeParameter("AddressTypeGUID", SqlDbType.UniqueIdentifier))
            End If

            AddressTypeSelect.SetParameter(0, Me.rowAddressType.Item("AddressTypeGUID"))

            ' Query
            Dim AddressTypeReader As IDataReader = AddressTypeSelect.FetchData()

            If AddressTypeSelect.HasMoreRows Then
                RcdFound112 = 1
                Me.rowAddressType.Item("AddressTypeGUID") = Me.dsDefault.Db.GetGuid(AddressTypeReader, 0)
                Me.rowAddressType.Item("AddressType") = Me.dsDefault.Db.GetString(AddressTypeReader, 1)
                sMode112 = Gx_mode
                Gx_mode = StatementType.Select
                Gx_mode = sMode112
            Else
                RcdFound112 = 0

            End If
            AddressTypeReader.Close()
        End Sub

        ''' <summary>
        ''' Raises AddressTypeUpdating, inserts both columns, turns a duplicate key into
        ''' AddressTypeDuplicateKeyException, then raises AddressTypeUpdated.
        ''' </summary>
        Private Sub InsertAddresstype()

            AfterConfirmAddresstype()

            Dim AddressTypeInsert As ReadWriteCommand = connDefault.GetNewCommand("INSERT INTO [AddressType] ([AddressTypeGUID], [AddressType]) VALUES (?, ?)", False)
            If AddressTypeInsert.IDbCommand.Parameters.Count = 0 Then
                AddressTypeInsert.IDbCommand.Parameters.Add(New SqlCeParameter("AddressTypeGUID", SqlDbType.UniqueIdentifier))
                AddressTypeInsert.IDbCommand.Parameters.Add(New SqlCeParameter("AddressType", SqlDbType.NVarChar, 50))
            End If

            ' DUPLICATE_KEY is added to the error mask so that the duplicate case is read from
            ' DupKey below.
            AddressTypeInsert.ErrorMask = AddressTypeInsert.ErrorMask Or Deklarit.Data.ErrorMask.DUPLICATE_KEY
            AddressTypeInsert.SetParameter(0, Me.rowAddressType.Item("AddressTypeGUID"))
            AddressTypeInsert.SetParameter(1, Me.rowAddressType.Item("AddressType"))

            AddressTypeInsert.ExecuteStmt()

            If AddressTypeInsert.DupKey Then
                Throw New AddressTypeDuplicateKeyException(Me.resourceManager.GetString("noupdate"))
            End If
            OnAddressTypeUpdated(New AddressTypeEventArgs(Me.rowAddressType, StatementType.Insert))

            EndLevelAddresstype()

        End Sub

        Private Sub UpdateAddresstype()

            AfterConfirmAddresstype()

            Dim AddressTypeUpdate As ReadWriteCommand = connDefault.GetNewCommand("UPDATE [AddressType] SET [AddressType]=?  WHERE [AddressTypeGUID] = ?", False)
            If AddressTypeUpdate.IDbCommand.Parameters.Count = 0 Then

                ' Placeholders are positional, so the parameters follow the SQL text: the new
                ' AddressType first, then the key for the WHERE clause.
                AddressTypeUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("AddressType", SqlDbType.NVarChar, 50))
                AddressTypeUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("AddressTypeGUID", SqlDbType.UniqueIdentifier))
            End If

            AddressTypeUpdate.SetParameter(0, Me.rowAddressType.Item("AddressType"))
            AddressTypeUpdate.SetParameter(1, Me.rowAddressType.Item("AddressTypeGUID"))

            AddressTypeUpdate.ExecuteStmt()
            OnAddressTypeUpdated(New AddressTypeEventArgs(Me.rowAddressType, StatementType.Update))
            EndLevelAddresstype()

        End Sub


        ''' <summary>
        ''' Works on the row ReadRowAddresstype set up for a Deleted row, so the key it removes is
        ''' the one the row had when it was loaded.
        ''' </summary>
        Private Sub Delete()

            Gx_mode = StatementType.Delete

            AfterConfirmAddresstype()

            Dim AddressTypeDelete As ReadWriteCommand = connDefault.GetNewCommand("DELETE FROM [AddressType]  WHERE [AddressTypeGUID] = ?", False)
            If AddressTypeDelete.IDbCommand.Parameters.Count = 0 Then
                AddressTypeDelete.IDbCommand.Parameters.Add(New SqlCeParameter("AddressTypeGUID", SqlDbType.UniqueIdentifier))
            End If

            ' These flags are added to the error mask so that the foreign key case is read from
            ' ForeignKeyError below.
            AddressTypeDelete.ErrorMask = AddressTypeDelete.ErrorMask Or Deklarit.Data.ErrorMask.INVALID_DELETE Or Deklarit.Data.ErrorMask.ForeignKey
            AddressTypeDelete.SetParameter(0, Me.rowAddressType.Item("AddressTypeGUID"))

            AddressTypeDelete.ExecuteStmt()

            If AddressTypeDelete.ForeignKeyError Then
                ' A foreign key error becomes AddressInvalidDeleteException only when an Address
                ' row still refers to this type; otherwise the delete goes on to raise the Updated
                ' event.
                CheckDeleteErrorsAddresstype()
            End If
            OnAddressTypeUpdated(New AddressTypeEventArgs(Me.rowAddressType, StatementType.Delete))
            ' Marks the working row Deleted; the caller's row, already Deleted, is removed by the
            ' AcceptChanges at the end of Update.
            Me.rowAddressType.Delete()

            sMode112 = Gx_mode
            Gx_mode = StatementType.Delete
            EndLevelAddresstype()
            Gx_mode = sMode112

        End Sub

        ''' <summary>
        ''' Any Address row with this AddressTypeGUID blocks the delete; the reader is closed before
        ''' throwing so it is not left open.
        ''' </summary>
        Private Sub CheckDeleteErrorsAddresstype()
            ' Delete constraint - Check Address

            ' Precondition
            ' =============================================================================================
            ' Primary Key: AddressTypeGUID
            ' =============================================================================================
            Dim AddressSelect2 As ReadWriteCommand = connDefault.GetNewCommand("SELECT [AddressGUID] FROM [Address] WHERE [AddressTypeGUID] = ? ", False)
            If AddressSelect2.IDbCommand.Parameters.Count = 0 Then
                AddressSelect2.IDbCommand.Parameters.Add(New SqlCeParameter("AddressTypeGUID", SqlDbType.UniqueIdentifier))
            End If

            AddressSelect2.SetParameter(0, Me.rowAddressType.Item("AddressTypeGUID"))

            Dim AddressSelect2Reader As IDataReader = AddressSelect2.FetchData()
            If AddressSelect2.HasMoreRows Then
                AddressSelect2Reader.Close()

                Throw New AddressInvalidDeleteException(String.Format(Me.resourceManager.GetString("del"), New Object(0) {"Address"}))
            End If
            AddressSelect2Reader.Close()

        End Sub

        Private Sub EndLevelAddresstype()
            IsModified = 0

        End Sub
#End Region

#End Region


#Region "Data Fill"

#Region "Scan Select"

        ''' <summary>
        ''' The key parameter is read from rowAddressType, so the caller must set AddressTypeGUID on
        ''' it first; startRow and maxRows are unused here because paging happens in
        ''' LoadDataAddresstype.
        ''' </summary>
        Private Sub ScanByAddressTypeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = " WHERE TM1.[AddressTypeGUID] = ?"
            Dim selectString As String = "SELECT " & m_SelectString112 & "  FROM [AddressType] TM1" & m_WhereString & "  ORDER BY TM1.[AddressTypeGUID] "

            cmAddressTypeSelect3 = connDefault.GetNewCommand(selectString, False)

            If cmAddressTypeSelect3.IDbCommand.Parameters.Count = 0 Then
                cmAddressTypeSelect3.IDbCommand.Parameters.Add(New SqlCeParameter("AddressTypeGUID", SqlDbType.UniqueIdentifier))
            End If
            cmAddressTypeSelect3.SetParameter(0, Me.rowAddressType.Item("AddressTypeGUID"))


            AddressTypeSelect3 = cmAddressTypeSelect3.FetchData()

            RcdFound112 = 0
            ScanLoadAddresstype()

        End Sub

        ''' <summary>
        ''' Opens a reader over the whole table in GUID order and copies the record it is on into
        ''' rowAddressType.
        ''' </summary>
        Private Sub ScanStartAddresstype(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = ""
            Dim selectString As String = "SELECT " & m_SelectString112 & "  FROM [AddressType] TM1" & m_WhereString & "  ORDER BY TM1.[AddressTypeGUID] "

            cmAddressTypeSelect3 = connDefault.GetNewCommand(selectString, False)


            AddressTypeSelect3 = cmAddressTypeSelect3.FetchData()

            RcdFound112 = 0
            ScanLoadAddresstype()

        End Sub

        Private Sub ScanNextAddresstype()
            cmAddressTypeSelect3.HasMoreRows = AddressTypeSelect3.Read()
            RcdFound112 = 0
            ScanLoadAddresstype()

        End Sub

        ''' <summary>
        ''' Moves past one record without copying it, while still setting RcdFound112 to show
        ''' whether a record is there.
        ''' </summary>
        Private Sub SkipNextAddresstype()
            cmAddressTypeSelect3.HasMoreRows = AddressTypeSelect3.Read()
            RcdFound112 = 0
            If cmAddressTypeSelect3.HasMoreRows Then
                RcdFound112 = 1
            End If
        End Sub

        ''' <summary>
        ''' Copies the current record into rowAddressType only when HasMoreRows is set, and sets
        ''' RcdFound112 to 1 only in that case; callers therefore reset it to 0 first.
        ''' </summary>
        Private Sub ScanLoadAddresstype()
            Gx_mode = StatementType.Select
            If cmAddressTypeSelect3.HasMoreRows Then
                RcdFound112 = 1
                Me.rowAddressType.Item("AddressTypeGUID") = Me.dsDefault.Db.GetGuid(AddressTypeSelect3, 0)
                Me.rowAddressType.Item("AddressType") = Me.dsDefault.Db.GetString(AddressTypeSelect3, 1)
            End If

        End Sub

        Private Sub ScanEndAddresstype()
            Me.AddressTypeSelect3.Close()

        End Sub
#End Region

#Region "After Trn"

        Private Sub AfterConfirmAddresstype()
            OnAddressTypeUpdating(New AddressTypeEventArgs(Me.rowAddressType, Me.Gx_mode))
        End Sub
#End Region

#Region "Load Record"


        Private Sub CreateNewRowAddresstype()
            Me.rowAddressType = AddressTypeSet.AddressType.NewAddressTypeRow()
        End Sub

        ''' <summary>
        ''' BeginLoadData holds back notifications, index upkeep and constraint checks until
        ''' EndLoadData while rows are added; the DataSet's EnforceConstraints setting is saved and
        ''' restored afterwards.
        ''' </summary>
        Private Sub LoadChildAddresstype(ByVal startRow As Integer, ByVal maxRows As Integer)

            CreateNewRowAddresstype()

            Dim _enforceConstraints As Boolean = AddressTypeSet.EnforceConstraints
            Me.AddressTypeSet.AddressType.BeginLoadData()

            ScanStartAddresstype(startRow, maxRows)
            LoadDataAddresstype(startRow, maxRows)

            Me.AddressTypeSet.AddressType.EndLoadData()
            AddressTypeSet.EnforceConstraints = _enforceConstraints

        End Sub

        ''' <summary>
        ''' With records A, B, C and D, startRow 1 and maxRows 2: one SkipNext moves to B, ScanLoad
        ''' copies B, and the loop adds B and C, stopping at loadedCount 2. A maxRows of -1 never
        ''' equals the count, so every remaining record is added.
        ''' </summary>
        Private Sub LoadDataAddresstype(ByVal startRow As Integer, ByVal maxRows As Integer)
            While Me.RcdFound112 <> 0 AndAlso startRow > 0
                SkipNextAddresstype()
                startRow = startRow - 1
            End While
            Dim loadedCount As Integer = 0
            If Me.RcdFound112 <> 0 Then
                ScanLoadAddresstype()

                ' A new row is created after each add because the added row now belongs to the
                ' table and must not be overwritten by the next record.
                While RcdFound112 <> 0 AndAlso loadedCount <> maxRows
                    loadedCount = loadedCount + 1
                    LoadRowAddresstype()
                    CreateNewRowAddresstype()
                    ScanNextAddresstype()
                End While

            End If

            ' When the reader runs out, the loop ends with RcdFound112 at 0, so it is set back to
            ' 1 to tell callers that at least one row was loaded.
            If loadedCount > 0 Then
                Me.RcdFound112 = 1
            End If

            ScanEndAddresstype()
        End Sub

        ''' <summary>
        ''' Uses the same load bracket as LoadChildAddresstype but creates no new row, so
        ''' rowAddressType must already hold the key to look up.
        ''' </summary>
        Private Sub LoadByAddressTypeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

            Dim _enforceConstraints As Boolean = Me.AddressTypeSet.EnforceConstraints
            Me.AddressTypeSet.AddressType.BeginLoadData()
            ScanByAddressTypeGUID(startRow, maxRows)
            LoadDataAddresstype(startRow, maxRows)
            Me.AddressTypeSet.AddressType.EndLoadData()
            Me.AddressTypeSet.EnforceConstraints = _enforceConstraints

        End Sub
#End Region

#Region "Event Raising"

        Private Sub AddRowAddresstype()
            Me.AddressTypeSet.AddressType.AddAddressTypeRow(rowAddressType)
        End Sub

        Private Sub OnAddressTypeUpdated(ByVal e As AddressTypeEventArgs)
            RaiseEvent AddressTypeUpdated(Me, e)
        End Sub

        Private Sub OnAddressTypeUpdating(ByVal e As AddressTypeEventArgs)
            RaiseEvent AddressTypeUpdating(Me, e)
        End Sub

#End Region


#End Region

#Region "Exceptions"

        ''' <summary>
        ''' Thrown by Fill when the requested AddressTypeGUID has no row.
        ''' </summary>
        <Serializable()> _
        Public Class AddressTypeNotFoundException
            Inherits Deklarit.DataNotFoundException
            Public Sub New()
                MyBase.New()
            End Sub 'New
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub 'New
            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub 'New
            ''' <summary>
            ''' Lets the exception be rebuilt on deserialization, matching the Serializable
            ''' attribute.
            ''' </summary>
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class

        ''' <summary>
        ''' Thrown by the insert when the key already exists.
        ''' </summary>
        <Serializable()> _
        Public Class AddressTypeDuplicateKeyException
            Inherits Deklarit.DuplicateKeyException
            Public Sub New()
                MyBase.New()
            End Sub 'New
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub 'New
            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub 'New
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class

        ''' <summary>
        ''' Thrown by a delete while Address rows still refer to the address type.
        ''' </summary>
        <Serializable()> _
        Public Class AddressInvalidDeleteException
            Inherits Deklarit.InvalidDeleteException
            Public Sub New()
                MyBase.New()
            End Sub 'New
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub 'New
            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub 'New
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class
#End Region

#Region "Cleanup"

        ''' <summary>
        ''' Disposes the DataStore built in InitializeMembers; every data operation here ends by
        ''' calling this.
        ''' </summary>
        Protected Sub Cleanup()
            dsDefault.Dispose()
        End Sub

#End Region

#Region "Initialize"

        ''' <summary>
        ''' Resets per-call state; the transaction is taken from the thread's named data slot only
        ''' when none is assigned, and once set it stays on this adapter for later calls.
        ''' </summary>
        Private Sub Initialize()
            resourceManager = Deklarit.Utils.ResourceManager.Instance
            resourceManagerTables = New System.Resources.ResourceManager("Tables", Assembly.GetExecutingAssembly)
            RcdFound112 = 0
            scmdbuf = ""
            recordCount = 0
            _Gxremove = False
            m__AddressTypeOriginal = New Object()

            IsModified = 0

            m_WhereString = ""

            If Me.Transaction Is Nothing Then


                Me.Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)

            End If

        End Sub

#End Region

#Region "Event Classes"
        '''
        ''' <summary>
        '''  Triggers event related to constraints
        ''' </summary>
        ''' <remarks>
        ''' </remarks>
        Public Class AddressTypeEventArgs
            Inherits EventArgs

            Dim m_statementType As StatementType
            Dim m_dataRow As AddressTypeDataSet.AddressTypeRow
            ''' <summary>
            ''' Row is settable, so a handler can replace the row object in the args, but the
            ''' adapter does not read it back after raising the event.
            ''' </summary>
            Public Sub New(ByVal row As AddressTypeDataSet.AddressTypeRow, ByVal statementType As StatementType)
                m_dataRow = row
                m_statementType = statementType
            End Sub

            Public ReadOnly Property StatementType() As StatementType
                Get
                    Return m_statementType
                End Get
            End Property
            Public Property Row() As AddressTypeDataSet.AddressTypeRow
                Get
                    Return m_dataRow
                End Get
                Set(ByVal value As AddressTypeDataSet.AddressTypeRow)
                    m_dataRow = value
                End Set
            End Property


        End Class
        ''' <summary>
        ''' Signature shared by AddressTypeUpdating and AddressTypeUpdated.
        ''' </summary>
        Public Delegate Sub AddressTypeUpdateEventHandler(ByVal sender As Object, ByVal e As AddressTypeEventArgs)
#End Region

    End Class

End Namespace
