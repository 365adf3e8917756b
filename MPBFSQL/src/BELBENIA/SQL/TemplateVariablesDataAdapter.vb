' Loads rows of the TemplateVariables table into a typed DataSet and writes changed rows back to
' SQL Server through the Deklarit data layer. Each public operation builds a fresh DataStore in
' InitializeMembers, gets a connection tied to the current transaction, and disposes the store in
' Cleanup. The private methods pass data through shared fields rather than parameters: the cursor
' row rowTemplateVariables, the open scan reader, and the RcdFound71 flag. Reads go from a Fill
' method to a Load method, then to a Scan method that builds the SQL, then to
' LoadDataTemplatevariables, which copies each record into its own row. Update writes every
' changed row inside one transaction, checks each against its original values under an update
' lock, and raises TemplateVariablesUpdating before and TemplateVariablesUpdated after each
' statement.
Option Strict Off
Option Explicit On

Imports System.Data.Common
Imports Deklarit.Data
Imports Deklarit
Imports Deklarit.Utils
Imports System.Threading

Namespace MPBF.SQL

''' <summary>
''' Every operation on an instance reuses the same private fields for its row, reader, mode and
''' flags, so one instance should run only one operation at a time.
''' </summary>
Public Class TemplateVariablesDataAdapter
    Implements IDataAdapter, ITemplateVariablesDataAdapter

    ''' <summary>
    ''' Holds the set being filled or saved. Each public operation replaces it with the caller's set
    ''' before any rows are read or written.
    ''' </summary>
    Dim TemplateVariablesSet As TemplateVariablesDataSet

    ''' <summary>
    ''' Passed to GetReadWriteConnection so that work joins an outer transaction. If it is Nothing,
    ''' Initialize fills it from the thread's named data slot.
    ''' </summary>
    Dim daCurrentTransaction As System.Data.IDbTransaction
    ''' <summary>
    ''' The row that all private methods work on. During reads it is a detached new row that is
    ''' filled and then added. During Update it is the row being written, or a copy of its original
    ''' values when the row is deleted.
    ''' </summary>
    Dim rowTemplateVariables As TemplateVariablesDataSet.TemplateVariablesRow
    ''' <summary>
    ''' Created lazily by GetFillParameters. When its single Value is set, Fill(dataSet) loads only
    ''' the row with that ID.
    ''' </summary>
    Dim fillDataParameters() As System.Data.Common.DbParameter

    ''' <summary>
    ''' Shared by both scan queries. The column order matters because ScanLoadTemplatevariables
    ''' reads columns 0, 1 and 2 by position.
    ''' </summary>
    Private ReadOnly m_SelectString71 As String = "TM1.[TemplateVariableID], TM1.[TemplateVariable], TM1.[DatabaseField]"
    Public Event TemplateVariablesUpdated As TemplateVariablesUpdateEventHandler
    Public Event TemplateVariablesUpdating As TemplateVariablesUpdateEventHandler
    ''' <summary>
    ''' Set to 1 when the last read stood on a record and 0 otherwise. FillByTemplateVariableID
    ''' turns it into its Boolean result.
    ''' </summary>
    Dim RcdFound71 As Short
    Dim IsModified As Short
    Dim recordCount As Integer
    Dim scmdbuf As String
    Dim m_WhereString As String
    ''' <summary>
    ''' True while Update is handling a Deleted row, which sends that row to Delete instead of
    ''' UpdateTemplatevariables.
    ''' </summary>
    Dim _Gxremove As Boolean
    Dim dsDefault As DataStore
    Dim resourceManager As Resources.ResourceManager
    Dim resourceManagerTables As Resources.ResourceManager
    Dim connDefault As ReadWriteConnection
    ''' <summary>
    ''' The Select1 command and reader serve the record count. The Select4 pair serves the scans and
    ''' stays in fields so that ScanNext and ScanEnd can reach the open reader.
    ''' </summary>
    Dim cmTemplateVariablesSelect1 As ReadWriteCommand
    Dim TemplateVariablesSelect1 As IDataReader
    Dim cmTemplateVariablesSelect4 As ReadWriteCommand
    Dim TemplateVariablesSelect4 As IDataReader
    ''' <summary>
    ''' The statement type of the current row. It decides whether the concurrency check runs and is
    ''' handed to the Updating event.
    ''' </summary>
    Dim Gx_mode As System.Data.StatementType
    Dim sMode71 As System.Data.StatementType
    ''' <summary>
    ''' Pre-edit values captured by ReadRowTemplatevariables and compared with the stored values in
    ''' CheckOptimisticConcurrencyTemplatevariables.
    ''' </summary>
    Dim m__TemplateVariableOriginal As Object
    Dim m__DatabaseFieldOriginal As Object


    ''' <summary>
    ''' Initialize runs first, so state is reset and any thread transaction is picked up before the
    ''' store is built. A new DataStore is needed on every call because Cleanup disposes the
    ''' previous one.
    ''' </summary>
    Private Sub InitializeMembers()
        TemplateVariablesSet = New TemplateVariablesDataSet()
        Initialize()
        dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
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
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
        End Set
    End Property

    ''' <summary>
    ''' The setter discards its value, so the getter always reports Ignore.
    ''' </summary>
    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
        End Set
    End Property

    ''' <summary>
    ''' A new empty collection is returned on every call, so mappings added to it are not kept.
    ''' </summary>
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            Dim map As New System.Data.Common.DataTableMappingCollection()
            Return CType(map, System.Data.ITableMappingCollection)
        End Get
    End Property

    ''' <summary>
    ''' Reads no schema and ignores schemaType. It returns the tables the set already holds; for an
    ''' empty set, Count - 1 is -1, which gives a zero-length array.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
        Dim tables(dataSet.Tables.Count - 1) As DataTable
        dataSet.Tables.CopyTo(tables, 0)
        Return tables
    End Function

    ''' <summary>
    ''' Reads the key from the record and delegates. This throws if the column is missing or cannot
    ''' be converted to Integer.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As TemplateVariablesDataSet, ByVal dataRecord As System.Data.IDataRecord) As Integer
        Return Fill(dataSet, CType(dataRecord("TemplateVariableID"), Integer))
    End Function
    Public Overridable Function Fill(ByVal dataSet As TemplateVariablesDataSet, ByVal dataRecord As DataRow) As Integer
        Return Fill(dataSet, CType(dataRecord("TemplateVariableID"), Integer))
    End Function

    ''' <summary>
    ''' Returns 0 only when the row was found. A missing ID raises
    ''' TemplateVariablesNotFoundException instead of returning a count.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As TemplateVariablesDataSet, ByVal templateVariableID As Integer) As Integer Implements ITemplateVariablesDataAdapter.Fill
        If Not FillByTemplateVariableID(dataSet, templateVariableID) Then
            Throw New TemplateVariablesNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("TemplateVariables")))
        End If
        Return 0
    End Function


    Public Overridable Function Fill(ByVal dataSet As TemplateVariablesDataSet) As Integer Implements ITemplateVariablesDataAdapter.Fill
        ' For example, a parameter Value of "42" leads to Fill(dataSet, 42), which throws if no
        ' row has ID 42.
        If (Not (fillDataParameters Is Nothing)) AndAlso Not fillDataParameters(0).Value Is Nothing Then
            ' Once GetFillParameters has been called and its Value set, Fill loads only the row whose
            ' ID is in that parameter. The Value must parse as an integer.
            Fill(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString()))
            Return 0
        Else
            ' With no key set, all rows are loaded: startRow 0 and maxRows -1 mean no paging and
            ' no limit.
            Try
                InitializeMembers()
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                TemplateVariablesSet = dataSet
                LoadChildTemplatevariables(0, -1)
                ' Marks the loaded rows as Unchanged, so a later Update does not insert them
                ' again.
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
        End If
        Return 0
    End Function

    Public Overridable Function FillByTemplateVariableID(ByVal dataSet As TemplateVariablesDataSet, ByVal templateVariableID As Integer) As Boolean Implements ITemplateVariablesDataAdapter.FillByTemplateVariableID
        ' A detached row holding only the key is built here because ScanByTemplateVariableID takes
        ' its @TemplateVariableID value from rowTemplateVariables.
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            TemplateVariablesSet = dataSet
            rowTemplateVariables = TemplateVariablesSet.TemplateVariables.NewTemplateVariablesRow()
            rowTemplateVariables.TemplateVariableID = templateVariableID
            LoadByTemplateVariableID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        ' A found row leaves RcdFound71 at 1 after LoadDataTemplatevariables, and no row leaves it
        ' at 0.
        If RcdFound71 = 0 Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' A typed set is filled directly. Any other DataSet gets a temporary typed set that is filled
    ''' and then merged in, which gives it a TemplateVariables table.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, ITemplateVariablesDataAdapter.Fill
        TemplateVariablesSet = TryCast(dataSet, TemplateVariablesDataSet)
        If Not (TemplateVariablesSet Is Nothing) Then
            Return Fill(TemplateVariablesSet)
        End If
        TemplateVariablesSet = New TemplateVariablesDataSet()
        Fill(TemplateVariablesSet)
        dataSet.Merge(TemplateVariablesSet)
        Return 0
    End Function
    ''' <summary>
    ''' Appends one page in ID order. For example, startRow 20 and maxRows 10 load rows 21 to 30,
    ''' and a negative maxRows loads all rows from startRow onward.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As TemplateVariablesDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements ITemplateVariablesDataAdapter.FillPage
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            TemplateVariablesSet = dataSet
            LoadChildTemplatevariables(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function
    Public Overridable Function GetRecordCount() As Integer Implements ITemplateVariablesDataAdapter.GetRecordCount
        Try
            InitializeMembers()
            Return GetInternalRecordCount()
        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' The count is taken WITH (NOLOCK), so it can include uncommitted rows. A DBNull result is
    ''' reported as 0. The column is read right after FetchData, so FetchData leaves the reader on
    ''' its first row.
    ''' </summary>
    Private Function GetInternalRecordCount() As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        cmTemplateVariablesSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [TemplateVariables] WITH (NOLOCK) ", False)
        TemplateVariablesSelect1 = cmTemplateVariablesSelect1.FetchData
        If TemplateVariablesSelect1.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = TemplateVariablesSelect1.GetInt32(0)
        End If
        TemplateVariablesSelect1.Close()
        Return recordCount
    End Function
    ''' <summary>
    ''' Builds one Int32 parameter named TemplateVariableID on the first call and returns the same
    ''' array afterwards, so a Value the caller sets is seen by Fill(dataSet).
    ''' </summary>
    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements IDataAdapter.GetFillParameters
        If (fillDataParameters Is Nothing) Then
            fillDataParameters = New DbParameter() { _
                DbProviderFactories.GetFactory("System.Data.SqlClient").CreateParameter()}
            fillDataParameters(0).ParameterName = "TemplateVariableID"
            fillDataParameters(0).DbType = DbType.Int32
        End If
        Return fillDataParameters
    End Function

    Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Update, _
                                                                           ITemplateVariablesDataAdapter.Update
        ' CType throws InvalidCastException for any other DataSet type. A Nothing set reaches the
        ' ArgumentException branch below.
        Dim typedSet As TemplateVariablesDataSet = CType(dataSet, TemplateVariablesDataSet)
        InitializeMembers()
        TemplateVariablesSet = typedSet
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        If Not (TemplateVariablesSet Is Nothing) Then
            Dim row As TemplateVariablesDataSet.TemplateVariablesRow

            Try
                ' All rows are written in one transaction, so either every change is committed or
                ' none is.
                connDefault.BeginTransaction()

                For Each row In TemplateVariablesSet.TemplateVariables
                    rowTemplateVariables = row
                    ' Unchanged rows are skipped.
                    If Helpers.IsRowChanged(rowTemplateVariables) Then
                        ' Must run before the branch, because it sets Gx_mode, the original values
                        ' and _Gxremove, and it swaps a deleted row for a readable copy.
                        ReadRowTemplatevariables()
                        If rowTemplateVariables.RowState = DataRowState.Added Then
                            InsertTemplatevariables()
                        Else
                            If _Gxremove Then
                                Delete()
                            Else
                                UpdateTemplatevariables()
                            End If
                        End If
                    End If
                Next row

                ' Changes are accepted only after every row has been written and committed.
                connDefault.Commit()
                dataSet.AcceptChanges()

            Catch x As Exception
                connDefault.Rollback()
                Throw x
            Finally
                Cleanup()
            End Try
        Else
            ' This branch has no Try, so the store is disposed explicitly before throwing.
            Cleanup()
            Throw New ArgumentException(resourceManager.GetString("nulldset"))
        End If
        Return 0
    End Function

    Private Sub LoadRowTemplatevariables()
        AddRowTemplatevariables()
    End Sub

    Private Sub ReadRowTemplatevariables()
        Gx_mode = Deklarit.Utils.Mode.FromRowState(rowTemplateVariables.RowState)

        ' A Deleted row's current version cannot be read, and a Modified row needs its pre-edit
        ' values for the concurrency check. Only Added rows use their current values.
        If Not rowTemplateVariables.RowState = DataRowState.Added Then
            m__TemplateVariableOriginal = rowTemplateVariables("TemplateVariable", DataRowVersion.Original)
            m__DatabaseFieldOriginal = rowTemplateVariables("DatabaseField", DataRowVersion.Original)
        Else
            m__TemplateVariableOriginal = rowTemplateVariables("TemplateVariable")
            m__DatabaseFieldOriginal = rowTemplateVariables("DatabaseField")
        End If


        _Gxremove = rowTemplateVariables.RowState = DataRowState.Deleted
        If _Gxremove Then
            ' Works on a copy of the original values so that Delete can still read the key of a
            ' row whose current version is inaccessible.
            rowTemplateVariables = CType(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowTemplateVariables), TemplateVariablesDataSet.TemplateVariablesRow)
        End If
    End Sub

    ''' <summary>
    ''' Reads one row by key into rowTemplateVariables and sets RcdFound71 to 1 or 0. Gx_mode is the
    ''' same on exit as on entry.
    ''' </summary>
    Private Sub GetByPrimaryKey()

        Dim cmGetByPrimaryKeyTemplateVariables As ReadWriteCommand = connDefault.GetCommand("SELECT [TemplateVariableID], [TemplateVariable], [DatabaseField] FROM [TemplateVariables] WITH (NOLOCK) WHERE [TemplateVariableID] = @TemplateVariableID ", False)
        ' Parameters are added only when the command has none, so a command that already carries
        ' them does not get duplicates.
        If cmGetByPrimaryKeyTemplateVariables.IDbCommand.Parameters.Count = 0 Then
            cmGetByPrimaryKeyTemplateVariables.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@TemplateVariableID", DbType.Int32))
        End If
        cmGetByPrimaryKeyTemplateVariables.SetParameter(0, rowTemplateVariables("TemplateVariableID"))
        Dim TemplateVariablesReader As IDataReader = cmGetByPrimaryKeyTemplateVariables.FetchData
        If (cmGetByPrimaryKeyTemplateVariables.HasMoreRows) Then
            RcdFound71 = 1
            rowTemplateVariables("TemplateVariableID") = dsDefault.Db.GetInt32(TemplateVariablesReader, 0)
            rowTemplateVariables("TemplateVariable") = dsDefault.Db.GetString(TemplateVariablesReader, 1)
            rowTemplateVariables("DatabaseField") = dsDefault.Db.GetString(TemplateVariablesReader, 2)
            sMode71 = Gx_mode
            Gx_mode = System.Data.StatementType.Select
            Gx_mode = sMode71
        Else
            RcdFound71 = 0
        End If
        TemplateVariablesReader.Close()
    End Sub

    ''' <summary>
    ''' Runs for every mode except Insert. It rereads the stored row and throws if another session
    ''' holds a lock on it, if the row no longer exists, or if either text column differs from the
    ''' value captured before the edit.
    ''' </summary>
    Private Sub CheckOptimisticConcurrencyTemplatevariables()
        If Not Gx_mode = System.Data.StatementType.Insert Then
            ' UPDLOCK holds the row until the transaction ends, so the row cannot change between
            ' this check and the write that follows.
            Dim cmCheckConcurrencyTemplateVariables As ReadWriteCommand = connDefault.GetCommand("SELECT [TemplateVariableID], [TemplateVariable], [DatabaseField] FROM [TemplateVariables] WITH (UPDLOCK) WHERE [TemplateVariableID] = @TemplateVariableID ", False)
            If cmCheckConcurrencyTemplateVariables.IDbCommand.Parameters.Count = 0 Then
                cmCheckConcurrencyTemplateVariables.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@TemplateVariableID", DbType.Int32))
            End If
            cmCheckConcurrencyTemplateVariables.SetParameter(0, rowTemplateVariables("TemplateVariableID"))
            Dim TemplateVariablesReader As IDataReader = cmCheckConcurrencyTemplateVariables.FetchData
            If (cmCheckConcurrencyTemplateVariables.Locked) Then
                TemplateVariablesReader.Close()
                Throw New TemplateVariablesDataLockedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("TemplateVariables")))
            End If
            ' No row found, or the stored values differ from the original ones
            If Not cmCheckConcurrencyTemplateVariables.HasMoreRows _
                OrElse Not StringUtil.ObjectStringEquals(m__TemplateVariableOriginal, dsDefault.Db.GetString(TemplateVariablesReader, 1)) _
                OrElse Not StringUtil.ObjectStringEquals(m__DatabaseFieldOriginal, dsDefault.Db.GetString(TemplateVariablesReader, 2)) Then
                TemplateVariablesReader.Close()
                Throw New TemplateVariablesDataChangedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("TemplateVariables")))
            End If
            TemplateVariablesReader.Close()
        End If
    End Sub

    ''' <summary>
    ''' The steps run in this order: the concurrency check (skipped in Insert mode), the Updating
    ''' event, the INSERT, reading back the new identity, and then the Updated event.
    ''' </summary>
    Private Sub InsertTemplatevariables()
        CheckOptimisticConcurrencyTemplatevariables()

        AfterConfirmTemplatevariables()

        ' No ID is sent. The batch returns SCOPE_IDENTITY(), which is the identity value generated
        ' by this insert.
        Dim cmInsertTemplateVariables As ReadWriteCommand = connDefault.GetCommand("INSERT INTO [TemplateVariables] ([TemplateVariable], [DatabaseField]) VALUES (@TemplateVariable, @DatabaseField); SELECT SCOPE_IDENTITY()", False)
        If cmInsertTemplateVariables.IDbCommand.Parameters.Count = 0 Then
            cmInsertTemplateVariables.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@TemplateVariable", DbType.AnsiString, 50))
            cmInsertTemplateVariables.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DatabaseField", DbType.AnsiString, 50))
        End If
        ' Adding ErrDuplicateKey to the mask lets the duplicate-key case be tested through DupKey
        ' just after the fetch.
        cmInsertTemplateVariables.ErrorMask = cmInsertTemplateVariables.ErrorMask Or ErrorMask.ErrDuplicateKey
        cmInsertTemplateVariables.SetParameter(0, rowTemplateVariables("TemplateVariable"))
        cmInsertTemplateVariables.SetParameter(1, rowTemplateVariables("DatabaseField"))
        Dim TemplateVariablesReader As IDataReader = cmInsertTemplateVariables.FetchData
        If cmInsertTemplateVariables.DupKey Then
            Throw New Deklarit.DuplicateKeyException(resourceManager.GetString("noupdate"))
        End If

        ' SCOPE_IDENTITY() is a numeric value, so it is read as Decimal and converted. Writing it
        ' into the row gives the row its database key before Update calls AcceptChanges.
        rowTemplateVariables.TemplateVariableID = System.Convert.ToInt32(TemplateVariablesReader.GetDecimal(0))
        TemplateVariablesReader.Close()

        OnTemplateVariablesUpdated(New TemplateVariablesEventArgs(rowTemplateVariables, System.Data.StatementType.Insert))

        EndLevelTemplatevariables()
    End Sub

    Private Sub UpdateTemplatevariables()
        ' The UPDATE below filters only by key. A row deleted since it was loaded is caught by the
        ' missing-row case of this check.
        CheckOptimisticConcurrencyTemplatevariables()

        AfterConfirmTemplatevariables()

        Dim cmUpdateTemplateVariables As ReadWriteCommand = connDefault.GetCommand("UPDATE [TemplateVariables] SET [TemplateVariable]=@TemplateVariable, [DatabaseField]=@DatabaseField  WHERE [TemplateVariableID] = @TemplateVariableID", False)
        If cmUpdateTemplateVariables.IDbCommand.Parameters.Count = 0 Then
            cmUpdateTemplateVariables.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@TemplateVariable", DbType.AnsiString, 50))
            cmUpdateTemplateVariables.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DatabaseField", DbType.AnsiString, 50))
            cmUpdateTemplateVariables.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@TemplateVariableID", DbType.Int32))
        End If
        cmUpdateTemplateVariables.SetParameter(0, rowTemplateVariables("TemplateVariable"))
        cmUpdateTemplateVariables.SetParameter(1, rowTemplateVariables("DatabaseField"))
        cmUpdateTemplateVariables.SetParameter(2, rowTemplateVariables("TemplateVariableID"))
        cmUpdateTemplateVariables.ExecuteStmt()


        OnTemplateVariablesUpdated(New TemplateVariablesEventArgs(rowTemplateVariables, System.Data.StatementType.Update))

        EndLevelTemplatevariables()
    End Sub

    Private Sub Delete()
        ' The mode is forced to Delete, so the concurrency check runs and both events report
        ' Delete.
        Gx_mode = System.Data.StatementType.Delete

        CheckOptimisticConcurrencyTemplatevariables()

        AfterConfirmTemplatevariables()

        Dim cmDeleteTemplateVariables As ReadWriteCommand = connDefault.GetCommand("DELETE FROM [TemplateVariables]  WHERE [TemplateVariableID] = @TemplateVariableID", False)
        If cmDeleteTemplateVariables.IDbCommand.Parameters.Count = 0 Then
            cmDeleteTemplateVariables.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@TemplateVariableID", DbType.Int32))
        End If
        ' Adds ErrForeignKey to the command's error mask for the delete.
        cmDeleteTemplateVariables.ErrorMask = cmDeleteTemplateVariables.ErrorMask Or ErrorMask.ErrForeignKey
        cmDeleteTemplateVariables.SetParameter(0, rowTemplateVariables("TemplateVariableID"))
        cmDeleteTemplateVariables.ExecuteStmt()


        OnTemplateVariablesUpdated(New TemplateVariablesEventArgs(rowTemplateVariables, System.Data.StatementType.Delete))

        ' Deletes the copy made in ReadRowTemplatevariables, not the row held in the caller's set.
        rowTemplateVariables.Delete()

        ' Gx_mode is saved and restored around EndLevelTemplatevariables.
        sMode71 = Gx_mode
        Gx_mode = System.Data.StatementType.Delete
        EndLevelTemplatevariables()
        Gx_mode = sMode71
    End Sub

    Private Sub EndLevelTemplatevariables()
        IsModified = 0

    End Sub


    ''' <summary>
    ''' Uses the same paging rules as ScanStartTemplatevariables but filters by key, so the result
    ''' is at most the one matching row.
    ''' </summary>
    Private Sub ScanByTemplateVariableID(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE TM1.[TemplateVariableID] = @TemplateVariableID"

        ' A negative maxRows means no TOP and no row-number window, so every matching row is read.
        If maxRows >= 0 Then
            If startRow = 0 Then
                ' For example, startRow 0 and maxRows 5 give SELECT TOP 5.
                scmdbuf = "SELECT TOP " + maxRows.ToString + "  " + m_SelectString71 & "  FROM [TemplateVariables] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[TemplateVariableID]"
            Else
                ' Server side paging using RowNum
                scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString71 + ", ROW_NUMBER() OVER " & _
                " (  ORDER BY TM1.[TemplateVariableID] ) AS DK_PAGENUM   FROM [TemplateVariables] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE" & _
                " WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString & " AND " & (startRow + maxRows).ToString
            End If
        Else
            scmdbuf = "SELECT " + m_SelectString71 + " FROM [TemplateVariables] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[TemplateVariableID] "
        End If
        cmTemplateVariablesSelect4 = connDefault.GetCommand(scmdbuf, False)
        If cmTemplateVariablesSelect4.IDbCommand.Parameters.Count = 0 Then
            cmTemplateVariablesSelect4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@TemplateVariableID", DbType.Int32))
        End If
        ' The key value comes from the detached row prepared by FillByTemplateVariableID.
        cmTemplateVariablesSelect4.SetParameter(0, rowTemplateVariables("TemplateVariableID"))
        TemplateVariablesSelect4 = cmTemplateVariablesSelect4.FetchData()
        ' ScanLoadTemplatevariables sets the flag back to 1 if the reader stands on a record.
        RcdFound71 = 0
        ScanLoadTemplatevariables()
        LoadDataTemplatevariables(maxRows)
    End Sub


    ''' <summary>
    ''' Reads with no filter. For example, startRow 20 and maxRows 10 wrap the query in ROW_NUMBER()
    ''' ordered by ID and keep DK_PAGENUM BETWEEN 21 AND 30. The integers are written straight into
    ''' the SQL text.
    ''' </summary>
    Private Sub ScanStartTemplatevariables(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = ""

        If maxRows >= 0 Then
            If startRow = 0 Then
                scmdbuf = "SELECT TOP " + maxRows.ToString + "  " + m_SelectString71 & "  FROM [TemplateVariables] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[TemplateVariableID]"
            Else
                ' Server side paging using RowNum
                scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString71 + ", ROW_NUMBER() OVER " & _
                " (  ORDER BY TM1.[TemplateVariableID] ) AS DK_PAGENUM   FROM [TemplateVariables] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE" & _
                " WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString & " AND " & (startRow + maxRows).ToString
            End If
        Else
            scmdbuf = "SELECT " + m_SelectString71 + " FROM [TemplateVariables] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[TemplateVariableID] "
        End If
        cmTemplateVariablesSelect4 = connDefault.GetCommand(scmdbuf, False)
        TemplateVariablesSelect4 = cmTemplateVariablesSelect4.FetchData()
        RcdFound71 = 0
        ScanLoadTemplatevariables()
        LoadDataTemplatevariables(maxRows)
    End Sub

    ''' <summary>
    ''' Records the result of Read in HasMoreRows so that ScanLoadTemplatevariables sees the end of
    ''' the data.
    ''' </summary>
    Private Sub ScanNextTemplatevariables()
        cmTemplateVariablesSelect4.HasMoreRows = TemplateVariablesSelect4.Read
        RcdFound71 = 0
        ScanLoadTemplatevariables()
    End Sub

    ''' <summary>
    ''' Copies the reader's current record into rowTemplateVariables by column position. On the
    ''' first pass this is the record FetchData left current.
    ''' </summary>
    Private Sub ScanLoadTemplatevariables()
        Gx_mode = System.Data.StatementType.Select
        If cmTemplateVariablesSelect4.HasMoreRows Then
            RcdFound71 = 1
            rowTemplateVariables("TemplateVariableID") = dsDefault.Db.GetInt32(TemplateVariablesSelect4, 0)
            rowTemplateVariables("TemplateVariable") = dsDefault.Db.GetString(TemplateVariablesSelect4, 1)
            rowTemplateVariables("DatabaseField") = dsDefault.Db.GetString(TemplateVariablesSelect4, 2)
        End If
    End Sub


    Private Sub ScanEndTemplatevariables()
        TemplateVariablesSelect4.Close()
    End Sub

    Private Sub AfterConfirmTemplatevariables()
        OnTemplateVariablesUpdating(New TemplateVariablesEventArgs(rowTemplateVariables, Gx_mode))
    End Sub

    Private Sub CreateNewRowTemplatevariables()
        rowTemplateVariables = TemplateVariablesSet.TemplateVariables.NewTemplateVariablesRow()
    End Sub


    ''' <summary>
    ''' BeginLoadData suspends constraints and index upkeep while rows are added. EnforceConstraints
    ''' is saved first and restored afterwards so the caller's setting is kept.
    ''' </summary>
    Private Sub LoadChildTemplatevariables(ByVal startRow As Integer, ByVal maxRows As Integer)
        CreateNewRowTemplatevariables()
        Dim EC As Boolean = TemplateVariablesSet.EnforceConstraints
        TemplateVariablesSet.TemplateVariables.BeginLoadData()
        ScanStartTemplatevariables(startRow, maxRows)
        TemplateVariablesSet.TemplateVariables.EndLoadData()
        TemplateVariablesSet.EnforceConstraints = EC
    End Sub

    ''' <summary>
    ''' Worked trace: with three matching records and maxRows -1, the loop adds three rows; the
    ''' fourth Read fails, so RcdFound71 becomes 0 and the loop exits; rowCount 3 then sets the flag
    ''' back to 1. With maxRows 2, the loop stops after two rows.
    ''' </summary>
    Private Sub LoadDataTemplatevariables(ByVal maxRows As Integer)
        Dim rowCount As Integer = 0
        If RcdFound71 <> 0 Then
            ScanLoadTemplatevariables()
            Do While RcdFound71 <> 0 AndAlso rowCount <> maxRows
                rowCount += 1
                LoadRowTemplatevariables()
                ' A fresh detached row is made after each add, so the next record cannot overwrite
                ' a row already in the table. The last fresh row is never added.
                CreateNewRowTemplatevariables()
                ScanNextTemplatevariables()
            Loop
        End If
        If rowCount > 0 Then
            RcdFound71 = 1
        End If
        ' Closes the scan reader on both paths, whether or not any record was found.
        ScanEndTemplatevariables()
        ' Leaves rowTemplateVariables pointing at the last row in the table.
        If TemplateVariablesSet.TemplateVariables.Count > 0 Then
            rowTemplateVariables = TemplateVariablesSet.TemplateVariables(TemplateVariablesSet.TemplateVariables.Count - 1)
        End If
    End Sub


    ''' <summary>
    ''' Uses the same load-data bracket as LoadChildTemplatevariables and restores the caller's
    ''' EnforceConstraints setting. It then points rowTemplateVariables at the last row in the
    ''' table.
    ''' </summary>
    Private Sub LoadByTemplateVariableID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim EC As Boolean
        EC = TemplateVariablesSet.EnforceConstraints
        TemplateVariablesSet.TemplateVariables.BeginLoadData()
        ScanByTemplateVariableID(startRow, maxRows)
        TemplateVariablesSet.TemplateVariables.EndLoadData()
        TemplateVariablesSet.EnforceConstraints = EC
        If TemplateVariablesSet.TemplateVariables.Count > 0 Then
            rowTemplateVariables = TemplateVariablesSet.TemplateVariables(TemplateVariablesSet.TemplateVariables.Count - 1)
        End If

    End Sub

    Private Sub AddRowTemplatevariables()
        TemplateVariablesSet.TemplateVariables.AddTemplateVariablesRow(rowTemplateVariables)
    End Sub

    ''' <summary>
    ''' Raised after each INSERT, UPDATE or DELETE statement.
    ''' </summary>
    Private Sub OnTemplateVariablesUpdated(ByVal e As TemplateVariablesEventArgs)
        RaiseEvent TemplateVariablesUpdated(Me, e)
    End Sub

    ''' <summary>
    ''' Raised after the concurrency check and before the statement runs. An exception thrown by a
    ''' handler aborts the statement and rolls back the whole Update.
    ''' </summary>
    Private Sub OnTemplateVariablesUpdating(ByVal e As TemplateVariablesEventArgs)
        RaiseEvent TemplateVariablesUpdating(Me, e)
    End Sub

    ''' <summary>
    ''' Every public operation ends here, so a DataStore lives for one operation only.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' Resets the per-operation state. It also fills the transaction from the thread's named slot
    ''' when none is set; that value then stays set for later calls on this instance.
    ''' </summary>
    Private Sub Initialize()
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())

        RcdFound71 = 0
        scmdbuf = ""
        recordCount = 0
        _Gxremove = False
        m__TemplateVariableOriginal = New Object
        m__DatabaseFieldOriginal = New Object
        IsModified = 0
        m_WhereString = ""
        If Transaction Is Nothing Then
            Transaction = System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
        End If
    End Sub


    ''' <summary>
    ''' Carries the affected row and its statement type to the update events. For deletes, Row is
    ''' the copy of the original values rather than the row in the set.
    ''' </summary>
    Public Class TemplateVariablesEventArgs
        Inherits System.EventArgs

        Private m_statementType As System.Data.StatementType
        Private m_dataRow As TemplateVariablesDataSet.TemplateVariablesRow

        Sub New(ByVal row As TemplateVariablesDataSet.TemplateVariablesRow, ByVal statementType As System.Data.StatementType)
            m_dataRow = row
            m_statementType = statementType
        End Sub

        ReadOnly Property StatementType() As System.Data.StatementType
            Get
                StatementType = m_statementType
            End Get
        End Property

        Property Row() As TemplateVariablesDataSet.TemplateVariablesRow
            Get
                Row = m_dataRow
            End Get
            Set(ByVal value As TemplateVariablesDataSet.TemplateVariablesRow)
                m_dataRow = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Thrown by Fill(dataSet, templateVariableID) when no row has the requested ID.
    ''' </summary>
    <Serializable()> Public Class TemplateVariablesNotFoundException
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
        ''' The serialization constructor lets this Serializable exception be rebuilt when it is
        ''' deserialized.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
                          ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    ''' <summary>
    ''' Thrown when the concurrency check finds the stored row locked.
    ''' </summary>
    <Serializable()> Public Class TemplateVariablesDataLockedException
        Inherits Deklarit.DataLockedException

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
                          ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    ''' <summary>
    ''' Thrown when the stored row is missing or differs from the original values.
    ''' </summary>
    <Serializable()> Public Class TemplateVariablesDataChangedException
        Inherits Deklarit.DataChangedException

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
                          ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    ''' <summary>
    ''' The signature shared by TemplateVariablesUpdating and TemplateVariablesUpdated.
    ''' </summary>
    Public Delegate Sub TemplateVariablesUpdateEventHandler(ByVal sender As Object, ByVal e As TemplateVariablesEventArgs)

End Class
End Namespace
