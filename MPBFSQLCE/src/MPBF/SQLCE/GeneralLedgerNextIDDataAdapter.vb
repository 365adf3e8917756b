' Reads and writes rows of the GeneralLedgerNextID table in a SQL Server Compact database through
' a typed GeneralLedgerNextIDDataSet, and implements IDataAdapter so it can stand in for a
' standard adapter. Each fill, count and update first calls InitializeMembers to reset shared
' state and create a fresh DataStore. It then gets a connection under the current transaction,
' does its work, and calls Cleanup to dispose the store. Reads run a Scan method that builds and
' executes a SELECT; LoadDataGeneralledgernextid then walks the reader, skipping startRow rows and
' adding up to maxRows rows through the shared rowGeneralLedgerNextID field. Update writes every
' changed row inside one database transaction, choosing insert, update or delete from the row
' state and raising Updating before and Updated after each statement. Private methods pass data
' through instance fields such as rowGeneralLedgerNextID, RcdFound131 and Gx_mode rather than
' parameters, so their call order matters.
Imports System
Imports System.Data
Imports System.Threading
Imports System.Globalization
Imports Deklarit.Data
Imports Deklarit.Utils
Imports Deklarit.Data.Helpers
Imports System.Data.SqlServerCe
Imports System.Resources

Imports Deklarit

Namespace MPBF.SQLCE

    ''' <summary>
    ''' Every operation reuses the same instance fields for its row, reader, connection and flags,
    ''' so two operations running at once on one instance would overwrite each other's state.
    ''' </summary>
    Public Class GeneralLedgerNextIDDataAdapter
        Implements IDataAdapter
        Implements IGeneralLedgerNextIDDataAdapter

        ''' <summary>
        ''' Typed data set the current operation reads into or writes from; InitializeMembers
        ''' replaces it with an empty one, and each fill or update then points it at the caller's
        ''' data set.
        ''' </summary>
        Private GeneralLedgerNextIDSet As GeneralLedgerNextIDDataSet
        ''' <summary>
        ''' Transaction handed to GetReadWriteConnection; when it is unset, Initialize takes it from
        ''' the thread's named data slot.
        ''' </summary>
        Private daCurrentTransaction As IDbTransaction
        ''' <summary>
        ''' Working row shared by the scan, load and write methods: scans copy reader values into
        ''' it, LoadRow adds it to the table, and in Update it is the loop variable or, for deleted
        ''' rows, a copy holding the original values.
        ''' </summary>
        Private rowGeneralLedgerNextID As GeneralLedgerNextIDDataSet.GeneralLedgerNextIDRow
        ''' <summary>
        ''' Created lazily by GetFillParameters; once its single Value is set, the parameterless
        ''' typed Fill loads only the row with that key.
        ''' </summary>
        Private fillDataParameters() As SqlCeParameter
        ''' <summary>
        ''' Column list for every scan SELECT; ScanLoadGeneralledgernextid reads ordinals 0 to 3, so
        ''' the order must stay key, transaction type, location, next ID.
        ''' </summary>
        Private ReadOnly m_SelectString131 As String = "TM1.[PKGLNextID], TM1.[GLNextIDTransactionTypeID], TM1.[GLNextIDLocationID], TM1.[GLNextID]"

        ''' <summary>
        ''' Raised after each insert, update or delete statement has run, with the row and the
        ''' statement type.
        ''' </summary>
        Public Event GeneralLedgerNextIDUpdated As GeneralLedgerNextIDUpdateEventHandler
        ''' <summary>
        ''' Raised before each insert, update or delete statement runs, from
        ''' AfterConfirmGeneralledgernextid.
        ''' </summary>
        Public Event GeneralLedgerNextIDUpdating As GeneralLedgerNextIDUpdateEventHandler
        ''' <summary>
        ''' Initialize runs before the DataStore is created so the transaction taken from the thread
        ''' slot is in place before any connection is requested; Cleanup later disposes the store
        ''' made here.
        ''' </summary>
        Private Sub InitializeMembers()
            GeneralLedgerNextIDSet = New GeneralLedgerNextIDDataSet()
            Initialize()
            dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        End Sub


        ''' <summary>
        ''' Setting this before a call makes that call's connection run under the given transaction.
        ''' </summary>
        Public Property Transaction() As IDbTransaction Implements IGeneralLedgerNextIDDataAdapter.Transaction
            Get
                Return daCurrentTransaction
            End Get
            Set(ByVal Value As IDbTransaction)
                daCurrentTransaction = Value
            End Set
        End Property

        ''' <summary>
        ''' Reports Passthrough whatever value is assigned.
        ''' </summary>
        Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
            Get
                Return System.Data.MissingMappingAction.Passthrough
            End Get
            Set(ByVal Value As System.Data.MissingMappingAction)

            End Set
        End Property

        ''' <summary>
        ''' Reports Ignore whatever value is assigned, in the same way as MissingMappingAction.
        ''' </summary>
        Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
            Get
                Return System.Data.MissingSchemaAction.Ignore
            End Get
            Set(ByVal Value As System.Data.MissingSchemaAction)

            End Set
        End Property

        ''' <summary>
        ''' Returns a new, empty collection on each read, so mappings added to it are not kept
        ''' between reads.
        ''' </summary>
        Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
            Get
                Return New System.Data.Common.DataTableMappingCollection()
            End Get
        End Property

        ''' <summary>
        ''' Returns the tables already present in the data set without querying the database. For a
        ''' data set with two tables the result has two elements; with none, the upper bound
        ''' Tables.Count - 1 is -1 and the array is empty.
        ''' </summary>
        Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements IGeneralLedgerNextIDDataAdapter.FillSchema
            Dim table(dataSet.Tables.Count - 1) As DataTable
            dataSet.Tables.CopyTo(table, 0)
            Return table
        End Function

        ''' <summary>
        ''' Reads the record's PKGLNextID column as a Guid and loads that single row; a missing
        ''' column or a value that is not a Guid fails at the cast.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As GeneralLedgerNextIDDataSet, ByVal dataRecord As System.Data.IDataRecord) As Integer
            Return Fill(dataSet, CType(dataRecord.Item("PKGLNextID"), System.Guid))
        End Function

        Public Overridable Function Fill(ByVal dataSet As GeneralLedgerNextIDDataSet, ByVal dataRecord As System.Data.DataRow) As Integer
            Return Fill(dataSet, CType(dataRecord.Item("PKGLNextID"), System.Guid))
        End Function

        ''' <summary>
        ''' Throws GeneralLedgerNextIDNotFoundException when no row matches, with a message built
        ''' from the 'inex' resource and the table's display name. Returns 0 rather than a row
        ''' count, as every other fill here does.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As GeneralLedgerNextIDDataSet, ByVal pKGLNextID As System.Guid) As Integer Implements IGeneralLedgerNextIDDataAdapter.Fill
            If Not FillByPKGLNextID(dataSet, pKGLNextID) Then
                Throw New GeneralLedgerNextIDNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("GeneralLedgerNextID")))
            End If

            Return 0
        End Function

        Public Overridable Function Fill(ByVal dataSet As GeneralLedgerNextIDDataSet) As Integer Implements IGeneralLedgerNextIDDataAdapter.Fill
            ' After GetFillParameters has been called and its Value set, this overload loads a
            ' single record by PKGLNextID. The Value must hold a Guid or its string form; if no
            ' record matches, GeneralLedgerNextIDNotFoundException is thrown.
            If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
                Fill(dataSet, New Guid(fillDataParameters(0).Value.ToString()))
                Return 0
            End If
            ' Without a key parameter the whole table is loaded: startRow 0 skips nothing, and
            ' maxRows -1 never equals the row counter, so every row is read.
            Try
                InitializeMembers()
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                GeneralLedgerNextIDSet = dataSet

                LoadChildGeneralledgernextid(0, -1)

                ' AcceptChanges marks the loaded rows Unchanged, so a later Update does not send
                ' them back as inserts.
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
            Return 0
        End Function

        ''' <summary>
        ''' Returns True when at least one row was loaded, because LoadDataGeneralledgernextid
        ''' leaves RcdFound131 at 1 in that case and at 0 otherwise.
        ''' </summary>
        Public Overridable Function FillByPKGLNextID(ByVal dataSet As GeneralLedgerNextIDDataSet, ByVal pKGLNextID As System.Guid) As Boolean Implements IGeneralLedgerNextIDDataAdapter.FillByPKGLNextID
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                GeneralLedgerNextIDSet = dataSet

                ' The new row carries only the key so ScanByPKGLNextID can bind it as its
                ' parameter; the scan then overwrites it with the stored values before it is
                ' added.
                rowGeneralLedgerNextID = GeneralLedgerNextIDSet.GeneralLedgerNextID.NewGeneralLedgerNextIDRow()
                rowGeneralLedgerNextID.PKGLNextID = pKGLNextID

                LoadByPKGLNextID(0, -1)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
            Return Not (RcdFound131 = 0)
        End Function

        ''' <summary>
        ''' Loads every row with the given transaction type, ordered by PKGLNextID.
        ''' </summary>
        Public Overridable Function FillByGLNextIDTransactionTypeID(ByVal dataSet As GeneralLedgerNextIDDataSet, ByVal gLNextIDTransactionTypeID As Integer) As Integer Implements IGeneralLedgerNextIDDataAdapter.FillByGLNextIDTransactionTypeID
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                GeneralLedgerNextIDSet = dataSet

                rowGeneralLedgerNextID = GeneralLedgerNextIDSet.GeneralLedgerNextID.NewGeneralLedgerNextIDRow()
                rowGeneralLedgerNextID.GLNextIDTransactionTypeID = gLNextIDTransactionTypeID

                LoadByGLNextIDTransactionTypeID(0, -1)

                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
            Return 0
        End Function

        ''' <summary>
        ''' Pages the same query: with startRow 10 and maxRows 5, the first ten matching rows are
        ''' skipped and rows 11 to 15 are added, or fewer when the result runs out.
        ''' </summary>
        Public Overridable Function FillPageByGLNextIDTransactionTypeID(ByVal dataSet As GeneralLedgerNextIDDataSet, ByVal gLNextIDTransactionTypeID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IGeneralLedgerNextIDDataAdapter.FillPageByGLNextIDTransactionTypeID
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                GeneralLedgerNextIDSet = dataSet
                rowGeneralLedgerNextID = GeneralLedgerNextIDSet.GeneralLedgerNextID.NewGeneralLedgerNextIDRow()
                rowGeneralLedgerNextID.GLNextIDTransactionTypeID = gLNextIDTransactionTypeID

                LoadByGLNextIDTransactionTypeID(startRow, maxRows)

                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
            Return 0
        End Function

        ''' <summary>
        ''' Counts matching rows in the database without touching any data set.
        ''' </summary>
        Public Overridable Function GetRecordCountByGLNextIDTransactionTypeID(ByVal gLNextIDTransactionTypeID As Integer) As Integer Implements IGeneralLedgerNextIDDataAdapter.GetRecordCountByGLNextIDTransactionTypeID
            Dim recCount As Integer
            Try
                InitializeMembers()
                recCount = GetInternalRecordCountByGLNextIDTransactionTypeID(gLNextIDTransactionTypeID)
            Finally
                Cleanup()
            End Try
            return recCount
        End Function

        Dim GeneralLedgerNextIDSelect1 As IDataReader
        Private cmGeneralLedgerNextIDSelect1 As ReadWriteCommand
        ''' <summary>
        ''' COUNT(*) yields one row; a DBNull there is treated as 0. The value passes through the
        ''' shared recordCount field before it is returned.
        ''' </summary>
        Private Function GetInternalRecordCountByGLNextIDTransactionTypeID(ByVal gLNextIDTransactionTypeID As Integer) As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            cmGeneralLedgerNextIDSelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [GeneralLedgerNextID] WHERE [GLNextIDTransactionTypeID] = ? ", False)
            ' Positional ? markers bind in the order parameters are added, so parameters are added
            ' only when the command has none, and in the same order as the markers.
            If cmGeneralLedgerNextIDSelect1.IDbCommand.Parameters.Count = 0 Then
                cmGeneralLedgerNextIDSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("GLNextIDTransactionTypeID", SqlDbType.Int))
            End If

            cmGeneralLedgerNextIDSelect1.SetParameter(0, gLNextIDTransactionTypeID)
            GeneralLedgerNextIDSelect1 = cmGeneralLedgerNextIDSelect1.FetchData()
            If GeneralLedgerNextIDSelect1.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = GeneralLedgerNextIDSelect1.GetInt32(0)
            End If

            GeneralLedgerNextIDSelect1.Close()
            Return recordCount
        End Function

        ''' <summary>
        ''' Loads rows that match both the transaction type and the location, ordered by PKGLNextID.
        ''' </summary>
        Public Overridable Function FillByGLNextIDTransactionTypeIDGLNextIDLocationID(ByVal dataSet As GeneralLedgerNextIDDataSet, ByVal gLNextIDTransactionTypeID As Integer, ByVal gLNextIDLocationID As Integer) As Integer Implements IGeneralLedgerNextIDDataAdapter.FillByGLNextIDTransactionTypeIDGLNextIDLocationID
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                GeneralLedgerNextIDSet = dataSet

                rowGeneralLedgerNextID = GeneralLedgerNextIDSet.GeneralLedgerNextID.NewGeneralLedgerNextIDRow()
                rowGeneralLedgerNextID.GLNextIDTransactionTypeID = gLNextIDTransactionTypeID
                rowGeneralLedgerNextID.GLNextIDLocationID = gLNextIDLocationID

                LoadByGLNextIDTransactionTypeIDGLNextIDLocationID(0, -1)

                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
            Return 0
        End Function

        ''' <summary>
        ''' Paged form of the previous fill; startRow and maxRows behave as in
        ''' FillPageByGLNextIDTransactionTypeID.
        ''' </summary>
        Public Overridable Function FillPageByGLNextIDTransactionTypeIDGLNextIDLocationID(ByVal dataSet As GeneralLedgerNextIDDataSet, ByVal gLNextIDTransactionTypeID As Integer, ByVal gLNextIDLocationID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IGeneralLedgerNextIDDataAdapter.FillPageByGLNextIDTransactionTypeIDGLNextIDLocationID
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                GeneralLedgerNextIDSet = dataSet
                rowGeneralLedgerNextID = GeneralLedgerNextIDSet.GeneralLedgerNextID.NewGeneralLedgerNextIDRow()
                rowGeneralLedgerNextID.GLNextIDTransactionTypeID = gLNextIDTransactionTypeID
                rowGeneralLedgerNextID.GLNextIDLocationID = gLNextIDLocationID

                LoadByGLNextIDTransactionTypeIDGLNextIDLocationID(startRow, maxRows)

                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
            Return 0
        End Function

        Public Overridable Function GetRecordCountByGLNextIDTransactionTypeIDGLNextIDLocationID(ByVal gLNextIDTransactionTypeID As Integer, ByVal gLNextIDLocationID As Integer) As Integer Implements IGeneralLedgerNextIDDataAdapter.GetRecordCountByGLNextIDTransactionTypeIDGLNextIDLocationID
            Dim recCount As Integer
            Try
                InitializeMembers()
                recCount = GetInternalRecordCountByGLNextIDTransactionTypeIDGLNextIDLocationID(gLNextIDTransactionTypeID, gLNextIDLocationID)
            Finally
                Cleanup()
            End Try
            return recCount
        End Function

        Dim GeneralLedgerNextIDSelect2 As IDataReader
        Private cmGeneralLedgerNextIDSelect2 As ReadWriteCommand
        ''' <summary>
        ''' Same pattern as the single-column count, with the transaction type bound first and the
        ''' location second to match the WHERE clause.
        ''' </summary>
        Private Function GetInternalRecordCountByGLNextIDTransactionTypeIDGLNextIDLocationID(ByVal gLNextIDTransactionTypeID As Integer, ByVal gLNextIDLocationID As Integer) As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            cmGeneralLedgerNextIDSelect2 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [GeneralLedgerNextID] WHERE [GLNextIDTransactionTypeID] = ? and [GLNextIDLocationID] = ? ", False)
            If cmGeneralLedgerNextIDSelect2.IDbCommand.Parameters.Count = 0 Then
                cmGeneralLedgerNextIDSelect2.IDbCommand.Parameters.Add(New SqlCeParameter("GLNextIDTransactionTypeID", SqlDbType.Int))
                cmGeneralLedgerNextIDSelect2.IDbCommand.Parameters.Add(New SqlCeParameter("GLNextIDLocationID", SqlDbType.Int))
            End If

            cmGeneralLedgerNextIDSelect2.SetParameter(0, gLNextIDTransactionTypeID)
            cmGeneralLedgerNextIDSelect2.SetParameter(1, gLNextIDLocationID)
            GeneralLedgerNextIDSelect2 = cmGeneralLedgerNextIDSelect2.FetchData()
            If GeneralLedgerNextIDSelect2.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = GeneralLedgerNextIDSelect2.GetInt32(0)
            End If

            GeneralLedgerNextIDSelect2.Close()
            Return recordCount
        End Function

        ''' <summary>
        ''' A typed data set is filled directly. Any other data set receives the rows by Merge from
        ''' a temporary typed set, so its own tables are kept. A Nothing argument reaches Merge and
        ''' fails there after the table has been read.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IGeneralLedgerNextIDDataAdapter.Fill
            GeneralLedgerNextIDSet = TryCast(dataSet, GeneralLedgerNextIDDataSet)
            If Not GeneralLedgerNextIDSet Is Nothing Then
                Return Fill(GeneralLedgerNextIDSet)
            End If
            GeneralLedgerNextIDSet = New GeneralLedgerNextIDDataSet()
            Fill(GeneralLedgerNextIDSet)
            dataSet.Merge(GeneralLedgerNextIDSet)
            Return 0
        End Function

        ''' <summary>
        ''' Loads one page of the whole table ordered by PKGLNextID; maxRows -1 means no limit and 0
        ''' adds nothing.
        ''' </summary>
        Public Overridable Function FillPage(ByVal dataSet As GeneralLedgerNextIDDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IGeneralLedgerNextIDDataAdapter.FillPage
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                GeneralLedgerNextIDSet = dataSet
                LoadChildGeneralledgernextid(startRow, maxRows)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function


        ''' <summary>
        ''' Counts all rows in the table.
        ''' </summary>
        Public Overridable Function GetRecordCount() As Integer Implements IGeneralLedgerNextIDDataAdapter.GetRecordCount
            Dim recCount As Integer
            Try
                InitializeMembers()
                recCount = GetInternalRecordCount()
            Finally
                Cleanup()
            End Try
            Return recCount
        End Function

        Dim GeneralLedgerNextIDSelect3 As IDataReader
        Private cmGeneralLedgerNextIDSelect3 As ReadWriteCommand
        Private Function GetInternalRecordCount() As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            cmGeneralLedgerNextIDSelect3 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [GeneralLedgerNextID] ", False)

            GeneralLedgerNextIDSelect3 = cmGeneralLedgerNextIDSelect3.FetchData()
            If GeneralLedgerNextIDSelect3.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = GeneralLedgerNextIDSelect3.GetInt32(0)
            End If

            GeneralLedgerNextIDSelect3.Close()
            Return recordCount
        End Function

        ''' <summary>
        ''' Returns the same one-element array on every call, so a caller can set its Value and then
        ''' call Fill(dataSet) to load by that key.
        ''' </summary>
        Public Overridable Function GetFillParameters() As IDataParameter() Implements IGeneralLedgerNextIDDataAdapter.GetFillParameters
            If fillDataParameters Is Nothing Then
                fillDataParameters = New SqlCeParameter() {New SqlCeParameter("PKGLNextID", SqlDbType.UniqueIdentifier)}
            End If

            Return fillDataParameters
        End Function

        ''' <summary>
        ''' All changed rows are written in one database transaction: any exception rolls back every
        ''' statement and is rethrown. AcceptChanges runs only after Commit, so after a failure the
        ''' data set keeps its pending changes. A Nothing or untyped data set throws
        ''' ArgumentException before any transaction starts.
        ''' </summary>
        Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update, IGeneralLedgerNextIDDataAdapter.Update
            InitializeMembers()
            GeneralLedgerNextIDSet = TryCast(dataSet, GeneralLedgerNextIDDataSet)
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            If Not GeneralLedgerNextIDSet Is Nothing Then
                Try
                    connDefault.BeginTransaction
                    ' The loop assigns the shared field rowGeneralLedgerNextID, which ReadRow and
                    ' the write methods then read instead of taking a parameter.
                    For Each rowGeneralLedgerNextID In GeneralLedgerNextIDSet.GeneralLedgerNextID
                        If IsRowChanged(rowGeneralLedgerNextID) Then
                            ReadRowGeneralledgernextid()
                            ' Added rows are inserted; any other changed row is deleted when
                            ' ReadRow flagged it Deleted and updated otherwise.
                            If rowGeneralLedgerNextID.RowState = System.Data.DataRowState.Added Then
                                InsertGeneralledgernextid()
                            Else
                                If _Gxremove Then
                                    Delete()
                                Else
                                    UpdateGeneralledgernextid()
                                End If
                            End If
                        End If
                    Next
                    
                    connDefault.Commit
                    dataSet.AcceptChanges
                   
                Catch
                    connDefault.Rollback
                    Throw
                Finally
                   Cleanup()
                End Try
            Else
                Cleanup()
                Throw New ArgumentException(resourceManager.GetString("nulldset"))
            End If
            Return 0
        End Function

        ''' <summary>
        ''' Adds the current working row to the table; LoadDataGeneralledgernextid creates a fresh
        ''' row right after, so each added row is a separate object.
        ''' </summary>
        Private Sub LoadRowGeneralledgernextid()
            AddRowGeneralledgernextid()
        End Sub

        ''' <summary>
        ''' Sets Gx_mode from the row state and stores the original column values; an Added row has
        ''' no Original version, so its current values are stored instead.
        ''' </summary>
        Private Sub ReadRowGeneralledgernextid()
            Gx_mode = Deklarit.Utils.Mode.FromRowState(rowGeneralLedgerNextID.RowState)
            If Not rowGeneralLedgerNextID.RowState = System.Data.DataRowState.Added Then
                m__GLNextIDTransactionTypeIDOriginal = rowGeneralLedgerNextID("GLNextIDTransactionTypeID", System.Data.DataRowVersion.Original)
                m__GLNextIDLocationIDOriginal = rowGeneralLedgerNextID("GLNextIDLocationID", System.Data.DataRowVersion.Original)
                m__GLNextIDOriginal = rowGeneralLedgerNextID("GLNextID", System.Data.DataRowVersion.Original)

            Else
                m__GLNextIDTransactionTypeIDOriginal = rowGeneralLedgerNextID("GLNextIDTransactionTypeID")
                m__GLNextIDLocationIDOriginal = rowGeneralLedgerNextID("GLNextIDLocationID")
                m__GLNextIDOriginal = rowGeneralLedgerNextID("GLNextID")

            End If

            _Gxremove = System.Data.DataRowState.Deleted = rowGeneralLedgerNextID.RowState

            ' The current values of a Deleted row cannot be read, so the working row is swapped
            ' for a copy built from the original version, and Delete takes the key from that copy.
            If _Gxremove Then
                rowGeneralLedgerNextID =  CType(DataSetUtil.CloneOriginalDataRow(rowGeneralLedgerNextID), GeneralLedgerNextIDDataSet.GeneralLedgerNextIDRow)
            End If
        End Sub

        ''' <summary>
        ''' Looks up the row whose key is in the working row, copies its stored columns into it and
        ''' sets RcdFound131 to 1, or sets RcdFound131 to 0 when no row has that key.
        ''' </summary>
        Private Sub GetByPrimaryKey()
            Dim selCmd As ReadWriteCommand
            selCmd = connDefault.GetNewCommand("SELECT [PKGLNextID], [GLNextIDTransactionTypeID], [GLNextIDLocationID], [GLNextID] FROM [GeneralLedgerNextID] WHERE [PKGLNextID] = ? ", False)
            If selCmd.IDbCommand.Parameters.Count = 0 Then
                selCmd.IDbCommand.Parameters.Add(New SqlCeParameter("PKGLNextID", SqlDbType.UniqueIdentifier))
            End If

            selCmd.SetParameter(0, rowGeneralLedgerNextID("PKGLNextID"))

            Dim GeneralLedgerNextIDSelect4 As IDataReader
            GeneralLedgerNextIDSelect4 = selCmd.FetchData()
            If selCmd.HasMoreRows Then
                RcdFound131 = 1
                rowGeneralLedgerNextID("PKGLNextID") = dsDefault.Db.GetGuid(GeneralLedgerNextIDSelect4, 0)
                rowGeneralLedgerNextID("GLNextIDTransactionTypeID") = dsDefault.Db.GetInt32(GeneralLedgerNextIDSelect4, 1)
                rowGeneralLedgerNextID("GLNextIDLocationID") = dsDefault.Db.GetInt32(GeneralLedgerNextIDSelect4, 2)
                rowGeneralLedgerNextID("GLNextID") = dsDefault.Db.GetInt32(GeneralLedgerNextIDSelect4, 3)

                sMode131 = Gx_mode
                Gx_mode = System.Data.StatementType.Select
                Gx_mode = sMode131

            Else
                RcdFound131 = 0
            End If
            GeneralLedgerNextIDSelect4.Close()
        End Sub

        ''' <summary>
        ''' Raises Updating, runs the INSERT with all four columns, and raises Updated only when the
        ''' key was not a duplicate.
        ''' </summary>
        Private Sub InsertGeneralledgernextid()

            AfterConfirmGeneralledgernextid()

            Dim insCmd As ReadWriteCommand
            insCmd = connDefault.GetNewCommand("INSERT INTO [GeneralLedgerNextID] ([PKGLNextID], [GLNextIDTransactionTypeID], [GLNextIDLocationID], [GLNextID]) VALUES (?, ?, ?, ?)", False)

            If insCmd.IDbCommand.Parameters.Count = 0 Then
                insCmd.IDbCommand.Parameters.Add(New SqlCeParameter("PKGLNextID", SqlDbType.UniqueIdentifier))
                insCmd.IDbCommand.Parameters.Add(New SqlCeParameter("GLNextIDTransactionTypeID", SqlDbType.Int))
                insCmd.IDbCommand.Parameters.Add(New SqlCeParameter("GLNextIDLocationID", SqlDbType.Int))
                insCmd.IDbCommand.Parameters.Add(New SqlCeParameter("GLNextID", SqlDbType.Int))
            End If

            ' With DuplicateKey added to the error mask, the code checks DupKey after execution
            ' and throws GeneralLedgerNextIDDuplicateKeyException, which the Catch in Update turns
            ' into a rollback.
            insCmd.ErrorMask = insCmd.ErrorMask Or ErrorMask.DuplicateKey

            insCmd.SetParameter(0, rowGeneralLedgerNextID("PKGLNextID"))
            insCmd.SetParameter(1, rowGeneralLedgerNextID("GLNextIDTransactionTypeID"))
            insCmd.SetParameter(2, rowGeneralLedgerNextID("GLNextIDLocationID"))
            insCmd.SetParameter(3, rowGeneralLedgerNextID("GLNextID"))
            insCmd.ExecuteStmt()
            If insCmd.DupKey Then
                Throw New GeneralLedgerNextIDDuplicateKeyException(resourceManager.GetString("noupdate"))
            Else

                OnGeneralLedgerNextIDUpdated(New GeneralLedgerNextIDEventArgs(rowGeneralLedgerNextID, System.Data.StatementType.Insert))

            End If

            EndLevelGeneralledgernextid()
        End Sub

        ''' <summary>
        ''' Writes all three non-key columns, matched by PKGLNextID; the key is added and bound last
        ''' because its marker comes last in the statement.
        ''' </summary>
        Private Sub UpdateGeneralledgernextid()

            AfterConfirmGeneralledgernextid()

            Dim updCmd As ReadWriteCommand
            updCmd = connDefault.GetNewCommand("UPDATE [GeneralLedgerNextID] SET [GLNextIDTransactionTypeID]=?, [GLNextIDLocationID]=?, [GLNextID]=?  WHERE [PKGLNextID] = ?", False)
            If updCmd.IDbCommand.Parameters.Count = 0 Then
                updCmd.IDbCommand.Parameters.Add(New SqlCeParameter("GLNextIDTransactionTypeID", SqlDbType.Int))
                updCmd.IDbCommand.Parameters.Add(New SqlCeParameter("GLNextIDLocationID", SqlDbType.Int))
                updCmd.IDbCommand.Parameters.Add(New SqlCeParameter("GLNextID", SqlDbType.Int))
                updCmd.IDbCommand.Parameters.Add(New SqlCeParameter("PKGLNextID", SqlDbType.UniqueIdentifier))
            End If
            updCmd.SetParameter(0, rowGeneralLedgerNextID("GLNextIDTransactionTypeID"))
            updCmd.SetParameter(1, rowGeneralLedgerNextID("GLNextIDLocationID"))
            updCmd.SetParameter(2, rowGeneralLedgerNextID("GLNextID"))
            updCmd.SetParameter(3, rowGeneralLedgerNextID("PKGLNextID"))
            updCmd.ExecuteStmt()
            OnGeneralLedgerNextIDUpdated(New GeneralLedgerNextIDEventArgs(rowGeneralLedgerNextID, System.Data.StatementType.Update))

            EndLevelGeneralledgernextid()
        End Sub

        ''' <summary>
        ''' Gx_mode is set to Delete before AfterConfirm so Updating handlers see
        ''' StatementType.Delete; the key is taken from the copy of the original row made by
        ''' ReadRow.
        ''' </summary>
        Private Sub Delete()
            Gx_mode = System.Data.StatementType.Delete

            AfterConfirmGeneralledgernextid()

            Dim delCmd As ReadWriteCommand
            delCmd = connDefault.GetNewCommand("DELETE FROM [GeneralLedgerNextID]  WHERE [PKGLNextID] = ?", False)
            If delCmd.IDbCommand.Parameters.Count = 0 Then

                delCmd.IDbCommand.Parameters.Add(New SqlCeParameter("PKGLNextID", SqlDbType.UniqueIdentifier))
            End If
            ' NoRecordFound is added to the command's error mask before the DELETE runs.
            delCmd.ErrorMask = delCmd.ErrorMask Or ErrorMask.NoRecordFound
            delCmd.SetParameter(0, rowGeneralLedgerNextID("PKGLNextID"))
            delCmd.ExecuteStmt()

            OnGeneralLedgerNextIDUpdated(New GeneralLedgerNextIDEventArgs(rowGeneralLedgerNextID, System.Data.StatementType.Delete))

            ' Marks the working copy deleted, then runs EndLevel with Gx_mode held at Delete and
            ' restores the mode saved in sMode131.
            rowGeneralLedgerNextID.Delete()
            sMode131 = Gx_mode
            Gx_mode = System.Data.StatementType.Delete
            EndLevelGeneralledgernextid()
            Gx_mode = sMode131
        End Sub

        ''' <summary>
        ''' Clears IsModified after each insert, update or delete.
        ''' </summary>
        Private Sub EndLevelGeneralledgernextid()

            IsModified = 0

        End Sub

        Dim GeneralLedgerNextIDSelect5 As IDataReader
        Private cmGeneralLedgerNextIDSelect5 As ReadWriteCommand
        Private m_WhereString As String
        ''' <summary>
        ''' Runs the key query into the shared select command and reader; startRow and maxRows are
        ''' applied afterwards by LoadDataGeneralledgernextid, not in SQL. RcdFound131 is cleared
        ''' first so ScanLoad sets it only when a row is present.
        ''' </summary>
        Private Sub ScanByPKGLNextID(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = " WHERE TM1.[PKGLNextID] = ?"

            Dim commandText As String = "SELECT " + m_SelectString131 + "  FROM [GeneralLedgerNextID] TM1" + m_WhereString + "  ORDER BY TM1.[PKGLNextID] "
            cmGeneralLedgerNextIDSelect5 = connDefault.GetNewCommand(commandText, False)

            If cmGeneralLedgerNextIDSelect5.IDbCommand.Parameters.Count = 0 Then
                cmGeneralLedgerNextIDSelect5.IDbCommand.Parameters.Add(New SqlCeParameter("PKGLNextID", SqlDbType.UniqueIdentifier))
            End If

            cmGeneralLedgerNextIDSelect5.SetParameter(0, rowGeneralLedgerNextID("PKGLNextID"))
            GeneralLedgerNextIDSelect5 = cmGeneralLedgerNextIDSelect5.FetchData()

            RcdFound131 = 0
            ScanLoadGeneralledgernextid()
        End Sub

        ''' <summary>
        ''' Same as ScanByPKGLNextID but filtered on transaction type; the results stay ordered by
        ''' PKGLNextID, so a given page holds the same rows while the data is unchanged.
        ''' </summary>
        Private Sub ScanByGLNextIDTransactionTypeID(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = " WHERE TM1.[GLNextIDTransactionTypeID] = ?"

            Dim commandText As String = "SELECT " + m_SelectString131 + "  FROM [GeneralLedgerNextID] TM1" + m_WhereString + "  ORDER BY TM1.[PKGLNextID] "
            cmGeneralLedgerNextIDSelect5 = connDefault.GetNewCommand(commandText, False)

            If cmGeneralLedgerNextIDSelect5.IDbCommand.Parameters.Count = 0 Then
                cmGeneralLedgerNextIDSelect5.IDbCommand.Parameters.Add(New SqlCeParameter("GLNextIDTransactionTypeID", SqlDbType.Int))
            End If

            cmGeneralLedgerNextIDSelect5.SetParameter(0, rowGeneralLedgerNextID("GLNextIDTransactionTypeID"))
            GeneralLedgerNextIDSelect5 = cmGeneralLedgerNextIDSelect5.FetchData()

            RcdFound131 = 0
            ScanLoadGeneralledgernextid()
        End Sub

        ''' <summary>
        ''' Filters on both columns, adding and binding the two parameters in the order of the ?
        ''' markers.
        ''' </summary>
        Private Sub ScanByGLNextIDTransactionTypeIDGLNextIDLocationID(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = " WHERE TM1.[GLNextIDTransactionTypeID] = ? and TM1.[GLNextIDLocationID] = ?"

            Dim commandText As String = "SELECT " + m_SelectString131 + "  FROM [GeneralLedgerNextID] TM1" + m_WhereString + "  ORDER BY TM1.[PKGLNextID] "
            cmGeneralLedgerNextIDSelect5 = connDefault.GetNewCommand(commandText, False)

            If cmGeneralLedgerNextIDSelect5.IDbCommand.Parameters.Count = 0 Then
                cmGeneralLedgerNextIDSelect5.IDbCommand.Parameters.Add(New SqlCeParameter("GLNextIDTransactionTypeID", SqlDbType.Int))
                cmGeneralLedgerNextIDSelect5.IDbCommand.Parameters.Add(New SqlCeParameter("GLNextIDLocationID", SqlDbType.Int))
            End If

            cmGeneralLedgerNextIDSelect5.SetParameter(0, rowGeneralLedgerNextID("GLNextIDTransactionTypeID"))
            cmGeneralLedgerNextIDSelect5.SetParameter(1, rowGeneralLedgerNextID("GLNextIDLocationID"))
            GeneralLedgerNextIDSelect5 = cmGeneralLedgerNextIDSelect5.FetchData()

            RcdFound131 = 0
            ScanLoadGeneralledgernextid()
        End Sub

        ''' <summary>
        ''' Unfiltered scan of the whole table: the empty WHERE string leaves only the ORDER BY, and
        ''' the command takes no parameters.
        ''' </summary>
        Private Sub ScanStartGeneralledgernextid(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = ""

            Dim commandText As String = "SELECT " + m_SelectString131 + "  FROM [GeneralLedgerNextID] TM1" + m_WhereString + "  ORDER BY TM1.[PKGLNextID] "
            cmGeneralLedgerNextIDSelect5 = connDefault.GetNewCommand(commandText, False)
            GeneralLedgerNextIDSelect5 = cmGeneralLedgerNextIDSelect5.FetchData()

            RcdFound131 = 0
            ScanLoadGeneralledgernextid()

        End Sub

        ''' <summary>
        ''' Advances the reader, records in HasMoreRows whether a row is now current, and copies
        ''' that row into the working row.
        ''' </summary>
        Private Sub ScanNextGeneralledgernextid()
            cmGeneralLedgerNextIDSelect5.HasMoreRows = GeneralLedgerNextIDSelect5.Read()
            RcdFound131 = 0
            ScanLoadGeneralledgernextid()
        End Sub

        ''' <summary>
        ''' Advances without copying any columns, so skipped rows never reach the working row;
        ''' RcdFound131 tells the caller whether a row is now current.
        ''' </summary>
        Private Sub SkipNextGeneralledgernextid()
            cmGeneralLedgerNextIDSelect5.HasMoreRows = GeneralLedgerNextIDSelect5.Read()
            RcdFound131 = 0
            If cmGeneralLedgerNextIDSelect5.HasMoreRows Then
                RcdFound131 = 1
            End If
        End Sub

        ''' <summary>
        ''' Copies the current reader row into the working row by ordinal when HasMoreRows is set;
        ''' otherwise RcdFound131 stays at the 0 its caller set.
        ''' </summary>
        Private Sub ScanLoadGeneralledgernextid()
            Gx_mode = System.Data.StatementType.Select
            If cmGeneralLedgerNextIDSelect5.HasMoreRows Then
                RcdFound131 = 1
                rowGeneralLedgerNextID("PKGLNextID") = dsDefault.Db.GetGuid(GeneralLedgerNextIDSelect5, 0)
                rowGeneralLedgerNextID("GLNextIDTransactionTypeID") = dsDefault.Db.GetInt32(GeneralLedgerNextIDSelect5, 1)
                rowGeneralLedgerNextID("GLNextIDLocationID") = dsDefault.Db.GetInt32(GeneralLedgerNextIDSelect5, 2)
                rowGeneralLedgerNextID("GLNextID") = dsDefault.Db.GetInt32(GeneralLedgerNextIDSelect5, 3)

            End If
        End Sub

        ''' <summary>
        ''' Closes the shared reader; LoadDataGeneralledgernextid calls this once, after loading
        ''' ends.
        ''' </summary>
        Private Sub ScanEndGeneralledgernextid()
            GeneralLedgerNextIDSelect5.Close()
        End Sub

        ''' <summary>
        ''' Passes the working row and the current Gx_mode to Updating handlers before each write
        ''' statement.
        ''' </summary>
        Private Sub AfterConfirmGeneralledgernextid()
            OnGeneralLedgerNextIDUpdating(New GeneralLedgerNextIDEventArgs(rowGeneralLedgerNextID, Gx_mode))
        End Sub

        Private Sub CreateNewRowGeneralledgernextid()
            rowGeneralLedgerNextID = GeneralLedgerNextIDSet.GeneralLedgerNextID.NewGeneralLedgerNextIDRow()        
        End Sub

        ''' <summary>
        ''' Loads the whole table between BeginLoadData and EndLoadData, then puts
        ''' EnforceConstraints back to the value it had before the load.
        ''' </summary>
        Private Sub LoadChildGeneralledgernextid(ByVal startRow As Integer, ByVal maxRows As Integer)
            CreateNewRowGeneralledgernextid()
            Dim constrainstEnforced As Boolean = GeneralLedgerNextIDSet.EnforceConstraints
            GeneralLedgerNextIDSet.GeneralLedgerNextID.BeginLoadData()
            ScanStartGeneralledgernextid(startRow, maxRows)
            LoadDataGeneralledgernextid(startRow, maxRows)
            GeneralLedgerNextIDSet.GeneralLedgerNextID.EndLoadData()
            GeneralLedgerNextIDSet.EnforceConstraints = constrainstEnforced
        End Sub

        ''' <summary>
        ''' Example with startRow 2 and maxRows 3 on five rows: the scan leaves row 1 current, two
        ''' skips make row 3 current, ScanLoad copies it, and the loop adds rows 3, 4 and 5 before
        ''' the counter reaches 3. With maxRows -1 the counter never matches, so loading stops only
        ''' when the reader runs out.
        ''' </summary>
        Private Sub LoadDataGeneralledgernextid(ByVal startRow As Integer, ByVal maxRows As Integer)
            While RcdFound131 <> 0 AndAlso startRow > 0
                SkipNextGeneralledgernextid()
                startRow = startRow - 1
            End While
            Dim recordCounter As Integer = 0
            ' When startRow is at or past the number of rows, RcdFound131 is already 0 here and
            ' nothing is added.
            If RcdFound131 <> 0 Then
                ScanLoadGeneralledgernextid()
                While RcdFound131 <> 0 AndAlso recordCounter <> maxRows
                    recordCounter = recordCounter + 1
                    LoadRowGeneralledgernextid()
                    CreateNewRowGeneralledgernextid()
                    ScanNextGeneralledgernextid()
                End While
            End If
            ' The loop ends with RcdFound131 at 0 whenever the reader ran out, so it is set back
            ' to 1 when any row was added; FillByPKGLNextID builds its result on this.
            If recordCounter > 0 Then
                RcdFound131 = 1
            End If
            ScanEndGeneralledgernextid()
        End Sub

        ''' <summary>
        ''' Same bracketing as LoadChildGeneralledgernextid, but the caller has already created the
        ''' working row with the key to search for, so no row is created here.
        ''' </summary>
        Private Sub LoadByPKGLNextID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim constrainstEnforced As Boolean = GeneralLedgerNextIDSet.EnforceConstraints
            GeneralLedgerNextIDSet.GeneralLedgerNextID.BeginLoadData()
            ScanByPKGLNextID(startRow, maxRows)
            LoadDataGeneralledgernextid(startRow, maxRows)
            GeneralLedgerNextIDSet.GeneralLedgerNextID.EndLoadData()
            GeneralLedgerNextIDSet.EnforceConstraints = constrainstEnforced
        End Sub

        ''' <summary>
        ''' Uses the transaction type and location already placed in the working row by the calling
        ''' fill.
        ''' </summary>
        Private Sub LoadByGLNextIDTransactionTypeIDGLNextIDLocationID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim constrainstEnforced As Boolean = GeneralLedgerNextIDSet.EnforceConstraints
            GeneralLedgerNextIDSet.GeneralLedgerNextID.BeginLoadData()
            ScanByGLNextIDTransactionTypeIDGLNextIDLocationID(startRow, maxRows)
            LoadDataGeneralledgernextid(startRow, maxRows)
            GeneralLedgerNextIDSet.GeneralLedgerNextID.EndLoadData()
            GeneralLedgerNextIDSet.EnforceConstraints = constrainstEnforced
        End Sub

        ''' <summary>
        ''' Uses the transaction type already placed in the working row by the calling fill.
        ''' </summary>
        Private Sub LoadByGLNextIDTransactionTypeID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim constrainstEnforced As Boolean = GeneralLedgerNextIDSet.EnforceConstraints
            GeneralLedgerNextIDSet.GeneralLedgerNextID.BeginLoadData()
            ScanByGLNextIDTransactionTypeID(startRow, maxRows)
            LoadDataGeneralledgernextid(startRow, maxRows)
            GeneralLedgerNextIDSet.GeneralLedgerNextID.EndLoadData()
            GeneralLedgerNextIDSet.EnforceConstraints = constrainstEnforced
        End Sub

        Private Sub AddRowGeneralledgernextid()
            GeneralLedgerNextIDSet.GeneralLedgerNextID.AddGeneralLedgerNextIDRow(rowGeneralLedgerNextID)
        End Sub

#Region "Handle CUD Events from command objects"
        ''' <summary>
        ''' Raises Updated only when a handler is attached; GeneralLedgerNextIDUpdatedEvent is the
        ''' backing delegate field Visual Basic creates for the event.
        ''' </summary>
        Private Sub OnGeneralLedgerNextIDUpdated(ByVal e As GeneralLedgerNextIDEventArgs)
            If Not GeneralLedgerNextIDUpdatedEvent Is Nothing Then
                RaiseEvent GeneralLedgerNextIDUpdated(Me, e)
            End If
        End Sub

        ''' <summary>
        ''' Raises Updating only when a handler is attached, checking the event's backing delegate
        ''' field in the same way.
        ''' </summary>
        Private Sub OnGeneralLedgerNextIDUpdating(ByVal e As GeneralLedgerNextIDEventArgs)
            If Not GeneralLedgerNextIDUpdatingEvent Is Nothing Then
                RaiseEvent GeneralLedgerNextIDUpdating(Me, e)
            End If
        End Sub
#End Region
#Region "Originally generated Members"

        ''' <summary>
        ''' Thrown by Fill when no row has the requested key.
        ''' </summary>
        <Serializable()> _
        Public Class GeneralLedgerNextIDNotFoundException
            Inherits DataNotFoundException

            Public Sub New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub

            ''' <summary>
            ''' Deserialization constructor, needed so the Serializable exception can be rebuilt
            ''' from serialized data.
            ''' </summary>
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class

        ''' <summary>
        ''' Thrown by InsertGeneralledgernextid when a row with the same key already exists.
        ''' </summary>
        <Serializable()> _
        Public Class GeneralLedgerNextIDDuplicateKeyException
            Inherits DuplicateKeyException

            Public Sub New()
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
        ''' Carries the affected row and the statement type to Updating and Updated handlers; for
        ''' deletes the row is the copy holding the original values.
        ''' </summary>
        Public Class GeneralLedgerNextIDEventArgs
            Inherits System.EventArgs

            Private m_statementType As System.Data.StatementType
            Private m_dataRow As GeneralLedgerNextIDDataSet.GeneralLedgerNextIDRow

            Public Sub New(ByVal row As GeneralLedgerNextIDDataSet.GeneralLedgerNextIDRow, ByVal statementType As System.Data.StatementType)
                m_dataRow = row
                m_statementType = statementType
            End Sub

            Public ReadOnly Property StatementType() As System.Data.StatementType
                Get
                    Return m_statementType 
                End Get
            End Property

            ''' <summary>
            ''' Settable, so a handler can replace the row object held by these arguments.
            ''' </summary>
            Public Property Row() As GeneralLedgerNextIDDataSet.GeneralLedgerNextIDRow
                Get
                    Return m_dataRow
                End Get
                Set(ByVal Value As GeneralLedgerNextIDDataSet.GeneralLedgerNextIDRow)
                    m_dataRow = Value
                End Set
            End Property
        End Class
        ''' <summary>
        ''' Signature shared by the Updating and Updated events.
        ''' </summary>
        Public Delegate Sub GeneralLedgerNextIDUpdateEventHandler(ByVal sender As Object, ByVal e As GeneralLedgerNextIDEventArgs)
#End Region

#Region "Housekeeping"

        ''' <summary>
        ''' Disposes the DataStore created by InitializeMembers; the fill, count and update methods
        ''' call this, mostly from a Finally block, so the store does not outlive the call.
        ''' </summary>
        Protected Sub Cleanup()
            dsDefault.Dispose()
        End Sub

#End Region

#Region "Initialization"

        ''' <summary>
        ''' 0 or 1: whether the last scan or lookup left a row current or loaded.
        ''' </summary>
        Dim RcdFound131 As Short
        ''' <summary>
        ''' Statement type of the current step, passed to Updating and Updated handlers.
        ''' </summary>
        Dim Gx_mode As System.Data.StatementType
        ''' <summary>
        ''' Holds Gx_mode while it is changed temporarily, so the previous mode can be restored.
        ''' </summary>
        Dim sMode131 As System.Data.StatementType
        Dim scmdbuf As String
        Dim dsDefault As Deklarit.Data.DataStore
        Dim recordCount As Integer
        ''' <summary>
        ''' Original column values captured by ReadRowGeneralledgernextid for the row being written.
        ''' </summary>
        Dim m__GLNextIDTransactionTypeIDOriginal As Object
        Dim m__GLNextIDLocationIDOriginal As Object
        Dim m__GLNextIDOriginal As Object
        ''' <summary>
        ''' True when the row being written has state Deleted.
        ''' </summary>
        Dim _Gxremove As Boolean
        Dim IsModified As Short
        Dim connDefault As Deklarit.Data.ReadWriteConnection
        Dim resourceManager As System.Resources.ResourceManager
        Dim resourceManagerTables As System.Resources.ResourceManager

        ''' <summary>
        ''' Resets the working fields and picks up the thread's transaction: when Transaction is
        ''' unset, the IDbTransaction stored in the thread's named data slot is used, and it stays
        ''' Nothing when the slot is empty.
        ''' </summary>
        Private Sub Initialize()
            resourceManager = Deklarit.Utils.ResourceManager.Instance
            ' Table display names used in messages come from the 'Tables' resources of the
            ' executing assembly.
            resourceManagerTables = New System.Resources.ResourceManager("Tables", Reflection.Assembly.GetExecutingAssembly())
            RcdFound131 = 0
            scmdbuf = ""
            recordCount = 0
            _Gxremove = False
            m__GLNextIDTransactionTypeIDOriginal = New Object
            m__GLNextIDLocationIDOriginal = New Object
            m__GLNextIDOriginal = New Object
            IsModified = 0
            m_WhereString = ""

            If Transaction Is Nothing Then
                Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
            End If
        End Sub

#End Region

    End Class

End Namespace
