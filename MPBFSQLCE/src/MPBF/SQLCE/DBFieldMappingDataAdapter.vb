' Reads and writes rows of the DBFieldMapping table in a SQL Server Compact database through the
' typed DBFieldMappingDataSet, serving both IDataAdapter and IDBFieldMappingDataAdapter callers.
' Each public fill, count or update call first runs InitializeMembers to build a fresh DataStore
' and resource managers. It then opens a connection bound to the current transaction, does its
' work and disposes the store in Cleanup. Fills open one scan reader, and LoadDataDbfieldmapping
' pages over it, copying each row through the shared working row rowDBFieldMapping into the typed
' table. Update walks every changed row inside one transaction, choosing insert, delete or update
' from its row state and raising the updating and updated events around each statement.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports System.Data.Common
Imports System.Runtime.Serialization
Imports MPBF

Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Resources



Namespace MPBF.SQLCE

''' <summary>
''' The working row, scan reader, found flag and statement mode are kept in fields and overwritten
''' by every call, so overlapping calls on one instance would share them.
''' </summary>
Public Class DBFieldMappingDataAdapter 
   Implements System.Data.IDataAdapter, IDBFieldMappingDataAdapter


   ''' <summary>
   ''' Typed set that the private load and save steps read and write; each public call points it at
   ''' the caller's set or at a new one.
   ''' </summary>
   Private DBFieldMappingSet As DBFieldMappingDataSet
   ''' <summary>
   ''' Transaction passed to GetReadWriteConnection; if it is still Nothing when Initialize runs, it
   ''' is taken from the thread's named data slot and then kept for later calls on this instance.
   ''' </summary>
   Private daCurrentTransaction As IDbTransaction

   ''' <summary>
   ''' Working row shared by every private step: scans copy reader columns into it,
   ''' LoadRowDbfieldmapping adds it to the table, and saves read its values as statement
   ''' parameters.
   ''' </summary>
   Private rowDBFieldMapping As DBFieldMappingDataSet.DBFieldMappingRow


   Public Property Transaction() As IDbTransaction Implements IDBFieldMappingDataAdapter.Transaction
      Get
         Return daCurrentTransaction
      End Get
      Set(ByVal Value As IDbTransaction)
         daCurrentTransaction = Value
      End Set
   End Property

   ''' <summary>
   ''' Created by GetFillParameters; when a caller sets its first value, the typed Fill without a
   ''' key loads only the row with that DBFieldMappingID.
   ''' </summary>
   Private fillDataParameters() As SqlCeParameter
   ''' <summary>
   ''' Column list for every scan; its order fixes the reader indexes 0 to 7 that
   ''' ScanLoadDbfieldmapping reads, so a change here must be matched there.
   ''' </summary>
   Private ReadOnly m_SelectString30 As String = "" _
      & "TM1.[DBFieldMappingID], TM1.[DBTableID], " _
      & "TM1.[DBFieldName], TM1.[DBFriendlyFieldName], " _
      & "TM1.[DBFieldType], TM1.[UserDefinedFieldName], " _
      & "TM1.[DBFieldInUse], TM1.[PractitionerTypeID]"

   ''' <summary>
   ''' Raised after a statement and its error checks succeed, carrying the row and the statement
   ''' kind.
   ''' </summary>
   Public Event DBFieldMappingUpdated As DBFieldMappingUpdateEventHandler
   ''' <summary>
   ''' Raised before each insert, update or delete statement, carrying the current Gx_mode.
   ''' </summary>
   Public Event DBFieldMappingUpdating As DBFieldMappingUpdateEventHandler


   ' Declare type of variables
   Private RcdFound30 As Short
   ''' <summary>
   ''' Reset to 0 by EndLevelDbfieldmapping after each save.
   ''' </summary>
   Private IsModified As Short
   ''' <summary>
   ''' Holds the last COUNT(*) result; a NULL count is stored as 0.
   ''' </summary>
   Private recordCount As Integer
   Private scmdbuf As String
   ''' <summary>
   ''' Filter text placed between FROM and ORDER BY; it is empty for a full scan.
   ''' </summary>
   Private m_WhereString As String
   ''' <summary>
   ''' These hold the original column values captured by ReadRowDbfieldmapping for the row being
   ''' saved; for added rows they hold the current values instead.
   ''' </summary>
   Private m__DBTableIDOriginal As Object 
   Private m__DBFieldNameOriginal As Object 
   Private m__DBFriendlyFieldNameOriginal As Object 
   Private m__DBFieldTypeOriginal As Object 
   Private m__UserDefinedFieldNameOriginal As Object 
   Private m__DBFieldInUseOriginal As Object 
   Private m__PractitionerTypeIDOriginal As Object 
   ''' <summary>
   ''' True while the row being saved is a deleted row; Update uses it to choose Delete.
   ''' </summary>
   Private _Gxremove As Boolean
   ''' <summary>
   ''' Built by InitializeMembers and disposed by Cleanup, so it lives for one public call only.
   ''' </summary>
   Private dsDefault As DataStore
   Private resourceManager As System.Resources.ResourceManager
   Private resourceManagerTables As System.Resources.ResourceManager

   Private connDefault As ReadWriteConnection
   ''' <summary>
   ''' Select1 serves the filtered count, Select2 the full count and Select5 every row scan; the
   ''' Select5 reader stays open from the ScanBy or ScanStart step through ScanNext until
   ''' ScanEndDbfieldmapping.
   ''' </summary>
   Private cmDBFieldMappingSelect1 As ReadWriteCommand
   Private DBFieldMappingSelect1 As IDataReader
   Private cmDBFieldMappingSelect2 As ReadWriteCommand
   Private DBFieldMappingSelect2 As IDataReader
   Private cmDBFieldMappingSelect5 As ReadWriteCommand
   Private DBFieldMappingSelect5 As IDataReader

   ''' <summary>
   ''' Statement kind of the current step, passed to the updating event; sMode30 holds a saved copy
   ''' while it is changed temporarily.
   ''' </summary>
   Private Gx_mode As System.Data.StatementType
   Private sMode30 As System.Data.StatementType

   ''' <summary>
   ''' Starts each public call with a fresh typed set, reset fields and a new DataStore for the
   ''' configured connection string and transaction slot; dsDefault must exist before
   ''' GetReadWriteConnection is called.
   ''' </summary>
   Private Sub InitializeMembers()
      DBFieldMappingSet = New DBFieldMappingDataSet()
      Initialize()
      dsDefault = New DataStore(New SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
   End Sub

   ''' <summary>
   ''' The setter ignores its value, and the getter always returns Passthrough.
   ''' </summary>
   Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
      Get
         Return System.Data.MissingMappingAction.Passthrough
      End Get
      Set(ByVal Value As System.Data.MissingMappingAction)
      End Set
   End Property

   ''' <summary>
   ''' The setter ignores its value, and the getter always returns Ignore.
   ''' </summary>
   Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
      Get
         Return System.Data.MissingSchemaAction.Ignore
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
   ''' Thrown by the key Fill when no row has the requested DBFieldMappingID.
   ''' </summary>
   <Serializable()> _
   Public Class DBFieldMappingNotFoundException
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

      ''' <summary>
      ''' Serialization constructor that lets the exception be rebuilt when it is deserialized.
      ''' </summary>
      Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
         MyBase.New(info, context)
      End Sub
   End Class

   ''' <summary>
   ''' Thrown when a save hits a foreign key error and no PractitionerTypes row has the row's
   ''' PractitionerTypeID.
   ''' </summary>
   <Serializable()> _
   Public Class PractitionerTypesForeignKeyNotFoundException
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

      Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
         MyBase.New(info, context)
      End Sub
   End Class

   ''' <summary>
   ''' Thrown after a foreign key error when the referenced practitioner type does exist.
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

      Public Sub New(ByVal message As String, ByVal inner As Exception)
         MyBase.New(message, inner)
      End Sub

      Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
         MyBase.New(info, context)
      End Sub
   End Class


	

   ''' <summary>
   ''' Does not query the database: it copies the given set's tables into an array and ignores
   ''' schemaType; a set with no tables gives an empty array because the upper bound is -1.
   ''' </summary>
   Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements IDBFieldMappingDataAdapter.FillSchema
		Dim oTables() as DataTable = New DataTable(dataSet.Tables.Count - 1){}
		dataSet.Tables.CopyTo(oTables, 0)
		return oTables
	End Function
	
   ''' <summary>
   ''' Reads the key from the record's DBFieldMappingID column and delegates to the key overload,
   ''' which throws if no row matches.
   ''' </summary>
   Public Overridable Function Fill(ByVal dataSet As DBFieldMappingDataSet, ByVal dataRecord As System.Data.IDataRecord) As Integer
		Return Fill(dataSet, CType(dataRecord("DBFieldMappingID"), Integer))
	End Function
   Public Overridable Function Fill(ByVal dataSet As DBFieldMappingDataSet, ByVal dataRecord As System.Data.DataRow) As Integer
		Return Fill(dataSet, CType(dataRecord("DBFieldMappingID"), Integer))
	End Function

   ''' <summary>
   ''' Returns 0 on success; a missing row becomes DBFieldMappingNotFoundException, with a message
   ''' formatted from the inex resource and the table's display name.
   ''' </summary>
   Public Overridable Function Fill(ByVal dataSet As DBFieldMappingDataSet, ByVal dBFieldMappingID As Integer) As Integer Implements IDBFieldMappingDataAdapter.Fill
      If (Not FillByDBFieldMappingID(dataSet, dBFieldMappingID)) Then
         Throw New DBFieldMappingNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("DBFieldMapping")))
      End If
      Return 0
   End Function

   ''' <summary>
   ''' With a fill parameter value set by the caller, fetches only that key and lets its not-found
   ''' exception propagate. Otherwise it loads every row from offset 0 with no limit (maxRows -1)
   ''' and accepts the changes so loaded rows count as unchanged.
   ''' </summary>
   Public Overridable Function Fill(ByVal dataSet As DBFieldMappingDataSet) As Integer Implements IDBFieldMappingDataAdapter.Fill
      If (Not (fillDataParameters) Is Nothing) AndAlso Not fillDataParameters(0).Value Is Nothing Then
         ' The value is parsed from its string form, so any value whose text is an integer is
         ' accepted.
         Fill(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString()))
      Else
         Try
            InitializeMembers()
            connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
            Me.DBFieldMappingSet = dataSet
            LoadChildDbfieldmapping( 0, -1)
            dataSet.AcceptChanges()
         Finally
            Cleanup()
         End Try
      End If
      Return 0
   End Function

   ''' <summary>
   ''' Puts the key on a detached new row so ScanByDBFieldMappingID can read it as the parameter,
   ''' then reports whether RcdFound30 ended at 1. The flag is read after Cleanup, which only
   ''' disposes the store.
   ''' </summary>
   Public Overridable Function FillByDBFieldMappingID(ByVal dataSet As DBFieldMappingDataSet, ByVal dBFieldMappingID As Integer) As Boolean Implements IDBFieldMappingDataAdapter.FillByDBFieldMappingID
      InitializeMembers()
      Try
         connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
         Me.DBFieldMappingSet = dataSet
         ' This detached row receives the first match and is then added to the table by
         ' LoadDataDbfieldmapping.
         rowDBFieldMapping = Me.DBFieldMappingSet.DBFieldMapping.NewDBFieldMappingRow()
         rowDBFieldMapping.DBFieldMappingID = dBFieldMappingID
         LoadByDBFieldMappingID(0, -1)
         dataSet.AcceptChanges()
      Finally
         Cleanup()
      End Try
      If ( RcdFound30 = 0 ) Then
         Return False
      End If
      Return True

   End Function

   ''' <summary>
   ''' Loads all rows of one practitioner type, passing the type through the working row as
   ''' FillByDBFieldMappingID does; it returns 0, not the row count.
   ''' </summary>
   Public Overridable Function FillByPractitionerTypeID(ByVal dataSet As DBFieldMappingDataSet, ByVal practitionerTypeID As Integer) As Integer Implements IDBFieldMappingDataAdapter.FillByPractitionerTypeID
      InitializeMembers()
      Try
         connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
         Me.DBFieldMappingSet = dataSet
         rowDBFieldMapping = Me.DBFieldMappingSet.DBFieldMapping.NewDBFieldMappingRow()
         rowDBFieldMapping.PractitionerTypeID = practitionerTypeID
         LoadByPractitionerTypeID(0, -1)
         dataSet.AcceptChanges()
      Finally
         Cleanup()
      End Try
      Return 0
   End Function

   ''' <summary>
   ''' Paged variant that skips startRow matching rows and then loads up to maxRows; for example,
   ''' startRow 10 and maxRows 5 load the 11th to 15th matches in DBFieldMappingID order.
   ''' </summary>
   Public Overridable Function FillPageByPractitionerTypeID(ByVal dataSet As DBFieldMappingDataSet, ByVal practitionerTypeID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IDBFieldMappingDataAdapter.FillPageByPractitionerTypeID
      InitializeMembers()
      Try
         connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
         Me.DBFieldMappingSet = dataSet
         rowDBFieldMapping = Me.DBFieldMappingSet.DBFieldMapping.NewDBFieldMappingRow()
         rowDBFieldMapping.PractitionerTypeID = practitionerTypeID
         LoadByPractitionerTypeID(startRow, maxRows)
         dataSet.AcceptChanges()
      Finally
         Cleanup()
      End Try
      Return 0
   End Function
   
	
   ''' <summary>
   ''' Runs the count under its own DataStore and disposes it in Finally, even if the query fails.
   ''' </summary>
   Public Overridable Function GetRecordCountByPractitionerTypeID(ByVal practitionerTypeID As Integer) As Integer Implements IDBFieldMappingDataAdapter.GetRecordCountByPractitionerTypeID
      Dim intRet As Integer
      Try
         InitializeMembers()
         intRet = GetInternalRecordCountByPractitionerTypeID(practitionerTypeID)
      Finally
         Cleanup()
      End Try
      Return intRet
   End Function

   ''' <summary>
   ''' Reads the single COUNT(*) value, treating a NULL first column as 0, and leaves it in
   ''' recordCount as well.
   ''' </summary>
   Private Function GetInternalRecordCountByPractitionerTypeID(ByVal practitionerTypeID As Integer) As Integer
      connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
      cmDBFieldMappingSelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [DBFieldMapping] WHERE [PractitionerTypeID] = ? ", False)
      ' Parameters are added only when the returned command has none, so a command that already
      ' carries them is not given a second set; the same check appears before every statement
      ' below.
      If ( cmDBFieldMappingSelect1.IDbCommand.Parameters.Count = 0 ) Then
         cmDBFieldMappingSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("PractitionerTypeID", System.Data.SqlDbType.Int))
      End If
      cmDBFieldMappingSelect1.SetParameter(0, practitionerTypeID )
	  DBFieldMappingSelect1  = cmDBFieldMappingSelect1.FetchData()
      If DBFieldMappingSelect1.IsDBNull(0) Then 
         recordCount = 0 
      Else 
         recordCount = DBFieldMappingSelect1.GetInt32(0)
      End If
      DBFieldMappingSelect1.Close()
      Return recordCount
   End Function

   ''' <summary>
   ''' Any other DataSet is filled through a new typed set, which is then merged into it.
   ''' </summary>
   Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IDBFieldMappingDataAdapter.Fill
       ' A typed set is filled in place and the result of its Fill is returned; for any other set
       ' the return is 0.
       DBFieldMappingSet = TryCast(dataSet, DBFieldMappingDataSet)
       Dim  intRet As Integer
       If Not DBFieldMappingSet Is Nothing Then
           intRet = Fill(DBFieldMappingSet)
       Else
           DBFieldMappingSet = new DBFieldMappingDataSet()
           Fill(DBFieldMappingSet)
           dataSet.Merge(DBFieldMappingSet)
           intRet = 0
       End If
       Return intRet
   End Function

   ''' <summary>
   ''' Runs the same full scan as Fill, limited by startRow and maxRows; maxRows -1 means no limit
   ''' because the loaded count never equals it.
   ''' </summary>
   Public Overridable Function FillPage(ByVal dataSet As DBFieldMappingDataSet, ByVal startRow As System.Int32, ByVal maxRows As System.Int32) As Integer Implements IDBFieldMappingDataAdapter.FillPage
      InitializeMembers()
      Try
         connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
         Me.DBFieldMappingSet = dataSet
         LoadChildDbfieldmapping(startRow, maxRows)
         dataSet.AcceptChanges()
      Finally
         Cleanup()
      End Try
      Return 0
   End Function
	
   ''' <summary>
   ''' Counts every row of the table under its own DataStore, disposed in Finally.
   ''' </summary>
   Public Overridable Function GetRecordCount() As Integer Implements IDBFieldMappingDataAdapter.GetRecordCount
      Dim intRet As Integer
      Try
         InitializeMembers()
         intRet = GetInternalRecordCount()
      Finally
         Cleanup()
      End Try
      Return intRet
   End Function

   Private Function GetInternalRecordCount() As Integer


      connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
      cmDBFieldMappingSelect2 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [DBFieldMapping] ", False)
	  DBFieldMappingSelect2  = cmDBFieldMappingSelect2.FetchData()
      If DBFieldMappingSelect2.IsDBNull(0) Then 
         recordCount = 0 
      Else 
         recordCount = DBFieldMappingSelect2.GetInt32(0)
      End If
      DBFieldMappingSelect2.Close()
      Return recordCount
   End Function
	

   ''' <summary>
   ''' Creates a single DBFieldMappingID parameter once and returns the same array on later calls,
   ''' so a value set on it steers the next typed Fill.
   ''' </summary>
   Public Overridable Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
      If (fillDataParameters Is Nothing) Then
         fillDataParameters = New SqlCeParameter(0) {New SqlCeParameter("DBFieldMappingID", System.Data.SqlDbType.Int)}
      End If
      Return fillDataParameters
   End Function

   ''' <summary>
   ''' Saves every changed row of the typed set in one transaction: added rows are inserted, deleted
   ''' rows removed and other changed rows updated. Any exception rolls back all statements of the
   ''' call and is thrown again; on success the set's changes are accepted. A set that is not a
   ''' DBFieldMappingDataSet raises ArgumentException.
   ''' </summary>
   Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update, IDBFieldMappingDataAdapter.Update
      InitializeMembers()

      DBFieldMappingSet = TryCast(dataSet, DBFieldMappingDataSet)

      connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
		If Not DBFieldMappingSet Is Nothing Then
			Try 
				' The transaction begins before the loop so rows saved earlier are undone if a
				' later row fails.
				connDefault.BeginTransaction()	

            For Each rowDBFieldMapping In DBFieldMappingSet.DBFieldMapping
               ' Rows with no pending change are skipped.
               If Deklarit.Data.Helpers.IsRowChanged(rowDBFieldMapping) Then
                  ' Must run first: it sets Gx_mode and _Gxremove and, for a deleted row, swaps in
                  ' the clone that Delete reads the key from.
                  ReadRowDbfieldmapping()
                  If (rowDBFieldMapping.RowState = System.Data.DataRowState.Added) Then
                     InsertDbfieldmapping()
                  ElseIf ( Me._Gxremove ) Then
                     Delete()
                  Else
                     UpdateDbfieldmapping()
                  End If
               End If
            Next

				connDefault.Commit() 
				' Changes are accepted only after the commit, so after a failure the rows keep
				' their states.
				dataSet.AcceptChanges()
			Catch e As Exception			
				connDefault.Rollback()
				Throw e
			Finally
				Cleanup()
			End Try	

		Else
			' The store was already built by InitializeMembers, so it is disposed before throwing.
			Cleanup()
			Throw New ArgumentException(resourceManager.GetString("nulldset"))	   
		End If
		Return 0
   End Function

   Private Sub LoadRowDbfieldmapping()
      AddRowDbfieldmapping()
   End Sub

   ''' <summary>
   ''' Captures the original column values; an added row has no original version in ADO.NET, so its
   ''' current values are taken instead.
   ''' </summary>
   Private Sub ReadRowDbfieldmapping()
      Me.Gx_mode = Deklarit.Utils.Mode.FromRowState(rowDBFieldMapping.RowState)

      If ( rowDBFieldMapping.RowState <> System.Data.DataRowState.Added) Then
         Me.m__DBTableIDOriginal = rowDBFieldMapping("DBTableID", System.Data.DataRowVersion.Original)
         Me.m__DBFieldNameOriginal = rowDBFieldMapping("DBFieldName", System.Data.DataRowVersion.Original)
         Me.m__DBFriendlyFieldNameOriginal = rowDBFieldMapping("DBFriendlyFieldName", System.Data.DataRowVersion.Original)
         Me.m__DBFieldTypeOriginal = rowDBFieldMapping("DBFieldType", System.Data.DataRowVersion.Original)
         Me.m__UserDefinedFieldNameOriginal = rowDBFieldMapping("UserDefinedFieldName", System.Data.DataRowVersion.Original)
         Me.m__DBFieldInUseOriginal = rowDBFieldMapping("DBFieldInUse", System.Data.DataRowVersion.Original)
         Me.m__PractitionerTypeIDOriginal = rowDBFieldMapping("PractitionerTypeID", System.Data.DataRowVersion.Original)
       Else
         Me.m__DBTableIDOriginal = rowDBFieldMapping("DBTableID")
         Me.m__DBFieldNameOriginal = rowDBFieldMapping("DBFieldName")
         Me.m__DBFriendlyFieldNameOriginal = rowDBFieldMapping("DBFriendlyFieldName")
         Me.m__DBFieldTypeOriginal = rowDBFieldMapping("DBFieldType")
         Me.m__UserDefinedFieldNameOriginal = rowDBFieldMapping("UserDefinedFieldName")
         Me.m__DBFieldInUseOriginal = rowDBFieldMapping("DBFieldInUse")
         Me.m__PractitionerTypeIDOriginal = rowDBFieldMapping("PractitionerTypeID")
       End If

      ' A deleted DataRow throws when its current values are read, so the working row is replaced
      ' with the clone built from its original values.
      _Gxremove = (rowDBFieldMapping.RowState = System.Data.DataRowState.Deleted )
      If ( _Gxremove ) Then
         rowDBFieldMapping = CType(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowDBFieldMapping), DBFieldMappingDataSet.DBFieldMappingRow)
      End If

   End Sub

   ''' <summary>
   ''' Called after a foreign key error: if no PractitionerTypes row matches, it throws
   ''' PractitionerTypesForeignKeyNotFoundException, and if one does, it throws
   ''' ForeignKeyNotFoundException. Both branches end in an exception, so a save never continues
   ''' past a foreign key error.
   ''' </summary>
   Private Sub CheckIntegrityErrorsDbfieldmapping()


      Dim cmDBFieldMappingIntegrityCheck As ReadWriteCommand
      Dim DBFieldMappingIntegrityCheck As IDataReader

      cmDBFieldMappingIntegrityCheck = connDefault.GetNewCommand("SELECT [PractitionerTypeID] FROM [PractitionerTypes] WHERE [PractitionerTypeID] = ? ", False)
      If (cmDBFieldMappingIntegrityCheck.IDbCommand.Parameters.Count = 0) Then
         cmDBFieldMappingIntegrityCheck.IDbCommand.Parameters.Add(New SqlCeParameter("PractitionerTypeID", System.Data.SqlDbType.Int))
      End If
      cmDBFieldMappingIntegrityCheck.SetParameter(0, rowDBFieldMapping("PractitionerTypeID"))
      DBFieldMappingIntegrityCheck = cmDBFieldMappingIntegrityCheck.FetchData()
      ' HasMoreRows being False means the lookup found no practitioner type.
      If Not cmDBFieldMappingIntegrityCheck.HasMoreRows Then
         DBFieldMappingIntegrityCheck.Close()
         Throw New PractitionerTypesForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Practitioner Types")))
      End If
      DBFieldMappingIntegrityCheck.Close()
      Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))
   End Sub

   ''' <summary>
   ''' Reads one row by the key held in the working row, copying its columns into that row and
   ''' setting RcdFound30 to 1, or to 0 if nothing matches.
   ''' </summary>
   Private Sub GetByPrimaryKey()
      Dim cmDBFieldMappingByKey As ReadWriteCommand
      Dim DBFieldMappingByKey As IDataReader

      cmDBFieldMappingByKey = connDefault.GetNewCommand("SELECT [DBFieldMappingID], [DBTableID], [DBFieldName], [DBFriendlyFieldName], [DBFieldType], [UserDefinedFieldName], [DBFieldInUse], [PractitionerTypeID] FROM [DBFieldMapping] WHERE [DBFieldMappingID] = ? ", False)
      If ( cmDBFieldMappingByKey.IDbCommand.Parameters.Count = 0 ) Then
         cmDBFieldMappingByKey.IDbCommand.Parameters.Add(New SqlCeParameter("DBFieldMappingID", System.Data.SqlDbType.Int))
      End If
      cmDBFieldMappingByKey.SetParameter(0, rowDBFieldMapping("DBFieldMappingID"))
	  DBFieldMappingByKey  = cmDBFieldMappingByKey.FetchData()
      If cmDBFieldMappingByKey.HasMoreRows Then
         RcdFound30 = 1
            rowDBFieldMapping("DBFieldMappingID") = dsDefault.Db.GetInt32(DBFieldMappingByKey, 0)
            rowDBFieldMapping("DBTableID") = dsDefault.Db.GetInt32(DBFieldMappingByKey, 1)
            rowDBFieldMapping("DBFieldName") = dsDefault.Db.GetString(DBFieldMappingByKey, 2)
            rowDBFieldMapping("DBFriendlyFieldName") = dsDefault.Db.GetString(DBFieldMappingByKey, 3)
            rowDBFieldMapping("DBFieldType") = dsDefault.Db.GetInt32(DBFieldMappingByKey, 4)
            rowDBFieldMapping("UserDefinedFieldName") = dsDefault.Db.GetString(DBFieldMappingByKey, 5)
            rowDBFieldMapping("DBFieldInUse") = dsDefault.Db.GetBoolean(DBFieldMappingByKey, 6)
            rowDBFieldMapping("PractitionerTypeID") = dsDefault.Db.GetInt32(DBFieldMappingByKey, 7)
            ' Gx_mode ends with the value it had before the lookup.
            sMode30 = Me.Gx_mode
            Me.Gx_mode = System.Data.StatementType.Select
            Me.Gx_mode = sMode30
      Else
         RcdFound30 = 0
      End If
      DBFieldMappingByKey.Close()
	End Sub

   ''' <summary>
   ''' Assigns a new key and then inserts; the updating event fires before the key is set, so its
   ''' handlers see the row's previous DBFieldMappingID.
   ''' </summary>
   Private Sub InsertDbfieldmapping()
	  Dim cmDBFieldMappingInsert As ReadWriteCommand
	  Dim cmDBFieldMappingKey1 As ReadWriteCommand
	  Dim DBFieldMappingKey1 As IDataReader

      AfterConfirmDbfieldmapping()
		
      ' The new key is one more than the table's largest key, read on the save's connection: a
      ' largest key of 41 gives 42, and an empty table, where MAX is NULL, gives 1.
      cmDBFieldMappingKey1 = connDefault.GetNewCommand("SELECT  MAX(DBFieldMappingID) FROM [DBFieldMapping] ", True)
	  DBFieldMappingKey1  = cmDBFieldMappingKey1.FetchData()
      If DBFieldMappingKey1.IsDBNull(0) Then 
         rowDBFieldMapping.DBFieldMappingID = 1
      Else 
         ' CInt throws OverflowException if the largest key is already Integer.MaxValue.
         rowDBFieldMapping.DBFieldMappingID = CInt(DBFieldMappingKey1.GetInt64(0) + 1)
      End If
      DBFieldMappingKey1.Close()

      ' Parameter order must match the placeholders: the key first, then the columns in the order
      ' of the column list.
      cmDBFieldMappingInsert = connDefault.GetNewCommand("INSERT INTO [DBFieldMapping] ([DBFieldMappingID], [DBTableID], [DBFieldName], [DBFriendlyFieldName], [DBFieldType], [UserDefinedFieldName], [DBFieldInUse], [PractitionerTypeID]) VALUES (?, ?, ?, ?, ?, ?, ?, ?)", False)
      If ( cmDBFieldMappingInsert.IDbCommand.Parameters.Count = 0 ) Then
         cmDBFieldMappingInsert.IDbCommand.Parameters.Add(New SqlCeParameter("DBFieldMappingID", System.Data.SqlDbType.Int))
         cmDBFieldMappingInsert.IDbCommand.Parameters.Add(New SqlCeParameter("DBTableID", System.Data.SqlDbType.Int))
         cmDBFieldMappingInsert.IDbCommand.Parameters.Add(New SqlCeParameter("DBFieldName", System.Data.SqlDbType.NVarChar, 100))
         cmDBFieldMappingInsert.IDbCommand.Parameters.Add(New SqlCeParameter("DBFriendlyFieldName", System.Data.SqlDbType.NVarChar, 100))
         cmDBFieldMappingInsert.IDbCommand.Parameters.Add(New SqlCeParameter("DBFieldType", System.Data.SqlDbType.Int))
         cmDBFieldMappingInsert.IDbCommand.Parameters.Add(New SqlCeParameter("UserDefinedFieldName", System.Data.SqlDbType.NVarChar, 100))
         cmDBFieldMappingInsert.IDbCommand.Parameters.Add(New SqlCeParameter("DBFieldInUse", System.Data.SqlDbType.Bit))
         cmDBFieldMappingInsert.IDbCommand.Parameters.Add(New SqlCeParameter("PractitionerTypeID", System.Data.SqlDbType.Int))

      End If
      ' These mask bits pair with the ForeignKeyError and DupKey checks made after ExecuteStmt.
      cmDBFieldMappingInsert.ErrorMask = cmDBFieldMappingInsert.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKeyViolation
      cmDBFieldMappingInsert.ErrorMask = cmDBFieldMappingInsert.ErrorMask Or Deklarit.Data.ErrorMask.DuplicateKey
      cmDBFieldMappingInsert.SetParameter(0, rowDBFieldMapping("DBFieldMappingID"))
      cmDBFieldMappingInsert.SetParameter(1, rowDBFieldMapping("DBTableID"))
      cmDBFieldMappingInsert.SetParameter(2, rowDBFieldMapping("DBFieldName"))
      cmDBFieldMappingInsert.SetParameter(3, rowDBFieldMapping("DBFriendlyFieldName"))
      cmDBFieldMappingInsert.SetParameter(4, rowDBFieldMapping("DBFieldType"))
      cmDBFieldMappingInsert.SetParameter(5, rowDBFieldMapping("UserDefinedFieldName"))
      cmDBFieldMappingInsert.SetParameter(6, rowDBFieldMapping("DBFieldInUse"))
      cmDBFieldMappingInsert.SetParameter(7, rowDBFieldMapping("PractitionerTypeID"))
      cmDBFieldMappingInsert.ExecuteStmt()
      ' A duplicate key raises DuplicateKeyException with the noupdate message before the updated
      ' event.
      If cmDBFieldMappingInsert.DupKey Then
         Throw New Deklarit.DuplicateKeyException(resourceManager.GetString("noupdate"))
      End If
      If cmDBFieldMappingInsert.ForeignKeyError Then
         Me.CheckIntegrityErrorsDbfieldmapping()
      End If

      ' Fires only after the statement and both error checks have passed.
      OnDBFieldMappingUpdated(New DBFieldMappingEventArgs(rowDBFieldMapping, System.Data.StatementType.Insert))

      EndLevelDbfieldmapping()
   End Sub

   ''' <summary>
   ''' Writes all non-key columns of the row whose DBFieldMappingID matches; there is no duplicate
   ''' key check here since the key is not changed.
   ''' </summary>
   Private Sub UpdateDbfieldmapping()
	  Dim cmDBFieldMappingUpdate As ReadWriteCommand

      AfterConfirmDbfieldmapping()

      ' The key placeholder comes last, so parameter 7 is the key while parameters 0 to 6 follow
      ' the SET list.
      cmDBFieldMappingUpdate = connDefault.GetNewCommand("UPDATE [DBFieldMapping] SET [DBTableID]=?, [DBFieldName]=?, [DBFriendlyFieldName]=?, [DBFieldType]=?, [UserDefinedFieldName]=?, [DBFieldInUse]=?, [PractitionerTypeID]=?  WHERE [DBFieldMappingID] = ?", False)
      If ( cmDBFieldMappingUpdate.IDbCommand.Parameters.Count = 0 ) Then
         cmDBFieldMappingUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("DBTableID", System.Data.SqlDbType.Int))
         cmDBFieldMappingUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("DBFieldName", System.Data.SqlDbType.NVarChar, 100))
         cmDBFieldMappingUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("DBFriendlyFieldName", System.Data.SqlDbType.NVarChar, 100))
         cmDBFieldMappingUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("DBFieldType", System.Data.SqlDbType.Int))
         cmDBFieldMappingUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("UserDefinedFieldName", System.Data.SqlDbType.NVarChar, 100))
         cmDBFieldMappingUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("DBFieldInUse", System.Data.SqlDbType.Bit))
         cmDBFieldMappingUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("PractitionerTypeID", System.Data.SqlDbType.Int))
         cmDBFieldMappingUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("DBFieldMappingID", System.Data.SqlDbType.Int))

      End If
      cmDBFieldMappingUpdate.ErrorMask = cmDBFieldMappingUpdate.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKeyViolation
      cmDBFieldMappingUpdate.SetParameter(0, rowDBFieldMapping("DBTableID"))
      cmDBFieldMappingUpdate.SetParameter(1, rowDBFieldMapping("DBFieldName"))
      cmDBFieldMappingUpdate.SetParameter(2, rowDBFieldMapping("DBFriendlyFieldName"))
      cmDBFieldMappingUpdate.SetParameter(3, rowDBFieldMapping("DBFieldType"))
      cmDBFieldMappingUpdate.SetParameter(4, rowDBFieldMapping("UserDefinedFieldName"))
      cmDBFieldMappingUpdate.SetParameter(5, rowDBFieldMapping("DBFieldInUse"))
      cmDBFieldMappingUpdate.SetParameter(6, rowDBFieldMapping("PractitionerTypeID"))
      cmDBFieldMappingUpdate.SetParameter(7, rowDBFieldMapping("DBFieldMappingID"))
      cmDBFieldMappingUpdate.ExecuteStmt()
      If cmDBFieldMappingUpdate.ForeignKeyError Then
         Me.CheckIntegrityErrorsDbfieldmapping()
      End If

      OnDBFieldMappingUpdated(New DBFieldMappingEventArgs(rowDBFieldMapping, System.Data.StatementType.Update))

      EndLevelDbfieldmapping()
   End Sub

   Private Sub Delete()

      ' Gx_mode is forced to Delete before the updating event so handlers see the delete kind.
      Gx_mode = System.Data.StatementType.Delete
      AfterConfirmDbfieldmapping()

        Dim cmDBFieldMappingDelete As ReadWriteCommand
        cmDBFieldMappingDelete = connDefault.GetNewCommand("DELETE FROM [DBFieldMapping]  WHERE [DBFieldMappingID] = ?", False)
      If ( cmDBFieldMappingDelete.IDbCommand.Parameters.Count = 0 ) Then
         cmDBFieldMappingDelete.IDbCommand.Parameters.Add(New SqlCeParameter("DBFieldMappingID", System.Data.SqlDbType.Int))

      End If
      cmDBFieldMappingDelete.ErrorMask = cmDBFieldMappingDelete.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKeyViolation
      cmDBFieldMappingDelete.SetParameter(0, rowDBFieldMapping("DBFieldMappingID"))
      cmDBFieldMappingDelete.ExecuteStmt()

      OnDBFieldMappingUpdated(New DBFieldMappingEventArgs(rowDBFieldMapping, System.Data.StatementType.Delete))

      ' The working row here is the clone made by ReadRowDbfieldmapping; it is marked deleted only
      ' after the updated event has fired.
      rowDBFieldMapping.Delete()

      ' Gx_mode is saved here and restored after EndLevelDbfieldmapping.
      sMode30 = Gx_mode
      Gx_mode = System.Data.StatementType.Delete
      EndLevelDbfieldmapping()

      Gx_mode = sMode30
   End Sub

   Private Sub EndLevelDbfieldmapping()
      IsModified = 0
   End Sub

   ''' <summary>
   ''' Opens the Select5 reader filtered by the key in the working row and loads the first match
   ''' into that row; startRow and maxRows are applied later by LoadDataDbfieldmapping.
   ''' </summary>
   Private Sub ScanByDBFieldMappingID(ByVal startRow As Integer, ByVal maxRows As Integer)
      m_WhereString = " WHERE TM1.[DBFieldMappingID] = ?"
      Dim cmdBuffer As String
      cmdBuffer = "SELECT " & m_SelectString30 & "  FROM [DBFieldMapping] TM1" & m_WhereString & "  ORDER BY TM1.[DBFieldMappingID] "

      cmDBFieldMappingSelect5 = connDefault.GetNewCommand(cmdBuffer, False)
      If (cmDBFieldMappingSelect5.IDbCommand.Parameters.Count = 0) Then
          cmDBFieldMappingSelect5.IDbCommand.Parameters.Add(New SqlCeParameter("DBFieldMappingID", System.Data.SqlDbType.Int))

      End If
      cmDBFieldMappingSelect5.SetParameter(0, rowDBFieldMapping("DBFieldMappingID"))
      DBFieldMappingSelect5 = cmDBFieldMappingSelect5.FetchData()
      ' Cleared so that ScanLoadDbfieldmapping sets it to 1 only when the reader has a current
      ' row.
      RcdFound30 = 0
      ScanLoadDbfieldmapping()
    End Sub
	
    ''' <summary>
    ''' Works like ScanByDBFieldMappingID but filters by the practitioner type held in the working
    ''' row; ordering by key keeps page offsets stable.
    ''' </summary>
    Private Sub ScanByPractitionerTypeID(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE TM1.[PractitionerTypeID] = ?"
        Dim cmdBuffer As String
        cmdBuffer = "SELECT " & m_SelectString30 & "  FROM [DBFieldMapping] TM1" & m_WhereString & "  ORDER BY TM1.[DBFieldMappingID] "

        cmDBFieldMappingSelect5 = connDefault.GetNewCommand(cmdBuffer, False)
        If (cmDBFieldMappingSelect5.IDbCommand.Parameters.Count = 0) Then
            cmDBFieldMappingSelect5.IDbCommand.Parameters.Add(New SqlCeParameter("PractitionerTypeID", System.Data.SqlDbType.Int))
        End If
        cmDBFieldMappingSelect5.SetParameter(0, rowDBFieldMapping("PractitionerTypeID"))
        DBFieldMappingSelect5 = cmDBFieldMappingSelect5.FetchData()
        RcdFound30 = 0
        ScanLoadDbfieldmapping()
    End Sub


   ''' <summary>
   ''' Full scan with no filter, ordered by key so that page offsets count rows in key order.
   ''' </summary>
   Private Sub ScanStartDbfieldmapping(ByVal startRow As Integer, ByVal maxRows As Integer)
      m_WhereString = ""
      Dim cmdBuffer As String
      cmdBuffer = "SELECT " & m_SelectString30 & "  FROM [DBFieldMapping] TM1" & m_WhereString & "  ORDER BY TM1.[DBFieldMappingID] "

      cmDBFieldMappingSelect5 = connDefault.GetNewCommand(cmdBuffer, False)
      DBFieldMappingSelect5 = cmDBFieldMappingSelect5.FetchData()
      RcdFound30 = 0
      ScanLoadDbfieldmapping()
   End Sub

   ''' <summary>
   ''' Advances the reader, records whether a row is current and copies that row into the working
   ''' row.
   ''' </summary>
   Private Sub ScanNextDbfieldmapping()
      cmDBFieldMappingSelect5.HasMoreRows = DBFieldMappingSelect5.Read()
      RcdFound30 = 0
      ScanLoadDbfieldmapping()
   End Sub

   ''' <summary>
   ''' Advances the reader without copying any columns, which is how rows before startRow are passed
   ''' over.
   ''' </summary>
   Private Sub SkipNextDbfieldmapping()
      cmDBFieldMappingSelect5.HasMoreRows = DBFieldMappingSelect5.Read()      
      RcdFound30 = 0
         If cmDBFieldMappingSelect5.HasMoreRows Then
            RcdFound30 = 1
         End If
   End Sub

   ''' <summary>
   ''' Copies the reader's current row into the working row by index, matching m_SelectString30, and
   ''' sets RcdFound30 to 1; with no current row, the flag and the row are left unchanged.
   ''' </summary>
   Private Sub ScanLoadDbfieldmapping()
      Gx_mode = System.Data.StatementType.Select

      If cmDBFieldMappingSelect5.HasMoreRows Then
         RcdFound30 = 1
         rowDBFieldMapping("DBFieldMappingID") = dsDefault.Db.GetInt32(DBFieldMappingSelect5, 0)
         rowDBFieldMapping("DBTableID") = dsDefault.Db.GetInt32(DBFieldMappingSelect5, 1)
         rowDBFieldMapping("DBFieldName") = dsDefault.Db.GetString(DBFieldMappingSelect5, 2)
         rowDBFieldMapping("DBFriendlyFieldName") = dsDefault.Db.GetString(DBFieldMappingSelect5, 3)
         rowDBFieldMapping("DBFieldType") = dsDefault.Db.GetInt32(DBFieldMappingSelect5, 4)
         rowDBFieldMapping("UserDefinedFieldName") = dsDefault.Db.GetString(DBFieldMappingSelect5, 5)
         rowDBFieldMapping("DBFieldInUse") = dsDefault.Db.GetBoolean(DBFieldMappingSelect5, 6)
         rowDBFieldMapping("PractitionerTypeID") = dsDefault.Db.GetInt32(DBFieldMappingSelect5, 7)
      End If
   End Sub

   Private Sub ScanEndDbfieldmapping()
      DBFieldMappingSelect5.Close()
   End Sub

   ''' <summary>
   ''' Raises the updating event with the working row and the current Gx_mode before a statement
   ''' runs; a handler that throws stops the save, and Update rolls back.
   ''' </summary>
   Private Sub AfterConfirmDbfieldmapping()
         OnDBFieldMappingUpdating(New DBFieldMappingEventArgs(rowDBFieldMapping, Gx_mode))
   End Sub

   ''' <summary>
   ''' Creates a new detached row that the next scan step writes into before it is added.
   ''' </summary>
   Private Sub CreateNewRowDbfieldmapping()
      rowDBFieldMapping = Me.DBFieldMappingSet.DBFieldMapping.NewDBFieldMappingRow()
   End Sub

   ''' <summary>
   ''' A fresh working row is created before the scan because ScanLoadDbfieldmapping writes into it.
   ''' BeginLoadData turns off notifications, index upkeep and constraints while rows are added, and
   ''' EndLoadData restores them. The set's EnforceConstraints value is saved and put back
   ''' afterwards.
   ''' </summary>
   Private Sub LoadChildDbfieldmapping(ByVal startRow As Integer, ByVal maxRows As Integer)
      Me.CreateNewRowDbfieldmapping()
      Dim ExistingConstraints As Boolean
      ExistingConstraints = Me.DBFieldMappingSet.EnforceConstraints
      Me.DBFieldMappingSet.DBFieldMapping.BeginLoadData()
      ScanStartDbfieldmapping(startRow, maxRows)
      LoadDataDbfieldmapping(startRow, maxRows)
      Me.DBFieldMappingSet.DBFieldMapping.EndLoadData()
      Me.DBFieldMappingSet.EnforceConstraints = ExistingConstraints
   End Sub

   ''' <summary>
   ''' Pages over the open reader. The skip loop advances startRow times, then the current row is
   ''' copied again because skipped rows were not loaded. Each pass adds the working row, creates a
   ''' new one and reads the next. With five matches, startRow 2 and maxRows 2, rows 3 and 4 are
   ''' added; maxRows 0 loads none.
   ''' </summary>
   Private Sub LoadDataDbfieldmapping(ByVal startRow As Integer, ByVal maxRows As Integer)
      While ( RcdFound30 <> 0 ) AndAlso (startRow > 0)
         SkipNextDbfieldmapping()
         startRow = startRow - 1
      End While
      Dim nrcds As Integer
      nrcds= 0
      If RcdFound30 <> 0 Then
         ScanLoadDbfieldmapping()
         While ( RcdFound30 <> 0 ) AndAlso ( nrcds <> maxRows )
            nrcds = nrcds + 1
            LoadRowDbfieldmapping()
            Me.CreateNewRowDbfieldmapping()
            ScanNextDbfieldmapping()
         End While
      End If
      ' Set to 1 when at least one row was added; FillByDBFieldMappingID reads this flag as its
      ' result.
      If nrcds > 0 Then
         RcdFound30 = 1
      End If
      ' The scan reader is closed once paging ends.
      ScanEndDbfieldmapping()
   End Sub

   ''' <summary>
   ''' The caller must already have placed the key in the working row; unlike
   ''' LoadChildDbfieldmapping, no new row is created here, since that would lose the key.
   ''' </summary>
   Private Sub LoadByDBFieldMappingID(ByVal startRow As Integer, ByVal maxRows As Integer)
      Dim existingConstraints As Boolean
      existingConstraints = Me.DBFieldMappingSet.EnforceConstraints
      Me.DBFieldMappingSet.DBFieldMapping.BeginLoadData()
      ScanByDBFieldMappingID(startRow, maxRows)
      LoadDataDbfieldmapping(startRow, maxRows)
      Me.DBFieldMappingSet.DBFieldMapping.EndLoadData()
      Me.DBFieldMappingSet.EnforceConstraints = existingConstraints
   End Sub
	
   ''' <summary>
   ''' The caller must already have placed the practitioner type in the working row, which
   ''' ScanByPractitionerTypeID reads as its parameter.
   ''' </summary>
   Private Sub LoadByPractitionerTypeID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim existingConstraints As Boolean
		existingConstraints = Me.DBFieldMappingSet.EnforceConstraints
        Me.DBFieldMappingSet.DBFieldMapping.BeginLoadData()
        ScanByPractitionerTypeID(startRow, maxRows)
        LoadDataDbfieldmapping(startRow, maxRows)
        Me.DBFieldMappingSet.DBFieldMapping.EndLoadData()
        Me.DBFieldMappingSet.EnforceConstraints = existingConstraints
   End Sub
	

   ''' <summary>
   ''' Adds the working row to the typed table; the caller must create a new row before the next
   ''' scan step writes.
   ''' </summary>
   Private Sub AddRowDbfieldmapping()
      Me.DBFieldMappingSet.DBFieldMapping.AddDBFieldMappingRow(rowDBFieldMapping)
   End Sub

   ''' <summary>
   ''' Raises the event only when a handler is attached.
   ''' </summary>
   Private Sub OnDBFieldMappingUpdated(ByVal e As DBFieldMappingEventArgs)
      If (Not DBFieldMappingUpdatedEvent Is Nothing) Then
         RaiseEvent DBFieldMappingUpdated(Me, e)
      End If
   End Sub

   Private Sub OnDBFieldMappingUpdating(ByVal e As DBFieldMappingEventArgs)
      If (Not DBFieldMappingUpdatingEvent Is Nothing) Then
         RaiseEvent DBFieldMappingUpdating(Me, e)
      End If
   End Sub

   ''' <summary>
   ''' Disposes the call's DataStore; a later call must run InitializeMembers again before using the
   ''' database.
   ''' </summary>
   Protected Sub Cleanup()
		dsDefault.Dispose()
   End Sub

   ''' <summary>
   ''' Resets per-call state and loads the shared resource strings, plus the Tables resources of
   ''' this assembly that supply table display names for messages. The thread slot lookup lets a
   ''' transaction stored in the slot named by DeklaritTransaction.TransactionSlotName be joined
   ''' without being passed in.
   ''' </summary>
   Private Sub Initialize()
      resourceManager = Deklarit.Utils.ResourceManager.Instance
      resourceManagerTables = New  System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
      RcdFound30 = 0
      scmdbuf = ""
      recordCount = 0
      _Gxremove = False
      m__DBTableIDOriginal = New Object
      m__DBFieldNameOriginal = New Object
      m__DBFriendlyFieldNameOriginal = New Object
      m__DBFieldTypeOriginal = New Object
      m__UserDefinedFieldNameOriginal = New Object
      m__DBFieldInUseOriginal = New Object
      m__PractitionerTypeIDOriginal = New Object
      IsModified = 0
      m_WhereString = ""
      If Transaction Is Nothing Then
         Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
      End If
   End Sub   

   ''' <summary>
   ''' Carries the row and statement kind to both events; Row has a setter, so a handler can assign
   ''' a different row.
   ''' </summary>
   Public Class DBFieldMappingEventArgs
      Inherits EventArgs
      Private m_statementType As System.Data.StatementType
      Private m_dataRow As DBFieldMappingDataSet.DBFieldMappingRow

      Public Sub New(ByVal row As DBFieldMappingDataSet.DBFieldMappingRow, ByVal statementType As System.Data.StatementType)
         MyBase.New()
         m_dataRow = row
         m_statementType = statementType
      End Sub

      Public ReadOnly Property StatementType() As System.Data.StatementType
         Get
            Return m_statementType
         End Get
      End Property

      Public Property Row() As DBFieldMappingDataSet.DBFieldMappingRow
         Get
            Return m_dataRow
         End Get

         Set(ByVal Value As DBFieldMappingDataSet.DBFieldMappingRow)
            m_dataRow = Value
         End Set
       End Property
    End Class

    ''' <summary>
    ''' Signature shared by the DBFieldMappingUpdating and DBFieldMappingUpdated events.
    ''' </summary>
    Public Delegate Sub DBFieldMappingUpdateEventHandler(ByVal sender As Object, ByVal e As DBFieldMappingEventArgs)

End Class
End Namespace
