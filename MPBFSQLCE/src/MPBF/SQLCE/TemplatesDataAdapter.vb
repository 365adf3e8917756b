' Reads and writes the Templates table of a SQL Server Compact database, through a typed
' TemplatesDataSet or a plain IDataAdapter. Each public call runs InitializeMembers to build a new
' DataStore and reset state, then takes a connection bound to the current transaction, and
' disposes the store in Cleanup. Reads run one SELECT through a Scan method and copy rows into the
' shared rowTemplates field, and LoadDataTemplates applies paging in memory. Update walks the
' changed rows in one transaction and sends each to insert, update or delete, raising
' TemplatesUpdating before each statement and TemplatesUpdated after it. All working state lives
' in instance fields, so concurrent calls on one instance share and overwrite it.
Imports System.Data.Sql
Imports System.Data.SqlTypes
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Reflection
Imports System.Resources
Imports System.Data.SqlServerCe

Namespace MPBF.SQLCE
Public Class TemplatesDataAdapter : Implements ITemplatesDataAdapter, System.Data.IDataAdapter

  ''' <summary>
  ''' The dataset being filled or saved. Each entry point replaces it, so the private helpers always
  ''' work on the caller's set.
  ''' </summary>
  Private TemplatesSet As TemplatesDataSet
  Private daCurrentTransaction As IDbTransaction
  ''' <summary>
  ''' The row that scans, inserts, updates and deletes act on. Loads reuse it: it is filled from the
  ''' reader, added to the table, and then replaced by a fresh row.
  ''' </summary>
  Private rowTemplates As TemplatesDataSet.TemplatesRow
  ''' <summary>
  ''' Created on demand by GetFillParameters. When the caller has set its single value,
  ''' Fill(TemplatesDataSet) loads that one TemplateID instead of the whole table.
  ''' </summary>
  Private fillDataParameters As SqlCeParameter() 
  ''' <summary>
  ''' Column list shared by every SELECT. ScanLoadTemplates reads the columns by ordinal 0 to 5, so
  ''' this order must match those reads.
  ''' </summary>
  Private ReadOnly m_SelectString70 As String = "TM1.[TemplateID], TM1.[DefaultTemplate], TM1.[TemplateName], TM1.[MessageSubjectLine], TM1.[TemplateText], TM1.[ContactTypeID]"
  ''' <summary>
  ''' Set to 1 when the reader has a current row or a page loaded at least one row, and 0 otherwise.
  ''' FillByTemplateID turns it into its Boolean result.
  ''' </summary>
  Private RcdFound70 As Short
  Private IsModified As Short
  Private m_WhereString As String
  Private _Gxremove As Boolean
  Private dsDefault As DataStore
  Private resourceManager As System.Resources.ResourceManager
  Private resourceManagerTables As System.Resources.ResourceManager
  Private connDefault As ReadWriteConnection
  Private cmTemplatesSelect1 As ReadWriteCommand
  Private TemplatesSelect1 As IDataReader
  Private cmTemplatesSelect2 As ReadWriteCommand
  Private TemplatesSelect2 As IDataReader
  Private cmTemplatesSelect5 As ReadWriteCommand
  Private TemplatesSelect5 As IDataReader
  ''' <summary>
  ''' Statement kind passed to the TemplatesUpdating handlers. ReadRowTemplates derives it from the
  ''' row state, and Delete forces it to Delete.
  ''' </summary>
  Private Gx_mode As StatementType
  Private sMode70 As StatementType
  Private m__DefaultTemplateOriginal As Object
  Private m__TemplateNameOriginal As Object
  Private m__MessageSubjectLineOriginal As Object
  Private m__TemplateTextOriginal As Object
  Private m__ContactTypeIDOriginal As Object
     
  ''' <summary>
  ''' Raised after each insert, update or delete statement has run, with the affected row.
  ''' </summary>
  Public Event TemplatesUpdated As TemplatesUpdateEventHandler
  ''' <summary>
  ''' Raised before each statement's parameters are read from the row. A handler can therefore still
  ''' change the values that get written.
  ''' </summary>
  Public Event TemplatesUpdating As TemplatesUpdateEventHandler

  Public Delegate Sub TemplatesUpdateEventHandler(sender As Object, e As TemplatesEventArgs)

  ''' <summary>
  ''' Disposes the store made by InitializeMembers. It must only run after InitializeMembers, or
  ''' dsDefault may be Nothing or already disposed.
  ''' </summary>
  Protected Sub Cleanup()
     dsDefault.Dispose()
  End Sub

  ''' <summary>
  ''' Resets all working state for one call. Initialize must run before the DataStore is built,
  ''' because it may pick up the transaction from the thread data slot.
  ''' </summary>
  Private Sub InitializeMembers ()
     TemplatesSet = New TemplatesDataSet
     Initialize()
     dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
  End Sub

  ''' <summary>
  ''' When left as Nothing, Initialize fills it from the named thread data slot. Connections are
  ''' then opened inside that transaction.
  ''' </summary>
  Public Property Transaction As IDbTransaction
    Get
      Return daCurrentTransaction
    End Get

    Set (ByVal Value As IDbTransaction)
      daCurrentTransaction = Value
    End Set
  End Property

  
  ''' <summary>
  ''' Always reports Passthrough, and any value assigned to it is ignored.
  ''' </summary>
  Public Property MissingMappingAction As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
    Get 
      Return System.Data.MissingMappingAction.Passthrough
    End Get

    Set(ByVal Value As System.Data.MissingMappingAction)
      ' do nothing
    End Set
  End Property

  ''' <summary>
  ''' Always reports Ignore, and any value assigned to it is ignored.
  ''' </summary>
  Public Property MissingSchemaAction As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
    Get 
      Return System.Data.MissingSchemaAction.Ignore
    End Get

    Set(ByVal Value As System.Data.MissingSchemaAction)
      ' do nothing
    End Set
  End Property


    ''' <summary>
    ''' Returns a new empty collection on each get, so mappings added to it are not kept and are not
    ''' applied by this adapter.
    ''' </summary>
    Public ReadOnly Property TableMappings As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings        
            Get 
        Return New System.Data.Common.DataTableMappingCollection()
      End Get
    End Property


 
  ''' <summary>
  ''' Reads no schema from the database. It returns the tables the dataset already holds, in a new
  ''' array, and schemaType has no effect.
  ''' </summary>
  Public Overridable Overloads Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
    Dim _tables(dataSet.Tables.Count - 1) As DataTable
   
    dataSet.Tables.CopyTo(_tables, 0)
    Return _tables
  End Function

  ''' <summary>
  ''' Takes the key from a TemplateID column in the record and then behaves like Fill(dataSet,
  ''' templateID), including the not-found exception.
  ''' </summary>
  Public Overridable Overloads Function Fill(dataSet As TemplatesDataSet, dataRecord As IDataRecord) As Integer
      Return Me.Fill(dataSet, CInt(dataRecord("TemplateID")))
  End Function


  Public Overridable Overloads Function Fill(dataSet As TemplatesDataSet, dataRecord As DataRow) As Integer
      Return Me.Fill(dataSet, CInt(dataRecord("TemplateID")))
  End Function


  ''' <summary>
  ''' Strict single-row load. It throws TemplatesNotFoundException when no row has this key, with
  ''' the message built from the inex and Templates resources. On success it returns 0, not a row
  ''' count.
  ''' </summary>
  Public Overridable Overloads Function Fill(dataSet As TemplatesDataSet, templateID as Integer) As Integer Implements ITemplatesDataAdapter.Fill
    If Not FillByTemplateID(dataSet, templateID) Then
      Throw New TemplatesNotFoundException(string.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Templates")))
    End If
    Return 0
  End Function           
  

  Public Overridable Overloads Function Fill(ByVal dataSet as TemplatesDataSet) As Integer Implements ITemplatesDataAdapter.Fill
    ' A fill parameter whose value has been set limits the fill to that TemplateID. The value is
    ' turned into text and parsed back, so any value whose text is an integer is accepted.
    If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
       Me.Fill(dataSet, Int32.Parse(ctype(fillDataParameters(0).Value, Object).ToString()))
    Else
    Try
      InitializeMembers()
      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
      TemplatesSet = dataSet

      ' Start row 0 and maxRows -1 load every row, because the row counter in LoadDataTemplates
      ' counts up from 0 and never reaches -1.
      LoadChildTemplates(0, -1)

      ' Marks the loaded rows as Unchanged, so a later Update does not send them back as inserts.
      dataSet.AcceptChanges()

   Finally
      Cleanup
    End Try

  End If

  Return 0
 End Function

  
  ''<summary>
  '' Retrieves a single record from the database using the primary key provided.
  ''<param Name="dataSet">A strongly-typed DataSet to be populated.</param>
  ''<param Name="templateID">The value of the 'TemplateID' column.</param>
  '' @throws Exception if the Dataset is null or does not contain a Table
  ''</summary>  
  Public Overridable function FillByTemplateID (dataSet As TemplatesDataSet, templateID as Integer) As Boolean Implements ITemplatesDataAdapter.FillByTemplateID
      ' Runs before the Try, so a failure here skips Cleanup.
      InitializeMembers()
      Try
      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
      TemplatesSet = dataSet

      ' A detached row only carries the key into ScanByTemplateID. If a match is found, the same
      ' row is filled from the reader and added to the table.
      rowTemplates = TemplatesSet.Templates.NewTemplatesRow()


      rowTemplates.TemplateID = templateID
      LoadByTemplateID(0, -1)

      dataSet.AcceptChanges()

   Finally
      Cleanup
    End Try

      ' RcdFound70 is read after Cleanup has run, which is safe because Cleanup disposes only the
      ' store.
      If RcdFound70 = 0 then
        Return false
      Else
        Return true
      End If
  End Function

  
  ''<summary>
  '' Retrieves a single record from the database using the primary key provided.
  ''<param Name="dataSet">A strongly-typed DataSet to be populated.</param>
  '' @throws Exception if the Dataset is null or does not contain a Table
  ''</summary>  
  Public Overridable function FillByContactTypeID (dataSet As TemplatesDataSet, contactTypeID as Integer) As Integer Implements ITemplatesDataAdapter.FillByContactTypeID
      InitializeMembers()
      Try
      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
      TemplatesSet = dataSet

      ' This row carries the ContactTypeID filter into ScanByContactTypeID, then receives the
      ' first matching record.
      rowTemplates = TemplatesSet.Templates.NewTemplatesRow()


      rowTemplates.ContactTypeID = contactTypeID
      ' Loads every template of this contact type. The result is 0 whatever the number of rows
      ' loaded.
      LoadByContactTypeID(0, -1)

      dataSet.AcceptChanges()

   Finally
      Cleanup
    End Try
    Return 0
  End Function

  
  ''<summary>
  '' Retrieves a subset of the data from the database using the Index provided as a criterion.
  ''<param Name="dataSet">A strongly-typed DataSet to be populated.</param>
  '' @throws Exception if the Dataset is null or does not contain a Table
  ''<param Name="startRow">The starting row at which the data should be retrieved.</param>
  ''<param Name="maxRows">The maximum number of rows that should be retrieved.</param>
  ''</summary>
  Public Overridable Function FillPageByContactTypeID (dataSet As TemplatesDataSet, contactTypeID as Integer, startRow As Integer, maxRows As Integer) As Integer Implements ITemplatesDataAdapter.FillPageByContactTypeID
      InitializeMembers()
      Try
      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
      TemplatesSet = dataSet

      rowTemplates = TemplatesSet.Templates.NewTemplatesRow()

      
      rowTemplates.ContactTypeID = contactTypeID
      ' Example: startRow 10 and maxRows 5 skip the first 10 matches in TemplateID order and load
      ' at most the next 5.
      LoadByContactTypeID(startRow, maxRows)

      dataSet.AcceptChanges()

   Finally
      Cleanup
    End Try
    Return 0
  End Function

  

  Private recordCount As Integer
    Private scmdbuf As String


  ''' <summary>
  ''' Counts rows with this ContactTypeID straight from the database. The dataset is not touched,
  ''' and the store is always released through Cleanup.
  ''' </summary>
  Public Overridable Function GetRecordCountByContactTypeID(contactTypeID as Integer) As Integer Implements ITemplatesDataAdapter.GetRecordCountByContactTypeID
    Try
    InitializeMembers()
    GetRecordCountByContactTypeID = GetInternalRecordCountByContactTypeID(contactTypeID)
    Finally
      Cleanup
    End Try
  End Function

    Private Function GetInternalRecordCountByContactTypeID(contactTypeID as Integer) As Integer

    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
      
      cmTemplatesSelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Templates] WHERE [ContactTypeID] = ? ", False)

      ' Parameters are added only when the command has none, so a command that already carries
      ' them does not get a second set.
      If cmTemplatesSelect1.IDbCommand.Parameters.Count = 0 Then
                cmTemplatesSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("ContactTypeID", SqlDbType.Int))
      End If

      cmTemplatesSelect1.SetParameter(0, contactTypeID)

    TemplatesSelect1 = cmTemplatesSelect1.FetchData()

    ' A NULL count is read as 0 instead of raising an exception.
    If TemplatesSelect1.IsDBNull(0) Then
          recordCount = 0
    Else
          recordCount = TemplatesSelect1.GetInt32(0)
    End If

    TemplatesSelect1.Close()
      
      Return recordCount
  End Function


  ''' <summary>
  ''' A TemplatesDataSet is filled in place. Any other DataSet is filled through a new typed
  ''' set and merged.
  ''' </summary>
  Public Overridable Overloads Function Fill(ByVal dataSet as DataSet) As Integer Implements IDataAdapter.Fill, ITemplatesDataAdapter.Fill

    ' A typed set is filled in place. Any other DataSet gets a new TemplatesDataSet, which is
    ' filled and merged into it.
    TemplatesSet = TryCast(dataSet, TemplatesDataSet)
    If Not (TemplatesSet Is Nothing) Then
      Return Fill(TemplatesSet)
    Else

      TemplatesSet = New TemplatesDataSet
      Me.Fill(TemplatesSet)
      dataSet.Merge(TemplatesSet)

      Return 0
    End If
  End Function


  ''' <summary>
  ''' Loads one page of the whole table in TemplateID order. Paging is done on the client by
  ''' skipping reader rows, not in SQL.
  ''' </summary>
  Public Overridable Function FillPage(dataSet As TemplatesDataSet, startRow As Integer, maxRows As Integer) As Integer Implements ITemplatesDataAdapter.FillPage
      InitializeMembers()
      Try
      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
      TemplatesSet = dataSet
      LoadChildTemplates(startRow, maxRows)

      dataSet.AcceptChanges()

    Finally
      Cleanup
    End try
    Return 0
  End Function

  ''' <summary>
  ''' Counts every Templates row. The scalar is read by ordinal 0 as a 32-bit value.
  ''' </summary>
  Public Overridable Function GetRecordCount() as Integer Implements ITemplatesDataAdapter.GetRecordCount
    Try
    InitializeMembers()
    GetRecordCount = GetInternalRecordCount()
    Finally
      Cleanup
    End Try
  End Function


Private Function GetInternalRecordCount() As Integer

    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
      cmTemplatesSelect2 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Templates] ", False)

    TemplatesSelect2 = cmTemplatesSelect2.FetchData()

    If TemplatesSelect2.IsDBNull(0) Then
          recordCount = 0
    Else
          recordCount = TemplatesSelect2.GetInt32(0)
    End If

    TemplatesSelect2.Close()
      
      Return recordCount
  End Function

  ''' <summary>
  ''' Exposes one TemplateID parameter. Setting its Value makes the next Fill(TemplatesDataSet) load
  ''' just that key. The same array is returned on later calls.
  ''' </summary>
  Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
    If fillDataParameters Is Nothing Then
       fillDataParameters = New SqlCeParameter(0) {}
              
       fillDataParameters(0) = New SqlCeParameter("TemplateID", SqlDbType.Int )

    End If
    Return fillDataParameters
  End Function


  ''' <summary>
  ''' All changed rows are written inside one transaction. Any exception rolls back every statement
  ''' and is rethrown. Only after Commit does AcceptChanges mark the rows as saved. A DataSet that
  ''' is not a TemplatesDataSet is rejected with ArgumentException.
  ''' </summary>
  Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update, ITemplatesDataAdapter.Update
    InitializeMembers()
    TemplatesSet = TryCast(dataSet, TemplatesDataSet)
    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
    If Not (TemplatesSet Is Nothing) Then
      Try
        connDefault.BeginTransaction

        ' The loop variable is the rowTemplates field itself, so the helpers called below act on
        ' the current row without a parameter.
        For Each rowTemplates In TemplatesSet.Templates
          If Deklarit.Data.Helpers.IsRowChanged(rowTemplates) Then
            ReadRowTemplates()
            ' Added rows are inserted. Other changed rows are deleted when ReadRowTemplates
            ' flagged them as Deleted, and updated otherwise.
            If rowTemplates.RowState = DataRowState.Added Then
              InsertTemplates()
            Else
              If _Gxremove
                 Delete() 
              Else
                 UpdateTemplates()
              End If
            End If
          End If
        Next

        connDefault.Commit()
        dataSet.AcceptChanges()

      Catch e As Exception
        connDefault.Rollback()
        Throw e
      Finally
        Cleanup()
      End Try
    Else
      Cleanup()
      Throw New ArgumentException(resourceManager.GetString("nulldset"))
    End If

    Return 0

  End Function    

  
  Private Sub LoadRowTemplates()
    AddRowTemplates
  End Sub

  ''' <summary>
  ''' Reads the pre-edit values from the Original version, since Added rows have no Original
  ''' version. A deleted row's current values cannot be read, so it is swapped for a clone of its
  ''' original data, which lets Delete still read TemplateID.
  ''' </summary>
  Private Sub ReadRowTemplates()

    Gx_mode = Deklarit.Utils.Mode.FromRowState(rowTemplates.RowState)
    If rowTemplates.RowState <> DataRowState.Added Then
    m__DefaultTemplateOriginal = rowTemplates("DefaultTemplate", DataRowVersion.Original)
    m__TemplateNameOriginal = rowTemplates("TemplateName", DataRowVersion.Original)
    m__MessageSubjectLineOriginal = rowTemplates("MessageSubjectLine", DataRowVersion.Original)
    m__TemplateTextOriginal = rowTemplates("TemplateText", DataRowVersion.Original)
    m__ContactTypeIDOriginal = rowTemplates("ContactTypeID", DataRowVersion.Original)
    
    Else
    m__DefaultTemplateOriginal = rowTemplates("DefaultTemplate")
    m__TemplateNameOriginal = rowTemplates("TemplateName")
    m__MessageSubjectLineOriginal = rowTemplates("MessageSubjectLine")
    m__TemplateTextOriginal = rowTemplates("TemplateText")
    m__ContactTypeIDOriginal = rowTemplates("ContactTypeID")
    End If

    _Gxremove = (rowTemplates.RowState = DataRowState.Deleted)
    If _Gxremove Then
            rowTemplates = CType(DataSetUtil.CloneOriginalDataRow(rowTemplates), TemplatesDataSet.TemplatesRow)
    End If

  End Sub

  

  ''' <summary>
  ''' Runs after a statement reports a foreign key error. When no ContactTypes row matches, it
  ''' throws ContactTypesForeignKeyNotFoundException. When one matches, it goes on to throw the
  ''' general ForeignKeyNotFoundException with the refinterror message. Either way the exception
  ''' ends the Update and rolls it back.
  ''' </summary>
  Private Sub CheckIntegrityErrorsTemplates()
    
        Dim cmtemp As ReadWriteCommand = connDefault.GetNewCommand("SELECT [ContactTypeID] FROM [ContactTypes] WHERE [ContactTypeID] = ? ", False)    
    If cmtemp.IDbCommand.Parameters.Count = 0 Then
      cmtemp.IDbCommand.Parameters.Add(New SqlCeParameter("ContactTypeID", SqlDbType.Int))
    End If

    cmtemp.SetParameter(0, rowTemplates("ContactTypeID"))

    Dim drtemp As IDataReader = cmtemp.FetchData

    If Not cmtemp.HasMoreRows Then
      drtemp.Close()
      Throw New ContactTypesForeignKeyNotFoundException(string.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Contact Types")))
    Else
      drtemp.Close()
    End If
    
  Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))
  End Sub

  
    ''' <summary>
    ''' Looks up rowTemplates by its TemplateID. On a match it overwrites the row's columns from the
    ''' reader and sets RcdFound70 to 1; otherwise it sets it to 0. The reader is closed in both
    ''' cases.
    ''' </summary>
    Private Sub GetByPrimaryKey()
    
      
      Dim cmtemp As ReadWriteCommand = connDefault.GetNewCommand("SELECT [TemplateID], [DefaultTemplate], [TemplateName], [MessageSubjectLine], [TemplateText], [ContactTypeID] FROM [Templates] WHERE [TemplateID] = ? ", False)
      
       If cmtemp.IDbCommand.Parameters.Count = 0 Then
       cmtemp.IDbCommand.Parameters.Add(New SqlCeParameter("TemplateID", SqlDbType.Int))        
       End If

       cmtemp.SetParameter(0, rowTemplates("TemplateID"))


       Dim drtemp As IDataReader = cmtemp.FetchData
      If cmtemp.HasMoreRows Then
        RcdFound70 = 1
        
        rowTemplates("TemplateID") = dsDefault.Db.GetInt32(drtemp, 0)
        rowTemplates("DefaultTemplate") = dsDefault.Db.GetBoolean(drtemp, 1)
        rowTemplates("TemplateName") = dsDefault.Db.GetString(drtemp, 2)
        rowTemplates("MessageSubjectLine") = dsDefault.Db.GetString(drtemp, 3)
        rowTemplates("TemplateText") = dsDefault.Db.GetString(drtemp, 4)
        rowTemplates("ContactTypeID") = dsDefault.Db.GetInt32(drtemp, 5)
        
        sMode70 = Gx_mode
        Gx_mode = StatementType.Select
        Gx_mode = sMode70
        
      Else
        RcdFound70 = 0
      End If
      
       drtemp.Close()
  End Sub


  ''' <summary>
  ''' TemplatesUpdating fires before the key is assigned, so handlers see the row without its final
  ''' TemplateID.
  ''' </summary>
  Private Sub InsertTemplates() 

    
    AfterConfirmTemplates
    Dim cmtemp3, cmtemp As ReadWriteCommand    
    ' The new key is one past the current maximum. For example, a largest TemplateID of 41 gives
    ' 42, and an empty table, where MAX is NULL, gives 1. The key is computed inside the Update
    ' transaction.
    cmtemp3 = connDefault.GetNewCommand("SELECT  MAX(TemplateID) FROM [Templates] ", True)
    Dim dataReaderMAXIDCommand As IDataReader = cmtemp3.FetchData
    If dataReaderMAXIDCommand.IsDBNull(0) Then
      rowTemplates.TemplateID = 1
    Else
      ' The maximum is read as a 64-bit value, and the sum is then narrowed to Integer.
      rowTemplates.TemplateID = CInt(dataReaderMAXIDCommand.GetInt64(0) + 1)
    End If
    dataReaderMAXIDCommand.Close()

    cmtemp = connDefault.GetNewCommand("INSERT INTO [Templates] ([TemplateID], [DefaultTemplate], [TemplateName], [MessageSubjectLine], [TemplateText], [ContactTypeID]) VALUES (?, ?, ?, ?, ?, ?)", False)
    If cmtemp.IDbCommand.Parameters.Count = 0 Then
        cmtemp.IDbCommand.Parameters.Add(New SqlCeParameter("TemplateID", SqlDbType.Int))
        cmtemp.IDbCommand.Parameters.Add(New SqlCeParameter("DefaultTemplate", SqlDbType.Bit))
        cmtemp.IDbCommand.Parameters.Add(New SqlCeParameter("TemplateName", SqlDbType.NVarChar, 100))
        cmtemp.IDbCommand.Parameters.Add(New SqlCeParameter("MessageSubjectLine", SqlDbType.NVarChar, 200))
        cmtemp.IDbCommand.Parameters.Add(New SqlCeParameter("TemplateText", SqlDbType.NText))
        cmtemp.IDbCommand.Parameters.Add(New SqlCeParameter("ContactTypeID", SqlDbType.Int))

    End If

    ' These flags are added to the command's ErrorMask before it runs. The foreign key check that
    ' follows is still applied.
    cmtemp.ErrorMask = cmtemp.ErrorMask Or ErrorMask.ErrNoDataFound
    cmtemp.ErrorMask = cmtemp.ErrorMask Or ErrorMask.ErrDupKey

    cmtemp.SetParameter(0, rowTemplates("TemplateID"))
    cmtemp.SetParameter(1, rowTemplates("DefaultTemplate"))
    cmtemp.SetParameter(2, rowTemplates("TemplateName"))
    cmtemp.SetParameter(3, rowTemplates("MessageSubjectLine"))
    cmtemp.SetParameter(4, rowTemplates("TemplateText"))
    cmtemp.SetParameter(5, rowTemplates("ContactTypeID"))
    

    cmtemp.ExecuteStmt
    If cmtemp.ForeignKeyError Then
    Else
      If cmtemp.DupKey Then
      Else
      End If
    End If
    If cmtemp.ForeignKeyError Then
    CheckIntegrityErrorsTemplates
    End If

    ' Fired after the insert, so the row handlers receive already holds the assigned TemplateID.
    OnTemplatesUpdated(New TemplatesEventArgs(rowTemplates, StatementType.Insert))
    EndLevelTemplates()

  End Sub


  ''' <summary>
  ''' Writes every non-key column, matched by TemplateID. Parameter positions 0 to 5 must follow the
  ''' placeholder order in the SQL, with the key last.
  ''' </summary>
  Private Sub UpdateTemplates()
    
    ' #1. Preprocessing logic:
   AfterConfirmTemplates

   Dim cmtemp As ReadWriteCommand = connDefault.GetNewCommand("UPDATE [Templates] SET [DefaultTemplate]=?, [TemplateName]=?, [MessageSubjectLine]=?, [TemplateText]=?, [ContactTypeID]=?  WHERE [TemplateID] = ?", False)
   If cmtemp.IDbCommand.Parameters.Count = 0 Then
      cmtemp.IDbCommand.Parameters.Add(New SqlCeParameter("DefaultTemplate", SqlDbType.Bit))
cmtemp.IDbCommand.Parameters.Add(New SqlCeParameter("TemplateName", SqlDbType.NVarChar, 100))
cmtemp.IDbCommand.Parameters.Add(New SqlCeParameter("MessageSubjectLine", SqlDbType.NVarChar, 200))
cmtemp.IDbCommand.Parameters.Add(New SqlCeParameter("TemplateText", SqlDbType.NText))
cmtemp.IDbCommand.Parameters.Add(New SqlCeParameter("ContactTypeID", SqlDbType.Int))
cmtemp.IDbCommand.Parameters.Add(New SqlCeParameter("TemplateID", SqlDbType.Int))

    End If
   ' Only the no-data-found flag is added here, unlike InsertTemplates, which also adds the
   ' duplicate-key flag.
   cmtemp.ErrorMask = cmtemp.ErrorMask Or ErrorMask.ErrNoDataFound

    cmtemp.SetParameter(0, rowTemplates("DefaultTemplate"))
cmtemp.SetParameter(1, rowTemplates("TemplateName"))
cmtemp.SetParameter(2, rowTemplates("MessageSubjectLine"))
cmtemp.SetParameter(3, rowTemplates("TemplateText"))
cmtemp.SetParameter(4, rowTemplates("ContactTypeID"))
cmtemp.SetParameter(5, rowTemplates("TemplateID"))

   cmtemp.ExecuteStmt

   If cmtemp.ForeignKeyError Then
   CheckIntegrityErrorsTemplates
   End If

  'Fire an event
  OnTemplatesUpdated(New TemplatesEventArgs(rowTemplates, StatementType.Update))
  EndLevelTemplates()

  End Sub

  ''' <summary>
  ''' Deletes by the TemplateID taken from the cloned original row. TemplatesUpdated fires before
  ''' the in-memory row is marked Deleted, so handlers can still read its values.
  ''' </summary>
  Private Sub Delete()
    Gx_mode = StatementType.Delete
    
    AfterConfirmTemplates

    Dim cmtemp As ReadWriteCommand = connDefault.GetNewCommand("DELETE FROM [Templates]  WHERE [TemplateID] = ?", False)
    If cmtemp.IDbCommand.Parameters.Count = 0 Then       
       cmtemp.IDbCommand.Parameters.Add(New SqlCeParameter("TemplateID", SqlDbType.Int))
    End If

    cmtemp.ErrorMask = cmtemp.ErrorMask Or ErrorMask.ErrNoDataFound
    cmtemp.SetParameter(0, rowTemplates("TemplateID"))

    cmtemp.ExecuteStmt
    OnTemplatesUpdated(New TemplatesEventArgs(rowTemplates,StatementType.Delete))
    ' Acts on the clone made in ReadRowTemplates, not on the row held in the caller's table.
    rowTemplates.Delete()


    sMode70 = Gx_mode
    Gx_mode = StatementType.Delete
     EndLevelTemplates()
    Gx_mode = sMode70
  End Sub

  Private Sub EndLevelTemplates()
            IsModified = 0

  End Sub

  ''' <summary>
  ''' startRow and maxRows are not used here. The query returns every match in TemplateID order, and
  ''' LoadDataTemplates does the paging.
  ''' </summary>
  Private Sub ScanByTemplateID ( startRow as Integer, maxRows as Integer)

        m_WhereString = " WHERE TM1.[TemplateID] = ?"


    Dim sQuery As String
        ' The pieces are joined with no separators, so each piece carries its own leading spaces.
        Dim SelectStringByTemplateID() As String = { "SELECT ", m_SelectString70, "  FROM [Templates] TM1", m_WhereString, "  ORDER BY TM1.[TemplateID] " }
        sQuery = String.Concat (SelectStringByTemplateID)
        
        cmTemplatesSelect5 = connDefault.GetNewCommand (   sQuery        , False) 
    

        If cmTemplatesSelect5.IDbCommand.Parameters.Count = 0 Then
      
    cmTemplatesSelect5.IDbCommand.Parameters.Add(New SqlCeParameter("TemplateID", SqlDbType.Int))

End If


          ' The key comes from the detached row set up by FillByTemplateID.
          cmTemplatesSelect5.SetParameter(0, rowTemplates("TemplateID"))

    TemplatesSelect5 = cmTemplatesSelect5.FetchData()

    ' Cleared so that RcdFound70 depends only on whether ScanLoadTemplates finds a current row.
    RcdFound70 = 0

    ScanLoadTemplates()
  End Sub

  Private Sub ScanByContactTypeID ( startRow as Integer, maxRows as Integer)

        m_WhereString = " WHERE TM1.[ContactTypeID] = ?"


    Dim sQuery As String
        Dim SelectStringByContactTypeID() As String = { "SELECT ", m_SelectString70, "  FROM [Templates] TM1", m_WhereString, "  ORDER BY TM1.[TemplateID] " }
        sQuery = String.Concat (SelectStringByContactTypeID)
        
        cmTemplatesSelect5 = connDefault.GetNewCommand (   sQuery        , False) 
    

        If cmTemplatesSelect5.IDbCommand.Parameters.Count = 0 Then
      
    cmTemplatesSelect5.IDbCommand.Parameters.Add(New SqlCeParameter("ContactTypeID", SqlDbType.Int))

End If


          ' The filter value comes from the row prepared by FillByContactTypeID or
          ' FillPageByContactTypeID.
          cmTemplatesSelect5.SetParameter(0, rowTemplates("ContactTypeID"))

    TemplatesSelect5 = cmTemplatesSelect5.FetchData()

    RcdFound70 = 0

    ScanLoadTemplates()
  End Sub


    Private Sub ScanStartTemplates( startRow as Integer, maxRows as Integer)
    
    ' An empty WHERE clause makes the shared query return the whole table.
    m_WhereString = ""

    Dim sQuery As String
        Dim SelectString() As String = { "SELECT ", m_SelectString70, "  FROM [Templates] TM1", m_WhereString, "  ORDER BY TM1.[TemplateID] " }
        sQuery = String.Concat (SelectString)
        
        cmTemplatesSelect5 = connDefault.GetNewCommand (sQuery, False) 

        TemplatesSelect5 = cmTemplatesSelect5.FetchData()

    RcdFound70 = 0

        ScanLoadTemplates()
  End Sub

  ''' <summary>
  ''' Moves the reader forward one row and copies that row into rowTemplates when there is one.
  ''' </summary>
  Private Sub ScanNextTemplates ()
    cmTemplatesSelect5.HasMoreRows = TemplatesSelect5.Read
    RcdFound70 = 0
    
    ScanLoadTemplates()
  End Sub

  ''' <summary>
  ''' Moves the reader forward without copying, so skipped rows never reach the dataset. It sets
  ''' RcdFound70 to 1 only while rows remain.
  ''' </summary>
  Private Sub SkipNextTemplates()
    cmTemplatesSelect5.HasMoreRows = TemplatesSelect5.Read
    RcdFound70 = 0
    If  cmTemplatesSelect5.HasMoreRows Then RcdFound70 = 1

  End Sub
  ''' <summary>
  ''' Reads the columns by the ordinals laid out in m_SelectString70. It sets RcdFound70 only when
  ''' HasMoreRows is true and leaves it unchanged otherwise.
  ''' </summary>
  Private Sub ScanLoadTemplates()

    Gx_mode = StatementType.Select
    
    If cmTemplatesSelect5.HasMoreRows Then
      RcdFound70 = 1
      
     rowTemplates("TemplateID") = dsDefault.Db.GetInt32(TemplatesSelect5, 0)
     rowTemplates("DefaultTemplate") = dsDefault.Db.GetBoolean(TemplatesSelect5, 1)
     rowTemplates("TemplateName") = dsDefault.Db.GetString(TemplatesSelect5, 2)
     rowTemplates("MessageSubjectLine") = dsDefault.Db.GetString(TemplatesSelect5, 3)
     rowTemplates("TemplateText") = dsDefault.Db.GetString(TemplatesSelect5, 4)
     rowTemplates("ContactTypeID") = dsDefault.Db.GetInt32(TemplatesSelect5, 5)
    End If

  End Sub

  Private Sub ScanEndTemplates ()
    TemplatesSelect5.Close()
  End Sub

  Private Sub AfterConfirmTemplates()
    OnTemplatesUpdating(New TemplatesEventArgs(rowTemplates, Gx_mode))
  End Sub
  

  Private Sub CreateNewRowTemplates()
    rowTemplates = TemplatesSet.Templates.NewTemplatesRow()
  End Sub

  ''' <summary>
  ''' Saves EnforceConstraints before the load and restores it afterwards. BeginLoadData and
  ''' EndLoadData put the table in load mode for the bulk insert.
  ''' </summary>
  Private Sub LoadChildTemplates (startRow as Integer, maxRows as Integer)
    Dim constraints as Boolean
    CreateNewRowTemplates()
    constraints = TemplatesSet.EnforceConstraints
    TemplatesSet.Templates.BeginLoadData

    ScanStartTemplates(startRow, maxRows)
    LoadDataTemplates(startRow, maxRows)
    TemplatesSet.Templates.EndLoadData
    TemplatesSet.EnforceConstraints = constraints
  End Sub

  ''' <summary>
  ''' Example: startRow 2 and maxRows 3 over 10 rows. Two skips leave the third row current, then
  ''' rows 3, 4 and 5 are added. The reader is closed in every case, including when the skips run
  ''' out of rows.
  ''' </summary>
  Private Sub LoadDataTemplates(startRow As Integer, maxRows As Integer)
   While RcdFound70 <> 0 AndAlso startRow > 0
      SkipNextTemplates
      startRow = startRow - 1
    End While

    Dim numRows As Integer = 0
    If RcdFound70 <> 0 Then
      
     ' Copies the row the reader is on into rowTemplates. This is needed because the skips only
     ' move the reader.
     ScanLoadTemplates()

      ' maxRows -1 is never equal to a count that starts at 0, so it means no limit, while 0 loads
      ' nothing.
      While RcdFound70 <> 0 AndAlso numRows <> maxRows
        numRows += 1
        LoadRowTemplates()
        CreateNewRowTemplates()
        ScanNextTemplates()

      End While

    End If

    ' The scan leaves RcdFound70 at 0 once the reader runs out, so it is set back to 1 to report
    ' that at least one row was loaded.
    If numRows > 0 Then
      RcdFound70 = 1
    End If

    ScanEndTemplates()
  End Sub

  ''' <summary>
  ''' Same load-mode bracketing as LoadChildTemplates, but it does not create a new row first. It
  ''' reuses the key row that FillByTemplateID prepared.
  ''' </summary>
  Private Sub LoadByTemplateID(startRow As Integer, maxRows As Integer)
    Dim constraints as Boolean
    constraints = TemplatesSet.EnforceConstraints
    TemplatesSet.Templates.BeginLoadData

    ScanByTemplateID(startRow, maxRows)
    LoadDataTemplates(startRow, maxRows)
    TemplatesSet.Templates.EndLoadData
    TemplatesSet.EnforceConstraints = constraints
  End Sub
  
  Private Sub LoadByContactTypeID(startRow As Integer, maxRows As Integer)
    Dim constraints as Boolean
    constraints = TemplatesSet.EnforceConstraints
    TemplatesSet.Templates.BeginLoadData

    ScanByContactTypeID(startRow, maxRows)
    LoadDataTemplates(startRow, maxRows)
    TemplatesSet.Templates.EndLoadData
    TemplatesSet.EnforceConstraints = constraints
  End Sub
  
  ''' <summary>
  ''' Attaches the current detached row to the Templates table. CreateNewRowTemplates must follow
  ''' it, so the next read does not overwrite a row already in the table.
  ''' </summary>
  Private Sub AddRowTemplates()
     TemplatesSet.Templates.AddTemplatesRow(rowTemplates)
  End Sub

  Private Sub OnTemplatesUpdated (e as TemplatesEventArgs)
    RaiseEvent TemplatesUpdated(Me, e)
  End Sub

  Private Sub OnTemplatesUpdating (e as TemplatesEventArgs)
    RaiseEvent TemplatesUpdating(Me, e)
  End Sub


  ''' <summary>
  ''' Carries the affected row and statement kind to handlers of TemplatesUpdating and
  ''' TemplatesUpdated. Row is writable, but the adapter keeps using its own reference, so replacing
  ''' it does not change what gets written.
  ''' </summary>
  Public Class TemplatesEventArgs : Inherits EventArgs

    Private m_statementType As StatementType
    Private m_dataRow As TemplatesDataSet.TemplatesRow

    Public Sub New(ByVal row As TemplatesDataSet.TemplatesRow, ByVal statementType As StatementType)
      m_dataRow = row
      m_statementType = statementType
    End Sub

    Public ReadOnly Property StatementType As StatementType
      Get
        Return m_statementType
      End Get
    End Property

    Public Property Row As TemplatesDataSet.TemplatesRow
      Get
        Return m_dataRow
      End Get
      Set(Value As TemplatesDataSet.TemplatesRow)
        m_dataRow = Value
      End Set
    End Property
  End Class
  
  ''' <summary>
  ''' Thrown by Fill(dataSet, templateID) when no row has the requested key.
  ''' </summary>
  <Serializable()> _
  Public Class TemplatesNotFoundException 
    Inherits Deklarit.DataNotFoundException
    
    Public Sub New()
      MyBase.New()
    End Sub
    
    Public Sub New(message as String)
      MyBase.New(message)
    End Sub
    
    Public Sub New(message as String, inner as Exception)
      MyBase.New(message, inner)
    End Sub

    Protected Sub New (info as System.Runtime.Serialization.SerializationInfo, context as System.Runtime.Serialization.StreamingContext)
      MyBase.New(info, context)
    End Sub


  End Class

  ''' <summary>
  ''' Thrown when a foreign key error is reported and no ContactTypes row has the template's
  ''' ContactTypeID.
  ''' </summary>
  <Serializable()> _
  Public Class ContactTypesForeignKeyNotFoundException
    inherits Deklarit.ForeignKeyNotFoundException
    
    Public Sub New()
      MyBase.New()
    End Sub
    
    Public Sub New(message as String)
      MyBase.New(message)
    End Sub
    
    Public Sub New(message as String, inner as Exception)
      MyBase.New(message, inner)
    End Sub

    Protected Sub New (info as System.Runtime.Serialization.SerializationInfo, context as System.Runtime.Serialization.StreamingContext)
      MyBase.New(info, context)
    End Sub
  End Class
  
  ''' <summary>
  ''' Thrown by CheckIntegrityErrorsTemplates when the ContactTypes parent is found.
  ''' </summary>
  <Serializable()> _
  Public Class ForeignKeyNotFoundException
    Inherits Deklarit.ForeignKeyNotFoundException
    
    Public Sub New()
      MyBase.New()
    End Sub
    
    Public Sub New(message as String)
      MyBase.New(message)
    End Sub
    
    Public Sub New(message as String, inner as Exception)
      MyBase.New(message, inner)
    End Sub

    Protected Sub New (info as System.Runtime.Serialization.SerializationInfo, context as System.Runtime.Serialization.StreamingContext)
      MyBase.New(info, context)
    End Sub
  End Class
  
  ''' <summary>
  ''' Resets the per-call counters and flags, and loads the message and table-name resources used in
  ''' exception texts. A transaction set on the Transaction property takes precedence over the one
  ''' in the thread data slot.
  ''' </summary>
  Private Sub Initialize()

    resourceManager = Deklarit.Utils.ResourceManager.Instance
    resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
    RcdFound70 = 0
        scmdbuf = ""
    recordCount = 0
    _Gxremove = False
    m__DefaultTemplateOriginal = New Object
    m__TemplateNameOriginal = New Object
    m__MessageSubjectLineOriginal = New Object
    m__TemplateTextOriginal = New Object
    m__ContactTypeIDOriginal = New Object
    
    IsModified = 0
    m_WhereString = ""
    If Me.Transaction Is Nothing Then
          Me.Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
    End if       
  End Sub
End Class
End Namespace
