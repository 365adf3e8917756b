' Reads and writes rows of the ClientMedications table in a SQL Server Compact database, filling a
' typed ClientMedicationsDataSet and sending its changes back. Every public fill, count and update
' call first runs InitializeMembers to reset shared state and open a fresh DataStore, then gets a
' connection bound to the current transaction, does its work, and disposes the store in Cleanup.
' Fills go through a Scan method that builds a SELECT and opens a reader;
' LoadDataClientmedications then skips reader rows and copies the rest into new typed rows.
' Inserts, updates and deletes run for each changed row inside one transaction, raising Updating
' before each statement and Updated after it. The current row, reader, mode and found flag live in
' instance fields, so calls on one instance must not overlap.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.SqlServerCe
Imports System.Reflection
Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Resources
Imports System.Data.Common

Namespace MPBF.SQLCE

''' <summary>
''' Implements IDataAdapter so it can be used where a generic adapter is expected, while the typed
''' overloads add lookups by row key, by client and by medication, with optional paging.
''' </summary>
Public Class ClientMedicationsDataAdapter
  Implements System.Data.IDataAdapter, IClientMedicationsDataAdapter

  ''' <summary>
  ''' The typed dataset being filled or updated. InitializeMembers replaces it with a new empty set,
  ''' so each public method assigns the caller's dataset only after that call.
  ''' </summary>
  Private ClientMedicationsSet As ClientMedicationsDataSet

  'Added to support transaction
  Private daCurrentTransaction As IDbTransaction

  ''' <summary>
  ''' The row currently being loaded or written. Scans copy reader columns into it, and Update
  ''' iterates with it. ReadRowClientmedications may swap it for a clone of a deleted row.
  ''' </summary>
  Private rowClientMedications As ClientMedicationsDataSet.ClientMedicationsRow
  ''' <summary>
  ''' Created on first use by GetFillParameters with a single ClientMedicationGUID parameter. The
  ''' untyped-key Fill(dataset) overload uses it as a filter when its Value is set.
  ''' </summary>
  Private fillDataParameters() As SqlCeParameter

#Region "IDataAdapter and IDbDataAdapter members"

  ''' <summary>
  ''' Holds an explicit transaction. When it is left Nothing, Initialize fills it from the thread's
  ''' named data slot, and every connection is then requested with it.
  ''' </summary>
  Public Property Transaction() As IDbTransaction
    Get
      Return daCurrentTransaction
    End Get
    Set(ByVal Value As IDbTransaction)
      daCurrentTransaction = Value
    End Set
  End Property

  ''' <summary>
  ''' Always reports Passthrough and ignores assignments, so callers cannot change mapping
  ''' behaviour.
  ''' </summary>
  Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements IDataAdapter.MissingMappingAction
    Get
      Return System.Data.MissingMappingAction.Passthrough
    End Get
    Set(ByVal Value As System.Data.MissingMappingAction)

    End Set
  End Property

  ''' <summary>
  ''' Always reports Ignore; the setter discards the value.
  ''' </summary>
  Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
    Get
      Return System.Data.MissingSchemaAction.Ignore
    End Get
    Set(ByVal Value As System.Data.MissingSchemaAction)

    End Set
  End Property

  ''' <summary>
  ''' Returns a new empty collection on each call, so mappings added to it are not kept.
  ''' </summary>
  Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
    Get
      Return CType(New DataTableMappingCollection(), ITableMappingCollection)
    End Get
  End Property

  ''' <summary>
  ''' Reads no schema from the database and returns the tables already in the dataset. An empty
  ''' dataset yields a zero-length array, because the upper bound is -1.
  ''' </summary>
  Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
    Dim dataTables(dataSet.Tables.Count - 1) As DataTable
    dataSet.Tables.CopyTo(dataTables, 0)
    Return dataTables
  End Function

#Region "ClientMedicationsFill"

  ' Fill a single data set
  Public Overridable Overloads Function Fill(ByVal dataset As ClientMedicationsDataSet, ByVal dataRecord As IDataRecord) As Integer
    ' The record must hold a Guid in ClientMedicationGUID; DirectCast fails on DBNull or on any
    ' other type.
    Return Fill(dataset, (DirectCast(dataRecord("ClientMedicationGUID"), System.Guid)))
  End Function

  Public Overridable Overloads Function Fill(ByVal dataset As ClientMedicationsDataSet, ByVal dataRecord As DataRow) As Integer
    Return Fill(dataset, (DirectCast(dataRecord("ClientMedicationGUID"), System.Guid)))
  End Function

  ''' <summary>
  ''' Returns 0 rather than a row count. A key with no row raises
  ''' ClientMedicationsNotFoundException, with a message built from the "inex" resource and the
  ''' localized table name.
  ''' </summary>
  Public Overridable Overloads Function Fill(ByVal dataset As ClientMedicationsDataSet, ByVal clientMedicationGUID As System.Guid) As Integer Implements IClientMedicationsDataAdapter.Fill
    If Not FillByClientMedicationGUID(dataset, clientMedicationGUID) Then Throw New ClientMedicationsNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("ClientMedications")))
    Return 0
  End Function

  Public Overridable Overloads Function Fill(ByVal dataset As ClientMedicationsDataSet) As Integer Implements IClientMedicationsDataAdapter.Fill
    ' When GetFillParameters has created the parameter and its Value is set, it must hold a GUID
    ' or its text form; text that is not a GUID fails in the Guid constructor.
    If Not (fillDataParameters Is Nothing) AndAlso Not fillDataParameters(0).Value Is Nothing Then
      ' Delegates to the key overload, so a missing row raises the not-found exception here too.
      Fill(dataset, New System.Guid(fillDataParameters(0).Value.ToString()))
    Else
      Try
        ' Without a filter value, all rows are loaded unpaged with startRow 0 and maxRows -1.
        ' LoadDataClientmedications never reaches -1 as a row count, so there is no limit.
        InitializeMembers()
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        ClientMedicationsSet = dataset
        LoadChildClientmedications(0, -1)
        ' AcceptChanges marks the loaded rows Unchanged so that a later Update does not try to
        ' insert them again.
        dataset.AcceptChanges()
      Finally
        Cleanup()
      End Try
    End If

    Return 0
  End Function

  ''' <summary>
  ''' Seeds a fresh, unattached row with only the key so that ScanByClientMedicationGUID can read
  ''' its parameter from it. The row is overwritten by reader data and added to the table only if a
  ''' match is found. The Boolean result comes from RcdFound23 as LoadDataClientmedications leaves
  ''' it.
  ''' </summary>
  Public Overridable Function FillByClientMedicationGUID(ByVal dataSet As ClientMedicationsDataSet, ByVal clientMedicationGUID As System.Guid) As Boolean Implements IClientMedicationsDataAdapter.FillByClientMedicationGUID
    InitializeMembers()
    Try
      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

      ClientMedicationsSet = dataSet
      rowClientMedications = ClientMedicationsSet.ClientMedications.NewClientMedicationsRow
      rowClientMedications.ClientMedicationGUID = clientMedicationGUID
      LoadByClientMedicationGUID(0, -1)
      dataSet.AcceptChanges()
    Finally
      Cleanup()
    End Try

    ' RcdFound23 is still valid here because Cleanup only disposes the store.
    If RcdFound23 = 0 Then Return False Else Return True
  End Function

  ''' <summary>
  ''' Loads every row for one medication and returns 0, not the number of rows loaded.
  ''' </summary>
  Public Overridable Function FillByMedicationGUID(ByVal dataSet As ClientMedicationsDataSet, ByVal medicationGUID As System.Guid) As Integer Implements IClientMedicationsDataAdapter.FillByMedicationGUID
    InitializeMembers()
    Try
      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

      ClientMedicationsSet = dataSet
      rowClientMedications = ClientMedicationsSet.ClientMedications.NewClientMedicationsRow()
      rowClientMedications.MedicationGUID = medicationGUID
      LoadByMedicationGUID(0, -1)
      dataSet.AcceptChanges()
    Finally
      Cleanup()
    End Try

    Return 0
  End Function

  ''' <summary>
  ''' Same as FillByMedicationGUID but paged. For example, startRow 10 and maxRows 5 skip the first
  ''' ten matching rows in ClientMedicationGUID order and load at most five.
  ''' </summary>
  Public Overridable Function FillPageByMedicationGUID(ByVal dataSet As ClientMedicationsDataSet, ByVal medicationGUID As System.Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientMedicationsDataAdapter.FillPageByMedicationGUID
    InitializeMembers()
    Try
      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

      ClientMedicationsSet = dataSet
      rowClientMedications = ClientMedicationsSet.ClientMedications.NewClientMedicationsRow()
      rowClientMedications.MedicationGUID = medicationGUID
      LoadByMedicationGUID(startRow, maxRows)
      dataSet.AcceptChanges()
    Finally
      Cleanup()
    End Try

    Return 0
  End Function

  ''' <summary>
  ''' Cleanup sits in Finally, so the store is disposed even when the count query fails.
  ''' </summary>
  Public Overridable Function GetRecordCountByMedicationGUID(ByVal medicationGUID As System.Guid) As Integer Implements IClientMedicationsDataAdapter.GetRecordCountByMedicationGUID
    Try
      InitializeMembers()
      Return GetInternalRecordCountByMedicationGUID(medicationGUID)
    Finally
      Cleanup()
    End Try
  End Function

  ''' <summary>
  ''' Relies on InitializeMembers having run, since it uses dsDefault and the shared command fields.
  ''' </summary>
  Private Function GetInternalRecordCountByMedicationGUID(ByVal medicationGUID As System.Guid) As Integer
    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

    cmClientMedicationsSelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [ClientMedications] WHERE [MedicationGUID] = ? ", False)
    ' The parameter is added only when the command has none, so a command that already carries its
    ' parameter list is not given a second one.
    If cmClientMedicationsSelect1.IDbCommand.Parameters.Count = 0 Then cmClientMedicationsSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("MedicationGUID", SqlDbType.UniqueIdentifier))
    cmClientMedicationsSelect1.SetParameterGuid(0, medicationGUID)
    ClientMedicationsSelect1 = cmClientMedicationsSelect1.FetchData()
    ' COUNT(*) returns one row. The DBNull check turns a null first column into 0 instead of
    ' failing in GetInt32.
    If ClientMedicationsSelect1.IsDBNull(0) Then
      recordCount = 0
    Else
      recordCount = ClientMedicationsSelect1.GetInt32(0)
    End If
    ClientMedicationsSelect1.Close()
    Return recordCount
  End Function

  ''' <summary>
  ''' Seeds the unattached search row with ClientGUID, which ScanByClientGUID reads as its
  ''' parameter, and loads all matching rows unpaged.
  ''' </summary>
  Public Overridable Function FillByClientGUID(ByVal dataSet As ClientMedicationsDataSet, ByVal clientGUID As System.Guid) As Integer Implements IClientMedicationsDataAdapter.FillByClientGUID
    InitializeMembers()
    Try
      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

      ClientMedicationsSet = dataSet
      rowClientMedications = ClientMedicationsSet.ClientMedications.NewClientMedicationsRow()
      rowClientMedications.ClientGUID = clientGUID
      LoadByClientGUID(0, -1)
      dataSet.AcceptChanges()
    Finally
      Cleanup()
    End Try

    Return 0
  End Function

  ''' <summary>
  ''' Paged version of FillByClientGUID. The SQL returns every matching row, and skipping and
  ''' limiting happen while the reader is consumed.
  ''' </summary>
  Public Overridable Function FillPageByClientGUID(ByVal dataSet As ClientMedicationsDataSet, ByVal clientGUID As System.Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientMedicationsDataAdapter.FillPageByClientGUID
    InitializeMembers()
    Try
      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

      ClientMedicationsSet = dataSet
      rowClientMedications = ClientMedicationsSet.ClientMedications.NewClientMedicationsRow()
      rowClientMedications.ClientGUID = clientGUID
      LoadByClientGUID(startRow, maxRows)
      dataSet.AcceptChanges()
    Finally
      Cleanup()
    End Try

    Return 0
  End Function

  ''' <summary>
  ''' Counts one client's rows on a store of its own and leaves any dataset untouched.
  ''' </summary>
  Public Overridable Function GetRecordCountByClientGUID(ByVal clientGUID As System.Guid) As Integer Implements IClientMedicationsDataAdapter.GetRecordCountByClientGUID
    Try
      InitializeMembers()
      Return GetInternalRecordCountByClientGUID(clientGUID)
    Finally
      Cleanup()
    End Try
  End Function

  ''' <summary>
  ''' Same COUNT pattern as the medication count, filtered on ClientGUID instead.
  ''' </summary>
  Private Function GetInternalRecordCountByClientGUID(ByVal clientGUID As System.Guid) As Integer
    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

    cmClientMedicationsSelect2 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [ClientMedications] WHERE [ClientGUID] = ? ", False)
    If cmClientMedicationsSelect2.IDbCommand.Parameters.Count = 0 Then cmClientMedicationsSelect2.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
    cmClientMedicationsSelect2.SetParameterGuid(0, clientGUID)
    ClientMedicationsSelect2 = cmClientMedicationsSelect2.FetchData()
    If ClientMedicationsSelect2.IsDBNull(0) Then
      recordCount = 0
    Else
      recordCount = ClientMedicationsSelect2.GetInt32(0)
    End If
    ClientMedicationsSelect2.Close()
    Return recordCount
  End Function

#End Region

  ''' <summary>
  ''' A ClientMedicationsDataSet is filled directly. Any other DataSet gets a temporary typed set
  ''' that is filled and then merged in, so that dataset gains the ClientMedications table and rows
  ''' under Merge's rules.
  ''' </summary>
  Public Overridable Overloads Function Fill(ByVal dataset As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IClientMedicationsDataAdapter.Fill
    ClientMedicationsSet = TryCast(dataset, ClientMedicationsDataSet)
    If Not ClientMedicationsSet Is Nothing Then
      Return Fill(ClientMedicationsSet)
    Else
      ClientMedicationsSet = New ClientMedicationsDataSet
      Fill(ClientMedicationsSet)
      dataset.Merge(ClientMedicationsSet)
      Return 0
    End If
  End Function

  ''' <summary>
  ''' Loads one page of the whole table in ClientMedicationGUID order. startRow counts from 0, and a
  ''' maxRows of -1 means no limit.
  ''' </summary>
  Public Overridable Function FillPage(ByVal dataset As ClientMedicationsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientMedicationsDataAdapter.FillPage
    InitializeMembers()
    Try
      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

      ClientMedicationsSet = dataset
      LoadChildClientmedications(startRow, maxRows)
      dataset.AcceptChanges()
    Finally
      Cleanup()
    End Try

    Return 0
  End Function

  ''' <summary>
  ''' Counts all rows in the table; like the other count methods, it opens and disposes its own
  ''' store.
  ''' </summary>
  Public Overridable Function GetRecordCount() As Integer Implements IClientMedicationsDataAdapter.GetRecordCount
    Try
      InitializeMembers()
      Return GetInternalRecordCount()
    Finally
      Cleanup()
    End Try
  End Function

  Private Function GetInternalRecordCount() As Integer
    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
    cmClientMedicationsSelect3 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [ClientMedications] ", False)
    ClientMedicationsSelect3 = cmClientMedicationsSelect3.FetchData()

    If ClientMedicationsSelect3.IsDBNull(0) Then
      recordCount = 0
    Else
      recordCount = ClientMedicationsSelect3.GetInt32(0)
    End If
    ClientMedicationsSelect3.Close()
    Return recordCount
  End Function

  ''' <summary>
  ''' Returns the same array on later calls, so a Value the caller sets on it is kept and picked up
  ''' by Fill(dataset).
  ''' </summary>
  Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
    If fillDataParameters Is Nothing Then
      Dim currentParam As New SqlCeParameter("ClientMedicationGUID", SqlDbType.UniqueIdentifier)
      fillDataParameters = New SqlCeParameter() {currentParam}
    End If
    Return fillDataParameters
  End Function

#Region "Adapter Update"
  ''' <summary>
  ''' Writes every changed row of a typed dataset in one transaction: added rows are inserted,
  ''' deleted rows are removed and the rest are updated. Any failure rolls back all of them and
  ''' rethrows. AcceptChanges runs only after a successful commit, so after a failure the dataset
  ''' keeps its pending changes.
  ''' </summary>
  Public Overridable Overloads Function Update(ByVal dataset As DataSet) As Integer Implements System.Data.IDataAdapter.Update, IClientMedicationsDataAdapter.Update
    InitializeMembers()
    ' InitializeMembers must come before this assignment, because it overwrites
    ' ClientMedicationsSet with an empty set.
    ClientMedicationsSet = TryCast(dataset, ClientMedicationsDataSet)
    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
    If Not ClientMedicationsSet Is Nothing Then
      Try
        connDefault.BeginTransaction()
        For Each rowClientMedications In ClientMedicationsSet.ClientMedications
          ' Rows with no pending change are skipped without running any SQL.
          If Helpers.IsRowChanged(rowClientMedications) Then
            ' Must run before the branch below. It sets Gx_mode and _Gxremove and, for a deleted
            ' row, replaces the loop row with a clone whose values can be read.
            ReadRowClientmedications()
            If rowClientMedications.RowState = DataRowState.Added Then
              InsertClientmedications()
            ElseIf _Gxremove Then
              Delete()
            Else
              UpdateClientmedications()
            End If
          End If
        Next
        connDefault.Commit()
        dataset.AcceptChanges()
      Catch e As Exception
        connDefault.Rollback()
        Throw e
      Finally
        Cleanup()
      End Try
    Else
      ' Only a typed dataset can be updated. The store is disposed before ArgumentException is
      ' thrown with the "nulldset" message.
      Cleanup()
      Throw New ArgumentException(resourceManager.GetString("nulldset"))
    End If
    Return 0
  End Function
#End Region

  ''' <summary>
  ''' Loading a row consists only of adding the current row to the table.
  ''' </summary>
  Private Sub LoadRowClientmedications()
    AddRowClientmedications()
  End Sub

  ''' <summary>
  ''' Records the row's original column values and derives its mode from RowState. An added row has
  ''' no Original version, so its current values are used instead.
  ''' </summary>
  Private Sub ReadRowClientmedications()
    Gx_mode = Deklarit.Utils.Mode.FromRowState(rowClientMedications.RowState)
    If rowClientMedications.RowState <> DataRowState.Added Then
      m__MedicationNotesOriginal = rowClientMedications("MedicationNotes", DataRowVersion.Original)
      m__ClientGUIDOriginal = rowClientMedications("ClientGUID", DataRowVersion.Original)
      m__MedicationGUIDOriginal = rowClientMedications("MedicationGUID", DataRowVersion.Original)
    Else
      m__MedicationNotesOriginal = rowClientMedications("MedicationNotes")
      m__ClientGUIDOriginal = rowClientMedications("ClientGUID")
      m__MedicationGUIDOriginal = rowClientMedications("MedicationGUID")
    End If
    ' In ADO.NET the current values of a deleted row cannot be read, so Delete works on a clone
    ' built from the row's original version.
    _Gxremove = (rowClientMedications.RowState = DataRowState.Deleted)
    If _Gxremove Then
      rowClientMedications = DataSetUtil.CloneOriginalDataRow(rowClientMedications)
    End If
  End Sub

  ''' <summary>
  ''' Guid.Empty counts as missing. The key and both foreign keys must be set before an insert or
  ''' update; otherwise EmptyNotAllowedException names the missing column.
  ''' </summary>
  Private Sub CheckExtendedTableClientmedications()
    If System.Guid.Empty.Equals(rowClientMedications.ClientMedicationGUID) Then
      Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Client Medication GUID"))
    End If
    If System.Guid.Empty.Equals(rowClientMedications.ClientGUID) Then
      Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Client GUID"))
    End If
    If System.Guid.Empty.Equals(rowClientMedications.MedicationGUID) Then
      Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Medication GUID"))
    End If
  End Sub

  ''' <summary>
  ''' Called only after the database reports a foreign key error, to tell which parent is missing. A
  ''' missing Client row raises ClientForeignKeyNotFoundException and a missing Medications row
  ''' raises MedicationsForeignKeyNotFoundException. If both exist, the general
  ''' ForeignKeyNotFoundException with "refinterror" is thrown, so this method always ends in an
  ''' exception.
  ''' </summary>
  Private Sub CheckIntegrityErrorsClientmedications()
    Dim rdr As IDataReader
    Dim rw As ReadWriteCommand
    rw = connDefault.GetNewCommand("SELECT [ClientGUID] FROM [Client] WHERE [ClientGUID] = ? ", False)
    If rw.IDbCommand.Parameters.Count = 0 Then rw.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
    rw.SetParameterGuid(0, rowClientMedications("ClientGUID"))
    rdr = rw.FetchData()
    ' HasMoreRows is false when the lookup returned no row, which means the parent key is absent.
    If Not rw.HasMoreRows Then
      rdr.Close()
      Throw New ClientForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Client")))
    End If
    rdr.Close()
    Dim rw1 As ReadWriteCommand
    rw1 = connDefault.GetNewCommand("SELECT [MedicationGUID] FROM [Medications] WHERE [MedicationGUID] = ? ", False)
    If rw1.IDbCommand.Parameters.Count = 0 Then rw1.IDbCommand.Parameters.Add(New SqlCeParameter("MedicationGUID", SqlDbType.UniqueIdentifier))
    rw1.SetParameterGuid(0, rowClientMedications("MedicationGUID"))
    rdr = rw1.FetchData()
    If Not rw1.HasMoreRows Then
      rdr.Close()
      Throw New MedicationsForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Medications")))
    End If
    rdr.Close()
    Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))
  End Sub

  ''' <summary>
  ''' Reloads the current row from the table by its ClientMedicationGUID and sets RcdFound23 to 1 or
  ''' 0 depending on whether that row exists.
  ''' </summary>
  Private Sub GetByPrimaryKey()
    Dim rdr As IDataReader
    Dim rw As ReadWriteCommand

    rw = connDefault.GetNewCommand("SELECT [ClientMedicationGUID], [MedicationNotes], [ClientGUID], [MedicationGUID] FROM [ClientMedications] WHERE [ClientMedicationGUID] = ? ", False)
    If rw.IDbCommand.Parameters.Count = 0 Then rw.IDbCommand.Parameters.Add(New SqlCeParameter("ClientMedicationGUID", SqlDbType.UniqueIdentifier))
    rw.SetParameterGuid(0, rowClientMedications("ClientMedicationGUID"))
    rdr = rw.FetchData()
    If rw.HasMoreRows Then
      RcdFound23 = 1
      rowClientMedications("ClientMedicationGUID") = dsDefault.Db.GetGuidNE(rdr, 0)
      rowClientMedications("MedicationNotes") = dsDefault.Db.GetString(rdr, 1)
      rowClientMedications("ClientGUID") = dsDefault.Db.GetGuidNE(rdr, 2)
      rowClientMedications("MedicationGUID") = dsDefault.Db.GetGuidNE(rdr, 3)
      sMode23 = Gx_mode
      Gx_mode = StatementType.Select

      Gx_mode = sMode23
    Else
      RcdFound23 = 0
    End If
    rdr.Close()
  End Sub

  ''' <summary>
  ''' The order matters: the empty-key check runs first, then the Updating event, then the INSERT.
  ''' The Updated event fires only after the statement has run without a duplicate-key or foreign
  ''' key failure.
  ''' </summary>
  Private Sub InsertClientmedications()
    Dim rw As ReadWriteCommand

    CheckExtendedTableClientmedications()

    AfterConfirmClientmedications()

    rw = connDefault.GetNewCommand("INSERT INTO [ClientMedications] ([ClientMedicationGUID], [MedicationNotes], [ClientGUID], [MedicationGUID]) VALUES (?, ?, ?, ?)", False)
    If rw.IDbCommand.Parameters.Count = 0 Then
      rw.IDbCommand.Parameters.Add(New SqlCeParameter("ClientMedicationGUID", SqlDbType.UniqueIdentifier))
      rw.IDbCommand.Parameters.Add(New SqlCeParameter("MedicationNotes", SqlDbType.NVarChar, 250))
      rw.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
      rw.IDbCommand.Parameters.Add(New SqlCeParameter("MedicationGUID", SqlDbType.UniqueIdentifier))
    End If
    ' After ExecuteStmt, the code below checks DupKey and ForeignKeyError to map these two
    ' failures to specific exceptions.
    rw.ErrorMask = rw.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKey
    rw.ErrorMask = rw.ErrorMask Or Deklarit.Data.ErrorMask.DuplicateKey
    rw.SetParameterGuid(0, rowClientMedications("ClientMedicationGUID"))
    rw.SetParameter(1, rowClientMedications("MedicationNotes"))
    rw.SetParameterGuid(2, rowClientMedications("ClientGUID"))
    rw.SetParameterGuid(3, rowClientMedications("MedicationGUID"))
    rw.ExecuteStmt()
    ' A ClientMedicationGUID that already exists raises ClientMedicationsDuplicateKeyException
    ' with the "noupdate" message, which Update turns into a rollback.
    If rw.DupKey Then
      Throw New ClientMedicationsDuplicateKeyException(resourceManager.GetString("noupdate"))
    End If
    If rw.ForeignKeyError Then
      CheckIntegrityErrorsClientmedications()
    End If
    OnClientMedicationsUpdated(New ClientMedicationsEventArgs(rowClientMedications, StatementType.Insert))
    EndLevelClientmedications()

  End Sub

  ''' <summary>
  ''' Follows the same order as insert. No duplicate-key flag is set because the key appears only in
  ''' the WHERE clause, not among the columns being set.
  ''' </summary>
  Private Sub UpdateClientmedications()
    Dim rw As ReadWriteCommand

    CheckExtendedTableClientmedications()

    AfterConfirmClientmedications()
    rw = connDefault.GetNewCommand("UPDATE [ClientMedications] SET [MedicationNotes]=?, [ClientGUID]=?, [MedicationGUID]=?  WHERE [ClientMedicationGUID] = ?", False)
    ' Parameter order must follow the placeholders: the three SET columns first, then the key for
    ' WHERE.
    If rw.IDbCommand.Parameters.Count = 0 Then
      rw.IDbCommand.Parameters.Add(New SqlCeParameter("MedicationNotes", SqlDbType.NVarChar, 250))
      rw.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
      rw.IDbCommand.Parameters.Add(New SqlCeParameter("MedicationGUID", SqlDbType.UniqueIdentifier))
      rw.IDbCommand.Parameters.Add(New SqlCeParameter("ClientMedicationGUID", SqlDbType.UniqueIdentifier))
    End If
    rw.ErrorMask = rw.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKey
    rw.SetParameter(0, rowClientMedications("MedicationNotes"))
    rw.SetParameterGuid(1, rowClientMedications("ClientGUID"))
    rw.SetParameterGuid(2, rowClientMedications("MedicationGUID"))
    rw.SetParameterGuid(3, rowClientMedications("ClientMedicationGUID"))
    rw.ExecuteStmt()
    If rw.ForeignKeyError Then
      CheckIntegrityErrorsClientmedications()
    End If
    OnClientMedicationsUpdated(New ClientMedicationsEventArgs(rowClientMedications, StatementType.Update))
    EndLevelClientmedications()

  End Sub

#Region "Adapter Delete"
  ''' <summary>
  ''' Removes the row by the ClientMedicationGUID of the clone prepared by ReadRowClientmedications.
  ''' Updating and Updated both fire with StatementType.Delete.
  ''' </summary>
  Private Sub Delete()
    Dim rw As ReadWriteCommand

    Gx_mode = StatementType.Delete
    AfterConfirmClientmedications()
    rw = connDefault.GetNewCommand("DELETE FROM [ClientMedications]  WHERE [ClientMedicationGUID] = ?", False)
    If rw.IDbCommand.Parameters.Count = 0 Then rw.IDbCommand.Parameters.Add(New SqlCeParameter("ClientMedicationGUID", SqlDbType.UniqueIdentifier))
    rw.ErrorMask = rw.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKey
    rw.SetParameterGuid(0, rowClientMedications("ClientMedicationGUID"))
    rw.ExecuteStmt()
    OnClientMedicationsUpdated(New ClientMedicationsEventArgs(rowClientMedications, StatementType.Delete))
    rowClientMedications.Delete()

    sMode23 = Gx_mode
    Gx_mode = StatementType.Delete

    EndLevelClientmedications()
    Gx_mode = sMode23

  End Sub
#End Region

  ''' <summary>
  ''' Resets IsModified after each row is written.
  ''' </summary>
  Private Sub EndLevelClientmedications()
    IsModified = 0

  End Sub

#Region "ClientMedicationsScan"
  ''' <summary>
  ''' Builds the SELECT from m_SelectString23 with a WHERE on the key, ordered by
  ''' ClientMedicationGUID so that page boundaries stay stable between calls. The SQL returns every
  ''' match, and paging is applied later by LoadDataClientmedications. After the reader opens,
  ''' RcdFound23 is cleared and ScanLoadClientmedications copies the first row, if any.
  ''' </summary>
  Private Sub ScanByClientMedicationGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
    m_WhereString = " WHERE TM1.[ClientMedicationGUID] = ?"
    Dim scmdbuf As String = "SELECT " + m_SelectString23 + "  FROM [ClientMedications] TM1" + m_WhereString + "  ORDER BY TM1.[ClientMedicationGUID] "
    cmClientMedicationsSelect5 = connDefault.GetNewCommand(scmdbuf, False)
    If cmClientMedicationsSelect5.IDbCommand.Parameters.Count = 0 Then cmClientMedicationsSelect5.IDbCommand.Parameters.Add(New SqlCeParameter("ClientMedicationGUID", SqlDbType.UniqueIdentifier))
    cmClientMedicationsSelect5.SetParameterGuid(0, rowClientMedications("ClientMedicationGUID"))
    ClientMedicationsSelect5 = cmClientMedicationsSelect5.FetchData()
    RcdFound23 = 0
    ScanLoadClientmedications()
  End Sub

  ''' <summary>
  ''' Same scan filtered on MedicationGUID, whose parameter is read from the seeded search row.
  ''' </summary>
  Private Sub ScanByMedicationGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
    m_WhereString = " WHERE TM1.[MedicationGUID] = ?"
    Dim scmdbuf As String = "SELECT " + m_SelectString23 + "  FROM [ClientMedications] TM1" + m_WhereString + "  ORDER BY TM1.[ClientMedicationGUID] "
    cmClientMedicationsSelect5 = connDefault.GetNewCommand(scmdbuf, False)
    If cmClientMedicationsSelect5.IDbCommand.Parameters.Count = 0 Then cmClientMedicationsSelect5.IDbCommand.Parameters.Add(New SqlCeParameter("MedicationGUID", SqlDbType.UniqueIdentifier))
    cmClientMedicationsSelect5.SetParameterGuid(0, rowClientMedications("MedicationGUID"))
    ClientMedicationsSelect5 = cmClientMedicationsSelect5.FetchData()
    RcdFound23 = 0
    ScanLoadClientmedications()
  End Sub

  ''' <summary>
  ''' Same scan filtered on ClientGUID, whose parameter is read from the seeded search row.
  ''' </summary>
  Private Sub ScanByClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
    m_WhereString = " WHERE TM1.[ClientGUID] = ?"
    Dim scmdbuf As String = "SELECT " + m_SelectString23 + "  FROM [ClientMedications] TM1" + m_WhereString + "  ORDER BY TM1.[ClientMedicationGUID] "
    cmClientMedicationsSelect5 = connDefault.GetNewCommand(scmdbuf, False)
    If cmClientMedicationsSelect5.IDbCommand.Parameters.Count = 0 Then cmClientMedicationsSelect5.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
    cmClientMedicationsSelect5.SetParameterGuid(0, rowClientMedications("ClientGUID"))
    ClientMedicationsSelect5 = cmClientMedicationsSelect5.FetchData()
    RcdFound23 = 0
    ScanLoadClientmedications()
  End Sub

  ''' <summary>
  ''' Same scan over the whole table; an empty WHERE string means no parameter is needed.
  ''' </summary>
  Private Sub ScanStartClientmedications(ByVal startRow As Integer, ByVal maxRows As Integer)
    m_WhereString = ""
    Dim scmdbuf As String = "SELECT " + m_SelectString23 + "  FROM [ClientMedications] TM1" + m_WhereString + "  ORDER BY TM1.[ClientMedicationGUID] "
    cmClientMedicationsSelect5 = connDefault.GetNewCommand(scmdbuf, False)
    ClientMedicationsSelect5 = cmClientMedicationsSelect5.FetchData()
    RcdFound23 = 0
    ScanLoadClientmedications()
  End Sub

  ''' <summary>
  ''' Advances the reader and copies the new row, if any, into rowClientMedications. RcdFound23 ends
  ''' at 0 when the reader is exhausted.
  ''' </summary>
  Private Sub ScanNextClientmedications()
    cmClientMedicationsSelect5.HasMoreRows = ClientMedicationsSelect5.Read()
    RcdFound23 = 0
    ScanLoadClientmedications()
  End Sub

  ''' <summary>
  ''' Advances the reader without copying and is used to skip rows before a page starts. RcdFound23
  ''' shows whether a row is now current.
  ''' </summary>
  Private Sub SkipNextClientmedications()
    cmClientMedicationsSelect5.HasMoreRows = ClientMedicationsSelect5.Read()
    RcdFound23 = 0
    If cmClientMedicationsSelect5.HasMoreRows Then RcdFound23 = 1
  End Sub

  ''' <summary>
  ''' Column ordinals 0 to 3 follow the order in m_SelectString23; if that list changes, these reads
  ''' must change with it.
  ''' </summary>
  Private Sub ScanLoadClientmedications()
    Gx_mode = StatementType.Select
    If cmClientMedicationsSelect5.HasMoreRows Then
      RcdFound23 = 1
      rowClientMedications("ClientMedicationGUID") = dsDefault.Db.GetGuidNE(ClientMedicationsSelect5, 0)
      rowClientMedications("MedicationNotes") = dsDefault.Db.GetString(ClientMedicationsSelect5, 1)
      rowClientMedications("ClientGUID") = dsDefault.Db.GetGuidNE(ClientMedicationsSelect5, 2)
      rowClientMedications("MedicationGUID") = dsDefault.Db.GetGuidNE(ClientMedicationsSelect5, 3)
    End If
  End Sub

  ''' <summary>
  ''' Closes the shared reader. LoadDataClientmedications calls this at the end of every load, so
  ''' each scan must be followed by exactly one load.
  ''' </summary>
  Private Sub ScanEndClientmedications()
    ClientMedicationsSelect5.Close()
  End Sub

#End Region

  ''' <summary>
  ''' Raises ClientMedicationsUpdating with the current row and mode before each insert, update or
  ''' delete. A handler that throws stops the statement and, inside Update, causes the transaction
  ''' to roll back.
  ''' </summary>
  Private Sub AfterConfirmClientmedications()
    OnClientMedicationsUpdating(New ClientMedicationsEventArgs(rowClientMedications, Gx_mode))
  End Sub

  ''' <summary>
  ''' Each loaded row needs its own new row object, because the previous one has already been added
  ''' to the table.
  ''' </summary>
  Private Sub CreateNewRowClientmedications()
    rowClientMedications = ClientMedicationsSet.ClientMedications.NewClientMedicationsRow()
  End Sub

  ''' <summary>
  ''' BeginLoadData suspends notifications, index maintenance and constraints while rows are added.
  ''' The dataset's EnforceConstraints value is saved first and restored afterwards.
  ''' </summary>
  Private Sub LoadChildClientmedications(ByVal startRow As Integer, ByVal maxRows As Integer)
    CreateNewRowClientmedications()
    Dim oldEnforce As Boolean = ClientMedicationsSet.EnforceConstraints
    ClientMedicationsSet.ClientMedications.BeginLoadData()
    ScanStartClientmedications(startRow, maxRows)
    LoadDataClientmedications(startRow, maxRows)
    ClientMedicationsSet.ClientMedications.EndLoadData()
    ClientMedicationsSet.EnforceConstraints = oldEnforce
  End Sub

  ''' <summary>
  ''' Skips startRow rows, then adds up to maxRows rows; a maxRows of -1 is never reached, so all
  ''' remaining rows load. Example: with six matching rows, startRow 2 and maxRows 3, two skips make
  ''' the third row current, rows three to five are added, and the loop stops when numRows reaches
  ''' 3. If startRow runs past the end, nothing is added and RcdFound23 stays 0.
  ''' </summary>
  Private Sub LoadDataClientmedications(ByVal startRow As Integer, ByVal maxRows As Integer)
    While RcdFound23 <> 0 AndAlso startRow > 0
      SkipNextClientmedications()
      startRow = startRow - 1
    End While
    Dim numRows As Integer = 0
    If RcdFound23 <> 0 Then
      ' Copies the current reader row again, because the skips above advanced the reader without
      ' copying.
      ScanLoadClientmedications()
      Do Until RcdFound23 = 0 OrElse numRows = maxRows
        numRows = numRows + 1

        LoadRowClientmedications()
        CreateNewRowClientmedications()
        ScanNextClientmedications()
      Loop
    End If

    ' Leaves RcdFound23 at 1 whenever any row was added, which FillByClientMedicationGUID uses as
    ' its found result.
    If numRows > 0 Then RcdFound23 = 1
    ScanEndClientmedications()
  End Sub

  ''' <summary>
  ''' Same pattern as LoadChildClientmedications but filtered by the key. The caller must already
  ''' have set ClientMedicationGUID on rowClientMedications.
  ''' </summary>
  Private Sub LoadByClientMedicationGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
    Dim oldEnforce As Boolean = ClientMedicationsSet.EnforceConstraints
    ClientMedicationsSet.ClientMedications.BeginLoadData()
    ScanByClientMedicationGUID(startRow, maxRows)
    LoadDataClientmedications(startRow, maxRows)
    ClientMedicationsSet.ClientMedications.EndLoadData()
    ClientMedicationsSet.EnforceConstraints = oldEnforce
  End Sub

  ''' <summary>
  ''' The caller must already have set ClientGUID on rowClientMedications.
  ''' </summary>
  Private Sub LoadByClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
    Dim oldEnforce As Boolean = ClientMedicationsSet.EnforceConstraints
    ClientMedicationsSet.ClientMedications.BeginLoadData()
    ScanByClientGUID(startRow, maxRows)
    LoadDataClientmedications(startRow, maxRows)
    ClientMedicationsSet.ClientMedications.EndLoadData()
    ClientMedicationsSet.EnforceConstraints = oldEnforce
  End Sub

  ''' <summary>
  ''' The caller must already have set MedicationGUID on rowClientMedications.
  ''' </summary>
  Private Sub LoadByMedicationGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
    Dim oldEnforce As Boolean = ClientMedicationsSet.EnforceConstraints
    ClientMedicationsSet.ClientMedications.BeginLoadData()
    ScanByMedicationGUID(startRow, maxRows)
    LoadDataClientmedications(startRow, maxRows)
    ClientMedicationsSet.ClientMedications.EndLoadData()
    ClientMedicationsSet.EnforceConstraints = oldEnforce
  End Sub

  Private Sub AddRowClientmedications()
    ClientMedicationsSet.ClientMedications.AddClientMedicationsRow(rowClientMedications)
  End Sub

#Region "ClientMedicationsEvents"
  ''' <summary>
  ''' Raised after each insert, update or delete statement, with the written row and its statement
  ''' type.
  ''' </summary>
  Public Event ClientMedicationsUpdated As ClientMedicationsUpdateEventHandler

  Private Sub OnClientMedicationsUpdated(ByVal e As ClientMedicationsEventArgs)
    ' ClientMedicationsUpdatedEvent is the backing field VB generates for the event; it is Nothing
    ' when no handler is attached.
    If Not ClientMedicationsUpdatedEvent Is Nothing Then RaiseEvent ClientMedicationsUpdated(Me, e)
  End Sub

  ''' <summary>
  ''' Raised before each write, before any SQL runs for that row.
  ''' </summary>
  Public Event ClientMedicationsUpdating As ClientMedicationsUpdateEventHandler

  Private Sub OnClientMedicationsUpdating(ByVal e As ClientMedicationsEventArgs)
    If Not ClientMedicationsUpdatingEvent Is Nothing Then RaiseEvent ClientMedicationsUpdating(Me, e)
  End Sub

  Public Delegate Sub ClientMedicationsUpdateEventHandler(ByVal sender As Object, ByVal e As ClientMedicationsEventArgs)
#End Region

#End Region

#Region "ADO.NET Members"

  ''' <summary>
  ''' Carries the affected row and statement type to handlers of both events.
  ''' </summary>
  Public Class ClientMedicationsEventArgs
    Inherits EventArgs

    Private m_statementType As System.Data.StatementType
    Private m_dataRow As ClientMedicationsDataSet.ClientMedicationsRow

    Public Sub New(ByVal row As ClientMedicationsDataSet.ClientMedicationsRow, ByVal statementType As System.Data.StatementType)
      m_dataRow = row
      m_statementType = statementType
    End Sub

    Public ReadOnly Property StatementType() As System.Data.StatementType
      Get
        Return m_statementType
      End Get
    End Property

    Public Property Row() As ClientMedicationsDataSet.ClientMedicationsRow
      Get
        Return m_dataRow
      End Get
      Set(ByVal Value As ClientMedicationsDataSet.ClientMedicationsRow)
        m_dataRow = Value
      End Set
    End Property
  End Class

  ''' <summary>
  ''' Thrown by Fill when no row has the requested key.
  ''' </summary>
  <Serializable()> Public Class ClientMedicationsNotFoundException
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
  ''' Thrown when an insert or update names a ClientGUID that has no Client row.
  ''' </summary>
  <Serializable()> Public Class ClientForeignKeyNotFoundException
    Inherits Deklarit.ForeignKeyNotFoundException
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
  ''' Thrown when an insert or update names a MedicationGUID that has no Medications row.
  ''' </summary>
  <Serializable()> Public Class MedicationsForeignKeyNotFoundException
    Inherits Deklarit.ForeignKeyNotFoundException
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
  ''' Inside the adapter, the unqualified name resolves to this nested type.
  ''' CheckIntegrityErrorsClientmedications throws it when both parents exist but the database still
  ''' reported a foreign key error.
  ''' </summary>
  <Serializable()> Public Class ForeignKeyNotFoundException
    Inherits Deklarit.ForeignKeyNotFoundException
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
  ''' Thrown on insert when the ClientMedicationGUID already exists.
  ''' </summary>
  <Serializable()> Public Class ClientMedicationsDuplicateKeyException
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
#End Region

#Region "ClientMedicationsData Defaults"

  ''' <summary>
  ''' Column list shared by every scan; its order fixes the ordinals that ScanLoadClientmedications
  ''' reads.
  ''' </summary>
  Private ReadOnly m_SelectString23 As String = "TM1.[ClientMedicationGUID], TM1.[MedicationNotes], TM1.[ClientGUID], TM1.[MedicationGUID]"
#End Region


#Region "Private helpers members"

  ''' <summary>
  ''' Resets per-call state and creates a DataStore from the configured connection string and the
  ''' transaction slot name. Every public entry point calls it before touching the database and
  ''' pairs it with Cleanup.
  ''' </summary>
  Private Sub InitializeMembers()
    ClientMedicationsSet = New ClientMedicationsDataSet
    Initialize()
    dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
  End Sub

  ''' <summary>
  ''' Disposes the store opened by InitializeMembers and leaves other fields, such as RcdFound23, as
  ''' they are.
  ''' </summary>
  Protected Sub Cleanup()
    dsDefault.Dispose()
  End Sub

  ''' <summary>
  ''' Looks up the resource managers and clears flags, counters and original-value holders so that
  ''' nothing carries over from the previous call.
  ''' </summary>
  Private Sub Initialize()
    resourceManager = Deklarit.Utils.ResourceManager.Instance
    resourceManagerTables = New System.Resources.ResourceManager("Tables", Assembly.GetExecutingAssembly())
    RcdFound23 = 0
    scmdbuf = ""
    recordCount = 0
    _Gxremove = False
    m__MedicationNotesOriginal = New Object()
    m__ClientGUIDOriginal = New Object()
    m__MedicationGUIDOriginal = New Object()
    IsModified = 0
    m_WhereString = ""

    ' An explicitly set Transaction takes precedence. Otherwise, one stored in the current
    ' thread's named data slot is adopted, so the work joins a transaction already held by that
    ' thread.
    If Transaction Is Nothing Then
      Transaction = CType(Threading.Thread.GetData(Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
    End If

  End Sub
#End Region


  Private dsDefault As DataStore
  Private resourceManager As System.Resources.ResourceManager
  Private resourceManagerTables As System.Resources.ResourceManager
  Private connDefault As ReadWriteConnection
  'Command definitions for ClientMedicationsTable
  Private cmClientMedicationsSelect1 As ReadWriteCommand
  Private ClientMedicationsSelect1 As IDataReader
  Private cmClientMedicationsSelect2 As ReadWriteCommand
  Private ClientMedicationsSelect2 As IDataReader
  Private cmClientMedicationsSelect3 As ReadWriteCommand
  Private ClientMedicationsSelect3 As IDataReader
  Private cmClientMedicationsSelect5 As ReadWriteCommand
  Private ClientMedicationsSelect5 As IDataReader
  ''' <summary>
  ''' Statement type of the current row, passed to Updating handlers.
  ''' </summary>
  Private Gx_mode As StatementType
  Private sMode23 As StatementType
  ''' <summary>
  ''' 1 when the scan or lookup has a current row, 0 when it does not.
  ''' </summary>
  Private RcdFound23 As Short
  Private scmdbuf As String
  Private recordCount As Integer
  Private m_WhereString As String
  Private IsModified As Short
  Private _Gxremove As Boolean
  Private m__MedicationNotesOriginal, m__ClientGUIDOriginal, m__MedicationGUIDOriginal As Object
End Class

End Namespace
