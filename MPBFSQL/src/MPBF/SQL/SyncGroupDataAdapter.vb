' Loads SyncGroup rows from SQL Server into a typed SyncGroupDataSet and writes the dataset's
' pending changes back, through the IDataAdapter contract. Each public fill or update entry point
' first calls InitializeMembers, which builds a fresh data store. It then opens a read-write
' connection bound to the current transaction, points the shared SyncGroupSet and rowSyncGroup
' fields at the caller's data, runs a scan or per-row writes, and disposes the store in Cleanup.
' Reads build the SELECT text in ScanStartSyncgroup or ScanBySyncGroupID, then LoadDataSyncgroup
' copies each reader row into rowSyncGroup and adds it. Update runs every changed row in one
' transaction, re-checks the stored SyncGroup value before updates and deletes, and raises
' SyncGroupUpdating before and SyncGroupUpdated after each write. All working state lives in
' instance fields, so one instance must not run two operations at once.
Imports System.Data
Imports System.ComponentModel
Imports System.Runtime.Serialization
Imports System.Threading

Imports Microsoft.Practices.EnterpriseLibrary.PolicyInjection

Namespace MPBF.SQL

Public Class SyncGroupDataAdapter
    Implements IDataAdapter
    Implements ISyncGroupDataAdapter

    ''' <summary>
    ''' Dataset being filled or saved; each entry point assigns it, and the scan and write helpers
    ''' read it.
    ''' </summary>
    Private Dim SyncGroupSet As SyncGroupDataSet
    ''' <summary>
    ''' Transaction handed to GetReadWriteConnection; when it is Nothing, Initialize takes one from
    ''' the named thread data slot.
    ''' </summary>
    Private Dim daCurrentTransaction As IDbTransaction
    ''' <summary>
    ''' Recreated by every InitializeMembers call and disposed by Cleanup, so it lives for a single
    ''' operation.
    ''' </summary>
    Private Dim dsDefault As Deklarit.Data.DataStore 

    Private Dim resourceManager As Resources.ResourceManager
    Private Dim resourceManagerTables As Resources.ResourceManager

    Private Dim connDefault As Deklarit.Data.ReadWriteConnection


    ''' <summary>
    ''' Command and reader for the COUNT(*) query in GetInternalRecordCount.
    ''' </summary>
    Private Dim cmSyncGroupSelect1 As Deklarit.Data.ReadWriteCommand
    Private Dim SyncGroupSelect1 As IDataReader




    ''' <summary>
    ''' Scan command and reader shared by the scan start, ScanNextSyncgroup, ScanLoadSyncgroup and
    ''' ScanEndSyncgroup; the reader stays open across the whole load loop.
    ''' </summary>
    Private Dim cmSyncGroupSelect4 As Deklarit.Data.ReadWriteCommand
    Private Dim SyncGroupSelect4 As IDataReader



    ''' <summary>
    ''' Current row. During a scan it is a detached row that ScanLoadSyncgroup fills before it is
    ''' added; during Update it is the row being written, or a clone of its original values for
    ''' deletes.
    ''' </summary>
    Private Dim rowSyncGroup As SyncGroupDataSet.SyncGroupRow

    ''' <summary>
    ''' Created lazily by GetFillParameters; a non-null Value on its first element turns
    ''' Fill(SyncGroupDataSet) into a single-record load.
    ''' </summary>
    Private Dim fillDataParameters() As Common.DbParameter

    ''' <summary>
    ''' 1 when the last read produced a row and 0 otherwise; FillBySyncGroupID turns it into its
    ''' Boolean result.
    ''' </summary>
    Private Dim RcdFound68 As Short
    Private Dim IsModified As Short
    Private Dim recordCount As Integer
    Private Dim scmdbuf As String

    Private Dim m_WhereString As String

    Private Dim _Gxremove As Boolean


    ''' <summary>
    ''' Column list used by every scan query; readers take ordinal 0 as the ID and 1 as the name, so
    ''' the order must not change.
    ''' </summary>
    Private ReadOnly m_SelectString68 As String = "TM1.[SyncGroupID], TM1.[SyncGroup]"

    ''' <summary>
    ''' Statement type of the current row. It is set from the row state in ReadRowSyncgroup, to
    ''' Select during scans and to Delete in Delete. It skips the concurrency check for inserts and
    ''' is reported to SyncGroupUpdating.
    ''' </summary>
    Private Dim Gx_mode As StatementType
    Private Dim sMode68 As StatementType
    ''' <summary>
    ''' SyncGroup value as the row was originally loaded; the concurrency check compares it with the
    ''' value now stored in the database.
    ''' </summary>
    Dim m__SyncGroupOriginal

    ''' <summary>
    ''' Nothing is set up here; each operation does its own setup, so Transaction can be assigned
    ''' before the first call.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Resets counters and resource managers, then creates a new data store bound to SQL Server
    ''' through SqlClient and the configured connection string. The empty SyncGroupSet made here is
    ''' replaced by the caller's dataset in every entry point.
    ''' </summary>
    Private Sub InitializeMembers()

        SyncGroupSet = New SyncGroupDataSet
        Initialize()
        dsDefault = New Deklarit.Data.DataStore(new Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

    End Sub


    Public Property Transaction() As IDbTransaction Implements ISyncGroupDataAdapter.Transaction
        Get
            Return Me.daCurrentTransaction
        End Get
        Set(ByVal value As IDbTransaction)
            Me.daCurrentTransaction = value
        End Set
    End Property


    ''' <summary>
    ''' Returns the dataset's existing tables without querying the database and ignores schemaType;
    ''' a dataset with no tables gives a zero-length array, because dr(-1) declares an empty array.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
        Dim dr(dataSet.Tables.Count - 1) As DataTable
        dataSet.Tables.CopyTo(dr, 0)
        Return dr

    End Function

    ''' <summary>
    ''' Always Passthrough; the setter discards the value.
    ''' </summary>
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal value As System.Data.MissingMappingAction)

        End Set
    End Property

    ''' <summary>
    ''' Always Ignore; the setter discards the value.
    ''' </summary>
    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal value As System.Data.MissingSchemaAction)

        End Set
    End Property

    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            ' A new empty collection is returned on each call, so mappings added to it are not
            ' kept.
            Dim tm As New System.Data.Common.DataTableMappingCollection
            Return tm
        End Get
    End Property


    ''' <summary>
    ''' Reads the key column and delegates; CInt throws if the column holds DBNull.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As SyncGroupDataSet, ByVal dataRecord As IDataRecord) As Integer
        Return Fill(dataSet, CInt(dataRecord.Item("SyncGroupID")))
    End Function


    Public Overridable Function Fill(ByVal dataSet As SyncGroupDataSet, ByVal dataRecord As System.Data.DataRow) As Integer
        Return Fill(dataSet, CType(dataRecord("SyncGroupID"), Integer))
    End Function

    ''' <summary>
    ''' Unlike FillBySyncGroupID, a missing row is an error here: the "inex" resource message is
    ''' formatted with the table's display name. The return value is 0, not a row count.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As SyncGroupDataSet, ByVal syncGroupID As Integer) As Integer Implements ISyncGroupDataAdapter.Fill

        If Not FillBySyncGroupID(dataSet, syncGroupID) Then
            Throw New SyncGroupNotFoundException(String.Format(Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("SyncGroup")))
        End If
        Return 0

    End Function

    Public Overridable Function Fill(ByVal dataSet As SyncGroupDataSet) As Integer Implements ISyncGroupDataAdapter.Fill
      

        ' When GetFillParameters has been called and its Value set, this overload loads a single
        ' record by that value. A non-integer value throws FormatException.
        If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
            Me.Fill(dataSet, Integer.Parse(Me.fillDataParameters(0).Value.ToString))
            Return 0
        End If
        ' Without a fill parameter, every row is loaded.
        Try
            InitializeMembers()

            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            SyncGroupSet = dataSet

            ' startRow 0 with maxRows -1 selects the unrestricted ordered query, and the load
            ' loop's count never equals -1, so all rows are read.
            LoadChildSyncgroup(0, -1)

            ' Marks the loaded rows Unchanged so a later Update does not write them back as
            ' inserts.
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0

    End Function


    ''' <summary>
    ''' A detached row carries the key into the parameterized query; the method returns whether a
    ''' row was found instead of throwing.
    ''' </summary>
    Public Overridable Function FillBySyncGroupID(ByVal dataSet As SyncGroupDataSet, ByVal syncGroupID As Integer) As Boolean Implements ISyncGroupDataAdapter.FillBySyncGroupID
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            SyncGroupSet = dataSet

            rowSyncGroup = SyncGroupSet.SyncGroup.NewSyncGroupRow
            rowSyncGroup.SyncGroupID = syncGroupID
            LoadBySyncGroupID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        ' RcdFound68 is a field, so it still holds the scan result after Cleanup has disposed the
        ' store.
        If (RcdFound68 = 0) Then
            Return False
        End If
        Return True

    End Function


    Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, ISyncGroupDataAdapter.Fill
        ' Another DataSet type is filled through a new SyncGroupDataSet and merged.
        Me.SyncGroupSet = TryCast(dataSet, SyncGroupDataSet)

        If Not Me.SyncGroupSet Is Nothing Then
            Return Fill(Me.SyncGroupSet)
        End If
        ' The rows are loaded into a temporary typed set, already accepted, and Merge copies them
        ' into the caller's dataset as Unchanged rows.
        Me.SyncGroupSet = New SyncGroupDataSet
        Fill(Me.SyncGroupSet)
        dataSet.Merge(Me.SyncGroupSet)
        Return 0

    End Function
    ''' <summary>
    ''' startRow is the zero-based count of rows to skip and maxRows caps the rows returned. A
    ''' negative maxRows ignores startRow and returns every row, and startRow 0 with maxRows 0
    ''' yields TOP 0, which returns no rows.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As SyncGroupDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements ISyncGroupDataAdapter.FillPage
        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            SyncGroupSet = dataSet

            LoadChildSyncgroup(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0

    End Function

    Public Overridable Function GetRecordCount() As Integer Implements ISyncGroupDataAdapter.GetRecordCount

        Try
            InitializeMembers()
            Return GetInternalRecordCount()
        Finally
            Cleanup()
        End Try

    End Function


    ''' <summary>
    ''' NOLOCK reads at read-uncommitted isolation, so the count can include rows of transactions
    ''' that are still open. A DBNull result is reported as 0.
    ''' </summary>
    Private Function GetInternalRecordCount() As Integer

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        cmSyncGroupSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [SyncGroup] WITH (NOLOCK) ", False)
        SyncGroupSelect1 = cmSyncGroupSelect1.FetchData
        If (SyncGroupSelect1.IsDBNull(0)) Then
            recordCount = 0
        Else
            recordCount = SyncGroupSelect1.GetInt32(0)
        End If
        SyncGroupSelect1.Close()
        Return recordCount
    End Function

    ''' <summary>
    ''' Built once per instance through the SqlClient provider factory as an Int32 parameter named
    ''' SyncGroupID with no value; the same array is returned each time, so a Value a caller sets
    ''' stays in effect for later Fill calls.
    ''' </summary>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters

        If fillDataParameters Is Nothing Then
            Dim factory As Common.DbProviderFactory
            factory = Common.DbProviderFactories.GetFactory("System.Data.SqlClient")
            Dim newP As Common.DbParameter = factory.CreateParameter

            newP.ParameterName = "SyncGroupID"
            newP.DbType = DbType.Int32
            fillDataParameters = New Common.DbParameter() {newP}
        End If


        Return Me.fillDataParameters
    End Function

    ''' <summary>
    ''' CType throws InvalidCastException for any other DataSet type, while a Nothing dataset
    ''' reaches the ArgumentException branch.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements ISyncGroupDataAdapter.Update, IDataAdapter.Update

        Dim typedSet As SyncGroupDataSet = CType(dataSet, SyncGroupDataSet)
        Me.InitializeMembers()
        SyncGroupSet = typedSet
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        If (Not SyncGroupSet Is Nothing) Then
            Try
                ' One transaction covers every row: any exception rolls back the rows already
                ' written and skips AcceptChanges, so the dataset keeps its pending changes.
                connDefault.BeginTransaction()
                ' The loop variable is the rowSyncGroup field itself, which is how the helper
                ' methods see the current row.
                For Each rowSyncGroup In SyncGroupSet.SyncGroup
                    If Deklarit.Data.Helpers.IsRowChanged(rowSyncGroup) Then
                        ReadRowSyncgroup()
                        ' Added rows are inserted, rows that ReadRowSyncgroup flagged as Deleted
                        ' are deleted, and the rest (Modified) are updated.
                        If rowSyncGroup.RowState = DataRowState.Added Then
                            InsertSyncgroup()
                        Else
                            If _Gxremove Then
                                Delete()
                            Else
                                UpdateSyncgroup()
                            End If
                        End If
                    End If
                Next
                connDefault.Commit()
                dataSet.AcceptChanges()
            Catch ex As Exception
                ' Rolls back, then rethrows to the caller.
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

    Private Sub LoadRowSyncgroup()
        AddRowSyncgroup()
    End Sub

    ''' <summary>
    ''' Records the original SyncGroup value for the concurrency check; Added rows have no original
    ''' version, so their current value is taken and the check skips them anyway. A Deleted row's
    ''' current values cannot be read, so it is replaced by a clone carrying its original values,
    ''' including the key used by the DELETE.
    ''' </summary>
    Private Sub ReadRowSyncgroup()
        Gx_mode = Deklarit.Utils.Mode.FromRowState(rowSyncGroup.RowState)
        If rowSyncGroup.RowState <> DataRowState.Added Then
            m__SyncGroupOriginal = rowSyncGroup.Item("SyncGroup", DataRowVersion.Original)
        Else
            m__SyncGroupOriginal = rowSyncGroup.Item("SyncGroup")
        End If
        _Gxremove = (rowSyncGroup.RowState = DataRowState.Deleted)
        If _Gxremove Then
            rowSyncGroup = CType(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowSyncGroup), SyncGroupDataSet.SyncGroupRow)
        End If

    End Sub

    ''' <summary>
    ''' Reads the row whose key is in rowSyncGroup, overwrites both columns from the database and
    ''' sets RcdFound68 to 1 or 0.
    ''' </summary>
    Private Sub GetByPrimaryKey()
        Dim cmd As Deklarit.Data.ReadWriteCommand
        cmd = connDefault.GetCommand("SELECT [SyncGroupID], [SyncGroup] FROM [SyncGroup] WITH (NOLOCK) WHERE [SyncGroupID] = @SyncGroupID ", False)


        ' The parameter is added only when the command has none, so a command that already carries
        ' it is reused with only its value replaced.
        If cmd.IDbCommand.Parameters.Count = 0 Then
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SyncGroupID", DbType.Int32))

        End If
        cmd.SetParameter(0, rowSyncGroup.Item("SyncGroupID"))
        Dim rdrSyncGroupSelect2 As IDataReader = cmd.FetchData()

        If cmd.HasMoreRows Then
            RcdFound68 = 1

            rowSyncGroup.Item("SyncGroupID") = dsDefault.Db.GetInt32(rdrSyncGroupSelect2, 0)
            rowSyncGroup.Item("SyncGroup") = dsDefault.Db.GetString(rdrSyncGroupSelect2, 1)
            sMode68 = Gx_mode
            Gx_mode = StatementType.Select
            Gx_mode = sMode68
        Else
            RcdFound68 = 0
        End If
        rdrSyncGroupSelect2.Close()
    End Sub
    ''' <summary>
    ''' For updates and deletes, re-reads the row WITH (UPDLOCK) inside the open transaction. It
    ''' throws the locked exception when the command reports a lock, and the changed exception when
    ''' the row is gone or its stored SyncGroup differs from the original. Example: the row was
    ''' loaded as "A", someone else stored "B", this edit throws SyncGroupDataChangedException and
    ''' Update rolls back all rows.
    ''' </summary>
    Private Sub CheckOptimisticConcurrencySyncgroup()

        If Not (Gx_mode = StatementType.Insert) Then

            Dim cmd As Deklarit.Data.ReadWriteCommand
            cmd = connDefault.GetCommand("SELECT [SyncGroupID], [SyncGroup] FROM [SyncGroup] WITH (UPDLOCK) WHERE [SyncGroupID] = @SyncGroupID ", False)
            If cmd.IDbCommand.Parameters.Count = 0 Then
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SyncGroupID", DbType.Int32))

            End If
            cmd.SetParameter(0, rowSyncGroup.Item("SyncGroupID"))
            Dim rdrSyncGroupSelect3 As IDataReader = cmd.FetchData()

            If cmd.Locked Then
                rdrSyncGroupSelect3.Close()
                Throw New SyncGroupDataLockedException(String.Format(Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("SyncGroup")))
            End If
            If Not cmd.HasMoreRows OrElse Not Deklarit.Utils.StringUtil.ObjectStringEquals(m__SyncGroupOriginal, dsDefault.Db.GetString(rdrSyncGroupSelect3, 1)) Then

                    rdrSyncGroupSelect3.Close()
                    Throw New SyncGroupDataChangedException(String.Format(Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("SyncGroup")))
                End If

                rdrSyncGroupSelect3.Close()

        End If
    End Sub

    ''' <summary>
    ''' Gx_mode is Insert for Added rows, so the concurrency check does nothing here.
    ''' SyncGroupUpdating is raised before the parameter is set, so a handler's change to the row's
    ''' SyncGroup is what gets written.
    ''' </summary>
    Private Sub InsertSyncgroup()

        CheckOptimisticConcurrencySyncgroup()
        AfterConfirmSyncgroup()

        Dim cmd As Deklarit.Data.ReadWriteCommand
        ' SCOPE_IDENTITY() returns a numeric value, read as Decimal and stored back as the row's
        ' Int32 key so the dataset holds the generated ID.
        cmd = connDefault.GetCommand("INSERT INTO [SyncGroup] ([SyncGroup]) VALUES (@SyncGroup); SELECT SCOPE_IDENTITY()", False)


        If cmd.IDbCommand.Parameters.Count = 0 Then
            ' AnsiString of length 50 matches the column type the statement is built for.
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SyncGroup", DbType.AnsiString, 50))

        End If
        cmd.ErrorMask = cmd.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKey
        cmd.SetParameter(0, rowSyncGroup.Item("SyncGroup"))
        Dim rdrSyncGroupRdr4 As IDataReader = cmd.FetchData()

        rowSyncGroup.SyncGroupID = Convert.ToInt32(rdrSyncGroupRdr4.GetDecimal(0))
        rdrSyncGroupRdr4.Close()

        OnSyncGroupUpdated(New SyncGroupEventArgs(rowSyncGroup, StatementType.Insert))

        EndLevelSyncgroup()
    End Sub
    Private Sub UpdateSyncgroup()

        CheckOptimisticConcurrencySyncgroup()
        AfterConfirmSyncgroup()

        Dim cmd As Deklarit.Data.ReadWriteCommand
        ' Only the SyncGroup column is written; the key identifies the row and is never changed.
        cmd = connDefault.GetCommand("UPDATE [SyncGroup] SET [SyncGroup]=@SyncGroup  WHERE [SyncGroupID] = @SyncGroupID", False)


        If cmd.IDbCommand.Parameters.Count = 0 Then
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SyncGroup", DbType.AnsiString, 50))

            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SyncGroupID", DbType.Int32))

        End If
        ' Positions follow the order the parameters were added: 0 is the name, 1 the key.
        cmd.SetParameter(0, rowSyncgroup.Item("SyncGroup"))
        cmd.SetParameter(1, rowSyncgroup.Item("SyncGroupID"))
        cmd.ExecuteStmt()

        OnSyncGroupUpdated(New SyncGroupEventArgs(rowSyncGroup, StatementType.Update))
        EndLevelSyncgroup()
    End Sub
    Private Sub Delete()
        ' Forcing Delete makes the concurrency check run and makes both events report a delete.
        Gx_mode = StatementType.Delete
        CheckOptimisticConcurrencySyncGroup()

        AfterConfirmSyncgroup()

        
        Dim cmd As Deklarit.Data.ReadWriteCommand
        cmd = connDefault.GetCommand("DELETE FROM [SyncGroup]  WHERE [SyncGroupID] = @SyncGroupID", False)


        If cmd.IDbCommand.Parameters.Count = 0 Then
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SyncGroupID", DbType.Int32))

        End If
        cmd.ErrorMask = cmd.ErrorMask Or Deklarit.Data.ErrorMask.DeleteError Or Deklarit.Data.ErrorMask.ForeignKey
        cmd.SetParameter(0, rowSyncgroup.Item("SyncGroupID"))
        cmd.ExecuteStmt()


        ' When the statement reports a foreign-key error, CheckDeleteErrorsSyncgroup looks for
        ' SyncTable rows that reference this group.
        If cmd.ForeignKeyError Then
            CheckDeleteErrorsSyncgroup()
        End If

        OnSyncGroupUpdated(New SyncGroupEventArgs(rowSyncGroup, StatementType.Delete))

        rowSyncgroup.Delete()
        sMode68 = Gx_mode
        Gx_mode = StatementType.Delete
        EndLevelSyncgroup()
        Gx_mode = sMode68
    End Sub
    ''' <summary>
    ''' TOP 1 is enough to prove a referencing SyncTable row exists; if one does,
    ''' SyncTableInvalidDeleteException is thrown, otherwise the method returns without throwing.
    ''' </summary>
    Private Sub CheckDeleteErrorsSyncgroup()
        Dim cmd As Deklarit.Data.ReadWriteCommand
        cmd = connDefault.GetCommand("SELECT TOP 1 [SyncTableID] FROM [SyncTable] WITH (NOLOCK) WHERE [SyncGroupID] = @SyncGroupID ", False)


        If cmd.IDbCommand.Parameters.Count = 0 Then
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SyncGroupID", DbType.Int32))

        End If
        cmd.SetParameter(0, rowSyncGroup.Item("SyncGroupID"))
        Dim rdrSyncTableSelect1 As IDataReader = cmd.FetchData()

        If cmd.HasMoreRows Then
            rdrSyncTableSelect1.Close()
            Throw New SyncTableInvalidDeleteException(String.Format(resourceManager.GetString("del"), "SyncTable"))
        End If

        rdrSyncTableSelect1.Close()
    End Sub
    Private Sub EndLevelSyncgroup()
        ' Clears the modified flag once a row's write is finished.
        IsModified = CType(0, Short)
    End Sub

    ''' <summary>
    ''' Same three query shapes as ScanStartSyncgroup, filtered by the key that FillBySyncGroupID
    ''' put into rowSyncGroup.
    ''' </summary>
    Private Sub ScanBySyncGroupID(ByVal startRow As Integer, ByVal maxRows As Integer)

        m_WhereString = " WHERE TM1.[SyncGroupID] = @SyncGroupID"

        If maxRows >= 0 Then
            If startRow = 0 Then

                scmdbuf = "SELECT TOP " + maxRows.ToString + "  " + m_SelectString68 + "  FROM [SyncGroup] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[SyncGroupID]"

            Else
                ' ROW_NUMBER starts at 1, so the page holds rows startRow+1 to startRow+maxRows:
                ' startRow 20, maxRows 10 gives BETWEEN 21 AND 30.
                scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString68 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[SyncGroupID] ) AS DK_PAGENUM  " & _
                    " FROM [SyncGroup] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString + " AND " + (startRow + maxRows).ToString

            End If

        Else
            ' A negative maxRows disables both TOP and paging.
            scmdbuf = "SELECT " + m_SelectString68 + " FROM [SyncGroup] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[SyncGroupID] "

        End If
        cmSyncGroupSelect4 = connDefault.GetCommand(scmdbuf, False)


        If cmSyncGroupSelect4.IDbCommand.Parameters.Count = 0 Then
            cmSyncGroupSelect4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SyncGroupID", DbType.Int32))

        End If
        cmSyncGroupSelect4.SetParameter(0, rowSyncgroup.Item("SyncGroupID"))
        SyncGroupSelect4 = cmSyncGroupSelect4.FetchData()


        ' Cleared so ScanLoadSyncgroup sets it only when the reader has a row.
        RcdFound68 = 0
        ScanLoadSyncgroup()
        LoadDataSyncgroup(maxRows)

    End Sub
    ''' <summary>
    ''' Builds the unfiltered query in one of three shapes: TOP n for a first page, a ROW_NUMBER
    ''' window for later pages, or a plain ordered SELECT for a negative maxRows.
    ''' </summary>
    Private Sub ScanStartSyncgroup(ByVal startRow As Integer, ByVal maxRows As Integer)

        m_WhereString = ""

        If maxRows >= 0 Then
            If startRow = 0 Then

                scmdbuf = "SELECT TOP " + maxRows.ToString + "  " + m_SelectString68 + "  FROM [SyncGroup] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[SyncGroupID]"

            Else
                scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString68 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[SyncGroupID] ) AS DK_PAGENUM  " & _
                    " FROM [SyncGroup] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString + " AND " + (startRow + maxRows).ToString

            End If

        Else
            scmdbuf = "SELECT " + m_SelectString68 + " FROM [SyncGroup] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[SyncGroupID] "

        End If
        ' This query has no parameters, so none are added.
        cmSyncGroupSelect4 = connDefault.GetCommand(scmdbuf, False)

        SyncGroupSelect4 = cmSyncGroupSelect4.FetchData()
        RcdFound68 = 0
        ScanLoadSyncgroup()
        LoadDataSyncgroup(maxRows)
    End Sub
    ''' <summary>
    ''' Advances the reader and stores the result in HasMoreRows, which ScanLoadSyncgroup checks.
    ''' </summary>
    Private Sub ScanNextSyncgroup()
        cmSyncGroupSelect4.HasMoreRows = SyncGroupSelect4.Read
        RcdFound68 = 0
        ScanLoadSyncgroup()
    End Sub

    ''' <summary>
    ''' Copies the reader's current row into rowSyncGroup; once the reader is exhausted RcdFound68
    ''' stays 0, and that ends the LoadDataSyncgroup loop.
    ''' </summary>
    Private Sub ScanLoadSyncgroup()
        Gx_mode = StatementType.Select
        If cmSyncGroupSelect4.HasMoreRows Then
            RcdFound68 = 1

            rowSyncGroup.Item("SyncGroupID") = dsDefault.Db.GetInt32(SyncGroupSelect4, 0)
            rowSyncGroup.Item("SyncGroup") = dsDefault.Db.GetString(SyncGroupSelect4, 1)
        End If
    End Sub

    Private Sub ScanEndSyncgroup()
        SyncGroupSelect4.Close()
    End Sub

    Private Sub AfterConfirmSyncgroup()
        ' Handlers receive the row before its SQL statement runs, together with the current
        ' Gx_mode.
        OnSyncGroupUpdating(New SyncGroupEventArgs(rowSyncGroup, Gx_mode))
    End Sub
    Private Sub CreateNewRowSyncgroup()
        ' The new row stays detached until AddRowSyncgroup attaches it.
        rowSyncGroup = SyncGroupSet.SyncGroup.NewSyncGroupRow
    End Sub
    ''' <summary>
    ''' BeginLoadData suspends notifications, index maintenance and constraints while rows are
    ''' added; EndLoadData restores them, and EnforceConstraints is put back to its earlier value.
    ''' </summary>
    Private Sub LoadChildSyncgroup(ByVal startRow As Integer, ByVal maxRows As Integer)
        CreateNewRowSyncgroup()
        Dim oldCnstEnforceConstraints As Boolean = SyncGroupSet.EnforceConstraints
        SyncGroupSet.SyncGroup.BeginLoadData()
        ScanStartSyncgroup(startRow, maxRows)
        SyncGroupSet.SyncGroup.EndLoadData()
        SyncGroupSet.EnforceConstraints = oldCnstEnforceConstraints

    End Sub

    ''' <summary>
    ''' The scan start already copied the first reader row, and ScanLoadSyncgroup copies the same
    ''' row again because it does not advance. Each pass adds the filled row, makes a fresh detached
    ''' row and advances. The loop stops when the reader is exhausted or count reaches maxRows, and
    ''' a negative maxRows never matches. Example: maxRows 2 over 5 rows adds 2.
    ''' </summary>
    Private Sub LoadDataSyncgroup(ByVal maxRows As Integer)
        Dim count As Integer = 0
        If (RcdFound68 <> 0) Then

            ScanLoadSyncgroup()

            Do While (RcdFound68 <> 0 AndAlso count <> maxRows)
                count = count + 1

                LoadRowSyncgroup()
                CreateNewRowSyncgroup()
                ScanNextSyncgroup()

            Loop
        End If
        ' The final ScanNextSyncgroup leaves RcdFound68 at 0, so it is set back to 1 when any row
        ' was added; FillBySyncGroupID relies on this.
        If count > 0 Then
            RcdFound68 = 1
        End If
        ScanEndSyncgroup()


        ' Points rowSyncGroup at the last added row instead of the leftover detached row; an empty
        ' table leaves it unchanged.
        If SyncGroupSet.SyncGroup.Count > 0 Then
            rowSyncGroup = DirectCast(SyncGroupSet.SyncGroup.Item(SyncGroupSet.SyncGroup.Count - 1), SyncGroupDataSet.SyncGroupRow)
        End If

    End Sub

    ''' <summary>
    ''' Unlike LoadChildSyncgroup, no new row is created first, because FillBySyncGroupID already
    ''' built the row holding the key.
    ''' </summary>
    Private Sub LoadBySyncGroupID(ByVal startRow As Integer, ByVal maxRows As Integer)

        Dim oldCnstEnforceConstraints As Boolean = SyncGroupSet.EnforceConstraints
        SyncGroupSet.SyncGroup.BeginLoadData()
        ScanBySyncGroupID(startRow, maxRows)
        SyncGroupSet.SyncGroup.EndLoadData()
        SyncGroupSet.EnforceConstraints = oldCnstEnforceConstraints

        If SyncGroupSet.SyncGroup.Count > 0 Then
            rowSyncGroup = DirectCast(SyncGroupSet.SyncGroup.Item(SyncGroupSet.SyncGroup.Count - 1), SyncGroupDataSet.SyncGroupRow)
        End If

    End Sub


    Private Sub AddRowSyncgroup()
        SyncGroupSet.SyncGroup.AddSyncGroupRow(rowSyncGroup)
    End Sub

    ''' <summary>
    ''' Raised after each insert, update or delete statement inside the Update transaction.
    ''' </summary>
    Public Event SyncGroupUpdated As SyncGroupUpdateEventHandler
    Private Sub OnSyncGroupUpdated(ByVal e As SyncGroupEventArgs)
        RaiseEvent SyncGroupUpdated(Me, e)
    End Sub
    ''' <summary>
    ''' Raised before each insert, update or delete statement, with the row still open to change.
    ''' </summary>
    Public Event SyncGroupUpdating As SyncGroupUpdateEventHandler
    Private Sub OnSyncGroupUpdating(ByVal e As SyncGroupEventArgs)
        RaiseEvent SyncGroupUpdating(Me, e)
    End Sub

    Public Delegate Sub SyncGroupUpdateEventHandler(ByVal sender As Object, ByVal e As SyncGroupEventArgs)
    ''' <summary>
    ''' Event data for both events; setting Row changes only this object, while the adapter keeps
    ''' writing its own row reference.
    ''' </summary>
    Public Class SyncGroupEventArgs
        Inherits EventArgs

        Private m_statementType As StatementType

        Private m_dataRow As SyncGroupDataSet.SyncGroupRow
        Public Sub New(ByVal row As SyncGroupDataSet.SyncGroupRow, ByVal statementType As StatementType)

            m_dataRow = row
            m_statementType = statementType
        End Sub

        Public ReadOnly Property StatementType() As StatementType
            Get
                Return m_statementType
            End Get
        End Property


        Public Property Row() As SyncGroupDataSet.SyncGroupRow
            Get
                Return m_dataRow
            End Get
            Set(ByVal value As SyncGroupDataSet.SyncGroupRow)
                m_dataRow = value
            End Set

        End Property

    End Class


    ''' <summary>
    ''' Disposes the store; the next entry point builds a new one, so the instance can be reused
    ''' after Cleanup.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub


    Private Sub Initialize()
        resourceManager = Deklarit.Utils.ResourceManager.Instance


        ' Supplies the table display names used in exception messages.
        resourceManagerTables = New Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)

        RcdFound68 = 0

        scmdbuf = ""

        recordCount = 0

        _Gxremove = False

        ' A placeholder so the field is never Nothing before ReadRowSyncgroup sets it.
        m__SyncGroupOriginal = New Object
        IsModified = 0
        m_WhereString = ""

        ' The thread slot is consulted only when no transaction was set; once taken, it is kept
        ' for later calls on this instance.
        If Me.Transaction Is Nothing Then
            Me.Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If

    End Sub

#Region "Deklarit exception classes"

''' <summary>
''' Thrown by Fill(dataSet, syncGroupID) when no row has the requested key.
''' </summary>
<Serializable()> _
Public Class SyncGroupNotFoundException
    Inherits Deklarit.DataNotFoundException

    'For guidelines regarding the creation of new exception types, see
    '    http://msdn.microsoft.com/library/default.asp?url=/library/en-us/cpgenref/html/cpconerrorraisinghandlingguidelines.asp

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub

    Public Sub New(ByVal message As String, ByVal inner As Exception)
        MyBase.New(message, inner)
    End Sub
    'Serialization constructor

    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        MyBase.New(info, context)
    End Sub

End Class

''' <summary>
''' Thrown by the concurrency check when the re-read reports the row as locked.
''' </summary>
<Serializable()> _
Public Class SyncGroupDataLockedException
    Inherits Deklarit.DataLockedException

    'For guidelines regarding the creation of new exception types, see
    '    http://msdn.microsoft.com/library/default.asp?url=/library/en-us/cpgenref/html/cpconerrorraisinghandlingguidelines.asp
    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub

    Public Sub New(ByVal message As String, ByVal inner As Exception)
        MyBase.New(message, inner)
    End Sub
    'Serialization constructor

    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        MyBase.New(info, context)
    End Sub

End Class

''' <summary>
''' Thrown by the concurrency check when the row is missing or its stored SyncGroup differs from the
''' loaded value.
''' </summary>
<Serializable()> _
Public Class SyncGroupDataChangedException
    Inherits Deklarit.DataChangedException

    'For guidelines regarding the creation of new exception types, see
    '    http://msdn.microsoft.com/library/default.asp?url=/library/en-us/cpgenref/html/cpconerrorraisinghandlingguidelines.asp

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub

    Public Sub New(ByVal message As String, ByVal inner As Exception)
        MyBase.New(message, inner)
    End Sub
    'Serialization constructor

    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        MyBase.New(info, context)
    End Sub

End Class

''' <summary>
''' Thrown when a delete fails because SyncTable rows still reference the group.
''' </summary>
<Serializable()> _
Public Class SyncTableInvalidDeleteException
    Inherits Deklarit.InvalidDeleteException

    'For guidelines regarding the creation of new exception types, see
    '    http://msdn.microsoft.com/library/default.asp?url=/library/en-us/cpgenref/html/cpconerrorraisinghandlingguidelines.asp

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub

    Public Sub New(ByVal message As String, ByVal inner As Exception)
        MyBase.New(message, inner)
    End Sub
    'Serialization constructor

    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        MyBase.New(info, context)
    End Sub

End Class

#End Region

End Class

End Namespace
