' Reads, from a SQL Server CE database, the clients of one entry type who have appointments in an
' optional date range, and loads one Appointments row per distinct record into a typed dataset.
' Each row adds per-client figures: attended and cancelled counts, first and last appointment
' dates, age and total appointment quantity. Each typed fill calls Initialize, opens a connection
' and stores its arguments in the shared parameter array and the AV fields. It then runs a query
' builder that pages through the reader and, for every record, runs four single-value lookups on
' the same connection. The untyped IDataAdapter members lead into the typed overloads, and every
' call and every record rewrites the instance fields.
Option Strict Off
Option Explicit On

Imports System.Data
Imports System.Threading
Imports System.Configuration
Imports System.Resources
Imports System.Reflection
Imports Deklarit.Data
Imports Deklarit.Utils
Imports m = System.Math
Imports System.Data.SqlServerCe

Namespace MPBF.SQLCE
#Region "Data Adapter Class"
'------------------------------------------------------------------------------------------------------------
'-- Data adapter class                                                                                
'------------------------------------------------------------------------------------------------------------
Public Class dpClientExportDataAdapter
	Implements Global.vellaLix.MPBF.IdpClientExportDataAdapter1
	Implements System.Data.IDataAdapter
	Implements Global.vellaLix.MPBF.IdpClientExportDataAdapter

#Region "Class Data"
'------------------------------------------------------------------------------------------------------------
'-- Class data                                                                                
'------------------------------------------------------------------------------------------------------------

	' Private declarations
	Private dpClientExportSet As dpClientExportDataSet
	''' <summary>
	''' Transaction the connection is taken in. It is set through the Transaction property or, when
	''' still Nothing, loaded by Initialize from the thread's named data slot.
	''' </summary>
	Private daCurrentTransaction As IDbTransaction
	'--ServerVars
	Private filterCondition As String
	Private filterString As String
	Private filterStringCond As String
	'--End ServerVars

	Private orderString As String
	Private reverseOrderString As String
	''' <summary>
	''' Backing list for the Order property. It holds OrderAttribute items and starts empty from the
	''' constructor, and an empty list adds no ORDER BY clause.
	''' </summary>
	Private orderArray As ArrayList

	'--ParmVars
	Private AV8ClientE As Integer
	''' <summary>
	''' The entry type above and these two dates are the values the query builders write into the
	''' SQL text. Each fill sets them from its arguments, and a date left at CDate(Nothing), which
	''' is DateTime.MinValue, adds no bound.
	''' </summary>
	Private AV9StartDa As DateTime
	Private AV10EndDat As DateTime
	'--End ParmVars

	' Input parameters for fill
	Private fillDataParameters() As SqlCeParameter

	''' <summary>
	''' Row being built for the current reader record. AddRowAppointments adds this same object to
	''' the table, so it is given a fresh NewAppointmentsRow at the top of each pass.
	''' </summary>
	Private rowAppointments As dpClientExportDataSet.AppointmentsRow
	'-----------------------------------------------------------------

	Private scmdbuf As String
	'property variables
	'-----------------------------------------------------------------
	Private sWhereString As String
	Private dktmp_char1 As String
	''' <summary>
	''' Result of the last count query, returned by GetInternalRecordCount.
	''' </summary>
	Private m_RecordCount As Integer
	''' <summary>
	''' Per-record values: each column has a value field and, where the column can be null, a flag
	''' that the Db getters set. The row receives DBNull wherever a flag is True, and Initialize
	''' resets all of these before every fill.
	''' </summary>
	Private m__ClientGUIDIsNull As Boolean
	Private m_ClientGUID As Guid
	Private m__FirstNameIsNull As Boolean
	Private m_FirstName As String
	Private m__LastNameIsNull As Boolean
	Private m_LastName As String
	Private m__DateOfBirthIsNull As Boolean
	Private m_DateOfBirth As DateTime
	Private m__GenderIsNull As Boolean
	Private m_Gender As String
	Private m__MailingListIsNull As Boolean
	Private m_MailingList As Boolean
	Private m__ClientEntryTypeIDIsNull As Boolean
	Private m_ClientEntryTypeID As Integer
	Private m__ThirdPartyBillableGUIDIsNull As Boolean
	Private m_ThirdPartyBillableGUID As Guid
	Private m__DeceasedIsNull As Boolean
	Private m_Deceased As Boolean
	Private m__EthnicityIsNull As Boolean
	Private m_Ethnicity As String
	Private m__FriendlyClientIDIsNull As Boolean
	Private m_FriendlyClientID As String
	Private m__PreferredNameIsNull As Boolean
	Private m_PreferredName As String
	Private m_AppointmentsCancelled As Integer
	Private m_AppointmentsAttended As Integer
	Private m_AppointmentQty As Integer
	Private m__AppointmentsAttendedIsNull As Boolean
	Private m__AppointmentQtyOnLoadIsNull As Boolean
	Private m_AppointmentQtyOnLoad As Integer
	Private m_LastAppointmentDate As DateTime
	Private m_FirstAppointmentDate As DateTime
	Private m_ClientAge As Integer
	Private m_PractitionerFullName As String
	Private m__PractitionerFirstNameIsNull As Boolean
	Private m__PractitionerLastNameIsNull As Boolean
	Private m_PractitionerFirstName As String
	Private m_PractitionerLastName As String
	''' <summary>
	''' Scratch value for the first and last date lookups. Each lookup resets it to Nothing, so a
	''' client without a date yields DateTime.MinValue.
	''' </summary>
	Private X38Appoint As DateTime
	''' <summary>
	''' WHERE text of the last lookup query, rebuilt by every lookup call.
	''' </summary>
	Private m_WhereString As String
	''' <summary>
	''' Scratch count for the attended and cancelled lookups, reset to 0 at the start of each.
	''' </summary>
	Private Gx_cnt As Integer
	
	' Datastores
	Private dsDefault As New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

	' Resource mgr
	Private resourceManager As System.Resources.ResourceManager
	Private resourceManagerTables As System.Resources.ResourceManager

	
	
	' Connection objects for datastores
	Private connDefault As ReadWriteConnection

	' Command and reader objects
	Private cmAppointmentsSelect1 As ReadWriteCommand
	''' <summary>
	''' Each command is paired with the reader it fetched: 1 counts, 2 is the main listing, 3 and 4
	''' find the first and last dates, 5 and 6 count attended and cancelled appointments.
	''' </summary>
	Private AppointmentsSelect1 As IDataReader
	Private cmAppointmentsSelect2 As ReadWriteCommand
	Private AppointmentsSelect2 As IDataReader
	Private cmAppointmentsSelect3 As ReadWriteCommand
	Private AppointmentsSelect3 As IDataReader
	Private cmAppointmentsSelect4 As ReadWriteCommand
	Private AppointmentsSelect4 As IDataReader
	Private cmAppointmentsSelect5 As ReadWriteCommand
	Private AppointmentsSelect5 As IDataReader
	Private cmAppointmentsSelect6 As ReadWriteCommand
	Private AppointmentsSelect6 As IDataReader
#End Region

#Region "Global Functions"
'------------------------------------------------------------------------------------------------------------
'-- Global functions                                                                                
'------------------------------------------------------------------------------------------------------------


#Region "Constructor" '-Constructor-----------------------------------------------------------------------
'#####################################################################
'# Class Constructor                                                
'#####################################################################
	Public Sub New()
		MyBase.New()

		' Initialize the orderArray
		Init_order_Appointments()

		' Set order string and reverse order string
		orderString = GetOrderString(Order, True)
		' Built here so both strings hold valid text before any fill. Every fill rebuilds them
		' from Order, so changes to Order after construction apply on the next fill.
		reverseOrderString = GetOrderString(Order, False)
	End Sub
#End Region

#Region "Public_Methods" '-Public Methods------------------------------------------------------------------

	''' <summary>
	''' Fills the whole result without paging through executePrivate_override, which joins Users on
	''' the client's ClientPractitionerID instead of the appointment's PractitionerID and leaves
	''' FriendlyClientID and PreferredName unset. Otherwise it runs the same steps as the typed
	''' Fill.
	''' </summary>
	Public Overloads Function FillReport(ByVal dataSet As dpClientExportDataSet, _
																				ByVal clientEntryTypeID As Integer, _
																				ByVal startDate As DateTime, _
																				ByVal endDate As DateTime) As Integer Implements IdpClientExportDataAdapter1.FillReport
		' Resets every per-record field and picks up a thread transaction before the connection is
		' opened below.
		Call Initialize()

		' Create all connection objects
		Try
			' Gets the default datastore's connection within the current transaction. Every query
			' of this fill runs on it, the per-client lookups included.
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

			' Initialize incoming data container
			Me.dpClientExportSet = dataSet

			' Use the input parameters to set the fill parameters.

			Call SetFillParameters(clientEntryTypeID, startDate, endDate)


			' No server-side procedures so just assign input params
			' with Userexit parameters if provided
			AV8ClientE = clientEntryTypeID
			' The builders compare these against CDate(Nothing) and write them into the text.
			' fillDataParameters keeps the dates as passed, without ResetTime.
			AV9StartDa = DateTimeUtil.ResetTime(startDate)
			AV10EndDat = DateTimeUtil.ResetTime(endDate)

			' Set order string and reverse order string
			orderString = GetOrderString(Order, True)
			' Rebuilt here so that an Order list assigned since construction is applied.
			reverseOrderString = GetOrderString(Order, False)

			' Call the main subroutine
			' 0 and -1 mean start at the first row with no row limit.
			executePrivate_override(0, -1)
		Finally
			' Runs even when the query fails, disposing the datastore; on success the query
			' builder has already called Cleanup once.
			Call Cleanup()
		End Try
		' The result is 0, not the number of rows added; GetRecordCount or the table's row count
		' gives the size.
		Return (0)
	End Function

	''' <summary>
	''' Builds and runs the listing query, skips startRow records, then turns up to maxRows records
	''' into Appointments rows. The practitioner name is built in SQL as first name, space, last
	''' name at ordinal 10, and AppointmentQtyOnLoad is at ordinal 11.
	''' </summary>
	Public Sub executePrivate_override(ByVal startRow As Integer, ByVal maxRows As Integer)

		' Create database command and data reader

		scmdbuf = "SELECT DISTINCT   " & "T1.ClientGUID, T3.FirstName, T3.LastName, T3.DateOfBirth, " & _
							"T3.Gender, T3.MailingList, T3.ClientEntryTypeID, T3.ThirdPartyBillableGUID, " & _
							"T3.Deceased, T4.Ethnicity, " & _
							" T2.UserFirstname + ' ' + T2.UserLastName AS PractitionerFullName, T3.AppointmentQtyOnLoad " & _
							"FROM  Appointments AS T1 " & _
							"INNER JOIN Client AS T3 ON T3.ClientGUID = T1.ClientGUID " & _
							"INNER JOIN Users AS T2 ON T3.ClientPractitionerID = T2.UserID " & _
							"LEFT OUTER JOIN Ethnicity AS T4 ON T4.EthnicityGUID = T3.EthnicityGUID "
		' The entry type is written into the text as a literal, not bound. This condition is
		' always present, so the optional conditions that follow begin with ' and'.
		scmdbuf = scmdbuf & " WHERE (T3.[ClientEntryTypeID] = " & Deklarit.Utils.StringUtil.Str(AV8ClientE, 5, 0) & ")"
		' Reset because the field is shared with the count query and with earlier fills.
		sWhereString = ""
		' A start bound is added only when the parameter has a value and the date is not
		' DateTime.MinValue. Dates up to and including 1 Jan 1753, the earliest SQL Server
		' datetime, are replaced by that date, so 1 Jan 1700 becomes '>= convert( DATETIME,
		' '17530101', 112 )', where style 112 reads yyyymmdd.
		If fillDataParameters(1).Value IsNot Nothing AndAlso AV9StartDa <> CDate(Nothing) Then
			sWhereString = sWhereString & " and (T1.[AppointmentDate] >= " & IIf(AV9StartDa > DateTimeUtil.YMDToD(1753, 1, 1), "'" & DateTimeUtil.DToC(AV9StartDa, 0) & "'", "convert( DATETIME, '17530101', 112 )") & ")"
		End If
		' Same rule for the end bound, using <=. With both dates given, the range includes both of
		' its ends.
		If fillDataParameters(2).Value IsNot Nothing AndAlso AV10EndDat <> CDate(Nothing) Then
			sWhereString = sWhereString & " and (T1.[AppointmentDate] <= " & IIf(AV10EndDat > DateTimeUtil.YMDToD(1753, 1, 1), "'" & DateTimeUtil.DToC(AV10EndDat, 0) & "'", "convert( DATETIME, '17530101', 112 )") & ")"
		End If
		scmdbuf = scmdbuf & sWhereString
		' An empty Order leaves the text as it is. Otherwise the ORDER BY from GetOrderString goes
		' after the WHERE conditions, and that text already begins with a space.
		If orderString.TrimEnd(" "c) <> "".TrimEnd(" "c) Then
			scmdbuf = scmdbuf & orderString
		End If

		' The command text must be complete here, because the lookups inside the loop overwrite
		' scmdbuf.
		cmAppointmentsSelect2 = connDefault.GetNewCommand(scmdbuf, False)
		' ORs the Fetch flag into the command's error mask, keeping any flags already set.
		cmAppointmentsSelect2.ErrorMask = cmAppointmentsSelect2.ErrorMask Or ErrorMask.Fetch
		' The reader comes back on its first record, with HasMoreRows telling whether one exists;
		' the loops below read values before they call Read.
		AppointmentsSelect2 = cmAppointmentsSelect2.FetchData

		' Set startRow

		Do While cmAppointmentsSelect2.HasMoreRows AndAlso startRow > 0
			' Skips startRow records. For example, startRow 20 leaves the reader on the 21st
			' record, or the loop stops early with HasMoreRows False and the page is empty.
			startRow = startRow - 1
			cmAppointmentsSelect2.HasMoreRows = AppointmentsSelect2.Read
		Loop

		' Fill the page
		Dim iFillCount = 0
		' maxRows -1 never equals the count, which starts at 0 and only rises, so every remaining
		' record is taken; maxRows 0 takes none. For example, startRow 20 with maxRows 10 fills
		' records 21 to 30.
		Do While cmAppointmentsSelect2.HasMoreRows
			If iFillCount = maxRows Then Exit Do
			' The Db getters return the column value and report a null through the flag passed
			' with them. The row assignments below choose DBNull from those flags.
			Me.m_ClientGUID = dsDefault.Db.GetGuidNE(AppointmentsSelect2, 0, Me.m__ClientGUIDIsNull)
			' First and last names lose trailing spaces; gender and ethnicity are kept as read.
			Me.m_FirstName = dsDefault.Db.GetString(AppointmentsSelect2, 1, Me.m__FirstNameIsNull).TrimEnd(New Char() {" "c})
			Me.m_LastName = dsDefault.Db.GetString(AppointmentsSelect2, 2, Me.m__LastNameIsNull).TrimEnd(New Char() {" "c})
			Me.m_DateOfBirth = dsDefault.Db.GetDateTime(AppointmentsSelect2, 3, Me.m__DateOfBirthIsNull)
			Me.m_Gender = dsDefault.Db.GetString(AppointmentsSelect2, 4, Me.m__GenderIsNull)
			Me.m_MailingList = dsDefault.Db.GetBoolean(AppointmentsSelect2, 5, Me.m__MailingListIsNull)
			Me.m_ClientEntryTypeID = dsDefault.Db.GetInt32(AppointmentsSelect2, 6, Me.m__ClientEntryTypeIDIsNull)
			Me.m_ThirdPartyBillableGUID = dsDefault.Db.GetGuid(AppointmentsSelect2, 7, Me.m__ThirdPartyBillableGUIDIsNull)
			Me.m_Deceased = dsDefault.Db.GetBoolean(AppointmentsSelect2, 8, Me.m__DeceasedIsNull)
			Me.m_Ethnicity = dsDefault.Db.GetString(AppointmentsSelect2, 9, Me.m__EthnicityIsNull)
			Me.m_FirstName = dsDefault.Db.GetString(AppointmentsSelect2, 1, Me.m__FirstNameIsNull).TrimEnd(New Char() {" "c})
			Me.m_LastName = dsDefault.Db.GetString(AppointmentsSelect2, 2, Me.m__LastNameIsNull).TrimEnd(New Char() {" "c})
			Me.m_DateOfBirth = dsDefault.Db.GetDateTime(AppointmentsSelect2, 3, Me.m__DateOfBirthIsNull)
			Me.m_Gender = dsDefault.Db.GetString(AppointmentsSelect2, 4, Me.m__GenderIsNull)
			Me.m_MailingList = dsDefault.Db.GetBoolean(AppointmentsSelect2, 5, Me.m__MailingListIsNull)
			Me.m_ClientEntryTypeID = dsDefault.Db.GetInt32(AppointmentsSelect2, 6, Me.m__ClientEntryTypeIDIsNull)
			Me.m_ThirdPartyBillableGUID = dsDefault.Db.GetGuid(AppointmentsSelect2, 7, Me.m__ThirdPartyBillableGUIDIsNull)
			Me.m_Deceased = dsDefault.Db.GetBoolean(AppointmentsSelect2, 8, Me.m__DeceasedIsNull)
			Me.m_Ethnicity = dsDefault.Db.GetString(AppointmentsSelect2, 9, Me.m__EthnicityIsNull)
			' Each lookup runs its own query on the same connection while this reader is still
			' open. It covers all of the client's appointments, not only those inside the date
			' range or entry type.
			Me.m_AppointmentsCancelled = GetAppointmentsCancelled0(m_ClientGUID)
			Me.m_AppointmentsAttended = GetAppointmentsAttended0(m_ClientGUID)
			' Read without a null flag, so m__AppointmentQtyOnLoadIsNull keeps the False set by
			' Initialize.
			Me.m_AppointmentQtyOnLoad = dsDefault.Db.GetInt32(AppointmentsSelect2, 11)
			' Both flags stay False after Initialize, so the total is taken for each record: for
			' example, 4 attended plus 3 on load gives 7.
			If Not Me.m__AppointmentsAttendedIsNull AndAlso Not Me.m__AppointmentQtyOnLoadIsNull Then
				Me.m_AppointmentQty = Me.m_AppointmentsAttended + Me.m_AppointmentQtyOnLoad
			End If
			' Both dates cover the client's whole appointment history, so they can fall outside
			' the requested range.
			Me.m_LastAppointmentDate = GetLastAppointmentDate0(m_ClientGUID)
			Me.m_FirstAppointmentDate = GetFirstAppointmentDate0(m_ClientGUID)
			' Age is measured against the current clock, so the same data can export different
			' ages on different days. Without a birth date the age is Nothing, which stores 0.
			If Not Me.m__DateOfBirthIsNull Then
				Me.m_ClientAge = DateTimeUtil.Age(Me.m_DateOfBirth, Date.Now)
			Else
				Me.m_ClientAge = Nothing
			End If
			' Ordinal 10 is the practitioner name built in SQL; its null state is reported through
			' the first-name flag.
			Me.m_PractitionerFullName = dsDefault.Db.GetString(AppointmentsSelect2, 10, Me.m__PractitionerFirstNameIsNull)
			' Add a row to the class level DataSet

			rowAppointments = dpClientExportSet.Appointments.NewAppointmentsRow
			' Nullable columns are set through the indexer with DBNull when their flag is True.
			' The computed columns below are set through typed properties from the values worked
			' out above.
			rowAppointments("ClientGUID") = IIf(m__ClientGUIDIsNull, DBNull.Value, CObj(m_ClientGUID))
			rowAppointments("FirstName") = IIf(m__FirstNameIsNull, DBNull.Value, CObj(m_FirstName))
			rowAppointments("LastName") = IIf(m__LastNameIsNull, DBNull.Value, CObj(m_LastName))
			rowAppointments("DateOfBirth") = IIf(m__DateOfBirthIsNull, DBNull.Value, CObj(m_DateOfBirth))
			rowAppointments("Gender") = IIf(m__GenderIsNull, DBNull.Value, CObj(m_Gender))
			rowAppointments.ClientAge = m_ClientAge
			rowAppointments.FirstAppointmentDate = m_FirstAppointmentDate
			rowAppointments.LastAppointmentDate = m_LastAppointmentDate
			rowAppointments.AppointmentQty = m_AppointmentQty
			rowAppointments("MailingList") = IIf(m__MailingListIsNull, DBNull.Value, CObj(m_MailingList))
			rowAppointments("ClientEntryTypeID") = IIf(m__ClientEntryTypeIDIsNull, DBNull.Value, CObj(m_ClientEntryTypeID))
			rowAppointments("ThirdPartyBillableGUID") = IIf(m__ThirdPartyBillableGUIDIsNull, DBNull.Value, CObj(m_ThirdPartyBillableGUID))
			rowAppointments("Deceased") = IIf(m__DeceasedIsNull, DBNull.Value, CObj(m_Deceased))
			rowAppointments("Ethnicity") = IIf(m__EthnicityIsNull, DBNull.Value, CObj(m_Ethnicity))
			rowAppointments.PractitionerFullName = m_PractitionerFullName
			rowAppointments.AppointmentsCancelled = m_AppointmentsCancelled
			
			' Adds the row and accepts it, so the table shows no pending changes after the fill.
			Call AddRowAppointments()
			iFillCount = iFillCount + 1
			' Moves to the next record; False ends the loop.
			cmAppointmentsSelect2.HasMoreRows = AppointmentsSelect2.Read
		Loop

		' Close object
		AppointmentsSelect2.Close()

		' Call procedure to cleanup data structures
		Call Cleanup()

	End Sub

'------------------------------------------------------------------------------------------------------
'attributeNames
'------------------------------------------------------------------------------------------------------
	Private Shared attributeNames() As String = {"T1.[ClientGUID]", "T3.[FirstName]", _
				"T3.[LastName]", "T3.[DateOfBirth]", "T3.[Gender]", "T3.[MailingList]", _
				"T3.[ClientEntryTypeID]", "T3.[ThirdPartyBillableGUID]", "T3.[Deceased]", _
				"T4.[Ethnicity]", "T3.[FriendlyClientID]", "T3.[PreferredName]"}

#End Region

'-- Implemented interface functions                                                                                
#Region "IDataAdapter Interface Functions"

#Region "IDataAdapter"
'#############################################################
'# Property MissingMappingAction
'#############################################################
	Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
		Get
			' The setter ignores its value, so the property always reads Passthrough.
			Return System.Data.MissingMappingAction.Passthrough
		End Get
		Set(ByVal Value As System.Data.MissingMappingAction)
		End Set
	End Property

	'#############################################################
	'# Property MissingSchemaAction
	'#############################################################
	Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
		Get
			' Fixed at Ignore in the same way; assigned values are dropped.
			Return System.Data.MissingSchemaAction.Ignore
		End Get
		Set(ByVal Value As System.Data.MissingSchemaAction)
		End Set
	End Property

	'#############################################################
	'# Property TableMappings
	'#############################################################
	Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
		Get
			' A new empty collection on each call, so mappings added to it are lost.
			TableMappings = New System.Data.Common.DataTableMappingCollection()
		End Get
	End Property

	'##########################################################################
	'# Function FillSchema
	'##########################################################################
	Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema

		' Returns the tables the set already has, unchanged. schemaType is not used, and a set
		' with no tables gives a zero-length array, bound -1.
		Dim dt(dataSet.Tables.Count - 1) As DataTable
		dataSet.Tables.CopyTo(dt, 0)
		Return dt
	End Function

	'###################################################################
	'# Function Update
	'###################################################################
	Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
		' Saving is not supported; every call throws.
		Throw New System.InvalidOperationException
	End Function

	'##########################################################################
	'# Function GetFillParameters
	'##########################################################################
	Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters

		' Created once and then reused, so the same parameter objects carry values between calls.
		' Callers may set Value on them before the parameterless Fill or FillPage.
		If fillDataParameters Is Nothing Then

			Dim parmClientEntryTypeID As New SqlCeParameter("ClientEntryTypeID", System.Data.SqlDbType.Int)
			Dim parmStartDate As New SqlCeParameter("StartDate", System.Data.SqlDbType.DateTime)
			Dim parmEndDate As New SqlCeParameter("EndDate", System.Data.SqlDbType.DateTime)
			' The order is fixed: 0 is the entry type, 1 the start date and 2 the end date.
			' SetFillParameters, the query builders and the replaying overloads all index them
			' this way.
			fillDataParameters = New SqlCeParameter() {parmClientEntryTypeID, parmStartDate, parmEndDate}
		End If
		Return fillDataParameters
	End Function

	''' <summary>
	''' The parameter array is created on the first call, and every call stores its values. The
	''' query builders read fillDataParameters(1) and (2), so this must run before any query is built.
	''' </summary>
	Private Sub SetFillParameters(ByVal clientEntryTypeID As Integer, _
	ByVal startDate As DateTime, _
	ByVal endDate As DateTime)

		If fillDataParameters Is Nothing Then
			GetFillParameters()
		End If
		fillDataParameters(0).Value = clientEntryTypeID
		fillDataParameters(1).Value = startDate
		fillDataParameters(2).Value = endDate
	End Sub

#End Region

#End Region

#Region "IdpClientExportDataAdapter Interface Functions"

#Region "IdpClientExportDataAdapter"

	''' <summary>
	''' Counts the records a fill with the same arguments would list, without paging. It does not
	''' call Initialize, so the Transaction stays whatever was set before, and Cleanup disposes the
	''' datastore whether or not the count succeeds.
	''' </summary>
	Public Overridable Function GetRecordCount(ByVal clientEntryTypeID As Integer, _
	ByVal startDate As DateTime, _
	ByVal endDate As DateTime) As Integer Implements IdpClientExportDataAdapter.GetRecordCount

		Try
			' Retrieving record count. Need to setup the parameters

			SetFillParameters(clientEntryTypeID, startDate, endDate)
			Return (GetInternalRecordCount(clientEntryTypeID, startDate, endDate))

		Finally
			Call Cleanup()
		End Try
	End Function

	''' <summary>
	''' Wraps the DISTINCT listing as a derived table named QX and counts its rows on the default
	''' connection.
	''' </summary>
	Private Function GetInternalRecordCount(ByVal clientEntryTypeID As Integer, _
	ByVal startDate As DateTime, _
	ByVal endDate As DateTime) As Integer

		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

		' The distinct list here holds the client and practitioner columns, so each client is counted
		' once per practitioner, as in the rows a fill returns.
		scmdbuf = "SELECT COUNT(*) FROM (SELECT DISTINCT " & "T1.[ClientGUID], T3.[FirstName], T3.[LastName], T3.[DateOfBirth], " & _
		"T3.[Gender], T3.[MailingList], T3.[ClientEntryTypeID], T3.[ThirdPartyBillableGUID], " & _
		"T3.[Deceased], T4.[Ethnicity], T3.[FriendlyClientID], T3.[PreferredName], " & _
		"T3.[EthnicityGUID], T3.[AppointmentQtyOnLoad], T2.[UserFirstname], T2.[UserLastName]" & _
		" FROM ((([Appointments] T1 INNER JOIN [Users] T2 ON T2.[UserID] = T1.[PractitionerID])" & _
		" INNER JOIN [Client] T3 ON T3.[ClientGUID] = T1.[ClientGUID]) LEFT JOIN" & _
		" [Ethnicity] T4 ON T4.[EthnicityGUID] = T3.[EthnicityGUID])"

		' Builds the conditions from the arguments as given, not from the AV fields that the fills
		' pass through ResetTime.
		scmdbuf = scmdbuf & " WHERE (T3.[ClientEntryTypeID] = " & Deklarit.Utils.StringUtil.Str(clientEntryTypeID, 5, 0) & ")"
		sWhereString = ""
		' The same skip rules as the fills apply: a startDate of DateTime.MinValue together with
		' an end date gives only the <= condition.
		If fillDataParameters(1).Value IsNot Nothing AndAlso startDate <> CDate(Nothing) Then
			sWhereString = sWhereString & " and (T1.[AppointmentDate] >= " & IIf(startDate > DateTimeUtil.YMDToD(1753, 1, 1), "'" & DateTimeUtil.DToC(startDate, 0) & "'", "convert( DATETIME, '17530101', 112 )") & ")"
		End If
		If fillDataParameters(2).Value IsNot Nothing AndAlso endDate <> CDate(Nothing) Then
			sWhereString = sWhereString & " and (T1.[AppointmentDate] <= " & IIf(endDate > DateTimeUtil.YMDToD(1753, 1, 1), "'" & DateTimeUtil.DToC(endDate, 0) & "'", "convert( DATETIME, '17530101', 112 )") & ")"
		End If
		scmdbuf = scmdbuf & sWhereString
		scmdbuf = scmdbuf & ") AS QX"

		cmAppointmentsSelect1 = connDefault.GetNewCommand(scmdbuf, False)
		cmAppointmentsSelect1.ErrorMask = cmAppointmentsSelect1.ErrorMask Or ErrorMask.Fetch
		AppointmentsSelect1 = cmAppointmentsSelect1.FetchData

		' Return the total row count
		If AppointmentsSelect1.IsDBNull(0) Then
			m_RecordCount = 0
		Else
			m_RecordCount = AppointmentsSelect1.GetInt32(0)
		End If

		' Close object
		AppointmentsSelect1.Close()

		Return m_RecordCount

	End Function

	''' <summary>
	''' A DataSet of another type gives Nothing here and is filled through a new typed set. Because
	''' the field is typed dpClientExportDataSet, the call below binds to the typed Fill overload
	''' and does not recurse into this one.
	''' </summary>
	Public Overridable Overloads Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IdpClientExportDataAdapter.Fill
		If dataSet Is Nothing Then
			Throw New System.ArgumentNullException("dataSet")
		End If
		' The typed field is replaced by the cast result, which is Nothing for other DataSet
		' types.
		dpClientExportSet = TryCast(dataSet, dpClientExportDataSet)

		If dpClientExportSet IsNot Nothing Then
			Return (Fill(dpClientExportSet))
		End If

		dpClientExportSet = New dpClientExportDataSet

		' Ignore the integer returned
		Call Fill(dpClientExportSet)

		' Copies the typed set's rows into the caller's set. The result is 0 on this path, as it
		' is from the typed overloads.
		dataSet.Merge(dpClientExportSet)
		Return (0)
	End Function

	''' <summary>
	''' The same cast and overload binding apply here, reaching the typed FillPage.
	''' </summary>
	Public Overridable Overloads Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpClientExportDataAdapter.FillPage
		' A Nothing dataSet is not checked here: the typed fill runs into a new set, and the Merge
		' below then throws NullReferenceException.
		dpClientExportSet = TryCast(dataSet, dpClientExportDataSet)

		If dpClientExportSet IsNot Nothing Then
			Return (FillPage(dpClientExportSet, startRow, maxRows))
		End If

		dpClientExportSet = New dpClientExportDataSet

		' Ignore the integer returned
		Call FillPage(dpClientExportSet, startRow, maxRows)

		dataSet.Merge(dpClientExportSet)
		Return (0)
	End Function

	''' <summary>
	''' Replays the stored parameter values. fillDataParameters must already exist from
	''' GetFillParameters or an earlier fill or count, otherwise ArgumentException is thrown. Each
	''' Value is turned to text and parsed back, so a Value still Nothing after GetFillParameters
	''' throws NullReferenceException.
	''' </summary>
	Public Overridable Overloads Function Fill(ByVal dataSet As dpClientExportDataSet) As Integer Implements IdpClientExportDataAdapter.Fill
		If fillDataParameters IsNot Nothing Then
			Fill(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString()), DateTime.Parse(fillDataParameters(1).Value.ToString()), DateTime.Parse(fillDataParameters(2).Value.ToString()))
		Else
			Throw New System.ArgumentException
		End If
		Return (0)
	End Function

	''' <summary>
	''' Same replay for paging; startRow and maxRows go on to the six-argument FillPage.
	''' </summary>
	Public Overridable Overloads Function FillPage(ByVal dataSet As dpClientExportDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpClientExportDataAdapter.FillPage
		If fillDataParameters IsNot Nothing Then
			FillPage(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString()), DateTime.Parse(fillDataParameters(1).Value.ToString()), DateTime.Parse(fillDataParameters(2).Value.ToString()), startRow, maxRows)
		Else
			Throw New System.ArgumentException
		End If
		Return (0)
	End Function

#End Region

#End Region

#Region "Server-Side Procedure" '-----------------------------------------------------------------------
''' <summary>
''' Fills every matching record through executePrivate, which takes the practitioner from the
''' appointment. Apart from that builder, the steps match FillReport.
''' </summary>
Public Overridable Overloads Function Fill(ByVal dataSet As dpClientExportDataSet, _
																		ByVal clientEntryTypeID As Integer, _
																		ByVal startDate As DateTime, _
																		ByVal endDate As DateTime) As Integer Implements IdpClientExportDataAdapter.Fill
	Call Initialize()

	' Create all connection objects
	Try
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

		' Initialize incoming data container
		Me.dpClientExportSet = dataSet

		' Use the input parameters to set the fill parameters.

		Call SetFillParameters(clientEntryTypeID, startDate, endDate)


		' No server-side procedures so just assign input params
		' with Userexit parameters if provided
		AV8ClientE = clientEntryTypeID
		AV9StartDa = DateTimeUtil.ResetTime(startDate)
		AV10EndDat = DateTimeUtil.ResetTime(endDate)

		' Set order string and reverse order string
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)

		' Call the main subroutine
		executePrivate(0, -1)
	Finally
		Call Cleanup()
	End Try
	Return (0)

End Function

''' <summary>
''' Same steps as the typed Fill, with the caller's startRow and maxRows. Paging that stays
''' consistent across calls needs an Order list, since SQL gives no row order without ORDER BY.
''' </summary>
Public Overridable Overloads Function FillPage(ByVal dataSet As dpClientExportDataSet, _
																				ByVal clientEntryTypeID As Integer, _
																				ByVal startDate As DateTime, _
																				ByVal endDate As DateTime, _
																				ByVal startRow As Integer, _
																				ByVal maxRows As Integer) As Integer Implements IdpClientExportDataAdapter.FillPage
	Call Initialize()

	' Create all connection objects
	Try
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

		' Initialize incoming data container
		Me.dpClientExportSet = dataSet

		' Use the input parameters to set the fill parameters.

		Call SetFillParameters(clientEntryTypeID, startDate, endDate)


		' No server-side procedures so just assign input params
		' with Userexit parameters if provided
		AV8ClientE = clientEntryTypeID
		AV9StartDa = DateTimeUtil.ResetTime(startDate)
		AV10EndDat = DateTimeUtil.ResetTime(endDate)

		' Set order string and reverse order string
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)

		' Call the main subroutine
		executePrivate(startRow, maxRows)
	Finally
		Call Cleanup()
	End Try

	Return (0)

End Function

	''' <summary>
	''' This query joins Users on the appointment's PractitionerID and selects FriendlyClientID and
	''' PreferredName at ordinals 10 and 11, that practitioner's first and last name at 13 and 14.
	''' DISTINCT collapses a client's many appointments in the range into one row per practitioner.
	''' </summary>
	Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)

		' Create database command and data reader

		scmdbuf = "SELECT DISTINCT " & "T1.[ClientGUID], T3.[FirstName], T3.[LastName], T3.[DateOfBirth], " & _
							"T3.[Gender], T3.[MailingList], T3.[ClientEntryTypeID], T3.[ThirdPartyBillableGUID], " & _
							"T3.[Deceased], T4.[Ethnicity], T3.[FriendlyClientID], T3.[PreferredName], T3.[AppointmentQtyOnLoad], T2.[UserFirstname], T2.[UserLastName] " & _
							"FROM ((([Appointments] T1 INNER JOIN [Users] T2 ON T2.[UserID] = T1.[PractitionerID]) " & _
							"INNER JOIN [Client] T3 ON T3.[ClientGUID] = T1.[ClientGUID]) " & _
							"LEFT JOIN [Ethnicity] T4 ON T4.[EthnicityGUID] = T3.[EthnicityGUID])"

		' The WHERE text is built exactly as in executePrivate_override, so a filter change must
		' be made in both builders and in GetInternalRecordCount to keep counts and pages in step.
		scmdbuf = scmdbuf & " WHERE (T3.[ClientEntryTypeID] = " & Deklarit.Utils.StringUtil.Str(AV8ClientE, 5, 0) & ")"
		sWhereString = ""
		If fillDataParameters(1).Value IsNot Nothing AndAlso AV9StartDa <> CDate(Nothing) Then
			sWhereString = sWhereString & " and (T1.[AppointmentDate] >= " & IIf(AV9StartDa > DateTimeUtil.YMDToD(1753, 1, 1), "'" & DateTimeUtil.DToC(AV9StartDa, 0) & "'", "convert( DATETIME, '17530101', 112 )") & ")"
		End If
		If fillDataParameters(2).Value IsNot Nothing AndAlso AV10EndDat <> CDate(Nothing) Then
			sWhereString = sWhereString & " and (T1.[AppointmentDate] <= " & IIf(AV10EndDat > DateTimeUtil.YMDToD(1753, 1, 1), "'" & DateTimeUtil.DToC(AV10EndDat, 0) & "'", "convert( DATETIME, '17530101', 112 )") & ")"
		End If
		scmdbuf = scmdbuf & sWhereString
		' Every column named in attributeNames appears in this select list, which a DISTINCT query
		' needs for its ORDER BY terms.
		If orderString.TrimEnd(" "c) <> "".TrimEnd(" "c) Then
			scmdbuf = scmdbuf & orderString
		End If
		' Built from scmdbuf before the lookups in the loop reuse that buffer.
		cmAppointmentsSelect2 = connDefault.GetNewCommand(scmdbuf, False)
		cmAppointmentsSelect2.ErrorMask = cmAppointmentsSelect2.ErrorMask Or ErrorMask.Fetch
		AppointmentsSelect2 = cmAppointmentsSelect2.FetchData

		' Set startRow

		Do While cmAppointmentsSelect2.HasMoreRows AndAlso startRow > 0
			' Skips startRow records in the same way as the report variant; the page loop that
			' follows applies the same maxRows rule.
			startRow = startRow - 1
			cmAppointmentsSelect2.HasMoreRows = AppointmentsSelect2.Read
		Loop

		' Fill the page
		Dim iFillCount = 0
		Do While cmAppointmentsSelect2.HasMoreRows
			If iFillCount = maxRows Then Exit Do
			Me.m_ClientGUID = dsDefault.Db.GetGuidNE(AppointmentsSelect2, 0, Me.m__ClientGUIDIsNull)
			Me.m_FirstName = dsDefault.Db.GetString(AppointmentsSelect2, 1, Me.m__FirstNameIsNull).TrimEnd(New Char() {" "c})
			Me.m_LastName = dsDefault.Db.GetString(AppointmentsSelect2, 2, Me.m__LastNameIsNull).TrimEnd(New Char() {" "c})
			Me.m_DateOfBirth = dsDefault.Db.GetDateTime(AppointmentsSelect2, 3, Me.m__DateOfBirthIsNull)
			Me.m_Gender = dsDefault.Db.GetString(AppointmentsSelect2, 4, Me.m__GenderIsNull)
			Me.m_MailingList = dsDefault.Db.GetBoolean(AppointmentsSelect2, 5, Me.m__MailingListIsNull)
			Me.m_ClientEntryTypeID = dsDefault.Db.GetInt32(AppointmentsSelect2, 6, Me.m__ClientEntryTypeIDIsNull)
			Me.m_ThirdPartyBillableGUID = dsDefault.Db.GetGuid(AppointmentsSelect2, 7, Me.m__ThirdPartyBillableGUIDIsNull)
			Me.m_Deceased = dsDefault.Db.GetBoolean(AppointmentsSelect2, 8, Me.m__DeceasedIsNull)
			Me.m_Ethnicity = dsDefault.Db.GetString(AppointmentsSelect2, 9, Me.m__EthnicityIsNull)
			' These two values reach the row below; the report variant leaves both columns at
			' their defaults.
			Me.m_FriendlyClientID = dsDefault.Db.GetString(AppointmentsSelect2, 10, Me.m__FriendlyClientIDIsNull)
			Me.m_PreferredName = dsDefault.Db.GetString(AppointmentsSelect2, 11, Me.m__PreferredNameIsNull)
			Me.m_FirstName = dsDefault.Db.GetString(AppointmentsSelect2, 1, Me.m__FirstNameIsNull).TrimEnd(New Char() {" "c})
			Me.m_LastName = dsDefault.Db.GetString(AppointmentsSelect2, 2, Me.m__LastNameIsNull).TrimEnd(New Char() {" "c})
			Me.m_DateOfBirth = dsDefault.Db.GetDateTime(AppointmentsSelect2, 3, Me.m__DateOfBirthIsNull)
			Me.m_Gender = dsDefault.Db.GetString(AppointmentsSelect2, 4, Me.m__GenderIsNull)
			Me.m_MailingList = dsDefault.Db.GetBoolean(AppointmentsSelect2, 5, Me.m__MailingListIsNull)
			Me.m_ClientEntryTypeID = dsDefault.Db.GetInt32(AppointmentsSelect2, 6, Me.m__ClientEntryTypeIDIsNull)
			Me.m_ThirdPartyBillableGUID = dsDefault.Db.GetGuid(AppointmentsSelect2, 7, Me.m__ThirdPartyBillableGUIDIsNull)
			Me.m_Deceased = dsDefault.Db.GetBoolean(AppointmentsSelect2, 8, Me.m__DeceasedIsNull)
			Me.m_FriendlyClientID = dsDefault.Db.GetString(AppointmentsSelect2, 10, Me.m__FriendlyClientIDIsNull)
			Me.m_PreferredName = dsDefault.Db.GetString(AppointmentsSelect2, 11, Me.m__PreferredNameIsNull)
			Me.m_Ethnicity = dsDefault.Db.GetString(AppointmentsSelect2, 9, Me.m__EthnicityIsNull)
			Me.m_AppointmentsCancelled = GetAppointmentsCancelled0(m_ClientGUID)
			Me.m_AppointmentsAttended = GetAppointmentsAttended0(m_ClientGUID)
			' AppointmentQtyOnLoad is at ordinal 12 here, one further than in the report query,
			' because of the two added columns.
			Me.m_AppointmentQtyOnLoad = dsDefault.Db.GetInt32(AppointmentsSelect2, 12)
			If Not Me.m__AppointmentsAttendedIsNull AndAlso Not Me.m__AppointmentQtyOnLoadIsNull Then
				Me.m_AppointmentQty = Me.m_AppointmentsAttended + Me.m_AppointmentQtyOnLoad
			End If
			Me.m_LastAppointmentDate = GetLastAppointmentDate0(m_ClientGUID)
			Me.m_FirstAppointmentDate = GetFirstAppointmentDate0(m_ClientGUID)
			If Not Me.m__DateOfBirthIsNull Then
				Me.m_ClientAge = DateTimeUtil.Age(Me.m_DateOfBirth, Date.Now)
			Else
				Me.m_ClientAge = Nothing
			End If
			' The practitioner name is put together here, not in SQL. It stays empty unless both
			' parts are present: 'A' and 'B' give 'A B', while 'A' and null give ''.
			Me.m_PractitionerFirstName = dsDefault.Db.GetString(AppointmentsSelect2, 13, Me.m__PractitionerFirstNameIsNull)
			Me.m_PractitionerLastName = dsDefault.Db.GetString(AppointmentsSelect2, 14, Me.m__PractitionerLastNameIsNull)
			Me.m_PractitionerFullName = ""
			If Not Me.m__PractitionerFirstNameIsNull AndAlso Not Me.m__PractitionerLastNameIsNull Then
				Me.m_PractitionerFullName = m_PractitionerFirstName & " " & m_PractitionerLastName
			End If
			' Add a row to the class level DataSet

			rowAppointments = dpClientExportSet.Appointments.NewAppointmentsRow
			rowAppointments("ClientGUID") = IIf(m__ClientGUIDIsNull, DBNull.Value, CObj(m_ClientGUID))
			rowAppointments("FirstName") = IIf(m__FirstNameIsNull, DBNull.Value, CObj(m_FirstName))
			rowAppointments("LastName") = IIf(m__LastNameIsNull, DBNull.Value, CObj(m_LastName))
			rowAppointments("DateOfBirth") = IIf(m__DateOfBirthIsNull, DBNull.Value, CObj(m_DateOfBirth))
			rowAppointments("Gender") = IIf(m__GenderIsNull, DBNull.Value, CObj(m_Gender))
			rowAppointments.ClientAge = m_ClientAge
			rowAppointments.FirstAppointmentDate = m_FirstAppointmentDate
			rowAppointments.LastAppointmentDate = m_LastAppointmentDate
			rowAppointments.AppointmentQty = m_AppointmentQty
			rowAppointments("MailingList") = IIf(m__MailingListIsNull, DBNull.Value, CObj(m_MailingList))
			rowAppointments("ClientEntryTypeID") = IIf(m__ClientEntryTypeIDIsNull, DBNull.Value, CObj(m_ClientEntryTypeID))
			rowAppointments("ThirdPartyBillableGUID") = IIf(m__ThirdPartyBillableGUIDIsNull, DBNull.Value, CObj(m_ThirdPartyBillableGUID))
			rowAppointments("Deceased") = IIf(m__DeceasedIsNull, DBNull.Value, CObj(m_Deceased))
			rowAppointments("Ethnicity") = IIf(m__EthnicityIsNull, DBNull.Value, CObj(m_Ethnicity))
			rowAppointments.PractitionerFullName = m_PractitionerFullName
			rowAppointments.AppointmentsCancelled = m_AppointmentsCancelled
			' Set through the indexer so that a null flag stores DBNull.
			rowAppointments("FriendlyClientID") = IIf(m__FriendlyClientIDIsNull, DBNull.Value, CObj(m_FriendlyClientID))
			rowAppointments("PreferredName") = IIf(m__PreferredNameIsNull, DBNull.Value, CObj(m_PreferredName))
			' Adds the row before moving on; the same rowAppointments field gets a new row at the
			' top of the next pass.
			Call AddRowAppointments()
			iFillCount = iFillCount + 1
			cmAppointmentsSelect2.HasMoreRows = AppointmentsSelect2.Read
		Loop

		' Close object
		AppointmentsSelect2.Close()

		' Call procedure to cleanup data structures
		Call Cleanup()

	End Sub

#Region "GetFirstAppointmentDate0"
	'------------------------------------------------------------------------------
	'-- Returns First Appointment Date for a client
	'------------------------------------------------------------------------------
	Protected Function GetFirstAppointmentDate0(ByVal clientGUID As Guid) As DateTime

		' Returned unchanged, as DateTime.MinValue, when the query yields no row or a null
		' minimum.
		X38Appoint = Nothing
		' The client GUID is bound as a parameter, unlike the listing filters, which are written
		' into the text.
		m_WhereString = " WHERE [ClientGUID] = ?"
		scmdbuf = "SELECT MIN([AppointmentDate]) FROM [Appointments]" & m_WhereString & "  "
		cmAppointmentsSelect3 = connDefault.GetNewCommand(scmdbuf, False)

		' Adds the single GUID parameter only when the returned command has none, so a command
		' that already has it does not get a second.
		if cmAppointmentsSelect3.IDbCommand.Parameters.Count = 0 then
cmAppointmentsSelect3.IDbCommand.Parameters.Add(new SqlCeParameter("ClientGUID", system.Data.SqlDbType.UniqueIdentifier) )
		end if
		' Parameter 0 is the only one; its value is the GUID of the current listing record.
		cmAppointmentsSelect3.SetParameterGuid(0, clientGUID)

		cmAppointmentsSelect3.ErrorMask = cmAppointmentsSelect3.ErrorMask Or ErrorMask.Fetch
		AppointmentsSelect3 = cmAppointmentsSelect3.FetchData
		' MIN over no matching rows gives one null row, which the IsDBNull branch handles.
		If cmAppointmentsSelect3.HasMoreRows Then
			If AppointmentsSelect3.IsDBNull(0) Then
				X38Appoint = Nothing
			Else
				X38Appoint = AppointmentsSelect3.GetDateTime(0)
			End If
			
		End If
		' Closed before returning; every call fetches a new reader.
		AppointmentsSelect3.Close()
		Return X38Appoint
	End Function
#End Region

#Region "GetLastAppointmentDate0"
	'------------------------------------------------------------------------------
	'-- Returns Appointment Date for a client
	'------------------------------------------------------------------------------
	Protected Function GetLastAppointmentDate0(ByVal clientGUID As Guid) As DateTime

		' Same as GetFirstAppointmentDate0 but with MAX. Both share X38Appoint, scmdbuf and
		' m_WhereString, so each call overwrites the other's values.
		X38Appoint = Nothing
		m_WhereString = " WHERE [ClientGUID] = ?"
		scmdbuf = "SELECT MAX([AppointmentDate]) FROM [Appointments]" & m_WhereString & "  "
		cmAppointmentsSelect4 = connDefault.GetNewCommand(scmdbuf, False)

		if cmAppointmentsSelect4.IDbCommand.Parameters.Count = 0 then
cmAppointmentsSelect4.IDbCommand.Parameters.Add(new SqlCeParameter("ClientGUID", system.Data.SqlDbType.UniqueIdentifier) )
		end if
		cmAppointmentsSelect4.SetParameterGuid(0, clientGUID)

		cmAppointmentsSelect4.ErrorMask = cmAppointmentsSelect4.ErrorMask Or ErrorMask.Fetch
		AppointmentsSelect4 = cmAppointmentsSelect4.FetchData
		If cmAppointmentsSelect4.HasMoreRows Then
			If AppointmentsSelect4.IsDBNull(0) Then
				X38Appoint = Nothing
			Else
				X38Appoint = AppointmentsSelect4.GetDateTime(0)
			End If
			
		End If
		AppointmentsSelect4.Close()
		Return X38Appoint
	End Function
#End Region

#Region "GetAppointmentsAttended0"
	'------------------------------------------------------------------------------
	'-- Returns count of attended apointments for a client
	'------------------------------------------------------------------------------
	Protected Function GetAppointmentsAttended0(ByVal clientGUID As Guid) As Integer

		' Counts the client's appointments with AppointmentCancelled 0 across all dates. COUNT(*)
		' returns 0, not null, when nothing matches.
		Gx_cnt = 0
		m_WhereString = " WHERE ( [ClientGUID] = ?) and ( [AppointmentCancelled] = 0)"
		scmdbuf = "SELECT COUNT(*) FROM [Appointments]" & m_WhereString & "  "
		cmAppointmentsSelect5 = connDefault.GetNewCommand(scmdbuf, False)

		if cmAppointmentsSelect5.IDbCommand.Parameters.Count = 0 then
cmAppointmentsSelect5.IDbCommand.Parameters.Add(new SqlCeParameter("ClientGUID", system.Data.SqlDbType.UniqueIdentifier) )
		end if
		cmAppointmentsSelect5.SetParameterGuid(0, clientGUID)

		cmAppointmentsSelect5.ErrorMask = cmAppointmentsSelect5.ErrorMask Or ErrorMask.Fetch
		AppointmentsSelect5 = cmAppointmentsSelect5.FetchData
		If cmAppointmentsSelect5.HasMoreRows Then
			If AppointmentsSelect5.IsDBNull(0) Then
				Gx_cnt = 0
			Else
				Gx_cnt = AppointmentsSelect5.GetInt32(0)
			End If
			
		End If
		AppointmentsSelect5.Close()
		Return Gx_cnt
	End Function
#End Region

#Region "GetAppointmentsCancelled0"
	'------------------------------------------------------------------------------
	'-- Returns count of cancelled apointments for a client
	'------------------------------------------------------------------------------
	Protected Function GetAppointmentsCancelled0(ByVal clientGUID As Guid) As Integer

		Gx_cnt = 0
		' Same count for AppointmentCancelled 1. A client with 5 appointments, 2 of them flagged
		' 1, gets 2 here and 3 as attended; rows with any other flag value, null included, fall in
		' neither count.
		m_WhereString = " WHERE ( [ClientGUID] = ?) and ( [AppointmentCancelled] = 1)"
		scmdbuf = "SELECT COUNT(*) FROM [Appointments]" & m_WhereString & "  "
		cmAppointmentsSelect6 = connDefault.GetNewCommand(scmdbuf, False)

		if cmAppointmentsSelect6.IDbCommand.Parameters.Count = 0 then
cmAppointmentsSelect6.IDbCommand.Parameters.Add(new SqlCeParameter("ClientGUID", system.Data.SqlDbType.UniqueIdentifier) )
		end if
		cmAppointmentsSelect6.SetParameterGuid(0, clientGUID)

		cmAppointmentsSelect6.ErrorMask = cmAppointmentsSelect6.ErrorMask Or ErrorMask.Fetch
		AppointmentsSelect6 = cmAppointmentsSelect6.FetchData
		If cmAppointmentsSelect6.HasMoreRows Then
			If AppointmentsSelect6.IsDBNull(0) Then
				Gx_cnt = 0
			Else
				Gx_cnt = AppointmentsSelect6.GetInt32(0)
			End If
			
		End If
		AppointmentsSelect6.Close()
		Return Gx_cnt
	End Function
#End Region

#End Region

#Region "Cleanup" 'Cleanup--------------------------------------------------------------------------------
'############################################################
'# Cleanup procedure
'############################################################
	Protected Sub Cleanup()
		' Disposes the datastore created with the instance. It runs at the end of each query
		' builder and again in each Finally, and the next fill gets its connection from the same
		' dsDefault.
		dsDefault.Dispose()
	End Sub
#End Region

#Region "Data Row Add Functions"
' Private helper functions to add a row using an existing data row

	Private Sub AddRowAppointments()
		' rowAppointments must come from this same table's NewAppointmentsRow to be added here.
		dpClientExportSet.Appointments.AddAppointmentsRow(rowAppointments)
		rowAppointments.AcceptChanges()
	End Sub

	'------------------------------------------------------------------------------------------------------------
	'-- Initialize order array'
	'------------------------------------------------------------------------------------------------------------
	Private Sub Init_order_Appointments()
		' Set through the Order property; with an empty list GetOrderString returns '' and no
		' ORDER BY is added.
		Order = New ArrayList()
	End Sub

#End Region

#Region "Order, Filter and Limit Methods"
' These methods are used to make this assebly behave like a ServerClass


	' Store order arraylist
	Public Property Order() As ArrayList
		Get
			' Returns the live list, so callers can add OrderAttribute items to it directly.
			' GetOrderString casts each item to OrderAttribute, so an item of another type throws
			' InvalidCastException on the next fill.
			Return (orderArray)
		End Get

		Set(ByVal Value As ArrayList)
			orderArray = Value
		End Set
	End Property

	' Store the transaction to ensure that the Adapter
	' always executes in the right context
	Public Property Transaction() As IDbTransaction
		Get
			' When this is Nothing at the start of a fill, Initialize loads it from the thread
			' slot, and it then stays set for later calls on this instance.
			Return daCurrentTransaction
		End Get

		Set(ByVal Value As IDbTransaction)
			daCurrentTransaction = Value
		End Set
	End Property


#End Region

#Region "Order Attribute enumeration"
	''' <summary>
	''' Member values 0 to 11 index attributeNames, so the two lists must keep the same order and
	''' length.
	''' </summary>
	Public Enum Attribute
		ClientGUID
		FirstName
		LastName
		DateOfBirth
		Gender
		MailingList
		ClientEntryTypeID
		ThirdPartyBillableGUID
		Deceased
		Ethnicity
		FriendlyClientID
		PreferredName
	End Enum
#End Region

#Region "Order Attribute class"
	''' <summary>
	''' One ORDER BY term: the enum member, its direction and the column text, looked up once from
	''' attributeNames when the object is built.
	''' </summary>
	Public Class OrderAttribute
		Public OrderAttributeName As Attribute
		Public OrderAttributeAscending As Boolean
		Public OrderAttributeString As String

		Public Sub New(ByVal orderAttributeName As Attribute, _
		ByVal orderAttributeAscending As Boolean)

			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = orderAttributeAscending
			' The enum member gives its position in attributeNames; for example
			' Attribute.Deceased, value 8, gives 'T3.[Deceased]'.
			Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)

		End Sub

		Public Sub New(ByVal orderAttributeName As Attribute)

			Me.OrderAttributeName = orderAttributeName
			' Ascending unless the two-argument constructor says otherwise.
			Me.OrderAttributeAscending = True
			Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)

		End Sub
	End Class
#End Region

#Region "Order Functions"

	''' <summary>
	''' Joins the terms into one clause. For LastName ascending and FirstName descending, True gives
	''' ' ORDER BY  T3.[LastName],  T3.[FirstName] DESC' and False gives ' ORDER BY  T3.[LastName]
	''' DESC,  T3.[FirstName]'.
	''' </summary>
	Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
		Dim IterOrderAttrib As OrderAttribute
		Dim returnvalue As String = ""
		Dim orderstring As String = ""
		' Only a non-empty list gets the ORDER BY prefix; each later term is joined with ', '.
		If ListOrder.Count > 0 Then orderstring = " ORDER BY "
		For Each IterOrderAttrib In ListOrder
			' AscendingOrder True writes each term in its own direction, and False flips every
			' term, which produces the reverse order.
			If IterOrderAttrib.OrderAttributeAscending = AscendingOrder Then
				returnvalue &= orderstring & " " & IterOrderAttrib.OrderAttributeString
			Else
				returnvalue &= orderstring & " " & IterOrderAttrib.OrderAttributeString & " DESC"
			End If
			orderstring = ", "
		Next
		Return returnvalue
	End Function

	''' <summary>
	''' Gives the column text for an attribute; for example Attribute.Ethnicity, value 9, gives
	''' 'T4.[Ethnicity]'.
	''' </summary>
	Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
		Return attributeNames(attribute)
	End Function

#End Region

#Region "Initialize"
	''' <summary>
	''' Runs at the start of each typed fill to clear state left by an earlier fill or record;
	''' GetRecordCount does not run it.
	''' </summary>
	Private Sub Initialize()

		'Initialize object properties
		resourceManager = Deklarit.Utils.ResourceManager.Instance
		resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)

		' The query inputs are cleared here, and the fill sets them again after SetFillParameters.
		AV8ClientE = Nothing
		AV9StartDa = Nothing
		AV10EndDat = Nothing

		scmdbuf = ""
		sWhereString = ""
		m_RecordCount = Nothing
		dktmp_char1 = ""
		m__ClientGUIDIsNull = False
		m_ClientGUID = Guid.Empty
		m__FirstNameIsNull = False
		m_FirstName = ""
		m__LastNameIsNull = False
		m_LastName = ""
		m__DateOfBirthIsNull = False
		m_DateOfBirth = Nothing
		m__GenderIsNull = False
		m_Gender = ""
		m__MailingListIsNull = False
		m_MailingList = False
		m__ClientEntryTypeIDIsNull = False
		m_ClientEntryTypeID = Nothing
		m__ThirdPartyBillableGUIDIsNull = False
		m_ThirdPartyBillableGUID = Guid.Empty
		m__DeceasedIsNull = False
		m_Deceased = False
		m__EthnicityIsNull = False
		m_Ethnicity = ""
		m__FriendlyClientIDIsNull = False
		m_FriendlyClientID = ""
		m__PreferredNameIsNull = False
		m_PreferredName = ""
		m_AppointmentsCancelled = Nothing
		m_AppointmentsAttended = Nothing
		m_AppointmentQty = Nothing
		m__AppointmentsAttendedIsNull = False
		m__AppointmentQtyOnLoadIsNull = False
		m_AppointmentQtyOnLoad = Nothing
		m_LastAppointmentDate = Nothing
		m_FirstAppointmentDate = Nothing
		m_ClientAge = Nothing
		m_PractitionerFullName = ""
		m__PractitionerFirstNameIsNull = False
		m__PractitionerLastNameIsNull = False
		m_PractitionerFirstName = ""
		m_PractitionerLastName = ""
		X38Appoint = Nothing
		m_WhereString = ""
		Gx_cnt = Nothing

		'Get the transaction from the thread data if
		' we are executing in the scope of a transaction
		If Me.Transaction Is Nothing Then
			' Only an unset Transaction is loaded from the thread's named data slot. An empty slot
			' gives Nothing, so Transaction stays Nothing.
			Me.Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
		End If

	End Sub
#End Region

#End Region

End Class
#End Region
End Namespace
