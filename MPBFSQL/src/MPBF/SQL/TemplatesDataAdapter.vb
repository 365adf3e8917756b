' Loads and saves rows of the Templates table between a SQL Server database and a typed
' TemplatesDataSet, and exposes this through IDataAdapter. Each load, count and update path first
' runs InitializeMembers, which builds a fresh DataStore and may pick up a thread-slot
' transaction. It then opens a connection, does its work, and disposes the store in Cleanup. Reads
' build a SELECT, plain or paged, and walk its reader through the shared field rowTemplates,
' adding each record to the Templates table. Update walks the changed rows inside one transaction
' and checks each against its original values under an update lock. It then inserts, updates or
' deletes the row, raising TemplatesUpdating before and TemplatesUpdated after each write.
Option Strict On

Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Globalization
Imports System.Resources
Imports System.Reflection
Imports System.Data.Common

Namespace MPBF.SQL

  ' Data Adapter object for [Templates] table. 
  Public Class TemplatesDataAdapter
    Implements IDataAdapter, ITemplatesDataAdapter

#Region "Fields"
    ''' <summary>
    ''' Dataset being filled or saved. InitializeMembers replaces it with an empty one, so public
    ''' methods point it at the caller's dataset only after that call.
    ''' </summary>
    Private TemplatesSet As TemplatesDataSet
    Private daCurrentTransaction As IDbTransaction ' Current SqlTransaction (if any)
    ''' <summary>
    ''' Shared cursor row. Scans copy each record into it before it is added, and Update moves it
    ''' through the changed rows. Most private methods read their values from it, so it must be set
    ''' before they run.
    ''' </summary>
    Private rowTemplates As TemplatesDataSet.TemplatesRow ' Current row
    ''' <summary>
    ''' Created lazily by GetFillParameters. Once its first Value is set, Fill(TemplatesDataSet)
    ''' loads only that TemplateID.
    ''' </summary>
    Private fillDataParameters As DbParameter() ' Array of FillData() parameters

    ''' <summary>
    ''' Column list shared by every scan query. Its order fixes the reader ordinals 0 to 5 used by
    ''' ScanLoadTemplates, so a change here must be matched there.
    ''' </summary>
    Private ReadOnly m_SelectString70 As String = _
  "TM1.[TemplateID], " & _
  "TM1.[DefaultTemplate], " & _
  "TM1.[TemplateName], " & _
  "TM1.[MessageSubjectLine], " & _
  "TM1.[TemplateText], " & _
  "TM1.[ContactTypeID]"


    ''' <summary>
    ''' Raised after each insert, update or delete; TemplatesUpdating is raised before the write
    ''' with the same row and statement kind.
    ''' </summary>
    Public Event TemplatesUpdated As TemplatesUpdateEventHandler
    Public Event TemplatesUpdating As TemplatesUpdateEventHandler

    ''' <summary>
    ''' Found flag: 1 after a scan or key lookup produced a row, 0 otherwise. FillByTemplateID turns
    ''' it into its Boolean result.
    ''' </summary>
    Private RcdFound70 As Int16
    Private IsModified As Int16
    ''' <summary>
    ''' SQL text built by the scan methods just before their command is fetched.
    ''' </summary>
    Private scmdbuf As String
    Private recordCount As Integer
    Private m_WhereString As String
    ''' <summary>
    ''' True while the row being saved was deleted; it selects the Delete branch in Update.
    ''' </summary>
    Private _Gxremove As Boolean
    ''' <summary>
    ''' Rebuilt by each InitializeMembers and disposed by Cleanup, so one store serves a single
    ''' public call.
    ''' </summary>
    Private dsDefault As DataStore
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager
    Private connDefault As ReadWriteConnection
    ''' <summary>
    ''' Command and reader pairs: 1 for the per-contact-type count, 2 for the full count, and 5 for
    ''' the scans. Reader 5 stays open across ScanNextTemplates until ScanEndTemplates closes it.
    ''' </summary>
    Private cmTemplatesSelect1 As ReadWriteCommand
    Private TemplatesSelect1 As IDataReader
    Private cmTemplatesSelect2 As ReadWriteCommand
    Private TemplatesSelect2 As IDataReader
    Private cmTemplatesSelect5 As ReadWriteCommand
    Private TemplatesSelect5 As IDataReader
    ''' <summary>
    ''' Statement kind for the current row, passed to the Updating event. sMode70 holds a saved
    ''' value while this one is changed temporarily.
    ''' </summary>
    Private Gx_mode As StatementType
    Private sMode70 As StatementType
    ''' <summary>
    ''' Original column values of the row being saved. ReadRowTemplates captures them and
    ''' CheckOptimisticConcurrencyTemplates compares them with the stored row.
    ''' </summary>
    Private m__DefaultTemplateOriginal As Object
    Private m__TemplateNameOriginal As Object
    Private m__MessageSubjectLineOriginal As Object
    Private m__TemplateTextOriginal As Object
    Private m__ContactTypeIDOriginal As Object


#End Region

#Region "Properties"

    ' The current transaction
    Public Property Transaction() As System.Data.IDbTransaction
      Get
        Return daCurrentTransaction
      End Get
      Set(ByVal Value As System.Data.IDbTransaction)
        ' A transaction set here is handed to GetReadWriteConnection on each later call. When none
        ' is set, Initialize takes one from the thread's named data slot.
        daCurrentTransaction = Value
      End Set
    End Property


    ' IDataAdapter interface
    Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
      Get
        ' The setter discards its value, so the adapter always reports Passthrough.
        Return System.Data.MissingMappingAction.Passthrough
      End Get
      Set(ByVal Value As System.Data.MissingMappingAction)
        ' do nothing
      End Set
    End Property


    ' IDataAdapter interface
    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
      Get
        ' Fixed to Ignore in the same way; assignments are discarded.
        Return System.Data.MissingSchemaAction.Ignore
      End Get
      Set(ByVal Value As System.Data.MissingSchemaAction)
        ' do nothing
      End Set
    End Property

    ' IDataAdapter interface
    ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
      Get
        ' A new empty collection is built on each call, so mappings added to it are not kept and
        ' play no part in Fill.
        Return New DataTableMappingCollection()
      End Get
    End Property

#End Region

#Region "Constructors, Destructors, Initialization and Cleanup"


    ' Initialize members
    Private Sub InitializeMembers()
      ' The order matters. The dataset and fields are reset first, and Initialize fills
      ' Transaction from the thread slot if needed. Only then is the DataStore built.
      TemplatesSet = New TemplatesDataSet
      Initialize()
      ' The store uses the configured connection string and the SQL Server 2005 handler. Passing
      ' the transaction slot name lets it share a thread's transaction.
      dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    End Sub ' InitializeMembers


#End Region

#Region "IDataAdapter"

    ' Fill methods
    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema

      ' Temporary implementation
      Dim allTables As System.Data.DataTable() = New DataTable(dataSet.Tables.Count - 1) {}
      ' Only the tables the dataset already holds are returned. schemaType is not used and no
      ' schema is read from the database.
      dataSet.Tables.CopyTo(allTables, 0)
      Return allTables

    End Function ' FillSchema

    Public Overridable Function Fill(ByVal dataSet As TemplatesDataSet, ByVal dataRecord As IDataRecord) As Integer

      ' Takes TemplateID from the current record and loads that single template, throwing
      ' TemplatesNotFoundException when it is absent.
      Return Fill(dataSet, CType(dataRecord.Item("TemplateID"), Integer))

    End Function ' Fill

    Public Overridable Function Fill(ByVal dataSet As TemplatesDataSet, ByVal dataRecord As DataRow) As Integer

      ' Same as the IDataRecord overload, reading TemplateID from a DataRow.
      Return Fill(dataSet, CType(dataRecord.Item("TemplateID"), Integer))

    End Function ' Fill

    Public Overridable Function Fill(ByVal dataSet As TemplatesDataSet, ByVal templateID As Integer) As Integer Implements ITemplatesDataAdapter.Fill
      ' The message is the "inex" resource formatted with the table's localized name from the
      ' Tables resources.
      If Not FillByTemplateID(dataSet, templateID) Then
        Throw New TemplatesDataAdapter.TemplatesNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Templates")))
      End If

      ' Always returns 0 rather than a row count.
      Return 0
    End Function ' Fill


    Public Overridable Function Fill(ByVal dataSet As TemplatesDataSet) As Integer Implements ITemplatesDataAdapter.Fill

      ' Once GetFillParameters has been called and its Value set, this overload loads only the
      ' TemplateID held in parameter 0, and a missing ID throws.
      If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
        ' The value goes through ToString and Integer.Parse, so a value that is not an integer
        ' string raises FormatException before any database work.
        Fill(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString()))
      Else
        Try	' Connect to database
          ' InitializeMembers replaces TemplatesSet, which is why the caller's dataset is assigned
          ' after it.
          Me.InitializeMembers()
          connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
          TemplatesSet = dataSet
          ' Start 0 with max -1 selects every row, with neither TOP nor paging.
          LoadChildTemplates(0, -1)
          ' AcceptChanges marks the loaded rows Unchanged, so a later Update does not treat them
          ' as inserts.
          dataSet.AcceptChanges()
        Finally
          ' Runs in Finally so the data store is disposed even when the read throws.
          Cleanup()
        End Try
      End If

      Return 0

    End Function ' Fill

    Public Overridable Function FillByTemplateID(ByVal dataSet As TemplatesDataSet, ByVal templateID As Integer) As Boolean Implements ITemplatesDataAdapter.FillByTemplateID
      InitializeMembers()
      Try
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        TemplatesSet = dataSet
        ' This row is not yet in the table. ScanByTemplateID binds its TemplateID as @TemplateID,
        ' and the scan overwrites the row and adds it when a record is found.
        rowTemplates = TemplatesSet.Templates.NewTemplatesRow
        rowTemplates.TemplateID = templateID
        LoadByTemplateID(0, -1)
        dataSet.AcceptChanges()
      Finally
        Cleanup()
      End Try


      ' LoadDataTemplates leaves RcdFound70 at 1 when at least one row loaded, so a missing ID
      ' returns False here instead of throwing.
      If RcdFound70 = 0 Then
        Return False
      End If

      Return True
    End Function

    Public Overridable Function FillByContactTypeID(ByVal dataSet As TemplatesDataSet, ByVal contactTypeID As Integer) As Integer Implements ITemplatesDataAdapter.FillByContactTypeID
      InitializeMembers()
      Try
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        TemplatesSet = dataSet
        rowTemplates = TemplatesSet.Templates.NewTemplatesRow
        ' Carries the value that ScanByContactTypeID binds as @ContactTypeID.
        rowTemplates.ContactTypeID = contactTypeID
        LoadByContactTypeID(0, -1)
        dataSet.AcceptChanges()
      Finally
        Cleanup()
      End Try


      ' Returns 0 however many rows were loaded.
      Return 0
    End Function

    Public Overridable Function FillPageByContactTypeID(ByVal dataSet As TemplatesDataSet, ByVal contactTypeID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements ITemplatesDataAdapter.FillPageByContactTypeID
      InitializeMembers()
      Try
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        TemplatesSet = dataSet
        rowTemplates = TemplatesSet.Templates.NewTemplatesRow
        rowTemplates.ContactTypeID = contactTypeID
        ' For example, startRow 20 and maxRows 10 load the rows numbered 21 to 30 in TemplateID
        ' order.
        LoadByContactTypeID(startRow, maxRows)
        dataSet.AcceptChanges()
      Finally
        Cleanup()
      End Try


      Return 0
    End Function


    Public Overridable Function GetRecordCountByContactTypeID(ByVal contactTypeID As Integer) As Integer Implements ITemplatesDataAdapter.GetRecordCountByContactTypeID
      Try	' Connect to database
        InitializeMembers()
        ' The count is computed before Finally runs Cleanup, so the store is disposed only after
        ' the query finished.
        Return Me.GetInternalRecordCountByContactTypeID(contactTypeID)
      Finally
        Cleanup()
      End Try
    End Function


    Private Function GetInternalRecordCountByContactTypeID(ByVal contactTypeID As Integer) As Integer
      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
      ' NOLOCK lets the count read without shared locks, so it can include rows other transactions
      ' have not yet committed.
      cmTemplatesSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [Templates] WITH (NOLOCK) WHERE [ContactTypeID] = @ContactTypeID ", False)

      ' Add parameters
      If cmTemplatesSelect1.IDbCommand.Parameters.Count = 0 Then
        ' The parameter is added only when the command has none yet, so a command that already
        ' carries it is not given a duplicate.
        cmTemplatesSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ContactTypeID", DbType.Int32))
      End If

      ' Set commands parameters
      ' SELECT
      cmTemplatesSelect1.SetParameter(0, contactTypeID)

      ' Execute SELECT
      TemplatesSelect1 = cmTemplatesSelect1.FetchData
      ' Copy results in rows

      If TemplatesSelect1.IsDBNull(0) Then
        recordCount = 0
      Else
        recordCount = TemplatesSelect1.GetInt32(0)
      End If

      ' The reader is closed before returning, leaving the connection free for Cleanup.
      TemplatesSelect1.Close()

      Return recordCount
    End Function


    ' IDataAdapter interface
    Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, ITemplatesDataAdapter.Fill
      ' A typed set is filled directly. Any other DataSet gets a new typed set that is filled and
      ' then merged in.
      TemplatesSet = TryCast(dataSet, TemplatesDataSet)
      If Not TemplatesSet Is Nothing Then
        Return Fill(TemplatesSet)
      Else
        TemplatesSet = New TemplatesDataSet
        Fill(TemplatesSet)
        ' Merge copies the loaded Templates table into the caller's dataset, adding the table if
        ' it is absent.
        dataSet.Merge(TemplatesSet)
        Return 0
      End If
    End Function ' Fill

    Public Overridable Function FillPage(ByVal dataSet As TemplatesDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements ITemplatesDataAdapter.FillPage
      InitializeMembers()
      Try
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        TemplatesSet = dataSet
        ' For example, startRow 0 and maxRows 25 produce SELECT TOP 25, while startRow 25 and
        ' maxRows 25 page through rows 26 to 50.
        LoadChildTemplates(startRow, maxRows)
        dataSet.AcceptChanges()
      Finally
        Cleanup()
      End Try

      Return 0
    End Function ' FillPage

    Public Overridable Function GetRecordCount() As Integer Implements ITemplatesDataAdapter.GetRecordCount
      Try	' Connect to database
        InitializeMembers()
        Return Me.GetInternalRecordCount()
      Finally
        Cleanup()
      End Try
    End Function

    Private Function GetInternalRecordCount() As Integer
      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
      ' Counts the whole table with the same NOLOCK read as the filtered count.
      cmTemplatesSelect2 = connDefault.GetCommand("SELECT COUNT(*) FROM [Templates] WITH (NOLOCK) ", False)

      ' Execute SELECT
      TemplatesSelect2 = cmTemplatesSelect2.FetchData()
      ' Copy results in rows
      If TemplatesSelect2.IsDBNull(0) Then
        recordCount = 0
      Else
        recordCount = TemplatesSelect2.GetInt32(0)
      End If

      TemplatesSelect2.Close()
      Return recordCount
    End Function

    ' IDataAdapter interface
    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
      ' Built once per adapter instance. Its Value, once set by the caller, switches
      ' Fill(TemplatesDataSet) to a single-key load.
      If fillDataParameters Is Nothing Then
        ' Initialization of fillDataParameters occurs once
        ' for each SqlDataAdapter object instance
        Dim providerFactory As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
        Dim pParam70 As DbParameter = providerFactory.CreateParameter()
        ' Only this parameter's Value is read, by Fill(TemplatesDataSet); it is not attached to
        ' any command.
        pParam70.ParameterName = "TemplateID"
        pParam70.DbType = DbType.Int32
        fillDataParameters = New DbParameter() {pParam70}
      End If
      Return fillDataParameters
    End Function ' GetFillParameters

    ' IDataAdapter interface
    Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Update, ITemplatesDataAdapter.Update
      ' Runs before the type check, so both branches have a store for Cleanup to dispose.
      Me.InitializeMembers()
      TemplatesSet = TryCast(dataSet, TemplatesDataSet)
      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
      If Not TemplatesSet Is Nothing Then
        Try
          ' Connect to database
          connDefault.BeginTransaction()

          ' Unchanged rows are skipped. ReadRowTemplates loads each changed row's mode and
          ' original values before the branch reads _Gxremove.
          For Each rowTemplates In TemplatesSet.Templates
            If Deklarit.Data.Helpers.IsRowChanged(rowTemplates) Then
              ReadRowTemplates()
              If rowTemplates.RowState = DataRowState.Added Then
                ' Added rows are inserted and rows flagged as deleted are removed; every other
                ' changed row is updated.
                InsertTemplates()
              ElseIf Me._Gxremove Then
                Delete()
              Else
                UpdateTemplates()
              End If
            End If
          Next
          ' Changes are accepted only after every row was written and committed.
          connDefault.Commit()
          dataSet.AcceptChanges()
        Catch ex As Exception
          ' Make sure all updates are rolled back
          ' in case of an error
          connDefault.Rollback()
          ' The exception reaches the caller with the dataset's pending changes intact, because
          ' AcceptChanges was not reached.
          Throw ex
        Finally
          Cleanup()
        End Try
      Else
        Cleanup()
        ' A dataset that is not a TemplatesDataSet is rejected, after the store created above is
        ' disposed.
        Throw New ArgumentException(resourceManager.GetString("nulldset"))
      End If
      ' Returns 0 rather than the number of rows written.
      Return 0
    End Function ' Update

#End Region

#Region "Load and Read Methods"


    Private Sub LoadRowTemplates()
      ' Add row in rowTemplates typed DataSet
      AddRowTemplates()
    End Sub ' LoadRowTemplates

    ''' <summary>
    ''' Prepares the shared fields for one changed row: its statement kind, its original values and
    ''' the delete flag.
    ''' </summary>
    Private Sub ReadRowTemplates()
      ' Set Command mode based on the row being modified
      Gx_mode = Deklarit.Utils.Mode.FromRowState(rowTemplates.RowState)
      ' Load original values in case of update or delete
      If rowTemplates.RowState <> DataRowState.Added Then
        ' Modified and deleted rows expose the values last read from the database as their
        ' Original version. These values feed the concurrency check.
        Me.m__DefaultTemplateOriginal = rowTemplates.Item("DefaultTemplate", DataRowVersion.Original)
        Me.m__TemplateNameOriginal = rowTemplates.Item("TemplateName", DataRowVersion.Original)
        Me.m__MessageSubjectLineOriginal = rowTemplates.Item("MessageSubjectLine", DataRowVersion.Original)
        Me.m__TemplateTextOriginal = rowTemplates.Item("TemplateText", DataRowVersion.Original)
        Me.m__ContactTypeIDOriginal = rowTemplates.Item("ContactTypeID", DataRowVersion.Original)
      Else
        ' Added rows have no Original version in ADO.NET, so their current values are stored
        ' instead.
        Me.m__DefaultTemplateOriginal = rowTemplates.Item("DefaultTemplate")
        Me.m__TemplateNameOriginal = rowTemplates.Item("TemplateName")
        Me.m__MessageSubjectLineOriginal = rowTemplates.Item("MessageSubjectLine")
        Me.m__TemplateTextOriginal = rowTemplates.Item("TemplateText")
        Me.m__ContactTypeIDOriginal = rowTemplates.Item("ContactTypeID")
      End If
      Me._Gxremove = rowTemplates.RowState = DataRowState.Deleted
      ' Load original content of deleted rows
      If Me._Gxremove Then
        ' A deleted row's current values cannot be read. rowTemplates is therefore replaced by a
        ' row cloned from the original version, and later writes and events use that clone.
        rowTemplates = CType(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowTemplates), TemplatesDataSet.TemplatesRow)
      End If
    End Sub ' ReadRowTemplates

    ''' <summary>
    ''' Runs after a write reported a foreign key error and looks the row's ContactTypeID up in
    ''' ContactTypes. It throws ContactTypesForeignKeyNotFoundException when the ID is missing.
    ''' Otherwise it throws ForeignKeyNotFoundException with the "refinterror" message, so every
    ''' call ends in an exception.
    ''' </summary>
    Private Sub CheckIntegrityErrorsTemplates()
      Dim cmd As ReadWriteCommand = connDefault.GetCommand("SELECT [ContactTypeID] FROM [ContactTypes] WITH (NOLOCK) WHERE [ContactTypeID] = @ContactTypeID ", False)

      ' Add parameters
      If cmd.IDbCommand.Parameters.Count = 0 Then
        cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ContactTypeID", DbType.Int32))
      End If

      ' Set commands parameters
      ' SELECT
      cmd.SetParameter(0, rowTemplates.Item("ContactTypeID"))

      ' Execute SELECT
      Dim reader As IDataReader = cmd.FetchData()

      If Not cmd.HasMoreRows Then
        reader.Close()
        Throw New ContactTypesForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Contact Types")))
      End If

      reader.Close()
      Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))
    End Sub ' CheckIntegrityErrorsTemplates

    ''' <summary>
    ''' Reads the stored row for rowTemplates' TemplateID back into rowTemplates and sets RcdFound70
    ''' to 1 or 0.
    ''' </summary>
    Private Sub GetByPrimaryKey()
      Dim cmd As ReadWriteCommand = connDefault.GetCommand("SELECT [TemplateID], [DefaultTemplate], [TemplateName], [MessageSubjectLine], [TemplateText], [ContactTypeID] FROM [Templates] WITH (NOLOCK) WHERE [TemplateID] = @TemplateID ", False)

      ' Add parameters
      If cmd.IDbCommand.Parameters.Count = 0 Then
        cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@TemplateID", DbType.Int32))
      End If

      ' Set commands parameters
      ' SELECT
      cmd.SetParameter(0, rowTemplates.Item("TemplateID"))

      ' Execute SELECT
      Dim results70 As IDataReader = cmd.FetchData()
      ' Copy results in rows
      If cmd.HasMoreRows Then
        RcdFound70 = 1
        rowTemplates.Item("TemplateID") = dsDefault.Db.GetInt32(results70, 0)
        rowTemplates.Item("DefaultTemplate") = dsDefault.Db.GetBoolean(results70, 1)
        rowTemplates.Item("TemplateName") = dsDefault.Db.GetString(results70, 2)
        rowTemplates.Item("MessageSubjectLine") = dsDefault.Db.GetString(results70, 3)
        rowTemplates.Item("TemplateText") = dsDefault.Db.GetString(results70, 4)
        rowTemplates.Item("ContactTypeID") = dsDefault.Db.GetInt32(results70, 5)
        ' Gx_mode is saved and restored, so the copy leaves the statement kind as it was.
        sMode70 = Gx_mode
        Gx_mode = StatementType.Select

        Gx_mode = sMode70
      Else
        RcdFound70 = 0
      End If

      results70.Close()

    End Sub


    ''' <summary>
    ''' Does nothing when Gx_mode is Insert. Otherwise it rereads the stored row with UPDLOCK, so
    ''' within Update's transaction no other writer can change it between this check and the write.
    ''' For example, if someone renamed the template after it was loaded, TemplateName no longer
    ''' matches m__TemplateNameOriginal and the save throws TemplatesDataChangedException.
    ''' </summary>
    Private Sub CheckOptimisticConcurrencyTemplates()
      Dim reader As IDataReader
      If Gx_mode <> StatementType.Insert Then
        Dim cmd As ReadWriteCommand = connDefault.GetCommand("SELECT [TemplateID], [DefaultTemplate], [TemplateName], [MessageSubjectLine], [TemplateText], [ContactTypeID] FROM [Templates] WITH (UPDLOCK) WHERE [TemplateID] = @TemplateID ", False)

        ' Add parameters
        If cmd.IDbCommand.Parameters.Count = 0 Then
          cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@TemplateID", DbType.Int32))
        End If

        ' Set commands parameters
        ' SELECT
        cmd.SetParameter(0, rowTemplates.Item("TemplateID"))

        ' Execute SELECT
        reader = cmd.FetchData()
        ' A locked row raises TemplatesDataLockedException with the "lock" message instead of a
        ' comparison.
        If cmd.Locked Then
          reader.Close()
          Throw New TemplatesDataLockedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("Templates")))
        End If

        ' A missing row also counts as changed, for instance when it was deleted elsewhere after
        ' loading. Text columns are compared with StringUtil.ObjectStringEquals; the Boolean and
        ' Integer columns use Equals on the boxed original.
        If Not cmd.HasMoreRows _
          OrElse Not Me.m__DefaultTemplateOriginal.Equals(dsDefault.Db.GetBoolean(reader, 1)) _
          OrElse Not Deklarit.Utils.StringUtil.ObjectStringEquals(Me.m__TemplateNameOriginal, dsDefault.Db.GetString(reader, 2)) _
          OrElse Not Deklarit.Utils.StringUtil.ObjectStringEquals(Me.m__MessageSubjectLineOriginal, dsDefault.Db.GetString(reader, 3)) _
          OrElse Not Deklarit.Utils.StringUtil.ObjectStringEquals(Me.m__TemplateTextOriginal, dsDefault.Db.GetString(reader, 4)) _
          OrElse Not Me.m__ContactTypeIDOriginal.Equals(dsDefault.Db.GetInt32(reader, 5)) Then
          reader.Close()
          Throw New TemplatesDataChangedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("Templates")))
        End If

        reader.Close()
      End If
    End Sub ' CheckOptimisticConcurrencyTemplates

    ''' <summary>
    ''' Runs the concurrency check and the Updating event, then inserts the five data columns and
    ''' reads back the identity the database assigned.
    ''' </summary>
    Private Sub InsertTemplates()
      CheckOptimisticConcurrencyTemplates()
      AfterConfirmTemplates()
      ' SCOPE_IDENTITY returns the identity generated in this statement's scope, so identities
      ' created by triggers on other tables do not replace it.
      Dim cmd As ReadWriteCommand = connDefault.GetCommand("INSERT INTO [Templates] ([DefaultTemplate], [TemplateName], [MessageSubjectLine], [TemplateText], [ContactTypeID]) VALUES (@DefaultTemplate, @TemplateName, @MessageSubjectLine, @TemplateText, @ContactTypeID); SELECT SCOPE_IDENTITY()", False)

      ' Add parameters
      If cmd.IDbCommand.Parameters.Count = 0 Then
        cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DefaultTemplate", DbType.Boolean))
        ' Text goes as non-Unicode parameters sized 100 and 200; TemplateText has no size given.
        cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@TemplateName", DbType.AnsiString, 100))
        cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MessageSubjectLine", DbType.AnsiString, 200))
        cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@TemplateText", DbType.AnsiString))
        cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ContactTypeID", DbType.Int32))
      End If

      ' ExecuteStmt has transaction to avoid overhead for CHECK_ABORT and ROWCOUNT statements
      cmd.ErrorMask = cmd.ErrorMask Or ErrorMask.RowCountErr
      ' These bits go with the cmd.DupKey and cmd.ForeignKeyError checks below, which turn those
      ' failures into this class's exceptions.
      cmd.ErrorMask = cmd.ErrorMask Or ErrorMask.DupKeyErr
      cmd.ErrorMask = cmd.ErrorMask Or ErrorMask.ForeignKeyError

      ' Set commands parameters
      ' INSERT
      cmd.SetParameter(0, rowTemplates.Item("DefaultTemplate"))
      cmd.SetParameter(1, rowTemplates.Item("TemplateName"))
      cmd.SetParameter(2, rowTemplates.Item("MessageSubjectLine"))
      cmd.SetParameter(3, rowTemplates.Item("TemplateText"))
      cmd.SetParameter(4, rowTemplates.Item("ContactTypeID"))

      ' Execute INSERT
      Dim reader As IDataReader = cmd.FetchData()

      ' The reader is read only when the insert reported neither a foreign key nor a duplicate
      ' key error; either error then ends the insert in an exception.
      If Not cmd.ForeignKeyError AndAlso Not cmd.DupKey Then
        ' SCOPE_IDENTITY comes back as a decimal, hence GetDecimal followed by Convert.ToInt32.
        ' The new key is written into the row, so the dataset holds the server's ID after
        ' AcceptChanges.
        rowTemplates.TemplateID = Convert.ToInt32(reader.GetDecimal(0))
      End If
      If reader IsNot Nothing Then
        reader.Close()
      End If

      ' The foreign key failure is checked before the duplicate key, and each ends the insert in
      ' an exception.
      If cmd.ForeignKeyError Then
        CheckIntegrityErrorsTemplates()
      End If
      If cmd.DupKey Then
        Throw New Deklarit.DuplicateKeyException(resourceManager.GetString("noupdate"))
      End If

      ' Handlers receive the row already carrying its new TemplateID.
      OnTemplatesUpdated(New TemplatesEventArgs(rowTemplates, StatementType.Insert))

      EndLevelTemplates()
    End Sub ' InsertTemplates

    ''' <summary>
    ''' Runs the concurrency check and the Updating event, then writes all five data columns for the
    ''' row's TemplateID. TemplateID itself is only used to find the row.
    ''' </summary>
    Private Sub UpdateTemplates()
      CheckOptimisticConcurrencyTemplates()
      AfterConfirmTemplates()
      Dim cmd As ReadWriteCommand = connDefault.GetCommand("UPDATE [Templates] SET [DefaultTemplate]=@DefaultTemplate, [TemplateName]=@TemplateName, [MessageSubjectLine]=@MessageSubjectLine, [TemplateText]=@TemplateText, [ContactTypeID]=@ContactTypeID  WHERE [TemplateID] = @TemplateID", False)

      ' Add parameters
      If cmd.IDbCommand.Parameters.Count = 0 Then
        cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DefaultTemplate", DbType.Boolean))
        cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@TemplateName", DbType.AnsiString, 100))
        cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MessageSubjectLine", DbType.AnsiString, 200))
        cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@TemplateText", DbType.AnsiString))
        cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ContactTypeID", DbType.Int32))
        cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@TemplateID", DbType.Int32))
      End If

      ' ExecuteStmt has transaction to avoid overhead for CHECK_ABORT and ROWCOUNT statements
      cmd.ErrorMask = cmd.ErrorMask Or ErrorMask.RowCountErr
      cmd.ErrorMask = cmd.ErrorMask Or ErrorMask.ForeignKeyError

      ' Set commands parameters
      ' UPDATE
      cmd.SetParameter(0, rowTemplates.Item("DefaultTemplate"))
      cmd.SetParameter(1, rowTemplates.Item("TemplateName"))
      cmd.SetParameter(2, rowTemplates.Item("MessageSubjectLine"))
      cmd.SetParameter(3, rowTemplates.Item("TemplateText"))
      cmd.SetParameter(4, rowTemplates.Item("ContactTypeID"))
      cmd.SetParameter(5, rowTemplates.Item("TemplateID"))

      ' Execute UPDATE
      cmd.ExecuteStmt()

      ' A ContactTypeID with no matching ContactTypes row surfaces here through
      ' CheckIntegrityErrorsTemplates.
      If cmd.ForeignKeyError Then
        CheckIntegrityErrorsTemplates()
      End If

      OnTemplatesUpdated(New TemplatesEventArgs(rowTemplates, StatementType.Update))

      EndLevelTemplates()
    End Sub ' UpdateTemplates


    Private Sub Delete()
      ' Set before the check, so the concurrency query runs and the Updating event reports Delete.
      Gx_mode = StatementType.Delete
      CheckOptimisticConcurrencyTemplates()
      AfterConfirmTemplates()
      Dim cmd As ReadWriteCommand = connDefault.GetCommand("DELETE FROM [Templates]  WHERE [TemplateID] = @TemplateID", False)

      ' Add parameters
      If cmd.IDbCommand.Parameters.Count = 0 Then
        cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@TemplateID", DbType.Int32))
      End If

      ' ExecuteStmt has transaction to avoid overhead for CHECK_ABORT and ROWCOUNT statements
      cmd.ErrorMask = cmd.ErrorMask Or ErrorMask.RowCountErr

      ' Set commands parameters
      ' DELETE
      cmd.SetParameter(0, rowTemplates.Item("TemplateID"))

      ' Execute DELETE
      cmd.ExecuteStmt()

      ' Handlers receive the clone made from the original values, since the dataset row is already
      ' marked deleted.
      OnTemplatesUpdated(New TemplatesEventArgs(rowTemplates, StatementType.Delete))

      ' Marks the clone deleted; Gx_mode is saved and restored around EndLevelTemplates.
      rowTemplates.Delete()
      sMode70 = Gx_mode
      Gx_mode = StatementType.Delete
      EndLevelTemplates()
      Gx_mode = sMode70
    End Sub ' Delete


    ''' <summary>
    ''' Clears IsModified; no method in this class reads that field.
    ''' </summary>
    Private Sub EndLevelTemplates()
      IsModified = 0
    End Sub

#End Region

#Region "Scan Methods"

    ''' <summary>
    ''' Builds one of three queries. A negative maxRows reads every match, startRow 0 uses TOP
    ''' maxRows, and any other startRow uses a ROW_NUMBER window. For example, startRow 5 and
    ''' maxRows 3 give BETWEEN 6 AND 8.
    ''' </summary>
    Private Sub ScanByTemplateID(ByVal startRow As Integer, ByVal maxRows As Integer)
      m_WhereString = " WHERE TM1.[TemplateID] = @TemplateID"

      If maxRows >= 0 Then
        If startRow = 0 Then
          ' maxRows 0 yields TOP 0, so no rows are returned.
          scmdbuf = "SELECT TOP " & maxRows.ToString & _
                    "  " + m_SelectString70 + _
                    "  FROM [Templates] TM1 WITH (NOLOCK)" + _
                    m_WhereString + _
                    " ORDER BY TM1.[TemplateID]"

        Else
          ' startRow and maxRows are formatted into the SQL text as integers; only the key value
          ' is sent as a parameter.
          scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString70 + _
                    ", ROW_NUMBER() OVER  (  ORDER BY TM1.[TemplateID] ) AS DK_PAGENUM  " + _
                    " FROM [Templates] TM1 WITH (NOLOCK) " + _
                    m_WhereString + _
                    " ) AS DK_PAGE" + _
                    " WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + _
                    " AND " + (startRow + maxRows).ToString()
        End If

      Else

        scmdbuf = "SELECT " + m_SelectString70 + _
                  " FROM [Templates] TM1 WITH (NOLOCK)" + _
                  m_WhereString + _
                  " ORDER BY TM1.[TemplateID] "
      End If

      cmTemplatesSelect5 = connDefault.GetCommand(scmdbuf, False)

      ' Add parameters
      If cmTemplatesSelect5.IDbCommand.Parameters.Count = 0 Then
        cmTemplatesSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@TemplateID", DbType.Int32))
      End If

      ' Set commands parameters
      ' SELECT
      cmTemplatesSelect5.SetParameter(0, rowTemplates.Item("TemplateID"))

      ' Execute SELECT
      TemplatesSelect5 = cmTemplatesSelect5.FetchData()

      ' Reset here, then set to 1 by ScanLoadTemplates when the reader has a current row.
      RcdFound70 = 0
      ' Copy results in rows
      ScanLoadTemplates()

      ' Adds up to maxRows rows to the table and closes the reader.
      LoadDataTemplates(maxRows)

    End Sub

    ''' <summary>
    ''' Same query shapes as ScanByTemplateID, filtered by ContactTypeID and still ordered by
    ''' TemplateID.
    ''' </summary>
    Private Sub ScanByContactTypeID(ByVal startRow As Integer, ByVal maxRows As Integer)
      m_WhereString = " WHERE TM1.[ContactTypeID] = @ContactTypeID"

      If maxRows >= 0 Then
        If startRow = 0 Then
          scmdbuf = "SELECT TOP " & maxRows.ToString & _
                    "  " + m_SelectString70 + _
                    "  FROM [Templates] TM1 WITH (NOLOCK)" + _
                    m_WhereString + _
                    " ORDER BY TM1.[TemplateID]"

        Else
          scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString70 + _
                    ", ROW_NUMBER() OVER  (  ORDER BY TM1.[TemplateID] ) AS DK_PAGENUM  " + _
                    " FROM [Templates] TM1 WITH (NOLOCK) " + _
                    m_WhereString + _
                    " ) AS DK_PAGE" + _
                    " WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + _
                    " AND " + (startRow + maxRows).ToString()
        End If

      Else

        scmdbuf = "SELECT " + m_SelectString70 + _
                  " FROM [Templates] TM1 WITH (NOLOCK)" + _
                  m_WhereString + _
                  " ORDER BY TM1.[TemplateID] "
      End If

      cmTemplatesSelect5 = connDefault.GetCommand(scmdbuf, False)

      ' Add parameters
      If cmTemplatesSelect5.IDbCommand.Parameters.Count = 0 Then
        cmTemplatesSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ContactTypeID", DbType.Int32))
      End If

      ' Set commands parameters
      ' SELECT
      cmTemplatesSelect5.SetParameter(0, rowTemplates.Item("ContactTypeID"))

      ' Execute SELECT
      TemplatesSelect5 = cmTemplatesSelect5.FetchData()

      RcdFound70 = 0
      ' Copy results in rows
      ScanLoadTemplates()

      LoadDataTemplates(maxRows)

    End Sub

    ''' <summary>
    ''' Same query shapes with no filter, so the scan covers the whole table.
    ''' </summary>
    Private Sub ScanStartTemplates(ByVal startRow As Integer, ByVal maxRows As Integer)

      m_WhereString = ""

      If maxRows >= 0 Then
        If startRow = 0 Then
          scmdbuf = "SELECT TOP " & maxRows.ToString & _
                    "  " + m_SelectString70 + _
                    "  FROM [Templates] TM1 WITH (NOLOCK)" + _
                    m_WhereString + _
                    " ORDER BY TM1.[TemplateID]"

        Else
          scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString70 + _
                    ", ROW_NUMBER() OVER  (  ORDER BY TM1.[TemplateID] ) AS DK_PAGENUM  " + _
                    " FROM [Templates] TM1 WITH (NOLOCK) " + _
                    m_WhereString + _
                    " ) AS DK_PAGE" + _
                    " WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + _
                    " AND " + (startRow + maxRows).ToString()
        End If

      Else

        scmdbuf = "SELECT " + m_SelectString70 + _
                  " FROM [Templates] TM1 WITH (NOLOCK)" + _
                  m_WhereString + _
                  " ORDER BY TM1.[TemplateID] "
      End If

      ' No parameters are added because the WHERE clause is empty.
      cmTemplatesSelect5 = connDefault.GetCommand(scmdbuf, False)

      ' Execute SELECT
      TemplatesSelect5 = cmTemplatesSelect5.FetchData()

      RcdFound70 = 0
      ' Copy results in rows
      ScanLoadTemplates()

      LoadDataTemplates(maxRows)

    End Sub

    Private Sub ScanNextTemplates()

      ' The result of Read decides whether ScanLoadTemplates copies another row.
      cmTemplatesSelect5.HasMoreRows = TemplatesSelect5.Read
      RcdFound70 = 0
      ' Copy results in rows
      ScanLoadTemplates()

    End Sub

    ''' <summary>
    ''' Copies the reader's current row into rowTemplates by ordinal, in m_SelectString70's order.
    ''' When there is no row, rowTemplates is left as it was and RcdFound70 stays 0.
    ''' </summary>
    Private Sub ScanLoadTemplates()
      Gx_mode = StatementType.Select
      If cmTemplatesSelect5.HasMoreRows Then
        RcdFound70 = 1
        rowTemplates.Item("TemplateID") = dsDefault.Db.GetInt32(TemplatesSelect5, 0)
        rowTemplates.Item("DefaultTemplate") = dsDefault.Db.GetBoolean(TemplatesSelect5, 1)
        rowTemplates.Item("TemplateName") = dsDefault.Db.GetString(TemplatesSelect5, 2)
        rowTemplates.Item("MessageSubjectLine") = dsDefault.Db.GetString(TemplatesSelect5, 3)
        rowTemplates.Item("TemplateText") = dsDefault.Db.GetString(TemplatesSelect5, 4)
        rowTemplates.Item("ContactTypeID") = dsDefault.Db.GetInt32(TemplatesSelect5, 5)
      End If
    End Sub

    Private Sub ScanEndTemplates()
      ' Closes the scan reader; LoadDataTemplates calls this once rows run out or maxRows is
      ' reached.
      TemplatesSelect5.Close()
    End Sub

    Private Sub AfterConfirmTemplates()
      ' An exception thrown by a handler stops the write, and inside Update it rolls back the
      ' whole transaction.
      OnTemplatesUpdating(New TemplatesEventArgs(rowTemplates, Gx_mode))
    End Sub

#End Region

#Region "Load Child Methods"

    Private Sub CreateNewRowTemplates()
      ' A fresh row outside the table, filled by the next scan read.
      rowTemplates = TemplatesSet.Templates.NewTemplatesRow
    End Sub

    ''' <summary>
    ''' BeginLoadData suspends notifications, index maintenance and constraints during the bulk add.
    ''' The caller's EnforceConstraints setting is saved before and restored after.
    ''' </summary>
    Private Sub LoadChildTemplates(ByVal startRow As Integer, ByVal maxRows As Integer)
      CreateNewRowTemplates()

      Dim maintainEnforceConstraints As Boolean = TemplatesSet.EnforceConstraints
      TemplatesSet.Templates.BeginLoadData()

      ScanStartTemplates(startRow, maxRows)

      TemplatesSet.Templates.EndLoadData()
      TemplatesSet.EnforceConstraints = maintainEnforceConstraints
    End Sub

    ''' <summary>
    ''' With maxRows 2 and five matching rows, rows 1 and 2 are added, rowCount reaches 2 and the
    ''' loop stops with RcdFound70 still 1. With maxRows -1 rowCount never equals it, so every row
    ''' loads until ScanNextTemplates finds none.
    ''' </summary>
    Private Sub LoadDataTemplates(ByVal maxRows As Integer)
      Dim rowCount As Integer = 0
      If RcdFound70 <> 0 Then
        ' Copies the current first row again; the scan method already copied it, so the values are
        ' the same.
        ScanLoadTemplates()
        While RcdFound70 <> 0 AndAlso rowCount <> maxRows
          rowCount += 1
          LoadRowTemplates()
          ' Each record needs its own row, otherwise the next read would overwrite the row just
          ' added.
          CreateNewRowTemplates()
          ScanNextTemplates()
        End While
      End If

      ' When rows run out the loop leaves RcdFound70 at 0. It is set back to 1 if anything loaded,
      ' so callers see that a row was found.
      If rowCount > 0 Then
        RcdFound70 = 1
      End If

      ScanEndTemplates()
      If TemplatesSet.Templates.Count > 0 Then
        ' Leaves rowTemplates on the table's last row, which may be a row the dataset already held
        ' when nothing new loaded.
        rowTemplates = TemplatesSet.Templates.Item(TemplatesSet.Templates.Count - 1)
      End If

    End Sub


    Private Sub LoadByTemplateID(ByVal startRow As Integer, ByVal maxRows As Integer)
      ' Wraps the key scan in the same BeginLoadData and EndLoadData pairing as
      ' LoadChildTemplates.
      Dim maintainEnforceConstraints As Boolean = TemplatesSet.EnforceConstraints
      TemplatesSet.Templates.BeginLoadData()

      ScanByTemplateID(startRow, maxRows)

      TemplatesSet.Templates.EndLoadData()
      TemplatesSet.EnforceConstraints = maintainEnforceConstraints

      ' Points rowTemplates at the table's last row, as LoadDataTemplates already did.
      If TemplatesSet.Templates.Count > 0 Then
        rowTemplates = TemplatesSet.Templates.Item(TemplatesSet.Templates.Count - 1)
      End If

    End Sub

    Private Sub LoadByContactTypeID(ByVal startRow As Integer, ByVal maxRows As Integer)
      ' Wraps the contact-type scan in the same load-data pairing, passing the paging values
      ' through.
      Dim maintainEnforceConstraints As Boolean = TemplatesSet.EnforceConstraints
      TemplatesSet.Templates.BeginLoadData()

      ScanByContactTypeID(startRow, maxRows)

      TemplatesSet.Templates.EndLoadData()
      TemplatesSet.EnforceConstraints = maintainEnforceConstraints

      If TemplatesSet.Templates.Count > 0 Then
        rowTemplates = TemplatesSet.Templates.Item(TemplatesSet.Templates.Count - 1)
      End If

    End Sub


    Private Sub AddRowTemplates()
      ' Appending the filled row is what makes it part of the caller's dataset.
      TemplatesSet.Templates.AddTemplatesRow(rowTemplates)
    End Sub

#End Region


#Region "When Update/Delete Methods"

    Private Sub OnTemplatesUpdated(ByVal e As TemplatesEventArgs)
      ' The event fires only when at least one handler is attached.
      If Not (Me.TemplatesUpdatedEvent Is Nothing) Then
        RaiseEvent TemplatesUpdated(Me, e)
      End If
    End Sub

    Private Sub OnTemplatesUpdating(ByVal e As TemplatesEventArgs)
      ' Same guard for the event raised before each write.
      If Not (Me.TemplatesUpdatingEvent Is Nothing) Then
        RaiseEvent TemplatesUpdating(Me, e)
      End If
    End Sub

#End Region


#Region "Cleanup"
    ' Cleanup to be called from client
    Protected Sub Cleanup()
      ' Disposes the store built by this call's InitializeMembers; the next call builds a new one.
      dsDefault.Dispose()
    End Sub ' Cleanup

#End Region

#Region "Initialize"
    ''' <summary>
    ''' Resets the per-call state and loads the resource managers used for exception messages.
    ''' </summary>
    Private Sub Initialize()
      resourceManager = Deklarit.Utils.ResourceManager.Instance
      ' Localized table names come from the "Tables" resources in this assembly and are inserted
      ' into exception messages.
      resourceManagerTables = New System.Resources.ResourceManager("Tables", Assembly.GetExecutingAssembly)
      RcdFound70 = 0
      scmdbuf = ""
      recordCount = 0
      _Gxremove = False
      ' A new Object equals only itself. ReadRowTemplates replaces these placeholders before any
      ' comparison uses them.
      m__DefaultTemplateOriginal = New Object
      m__TemplateNameOriginal = New Object
      m__MessageSubjectLineOriginal = New Object
      m__TemplateTextOriginal = New Object
      m__ContactTypeIDOriginal = New Object
      IsModified = 0
      m_WhereString = ""
      If Transaction Is Nothing Then
        ' A transaction stored in the thread's named slot is adopted when none was set. It then
        ' stays in daCurrentTransaction for later calls on this instance.
        Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
      End If
    End Sub
#End Region


#Region "Events"

    ''' <summary>
    ''' Carries the affected row and statement kind to TemplatesUpdating and TemplatesUpdated
    ''' handlers; Row can be replaced by a handler.
    ''' </summary>
    Public Class TemplatesEventArgs
      Inherits EventArgs

      Private m_statementType As StatementType
      Private m_dataRow As TemplatesDataSet.TemplatesRow

      Public Sub New(ByVal row As TemplatesDataSet.TemplatesRow, ByVal statementType As StatementType)
        m_dataRow = row
        m_statementType = statementType
      End Sub

      Public ReadOnly Property StatementType() As StatementType
        Get
          Return m_statementType
        End Get
      End Property

      Public Property Row() As TemplatesDataSet.TemplatesRow
        Get
          Return m_dataRow
        End Get
        Set(ByVal Value As TemplatesDataSet.TemplatesRow)
          m_dataRow = Value
        End Set
      End Property

    End Class

    ''' <summary>
    ''' Thrown by Fill(dataSet, templateID) when no row has the requested key.
    ''' </summary>
    <Serializable()> Public Class TemplatesNotFoundException
      Inherits Deklarit.DataNotFoundException
      ' Exceptions must implement at least these three constructors
      Public Sub New()
        MyBase.New()
      End Sub
      Public Sub New(ByVal message As String)
        MyBase.New(message)
      End Sub
      Public Sub New(ByVal message As String, ByVal inner As System.Exception)
        MyBase.New(message, inner)
      End Sub

      ' This constructor is needed for serialization.
      Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
      End Sub
    End Class

    ''' <summary>
    ''' Thrown by CheckIntegrityErrorsTemplates when the row's ContactTypeID has no ContactTypes
    ''' row.
    ''' </summary>
    <Serializable()> Public Class ContactTypesForeignKeyNotFoundException
      Inherits Deklarit.ForeignKeyNotFoundException
      ' Exceptions must implement at least these three constructors
      Public Sub New()
        MyBase.New()
      End Sub
      Public Sub New(ByVal message As String)
        MyBase.New(message)
      End Sub
      Public Sub New(ByVal message As String, ByVal inner As System.Exception)
        MyBase.New(message, inner)
      End Sub

      ' This constructor is needed for serialization.
      Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
      End Sub
    End Class

    ''' <summary>
    ''' Thrown by CheckIntegrityErrorsTemplates when the contact type exists. Inside this class it
    ''' hides the Deklarit exception of the same name.
    ''' </summary>
    <Serializable()> Public Class ForeignKeyNotFoundException
      Inherits Deklarit.ForeignKeyNotFoundException
      ' Exceptions must implement at least these three constructors
      Public Sub New()
        MyBase.New()
      End Sub
      Public Sub New(ByVal message As String)
        MyBase.New(message)
      End Sub
      Public Sub New(ByVal message As String, ByVal inner As System.Exception)
        MyBase.New(message, inner)
      End Sub

      ' This constructor is needed for serialization.
      Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
      End Sub
    End Class

    ''' <summary>
    ''' Thrown by the concurrency check when the stored row is locked.
    ''' </summary>
    <Serializable()> Public Class TemplatesDataLockedException
      Inherits Deklarit.DataLockedException
      ' Exceptions must implement at least these three constructors
      Public Sub New()
        MyBase.New()
      End Sub
      Public Sub New(ByVal message As String)
        MyBase.New(message)
      End Sub
      Public Sub New(ByVal message As String, ByVal inner As System.Exception)
        MyBase.New(message, inner)
      End Sub

      ' This constructor is needed for serialization.
      Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
      End Sub
    End Class

    ''' <summary>
    ''' Thrown by the concurrency check when the stored row is missing or differs from the row's
    ''' original values.
    ''' </summary>
    <Serializable()> Public Class TemplatesDataChangedException
      Inherits Deklarit.DataChangedException
      ' Exceptions must implement at least these three constructors
      Public Sub New()
        MyBase.New()
      End Sub
      Public Sub New(ByVal message As String)
        MyBase.New(message)
      End Sub
      Public Sub New(ByVal message As String, ByVal inner As System.Exception)
        MyBase.New(message, inner)
      End Sub

      ' This constructor is needed for serialization.
      Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
      End Sub
    End Class

    ' Declarations for events raised by this DataAdapter
    Public Delegate Sub TemplatesUpdateEventHandler(ByVal sender As Object, ByVal e As TemplatesEventArgs)

#End Region

  End Class ' Class TemplatesDataAdapter

End Namespace
