' Moves rows of the Nutrients table between SQL Server and a typed NutrientsDataSet through the
' IDataAdapter contract. Each public fill, count or update first rebuilds working state and a new
' data store with InitializeMembers, takes a connection bound to the current transaction, and
' disposes the store in Cleanup afterwards. Reads go through ScanStartNutrients or
' ScanByNutrientID, which build the SELECT text and hand the open reader to LoadDataNutrients; its
' loop copies each record into the shared rowNutrients field and adds it to the set. Update writes
' the changed rows inside one database transaction. For each row it captures the original values,
' re-checks them against the database under an update lock, and then inserts, updates or deletes,
' raising NutrientsUpdating before each write and NutrientsUpdated after it.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Threading
Imports vellaLix.MPBF.SQL
Imports Microsoft.VisualBasic
Imports System.Data.Common
Imports Deklarit

Namespace MPBF.SQL
''' <summary>
''' Per-call state lives in fields: the target set, the working row, commands, readers, and the
''' found and mode flags. Two operations running at once on one instance would overwrite each
''' other's state.
''' </summary>
Public Class NutrientsDataAdapter : Implements IDataAdapter
    Implements INutrientsDataAdapter

#Region " Fields "
    ''' <summary>
    ''' Target set of the current operation; each fill or update replaces it with the caller's set.
    ''' </summary>
    Private NutrientsSet As NutrientsDataSet
    ''' <summary>
    ''' Transaction passed when asking the data store for a connection; when unset, Initialize takes
    ''' one from the thread's named data slot.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction
    ''' <summary>
    ''' Working row shared by the load, check and write steps. Scans copy each fetched record into
    ''' it, and Update points it at the row being saved.
    ''' </summary>
    Private rowNutrients As NutrientsDataSet.NutrientsRow
    ''' <summary>
    ''' Created lazily by GetFillParameters; once its first Value is set, Fill(NutrientsDataSet)
    ''' loads only that NutrientID.
    ''' </summary>
    Private fillDataParameters As DbParameter()
    ''' <summary>
    ''' Column list under the TM1 alias in the order ScanLoadNutrients reads back: ordinals 0 to 4
    ''' are ID, description, long description, scale and decimal places.
    ''' </summary>
    Private ReadOnly m_SelectString51 As String = "TM1.[NutrientID], TM1.[NutrientDescription], TM1.[NutrientDescriptionLong], TM1.[NutrientScale], TM1.[NutrientDecimalPlaces]"
    Public Event NutrientsUpdated As NutrientsUpdateEventHandler
    Public Event NutrientsUpdating As NutrientsUpdateEventHandler
    ''' <summary>
    ''' Nonzero while the current scan or lookup sits on a record; FillByNutrientID turns it into
    ''' its Boolean result.
    ''' </summary>
    Dim RcdFound51 As Short
    Dim IsModified As Short
    Dim recordCount As Integer
    Dim scmdbuf As String
    Dim m_WhereString As String
    ''' <summary>
    ''' Set by ReadRowNutrients when the row being saved is in Deleted state, which steers Update to
    ''' Delete.
    ''' </summary>
    Dim _Gxremove As Boolean
    ''' <summary>
    ''' Recreated by InitializeMembers for each public operation and disposed in Cleanup.
    ''' </summary>
    Private dsDefault As Deklarit.Data.DataStore
    Dim resourceManager As System.Resources.ResourceManager
    Dim resourceManagerTables As System.Resources.ResourceManager
    Dim connDefault As Deklarit.Data.ReadWriteConnection
    Dim cmNutrientsSelect1 As Deklarit.Data.ReadWriteCommand
    Dim NutrientsSelect1 As IDataReader
    Dim cmNutrientsSelect4 As Deklarit.Data.ReadWriteCommand
    Dim NutrientsSelect4 As IDataReader
    ''' <summary>
    ''' Statement type of the current step. It is passed in the NutrientsUpdating event args, and
    ''' the concurrency check skips inserts based on it.
    ''' </summary>
    Dim Gx_mode As System.Data.StatementType
    Dim sMode51 As StatementType

#End Region
#Region " Constructor "
    ''' <summary>
    ''' Resets all working state and opens a new SQL Server data store with the configured
    ''' connection string, so each public operation starts clean; callers pair it with Cleanup.
    ''' </summary>
    Private Sub InitializeMembers()
        NutrientsSet = New NutrientsDataSet
        Initialize()
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    End Sub

#End Region
#Region " Load History Variable "
    ''' <summary>
    ''' Column values the row had when it was read, compared with the stored record in
    ''' CheckOptimisticConcurrencyNutrients.
    ''' </summary>
    Dim m__NutrientDescriptionOriginal As Object
    Dim m__NutrientDescriptionLongOriginal As Object
    Dim m__NutrientScaleOriginal As Object
    Dim m__NutrientDecimalPlacesOriginal As Object

#End Region
    Public Property Transaction() As IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property
    ''' <summary>
    ''' Always reports Passthrough; assignments are discarded.
    ''' </summary>
    Public Overloads Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As MissingMappingAction)
        End Set
    End Property
    ''' <summary>
    ''' Always reports Ignore; assignments are discarded.
    ''' </summary>
    Public Overloads Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As MissingSchemaAction)
        End Set
    End Property
    ''' <summary>
    ''' Each read returns a new, empty collection, so mappings added to it are not kept.
    ''' </summary>
    Public Overloads ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
        Get
            Return New DataTableMappingCollection()
        End Get
    End Property

    ''' <summary>
    ''' Returns the tables already in dataSet, copied into a new array, without reading the database
    ''' or consulting schemaType. An empty set gives a zero-length array, because the upper bound is
    ''' Count - 1 = -1.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
        Dim dataTable As DataTable() = New DataTable(dataSet.Tables.Count - 1) {}
        dataSet.Tables.CopyTo(dataTable, 0)
        Return dataTable
    End Function

    ''' <summary>
    ''' Reads the key from the record's NutrientID column and loads that single row; the value must
    ''' convert to Integer.
    ''' </summary>
    Public Overloads Overridable Function Fill(ByVal dataSet As NutrientsDataSet, ByVal dataRecord As IDataRecord) As Integer
        Return Fill(dataSet, CInt(dataRecord("NutrientID")))
    End Function

    Public Overloads Overridable Function Fill(ByVal dataSet As NutrientsDataSet, ByVal dataRecord As DataRow) As Integer
        Return Fill(dataSet, CInt(dataRecord("NutrientID")))
    End Function

    ''' <summary>
    ''' Loads one nutrient by key and throws NutrientsNotFoundException when no row matches; on
    ''' success it returns 0 rather than a row count.
    ''' </summary>
    Public Overloads Overridable Function Fill(ByVal dataSet As NutrientsDataSet, ByVal nutrientID As Integer) As Integer Implements INutrientsDataAdapter.Fill
        If Not FillByNutrientID(dataSet, nutrientID) Then
            Throw New NutrientsNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Nutrients")))
        End If
        Return 0
    End Function
    ''' <summary>
    ''' With a fill parameter value set, it is parsed as the NutrientID to load;
    ''' otherwise all rows are loaded.
    ''' </summary>
    Public Overloads Overridable Function Fill(ByVal dataSet As NutrientsDataSet) As Integer Implements INutrientsDataAdapter.Fill
        ' When the first parameter has a Value, the call goes to the keyed load and the value
        ' passes through its string form. So "12" and 12 both select NutrientID 12, and a
        ' non-numeric value makes Integer.Parse throw.
        If fillDataParameters IsNot Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
            Fill(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString))
        Else
            Try
                InitializeMembers()
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                NutrientsSet = dataSet
                ' Start row 0 with maxRows -1 means no TOP or paging clause in the query and no
                ' cap in the load loop, so every row is read.
                LoadChildNutrients(0, -1)
                ' Accepting changes marks the loaded rows Unchanged, so a later Update does not
                ' write them back.
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Seeds a detached row with the requested key so ScanByNutrientID can use it as the query
    ''' parameter; the row joins the set only if a record is found. The result comes from
    ''' RcdFound51, a plain field that keeps its value after Cleanup has disposed the store.
    ''' </summary>
    Public Overloads Overridable Function FillByNutrientID(ByVal dataSet As NutrientsDataSet, ByVal nutrientID As Integer) As Boolean Implements INutrientsDataAdapter.FillByNutrientID
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            NutrientsSet = dataSet
            rowNutrients = NutrientsSet.Nutrients.NewNutrientsRow
            rowNutrients.NutrientID = nutrientID
            LoadByNutrientID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        If RcdFound51 = 0 Then
            Return False
        Else
            Return True

        End If
    End Function

    ''' <summary>
    ''' A typed set is filled in place. Any other DataSet is filled through a temporary
    ''' NutrientsDataSet whose contents are then merged into it.
    ''' </summary>
    Public Overloads Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, INutrientsDataAdapter.Fill
        NutrientsSet = TryCast(dataSet, NutrientsDataSet)

        If Not NutrientsSet Is Nothing Then
            Return Fill(NutrientsSet)
        Else
            NutrientsSet = New NutrientsDataSet
            Fill(NutrientsSet)
            dataSet.Merge(NutrientsSet)
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Loads at most maxRows rows in NutrientID order, starting after the zero-based startRow. For
    ''' example, startRow 20 and maxRows 10 yields rows 21 to 30 of that ordering.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As NutrientsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements INutrientsDataAdapter.FillPage
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            NutrientsSet = dataSet
            LoadChildNutrients(startRow, maxRows)

            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0

    End Function

    ''' <summary>
    ''' Counts rows with a fresh data store that is disposed even if the query fails.
    ''' </summary>
    Public Overridable Function GetRecordCount() As Integer Implements INutrientsDataAdapter.GetRecordCount
        Try
            InitializeMembers()
            Return GetInternalRecordCount()
        Finally
            Cleanup()
        End Try

    End Function
    Private Function GetInternalRecordCount() As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        ' NOLOCK lets the count run without waiting on other transactions' locks, so it may
        ' include uncommitted rows.
        cmNutrientsSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [Nutrients] WITH (NOLOCK) ", False)
        NutrientsSelect1 = cmNutrientsSelect1.FetchData
        ' A NULL result is counted as zero.
        If NutrientsSelect1.IsDBNull(0) Then recordCount = 0 Else recordCount = NutrientsSelect1.GetInt32(0)
        NutrientsSelect1.Close()
        Return recordCount
    End Function

    ''' <summary>
    ''' Lazily builds one Int32 parameter named NutrientID from the SqlClient provider factory, then
    ''' returns that same array on later calls. Setting its Value before Fill(NutrientsDataSet)
    ''' limits the fill to that key.
    ''' </summary>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
        If fillDataParameters Is Nothing Then
            Dim dbf As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
            Dim fp0 As DbParameter = dbf.CreateParameter
            fp0.ParameterName = "NutrientID"
            fp0.DbType = DbType.Int32
            fillDataParameters = New DbParameter() {fp0}
        End If
        Return fillDataParameters
    End Function

    ''' <summary>
    ''' Writes each changed row of a NutrientsDataSet inside one database transaction. Added rows
    ''' are inserted, Deleted rows are deleted, other changed rows are updated, and unchanged rows
    ''' are skipped. Any exception rolls back every write and is rethrown, leaving the set's row
    ''' states as they were so the caller can retry. A DataSet that is not a NutrientsDataSet gets
    ''' ArgumentException after the store is disposed.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update, INutrientsDataAdapter.Update
        InitializeMembers()
        NutrientsSet = TryCast(dataSet, NutrientsDataSet)
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        If Not NutrientsSet Is Nothing Then
            Try
                connDefault.BeginTransaction()
                For Each rowNutrients In NutrientsSet.Nutrients
                    Me.rowNutrients = rowNutrients
                    If Deklarit.Data.Helpers.IsRowChanged(rowNutrients) Then
                        ' Must run before the write: it records the original values the
                        ' concurrency check compares, and sets Gx_mode and the delete flag from
                        ' the row state.
                        ReadRowNutrients()
                        If rowNutrients.RowState = DataRowState.Added Then
                            InsertNutrients()

                        Else
                            If _Gxremove Then
                                Delete()
                            Else
                                UpdateNutrients()

                            End If
                        End If
                    End If
                Next
                ' Changes are accepted only after every row has been written and committed.
                connDefault.Commit()
                ' AcceptChanges also removes rows that were in Deleted state from the table and
                ' makes the rest Unchanged.
                dataSet.AcceptChanges()
            Catch t As Exception
                ' Rolling back undoes rows already written earlier in the loop, so either all
                ' changes persist or none do.
                connDefault.Rollback()
                Throw t
            Finally
                Cleanup()
            End Try
        Else
            Cleanup()
            Throw New ArgumentException(resourceManager.GetString("nulldset"))
        End If
        Return 0
    End Function
    Private Sub LoadRowNutrients()
        AddRowNutrients()
    End Sub

    ''' <summary>
    ''' Captures the row's original column values for CheckOptimisticConcurrencyNutrients. Added
    ''' rows have no Original version in ADO.NET, so their current values are taken instead.
    ''' </summary>
    Private Sub ReadRowNutrients()
        Gx_mode = Utils.Mode.FromRowState(rowNutrients.RowState)
        If rowNutrients.RowState <> DataRowState.Added Then
            m__NutrientDescriptionOriginal = rowNutrients.Item("NutrientDescription", DataRowVersion.Original)
            m__NutrientDescriptionLongOriginal = rowNutrients.Item("NutrientDescriptionLong", DataRowVersion.Original)
            m__NutrientScaleOriginal = rowNutrients.Item("NutrientScale", DataRowVersion.Original)
            m__NutrientDecimalPlacesOriginal = rowNutrients.Item("NutrientDecimalPlaces", DataRowVersion.Original)
        Else
            m__NutrientDescriptionOriginal = rowNutrients.Item("NutrientDescription")
            m__NutrientDescriptionLongOriginal = rowNutrients.Item("NutrientDescriptionLong")
            m__NutrientScaleOriginal = rowNutrients.Item("NutrientScale")
            m__NutrientDecimalPlacesOriginal = rowNutrients.Item("NutrientDecimalPlaces")
        End If

        ' ADO.NET does not allow reading current values of a Deleted row. The working row is
        ' therefore replaced by the row CloneOriginalDataRow returns, and Delete reads NutrientID
        ' from it.
        _Gxremove = rowNutrients.RowState = DataRowState.Deleted
        If _Gxremove Then
            Me.rowNutrients = CType(Utils.DataSetUtil.CloneOriginalDataRow(rowNutrients), NutrientsDataSet.NutrientsRow)

        End If
    End Sub

    ''' <summary>
    ''' Rejects an empty string in any of the three text columns, and a zero in
    ''' NutrientDecimalPlaces, with EmptyNotAllowedException naming the column. A row with 0 decimal
    ''' places therefore cannot be inserted or updated.
    ''' </summary>
    Private Sub CheckExtendedTableNutrients()
        If rowNutrients.NutrientDescription.Length = 0 Then
            Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Nutrient Description"))
        End If

        If rowNutrients.NutrientDescriptionLong.Length = 0 Then
            Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Nutrient Description Long"))
        End If

        If rowNutrients.NutrientScale.Length = 0 Then
            Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Nutrient Scale"))
        End If

        If rowNutrients.NutrientDecimalPlaces = 0 Then
            Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Nutrient Decimal Places"))
        End If
    End Sub


    ''' <summary>
    ''' Reads one record by the key held in rowNutrients back into that row, setting RcdFound51 to 1
    ''' on a hit or 0 otherwise.
    ''' </summary>
    Private Sub GetByPrimaryKey()
        Dim cmNutrients As Deklarit.Data.ReadWriteCommand = connDefault.GetCommand("SELECT [NutrientID], [NutrientDescription], [NutrientDescriptionLong], [NutrientScale], [NutrientDecimalPlaces] FROM [Nutrients] WITH (NOLOCK) WHERE [NutrientID] = @NutrientID ", False)
        ' If the command already has parameters they are kept, and only the value is set below.
        If cmNutrients.IDbCommand.Parameters.Count = 0 Then
            cmNutrients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NutrientID", DbType.Int32))
        End If
        cmNutrients.SetParameter(0, rowNutrients("NutrientID"))
        Dim NutrientsSelect1 As IDataReader = cmNutrients.FetchData
        If cmNutrients.HasMoreRows Then
            RcdFound51 = 1
            rowNutrients("NutrientID") = dsDefault.Db.GetInt32(NutrientsSelect1, 0)
            rowNutrients("NutrientDescription") = dsDefault.Db.GetStringNE(NutrientsSelect1, 1)
            rowNutrients("NutrientDescriptionLong") = dsDefault.Db.GetStringNE(NutrientsSelect1, 2)
            rowNutrients("NutrientScale") = dsDefault.Db.GetStringNE(NutrientsSelect1, 3)
            rowNutrients("NutrientDecimalPlaces") = dsDefault.Db.GetInt16NE(NutrientsSelect1, 4)
            sMode51 = Gx_mode
            Gx_mode = StatementType.Select
            Gx_mode = sMode51
        Else
            RcdFound51 = 0
        End If
        NutrientsSelect1.Close()
    End Sub
    ''' <summary>
    ''' Runs for updates and deletes only. It re-reads the stored record under UPDLOCK, so no other
    ''' transaction can change it before this write, and compares it with the values captured by
    ''' ReadRowNutrients. A lock conflict throws NutrientsDataLockedException; a missing record or
    ''' any differing column throws NutrientsDataChangedException. Example: the row was read with
    ''' description "Iron" and someone has since saved "Fe", so the comparison fails and Update
    ''' rolls back.
    ''' </summary>
    Private Sub CheckOptimisticConcurrencyNutrients()
        If Gx_mode <> StatementType.Insert Then
            Dim cmNutrients As Deklarit.Data.ReadWriteCommand = connDefault.GetCommand("SELECT [NutrientID], [NutrientDescription], [NutrientDescriptionLong], [NutrientScale], [NutrientDecimalPlaces] FROM [Nutrients] WITH (UPDLOCK) WHERE [NutrientID] = @NutrientID ", False)
            If cmNutrients.IDbCommand.Parameters.Count = 0 Then
                cmNutrients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NutrientID", DbType.Int32))
            End If
            cmNutrients.SetParameter(0, rowNutrients("NutrientID"))
            Dim NutrientsSelect1 As IDataReader = cmNutrients.FetchData
            If cmNutrients.Locked Then
                NutrientsSelect1.Close()
                Throw New NutrientsDataLockedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("Nutrients")))
            Else
                ' OrElse checks left to right, so when no record came back, the column reads are
                ' never attempted.
                If Not cmNutrients.HasMoreRows OrElse Not Utils.StringUtil.ObjectStringEquals(Me.m__NutrientDescriptionOriginal, dsDefault.Db.GetStringNE(NutrientsSelect1, 1)) OrElse Not Utils.StringUtil.ObjectStringEquals(Me.m__NutrientDescriptionLongOriginal, dsDefault.Db.GetStringNE(NutrientsSelect1, 2)) OrElse Not Utils.StringUtil.ObjectStringEquals(Me.m__NutrientScaleOriginal, dsDefault.Db.GetStringNE(NutrientsSelect1, 3)) OrElse Not Me.m__NutrientDecimalPlacesOriginal.Equals(dsDefault.Db.GetInt16NE(NutrientsSelect1, 4)) Then
                    NutrientsSelect1.Close()
                    Throw New NutrientsDataChangedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("Nutrients")))
                End If
            End If
            NutrientsSelect1.Close()

        End If
    End Sub
    ''' <summary>
    ''' Runs the checks, raises NutrientsUpdating, then inserts all five columns. The concurrency
    ''' check does nothing here because Gx_mode is Insert.
    ''' </summary>
    Private Sub InsertNutrients()
        CheckOptimisticConcurrencyNutrients()
        CheckExtendedTableNutrients()
        AfterConfirmNutrients()
        Dim cmNutrients As Deklarit.Data.ReadWriteCommand = connDefault.GetCommand("INSERT INTO [Nutrients] ([NutrientID], [NutrientDescription], [NutrientDescriptionLong], [NutrientScale], [NutrientDecimalPlaces]) VALUES (@NutrientID, @NutrientDescription, @NutrientDescriptionLong, @NutrientScale, @NutrientDecimalPlaces)", False)
        If cmNutrients.IDbCommand.Parameters.Count = 0 Then
            cmNutrients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NutrientID", DbType.Int32))
            ' Text parameters are ANSI strings sized 10, 50 and 4 characters.
            cmNutrients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NutrientDescription", DbType.AnsiString, 10))
            cmNutrients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NutrientDescriptionLong", DbType.AnsiString, 50))
            cmNutrients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NutrientScale", DbType.AnsiString, 4))
            cmNutrients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NutrientDecimalPlaces", DbType.Int16))
        End If
        ' With PrimaryKey in the error mask, a key clash is read back through DupKey below and
        ' turned into NutrientsDuplicateKeyException.
        cmNutrients.ErrorMask = cmNutrients.ErrorMask Or Deklarit.Data.ErrorMask.PrimaryKey
        cmNutrients.SetParameter(0, rowNutrients("NutrientID"))
        cmNutrients.SetParameterString(1, rowNutrients("NutrientDescription"))
        cmNutrients.SetParameterString(2, rowNutrients("NutrientDescriptionLong"))
        cmNutrients.SetParameterString(3, rowNutrients("NutrientScale"))
        cmNutrients.SetParameterNumeric(4, rowNutrients("NutrientDecimalPlaces"))
        cmNutrients.ExecuteStmt()
        If cmNutrients.DupKey Then
            Throw New NutrientsDuplicateKeyException(resourceManager.GetString("noupdate"))
        End If
        ' NutrientsUpdated fires only after the statement ran without error. The transaction is
        ' still open here, so a later failure in the same Update can still roll the change back.
        OnNutrientsUpdated(New NutrientsEventArgs(rowNutrients, StatementType.Insert))
        EndLevelNutrients()
    End Sub
    ''' <summary>
    ''' Updates the four non-key columns of the record matching NutrientID. Parameter indexes follow
    ''' the SQL text, with the key last at index 4.
    ''' </summary>
    Private Sub UpdateNutrients()
        CheckOptimisticConcurrencyNutrients()
        CheckExtendedTableNutrients()
        AfterConfirmNutrients()
        Dim cmNutrients As Deklarit.Data.ReadWriteCommand = connDefault.GetCommand("UPDATE [Nutrients] SET [NutrientDescription]=@NutrientDescription, [NutrientDescriptionLong]=@NutrientDescriptionLong, [NutrientScale]=@NutrientScale, [NutrientDecimalPlaces]=@NutrientDecimalPlaces  WHERE [NutrientID] = @NutrientID", False)
        If cmNutrients.IDbCommand.Parameters.Count = 0 Then
            cmNutrients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NutrientDescription", DbType.AnsiString, 10))
            cmNutrients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NutrientDescriptionLong", DbType.AnsiString, 50))
            cmNutrients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NutrientScale", DbType.AnsiString, 4))
            cmNutrients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NutrientDecimalPlaces", DbType.Int16))

            cmNutrients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NutrientID", DbType.Int32))
        End If
        cmNutrients.SetParameterString(0, rowNutrients("NutrientDescription"))
        cmNutrients.SetParameterString(1, rowNutrients("NutrientDescriptionLong"))
        cmNutrients.SetParameterString(2, rowNutrients("NutrientScale"))
        cmNutrients.SetParameterNumeric(3, rowNutrients("NutrientDecimalPlaces"))
        cmNutrients.SetParameter(4, rowNutrients("NutrientID"))
        cmNutrients.ExecuteStmt()
        OnNutrientsUpdated(New NutrientsEventArgs(rowNutrients, StatementType.Update))
        EndLevelNutrients()
    End Sub
    ''' <summary>
    ''' Deletes by key after the concurrency check, using the row set by ReadRowNutrients. Gx_mode
    ''' is set to Delete first so the check runs and NutrientsUpdating reports Delete.
    ''' </summary>
    Private Sub Delete()
        Gx_mode = StatementType.Delete
        CheckOptimisticConcurrencyNutrients()
        AfterConfirmNutrients()
        Dim cmNutrients As Deklarit.Data.ReadWriteCommand = connDefault.GetCommand("DELETE FROM [Nutrients]  WHERE [NutrientID] = @NutrientID", False)
        If cmNutrients.IDbCommand.Parameters.Count = 0 Then
            cmNutrients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NutrientID", DbType.Int32))
        End If
        cmNutrients.ErrorMask = cmNutrients.ErrorMask Or Deklarit.Data.ErrorMask.Delete
        cmNutrients.SetParameter(0, rowNutrients("NutrientID"))
        cmNutrients.ExecuteStmt()
        OnNutrientsUpdated(New NutrientsEventArgs(rowNutrients, StatementType.Delete))
        ' Marks the working row deleted only after the database delete succeeded.
        rowNutrients.Delete()
        sMode51 = Gx_mode
        Gx_mode = StatementType.Delete
        EndLevelNutrients()
        Gx_mode = sMode51
    End Sub
    Private Sub EndLevelNutrients()
        IsModified = 0
    End Sub

    Private Sub ScanByNutrientID(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE TM1.[NutrientID] = @NutrientID"
        If maxRows >= 0 Then
            If startRow = 0 Then
                scmdbuf = "SELECT TOP " + maxRows.ToString + "  " + m_SelectString51 + "  FROM [Nutrients] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[NutrientID]"
            Else
                scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString51 + ", ROW_NUMBER() OVER " + " (  ORDER BY TM1.[NutrientID] ) AS DK_PAGENUM  " + " FROM [Nutrients] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString + " AND " + (startRow + maxRows).ToString

            End If
        Else
            scmdbuf = "SELECT " + m_SelectString51 + " FROM [Nutrients] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[NutrientID] "
        End If
        cmNutrientsSelect4 = connDefault.GetCommand(scmdbuf, False)
        If cmNutrientsSelect4.IDbCommand.Parameters.Count = 0 Then cmNutrientsSelect4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NutrientID", DbType.Int32))
        cmNutrientsSelect4.SetParameter(0, rowNutrients("NutrientID"))
        NutrientsSelect4 = cmNutrientsSelect4.FetchData
        ' RcdFound51 is cleared so that only ScanLoadNutrients, reading HasMoreRows of the fresh
        ' reader, can mark a record as found.
        RcdFound51 = 0
        ScanLoadNutrients()
        LoadDataNutrients(maxRows)

    End Sub
    ''' <summary>
    ''' Builds the unfiltered SELECT for all rows or one page, opens the reader and hands off to
    ''' LoadDataNutrients.
    ''' </summary>
    Private Sub ScanStartNutrients(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = ""
        ' A negative maxRows reads all rows; startRow 0 uses TOP maxRows. Otherwise ROW_NUMBER
        ' numbers rows from 1 in NutrientID order and keeps startRow+1 through startRow+maxRows.
        ' The numbers are concatenated from Integers, so only digits and a sign enter the SQL
        ' text.
        If maxRows >= 0 Then
            If startRow = 0 Then
                scmdbuf = "SELECT TOP " + maxRows.ToString + "  " + m_SelectString51 + "  FROM [Nutrients] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[NutrientID]"
            Else
                scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString51 + ", ROW_NUMBER() OVER " + " (  ORDER BY TM1.[NutrientID] ) AS DK_PAGENUM  " + " FROM [Nutrients] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString + " AND " + (startRow + maxRows).ToString

            End If
        Else
            scmdbuf = "SELECT " + m_SelectString51 + " FROM [Nutrients] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[NutrientID] "
        End If
        cmNutrientsSelect4 = connDefault.GetCommand(scmdbuf, False)

        NutrientsSelect4 = cmNutrientsSelect4.FetchData
        RcdFound51 = 0
        ScanLoadNutrients()
        LoadDataNutrients(maxRows)

    End Sub

    ''' <summary>
    ''' Advances the reader, stores in HasMoreRows whether a record was read, and copies that record
    ''' into the current working row.
    ''' </summary>
    Private Sub ScanNextNutrients()
        cmNutrientsSelect4.HasMoreRows = NutrientsSelect4.Read
        RcdFound51 = 0
        ScanLoadNutrients()

    End Sub

    ''' <summary>
    ''' When HasMoreRows is set, copies the reader's current record into rowNutrients by ordinal and
    ''' sets RcdFound51; otherwise the row is untouched and RcdFound51 stays 0.
    ''' </summary>
    Private Sub ScanLoadNutrients()
        Me.Gx_mode = StatementType.Select
        If cmNutrientsSelect4.HasMoreRows Then
            RcdFound51 = 1
            rowNutrients("NutrientID") = dsDefault.Db.GetInt32(NutrientsSelect4, 0)
            rowNutrients("NutrientDescription") = dsDefault.Db.GetStringNE(NutrientsSelect4, 1)
            rowNutrients("NutrientDescriptionLong") = dsDefault.Db.GetStringNE(NutrientsSelect4, 2)
            rowNutrients("NutrientScale") = dsDefault.Db.GetStringNE(NutrientsSelect4, 3)
            rowNutrients("NutrientDecimalPlaces") = dsDefault.Db.GetInt16NE(NutrientsSelect4, 4)

        End If
    End Sub

    Private Sub ScanEndNutrients()
        NutrientsSelect4.Close()
    End Sub

    ''' <summary>
    ''' Raises NutrientsUpdating with the working row and current Gx_mode just before each write. An
    ''' exception from a handler propagates into Update and rolls back the whole batch.
    ''' </summary>
    Private Sub AfterConfirmNutrients()
        OnNutrientsUpdating(New NutrientsEventArgs(rowNutrients, Gx_mode))
    End Sub
    Private Sub CreateNewRowNutrients()
        rowNutrients = NutrientsSet.Nutrients.NewNutrientsRow()
    End Sub

    ''' <summary>
    ''' Starts a new detached row and wraps the scan in BeginLoadData and EndLoadData, which suspend
    ''' notifications, index upkeep and constraint checks while rows are added. The set's
    ''' EnforceConstraints flag is then restored to its earlier value.
    ''' </summary>
    Private Sub LoadChildNutrients(ByVal startRow As Integer, ByVal maxRows As Integer)
        CreateNewRowNutrients()
        Dim original As Boolean = NutrientsSet.EnforceConstraints
        NutrientsSet.Nutrients.BeginLoadData()
        ScanStartNutrients(startRow, maxRows)
        NutrientsSet.Nutrients.EndLoadData()
        NutrientsSet.EnforceConstraints = original

    End Sub

    ''' <summary>
    ''' Adds rows from the open reader until it runs out or l reaches maxRows; a negative maxRows
    ''' never equals l, so there is no cap. With three records and maxRows -1, l rises to 3, the
    ''' fourth read fails and RcdFound51 drops to 0. Then l &gt; 0 sets it back to 1, so callers see
    ''' that data was found.
    ''' </summary>
    Private Sub LoadDataNutrients(ByVal maxRows As Integer)
        Dim l As Integer = 0
        ' RcdFound51 is a Short, so any nonzero value counts as True here.
        If RcdFound51 Then
            ScanLoadNutrients()
            While (RcdFound51 AndAlso l <> maxRows)
                l = l + 1
                LoadRowNutrients()
                ' A fresh row is needed before the next read, because the previous one now belongs
                ' to the table.
                CreateNewRowNutrients()
                ScanNextNutrients()
            End While

        End If
        If l > 0 Then
            RcdFound51 = 1
        End If
        ScanEndNutrients()
        ' Leaves rowNutrients on the last row of the table, which may be a row the set held before
        ' this fill.
        If NutrientsSet.Nutrients.Count > 0 Then rowNutrients = NutrientsSet.Nutrients(NutrientsSet.Nutrients.Count - 1)
    End Sub

    ''' <summary>
    ''' Keyed counterpart of LoadChildNutrients: the same load-data bracketing and constraint
    ''' restore, then rowNutrients is moved to the last table row.
    ''' </summary>
    Private Sub LoadByNutrientID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim original As Boolean = NutrientsSet.EnforceConstraints
        NutrientsSet.Nutrients.BeginLoadData()
        ScanByNutrientID(startRow, maxRows)
        NutrientsSet.Nutrients.EndLoadData()
        NutrientsSet.EnforceConstraints = original
        If NutrientsSet.Nutrients.Count > 0 Then rowNutrients = NutrientsSet.Nutrients(NutrientsSet.Nutrients.Count - 1)
    End Sub
    Private Sub AddRowNutrients()
        NutrientsSet.Nutrients.AddNutrientsRow(rowNutrients)
    End Sub

    ''' <summary>
    ''' NutrientsUpdatedEvent is the event's backing delegate; it is Nothing when no handler is
    ''' attached, so nothing is raised.
    ''' </summary>
    Private Sub OnNutrientsUpdated(ByVal e As NutrientsEventArgs)
        If Not NutrientsUpdatedEvent Is Nothing Then
            RaiseEvent NutrientsUpdated(Me, e)
        End If
    End Sub

    Private Sub OnNutrientsUpdating(ByVal e As NutrientsEventArgs)
        If Not NutrientsUpdatingEvent Is Nothing Then
            RaiseEvent NutrientsUpdating(Me, e)
        End If
    End Sub

    ''' <summary>
    ''' Disposes the data store created by InitializeMembers; each public operation reaches this in
    ''' a Finally or before throwing.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub
    ''' <summary>
    ''' Resets per-call fields and sets the original-value holders to fresh objects. If no
    ''' Transaction was assigned, it adopts the one stored in the thread's named data slot, so the
    ''' adapter joins a transaction already open on the same thread.
    ''' </summary>
    Private Sub Initialize()
        resourceManager = Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)
        RcdFound51 = 0
        scmdbuf = ""
        recordCount = 0
        _Gxremove = False
        Me.m__NutrientDescriptionOriginal = New Global.System.Object()
        Me.m__NutrientDescriptionLongOriginal = New Global.System.Object()
        Me.m__NutrientScaleOriginal = New Global.System.Object()
        Me.m__NutrientDecimalPlacesOriginal = New Global.System.Object()
        IsModified = 0
        m_WhereString = ""
        If Transaction Is Nothing Then Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
    End Sub
#Region " Nested classes "
    ''' <summary>
    ''' Passed to NutrientsUpdating and NutrientsUpdated: the row being written and whether the
    ''' write is an insert, update or delete.
    ''' </summary>
    Public Class NutrientsEventArgs : Inherits EventArgs
        Private m_statementType As StatementType
        Private m_dataRow As NutrientsDataSet.NutrientsRow

        Public Sub New(ByVal row As NutrientsDataSet.NutrientsRow, ByVal statementType As StatementType)
            m_dataRow = row
            m_statementType = statementType
        End Sub
        Public ReadOnly Property StatementType() As StatementType
            Get
                Return m_statementType
            End Get
        End Property

        Public Property Row() As NutrientsDataSet.NutrientsRow
            Get
                Return m_dataRow
            End Get
            Set(ByVal Value As NutrientsDataSet.NutrientsRow)
                m_dataRow = Value
            End Set

        End Property

    End Class
    ''' <summary>
    ''' Thrown by Fill(dataSet, nutrientID) when no record has the requested key.
    ''' </summary>
    <Serializable()> _
Public Class NutrientsNotFoundException : Inherits Deklarit.DataNotFoundException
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
        ''' Serialization constructor, letting the exception be rebuilt from serialized data.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    ''' <summary>
    ''' Thrown when the UPDLOCK read in the concurrency check reports the record as locked.
    ''' </summary>
    <Serializable()> _
Public Class NutrientsDataLockedException : Inherits Deklarit.DataLockedException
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
    ''' Thrown when the stored record is missing or differs from the values the row was read with.
    ''' </summary>
    <Serializable()> _
Public Class NutrientsDataChangedException : Inherits Deklarit.DataChangedException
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
    ''' Thrown when an insert hits an existing NutrientID.
    ''' </summary>
    <Serializable()> _
Public Class NutrientsDuplicateKeyException : Inherits Deklarit.DuplicateKeyException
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
    ''' Handler signature shared by NutrientsUpdating and NutrientsUpdated.
    ''' </summary>
    Public Delegate Sub NutrientsUpdateEventHandler(ByVal sender As Object, ByVal e As NutrientsEventArgs)

#End Region
End Class
End Namespace
