' Loads a read-only appointment summary from a SQL Server Compact database into the Appointments
' table of the typed dpAppointmentSummaryReportDataSet. The dated Fill and FillPage overloads
' first reset the per-row state through Initialize. They then get a connection for the current
' transaction, store the date range in cached fill parameters and call executePrivate.
' executePrivate runs a six-table join filtered by the range, the caller's filter and the TypeID 1
' branch, sorted by the Order list, and copies each reader row into the data set. GetRecordCount
' runs a COUNT(*) over the same join, the undated overloads reuse the last stored dates, and
' Update always throws, so nothing is ever written back.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System.Text
Imports System
Imports System.Collections
Imports System.Configuration
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlServerCe
Imports Deklarit.Data
Imports Deklarit.Utils

Namespace MPBF.SQLCE


''' <summary>
''' All query state lives in instance fields that each call overwrites, so one instance runs one
''' fetch at a time. Every dated fill resets that state through Initialize before it queries.
''' </summary>
Public Class dpAppointmentSummaryReportDataAdapter
  Implements System.Data.IDataAdapter, IdpAppointmentSummaryReportDataAdapter
	''' <summary>
	''' The target typed data set. Every Fill or FillPage assigns it before executePrivate runs, and
	''' executePrivate adds its rows to the Appointments table.
	''' </summary>
	Private dpAppointmentSummaryReportSet As dpAppointmentSummaryReportDataSet
	
	''' <summary>
	''' The transaction used to get each connection. When it is Nothing, Initialize takes one from
	''' the thread's named data slot.
	''' </summary>
	Private daCurrentTransaction As IDbTransaction

	''' <summary>
	''' filterCondition holds the raw text given to the Filter property. filterString holds what
	''' QueryHelper.AddFilterString made of it, and that text is spliced in front of the date
	''' condition of both WHERE clauses. If Filter was never set, filterString is Nothing, which VB
	''' string concatenation treats as empty.
	''' </summary>
	Private filterCondition As String 
	Private filterString As String 
	Private filterStringCond As String 
	''' <summary>
	''' orderString is rebuilt from Order at the start of every fill, so its value from construction
	''' only lasts until the first fill.
	''' </summary>
	Private orderString As String
	Private reverseOrderString As String

  ''' <summary>
  ''' The list of OrderAttribute entries that GetOrderString turns into the ORDER BY clause. It must
  ''' not be Nothing, because GetOrderString reads its Count.
  ''' </summary>
  Private orderArray As ArrayList
  
  ' An array of SqlParameter used to fetch data
  Private fillDataParameters() As SqlCeParameter 
  
	''' <summary>
	''' The row being built for the reader's current position. executePrivate fills its columns,
	''' then AddRowAppointments adds it to the table.
	''' </summary>
	Private rowAppointments As dpAppointmentSummaryReportDataSet.AppointmentsRow
	
	' An array of strings that contain the name of attributes (columns) in the 
  ' Business Object SQL string; the array index will be the enumeration value
  ' of the Attribute for such attribute; e.g.  Data.Customers.Address will 
  ' be found at attributeNames(Attribute.Address)
  Private Shared attributeNames() As String = {"T1.[ClientGUID]", "T1.[AppointmentStartTime]", "T1.[AppointmentEndTime]", "T1.[AppointmentItemGUID]", "T5.[ItemDescription]", "T1.[AppointmentCancelled]", "T7.[Ethnicity]", "T6.[EthnicityGUID]", "T1.[PractitionerID]", "T1.[LabelID]", "T3.[Location]", "T1.[TypeID]", "T1.[AppointmentDate]", "T2.[CancellationReason]", "T6.[FriendlyClientID]", "T6.[PreferredName]"}

	''' <summary>
	''' The result of the last COUNT query, set and returned by GetInternalRecordCount.
	''' </summary>
	Private m_RecordCount As Integer
	
	''' <summary>
	''' The m_ value fields buffer one reader row at a time. Each value is read together with its
	''' m__IsNull flag, and the flag later decides whether the data-set column gets the value or
	''' DBNull.
	''' </summary>
	Private m_PractitionerID As Integer
	Private m_LabelID As Integer
	Private m_TypeID As Integer
	
	Private scmdbuf As String
	Private m_WhereString As String
		
	Private m_AppointmentStartTime As DateTime
	Private m_AppointmentEndTime As DateTime
	''' <summary>
	''' The date range bound to the main SELECT. It comes from the fill arguments after
	''' DateTimeUtil.ResetTime, while the count query binds its arguments as given.
	''' </summary>
	Private AV8StartDa As DateTime
	Private AV9EndDate As DateTime
	Private m_AppointmentDate As DateTime
	Private m__ClientGUIDIsNull As Boolean
	Private m__AppointmentStartTimeIsNull As Boolean
	Private m__AppointmentEndTimeIsNull As Boolean
	Private m__AppointmentItemGUIDIsNull As Boolean
	Private m__ItemDescriptionIsNull As Boolean
	Private m__AppointmentCancelledIsNull As Boolean
	Private m_AppointmentCancelled As Boolean
	Private m__EthnicityIsNull As Boolean
	Private m__EthnicityGUIDIsNull As Boolean
	Private m__PractitionerIDIsNull As Boolean
	Private m__LabelIDIsNull As Boolean
	Private m__LocationIsNull As Boolean
	Private m__TypeIDIsNull As Boolean
	Private m__AppointmentDateIsNull As Boolean
	Private m__CancellationReasonIsNull As Boolean
	Private m__FriendlyClientIDIsNull As Boolean
	Private m__PreferredNameIsNull As Boolean
	Private m__CancellationReasonGUIDIsNull As Boolean
	Private m__LastNameIsNull As Boolean
	Private m__FirstNameIsNull As Boolean
	Private m__PractitionerLastNameIsNull As Boolean
	Private m__PractitionerFirstNameIsNull As Boolean
	Private m_ItemDescription As String
	Private m_Ethnicity As String
	Private m_Location As String
	Private m_CancellationReason As String
	Private m_FriendlyClientID As String
	Private m_PreferredName As String
	Private m_LastName As String
	Private m_FirstName As String
	Private m_PractitionerLastName As String
	Private m_PractitionerFirstName As String
	Private m_ClientLastFirstName As String
	Private m_ClientFirstLastName As String
	Private m_PractitionerFullName As String
	Private m_ClientGUID As System.Guid
	Private m_AppointmentItemGUID As System.Guid
	Private m_EthnicityGUID As System.Guid
	Private m_CancellationReasonGUID As System.Guid
	
  ''' <summary>
  ''' One data store per adapter instance, built from the configured connection string and the same
  ''' thread-slot name that Initialize reads. Cleanup disposes it at the end of each fetch.
  ''' </summary>
  Dim dsDefault As New DataStore(New SqlCeHandler, _
                                 Configuration.ConnectionString, _
                                 DeklaritTransaction.TransactionSlotName)

  Private resourceManager As System.Resources.ResourceManager 
  Private resourceManagerTables As System.Resources.ResourceManager

  ' Constructor
  '----------
  Sub New()
    ' Order starts as an empty list, so both order strings start empty.
    MyBase.New()
    ' Initialize Array of Order Attributes
    Init_order_Appointments()

		' With an empty Order both calls return "". Because both strings are rebuilt at every
		' fill, assigning Order later still changes the query.
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)
		
  End Sub 

  ' Property Transaction
  '-------------
  Public Property Transaction() As IDbTransaction
    Get

      Return daCurrentTransaction
		End Get
		
    Set(ByVal Value As IDbTransaction)
      ' Setting a transaction here makes later fills ask the data store for connections on it.
      ' Initialize only consults the thread slot while this is Nothing.
      daCurrentTransaction = Value
      
		End Set
		
  End Property

  ' Property Order
  '-------------
  Public Property Order() As ArrayList
    Get
      Return orderArray
    End Get
    
    Set (ByVal Value As ArrayList)
      ' The list is read at fill time, so replacing it, or adding OrderAttribute items to it,
      ' before a fill changes the ORDER BY.
      orderArray = Value
    End Set
  End Property
  
  ''' <summary>
  ''' Builds an ORDER BY clause from the list. Entries whose direction equals AscendingOrder are
  ''' written plain; the others get DESC. For example, ClientGUID ascending plus AppointmentDate
  ''' descending gives " ORDER BY  T1.[ClientGUID],  T1.[AppointmentDate] DESC" with True. With
  ''' False it gives " ORDER BY  T1.[ClientGUID] DESC,  T1.[AppointmentDate]", which inverts every
  ''' direction.
  ''' </summary>
  Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
    Dim orderAttribute As OrderAttribute
		Dim tmpOrderString As String = ""
		Dim strComma As String = ""
		
    ' For an empty list the prefix stays empty and the loop does not run, so the result is "" and
    ' the query has no ORDER BY.
    If (ListOrder.Count > 0) Then
      strComma = " ORDER BY "
    End If

    For Each orderAttribute In ListOrder
      If orderAttribute.OrderAttributeAscending = AscendingOrder Then
        tmpOrderString = tmpOrderString + strComma + " " _
                          + orderAttribute.OrderAttributeString
      Else
        tmpOrderString = tmpOrderString + strComma + " " _
                          + orderAttribute.OrderAttributeString + " DESC"
      End If
      
      ' Only the first entry follows " ORDER BY "; every later entry is preceded by a comma.
      strComma = ", "
    Next

    Return tmpOrderString
  End Function

  ' Property MissingMappingAction 
  '-------------------------------
  Public Property MissingMappingAction() As System.Data.MissingMappingAction _
  				Implements System.Data.IDataAdapter.MissingMappingAction
    Get
      ' The getter always reports Passthrough, and the setter exists only for the interface and
      ' discards its value.
      Return System.Data.MissingMappingAction.Passthrough
    End Get
    
    ' required by interface
    Set(ByVal Value As System.Data.MissingMappingAction) 
    End Set
  End Property

  ' Property MissingSchemaAction 
  '-------------------------------
  Public Property MissingSchemaAction() As System.Data.MissingSchemaAction _
  				Implements System.Data.IDataAdapter.MissingSchemaAction
    Get 
      ' The getter always reports Ignore; the setter discards assigned values.
      Return System.Data.MissingSchemaAction.Ignore
    End Get
    
    Set(ByVal Value As System.Data.MissingSchemaAction) 
    End Set
  End Property

  ' Property TableMappings 
  '------------------------
  Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection _
  				       Implements System.Data.IDataAdapter.TableMappings
  Get
    ' Returns a new, empty collection on every call, so mappings added through it are not kept and
    ' never affect a fill.
    Return New DataTableMappingCollection()
  End Get
  End Property

  
  ''' <summary>
  ''' Returns the tables the data set already has and adds no schema, whatever schemaType is. A set
  ''' with no tables gives an empty array, because ReDim to -1 makes zero elements.
  ''' </summary>
  Public Overridable Function FillSchema(dataSet As DataSet, schemaType As SchemaType) As DataTable() _ 
                          Implements System.Data.IDataAdapter.FillSchema

    Dim dataTables() As DataTable
    ReDim dataTables(dataSet.Tables.Count - 1)

    dataSet.Tables.CopyTo(dataTables, 0)

    Return dataTables

  End Function
  
  ' Function Update
  '-----------------------
  Public Overridable Function Update(dataSet As DataSet) As Integer _ 
                      Implements System.Data.IDataAdapter.Update
  
		' The adapter only reads. Rows are stored with AcceptChanges, and any attempt to update
		' throws.
		Throw new InvalidOperationException()

  End Function
  
  ' Function GetFillParameters
  '---------------------------
  ' Returns the array of Parameters used in the Fill method
  '
  Public Overridable Function GetFillParameters() As IDataParameter() _ 
                                          Implements System.Data.IDataAdapter.GetFillParameters  
    
    ' If the list was not dynamically created, then create it at least once and keep it forever
    If fillDataParameters Is Nothing
      ' Create startDateParam
      Dim startDateParam As SqlCeParameter
      ' Create endDateParam
      Dim endDateParam As SqlCeParameter
      ' Both parameters are created once and start with no value. Their order, start then end, is
      ' the index that SetFillParameters and the undated overloads rely on.
      startDateParam = New SqlCeParameter("StartDate", System.Data.SqlDbType.DateTime)
      endDateParam = New SqlCeParameter("EndDate", System.Data.SqlDbType.DateTime)
      fillDataParameters = New SqlCeParameter(){startDateParam, endDateParam}
    End If
    
    ' return the fillParameters
    Return fillDataParameters
  End Function
  
  ''' <summary>
  ''' Stores the range in the cached parameters so the undated Fill and FillPage overloads can reuse
  ''' it later. The parameters are created first if they do not exist yet.
  ''' </summary>
  Private Sub SetFillParameters(startDate As DateTime, endDate As DateTime)			
  If fillDataParameters Is Nothing
    GetFillParameters()
  End If
  fillDataParameters(0).Value = startDate
  fillDataParameters(1).Value = endDate
      
  
  End Sub 

  
  ' Function Fill
  '--------------
  Overloads Public Overridable Function Fill(dataSet As dpAppointmentSummaryReportDataSet, startDate As DateTime, endDate As DateTime) As Integer Implements IdpAppointmentSummaryReportDataAdapter.Fill

    ' Initialisation
    Initialize()
    
    ' Gets the programmatic transaction if exists, or if none, creates a connection
    Try	 
      ' The connection comes from the data store for daCurrentTransaction, which is either the
      ' caller's transaction or the one Initialize took from the thread slot. executePrivate uses
      ' it through connDefault.
      connDefault = dsDefault.GetReadWriteConnection( daCurrentTransaction )

      ' Sets the DataSet property 
      dpAppointmentSummaryReportSet = dataSet
    
      ' Assigns the fillDataParameters to the input parameters
      SetFillParameters(startDate, endDate)

      ' Processing Code
      ' <processing_block_2>

      AV8StartDa = DateTimeUtil.ResetTime(startDate)
      ' Both dates go through ResetTime here, and these are the values executePrivate binds, not
      ' the raw arguments.
      AV9EndDate = DateTimeUtil.ResetTime(endDate)

      ' Rebuilt so that any change to Order since construction is applied to this query.
      orderString = GetOrderString(Order, True)
      reverseOrderString = GetOrderString(Order, False)
 
      ' </processing_block_2>

			' Executes the main SQL Statement
			executePrivate(0, -1)
    Finally
      ' Cleanup runs whether the query succeeds or throws.
      Cleanup()
    End Try 

    ' Returns 0 whatever was read. The row count is available from the table or from
    ' GetRecordCount.
    Return 0
  End Function

'*********************************************************
' Function FillPage
'-----------------------
Overloads Public Overridable Function FillPage(dataSet As dpAppointmentSummaryReportDataSet, _
                                 startDate As DateTime, _
                                 endDate As DateTime, _
                                 startRow As Integer, _
                                 maxRows As Integer _
     ) As Integer Implements IdpAppointmentSummaryReportDataAdapter.FillPage
    
    ' Initialisation
    Initialize()
    
    ' Gets the programmatic transaction if exists, or if none, creates a connection
    Try
      ' This follows the same sequence as the dated Fill; the only difference is that startRow and
      ' maxRows are passed on to executePrivate.
      connDefault = dsDefault.GetReadWriteConnection( daCurrentTransaction )

      ' Sets the DataSet property 
      dpAppointmentSummaryReportSet = dataSet
    
      ' Assigns the fillDataParameters to the input parameters
      SetFillParameters(startDate, endDate)

      ' Processing Code
      ' <processing_block_2>

      AV8StartDa = DateTimeUtil.ResetTime(startDate)
      AV9EndDate = DateTimeUtil.ResetTime(endDate)

      orderString = GetOrderString(Order, True)
      reverseOrderString = GetOrderString(Order, False)

      ' </processing_block_2>


      ' Executes the main SQL statement
      executePrivate(startRow, maxRows)
    Finally
      Cleanup()
    End Try 

    ' Also returns 0, however many rows the page held.
    Return 0
  End Function

'*********************************************************

  ' Function GetRecordCount
  '---------------------------
  ' Returns the number of data rows 
  '
  Public Overridable Function GetRecordCount(startDate As DateTime, endDate As DateTime) As Integer Implements IdpAppointmentSummaryReportDataAdapter.GetRecordCount
    
    ' Initialize is not called here, so the count uses whatever Transaction is already set and
    ' does not read the thread slot.
    Try
      
      ' Assigns the fillDataParameters to the input parameters
      SetFillParameters(startDate, endDate)
  
      ' Gets the number of records
      Return GetInternalRecordCount(startDate, endDate)
        
    Finally
      ' Disposes the data store after the count, including when the query throws.
      Cleanup()
    End Try 

  End Function
   
  ' Function GetInternalRecordCount
  '--------------------------------
  ' Performes COUNT SQL to retrieve the number of records
  '
  Private Function GetInternalRecordCount(startDate As DateTime, endDate As DateTime) As Integer
	  
    ' Gets the programmatic transaction if exists, or if none, creates a connection
    connDefault = dsDefault.GetReadWriteConnection( daCurrentTransaction )
    
    ' WhereString used in GetRecordCount 
    Dim whereString As String = " WHERE " + filterString + "  (( T1.[AppointmentDate] >= ? and T1.[AppointmentDate] <= ?) or T1.[TypeID] = 1)"

    ' GetRecordCount SQL statement to fetch data
    scmdbuf = "SELECT COUNT(*) FROM (((((([Appointments] T1 LEFT JOIN [CancellationReason] T2 ON T2.[CancellationReasonGUID] = T1.[CancellationReasonGUID]) INNER JOIN [Locations] T3 ON T3.[LocationID] = T1.[LabelID]) INNER JOIN [Users] T4 ON T4.[UserID] = T1.[PractitionerID]) LEFT JOIN [Items] T5 ON T5.[ItemGUID] = T1.[AppointmentItemGUID]) INNER JOIN [Client] T6 ON T6.[ClientGUID] = T1.[ClientGUID]) LEFT JOIN [Ethnicity] T7 ON T7.[EthnicityGUID] = T6.[EthnicityGUID])" & whereString & "  "
    
    ' Uses the same joins and WHERE text as executePrivate, with the caller's filter and the
    ' TypeID 1 branch, but no ORDER BY. The count therefore matches an unpaged Fill over the same
    ' range when ResetTime leaves the dates unchanged.
    cmAppointmentsSelect1 = connDefault.GetNewCommand(scmdbuf, False)
    
    ' Creates parameters the first time this method is invoked
    If cmAppointmentsSelect1.IDbCommand.Parameters.Count = 0
      ' Parameters are added only while the command has none. The ? markers are positional, so
      ' index 0 is the start date and index 1 is the end date.
      cmAppointmentsSelect1.IDbCommand.Parameters.Add( New SqlCeParameter("StartDate", System.Data.SqlDbType.DateTime) )
      cmAppointmentsSelect1.IDbCommand.Parameters.Add( New SqlCeParameter("EndDate", System.Data.SqlDbType.DateTime) )
    End If
    
    cmAppointmentsSelect1.SetParameterDateObject(0, startDate)
  	cmAppointmentsSelect1.SetParameterDateObject(1, endDate)
      
    ' NoRecordFound is added to the command's error mask before the fetch.
    cmAppointmentsSelect1.ErrorMask = cmAppointmentsSelect1.ErrorMask Or ErrorMask.NoRecordFound
    
    ' Fetch Data
    AppointmentsSelect1 = cmAppointmentsSelect1.FetchData()

    ' Read Columns
    If AppointmentsSelect1.IsDBNull(0)
      ' A NULL aggregate is reported as zero records.
      m_RecordCount = 0
    Else
      m_RecordCount = AppointmentsSelect1.GetInt32(0)
    End If

    ' The reader is closed before returning; the Finally block in GetRecordCount then disposes the
    ' store.
    AppointmentsSelect1.Close()

    Return m_RecordCount
  End Function
     
  ' Function Fill
  '--------------
  Overloads Public Overridable Function Fill(dataSet As DataSet) As Integer _
    Implements System.Data.IDataAdapter.Fill, _
			         IdpAppointmentSummaryReportDataAdapter.Fill

    ' TryCast returns Nothing for any set other than the typed one, and that choice picks the
    ' branch below.
    dpAppointmentSummaryReportSet = TryCast(dataSet, dpAppointmentSummaryReportDataSet)
     
    ' uses assignment test instead of TypeOf (a little bit faster)
    If Not dpAppointmentSummaryReportSet Is Nothing Then
      Return Fill(dpAppointmentSummaryReportSet)
    Else
      ' An untyped set gets a fresh typed set, filled with the stored range. DataSet.Merge then
      ' copies its rows into the caller's set.
      dpAppointmentSummaryReportSet = New dpAppointmentSummaryReportDataSet()

      Fill(dpAppointmentSummaryReportSet)
      
      dataSet.Merge(dpAppointmentSummaryReportSet)

      ' Returns 0 in this branch as well.
      Return 0
    End If

  End Function

  ' Function FillPage
  '---------------------------
  Overloads Public Overridable Function FillPage(dataSet As DataSet, _ 
      							startRow As Integer, maxRows As Integer  _
      				) As Integer Implements IdpAppointmentSummaryReportDataAdapter.FillPage

    dpAppointmentSummaryReportSet = TryCast(dataSet, dpAppointmentSummaryReportDataSet)

    ' uses assignment test instead of TypeOf (a little bit faster)
    If Not dpAppointmentSummaryReportSet Is Nothing Then
      Return FillPage(dpAppointmentSummaryReportSet, startRow, maxRows)
    Else
      ' This mirrors the untyped path of Fill: one page is loaded into a fresh typed set, which is
      ' merged into the caller's set.
      dpAppointmentSummaryReportSet = New dpAppointmentSummaryReportDataSet()

      FillPage(dpAppointmentSummaryReportSet, startRow, maxRows)
      
      dataSet.Merge(dpAppointmentSummaryReportSet)

      Return 0

    End If
  End Function

  ' Function Fill
  '--------------
  Overloads Public Overridable Function Fill(dataSet As dpAppointmentSummaryReportDataSet) As Integer Implements IdpAppointmentSummaryReportDataAdapter.Fill
    
    ' The undated overloads depend on a range stored earlier by a dated call or assigned through
    ' GetFillParameters. The dates round-trip through ToString and DateTime.Parse. If the
    ' parameters were never created, the call throws ArgumentException.
    If Not fillDataParameters Is Nothing 
      Fill(dataSet, _
			System.DateTime.Parse(fillDataParameters(0).Value.ToString()), _
			System.DateTime.Parse(fillDataParameters(1).Value.ToString()))    				

    Else
      ' Not enough Params provided to build the Where clause, so throw an exception.
      Throw new ArgumentException()
    End If
      
    Return 0
  End Function

  ' Function FillPage
  '---------------------------
  Overloads Public Overridable Function FillPage(dataSet As dpAppointmentSummaryReportDataSet, startRow As Integer, maxRows As Integer) As Integer Implements IdpAppointmentSummaryReportDataAdapter.FillPage
        
    ' This works like the undated Fill, but only the requested page of the stored range is loaded.
    If Not fillDataParameters Is Nothing 
      ' Executes the main SQL statement		
      FillPage(dataSet, _
			System.DateTime.Parse(fillDataParameters(0).Value.ToString()), _
			System.DateTime.Parse(fillDataParameters(1).Value.ToString()), _
			startRow, maxRows)
    Else
      ' Not enough Params provided to build the Where clause, so throw an exception.
      Throw new ArgumentException()
    End If    

    Return 0
  End Function
  
  ' privated ExecuteSQL
  '--------------------
  Public Sub executePrivate(startRow As Integer, maxRows As Integer)

    ' WhereString used in fill
    m_WhereString = " WHERE " + filterString + "  (( T1.[AppointmentDate] >= ? and T1.[AppointmentDate] <= ?) or T1.[TypeID] = 1)"
    
    ' Select SQL statement to fetch data
    scmdbuf = "SELECT T1.[AppointmentGUID], T1.[ClientGUID], T1.[AppointmentStartTime], T1.[AppointmentEndTime], T1.[AppointmentItemGUID] AS AppointmentItemGUID, T5.[ItemDescription], T1.[AppointmentCancelled], T7.[Ethnicity], T6.[EthnicityGUID], T1.[PractitionerID] AS PractitionerID, T1.[LabelID] AS LabelID, T3.[Location], T1.[TypeID], T1.[AppointmentDate], T2.[CancellationReason], T6.[FriendlyClientID], T6.[PreferredName], T1.[CancellationReasonGUID], T6.[LastName], T6.[FirstName], T4.[UserLastName] AS PractitionerLastName, T4.[UserFirstname] AS PractitionerFirstName FROM (((((([Appointments] T1 LEFT JOIN [CancellationReason] T2 ON T2.[CancellationReasonGUID] = T1.[CancellationReasonGUID]) INNER JOIN [Locations] T3 ON T3.[LocationID] = T1.[LabelID]) INNER JOIN [Users] T4 ON T4.[UserID] = T1.[PractitionerID]) LEFT JOIN [Items] T5 ON T5.[ItemGUID] = T1.[AppointmentItemGUID]) INNER JOIN [Client] T6 ON T6.[ClientGUID] = T1.[ClientGUID]) LEFT JOIN [Ethnicity] T7 ON T7.[EthnicityGUID] = T6.[EthnicityGUID])" & m_WhereString & " " & orderString & "  "
    
      
    ' Create cmAppointmentsSelect2 Command  
    cmAppointmentsSelect2 = connDefault.GetNewCommand(scmdbuf, False)

		' Creates parameters the first time this method is invoked
    If cmAppointmentsSelect2.IDbCommand.Parameters.Count = 0
      ' The WHERE built above keeps rows whose AppointmentDate lies within the inclusive range. It
      ' also keeps every row with TypeID 1, whatever its date. Both conditions sit after the
      ' caller's filter text.
      cmAppointmentsSelect2.IDbCommand.Parameters.Add( New SqlCeParameter("StartDate", System.Data.SqlDbType.DateTime) )
      cmAppointmentsSelect2.IDbCommand.Parameters.Add( New SqlCeParameter("EndDate", System.Data.SqlDbType.DateTime) )
    End If
    
    ' executePrivate relies on connDefault, dpAppointmentSummaryReportSet, AV8StartDa and
    ' AV9EndDate having been set by Fill or FillPage. Called directly, it uses whatever those
    ' fields already hold.
    cmAppointmentsSelect2.SetParameterDateObject(0, AV8StartDa)
  	cmAppointmentsSelect2.SetParameterDateObject(1, AV9EndDate)
    
    ' NoRecordFound is added to this command's mask too. The loops below use only HasMoreRows to
    ' decide whether a row is available.
    cmAppointmentsSelect2.ErrorMask = cmAppointmentsSelect2.ErrorMask Or ErrorMask.NoRecordFound
    
    AppointmentsSelect2 = cmAppointmentsSelect2.FetchData()

    
    ' Skip rows before "StartRow"
    While (cmAppointmentsSelect2.HasMoreRows AndAlso startRow > 0)
      ' Skips leading rows. With startRow 20, twenty reads move past rows 1 to 20, so the first
      ' row copied is row 21. If the result has fewer rows, HasMoreRows turns false and nothing is
      ' copied.
      startRow -= 1
      cmAppointmentsSelect2.HasMoreRows = AppointmentsSelect2.Read()
    End While
    
    Dim rowCounter As Integer = 0
    
    ' rowCounter starts at 0 and counts up, so maxRows -1 never matches and every remaining row is
    ' read, while maxRows 0 reads none. With startRow 20 and maxRows 10, rows 21 to 30 are copied.
    While ( cmAppointmentsSelect2.HasMoreRows AndAlso (rowCounter <> maxRows))
    
      ' Read Columns
      m_ClientGUID = dsDefault.Db.GetGuidNE(AppointmentsSelect2, 1, m__ClientGUIDIsNull)
      ' Reader indexes follow the SELECT list: column 0, AppointmentGUID, is selected but never
      ' read, and index 1 is ClientGUID. Reordering the SELECT list means renumbering every one of
      ' these reads.
      m_AppointmentStartTime = dsDefault.Db.GetDateTime(AppointmentsSelect2, 2, m__AppointmentStartTimeIsNull)
      m_AppointmentEndTime = dsDefault.Db.GetDateTime(AppointmentsSelect2, 3, m__AppointmentEndTimeIsNull)
      m_AppointmentItemGUID = dsDefault.Db.GetGuid(AppointmentsSelect2, 4, m__AppointmentItemGUIDIsNull)
      m_ItemDescription = dsDefault.Db.GetStringNE(AppointmentsSelect2, 5, m__ItemDescriptionIsNull)
      m_AppointmentCancelled = dsDefault.Db.GetBoolean(AppointmentsSelect2, 6, m__AppointmentCancelledIsNull)
      m_Ethnicity = dsDefault.Db.GetString(AppointmentsSelect2, 7, m__EthnicityIsNull)
      m_EthnicityGUID = dsDefault.Db.GetGuidNE(AppointmentsSelect2, 8, m__EthnicityGUIDIsNull)
      m_PractitionerID = dsDefault.Db.GetInt32(AppointmentsSelect2, 9, m__PractitionerIDIsNull)
      m_LabelID = dsDefault.Db.GetInt32(AppointmentsSelect2, 10, m__LabelIDIsNull)
      m_Location = dsDefault.Db.GetString(AppointmentsSelect2, 11, m__LocationIsNull)
      m_TypeID = dsDefault.Db.GetInt32(AppointmentsSelect2, 12, m__TypeIDIsNull)
      m_AppointmentDate = dsDefault.Db.GetDateTime(AppointmentsSelect2, 13, m__AppointmentDateIsNull)
      m_CancellationReason = dsDefault.Db.GetString(AppointmentsSelect2, 14, m__CancellationReasonIsNull)
      m_FriendlyClientID = dsDefault.Db.GetString(AppointmentsSelect2, 15, m__FriendlyClientIDIsNull)
      m_PreferredName = dsDefault.Db.GetString(AppointmentsSelect2, 16, m__PreferredNameIsNull)
      m_CancellationReasonGUID = dsDefault.Db.GetGuidNE(AppointmentsSelect2, 17, m__CancellationReasonGUIDIsNull)
      ' Trailing spaces are trimmed from the client's last and first names only; practitioner
      ' names are kept as read.
      m_LastName = (dsDefault.Db.GetString(AppointmentsSelect2, 18, m__LastNameIsNull)).TrimEnd(" "c)
      m_FirstName = (dsDefault.Db.GetString(AppointmentsSelect2, 19, m__FirstNameIsNull)).TrimEnd(" "c)
      m_PractitionerLastName = dsDefault.Db.GetString(AppointmentsSelect2, 20, m__PractitionerLastNameIsNull)
      m_PractitionerFirstName = dsDefault.Db.GetString(AppointmentsSelect2, 21, m__PractitionerFirstNameIsNull)
      m_CancellationReason = dsDefault.Db.GetString(AppointmentsSelect2, 14, m__CancellationReasonIsNull)
      m_Location = dsDefault.Db.GetString(AppointmentsSelect2, 11, m__LocationIsNull)
      m_PractitionerLastName = dsDefault.Db.GetString(AppointmentsSelect2, 20, m__PractitionerLastNameIsNull)
      m_PractitionerFirstName = dsDefault.Db.GetString(AppointmentsSelect2, 21, m__PractitionerFirstNameIsNull)
      m_ItemDescription = dsDefault.Db.GetStringNE(AppointmentsSelect2, 5, m__ItemDescriptionIsNull)
      m_EthnicityGUID = dsDefault.Db.GetGuidNE(AppointmentsSelect2, 8, m__EthnicityGUIDIsNull)
      m_FriendlyClientID = dsDefault.Db.GetString(AppointmentsSelect2, 15, m__FriendlyClientIDIsNull)
      m_PreferredName = dsDefault.Db.GetString(AppointmentsSelect2, 16, m__PreferredNameIsNull)
      m_LastName = (dsDefault.Db.GetString(AppointmentsSelect2, 18, m__LastNameIsNull)).TrimEnd(" "c)
      m_FirstName = (dsDefault.Db.GetString(AppointmentsSelect2, 19, m__FirstNameIsNull)).TrimEnd(" "c)
      m_Ethnicity = dsDefault.Db.GetString(AppointmentsSelect2, 7, m__EthnicityIsNull)
  
      ' set the client_LastFirstName and the client_FirstLastName       
      m_ClientLastFirstName = ""
      m_ClientFirstLastName = ""
      m_PractitionerFullName = ""
      ' Client names are combined only when both parts are non-null. For example, LastName "Last
      ' " and FirstName "First" give "Last, First" here and "First Last" below; otherwise both
      ' stay "".
      If Not m__LastNameIsNull AndAlso Not m__FirstNameIsNull
        m_ClientLastFirstName = m_LastName + ", " + m_FirstName
      End If
      
      If Not m__FirstNameIsNull AndAlso Not m__LastNameIsNull
        m_ClientFirstLastName = m_FirstName + " " + m_LastName
      End If

      ' The practitioner's full name is first name, a space and last name, and stays "" if either
      ' part was null.
      If Not m__PractitionerFirstNameIsNull AndAlso Not m__PractitionerLastNameIsNull
        m_PractitionerFullName = m_PractitionerFirstName + " " + m_PractitionerLastName
      End If
      
      ' Creates a new row with the Appointments schema; it is not in the table until
      ' AddRowAppointments adds it.
      rowAppointments = dpAppointmentSummaryReportSet.Appointments.NewAppointmentsRow()
      
      ' IIf returns Object and evaluates both arguments. The null flag chooses DBNull so that the
      ' column reads as null instead of the type's default value.
      rowAppointments("ClientGUID") = IIf(m__ClientGUIDIsNull, Convert.DBNull, m_ClientGUID)
			rowAppointments("AppointmentStartTime") = IIf(m__AppointmentStartTimeIsNull, Convert.DBNull, m_AppointmentStartTime)
			rowAppointments("AppointmentEndTime") = IIf(m__AppointmentEndTimeIsNull, Convert.DBNull, m_AppointmentEndTime)
			rowAppointments("AppointmentItemGUID") = IIf(m__AppointmentItemGUIDIsNull, Convert.DBNull, m_AppointmentItemGUID)
			rowAppointments("ItemDescription") = IIf(m__ItemDescriptionIsNull, Convert.DBNull, m_ItemDescription)
			rowAppointments("AppointmentCancelled") = IIf(m__AppointmentCancelledIsNull, Convert.DBNull, m_AppointmentCancelled)
			rowAppointments("Ethnicity") = IIf(m__EthnicityIsNull, Convert.DBNull, m_Ethnicity)
			rowAppointments("EthnicityGUID") = IIf(m__EthnicityGUIDIsNull, Convert.DBNull, m_EthnicityGUID)
			rowAppointments("PractitionerID") = IIf(m__PractitionerIDIsNull, Convert.DBNull, m_PractitionerID)
			rowAppointments("LabelID") = IIf(m__LabelIDIsNull, Convert.DBNull, m_LabelID)
			rowAppointments("Location") = IIf(m__LocationIsNull, Convert.DBNull, m_Location)
			rowAppointments("TypeID") = IIf(m__TypeIDIsNull, Convert.DBNull, m_TypeID)
			rowAppointments("AppointmentDate") = IIf(m__AppointmentDateIsNull, Convert.DBNull, m_AppointmentDate)
			' The three composed names are assigned directly, so they hold "" rather than DBNull
			' when a part was missing.
			rowAppointments.PractitionerFullName = m_PractitionerFullName
			rowAppointments.ClientFirstLastName = m_ClientFirstLastName
			rowAppointments.ClientLastFirstName = m_ClientLastFirstName
			rowAppointments("CancellationReason") = IIf(m__CancellationReasonIsNull, Convert.DBNull, m_CancellationReason)
			rowAppointments("FriendlyClientID") = IIf(m__FriendlyClientIDIsNull, Convert.DBNull, m_FriendlyClientID)
      rowAppointments("PreferredName") = IIf(m__PreferredNameIsNull, Convert.DBNull, m_PreferredName)

      AddRowAppointments()

      ' Increases Rowcounter so that we can check if we are done filing.  
      rowCounter += 1

      ' Moves to the next row. A false result ends the loop even if maxRows has not been reached.
      cmAppointmentsSelect2.HasMoreRows = AppointmentsSelect2.Read()        
    End While
    
		' Closes AppointmentsSelect2 Reader
  	AppointmentsSelect2.Close()

    ' The store is disposed as soon as the reader is closed; the Finally blocks in Fill and
    ' FillPage call Cleanup again on the way out.
    Cleanup()	
  End Sub
	  
  ' Sub Cleanup
  '------------
  Protected Sub Cleanup()
    
		' Disposes the store created with the adapter. Every public dated fetch reaches this line
		' through a Finally block.
		dsDefault.Dispose()
 
  End Sub 

  Private Sub AddRowAppointments()
    dpAppointmentSummaryReportSet.Appointments.AddAppointmentsRow(rowAppointments)
    ' Accepting the change marks the row Unchanged, so the loaded rows do not appear as pending
    ' inserts.
    rowAppointments.AcceptChanges()
  End Sub 
	
  ' Property Filter
  '-----------------
  Property Filter() As String Implements IdpAppointmentSummaryReportDataAdapter.Filter
  Get
    Return filterCondition
  End Get
  
  Set
    filterCondition = Value
    ' The filter is converted once, when it is assigned; later fills and counts splice the
    ' converted text, not the raw condition.
    filterString = QueryHelper.AddFilterString(filterCondition)
  End Set
  End Property
  
  ' Sub Init_order_Appointments
  '----------------------------
  Private Sub Init_order_Appointments()
    ' An empty list makes GetOrderString return "".
    Order = New ArrayList()
  End Sub 

	Public Shared Function GetAttributeName(attributeValue As Attribute) As String
    ' Indexes attributeNames by the enum's ordinal. For example, Attribute.Location has ordinal 10
    ' and maps to "T3.[Location]".
    Return attributeNames(CType(attributeValue,Integer)) 
  End Function

  ''' <summary>
  ''' One sort key in the Order list. It keeps the enum value, the direction and the SQL column text
  ''' that GetOrderString writes out.
  ''' </summary>
  Public Class OrderAttribute
    Public OrderAttributeName As dpAppointmentSummaryReportDataAdapter.Attribute
    Public OrderAttributeAscending As Boolean
    Public OrderAttributeString As String

    Public Sub New(attributeName As dpAppointmentSummaryReportDataAdapter.Attribute, ascending As Boolean )
      Me.OrderAttributeName = attributeName
      Me.OrderAttributeAscending = ascending
      ' The column text is looked up once, at construction, from the shared attributeNames array.
      OrderAttributeString = attributeNames(CType(OrderAttributeName,Integer))
    End Sub

    Public Sub New(attributeName As dpAppointmentSummaryReportDataAdapter.Attribute)
      Me.OrderAttributeName = attributeName
      ' When no direction is given, the key sorts ascending.
      Me.OrderAttributeAscending = True
      OrderAttributeString = attributeNames(CType(OrderAttributeName,Integer))
    End Sub
  End Class

  ' The attributes listed in the enumeration should correspond to the columns 
  ' in the Business Object,
  ' and correspond to the appropriate columns in the the Business Object
  Public Enum Attribute
    ''' <summary>
    ''' The enum has 16 members in the same order as the 16 entries of attributeNames, because
    ''' GetAttributeName and OrderAttribute index that array by ordinal. Adding or moving a member
    ''' requires the same change to the array.
    ''' </summary>
    [ClientGUID] 
    [AppointmentStartTime] 
    [AppointmentEndTime] 
    [AppointmentItemGUID] 
    [ItemDescription] 
    [AppointmentCancelled] 
    [Ethnicity] 
    [EthnicityGUID] 
    [PractitionerID] 
    [LabelID] 
    [Location] 
    [TypeID] 
    [AppointmentDate] 
    [CancellationReason] 
    [FriendlyClientID] 
    [PreferredName] 
  End Enum 

  ' Sub Initialize
  '--------------
  ' Variables Initialization for fill method
  '
  Private Sub Initialize()
    ' Both resource managers are reloaded on every dated fill.
    resourceManager = Deklarit.Utils.ResourceManager.Instance
    resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())

    ' Variables Initialization
    AV8StartDa = DateTime.MinValue
    ' Every row buffer and flag is reset, so no value from an earlier fill carries into this one
    ' before the first row is read.
    AV9EndDate = DateTime.MinValue
    scmdbuf = ""
    m_WhereString = ""
    m_RecordCount = 0
    m__ClientGUIDIsNull = false
    m_ClientGUID = Guid.Empty
    m__AppointmentStartTimeIsNull = false
    m_AppointmentStartTime = DateTime.MinValue
    m__AppointmentEndTimeIsNull = false
    m_AppointmentEndTime = DateTime.MinValue
    m__AppointmentItemGUIDIsNull = false
    m_AppointmentItemGUID = Guid.Empty
    m__ItemDescriptionIsNull = false
    m_ItemDescription = ""
    m__AppointmentCancelledIsNull = false
    m_AppointmentCancelled = false
    m__EthnicityIsNull = false
    m_Ethnicity = ""
    m__EthnicityGUIDIsNull = false
    m_EthnicityGUID = Guid.Empty
    m__PractitionerIDIsNull = false
    m_PractitionerID = 0
    m__LabelIDIsNull = false
    m_LabelID = 0
    m__LocationIsNull = false
    m_Location = ""
    m__TypeIDIsNull = false
    m_TypeID = 0
    m__AppointmentDateIsNull = false
    m_AppointmentDate = DateTime.MinValue
    m__CancellationReasonIsNull = false
    m_CancellationReason = ""
    m__FriendlyClientIDIsNull = false
    m_FriendlyClientID = ""
    m__PreferredNameIsNull = false
    m_PreferredName = ""
    m__CancellationReasonGUIDIsNull = false
    m_CancellationReasonGUID = Guid.Empty
    m__LastNameIsNull = false
    m_LastName = ""
    m__FirstNameIsNull = false
    m_FirstName = ""
    m__PractitionerLastNameIsNull = false
    m_PractitionerLastName = ""
    m__PractitionerFirstNameIsNull = false
    m_PractitionerFirstName = ""
    m_ClientLastFirstName = ""
    m_ClientFirstLastName = ""
    m_PractitionerFullName = ""

    If Transaction is Nothing
      ' Uses the transaction stored in the thread's named data slot only when none was assigned.
      ' It stays assigned for later calls on this instance.
      Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
    End If 
  End Sub 


	' these variables are created to have an easy acces to values of the main table (could be better 
	'when accessing from outside on a fill by an operation in java style )
		
	' Variables for Table Appointments
	Private cmAppointmentsSelect1 As ReadWriteCommand
	''' <summary>
	''' The Select1 command and reader serve the count query, and the Select2 pair serves the main
	''' query. connDefault is set by each fetch path before either command is created.
	''' </summary>
	Private AppointmentsSelect1 As IDataReader
	Private cmAppointmentsSelect2 As ReadWriteCommand
	Private AppointmentsSelect2 As IDataReader
	Private connDefault As ReadWriteConnection


End Class

End Namespace
