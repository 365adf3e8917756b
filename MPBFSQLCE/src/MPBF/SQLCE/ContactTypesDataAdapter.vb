' Loads, pages, counts and saves ContactTypes records, the way the other lookup adapters of this layer do.
Imports System
Imports System.Data
Imports System.Data.SqlServerCe
Imports System.Resources
Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Utils
Imports vellaLix.MPBF.SQLCE
Namespace MPBF.SQLCE
''' <summary>
''' Each public operation calls InitializeMembers to build a fresh DataStore, opens a connection
''' with the current transaction and disposes the store in Cleanup. Instance fields such as
''' rowContactTypes, the readers and RcdFound19 therefore carry state only within one call. Both
''' scans and all three statements go through the single working row in rowContactTypes.
''' </summary>
Public Class ContactTypesDataAdapter
    Implements System.Data.IDataAdapter, IContactTypesDataAdapter
    ''' <summary>
    ''' The set being filled or saved. InitializeMembers replaces it with an empty set, so each
    ''' operation assigns the caller's set to it after InitializeMembers has run.
    ''' </summary>
    Private ContactTypesSet As ContactTypesDataSet
    ''' <summary>
    ''' Passed to every GetReadWriteConnection call. When it is Nothing, Initialize takes it from
    ''' the thread's named transaction slot.
    ''' </summary>
    Private daCurrentTransaction As System.Data.IDbTransaction
    ''' <summary>
    ''' The working row. The scans copy the fetched columns into it, Insert, Update and Delete read
    ''' their parameters from it, and the events hand it to handlers.
    ''' </summary>
    Private rowContactTypes As ContactTypesDataSet.ContactTypesRow
    ''' <summary>
    ''' Created only by GetFillParameters. Once its first Value is set, Fill(ContactTypesSet) loads
    ''' a single row instead of the whole table.
    ''' </summary>
    Private fillDataParameters() As System.Data.SqlServerCe.SqlCeParameter
    ''' <summary>
    ''' The columns shared by both scan queries under the alias TM1. Their order must match the
    ''' ordinals 0 and 1 that ScanLoadContacttypes reads.
    ''' </summary>
    Private ReadOnly m_SelectString19 As String = "TM1.[ContactTypeID], TM1.[ContactType]"
    Public Event ContactTypesUpdated As ContactTypesUpdateEventHandler
    Public Event ContactTypesUpdating As ContactTypesUpdateEventHandler
    ''' <summary>
    ''' 1 while the reader's current position holds a row, 0 otherwise. FillByContactTypeID returns
    ''' its result from this value.
    ''' </summary>
    Dim RcdFound19 As Short
    Dim IsModified As Short
    Private recordCount As Integer
    Dim scmdbuf As String
    Dim m_WhereString As String
    Dim _Gxremove As Boolean
    Private dsDefault As Deklarit.Data.DataStore
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager
    Private connDefault As Deklarit.Data.ReadWriteConnection
    Dim cmContactTypesSelect1 As Deklarit.Data.ReadWriteCommand
    Dim ContactTypesSelect1 As System.Data.IDataReader
    Dim cmContactTypesSelect3 As Deklarit.Data.ReadWriteCommand
    Dim ContactTypesSelect3 As System.Data.IDataReader
    ''' <summary>
    ''' The statement type passed to the Updating event. ReadRowContacttypes sets it from the row
    ''' state, Delete forces it to Delete, and ScanLoadContacttypes sets it to Select.
    ''' </summary>
    Dim Gx_mode As System.Data.StatementType
    Dim sMode19 As System.Data.StatementType
    Private m__ContactTypesOriginal As Object

    ''' <summary>
    ''' The order matters. The set is replaced and Initialize runs before the DataStore is built, so
    ''' a transaction found in the thread slot is already present when the connection is requested.
    ''' </summary>
    Private Sub InitializeMembers()
        ContactTypesSet = New ContactTypesDataSet()
        Initialize()
        ' Cleanup disposes this store at the end of every public call, so each call needs a new
        ' one.
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler(), Configuration.ConnectionString, _
        DeklaritTransaction.TransactionSlotName)
    End Sub
    ''' <summary>
    ''' Set this to run fills and saves inside a transaction the caller already holds. It is read
    ''' each time a connection is taken.
    ''' </summary>
    Public Property Transaction() As System.Data.IDbTransaction Implements IContactTypesDataAdapter.Transaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As System.Data.IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property
    ''' <summary>
    ''' The value is fixed at Passthrough; assignments have no effect.
    ''' </summary>
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
        End Set
    End Property
    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
        End Set
    End Property
    ''' <summary>
    ''' A new empty collection is returned on each read, so mappings added to it are not kept.
    ''' </summary>
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            Return New System.Data.Common.DataTableMappingCollection()
        End Get
    End Property

    ''' <summary>
    ''' No schema is read from the database. The tables already in the set are copied into an array,
    ''' and schemaType is not used. A set with no tables gives an empty array, because the bound is
    ''' Count - 1 = -1.
    ''' </summary>
    Public Overridable Function FillSchema _
        (ByVal dataSet As DataSet, ByVal schemaType As SchemaType) _
        As DataTable() Implements IDataAdapter.FillSchema
        Dim arr(dataSet.Tables.Count - 1) As System.Data.DataTable
        dataSet.Tables.CopyTo(arr, 0)
        Return arr
    End Function
    ''' <summary>
    ''' The ID comes from the record's "ContactTypeID" field through CInt, so that field must hold a
    ''' value CInt can convert.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As ContactTypesDataSet, ByVal dataRecord As IDataRecord) As Integer
        Return Fill(dataSet, CInt(dataRecord.Item("ContactTypeID")))
    End Function
    Public Overridable Function Fill(ByVal dataSet As ContactTypesDataSet, ByVal dataRecord As DataRow) As Integer
        Return Fill(dataSet, CInt(dataRecord.Item("ContactTypeID")))
    End Function
    ''' <summary>
    ''' Delegates to FillByContactTypeID. The not-found message is the "inex" resource formatted
    ''' with the table's display name from the "Tables" resources. The return value is 0 whether or
    ''' not a row was found.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As ContactTypesDataSet, ByVal contactTypeID As Int32) As Integer Implements IContactTypesDataAdapter.Fill
        If Not FillByContactTypeID(dataSet, contactTypeID) Then
            Throw New ContactTypesNotFoundException(String.Format(Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Contact Types")))
        End If
        Return 0
    End Function
    Public Overridable Function Fill(ByVal dataSet As ContactTypesDataSet) As Integer Implements IContactTypesDataAdapter.Fill
        ' Once GetFillParameters has been called, this overload no longer loads all rows. It loads
        ' only the row whose ID is in parameter 0, which must hold a value that parses as an
        ' integer. A missing row throws ContactTypesNotFoundException.
        If Not Me.fillDataParameters Is Nothing AndAlso Not Me.fillDataParameters(0).Value Is Nothing Then
            Call Me.Fill(dataSet, Integer.Parse(Me.fillDataParameters(0).Value.ToString()))
        Else
            Try
                ' InitializeMembers must run before the connection is taken, and the caller's set
                ' is assigned afterwards because InitializeMembers replaces ContactTypesSet.
                InitializeMembers()
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                ContactTypesSet = dataSet
                ' maxRows -1 means no limit. The row counter starts at 0 and only grows, so it
                ' never equals -1.
                LoadChildContacttypes(0, -1)
                ' Marks the loaded rows Unchanged, so they do not count as pending changes.
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
        End If
        Return 0
    End Function

    ''' <summary>
    ''' The row built here serves only as a key carrier. ScanByContactTypeID reads its
    ''' ContactTypeID, and if the key exists that same row is filled and added to the table. Returns
    ''' True when at least one row was loaded.
    ''' </summary>
    Public Overridable Function FillByContactTypeID(ByVal dataSet As ContactTypesDataSet, ByVal contactTypeID As Integer) As Boolean Implements IContactTypesDataAdapter.FillByContactTypeID

        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ContactTypesSet = dataSet
            rowContactTypes = ContactTypesSet.ContactTypes.NewContactTypesRow()
            rowContactTypes.ContactTypeID = contactTypeID
            LoadByContactTypeID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        ' RcdFound19 is still valid after Cleanup, because Cleanup only disposes the DataStore.
        If RcdFound19 = 0 Then
            Return False
        Else
            Return True
        End If
    End Function


    ''' <summary>
    ''' A set that is already a ContactTypesDataSet is filled in place with all rows.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IContactTypesDataAdapter.Fill
        ' For a plain DataSet, a typed set is filled and then merged into it. The typed overload
        ' still takes fillDataParameters into account, so a set fill parameter limits the merge to
        ' one row.
        ContactTypesSet = TryCast(dataSet, ContactTypesDataSet)
        If Not ContactTypesSet Is Nothing Then
            Return Fill(ContactTypesSet)
        Else
            ContactTypesSet = New ContactTypesDataSet()
            Me.Fill(ContactTypesSet)
            dataSet.Merge(ContactTypesSet)
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Rows are read in ContactTypeID order. The first startRow rows are skipped on the client,
    ''' then at most maxRows are added. With 10 rows, startRow 3 and maxRows 4, the 4th to 7th rows
    ''' are loaded. maxRows 0 adds none and a negative value adds all. A startRow past the end adds
    ''' none. Returns 0, not the row count.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As ContactTypesDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IContactTypesDataAdapter.FillPage
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ContactTypesSet = dataSet
            LoadChildContacttypes(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function
    Public Overridable Function GetRecordCount() As Integer Implements IContactTypesDataAdapter.GetRecordCount
        Dim oReturnValue As Int32
        Try
            InitializeMembers()
            oReturnValue = GetInternalRecordCount()
        Finally
            Cleanup()
        End Try
        Return oReturnValue
    End Function

    Private Function GetInternalRecordCount() As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        ' Counts the whole table, without regard to fill parameters or paging.
        cmContactTypesSelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [ContactTypes] ", False)
        ContactTypesSelect1 = cmContactTypesSelect1.FetchData()
        ' A NULL count is treated as 0.
        If ContactTypesSelect1.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = ContactTypesSelect1.GetInt32(0)
        End If
        ' The reader is closed here, before GetRecordCount's Cleanup disposes the store.
        ContactTypesSelect1.Close()
        Return recordCount
    End Function
    ''' <summary>
    ''' The same array is returned on every call, so a caller can set the Value of element 0.
    ''' Fill(ContactTypesSet) then parses that value with Integer.Parse on its ToString form.
    ''' </summary>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
        ' ContactTypeID
        If Me.fillDataParameters Is Nothing Then
            Dim parameter As New System.Data.SqlServerCe.SqlCeParameter("ContactTypeID", SqlDbType.Int)
            Me.fillDataParameters = New System.Data.SqlServerCe.SqlCeParameter() {parameter}
        End If
        Return Me.fillDataParameters
    End Function

    ''' <summary>
    ''' All changed rows are saved in one local transaction. Added rows are inserted, deleted rows
    ''' removed, and the rest updated. The set's changes are accepted only after Commit. Any
    ''' exception rolls back every row and is rethrown, which leaves the set's pending changes in
    ''' place. A set that is not a ContactTypesDataSet raises ArgumentException with the "nulldset"
    ''' message. Returns 0.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements IDataAdapter.Update, IContactTypesDataAdapter.Update
        InitializeMembers()
        ' TryCast gives Nothing for a plain DataSet, which leads to the ArgumentException branch.
        ContactTypesSet = TryCast(dataSet, ContactTypesDataSet)
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        If Not ContactTypesSet Is Nothing Then
            Try
                connDefault.BeginTransaction()
                For Each rowContactTypes2 As ContactTypesDataSet.ContactTypesRow In ContactTypesSet.ContactTypes
                    rowContactTypes = rowContactTypes2
                    If Deklarit.Data.Helpers.IsRowChanged(rowContactTypes) Then
                        ReadRowContacttypes()
                        If rowContactTypes.RowState = DataRowState.Added Then
                            InsertContacttypes()
                        Else
                            ' _Gxremove was set by ReadRowContacttypes for rows in the Deleted
                            ' state.
                            If _Gxremove Then
                                Delete()
                            Else
                                UpdateContacttypes()
                            End If
                        End If
                    End If
                Next
                connDefault.Commit()
                ' Runs only after a successful Commit, so a failed save keeps each row's state for
                ' another attempt.
                dataSet.AcceptChanges()

            Catch ex As Exception
                connDefault.Rollback()
                Throw ex
            Finally
                Cleanup()
            End Try
        Else
            ' Cleanup is called here because this branch never enters the Try block whose Finally
            ' would dispose the store.
            Cleanup()
            Throw New ArgumentException(resourceManager.GetString("nulldset"))
        End If
        Return 0
    End Function
    Private Sub LoadRowContacttypes()
        AddRowContacttypes()
    End Sub
    ''' <summary>
    ''' A Deleted row's current values cannot be read, so the working row is replaced by a clone of
    ''' its original version. That is where Delete takes the key from.
    ''' </summary>
    Private Sub ReadRowContacttypes()
        Gx_mode = Mode.FromRowState(rowContactTypes.RowState)
        If rowContactTypes.RowState <> DataRowState.Added Then
            ' Added rows have no Original version, so their current value is used instead.
            m__ContactTypesOriginal = rowContactTypes("ContactType", DataRowVersion.Original)
        Else
            m__ContactTypesOriginal = rowContactTypes("ContactType")
        End If
        _Gxremove = rowContactTypes.RowState = DataRowState.Deleted
        If Me._Gxremove Then
            rowContactTypes = CType(DataSetUtil.CloneOriginalDataRow(rowContactTypes), ContactTypesDataSet.ContactTypesRow)
        End If
    End Sub
    ''' <summary>
    ''' Looks up the working row's ContactTypeID and overwrites the row with the stored columns.
    ''' RcdFound19 is set to 1 or 0 depending on whether the key exists.
    ''' </summary>
    Private Sub GetByPrimaryKey()
        Dim dvCommand As Deklarit.Data.ReadWriteCommand
        Dim Found As IDataReader
        dvCommand = connDefault.GetNewCommand("SELECT [ContactTypeID], [ContactType] FROM [ContactTypes] WHERE [ContactTypeID] = ? ", False)
        ' Parameters are added only when the command has none yet, so a command that already
        ' carries them does not get a second set. The same check is used before every statement
        ' below.
        If dvCommand.IDbCommand.Parameters.Count = 0 Then
            'add parameters
            dvCommand.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ContactTypeID", System.Data.SqlDbType.Int))
        End If
        dvCommand.SetParameter(0, rowContactTypes("ContactTypeID"))
        Found = dvCommand.FetchData()
        If dvCommand.HasMoreRows Then
            RcdFound19 = 1
            rowContactTypes("ContactTypeID") = dsDefault.Db.GetInt32(Found, 0)
            rowContactTypes("ContactType") = dsDefault.Db.GetString(Found, 1)
            sMode19 = Gx_mode
            Gx_mode = StatementType.Select
            Gx_mode = sMode19
        Else
            RcdFound19 = 0
        End If
        Found.Close()
    End Sub

    ''' <summary>
    ''' The Updating event is raised before the parameters are read from the working row, so changes
    ''' a handler makes to e.Row reach the INSERT.
    ''' </summary>
    Private Sub InsertContacttypes()
        AfterConfirmContacttypes()
        Dim Insert As Deklarit.Data.ReadWriteCommand
        Insert = connDefault.GetNewCommand("INSERT INTO [ContactTypes] ([ContactTypeID], [ContactType]) VALUES (?, ?)", False)
        If Insert.IDbCommand.Parameters.Count = 0 Then
            'add parameters
            Insert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ContactTypeID", System.Data.SqlDbType.Int))
            Insert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ContactType", System.Data.SqlDbType.NVarChar, 50))
        End If
        Insert.ErrorMask = Insert.ErrorMask Or &H10
        Insert.SetParameter(0, rowContactTypes("ContactTypeID"))
        Insert.SetParameter(1, rowContactTypes("ContactType"))
        Insert.ExecuteStmt()
        ' A duplicate key ends the insert before the Updated event. The exception then reaches
        ' Update, which rolls back every row saved so far.
        If Insert.DupKey Then
            Throw New ContactTypesDuplicateKeyException(resourceManager.GetString("noupdate"))
        End If
        OnContactTypesUpdated(New ContactTypesEventArgs(rowContactTypes, System.Data.StatementType.Insert))
        EndLevelContacttypes()

    End Sub
    ''' <summary>
    ''' Only ContactType is written. The WHERE clause matches on the row's current ContactTypeID,
    ''' and as with inserts, the Updating event runs before the values are read.
    ''' </summary>
    Private Sub UpdateContacttypes()
        Dim Update As Deklarit.Data.ReadWriteCommand

        AfterConfirmContacttypes()
        Update = connDefault.GetNewCommand("UPDATE [ContactTypes] SET [ContactType]=?  WHERE [ContactTypeID] = ?", False)
        If Update.IDbCommand.Parameters.Count = 0 Then
            'add parameters
            Update.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ContactType", System.Data.SqlDbType.NVarChar, 50))
            Update.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ContactTypeID", System.Data.SqlDbType.Int))
        End If

        Update.SetParameter(0, rowContactTypes("ContactType"))
        Update.SetParameter(1, rowContactTypes("ContactTypeID"))
        Update.ExecuteStmt()
        OnContactTypesUpdated(New ContactTypesEventArgs(rowContactTypes, System.Data.StatementType.Update))
        EndLevelContacttypes()
    End Sub
    Private Sub Delete()
        ' The mode is forced to Delete before the Updating event, so handlers see Delete even
        ' though the working row is a clone.
        Gx_mode = StatementType.Delete
        AfterConfirmContacttypes()
        Dim deleteCommand As Deklarit.Data.ReadWriteCommand
        deleteCommand = connDefault.GetNewCommand("DELETE FROM [ContactTypes]  WHERE [ContactTypeID] = ?", False)
        If deleteCommand.IDbCommand.Parameters.Count = 0 Then
            'add parameters
            deleteCommand.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ContactTypeID", System.Data.SqlDbType.Int))
        End If
        deleteCommand.ErrorMask = deleteCommand.ErrorMask Or &H2
        deleteCommand.SetParameter(0, rowContactTypes("ContactTypeID"))
        deleteCommand.ExecuteStmt()
        ' A foreign key failure only becomes an exception when a Contacts row still refers to this
        ' ID. Otherwise the delete goes on and the Updated event is raised.
        If deleteCommand.ForeignKeyError Then
            CheckDeleteErrorsContacttypes()
        End If
        OnContactTypesUpdated(New ContactTypesEventArgs(rowContactTypes, System.Data.StatementType.Delete))
        rowContactTypes.Delete()
        sMode19 = Gx_mode
        Gx_mode = StatementType.Delete
        EndLevelContacttypes()
        Gx_mode = sMode19
    End Sub
    ''' <summary>
    ''' Any Contacts row with this ContactTypeID causes ContactsInvalidDeleteException, whose
    ''' message is the "del" resource formatted with "Contacts". The reader is closed before the
    ''' throw so it is not left open.
    ''' </summary>
    Private Sub CheckDeleteErrorsContacttypes()
        Dim Found As IDataReader
        Dim dvCommand As Deklarit.Data.ReadWriteCommand
        dvCommand = connDefault.GetNewCommand("SELECT [ContactGUID] FROM [Contacts] WHERE [ContactTypeID] = ? ", False)
        If dvCommand.IDbCommand.Parameters.Count = 0 Then
            'add parameters
            dvCommand.IDbCommand.Parameters.Add(New SqlCeParameter("ContactTypeID", SqlDbType.Int))
        End If
        dvCommand.SetParameter(0, rowContactTypes("ContactTypeID"))
        Found = dvCommand.FetchData()
        If dvCommand.HasMoreRows Then
            Found.Close()
            Throw New ContactsInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Contacts"))
        End If
        Found.Close()
    End Sub
    Private Sub EndLevelContacttypes()
        IsModified = 0
    End Sub
    ''' <summary>
    ''' startRow and maxRows are not used here. They are applied in LoadDataContacttypes.
    ''' </summary>
    Private Sub ScanByContactTypeID(ByVal startRow As Integer, ByVal maxRows As Integer)
        ' The key comes from the working row, so the caller must set ContactTypeID before this
        ' call. The query returns at most one row but keeps the ordered form used by the full
        ' scan.
        m_WhereString = " WHERE TM1.[ContactTypeID] = ?"
        Dim cmdbuff As String
        cmdbuff = "SELECT " + m_SelectString19 + "  FROM [ContactTypes] TM1" + m_WhereString + "  ORDER BY TM1.[ContactTypeID] "
        cmContactTypesSelect3 = connDefault.GetNewCommand(cmdbuff, False)
        If cmContactTypesSelect3.IDbCommand.Parameters.Count = 0 Then
            'add parameters
            cmContactTypesSelect3.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ContactTypeID", System.Data.SqlDbType.Int))
        End If
        cmContactTypesSelect3.SetParameter(0, rowContactTypes("ContactTypeID"))
        ContactTypesSelect3 = cmContactTypesSelect3.FetchData()
        ' Reset so that ScanLoadContacttypes alone decides whether a row was found.
        RcdFound19 = 0
        ScanLoadContacttypes()
    End Sub
    ''' <summary>
    ''' Selects the whole table in ContactTypeID order. That fixed order is what makes startRow
    ''' paging in LoadDataContacttypes repeatable.
    ''' </summary>
    Private Sub ScanStartContacttypes(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = ""
        Dim Cmdbuff As String
        Cmdbuff = "SELECT " + m_SelectString19 + "  FROM [ContactTypes] TM1" + m_WhereString + "  ORDER BY TM1.[ContactTypeID] "
        cmContactTypesSelect3 = connDefault.GetNewCommand(Cmdbuff, False)
        ' ScanLoadContacttypes checks HasMoreRows right after this FetchData, so the reader is
        ' treated as already on its first record.
        ContactTypesSelect3 = cmContactTypesSelect3.FetchData()
        RcdFound19 = 0
        ScanLoadContacttypes()
    End Sub

    Private Sub ScanNextContacttypes()
        cmContactTypesSelect3.HasMoreRows = ContactTypesSelect3.Read()
        RcdFound19 = 0
        ScanLoadContacttypes()
    End Sub
    ''' <summary>
    ''' Advances the reader without copying any values. It is used only to pass over the first
    ''' startRow records.
    ''' </summary>
    Private Sub SkipNextContacttypes()
        cmContactTypesSelect3.HasMoreRows = ContactTypesSelect3.Read()
        RcdFound19 = 0
        If cmContactTypesSelect3.HasMoreRows Then
            RcdFound19 = 1
        End If
    End Sub
    ''' <summary>
    ''' Copies columns 0 and 1 into the working row when the current position holds a record.
    ''' Otherwise RcdFound19 keeps the 0 its callers set.
    ''' </summary>
    Private Sub ScanLoadContacttypes()
        Gx_mode = StatementType.Select
        If cmContactTypesSelect3.HasMoreRows Then
            RcdFound19 = 1
            rowContactTypes("ContactTypeID") = dsDefault.Db.GetInt32(ContactTypesSelect3, 0)
            rowContactTypes("ContactType") = dsDefault.Db.GetString(ContactTypesSelect3, 1)
        End If
    End Sub
    Private Sub ScanEndContacttypes()
        ContactTypesSelect3.Close()
    End Sub
    ''' <summary>
    ''' Raised before each INSERT, UPDATE or DELETE, with the working row and the current mode.
    ''' </summary>
    Private Sub AfterConfirmContacttypes()
        OnContactTypesUpdating(New ContactTypesEventArgs(rowContactTypes, Gx_mode))
    End Sub

    Private Sub CreateNewRowContacttypes()
        rowContactTypes = ContactTypesSet.ContactTypes.NewContactTypesRow()
    End Sub
    ''' <summary>
    ''' BeginLoadData suspends constraints and index upkeep while the rows are added, and
    ''' EndLoadData turns them back on. EnforceConstraints is saved first and restored afterwards to
    ''' keep the caller's setting.
    ''' </summary>
    Private Sub LoadChildContacttypes(ByVal startRow As Integer, ByVal maxRows As Integer)
        CreateNewRowContacttypes()
        Dim enforceConstraints As Boolean = ContactTypesSet.EnforceConstraints
        ContactTypesSet.ContactTypes.BeginLoadData()
        ScanStartContacttypes(startRow, maxRows)
        LoadDataContacttypes(startRow, maxRows)
        ContactTypesSet.ContactTypes.EndLoadData()
        ContactTypesSet.EnforceConstraints = enforceConstraints
    End Sub
    ''' <summary>
    ''' Trace with IDs 1 to 10, startRow 2 and maxRows 3. The scan start loads ID 1, and two skips
    ''' move the reader to ID 3. IDs 3, 4 and 5 are added. The next read puts ID 6 into a fresh row,
    ''' which is not added because the counter reached 3.
    ''' </summary>
    Private Sub LoadDataContacttypes(ByVal startRow As Integer, ByVal maxRows As Integer)
        While RcdFound19 <> 0 AndAlso startRow > 0
            SkipNextContacttypes()
            startRow -= 1
        End While
        Dim grouped As Integer = 0
        If RcdFound19 <> 0 Then
            ScanLoadContacttypes()
            ' The counter is compared with <> rather than <, which is why a negative maxRows never
            ' stops the loop.
            While (RcdFound19 <> 0) AndAlso grouped <> maxRows
                grouped += 1
                LoadRowContacttypes()
                ' ScanLoadContacttypes writes into rowContactTypes, so a fresh row must be
                ' created after each add. Without it, the next read would overwrite the row just
                ' added to the table.
                CreateNewRowContacttypes()
                ScanNextContacttypes()
            End While
        End If

        ' The last ScanNextContacttypes past the end leaves RcdFound19 at 0. It is set back so
        ' that FillByContactTypeID reports a found row when at least one was loaded.
        If grouped > 0 Then
            RcdFound19 = 1
        End If
        ScanEndContacttypes()

    End Sub
    ''' <summary>
    ''' Unlike LoadChildContacttypes, this method creates no new row first, so the key row prepared
    ''' by FillByContactTypeID is the one filled and added.
    ''' </summary>
    Private Sub LoadByContactTypeID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim enforceConstraints As Boolean = ContactTypesSet.EnforceConstraints
        ContactTypesSet.ContactTypes.BeginLoadData()
        ScanByContactTypeID(startRow, maxRows)
        LoadDataContacttypes(startRow, maxRows)
        ContactTypesSet.ContactTypes.EndLoadData()
        ContactTypesSet.EnforceConstraints = enforceConstraints
    End Sub

    Private Sub AddRowContacttypes()
        ContactTypesSet.ContactTypes.AddContactTypesRow(rowContactTypes)
    End Sub

    ''' <summary>
    ''' Both raisers fire only when a handler is attached.
    ''' </summary>
    Private Sub OnContactTypesUpdated(ByVal e As ContactTypesEventArgs)
        If Not ContactTypesUpdatedEvent Is Nothing Then
            RaiseEvent ContactTypesUpdated(Me, e)
        End If
    End Sub
    Private Sub OnContactTypesUpdating(ByVal e As ContactTypesEventArgs)
        If Not ContactTypesUpdatingEvent Is Nothing Then
            RaiseEvent ContactTypesUpdating(Me, e)
        End If
    End Sub
    ''' <summary>
    ''' After this call the store can no longer be used, so every public method builds a new one
    ''' through InitializeMembers before touching the database.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub
    Private Sub Initialize()
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
        RcdFound19 = 0
        scmdbuf = ""
        recordCount = 0
        _Gxremove = False
        m__ContactTypesOriginal = New Object
        IsModified = 0
        m_WhereString = ""
        ' A transaction set explicitly on the adapter takes precedence. The thread slot is
        ' consulted only when none was set.
        If Transaction Is Nothing Then
            Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
        End If
    End Sub
    ''' <summary>
    ''' Row is the adapter's working row itself. Assigning Row only changes what this args object
    ''' returns; it does not change the row the adapter saves.
    ''' </summary>
    Public Class ContactTypesEventArgs
        Inherits System.EventArgs
        Private m_statementType As System.Data.StatementType
        Private m_dataRow As ContactTypesDataSet.ContactTypesRow
        Public Sub New(ByVal row As ContactTypesDataSet.ContactTypesRow, ByVal statementType As System.Data.StatementType)
            MyBase.New()
            m_dataRow = row
            m_statementType = statementType
        End Sub
        Public ReadOnly Property StatementType() As System.Data.StatementType
            Get
                Return m_statementType
            End Get
        End Property
        Public Property Row() As ContactTypesDataSet.ContactTypesRow
            Get
                Return m_dataRow
            End Get
            Set(ByVal Value As ContactTypesDataSet.ContactTypesRow)
                m_dataRow = Value
            End Set
        End Property
    End Class
    ''' <summary>
    ''' Raised by Fill(dataSet, contactTypeID) when no row has that key. The protected constructor
    ''' supports deserialization.
    ''' </summary>
    <Serializable()> Public Class ContactTypesNotFoundException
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
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class
    ''' <summary>
    ''' Thrown when an insert hits an existing ContactTypeID.
    ''' </summary>
    <Serializable()> Public Class ContactTypesDuplicateKeyException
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
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class
    ''' <summary>
    ''' Thrown when a Contacts row still refers to the contact type being deleted.
    ''' </summary>
    <Serializable()> Public Class ContactsInvalidDeleteException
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
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class
    ''' <summary>
    ''' Used by both the Updating and Updated events, with the adapter as sender.
    ''' </summary>
    Public Delegate Sub ContactTypesUpdateEventHandler(ByVal sender As System.Object, ByVal e As ContactTypesEventArgs)

End Class
End Namespace
