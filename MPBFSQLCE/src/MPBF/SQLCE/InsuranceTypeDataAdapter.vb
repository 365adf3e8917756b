' Loads, pages, counts and saves rows of the InsuranceType table in a SQL Server CE database
' through a Deklarit DataStore, and exposes this through IDataAdapter and
' IInsuranceTypeDataAdapter. The fill, page, count and update methods each begin with
' InitializeMembers, which builds a fresh DataStore, and each ends with Cleanup, which disposes
' it. In between, the private methods share state through fields: the current row, the scan reader
' and the RcdFound41 flag. Reads run as a scan: a query is started, startRow rows are skipped, and
' then up to maxRows rows are copied into the typed dataset. Update handles the changed rows
' inside one transaction, choosing insert, update or delete for each row, and raises
' InsuranceTypeUpdating before each statement and InsuranceTypeUpdated after it.
Imports System.Runtime.Serialization
Imports Deklarit.Utils
Imports Deklarit.Data
Imports System.Reflection
Imports System.Data
Imports System.Globalization
Imports System.Configuration
Imports System.Security.Cryptography
Imports System.Text

Imports System

Imports Microsoft.Practices.EnterpriseLibrary.PolicyInjection
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports Deklarit.EnterpriseLibrary.Security

Namespace MPBF.SQLCE
Public Class InsuranceTypeDataAdapter
    Implements IDataAdapter
    Implements IInsuranceTypeDataAdapter

    ''' <summary>
    ''' Typed dataset that the fills write into and that Update reads from; each public call
    ''' replaces it with the caller's dataset.
    ''' </summary>
    Private InsuranceTypeSet As InsuranceTypeDataSet
    ''' <summary>
    ''' External transaction handed to GetReadWriteConnection; when it is Nothing, Initialize copies
    ''' one from the thread's named data slot, and it then stays set for later calls.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction
    ''' <summary>
    ''' Row shared by the scan, load and write methods: the scans copy columns into it, and the load
    ''' step adds it to the table and then swaps in a new detached row.
    ''' </summary>
    Private rowInsuranceType As InsuranceTypeDataSet.InsuranceTypeRow
    ''' <summary>
    ''' Created by GetFillParameters; once its first Value is set, Fill(dataSet) loads only that ID.
    ''' </summary>
    Private fillDataParameters As System.Data.SqlServerCe.SqlCeParameter()

    ''' <summary>
    ''' Each operation needs its own call, because Cleanup disposes dsDefault. The new empty dataset
    ''' built here is replaced by the caller's dataset before it is used.
    ''' </summary>
    Private Sub InitializeMembers()
        InsuranceTypeSet = New InsuranceTypeDataSet()
        Initialize()
        dsDefault = New DataStore(New SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    End Sub

    Public Property Transaction() As IDbTransaction
        Get
            Transaction = daCurrentTransaction
        End Get
        Set(ByVal Value As IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

    ''' <summary>
    ''' The getter always reports Passthrough, and the setter discards any value it is given.
    ''' </summary>
    Public Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
        Get
            MissingMappingAction = MissingMappingAction.Passthrough
        End Get

        Set(ByVal Value As MissingMappingAction)
        End Set
    End Property

    ''' <summary>
    ''' The getter always reports Ignore, and the setter discards any value it is given.
    ''' </summary>
    Public Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
        Get
            MissingSchemaAction = MissingSchemaAction.Ignore
        End Get

        Set(ByVal Value As MissingSchemaAction)
        End Set
    End Property


    ''' <summary>
    ''' A new empty collection is returned on each access, so mappings added to it are lost and Fill
    ''' never uses any mappings.
    ''' </summary>
    Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
        Get
            Dim mappings As ITableMappingCollection
            Dim dbMappings As New System.Data.Common.DataTableMappingCollection()
            mappings = dbMappings
            Return mappings
        End Get
    End Property
    ''' <summary>
    ''' Does not touch the database or use schemaType; it returns the dataset's existing tables as
    ''' an array, and a dataset with no tables gives a zero-length array.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
        Dim tables(dataSet.Tables.Count - 1) As DataTable
        dataSet.Tables.CopyTo(tables, 0)
        Return tables
    End Function

    ''' <summary>
    ''' Reads the InsuranceTypeID column of the record, converts it with CInt and delegates to the
    ''' ID overload.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As InsuranceTypeDataSet, ByVal dataRecord As IDataRecord) As Integer
        Return Fill(dataSet, CInt(dataRecord("InsuranceTypeID")))
    End Function

    Public Overridable Function Fill(ByVal dataSet As InsuranceTypeDataSet, ByVal dataRecord As DataRow) As Integer
        Return Fill(dataSet, CInt(dataRecord("InsuranceTypeID")))
    End Function

    ''' <summary>
    ''' Returns 0 whether or not a row was loaded; the not-found case is signalled only by the
    ''' exception, whose message is built from localized resources.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As InsuranceTypeDataSet, ByVal insuranceTypeID As Integer) As Integer Implements IInsuranceTypeDataAdapter.Fill

        If Not FillByInsuranceTypeID(dataSet, insuranceTypeID) Then
            Throw New InsuranceTypeNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("InsuranceType")))
        End If

        Return 0

    End Function

    Public Overridable Function Fill(ByVal dataSet As InsuranceTypeDataSet) As Integer Implements IInsuranceTypeDataAdapter.Fill
        ' A value set through GetFillParameters is turned into an ID by parsing its string form,
        ' so a non-numeric value makes Integer.Parse throw.
        If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
            Fill(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString()))
            Return 0
        End If
        ' No parameter is set, so every row is loaded: startRow 0 skips nothing, and maxRows -1 is
        ' never equalled by the load counter, which starts at 0 and counts up.
        Try
            InitializeMembers()
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            InsuranceTypeSet = dataSet
            LoadChildInsurancetype(0, -1)

            ' Marks the loaded rows Unchanged so that a later Update does not insert them again.
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' The seed row carries only the key, which ScanByInsuranceTypeID reads as its parameter; the
    ''' row joins the table only if a match is loaded.
    ''' </summary>
    Public Overridable Function FillByInsuranceTypeID(ByVal dataSet As InsuranceTypeDataSet, ByVal insuranceTypeID As Integer) As Boolean Implements IInsuranceTypeDataAdapter.FillByInsuranceTypeID
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            InsuranceTypeSet = dataSet
            rowInsuranceType = InsuranceTypeSet.InsuranceType.NewInsuranceTypeRow()
            rowInsuranceType.InsuranceTypeID = insuranceTypeID

            LoadByInsuranceTypeID(0, -1)
            dataSet.AcceptChanges()

        Finally
            Cleanup()
        End Try

        ' RcdFound41 still holds the scan result here because Cleanup only disposes the store;
        ' LoadDataInsurancetype leaves it at 1 once a row has been loaded.
        If RcdFound41 = 0 Then
            Return False
        Else
            Return True
        End If
    End Function


    Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IInsuranceTypeDataAdapter.Fill

        ' A typed dataset is filled directly. Any other dataset receives the rows through a
        ' temporary typed set that is merged in, and Merge adds the InsuranceType table if it is
        ' missing.
        InsuranceTypeSet = TryCast(dataSet, InsuranceTypeDataSet)

        If Not (InsuranceTypeSet Is Nothing) Then
            Return Fill(InsuranceTypeSet)
        Else
            InsuranceTypeSet = New InsuranceTypeDataSet()
            Fill(InsuranceTypeSet)
            dataSet.Merge(InsuranceTypeSet)
            Return 0
        End If

    End Function

    ''' <summary>
    ''' Paging happens client-side: rows are read in ID order and the first startRow are thrown
    ''' away. For example, startRow 10 with maxRows 5 loads the 11th through 15th rows. The return
    ''' value is 0, not the count.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As InsuranceTypeDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IInsuranceTypeDataAdapter.FillPage

        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            InsuranceTypeSet = dataSet
            LoadChildInsurancetype(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        Return 0

    End Function
    '---------------------------------------------------------------------------------
    Public Overridable Function GetRecordCount() As Integer Implements IInsuranceTypeDataAdapter.GetRecordCount
        ' The Finally block disposes the store even when the count query throws.
        Try
            InitializeMembers()
            Return GetInternalRecordCount()
        Finally
            Cleanup()
        End Try
    End Function
    '---------------------------------------------------------------------------------
    Private Function GetInternalRecordCount() As Integer
        ' Column 0 is read straight after FetchData, so this relies on FetchData leaving the
        ' reader on the single result row; a NULL count is reported as 0.
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        cmInsuranceTypeSelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [InsuranceType] ", False)
        InsuranceTypeSelect1 = cmInsuranceTypeSelect1.FetchData()

        If (InsuranceTypeSelect1.IsDBNull(0)) Then
            recordCount = 0
        Else
            recordCount = InsuranceTypeSelect1.GetInt32(0)
        End If

        InsuranceTypeSelect1.Close()

        Return recordCount
    End Function
    '---------------------------------------------------------------------------------
    Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
        ' The array is built once and the same instance is returned each time, so a Value set on
        ' it by the caller is seen by a later Fill(dataSet).
        If fillDataParameters Is Nothing Then
            Dim InsuranceTypeIDParam As New System.Data.SqlServerCe.SqlCeParameter("InsuranceTypeID", SqlDbType.Int)

            fillDataParameters = New System.Data.SqlServerCe.SqlCeParameter() {InsuranceTypeIDParam}
        End If

        Return fillDataParameters
    End Function

    ''' <summary>
    ''' Any exception rolls back the whole batch and is rethrown. AcceptChanges runs only after the
    ''' commit, so a failed call leaves every row state as it was for a retry. A dataset that is not
    ''' typed is rejected with an ArgumentException after Cleanup.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update, IInsuranceTypeDataAdapter.Update
        InitializeMembers()
        InsuranceTypeSet = TryCast(dataSet, InsuranceTypeDataSet)
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        If Not (InsuranceTypeSet Is Nothing) Then
            Try
                connDefault.BeginTransaction()
                For Each row As InsuranceTypeDataSet.InsuranceTypeRow In InsuranceTypeSet.InsuranceType
                    rowInsuranceType = row

                    ' Rows that the helper reports as unchanged are skipped without any statement
                    ' being issued.
                    If (Helpers.IsRowChanged(rowInsuranceType)) Then

                        ' Must run first: it sets Gx_mode and _Gxremove, and for a deleted row it
                        ' swaps in a readable clone.
                        ReadRowInsurancetype()
                        ' Added is tested before _Gxremove, and any other changed row is treated
                        ' as an update.
                        If (rowInsuranceType.RowState = DataRowState.Added) Then
                            InsertInsurancetype()
                        ElseIf _Gxremove Then
                            Delete()
                        Else
                            UpdateInsurancetype()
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
            Throw New ArgumentException(resourceManager.GetString("nulldset"))
        End If
        Return 0

    End Function

    Private Sub LoadRowInsurancetype()
        AddRowInsurancetype()
    End Sub

    Private Sub ReadRowInsurancetype()
        '
        ' InsuranceType Original
        '
        Gx_mode = Mode.FromRowState(rowInsuranceType.RowState)
        ' Only rows that are not Added have an Original version; reading the Original version of
        ' an Added row would throw, so such rows use their current value.
        If (rowInsuranceType.RowState <> DataRowState.Added) Then
            m__InsuranceTypeOriginal = rowInsuranceType.Item("InsuranceType", DataRowVersion.Original)
        Else
            m__InsuranceTypeOriginal = rowInsuranceType.Item("InsuranceType")
        End If

        '
        ' Remove control value
        '
        _Gxremove = (rowInsuranceType.RowState = DataRowState.Deleted)
        ' A Deleted row's current values cannot be read, so the clone of its original values
        ' becomes the row that Delete works with.
        If _Gxremove Then
            '
            ' For deletes, the Row is deleted and we need to undelete it
            ' in order to put in values
            '
            rowInsuranceType = CType(DataSetUtil.CloneOriginalDataRow(rowInsuranceType), InsuranceTypeDataSet.InsuranceTypeRow)
        End If

    End Sub


    ''' <summary>
    ''' Copies the matching row's two columns into rowInsuranceType and sets RcdFound41 to 1, or
    ''' sets it to 0 when there is no match.
    ''' </summary>
    Private Sub GetByPrimaryKey()


        Dim cmInsuranceType As ReadWriteCommand = connDefault.GetNewCommand("SELECT [InsuranceTypeID], [InsuranceType] FROM [InsuranceType] WHERE [InsuranceTypeID] = ? ", False)
        ' Parameters are added only when the command has none, so a command that already carries
        ' them is reused with new values.
        If (cmInsuranceType.IDbCommand.Parameters.Count = 0) Then
            cmInsuranceType.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("InsuranceTypeID", SqlDbType.Int))
        End If
        cmInsuranceType.SetParameter(0, rowInsuranceType.Item("InsuranceTypeID"))

        Dim InsuranceTypeSelect1 As IDataReader = cmInsuranceType.FetchData()

        If (cmInsuranceType.HasMoreRows) Then

            RcdFound41 = 1
            rowInsuranceType.Item("InsuranceTypeID") = dsDefault.Db.GetInt32(InsuranceTypeSelect1, 0)
            rowInsuranceType.Item("InsuranceType") = dsDefault.Db.GetString(InsuranceTypeSelect1, 1)

            ' Gx_mode is saved and then restored around the Select assignment, so its value is the
            ' same afterwards.
            sMode41 = Gx_mode
            Gx_mode = StatementType.Select
            Gx_mode = sMode41
        Else
            RcdFound41 = 0
        End If
        InsuranceTypeSelect1.Close()
    End Sub

    ''' <summary>
    ''' InsuranceTypeUpdating fires before the key is chosen, so handlers see the row's original ID.
    ''' The new ID is MAX+1, which overwrites any ID the caller set: an empty table gives 1, and a
    ''' maximum of 7 gives 8. CInt throws OverflowException once MAX+1 passes Integer.MaxValue.
    ''' </summary>
    Private Sub InsertInsurancetype()
        AfterConfirmInsurancetype()


        Dim cmInsuranceTypeMax2 As ReadWriteCommand = connDefault.GetNewCommand("SELECT  MAX(InsuranceTypeID) FROM [InsuranceType] ", True)

        Dim InsuranceTypeMax2 As IDataReader = cmInsuranceTypeMax2.FetchData()
        If (InsuranceTypeMax2.IsDBNull(0)) Then
            rowInsuranceType.InsuranceTypeID = 1
        Else
            rowInsuranceType.InsuranceTypeID = CInt(InsuranceTypeMax2.GetInt64(0) + 1)
        End If

        InsuranceTypeMax2.Close()
        m__InsuranceTypeIDIsNull = False

        ' The parameters are added in the same order as the placeholders, ID then name, because
        ' they are bound by position.
        Dim cmInsuranceType As ReadWriteCommand = connDefault.GetNewCommand("INSERT INTO [InsuranceType] ([InsuranceTypeID], [InsuranceType]) VALUES (?, ?)", False)
        If (cmInsuranceType.IDbCommand.Parameters.Count = 0) Then
            cmInsuranceType.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("InsuranceTypeID", SqlDbType.Int))
            cmInsuranceType.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("InsuranceType", SqlDbType.NVarChar, 50))
        End If
        ' With this mask, a duplicate key sets DupKey instead of failing inside ExecuteStmt, and
        ' the check below then turns it into a DuplicateKeyException.
        cmInsuranceType.ErrorMask = cmInsuranceType.ErrorMask Or ErrorMask.IgnoreOnDuplicateKey
        cmInsuranceType.SetParameter(0, rowInsuranceType.Item("InsuranceTypeID"))
        cmInsuranceType.SetParameter(1, rowInsuranceType.Item("InsuranceType"))
        cmInsuranceType.ExecuteStmt()
        If (cmInsuranceType.DupKey) Then
            Throw New Deklarit.DuplicateKeyException(resourceManager.GetString("noupdate"))
        End If


        OnInsuranceTypeUpdated(New InsuranceTypeEventArgs(rowInsuranceType, System.Data.StatementType.Insert))

        EndLevelInsurancetype()
    End Sub

    ''' <summary>
    ''' The parameters are ordered name then ID to match the SET placeholder and the WHERE
    ''' placeholder.
    ''' </summary>
    Private Sub UpdateInsurancetype()
        AfterConfirmInsurancetype()

        Dim cmInsuranceType As ReadWriteCommand = connDefault.GetNewCommand("UPDATE [InsuranceType] SET [InsuranceType]=?  WHERE [InsuranceTypeID] = ?", False)
        If (cmInsuranceType.IDbCommand.Parameters.Count = 0) Then
            cmInsuranceType.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("InsuranceType", SqlDbType.NVarChar, 50))
            cmInsuranceType.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("InsuranceTypeID", SqlDbType.Int))
        End If
        cmInsuranceType.SetParameter(0, rowInsuranceType.Item("InsuranceType"))
        cmInsuranceType.SetParameter(1, rowInsuranceType.Item("InsuranceTypeID"))
        cmInsuranceType.ExecuteStmt()

        OnInsuranceTypeUpdated(New InsuranceTypeEventArgs(rowInsuranceType, System.Data.StatementType.Update))

        EndLevelInsurancetype()
    End Sub

    Private Sub Delete()
        ' The mode is set before the Updating event so that handlers see Delete.
        Gx_mode = StatementType.Delete
        AfterConfirmInsurancetype()

        Dim cmInsuranceType As ReadWriteCommand = connDefault.GetNewCommand("DELETE FROM [InsuranceType]  WHERE [InsuranceTypeID] = ?", False)
        If (cmInsuranceType.IDbCommand.Parameters.Count = 0) Then
            cmInsuranceType.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("InsuranceTypeID", SqlDbType.Int))
        End If
        ' A missing key is ignored, so deleting a row that is already gone is not an error, and a
        ' foreign key failure is recorded in ForeignKeyError rather than thrown.
        cmInsuranceType.ErrorMask = cmInsuranceType.ErrorMask Or ErrorMask.IgnoreOnMissingKeyErr Or ErrorMask.ForeignKey
        cmInsuranceType.SetParameter(0, rowInsuranceType.Item("InsuranceTypeID"))
        cmInsuranceType.ExecuteStmt()
        ' Only a Referral row pointing at this ID turns the foreign key failure into an exception;
        ' if none is found, the delete goes on to raise the Updated event.
        If (cmInsuranceType.ForeignKeyError) Then
            CheckDeleteErrorsInsurancetype()
        End If

        OnInsuranceTypeUpdated(New InsuranceTypeEventArgs(rowInsuranceType, System.Data.StatementType.Delete))

        ' Marks the row held in rowInsuranceType as deleted, and Gx_mode is restored around
        ' EndLevelInsurancetype.
        rowInsuranceType.Delete()
        sMode41 = Gx_mode
        Gx_mode = StatementType.Delete
        EndLevelInsurancetype()
        Gx_mode = sMode41

    End Sub

    Private Sub CheckDeleteErrorsInsurancetype()



        Dim cmReferral As ReadWriteCommand = connDefault.GetNewCommand("SELECT [ReferralGUID] FROM [Referral] WHERE [InsuranceTypeID] = ? ", False)
        If (cmReferral.IDbCommand.Parameters.Count = 0) Then
            cmReferral.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("InsuranceTypeID", SqlDbType.Int))
        End If
        cmReferral.SetParameter(0, rowInsuranceType.Item("InsuranceTypeID"))

        Dim ReferralSelect1 As IDataReader = cmReferral.FetchData()
        ' The reader is closed before throwing so that it is not left open.
        If (cmReferral.HasMoreRows) Then
            ReferralSelect1.Close()

            Throw New ReferralInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Referral"))

        End If
        ReferralSelect1.Close()

    End Sub

    ''' <summary>
    ''' Called at the end of each insert, update and delete.
    ''' </summary>
    Private Sub EndLevelInsurancetype()

        '
        ' Reset modified rows for current level
        '
        IsModified = 0

    End Sub


    ''' <summary>
    ''' startRow and maxRows are not used here; the caller passes them on to LoadDataInsurancetype,
    ''' which does the skipping and limiting.
    ''' </summary>
    Private Sub ScanByInsuranceTypeID(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE TM1.[InsuranceTypeID] = ?"
        Dim statementString As String = "SELECT " & m_SelectString41 & "  FROM [InsuranceType] TM1" & m_WhereString & "  ORDER BY TM1.[InsuranceTypeID] "
        cmInsuranceTypeSelect4 = connDefault.GetNewCommand(statementString, False)
        If (cmInsuranceTypeSelect4.IDbCommand.Parameters.Count = 0) Then
            cmInsuranceTypeSelect4.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("InsuranceTypeID", SqlDbType.Int))
        End If
        cmInsuranceTypeSelect4.SetParameter(0, rowInsuranceType.Item("InsuranceTypeID"))
        InsuranceTypeSelect4 = cmInsuranceTypeSelect4.FetchData

        ' Cleared first; ScanLoadInsurancetype sets it back to 1 when the reader is on a row.
        RcdFound41 = 0

        ScanLoadInsurancetype()
    End Sub

    ''' <summary>
    ''' With no WHERE clause every row is scanned, and ordering by ID gives FillPage a stable page
    ''' order.
    ''' </summary>
    Private Sub ScanStartInsurancetype(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = ""
        Dim statementString As String = "SELECT " & m_SelectString41 & "  FROM [InsuranceType] TM1" & m_WhereString & "  ORDER BY TM1.[InsuranceTypeID] "
        cmInsuranceTypeSelect4 = connDefault.GetNewCommand(statementString, False)
        InsuranceTypeSelect4 = cmInsuranceTypeSelect4.FetchData

        RcdFound41 = 0
        ScanLoadInsurancetype()

    End Sub

    Private Sub ScanNextInsurancetype()

        ' Stores the result of Read in HasMoreRows, which ScanLoadInsurancetype then checks before
        ' copying the columns.
        cmInsuranceTypeSelect4.HasMoreRows = InsuranceTypeSelect4.Read
        RcdFound41 = 0
        ScanLoadInsurancetype()

    End Sub

    ''' <summary>
    ''' Moves forward without copying any columns; used to pass over the first startRow rows.
    ''' </summary>
    Private Sub SkipNextInsurancetype()
        cmInsuranceTypeSelect4.HasMoreRows = InsuranceTypeSelect4.Read
        RcdFound41 = 0
        If cmInsuranceTypeSelect4.HasMoreRows Then RcdFound41 = 1
    End Sub
    ''' <summary>
    ''' The column order 0 and 1 matches m_SelectString41. When no row is current, RcdFound41 keeps
    ''' the 0 its caller set.
    ''' </summary>
    Private Sub ScanLoadInsurancetype()
        Gx_mode = StatementType.Select
        If (cmInsuranceTypeSelect4.HasMoreRows) Then
            RcdFound41 = 1

            rowInsuranceType.Item("InsuranceTypeID") = dsDefault.Db.GetInt32(InsuranceTypeSelect4, 0)
            rowInsuranceType.Item("InsuranceType") = dsDefault.Db.GetString(InsuranceTypeSelect4, 1)
        End If
    End Sub

    Private Sub ScanEndInsurancetype()

        InsuranceTypeSelect4.Close()

    End Sub

    ''' <summary>
    ''' A handler that throws here stops the statement, and inside Update that triggers the
    ''' rollback.
    ''' </summary>
    Private Sub AfterConfirmInsurancetype()

        OnInsuranceTypeUpdating(New InsuranceTypeEventArgs(rowInsuranceType, Gx_mode))

    End Sub

    Private Sub CreateNewRowInsurancetype()
        rowInsuranceType = InsuranceTypeSet.InsuranceType.NewInsuranceTypeRow()
    End Sub

    ''' <summary>
    ''' EnforceConstraints is saved and restored around BeginLoadData and EndLoadData, which pause
    ''' notifications, index upkeep and constraints while the rows are added.
    ''' </summary>
    Private Sub LoadChildInsurancetype(ByVal startRow As Integer, ByVal maxRows As Integer)

        CreateNewRowInsurancetype()

        Dim enforce As Boolean = InsuranceTypeSet.EnforceConstraints
        InsuranceTypeSet.InsuranceType.BeginLoadData()

        ScanStartInsurancetype(startRow, maxRows)
        LoadDataInsurancetype(startRow, maxRows)

        InsuranceTypeSet.InsuranceType.EndLoadData()
        InsuranceTypeSet.EnforceConstraints = enforce

    End Sub

    ''' <summary>
    ''' Trace with rows A, B, C and D, startRow 2 and maxRows 1: the skips move to C, C is copied,
    ''' added and counted, then the read moves on to D, and the loop stops because cont equals
    ''' maxRows. The new row created after the last added row is never added to the table.
    ''' </summary>
    Private Sub LoadDataInsurancetype(ByVal startRow As Integer, ByVal maxRows As Integer)

        While (RcdFound41 <> 0 AndAlso startRow > 0)
            SkipNextInsurancetype()
            startRow = startRow - 1
        End While
        ' Loop on maxRows counter AndAlso available data
        Dim cont As Integer = 0
        If RcdFound41 <> 0 Then
            ScanLoadInsurancetype()
            ' maxRows -1 means no limit. With maxRows 0 nothing is added, yet RcdFound41 can stay
            ' at 1 when a row was current.
            While (RcdFound41 <> 0 AndAlso cont <> maxRows)
                cont = cont + 1
                LoadRowInsurancetype()
                CreateNewRowInsurancetype()
                ScanNextInsurancetype()
            End While
        End If
        ' Marks success once at least one row was added, because the final ScanNext leaves
        ' RcdFound41 at 0 when the data runs out.
        If cont > 0 Then RcdFound41 = 1
        ScanEndInsurancetype()

    End Sub

    ''' <summary>
    ''' Uses the seed row that FillByInsuranceTypeID prepared, and saves and restores
    ''' EnforceConstraints the same way LoadChildInsurancetype does.
    ''' </summary>
    Private Sub LoadByInsuranceTypeID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim enforce As Boolean = InsuranceTypeSet.EnforceConstraints
        InsuranceTypeSet.InsuranceType.BeginLoadData()
        ScanByInsuranceTypeID(startRow, maxRows)
        LoadDataInsurancetype(startRow, maxRows)
        InsuranceTypeSet.InsuranceType.EndLoadData()
        InsuranceTypeSet.EnforceConstraints = enforce

    End Sub

    Private Sub AddRowInsurancetype()

        InsuranceTypeSet.InsuranceType.AddInsuranceTypeRow(rowInsuranceType)

    End Sub

    ''' <summary>
    ''' Carries the affected row and its statement type to InsuranceTypeUpdating and
    ''' InsuranceTypeUpdated handlers; for a delete, the row is the clone of the original values.
    ''' </summary>
    Public Class InsuranceTypeEventArgs
        Inherits EventArgs

        Public Sub New(ByVal row As InsuranceTypeDataSet.InsuranceTypeRow, ByVal statementType As StatementType)
            m_dataRow = row
            m_statementType = statementType
        End Sub

        Private m_statementType As StatementType
        Public ReadOnly Property StatementType() As StatementType
            Get
                StatementType = m_statementType
            End Get
        End Property

        Private m_dataRow As InsuranceTypeDataSet.InsuranceTypeRow
        Public Property Row() As InsuranceTypeDataSet.InsuranceTypeRow
            Get
                Row = m_dataRow
            End Get
            Set(ByVal Value As InsuranceTypeDataSet.InsuranceTypeRow)
                m_dataRow = Value
            End Set
        End Property
    End Class

    ' Table InsuranceType
    Public Event InsuranceTypeUpdated As InsuranceTypeUpdateEventHandler
    ''' <summary>
    ''' Raised after each statement has executed, still inside the transaction.
    ''' </summary>
    Private Sub OnInsuranceTypeUpdated(ByVal e As InsuranceTypeEventArgs)
        RaiseEvent InsuranceTypeUpdated(Me, e)
    End Sub
    ''' <summary>
    ''' Raised before each insert, update or delete is executed.
    ''' </summary>
    Public Event InsuranceTypeUpdating As InsuranceTypeUpdateEventHandler
    Private Sub OnInsuranceTypeUpdating(ByVal e As InsuranceTypeEventArgs)
        RaiseEvent InsuranceTypeUpdating(Me, e)
    End Sub
    Public Delegate Sub InsuranceTypeUpdateEventHandler(ByVal sender As Object, ByVal e As InsuranceTypeEventArgs)
    ' End DataAdapter Events

    Protected Sub Cleanup()
        ' Disposes only the store; the other fields keep their values until the next Initialize.
        dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' Thrown by Fill(dataSet, insuranceTypeID) when no row has the requested ID.
    ''' </summary>
    <Serializable()> _
    Public Class InsuranceTypeNotFoundException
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

        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class


    ''' <summary>
    ''' Thrown by CheckDeleteErrorsInsurancetype when a Referral row still references the
    ''' InsuranceType being deleted.
    ''' </summary>
    <Serializable()> _
    Public Class ReferralInvalidDeleteException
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

        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class


    ''' <summary>
    ''' Resets the per-operation fields and loads the resource managers used for exception messages.
    ''' </summary>
    Private Sub Initialize()
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())


        RcdFound41 = 0
        scmdbuf = ""
        recordCount = 0

        _Gxremove = False

        m__InsuranceTypeOriginal = New Object

        m__InsuranceTypeIDIsNull = False


        IsModified = 0

        m_WhereString = ""

        ' Picks up a transaction stored in the thread's DeklaritTransaction slot only when no
        ' transaction has been set on this adapter.
        If (Transaction Is Nothing) Then
            Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If

    End Sub

#Region "Local Variables"

    Private dsDefault As DataStore

    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager


    Private connDefault As ReadWriteConnection

    Private cmInsuranceTypeSelect1 As ReadWriteCommand
    Private InsuranceTypeSelect1 As IDataReader

    Private cmInsuranceTypeSelect4 As ReadWriteCommand
    Private InsuranceTypeSelect4 As IDataReader


    ''' <summary>
    ''' Column list shared by both scans; its order must match the GetInt32(0) and GetString(1)
    ''' reads.
    ''' </summary>
    Private ReadOnly m_SelectString41 As String = "TM1.[InsuranceTypeID], TM1.[InsuranceType]"

    ''' <summary>
    ''' Statement type of the current operation, which is passed to the Updating handlers.
    ''' </summary>
    Private Gx_mode As StatementType
    Private sMode41 As StatementType

    ''' <summary>
    ''' 1 when a matching or current row was found, otherwise 0; FillByInsuranceTypeID returns its
    ''' value.
    ''' </summary>
    Private RcdFound41 As Short

    Private IsModified As Short


    ''' <summary>
    ''' Value of the InsuranceType column before the change, captured by ReadRowInsurancetype.
    ''' </summary>
    Private m__InsuranceTypeOriginal As Object

    Private m__InsuranceTypeIDIsNull As Boolean
    Private m_WhereString As String
    Private recordCount As Integer
    Private scmdbuf As String
    ''' <summary>
    ''' True while the row being processed by Update is a deletion.
    ''' </summary>
    Private _Gxremove As Boolean
#End Region
End Class
End Namespace
