' Reads and writes rows of the Phone table in SQL Server for a typed PhoneDataSet, and also serves
' as a plain IDataAdapter. Each fill, count and update path first runs InitializeMembers, which
' builds a fresh DataStore and resets state. It then works through the connection that store hands
' out and ends in Cleanup, which disposes the store. Fills place the filter key in a detached
' scratch row, build a whole, TOP n or ROW_NUMBER-paged SELECT, and copy each reader row into that
' scratch row before adding it to the table. Update walks the changed rows inside one transaction,
' checks each against the stored row under UPDLOCK, raises PhoneUpdating before and PhoneUpdated
' after each statement, and rolls back on any exception.
Imports System.Data.Common
Imports System.Globalization
Imports System.Runtime.Serialization
Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Utils

Namespace MPBF.SQL

    ''' <summary>
    ''' Keeps per-call state in fields (current row, commands, readers, mode), so an instance runs
    ''' one operation at a time. InitializeMembers resets those fields at the start of each public
    ''' operation.
    ''' </summary>
    Public Class PhoneDataAdapter
        Implements System.Data.IDataAdapter
        Implements IPhoneDataAdapter

#Region "Private fields"
        ''' <summary>
        ''' Data set being filled or saved. It is replaced by the caller's set at the start of each
        ''' fill or update.
        ''' </summary>
        Private PhoneSet As PhoneDataSet
        ''' <summary>
        ''' Transaction supplied by the caller. When it is Nothing, Initialize takes one from the
        ''' thread's named data slot.
        ''' </summary>
        Private daCurrentTransaction As IDbTransaction
        ''' <summary>
        ''' Scratch row shared by every step. Fill methods put the filter key in it before scanning,
        ''' ScanLoadPhone overwrites its columns from the reader, and Update points it at each
        ''' changed row in turn.
        ''' </summary>
        Private rowPhone As PhoneDataSet.PhoneRow
        ''' <summary>
        ''' Created lazily by GetFillParameters. A value placed in element 0 makes the parameterless
        ''' Fill load only that key.
        ''' </summary>
        Private fillDataParameters() As DbParameter
        ''' <summary>
        ''' Column list in the order ScanLoadPhone and CheckOptimisticConcurrencyPhone read by
        ''' ordinal 0 to 6. Reordering the columns here shifts every index read.
        ''' </summary>
        Private ReadOnly m_SelectString54 As String = "TM1.[PhoneGUID], TM1.[PrimaryPhone], TM1.[PhoneNo], TM1.[PhoneExtension], TM1.[PhoneNotes], TM1.[ClientGUID], TM1.[PhoneTypeGUID]"
        ''' <summary>
        ''' Set to 1 when the last scan or key lookup produced a row and 0 otherwise.
        ''' FillByPhoneGUID turns it into its Boolean result.
        ''' </summary>
        Private Dim RcdFound54 As Short
        Private Dim IsModified As Short
        Private Dim recordCount As Integer
        Private Dim scmdbuf As String
        ''' <summary>
        ''' WHERE clause text appended to the scan queries. It is empty for ScanStartPhone.
        ''' </summary>
        Private m_WhereString As String
        ''' <summary>
        ''' True while the row being saved was deleted in the data set. This routes Update to
        ''' Delete.
        ''' </summary>
        Private Dim _Gxremove As Boolean
        ''' <summary>
        ''' Set when any captured original value differs from the stored row, or when the stored row
        ''' is gone.
        ''' </summary>
        Private Dim _Condition As Boolean
        ''' <summary>
        ''' Rebuilt on each InitializeMembers call and disposed by Cleanup. No store outlives a
        ''' single operation.
        ''' </summary>
        Private dsDefault As Deklarit.Data.DataStore
        Private Dim resourceManager As System.Resources.ResourceManager
        Private Dim resourceManagerTables As System.Resources.ResourceManager
        Private Dim connDefault As ReadWriteConnection
        ''' <summary>
        ''' Commands 1 to 3 serve the three COUNT queries, and command 6 serves every scan. The scan
        ''' reader stays open across ScanNextPhone calls until ScanEndPhone closes it.
        ''' </summary>
        Private Dim cmPhoneSelect1 As ReadWriteCommand
        Private Dim PhoneSelect1 As IDataReader
        Private Dim cmPhoneSelect2 As ReadWriteCommand
        Private Dim PhoneSelect2 As IDataReader
        Private Dim cmPhoneSelect3 As ReadWriteCommand
        Private Dim PhoneSelect3 As IDataReader
        Private Dim cmPhoneSelect6 As ReadWriteCommand
        Private Dim PhoneSelect6 As IDataReader
        ''' <summary>
        ''' Statement type of the current save. CheckOptimisticConcurrencyPhone skips its check when
        ''' this is Insert, and PhoneUpdating passes it to handlers.
        ''' </summary>
        Private Dim Gx_mode As System.Data.StatementType
        Private Dim sMode54 As System.Data.StatementType
        ''' <summary>
        ''' Values the row had when loaded, captured by ReadRowPhone.
        ''' CheckOptimisticConcurrencyPhone compares them column by column with the stored row.
        ''' </summary>
        Private Dim m__PrimaryPhoneOriginal As Object
        Private Dim m__PhoneNoOriginal As Object
        Private Dim m__PhoneExtensionOriginal As Object
        Private Dim m__PhoneNotesOriginal As Object
        Private Dim m__ClientGUIDOriginal As Object
        Private Dim m__PhoneTypeGUIDOriginal As Object

#End Region

#Region "public General Methods"

        ''' <summary>
        ''' Resets state for a new operation in three steps: a new empty PhoneDataSet, cleared
        ''' fields through Initialize, then a new DataStore over SqlClient using the configured
        ''' connection string and the transaction slot name. Every caller pairs this with Cleanup.
        ''' </summary>
        Private Sub InitializeMembers()
            ' Default initialization
            Me.PhoneSet = New PhoneDataSet
            ' Custom initialization
            Me.Initialize()
            ' Shared DataStore Construction
            Me.dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName())
        End Sub
        Public Property Transaction() As IDbTransaction Implements IPhoneDataAdapter.Transaction
            Get
                Return Me.daCurrentTransaction
            End Get
            Set(ByVal Value As IDbTransaction)
                Me.daCurrentTransaction = Value
            End Set
        End Property
        ''' <summary>
        ''' The mapping action is fixed. Passthrough is always reported and assignments are ignored.
        ''' </summary>
        Public Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
            Get
                Return System.Data.MissingMappingAction.Passthrough
            End Get
            Set(ByVal Value As MissingMappingAction)
                ' Do nothing
            End Set
        End Property
        ''' <summary>
        ''' The schema action is fixed. Ignore is always reported and the setter discards its value.
        ''' </summary>
        Public Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
            Get
                Return System.Data.MissingSchemaAction.Ignore
            End Get
            Set(ByVal Value As MissingSchemaAction)
                ' Do nothing
            End Set
        End Property
        ''' <summary>
        ''' Returns a new empty collection on each read, so mappings added to it are not kept.
        ''' </summary>
        Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
            Get
                Return New DataTableMappingCollection()
            End Get
        End Property

        Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
            ' Returns the data set's own tables; no schema is read.
            Dim dataTables(dataSet.Tables.Count - 1) As DataTable
            ' The array bound is Count - 1, so the array holds Count elements. A set with no
            ' tables yields an empty array and CopyTo copies nothing.
            dataSet.Tables.CopyTo(dataTables, 0)
            Return dataTables
        End Function

        'we create a Fill that takes a record as an argument
        'Here the Record must be a type that implements IDataRecord like DataRow
        Public Overridable Function Fill(ByVal dataSet As PhoneDataSet, ByVal dataRecord As IDataRecord) As Integer
            ' Takes the key from the record's PhoneGUID column. A value that is not a Guid, such
            ' as DBNull, makes the CType fail before any database work.
            Return Fill(dataSet, CType(dataRecord.Item("PhoneGUID"), Guid))
        End Function

        Public Overridable Function Fill(ByVal dataSet As PhoneDataSet, ByVal dataRecord As DataRow) As Integer
            Return Fill(dataSet, CType(dataRecord.Item("PhoneGUID"), Guid))
        End Function
        ''' <summary>
        ''' Loads one phone by key into dataSet and throws PhoneNotFoundException when no row
        ''' matches. On success the return value is always 0, not a row count.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As PhoneDataSet, ByVal phoneGUID As Guid) As Integer Implements IPhoneDataAdapter.Fill
            If Not FillByPhoneGUID(dataSet, phoneGUID) Then
                ' The message is the "inex" resource text formatted with the localized name of the
                ' Phone table.
                Throw New PhoneNotFoundException(String.Format(CultureInfo.InvariantCulture(), resourceManager.GetString("inex"), resourceManagerTables.GetString("Phone")))
            End If
            Return 0
        End Function

        ''' <summary>
        ''' Loads every Phone row, unless a fill parameter holds a key. In that case it loads that
        ''' key alone and throws if the key is absent.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As PhoneDataSet) As Integer Implements IPhoneDataAdapter.Fill
            ' If we have not been filled before and the parameters are set to lazy load all data
            ' we do this here.
            If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
                Fill(dataSet, New Guid(fillDataParameters(0).Value.ToString()))
                Return 0
            End If

            Try

                ' Initialization sits inside the Try, so Cleanup runs after any failure from this
                ' point on.
                Me.InitializeMembers()
                ' Obtain a reference to the connection
                Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
                Me.PhoneSet = dataSet
                ' Start row 0 with max rows -1 selects the unpaged query with no row limit.
                LoadChildPhone(0, -1)
                ' Marks the loaded rows Unchanged, so a later Update sees no pending changes left
                ' over from the fill.
                dataSet.AcceptChanges()
            Finally
                Me.Cleanup()
            End Try
            Return 0
        End Function

        ''' <summary>
        ''' Returns True when the key matched a stored row. The decision reads RcdFound54 after
        ''' Cleanup has already disposed the store.
        ''' </summary>
        Public Overridable Function FillByPhoneGUID(ByVal dataSet As PhoneDataSet, ByVal phoneGUID As Guid) As Boolean Implements IPhoneDataAdapter.FillByPhoneGUID
            Me.InitializeMembers()
            ' Obtain a reference to the connection
            Try
                Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
                Me.PhoneSet = dataSet
                Me.rowPhone = Me.PhoneSet.Phone.NewPhoneRow()
                ' The detached row carries the key to ScanByPhoneGUID, which reads its PhoneGUID
                ' column as the query parameter. If a match is found, this same row object is
                ' overwritten with the stored values and added to the table.
                Me.rowPhone.PhoneGUID = phoneGUID
                LoadByPhoneGUID(0, -1)
                dataSet.AcceptChanges()
            Finally
                Me.Cleanup()
            End Try

            ' RcdFound54 is 1 here only when LoadDataPhone stored at least one row.
            If (Me.RcdFound54 = 0) Then
                Return False
            End If

            Return True
        End Function

        ''' <summary>
        ''' Loads all phones of one phone type in PhoneGUID order. It returns 0 however many rows
        ''' were loaded.
        ''' </summary>
        Public Overridable Function FillByPhoneTypeGUID(ByVal dataSet As PhoneDataSet, ByVal phoneTypeGUID As Guid) As Integer Implements IPhoneDataAdapter.FillByPhoneTypeGUID
            Me.InitializeMembers()
            ' Obtain a reference to the connection
            Try
                Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
                Me.PhoneSet = dataSet
                Me.rowPhone = Me.PhoneSet.Phone.NewPhoneRow()
                Me.rowPhone.PhoneTypeGUID = phoneTypeGUID
                LoadByPhoneTypeGUID(0, -1)
                dataSet.AcceptChanges()
            Finally
                Me.Cleanup()
            End Try
            Return 0
        End Function

        ''' <summary>
        ''' Paged variant where startRow is zero-based and maxRows caps the count. For example,
        ''' startRow 20 with maxRows 10 loads the 21st to 30th matches in PhoneGUID order.
        ''' </summary>
        Public Overridable Function FillPageByPhoneTypeGUID(ByVal dataSet As PhoneDataSet, ByVal phoneTypeGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IPhoneDataAdapter.FillPageByPhoneTypeGUID
            Me.InitializeMembers()
            ' Obtain a reference to the connection
            Try
                Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
                Me.PhoneSet = dataSet
                Me.rowPhone = Me.PhoneSet.Phone.NewPhoneRow()
                Me.rowPhone.PhoneTypeGUID = phoneTypeGUID
                LoadByPhoneTypeGUID(startRow, maxRows)
                dataSet.AcceptChanges()
            Finally
                Me.Cleanup()
            End Try
            Return 0
        End Function
        ''' <summary>
        ''' Runs with its own DataStore, which is disposed in Finally after the return value has
        ''' been computed.
        ''' </summary>
        Public Overridable Function GetRecordCountByPhoneTypeGUID(ByVal phoneTypeGUID As Guid) As Integer Implements IPhoneDataAdapter.GetRecordCountByPhoneTypeGUID
            Try
                Me.InitializeMembers()
                Return Me.GetInternalRecordCountByPhoneTypeGUID(phoneTypeGUID)
            Finally
                Me.Cleanup()
            End Try
        End Function

        Private Overloads Function GetInternalRecordCountByPhoneTypeGUID(ByVal phoneTypeGUID As Guid) As Integer
            ' Obtain a reference to the connection
            Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

            ' NOLOCK reads without waiting for locks, so the count can include rows from
            ' uncommitted transactions.
            Me.cmPhoneSelect1 = Me.connDefault.GetCommand("SELECT COUNT(*) FROM [Phone] WITH (NOLOCK) WHERE [PhoneTypeGUID] = @PhoneTypeGUID ", False)
            ' Adds the parameter only when the returned command has none, so a command that
            ' already carries it is not given a second one.
            If Me.cmPhoneSelect1.IDbCommand.Parameters.Count = 0 Then
                Me.cmPhoneSelect1.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@PhoneTypeGUID", DbType.Guid))
            End If
            Me.cmPhoneSelect1.SetParameterGuid(0, phoneTypeGUID)
            Me.PhoneSelect1 = Me.cmPhoneSelect1.FetchData()

            ' A NULL in the single result column is read as 0 instead of being passed to GetInt32.
            If (Me.PhoneSelect1.IsDBNull(0)) Then
                recordCount = 0
            Else
                recordCount = Me.PhoneSelect1.GetInt32(0)
            End If

            Me.PhoneSelect1.Close()
            Return recordCount
        End Function


        ''' <summary>
        ''' Loads all phones of one client in PhoneGUID order and returns 0.
        ''' </summary>
        Public Overridable Function FillByClientGUID(ByVal dataSet As PhoneDataSet, ByVal clientGUID As Guid) As Integer Implements IPhoneDataAdapter.FillByClientGUID
            Me.InitializeMembers()
            ' Obtain a reference to the connection
            Try
                Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
                Me.PhoneSet = dataSet
                Me.rowPhone = Me.PhoneSet.Phone.NewPhoneRow()
                Me.rowPhone.ClientGUID = clientGUID
                LoadByClientGUID(0, -1)
                dataSet.AcceptChanges()
            Finally
                Me.Cleanup()
            End Try
            Return 0
        End Function

        ''' <summary>
        ''' Paged variant by client. For example, startRow 0 with maxRows 5 uses TOP 5, and startRow
        ''' 5 with maxRows 5 uses the ROW_NUMBER range 6 to 10.
        ''' </summary>
        Public Overridable Function FillPageByClientGUID(ByVal dataSet As PhoneDataSet, ByVal clientGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IPhoneDataAdapter.FillPageByClientGUID
            Me.InitializeMembers()
            ' Obtain a reference to the connection
            Try
                Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
                Me.PhoneSet = dataSet
                Me.rowPhone = Me.PhoneSet.Phone.NewPhoneRow()
                Me.rowPhone.ClientGUID = clientGUID
                LoadByClientGUID(startRow, maxRows)
                dataSet.AcceptChanges()
            Finally
                Me.Cleanup()
            End Try
            Return 0
        End Function
        ''' <summary>
        ''' Counts the client's phones with a fresh store that is disposed before returning.
        ''' </summary>
        Public Overridable Function GetRecordCountByClientGUID(ByVal clientGUID As Guid) As Integer Implements IPhoneDataAdapter.GetRecordCountByClientGUID
            Try
                Me.InitializeMembers()
                Return Me.GetInternalRecordCountByClientGUID(clientGUID)
            Finally
                Me.Cleanup()
            End Try
        End Function

        Private Overloads Function GetInternalRecordCountByClientGUID(ByVal clientGUID As Guid) As Integer
            ' Obtain a reference to the connection
            Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

            ' Same shape as the phone type count, filtered on ClientGUID.
            Me.cmPhoneSelect2 = Me.connDefault.GetCommand("SELECT COUNT(*) FROM [Phone] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ", False)
            If Me.cmPhoneSelect2.IDbCommand.Parameters.Count = 0 Then
                Me.cmPhoneSelect2.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
            End If
            Me.cmPhoneSelect2.SetParameterGuid(0, clientGUID)
            Me.PhoneSelect2 = Me.cmPhoneSelect2.FetchData()

            If (Me.PhoneSelect2.IsDBNull(0)) Then
                recordCount = 0
            Else
                recordCount = Me.PhoneSelect2.GetInt32(0)
            End If

            Me.PhoneSelect2.Close()
            Return recordCount
        End Function

        'ADDED the fill and the Update functions that are needed for Web Services
        Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IPhoneDataAdapter.Fill
            ' A DataSet that is not a PhoneDataSet is filled through a new PhoneDataSet and merged.
            Me.PhoneSet = TryCast(dataSet, PhoneDataSet)
            ' A typed set is filled directly. Any other DataSet receives a temporary PhoneDataSet
            ' whose contents are merged into it.
            If Not Me.PhoneSet Is Nothing Then
                Return Me.Fill(Me.PhoneSet)
            Else
                Me.PhoneSet = New PhoneDataSet()
                Me.Fill(Me.PhoneSet)
                ' Merge copies the Phone table and its rows into the caller's set, adding the
                ' table when the set lacks it.
                dataSet.Merge(Me.PhoneSet)
                Return 0
            End If
        End Function

        ''' <summary>
        ''' Loads one page of all phones in PhoneGUID order. With startRow 0 the query uses TOP
        ''' maxRows.
        ''' </summary>
        Public Overridable Function FillPage(ByVal dataSet As PhoneDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IPhoneDataAdapter.FillPage
            Me.InitializeMembers()
            ' Obtain a reference to the connection
            Try
                Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
                Me.PhoneSet = dataSet
                LoadChildPhone(startRow, maxRows)
                dataSet.AcceptChanges()
            Finally
                Me.Cleanup()
            End Try
            Return 0
        End Function
        ''' <summary>
        ''' Counts every Phone row with a fresh store and disposes it afterwards.
        ''' </summary>
        Public Overridable Function GetRecordCount() As Integer Implements IPhoneDataAdapter.GetRecordCount
            Try
                Me.InitializeMembers()
                Return Me.GetInternalRecordCount()
            Finally
                Me.Cleanup()
            End Try
        End Function

        Private Overloads Function GetInternalRecordCount() As Integer
            ' Obtain a reference to the connection
            Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

            ' Has no parameters, so the command is used as returned.
            Me.cmPhoneSelect3 = Me.connDefault.GetCommand("SELECT COUNT(*) FROM [Phone] WITH (NOLOCK) ", False)
            Me.PhoneSelect3 = Me.cmPhoneSelect3.FetchData()

            If (Me.PhoneSelect3.IsDBNull(0)) Then
                recordCount = 0
            Else
                recordCount = Me.PhoneSelect3.GetInt32(0)
            End If

            Me.PhoneSelect3.Close()
            Return recordCount
        End Function


#End Region
#Region "public FillParameters"

        ''' <summary>
        ''' On the first call, creates a one-element array holding a SqlClient Guid parameter named
        ''' PhoneGUID. Later calls return the same array, so a value the caller sets persists until
        ''' the next parameterless Fill reads it.
        ''' </summary>
        Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
            If Me.fillDataParameters Is Nothing Then
                Dim factory As DbProviderFactory
                factory = DbProviderFactories.GetFactory("System.Data.SqlClient")
                Dim parameter As DbParameter
                parameter = factory.CreateParameter
                parameter.ParameterName = "PhoneGUID"
                parameter.DbType = DbType.Guid
                Me.fillDataParameters = New DbParameter() {parameter}
            End If
            Return Me.fillDataParameters
        End Function

#End Region
#Region "public Update"

        ''' <summary>
        ''' Saves every changed Phone row in one transaction and always returns 0. An argument that
        ''' is not a PhoneDataSet is rejected with ArgumentException after the store is disposed.
        ''' </summary>
        Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update, IPhoneDataAdapter.Update
            Me.InitializeMembers()
            Me.PhoneSet = TryCast(dataSet, PhoneDataSet)
            ' Obtain a reference to the connection
            Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
            If Not Me.PhoneSet Is Nothing Then
                Try
                    ' Statements for all rows share this transaction, so a failure on any row also
                    ' undoes the rows saved before it.
                    Me.connDefault.BeginTransaction()
                    Dim objTemp As PhoneDataSet.PhoneRow
                    For Each objTemp In Me.PhoneSet.Phone
                        Me.rowPhone = objTemp
                        ' Rows that Helpers.IsRowChanged does not report are skipped without any
                        ' database access.
                        If (Helpers.IsRowChanged(Me.rowPhone)) Then
                            ReadRowPhone()
                            ' An Added row is inserted. Otherwise _Gxremove, set by ReadRowPhone,
                            ' selects Delete, and every other changed row is updated.
                            If (Me.rowPhone.RowState = DataRowState.Added) Then
                                InsertPhone()
                            ElseIf Me._Gxremove Then
                                Delete()
                            Else
                                UpdatePhone()
                            End If
                        End If
                    Next
                    Me.connDefault.Commit()
                    ' AcceptChanges runs only after Commit, so on failure the rows keep their
                    ' states and the same set can be submitted again.
                    dataSet.AcceptChanges()
                Catch ex As Exception
                    ' Any exception, including one thrown by an event handler, rolls back the
                    ' whole batch and is rethrown to the caller.
                    Me.connDefault.Rollback()
                    Throw ex
                Finally
                    Me.Cleanup()
                End Try
            Else
                Me.Cleanup()
                Throw New ArgumentException(resourceManager.GetString("nulldset"))
            End If
            Return 0
        End Function


#End Region
#Region "private Update"

        Private Sub LoadRowPhone()
            AddRowPhone()
        End Sub
        ''' <summary>
        ''' Prepares one row for saving. It derives Gx_mode from the row state and captures the
        ''' values used by the concurrency check.
        ''' </summary>
        Private Sub ReadRowPhone()
            Me.Gx_mode = Utils.Mode.FromRowState(Me.rowPhone.RowState())
            ' Render Original values of primary key used in the update statement or delete statement
            If (Not (Me.rowPhone.RowState = DataRowState.Added)) Then
                Me.m__PrimaryPhoneOriginal = Me.rowPhone.Item("PrimaryPhone", DataRowVersion.Original)
                Me.m__PhoneNoOriginal = Me.rowPhone.Item("PhoneNo", DataRowVersion.Original)
                Me.m__PhoneExtensionOriginal = Me.rowPhone.Item("PhoneExtension", DataRowVersion.Original)
                Me.m__PhoneNotesOriginal = Me.rowPhone.Item("PhoneNotes", DataRowVersion.Original)
                Me.m__ClientGUIDOriginal = Me.rowPhone.Item("ClientGUID", DataRowVersion.Original)
                Me.m__PhoneTypeGUIDOriginal = Me.rowPhone.Item("PhoneTypeGUID", DataRowVersion.Original)
            Else
                Me.m__PrimaryPhoneOriginal = Me.rowPhone.Item("PrimaryPhone")
                Me.m__PhoneNoOriginal = Me.rowPhone.Item("PhoneNo")
                Me.m__PhoneExtensionOriginal = Me.rowPhone.Item("PhoneExtension")
                Me.m__PhoneNotesOriginal = Me.rowPhone.Item("PhoneNotes")
                Me.m__ClientGUIDOriginal = Me.rowPhone.Item("ClientGUID")
                Me.m__PhoneTypeGUIDOriginal = Me.rowPhone.Item("PhoneTypeGUID")
            End If

            ' Render New values
            Me._Gxremove = (Me.rowPhone.RowState = DataRowState.Deleted)
            ' A deleted row's current values cannot be read, so rowPhone is replaced by the row
            ' that DataSetUtil.CloneOriginalDataRow returns. Delete then reads its key from that
            ' row.
            If (Me._Gxremove) Then
                Me.rowPhone = CType(DataSetUtil.CloneOriginalDataRow(Me.rowPhone), PhoneDataSet.PhoneRow)
            End If

        End Sub

        ''' <summary>
        ''' Rejects Guid.Empty in any of the three key columns before an insert or update, naming
        ''' the offending column in the message.
        ''' </summary>
        Private Sub CheckExtendedTablePhone()
            If Guid.Empty.Equals(Me.rowPhone.PhoneGUID) Then
                Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Phone GUID"))
            End If
            If Guid.Empty.Equals(Me.rowPhone.ClientGUID) Then
                Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Client GUID"))
            End If
            If Guid.Empty.Equals(Me.rowPhone.PhoneTypeGUID) Then
                Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Phone Type GUID"))
            End If
        End Sub

        ''' <summary>
        ''' Runs after the database reports a foreign key error. It looks up ClientGUID in Client
        ''' and then PhoneTypeGUID in PhoneType, and throws the specific exception for the first
        ''' parent that is missing. When both parents exist it still throws, so this method never
        ''' returns normally.
        ''' </summary>
        Private Sub CheckIntegrityErrorsPhone()
            Dim cmdPhone01 As ReadWriteCommand
            Dim rdrPhone01 As IDataReader
            cmdPhone01 = Me.connDefault.GetCommand("SELECT [ClientGUID] FROM [Client] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ", False)
            If cmdPhone01.IDbCommand.Parameters.Count = 0 Then
                cmdPhone01.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
            End If
            cmdPhone01.SetParameterGuid(0, Me.rowPhone.Item("ClientGUID"))
            rdrPhone01 = cmdPhone01.FetchData()
            ' Each reader is closed before its exception is thrown, so the connection is not left
            ' with an open reader.
            If Not cmdPhone01.HasMoreRows Then
                rdrPhone01.Close()
                Throw New ClientForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture(), resourceManager.GetString("inex"), resourceManagerTables.GetString("Client")))
            End If

            rdrPhone01.Close()
            Dim cmdPhone02 As ReadWriteCommand
            Dim rdrPhone02 As IDataReader
            cmdPhone02 = Me.connDefault.GetCommand("SELECT [PhoneTypeGUID] FROM [PhoneType] WITH (NOLOCK) WHERE [PhoneTypeGUID] = @PhoneTypeGUID ", False)
            If cmdPhone02.IDbCommand.Parameters.Count = 0 Then
                cmdPhone02.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@PhoneTypeGUID", DbType.Guid))
            End If
            cmdPhone02.SetParameterGuid(0, Me.rowPhone.Item("PhoneTypeGUID"))
            rdrPhone02 = cmdPhone02.FetchData()
            If Not cmdPhone02.HasMoreRows Then
                rdrPhone02.Close()
                Throw New PhoneTypeForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture(), resourceManager.GetString("inex"), resourceManagerTables.GetString("Phone Type")))
            End If

            rdrPhone02.Close()
            ' Reached only when both parents exist. Inside this class the unqualified name refers
            ' to the nested ForeignKeyNotFoundException, not the library type.
            Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))
        End Sub

        ''' <summary>
        ''' Copies the stored row whose PhoneGUID matches rowPhone's into rowPhone's columns and
        ''' sets RcdFound54 to 1. It sets RcdFound54 to 0 when no such row exists.
        ''' </summary>
        Private Sub GetByPrimaryKey()
            Dim cmdPhone00 As ReadWriteCommand
            Dim rdrPhone00 As IDataReader
            cmdPhone00 = Me.connDefault.GetCommand("SELECT [PhoneGUID], [PrimaryPhone], [PhoneNo], [PhoneExtension], [PhoneNotes], [ClientGUID], [PhoneTypeGUID] FROM [Phone] WITH (NOLOCK) WHERE [PhoneGUID] = @PhoneGUID ", False)
            If cmdPhone00.IDbCommand.Parameters.Count = 0 Then
                cmdPhone00.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@PhoneGUID", DbType.Guid))
            End If
            cmdPhone00.SetParameterGuid(0, Me.rowPhone.Item("PhoneGUID"))
            rdrPhone00 = cmdPhone00.FetchData()
            If (cmdPhone00.HasMoreRows) Then
                Me.RcdFound54 = 1
                Me.rowPhone.Item("PhoneGUID") = Me.dsDefault.Db.GetGuidNE(rdrPhone00, 0)
                Me.rowPhone.Item("PrimaryPhone") = Me.dsDefault.Db.GetBoolean(rdrPhone00, 1)
                Me.rowPhone.Item("PhoneNo") = Me.dsDefault.Db.GetString(rdrPhone00, 2)
                Me.rowPhone.Item("PhoneExtension") = Me.dsDefault.Db.GetString(rdrPhone00, 3)
                Me.rowPhone.Item("PhoneNotes") = Me.dsDefault.Db.GetString(rdrPhone00, 4)
                Me.rowPhone.Item("ClientGUID") = Me.dsDefault.Db.GetGuidNE(rdrPhone00, 5)
                Me.rowPhone.Item("PhoneTypeGUID") = Me.dsDefault.Db.GetGuidNE(rdrPhone00, 6)
                Me.sMode54 = Me.Gx_mode
                Me.Gx_mode = System.Data.StatementType.Select
                Me.Gx_mode = sMode54
            Else
                Me.RcdFound54 = 0
            End If
            rdrPhone00.Close()
        End Sub

        ''' <summary>
        ''' Skipped for inserts. It reads the stored row with UPDLOCK, which holds the row until the
        ''' transaction ends, then compares each stored column with the captured original. A lock
        ''' conflict raises PhoneDataLockedException, and any difference or a missing row raises
        ''' PhoneDataChangedException.
        ''' </summary>
        Private Sub CheckOptimisticConcurrencyPhone()
            ' Rows deleted individually by the user
            If Not (Me.Gx_mode = System.Data.StatementType.Insert) Then
                Dim cmdPhone03 As ReadWriteCommand
                Dim rdrPhone03 As IDataReader
                cmdPhone03 = Me.connDefault.GetCommand("SELECT [PhoneGUID], [PrimaryPhone], [PhoneNo], [PhoneExtension], [PhoneNotes], [ClientGUID], [PhoneTypeGUID] FROM [Phone] WITH (UPDLOCK) WHERE [PhoneGUID] = @PhoneGUID ", False)
                If cmdPhone03.IDbCommand.Parameters.Count = 0 Then
                    cmdPhone03.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@PhoneGUID", DbType.Guid))
                End If
                cmdPhone03.SetParameterGuid(0, Me.rowPhone.Item("PhoneGUID"))
                rdrPhone03 = cmdPhone03.FetchData()
                If cmdPhone03.Locked Then
                    rdrPhone03.Close()
                    Throw New PhoneDataLockedException(String.Format(CultureInfo.InvariantCulture(), resourceManager.GetString("lock"), resourceManagerTables.GetString("Phone")))
                End If
                Me._Condition = False
                ' The empty Then branch means every column matched. HasMoreRows is tested first,
                ' so a missing row falls to the Else without reading columns. Strings compare
                ' through StringUtil.ObjectStringEquals, while Booleans and Guids compare through
                ' Equals. For example, an original PhoneNo "A1" against a stored "A2" sets
                ' _Condition.
                If ((cmdPhone03.HasMoreRows) AndAlso (Me.m__PrimaryPhoneOriginal.Equals(Me.dsDefault.Db.GetBoolean(rdrPhone03, 1)))) AndAlso ((CType(StringUtil.ObjectStringEquals(Me.m__PhoneNoOriginal, Me.dsDefault.Db.GetString(rdrPhone03, 2)), Boolean)) AndAlso ((CType(StringUtil.ObjectStringEquals(Me.m__PhoneExtensionOriginal, Me.dsDefault.Db.GetString(rdrPhone03, 3)), Boolean)) AndAlso ((CType(StringUtil.ObjectStringEquals(Me.m__PhoneNotesOriginal, Me.dsDefault.Db.GetString(rdrPhone03, 4)), Boolean)) AndAlso (Me.m__ClientGUIDOriginal.Equals(Me.dsDefault.Db.GetGuidNE(rdrPhone03, 5)))))) Then
                Else
                    Me._Condition = True
                End If
                ' PhoneTypeGUID is compared separately. OrElse leaves it unread once _Condition is
                ' already set.
                If (Me._Condition) OrElse Not (Me.m__PhoneTypeGUIDOriginal.Equals(Me.dsDefault.Db.GetGuidNE(rdrPhone03, 6))) Then
                    rdrPhone03.Close()
                    Throw New PhoneDataChangedException(String.Format(CultureInfo.InvariantCulture(), resourceManager.GetString("waschg"), resourceManagerTables.GetString("Phone")))
                End If
                rdrPhone03.Close()
            End If
        End Sub

        ''' <summary>
        ''' The order matters: concurrency check (a no-op in Insert mode), then the empty-key check,
        ''' then PhoneUpdating. Handlers therefore see the row only after validation, and an
        ''' exception they throw stops the insert and rolls back the batch.
        ''' </summary>
        Private Sub InsertPhone()
            CheckOptimisticConcurrencyPhone()
            CheckExtendedTablePhone()
            AfterConfirmPhone()
            Dim cmdPhone02 As ReadWriteCommand
            cmdPhone02 = Me.connDefault.GetCommand("INSERT INTO [Phone] ([PhoneGUID], [PrimaryPhone], [PhoneNo], [PhoneExtension], [PhoneNotes], [ClientGUID], [PhoneTypeGUID]) VALUES (@PhoneGUID, @PrimaryPhone, @PhoneNo, @PhoneExtension, @PhoneNotes, @ClientGUID, @PhoneTypeGUID)", False)
            If cmdPhone02.IDbCommand.Parameters.Count = 0 Then
                cmdPhone02.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@PhoneGUID", DbType.Guid))
                cmdPhone02.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@PrimaryPhone", DbType.Boolean))
                cmdPhone02.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@PhoneNo", DbType.AnsiString, 15))
                cmdPhone02.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@PhoneExtension", DbType.AnsiString, 15))
                cmdPhone02.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@PhoneNotes", DbType.AnsiString))
                cmdPhone02.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
                cmdPhone02.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@PhoneTypeGUID", DbType.Guid))
            End If
            ' Adds duplicate-key and missing-foreign-key errors to the command's error mask. Their
            ' outcome is read afterwards from DupKey and ForeignKeyError.
            cmdPhone02.ErrorMask = cmdPhone02.ErrorMask Or Deklarit.Data.ErrorMask.DUPLICATE_KEY Or Deklarit.Data.ErrorMask.FOREIGN_KEY_NOT_FOUND
            ' Indexes 0 to 6 follow the order in which the parameters were added, which matches
            ' the VALUES list.
            cmdPhone02.SetParameterGuid(0, Me.rowPhone.Item("PhoneGUID"))
            cmdPhone02.SetParameter(1, Me.rowPhone.Item("PrimaryPhone"))
            cmdPhone02.SetParameter(2, Me.rowPhone.Item("PhoneNo"))
            cmdPhone02.SetParameter(3, Me.rowPhone.Item("PhoneExtension"))
            cmdPhone02.SetParameter(4, Me.rowPhone.Item("PhoneNotes"))
            cmdPhone02.SetParameterGuid(5, Me.rowPhone.Item("ClientGUID"))
            cmdPhone02.SetParameterGuid(6, Me.rowPhone.Item("PhoneTypeGUID"))
            cmdPhone02.ExecuteStmt()

            ' A duplicate PhoneGUID aborts with PhoneDuplicateKeyException. A foreign key error
            ' goes to CheckIntegrityErrorsPhone, which always throws, so PhoneUpdated is raised
            ' only after an insert with neither error.
            If cmdPhone02.DupKey Then
                Throw New PhoneDuplicateKeyException(resourceManager.GetString("noupdate"))
            Else
                If cmdPhone02.ForeignKeyError Then
                    CheckIntegrityErrorsPhone()
                End If
                OnPhoneUpdated(New PhoneEventArgs(Me.rowPhone, System.Data.StatementType.Insert))
            End If

            EndLevelPhone()
        End Sub

        ''' <summary>
        ''' Uses the same check order as InsertPhone. After the statement only ForeignKeyError is
        ''' inspected, even though the mask also includes duplicate keys.
        ''' </summary>
        Private Sub UpdatePhone()
            CheckOptimisticConcurrencyPhone()
            CheckExtendedTablePhone()
            AfterConfirmPhone()
            Dim cmdPhone01 As ReadWriteCommand
            cmdPhone01 = Me.connDefault.GetCommand("UPDATE [Phone] SET [PrimaryPhone]=@PrimaryPhone, [PhoneNo]=@PhoneNo, [PhoneExtension]=@PhoneExtension, [PhoneNotes]=@PhoneNotes, [ClientGUID]=@ClientGUID, [PhoneTypeGUID]=@PhoneTypeGUID  WHERE [PhoneGUID] = @PhoneGUID", False)
            If cmdPhone01.IDbCommand.Parameters.Count = 0 Then
                cmdPhone01.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@PrimaryPhone", DbType.Boolean))
                cmdPhone01.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@PhoneNo", DbType.AnsiString, 15))
                cmdPhone01.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@PhoneExtension", DbType.AnsiString, 15))
                cmdPhone01.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@PhoneNotes", DbType.AnsiString))
                cmdPhone01.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
                cmdPhone01.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@PhoneTypeGUID", DbType.Guid))
                ' PhoneGUID is added last because it fills the WHERE clause at index 6, after the
                ' six SET values.
                cmdPhone01.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@PhoneGUID", DbType.Guid))
            End If
            cmdPhone01.ErrorMask = cmdPhone01.ErrorMask Or Deklarit.Data.ErrorMask.DUPLICATE_KEY Or Deklarit.Data.ErrorMask.FOREIGN_KEY_NOT_FOUND
            cmdPhone01.SetParameter(0, Me.rowPhone.Item("PrimaryPhone"))
            cmdPhone01.SetParameter(1, Me.rowPhone.Item("PhoneNo"))
            cmdPhone01.SetParameter(2, Me.rowPhone.Item("PhoneExtension"))
            cmdPhone01.SetParameter(3, Me.rowPhone.Item("PhoneNotes"))
            cmdPhone01.SetParameterGuid(4, Me.rowPhone.Item("ClientGUID"))
            cmdPhone01.SetParameterGuid(5, Me.rowPhone.Item("PhoneTypeGUID"))
            cmdPhone01.SetParameterGuid(6, Me.rowPhone.Item("PhoneGUID"))
            cmdPhone01.ExecuteStmt()
            If cmdPhone01.ForeignKeyError Then
                CheckIntegrityErrorsPhone()
            End If
            OnPhoneUpdated(New PhoneEventArgs(Me.rowPhone, System.Data.StatementType.Update))
            EndLevelPhone()
        End Sub

        ''' <summary>
        ''' Gx_mode is forced to Delete first, so the concurrency check runs and PhoneUpdating
        ''' reports Delete. No empty-key or foreign key check is made before removing the row.
        ''' </summary>
        Private Sub Delete()
            Me.Gx_mode = System.Data.StatementType.Delete
            CheckOptimisticConcurrencyPhone()
            AfterConfirmPhone()
            'Delete record in Phone table
            Dim cmdPhone00 As ReadWriteCommand
            cmdPhone00 = Me.connDefault.GetCommand("DELETE FROM [Phone]  WHERE [PhoneGUID] = @PhoneGUID", False)
            If cmdPhone00.IDbCommand.Parameters.Count = 0 Then
                cmdPhone00.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@PhoneGUID", DbType.Guid))
            End If
            cmdPhone00.ErrorMask = cmdPhone00.ErrorMask Or Deklarit.Data.ErrorMask.DUPLICATE_KEY
            cmdPhone00.SetParameterGuid(0, Me.rowPhone.Item("PhoneGUID"))
            cmdPhone00.ExecuteStmt()
            OnPhoneUpdated(New PhoneEventArgs(Me.rowPhone, System.Data.StatementType.Delete))
            ' Deletes the row object now held in rowPhone, which after ReadRowPhone is the row
            ' from CloneOriginalDataRow.
            Me.rowPhone.Delete()
            Me.sMode54 = Me.Gx_mode
            Me.Gx_mode = System.Data.StatementType.Delete
            EndLevelPhone()
            Me.Gx_mode = sMode54
        End Sub

        ''' <summary>
        ''' Only clears IsModified.
        ''' </summary>
        Private Sub EndLevelPhone()
            Me.IsModified = 0
        End Sub
#End Region

#Region "Scan Statements"

        ''' <summary>
        ''' Builds one of three queries. A negative maxRows returns all matches, startRow 0 uses TOP
        ''' maxRows, and any other start uses a ROW_NUMBER subquery keeping rows startRow+1 to
        ''' startRow+maxRows. For example, startRow 5 with maxRows 5 gives BETWEEN 6 AND 10. All
        ''' three order by PhoneGUID, so consecutive pages do not overlap.
        ''' </summary>
        Private Sub ScanByPhoneGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Me.m_WhereString = String.Concat(" WHERE TM1.[PhoneGUID] = @PhoneGUID")
            If maxRows >= 0 Then
                If (startRow = 0) Then
                    Me.scmdbuf = "SELECT TOP " & maxRows.ToString + "  " + Me.m_SelectString54 + "  FROM [Phone] TM1 WITH (NOLOCK)" + Me.m_WhereString + " ORDER BY TM1.[PhoneGUID]"
                Else
                    ' SELECT * also returns DK_PAGENUM as an eighth column. ScanLoadPhone ignores
                    ' it because it reads ordinals 0 to 6 only.
                    Me.scmdbuf = " SELECT * FROM ( SELECT  " + Me.m_SelectString54 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[PhoneGUID] ) AS DK_PAGENUM   FROM [Phone] TM1 WITH (NOLOCK) " + Me.m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() + " AND " & (startRow + maxRows).ToString()
                End If
            Else
                Me.scmdbuf = "SELECT " + Me.m_SelectString54 + " FROM [Phone] TM1 WITH (NOLOCK)" + Me.m_WhereString + " ORDER BY TM1.[PhoneGUID] "
            End If
            Me.cmPhoneSelect6 = Me.connDefault.GetCommand(scmdbuf, False)
            If Me.cmPhoneSelect6.IDbCommand.Parameters.Count = 0 Then
                Me.cmPhoneSelect6.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@PhoneGUID", DbType.Guid))
            End If
            ' The parameter value comes from the scratch row that the fill method keyed before
            ' scanning.
            Me.cmPhoneSelect6.SetParameterGuid(0, Me.rowPhone.Item("PhoneGUID"))
            Me.PhoneSelect6 = cmPhoneSelect6.FetchData()
            ' Reset before ScanLoadPhone, which sets it to 1 only when the reader has a current
            ' row.
            RcdFound54 = 0
            ScanLoadPhone()
            ' LoadDataPhone applies maxRows again on the client side and closes the reader.
            LoadDataPhone(maxRows)
        End Sub

        ''' <summary>
        ''' Same query shapes as ScanByPhoneGUID, filtered on PhoneTypeGUID and still ordered by
        ''' PhoneGUID.
        ''' </summary>
        Private Sub ScanByPhoneTypeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Me.m_WhereString = String.Concat(" WHERE TM1.[PhoneTypeGUID] = @PhoneTypeGUID")
            If maxRows >= 0 Then
                If (startRow = 0) Then
                    Me.scmdbuf = "SELECT TOP " & maxRows.ToString + "  " + Me.m_SelectString54 + "  FROM [Phone] TM1 WITH (NOLOCK)" + Me.m_WhereString + " ORDER BY TM1.[PhoneGUID]"
                Else
                    Me.scmdbuf = " SELECT * FROM ( SELECT  " + Me.m_SelectString54 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[PhoneGUID] ) AS DK_PAGENUM   FROM [Phone] TM1 WITH (NOLOCK) " + Me.m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() + " AND " & (startRow + maxRows).ToString()
                End If
            Else
                Me.scmdbuf = "SELECT " + Me.m_SelectString54 + " FROM [Phone] TM1 WITH (NOLOCK)" + Me.m_WhereString + " ORDER BY TM1.[PhoneGUID] "
            End If
            Me.cmPhoneSelect6 = Me.connDefault.GetCommand(scmdbuf, False)
            If Me.cmPhoneSelect6.IDbCommand.Parameters.Count = 0 Then
                Me.cmPhoneSelect6.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@PhoneTypeGUID", DbType.Guid))
            End If
            Me.cmPhoneSelect6.SetParameterGuid(0, Me.rowPhone.Item("PhoneTypeGUID"))
            Me.PhoneSelect6 = cmPhoneSelect6.FetchData()
            RcdFound54 = 0
            ScanLoadPhone()
            LoadDataPhone(maxRows)
        End Sub

        ''' <summary>
        ''' Same query shapes as ScanByPhoneGUID, filtered on ClientGUID and still ordered by
        ''' PhoneGUID.
        ''' </summary>
        Private Sub ScanByClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Me.m_WhereString = String.Concat(" WHERE TM1.[ClientGUID] = @ClientGUID")
            If maxRows >= 0 Then
                If (startRow = 0) Then
                    Me.scmdbuf = "SELECT TOP " & maxRows.ToString + "  " + Me.m_SelectString54 + "  FROM [Phone] TM1 WITH (NOLOCK)" + Me.m_WhereString + " ORDER BY TM1.[PhoneGUID]"
                Else
                    Me.scmdbuf = " SELECT * FROM ( SELECT  " + Me.m_SelectString54 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[PhoneGUID] ) AS DK_PAGENUM   FROM [Phone] TM1 WITH (NOLOCK) " + Me.m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() + " AND " & (startRow + maxRows).ToString()
                End If
            Else
                Me.scmdbuf = "SELECT " + Me.m_SelectString54 + " FROM [Phone] TM1 WITH (NOLOCK)" + Me.m_WhereString + " ORDER BY TM1.[PhoneGUID] "
            End If
            Me.cmPhoneSelect6 = Me.connDefault.GetCommand(scmdbuf, False)
            If Me.cmPhoneSelect6.IDbCommand.Parameters.Count = 0 Then
                Me.cmPhoneSelect6.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
            End If
            Me.cmPhoneSelect6.SetParameterGuid(0, Me.rowPhone.Item("ClientGUID"))
            Me.PhoneSelect6 = cmPhoneSelect6.FetchData()
            RcdFound54 = 0
            ScanLoadPhone()
            LoadDataPhone(maxRows)
        End Sub

        ''' <summary>
        ''' Unfiltered scan. With an empty WHERE clause the command needs no parameter, so none is
        ''' bound.
        ''' </summary>
        Private Sub ScanStartPhone(ByVal startRow As Integer, ByVal maxRows As Integer)
            Me.m_WhereString = String.Concat("")
            If maxRows >= 0 Then
                If (startRow = 0) Then
                    Me.scmdbuf = "SELECT TOP " & maxRows.ToString + "  " + Me.m_SelectString54 + "  FROM [Phone] TM1 WITH (NOLOCK)" + Me.m_WhereString + " ORDER BY TM1.[PhoneGUID]"
                Else
                    Me.scmdbuf = " SELECT * FROM ( SELECT  " + Me.m_SelectString54 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[PhoneGUID] ) AS DK_PAGENUM   FROM [Phone] TM1 WITH (NOLOCK) " + Me.m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() + " AND " & (startRow + maxRows).ToString()
                End If
            Else
                Me.scmdbuf = "SELECT " + Me.m_SelectString54 + " FROM [Phone] TM1 WITH (NOLOCK)" + Me.m_WhereString + " ORDER BY TM1.[PhoneGUID] "
            End If
            Me.cmPhoneSelect6 = Me.connDefault.GetCommand(scmdbuf, False)
            Me.PhoneSelect6 = cmPhoneSelect6.FetchData()
            RcdFound54 = 0
            ScanLoadPhone()
            LoadDataPhone(maxRows)
        End Sub

        ''' <summary>
        ''' Advances the shared reader and stores the result of Read in HasMoreRows, which
        ''' ScanLoadPhone checks.
        ''' </summary>
        Private Sub ScanNextPhone()
            Me.cmPhoneSelect6.HasMoreRows = Me.PhoneSelect6.Read()
            RcdFound54 = 0
            ScanLoadPhone()
        End Sub

        ''' <summary>
        ''' When HasMoreRows is set, copies the reader's current row into rowPhone by ordinal and
        ''' sets RcdFound54. Otherwise it leaves rowPhone untouched and RcdFound54 as the caller set
        ''' it.
        ''' </summary>
        Private Sub ScanLoadPhone()
            Me.Gx_mode = System.Data.StatementType.Select
            If Me.cmPhoneSelect6.HasMoreRows Then
                Me.RcdFound54 = 1
                Me.rowPhone.Item("PhoneGUID") = Me.dsDefault.Db.GetGuidNE(PhoneSelect6, 0)
                Me.rowPhone.Item("PrimaryPhone") = Me.dsDefault.Db.GetBoolean(PhoneSelect6, 1)
                Me.rowPhone.Item("PhoneNo") = Me.dsDefault.Db.GetString(PhoneSelect6, 2)
                Me.rowPhone.Item("PhoneExtension") = Me.dsDefault.Db.GetString(PhoneSelect6, 3)
                Me.rowPhone.Item("PhoneNotes") = Me.dsDefault.Db.GetString(PhoneSelect6, 4)
                Me.rowPhone.Item("ClientGUID") = Me.dsDefault.Db.GetGuidNE(PhoneSelect6, 5)
                Me.rowPhone.Item("PhoneTypeGUID") = Me.dsDefault.Db.GetGuidNE(PhoneSelect6, 6)
            End If
        End Sub
        ''' <summary>
        ''' Closes the scan reader. Every scan path reaches this through LoadDataPhone.
        ''' </summary>
        Private Sub ScanEndPhone()
            Me.PhoneSelect6.Close()
        End Sub

        ''' <summary>
        ''' Raised before each insert, update or delete statement, carrying the current Gx_mode.
        ''' </summary>
        Private Sub AfterConfirmPhone()
            OnPhoneUpdating(New PhoneEventArgs(Me.rowPhone, Me.Gx_mode))
        End Sub

#End Region

#Region "Table Level"

        Private Sub CreateNewRowPhone()
            Me.rowPhone = Me.PhoneSet.Phone.NewPhoneRow()
        End Sub

        ''' <summary>
        ''' Needs a fresh row first because ScanLoadPhone writes into rowPhone. EnforceConstraints
        ''' is saved before BeginLoadData and put back after EndLoadData.
        ''' </summary>
        Private Sub LoadChildPhone(ByVal startRow As Integer, ByVal maxRows As Integer)
            ' Here we know that one-to-many relation exists
            ' Create initial new Row
            CreateNewRowPhone()
            Dim enforce As Boolean
            enforce = Me.PhoneSet.EnforceConstraints
            Me.PhoneSet.Phone.BeginLoadData()
            ScanStartPhone(startRow, maxRows)
            Me.PhoneSet.Phone.EndLoadData()
            Me.PhoneSet.EnforceConstraints = enforce
        End Sub

        ''' <summary>
        ''' Each pass of the row loop adds the filled scratch row to the table, makes a new one and
        ''' reads the next record. It stops when the reader is exhausted or recs reaches maxRows.
        ''' With maxRows -1, recs never equals it, so all rows load. With maxRows 2 over 3 records,
        ''' 2 rows are added.
        ''' </summary>
        Private Sub LoadDataPhone(ByVal maxRows As Integer)
            ' We fall here when we come from load stated by grid 
            Dim recs As Integer
            recs = 0
            If Not (Me.RcdFound54 = 0) Then
                ' Repeats the copy of the first record that the Scan method already made, leaving
                ' the same data in rowPhone.
                ScanLoadPhone()

                While (Not (Me.RcdFound54 = 0) AndAlso Not (recs = maxRows))
                    recs = recs + 1
                    LoadRowPhone()
                    CreateNewRowPhone()
                    ScanNextPhone()
                End While
            End If
            ' After a full read, RcdFound54 is 0 from the last ScanLoadPhone, so it is set back to
            ' 1 when any row was added.
            If (recs > 0) Then
                Me.RcdFound54 = 1
            End If
            ScanEndPhone()
            ' Points rowPhone at the last table row instead of the scratch row that was never
            ' added.
            If Me.PhoneSet.Phone.Count > 0 Then
                Me.rowPhone = Me.PhoneSet.Phone(Me.PhoneSet.Phone.Count - 1)
            End If
        End Sub


        ''' <summary>
        ''' Loads with constraint checking suspended during the load, then restores the earlier
        ''' EnforceConstraints value and points rowPhone at the last loaded row.
        ''' </summary>
        Private Sub LoadByPhoneGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim enforce As Boolean
            enforce = Me.PhoneSet.EnforceConstraints
            Me.PhoneSet.Phone.BeginLoadData()
            ScanByPhoneGUID(startRow, maxRows)
            Me.PhoneSet.Phone.EndLoadData()

            Me.PhoneSet.EnforceConstraints = enforce
            If Me.PhoneSet.Phone.Count > 0 Then
                Me.rowPhone = Me.PhoneSet.Phone(Me.PhoneSet.Phone.Count - 1)
            End If
        End Sub

        ''' <summary>
        ''' Client-keyed load, following the same steps as LoadByPhoneGUID.
        ''' </summary>
        Private Sub LoadByClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim enforce As Boolean
            enforce = Me.PhoneSet.EnforceConstraints
            Me.PhoneSet.Phone.BeginLoadData()
            ScanByClientGUID(startRow, maxRows)
            Me.PhoneSet.Phone.EndLoadData()

            Me.PhoneSet.EnforceConstraints = enforce
            If Me.PhoneSet.Phone.Count > 0 Then
                Me.rowPhone = Me.PhoneSet.Phone(Me.PhoneSet.Phone.Count - 1)
            End If
        End Sub

        ''' <summary>
        ''' Phone-type-keyed load, following the same steps as LoadByPhoneGUID.
        ''' </summary>
        Private Sub LoadByPhoneTypeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim enforce As Boolean
            enforce = Me.PhoneSet.EnforceConstraints
            Me.PhoneSet.Phone.BeginLoadData()
            ScanByPhoneTypeGUID(startRow, maxRows)
            Me.PhoneSet.Phone.EndLoadData()

            Me.PhoneSet.EnforceConstraints = enforce
            If Me.PhoneSet.Phone.Count > 0 Then
                Me.rowPhone = Me.PhoneSet.Phone(Me.PhoneSet.Phone.Count - 1)
            End If
        End Sub


        ''' <summary>
        ''' Adds the scratch row to the Phone table. The row must not already belong to a table,
        ''' which is why LoadDataPhone makes a new row after each add.
        ''' </summary>
        Private Sub AddRowPhone()
            Me.PhoneSet.Phone.AddPhoneRow(Me.rowPhone)
        End Sub


#End Region


        ''' <summary>
        ''' Event data for PhoneUpdating and PhoneUpdated, holding the row involved and the
        ''' statement type. Row is settable, but the adapter does not read it back after raising the
        ''' event.
        ''' </summary>
        Public Class PhoneEventArgs
            Inherits EventArgs
            Private m_statementType As StatementType
            Private m_dataRow As PhoneDataSet.PhoneRow


            Public Sub New(ByVal row As PhoneDataSet.PhoneRow, ByVal statementType As StatementType)
                m_dataRow = row
                m_statementType = statementType
            End Sub
            Public ReadOnly Property StatementType() As StatementType
                Get
                    Return m_statementType
                End Get
            End Property
            Public Property Row() As PhoneDataSet.PhoneRow
                Get
                    Return m_dataRow
                End Get
                Set(ByVal Value As PhoneDataSet.PhoneRow)
                    m_dataRow = Value
                End Set
            End Property
        End Class

#Region "Exceptions"

        ''' <summary>
        ''' Thrown by the key-based Fill when no Phone row matches.
        ''' </summary>
        <Serializable> _
        Public Class PhoneNotFoundException
            Inherits DataNotFoundException
            Public Sub New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub

            'The following constructor is needed to prevent "Blocked by security settings." errors.
            Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
                MyBase.New(info, context)
            End Sub

        End Class

        ''' <summary>
        ''' Thrown when the phone's ClientGUID has no row in Client.
        ''' </summary>
        <Serializable> _
        Public Class ClientForeignKeyNotFoundException
            Inherits Deklarit.ForeignKeyNotFoundException
            Public Sub New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub

            'The following constructor is needed to prevent "Blocked by security settings." errors.
            Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class

        ''' <summary>
        ''' Thrown when the phone's PhoneTypeGUID has no row in PhoneType.
        ''' </summary>
        <Serializable> _
        Public Class PhoneTypeForeignKeyNotFoundException
            Inherits Deklarit.ForeignKeyNotFoundException
            Public Sub New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub

            'The following constructor is needed to prevent "Blocked by security settings." errors.
            Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class

        ''' <summary>
        ''' Thrown by CheckIntegrityErrorsPhone when both parent rows exist yet the database
        ''' reported a foreign key error.
        ''' </summary>
        <Serializable> _
        Public Class ForeignKeyNotFoundException
            Inherits Deklarit.ForeignKeyNotFoundException
            Public Sub New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub

            'The following constructor is needed to prevent "Blocked by security settings." errors.
            Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class

        ''' <summary>
        ''' Thrown when the UPDLOCK read reports the stored row as locked.
        ''' </summary>
        <Serializable> _
        Public Class PhoneDataLockedException
            Inherits DataLockedException
            Public Sub New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub

            'The following constructor is needed to prevent "Blocked by security settings." errors.
            Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class

        ''' <summary>
        ''' Thrown when the stored row differs from the captured originals or no longer exists.
        ''' </summary>
        <Serializable> _
        Public Class PhoneDataChangedException
            Inherits DataChangedException
            Public Sub New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub

            'The following constructor is needed to prevent "Blocked by security settings." errors.
            Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class

        ''' <summary>
        ''' Thrown when an insert hits an existing PhoneGUID.
        ''' </summary>
        <Serializable> _
        Public Class PhoneDuplicateKeyException
            Inherits DuplicateKeyException
            Public Sub New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub

            'The following constructor is needed to prevent "Blocked by security settings." errors.
            Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class
#End Region

#Region "Events"

        ''' <summary>
        ''' Raised after each insert, update or delete, while the transaction is still open. A
        ''' handler that throws therefore rolls back the whole Update.
        ''' </summary>
        Public Event PhoneUpdated As PhoneUpdateEventHandler
        Private Sub OnPhoneUpdated(ByVal e As PhoneEventArgs)
            ' PhoneUpdatedEvent is the backing delegate that the language generates for the event,
            ' and Nothing means no handler is attached.
            If Not (PhoneUpdatedEvent Is Nothing) Then
                RaiseEvent PhoneUpdated(Me, e)
            End If
        End Sub
        ''' <summary>
        ''' Raised through AfterConfirmPhone before each statement, after the concurrency and key
        ''' checks.
        ''' </summary>
        Public Event PhoneUpdating As PhoneUpdateEventHandler
        Private Sub OnPhoneUpdating(ByVal e As PhoneEventArgs)
            If Not (PhoneUpdatingEvent Is Nothing) Then
                RaiseEvent PhoneUpdating(Me, e)
            End If
        End Sub

        Public Delegate Sub PhoneUpdateEventHandler(ByVal sender As Object, ByVal e As PhoneEventArgs)

#End Region

#Region "Cleanup static"
        ''' <summary>
        ''' Disposes the DataStore built by InitializeMembers. The database cannot be reached again
        ''' until InitializeMembers runs, which each public operation does first.
        ''' </summary>
        Protected Sub Cleanup()
            Me.dsDefault.Dispose()
        End Sub
#End Region

#Region "Initialize"
        ''' <summary>
        ''' Resets per-operation fields. The Original holders start as plain new objects, not
        ''' Nothing, until ReadRowPhone fills them.
        ''' </summary>
        Private Sub Initialize()
            Me.resourceManager = Deklarit.Utils.ResourceManager.Instance
            Me.resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
            Me.RcdFound54 = 0
            Me.scmdbuf = ""
            Me.recordCount = 0
            Me._Gxremove = False
            Me.m__PrimaryPhoneOriginal = New Object()
            Me.m__PhoneNoOriginal = New Object()
            Me.m__PhoneExtensionOriginal = New Object()
            Me.m__PhoneNotesOriginal = New Object()
            Me.m__ClientGUIDOriginal = New Object()
            Me.m__PhoneTypeGUIDOriginal = New Object()
            Me._Condition = False
            Me.IsModified = 0
            Me.m_WhereString = ""
            ' An explicitly set Transaction is kept across calls. Otherwise the value stored in
            ' the thread's named data slot is used, which may itself be Nothing.
            If Me.Transaction Is Nothing Then
                Me.Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
            End If
        End Sub
#End Region

    End Class

End Namespace
