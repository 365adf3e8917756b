' Moves rows of the PhoneType table between SQL Server and a PhoneTypeDataSet. The Fill overloads,
' FillByPhoneTypeGUID and FillPage read rows, GetRecordCount counts them, and Update writes added,
' changed and deleted rows back. Each public method that reaches the database first calls
' InitializeMembers to build a fresh DataStore and reset the shared fields, gets a connection
' bound to the current transaction, and ends by calling Cleanup. Reads go through a scan pipeline
' (ScanStartPhonetype or ScanByPhoneTypeGUID, then ScanLoad, ScanNext and ScanEnd) that fills the
' shared rowPhoneType and appends it to the set. Writes walk each changed row, recheck it against
' the database under an update lock, raise PhoneTypeUpdating and PhoneTypeUpdated, and commit or
' roll back all rows together.
Option Strict On
Option Explicit On 

Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.EnterpriseLibrary.Data.Configuration
Imports Deklarit.Utils.CultureUtil
Imports System
Imports System.Configuration
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlTypes
Imports System.Globalization
Imports System.Reflection
Imports System.Resources
Imports System.Runtime.Serialization
Imports System.Threading

Namespace MPBF.SQL
' SQL Server 2005 Handler
' Use Microsoft Enterprise Library Configuration
    Public Class PhoneTypeDataAdapter
        Implements IDataAdapter, IPhoneTypeDataAdapter

#Region "GX Generated Code"

#Region "Members"

        ''' <summary>
        ''' The data set being filled or updated. InitializeMembers replaces it with a new empty
        ''' set, then the Fill, FillPage, FillByPhoneTypeGUID and Update methods point it at the
        ''' caller's set, and the load helpers add rows to its PhoneType table.
        ''' </summary>
        Private PhoneTypeSet As PhoneTypeDataSet

        ''' <summary>
        ''' Transaction passed to GetReadWriteConnection. When it is not set explicitly, Initialize
        ''' takes it from the thread's named data slot, and it then persists across later calls on
        ''' the same adapter.
        ''' </summary>
        Private daCurrentTransaction As IDbTransaction

        ' the current (row) record
        Private rowPhoneType As PhoneTypeDataSet.PhoneTypeRow

        ' Fill Data Parameters
        Private fillDataParameters As DbParameter()

        ''' <summary>
        ''' Column list shared by every scan query; its order fixes the reader ordinals 0, 1 and 2
        ''' used in ScanLoadPhonetype.
        ''' </summary>
        Private ReadOnly m_SelectString121 As String = _
                "TM1.[PhoneTypeGUID], TM1.[IsMobilePhoneType], TM1.[PhoneType]"

#End Region
#Region "Members - Variables"

        ''' <summary>
        ''' Set to 1 when the last lookup or scan step read a row and to 0 otherwise;
        ''' FillByPhoneTypeGUID returns False when it is 0.
        ''' </summary>
        Private RcdFound121 As Short
        ''' <summary>
        ''' Reset to 0 by Initialize and after each write by EndLevelPhonetype.
        ''' </summary>
        Private IsModified As Short

        ''' <summary>
        ''' Holds the last COUNT(*) result from GetInternalRecordCount.
        ''' </summary>
        Private recordCount As Integer
        ''' <summary>
        ''' SQL text built by the scan methods before it is handed to GetCommand.
        ''' </summary>
        Private scmdbuf As String
        ''' <summary>
        ''' WHERE clause spliced into the scan SQL; it is empty for a full-table scan.
        ''' </summary>
        Private m_WhereString As String
        ''' <summary>
        ''' True while the row being written was deleted in the data set; Update then routes it to
        ''' Delete instead of UpdatePhonetype.
        ''' </summary>
        Private _Gxremove As Boolean

#End Region

        ''' <summary>
        ''' Resets state for a new operation: a fresh empty data set, fields cleared by Initialize,
        ''' and a new DataStore for the SQL Server 2005 handler with the configured connection
        ''' string and the transaction slot name. It must run before any use of dsDefault, because
        ''' Cleanup disposes the previous DataStore.
        ''' </summary>
        Private Sub InitializeMembers()

            PhoneTypeSet = New PhoneTypeDataSet

            Initialize()
            dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", _
                Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

        End Sub

#Region "Transaction"

        ''' <summary>
        ''' Lets a caller enlist the adapter in an existing transaction. The value survives
        ''' InitializeMembers, because Initialize only fills it from the thread slot when it is
        ''' Nothing.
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

#Region "IDataAdapter"
        ''' <summary>
        ''' Indicates how to translate the source table or columns for the DataTable.
        ''' </summary>
        Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
            Get
                ' The mapping action is fixed: the getter always returns Passthrough and the
                ' setter discards the value.
                Return System.Data.MissingMappingAction.Passthrough
            End Get
            Set(ByVal Value As System.Data.MissingMappingAction)
            End Set
        End Property
        ''' <summary>
        '''  Indicates how to translate a source table if the table is not present in the DataSet.
        ''' </summary>
        Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
            Get
                ' Always returns Ignore; assignments are dropped.
                Return System.Data.MissingSchemaAction.Ignore
            End Get
            Set(ByVal Value As System.Data.MissingSchemaAction)
            End Set
        End Property

        Public ReadOnly Property TableMappings() As ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
            Get
                ' A new empty collection is returned on each call, so mappings added to it are not
                ' kept.
                Return New DataTableMappingCollection
            End Get
        End Property

        ''' <summary>
        ''' Reads no schema from the database and ignores schemaType. It returns the data set's
        ''' existing tables as an array; an empty data set gives an upper bound of -1, which is an
        ''' empty array.
        ''' </summary>
        Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema

            Dim tables As DataTable()
            tables = New DataTable(dataSet.Tables.Count - 1) {}
            dataSet.Tables.CopyTo(tables, 0)
            Return tables

        End Function
#End Region

        ''' <summary>
        ''' Takes the key from the PhoneTypeGUID column of the record and delegates to the Guid
        ''' overload; the column must hold a Guid or the cast throws.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As PhoneTypeDataSet, _
            ByVal dataRecord As IDataRecord) As Integer

            Return Fill(dataSet, CType(dataRecord("PhoneTypeGUID"), System.Guid))
        End Function

        ''' <summary>
        ''' Same as the IDataRecord overload, but reads the key from a DataRow.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As PhoneTypeDataSet, _
            ByVal dataRecord As DataRow) As Integer

            Return Fill(dataSet, CType(dataRecord("PhoneTypeGUID"), System.Guid))
        End Function

        ''' <summary>
        ''' Loads the single row with this key into dataSet and turns a missing row into
        ''' PhoneTypeNotFoundException, whose message is the 'inex' resource format filled with the
        ''' table's display name. Returns 0 when the row is found, not a row count.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As PhoneTypeDataSet, _
            ByVal phoneTypeGUID As System.Guid) As Integer Implements IPhoneTypeDataAdapter.Fill

            If Not FillByPhoneTypeGUID(dataSet, phoneTypeGUID) Then
                Throw New PhoneTypeNotFoundException(String.Format(CultureInfo.InvariantCulture, m_resourceManager.GetString("inex"), resourceManagerTables.GetString("Phone Type")))
            Else
                Return 0
            End If
        End Function

        ''' <summary>
        ''' When fill parameters exist and the first one has a value, loads only that key through
        ''' the Guid overload, so a missing key throws. Otherwise it loads every row of the table.
        ''' Returns 0 in both cases.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As PhoneTypeDataSet) As Integer Implements IPhoneTypeDataAdapter.Fill

            If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then

                ' The value is parsed from its string form, so it must be text the Guid
                ' constructor accepts.
                Fill(dataSet, New System.Guid(fillDataParameters(0).Value.ToString()))

            Else
                ' Fill using internal connection
                Try
                    ' InitializeMembers runs inside the Try, so Cleanup runs even if setup fails.
                    InitializeMembers()
                    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                    ' Replaces the fresh set made by InitializeMembers with the caller's set, so
                    ' the rows land there.
                    PhoneTypeSet = dataSet

                    ' startRow 0 with maxRows -1 requests the unpaged full scan.
                    LoadChildPhonetype(0, -1)
                    ' Marks the loaded rows Unchanged, so a later Update does not insert them
                    ' again.
                    dataSet.AcceptChanges()

                Finally
                    Cleanup()
                End Try

            End If
            Return 0
        End Function

#Region "Select By Primary Keys"

        ''' <summary>
        ''' Looks up one row by key. A template row carries the key into ScanByPhoneTypeGUID, whose
        ''' reader fills that row and adds it to the set. Returns True when RcdFound121 shows a row
        ''' was read.
        ''' </summary>
        Public Overridable Function FillByPhoneTypeGUID(ByVal dataSet As PhoneTypeDataSet, _
            ByVal phoneTypeGUID As System.Guid) As Boolean Implements IPhoneTypeDataAdapter.FillByPhoneTypeGUID

            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                PhoneTypeSet = dataSet

                ' The row is created but not added; it supplies the key parameter until
                ' LoadDataPhonetype adds it to the table.
                rowPhoneType = PhoneTypeSet.PhoneType.NewPhoneTypeRow()
                rowPhoneType.PhoneTypeGUID = phoneTypeGUID


                ' maxRows -1 means the query gets no TOP clause.
                LoadByPhoneTypeGUID(0, -1)
                dataSet.AcceptChanges()

            Finally

                Cleanup()

            End Try

            ' RcdFound121 is read after Cleanup, which only disposes the DataStore and leaves this
            ' field unchanged.
            If (RcdFound121 = 0) Then
                Return False
            End If
            Return True
        End Function
#End Region

#Region "ADO.NET Methods (Fill and Update)"

        Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IPhoneTypeDataAdapter.Fill

            ' A DataSet that is not a PhoneTypeDataSet is filled through a new PhoneTypeDataSet and merged.
            If dataSet Is Nothing Then
                Throw New ArgumentNullException("dataSet")
            End If
            ' A typed set is filled in place; any other DataSet goes through a new typed set.
            PhoneTypeSet = TryCast(dataSet, PhoneTypeDataSet)

            If Not (PhoneTypeSet Is Nothing) Then

                Return Fill(PhoneTypeSet)

            Else
                PhoneTypeSet = New PhoneTypeDataSet
                Fill(PhoneTypeSet)
                ' Merge adds the PhoneType table to the caller's DataSet if it lacks one.
                dataSet.Merge(PhoneTypeSet)
                Return 0
            End If

        End Function

        ''' <summary>
        ''' Loads up to maxRows rows after skipping startRow rows, in PhoneTypeGUID order. For
        ''' example, startRow 20 with maxRows 10 asks for row numbers 21 to 30. startRow 0 uses TOP
        ''' instead, and a negative maxRows loads all rows. Returns 0, not the number of rows
        ''' loaded.
        ''' </summary>
        Public Overridable Function FillPage(ByVal dataSet As PhoneTypeDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IPhoneTypeDataAdapter.FillPage

            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                PhoneTypeSet = dataSet


                LoadChildPhonetype(startRow, maxRows)
                dataSet.AcceptChanges()

            Finally
                Cleanup()
            End Try
            Return 0

        End Function

        ''' <summary>
        ''' Returns the number of rows in the table, opening and disposing its own DataStore around
        ''' the count.
        ''' </summary>
        Public Overridable Function GetRecordCount() As Integer Implements IPhoneTypeDataAdapter.GetRecordCount

            Try
                InitializeMembers()
                Return GetInternalRecordCount()
            Finally
                Cleanup()
            End Try

        End Function

        ''' <summary>
        ''' Needs InitializeMembers to have run first. It reads the first column of the COUNT(*)
        ''' result, and a NULL gives 0.
        ''' </summary>
        Private Function GetInternalRecordCount() As Integer

            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            ' NOLOCK reads without taking shared locks, so the count can include uncommitted rows.
            cmPhoneTypeSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [PhoneType] WITH (NOLOCK) ", False)

            PhoneTypeSelect1 = cmPhoneTypeSelect1.FetchData

            If PhoneTypeSelect1.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = PhoneTypeSelect1.GetInt32(0)
            End If
            PhoneTypeSelect1.Close()
            Return recordCount

        End Function

        ''' <summary>
        ''' Creates once, and then keeps returning, a one-element array holding a Guid parameter
        ''' named PhoneTypeGUID. Setting its Value makes the parameterless Fill load only that row.
        ''' </summary>
        Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters

            If fillDataParameters Is Nothing Then
                Dim spbf As DbProviderFactory

                ' Built through the SqlClient provider factory, the same provider name given to
                ' the DataStore.
                spbf = DbProviderFactories.GetFactory("System.Data.SqlClient")

                Dim prophoneTypeGUID As DbParameter

                prophoneTypeGUID = spbf.CreateParameter
                prophoneTypeGUID.ParameterName = "PhoneTypeGUID"
                prophoneTypeGUID.DbType = DbType.Guid

                fillDataParameters = New DbParameter(0) {prophoneTypeGUID}
            End If

            Return fillDataParameters

        End Function

        ''' <summary>
        ''' Writes every changed row of the PhoneType table inside one transaction begun on the
        ''' connection. Added rows are inserted, deleted rows are deleted and other changed rows are
        ''' updated. Any exception rolls back the whole batch and is rethrown; success commits and
        ''' then accepts the changes. A DataSet that is not a PhoneTypeDataSet throws
        ''' ArgumentException with the 'nulldset' message. Returns 0.
        ''' </summary>
        Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update, IPhoneTypeDataAdapter.Update

            InitializeMembers()
            PhoneTypeSet = TryCast(dataSet, PhoneTypeDataSet)
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            If Not (PhoneTypeSet Is Nothing) Then

                Try
                    connDefault.BeginTransaction()

                    ' The loop variable is the shared field rowPhoneType, so every helper below
                    ' works on the current row.
                    For Each rowPhoneType In PhoneTypeSet.PhoneType

                        ' Unchanged rows are skipped.
                        If Helpers.IsRowChanged(rowPhoneType) Then

                            ' Must run first: it records the original values used by the
                            ' concurrency check and sets _Gxremove.
                            ReadRowPhonetype()

                            If rowPhoneType.RowState = DataRowState.Added Then
                                InsertPhonetype()
                            Else

                                If _Gxremove Then
                                    Delete()
                                Else
                                    UpdatePhonetype()
                                End If

                            End If
                        End If
                    Next

                    connDefault.Commit()
                    ' Accepting after the commit drops the deleted rows from the set and marks the
                    ' rest Unchanged.
                    dataSet.AcceptChanges()

                Catch ex As Exception
                    ' Rollback happens before the Finally block disposes the DataStore in Cleanup.
                    connDefault.Rollback()
                    Throw
                Finally
                    Cleanup()
                End Try

            Else
                Cleanup()
                Throw New ArgumentException(m_resourceManager.GetString("nulldset"))
            End If

            Return 0
        End Function

#End Region

#Region "Row Handler"

#Region "Member Functions"

        ''' <summary>
        ''' Adds the row filled by the scan to the table.
        ''' </summary>
        Private Sub LoadRowPhonetype()

            AddRowPhonetype()

        End Sub

        ''' <summary>
        ''' Prepares the current row for writing. It derives Gx_mode from the RowState, captures the
        ''' column values the database should still hold, and flags deletions. An added row has no
        ''' original version, so its current values are stored instead.
        ''' </summary>
        Private Sub ReadRowPhonetype()

            Gx_mode = Utils.Mode.FromRowState(rowPhoneType.RowState)

            If rowPhoneType.RowState <> DataRowState.Added Then

                m__IsMobilePhoneTypeOriginal = rowPhoneType("IsMobilePhoneType", DataRowVersion.Original)

                m__PhoneTypeOriginal = rowPhoneType("PhoneType", DataRowVersion.Original)

            Else
                m__IsMobilePhoneTypeOriginal = rowPhoneType("IsMobilePhoneType")

                m__PhoneTypeOriginal = rowPhoneType("PhoneType")

            End If

            _Gxremove = (rowPhoneType.RowState = DataRowState.Deleted)

            If _Gxremove Then
                ' Reading a Deleted row's current values throws in ADO.NET, so the later steps
                ' work on the row returned by CloneOriginalDataRow instead and read its key from
                ' there.
                rowPhoneType = CType(Utils.DataSetUtil.CloneOriginalDataRow(rowPhoneType), PhoneTypeDataSet.PhoneTypeRow)
            End If


        End Sub

        ''' <summary>
        ''' Rejects a row whose key is Guid.Empty with EmptyNotAllowedException. Inserts and updates
        ''' call it; Delete does not.
        ''' </summary>
        Private Sub CheckExtendedTablePhonetype()

            If System.Guid.Empty.Equals(rowPhoneType.PhoneTypeGUID) Then
                Throw New EmptyNotAllowedException(String.Format(m_resourceManager.GetString("notnullempty"), "Phone Type GUID"))
            End If

        End Sub

        ''' <summary>
        ''' Reads the row whose key matches the current row and copies its three columns into
        ''' rowPhoneType, setting RcdFound121 to 1 or 0.
        ''' </summary>
        Private Sub GetByPrimaryKey()

            Dim cm As ReadWriteCommand

            cm = connDefault.GetCommand("SELECT [PhoneTypeGUID], [IsMobilePhoneType], [PhoneType] FROM [PhoneType] WITH (NOLOCK) WHERE [PhoneTypeGUID] = @PhoneTypeGUID ", False)

            ' The parameter is added only to a command that has none, so a command that already
            ' holds it is reused as is; the value is set on every call.
            If cm.IDbCommand.Parameters.Count = 0 Then
                cm.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PhoneTypeGUID", DbType.Guid))

            End If
            cm.SetParameterGuid(0, rowPhoneType("PhoneTypeGUID"))

            Dim rdr As IDataReader

            rdr = cm.FetchData()

            If cm.HasMoreRows Then

                RcdFound121 = 1
                rowPhoneType("PhoneTypeGUID") = dsDefault.Db.GetGuidNE(rdr, 0)

                rowPhoneType("IsMobilePhoneType") = dsDefault.Db.GetBoolean(rdr, 1)

                rowPhoneType("PhoneType") = dsDefault.Db.GetString(rdr, 2)

                ' Gx accessed virtuals and control vars
                sMode121 = Gx_mode
                Gx_mode = StatementType.Select

                ' The mode is saved and restored, so the read leaves Gx_mode as the caller had it.
                Gx_mode = sMode121

            Else
                RcdFound121 = 0
            End If
            rdr.Close()

        End Sub

#End Region

#Region "Checks"

        ''' <summary>
        ''' Guards updates and deletes against concurrent changes. It rereads the row with UPDLOCK,
        ''' which holds an update lock until the transaction ends. It throws
        ''' PhoneTypeDataLockedException if the command reports a lock, and
        ''' PhoneTypeDataChangedException when the row is gone or either non-key column differs from
        ''' the value captured by ReadRowPhonetype. Inserts skip the check.
        ''' </summary>
        Private Sub CheckOptimisticConcurrencyPhonetype()

            If Gx_mode = StatementType.Insert Then
                Exit Sub
            End If


            Dim cm As ReadWriteCommand

            cm = connDefault.GetCommand("SELECT [PhoneTypeGUID], [IsMobilePhoneType], [PhoneType] FROM [PhoneType] WITH (UPDLOCK) WHERE [PhoneTypeGUID] = @PhoneTypeGUID ", False)

            If cm.IDbCommand.Parameters.Count = 0 Then
                cm.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PhoneTypeGUID", DbType.Guid))

            End If
            cm.SetParameterGuid(0, rowPhoneType("PhoneTypeGUID"))

            Dim rdr As IDataReader

            rdr = cm.FetchData()

            If cm.Locked Then
                rdr.Close()
                Throw New PhoneTypeDataLockedException(String.Format(CultureInfo.InvariantCulture, m_resourceManager.GetString("lock"), resourceManagerTables.GetString("PhoneType")))

            End If

            ' The empty Then branch is the passing case. For example, if the row was read with
            ' IsMobilePhoneType True and another user has since set it to False, Equals fails and
            ' the write is refused.
            If cm.HasMoreRows _
                AndAlso m__IsMobilePhoneTypeOriginal.Equals(dsDefault.Db.GetBoolean(rdr, 1)) _
                AndAlso Utils.StringUtil.ObjectStringEquals(m__PhoneTypeOriginal, dsDefault.Db.GetString(rdr, 2)) Then

            Else
                rdr.Close()
                Throw New PhoneTypeDataChangedException(String.Format(CultureInfo.InvariantCulture, m_resourceManager.GetString("waschg"), resourceManagerTables.GetString("PhoneType")))

            End If

            rdr.Close()
        End Sub
#End Region

#Region "Insert/Update/Delete"

        ''' <summary>
        ''' Inserts the current row. The concurrency check returns at once when Gx_mode is Insert;
        ''' the empty-key check and PhoneTypeUpdating both run before any SQL is sent.
        ''' </summary>
        Private Sub InsertPhonetype()

            CheckOptimisticConcurrencyPhonetype()
            CheckExtendedTablePhonetype()
            AfterConfirmPhonetype()

            Dim cm As ReadWriteCommand

            cm = connDefault.GetCommand("INSERT INTO [PhoneType] ([PhoneTypeGUID], [IsMobilePhoneType], [PhoneType]) " & _
                     "VALUES (@PhoneTypeGUID, @IsMobilePhoneType, @PhoneType)", False)

            If cm.IDbCommand.Parameters.Count = 0 Then
                cm.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PhoneTypeGUID", DbType.Guid))
                cm.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@IsMobilePhoneType", DbType.Boolean))
                ' PhoneType is sent as a fixed-length ANSI parameter of size 20.
                cm.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PhoneType", DbType.AnsiStringFixedLength, 20))

            End If
            ' With DuplicateKeyError in the mask, a key collision is read from DupKey after
            ' execution and raised as PhoneTypeDuplicateKeyException with the 'noupdate' message.
            cm.ErrorMask = cm.ErrorMask Or ErrorMask.DuplicateKeyError

            cm.SetParameterGuid(0, rowPhoneType("PhoneTypeGUID"))

            cm.SetParameter(1, rowPhoneType("IsMobilePhoneType"))

            cm.SetParameter(2, rowPhoneType("PhoneType"))

            cm.ExecuteStmt()

            If cm.DupKey Then
                Throw New PhoneTypeDuplicateKeyException(m_resourceManager.GetString("noupdate"))
            Else
                ' PhoneTypeUpdated fires only after an insert that hit no duplicate key.
                OnPhoneTypeUpdated(New PhoneTypeEventArgs(rowPhoneType, StatementType.Insert))
            End If

            EndLevelPhonetype()
        End Sub

        ''' <summary>
        ''' Updates the two non-key columns by key, after the concurrency check, the empty-key check
        ''' and PhoneTypeUpdating. The parameters are added with the value columns first and the key
        ''' last, matching the order of the SQL text.
        ''' </summary>
        Private Sub UpdatePhonetype()

            CheckOptimisticConcurrencyPhonetype()
            CheckExtendedTablePhonetype()
            AfterConfirmPhonetype()

            Dim cm As ReadWriteCommand

            cm = connDefault.GetCommand("UPDATE [PhoneType] SET [IsMobilePhoneType]=@IsMobilePhoneType, [PhoneType]=@PhoneType  " & _
                     "WHERE [PhoneTypeGUID] = @PhoneTypeGUID", False)

            If cm.IDbCommand.Parameters.Count = 0 Then
                cm.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@IsMobilePhoneType", DbType.Boolean))
                cm.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PhoneType", DbType.AnsiStringFixedLength, 20))
                cm.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PhoneTypeGUID", DbType.Guid))

            End If

            cm.SetParameter(0, rowPhoneType("IsMobilePhoneType"))

            cm.SetParameter(1, rowPhoneType("PhoneType"))

            cm.SetParameterGuid(2, rowPhoneType("PhoneTypeGUID"))

            cm.ExecuteStmt()

            ' By the time this runs, the concurrency check has already found the row under an
            ' update lock.
            OnPhoneTypeUpdated(New PhoneTypeEventArgs(rowPhoneType, StatementType.Update))

            EndLevelPhonetype()

        End Sub

        ''' <summary>
        ''' Deletes the current row by key. Gx_mode is set to Delete first, so the concurrency check
        ''' runs and PhoneTypeUpdating reports a delete; no empty-key check is made.
        ''' </summary>
        Private Sub Delete()

            Gx_mode = StatementType.Delete
            CheckOptimisticConcurrencyPhonetype()
            AfterConfirmPhonetype()

            Dim cm As ReadWriteCommand

            cm = connDefault.GetCommand("DELETE FROM [PhoneType]  WHERE [PhoneTypeGUID] = @PhoneTypeGUID", False)

            If cm.IDbCommand.Parameters.Count = 0 Then
                cm.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PhoneTypeGUID", DbType.Guid))

            End If

            ' With ForeignKeyError in the mask, a constraint violation is read from
            ' ForeignKeyError after execution instead of surfacing directly from ExecuteStmt.
            cm.ErrorMask = cm.ErrorMask Or ErrorMask.ForeignKeyError
            cm.SetParameterGuid(0, rowPhoneType("PhoneTypeGUID"))

            cm.ExecuteStmt()

            ' If a Phone row still uses this key, CheckDeleteErrorsPhonetype throws
            ' PhoneInvalidDeleteException; otherwise execution continues here.
            If (cm.ForeignKeyError) Then
                CheckDeleteErrorsPhonetype()
            End If

            OnPhoneTypeUpdated(New PhoneTypeEventArgs(rowPhoneType, StatementType.Delete))
            rowPhoneType.Delete()


            ' Gx accessed virtuals and control vars
            sMode121 = Gx_mode
            Gx_mode = StatementType.Delete
            EndLevelPhonetype()

            ' The mode saved before EndLevelPhonetype is restored afterwards.
            Gx_mode = sMode121


        End Sub

        ''' <summary>
        ''' Looks for any Phone row that still refers to this type; finding one throws
        ''' PhoneInvalidDeleteException with the 'del' message naming Phone.
        ''' </summary>
        Private Sub CheckDeleteErrorsPhonetype()

            Dim cm As ReadWriteCommand
            cm = connDefault.GetCommand("SELECT TOP 1 [PhoneGUID] FROM [Phone] WITH (NOLOCK) WHERE [PhoneTypeGUID] = @PhoneTypeGUID ", False)

            If cm.IDbCommand.Parameters.Count = 0 Then
                cm.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PhoneTypeGUID", DbType.Guid))

            End If
            cm.SetParameterGuid(0, rowPhoneType("PhoneTypeGUID"))
            Dim rdr As IDataReader

            rdr = cm.FetchData()

            If cm.HasMoreRows Then
                rdr.Close()
                Throw New PhoneInvalidDeleteException(String.Format(m_resourceManager.GetString("del"), "Phone"))
            End If


            rdr.Close()
        End Sub

#End Region

        ''' <summary>
        ''' Called after each write to clear IsModified.
        ''' </summary>
        Private Sub EndLevelPhonetype()

            IsModified = 0
        End Sub

#End Region
#Region "Scan"
#Region "Select By Primary Keys"

        ''' <summary>
        ''' Builds the keyed SELECT in one of three forms: no row limit when maxRows is negative,
        ''' TOP maxRows when startRow is 0, or a ROW_NUMBER subquery for a later page. For example,
        ''' startRow 5 with maxRows 5 keeps DK_PAGENUM 6 to 10. The key comes from rowPhoneType, and
        ''' the reader is left open in PhoneTypeSelect4 for ScanLoadPhonetype and LoadDataPhonetype.
        ''' </summary>
        Private Sub ScanByPhoneTypeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

            m_WhereString = " WHERE TM1.[PhoneTypeGUID] = @PhoneTypeGUID"

            If maxRows >= 0 Then
                ' TOP and BETWEEN are mutually exclusive
                If startRow = 0 Then
                    scmdbuf = "SELECT TOP " + maxRows.ToString + "  " + m_SelectString121 + "  FROM [PhoneType] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[PhoneTypeGUID]"
                Else
                    scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString121 + ", ROW_NUMBER() OVER " + " (  ORDER BY TM1.[PhoneTypeGUID] ) AS DK_PAGENUM  " + " FROM [PhoneType] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString + " AND " + (startRow + maxRows).ToString
                End If
            Else
                scmdbuf = "SELECT " + m_SelectString121 + " FROM [PhoneType] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[PhoneTypeGUID] "
            End If

            cmPhoneTypeSelect4 = connDefault.GetCommand(scmdbuf, False)

            If cmPhoneTypeSelect4.IDbCommand.Parameters.Count = 0 Then
                cmPhoneTypeSelect4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PhoneTypeGUID", DbType.Guid))

            End If

            cmPhoneTypeSelect4.SetParameterGuid(0, rowPhoneType("PhoneTypeGUID"))
            PhoneTypeSelect4 = cmPhoneTypeSelect4.FetchData

            ' RcdFound121 is cleared so that ScanLoadPhonetype alone decides whether a first row
            ' was found.
            RcdFound121 = 0
            ScanLoadPhonetype()

            LoadDataPhonetype(maxRows)

        End Sub
#End Region
        ''' <summary>
        ''' Uses the same three query shapes as ScanByPhoneTypeGUID with an empty WHERE clause, so
        ''' it pages over the whole table and needs no parameter.
        ''' </summary>
        Private Sub ScanStartPhonetype(ByVal startRow As Integer, ByVal maxRows As Integer)

            m_WhereString = ""

            If maxRows >= 0 Then
                ' TOP and BETWEEN are mutually exclusive
                If startRow = 0 Then
                    scmdbuf = "SELECT TOP " + maxRows.ToString + "  " + m_SelectString121 + "  FROM [PhoneType] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[PhoneTypeGUID]"
                Else
                    scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString121 + ", ROW_NUMBER() OVER " + " (  ORDER BY TM1.[PhoneTypeGUID] ) AS DK_PAGENUM  " + " FROM [PhoneType] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString + " AND " + (startRow + maxRows).ToString
                End If
            Else
                scmdbuf = "SELECT " + m_SelectString121 + " FROM [PhoneType] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[PhoneTypeGUID] "
            End If
            cmPhoneTypeSelect4 = connDefault.GetCommand(scmdbuf, False)
            PhoneTypeSelect4 = cmPhoneTypeSelect4.FetchData

            RcdFound121 = 0
            ScanLoadPhonetype()

            LoadDataPhonetype(maxRows)

        End Sub

        ''' <summary>
        ''' Advances the shared reader and stores the result in HasMoreRows, which ScanLoadPhonetype
        ''' tests before copying.
        ''' </summary>
        Private Sub ScanNextPhonetype()

            cmPhoneTypeSelect4.HasMoreRows = PhoneTypeSelect4.Read
            RcdFound121 = 0
            ScanLoadPhonetype()

        End Sub

        ''' <summary>
        ''' Copies the reader's current row into rowPhoneType when HasMoreRows is set, reading the
        ''' columns by ordinal in m_SelectString121 order.
        ''' </summary>
        Private Sub ScanLoadPhonetype()


            ' Gx accessed virtuals and control vars
            Gx_mode = StatementType.Select
            If cmPhoneTypeSelect4.HasMoreRows Then

                RcdFound121 = 1
                rowPhoneType("PhoneTypeGUID") = dsDefault.Db.GetGuidNE(PhoneTypeSelect4, 0)

                rowPhoneType("IsMobilePhoneType") = dsDefault.Db.GetBoolean(PhoneTypeSelect4, 1)

                rowPhoneType("PhoneType") = dsDefault.Db.GetString(PhoneTypeSelect4, 2)
            End If

        End Sub

        ''' <summary>
        ''' Closes the scan reader. LoadDataPhonetype calls it after its loop, including when no row
        ''' was found.
        ''' </summary>
        Private Sub ScanEndPhonetype()

            PhoneTypeSelect4.Close()

        End Sub
#End Region
#Region "After Trigger"

        ''' <summary>
        ''' Raises PhoneTypeUpdating with the current row and Gx_mode before each write's SQL; a
        ''' handler that throws stops the write, and within Update that rolls back the batch.
        ''' </summary>
        Private Sub AfterConfirmPhonetype()

            OnPhoneTypeUpdating(New PhoneTypeEventArgs(rowPhoneType, Gx_mode))

        End Sub

#End Region

#Region "Load Methods"

        ''' <summary>
        ''' Makes a new, detached row for the scan to fill next; the row joins the table only in
        ''' AddRowPhonetype.
        ''' </summary>
        Private Sub CreateNewRowPhonetype()

            rowPhoneType = PhoneTypeSet.PhoneType.NewPhoneTypeRow()

        End Sub

        ''' <summary>
        ''' Loads all rows or one page. A blank row is prepared, the table is put into BeginLoadData
        ''' mode, and the scan fills and appends rows. EnforceConstraints is saved before the load
        ''' and restored after EndLoadData.
        ''' </summary>
        Private Sub LoadChildPhonetype(ByVal startRow As Integer, ByVal maxRows As Integer)


            CreateNewRowPhonetype()

            Dim enf As Boolean = PhoneTypeSet.EnforceConstraints

            PhoneTypeSet.PhoneType.BeginLoadData()


            ScanStartPhonetype(startRow, maxRows)

            PhoneTypeSet.PhoneType.EndLoadData()
            PhoneTypeSet.EnforceConstraints = enf

        End Sub

        ''' <summary>
        ''' Appends scanned rows until the reader runs out or maxRows rows have been added; a
        ''' negative maxRows never equals i, so all rows load. Each pass adds the filled row, makes
        ''' a new blank row and advances the reader. For example, maxRows 2 with three rows
        ''' available stops with i = 2.
        ''' </summary>
        Private Sub LoadDataPhonetype(ByVal maxRows As Integer)

            Dim i As Integer = 0
            If RcdFound121 <> 0 Then
                ScanLoadPhonetype()
                While RcdFound121 <> 0 AndAlso (i <> maxRows)
                    i += 1
                    LoadRowPhonetype()
                    CreateNewRowPhonetype()
                    ScanNextPhonetype()

                End While
            End If

            ' The last ScanNextPhonetype found no row and left RcdFound121 at 0, so it is set back
            ' to 1 when any row was added; FillByPhoneTypeGUID relies on this.
            If i > 0 Then
                RcdFound121 = 1
            End If

            ScanEndPhonetype()
            If PhoneTypeSet.PhoneType.Count > 0 Then
                ' Leaves rowPhoneType pointing at the last row in the table rather than at the
                ' blank row made after it.
                rowPhoneType = PhoneTypeSet.PhoneType.Item(PhoneTypeSet.PhoneType.Count - 1)
            End If


        End Sub

        ''' <summary>
        ''' Keyed load used by FillByPhoneTypeGUID. Unlike LoadChildPhonetype it makes no new blank
        ''' row first, so the key parameter is read from the caller's template row.
        ''' </summary>
        Private Sub LoadByPhoneTypeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

            Dim enf As Boolean = PhoneTypeSet.EnforceConstraints

            PhoneTypeSet.PhoneType.BeginLoadData()
            ScanByPhoneTypeGUID(startRow, maxRows)

            PhoneTypeSet.PhoneType.EndLoadData()
            PhoneTypeSet.EnforceConstraints = enf

            If PhoneTypeSet.PhoneType.Count > 0 Then
                rowPhoneType = PhoneTypeSet.PhoneType.Item(PhoneTypeSet.PhoneType.Count - 1)
            End If

        End Sub

        Private Sub AddRowPhonetype()

            PhoneTypeSet.PhoneType.AddPhoneTypeRow(rowPhoneType)

        End Sub

#End Region

#End Region

#Region "GX Event Handlers"

#Region "Update"

        ''' <summary>
        ''' Carries the affected row and the statement kind to PhoneTypeUpdating and
        ''' PhoneTypeUpdated handlers; Row can be replaced, StatementType cannot.
        ''' </summary>
        Public Class PhoneTypeEventArgs
            Inherits EventArgs
            Private m_statementType As StatementType
            Private m_dataRow As PhoneTypeDataSet.PhoneTypeRow

            Public Sub New(ByVal row As PhoneTypeDataSet.PhoneTypeRow, ByVal statementType As StatementType)
                m_dataRow = row
                m_statementType = statementType
            End Sub

            Public ReadOnly Property StatementType() As StatementType
                Get
                    Return m_statementType
                End Get
            End Property

            Public Property Row() As PhoneTypeDataSet.PhoneTypeRow
                Get
                    Return m_dataRow
                End Get
                Set(ByVal Value As PhoneTypeDataSet.PhoneTypeRow)
                    m_dataRow = Value
                End Set
            End Property
        End Class

        Public Delegate Sub PhoneTypeUpdateEventHandler(ByVal sender As Object, ByVal e As PhoneTypeEventArgs)

        ''' <summary>
        ''' Raised after the SQL for an insert, update or delete has run, while the transaction is
        ''' still open.
        ''' </summary>
        Public Event PhoneTypeUpdated As PhoneTypeUpdateEventHandler

        ''' <summary>
        ''' Returns early when no handler is attached.
        ''' </summary>
        Private Sub OnPhoneTypeUpdated(ByVal e As PhoneTypeEventArgs)

            If (PhoneTypeUpdatedEvent Is Nothing) Then
                Return
            End If

            RaiseEvent PhoneTypeUpdated(Me, e)

        End Sub

        ''' <summary>
        ''' Raised from AfterConfirmPhonetype, before each write's SQL runs.
        ''' </summary>
        Public Event PhoneTypeUpdating As PhoneTypeUpdateEventHandler

        Private Sub OnPhoneTypeUpdating(ByVal e As PhoneTypeEventArgs)

            If (PhoneTypeUpdatingEvent Is Nothing) Then
                Return
            End If

            RaiseEvent PhoneTypeUpdating(Me, e)

        End Sub

#End Region

#End Region

#Region "GX DataStore"

        ' DataStore wrapper
        Protected Sub Cleanup()
            ' Disposes the DataStore created by InitializeMembers, so every later operation needs
            ' a new InitializeMembers before it uses dsDefault again.
            dsDefault.Dispose()
        End Sub

#End Region

#Region "GX Variable Initialization"

        ''' <summary>
        ''' Called from InitializeMembers to reset per-operation fields and load the message
        ''' resources and this assembly's 'Tables' resources, which supply the table display names.
        ''' </summary>
        Private Sub Initialize()
            m_resourceManager = Deklarit.Utils.ResourceManager.Instance
            resourceManagerTables = New ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())

            RcdFound121 = 0
            scmdbuf = ""
            recordCount = 0
            _Gxremove = False
            ' Placeholders until ReadRowPhonetype stores the values to compare.
            m__IsMobilePhoneTypeOriginal = New Object
            m__PhoneTypeOriginal = New Object

            IsModified = 0
            m_WhereString = ""
            ' Only an unset transaction is taken from the thread's named data slot, so an explicit
            ' Transaction assignment is kept.
            If Transaction Is Nothing Then
                Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
            End If
        End Sub

#End Region

#Region "Exceptions"

        ''' <summary>
        ''' Thrown by Fill(dataSet, phoneTypeGUID) when no row has the key. Like the other exception
        ''' types below, it only forwards its constructors to the base class.
        ''' </summary>
        <Serializable()> _
            Public Class PhoneTypeNotFoundException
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
            ' Serialization ctor
            Protected Sub New(ByVal info As SerializationInfo, _
                ByVal context As StreamingContext)
                MyBase.New(info, context)
            End Sub


        End Class

        ''' <summary>
        ''' Thrown when the UPDLOCK read in the concurrency check reports the row as locked.
        ''' </summary>
        <Serializable()> Public Class PhoneTypeDataLockedException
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
            ' Serialization ctor
            Protected Sub New(ByVal info As SerializationInfo, _
                ByVal context As StreamingContext)
                MyBase.New(info, context)
            End Sub

        End Class

        ''' <summary>
        ''' Thrown when the row is gone or differs from its original values.
        ''' </summary>
        <Serializable()> Public Class PhoneTypeDataChangedException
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
            ' Serialization ctor
            Protected Sub New(ByVal info As SerializationInfo, _
                ByVal context As StreamingContext)
                MyBase.New(info, context)
            End Sub

        End Class

        ''' <summary>
        ''' Thrown by InsertPhonetype when the key already exists.
        ''' </summary>
        <Serializable()> Public Class PhoneTypeDuplicateKeyException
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
            ' Serialization ctor
            Protected Sub New(ByVal info As SerializationInfo, _
                ByVal context As StreamingContext)
                MyBase.New(info, context)
            End Sub

        End Class

        ''' <summary>
        ''' Thrown when a deleted type is still referenced by a Phone row.
        ''' </summary>
        <Serializable()> Public Class PhoneInvalidDeleteException
            Inherits InvalidDeleteException
            Public Sub New()
                MyBase.New()
            End Sub
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub
            ' Serialization ctor
            Protected Sub New(ByVal info As SerializationInfo, _
                ByVal context As StreamingContext)
                MyBase.New(info, context)
            End Sub

        End Class

#End Region

#Region "Table Variables - Default"

        ' The DataStore object
        Dim dsDefault As DataStore

        ' the resources (string and image ids)
        Private m_resourceManager As ResourceManager

        Private resourceManagerTables As ResourceManager

        ' the connection object
        Dim connDefault As ReadWriteConnection


        ' the command objects

        Dim cmPhoneTypeSelect1 As ReadWriteCommand
        '  Boolean Select tag = 1
        Dim PhoneTypeSelect1 As IDataReader

        ''' <summary>
        ''' Command and reader shared by the scan methods; they stay open across the ScanStart,
        ''' ScanNext and ScanEnd calls.
        ''' </summary>
        Dim cmPhoneTypeSelect4 As ReadWriteCommand
        '  Boolean Select tag = 4
        Dim PhoneTypeSelect4 As IDataReader


        ' local variables
        Dim sMode121 As StatementType

        ''' <summary>
        ''' Original column values captured by ReadRowPhonetype and compared in
        ''' CheckOptimisticConcurrencyPhonetype.
        ''' </summary>
        Dim m__IsMobilePhoneTypeOriginal As Object
        Dim m__PhoneTypeOriginal As Object
        ''' <summary>
        ''' Current statement kind, passed to the updating event and used to skip the concurrency
        ''' check for inserts.
        ''' </summary>
        Private Gx_mode As StatementType

#End Region

    End Class
End Namespace
