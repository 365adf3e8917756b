' Moves rows of the Phone table between a SQL Server Compact database and a typed PhoneDataSet
' through a Deklarit DataStore, in the manner of an IDataAdapter. Each public method that touches
' the database first runs InitializeMembers, which builds a fresh DataStore, and then runs
' Cleanup, which disposes it, so the DataStore lasts for a single call. Reads go from a Scan
' method, which opens the shared reader PhoneSelect5, through LoadDataPhone, which applies paging,
' into rows added to the data set. The shared field rowPhone is the row being loaded or written at
' each step. Update writes the changed rows inside one transaction and validates inserted and
' updated rows, raising PhoneUpdating before each statement and PhoneUpdated after it.
Option Strict Off
Imports System.Globalization
Imports Deklarit.Utils
Imports Deklarit.Data
Imports System.Data.SqlServerCe
Imports Deklarit.EnterpriseLibrary.Security


Namespace MPBF.SQLCE
Public Class PhoneDataAdapter
    Implements IDataAdapter, IPhoneDataAdapter

    ''' <summary>
    ''' The data set being filled or updated. InitializeMembers replaces it with a new empty one,
    ''' and each public method then points it at the caller's data set.
    ''' </summary>
    Private PhoneSet As PhoneDataSet
    'Transaction to be used in queries and updates
    Private daCurrentTransaction As IDbTransaction
    ''' <summary>
    ''' The row shared by the scan, load and write steps. Callers of the LoadBy methods must set it
    ''' first with the filter key, because the Scan methods read their parameter value from it.
    ''' </summary>
    Private rowPhone As PhoneDataSet.PhoneRow


    ''' <summary>
    ''' Created by GetFillParameters. When its single PhoneGUID parameter has a value, the
    ''' parameterless Fill(PhoneDataSet) loads only that row.
    ''' </summary>
    Private fillDataParameters() As SqlCeParameter


    ''' <summary>
    ''' Column list shared by every scan SELECT. Its order is the ordinal order 0 to 6 that
    ''' ScanLoadPhone reads back, so the two must change together.
    ''' </summary>
    Private ReadOnly m_SelectString54 As String = "TM1.[PhoneGUID], TM1.[PrimaryPhone], TM1.[PhoneNo], TM1.[PhoneExtension], TM1.[PhoneNotes], TM1.[ClientGUID], TM1.[PhoneTypeGUID]"

    ''' <summary>
    ''' 1 while the reader is on a row and 0 otherwise. FillByPhoneGUID turns the value left after a
    ''' load into its Boolean result.
    ''' </summary>
    Private RcdFound54 As Short
    Private IsModified As Short
    Private recordCount As Integer
    Private scmdbuf As String
    Private m_WhereString As String
    ''' <summary>
    ''' Set by ReadRowPhone for deleted rows. Update uses it to choose Delete over UpdatePhone.
    ''' </summary>
    Private _Gxremove As Boolean


    ''' <summary>
    ''' Created anew by InitializeMembers and disposed by Cleanup, so it serves only the public call
    ''' in progress.
    ''' </summary>
    Private dsDefault As Deklarit.Data.DataStore

    Private resourceManager As Resources.ResourceManager
    Private resourceManagerTables As Resources.ResourceManager
    Private connDefault As ReadWriteConnection
    Private cmPhoneSelect1 As ReadWriteCommand
    Private PhoneSelect1 As IDataReader
    Private cmPhoneSelect2 As ReadWriteCommand
    Private PhoneSelect2 As IDataReader
    Private cmPhoneSelect3 As ReadWriteCommand
    Private PhoneSelect3 As IDataReader
    ''' <summary>
    ''' Command and reader shared by all the scan methods. Only one scan can be open at a time, and
    ''' ScanEndPhone closes the reader at the end of each load.
    ''' </summary>
    Private cmPhoneSelect5 As ReadWriteCommand
    Private PhoneSelect5 As IDataReader


    Private Gx_mode As StatementType
    Private sMode54 As StatementType

    ''' <summary>
    ''' Values the row held before its pending change, cached by ReadRowPhone. Initialize resets
    ''' each one to a new placeholder object.
    ''' </summary>
    Private m__PrimaryPhoneOriginal As Object
    Private m__PhoneNoOriginal As Object
    Private m__PhoneExtensionOriginal As Object
    Private m__PhoneNotesOriginal As Object
    Private m__ClientGUIDOriginal As Object
    Private m__PhoneTypeGUIDOriginal As Object


    ''' <summary>
    ''' Must run before any database work. Initialize resets the per-call state and picks up a
    ''' thread transaction, then a new DataStore is created that Cleanup later disposes.
    ''' </summary>
    Private Sub InitializeMembers()
        PhoneSet = New PhoneDataSet
        Call Initialize()
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    End Sub

    Public Property Transaction() As IDbTransaction Implements IPhoneDataAdapter.Transaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property


    ''' <summary>
    ''' The setter discards its value and the getter always returns Passthrough.
    ''' </summary>
    Public Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)

        End Set
    End Property


    ''' <summary>
    ''' The setter discards its value and the getter always returns Ignore.
    ''' </summary>
    Public Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)

        End Set
    End Property

    ''' <summary>
    ''' Returns a new, empty mapping collection on every get, so mappings a caller adds are not
    ''' kept.
    ''' </summary>
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements IDataAdapter.TableMappings
        Get
            Return New System.Data.Common.DataTableMappingCollection
        End Get
    End Property


    ''' <summary>
    ''' Copies the tables the data set already has into an array. It reads no schema from the
    ''' database and does not use schemaType.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As SchemaType) As System.Data.DataTable() Implements IDataAdapter.FillSchema
        Dim tempTableArray(dataSet.Tables.Count - 1) As System.Data.DataTable
        dataSet.Tables.CopyTo(tempTableArray, 0)
        Return tempTableArray
    End Function


    ''' <summary>
    ''' Takes the PhoneGUID field of the record and fills that single row. It throws
    ''' PhoneNotFoundException when no row has that key.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As PhoneDataSet, ByVal dataRecord As IDataRecord) As Integer

        Return Fill(dataSet, CType(dataRecord("PhoneGUID"), Guid))

    End Function


    Public Overridable Function Fill(ByVal dataSet As PhoneDataSet, ByVal dataRecord As DataRow) As Integer

        Return Fill(dataSet, CType(dataRecord("PhoneGUID"), Guid))

    End Function

    ''' <summary>
    ''' Returns 0 on success. A missing row is reported only by PhoneNotFoundException, unlike
    ''' FillByPhoneGUID, which returns False.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As PhoneDataSet, ByVal phoneGUID As Guid) As Integer Implements IPhoneDataAdapter.Fill

        If (Not FillByPhoneGUID(dataSet, phoneGUID)) Then
            Throw New PhoneNotFoundException(String.Format(CultureInfo.InvariantCulture, _
                CType(resourceManager.GetString("inex"), String), _
                resourceManagerTables.GetString("Phone")))
        Else
            Return 0
        End If
    End Function


    ''' <summary>
    ''' When a PhoneGUID value was set through GetFillParameters, loads just that row and throws if
    ''' it is absent. Otherwise it loads the whole table. AcceptChanges marks the loaded rows
    ''' Unchanged, so a later Update does not write them back.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As PhoneDataSet) As Integer Implements IPhoneDataAdapter.Fill
        If (fillDataParameters IsNot Nothing) AndAlso fillDataParameters(0).Value IsNot Nothing Then
            Fill(dataSet, New Guid(fillDataParameters(0).Value.ToString))
        Else
            Try
                Me.InitializeMembers()

                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                Me.PhoneSet = dataSet
                ' Start row 0 and max rows -1 mean no rows are skipped and there is no limit,
                ' because the counter in LoadDataPhone never reaches -1.
                Me.LoadChildPhone(0, -1)
                dataSet.AcceptChanges()
            Finally
                Me.Cleanup()
            End Try

        End If
        Return 0
       
    End Function

    ''' <summary>
    ''' Returns True when a row with the key was found and added to the data set, and False
    ''' otherwise, without throwing.
    ''' </summary>
    Public Overridable Function FillByPhoneGUID(ByVal dataSet As PhoneDataSet, ByVal phoneGUID As Guid) As Boolean Implements IPhoneDataAdapter.FillByPhoneGUID
        Me.InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            Me.PhoneSet = dataSet
            ' This row only carries the key into ScanByPhoneGUID. It joins the table only if a
            ' matching record is loaded into it.
            rowPhone = PhoneSet.Phone.NewPhoneRow

            rowPhone.PhoneGUID = phoneGUID
            Me.LoadByPhoneGUID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Me.Cleanup()
        End Try
        If RcdFound54 = 0 Then Return False Else Return True

    End Function

    ''' <summary>
    ''' Loads every Phone row with the given phone type, ordered by PhoneGUID. It always returns 0,
    ''' whatever the number of rows.
    ''' </summary>
    Public Overridable Function FillByPhoneTypeGUID(ByVal dataSet As PhoneDataSet, ByVal phoneTypeGUID As Guid) As Integer Implements IPhoneDataAdapter.FillByPhoneTypeGUID
        Me.InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            Me.PhoneSet = dataSet
            rowPhone = PhoneSet.Phone.NewPhoneRow

            rowPhone.PhoneTypeGUID = phoneTypeGUID
            Me.LoadByPhoneTypeGUID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Me.Cleanup()
        End Try
        Return 0

    End Function

    ''' <summary>
    ''' Paging example: startRow 20 and maxRows 10 skip the first 20 matching rows in PhoneGUID
    ''' order and load the next 10. The skipping happens while reading, not in the SQL.
    ''' </summary>
    Public Overridable Function FillPageByPhoneTypeGUID(ByVal dataSet As PhoneDataSet, ByVal phoneTypeGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IPhoneDataAdapter.FillPageByPhoneTypeGUID
        Me.InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            Me.PhoneSet = dataSet
            rowPhone = PhoneSet.Phone.NewPhoneRow

            rowPhone.PhoneTypeGUID = phoneTypeGUID
            Me.LoadByPhoneTypeGUID(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Me.Cleanup()
        End Try
        Return 0

    End Function

    ''' <summary>
    ''' Counts the rows with the given phone type, using a DataStore of its own for the call.
    ''' </summary>
    Public Overridable Function GetRecordCountByPhoneTypeGUID(ByVal phoneTypeGUID As Guid) As Integer Implements IPhoneDataAdapter.GetRecordCountByPhoneTypeGUID
        Try
            Me.InitializeMembers()
            Return Me.GetInternalRecordCountByPhoneTypeGUID(phoneTypeGUID)
        Finally
            Me.Cleanup()
        End Try

    End Function
    Private Function GetInternalRecordCountByPhoneTypeGUID(ByVal phoneTypeGUID As Guid) As Integer

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        ' The SQL uses a positional ? marker. The parameter is added only when the command has
        ' none, so a command that already carries it does not get a second one.
        cmPhoneSelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Phone] WHERE [PhoneTypeGUID] = ? ", False)
        If cmPhoneSelect1.IDbCommand.Parameters.Count = 0 Then
            cmPhoneSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("PhoneTypeGUID", SqlDbType.UniqueIdentifier))
        End If

        cmPhoneSelect1.SetParameterGuid(0, phoneTypeGUID)

        PhoneSelect1 = cmPhoneSelect1.FetchData

        ' Maps a NULL aggregate to 0.
        If PhoneSelect1.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = PhoneSelect1.GetInt32(0)
        End If

        PhoneSelect1.Close()
        Return recordCount

    End Function

    ''' <summary>
    ''' Loads every Phone row of the given client, ordered by PhoneGUID, and always returns 0.
    ''' </summary>
    Public Overridable Function FillByClientGUID(ByVal dataSet As PhoneDataSet, ByVal clientGUID As Guid) As Integer Implements IPhoneDataAdapter.FillByClientGUID
        Me.InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            Me.PhoneSet = dataSet
            rowPhone = PhoneSet.Phone.NewPhoneRow

            rowPhone.ClientGUID = clientGUID
            Me.LoadByClientGUID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Me.Cleanup()
        End Try
        Return 0

    End Function

    Public Overridable Function FillPageByClientGUID(ByVal dataSet As PhoneDataSet, ByVal clientGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IPhoneDataAdapter.FillPageByClientGUID
        Me.InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            Me.PhoneSet = dataSet
            rowPhone = PhoneSet.Phone.NewPhoneRow

            rowPhone.ClientGUID = clientGUID
            Me.LoadByClientGUID(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Me.Cleanup()
        End Try
        Return 0

    End Function

    ''' <summary>
    ''' Counts the rows that belong to the given client, using a DataStore of its own for the call.
    ''' </summary>
    Public Overridable Function GetRecordCountByClientGUID(ByVal clientGUID As Guid) As Integer Implements IPhoneDataAdapter.GetRecordCountByClientGUID
        Try
            Me.InitializeMembers()
            Return Me.GetInternalRecordCountByClientGUID(clientGUID)
        Finally
            Me.Cleanup()
        End Try

    End Function
    Private Function GetInternalRecordCountByClientGUID(ByVal clientGUID As Guid) As Integer

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        cmPhoneSelect2 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Phone] WHERE [ClientGUID] = ? ", False)
        If cmPhoneSelect2.IDbCommand.Parameters.Count = 0 Then
            cmPhoneSelect2.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
        End If

        cmPhoneSelect2.SetParameterGuid(0, clientGUID)

        PhoneSelect2 = cmPhoneSelect2.FetchData

        If PhoneSelect2.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = PhoneSelect2.GetInt32(0)
        End If

        PhoneSelect2.Close()
        Return recordCount

    End Function

    ''' <summary>
    ''' IDataAdapter entry point. A PhoneDataSet is filled directly. Any other data set gets a
    ''' temporary PhoneDataSet, which is filled and then merged into it; both paths return 0.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements IDataAdapter.Fill, IPhoneDataAdapter.Fill
        PhoneSet = TryCast(dataSet, PhoneDataSet)
        If PhoneSet IsNot Nothing Then
            Return Fill(PhoneSet)
        Else
            PhoneSet = New PhoneDataSet
            Fill(PhoneSet)
            dataSet.Merge(PhoneSet)
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Loads one page of the whole table. For example, startRow 0 and maxRows 50 load the first 50
    ''' rows in PhoneGUID order.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As PhoneDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IPhoneDataAdapter.FillPage
        Me.InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            Me.PhoneSet = dataSet
            Me.LoadChildPhone(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Me.Cleanup()
        End Try
        Return 0

    End Function

    ''' <summary>
    ''' Counts all Phone rows, using a DataStore of its own for the call.
    ''' </summary>
    Public Overridable Function GetRecordCount() As Integer Implements IPhoneDataAdapter.GetRecordCount
        Try
            Me.InitializeMembers()
            Return Me.GetInternalRecordCount()
        Finally
            Me.Cleanup()
        End Try

    End Function
    Private Function GetInternalRecordCount() As Integer

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        ' Has no WHERE clause and so needs no parameter.
        cmPhoneSelect3 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Phone] ", False)

        PhoneSelect3 = cmPhoneSelect3.FetchData

        If PhoneSelect3.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = PhoneSelect3.GetInt32(0)
        End If

        PhoneSelect3.Close()
        Return recordCount

    End Function


    ''' <summary>
    ''' Creates one PhoneGUID parameter on first use and returns the same array on later calls. A
    ''' value the caller sets on it is therefore seen by Fill(PhoneDataSet).
    ''' </summary>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
        If (fillDataParameters Is Nothing) Then
            Dim prm As New SqlCeParameter("PhoneGUID", SqlDbType.UniqueIdentifier)
            fillDataParameters = New SqlCeParameter() {prm}
        End If
        Return fillDataParameters
    End Function


    ''' <summary>
    ''' Writes every changed row of a PhoneDataSet in one transaction. Added rows are inserted,
    ''' deleted rows are deleted, and other changed rows are updated. Any exception rolls back the
    ''' transaction and is thrown again, leaving the row states as they were. On success,
    ''' AcceptChanges runs only after Commit.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements IDataAdapter.Update, IPhoneDataAdapter.Update
        Me.InitializeMembers()

        ' A null dataSet reaches the ArgumentException below, and so does a data set of another
        ' type, which this cast turns into Nothing.
        PhoneSet = TryCast(dataSet, PhoneDataSet)
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        If (Not PhoneSet Is Nothing) Then
            Try
                connDefault.BeginTransaction()
                ' rowPhone is a field, so the loop puts each row where ReadRowPhone, InsertPhone,
                ' UpdatePhone and Delete read it.
                For Each rowPhone In PhoneSet.Phone
                    If Helpers.IsRowChanged(rowPhone) Then
                        ' Must run before the write. It sets Gx_mode and _Gxremove, and for a
                        ' deleted row it swaps rowPhone for a readable copy.
                        Call Me.ReadRowPhone()

                        If rowPhone.RowState = DataRowState.Added Then
                            Call Me.InsertPhone()
                        Else
                            If _Gxremove Then
                                Call Me.Delete()
                            Else
                                Call Me.UpdatePhone()
                            End If
                        End If
                    End If
                Next rowPhone
                connDefault.Commit()
                ' The changes in the data set are accepted after the transaction is committed.
                dataSet.AcceptChanges()
            Catch e As Exception
                connDefault.Rollback()
                Throw e
            Finally
                Me.Cleanup()

            End Try
        Else
            ' Covers a null data set or one of another type. The DataStore is disposed before the
            ' exception is thrown.
            Cleanup()
            Throw New System.ArgumentException(resourceManager.GetString("nulldset"))
        End If
       
        Return 0
    End Function


    ''' <summary>
    ''' Adds the row now in rowPhone to the table. LoadDataPhone calls it once for each record it
    ''' loads.
    ''' </summary>
    Private Sub LoadRowPhone()
        Call Me.AddRowPhone()
    End Sub

    ''' <summary>
    ''' Only rows that are not Added have an Original version, so Added rows cache their current
    ''' values instead. A deleted row's fields can be read only through its original version.
    ''' rowPhone is therefore replaced by a clone of the original values, and Delete reads the key
    ''' from that clone.
    ''' </summary>
    Private Sub ReadRowPhone()

        Gx_mode = Mode.FromRowState(rowPhone.RowState)
        If rowPhone.RowState <> DataRowState.Added Then
            Me.m__PrimaryPhoneOriginal = rowPhone("PrimaryPhone", DataRowVersion.Original)
            Me.m__PhoneNoOriginal = rowPhone("PhoneNo", DataRowVersion.Original)
            Me.m__PhoneExtensionOriginal = rowPhone("PhoneExtension", DataRowVersion.Original)
            Me.m__PhoneNotesOriginal = rowPhone("PhoneNotes", DataRowVersion.Original)
            Me.m__ClientGUIDOriginal = rowPhone("ClientGUID", DataRowVersion.Original)
            Me.m__PhoneTypeGUIDOriginal = rowPhone("PhoneTypeGUID", DataRowVersion.Original)
        Else
            Me.m__PrimaryPhoneOriginal = rowPhone("PrimaryPhone")
            Me.m__PhoneNoOriginal = rowPhone("PhoneNo")
            Me.m__PhoneExtensionOriginal = rowPhone("PhoneExtension")
            Me.m__PhoneNotesOriginal = rowPhone("PhoneNotes")
            Me.m__ClientGUIDOriginal = rowPhone("ClientGUID")
            Me.m__PhoneTypeGUIDOriginal = rowPhone("PhoneTypeGUID")
        End If

        _Gxremove = rowPhone.RowState = DataRowState.Deleted

        If _Gxremove Then
            rowPhone = DirectCast(DataSetUtil.CloneOriginalDataRow(rowPhone), PhoneDataSet.PhoneRow)
        End If

    End Sub
    ''' <summary>
    ''' Runs before any insert or update. It rejects Guid.Empty in the key and in the two reference
    ''' columns, throwing EmptyNotAllowedException with the column named in the message.
    ''' </summary>
    Private Sub CheckExtendedTablePhone()
        If Guid.Empty.Equals(rowPhone.PhoneGUID) Then
            Throw New Deklarit.EmptyNotAllowedException(String.Format(CType(resourceManager.GetString("notnullempty"), String), "Phone GUID"))
        End If
        If Guid.Empty.Equals(rowPhone.ClientGUID) Then
            Throw New Deklarit.EmptyNotAllowedException(String.Format(CType(resourceManager.GetString("notnullempty"), String), "Client GUID"))
        End If
        If Guid.Empty.Equals(rowPhone.PhoneTypeGUID) Then
            Throw New Deklarit.EmptyNotAllowedException(String.Format(CType(resourceManager.GetString("notnullempty"), String), "Phone Type GUID"))
        End If

    End Sub
    ''' <summary>
    ''' Runs after a foreign-key error to find which reference failed. A missing Client gives
    ''' ClientForeignKeyNotFoundException, and a missing phone type gives
    ''' PhoneTypeForeignKeyNotFoundException. If both rows exist, it throws the generic
    ''' ForeignKeyNotFoundException, so this method always ends in an exception.
    ''' </summary>
    Private Sub CheckIntegrityErrorsPhone()
        Dim dataReader As IDataReader
        Dim cmChecker As ReadWriteCommand
        cmChecker = connDefault.GetNewCommand("SELECT [ClientGUID] FROM [Client] WHERE [ClientGUID] = ? ", False)
        If cmChecker.IDbCommand.Parameters.Count = 0 Then
            cmChecker.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
        End If
        cmChecker.SetParameterGuid(0, rowPhone("ClientGUID"))
        dataReader = cmChecker.FetchData
        ' HasMoreRows tells whether the fetch found a row. The reader is closed before throwing so
        ' it is not left open.
        If Not cmChecker.HasMoreRows Then
            dataReader.Close()
            Throw New ClientForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, _
                CType(resourceManager.GetString("inex"), String), _
                resourceManagerTables.GetString("Client")))
        End If
        dataReader.Close()

        cmChecker = connDefault.GetNewCommand("SELECT [PhoneTypeGUID] FROM [PhoneType] WHERE [PhoneTypeGUID] = ? ", False)
        If cmChecker.IDbCommand.Parameters.Count = 0 Then
            cmChecker.IDbCommand.Parameters.Add(New SqlCeParameter("PhoneTypeGUID", SqlDbType.UniqueIdentifier))
        End If
        cmChecker.SetParameterGuid(0, rowPhone("PhoneTypeGUID"))
        dataReader = cmChecker.FetchData
        If Not cmChecker.HasMoreRows Then
            dataReader.Close()
            Throw New PhoneTypeForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, _
                CType(resourceManager.GetString("inex"), String), _
                resourceManagerTables.GetString("Phone Type")))
        End If
        dataReader.Close()
        Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))

    End Sub

''' <summary>
''' Reads the row whose key is in rowPhone from the database, overwrites its columns, and sets
''' RcdFound54 to 1 or 0.
''' </summary>
Private Sub GetByPrimaryKey()
        Dim dataReader As IDataReader
Dim cmGet As ReadWriteCommand


        ' The column order here is the ordinal order 0 to 6 read below.
        cmGet = connDefault.GetNewCommand("SELECT [PhoneGUID], [PrimaryPhone], [PhoneNo], [PhoneExtension], [PhoneNotes], [ClientGUID], [PhoneTypeGUID] FROM [Phone] WHERE [PhoneGUID] = ? ", False)
        If cmGet.IDbCommand.Parameters.Count = 0 Then
            cmGet.IDbCommand.Parameters.Add(New SqlCeParameter("PhoneGUID", SqlDbType.UniqueIdentifier))
        End If
        cmGet.SetParameterGuid(0, rowPhone("PhoneGUID"))
        dataReader = cmGet.FetchData
        If cmGet.HasMoreRows Then
            RcdFound54 = 1
            rowPhone("PhoneGUID") = dsDefault.Db.GetGuidNE(dataReader, 0)
            rowPhone("PrimaryPhone") = dsDefault.Db.GetBoolean(dataReader, 1)
            rowPhone("PhoneNo") = dsDefault.Db.GetString(dataReader, 2)
            rowPhone("PhoneExtension") = dsDefault.Db.GetString(dataReader, 3)
            rowPhone("PhoneNotes") = dsDefault.Db.GetString(dataReader, 4)
            rowPhone("ClientGUID") = dsDefault.Db.GetGuidNE(dataReader, 5)
            rowPhone("PhoneTypeGUID") = dsDefault.Db.GetGuidNE(dataReader, 6)
            sMode54 = Gx_mode
            Gx_mode = StatementType.Select
            Gx_mode = sMode54
        Else
            RcdFound54 = 0
        End If
        dataReader.Close()
    End Sub

''' <summary>
''' Steps in order: validate the GUIDs, raise PhoneUpdating, run the INSERT, check the error flags,
''' then raise PhoneUpdated. An exception from a PhoneUpdating handler stops the write, and Update
''' then rolls back.
''' </summary>
Private Sub InsertPhone()
       
        Call Me.CheckExtendedTablePhone()
        Me.AfterConfirmPhone()
        Dim cmUpdate As ReadWriteCommand
        ' The parameters are added in the order of the seven ? markers, because they bind by
        ' position.
        cmUpdate = connDefault.GetNewCommand("INSERT INTO [Phone] ([PhoneGUID], [PrimaryPhone], [PhoneNo], [PhoneExtension], [PhoneNotes], [ClientGUID], [PhoneTypeGUID]) VALUES (?, ?, ?, ?, ?, ?, ?)", False)
        If cmUpdate.IDbCommand.Parameters.Count = 0 Then
            cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("PhoneGUID", SqlDbType.UniqueIdentifier))
            cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("PrimaryPhone", SqlDbType.Bit))
            ' PhoneNo and PhoneExtension are bound as NVarChar of length 15, and PhoneNotes as
            ' NText.
            cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("PhoneNo", SqlDbType.NVarChar, 15))
            cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("PhoneExtension", SqlDbType.NVarChar, 15))
            cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("PhoneNotes", SqlDbType.NText))
            cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
            cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("PhoneTypeGUID", SqlDbType.UniqueIdentifier))
        End If
        ' Widens the mask to foreign-key and duplicate-key errors. Their outcome is read from
        ' DupKey and ForeignKeyError after ExecuteStmt.
        cmUpdate.ErrorMask = cmUpdate.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKey
        cmUpdate.ErrorMask = cmUpdate.ErrorMask Or Deklarit.Data.ErrorMask.DuplicateKey
        cmUpdate.SetParameterGuid(0, rowPhone("PhoneGUID"))
        cmUpdate.SetParameter(1, rowPhone("PrimaryPhone"))
        cmUpdate.SetParameter(2, rowPhone("PhoneNo"))
        cmUpdate.SetParameter(3, rowPhone("PhoneExtension"))
        cmUpdate.SetParameter(4, rowPhone("PhoneNotes"))
        cmUpdate.SetParameterGuid(5, rowPhone("ClientGUID"))
        cmUpdate.SetParameterGuid(6, rowPhone("PhoneTypeGUID"))
        cmUpdate.ExecuteStmt()
        ' A duplicate PhoneGUID becomes PhoneDuplicateKeyException, which rolls back the whole
        ' Update.
        If cmUpdate.DupKey Then
            Throw New PhoneDuplicateKeyException(resourceManager.GetString("noupdate"))
        End If
        ' CheckIntegrityErrorsPhone always throws, so PhoneUpdated is not raised for a row with a
        ' failed reference.
        If cmUpdate.ForeignKeyError Then
            CheckIntegrityErrorsPhone()
        End If
        Me.OnPhoneUpdated(New PhoneEventArgs(rowPhone, StatementType.Insert))
        Me.EndLevelPhone()
    End Sub

''' <summary>
''' Follows the same flow as InsertPhone. Only foreign-key errors are added to the mask here.
''' </summary>
Private Sub UpdatePhone()
        Call Me.CheckExtendedTablePhone()
        Me.AfterConfirmPhone()

        Dim cmUpdate As ReadWriteCommand
        ' PhoneGUID is bound last, at position 6, to match the WHERE marker. The key itself is
        ' never changed by this statement.
        cmUpdate = connDefault.GetNewCommand("UPDATE [Phone] SET [PrimaryPhone]=?, [PhoneNo]=?, [PhoneExtension]=?, [PhoneNotes]=?, [ClientGUID]=?, [PhoneTypeGUID]=?  WHERE [PhoneGUID] = ?", False)
        If cmUpdate.IDbCommand.Parameters.Count = 0 Then
            cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("PrimaryPhone", SqlDbType.Bit))
            cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("PhoneNo", SqlDbType.NVarChar, 15))
            cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("PhoneExtension", SqlDbType.NVarChar, 15))
            cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("PhoneNotes", SqlDbType.NText))
            cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
            cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("PhoneTypeGUID", SqlDbType.UniqueIdentifier))
            cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("PhoneGUID", SqlDbType.UniqueIdentifier))
        End If
        cmUpdate.ErrorMask = cmUpdate.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKey
        ' Parameter positions 0 to 5 follow the SET list order.
        cmUpdate.SetParameter(0, rowPhone("PrimaryPhone"))
        cmUpdate.SetParameter(1, rowPhone("PhoneNo"))
        cmUpdate.SetParameter(2, rowPhone("PhoneExtension"))
        cmUpdate.SetParameter(3, rowPhone("PhoneNotes"))
        cmUpdate.SetParameterGuid(4, rowPhone("ClientGUID"))
        cmUpdate.SetParameterGuid(5, rowPhone("PhoneTypeGUID"))
        cmUpdate.SetParameterGuid(6, rowPhone("PhoneGUID"))
        cmUpdate.ExecuteStmt()
        If cmUpdate.ForeignKeyError Then
            CheckIntegrityErrorsPhone()
        End If
        Me.OnPhoneUpdated(New PhoneEventArgs(rowPhone, StatementType.Update))
        Me.EndLevelPhone()

    End Sub

''' <summary>
''' Gx_mode is set to Delete before PhoneUpdating is raised, so handlers see a delete. rowPhone here
''' is the copy of original values made by ReadRowPhone.
''' </summary>
Private Sub Delete()
        Gx_mode = StatementType.Delete
        Me.AfterConfirmPhone()
        Dim cmUpdate As ReadWriteCommand
        cmUpdate = connDefault.GetNewCommand("DELETE FROM [Phone]  WHERE [PhoneGUID] = ?", False)
        If cmUpdate.IDbCommand.Parameters.Count = 0 Then
            cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("PhoneGUID", SqlDbType.UniqueIdentifier))
        End If
        cmUpdate.ErrorMask = cmUpdate.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKey
        ' The key comes from the original version of the row, which a deleted row still holds.
        cmUpdate.SetParameterGuid(0, rowPhone("PhoneGUID"))
        cmUpdate.ExecuteStmt()
        Me.OnPhoneUpdated(New PhoneEventArgs(rowPhone, StatementType.Delete))
        rowPhone.Delete()
        sMode54 = Gx_mode
        Gx_mode = StatementType.Delete
        Me.EndLevelPhone()
        Gx_mode = sMode54
    End Sub

    Private Sub EndLevelPhone()
        IsModified = 0
    End Sub

    ''' <summary>
    ''' Binds the key taken from rowPhone, opens PhoneSelect5 and loads the first record through
    ''' ScanLoadPhone. startRow and maxRows are not used here; LoadDataPhone applies them.
    ''' </summary>
    Private Sub ScanByPhoneGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

        Dim PhoneScanCmd As String

        m_WhereString = " WHERE TM1.[PhoneGUID] = ?"

        ' ORDER BY PhoneGUID gives paging a stable order from call to call.
        PhoneScanCmd = "SELECT " + m_SelectString54 + "  FROM [Phone] TM1" + m_WhereString + "  ORDER BY TM1.[PhoneGUID] "

        ' Create the scan select command 
        ' set the connected tables
        cmPhoneSelect5 = connDefault.GetNewCommand(PhoneScanCmd, False)
        If cmPhoneSelect5.IDbCommand.Parameters.Count = 0 Then
            cmPhoneSelect5.IDbCommand.Parameters.Add(New SqlCeParameter("PhoneGUID", SqlDbType.UniqueIdentifier))
        End If
        cmPhoneSelect5.SetParameterGuid(0, rowPhone("PhoneGUID"))

        PhoneSelect5 = cmPhoneSelect5.FetchData
        RcdFound54 = 0
        Call ScanLoadPhone()

    End Sub

    ''' <summary>
    ''' Works like ScanByPhoneGUID, but filters on the PhoneTypeGUID set in rowPhone.
    ''' </summary>
    Private Sub ScanByPhoneTypeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

        Dim PhoneScanCmd As String

        m_WhereString = " WHERE TM1.[PhoneTypeGUID] = ?"

        PhoneScanCmd = "SELECT " + m_SelectString54 + "  FROM [Phone] TM1" + m_WhereString + "  ORDER BY TM1.[PhoneGUID] "

        ' Create the scan select command 
        ' set the connected tables
        cmPhoneSelect5 = connDefault.GetNewCommand(PhoneScanCmd, False)
        If cmPhoneSelect5.IDbCommand.Parameters.Count = 0 Then
            cmPhoneSelect5.IDbCommand.Parameters.Add(New SqlCeParameter("PhoneTypeGUID", SqlDbType.UniqueIdentifier))
        End If
        cmPhoneSelect5.SetParameterGuid(0, rowPhone("PhoneTypeGUID"))

        PhoneSelect5 = cmPhoneSelect5.FetchData
        RcdFound54 = 0
        Call ScanLoadPhone()

    End Sub

    ''' <summary>
    ''' Works like ScanByPhoneGUID, but filters on the ClientGUID set in rowPhone.
    ''' </summary>
    Private Sub ScanByClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

        Dim PhoneScanCmd As String

        m_WhereString = " WHERE TM1.[ClientGUID] = ?"

        PhoneScanCmd = "SELECT " + m_SelectString54 + "  FROM [Phone] TM1" + m_WhereString + "  ORDER BY TM1.[PhoneGUID] "

        ' Create the scan select command 
        ' set the connected tables
        cmPhoneSelect5 = connDefault.GetNewCommand(PhoneScanCmd, False)
        If cmPhoneSelect5.IDbCommand.Parameters.Count = 0 Then
            cmPhoneSelect5.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
        End If
        cmPhoneSelect5.SetParameterGuid(0, rowPhone("ClientGUID"))

        PhoneSelect5 = cmPhoneSelect5.FetchData
        RcdFound54 = 0
        Call ScanLoadPhone()

    End Sub

    ''' <summary>
    ''' Scans the whole table. m_WhereString is empty, so the text is the column list FROM [Phone]
    ''' TM1 ORDER BY TM1.[PhoneGUID].
    ''' </summary>
    Private Sub ScanStartPhone(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim PhoneScanCmd As String

        m_WhereString = ""

        PhoneScanCmd = "SELECT " + m_SelectString54 + "  FROM [Phone] TM1" + m_WhereString + "  ORDER BY TM1.[PhoneGUID] "

        ' Create the scan select command 
        ' set the connected tables

        cmPhoneSelect5 = connDefault.GetNewCommand(PhoneScanCmd, False)
        PhoneSelect5 = cmPhoneSelect5.FetchData
        RcdFound54 = 0
        Call ScanLoadPhone()

    End Sub

    ''' <summary>
    ''' Advances the reader and copies the new record into rowPhone. RcdFound54 stays at 0 once the
    ''' reader runs out.
    ''' </summary>
    Private Sub ScanNextPhone()
        cmPhoneSelect5.HasMoreRows = PhoneSelect5.Read
        RcdFound54 = 0
        Call ScanLoadPhone()
    End Sub

    ''' <summary>
    ''' Advances the reader without copying any values. LoadDataPhone uses it to pass over the rows
    ''' before a page.
    ''' </summary>
    Private Sub SkipNextPhone()
        cmPhoneSelect5.HasMoreRows = PhoneSelect5.Read
        RcdFound54 = 0
        If cmPhoneSelect5.HasMoreRows Then
            RcdFound54 = 1
        End If

    End Sub


    ''' <summary>
    ''' Copies the current reader record into rowPhone by ordinal. When there is no record, rowPhone
    ''' and RcdFound54 are left unchanged.
    ''' </summary>
    Private Sub ScanLoadPhone()
        Gx_mode = StatementType.Select
        If cmPhoneSelect5.HasMoreRows Then
            RcdFound54 = 1
            rowPhone("PhoneGUID") = dsDefault.Db.GetGuidNE(PhoneSelect5, 0)
            rowPhone("PrimaryPhone") = dsDefault.Db.GetBoolean(PhoneSelect5, 1)
            rowPhone("PhoneNo") = dsDefault.Db.GetString(PhoneSelect5, 2)
            rowPhone("PhoneExtension") = dsDefault.Db.GetString(PhoneSelect5, 3)
            rowPhone("PhoneNotes") = dsDefault.Db.GetString(PhoneSelect5, 4)
            rowPhone("ClientGUID") = dsDefault.Db.GetGuidNE(PhoneSelect5, 5)
            rowPhone("PhoneTypeGUID") = dsDefault.Db.GetGuidNE(PhoneSelect5, 6)
        End If

    End Sub

    ''' <summary>
    ''' Closes the scan reader. LoadDataPhone calls it at the end of every load.
    ''' </summary>
    Private Sub ScanEndPhone()
        PhoneSelect5.Close()
    End Sub

    ''' <summary>
    ''' Raises PhoneUpdating with the current row and the statement type held in Gx_mode.
    ''' </summary>
    Private Sub AfterConfirmPhone()
        OnPhoneUpdating(New PhoneEventArgs(rowPhone, Gx_mode))
    End Sub

    Private Sub CreateNewRowPhone()
        rowPhone = PhoneSet.Phone.NewPhoneRow
    End Sub

    ''' <summary>
    ''' Loads the whole table or one page of it. BeginLoadData suspends notifications, index upkeep
    ''' and constraints while rows are added. The data set's EnforceConstraints value is put back
    ''' afterwards.
    ''' </summary>
    Private Sub LoadChildPhone(ByVal startRow As Integer, ByVal maxRows As Integer)
        Call Me.CreateNewRowPhone()
        Dim curConstraints As Boolean = PhoneSet.EnforceConstraints
        PhoneSet.Phone.BeginLoadData()
        Call Me.ScanStartPhone(startRow, maxRows)
        Call Me.LoadDataPhone(startRow, maxRows)
        PhoneSet.Phone.EndLoadData()
        PhoneSet.EnforceConstraints = curConstraints
    End Sub

    ''' <summary>
    ''' Example with 10 rows, startRow 2 and maxRows 3: the scan has already loaded the first row,
    ''' two SkipNextPhone calls move to the third row, ScanLoadPhone copies it, and the loop adds
    ''' rows 3, 4 and 5 before stopping at count 3. With maxRows -1 all remaining rows load, and
    ''' with 0 none load. A startRow past the last row leaves RcdFound54 at 0 and loads nothing.
    ''' </summary>
    Private Sub LoadDataPhone(ByVal startRow As Integer, ByVal maxRows As Integer)
        While RcdFound54 <> 0 AndAlso startRow > 0
            startRow = startRow - 1
            Call SkipNextPhone()
        End While
        Dim count As Integer = 0
        If RcdFound54 <> 0 Then
            ' This reload is needed because SkipNextPhone moves the reader without copying values
            ' into rowPhone.
            Call ScanLoadPhone()
            While RcdFound54 <> 0 AndAlso count <> maxRows

                count = count + 1
                Call LoadRowPhone()
                ' Each record needs a fresh row, because the previous row now belongs to the
                ' table.
                CreateNewRowPhone()
                Call ScanNextPhone()
            End While
        End If
        ' The loop can exit with RcdFound54 at 0 when the reader runs out. Setting it back to 1
        ' when any row was loaded lets FillByPhoneGUID report a find.
        If count > 0 Then
            RcdFound54 = 1
        End If
        Call ScanEndPhone()
    End Sub

    ''' <summary>
    ''' The caller must already have set rowPhone with the PhoneGUID to look for.
    ''' </summary>
    Private Sub LoadByPhoneGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

        Dim curConstraints As Boolean = PhoneSet.EnforceConstraints
        PhoneSet.Phone.BeginLoadData()

        Call Me.ScanByPhoneGUID(startRow, maxRows)
        Call Me.LoadDataPhone(startRow, maxRows)
        PhoneSet.Phone.EndLoadData()
        PhoneSet.EnforceConstraints = curConstraints

    End Sub

    ''' <summary>
    ''' The caller must already have set rowPhone with the ClientGUID to filter on.
    ''' </summary>
    Private Sub LoadByClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

        Dim curConstraints As Boolean = PhoneSet.EnforceConstraints
        PhoneSet.Phone.BeginLoadData()

        Call Me.ScanByClientGUID(startRow, maxRows)
        Call Me.LoadDataPhone(startRow, maxRows)
        PhoneSet.Phone.EndLoadData()
        PhoneSet.EnforceConstraints = curConstraints

    End Sub

    ''' <summary>
    ''' The caller must already have set rowPhone with the PhoneTypeGUID to filter on.
    ''' </summary>
    Private Sub LoadByPhoneTypeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

        Dim curConstraints As Boolean = PhoneSet.EnforceConstraints
        PhoneSet.Phone.BeginLoadData()

        Call Me.ScanByPhoneTypeGUID(startRow, maxRows)
        Call Me.LoadDataPhone(startRow, maxRows)
        PhoneSet.Phone.EndLoadData()
        PhoneSet.EnforceConstraints = curConstraints

    End Sub

    Private Sub AddRowPhone()
        PhoneSet.Phone.AddPhoneRow(rowPhone)
    End Sub


    '*******************************************************
    '**************** UpdatedEvent *************************
    '*******************************************************

    Public Event PhoneUpdated As PhoneUpdateEventHandler

    ''' <summary>
    ''' Raised only when a handler is attached. It fires after each statement runs but before the
    ''' transaction commits, so a handler that throws still causes a rollback.
    ''' </summary>
    Private Sub OnPhoneUpdated(ByVal e As PhoneEventArgs)
        If Not PhoneUpdatedEvent Is Nothing Then
            RaiseEvent PhoneUpdated(Me, e)
        End If
    End Sub

    '*******************************************************
    '**************** UpdatingEvent *************************
    '*******************************************************

    Public Event PhoneUpdating As PhoneUpdateEventHandler

    ''' <summary>
    ''' Raised before each INSERT, UPDATE or DELETE, so handlers see the row before it is written.
    ''' </summary>
    Private Sub OnPhoneUpdating(ByVal e As PhoneEventArgs)
        If Not PhoneUpdatingEvent Is Nothing Then
            RaiseEvent PhoneUpdating(Me, e)
        End If
    End Sub


    ''' <summary>
    ''' Carries the affected row and statement type to the PhoneUpdating and PhoneUpdated handlers.
    ''' Row can be replaced by a handler.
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

    ''' <summary>
    ''' Represents the method that will handle the DataSet update events.
    ''' </summary>
    Public Delegate Sub PhoneUpdateEventHandler(ByVal sender As Object, ByVal e As PhoneEventArgs)


    ''' <summary>
    ''' Disposes the DataStore created by InitializeMembers. The public methods call it in their
    ''' Finally blocks, or before throwing when the data set is of the wrong type.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' Resets the per-call state. When no transaction was assigned, it takes one from the thread's
    ''' named data slot, so a transaction stored there by other code on the same thread is passed to
    ''' the connection requests that follow.
    ''' </summary>
    Private Sub Initialize()
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
        RcdFound54 = 0
        scmdbuf = ""
        recordCount = 0
        _Gxremove = False
        Me.m__PrimaryPhoneOriginal = New System.Object()
        Me.m__PhoneNoOriginal = New System.Object()
        Me.m__PhoneExtensionOriginal = New System.Object()
        Me.m__PhoneNotesOriginal = New System.Object()
        Me.m__ClientGUIDOriginal = New System.Object()
        Me.m__PhoneTypeGUIDOriginal = New System.Object()
        IsModified = 0
        m_WhereString = ""
        If (Me.Transaction Is Nothing) Then
            Me.Transaction = CType(Threading.Thread.GetData(Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If
    End Sub

    ''' <summary>
    ''' Thrown by Fill when no Phone row has the requested PhoneGUID. The protected constructor lets
    ''' the exception be rebuilt from serialized data.
    ''' </summary>
    <Serializable()> _
   Public Class PhoneNotFoundException
        Inherits Deklarit.DataNotFoundException
        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As System.Exception)
            MyBase.New(message, inner)
        End Sub

        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    ''' <summary>
    ''' Thrown by CheckIntegrityErrorsPhone when the row's ClientGUID has no Client row.
    ''' </summary>
    <Serializable()> _
   Public Class ClientForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException
        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As System.Exception)
            MyBase.New(message, inner)
        End Sub

        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    ''' <summary>
    ''' Thrown by CheckIntegrityErrorsPhone when the row's PhoneTypeGUID has no PhoneType row.
    ''' </summary>
    <Serializable()> _
  Public Class PhoneTypeForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException
        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As System.Exception)
            MyBase.New(message, inner)
        End Sub

        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    ''' <summary>
    ''' This nested type shares its name with its Deklarit base, so inside this adapter the bare
    ''' name means this class. It is thrown when a foreign-key error was reported but both
    ''' referenced rows exist.
    ''' </summary>
    <Serializable()> _
    Public Class ForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException
        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As System.Exception)
            MyBase.New(message, inner)
        End Sub

        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    ''' <summary>
    ''' Thrown by InsertPhone when the INSERT reports a duplicate key.
    ''' </summary>
    <Serializable()> _
    Public Class PhoneDuplicateKeyException
        Inherits Deklarit.DuplicateKeyException
        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As System.Exception)
            MyBase.New(message, inner)
        End Sub

        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

End Class
End Namespace
