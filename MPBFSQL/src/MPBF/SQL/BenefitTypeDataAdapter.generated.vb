' Loads and saves rows of the SQL Server BenefitType table through a typed BenefitTypeDataSet,
' offering the IDataAdapter members plus keyed, paged and counting reads. Each public entry point
' builds a fresh data store with InitializeMembers, opens a connection on the current transaction
' and disposes the store in Cleanup. Reads share one open reader: a scan method builds the SELECT
' and loads the first result into the row buffer rowBenefitType, then LoadDataBenefittype adds
' buffers to the table until rows or the limit run out. Update writes every changed row inside one
' transaction, checking each non-insert row against the stored value first and raising Updating
' and Updated events around each statement.
Imports Microsoft.VisualBasic

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Runtime.Serialization

Imports Configuration = vellaLix.MPBF.Configuration
Imports DeklaritTransaction = vellaLix.MPBF.DeklaritTransaction


Namespace MPBF.SQL
    Public Class BenefitTypeDataAdapter
        Implements System.Data.IDataAdapter
        Implements vellaLix.MPBF.IBenefitTypeDataAdapter
#Region " Member Variables "
        ''' <summary>
        ''' Target DataSet for the current call; Fill and Update point it at the caller's set, so
        ''' rows are added to and read from that set directly.
        ''' </summary>
        Private BenefitTypeSet As BenefitTypeDataSet
        ''' <summary>
        ''' Transaction the connection joins; Initialize fills it from a thread data slot when no
        ''' caller has set one.
        ''' </summary>
        Private daCurrentTransaction As System.Data.IDbTransaction
        ''' <summary>
        ''' Row buffer shared by the scan and write methods: scans copy reader columns into it, and
        ''' the write methods read their parameter values from it.
        ''' </summary>
        Private rowBenefitType As BenefitTypeDataSet.BenefitTypeRow
        ''' <summary>
        ''' Created lazily by GetFillParameters; a non-null Value in element 0 switches
        ''' Fill(dataSet) to a single-key load.
        ''' </summary>
        Private fillDataParameters() As System.Data.Common.DbParameter
        ''' <summary>
        ''' Column list reused by every paged and unpaged SELECT, so the reader column indexes 0 and
        ''' 1 stay fixed.
        ''' </summary>
        Private ReadOnly m_SelectString132 As String = "TM1.[BenefitTypeGUID], TM1.[BenefitType]"
        ''' <summary>
        ''' Set to 1 once a row has been read and 0 otherwise; FillByBenefitTypeGUID turns it into
        ''' its Boolean result.
        ''' </summary>
        Private RcdFound132 As Short
        Private IsModified As Short
        Private recordCount As Integer
        Private scmdbuf As String
        Private m_WhereString As String
        Private _Gxremove As Boolean
        ''' <summary>
        ''' Created anew by InitializeMembers and disposed by Cleanup, so it lives only for one
        ''' public call.
        ''' </summary>
        Private dsDefault As Deklarit.Data.DataStore
        Private resourceManager As System.Resources.ResourceManager
        Private resourceManagerTables As System.Resources.ResourceManager
        Private connDefault As Deklarit.Data.ReadWriteConnection
        ''' <summary>
        ''' COUNT(*) command and reader used only by GetInternalRecordCount.
        ''' </summary>
        Private cmBenefitTypeSelect1 As Deklarit.Data.ReadWriteCommand
        Private BenefitTypeSelect1 As System.Data.IDataReader
        ''' <summary>
        ''' Command and reader shared by the scan methods; the reader stays open from the scan start
        ''' until ScanEndBenefittype closes it.
        ''' </summary>
        Private cmBenefitTypeSelect4 As Deklarit.Data.ReadWriteCommand
        Private BenefitTypeSelect4 As System.Data.IDataReader
        ''' <summary>
        ''' Statement kind of the row being processed; the Updating event receives it, and the
        ''' concurrency check is skipped when it is Insert.
        ''' </summary>
        Private Gx_mode As System.Data.StatementType
        Private sMode132 As System.Data.StatementType
        ''' <summary>
        ''' Value the BenefitType column had when the row was read; the concurrency check compares
        ''' it with the stored value.
        ''' </summary>
        Private m__BenefitTypeOriginal As Object
#End Region

#Region " Initialize - InitializeMembers "
        ''' <summary>
        ''' Resets all per-call state and builds a new data store from the configured connection
        ''' string, naming the thread slot that may hold an ambient transaction; every public entry
        ''' point calls it before touching the database.
        ''' </summary>
        Private Sub InitializeMembers()
            BenefitTypeSet = New BenefitTypeDataSet
            Initialize()
            dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        End Sub
#End Region
#Region " Transaction "
        ''' <summary>
        ''' Transaction shared by every connection this adapter opens; set it before calling Fill or
        ''' Update to take part in an outer transaction.
        ''' </summary>
        Public Property Transaction() As System.Data.IDbTransaction Implements IBenefitTypeDataAdapter.Transaction
            Get
                Return daCurrentTransaction
            End Get
            Set(ByVal Value As System.Data.IDbTransaction)
                daCurrentTransaction = Value
            End Set
        End Property
#End Region
#Region " Database Object Name "
#End Region
#Region " DeklaritMissingMappingAction "
        ''' <summary>
        ''' The getter reports Passthrough whatever value is assigned, since the setter stores
        ''' nothing.
        ''' </summary>
        Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
            Get
                Return System.Data.MissingMappingAction.Passthrough
            End Get
            Set(ByVal Value As System.Data.MissingMappingAction)
            End Set
        End Property
#End Region
#Region " DeklaritMissingSchemaAction "
        Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
            Get
                Return System.Data.MissingSchemaAction.Ignore
            End Get
            Set(ByVal Value As System.Data.MissingSchemaAction)
            End Set
        End Property
#End Region
#Region " DeklaritTableMappings "
        ''' <summary>
        ''' A new empty collection is built on each call, so mappings added to the returned object
        ''' are not kept.
        ''' </summary>
        Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
            Get
                Dim tm As New System.Data.Common.DataTableMappingCollection
                Return tm
            End Get
        End Property
#End Region

#Region " DeklaritFillSchema "
        ''' <summary>
        ''' Returns the tables already present in the DataSet without querying the database, and
        ''' schemaType is not consulted; a set with no tables gives an empty array, because ReDim to
        ''' -1 creates zero elements.
        ''' </summary>
        Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
            Dim tables As System.Data.DataTable()
            ReDim tables(dataSet.Tables.Count - 1)
            dataSet.Tables.CopyTo(tables, 0)
            Return tables
        End Function
#End Region
#Region " DeklaritFill "
        ''' <summary>
        ''' The record must hold a Guid in its BenefitTypeGUID column; any other value, including
        ''' DBNull, makes the CType conversion throw before any database work.
        ''' </summary>
        Public Overloads Overridable Function Fill(ByVal dataSet As BenefitTypeDataSet, ByVal dataRecord As IDataRecord) As Integer
            Return Fill(dataSet, CType(dataRecord("BenefitTypeGUID"), System.Guid))
        End Function

        ''' <summary>
        ''' Same key extraction as the IDataRecord overload, reading the row's current
        ''' BenefitTypeGUID value.
        ''' </summary>
        Public Overloads Overridable Function Fill(ByVal dataSet As BenefitTypeDataSet, ByVal dataRecord As DataRow) As Integer
            Return Fill(dataSet, CType(dataRecord("BenefitTypeGUID"), System.Guid))
        End Function

        ''' <summary>
        ''' Loads the single row with this key and throws BenefitTypeNotFoundException when none
        ''' exists; the message is built from the "inex" resource and the table's display name. It
        ''' returns 0, not a row count.
        ''' </summary>
        Public Overloads Overridable Function Fill(ByVal dataSet As BenefitTypeDataSet, ByVal benefitTypeGUID As System.Guid) As Integer Implements IBenefitTypeDataAdapter.Fill
            If Not FillByBenefitTypeGUID(dataSet, benefitTypeGUID) Then
                Throw New BenefitTypeNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("BenefitType")))
            End If
            Return 0
        End Function

        Public Overloads Overridable Function Fill(ByVal dataSet As BenefitTypeDataSet) As Integer Implements IBenefitTypeDataAdapter.Fill
            ' Once GetFillParameters has been called and its Value set, this overload loads only the
            ' record named by that parameter. The Value must be a Guid or its string form, otherwise
            ' the Guid constructor throws.
            If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
                Fill(dataSet, New System.Guid(fillDataParameters(0).Value.ToString()))
            Else
                ' With no key parameter, every row is loaded: a maxRows of -1 means no TOP or page
                ' clause, and AcceptChanges leaves the loaded rows Unchanged so a later Update
                ' skips them.
                Try
                    InitializeMembers()
                    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                    BenefitTypeSet = dataSet
                    LoadChildBenefittype(0, -1)
                    dataSet.AcceptChanges()
                Finally
                    Cleanup()
                End Try
            End If
            Return 0
        End Function

        ''' <summary>
        ''' Puts the key into a fresh, unattached row buffer only so that ScanByBenefitTypeGUID can
        ''' read it as its query parameter, then loads every matching row with no paging. The result
        ''' comes from RcdFound132, read after Cleanup has disposed the store.
        ''' </summary>
        Public Overridable Function FillByBenefitTypeGUID(ByVal dataSet As BenefitTypeDataSet, ByVal benefitTypeGUID As System.Guid) As Boolean Implements IBenefitTypeDataAdapter.FillByBenefitTypeGUID
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                BenefitTypeSet = dataSet
                rowBenefitType = BenefitTypeSet.BenefitType.NewBenefitTypeRow()
                rowBenefitType.BenefitTypeGUID = benefitTypeGUID
                LoadByBenefitTypeGUID(0, -1)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
            If RcdFound132 = 0 Then
                Return False
            Else
                Return True
            End If
        End Function

        ''' <summary>
        ''' An untyped DataSet is filled through a temporary typed set and merged in, so the
        ''' caller's set gains the BenefitType table and rows; both branches end in
        ''' Fill(BenefitTypeDataSet) and return 0.
        ''' </summary>
        Public Overloads Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IBenefitTypeDataAdapter.Fill
            BenefitTypeSet = TryCast(dataSet, BenefitTypeDataSet)
            If Not BenefitTypeSet Is Nothing Then
                Return Fill(BenefitTypeSet)
            Else
                BenefitTypeSet = New BenefitTypeDataSet
                Fill(BenefitTypeSet)
                dataSet.Merge(CType(BenefitTypeSet, System.Data.DataSet))
                Return 0
            End If
        End Function

        ''' <summary>
        ''' Loads one page ordered by BenefitTypeGUID. For example, startRow 20 and maxRows 10
        ''' select row numbers 21 through 30, startRow 0 and maxRows 10 use TOP 10, and a negative
        ''' maxRows loads everything from the first row. The return value is 0 whatever is loaded.
        ''' </summary>
        Public Overridable Function FillPage(ByVal dataSet As BenefitTypeDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IBenefitTypeDataAdapter.FillPage
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                BenefitTypeSet = dataSet

                LoadChildBenefittype(startRow, maxRows)
                dataSet.AcceptChanges()

            Finally
                Cleanup()
            End Try
            Return 0
        End Function
#End Region
#Region " DeklaritGetRecordCount "
        ''' <summary>
        ''' Opens and disposes its own data store, so it can be called between other calls; with a
        ''' transaction set, the count runs on that transaction's connection.
        ''' </summary>
        Public Overridable Function GetRecordCount() As Integer Implements IBenefitTypeDataAdapter.GetRecordCount
            Try
                InitializeMembers()
                Return GetInternalRecordCount()
            Finally
                Cleanup()
            End Try
        End Function

        Private Function GetInternalRecordCount() As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ' NOLOCK reads without shared locks, so the count can include rows other transactions
            ' have not yet committed.
            cmBenefitTypeSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [BenefitType] WITH (NOLOCK) ", False)
            BenefitTypeSelect1 = cmBenefitTypeSelect1.FetchData()
            ' A NULL first column is treated as a count of zero.
            If BenefitTypeSelect1.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = BenefitTypeSelect1.GetInt32(0)
            End If
            BenefitTypeSelect1.Close()
            Return recordCount
        End Function
#End Region
#Region " DeklaritGetParameters "
        ''' <summary>
        ''' Builds one Guid parameter through the SqlClient provider factory on the first call and
        ''' returns that same array afterwards, so a Value the caller sets is seen by the next
        ''' Fill(dataSet).
        ''' </summary>
        Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
            If fillDataParameters Is Nothing Then

                ' create sql parameters
                Dim dbFactory As System.Data.Common.DbProviderFactory = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient")
                Dim p1 As System.Data.Common.DbParameter = dbFactory.CreateParameter()
                p1.ParameterName = "BenefitTypeGUID"
                p1.DbType = DbType.Guid
                ReDim fillDataParameters(0)
                fillDataParameters(0) = p1
            End If
            Return fillDataParameters
        End Function
#End Region
#Region " DeklaritUpdateDataSet "
        ''' <summary>
        ''' Sends each changed row of the typed set to the database inside a transaction on the
        ''' current connection: Added rows are inserted, Deleted rows deleted and other changed rows
        ''' updated. Any exception rolls the whole batch back and is rethrown, and the store is
        ''' disposed on every path.
        ''' </summary>
        Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update, IBenefitTypeDataAdapter.Update
            Dim benefitTypeEnumerator As IEnumerator
            InitializeMembers()
            BenefitTypeSet = TryCast(dataSet, BenefitTypeDataSet)
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            If Not BenefitTypeSet Is Nothing Then
                Try

                    connDefault.BeginTransaction()
                    '
                    ' BenefitType
                    benefitTypeEnumerator = BenefitTypeSet.BenefitType.GetEnumerator()
                    Try
                        While (benefitTypeEnumerator.MoveNext())
                            rowBenefitType = CType(benefitTypeEnumerator.Current(), BenefitTypeDataSet.BenefitTypeRow)
                            ' Rows whose state shows no change are skipped, so only pending edits
                            ' reach the database.
                            If Deklarit.Data.Helpers.IsRowChanged(rowBenefitType) = True Then
                                ' Must run before the branch below, because it sets Gx_mode, the
                                ' original value used by the concurrency check, and the _Gxremove
                                ' flag.
                                ReadRowBenefittype()
                                If rowBenefitType.RowState = DataRowState.Added Then
                                    InsertBenefittype()
                                Else
                                    If _Gxremove Then
                                        Delete()
                                    Else
                                        UpdateBenefittype()
                                    End If
                                End If
                            End If
                        End While
                    Finally
                        If TypeOf (benefitTypeEnumerator) Is IDisposable Then
                            CType(benefitTypeEnumerator, IDisposable).Dispose()
                        End If
                    End Try
                    '
                    connDefault.Commit()
                    ' Runs only after a successful commit, so a failed batch leaves row states as
                    ' they were and the same set can be sent again.
                    dataSet.AcceptChanges()

                Catch e As Exception
                    connDefault.Rollback()
                    Throw e
                Finally
                    Cleanup()
                End Try
            Else
                ' A DataSet that is not a BenefitTypeDataSet is rejected after the store is
                ' disposed; the connection obtained above is not used.
                Cleanup()
                Throw New ArgumentException(resourceManager.GetString("nulldset"))
            End If
            Return 0
        End Function
#End Region
#Region " DeklaritLoadCurrentRow "
        Private Sub LoadRowBenefittype()
            AddRowBenefittype()
        End Sub
#End Region
#Region " DeklaritReadRow "
        Private Sub ReadRowBenefittype()
            ' Derives the statement kind from the row state, then keeps the original column value
            ' for the concurrency check; an Added row has no Original version, so its current
            ' value is taken instead.
            Gx_mode = Deklarit.Utils.Mode.FromRowState(rowBenefitType.RowState)
            If rowBenefitType.RowState <> DataRowState.Added Then
                m__BenefitTypeOriginal = rowBenefitType("BenefitType", DataRowVersion.Original)
            Else
                m__BenefitTypeOriginal = rowBenefitType("BenefitType")
            End If
            _Gxremove = (rowBenefitType.RowState = DataRowState.Deleted)
            If _Gxremove Then
                ' A Deleted row's current values cannot be read in ADO.NET, so the delete path
                ' works on a copy built from the original version, which still holds the key.
                rowBenefitType = CType(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowBenefitType), BenefitTypeDataSet.BenefitTypeRow)
            End If
        End Sub
#End Region
#Region " DeklaritGetByPrimaryKey "
        ''' <summary>
        ''' Reads one row by key without locks, copies both columns into the row buffer and sets
        ''' RcdFound132 to 1, or to 0 when no row matches.
        ''' </summary>
        Private Sub GetByPrimaryKey()
            Dim cmReadWrite As Deklarit.Data.ReadWriteCommand
            Dim BenefitTypeReadWrite As IDataReader
            cmReadWrite = connDefault.GetCommand("SELECT [BenefitTypeGUID], [BenefitType] FROM [BenefitType] WITH (NOLOCK) WHERE [BenefitTypeGUID] = @BenefitTypeGUID ", False)
            ' Parameters are added only when the command has none, and SetParameter addresses them
            ' by the order in which they were added.
            If cmReadWrite.IDbCommand.Parameters.Count = 0 Then
                cmReadWrite.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@BenefitTypeGUID", DbType.Guid))
            End If
            cmReadWrite.SetParameter(0, rowBenefitType("BenefitTypeGUID"))
            BenefitTypeReadWrite = cmReadWrite.FetchData()
            If cmReadWrite.HasMoreRows Then
                RcdFound132 = 1
                rowBenefitType("BenefitTypeGUID") = dsDefault.Db.GetGuid(BenefitTypeReadWrite, 0)
                rowBenefitType("BenefitType") = dsDefault.Db.GetString(BenefitTypeReadWrite, 1)
                sMode132 = Gx_mode
                Gx_mode = StatementType.Select
                Gx_mode = sMode132
            Else
                RcdFound132 = 0
            End If
            BenefitTypeReadWrite.Close()
        End Sub
#End Region
#Region " DeklaritCheckOptimisticConcurrency "
        ''' <summary>
        ''' Skipped for inserts. For updates and deletes the row is reread with UPDLOCK, so the lock
        ''' is held until the transaction ends and no other writer can change the row between this
        ''' check and the write. A lock reported by the command raises the locked exception; a
        ''' missing row or a BenefitType value that differs from the one first read raises the
        ''' changed exception.
        ''' </summary>
        Private Sub CheckOptimisticConcurrencyBenefittype()
            Dim cmReadWrite As Deklarit.Data.ReadWriteCommand
            Dim BenefitTypeReadWrite As IDataReader
            If Not (Gx_mode = StatementType.Insert) Then
                cmReadWrite = connDefault.GetCommand("SELECT [BenefitTypeGUID], [BenefitType] FROM [BenefitType] WITH (UPDLOCK) WHERE [BenefitTypeGUID] = @BenefitTypeGUID ", False)
                If cmReadWrite.IDbCommand.Parameters.Count = 0 Then
                    cmReadWrite.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@BenefitTypeGUID", DbType.Guid))
                End If
                cmReadWrite.SetParameter(0, rowBenefitType("BenefitTypeGUID"))
                BenefitTypeReadWrite = cmReadWrite.FetchData()
                If cmReadWrite.Locked Then
                    BenefitTypeReadWrite.Close()
                    Throw New BenefitTypeDataLockedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("BenefitType")))
                End If
                If Not cmReadWrite.HasMoreRows OrElse Not Deklarit.Utils.StringUtil.ObjectStringEquals(m__BenefitTypeOriginal, dsDefault.Db.GetString(BenefitTypeReadWrite, 1)) Then
                    BenefitTypeReadWrite.Close()
                    Throw New BenefitTypeDataChangedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("BenefitType")))
                End If
                BenefitTypeReadWrite.Close()
            End If
        End Sub
#End Region
#Region " DeklaritInsertPrimary "
        ''' <summary>
        ''' Raises Updating before the INSERT and Updated after it, so handlers see the row both
        ''' before and after the write. A key that already exists is reported through DupKey and
        ''' becomes BenefitTypeDuplicateKeyException.
        ''' </summary>
        Private Sub InsertBenefittype()
            CheckOptimisticConcurrencyBenefittype()
            AfterConfirmBenefittype()
            Dim cmReadWrite As Deklarit.Data.ReadWriteCommand = connDefault.GetCommand("INSERT INTO [BenefitType] ([BenefitTypeGUID], [BenefitType]) VALUES (@BenefitTypeGUID, @BenefitType)", False)
            If cmReadWrite.IDbCommand.Parameters.Count = 0 Then
                cmReadWrite.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@BenefitTypeGUID", DbType.Guid))
                ' The name column is sent as a non-Unicode string of length 100.
                cmReadWrite.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@BenefitType", DbType.AnsiString, 100))
            End If
            ' Asks the command to detect duplicate-key failures instead of leaving them to the
            ' caller, so DupKey can be tested below.
            cmReadWrite.ErrorMask = cmReadWrite.ErrorMask Or Deklarit.Data.ErrorMask.CheckDuplicateKey
            cmReadWrite.SetParameter(0, rowBenefitType("BenefitTypeGUID"))
            cmReadWrite.SetParameter(1, rowBenefitType("BenefitType"))
            cmReadWrite.ExecuteStmt()
            If cmReadWrite.DupKey Then
                Throw New BenefitTypeDuplicateKeyException(resourceManager.GetString("noupdate"))
            End If
            OnBenefitTypeUpdated(New BenefitTypeEventArgs(rowBenefitType, StatementType.Insert))
            EndLevelBenefittype()
        End Sub
#End Region
#Region " DeklaritUpdatePrimary "
        Private Sub UpdateBenefittype()
            CheckOptimisticConcurrencyBenefittype()
            AfterConfirmBenefittype()
            Dim cmReadWrite As Deklarit.Data.ReadWriteCommand
            cmReadWrite = connDefault.GetCommand("UPDATE [BenefitType] SET [BenefitType]=@BenefitType  WHERE [BenefitTypeGUID] = @BenefitTypeGUID", False)
            ' Parameters are added with the name first and the key second, matching SetParameter
            ' indexes 0 and 1 below.
            If cmReadWrite.IDbCommand.Parameters.Count = 0 Then
                cmReadWrite.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@BenefitType", DbType.AnsiString, 100))
                cmReadWrite.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@BenefitTypeGUID", DbType.Guid))
            End If
            cmReadWrite.SetParameter(0, rowBenefitType("BenefitType"))
            cmReadWrite.SetParameter(1, rowBenefitType("BenefitTypeGUID"))
            cmReadWrite.ExecuteStmt()
            OnBenefitTypeUpdated(New BenefitTypeEventArgs(rowBenefitType, StatementType.Update))
            EndLevelBenefittype()
        End Sub
#End Region
#Region " DeklaritUpdateDSPrimaryDelete "
        ''' <summary>
        ''' Deletes by key after the concurrency check. When the command reports a foreign key
        ''' error, CheckDeleteErrorsBenefittype looks for Client rows that still use this
        ''' BenefitType and throws ClientInvalidDeleteException if one exists. Updated is raised
        ''' before the buffered row is marked deleted.
        ''' </summary>
        Private Sub Delete()
            Gx_mode = StatementType.Delete
            CheckOptimisticConcurrencyBenefittype()
            AfterConfirmBenefittype()
            Dim cmReadWrite As Deklarit.Data.ReadWriteCommand = connDefault.GetCommand("DELETE FROM [BenefitType]  WHERE [BenefitTypeGUID] = @BenefitTypeGUID", False)
            If cmReadWrite.IDbCommand.Parameters.Count = 0 Then
                cmReadWrite.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@BenefitTypeGUID", DbType.Guid))
            End If
            ' Asks the command to detect referential-integrity failures so ForeignKeyError can be
            ' tested below.
            cmReadWrite.ErrorMask = cmReadWrite.ErrorMask Or Deklarit.Data.ErrorMask.CheckReferentialIntegrity
            cmReadWrite.SetParameter(0, rowBenefitType("BenefitTypeGUID"))
            cmReadWrite.ExecuteStmt()
            If cmReadWrite.ForeignKeyError Then
                CheckDeleteErrorsBenefittype()
            End If
            OnBenefitTypeUpdated(New BenefitTypeEventArgs(rowBenefitType, StatementType.Delete))
            rowBenefitType.Delete()
            sMode132 = Gx_mode
            Gx_mode = StatementType.Delete

            EndLevelBenefittype()
            Gx_mode = sMode132
        End Sub
#End Region
#Region " DeklaritUpdateDSDeleteCheck "
        Private Sub CheckDeleteErrorsBenefittype()
            Dim cmReadWrite As Deklarit.Data.ReadWriteCommand
            Dim BenefitTypeReadWrite As IDataReader
            ' TOP 1 is enough, since only the existence of one referencing Client row matters.
            cmReadWrite = connDefault.GetCommand("SELECT TOP 1 [ClientGUID] FROM [Client] WITH (NOLOCK) WHERE [BenefitTypeGUID] = @BenefitTypeGUID ", False)
            If cmReadWrite.IDbCommand.Parameters.Count = 0 Then
                cmReadWrite.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@BenefitTypeGUID", DbType.Guid))
            End If
            cmReadWrite.SetParameter(0, rowBenefitType("BenefitTypeGUID"))
            BenefitTypeReadWrite = cmReadWrite.FetchData()
            If cmReadWrite.HasMoreRows = True Then
                BenefitTypeReadWrite.Close()
                Throw New ClientInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Client"))
            End If
            BenefitTypeReadWrite.Close()
        End Sub
#End Region
#Region " DeklaritEndLevel "
        Private Sub EndLevelBenefittype()
            IsModified = 0
        End Sub
#End Region
#Region " DeklaritScanRecord "
        ''' <summary>
        ''' Builds the same three SELECT shapes as ScanStartBenefittype, limited to the key held in
        ''' rowBenefitType, which must be set before the call. Since the scan is by key, at most one
        ''' row is expected.
        ''' </summary>
        Private Sub ScanByBenefitTypeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = " WHERE TM1.[BenefitTypeGUID] = @BenefitTypeGUID"
            If maxRows < 0 Then
                scmdbuf = "SELECT " + m_SelectString132 + " FROM [BenefitType] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[BenefitTypeGUID] "
            Else
                If startRow = 0 Then
                    scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString132 + "  FROM [BenefitType] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[BenefitTypeGUID]"
                Else
                    scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString132 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[BenefitTypeGUID] ) AS DK_PAGENUM  " & _
                    " FROM [BenefitType] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
                End If
            End If
            cmBenefitTypeSelect4 = connDefault.GetCommand(scmdbuf, False)
            If cmBenefitTypeSelect4.IDbCommand.Parameters.Count = 0 Then
                cmBenefitTypeSelect4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@BenefitTypeGUID", DbType.Guid))
            End If
            cmBenefitTypeSelect4.SetParameter(0, rowBenefitType("BenefitTypeGUID"))
            BenefitTypeSelect4 = cmBenefitTypeSelect4.FetchData()
            ' Cleared first so that an empty result leaves RcdFound132 at 0 after
            ' ScanLoadBenefittype.
            RcdFound132 = 0
            ScanLoadBenefittype()
            LoadDataBenefittype(maxRows)
        End Sub

        ''' <summary>
        ''' Unfiltered scan of the whole table in key order. A negative maxRows selects every row;
        ''' startRow 0 with a limit uses TOP; any other startRow numbers rows with ROW_NUMBER and
        ''' keeps startRow+1 through startRow+maxRows. With maxRows 0 no row comes back: TOP 0 at
        ''' start, or an empty range such as BETWEEN 6 AND 5 otherwise.
        ''' </summary>
        Private Sub ScanStartBenefittype(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = ""
            If maxRows < 0 Then
                scmdbuf = "SELECT " + m_SelectString132 + " FROM [BenefitType] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[BenefitTypeGUID] "
            Else
                If startRow = 0 Then
                    scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString132 + "  FROM [BenefitType] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[BenefitTypeGUID]"
                Else
                    scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString132 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[BenefitTypeGUID] ) AS DK_PAGENUM  " & _
                    " FROM [BenefitType] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
                End If
            End If
            cmBenefitTypeSelect4 = connDefault.GetCommand(scmdbuf, False)
            ' The first row is read right after FetchData, with no Read call, so the loading code
            ' relies on HasMoreRows already describing the first row.
            BenefitTypeSelect4 = cmBenefitTypeSelect4.FetchData()
            RcdFound132 = 0
            ScanLoadBenefittype()
            LoadDataBenefittype(maxRows)
        End Sub

        ''' <summary>
        ''' Advances the shared reader and records whether a row is present, then copies it into the
        ''' current buffer.
        ''' </summary>
        Private Sub ScanNextBenefittype()
            cmBenefitTypeSelect4.HasMoreRows = BenefitTypeSelect4.Read()
            RcdFound132 = 0
            ScanLoadBenefittype()
        End Sub

        ''' <summary>
        ''' Copies the reader's two columns into the current row buffer when a row is present;
        ''' otherwise it leaves the buffer untouched and RcdFound132 at whatever the caller set.
        ''' </summary>
        Private Sub ScanLoadBenefittype()
            Gx_mode = StatementType.Select
            If cmBenefitTypeSelect4.HasMoreRows Then
                RcdFound132 = 1
                rowBenefitType("BenefitTypeGUID") = dsDefault.Db.GetGuid(BenefitTypeSelect4, 0)
                rowBenefitType("BenefitType") = dsDefault.Db.GetString(BenefitTypeSelect4, 1)
            End If
        End Sub

        Private Sub ScanEndBenefittype()
            BenefitTypeSelect4.Close()
        End Sub
#End Region
#Region " DeklaritAfterConfirm "
        Private Sub AfterConfirmBenefittype()
            OnBenefitTypeUpdating(New BenefitTypeEventArgs(rowBenefitType, Gx_mode))
        End Sub
#End Region
#Region " DeklaritCreateNewRow "
        ''' <summary>
        ''' Each loaded row needs its own buffer, because the buffer is added to the table before
        ''' the next row is read.
        ''' </summary>
        Private Sub CreateNewRowBenefittype()
            rowBenefitType = BenefitTypeSet.BenefitType.NewBenefitTypeRow()
        End Sub
#End Region
#Region " DeklaritLoadChildren "
        ''' <summary>
        ''' Loads into the typed set with notifications and constraints paused by BeginLoadData and
        ''' EndLoadData, then puts back the set's EnforceConstraints flag as it was before the load.
        ''' </summary>
        Private Sub LoadChildBenefittype(ByVal startRow As Integer, ByVal maxRows As Integer)
            CreateNewRowBenefittype()
            Dim isEnforceConstraint As Boolean = BenefitTypeSet.EnforceConstraints
            BenefitTypeSet.BenefitType.BeginLoadData()
            ScanStartBenefittype(startRow, maxRows)
            BenefitTypeSet.BenefitType.EndLoadData()
            BenefitTypeSet.EnforceConstraints = isEnforceConstraint
        End Sub
#End Region
#Region " DeklaritLoadRowData "
        ''' <summary>
        ''' Adds each buffered row to the table, then reads the next one into a new buffer, stopping
        ''' when rows run out or rowCounter reaches maxRows. With three rows and maxRows -1 the
        ''' counter never equals -1, so all three are added; with maxRows 2 only two are added.
        ''' RcdFound132 is set back to 1 when any row was added, the reader is closed, and the
        ''' buffer is left on the last row of the table.
        ''' </summary>
        Private Sub LoadDataBenefittype(ByVal maxRows As Integer)
            Dim rowCounter As Integer = 0

            If (RcdFound132 <> 0) Then
                ScanLoadBenefittype()
                While ((RcdFound132 <> 0) AndAlso (rowCounter <> maxRows))
                    rowCounter += 1

                    LoadRowBenefittype()

                    CreateNewRowBenefittype()
                    ScanNextBenefittype()
                End While
            End If
            If (rowCounter > 0) Then
                RcdFound132 = 1
            End If
            ScanEndBenefittype()
            '
            If (BenefitTypeSet.BenefitType.Count > 0) Then
                rowBenefitType = BenefitTypeSet.BenefitType(BenefitTypeSet.BenefitType.Count - 1)
            End If
        End Sub
#End Region
#Region " DeklaritLoad "
        ''' <summary>
        ''' Keyed counterpart of LoadChildBenefittype; it leaves the buffer on the last loaded row,
        ''' where the caller can find the result.
        ''' </summary>
        Private Sub LoadByBenefitTypeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim isEnforceConstraint As Boolean = BenefitTypeSet.EnforceConstraints
            BenefitTypeSet.BenefitType.BeginLoadData()
            ScanByBenefitTypeGUID(startRow, maxRows)
            BenefitTypeSet.BenefitType.EndLoadData()
            BenefitTypeSet.EnforceConstraints = isEnforceConstraint
            If BenefitTypeSet.BenefitType.Count > 0 Then
                rowBenefitType = BenefitTypeSet.BenefitType.Item(BenefitTypeSet.BenefitType.Count - 1)
            End If
        End Sub
#End Region
#Region " DeklaritAddRow "
        ''' <summary>
        ''' Adds the current buffer to the table; the buffer must not already belong to it, which is
        ''' why a new buffer is created after every add.
        ''' </summary>
        Private Sub AddRowBenefittype()
            BenefitTypeSet.BenefitType.AddBenefitTypeRow(rowBenefitType)
        End Sub
#End Region

#Region " DeklaritHandle Events "
        Public Delegate Sub BenefitTypeUpdateEventHandler(ByVal sender As Object, ByVal e As BenefitTypeEventArgs)

        Public Event BenefitTypeUpdated As BenefitTypeUpdateEventHandler
        ''' <summary>
        ''' BenefitTypeUpdatedEvent is the backing field Visual Basic creates for the event; it is
        ''' Nothing while no handler is attached.
        ''' </summary>
        Private Sub OnBenefitTypeUpdated(ByVal e As BenefitTypeEventArgs)
            If (Not BenefitTypeUpdatedEvent Is Nothing) Then
                RaiseEvent BenefitTypeUpdated(Me, e)
            End If
        End Sub
        Public Event BenefitTypeUpdating As BenefitTypeUpdateEventHandler
        ''' <summary>
        ''' Raised before each insert, update or delete statement with the row and statement kind;
        ''' an exception thrown by a handler ends Update and rolls the batch back.
        ''' </summary>
        Private Sub OnBenefitTypeUpdating(ByVal e As BenefitTypeEventArgs)
            If (Not BenefitTypeUpdatingEvent Is Nothing) Then
                RaiseEvent BenefitTypeUpdating(Me, e)
            End If
        End Sub
#End Region
#Region " DeklaritCleanup "
        ''' <summary>
        ''' Disposes the current data store; it must follow every InitializeMembers, and each public
        ''' entry point calls it in a Finally block.
        ''' </summary>
        Protected Sub Cleanup()
            dsDefault.Dispose()
        End Sub
#End Region
#Region " DeklaritInitialize "
        ''' <summary>
        ''' Resets per-call state and loads the message resources used in exception texts. When no
        ''' transaction has been set, it takes one stored in the current thread's named data slot,
        ''' so code that places a transaction there has this adapter join it.
        ''' </summary>
        Private Sub Initialize()
            resourceManager = Deklarit.Utils.ResourceManager.Instance
            resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
            RcdFound132 = 0
            scmdbuf = ""
            recordCount = 0
            _Gxremove = False
            m__BenefitTypeOriginal = New Object()
            IsModified = 0
            m_WhereString = ""
            If Transaction Is Nothing Then
                Transaction = CType(Threading.Thread.GetData(Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
            End If
        End Sub
#End Region

#Region " DeklaritEventArgs "
        Public Class BenefitTypeEventArgs
            Inherits EventArgs

            Private m_statementType As StatementType
            Private m_dataRow As BenefitTypeDataSet.BenefitTypeRow

            ''' <summary>
            ''' Carries the affected row and statement kind to the Updating and Updated handlers;
            ''' Row can be replaced by a handler.
            ''' </summary>
            Public Sub New(ByVal row As BenefitTypeDataSet.BenefitTypeRow, ByVal statementType As StatementType)
                m_dataRow = row
                m_statementType = statementType
            End Sub

            Public ReadOnly Property StatementType() As StatementType
                Get
                    Return m_statementType
                End Get
            End Property

            Public Property Row() As BenefitTypeDataSet.BenefitTypeRow
                Get
                    Return m_dataRow
                End Get
                Set(ByVal Value As BenefitTypeDataSet.BenefitTypeRow)
                    m_dataRow = Value
                End Set
            End Property
        End Class
#End Region


#Region " DeklaritExceptions "

        ' exceptions
        <Serializable()> _
        Public Class BenefitTypeNotFoundException
            Inherits Deklarit.DataNotFoundException
            ''' <summary>
            ''' Thrown by Fill(dataSet, guid) when the key matches no row.
            ''' </summary>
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
            ''' Serialization constructor, needed because the class is marked Serializable and its
            ''' base type carries the data.
            ''' </summary>
            Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class

        ''' <summary>
        ''' Thrown by the concurrency check when the command reports the row as locked.
        ''' </summary>
        <Serializable()> _
        Public Class BenefitTypeDataLockedException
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
            Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class

        ''' <summary>
        ''' Thrown by the concurrency check when the row has vanished or its BenefitType value
        ''' differs from the one first read.
        ''' </summary>
        <Serializable()> _
        Public Class BenefitTypeDataChangedException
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
            Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class

        ''' <summary>
        ''' Thrown by InsertBenefittype when the key already exists.
        ''' </summary>
        <Serializable()> _
        Public Class BenefitTypeDuplicateKeyException
            Inherits Deklarit.DuplicateKeyException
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
        ''' Thrown by CheckDeleteErrorsBenefittype when a Client row still refers to the BenefitType
        ''' being deleted.
        ''' </summary>
        <Serializable()> _
        Public Class ClientInvalidDeleteException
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

#End Region

    End Class
End Namespace
