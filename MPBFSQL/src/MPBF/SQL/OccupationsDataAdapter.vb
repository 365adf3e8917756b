' Loads and saves rows of the SQL Server Occupations table through a typed OccupationsDataSet,
' implementing IDataAdapter on top of the Deklarit DataStore. Each public fill, count or update
' first calls InitializeMembers to build a fresh DataStore and reset state, gets a
' ReadWriteConnection bound to the current transaction, and disposes the DataStore through Cleanup
' when it ends. On reads, a Scan method builds the SQL, ScanLoadOccupations copies each reader row
' into the shared rowOccupations field, and LoadDataOccupations adds that row to the table. Update
' walks the changed rows inside one connection transaction and picks insert, update or delete per
' row. Updates and deletes first get an optimistic concurrency check on the Occupation column, and
' every statement raises events before and after it runs.
Imports System.Data.Common
Imports System.Reflection
Imports System.Resources
Imports System.Runtime.Serialization
Imports System.Threading
Imports System.Xml.Schema
Imports System.Security.Permissions
Imports System.Configuration
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports Deklarit.Data


Namespace MPBF.SQL

    ''' <summary>
    ''' All per-call state (current row, readers, flags, mode) lives in instance fields that every
    ''' operation resets, so two operations running at once on one instance would overwrite each
    ''' other's state.
    ''' </summary>
    Public Class OccupationsDataAdapter
        Implements System.Data.IDataAdapter
        Implements IOccupationsDataAdapter


#Region " Member Variables"

        ''' <summary>
        ''' Target data set for the running operation; InitializeMembers replaces it with an empty
        ''' set and each fill or update then points it at the caller's set.
        ''' </summary>
        Private OccupationsSet As OccupationsDataSet

        Private daCurrentTransaction As IDbTransaction

        ''' <summary>
        ''' The one row every step reads from or writes into: scans copy reader values into it, and
        ''' updates point it at the row being saved.
        ''' </summary>
        Private rowOccupations As OccupationsDataSet.OccupationsRow
        ''' <summary>
        ''' Created lazily by GetFillParameters; when its single value is set, Fill(dataSet) loads
        ''' only the row with that GUID.
        ''' </summary>
        Private fillDataParameters() As DbParameter
        ''' <summary>
        ''' Column list shared by every scan query; the column order matches the reader indexes 0
        ''' and 1 used in ScanLoadOccupations.
        ''' </summary>
        Private ReadOnly m_SelectString115 As String = "TM1.[OccupationGUID], TM1.[Occupation]"

        Public Event OccupationsUpdated As OccupationsUpdateEventHandler

        Public Event OccupationsUpdating As OccupationsUpdateEventHandler
        ''' <summary>
        ''' Set to 1 when the last key lookup or scan produced a row and 0 otherwise;
        ''' FillByOccupationGUID turns it into its Boolean result.
        ''' </summary>
        Private RcdFound115 As Short
        Private IsModified As Short
        Private recordCount As Integer
        Private scmdbuf As String
        Private m_WhereString As String
        Private _Gxremove As Boolean
        Private dsDefault As DataStore
        Private resourceManager As System.Resources.ResourceManager
        Private resourceManagerTables As System.Resources.ResourceManager
        Private connDefault As ReadWriteConnection
        Private cmOccupationsSelect1 As ReadWriteCommand
        ''' <summary>
        ''' Open reader for the running scan; ScanNextOccupations advances it and ScanEndOccupations
        ''' closes it.
        ''' </summary>
        Private OccupationsSelect1 As IDataReader
        Private cmOccupationsSelect4 As ReadWriteCommand
        Private OccupationsSelect4 As IDataReader
        ''' <summary>
        ''' Statement type of the row being processed; AfterConfirmOccupations passes it to the
        ''' OccupationsUpdating event and the concurrency check skips inserts based on it.
        ''' </summary>
        Private Gx_mode As System.Data.StatementType
        Private sMode115 As System.Data.StatementType

        ''' <summary>
        ''' Occupation value the row had when it was loaded; the concurrency check compares it with
        ''' the value now stored in the database.
        ''' </summary>
        Private m__OccupationOriginal As Object


#End Region

#Region " Constructors etc"

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Must run before each operation because Cleanup disposes the DataStore at the end of the
        ''' previous one. It also resets the flags and resolves the transaction in Initialize before
        ''' the DataStore is built.
        ''' </summary>
        Private Sub InitializeMembers()
            OccupationsSet = New OccupationsDataSet()

            Initialize()

            ' The DataStore uses the SQL Server 2005 handler, the SqlClient provider and the
            ' configured connection string, and it is given the same thread slot name that
            ' Initialize reads the ambient transaction from.
            dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

        End Sub

#End Region

#Region " IDataAdapter Interface"

        ''' <summary>
        ''' Not part of IDataAdapter. When it is left Nothing, Initialize fills it from the thread's
        ''' named data slot, so a transaction stored there by other code is picked up without being
        ''' set here.
        ''' </summary>
        Public Property Transaction() As System.Data.IDbTransaction
            Get
                Return daCurrentTransaction
            End Get
            Set(ByVal Value As System.Data.IDbTransaction)
                daCurrentTransaction = Value
            End Set
        End Property

        ''' <summary>
        ''' Always reports Passthrough, and the setter discards whatever value is assigned.
        ''' </summary>
        Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
            Get

                Return System.Data.MissingMappingAction.Passthrough

            End Get
            Set(ByVal Value As System.Data.MissingMappingAction)
            End Set
        End Property

        ''' <summary>
        ''' Always reports Ignore, and the setter discards whatever value is assigned.
        ''' </summary>
        Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
            Get
                Return System.Data.MissingSchemaAction.Ignore
            End Get
            Set(ByVal Value As System.Data.MissingSchemaAction)
            End Set
        End Property

        Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
            Get
                ' A new empty collection is built on every call, so mappings added to the returned
                ' object are not kept.
                Return New System.Data.Common.DataTableMappingCollection
            End Get
        End Property

        ''' <summary>
        ''' Reads no schema from the database and ignores schemaType; it returns the tables already
        ''' in dataSet, and an empty set yields a zero-length array.
        ''' </summary>
        Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema

            Dim retval(dataSet.Tables.Count - 1) As System.Data.DataTable
            Call dataSet.Tables.CopyTo(retval, 0)
            Return retval

        End Function
#End Region

#Region "IOccupationsDataAdapter Interface"

        ''' <summary>
        ''' Reads OccupationGUID from the record and casts it to Guid, so a missing column or a
        ''' non-GUID value fails here, before any query runs.
        ''' </summary>
        Overridable Overloads Function Fill(ByVal dataSet As OccupationsDataSet, ByVal dataRecord As System.Data.IDataRecord) As Integer
            Return Fill(dataSet, CType(dataRecord.Item("OccupationGUID"), Guid))
        End Function

#Region " rowFill "

        Overridable Overloads Function Fill(ByVal dataSet As OccupationsDataSet, ByVal dataRecord As System.Data.DataRow) As Integer
            Return Fill(dataSet, CType(dataRecord.Item("OccupationGUID"), Guid))
        End Function

#End Region
        ''' <summary>
        ''' Always returns 0. A key that matches no row is reported only through
        ''' OccupationsNotFoundException, whose text is the "inex" resource formatted with the
        ''' table's display name.
        ''' </summary>
        Overridable Overloads Function Fill(ByVal dataSet As OccupationsDataSet, ByVal occupationGUID As System.Guid) As Integer Implements IOccupationsDataAdapter.Fill
            If Not FillByOccupationGUID(dataSet, occupationGUID) Then
                Throw New OccupationsNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Occupations")))
            End If
            Return 0
        End Function

#Region " standard fill"

        Overridable Overloads Function Fill(ByVal dataSet As OccupationsDataSet) As Integer Implements IOccupationsDataAdapter.Fill
            ' fillDataParameters is set only by GetFillParameters. Until a caller assigns a value
            ' to its single parameter, every row of the table is loaded.
            If fillDataParameters IsNot Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
                ' When a fill parameter value is set, only the row whose GUID is that value is
                ' loaded. That value is parsed from its string form.
                Fill(dataSet, New Guid(fillDataParameters(0).Value.ToString()))
            Else

                Try
                    ' Unlike the keyed path, InitializeMembers runs inside the Try here, so
                    ' Cleanup also runs if building the DataStore fails.
                    InitializeMembers()

                    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                    OccupationsSet = dataSet

                    ' A start of 0 with maxRows of -1 loads every row: the SQL gets no TOP clause,
                    ' and the row counter in LoadDataOccupations never reaches -1.
                    Call LoadChildOccupations(0, -1)
                    ' Accepting changes marks the loaded rows as Unchanged, so a later Update on
                    ' this set sends nothing for them.
                    dataSet.AcceptChanges()

                Finally
                    Cleanup()
                End Try

            End If
            Return 0
        End Function

#End Region

#Region " fill by key "
        Overridable Overloads Function FillByOccupationGUID(ByVal dataSet As OccupationsDataSet, ByVal occupationGUID As System.Guid) As Boolean Implements IOccupationsDataAdapter.FillByOccupationGUID
            ' This call sits outside the Try, so an exception while building the DataStore skips
            ' Cleanup.
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                OccupationsSet = dataSet
                ' The new row is never added to the table. It only carries the key, which
                ' ScanByOccupationGUID reads as its query parameter and then overwrites with the
                ' fetched values.
                rowOccupations = OccupationsSet.Occupations.NewOccupationsRow
                rowOccupations.OccupationGUID = occupationGUID

                Call LoadByOccupationGUID(0, -1)

                dataSet.AcceptChanges()

            Finally
                Cleanup()
            End Try

            ' RcdFound115 has been left at 1 by LoadDataOccupations when at least one row was
            ' read.
            If RcdFound115 = 0 Then
                Return False
            Else
                Return True
            End If

        End Function

#End Region

#Region " base class fill"
        ''' <summary>
        ''' For an untyped DataSet, rows are loaded into a temporary typed set and merged in, so the
        ''' caller's tables must accept a merge of the Occupations table.
        ''' </summary>
        Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IOccupationsDataAdapter.Fill
            OccupationsSet = TryCast(dataSet, OccupationsDataSet)
            If OccupationsSet IsNot Nothing Then
                Return Fill(OccupationsSet)
            Else
                OccupationsSet = New OccupationsDataSet()
                Call Fill(OccupationsSet)
                dataSet.Merge(OccupationsSet)
                Return 0
            End If
        End Function
#End Region

        ''' <summary>
        ''' For example, startRow 20 with maxRows 10 asks SQL Server for ROW_NUMBER 21 through 30 in
        ''' GUID order. A negative maxRows ignores startRow and loads all rows, and startRow 0 with
        ''' maxRows 0 loads none.
        ''' </summary>
        Overridable Overloads Function FillPage(ByVal dataSet As OccupationsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IOccupationsDataAdapter.FillPage
            InitializeMembers()

            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                OccupationsSet = dataSet

                Call LoadChildOccupations(startRow, maxRows)
                dataSet.AcceptChanges()

            Finally
                Cleanup()
            End Try

            Return 0

        End Function


        ''' <summary>
        ''' Cleanup in the Finally runs after the count has been read, so the DataStore is disposed
        ''' on both success and failure.
        ''' </summary>
        Public Overridable Function GetRecordCount() As Integer Implements IOccupationsDataAdapter.GetRecordCount
            Try
                InitializeMembers()

                Return GetInternalRecordCount()
            Finally
                Cleanup()
            End Try
        End Function

        Private Function GetInternalRecordCount() As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ' NOLOCK reads uncommitted data, so the count can include rows from transactions that
            ' are still open.
            cmOccupationsSelect1 = connDefault.GetCommand( _
                "SELECT COUNT(*) FROM [Occupations] WITH (NOLOCK) " _
                , False)

            OccupationsSelect1 = cmOccupationsSelect1.FetchData
            ' A NULL first column is reported as a count of 0.
            If OccupationsSelect1.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = OccupationsSelect1.GetInt32(0)

            End If
            OccupationsSelect1.Close()
            Return recordCount
        End Function


        ''' <summary>
        ''' Returns the same cached array on every call, so a value the caller sets on element 0
        ''' persists and steers the next Fill(dataSet).
        ''' </summary>
        Overridable Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
            If fillDataParameters Is Nothing Then
                Dim factory As DbProviderFactory = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient")
                Dim parameters(0) As DbParameter

                parameters(0) = factory.CreateParameter
                parameters(0).ParameterName = "OccupationGUID"
                parameters(0).DbType = DbType.Guid

                fillDataParameters = parameters
            End If

            Return fillDataParameters

        End Function

        ''' <summary>
        ''' Returns 0 whatever the number of rows saved. A data set that is not an
        ''' OccupationsDataSet is rejected with an ArgumentException built from the "nulldset"
        ''' resource.
        ''' </summary>
        Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update, IOccupationsDataAdapter.Update
            InitializeMembers()
            OccupationsSet = TryCast(dataSet, OccupationsDataSet)

            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            If Not OccupationsSet Is Nothing Then

                Try
                    ' Every insert, update and delete in the loop runs in this one transaction, so
                    ' a failure on any row rolls back the rows already written.
                    connDefault.BeginTransaction()

                    For Each row As OccupationsDataSet.OccupationsRow In OccupationsSet.Occupations

                        rowOccupations = row
                        ' Unchanged rows are skipped. For the rest, ReadRowOccupations must run
                        ' first because it sets Gx_mode, the original value and the delete flag
                        ' that the branch below and the statement methods rely on.
                        If Helpers.IsRowChanged(rowOccupations) Then

                            Call ReadRowOccupations()

                            If (rowOccupations.RowState = DataRowState.Added) Then

                                Call InsertOccupations()

                            Else

                                If _Gxremove Then
                                    Call Delete()

                                Else
                                    Call UpdateOccupations()
                                End If
                            End If

                        End If

                    Next

                    ' Rows are accepted after the commit. The Finally block disposes the
                    ' DataStore whether or not the commit succeeds.
                    connDefault.Commit()
                    dataSet.AcceptChanges()

                Catch ex As Exception
                    ' The rollback undoes every row of this call, but the rows stay un-accepted in
                    ' the data set, so the caller can retry the same changes.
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


        Private Sub LoadRowOccupations()

            AddRowOccupations()

        End Sub

        Private Sub ReadRowOccupations()

            ' Deklarit.Utils.Mode.FromRowState turns the ADO.NET row state into the statement type
            ' used for events and for the insert shortcut in the concurrency check.
            Gx_mode = Deklarit.Utils.Mode.FromRowState(rowOccupations.RowState)

            If Not rowOccupations.RowState = DataRowState.Added Then
                ' For modified or deleted rows, the Original version holds the value as it was
                ' loaded; an added row has no Original version, so its current value is used
                ' instead.
                m__OccupationOriginal = rowOccupations.Item("Occupation", DataRowVersion.Original)
            Else
                m__OccupationOriginal = rowOccupations.Item("Occupation")
            End If
            _Gxremove = (rowOccupations.RowState = DataRowState.Deleted)

            If (_Gxremove) Then
                ' ADO.NET refuses to read current values of a deleted row. The row returned by
                ' CloneOriginalDataRow is what Delete then reads the key from and raises in its
                ' events.
                rowOccupations = DirectCast(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowOccupations), OccupationsDataSet.OccupationsRow)
            End If

        End Sub

        Private Sub CheckExtendedTableOccupations()

            ' Only insert and update call this check, so a delete is never refused for an empty
            ' key.
            If (System.Guid.Empty.Equals(rowOccupations.OccupationGUID)) Then
                Throw New Deklarit.EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Occupation GUID"))
            End If

        End Sub

        Private Sub GetByPrimaryKey()

            ' Reads without a lock. Afterwards RcdFound115 is 1 and the row holds the database
            ' values, or RcdFound115 is 0 when the key is absent.
            Dim cmOccupationsSelectByPK As ReadWriteCommand = connDefault.GetCommand( _
                "SELECT [OccupationGUID], [Occupation] FROM [Occupations] WITH (NOLOCK) WHERE [OccupationGUID] = @OccupationGUID " _
                , False)

            ' Parameters are added only when the command from GetCommand has none, so a command
            ' that already carries them does not get a second set.
            If cmOccupationsSelectByPK.IDbCommand.Parameters.Count = 0 Then
                cmOccupationsSelectByPK.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@OccupationGUID", DbType.Guid))
            End If

            cmOccupationsSelectByPK.SetParameterGuid(0, rowOccupations("OccupationGUID"))

            Dim reader As IDataReader = cmOccupationsSelectByPK.FetchData

            If cmOccupationsSelectByPK.HasMoreRows Then
                RcdFound115 = 1

                rowOccupations("OccupationGUID") = dsDefault.Db.GetGuidNE(reader, 0)
                rowOccupations("Occupation") = dsDefault.Db.GetString(reader, 1)

                ' The mode is saved, switched and restored in sequence, so Gx_mode ends with the
                ' value it had on entry.
                sMode115 = Gx_mode
                Gx_mode = StatementType.Select
                Gx_mode = sMode115
            Else
                RcdFound115 = 0

            End If
            reader.Close()
        End Sub


        Private Sub CheckOptimisticConcurrencyOccupations()
            ' A new row has no stored version to compare against, so inserts skip the lock and the
            ' comparison.
            If Gx_mode = StatementType.Insert Then
                Return
            End If

            Dim cmOccupationsSelectLockByPK As ReadWriteCommand = connDefault.GetCommand( _
                "SELECT [OccupationGUID], [Occupation] FROM [Occupations] WITH (UPDLOCK) WHERE [OccupationGUID] = @OccupationGUID " _
                , False)

            If cmOccupationsSelectLockByPK.IDbCommand.Parameters.Count = 0 Then
                cmOccupationsSelectLockByPK.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@OccupationGUID", DbType.Guid))
            End If

            cmOccupationsSelectLockByPK.SetParameterGuid(0, rowOccupations("OccupationGUID"))
            Dim reader As IDataReader = cmOccupationsSelectLockByPK.FetchData
            If cmOccupationsSelectLockByPK.Locked Then
                reader.Close()
                Throw New OccupationsDataLockedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("Occupations")))
            End If

            ' Two cases are reported as a concurrent change: the row has vanished, or its
            ' Occupation no longer equals the loaded value. For example, a row loaded as "Nurse"
            ' that another user saved as "Doctor" fails here.
            If Not cmOccupationsSelectLockByPK.HasMoreRows OrElse Not Deklarit.Utils.StringUtil.ObjectStringEquals(m__OccupationOriginal, dsDefault.Db.GetString(reader, 1)) Then
                reader.Close()
                Throw New OccupationsDataChangedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("Occupations")))
            End If
            reader.Close()
        End Sub

        Private Sub InsertOccupations()
            CheckOptimisticConcurrencyOccupations()
            CheckExtendedTableOccupations()

            ' OccupationsUpdating is raised after validation and before the INSERT, so a handler
            ' that throws stops the write and, through Update, rolls back the transaction.
            AfterConfirmOccupations()
            Dim cmOccupationsInsert As ReadWriteCommand = connDefault.GetCommand( _
                "INSERT INTO [Occupations] ([OccupationGUID], [Occupation]) VALUES (@OccupationGUID, @Occupation)" _
                , False)

            If cmOccupationsInsert.IDbCommand.Parameters.Count = 0 Then
                cmOccupationsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@OccupationGUID", DbType.Guid))
                ' Occupation is sent as an AnsiString of size 50.
                cmOccupationsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@Occupation", DbType.AnsiString, 50))
            End If

            ' With DuplicateKey added to the error mask, a key clash is reported through DupKey
            ' and turned into OccupationsDuplicateKeyException instead of surfacing as a provider
            ' error.
            cmOccupationsInsert.ErrorMask = cmOccupationsInsert.ErrorMask Or ErrorMask.DuplicateKey

            cmOccupationsInsert.SetParameterGuid(0, rowOccupations("OccupationGUID"))
            cmOccupationsInsert.SetParameter(1, rowOccupations("Occupation"))
            cmOccupationsInsert.ExecuteStmt()
            If cmOccupationsInsert.DupKey Then
                Throw New OccupationsDuplicateKeyException(resourceManager.GetString("noupdate"))
            End If

            OnOccupationsUpdated(New OccupationsEventArgs(rowOccupations, StatementType.Insert))

            EndLevelOccupations()

        End Sub

        Private Sub UpdateOccupations()
            CheckOptimisticConcurrencyOccupations()
            CheckExtendedTableOccupations()
            AfterConfirmOccupations()
            Dim cmOccupationsUpdate As ReadWriteCommand = connDefault.GetCommand( _
                "UPDATE [Occupations] SET [Occupation]=@Occupation  WHERE [OccupationGUID] = @OccupationGUID" _
                , False)

            If cmOccupationsUpdate.IDbCommand.Parameters.Count = 0 Then

                ' Parameters are added in the order they appear in the SQL, Occupation then
                ' OccupationGUID, which is why the SetParameter indexes below are 0 for the text
                ' and 1 for the key.
                cmOccupationsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@Occupation", DbType.AnsiString, 50))
                cmOccupationsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@OccupationGUID", DbType.Guid))

            End If

            cmOccupationsUpdate.SetParameter(0, rowOccupations("Occupation"))
            cmOccupationsUpdate.SetParameterGuid(1, rowOccupations("OccupationGUID"))

            cmOccupationsUpdate.ExecuteStmt()
            OnOccupationsUpdated(New OccupationsEventArgs(rowOccupations, StatementType.Update))

            EndLevelOccupations()

        End Sub

        Private Sub Delete()
            ' Set here because Update reaches this method only for deleted rows, so the events and
            ' the concurrency check see a Delete.
            Gx_mode = StatementType.Delete

            CheckOptimisticConcurrencyOccupations()

            AfterConfirmOccupations()
            Dim cmOccupationsDelete As ReadWriteCommand = connDefault.GetCommand( _
                "DELETE FROM [Occupations]  WHERE [OccupationGUID] = @OccupationGUID" _
                , False)

            If cmOccupationsDelete.IDbCommand.Parameters.Count = 0 Then
                cmOccupationsDelete.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@OccupationGUID", DbType.Guid))

            End If

            ' With ForeignKeyError added to the error mask, a reference from another table is
            ' reported through ForeignKeyError, and CheckDeleteErrorsOccupations then looks for
            ' the Client row that holds it.
            cmOccupationsDelete.ErrorMask = cmOccupationsDelete.ErrorMask Or ErrorMask.ForeignKeyError
            cmOccupationsDelete.SetParameterGuid(0, rowOccupations("OccupationGUID"))
            cmOccupationsDelete.ExecuteStmt()

            If cmOccupationsDelete.ForeignKeyError Then
                CheckDeleteErrorsOccupations()
            End If

            OnOccupationsUpdated(New OccupationsEventArgs(rowOccupations, StatementType.Delete))

            ' Calls Delete on the row held in rowOccupations, which for a deleted data set row is
            ' the row obtained in ReadRowOccupations.
            rowOccupations.Delete()

            sMode115 = Gx_mode
            Gx_mode = StatementType.Delete

            EndLevelOccupations()

            Gx_mode = sMode115

        End Sub

        Private Sub CheckDeleteErrorsOccupations()

            Dim reader As IDataReader

            ' Looks for any one Client that still refers to this occupation; finding one makes the
            ' delete fail with ClientInvalidDeleteException naming "Client".
            Dim cmOccupationsCheckDeleteFK1 As ReadWriteCommand = connDefault.GetCommand( _
                "SELECT TOP 1 [ClientGUID] FROM [Client] WITH (NOLOCK) WHERE [OccupationGUID] = @OccupationGUID " _
                , False)

            If cmOccupationsCheckDeleteFK1.IDbCommand.Parameters.Count = 0 Then
                cmOccupationsCheckDeleteFK1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@OccupationGUID", DbType.Guid))
            End If
            cmOccupationsCheckDeleteFK1.SetParameterGuid(0, rowOccupations("OccupationGUID"))
            reader = cmOccupationsCheckDeleteFK1.FetchData

            If cmOccupationsCheckDeleteFK1.HasMoreRows Then
                reader.Close()
                Throw New ClientInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Client"))
            End If
            reader.Close()

        End Sub

        Private Sub EndLevelOccupations()

            IsModified = 0

        End Sub

        Private Sub ScanByOccupationGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

            m_WhereString = " WHERE TM1.[OccupationGUID] = @OccupationGUID"

            If maxRows >= 0 Then
                If startRow = 0 Then
                    ' With startRow 0 a plain TOP is enough; maxRows and startRow are Integers, so
                    ' only numbers are concatenated into the SQL text.
                    scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString115 & "  FROM [Occupations] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[OccupationGUID]"
                Else
                    scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString115 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[OccupationGUID] ) AS DK_PAGENUM   FROM [Occupations] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
                End If
            Else
                scmdbuf = "SELECT " & m_SelectString115 & " FROM [Occupations] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[OccupationGUID] "
            End If
            cmOccupationsSelect4 = connDefault.GetCommand(scmdbuf, False)
            If cmOccupationsSelect4.IDbCommand.Parameters.Count = 0 Then
                cmOccupationsSelect4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@OccupationGUID", DbType.Guid))
            End If

            ' The key is taken from the row FillByOccupationGUID prepared, so this scan depends on
            ' that row existing before it runs.
            cmOccupationsSelect4.SetParameterGuid(0, rowOccupations("OccupationGUID"))
            OccupationsSelect4 = cmOccupationsSelect4.FetchData
            RcdFound115 = 0

            Call ScanLoadOccupations()
            Call LoadDataOccupations(maxRows)
        End Sub


        Private Sub ScanStartOccupations(ByVal startRow As Integer, ByVal maxRows As Integer)

            ' An empty filter makes the shared query text scan the whole table in GUID order.
            m_WhereString = ""

            If maxRows >= 0 Then
                If startRow = 0 Then
                    scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString115 & "  FROM [Occupations] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[OccupationGUID]"
                Else
                    scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString115 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[OccupationGUID] ) AS DK_PAGENUM   FROM [Occupations] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
                End If
            Else
                scmdbuf = "SELECT " & m_SelectString115 & " FROM [Occupations] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[OccupationGUID] "
            End If
            cmOccupationsSelect4 = connDefault.GetCommand(scmdbuf, False)

            OccupationsSelect4 = cmOccupationsSelect4.FetchData()
            RcdFound115 = 0
            Call ScanLoadOccupations()
            Call LoadDataOccupations(maxRows)
        End Sub

        Private Sub ScanNextOccupations()

            ' Moves the reader one row forward; Read returning False ends the loop in
            ' LoadDataOccupations through RcdFound115.
            cmOccupationsSelect4.HasMoreRows = OccupationsSelect4.Read()
            RcdFound115 = 0

            Call ScanLoadOccupations()
        End Sub

        Private Sub ScanLoadOccupations()

            ' Each loaded row is tagged as a Select before its values are copied.
            Gx_mode = StatementType.Select
            If cmOccupationsSelect4.HasMoreRows Then
                RcdFound115 = 1

                ' Column indexes 0 and 1 follow the order of m_SelectString115.
                rowOccupations("OccupationGUID") = dsDefault.Db.GetGuidNE(OccupationsSelect4, 0)
                rowOccupations("Occupation") = dsDefault.Db.GetString(OccupationsSelect4, 1)

            End If
        End Sub

        Private Sub ScanEndOccupations()
            OccupationsSelect4.Close()
        End Sub

        Private Sub AfterConfirmOccupations()
            ' Raised before each insert, update and delete; OnOccupationsUpdated is raised only
            ' after the statement has run.
            OnOccupationsUpdating(New OccupationsEventArgs(rowOccupations, Gx_mode))
        End Sub

        Private Sub CreateNewRowOccupations()
            rowOccupations = OccupationsSet.Occupations.NewOccupationsRow
        End Sub

        Private Sub LoadChildOccupations(ByVal startRow As Integer, ByVal maxRows As Integer)
            Call CreateNewRowOccupations()
            ' BeginLoadData suspends notifications, index upkeep and constraint checks while rows
            ' are added in bulk; EndLoadData restores them, and EnforceConstraints is then set
            ' back to the value saved here.
            Dim constraints As Boolean = OccupationsSet.EnforceConstraints
            OccupationsSet.Occupations.BeginLoadData()
            Call ScanStartOccupations(startRow, maxRows)

            OccupationsSet.Occupations.EndLoadData()
            OccupationsSet.EnforceConstraints = constraints


        End Sub

        ''' <summary>
        ''' ScanStart has already read the first row into rowOccupations, so the first ScanLoad here
        ''' only repeats that copy.
        ''' </summary>
        Private Sub LoadDataOccupations(ByVal maxRows As Integer)
            Dim iCount As Integer = 0

            If RcdFound115 <> 0 Then
                Call ScanLoadOccupations()
                ' Each pass adds the current row, makes a fresh detached row for the next one and
                ' advances the reader. For example, maxRows 3 over 5 matching rows adds 3, while
                ' maxRows -1 never equals the counter, so every row is added.
                Do While RcdFound115 <> 0 AndAlso iCount <> maxRows
                    iCount = iCount + 1
                    Call LoadRowOccupations()

                    Call CreateNewRowOccupations()

                    Call ScanNextOccupations()
                Loop
            End If
            ' At least one added row marks the load as found, which is what FillByOccupationGUID
            ' reports back.
            If iCount > 0 Then
                RcdFound115 = 1
            End If
            Call ScanEndOccupations()

            ' Leaves rowOccupations on the last row in the table rather than on the spare row made
            ' by the final CreateNewRowOccupations call.
            If OccupationsSet.Occupations.Count > 0 Then
                rowOccupations = OccupationsSet.Occupations(OccupationsSet.Occupations.Count - 1)
            End If

        End Sub

        ''' <summary>
        ''' Unlike LoadChildOccupations, no new row is created here, because the caller's row
        ''' already holds the key the scan filters on.
        ''' </summary>
        Private Sub LoadByOccupationGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim constraints As Boolean = OccupationsSet.EnforceConstraints
            OccupationsSet.Occupations.BeginLoadData()
            Call ScanByOccupationGUID(startRow, maxRows)

            OccupationsSet.Occupations.EndLoadData()
            OccupationsSet.EnforceConstraints = constraints


            If OccupationsSet.Occupations.Count > 0 Then
                rowOccupations = OccupationsSet.Occupations(OccupationsSet.Occupations.Count - 1)
            End If
        End Sub


        Private Sub AddRowOccupations()
            OccupationsSet.Occupations.AddOccupationsRow(rowOccupations)
        End Sub

#End Region

#Region " raiseEvent fn. "
        Private Sub OnOccupationsUpdated(ByVal e As OccupationsEventArgs)

            ' OccupationsUpdatedEvent is the backing field that Visual Basic creates for the
            ' event; it is Nothing while no handler is attached.
            If Not (OccupationsUpdatedEvent Is Nothing) Then

                RaiseEvent OccupationsUpdated(Me, e)

            End If

        End Sub
        Private Sub OnOccupationsUpdating(ByVal e As OccupationsEventArgs)

            If Not (OccupationsUpdatingEvent Is Nothing) Then

                RaiseEvent OccupationsUpdating(Me, e)

            End If

        End Sub
#End Region

#Region " cleanup in end of operation "
        ''' <summary>
        ''' Disposing the DataStore ends its use for this call. Every public operation runs
        ''' InitializeMembers before any further database work to build a new one.
        ''' </summary>
        Protected Sub Cleanup()

            dsDefault.Dispose()

        End Sub
#End Region

        Private Sub Initialize()
            resourceManager = Deklarit.Utils.ResourceManager.Instance
            ' Table display names used in error messages are read from the "Tables" resource in
            ' this assembly.
            resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
            RcdFound115 = 0
            scmdbuf = ""
            recordCount = 0
            _Gxremove = False
            ' A new Object matches no stored value until ReadRowOccupations replaces it with the
            ' row's real original value.
            m__OccupationOriginal = New Object()
            IsModified = 0
            m_WhereString = ""
            If Transaction Is Nothing Then
                ' The transaction is read from the thread's named data slot under
                ' DeklaritTransaction.TransactionSlotName; if that slot holds Nothing, the adapter
                ' works without a transaction.
                Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
            End If
        End Sub

#Region " Nested types "

        ''' <summary>
        ''' Passed to both events. Row is the row being saved, and StatementType is Insert, Update
        ''' or Delete; in OccupationsUpdating it is the mode taken from the row state.
        ''' </summary>
        Public Class OccupationsEventArgs
            Inherits EventArgs

            Private m_statementType As System.Data.StatementType
            Private m_dataRow As OccupationsDataSet.OccupationsRow

            Public Sub New(ByVal changedRow As OccupationsDataSet.OccupationsRow, ByVal rowStatementType As System.Data.StatementType)
                m_dataRow = changedRow
                m_statementType = rowStatementType
            End Sub

            Public ReadOnly Property StatementType() As System.Data.StatementType
                Get
                    Return m_statementType
                End Get
            End Property

            Public Property Row() As OccupationsDataSet.OccupationsRow
                Get
                    Return m_dataRow
                End Get
                Set(ByVal Value As OccupationsDataSet.OccupationsRow)
                    m_dataRow = Value
                End Set
            End Property
        End Class

        ''' <summary>
        ''' Thrown by Fill(dataSet, guid) when the key matches no row. The protected constructor
        ''' lets the exception be rebuilt from serialized data.
        ''' </summary>
        <Serializable()> _
        Public Class OccupationsNotFoundException
            Inherits Deklarit.DataNotFoundException

            Public Sub New()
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
        ''' Thrown when the UPDLOCK read in the concurrency check reports the row as locked.
        ''' </summary>
        <Serializable()> _
        Public Class OccupationsDataLockedException
            Inherits Deklarit.DataLockedException

            Public Sub New()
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
        ''' Thrown when the stored Occupation no longer matches the loaded value, or when the row is
        ''' gone.
        ''' </summary>
        <Serializable()> _
        Public Class OccupationsDataChangedException
            Inherits Deklarit.DataChangedException

            Public Sub New()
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
        ''' Thrown when an insert hits an existing OccupationGUID.
        ''' </summary>
        <Serializable()> _
        Public Class OccupationsDuplicateKeyException
            Inherits Deklarit.DuplicateKeyException

            Public Sub New()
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
        ''' Thrown when a delete is blocked because a Client row still refers to the occupation.
        ''' </summary>
        <Serializable()> _
        Public Class ClientInvalidDeleteException
            Inherits Deklarit.InvalidDeleteException

            Public Sub New()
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
        ''' Signature shared by OccupationsUpdating and OccupationsUpdated; the sender is the
        ''' adapter that raised the event.
        ''' </summary>
        Public Delegate Sub OccupationsUpdateEventHandler(ByVal sender As Object, ByVal e As OccupationsEventArgs)

#End Region

    End Class

End Namespace
