' Reads and writes rows of the GeneralLedgerNextID SQL Server table through Deklarit data stores,
' filling a typed GeneralLedgerNextIDDataSet and implementing both IDataAdapter and the table's
' own adapter interface. Each public operation first runs InitializeMembers to build a fresh
' DataStore and reset per-call fields, and ends with Cleanup, which disposes that store. Fills
' build a SELECT in one of the Scan methods, then LoadDataGeneralledgernextid walks the reader,
' copying each record into the shared current-row field and adding it to the table. Update walks
' the changed rows inside one transaction, sending each to insert, update or delete after a
' locking concurrency check, and raises Updating before and Updated after each statement. All
' per-call state lives in instance fields, so one adapter instance cannot serve overlapping calls.
Imports vellaLix.MPBF
Imports System.Data.Common

Namespace MPBF.SQL
Public Class GeneralLedgerNextIDDataAdapter
    Implements System.Data.IDataAdapter
    Implements IGeneralLedgerNextIDDataAdapter

    ''' <summary>
    ''' Sets the column list shared by every scan query; its order (key, transaction type, location,
    ''' next value) is what ScanLoadGeneralledgernextid reads as ordinals 0 to 3, so a change here
    ''' must be matched there.
    ''' </summary>
    Public Sub New()
        m_SelectString131 = "TM1.[PKGLNextID], TM1.[GLNextIDTransactionTypeID], TM1.[GLNextIDLocationID], TM1.[GLNextID]"
    End Sub

    ''' <summary>
    ''' Called at the start of every public operation. It gives the dataset field a throwaway
    ''' instance that callers then replace with their own, resets per-call fields through
    ''' Initialize, and creates a new DataStore on the configured SQL Server connection string;
    ''' Cleanup disposes that store at the end, so no store carries over between calls.
    ''' </summary>
    Private Sub InitializeMembers()
        GeneralLedgerNextIDSet = New GeneralLedgerNextIDDataSet()

        ' Initialize may also adopt a transaction stored on the current thread, which the
        ' GetReadWriteConnection calls later receive.
        Call Initialize()

        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", vellaLix.MPBF.SQL.Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    End Sub

#Region "Private Instance Members"

    ''' <summary>
    ''' Dataset being filled or updated by the current call; the Load and Scan helpers add rows to
    ''' its GeneralLedgerNextID table.
    ''' </summary>
    Private GeneralLedgerNextIDSet As GeneralLedgerNextIDDataSet
    ''' <summary>
    ''' Transaction handed to every GetReadWriteConnection call; when left Nothing, Initialize fills
    ''' it from the thread data slot.
    ''' </summary>
    Private daCurrentTransaction As System.Data.IDbTransaction
    ' Data store for this application.
    Private dsDefault As Deklarit.Data.DataStore
    ''' <summary>
    ''' Current row shared by all helpers: a detached row carrying the search values before a scan,
    ''' the row receiving each fetched record during a load, and the For Each variable during
    ''' Update, which lets the insert, update and delete helpers read it without parameters.
    ''' </summary>
    Private rowGeneralLedgerNextID As GeneralLedgerNextIDDataSet.GeneralLedgerNextIDRow
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager
    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmGeneralLedgerNextIDSelect1 As Deklarit.Data.ReadWriteCommand
    Private GeneralLedgerNextIDSelect1 As System.Data.IDataReader
    Private cmGeneralLedgerNextIDSelect2 As Deklarit.Data.ReadWriteCommand
    Private GeneralLedgerNextIDSelect2 As System.Data.IDataReader
    Private cmGeneralLedgerNextIDSelect3 As Deklarit.Data.ReadWriteCommand
    Private GeneralLedgerNextIDSelect3 As System.Data.IDataReader
    ''' <summary>
    ''' The scan command and its reader are fields because the Scan methods create them,
    ''' ScanNextGeneralledgernextid advances them and ScanEndGeneralledgernextid closes the reader,
    ''' across several calls.
    ''' </summary>
    Private cmGeneralLedgerNextIDSelect6 As Deklarit.Data.ReadWriteCommand
    Private GeneralLedgerNextIDSelect6 As System.Data.IDataReader
    ''' <summary>
    ''' Statement kind for the current row: Select during scans, taken from the row state during
    ''' Update, and passed to the Updating event.
    ''' </summary>
    Private Gx_mode As System.Data.StatementType
    ''' <summary>
    ''' 1 while the scan is positioned on a fetched record, or after a load when at least one row
    ''' was added; 0 otherwise. FillByPKGLNextID turns it into its Boolean result.
    ''' </summary>
    Private RcdFound131 As Short
    Private IsModified As Short
    Private recordCount As Integer
    Private scmdbuf As String
    ''' <summary>
    ''' Values of the three non-key columns as read into the dataset, compared against a fresh
    ''' locked read to detect changes made by others.
    ''' </summary>
    Private m__GLNextIDTransactionTypeIDOriginal As Object
    Private m__GLNextIDLocationIDOriginal As Object
    Private m__GLNextIDOriginal As Object
    Private m_WhereString As String
    ''' <summary>
    ''' True when the row being processed in Update was deleted in the dataset.
    ''' </summary>
    Private _Gxremove As Boolean
    Private sMode131 As System.Data.StatementType
    ''' <summary>
    ''' Created on first use by GetFillParameters; a Value set on its single element makes
    ''' Fill(GeneralLedgerNextIDDataSet) load only that key.
    ''' </summary>
    Private fillDataParameters As DbParameter()
    Private ReadOnly m_SelectString131 As String

#End Region

    Public Property Transaction() As System.Data.IDbTransaction Implements IGeneralLedgerNextIDDataAdapter.Transaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As System.Data.IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

    ''' <summary>
    ''' Always reports Passthrough; assignments are accepted and not stored.
    ''' </summary>
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)

        End Set
    End Property

    ''' <summary>
    ''' Always reports Ignore; the setter stores nothing.
    ''' </summary>
    Public Property MissingSchemaAction() As MissingSchemaAction Implements IGeneralLedgerNextIDDataAdapter.MissingSchemaAction
        Get
            Return MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)

        End Set
    End Property


    ''' <summary>
    ''' Returns a new empty collection on each read, so nothing added to it is kept by the adapter.
    ''' </summary>
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements IGeneralLedgerNextIDDataAdapter.TableMappings
        Get
            Return New DataTableMappingCollection()
        End Get
    End Property


    ''' <summary>
    ''' Reads no schema from the database: it copies the tables already in the given dataset into an
    ''' array and ignores schemaType. For a dataset with 2 tables, ReDim sizes the array to indices
    ''' 0 and 1; with none, ReDim to -1 yields an empty array.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
        Dim arrayDataTable As DataTable()
        ReDim arrayDataTable(dataSet.Tables.Count - 1)
        dataSet.Tables.CopyTo(arrayDataTable, 0)

        Return arrayDataTable
    End Function

    ''' <summary>
    ''' Takes the key from the record's PKGLNextID column and delegates to the key overload; the
    ''' CType needs that column to hold a Guid, so a DBNull there raises an InvalidCastException.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As GeneralLedgerNextIDDataSet, ByVal dataRecord As IDataRecord) As Integer
        Return Fill(dataSet, CType(dataRecord("PKGLNextID"), System.Guid))
    End Function

    ''' <summary>
    ''' Same as the IDataRecord overload, reading the key from a DataRow instead.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As GeneralLedgerNextIDDataSet, ByVal dataRecord As DataRow) As Integer
        Return Fill(dataSet, CType(dataRecord("PKGLNextID"), System.Guid))
    End Function

    ''' <summary>
    ''' Unlike FillByPKGLNextID, a missing key is an error here, raised as the not-found exception
    ''' with a message built from the adapter's resource strings. Returns 0 on success, not a row
    ''' count.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As GeneralLedgerNextIDDataSet, ByVal pKGLNextID As System.Guid) As Integer Implements IGeneralLedgerNextIDDataAdapter.Fill
        If Not FillByPKGLNextID(dataSet, pKGLNextID) Then
            Throw New GeneralLedgerNextIDNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("GeneralLedgerNextID")))
        End If
        Return 0
    End Function

    ''' <summary>
    ''' With fill parameters present and a value assigned, only that key is loaded: the value's text
    ''' must parse as a Guid, or the Guid constructor throws a FormatException, and an absent key
    ''' throws the not-found exception. Otherwise every row is loaded, because -1 for maxRows means
    ''' no TOP clause and no stop in the load loop.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As GeneralLedgerNextIDDataSet) As Integer Implements IGeneralLedgerNextIDDataAdapter.Fill
        If Not (Me.fillDataParameters Is Nothing) AndAlso Not Me.fillDataParameters(0).Value Is Nothing Then
            Fill(dataSet, New Guid(Me.fillDataParameters(0).Value.ToString()))

            Return 0
        End If

        Try
            Call InitializeMembers()

            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            GeneralLedgerNextIDSet = dataSet
            LoadChildGeneralledgernextid(0, -1)
            ' Marks the freshly loaded rows as Unchanged so a later Update does not treat them as
            ' inserts.
            dataSet.AcceptChanges()
        Finally
            Call Cleanup()
        End Try
        Return 0
    End Function


    ''' <summary>
    ''' Builds a detached row carrying only the key, which ScanByPKGLNextID reads as its parameter
    ''' value. The result is RcdFound131 after loading, true when at least one row was added;
    ''' reading it after Cleanup is fine because it is a plain field.
    ''' </summary>
    Public Overridable Function FillByPKGLNextID(ByVal dataSet As GeneralLedgerNextIDDataSet, ByVal pKGLNextID As System.Guid) As Boolean Implements IGeneralLedgerNextIDDataAdapter.FillByPKGLNextID
        Call InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            GeneralLedgerNextIDSet = dataSet

            rowGeneralLedgerNextID = GeneralLedgerNextIDSet.GeneralLedgerNextID.NewGeneralLedgerNextIDRow()
            rowGeneralLedgerNextID.PKGLNextID = pKGLNextID

            LoadByPKGLNextID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Call Cleanup()
        End Try

        If (RcdFound131 = 0) Then
            Return False
        Else
            Return True
        End If

    End Function


    ''' <summary>
    ''' Loads every row with the given transaction type, ordered by key, adding them to whatever the
    ''' dataset already holds. Returns 0, not the number of rows.
    ''' </summary>
    Public Overridable Function FillByGLNextIDTransactionTypeID(ByVal dataSet As GeneralLedgerNextIDDataSet, ByVal gLNextIDTransactionTypeID As System.Int32) As Integer Implements IGeneralLedgerNextIDDataAdapter.FillByGLNextIDTransactionTypeID
        Call InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            GeneralLedgerNextIDSet = dataSet

            rowGeneralLedgerNextID = GeneralLedgerNextIDSet.GeneralLedgerNextID.NewGeneralLedgerNextIDRow()
            rowGeneralLedgerNextID.GLNextIDTransactionTypeID = gLNextIDTransactionTypeID

            LoadByGLNextIDTransactionTypeID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Call Cleanup()
        End Try

        Return 0

    End Function

    ''' <summary>
    ''' startRow is zero-based: startRow 20 with maxRows 10 selects row numbers 21 to 30 in key
    ''' order, startRow 0 with maxRows 10 uses TOP 10 instead, and a negative maxRows loads all
    ''' matching rows and ignores startRow.
    ''' </summary>
    Public Overridable Function FillPageByGLNextIDTransactionTypeID(ByVal dataSet As GeneralLedgerNextIDDataSet, ByVal gLNextIDTransactionTypeID As System.Int32, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IGeneralLedgerNextIDDataAdapter.FillPageByGLNextIDTransactionTypeID
        Call InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            GeneralLedgerNextIDSet = dataSet

            rowGeneralLedgerNextID = GeneralLedgerNextIDSet.GeneralLedgerNextID.NewGeneralLedgerNextIDRow()
            rowGeneralLedgerNextID.GLNextIDTransactionTypeID = gLNextIDTransactionTypeID

            LoadByGLNextIDTransactionTypeID(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Call Cleanup()
        End Try

        Return 0

    End Function


    ''' <summary>
    ''' Counts matching rows without loading any; the Finally disposes the store even though the
    ''' count is returned from inside the Try.
    ''' </summary>
    Public Overridable Function GetRecordCountByGLNextIDTransactionTypeID(ByVal gLNextIDTransactionTypeID As System.Int32) As Integer Implements IGeneralLedgerNextIDDataAdapter.GetRecordCountByGLNextIDTransactionTypeID

        Try
            Call InitializeMembers()

            Return GetInternalRecordCountByGLNextIDTransactionTypeID(gLNextIDTransactionTypeID)
        Finally
            Call Cleanup()
        End Try

    End Function

    ''' <summary>
    ''' COUNT(*) runs WITH (NOLOCK), so rows written by transactions not yet committed are counted
    ''' too. A NULL result is mapped to 0.
    ''' </summary>
    Private Function GetInternalRecordCountByGLNextIDTransactionTypeID(ByVal gLNextIDTransactionTypeID As System.Int32) As Integer

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        cmGeneralLedgerNextIDSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [GeneralLedgerNextID] WITH (NOLOCK) WHERE [GLNextIDTransactionTypeID] = @GLNextIDTransactionTypeID ", False)

        ' Parameters are added only when the command has none yet, so a command that GetCommand
        ' hands back already prepared keeps a single parameter; SetParameter then addresses it by
        ' position.
        If cmGeneralLedgerNextIDSelect1.IDbCommand.Parameters.Count = 0 Then
            cmGeneralLedgerNextIDSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLNextIDTransactionTypeID", DbType.Int32))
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
    ''' Loads rows matching both the transaction type and the location; the detached row carries
    ''' both values for the scan's two parameters.
    ''' </summary>
    Public Overridable Function FillByGLNextIDTransactionTypeIDGLNextIDLocationID(ByVal dataSet As GeneralLedgerNextIDDataSet, ByVal gLNextIDTransactionTypeID As System.Int32, ByVal gLNextIDLocationID As System.Int32) As Integer Implements IGeneralLedgerNextIDDataAdapter.FillByGLNextIDTransactionTypeIDGLNextIDLocationID
        Call InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            GeneralLedgerNextIDSet = dataSet

            rowGeneralLedgerNextID = GeneralLedgerNextIDSet.GeneralLedgerNextID.NewGeneralLedgerNextIDRow()
            rowGeneralLedgerNextID.GLNextIDTransactionTypeID = gLNextIDTransactionTypeID
            rowGeneralLedgerNextID.GLNextIDLocationID = gLNextIDLocationID

            LoadByGLNextIDTransactionTypeIDGLNextIDLocationID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Call Cleanup()
        End Try

        Return 0

    End Function

    ''' <summary>
    ''' Paged form of the two-column fill, with the same startRow and maxRows rules as
    ''' FillPageByGLNextIDTransactionTypeID.
    ''' </summary>
    Public Overridable Function FillPageByGLNextIDTransactionTypeIDGLNextIDLocationID(ByVal dataSet As GeneralLedgerNextIDDataSet, ByVal gLNextIDTransactionTypeID As System.Int32, ByVal gLNextIDLocationID As System.Int32, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IGeneralLedgerNextIDDataAdapter.FillPageByGLNextIDTransactionTypeIDGLNextIDLocationID
        Call InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            GeneralLedgerNextIDSet = dataSet

            rowGeneralLedgerNextID = GeneralLedgerNextIDSet.GeneralLedgerNextID.NewGeneralLedgerNextIDRow()
            rowGeneralLedgerNextID.GLNextIDTransactionTypeID = gLNextIDTransactionTypeID
            rowGeneralLedgerNextID.GLNextIDLocationID = gLNextIDLocationID

            LoadByGLNextIDTransactionTypeIDGLNextIDLocationID(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Call Cleanup()
        End Try

        Return 0

    End Function


    ''' <summary>
    ''' Counts rows matching both values without loading them; Cleanup runs after the count is
    ''' taken.
    ''' </summary>
    Public Overridable Function GetRecordCountByGLNextIDTransactionTypeIDGLNextIDLocationID(ByVal gLNextIDTransactionTypeID As System.Int32, ByVal gLNextIDLocationID As System.Int32) As Integer Implements IGeneralLedgerNextIDDataAdapter.GetRecordCountByGLNextIDTransactionTypeIDGLNextIDLocationID

        Try
            Call InitializeMembers()

            Return GetInternalRecordCountByGLNextIDTransactionTypeIDGLNextIDLocationID(gLNextIDTransactionTypeID, gLNextIDLocationID)
        Finally
            Call Cleanup()
        End Try

    End Function

    Private Function GetInternalRecordCountByGLNextIDTransactionTypeIDGLNextIDLocationID(ByVal gLNextIDTransactionTypeID As System.Int32, ByVal gLNextIDLocationID As System.Int32) As Integer

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        cmGeneralLedgerNextIDSelect2 = connDefault.GetCommand("SELECT COUNT(*) FROM [GeneralLedgerNextID] WITH (NOLOCK) WHERE [GLNextIDTransactionTypeID] = @GLNextIDTransactionTypeID and [GLNextIDLocationID] = @GLNextIDLocationID ", False)

        ' Same add-once pattern; position 0 is the transaction type and 1 the location, in the
        ' order the parameters are added.
        If cmGeneralLedgerNextIDSelect2.IDbCommand.Parameters.Count = 0 Then
            cmGeneralLedgerNextIDSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLNextIDTransactionTypeID", DbType.Int32))
            cmGeneralLedgerNextIDSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLNextIDLocationID", DbType.Int32))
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


    Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IGeneralLedgerNextIDDataAdapter.Fill
        ' A DataSet of any other type is filled through a new GeneralLedgerNextIDDataSet and merged in.
        If dataSet Is Nothing Then
            Throw New System.ArgumentNullException("dataSet")
        End If
        GeneralLedgerNextIDSet = TryCast(dataSet, GeneralLedgerNextIDDataSet)

        ' A typed dataset goes straight to the typed overload and returns its result. In the other
        ' branch every row is loaded into a new typed dataset first, and Merge brings those rows
        ' into the caller's dataset.
        If (GeneralLedgerNextIDSet IsNot Nothing) Then
            Return Fill(GeneralLedgerNextIDSet)
        Else
            GeneralLedgerNextIDSet = New GeneralLedgerNextIDDataSet()
            Fill(GeneralLedgerNextIDSet)
            dataSet.Merge(GeneralLedgerNextIDSet)
            Return 0
        End If

    End Function


    ''' <summary>
    ''' Pages over the whole table in key order: startRow 0 with maxRows 50 issues SELECT TOP 50,
    ''' and startRow 50 with the same size selects row numbers 51 to 100. Unlike Fill, it ignores
    ''' fill parameters.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As GeneralLedgerNextIDDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IGeneralLedgerNextIDDataAdapter.FillPage
        Call InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            GeneralLedgerNextIDSet = dataSet

            LoadChildGeneralledgernextid(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Call Cleanup()
        End Try

        Return 0

    End Function


    ''' <summary>
    ''' Counts every row in the table without loading any.
    ''' </summary>
    Public Overridable Function GetRecordCount() As Integer Implements IGeneralLedgerNextIDDataAdapter.GetRecordCount

        Try
            Call InitializeMembers()

            Return GetInternalRecordCount()
        Finally
            Call Cleanup()
        End Try

    End Function

    Private Function GetInternalRecordCount() As Integer

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        cmGeneralLedgerNextIDSelect3 = connDefault.GetCommand("SELECT COUNT(*) FROM [GeneralLedgerNextID] WITH (NOLOCK) ", False)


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
    ''' Creates, once, a single Guid parameter named PKGLNextID from the SqlClient provider factory
    ''' and returns the same array afterwards; a caller that sets its Value steers the next
    ''' Fill(GeneralLedgerNextIDDataSet) to load that key only.
    ''' </summary>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        If (Me.fillDataParameters Is Nothing) Then
            Dim factory2 As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
            Dim parameter1 As DbParameter = factory2.CreateParameter
            parameter1.ParameterName = "PKGLNextID"
            parameter1.DbType = DbType.Guid

            Me.fillDataParameters = New DbParameter() {parameter1}
        End If

        Return Me.fillDataParameters
    End Function
    ''' <summary>
    ''' Writes every changed row of a typed dataset inside one transaction opened on the connection:
    ''' Added rows are inserted, Deleted rows deleted and the rest updated, each after a concurrency
    ''' check. Any exception, including the locked, changed or duplicate-key exceptions from the
    ''' helpers or one thrown by an event handler, rolls the whole batch back and is thrown again.
    ''' Returns 0, not a count of rows written.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Update, IGeneralLedgerNextIDDataAdapter.Update
        InitializeMembers()

        GeneralLedgerNextIDSet = TryCast(dataSet, GeneralLedgerNextIDDataSet)

        If (GeneralLedgerNextIDSet IsNot Nothing) Then
            ' A connection failure is cleaned up here because the later Try, whose Finally also
            ' cleans up, has not been entered yet.
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            Catch
                Call Cleanup()
                Throw
            End Try
            Try
                connDefault.BeginTransaction()
                ' The shared field itself is the loop variable, which is how
                ' ReadRowGeneralledgernextid and the insert, update and delete helpers see the
                ' current row.
                For Each rowGeneralLedgerNextID In GeneralLedgerNextIDSet.GeneralLedgerNextID
                    ' Unchanged rows are skipped, so no query or event runs for them.
                    If Deklarit.Data.Helpers.IsRowChanged(rowGeneralLedgerNextID) Then
                        ReadRowGeneralledgernextid()
                        If rowGeneralLedgerNextID.RowState = DataRowState.Added Then    ' Insert new record
                            InsertGeneralledgernextid()
                        Else
                            ' _Gxremove was set by ReadRowGeneralledgernextid from the row state,
                            ' so Deleted rows reach Delete and the remaining changed rows reach
                            ' UpdateGeneralledgernextid.
                            If _Gxremove Then
                                Delete()
                            Else
                                UpdateGeneralledgernextid()
                            End If
                        End If
                    End If
                Next
                connDefault.Commit()
                ' Called only after the commit, so a rolled-back batch leaves the rows' pending
                ' changes in place and the same dataset can be submitted again.
                dataSet.AcceptChanges()
            Catch exp As Exception
                connDefault.Rollback()
                Throw exp
            Finally
                Call Cleanup()
            End Try
        Else
            ' Reached for Nothing and for a DataSet of another type, which the TryCast above
            ' turns into Nothing.
            Call Cleanup()
            Throw New System.ArgumentException(resourceManager.GetString("nulldset"))
        End If

        Return 0

    End Function

    ' Load specific row in the GeneralLedgerNextID child table
    Private Sub LoadRowGeneralledgernextid()

        ' The row is added only after ScanLoadGeneralledgernextid has filled its columns, so it
        ' enters the table complete.
        AddRowGeneralledgernextid()

    End Sub

    ' Read values in current DataRow
    Private Sub ReadRowGeneralledgernextid()

        ' Records the statement kind and the values to compare against the database. Added rows
        ' have no Original version, so their current values are taken; the concurrency check does
        ' not query for inserts, so these are not compared.
        Gx_mode = Deklarit.Utils.Mode.FromRowState(rowGeneralLedgerNextID.RowState)
        ' To reset original values before modify or delete row
        If rowGeneralLedgerNextID.RowState <> DataRowState.Added Then
            m__GLNextIDTransactionTypeIDOriginal = rowGeneralLedgerNextID("GLNextIDTransactionTypeID", DataRowVersion.Original)
            m__GLNextIDLocationIDOriginal = rowGeneralLedgerNextID("GLNextIDLocationID", DataRowVersion.Original)
            m__GLNextIDOriginal = rowGeneralLedgerNextID("GLNextID", DataRowVersion.Original)
        Else
            m__GLNextIDTransactionTypeIDOriginal = rowGeneralLedgerNextID("GLNextIDTransactionTypeID")
            m__GLNextIDLocationIDOriginal = rowGeneralLedgerNextID("GLNextIDLocationID")
            m__GLNextIDOriginal = rowGeneralLedgerNextID("GLNextID")
        End If

        _Gxremove = (rowGeneralLedgerNextID.RowState = DataRowState.Deleted)

        ' A Deleted row's current values cannot be read, so the field is swapped for the row
        ' returned by CloneOriginalDataRow, from which Delete takes the key.
        If _Gxremove Then
            rowGeneralLedgerNextID = CType(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowGeneralLedgerNextID), GeneralLedgerNextIDDataSet.GeneralLedgerNextIDRow)
        End If

    End Sub

    ' Get values for this row in the GeneralLedgerNextID child table.
    Private Sub GetByPrimaryKey()

        ' get command for GeneralLedgerNextID
        Dim cmGeneralLedgerNextID As Deklarit.Data.ReadWriteCommand = connDefault.GetCommand("SELECT [PKGLNextID], [GLNextIDTransactionTypeID], [GLNextIDLocationID], [GLNextID] FROM [GeneralLedgerNextID] WITH (NOLOCK) WHERE [PKGLNextID] = @PKGLNextID ", False)


        ' Looks up one record by the current row's key and copies it into that row, setting
        ' RcdFound131 to 1, or to 0 when the key is absent.
        If cmGeneralLedgerNextID.IDbCommand.Parameters.Count = 0 Then
            cmGeneralLedgerNextID.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PKGLNextID", DbType.Guid))
        End If
        cmGeneralLedgerNextID.SetParameter(0, rowGeneralLedgerNextID("PKGLNextID"))

        Dim GeneralLedgerNextID As System.Data.IDataReader = cmGeneralLedgerNextID.FetchData()


        If cmGeneralLedgerNextID.HasMoreRows Then
            RcdFound131 = 1
            rowGeneralLedgerNextID("PKGLNextID") = dsDefault.Db.GetGuid(GeneralLedgerNextID, 0)
            rowGeneralLedgerNextID("GLNextIDTransactionTypeID") = dsDefault.Db.GetInt32(GeneralLedgerNextID, 1)
            rowGeneralLedgerNextID("GLNextIDLocationID") = dsDefault.Db.GetInt32(GeneralLedgerNextID, 2)
            rowGeneralLedgerNextID("GLNextID") = dsDefault.Db.GetInt32(GeneralLedgerNextID, 3)

            sMode131 = Gx_mode
            Gx_mode = System.Data.StatementType.Select
            Gx_mode = sMode131
        Else
            RcdFound131 = 0
        End If
        GeneralLedgerNextID.Close()

    End Sub

    ''' <summary>
    ''' Runs only when Gx_mode is not Insert. It rereads the record WITH (UPDLOCK), which inside the
    ''' transaction opened by Update holds the record against other writers until commit or
    ''' rollback, so it cannot change between this check and the write.
    ''' </summary>
    Private Sub CheckOptimisticConcurrencyGeneralledgernextid()

        If Gx_mode <> System.Data.StatementType.Insert Then
            Dim cmGeneralLedgerNextID As Deklarit.Data.ReadWriteCommand

            cmGeneralLedgerNextID = connDefault.GetCommand("SELECT [PKGLNextID], [GLNextIDTransactionTypeID], [GLNextIDLocationID], [GLNextID] FROM [GeneralLedgerNextID] WITH (UPDLOCK) WHERE [PKGLNextID] = @PKGLNextID ", False)


            If cmGeneralLedgerNextID.IDbCommand.Parameters.Count = 0 Then
                cmGeneralLedgerNextID.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PKGLNextID", DbType.Guid))
            End If
            cmGeneralLedgerNextID.SetParameter(0, rowGeneralLedgerNextID("PKGLNextID"))

            Dim GeneralLedgerNextID As System.Data.IDataReader = cmGeneralLedgerNextID.FetchData()

            ' A lock reported by the command is raised as GeneralLedgerNextIDDataLockedException,
            ' closing the reader first.
            If cmGeneralLedgerNextID.Locked Then
                GeneralLedgerNextID.Close()
                Throw New GeneralLedgerNextIDDataLockedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("GeneralLedgerNextID")))
            End If

            ' A missing record, or any non-key column that differs from the value read into the
            ' dataset, means the row changed since it was loaded. For example an original GLNextID
            ' of 41 against a stored 42 fails Equals and raises the changed exception; the key is
            ' not compared because it is the lookup value.
            If (Not cmGeneralLedgerNextID.HasMoreRows) OrElse Not (m__GLNextIDTransactionTypeIDOriginal.Equals(dsDefault.Db.GetInt32(GeneralLedgerNextID, 1))) OrElse Not (m__GLNextIDLocationIDOriginal.Equals(dsDefault.Db.GetInt32(GeneralLedgerNextID, 2))) OrElse Not (m__GLNextIDOriginal.Equals(dsDefault.Db.GetInt32(GeneralLedgerNextID, 3))) Then
                GeneralLedgerNextID.Close()
                Throw New GeneralLedgerNextIDDataChangedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("GeneralLedgerNextID")))
            End If

            GeneralLedgerNextID.Close()

        End If

    End Sub

    ''' <summary>
    ''' The concurrency check queries nothing in Insert mode. The Updating event is raised before
    ''' parameters are bound, so a handler that edits e.Row changes the values written.
    ''' </summary>
    Private Sub InsertGeneralledgernextid()

        CheckOptimisticConcurrencyGeneralledgernextid()

        AfterConfirmGeneralledgernextid()

        Dim cmGeneralLedgerNextID As Deklarit.Data.ReadWriteCommand = connDefault.GetCommand("INSERT INTO [GeneralLedgerNextID] ([PKGLNextID], [GLNextIDTransactionTypeID], [GLNextIDLocationID], [GLNextID]) VALUES (@PKGLNextID, @GLNextIDTransactionTypeID, @GLNextIDLocationID, @GLNextID)", False)

        If cmGeneralLedgerNextID.IDbCommand.Parameters.Count = 0 Then
            cmGeneralLedgerNextID.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PKGLNextID", DbType.Guid))
            cmGeneralLedgerNextID.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLNextIDTransactionTypeID", DbType.Int32))
            cmGeneralLedgerNextID.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLNextIDLocationID", DbType.Int32))
            cmGeneralLedgerNextID.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLNextID", DbType.Int32))
        End If
        ' DuplicateKey is added to the error mask, and a clash reported through DupKey after
        ' execution is raised as GeneralLedgerNextIDDuplicateKeyException, which Update turns into
        ' a rollback.
        cmGeneralLedgerNextID.ErrorMask = cmGeneralLedgerNextID.ErrorMask Or Deklarit.Data.ErrorMask.DuplicateKey
        ' Positions 0 to 3 follow the order in which the parameters were added above, not their
        ' names.
        cmGeneralLedgerNextID.SetParameter(0, rowGeneralLedgerNextID("PKGLNextID"))
        cmGeneralLedgerNextID.SetParameter(1, rowGeneralLedgerNextID("GLNextIDTransactionTypeID"))
        cmGeneralLedgerNextID.SetParameter(2, rowGeneralLedgerNextID("GLNextIDLocationID"))
        cmGeneralLedgerNextID.SetParameter(3, rowGeneralLedgerNextID("GLNextID"))
        cmGeneralLedgerNextID.ExecuteStmt()
        If cmGeneralLedgerNextID.DupKey Then
            Throw New GeneralLedgerNextIDDuplicateKeyException(resourceManager.GetString("noupdate"))
        End If


        ' Updated fires after the statement ran but while the transaction is still uncommitted, so
        ' a later failure in the batch can still roll this write back.
        OnGeneralLedgerNextIDUpdated(New GeneralLedgerNextIDEventArgs(rowGeneralLedgerNextID, System.Data.StatementType.Insert))

        EndLevelGeneralledgernextid()

    End Sub

    ''' <summary>
    ''' Rewrites all three non-key columns of the record with the row's key, after the concurrency
    ''' check and the Updating event.
    ''' </summary>
    Private Sub UpdateGeneralledgernextid()

        ' Check concurrency
        CheckOptimisticConcurrencyGeneralledgernextid()

        AfterConfirmGeneralledgernextid()

        Dim cmGeneralLedgerNextID As Deklarit.Data.ReadWriteCommand = connDefault.GetCommand("UPDATE [GeneralLedgerNextID] SET [GLNextIDTransactionTypeID]=@GLNextIDTransactionTypeID, [GLNextIDLocationID]=@GLNextIDLocationID, [GLNextID]=@GLNextID " & _
                                " WHERE [PKGLNextID] = @PKGLNextID", False)


        If cmGeneralLedgerNextID.IDbCommand.Parameters.Count = 0 Then
            cmGeneralLedgerNextID.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLNextIDTransactionTypeID", DbType.Int32))
            cmGeneralLedgerNextID.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLNextIDLocationID", DbType.Int32))
            cmGeneralLedgerNextID.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLNextID", DbType.Int32))
            cmGeneralLedgerNextID.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PKGLNextID", DbType.Guid))
        End If
        ' The key is added last because it belongs to the WHERE clause, so it is bound at position
        ' 3; reordering the Add calls without the SetParameter calls would swap values between
        ' columns.
        cmGeneralLedgerNextID.SetParameter(0, rowGeneralLedgerNextID("GLNextIDTransactionTypeID"))
        cmGeneralLedgerNextID.SetParameter(1, rowGeneralLedgerNextID("GLNextIDLocationID"))
        cmGeneralLedgerNextID.SetParameter(2, rowGeneralLedgerNextID("GLNextID"))
        cmGeneralLedgerNextID.SetParameter(3, rowGeneralLedgerNextID("PKGLNextID"))
        cmGeneralLedgerNextID.ExecuteStmt()


        OnGeneralLedgerNextIDUpdated(New GeneralLedgerNextIDEventArgs(rowGeneralLedgerNextID, System.Data.StatementType.Update))

        EndLevelGeneralledgernextid()

    End Sub

    ''' <summary>
    ''' Gx_mode is forced to Delete so the concurrency check queries and the Updating event reports
    ''' a delete.
    ''' </summary>
    Private Sub Delete()
        Gx_mode = System.Data.StatementType.Delete

        CheckOptimisticConcurrencyGeneralledgernextid()

        AfterConfirmGeneralledgernextid()

        Dim cmGeneralLedgerNextID As Deklarit.Data.ReadWriteCommand = connDefault.GetCommand("DELETE FROM [GeneralLedgerNextID] " & _
                                " WHERE [PKGLNextID] = @PKGLNextID", False)


        If cmGeneralLedgerNextID.IDbCommand.Parameters.Count = 0 Then
            cmGeneralLedgerNextID.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PKGLNextID", DbType.Guid))
        End If
        cmGeneralLedgerNextID.ErrorMask = cmGeneralLedgerNextID.ErrorMask Or Deklarit.Data.ErrorMask.NoRecord
        cmGeneralLedgerNextID.SetParameter(0, rowGeneralLedgerNextID("PKGLNextID"))
        cmGeneralLedgerNextID.ExecuteStmt()

        OnGeneralLedgerNextIDUpdated(New GeneralLedgerNextIDEventArgs(rowGeneralLedgerNextID, System.Data.StatementType.Delete))

        ' Acts on the row object held in the field, which for a deleted dataset row is the copy
        ' made in ReadRowGeneralledgernextid.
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

    ' Load records for child table GeneralLedgerNextID
    Private Sub ScanByPKGLNextID(ByVal startRow As Integer, ByVal maxRows As Integer)

        ' The keyed scans and ScanStartGeneralledgernextid build the same three query shapes and
        ' differ only in the WHERE text and its parameters.
        m_WhereString = " WHERE TM1.[PKGLNextID] = @PKGLNextID"

        ' Condition for SELECT
        If (maxRows >= 0) Then
            ' maxRows 0 with startRow 0 gives SELECT TOP 0, which returns nothing; startRow 5 with
            ' maxRows 5 takes the ROW_NUMBER branch and selects row numbers 6 to 10.
            If (startRow = 0) Then
                scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString131 + "  FROM [GeneralLedgerNextID] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[PKGLNextID]"
            Else
                ' SELECT * here also returns DK_PAGENUM as a fifth column, which
                ' ScanLoadGeneralledgernextid never reads since it stops at ordinal 3.
                scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString131 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[PKGLNextID] ) AS DK_PAGENUM   FROM [GeneralLedgerNextID] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
            End If
        Else
            scmdbuf = "SELECT " + m_SelectString131 + " FROM [GeneralLedgerNextID] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[PKGLNextID] "
        End If

        ' Buffer for SCAN
        cmGeneralLedgerNextIDSelect6 = connDefault.GetCommand(scmdbuf, False)

        If cmGeneralLedgerNextIDSelect6.IDbCommand.Parameters.Count = 0 Then
            cmGeneralLedgerNextIDSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PKGLNextID", DbType.Guid))
        End If
        ' The key comes from the detached row that FillByPKGLNextID prepared.
        cmGeneralLedgerNextIDSelect6.SetParameter(0, rowGeneralLedgerNextID("PKGLNextID"))

        GeneralLedgerNextIDSelect6 = cmGeneralLedgerNextIDSelect6.FetchData()


        ' Reset before ScanLoadGeneralledgernextid decides from HasMoreRows whether a first record
        ' exists; that method reads the current record without calling Read, so it relies on
        ' FetchData leaving the reader on the first row.
        RcdFound131 = 0

        ScanLoadGeneralledgernextid()

        LoadDataGeneralledgernextid(maxRows)

    End Sub
    Private Sub ScanByGLNextIDTransactionTypeID(ByVal startRow As Integer, ByVal maxRows As Integer)

        m_WhereString = " WHERE TM1.[GLNextIDTransactionTypeID] = @GLNextIDTransactionTypeID"

        ' Condition for SELECT
        If (maxRows >= 0) Then
            If (startRow = 0) Then
                scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString131 + "  FROM [GeneralLedgerNextID] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[PKGLNextID]"
            Else
                scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString131 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[PKGLNextID] ) AS DK_PAGENUM   FROM [GeneralLedgerNextID] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
            End If
        Else
            scmdbuf = "SELECT " + m_SelectString131 + " FROM [GeneralLedgerNextID] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[PKGLNextID] "
        End If

        ' Buffer for SCAN
        cmGeneralLedgerNextIDSelect6 = connDefault.GetCommand(scmdbuf, False)

        If cmGeneralLedgerNextIDSelect6.IDbCommand.Parameters.Count = 0 Then
            cmGeneralLedgerNextIDSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLNextIDTransactionTypeID", DbType.Int32))
        End If
        ' Only the transaction type is taken from the detached row; its other columns play no part
        ' in this query.
        cmGeneralLedgerNextIDSelect6.SetParameter(0, rowGeneralLedgerNextID("GLNextIDTransactionTypeID"))

        GeneralLedgerNextIDSelect6 = cmGeneralLedgerNextIDSelect6.FetchData()


        RcdFound131 = 0

        ScanLoadGeneralledgernextid()

        LoadDataGeneralledgernextid(maxRows)

    End Sub
    Private Sub ScanByGLNextIDTransactionTypeIDGLNextIDLocationID(ByVal startRow As Integer, ByVal maxRows As Integer)

        m_WhereString = " WHERE TM1.[GLNextIDTransactionTypeID] = @GLNextIDTransactionTypeID and TM1.[GLNextIDLocationID] = @GLNextIDLocationID"

        ' Condition for SELECT
        If (maxRows >= 0) Then
            If (startRow = 0) Then
                scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString131 + "  FROM [GeneralLedgerNextID] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[PKGLNextID]"
            Else
                scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString131 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[PKGLNextID] ) AS DK_PAGENUM   FROM [GeneralLedgerNextID] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
            End If
        Else
            scmdbuf = "SELECT " + m_SelectString131 + " FROM [GeneralLedgerNextID] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[PKGLNextID] "
        End If

        ' Buffer for SCAN
        cmGeneralLedgerNextIDSelect6 = connDefault.GetCommand(scmdbuf, False)

        If cmGeneralLedgerNextIDSelect6.IDbCommand.Parameters.Count = 0 Then
            cmGeneralLedgerNextIDSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLNextIDTransactionTypeID", DbType.Int32))
            cmGeneralLedgerNextIDSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLNextIDLocationID", DbType.Int32))
        End If
        ' Positions 0 and 1 match the order in which the two parameters were added.
        cmGeneralLedgerNextIDSelect6.SetParameter(0, rowGeneralLedgerNextID("GLNextIDTransactionTypeID"))
        cmGeneralLedgerNextIDSelect6.SetParameter(1, rowGeneralLedgerNextID("GLNextIDLocationID"))

        GeneralLedgerNextIDSelect6 = cmGeneralLedgerNextIDSelect6.FetchData()


        RcdFound131 = 0

        ScanLoadGeneralledgernextid()

        LoadDataGeneralledgernextid(maxRows)

    End Sub
    ''' <summary>
    ''' With an empty WHERE text the same query shapes become a scan of the whole table, and no
    ''' parameters are added.
    ''' </summary>
    Private Sub ScanStartGeneralledgernextid(ByVal startRow As Integer, ByVal maxRows As Integer)

        m_WhereString = ""

        ' Condition for SELECT
        If (maxRows >= 0) Then
            If (startRow = 0) Then
                scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString131 + "  FROM [GeneralLedgerNextID] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[PKGLNextID]"
            Else
                scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString131 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[PKGLNextID] ) AS DK_PAGENUM   FROM [GeneralLedgerNextID] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
            End If
        Else
            scmdbuf = "SELECT " + m_SelectString131 + " FROM [GeneralLedgerNextID] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[PKGLNextID] "
        End If

        ' Buffer for SCAN
        cmGeneralLedgerNextIDSelect6 = connDefault.GetCommand(scmdbuf, False)
        GeneralLedgerNextIDSelect6 = cmGeneralLedgerNextIDSelect6.FetchData()

        RcdFound131 = 0

        ScanLoadGeneralledgernextid()


        LoadDataGeneralledgernextid(maxRows)

    End Sub
    ''' <summary>
    ''' Advances the reader and stores whether a record was read in HasMoreRows, which
    ''' ScanLoadGeneralledgernextid tests.
    ''' </summary>
    Private Sub ScanNextGeneralledgernextid()

        cmGeneralLedgerNextIDSelect6.HasMoreRows = GeneralLedgerNextIDSelect6.Read()

        RcdFound131 = 0

        ScanLoadGeneralledgernextid()

    End Sub

    ''' <summary>
    ''' Copies the current record into the current row by ordinal, matching m_SelectString131's
    ''' column order; when the reader is exhausted the row is left untouched and RcdFound131 stays
    ''' 0.
    ''' </summary>
    Private Sub ScanLoadGeneralledgernextid()

        Gx_mode = System.Data.StatementType.Select

        If cmGeneralLedgerNextIDSelect6.HasMoreRows Then
            RcdFound131 = 1
            rowGeneralLedgerNextID("PKGLNextID") = dsDefault.Db.GetGuid(GeneralLedgerNextIDSelect6, 0)
            rowGeneralLedgerNextID("GLNextIDTransactionTypeID") = dsDefault.Db.GetInt32(GeneralLedgerNextIDSelect6, 1)
            rowGeneralLedgerNextID("GLNextIDLocationID") = dsDefault.Db.GetInt32(GeneralLedgerNextIDSelect6, 2)
            rowGeneralLedgerNextID("GLNextID") = dsDefault.Db.GetInt32(GeneralLedgerNextIDSelect6, 3)
        End If

    End Sub

    ''' <summary>
    ''' Closes the scan reader; LoadDataGeneralledgernextid reaches this on every path, including
    ''' when nothing was fetched.
    ''' </summary>
    Private Sub ScanEndGeneralledgernextid()
        GeneralLedgerNextIDSelect6.Close()
    End Sub

    ' After a level has been confirmed.
    Private Sub AfterConfirmGeneralledgernextid()

        ' Raises Updating with the current row and Gx_mode just before the write statement is
        ' built; an exception from a handler stops the write and, through Update, rolls back the
        ' batch.
        OnGeneralLedgerNextIDUpdating(New GeneralLedgerNextIDEventArgs(rowGeneralLedgerNextID, Gx_mode))

    End Sub

    ' Create new row for child table GeneralLedgerNextID
    Private Sub CreateNewRowGeneralledgernextid()
        ' Creates a detached row from the table; it joins the table only when
        ' AddRowGeneralledgernextid runs.
        rowGeneralLedgerNextID = GeneralLedgerNextIDSet.GeneralLedgerNextID.NewGeneralLedgerNextIDRow()

    End Sub

    ' Load records in to GeneralLedgerNextIDDataSet.
    Private Sub LoadChildGeneralledgernextid(ByVal startRow As Integer, ByVal maxRows As Integer)

        ' Create a new row for this level and get its keys
        ' that may be already set from our parent (key-copy).
        CreateNewRowGeneralledgernextid()

        ' SCAN start for this table
        Dim enforce As Boolean = GeneralLedgerNextIDSet.EnforceConstraints
        ' BeginLoadData suspends notifications, index maintenance and constraints while rows are
        ' added; EndLoadData restores them, and EnforceConstraints is then put back to the value
        ' saved before the load.
        GeneralLedgerNextIDSet.GeneralLedgerNextID.BeginLoadData()
        ScanStartGeneralledgernextid(startRow, maxRows)
        GeneralLedgerNextIDSet.GeneralLedgerNextID.EndLoadData()
        GeneralLedgerNextIDSet.EnforceConstraints = enforce

    End Sub

    ' Loads data returned from SCAN into the records collection.
    Private Sub LoadDataGeneralledgernextid(ByVal maxRows As Integer)

        ' LoadCount counts the rows added and stops the loop at maxRows; with maxRows -1 it never
        ' matches, so the loop runs until the reader is exhausted.
        Dim LoadCount As Integer = 0

        ' First time, we have already fetched the first row
        If RcdFound131 = 0 Then
            ' Nothing was fetched, so the adding loop is skipped and the reader is only closed.
            GoTo e000
        End If

        ' Copies the already fetched first record into the current row again; the reader has not
        ' moved, so the values are the same ones the scan loaded.
        ScanLoadGeneralledgernextid()

        ' For three matching records and maxRows 2: the first pass adds record 1 and reads record
        ' 2, the second adds record 2 and reads record 3, then LoadCount equals 2 and the loop
        ' ends with record 3 held only in a detached row.
        While (RcdFound131 <> 0) AndAlso (LoadCount <> maxRows)

            LoadCount = LoadCount + 1
            LoadRowGeneralledgernextid()
            ' A fresh detached row is made before the next read, so the row just added is not
            ' overwritten.
            CreateNewRowGeneralledgernextid()
            ScanNextGeneralledgernextid()
        End While

        ' RcdFound131 is 0 when the reader ran out; it is set back to 1 whenever any row was
        ' added, which is what FillByPKGLNextID reports.
        If LoadCount > 0 Then
            RcdFound131 = 1
        End If

e000:
        ScanEndGeneralledgernextid()

        ' Points the current-row field back at the table's last row instead of the spare detached
        ' row the loop leaves behind; that row may predate this load if the table already held
        ' rows.
        If GeneralLedgerNextIDSet.GeneralLedgerNextID.Count > 0 Then
            rowGeneralLedgerNextID = GeneralLedgerNextIDSet.GeneralLedgerNextID(GeneralLedgerNextIDSet.GeneralLedgerNextID.Count - 1)
        End If

    End Sub

    ' BL with a KEY
    Private Sub LoadByPKGLNextID(ByVal startRow As Integer, ByVal maxRows As Integer)

        ' Same load wrapper as LoadChildGeneralledgernextid, but keeps the detached key row the
        ' caller prepared instead of creating one.
        Dim enforce As Boolean = GeneralLedgerNextIDSet.EnforceConstraints
        GeneralLedgerNextIDSet.GeneralLedgerNextID.BeginLoadData()
        ScanByPKGLNextID(startRow, maxRows)
        GeneralLedgerNextIDSet.GeneralLedgerNextID.EndLoadData()
        GeneralLedgerNextIDSet.EnforceConstraints = enforce

        If GeneralLedgerNextIDSet.GeneralLedgerNextID.Count > 0 Then
            rowGeneralLedgerNextID = GeneralLedgerNextIDSet.GeneralLedgerNextID(GeneralLedgerNextIDSet.GeneralLedgerNextID.Count - 1)
        End If

    End Sub
    Private Sub LoadByGLNextIDTransactionTypeIDGLNextIDLocationID(ByVal startRow As Integer, ByVal maxRows As Integer)

        ' Load wrapper for the transaction type and location scan, keeping the caller's detached
        ' row as the source of both values.
        Dim enforce As Boolean = GeneralLedgerNextIDSet.EnforceConstraints
        GeneralLedgerNextIDSet.GeneralLedgerNextID.BeginLoadData()
        ScanByGLNextIDTransactionTypeIDGLNextIDLocationID(startRow, maxRows)
        GeneralLedgerNextIDSet.GeneralLedgerNextID.EndLoadData()
        GeneralLedgerNextIDSet.EnforceConstraints = enforce

        If GeneralLedgerNextIDSet.GeneralLedgerNextID.Count > 0 Then
            rowGeneralLedgerNextID = GeneralLedgerNextIDSet.GeneralLedgerNextID(GeneralLedgerNextIDSet.GeneralLedgerNextID.Count - 1)
        End If

    End Sub
    Private Sub LoadByGLNextIDTransactionTypeID(ByVal startRow As Integer, ByVal maxRows As Integer)

        ' Load wrapper for the transaction type scan, keeping the caller's detached row as the
        ' source of its value.
        Dim enforce As Boolean = GeneralLedgerNextIDSet.EnforceConstraints
        GeneralLedgerNextIDSet.GeneralLedgerNextID.BeginLoadData()
        ScanByGLNextIDTransactionTypeID(startRow, maxRows)
        GeneralLedgerNextIDSet.GeneralLedgerNextID.EndLoadData()
        GeneralLedgerNextIDSet.EnforceConstraints = enforce

        If GeneralLedgerNextIDSet.GeneralLedgerNextID.Count > 0 Then
            rowGeneralLedgerNextID = GeneralLedgerNextIDSet.GeneralLedgerNextID(GeneralLedgerNextIDSet.GeneralLedgerNextID.Count - 1)
        End If

    End Sub

    ' Adds new row to the grid collection.
    Private Sub AddRowGeneralledgernextid()
        GeneralLedgerNextIDSet.GeneralLedgerNextID.AddGeneralLedgerNextIDRow(rowGeneralLedgerNextID)
    End Sub

#Region "Event Firing Methods"

    ' Raised after a successful data update.
    Public Event GeneralLedgerNextIDUpdated As GeneralLedgerNextIDUpdateEventHandler

    ' This method is called when after a successful data update.
    Private Sub OnGeneralLedgerNextIDUpdated(ByVal e As GeneralLedgerNextIDEventArgs)
        ' GeneralLedgerNextIDUpdatedEvent is the backing field Visual Basic generates for the
        ' event; it is Nothing while no handler is attached.
        If Not (GeneralLedgerNextIDUpdatedEvent Is Nothing) Then
            RaiseEvent GeneralLedgerNextIDUpdated(Me, e)
        End If
    End Sub

    ' Raised before a data update.
    Public Event GeneralLedgerNextIDUpdating As GeneralLedgerNextIDUpdateEventHandler

    ' This method is called before the data is updated.
    Private Sub OnGeneralLedgerNextIDUpdating(ByVal e As GeneralLedgerNextIDEventArgs)
        ' Same guard on the generated backing field of the Updating event.
        If Not (GeneralLedgerNextIDUpdatingEvent Is Nothing) Then
            RaiseEvent GeneralLedgerNextIDUpdating(Me, e)
        End If
    End Sub

#End Region

#Region "Event Handling"

    ' Event delegate for delete and update.
    Public Delegate Sub GeneralLedgerNextIDUpdateEventHandler(ByVal sender As Object, _
          ByVal e As GeneralLedgerNextIDEventArgs)

    ' Argument for entity events
    Public Class GeneralLedgerNextIDEventArgs

        Inherits EventArgs

#Region "Private Instance Fields"

        ''' <summary>
        ''' The row passed in is the same object the adapter binds its parameters from, so edits
        ''' made to it during Updating reach the database.
        ''' </summary>
        Private m_statementType As StatementType
        Private m_dataRow As GeneralLedgerNextIDDataSet.GeneralLedgerNextIDRow

#End Region

#Region "Constructors"

        ' Create event argument given data row and statement type.
        Public Sub New(ByVal row As GeneralLedgerNextIDDataSet.GeneralLedgerNextIDRow, ByVal statementType As System.Data.StatementType)
            m_dataRow = row
            m_statementType = statementType
        End Sub

#End Region

#Region "Public Instance Properties"

        ' Query or modify statement type (INSERT/UPDATE/DELETE)
        Public ReadOnly Property StatementType() As StatementType
            Get
                Return m_statementType
            End Get
        End Property

        ' Query or modify data row
        Public Property Row() As GeneralLedgerNextIDDataSet.GeneralLedgerNextIDRow
            Get
                Return m_dataRow
            End Get
            Set(ByVal value As GeneralLedgerNextIDDataSet.GeneralLedgerNextIDRow)
                ' Replacing Row does not affect the adapter, which keeps its own reference to the
                ' row it writes.
                m_dataRow = value
            End Set
        End Property

#End Region

    End Class


#End Region

    ''' <summary>
    ''' Thrown by Fill when the requested key is not in the table.
    ''' </summary>
    <System.SerializableAttribute()> _
    Public Class GeneralLedgerNextIDNotFoundException
        Inherits Deklarit.DataNotFoundException

        ' Constructors
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As System.Exception)
            MyBase.New(message, inner)
        End Sub

        ' Serialization constructor
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            ' Rebuilds the exception from serialized data, the form required for exceptions marked
            ' Serializable.
            MyBase.New(info, context)
        End Sub

    End Class
    ''' <summary>
    ''' Thrown when the concurrency check finds the record locked.
    ''' </summary>
    <System.SerializableAttribute()> _
    Public Class GeneralLedgerNextIDDataLockedException
        Inherits Deklarit.DataLockedException

        ' Constructors
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As System.Exception)
            MyBase.New(message, inner)
        End Sub

        ' Serialization constructor
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub

    End Class
    ''' <summary>
    ''' Thrown when the record is gone or its non-key values differ from those read into the
    ''' dataset.
    ''' </summary>
    <System.SerializableAttribute()> _
    Public Class GeneralLedgerNextIDDataChangedException
        Inherits Deklarit.DataChangedException

        ' Constructors
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As System.Exception)
            MyBase.New(message, inner)
        End Sub

        ' Serialization constructor
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub

    End Class
    ''' <summary>
    ''' Thrown by the insert when DupKey reports that the key already exists.
    ''' </summary>
    <System.SerializableAttribute()> _
    Public Class GeneralLedgerNextIDDuplicateKeyException
        Inherits Deklarit.DuplicateKeyException

        ' Constructors
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As System.Exception)
            MyBase.New(message, inner)
        End Sub

        ' Serialization constructor
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub

    End Class

#Region "Database Connection and Strings Methods"

    ' Cleanup
    Protected Sub Cleanup()
        ' Disposes the DataStore made by InitializeMembers; every public operation calls it in a
        ' Finally or before throwing, so each call must run InitializeMembers again before
        ' touching dsDefault.
        dsDefault.Dispose()
    End Sub

#End Region

#Region "Initialization"

    ' Initialize vars
    Private Sub Initialize()
        ' resourceManagerTables supplies the table's display text from the assembly's Tables
        ' resources, which the exception messages format in alongside the shared messages.
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", Reflection.Assembly.GetExecutingAssembly())
        RcdFound131 = 0
        scmdbuf = ""
        recordCount = 0
        _Gxremove = False
        ' Fresh Object instances equal no database value, so they stay unequal until
        ' ReadRowGeneralledgernextid assigns the real originals.
        m__GLNextIDTransactionTypeIDOriginal = New Object
        m__GLNextIDLocationIDOriginal = New Object
        m__GLNextIDOriginal = New Object
        IsModified = 0
        m_WhereString = ""

        ' With no explicit Transaction, the one stored in the current thread's named data slot is
        ' adopted; it stays assigned for later calls on this adapter because nothing clears it.
        If (Transaction Is Nothing) Then
            Transaction = CType(Threading.Thread.GetData(Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
        End If
    End Sub


#End Region


End Class
End Namespace
