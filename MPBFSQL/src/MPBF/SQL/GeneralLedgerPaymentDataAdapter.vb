' Moves GeneralLedgerPayment rows between a SQL Server table and a typed
' GeneralLedgerPaymentDataSet, through IDataAdapter and through keyed, filtered, paged and
' counting reads. Each public operation builds a fresh DataStore in InitializeMembers, opens a
' connection tied to the current transaction, does its work and disposes the store in Cleanup.
' Reads run Fill, then a LoadBy method, then a Scan method that builds the SQL, fetches a reader
' and copies each result row into the set. Update saves every changed row in one transaction, with
' optimistic-concurrency and foreign-key checks and with Updating and Updated events around each
' statement.
Imports System.Globalization
Imports Deklarit.Data
Imports Deklarit.Utils

Namespace MPBF.SQL

    ''' <summary>
    ''' The current row, reader, mode, found flag and counters of a running call live in instance
    ''' fields that each public method resets, so two calls overlapping on one instance would share
    ''' and overwrite them.
    ''' </summary>
    Public Class GeneralLedgerPaymentDataAdapter
        Implements IDataAdapter, IGeneralLedgerPaymentDataAdapter

        ''' <summary>
        ''' InitializeMembers replaces this with a new empty set, so every public method assigns the
        ''' caller's set only after calling InitializeMembers, never before.
        ''' </summary>
        Private GeneralLedgerPaymentSet As GeneralLedgerPaymentDataSet
        Private daCurrentTransaction As System.Data.IDbTransaction
        ''' <summary>
        ''' Working row with three roles: before a filtered scan it carries the filter values the
        ''' Scan methods read as parameters; during a scan it receives the fetched columns; during
        ''' Update it is the row being saved, or for a deleted row a clone of its original values.
        ''' </summary>
        Private rowGeneralLedgerPayment As GeneralLedgerPaymentDataSet.GeneralLedgerPaymentRow
        ''' <summary>
        ''' Stays Nothing until GetFillParameters creates it; while it is Nothing, or its first
        ''' Value is Nothing, Fill(dataSet) loads the whole table.
        ''' </summary>
        Private fillDataParameters As System.Data.Common.DbParameter()

        ''' <summary>
        ''' Shared column list for all Scan methods; ScanLoadGeneralledgerpayment reads the reader
        ''' by position 0 to 4, so reordering or adding a column here needs the same change there.
        ''' </summary>
        Private ReadOnly m_SelectString128 As String = "TM1.[GeneralLedgerPaymentGUID], TM1.[AmountPaid], TM1.[GeneralLedgerPaymentGST]," & _
            " TM1.[GLGUID], TM1.[GLPaymentForGLGUID] AS GLPaymentForGLGUID"
        Public Event GeneralLedgerPaymentUpdated As GeneralLedgerPaymentUpdateEventHandler
        Public Event GeneralLedgerPaymentUpdating As GeneralLedgerPaymentUpdateEventHandler

        ''' <summary>
        ''' RcdFound128 is a 1/0 flag that the scan and key lookups leave as 1 when a row was found;
        ''' recordCount holds the last COUNT result.
        ''' </summary>
        Private RcdFound128 As Short, IsModified As Short, recordCount As Integer
        Private scmdbuf As String
        Private m_WhereString As String
        Private _Gxremove As Boolean
        Private dsDefault As DataStore
        Private resourceManager As Resources.ResourceManager
        Private resourceManagerTables As Resources.ResourceManager
        Private connDefault As ReadWriteConnection
        Dim cmGeneralLedgerPaymentSelect1 As ReadWriteCommand
        Private GeneralLedgerPaymentSelect1 As IDataReader
        Dim cmGeneralLedgerPaymentSelect2 As ReadWriteCommand
        Private GeneralLedgerPaymentSelect2 As IDataReader
        Dim cmGeneralLedgerPaymentSelect3 As ReadWriteCommand
        Private GeneralLedgerPaymentSelect3 As IDataReader
        Dim cmGeneralLedgerPaymentSelect4 As ReadWriteCommand
        Private GeneralLedgerPaymentSelect4 As IDataReader
        Dim cmGeneralLedgerPaymentSelect7 As ReadWriteCommand
        Private GeneralLedgerPaymentSelect7 As IDataReader
        ''' <summary>
        ''' Gx_mode is the statement type handed to the Updating event and tested by the concurrency
        ''' check; sMode128 holds it while it is switched temporarily.
        ''' </summary>
        Private Gx_mode As System.Data.StatementType
        Private sMode128 As System.Data.StatementType

        ''' <summary>
        ''' Snapshot of a row's pre-edit values taken by ReadRowGeneralledgerpayment and compared
        ''' with the database row in the concurrency check; Initialize resets each to a bare New
        ''' Object(), which equals no value read from the database.
        ''' </summary>
        Private m__AmountPaidOriginal As Object
        Private m__GeneralLedgerPaymentGSTOriginal As Object
        Private m__GLGUIDOriginal As Object
        Private m__GLPaymentForGLGUIDOriginal As Object


        ''' <summary>
        ''' Must run before any connection is taken, because Cleanup disposes the DataStore of the
        ''' previous call; it builds the store with the SQL Server handler, the SqlClient provider
        ''' name, the configured connection string and the named transaction slot.
        ''' </summary>
        Private Sub InitializeMembers()
            GeneralLedgerPaymentSet = New GeneralLedgerPaymentDataSet

            ' Initialize resets the per-call fields and, if no transaction was set, picks one up
            ' from the thread slot before the store below is created.
            Initialize()

            dsDefault = New DataStore(New SqlServer2005Handler(), _
                           "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        End Sub

        ''' <summary>
        ''' Whatever transaction is set here is passed to every GetReadWriteConnection call, so all
        ''' operations of this instance join it.
        ''' </summary>
        Public Property Transaction() As System.Data.IDbTransaction
            Get
                Return daCurrentTransaction
            End Get
            Set(ByVal value As System.Data.IDbTransaction)
                daCurrentTransaction = value
            End Set
        End Property

        ''' <summary>
        ''' The getter always returns Passthrough and the setter discards its value, so this
        ''' adapter's behaviour cannot be changed through the property.
        ''' </summary>
        Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
            Get
                Return MissingMappingAction.Passthrough
            End Get
            Set(ByVal value As System.Data.MissingMappingAction)
            End Set
        End Property

        ''' <summary>
        ''' Fixed to Ignore in the same way; assignments have no effect.
        ''' </summary>
        Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
            Get
                Return MissingSchemaAction.Ignore
            End Get
            Set(ByVal value As System.Data.MissingSchemaAction)
            End Set
        End Property

        ''' <summary>
        ''' Returns a new empty collection on each call, so mappings added to the result are lost
        ''' and never affect Fill or Update.
        ''' </summary>
        Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
            Get
                Return New System.Data.Common.DataTableMappingCollection()
            End Get
        End Property

        ''' <summary>
        ''' Runs no query and ignores schemaType; it returns the tables already in the given set.
        ''' The array's upper bound is Count - 1, giving Count slots, so a set with no tables yields
        ''' an empty array.
        ''' </summary>
        Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
            Dim ingredientCopy As System.Data.DataTable() = New System.Data.DataTable((dataSet.Tables.Count) - 1) {}

            dataSet.Tables.CopyTo(ingredientCopy, 0)

            Return ingredientCopy
        End Function

        ''' <summary>
        ''' The record's GeneralLedgerPaymentGUID column supplies the key, so the result and the
        ''' not-found exception are those of the Guid overload.
        ''' </summary>
        Public Overridable Overloads Function Fill(ByVal dataSet As GeneralLedgerPaymentDataSet, ByVal dataRecord As System.Data.IDataRecord) As Integer
            Return Fill(dataSet, dataRecord.Item("GeneralLedgerPaymentGUID"))
        End Function

        ''' <summary>
        ''' Same as the record overload, taking the key from a DataRow's GeneralLedgerPaymentGUID
        ''' column.
        ''' </summary>
        Public Overridable Overloads Function Fill(ByVal dataSet As GeneralLedgerPaymentDataSet, ByVal dataRecord As System.Data.DataRow) As Integer
            Return Fill(dataSet, dataRecord.Item("GeneralLedgerPaymentGUID"))
        End Function

        ''' <summary>
        ''' Loads the single row with this key and throws GeneralLedgerPaymentNotFoundException when
        ''' none exists; the message is the "inex" resource formatted with the localized table name.
        ''' </summary>
        Public Overridable Overloads Function Fill(ByVal dataSet As GeneralLedgerPaymentDataSet, _
            ByVal generalLedgerPaymentGUID As System.Guid) As Integer Implements IGeneralLedgerPaymentDataAdapter.Fill


            If Not FillByGeneralLedgerPaymentGUID(dataSet, generalLedgerPaymentGUID) Then _
                Throw New GeneralLedgerPaymentNotFoundException(String.Format(CultureInfo.InvariantCulture, _
                    resourceManager.GetString("inex"), resourceManagerTables.GetString("GeneralLedgerPayment")))

            ' Returns 0 on success rather than a row count.
            Return 0
        End Function

        ''' <summary>
        ''' Returns 0 whether one row, every row or no row was loaded.
        ''' </summary>
        Public Overridable Overloads Function Fill(ByVal dataSet As GeneralLedgerPaymentDataSet) As Integer Implements IGeneralLedgerPaymentDataAdapter.Fill


            If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then

                ' The parameter value must be a Guid or a string that Guid accepts. A Nothing
                ' value loads every row instead.
                Fill(dataSet, New Guid(fillDataParameters(0).Value.ToString()))

            Else

                ' With no key parameter set, loads the whole table; startRow 0 and maxRows -1
                ' select the unpaged query with no row limit.
                Try
                    InitializeMembers()

                    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                    Me.GeneralLedgerPaymentSet = dataSet

                    ' LoadChildGeneralledgerpayment adds the rows through
                    ' AddGeneralLedgerPaymentRow, which leaves them Added until the AcceptChanges
                    ' below.
                    LoadChildGeneralledgerpayment(0, -1)

                    ' Marks the loaded rows Unchanged, so a later Update sees only edits made
                    ' after the fill and does not try to insert them again.
                    dataSet.AcceptChanges()
                Finally
                    Cleanup()
                End Try
            End If

            Return 0
        End Function

        ''' <summary>
        ''' Builds a detached row holding only the key; the scan reads its parameter from that row
        ''' and then fills the same row with the fetched columns before adding it. Returns True when
        ''' a row was found, since LoadDataGeneralledgerpayment sets RcdFound128 to 1 after adding
        ''' at least one row.
        ''' </summary>
        Public Overridable Function FillByGeneralLedgerPaymentGUID( _
            ByVal dataSet As GeneralLedgerPaymentDataSet, _
            ByVal generalLedgerPaymentGUID As System.Guid) As Boolean Implements IGeneralLedgerPaymentDataAdapter.FillByGeneralLedgerPaymentGUID


            ' Called outside the Try, so a failure while building the store skips Cleanup; once
            ' inside, Cleanup always runs.
            InitializeMembers()

            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                Me.GeneralLedgerPaymentSet = dataSet
                rowGeneralLedgerPayment = Me.GeneralLedgerPaymentSet.GeneralLedgerPayment.NewGeneralLedgerPaymentRow()
                rowGeneralLedgerPayment.GeneralLedgerPaymentGUID = generalLedgerPaymentGUID

                LoadByGeneralLedgerPaymentGUID(0, -1)

                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            ' RcdFound128 is a plain field, so it still holds the scan's result after Cleanup
            ' disposes the store.
            If RcdFound128 = 0 Then
                Return False
            Else
                Return True
            End If
        End Function

        ''' <summary>
        ''' Loads every row whose GLGUID matches; when nothing matches the set is left as it was and
        ''' 0 is returned with no exception, unlike the key Fill.
        ''' </summary>
        Public Overridable Function FillByGLGUID(ByVal dataSet As GeneralLedgerPaymentDataSet, ByVal gLGUID As System.Guid) As Integer Implements IGeneralLedgerPaymentDataAdapter.FillByGLGUID

            InitializeMembers()

            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                Me.GeneralLedgerPaymentSet = dataSet
                rowGeneralLedgerPayment = Me.GeneralLedgerPaymentSet.GeneralLedgerPayment.NewGeneralLedgerPaymentRow()
                rowGeneralLedgerPayment.GLGUID = gLGUID

                LoadByGLGUID(0, -1)

                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function

        ''' <summary>
        ''' Paged form of FillByGLGUID: rows are ordered by GeneralLedgerPaymentGUID, so startRow 20
        ''' with maxRows 10 loads the 21st to 30th matching rows.
        ''' </summary>
        Public Overridable Function FillPageByGLGUID(ByVal dataSet As GeneralLedgerPaymentDataSet, ByVal gLGUID As System.Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IGeneralLedgerPaymentDataAdapter.FillPageByGLGUID

            InitializeMembers()

            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                Me.GeneralLedgerPaymentSet = dataSet
                rowGeneralLedgerPayment = Me.GeneralLedgerPaymentSet.GeneralLedgerPayment.NewGeneralLedgerPaymentRow()
                rowGeneralLedgerPayment.GLGUID = gLGUID

                LoadByGLGUID(startRow, maxRows)

                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function



        ''' <summary>
        ''' Wraps the count in InitializeMembers and Cleanup so the store exists only for this
        ''' query.
        ''' </summary>
        Public Overridable Function GetRecordCountByGLGUID(ByVal gLGUID As System.Guid) As Integer Implements IGeneralLedgerPaymentDataAdapter.GetRecordCountByGLGUID

            Try
                InitializeMembers()
                Return GetInternalRecordCountByGLGUID(gLGUID)
            Finally
                Cleanup()
            End Try
        End Function


        ''' <summary>
        ''' Counts with SQL COUNT(*); the NOLOCK hint reads without shared locks, so rows written by
        ''' other uncommitted transactions can be counted. A null result is returned as 0.
        ''' </summary>
        Private Function GetInternalRecordCountByGLGUID(ByVal gLGUID As System.Guid) As Integer

            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            cmGeneralLedgerPaymentSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [GeneralLedgerPayment] WITH" & _
                " (NOLOCK) WHERE [GLGUID] = @GLGUID ", False)
            ' Parameters are added only when the returned command has none, so a command that
            ' already carries them does not get a second set.
            If cmGeneralLedgerPaymentSelect1.IDbCommand.Parameters.Count = 0 Then

                cmGeneralLedgerPaymentSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLGUID", DbType.Guid))
            End If
            ' The single parameter is set by position 0, matching the order it was added above.
            cmGeneralLedgerPaymentSelect1.SetParameterGuid(0, gLGUID)

            GeneralLedgerPaymentSelect1 = cmGeneralLedgerPaymentSelect1.FetchData()
            If GeneralLedgerPaymentSelect1.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = GeneralLedgerPaymentSelect1.GetInt32(0)
            End If
            GeneralLedgerPaymentSelect1.Close()

            Return recordCount
        End Function

        ''' <summary>
        ''' Both GLGUID and GLPaymentForGLGUID must match; an empty result is not an error.
        ''' </summary>
        Public Overridable Function FillByGLGUIDGLPaymentForGLGUID(ByVal dataSet As GeneralLedgerPaymentDataSet, ByVal gLGUID As System.Guid, ByVal gLPaymentForGLGUID As System.Guid) As Integer Implements IGeneralLedgerPaymentDataAdapter.FillByGLGUIDGLPaymentForGLGUID

            InitializeMembers()

            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                Me.GeneralLedgerPaymentSet = dataSet
                rowGeneralLedgerPayment = Me.GeneralLedgerPaymentSet.GeneralLedgerPayment.NewGeneralLedgerPaymentRow()
                rowGeneralLedgerPayment.GLGUID = gLGUID
                rowGeneralLedgerPayment.GLPaymentForGLGUID = gLPaymentForGLGUID

                LoadByGLGUIDGLPaymentForGLGUID(0, -1)

                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function

        ''' <summary>
        ''' Same filter as FillByGLGUIDGLPaymentForGLGUID with startRow and maxRows passed to the
        ''' scan, which picks TOP or ROW_NUMBER paging.
        ''' </summary>
        Public Overridable Function FillPageByGLGUIDGLPaymentForGLGUID(ByVal dataSet As GeneralLedgerPaymentDataSet, ByVal gLGUID As System.Guid, ByVal gLPaymentForGLGUID As System.Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IGeneralLedgerPaymentDataAdapter.FillPageByGLGUIDGLPaymentForGLGUID

            InitializeMembers()

            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                Me.GeneralLedgerPaymentSet = dataSet
                rowGeneralLedgerPayment = Me.GeneralLedgerPaymentSet.GeneralLedgerPayment.NewGeneralLedgerPaymentRow()
                rowGeneralLedgerPayment.GLGUID = gLGUID
                rowGeneralLedgerPayment.GLPaymentForGLGUID = gLPaymentForGLGUID

                LoadByGLGUIDGLPaymentForGLGUID(startRow, maxRows)

                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function

        Public Overridable Function GetRecordCountByGLGUIDGLPaymentForGLGUID(ByVal gLGUID As System.Guid, ByVal gLPaymentForGLGUID As System.Guid) As Integer Implements IGeneralLedgerPaymentDataAdapter.GetRecordCountByGLGUIDGLPaymentForGLGUID

            Try
                InitializeMembers()
                Return GetInternalRecordCountByGLGUIDGLPaymentForGLGUID(gLGUID, gLPaymentForGLGUID)
            Finally
                Cleanup()
            End Try
        End Function


        Private Function GetInternalRecordCountByGLGUIDGLPaymentForGLGUID(ByVal gLGUID As System.Guid, ByVal gLPaymentForGLGUID As System.Guid) As Integer

            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            cmGeneralLedgerPaymentSelect2 = connDefault.GetCommand("SELECT COUNT(*) FROM [GeneralLedgerPayment] WITH" & _
                " (NOLOCK) WHERE [GLGUID] = @GLGUID and [GLPaymentForGLGUID] = @GLPaymentForGLGUID ", False)
            If cmGeneralLedgerPaymentSelect2.IDbCommand.Parameters.Count = 0 Then

                cmGeneralLedgerPaymentSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLGUID", DbType.Guid))
                cmGeneralLedgerPaymentSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLPaymentForGLGUID", DbType.Guid))
            End If
            cmGeneralLedgerPaymentSelect2.SetParameterGuid(0, gLGUID)
            cmGeneralLedgerPaymentSelect2.SetParameter(1, gLPaymentForGLGUID)

            GeneralLedgerPaymentSelect2 = cmGeneralLedgerPaymentSelect2.FetchData()
            If GeneralLedgerPaymentSelect2.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = GeneralLedgerPaymentSelect2.GetInt32(0)
            End If
            GeneralLedgerPaymentSelect2.Close()

            Return recordCount
        End Function

        ''' <summary>
        ''' Loads every row whose GLPaymentForGLGUID matches the given value.
        ''' </summary>
        Public Overridable Function FillByGLPaymentForGLGUID(ByVal dataSet As GeneralLedgerPaymentDataSet, ByVal gLPaymentForGLGUID As System.Guid) As Integer Implements IGeneralLedgerPaymentDataAdapter.FillByGLPaymentForGLGUID

            InitializeMembers()

            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                Me.GeneralLedgerPaymentSet = dataSet
                rowGeneralLedgerPayment = Me.GeneralLedgerPaymentSet.GeneralLedgerPayment.NewGeneralLedgerPaymentRow()
                rowGeneralLedgerPayment.GLPaymentForGLGUID = gLPaymentForGLGUID

                LoadByGLPaymentForGLGUID(0, -1)

                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function

        ''' <summary>
        ''' Paged form of FillByGLPaymentForGLGUID with the same ordering by
        ''' GeneralLedgerPaymentGUID.
        ''' </summary>
        Public Overridable Function FillPageByGLPaymentForGLGUID(ByVal dataSet As GeneralLedgerPaymentDataSet, ByVal gLPaymentForGLGUID As System.Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IGeneralLedgerPaymentDataAdapter.FillPageByGLPaymentForGLGUID

            InitializeMembers()

            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                Me.GeneralLedgerPaymentSet = dataSet
                rowGeneralLedgerPayment = Me.GeneralLedgerPaymentSet.GeneralLedgerPayment.NewGeneralLedgerPaymentRow()
                rowGeneralLedgerPayment.GLPaymentForGLGUID = gLPaymentForGLGUID

                LoadByGLPaymentForGLGUID(startRow, maxRows)

                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function

        Public Overridable Function GetRecordCountByGLPaymentForGLGUID(ByVal gLPaymentForGLGUID As System.Guid) As Integer Implements IGeneralLedgerPaymentDataAdapter.GetRecordCountByGLPaymentForGLGUID

            Try
                InitializeMembers()
                Return GetInternalRecordCountByGLPaymentForGLGUID(gLPaymentForGLGUID)
            Finally
                Cleanup()
            End Try
        End Function


        ''' <summary>
        ''' Counts rows by GLPaymentForGLGUID alone, reading without locks like the other counts.
        ''' </summary>
        Private Function GetInternalRecordCountByGLPaymentForGLGUID(ByVal gLPaymentForGLGUID As System.Guid) As Integer

            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            cmGeneralLedgerPaymentSelect3 = connDefault.GetCommand("SELECT COUNT(*) FROM [GeneralLedgerPayment] WITH" & _
                " (NOLOCK) WHERE [GLPaymentForGLGUID] = @GLPaymentForGLGUID ", False)
            If cmGeneralLedgerPaymentSelect3.IDbCommand.Parameters.Count = 0 Then

                cmGeneralLedgerPaymentSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLPaymentForGLGUID", DbType.Guid))
            End If
            cmGeneralLedgerPaymentSelect3.SetParameter(0, gLPaymentForGLGUID)

            GeneralLedgerPaymentSelect3 = cmGeneralLedgerPaymentSelect3.FetchData()
            If GeneralLedgerPaymentSelect3.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = GeneralLedgerPaymentSelect3.GetInt32(0)
            End If
            GeneralLedgerPaymentSelect3.Close()

            Return recordCount
        End Function

        ''' <summary>
        ''' The IDataAdapter entry point: a Nothing set throws ArgumentNullException, a typed set is
        ''' filled directly, and any other DataSet gets its rows through a new typed set that is
        ''' filled and then merged in.
        ''' </summary>
        Public Overridable Overloads Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IGeneralLedgerPaymentDataAdapter.Fill

            If dataSet Is Nothing Then
                Throw New ArgumentNullException("dataSet")
            End If
            Me.GeneralLedgerPaymentSet = TryCast(dataSet, GeneralLedgerPaymentDataSet)

            If Not GeneralLedgerPaymentSet Is Nothing Then

                ' The typed Fill calls InitializeMembers, which replaces GeneralLedgerPaymentSet,
                ' and then reassigns the caller's set, so this reference stays valid.
                Return Fill(GeneralLedgerPaymentSet)
            End If

            Me.GeneralLedgerPaymentSet = New GeneralLedgerPaymentDataSet

            Fill(GeneralLedgerPaymentSet)
            ' Merge copies the typed set's tables into the caller's set, adding tables it does not
            ' yet have; returns 0 as the other fills do.
            dataSet.Merge(GeneralLedgerPaymentSet)

            Return 0
        End Function

        ''' <summary>
        ''' Pages through the whole table in GeneralLedgerPaymentGUID order; startRow 0 uses TOP
        ''' maxRows, any other start uses the ROW_NUMBER window.
        ''' </summary>
        Public Overridable Function FillPage(ByVal dataSet As GeneralLedgerPaymentDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IGeneralLedgerPaymentDataAdapter.FillPage

            InitializeMembers()

            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                Me.GeneralLedgerPaymentSet = dataSet

                LoadChildGeneralledgerpayment(startRow, maxRows)

                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function

        ''' <summary>
        ''' Counts every row of the table without a filter.
        ''' </summary>
        Public Overridable Function GetRecordCount() As Integer Implements IGeneralLedgerPaymentDataAdapter.GetRecordCount

            Try
                InitializeMembers()
                Return GetInternalRecordCount()
            Finally
                Cleanup()
            End Try
        End Function

        ''' <summary>
        ''' No parameters are needed here, so the command is executed straight away.
        ''' </summary>
        Private Function GetInternalRecordCount() As Integer

            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            cmGeneralLedgerPaymentSelect4 = connDefault.GetCommand("SELECT COUNT(*) FROM [GeneralLedgerPayment] WITH" & _
                " (NOLOCK) ", False)

            GeneralLedgerPaymentSelect4 = cmGeneralLedgerPaymentSelect4.FetchData()
            If GeneralLedgerPaymentSelect4.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = GeneralLedgerPaymentSelect4.GetInt32(0)
            End If
            GeneralLedgerPaymentSelect4.Close()

            Return recordCount
        End Function

        ''' <summary>
        ''' Created on the first call and kept for the life of the instance. From then on
        ''' Fill(dataSet) loads only the row whose key is in parameter 0, once its Value is set;
        ''' with no Value it loads every row.
        ''' </summary>
        Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
            ' The parameter comes from the SqlClient provider factory, named without an @ and
            ' typed as Guid, with its Value left unset; Fill later turns Value.ToString() into a
            ' Guid.
            If fillDataParameters Is Nothing Then
                Dim pFactory As System.Data.Common.DbProviderFactory = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient")
                Dim param1 As System.Data.Common.DbParameter = pFactory.CreateParameter

                param1.ParameterName = "GeneralLedgerPaymentGUID"
                param1.DbType = DbType.Guid

                Me.fillDataParameters = New System.Data.Common.DbParameter() {param1}

            End If

            Return Me.fillDataParameters
        End Function

        ''' <summary>
        ''' Saves every changed row of a typed set in one database transaction and returns 0; any
        ''' other DataSet type, including Nothing, raises ArgumentException after Cleanup.
        ''' </summary>
        Public Overridable Overloads Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update, IGeneralLedgerPaymentDataAdapter.Update

            InitializeMembers()

            Me.GeneralLedgerPaymentSet = TryCast(dataSet, GeneralLedgerPaymentDataSet)
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            If Not GeneralLedgerPaymentSet Is Nothing Then
                Try

                    ' All inserts, updates and deletes below commit or roll back together, and the
                    ' UPDLOCK taken by each concurrency check is held until then.
                    connDefault.BeginTransaction()

                    For Each rowTemp As GeneralLedgerPaymentDataSet.GeneralLedgerPaymentRow In GeneralLedgerPaymentSet.GeneralLedgerPayment

                        rowGeneralLedgerPayment = rowTemp

                        ' Rows the helper reports as unchanged are skipped, so nothing is written
                        ' for them.
                        If Deklarit.Data.Helpers.IsRowChanged(rowGeneralLedgerPayment) Then

                            ReadRowGeneralledgerpayment()
                            ' Added rows are inserted, rows that ReadRowGeneralledgerpayment
                            ' flagged as Deleted are deleted, and every other changed row is
                            ' updated.
                            If (rowGeneralLedgerPayment.RowState = DataRowState.Added) Then

                                InsertGeneralledgerpayment()
                            ElseIf _Gxremove Then

                                Delete()
                            Else
                                UpdateGeneralledgerpayment()
                            End If
                        End If
                    Next

                    ' AcceptChanges runs only after a successful commit, so a failed save leaves
                    ' every row state as it was and the same set can be saved again.
                    connDefault.Commit()

                    dataSet.AcceptChanges()

                Catch ex As Exception

                    ' Rolls back every statement of this call before passing the exception on;
                    ' AcceptChanges is not reached, so row states are kept.
                    connDefault.Rollback()

                    Throw ex
                Finally
                    Cleanup()
                End Try
            Else
                ' Disposes the store created by InitializeMembers before raising the "nulldset"
                ' error.
                Cleanup()
                Throw New System.ArgumentException(resourceManager.GetString("nulldset"))
            End If

            Return 0
        End Function

        ''' <summary>
        ''' Adds the working row to the table; called once per fetched row by
        ''' LoadDataGeneralledgerpayment.
        ''' </summary>
        Private Sub LoadRowGeneralledgerpayment()

            AddRowGeneralledgerpayment()
        End Sub

        ''' <summary>
        ''' Sets the statement mode from the row state and snapshots the values the concurrency
        ''' check will expect. Modified and Deleted rows give their Original version, since a
        ''' deleted row's current values cannot be read; Added rows have no Original version and
        ''' give their current values.
        ''' </summary>
        Private Sub ReadRowGeneralledgerpayment()
            Me.Gx_mode = Deklarit.Utils.Mode.FromRowState(rowGeneralLedgerPayment.RowState)

            If rowGeneralLedgerPayment.RowState <> DataRowState.Added Then

                ' Example: AmountPaid edited from 100 to 120 records 100, the value the
                ' concurrency check expects to find in the database.
                Me.m__AmountPaidOriginal = rowGeneralLedgerPayment("AmountPaid", DataRowVersion.Original)

                Me.m__GeneralLedgerPaymentGSTOriginal = rowGeneralLedgerPayment("GeneralLedgerPaymentGST", DataRowVersion.Original)

                Me.m__GLGUIDOriginal = rowGeneralLedgerPayment("GLGUID", DataRowVersion.Original)

                Me.m__GLPaymentForGLGUIDOriginal = rowGeneralLedgerPayment("GLPaymentForGLGUID", DataRowVersion.Original)

            Else

                Me.m__AmountPaidOriginal = rowGeneralLedgerPayment("AmountPaid")

                Me.m__GeneralLedgerPaymentGSTOriginal = rowGeneralLedgerPayment("GeneralLedgerPaymentGST")

                Me.m__GLGUIDOriginal = rowGeneralLedgerPayment("GLGUID")

                Me.m__GLPaymentForGLGUIDOriginal = rowGeneralLedgerPayment("GLPaymentForGLGUID")

            End If

            ' A Deleted row is swapped for a clone of its original values, so Delete can still
            ' read the key and pass a readable row to the events.
            _Gxremove = (rowGeneralLedgerPayment.RowState = DataRowState.Deleted)

            If _Gxremove Then
                rowGeneralLedgerPayment = Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowGeneralLedgerPayment)
            End If
        End Sub

        ''' <summary>
        ''' Rejects an empty GLGUID before any insert or update statement is sent; Delete does not
        ''' call it, so such rows can still be removed.
        ''' </summary>
        Private Sub CheckExtendedTableGeneralledgerpayment()

            If Guid.Empty.Equals(rowGeneralLedgerPayment.GLGUID) Then
                Throw New Deklarit.EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "GLGUID"))
            End If

        End Sub

        ''' <summary>
        ''' Runs only after the database reported a foreign-key failure, to find which reference
        ''' caused it. A GLGUID missing from GeneralLedger, or a GLPaymentForGLGUID that is set,
        ''' non-empty and missing, raises GeneralLedgerForeignKeyNotFoundException.
        ''' </summary>
        Private Sub CheckIntegrityErrorsGeneralledgerpayment()
            Dim cmGeneralLedgerPaymentCheckIntegrity19 As ReadWriteCommand
            Dim GeneralLedgerPaymentCheckIntegrity19 As IDataReader
            Dim cmGeneralLedgerPaymentCheckIntegrity20 As ReadWriteCommand
            Dim GeneralLedgerPaymentCheckIntegrity20 As IDataReader

            cmGeneralLedgerPaymentCheckIntegrity19 = connDefault.GetCommand("SELECT [GLGUID] FROM [GeneralLedger] WITH (NOLOCK) WHERE [GLGUID] = @GLGUID ", False)
            If cmGeneralLedgerPaymentCheckIntegrity19.IDbCommand.Parameters.Count = 0 Then

                cmGeneralLedgerPaymentCheckIntegrity19.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLGUID", DbType.Guid))
            End If
            cmGeneralLedgerPaymentCheckIntegrity19.SetParameterGuid(0, rowGeneralLedgerPayment("GLGUID"))

            GeneralLedgerPaymentCheckIntegrity19 = cmGeneralLedgerPaymentCheckIntegrity19.FetchData()
            ' The reader is closed before throwing so the connection is free for the rollback that
            ' Update then performs.
            If Not cmGeneralLedgerPaymentCheckIntegrity19.HasMoreRows Then
                GeneralLedgerPaymentCheckIntegrity19.Close()
                Throw New GeneralLedgerForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("GeneralLedger")))
            Else
                GeneralLedgerPaymentCheckIntegrity19.Close()
            End If
            ' GLPaymentForGLGUID is optional: a null value skips the lookup, and an empty Guid
            ' that is not found is not reported here.
            If Not rowGeneralLedgerPayment.IsGLPaymentForGLGUIDNull Then

                cmGeneralLedgerPaymentCheckIntegrity20 = connDefault.GetCommand("SELECT [GLGUID] AS GLPaymentForGLGUID" & _
                    " FROM [GeneralLedger] WITH (NOLOCK) WHERE [GLGUID] = @GLPaymentForGLGUID ", False)
                If cmGeneralLedgerPaymentCheckIntegrity20.IDbCommand.Parameters.Count = 0 Then

                    cmGeneralLedgerPaymentCheckIntegrity20.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLPaymentForGLGUID", DbType.Guid))
                End If
                cmGeneralLedgerPaymentCheckIntegrity20.SetParameter(0, rowGeneralLedgerPayment("GLPaymentForGLGUID"))

                GeneralLedgerPaymentCheckIntegrity20 = cmGeneralLedgerPaymentCheckIntegrity20.FetchData()
                If Not cmGeneralLedgerPaymentCheckIntegrity20.HasMoreRows Then

                    If Not rowGeneralLedgerPayment.GLPaymentForGLGUID.Equals(Guid.Empty) Then
                        GeneralLedgerPaymentCheckIntegrity20.Close()
                        Throw New GeneralLedgerForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("GeneralLedger")))
                    End If
                End If
                GeneralLedgerPaymentCheckIntegrity20.Close()
            End If
            ' Reached when neither lookup names the failing reference; the generic
            ' ForeignKeyNotFoundException with the "refinterror" message is raised instead.
            Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))
        End Sub

        ''' <summary>
        ''' Reads the row whose key is held in rowGeneralLedgerPayment and copies its five columns
        ''' into that same row, setting RcdFound128 to 1 when found and 0 otherwise.
        ''' </summary>
        Private Sub GetByPrimaryKey()
            Dim cmGeneralLedgerPaymentGetByPrimaryKey17 As ReadWriteCommand
            Dim GeneralLedgerPaymentGetByPrimaryKey17 As IDataReader

            cmGeneralLedgerPaymentGetByPrimaryKey17 = connDefault.GetCommand("SELECT [GeneralLedgerPaymentGUID]," & _
                " [AmountPaid], [GeneralLedgerPaymentGST], [GLGUID], [GLPaymentForGLGUID] AS GLPaymentForGLGUID" & _
                " FROM [GeneralLedgerPayment] WITH (NOLOCK) WHERE [GeneralLedgerPaymentGUID] = @GeneralLedgerPaymentGUID ", False)
            If cmGeneralLedgerPaymentGetByPrimaryKey17.IDbCommand.Parameters.Count = 0 Then

                cmGeneralLedgerPaymentGetByPrimaryKey17.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GeneralLedgerPaymentGUID", DbType.Guid))
            End If
            cmGeneralLedgerPaymentGetByPrimaryKey17.SetParameter(0, rowGeneralLedgerPayment("GeneralLedgerPaymentGUID"))

            GeneralLedgerPaymentGetByPrimaryKey17 = cmGeneralLedgerPaymentGetByPrimaryKey17.FetchData()
            If cmGeneralLedgerPaymentGetByPrimaryKey17.HasMoreRows Then
                RcdFound128 = 1
                rowGeneralLedgerPayment("GeneralLedgerPaymentGUID") = dsDefault.Db.GetGuid(GeneralLedgerPaymentGetByPrimaryKey17, 0)
                rowGeneralLedgerPayment("AmountPaid") = dsDefault.Db.GetDecimal(GeneralLedgerPaymentGetByPrimaryKey17, 1)
                rowGeneralLedgerPayment("GeneralLedgerPaymentGST") = dsDefault.Db.GetDecimal(GeneralLedgerPaymentGetByPrimaryKey17, 2)
                rowGeneralLedgerPayment("GLGUID") = dsDefault.Db.GetGuidNE(GeneralLedgerPaymentGetByPrimaryKey17, 3)
                rowGeneralLedgerPayment("GLPaymentForGLGUID") = dsDefault.Db.GetGuid(GeneralLedgerPaymentGetByPrimaryKey17, 4)

                sMode128 = Gx_mode
                Gx_mode = System.Data.StatementType.Select
                Gx_mode = sMode128
            Else
                RcdFound128 = 0
            End If
            GeneralLedgerPaymentGetByPrimaryKey17.Close()
        End Sub

        ''' <summary>
        ''' Optimistic-concurrency check for updates and deletes: the database row is read with
        ''' UPDLOCK inside the save transaction and compared with the snapshot taken by
        ''' ReadRowGeneralledgerpayment.
        ''' </summary>
        Private Sub CheckOptimisticConcurrencyGeneralledgerpayment()
            Dim cmGeneralLedgerPaymentGetByPrimaryKeyForUpdate18 As ReadWriteCommand
            Dim GeneralLedgerPaymentGetByPrimaryKeyForUpdate18 As IDataReader

            ' Skipped when the mode is Insert, since an added row has no stored version to compare
            ' against.
            If Gx_mode <> System.Data.StatementType.Insert Then

                cmGeneralLedgerPaymentGetByPrimaryKeyForUpdate18 = connDefault.GetCommand("SELECT" & _
                    " [GeneralLedgerPaymentGUID], [AmountPaid], [GeneralLedgerPaymentGST], [GLGUID], [GLPaymentForGLGUID]" & _
                    " AS GLPaymentForGLGUID FROM [GeneralLedgerPayment] WITH (UPDLOCK) WHERE [GeneralLedgerPaymentGUID]" & _
                    " = @GeneralLedgerPaymentGUID ", False)

                If cmGeneralLedgerPaymentGetByPrimaryKeyForUpdate18.IDbCommand.Parameters.Count = 0 Then

                    cmGeneralLedgerPaymentGetByPrimaryKeyForUpdate18.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GeneralLedgerPaymentGUID", DbType.Guid))
                End If
                cmGeneralLedgerPaymentGetByPrimaryKeyForUpdate18.SetParameter(0, rowGeneralLedgerPayment("GeneralLedgerPaymentGUID"))

                GeneralLedgerPaymentGetByPrimaryKeyForUpdate18 = cmGeneralLedgerPaymentGetByPrimaryKeyForUpdate18.FetchData()
                ' A row another transaction holds raises GeneralLedgerPaymentDataLockedException
                ' with the "lock" message.
                If cmGeneralLedgerPaymentGetByPrimaryKeyForUpdate18.Locked Then
                    GeneralLedgerPaymentGetByPrimaryKeyForUpdate18.Close()
                    Throw New GeneralLedgerPaymentDataLockedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("GeneralLedgerPayment")))
                End If
                ' Fails when the row is gone or any of the four columns differs from the snapshot.
                ' Example: snapshot AmountPaid 100 while the table holds 120 makes Equals false
                ' and raises GeneralLedgerPaymentDataChangedException.
                If Not ((cmGeneralLedgerPaymentGetByPrimaryKeyForUpdate18.HasMoreRows) AndAlso (((m__AmountPaidOriginal.Equals(dsDefault.Db.GetDecimal(GeneralLedgerPaymentGetByPrimaryKeyForUpdate18, 1)))) AndAlso ((m__GeneralLedgerPaymentGSTOriginal.Equals(dsDefault.Db.GetDecimal(GeneralLedgerPaymentGetByPrimaryKeyForUpdate18, 2)))) AndAlso ((m__GLGUIDOriginal.Equals(dsDefault.Db.GetGuidNE(GeneralLedgerPaymentGetByPrimaryKeyForUpdate18, 3)))) AndAlso ((m__GLPaymentForGLGUIDOriginal.Equals(dsDefault.Db.GetGuid(GeneralLedgerPaymentGetByPrimaryKeyForUpdate18, 4)))))) Then
                    GeneralLedgerPaymentGetByPrimaryKeyForUpdate18.Close()
                    Throw New GeneralLedgerPaymentDataChangedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("GeneralLedgerPayment")))
                End If
                GeneralLedgerPaymentGetByPrimaryKeyForUpdate18.Close()
            End If
        End Sub


        ''' <summary>
        ''' Order matters: the concurrency check (a no-op for inserts) and the empty-GLGUID check
        ''' run first, then the Updating event, and only then are parameters bound, so values
        ''' changed by an Updating handler are what get inserted.
        ''' </summary>
        Private Sub InsertGeneralledgerpayment()

            CheckOptimisticConcurrencyGeneralledgerpayment()

            CheckExtendedTableGeneralledgerpayment()

            AfterConfirmGeneralledgerpayment()

            Dim cmGeneralLedgerPaymentInsert128 As ReadWriteCommand = connDefault.GetCommand("INSERT INTO" & _
                " [GeneralLedgerPayment] ([GeneralLedgerPaymentGUID], [AmountPaid], [GeneralLedgerPaymentGST]," & _
                " [GLGUID], [GLPaymentForGLGUID]) VALUES (@GeneralLedgerPaymentGUID, @AmountPaid," & _
                " @GeneralLedgerPaymentGST, @GLGUID, @GLPaymentForGLGUID)", False)
            ' The five parameters are added in column order, and the setters below use positions 0
            ' to 4 in that same order.
            If cmGeneralLedgerPaymentInsert128.IDbCommand.Parameters.Count = 0 Then

                cmGeneralLedgerPaymentInsert128.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GeneralLedgerPaymentGUID", DbType.Guid))
                cmGeneralLedgerPaymentInsert128.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AmountPaid", DbType.Currency))
                cmGeneralLedgerPaymentInsert128.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GeneralLedgerPaymentGST", DbType.Currency))
                cmGeneralLedgerPaymentInsert128.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLGUID", DbType.Guid))
                cmGeneralLedgerPaymentInsert128.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLPaymentForGLGUID", DbType.Guid))
            End If

            ' Marks foreign-key and duplicate-key failures on the command; the code then tests
            ' DupKey and ForeignKeyError after ExecuteStmt rather than catching a database
            ' exception here.
            cmGeneralLedgerPaymentInsert128.ErrorMask = CType((cmGeneralLedgerPaymentInsert128.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKey), Deklarit.Data.ErrorMask)
            cmGeneralLedgerPaymentInsert128.ErrorMask = CType((cmGeneralLedgerPaymentInsert128.ErrorMask Or Deklarit.Data.ErrorMask.DuplicateKey), Deklarit.Data.ErrorMask)
            cmGeneralLedgerPaymentInsert128.SetParameter(0, rowGeneralLedgerPayment("GeneralLedgerPaymentGUID"))
            cmGeneralLedgerPaymentInsert128.SetParameter(1, rowGeneralLedgerPayment("AmountPaid"))
            cmGeneralLedgerPaymentInsert128.SetParameter(2, rowGeneralLedgerPayment("GeneralLedgerPaymentGST"))
            cmGeneralLedgerPaymentInsert128.SetParameterGuid(3, rowGeneralLedgerPayment("GLGUID"))
            cmGeneralLedgerPaymentInsert128.SetParameter(4, rowGeneralLedgerPayment("GLPaymentForGLGUID"))

            cmGeneralLedgerPaymentInsert128.ExecuteStmt()
            ' A row with the same GeneralLedgerPaymentGUID already exists; the "noupdate" message
            ' is raised and Update rolls back the whole save.
            If cmGeneralLedgerPaymentInsert128.DupKey Then
                Throw New GeneralLedgerPaymentDuplicateKeyException(resourceManager.GetString("noupdate"))
            End If
            ' The foreign-key lookups run only when the insert actually failed, so a successful
            ' insert costs no extra queries.
            If cmGeneralLedgerPaymentInsert128.ForeignKeyError Then

                CheckIntegrityErrorsGeneralledgerpayment()
            End If

            ' Updated fires only after the statement passed both error checks, carrying the saved
            ' row and the Insert statement type.
            OnGeneralLedgerPaymentUpdated(New GeneralLedgerPaymentEventArgs(rowGeneralLedgerPayment, StatementType.Insert))

            EndLevelGeneralledgerpayment()
        End Sub

        ''' <summary>
        ''' Same order as the insert: concurrency check, empty-GLGUID check, Updating event, then
        ''' the statement.
        ''' </summary>
        Private Sub UpdateGeneralledgerpayment()

            CheckOptimisticConcurrencyGeneralledgerpayment()

            CheckExtendedTableGeneralledgerpayment()

            AfterConfirmGeneralledgerpayment()

            ' The key appears only in the WHERE clause, so this statement cannot change a row's
            ' GeneralLedgerPaymentGUID.
            Dim cmGeneralLedgerPaymentUpdate128 As ReadWriteCommand = connDefault.GetCommand("UPDATE" & _
                " [GeneralLedgerPayment] SET [AmountPaid]=@AmountPaid, [GeneralLedgerPaymentGST]=@GeneralLedgerPaymentGST," & _
                " [GLGUID]=@GLGUID, [GLPaymentForGLGUID]=@GLPaymentForGLGUID  WHERE [GeneralLedgerPaymentGUID]" & _
                " = @GeneralLedgerPaymentGUID", False)
            ' The key parameter is added last, so it is set at position 4 after the four SET
            ' values; the setter positions must follow this add order.
            If cmGeneralLedgerPaymentUpdate128.IDbCommand.Parameters.Count = 0 Then

                cmGeneralLedgerPaymentUpdate128.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AmountPaid", DbType.Currency))
                cmGeneralLedgerPaymentUpdate128.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GeneralLedgerPaymentGST", DbType.Currency))
                cmGeneralLedgerPaymentUpdate128.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLGUID", DbType.Guid))
                cmGeneralLedgerPaymentUpdate128.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLPaymentForGLGUID", DbType.Guid))
                cmGeneralLedgerPaymentUpdate128.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GeneralLedgerPaymentGUID", DbType.Guid))
            End If

            cmGeneralLedgerPaymentUpdate128.ErrorMask = CType((cmGeneralLedgerPaymentUpdate128.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKey), Deklarit.Data.ErrorMask)
            cmGeneralLedgerPaymentUpdate128.SetParameter(0, rowGeneralLedgerPayment("AmountPaid"))
            cmGeneralLedgerPaymentUpdate128.SetParameter(1, rowGeneralLedgerPayment("GeneralLedgerPaymentGST"))
            cmGeneralLedgerPaymentUpdate128.SetParameterGuid(2, rowGeneralLedgerPayment("GLGUID"))
            cmGeneralLedgerPaymentUpdate128.SetParameter(3, rowGeneralLedgerPayment("GLPaymentForGLGUID"))
            cmGeneralLedgerPaymentUpdate128.SetParameter(4, rowGeneralLedgerPayment("GeneralLedgerPaymentGUID"))

            cmGeneralLedgerPaymentUpdate128.ExecuteStmt()
            ' Only foreign-key failures are examined; an update that matches no row is not
            ' reported here, though the concurrency check above has already confirmed the row
            ' exists.
            If cmGeneralLedgerPaymentUpdate128.ForeignKeyError Then

                CheckIntegrityErrorsGeneralledgerpayment()
            End If

            OnGeneralLedgerPaymentUpdated(New GeneralLedgerPaymentEventArgs(rowGeneralLedgerPayment, StatementType.Update))

            EndLevelGeneralledgerpayment()
        End Sub

        ''' <summary>
        ''' Removes the row by key. The mode is forced to Delete so the concurrency check runs and
        ''' the Updating event reports a delete; the empty-GLGUID check is not applied.
        ''' </summary>
        Private Sub Delete()

            Me.Gx_mode = System.Data.StatementType.Delete

            CheckOptimisticConcurrencyGeneralledgerpayment()

            AfterConfirmGeneralledgerpayment()
            Dim cmGeneralLedgerPaymentDelete128 As ReadWriteCommand = connDefault.GetCommand("DELETE FROM" & _
                " [GeneralLedgerPayment]  WHERE [GeneralLedgerPaymentGUID] = @GeneralLedgerPaymentGUID", False)
            If cmGeneralLedgerPaymentDelete128.IDbCommand.Parameters.Count = 0 Then

                cmGeneralLedgerPaymentDelete128.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GeneralLedgerPaymentGUID", DbType.Guid))
            End If
            cmGeneralLedgerPaymentDelete128.ErrorMask = CType((cmGeneralLedgerPaymentDelete128.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKey), Deklarit.Data.ErrorMask)
            cmGeneralLedgerPaymentDelete128.SetParameter(0, rowGeneralLedgerPayment("GeneralLedgerPaymentGUID"))

            cmGeneralLedgerPaymentDelete128.ExecuteStmt()

            OnGeneralLedgerPaymentUpdated(New GeneralLedgerPaymentEventArgs(rowGeneralLedgerPayment, StatementType.Delete))

            ' Acts on the working row, which for a deleted row is the clone made in
            ' ReadRowGeneralledgerpayment, not the row in the caller's set.
            rowGeneralLedgerPayment.Delete()

            ' Keeps the mode at Delete while EndLevelGeneralledgerpayment runs and puts the saved
            ' value back afterwards.
            sMode128 = Gx_mode
            Gx_mode = System.Data.StatementType.Delete

            EndLevelGeneralledgerpayment()
            Gx_mode = sMode128
        End Sub

        ''' <summary>
        ''' Resets IsModified once a row's statement has finished.
        ''' </summary>
        Private Sub EndLevelGeneralledgerpayment()
            IsModified = 0
        End Sub

        ''' <summary>
        ''' Builds one of three queries, all ordered by GeneralLedgerPaymentGUID. A negative maxRows
        ''' gives no limit; startRow 0 gives TOP maxRows; any other start wraps the query in
        ''' ROW_NUMBER. Example: startRow 20, maxRows 10 selects DK_PAGENUM 21 to 30; maxRows 0 with
        ''' startRow 0 gives TOP 0 and loads nothing.
        ''' </summary>
        Private Sub ScanByGeneralLedgerPaymentGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

            m_WhereString = " WHERE TM1.[GeneralLedgerPaymentGUID] = @GeneralLedgerPaymentGUID"

            If maxRows >= 0 Then

                If startRow = 0 Then

                    scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString128 & "  FROM" & _
                        " [GeneralLedgerPayment] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[GeneralLedgerPaymentGUID]"
                Else
                    scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString128 & ", ROW_NUMBER() OVER" & _
                        "  (  ORDER BY TM1.[GeneralLedgerPaymentGUID] ) AS DK_PAGENUM" & _
                        "   FROM [GeneralLedgerPayment] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE" & _
                        " WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
                End If
            Else

                scmdbuf = "SELECT " & m_SelectString128 & " FROM [GeneralLedgerPayment] TM1 WITH" & _
                    " (NOLOCK)" & m_WhereString & " ORDER BY TM1.[GeneralLedgerPaymentGUID] "

            End If

            cmGeneralLedgerPaymentSelect7 = connDefault.GetCommand(scmdbuf, False)

            If cmGeneralLedgerPaymentSelect7.IDbCommand.Parameters.Count = 0 Then

                cmGeneralLedgerPaymentSelect7.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GeneralLedgerPaymentGUID", DbType.Guid))
            End If

            ' The key comes from the detached row the caller prepared, not from a method argument.
            cmGeneralLedgerPaymentSelect7.SetParameter(0, rowGeneralLedgerPayment("GeneralLedgerPaymentGUID"))

            GeneralLedgerPaymentSelect7 = cmGeneralLedgerPaymentSelect7.FetchData()

            ' RcdFound128 is cleared, then ScanLoadGeneralledgerpayment sets it to 1 if a first
            ' row came back, and LoadDataGeneralledgerpayment loads it and the rows after it.
            RcdFound128 = 0

            ScanLoadGeneralledgerpayment()

            LoadDataGeneralledgerpayment(maxRows)
        End Sub

        ''' <summary>
        ''' Same three query shapes as the key scan, filtered on GLGUID taken from the working row.
        ''' </summary>
        Private Sub ScanByGLGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

            m_WhereString = " WHERE TM1.[GLGUID] = @GLGUID"

            If maxRows >= 0 Then

                If startRow = 0 Then

                    scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString128 & "  FROM" & _
                        " [GeneralLedgerPayment] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[GeneralLedgerPaymentGUID]"
                Else
                    scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString128 & ", ROW_NUMBER() OVER" & _
                        "  (  ORDER BY TM1.[GeneralLedgerPaymentGUID] ) AS DK_PAGENUM" & _
                        "   FROM [GeneralLedgerPayment] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE" & _
                        " WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
                End If
            Else

                scmdbuf = "SELECT " & m_SelectString128 & " FROM [GeneralLedgerPayment] TM1 WITH" & _
                    " (NOLOCK)" & m_WhereString & " ORDER BY TM1.[GeneralLedgerPaymentGUID] "

            End If

            cmGeneralLedgerPaymentSelect7 = connDefault.GetCommand(scmdbuf, False)

            If cmGeneralLedgerPaymentSelect7.IDbCommand.Parameters.Count = 0 Then

                cmGeneralLedgerPaymentSelect7.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLGUID", DbType.Guid))
            End If

            cmGeneralLedgerPaymentSelect7.SetParameterGuid(0, rowGeneralLedgerPayment("GLGUID"))

            GeneralLedgerPaymentSelect7 = cmGeneralLedgerPaymentSelect7.FetchData()

            RcdFound128 = 0

            ScanLoadGeneralledgerpayment()

            LoadDataGeneralledgerpayment(maxRows)
        End Sub

        ''' <summary>
        ''' Same query shapes with both columns in the WHERE clause; parameters are set by position
        ''' in the order they are added.
        ''' </summary>
        Private Sub ScanByGLGUIDGLPaymentForGLGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

            m_WhereString = " WHERE TM1.[GLGUID] = @GLGUID and TM1.[GLPaymentForGLGUID] = @GLPaymentForGLGUID"

            If maxRows >= 0 Then

                If startRow = 0 Then

                    scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString128 & "  FROM" & _
                        " [GeneralLedgerPayment] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[GeneralLedgerPaymentGUID]"
                Else
                    scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString128 & ", ROW_NUMBER() OVER" & _
                        "  (  ORDER BY TM1.[GeneralLedgerPaymentGUID] ) AS DK_PAGENUM" & _
                        "   FROM [GeneralLedgerPayment] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE" & _
                        " WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
                End If
            Else

                scmdbuf = "SELECT " & m_SelectString128 & " FROM [GeneralLedgerPayment] TM1 WITH" & _
                    " (NOLOCK)" & m_WhereString & " ORDER BY TM1.[GeneralLedgerPaymentGUID] "

            End If

            cmGeneralLedgerPaymentSelect7 = connDefault.GetCommand(scmdbuf, False)

            If cmGeneralLedgerPaymentSelect7.IDbCommand.Parameters.Count = 0 Then

                cmGeneralLedgerPaymentSelect7.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLGUID", DbType.Guid))
                cmGeneralLedgerPaymentSelect7.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLPaymentForGLGUID", DbType.Guid))
            End If

            cmGeneralLedgerPaymentSelect7.SetParameterGuid(0, rowGeneralLedgerPayment("GLGUID"))
            cmGeneralLedgerPaymentSelect7.SetParameter(1, rowGeneralLedgerPayment("GLPaymentForGLGUID"))

            GeneralLedgerPaymentSelect7 = cmGeneralLedgerPaymentSelect7.FetchData()

            RcdFound128 = 0

            ScanLoadGeneralledgerpayment()

            LoadDataGeneralledgerpayment(maxRows)
        End Sub

        ''' <summary>
        ''' Same query shapes filtered on GLPaymentForGLGUID alone.
        ''' </summary>
        Private Sub ScanByGLPaymentForGLGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

            m_WhereString = " WHERE TM1.[GLPaymentForGLGUID] = @GLPaymentForGLGUID"

            If maxRows >= 0 Then

                If startRow = 0 Then

                    scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString128 & "  FROM" & _
                        " [GeneralLedgerPayment] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[GeneralLedgerPaymentGUID]"
                Else
                    scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString128 & ", ROW_NUMBER() OVER" & _
                        "  (  ORDER BY TM1.[GeneralLedgerPaymentGUID] ) AS DK_PAGENUM" & _
                        "   FROM [GeneralLedgerPayment] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE" & _
                        " WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
                End If
            Else

                scmdbuf = "SELECT " & m_SelectString128 & " FROM [GeneralLedgerPayment] TM1 WITH" & _
                    " (NOLOCK)" & m_WhereString & " ORDER BY TM1.[GeneralLedgerPaymentGUID] "

            End If

            cmGeneralLedgerPaymentSelect7 = connDefault.GetCommand(scmdbuf, False)

            If cmGeneralLedgerPaymentSelect7.IDbCommand.Parameters.Count = 0 Then

                cmGeneralLedgerPaymentSelect7.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLPaymentForGLGUID", DbType.Guid))
            End If

            cmGeneralLedgerPaymentSelect7.SetParameter(0, rowGeneralLedgerPayment("GLPaymentForGLGUID"))

            GeneralLedgerPaymentSelect7 = cmGeneralLedgerPaymentSelect7.FetchData()

            RcdFound128 = 0

            ScanLoadGeneralledgerpayment()

            LoadDataGeneralledgerpayment(maxRows)
        End Sub

        ''' <summary>
        ''' Unfiltered scan used by Fill and FillPage; the empty WHERE string leaves the shared
        ''' query shapes intact and no parameters are bound.
        ''' </summary>
        Private Sub ScanStartGeneralledgerpayment(ByVal startRow As Integer, ByVal maxRows As Integer)

            m_WhereString = ""

            If maxRows >= 0 Then

                If startRow = 0 Then

                    scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString128 & "  FROM" & _
                        " [GeneralLedgerPayment] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[GeneralLedgerPaymentGUID]"
                Else
                    scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString128 & ", ROW_NUMBER() OVER" & _
                        "  (  ORDER BY TM1.[GeneralLedgerPaymentGUID] ) AS DK_PAGENUM" & _
                        "   FROM [GeneralLedgerPayment] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE" & _
                        " WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
                End If
            Else

                scmdbuf = "SELECT " & m_SelectString128 & " FROM [GeneralLedgerPayment] TM1 WITH" & _
                    " (NOLOCK)" & m_WhereString & " ORDER BY TM1.[GeneralLedgerPaymentGUID] "

            End If

            cmGeneralLedgerPaymentSelect7 = connDefault.GetCommand(scmdbuf, False)

            GeneralLedgerPaymentSelect7 = cmGeneralLedgerPaymentSelect7.FetchData()

            RcdFound128 = 0

            ScanLoadGeneralledgerpayment()

            LoadDataGeneralledgerpayment(maxRows)
        End Sub

        ''' <summary>
        ''' Advances the reader and stores the result in the command's HasMoreRows, which
        ''' ScanLoadGeneralledgerpayment tests to decide whether a row was read.
        ''' </summary>
        Private Sub ScanNextGeneralledgerpayment()

            cmGeneralLedgerPaymentSelect7.HasMoreRows = GeneralLedgerPaymentSelect7.Read()

            RcdFound128 = 0

            ScanLoadGeneralledgerpayment()
        End Sub

        ''' <summary>
        ''' Copies the current reader row into the working row by position, in the column order of
        ''' m_SelectString128, and sets RcdFound128 to 1; when the reader is exhausted the row is
        ''' left untouched and RcdFound128 keeps the 0 its caller set.
        ''' </summary>
        Private Sub ScanLoadGeneralledgerpayment()

            Gx_mode = System.Data.StatementType.Select

            If cmGeneralLedgerPaymentSelect7.HasMoreRows Then

                RcdFound128 = 1

                rowGeneralLedgerPayment("GeneralLedgerPaymentGUID") = dsDefault.Db.GetGuid(GeneralLedgerPaymentSelect7, 0)
                rowGeneralLedgerPayment("AmountPaid") = dsDefault.Db.GetDecimal(GeneralLedgerPaymentSelect7, 1)
                rowGeneralLedgerPayment("GeneralLedgerPaymentGST") = dsDefault.Db.GetDecimal(GeneralLedgerPaymentSelect7, 2)
                rowGeneralLedgerPayment("GLGUID") = dsDefault.Db.GetGuidNE(GeneralLedgerPaymentSelect7, 3)
                rowGeneralLedgerPayment("GLPaymentForGLGUID") = dsDefault.Db.GetGuid(GeneralLedgerPaymentSelect7, 4)

            End If

        End Sub

        ''' <summary>
        ''' Closes the scan reader; LoadDataGeneralledgerpayment calls it whether or not any row was
        ''' read.
        ''' </summary>
        Private Sub ScanEndGeneralledgerpayment()

            GeneralLedgerPaymentSelect7.Close()
        End Sub

        ''' <summary>
        ''' Raises Updating with the working row and current mode just before each insert, update or
        ''' delete statement, so handlers see, and can change, the row about to be written.
        ''' </summary>
        Private Sub AfterConfirmGeneralledgerpayment()
            OnGeneralLedgerPaymentUpdating(New GeneralLedgerPaymentEventArgs(rowGeneralLedgerPayment, Gx_mode))
        End Sub

        ''' <summary>
        ''' The new row is detached and reaches the table only when AddRowGeneralledgerpayment adds
        ''' it.
        ''' </summary>
        Private Sub CreateNewRowGeneralledgerpayment()

            rowGeneralLedgerPayment = GeneralLedgerPaymentSet.GeneralLedgerPayment.NewGeneralLedgerPaymentRow()
        End Sub

        ''' <summary>
        ''' Creates the empty row the unfiltered scan fills, then loads inside BeginLoadData and
        ''' EndLoadData so the table suspends notifications, index upkeep and constraints during the
        ''' load; the set's EnforceConstraints value is saved and put back afterwards.
        ''' </summary>
        Private Sub LoadChildGeneralledgerpayment(ByVal startRow As Integer, ByVal maxRows As Integer)
            CreateNewRowGeneralledgerpayment()

            Dim enforceLevel128 As Boolean = GeneralLedgerPaymentSet.EnforceConstraints
            GeneralLedgerPaymentSet.GeneralLedgerPayment.BeginLoadData()

            ScanStartGeneralledgerpayment(startRow, maxRows)

            GeneralLedgerPaymentSet.GeneralLedgerPayment.EndLoadData()
            GeneralLedgerPaymentSet.EnforceConstraints = enforceLevel128
        End Sub

        ''' <summary>
        ''' Adds fetched rows until the reader runs out or maxRows rows are added. Example with
        ''' maxRows 2 and three matches: rows A and B are added, and C is read into a fresh row that
        ''' is never added. With maxRows -1 the count never equals the limit, so every row is
        ''' loaded.
        ''' </summary>
        Private Sub LoadDataGeneralledgerpayment(ByVal maxRows As Integer)

            ' This local hides the recordCount field, so loading rows never changes the value the
            ' count methods return.
            Dim recordCount As Integer = 0

            If RcdFound128 <> 0 Then

                ' Repeats the copy the Scan method already made from the first row, writing the
                ' same values into the working row.
                ScanLoadGeneralledgerpayment()
                While (RcdFound128 <> 0 AndAlso recordCount <> maxRows)
                    recordCount += 1

                    LoadRowGeneralledgerpayment()

                    CreateNewRowGeneralledgerpayment()

                    ScanNextGeneralledgerpayment()
                End While
            End If

            ' The loop ends with RcdFound128 at 0 whenever it ran out of rows, so it is set back
            ' to 1 when any row was added; FillByGeneralLedgerPaymentGUID depends on this.
            If recordCount > 0 Then
                RcdFound128 = 1
            End If
            ScanEndGeneralledgerpayment()

            ' Points the working row at the last row in the table so later code sees a row that
            ' belongs to the set, not the unadded one from the final read.
            If GeneralLedgerPaymentSet.GeneralLedgerPayment.Count > 0 Then
                rowGeneralLedgerPayment = GeneralLedgerPaymentSet.GeneralLedgerPayment.Item(GeneralLedgerPaymentSet.GeneralLedgerPayment.Count - 1)
            End If
        End Sub

        ''' <summary>
        ''' Unlike LoadChildGeneralledgerpayment, no new row is created here because the caller
        ''' already built the row carrying the filter key.
        ''' </summary>
        Private Sub LoadByGeneralLedgerPaymentGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

            Dim enforceLevel128 As Boolean = GeneralLedgerPaymentSet.EnforceConstraints
            GeneralLedgerPaymentSet.GeneralLedgerPayment.BeginLoadData()

            ScanByGeneralLedgerPaymentGUID(startRow, maxRows)

            GeneralLedgerPaymentSet.GeneralLedgerPayment.EndLoadData()
            GeneralLedgerPaymentSet.EnforceConstraints = enforceLevel128

            If GeneralLedgerPaymentSet.GeneralLedgerPayment.Count > 0 Then
                rowGeneralLedgerPayment = GeneralLedgerPaymentSet.GeneralLedgerPayment.Item(GeneralLedgerPaymentSet.GeneralLedgerPayment.Count - 1)
            End If
        End Sub

        Private Sub LoadByGLPaymentForGLGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

            Dim enforceLevel128 As Boolean = GeneralLedgerPaymentSet.EnforceConstraints
            GeneralLedgerPaymentSet.GeneralLedgerPayment.BeginLoadData()

            ScanByGLPaymentForGLGUID(startRow, maxRows)

            GeneralLedgerPaymentSet.GeneralLedgerPayment.EndLoadData()
            GeneralLedgerPaymentSet.EnforceConstraints = enforceLevel128

            If GeneralLedgerPaymentSet.GeneralLedgerPayment.Count > 0 Then
                rowGeneralLedgerPayment = GeneralLedgerPaymentSet.GeneralLedgerPayment.Item(GeneralLedgerPaymentSet.GeneralLedgerPayment.Count - 1)
            End If
        End Sub

        Private Sub LoadByGLGUIDGLPaymentForGLGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

            Dim enforceLevel128 As Boolean = GeneralLedgerPaymentSet.EnforceConstraints
            GeneralLedgerPaymentSet.GeneralLedgerPayment.BeginLoadData()

            ScanByGLGUIDGLPaymentForGLGUID(startRow, maxRows)

            GeneralLedgerPaymentSet.GeneralLedgerPayment.EndLoadData()
            GeneralLedgerPaymentSet.EnforceConstraints = enforceLevel128

            If GeneralLedgerPaymentSet.GeneralLedgerPayment.Count > 0 Then
                rowGeneralLedgerPayment = GeneralLedgerPaymentSet.GeneralLedgerPayment.Item(GeneralLedgerPaymentSet.GeneralLedgerPayment.Count - 1)
            End If
        End Sub

        Private Sub LoadByGLGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

            Dim enforceLevel128 As Boolean = GeneralLedgerPaymentSet.EnforceConstraints
            GeneralLedgerPaymentSet.GeneralLedgerPayment.BeginLoadData()

            ScanByGLGUID(startRow, maxRows)

            GeneralLedgerPaymentSet.GeneralLedgerPayment.EndLoadData()
            GeneralLedgerPaymentSet.EnforceConstraints = enforceLevel128

            If GeneralLedgerPaymentSet.GeneralLedgerPayment.Count > 0 Then
                rowGeneralLedgerPayment = GeneralLedgerPaymentSet.GeneralLedgerPayment.Item(GeneralLedgerPaymentSet.GeneralLedgerPayment.Count - 1)
            End If
        End Sub

        Private Sub AddRowGeneralledgerpayment()

            GeneralLedgerPaymentSet.GeneralLedgerPayment.AddGeneralLedgerPaymentRow(rowGeneralLedgerPayment)
        End Sub

        ''' <summary>
        ''' The event is raised only when at least one handler is attached.
        ''' </summary>
        Private Sub OnGeneralLedgerPaymentUpdated(ByVal e As GeneralLedgerPaymentEventArgs)
            If Not GeneralLedgerPaymentUpdatedEvent Is Nothing Then

                RaiseEvent GeneralLedgerPaymentUpdated(Me, e)

            End If
        End Sub

        Private Sub OnGeneralLedgerPaymentUpdating(ByVal e As GeneralLedgerPaymentEventArgs)
            If Not GeneralLedgerPaymentUpdatingEvent Is Nothing Then

                RaiseEvent GeneralLedgerPaymentUpdating(Me, e)

            End If
        End Sub

        ''' <summary>
        ''' Disposes the DataStore; every public method calls this in a Finally, so no store or
        ''' connection is kept between calls.
        ''' </summary>
        Protected Sub Cleanup()
            dsDefault.Dispose()

        End Sub

        Private Sub Initialize()

            resourceManager = Deklarit.Utils.ResourceManager.Instance
            ' Table display names used in error messages come from the "Tables" resources of this
            ' assembly.
            resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
            RcdFound128 = 0
            scmdbuf = ""
            recordCount = 0
            _Gxremove = False
            m__AmountPaidOriginal = New Object()
            m__GeneralLedgerPaymentGSTOriginal = New Object()
            m__GLGUIDOriginal = New Object()
            m__GLPaymentForGLGUIDOriginal = New Object()
            IsModified = 0
            m_WhereString = ""
            ' When no transaction was set, the one stored in the thread's named data slot is used,
            ' so work on this thread can join a transaction opened elsewhere.
            If (Me.Transaction Is Nothing) Then
                Me.Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
            End If

        End Sub

        ''' <summary>
        ''' Passed to Updating and Updated handlers with the row and the statement type; Row has a
        ''' setter, so a handler can replace the row object its own event args carry.
        ''' </summary>
        Public Class GeneralLedgerPaymentEventArgs
            Inherits EventArgs

            Private m_statementType As StatementType
            Private m_dataRow As GeneralLedgerPaymentDataSet.GeneralLedgerPaymentRow

            Public Sub New(ByVal row As GeneralLedgerPaymentDataSet.GeneralLedgerPaymentRow, _
                ByVal statementType As StatementType)
                m_dataRow = row
                m_statementType = statementType
            End Sub

            Public ReadOnly Property StatementType() As StatementType
                Get
                    Return m_statementType
                End Get
            End Property

            Public Property Row() As GeneralLedgerPaymentDataSet.GeneralLedgerPaymentRow
                Get
                    Return m_dataRow
                End Get
                Set(ByVal Value As GeneralLedgerPaymentDataSet.GeneralLedgerPaymentRow)
                    m_dataRow = Value
                End Set
            End Property

        End Class

        ''' <summary>
        ''' Thrown by the key Fill when no row has the requested GeneralLedgerPaymentGUID.
        ''' </summary>
        <Serializable()> _
        Public Class GeneralLedgerPaymentNotFoundException : Inherits Deklarit.DataNotFoundException

            Public Sub New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub

            'Providing serialization is useful when we use Remoting/Web Services, etc
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
                ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub

        End Class

        ''' <summary>
        ''' Thrown by the integrity check when GLGUID or a set, non-empty GLPaymentForGLGUID has no
        ''' row in GeneralLedger.
        ''' </summary>
        <Serializable()> _
        Public Class GeneralLedgerForeignKeyNotFoundException : Inherits Deklarit.ForeignKeyNotFoundException

            Public Sub New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub

            'Providing serialization is useful when we use Remoting/Web Services, etc
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
                ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub

        End Class

        ''' <summary>
        ''' Thrown by the integrity check when the database reported a foreign-key failure that
        ''' neither lookup could attribute.
        ''' </summary>
        <Serializable()> _
        Public Class ForeignKeyNotFoundException : Inherits Deklarit.ForeignKeyNotFoundException

            Public Sub New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub

            'Providing serialization is useful when we use Remoting/Web Services, etc
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
                ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub

        End Class

        ''' <summary>
        ''' Thrown by the concurrency check when the row is locked by another transaction.
        ''' </summary>
        <Serializable()> _
        Public Class GeneralLedgerPaymentDataLockedException : Inherits Deklarit.DataLockedException

            Public Sub New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub

            'Providing serialization is useful when we use Remoting/Web Services, etc
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
                ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub

        End Class

        ''' <summary>
        ''' Thrown by the concurrency check when the row is missing or any column differs from the
        ''' snapshot of original values.
        ''' </summary>
        <Serializable()> _
        Public Class GeneralLedgerPaymentDataChangedException : Inherits Deklarit.DataChangedException

            Public Sub New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub

            'Providing serialization is useful when we use Remoting/Web Services, etc
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
                ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub

        End Class

        ''' <summary>
        ''' Thrown after an insert whose GeneralLedgerPaymentGUID already exists.
        ''' </summary>
        <Serializable()> _
        Public Class GeneralLedgerPaymentDuplicateKeyException : Inherits Deklarit.DuplicateKeyException

            Public Sub New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub

            'Providing serialization is useful when we use Remoting/Web Services, etc
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
                ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub

        End Class

        ''' <summary>
        ''' Signature shared by GeneralLedgerPaymentUpdating and GeneralLedgerPaymentUpdated; the
        ''' sender is the adapter doing the save.
        ''' </summary>
        Public Delegate Sub GeneralLedgerPaymentUpdateEventHandler(ByVal sender As Object, _
            ByVal e As GeneralLedgerPaymentEventArgs)

    End Class

End Namespace
