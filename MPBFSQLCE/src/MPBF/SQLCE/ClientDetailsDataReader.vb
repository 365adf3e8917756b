' Runs read-only queries against the Client table in a SQL Server Compact database and returns an
' open IDataReader. Each row is joined to Titles to get its title text. Each Open method first
' calls init_reader, which disposes the previous query's reader, connection and data store and
' then builds a fresh DataStore. The method then gets a connection, creates a command, binds at
' most one positional parameter and executes with CommandBehavior.CloseConnection. Every Open
' method uses the same column list and differs only in its WHERE filter. All methods share the
' command, reader and connection fields, so each instance keeps one live reader: opening a second
' query closes the first. Callers end with Close or Dispose, which release the reader, the
' connection and the store in that order.
Imports System
Imports System.Data
Imports System.Runtime.InteropServices
Imports Deklarit.Data
Imports Deklarit.Data.SqlCeHandler
Namespace MPBF.SQLCE
''' <summary>
''' Holds the resources of the most recent query. The IDataReader returned by an Open method stays
''' usable only until this object is disposed or another Open method is called on it, because both
''' paths close that reader. Callers that need two result sets at once must use two instances.
''' </summary>
Public Class ClientDetailsDataReader
	Implements IDisposable
	Private scmdbuf As String
	''' <summary>
	''' Guards Dispose so its cleanup runs once per opened query. It is False while a query's
	''' resources are live and True after they are released. init_reader checks it indirectly
	''' through Dispose, and Initialize resets it for the next query.
	''' </summary>
	Private m_Disposed As Boolean
	''' <summary>
	''' Data store created anew for every query by init_reader. After Cleanup disposes it, the field
	''' still refers to the disposed object, which is what lets the next init_reader detect that an
	''' earlier query existed.
	''' </summary>
	Dim dsDefault As DataStore
	''' <summary>
	''' Connection taken from dsDefault for the current query. Because the reader is executed with
	''' CloseConnection, closing the reader also closes this connection; Dispose still closes it
	''' explicitly.
	''' </summary>
	Dim connDefault As ReadWriteConnection

	''' <summary>
	''' Command shared by every Open method and replaced on each call. Only the last query's command
	''' is reachable from this field.
	''' </summary>
	Dim cmClientSelect17 As ReadWriteCommand
	''' <summary>
	''' Last reader handed to a caller. Dispose closes it, so a caller still reading it after Close
	''' or after a second Open call will find it closed.
	''' </summary>
	Dim ClientSelect17 As IDataReader
	''' <summary>
	''' Nothing is opened here. No database resource exists until one of the Open methods runs.
	''' </summary>
	Public Sub New()
	End Sub
	''' <summary>
	''' Prepares a clean state for a new query and must run before any connection is requested. For
	''' example, with a first Open call followed by a second: on the first call dsDefault is
	''' Nothing, so Dispose is skipped. On the second call dsDefault is set and m_Disposed is False,
	''' so Dispose closes the first reader, its connection and its store before the new store
	''' replaces them.
	''' </summary>
	Private Sub init_reader()
		' If the earlier query was already disposed, m_Disposed is True and Dispose returns at
		' once. This makes calling it again harmless.
		If dsDefault IsNot Nothing Then Dispose()
		' Resets m_Disposed so that the Dispose guard will release the resources of the query
		' about to be created.
		Initialize()
		' A new store is built from the configured connection string for every query; none is
		' reused across calls. The handler argument selects the SQL Server Compact provider used
		' by the commands below.
		dsDefault = New DataStore(New Deklarit.Data.SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		m_Disposed = False
	End Sub
	''' <summary>
	''' Returns every client row, with no filter, ordered by ClientGUID. An empty table yields a
	''' reader whose first Read returns False rather than an error.
	''' </summary>
	Public Function Open() As IDataReader
		init_reader()

		' The connection must come from the store just created by init_reader, because the
		' previous store has already been disposed.
		connDefault = dsDefault.GetReadWriteConnection()
		' The LEFT JOIN keeps clients whose ClientTitleGUID has no matching Titles row or is NULL;
		' for those rows ClientTitle is NULL. Several columns are aliased to their own names, so
		' readers see the same names in every Open method.
		cmClientSelect17 = connDefault.GetNewCommand("SELECT TM1.[ClientGUID], TM1.[MailingList], TM1.[Deceased], TM1.[PrivacyFormSigned], TM1.[AppointmentQtyOnLoad], TM1.[FriendlyClientID], TM1.[FirstName], TM1.[LastName], TM1.[PreferredName], TM1.[DateOfBirth], TM1.[Notes], TM1.[HealthFundMemberID], TM1.[MedicareNo], TM1.[MedicareExpiry], TM1.[SMS_Reminder], TM1.[Email_Reminder], TM1.[Phone_Reminder], T2.[Title] AS ClientTitle, TM1.[ClientLastUpdated], TM1.[ClientCreated], TM1.[ClientPractitionerID], TM1.[OccupationDetails], TM1.[Gender], TM1.[ThirdPartyBillableGUID], TM1.[ClientCustomText1], TM1.[ClientCustomText2], TM1.[ClientCustomCheck1], TM1.[ClientCustomCheck2], TM1.[ClientCustomCheck3], TM1.[ClientCustomCheck4], TM1.[ClientCustomCheck5], TM1.[ClientCustomDate1], TM1.[ClientCustomDate2], TM1.[MedicareReferenceNumber], TM1.[MedicareDetailsLastVerifiedDate], TM1.[RedFlag], TM1.[RedFlagNote], TM1.[ClientEntryTypeID], TM1.[OccupationGUID], TM1.[HealthFundGUID], TM1.[EthnicityGUID], TM1.[BenefitTypeGUID], TM1.[MaritalStatusGUID], TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, TM1.[ClientCreatedBy] AS ClientCreatedBy, TM1.[ClientTitleGUID] AS ClientTitleGUID, TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID FROM ([Client] TM1 LEFT JOIN [Titles] T2 ON T2.[TitleGUID] = TM1.[ClientTitleGUID]) ORDER BY TM1.[ClientGUID] ", False)
		' CloseConnection ties the connection's lifetime to the reader. A caller that only closes
		' the returned reader still releases the connection, although the data store is freed only
		' by Dispose or Close on this object.
		ClientSelect17 = cmClientSelect17.ExecuteReader(CommandBehavior.CloseConnection)
		Return ClientSelect17
	End Function
	''' <summary>
	''' Filters on the primary key column, so at most one row is expected. The ORDER BY is kept only
	''' because the SQL text is shared with the other queries.
	''' </summary>
	Public Function OpenByClientGUID(ByVal clientGUID As System.Guid) As IDataReader
		init_reader()

		connDefault = dsDefault.GetReadWriteConnection()
		' The question mark is a positional placeholder. The value is bound by index 0, not by the
		' name given to the parameter below.
		cmClientSelect17 = connDefault.GetNewCommand("SELECT TM1.[ClientGUID], TM1.[MailingList], TM1.[Deceased], TM1.[PrivacyFormSigned], TM1.[AppointmentQtyOnLoad], TM1.[FriendlyClientID], TM1.[FirstName], TM1.[LastName], TM1.[PreferredName], TM1.[DateOfBirth], TM1.[Notes], TM1.[HealthFundMemberID], TM1.[MedicareNo], TM1.[MedicareExpiry], TM1.[SMS_Reminder], TM1.[Email_Reminder], TM1.[Phone_Reminder], T2.[Title] AS ClientTitle, TM1.[ClientLastUpdated], TM1.[ClientCreated], TM1.[ClientPractitionerID], TM1.[OccupationDetails], TM1.[Gender], TM1.[ThirdPartyBillableGUID], TM1.[ClientCustomText1], TM1.[ClientCustomText2], TM1.[ClientCustomCheck1], TM1.[ClientCustomCheck2], TM1.[ClientCustomCheck3], TM1.[ClientCustomCheck4], TM1.[ClientCustomCheck5], TM1.[ClientCustomDate1], TM1.[ClientCustomDate2], TM1.[MedicareReferenceNumber], TM1.[MedicareDetailsLastVerifiedDate], TM1.[RedFlag], TM1.[RedFlagNote], TM1.[ClientEntryTypeID], TM1.[OccupationGUID], TM1.[HealthFundGUID], TM1.[EthnicityGUID], TM1.[BenefitTypeGUID], TM1.[MaritalStatusGUID], TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, TM1.[ClientCreatedBy] AS ClientCreatedBy, TM1.[ClientTitleGUID] AS ClientTitleGUID, TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID FROM ([Client] TM1 LEFT JOIN [Titles] T2 ON T2.[TitleGUID] = TM1.[ClientTitleGUID]) WHERE TM1.[ClientGUID] = ? ORDER BY TM1.[ClientGUID] ", False)
		' Adds the parameter only when the command carries none, so a command that already holds
		' one does not get a second. Index 0 then always addresses a single parameter.
		If (cmClientSelect17.IDbCommand.Parameters.Count = 0) Then
			' Typed as UniqueIdentifier to match the Guid column; a different type would make the
			' provider convert or reject the value.
			cmClientSelect17.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
		End If
		' Binds through the Guid-specific setter at position 0, the only placeholder in this
		' query.
		cmClientSelect17.SetParameterGuid(0, clientGUID)
		ClientSelect17 = cmClientSelect17.ExecuteReader(CommandBehavior.CloseConnection)
		Return ClientSelect17
	End Function
	''' <summary>
	''' Returns the clients linked to one marital status record. Rows whose MaritalStatusGUID is
	''' NULL never satisfy the equality filter, so clients without a marital status are never
	''' returned by any argument.
	''' </summary>
	Public Function OpenByMaritalStatusGUID(ByVal maritalStatusGUID As System.Guid) As IDataReader
		init_reader()

		connDefault = dsDefault.GetReadWriteConnection()
		cmClientSelect17 = connDefault.GetNewCommand("SELECT TM1.[ClientGUID], TM1.[MailingList], TM1.[Deceased], TM1.[PrivacyFormSigned], TM1.[AppointmentQtyOnLoad], TM1.[FriendlyClientID], TM1.[FirstName], TM1.[LastName], TM1.[PreferredName], TM1.[DateOfBirth], TM1.[Notes], TM1.[HealthFundMemberID], TM1.[MedicareNo], TM1.[MedicareExpiry], TM1.[SMS_Reminder], TM1.[Email_Reminder], TM1.[Phone_Reminder], T2.[Title] AS ClientTitle, TM1.[ClientLastUpdated], TM1.[ClientCreated], TM1.[ClientPractitionerID], TM1.[OccupationDetails], TM1.[Gender], TM1.[ThirdPartyBillableGUID], TM1.[ClientCustomText1], TM1.[ClientCustomText2], TM1.[ClientCustomCheck1], TM1.[ClientCustomCheck2], TM1.[ClientCustomCheck3], TM1.[ClientCustomCheck4], TM1.[ClientCustomCheck5], TM1.[ClientCustomDate1], TM1.[ClientCustomDate2], TM1.[MedicareReferenceNumber], TM1.[MedicareDetailsLastVerifiedDate], TM1.[RedFlag], TM1.[RedFlagNote], TM1.[ClientEntryTypeID], TM1.[OccupationGUID], TM1.[HealthFundGUID], TM1.[EthnicityGUID], TM1.[BenefitTypeGUID], TM1.[MaritalStatusGUID], TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, TM1.[ClientCreatedBy] AS ClientCreatedBy, TM1.[ClientTitleGUID] AS ClientTitleGUID, TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID FROM ([Client] TM1 LEFT JOIN [Titles] T2 ON T2.[TitleGUID] = TM1.[ClientTitleGUID]) WHERE TM1.[MaritalStatusGUID] = ? ORDER BY TM1.[ClientGUID] ", False)
		If (cmClientSelect17.IDbCommand.Parameters.Count = 0) Then
			cmClientSelect17.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("MaritalStatusGUID", SqlDbType.UniqueIdentifier))
		End If
		' Binds the argument at index 0, the only placeholder in this query.
		cmClientSelect17.SetParameterGuid(0, maritalStatusGUID)
		ClientSelect17 = cmClientSelect17.ExecuteReader(CommandBehavior.CloseConnection)
		Return ClientSelect17
	End Function
	''' <summary>
	''' Lists the clients tied to one benefit type, ordered by ClientGUID. The parameter is bound
	''' through the general SetParameter rather than SetParameterGuid; the Guid is passed as it
	''' stands.
	''' </summary>
	Public Function OpenByBenefitTypeGUID(ByVal benefitTypeGUID As System.Guid) As IDataReader
		init_reader()

		connDefault = dsDefault.GetReadWriteConnection()
		cmClientSelect17 = connDefault.GetNewCommand("SELECT TM1.[ClientGUID], TM1.[MailingList], TM1.[Deceased], TM1.[PrivacyFormSigned], TM1.[AppointmentQtyOnLoad], TM1.[FriendlyClientID], TM1.[FirstName], TM1.[LastName], TM1.[PreferredName], TM1.[DateOfBirth], TM1.[Notes], TM1.[HealthFundMemberID], TM1.[MedicareNo], TM1.[MedicareExpiry], TM1.[SMS_Reminder], TM1.[Email_Reminder], TM1.[Phone_Reminder], T2.[Title] AS ClientTitle, TM1.[ClientLastUpdated], TM1.[ClientCreated], TM1.[ClientPractitionerID], TM1.[OccupationDetails], TM1.[Gender], TM1.[ThirdPartyBillableGUID], TM1.[ClientCustomText1], TM1.[ClientCustomText2], TM1.[ClientCustomCheck1], TM1.[ClientCustomCheck2], TM1.[ClientCustomCheck3], TM1.[ClientCustomCheck4], TM1.[ClientCustomCheck5], TM1.[ClientCustomDate1], TM1.[ClientCustomDate2], TM1.[MedicareReferenceNumber], TM1.[MedicareDetailsLastVerifiedDate], TM1.[RedFlag], TM1.[RedFlagNote], TM1.[ClientEntryTypeID], TM1.[OccupationGUID], TM1.[HealthFundGUID], TM1.[EthnicityGUID], TM1.[BenefitTypeGUID], TM1.[MaritalStatusGUID], TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, TM1.[ClientCreatedBy] AS ClientCreatedBy, TM1.[ClientTitleGUID] AS ClientTitleGUID, TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID FROM ([Client] TM1 LEFT JOIN [Titles] T2 ON T2.[TitleGUID] = TM1.[ClientTitleGUID]) WHERE TM1.[BenefitTypeGUID] = ? ORDER BY TM1.[ClientGUID] ", False)
		If (cmClientSelect17.IDbCommand.Parameters.Count = 0) Then
			cmClientSelect17.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("BenefitTypeGUID", SqlDbType.UniqueIdentifier))
		End If
		' Binds at position 0, which matches the single question mark in the WHERE clause.
		cmClientSelect17.SetParameter(0, benefitTypeGUID)
		ClientSelect17 = cmClientSelect17.ExecuteReader(CommandBehavior.CloseConnection)
		Return ClientSelect17
	End Function
	''' <summary>
	''' Lists the clients whose ThirdPartyBillableGUID equals the argument. The same NULL rule
	''' applies: unlinked clients never match.
	''' </summary>
	Public Function OpenByThirdPartyBillableGUID(ByVal thirdPartyBillableGUID As System.Guid) As IDataReader
		init_reader()

		connDefault = dsDefault.GetReadWriteConnection()
		cmClientSelect17 = connDefault.GetNewCommand("SELECT TM1.[ClientGUID], TM1.[MailingList], TM1.[Deceased], TM1.[PrivacyFormSigned], TM1.[AppointmentQtyOnLoad], TM1.[FriendlyClientID], TM1.[FirstName], TM1.[LastName], TM1.[PreferredName], TM1.[DateOfBirth], TM1.[Notes], TM1.[HealthFundMemberID], TM1.[MedicareNo], TM1.[MedicareExpiry], TM1.[SMS_Reminder], TM1.[Email_Reminder], TM1.[Phone_Reminder], T2.[Title] AS ClientTitle, TM1.[ClientLastUpdated], TM1.[ClientCreated], TM1.[ClientPractitionerID], TM1.[OccupationDetails], TM1.[Gender], TM1.[ThirdPartyBillableGUID], TM1.[ClientCustomText1], TM1.[ClientCustomText2], TM1.[ClientCustomCheck1], TM1.[ClientCustomCheck2], TM1.[ClientCustomCheck3], TM1.[ClientCustomCheck4], TM1.[ClientCustomCheck5], TM1.[ClientCustomDate1], TM1.[ClientCustomDate2], TM1.[MedicareReferenceNumber], TM1.[MedicareDetailsLastVerifiedDate], TM1.[RedFlag], TM1.[RedFlagNote], TM1.[ClientEntryTypeID], TM1.[OccupationGUID], TM1.[HealthFundGUID], TM1.[EthnicityGUID], TM1.[BenefitTypeGUID], TM1.[MaritalStatusGUID], TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, TM1.[ClientCreatedBy] AS ClientCreatedBy, TM1.[ClientTitleGUID] AS ClientTitleGUID, TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID FROM ([Client] TM1 LEFT JOIN [Titles] T2 ON T2.[TitleGUID] = TM1.[ClientTitleGUID]) WHERE TM1.[ThirdPartyBillableGUID] = ? ORDER BY TM1.[ClientGUID] ", False)
		If (cmClientSelect17.IDbCommand.Parameters.Count = 0) Then
			cmClientSelect17.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("ThirdPartyBillableGUID", SqlDbType.UniqueIdentifier))
		End If
		' Binds the Guid at index 0, the only placeholder in this query.
		cmClientSelect17.SetParameter(0, thirdPartyBillableGUID)
		ClientSelect17 = cmClientSelect17.ExecuteReader(CommandBehavior.CloseConnection)
		Return ClientSelect17
	End Function
	''' <summary>
	''' Exact-match search on first name, not a prefix or pattern search: "Ann" does not match
	''' "Anna". The comparison follows the database column's collation for case.
	''' </summary>
	Public Function OpenByFirstName(ByVal firstName As System.String) As IDataReader
		init_reader()

		connDefault = dsDefault.GetReadWriteConnection()
		cmClientSelect17 = connDefault.GetNewCommand("SELECT TM1.[ClientGUID], TM1.[MailingList], TM1.[Deceased], TM1.[PrivacyFormSigned], TM1.[AppointmentQtyOnLoad], TM1.[FriendlyClientID], TM1.[FirstName], TM1.[LastName], TM1.[PreferredName], TM1.[DateOfBirth], TM1.[Notes], TM1.[HealthFundMemberID], TM1.[MedicareNo], TM1.[MedicareExpiry], TM1.[SMS_Reminder], TM1.[Email_Reminder], TM1.[Phone_Reminder], T2.[Title] AS ClientTitle, TM1.[ClientLastUpdated], TM1.[ClientCreated], TM1.[ClientPractitionerID], TM1.[OccupationDetails], TM1.[Gender], TM1.[ThirdPartyBillableGUID], TM1.[ClientCustomText1], TM1.[ClientCustomText2], TM1.[ClientCustomCheck1], TM1.[ClientCustomCheck2], TM1.[ClientCustomCheck3], TM1.[ClientCustomCheck4], TM1.[ClientCustomCheck5], TM1.[ClientCustomDate1], TM1.[ClientCustomDate2], TM1.[MedicareReferenceNumber], TM1.[MedicareDetailsLastVerifiedDate], TM1.[RedFlag], TM1.[RedFlagNote], TM1.[ClientEntryTypeID], TM1.[OccupationGUID], TM1.[HealthFundGUID], TM1.[EthnicityGUID], TM1.[BenefitTypeGUID], TM1.[MaritalStatusGUID], TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, TM1.[ClientCreatedBy] AS ClientCreatedBy, TM1.[ClientTitleGUID] AS ClientTitleGUID, TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID FROM ([Client] TM1 LEFT JOIN [Titles] T2 ON T2.[TitleGUID] = TM1.[ClientTitleGUID]) WHERE TM1.[FirstName] = ? ORDER BY TM1.[ClientGUID] ", False)
		If (cmClientSelect17.IDbCommand.Parameters.Count = 0) Then
			' Declared as NVarChar of size 50, so the bound value is limited to 50 characters on
			' the parameter side.
			cmClientSelect17.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("FirstName", SqlDbType.NVarChar, 50))
		End If
		' Passes the argument through StringUtil.ObjectStringRightTrim before binding. The query
		' therefore compares against that helper's result, not the raw string the caller supplied.
		cmClientSelect17.SetParameter(0, Deklarit.Utils.StringUtil.ObjectStringRightTrim(firstName))
		ClientSelect17 = cmClientSelect17.ExecuteReader(CommandBehavior.CloseConnection)
		Return ClientSelect17
	End Function
	''' <summary>
	''' Same exact-match rules as OpenByFirstName, applied to the LastName column.
	''' </summary>
	Public Function OpenByLastName(ByVal lastName As System.String) As IDataReader
		init_reader()

		connDefault = dsDefault.GetReadWriteConnection()
		cmClientSelect17 = connDefault.GetNewCommand("SELECT TM1.[ClientGUID], TM1.[MailingList], TM1.[Deceased], TM1.[PrivacyFormSigned], TM1.[AppointmentQtyOnLoad], TM1.[FriendlyClientID], TM1.[FirstName], TM1.[LastName], TM1.[PreferredName], TM1.[DateOfBirth], TM1.[Notes], TM1.[HealthFundMemberID], TM1.[MedicareNo], TM1.[MedicareExpiry], TM1.[SMS_Reminder], TM1.[Email_Reminder], TM1.[Phone_Reminder], T2.[Title] AS ClientTitle, TM1.[ClientLastUpdated], TM1.[ClientCreated], TM1.[ClientPractitionerID], TM1.[OccupationDetails], TM1.[Gender], TM1.[ThirdPartyBillableGUID], TM1.[ClientCustomText1], TM1.[ClientCustomText2], TM1.[ClientCustomCheck1], TM1.[ClientCustomCheck2], TM1.[ClientCustomCheck3], TM1.[ClientCustomCheck4], TM1.[ClientCustomCheck5], TM1.[ClientCustomDate1], TM1.[ClientCustomDate2], TM1.[MedicareReferenceNumber], TM1.[MedicareDetailsLastVerifiedDate], TM1.[RedFlag], TM1.[RedFlagNote], TM1.[ClientEntryTypeID], TM1.[OccupationGUID], TM1.[HealthFundGUID], TM1.[EthnicityGUID], TM1.[BenefitTypeGUID], TM1.[MaritalStatusGUID], TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, TM1.[ClientCreatedBy] AS ClientCreatedBy, TM1.[ClientTitleGUID] AS ClientTitleGUID, TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID FROM ([Client] TM1 LEFT JOIN [Titles] T2 ON T2.[TitleGUID] = TM1.[ClientTitleGUID]) WHERE TM1.[LastName] = ? ORDER BY TM1.[ClientGUID] ", False)
		If (cmClientSelect17.IDbCommand.Parameters.Count = 0) Then
			' Also NVarChar of size 50, matching the first-name parameter.
			cmClientSelect17.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("LastName", SqlDbType.NVarChar, 50))
		End If
		' Like the first-name search, the argument goes through ObjectStringRightTrim before being
		' bound at index 0.
		cmClientSelect17.SetParameter(0, Deklarit.Utils.StringUtil.ObjectStringRightTrim(lastName))
		ClientSelect17 = cmClientSelect17.ExecuteReader(CommandBehavior.CloseConnection)
		Return ClientSelect17
	End Function
	''' <summary>
	''' Returns the clients linked to one ethnicity record. NULL EthnicityGUID values never match.
	''' </summary>
	Public Function OpenByEthnicityGUID(ByVal ethnicityGUID As System.Guid) As IDataReader
		init_reader()

		connDefault = dsDefault.GetReadWriteConnection()
		cmClientSelect17 = connDefault.GetNewCommand("SELECT TM1.[ClientGUID], TM1.[MailingList], TM1.[Deceased], TM1.[PrivacyFormSigned], TM1.[AppointmentQtyOnLoad], TM1.[FriendlyClientID], TM1.[FirstName], TM1.[LastName], TM1.[PreferredName], TM1.[DateOfBirth], TM1.[Notes], TM1.[HealthFundMemberID], TM1.[MedicareNo], TM1.[MedicareExpiry], TM1.[SMS_Reminder], TM1.[Email_Reminder], TM1.[Phone_Reminder], T2.[Title] AS ClientTitle, TM1.[ClientLastUpdated], TM1.[ClientCreated], TM1.[ClientPractitionerID], TM1.[OccupationDetails], TM1.[Gender], TM1.[ThirdPartyBillableGUID], TM1.[ClientCustomText1], TM1.[ClientCustomText2], TM1.[ClientCustomCheck1], TM1.[ClientCustomCheck2], TM1.[ClientCustomCheck3], TM1.[ClientCustomCheck4], TM1.[ClientCustomCheck5], TM1.[ClientCustomDate1], TM1.[ClientCustomDate2], TM1.[MedicareReferenceNumber], TM1.[MedicareDetailsLastVerifiedDate], TM1.[RedFlag], TM1.[RedFlagNote], TM1.[ClientEntryTypeID], TM1.[OccupationGUID], TM1.[HealthFundGUID], TM1.[EthnicityGUID], TM1.[BenefitTypeGUID], TM1.[MaritalStatusGUID], TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, TM1.[ClientCreatedBy] AS ClientCreatedBy, TM1.[ClientTitleGUID] AS ClientTitleGUID, TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID FROM ([Client] TM1 LEFT JOIN [Titles] T2 ON T2.[TitleGUID] = TM1.[ClientTitleGUID]) WHERE TM1.[EthnicityGUID] = ? ORDER BY TM1.[ClientGUID] ", False)
		If (cmClientSelect17.IDbCommand.Parameters.Count = 0) Then
			cmClientSelect17.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("EthnicityGUID", SqlDbType.UniqueIdentifier))
		End If
		' Binds through the Guid setter, as OpenByClientGUID does.
		cmClientSelect17.SetParameterGuid(0, ethnicityGUID)
		ClientSelect17 = cmClientSelect17.ExecuteReader(CommandBehavior.CloseConnection)
		Return ClientSelect17
	End Function
	''' <summary>
	''' Returns the clients linked to one health fund, ordered by ClientGUID so the row order is
	''' stable across calls.
	''' </summary>
	Public Function OpenByHealthFundGUID(ByVal healthFundGUID As System.Guid) As IDataReader
		init_reader()

		connDefault = dsDefault.GetReadWriteConnection()
		cmClientSelect17 = connDefault.GetNewCommand("SELECT TM1.[ClientGUID], TM1.[MailingList], TM1.[Deceased], TM1.[PrivacyFormSigned], TM1.[AppointmentQtyOnLoad], TM1.[FriendlyClientID], TM1.[FirstName], TM1.[LastName], TM1.[PreferredName], TM1.[DateOfBirth], TM1.[Notes], TM1.[HealthFundMemberID], TM1.[MedicareNo], TM1.[MedicareExpiry], TM1.[SMS_Reminder], TM1.[Email_Reminder], TM1.[Phone_Reminder], T2.[Title] AS ClientTitle, TM1.[ClientLastUpdated], TM1.[ClientCreated], TM1.[ClientPractitionerID], TM1.[OccupationDetails], TM1.[Gender], TM1.[ThirdPartyBillableGUID], TM1.[ClientCustomText1], TM1.[ClientCustomText2], TM1.[ClientCustomCheck1], TM1.[ClientCustomCheck2], TM1.[ClientCustomCheck3], TM1.[ClientCustomCheck4], TM1.[ClientCustomCheck5], TM1.[ClientCustomDate1], TM1.[ClientCustomDate2], TM1.[MedicareReferenceNumber], TM1.[MedicareDetailsLastVerifiedDate], TM1.[RedFlag], TM1.[RedFlagNote], TM1.[ClientEntryTypeID], TM1.[OccupationGUID], TM1.[HealthFundGUID], TM1.[EthnicityGUID], TM1.[BenefitTypeGUID], TM1.[MaritalStatusGUID], TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, TM1.[ClientCreatedBy] AS ClientCreatedBy, TM1.[ClientTitleGUID] AS ClientTitleGUID, TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID FROM ([Client] TM1 LEFT JOIN [Titles] T2 ON T2.[TitleGUID] = TM1.[ClientTitleGUID]) WHERE TM1.[HealthFundGUID] = ? ORDER BY TM1.[ClientGUID] ", False)
		If (cmClientSelect17.IDbCommand.Parameters.Count = 0) Then
			cmClientSelect17.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("HealthFundGUID", SqlDbType.UniqueIdentifier))
		End If
		' Binds the health fund key at index 0 through the Guid setter.
		cmClientSelect17.SetParameterGuid(0, healthFundGUID)
		ClientSelect17 = cmClientSelect17.ExecuteReader(CommandBehavior.CloseConnection)
		Return ClientSelect17
	End Function
	''' <summary>
	''' Returns the clients whose preferred payment type matches. The returned columns are identical
	''' to every other Open method, so the same row-reading code works for all of them.
	''' </summary>
	Public Function OpenByPreferredPaymentTypeGUID(ByVal preferredPaymentTypeGUID As System.Guid) As IDataReader
		init_reader()

		connDefault = dsDefault.GetReadWriteConnection()
		cmClientSelect17 = connDefault.GetNewCommand("SELECT TM1.[ClientGUID], TM1.[MailingList], TM1.[Deceased], TM1.[PrivacyFormSigned], TM1.[AppointmentQtyOnLoad], TM1.[FriendlyClientID], TM1.[FirstName], TM1.[LastName], TM1.[PreferredName], TM1.[DateOfBirth], TM1.[Notes], TM1.[HealthFundMemberID], TM1.[MedicareNo], TM1.[MedicareExpiry], TM1.[SMS_Reminder], TM1.[Email_Reminder], TM1.[Phone_Reminder], T2.[Title] AS ClientTitle, TM1.[ClientLastUpdated], TM1.[ClientCreated], TM1.[ClientPractitionerID], TM1.[OccupationDetails], TM1.[Gender], TM1.[ThirdPartyBillableGUID], TM1.[ClientCustomText1], TM1.[ClientCustomText2], TM1.[ClientCustomCheck1], TM1.[ClientCustomCheck2], TM1.[ClientCustomCheck3], TM1.[ClientCustomCheck4], TM1.[ClientCustomCheck5], TM1.[ClientCustomDate1], TM1.[ClientCustomDate2], TM1.[MedicareReferenceNumber], TM1.[MedicareDetailsLastVerifiedDate], TM1.[RedFlag], TM1.[RedFlagNote], TM1.[ClientEntryTypeID], TM1.[OccupationGUID], TM1.[HealthFundGUID], TM1.[EthnicityGUID], TM1.[BenefitTypeGUID], TM1.[MaritalStatusGUID], TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, TM1.[ClientCreatedBy] AS ClientCreatedBy, TM1.[ClientTitleGUID] AS ClientTitleGUID, TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID FROM ([Client] TM1 LEFT JOIN [Titles] T2 ON T2.[TitleGUID] = TM1.[ClientTitleGUID]) WHERE TM1.[PreferredPaymentTypeGUID] = ? ORDER BY TM1.[ClientGUID] ", False)
		If (cmClientSelect17.IDbCommand.Parameters.Count = 0) Then
			cmClientSelect17.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("PreferredPaymentTypeGUID", SqlDbType.UniqueIdentifier))
		End If
		' Binds the payment type key at position 0.
		cmClientSelect17.SetParameter(0, preferredPaymentTypeGUID)
		ClientSelect17 = cmClientSelect17.ExecuteReader(CommandBehavior.CloseConnection)
		Return ClientSelect17
	End Function
	''' <summary>
	''' Filters on OccupationGUID. The free-text OccupationDetails column is returned but plays no
	''' part in the match.
	''' </summary>
	Public Function OpenByOccupationGUID(ByVal occupationGUID As System.Guid) As IDataReader
		init_reader()

		connDefault = dsDefault.GetReadWriteConnection()
		cmClientSelect17 = connDefault.GetNewCommand("SELECT TM1.[ClientGUID], TM1.[MailingList], TM1.[Deceased], TM1.[PrivacyFormSigned], TM1.[AppointmentQtyOnLoad], TM1.[FriendlyClientID], TM1.[FirstName], TM1.[LastName], TM1.[PreferredName], TM1.[DateOfBirth], TM1.[Notes], TM1.[HealthFundMemberID], TM1.[MedicareNo], TM1.[MedicareExpiry], TM1.[SMS_Reminder], TM1.[Email_Reminder], TM1.[Phone_Reminder], T2.[Title] AS ClientTitle, TM1.[ClientLastUpdated], TM1.[ClientCreated], TM1.[ClientPractitionerID], TM1.[OccupationDetails], TM1.[Gender], TM1.[ThirdPartyBillableGUID], TM1.[ClientCustomText1], TM1.[ClientCustomText2], TM1.[ClientCustomCheck1], TM1.[ClientCustomCheck2], TM1.[ClientCustomCheck3], TM1.[ClientCustomCheck4], TM1.[ClientCustomCheck5], TM1.[ClientCustomDate1], TM1.[ClientCustomDate2], TM1.[MedicareReferenceNumber], TM1.[MedicareDetailsLastVerifiedDate], TM1.[RedFlag], TM1.[RedFlagNote], TM1.[ClientEntryTypeID], TM1.[OccupationGUID], TM1.[HealthFundGUID], TM1.[EthnicityGUID], TM1.[BenefitTypeGUID], TM1.[MaritalStatusGUID], TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, TM1.[ClientCreatedBy] AS ClientCreatedBy, TM1.[ClientTitleGUID] AS ClientTitleGUID, TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID FROM ([Client] TM1 LEFT JOIN [Titles] T2 ON T2.[TitleGUID] = TM1.[ClientTitleGUID]) WHERE TM1.[OccupationGUID] = ? ORDER BY TM1.[ClientGUID] ", False)
		If (cmClientSelect17.IDbCommand.Parameters.Count = 0) Then
			cmClientSelect17.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("OccupationGUID", SqlDbType.UniqueIdentifier))
		End If
		' Binds the occupation key through the Guid setter at index 0.
		cmClientSelect17.SetParameterGuid(0, occupationGUID)
		ClientSelect17 = cmClientSelect17.ExecuteReader(CommandBehavior.CloseConnection)
		Return ClientSelect17
	End Function
	''' <summary>
	''' Filters on the client's own title key. The joined Titles row only supplies the ClientTitle
	''' text and does not affect which clients match.
	''' </summary>
	Public Function OpenByClientTitleGUID(ByVal clientTitleGUID As System.Guid) As IDataReader
		init_reader()

		connDefault = dsDefault.GetReadWriteConnection()
		cmClientSelect17 = connDefault.GetNewCommand("SELECT TM1.[ClientGUID], TM1.[MailingList], TM1.[Deceased], TM1.[PrivacyFormSigned], TM1.[AppointmentQtyOnLoad], TM1.[FriendlyClientID], TM1.[FirstName], TM1.[LastName], TM1.[PreferredName], TM1.[DateOfBirth], TM1.[Notes], TM1.[HealthFundMemberID], TM1.[MedicareNo], TM1.[MedicareExpiry], TM1.[SMS_Reminder], TM1.[Email_Reminder], TM1.[Phone_Reminder], T2.[Title] AS ClientTitle, TM1.[ClientLastUpdated], TM1.[ClientCreated], TM1.[ClientPractitionerID], TM1.[OccupationDetails], TM1.[Gender], TM1.[ThirdPartyBillableGUID], TM1.[ClientCustomText1], TM1.[ClientCustomText2], TM1.[ClientCustomCheck1], TM1.[ClientCustomCheck2], TM1.[ClientCustomCheck3], TM1.[ClientCustomCheck4], TM1.[ClientCustomCheck5], TM1.[ClientCustomDate1], TM1.[ClientCustomDate2], TM1.[MedicareReferenceNumber], TM1.[MedicareDetailsLastVerifiedDate], TM1.[RedFlag], TM1.[RedFlagNote], TM1.[ClientEntryTypeID], TM1.[OccupationGUID], TM1.[HealthFundGUID], TM1.[EthnicityGUID], TM1.[BenefitTypeGUID], TM1.[MaritalStatusGUID], TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, TM1.[ClientCreatedBy] AS ClientCreatedBy, TM1.[ClientTitleGUID] AS ClientTitleGUID, TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID FROM ([Client] TM1 LEFT JOIN [Titles] T2 ON T2.[TitleGUID] = TM1.[ClientTitleGUID]) WHERE TM1.[ClientTitleGUID] = ? ORDER BY TM1.[ClientGUID] ", False)
		If (cmClientSelect17.IDbCommand.Parameters.Count = 0) Then
			cmClientSelect17.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("ClientTitleGUID", SqlDbType.UniqueIdentifier))
		End If
		' Binds the title key at index 0.
		cmClientSelect17.SetParameter(0, clientTitleGUID)
		ClientSelect17 = cmClientSelect17.ExecuteReader(CommandBehavior.CloseConnection)
		Return ClientSelect17
	End Function
	''' <summary>
	''' Integer filter: any Int32 is accepted, including zero and negatives, and is compared for
	''' equality with no range check. A value with no matching rows yields an empty reader.
	''' </summary>
	Public Function OpenByClientEntryTypeID(ByVal clientEntryTypeID As System.Int32) As IDataReader
		init_reader()

		connDefault = dsDefault.GetReadWriteConnection()
		cmClientSelect17 = connDefault.GetNewCommand("SELECT TM1.[ClientGUID], TM1.[MailingList], TM1.[Deceased], TM1.[PrivacyFormSigned], TM1.[AppointmentQtyOnLoad], TM1.[FriendlyClientID], TM1.[FirstName], TM1.[LastName], TM1.[PreferredName], TM1.[DateOfBirth], TM1.[Notes], TM1.[HealthFundMemberID], TM1.[MedicareNo], TM1.[MedicareExpiry], TM1.[SMS_Reminder], TM1.[Email_Reminder], TM1.[Phone_Reminder], T2.[Title] AS ClientTitle, TM1.[ClientLastUpdated], TM1.[ClientCreated], TM1.[ClientPractitionerID], TM1.[OccupationDetails], TM1.[Gender], TM1.[ThirdPartyBillableGUID], TM1.[ClientCustomText1], TM1.[ClientCustomText2], TM1.[ClientCustomCheck1], TM1.[ClientCustomCheck2], TM1.[ClientCustomCheck3], TM1.[ClientCustomCheck4], TM1.[ClientCustomCheck5], TM1.[ClientCustomDate1], TM1.[ClientCustomDate2], TM1.[MedicareReferenceNumber], TM1.[MedicareDetailsLastVerifiedDate], TM1.[RedFlag], TM1.[RedFlagNote], TM1.[ClientEntryTypeID], TM1.[OccupationGUID], TM1.[HealthFundGUID], TM1.[EthnicityGUID], TM1.[BenefitTypeGUID], TM1.[MaritalStatusGUID], TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, TM1.[ClientCreatedBy] AS ClientCreatedBy, TM1.[ClientTitleGUID] AS ClientTitleGUID, TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID FROM ([Client] TM1 LEFT JOIN [Titles] T2 ON T2.[TitleGUID] = TM1.[ClientTitleGUID]) WHERE TM1.[ClientEntryTypeID] = ? ORDER BY TM1.[ClientGUID] ", False)
		If (cmClientSelect17.IDbCommand.Parameters.Count = 0) Then
			' Declared as Int to match the integer column. The value goes in at index 0 below.
			cmClientSelect17.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("ClientEntryTypeID", SqlDbType.Int))
		End If
		cmClientSelect17.SetParameter(0, clientEntryTypeID)
		ClientSelect17 = cmClientSelect17.ExecuteReader(CommandBehavior.CloseConnection)
		Return ClientSelect17
	End Function
	''' <summary>
	''' Lists the clients whose ClientCreatedBy equals the given integer. As with the other integer
	''' filters, NULL values in that column never match.
	''' </summary>
	Public Function OpenByClientCreatedBy(ByVal clientCreatedBy As System.Int32) As IDataReader
		init_reader()

		connDefault = dsDefault.GetReadWriteConnection()
		cmClientSelect17 = connDefault.GetNewCommand("SELECT TM1.[ClientGUID], TM1.[MailingList], TM1.[Deceased], TM1.[PrivacyFormSigned], TM1.[AppointmentQtyOnLoad], TM1.[FriendlyClientID], TM1.[FirstName], TM1.[LastName], TM1.[PreferredName], TM1.[DateOfBirth], TM1.[Notes], TM1.[HealthFundMemberID], TM1.[MedicareNo], TM1.[MedicareExpiry], TM1.[SMS_Reminder], TM1.[Email_Reminder], TM1.[Phone_Reminder], T2.[Title] AS ClientTitle, TM1.[ClientLastUpdated], TM1.[ClientCreated], TM1.[ClientPractitionerID], TM1.[OccupationDetails], TM1.[Gender], TM1.[ThirdPartyBillableGUID], TM1.[ClientCustomText1], TM1.[ClientCustomText2], TM1.[ClientCustomCheck1], TM1.[ClientCustomCheck2], TM1.[ClientCustomCheck3], TM1.[ClientCustomCheck4], TM1.[ClientCustomCheck5], TM1.[ClientCustomDate1], TM1.[ClientCustomDate2], TM1.[MedicareReferenceNumber], TM1.[MedicareDetailsLastVerifiedDate], TM1.[RedFlag], TM1.[RedFlagNote], TM1.[ClientEntryTypeID], TM1.[OccupationGUID], TM1.[HealthFundGUID], TM1.[EthnicityGUID], TM1.[BenefitTypeGUID], TM1.[MaritalStatusGUID], TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, TM1.[ClientCreatedBy] AS ClientCreatedBy, TM1.[ClientTitleGUID] AS ClientTitleGUID, TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID FROM ([Client] TM1 LEFT JOIN [Titles] T2 ON T2.[TitleGUID] = TM1.[ClientTitleGUID]) WHERE TM1.[ClientCreatedBy] = ? ORDER BY TM1.[ClientGUID] ", False)
		If (cmClientSelect17.IDbCommand.Parameters.Count = 0) Then
			cmClientSelect17.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("ClientCreatedBy", SqlDbType.Int))
		End If
		' Binds the integer at the only placeholder.
		cmClientSelect17.SetParameter(0, clientCreatedBy)
		ClientSelect17 = cmClientSelect17.ExecuteReader(CommandBehavior.CloseConnection)
		Return ClientSelect17
	End Function
	''' <summary>
	''' Lists the clients whose ClientLastUpdatedBy equals the given integer. It shares the shape
	''' and rules of OpenByClientCreatedBy.
	''' </summary>
	Public Function OpenByClientLastUpdatedBy(ByVal clientLastUpdatedBy As System.Int32) As IDataReader
		init_reader()

		connDefault = dsDefault.GetReadWriteConnection()
		cmClientSelect17 = connDefault.GetNewCommand("SELECT TM1.[ClientGUID], TM1.[MailingList], TM1.[Deceased], TM1.[PrivacyFormSigned], TM1.[AppointmentQtyOnLoad], TM1.[FriendlyClientID], TM1.[FirstName], TM1.[LastName], TM1.[PreferredName], TM1.[DateOfBirth], TM1.[Notes], TM1.[HealthFundMemberID], TM1.[MedicareNo], TM1.[MedicareExpiry], TM1.[SMS_Reminder], TM1.[Email_Reminder], TM1.[Phone_Reminder], T2.[Title] AS ClientTitle, TM1.[ClientLastUpdated], TM1.[ClientCreated], TM1.[ClientPractitionerID], TM1.[OccupationDetails], TM1.[Gender], TM1.[ThirdPartyBillableGUID], TM1.[ClientCustomText1], TM1.[ClientCustomText2], TM1.[ClientCustomCheck1], TM1.[ClientCustomCheck2], TM1.[ClientCustomCheck3], TM1.[ClientCustomCheck4], TM1.[ClientCustomCheck5], TM1.[ClientCustomDate1], TM1.[ClientCustomDate2], TM1.[MedicareReferenceNumber], TM1.[MedicareDetailsLastVerifiedDate], TM1.[RedFlag], TM1.[RedFlagNote], TM1.[ClientEntryTypeID], TM1.[OccupationGUID], TM1.[HealthFundGUID], TM1.[EthnicityGUID], TM1.[BenefitTypeGUID], TM1.[MaritalStatusGUID], TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, TM1.[ClientCreatedBy] AS ClientCreatedBy, TM1.[ClientTitleGUID] AS ClientTitleGUID, TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID FROM ([Client] TM1 LEFT JOIN [Titles] T2 ON T2.[TitleGUID] = TM1.[ClientTitleGUID]) WHERE TM1.[ClientLastUpdatedBy] = ? ORDER BY TM1.[ClientGUID] ", False)
		If (cmClientSelect17.IDbCommand.Parameters.Count = 0) Then
			cmClientSelect17.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("ClientLastUpdatedBy", SqlDbType.Int))
		End If
		' Binds the integer at position 0.
		cmClientSelect17.SetParameter(0, clientLastUpdatedBy)
		ClientSelect17 = cmClientSelect17.ExecuteReader(CommandBehavior.CloseConnection)
		Return ClientSelect17
	End Function
	'--------------------------------------------------
	' Implement the IDisposable Interface, Dispose(), and Close() 
	' so consumers can call Close() or Dispose().
	'--------------------------------------------------
	Public Sub Dispose() _
	Implements IDisposable.Dispose
		' Makes repeated Dispose or Close calls do nothing until an Open method resets the flag
		' through Initialize.
		If Not m_Disposed Then
			' The flag is set before any cleanup runs, so a failure during cleanup still leaves
			' the object marked as disposed and cleanup is not attempted again.
			m_Disposed = True
			' Explicit cleanup goes here.
			Try
				' The reader is closed first. With CloseConnection, this also closes its
				' connection, so the explicit connection close below may find it already closed.
				If ClientSelect17 IsNot Nothing Then ClientSelect17.Close()
			Finally
				' The nested Try/Finally blocks ensure that a failure closing the reader still
				' lets the connection close, and that both failures still let the store be
				' disposed.
				Try
					' Covers the case where a connection was opened but executing the command
					' threw, leaving no new reader to close it.
					If connDefault IsNot Nothing Then connDefault.Close()
				Finally
					' Runs last whatever happened above, so the data store is released even when
					' closing the reader or the connection throws.
					Me.Cleanup()
				End Try
			End Try
		End If
	End Sub

	''' <summary>
	''' Alias for Dispose, so callers can end a query with either name and get the same release
	''' order.
	''' </summary>
	Public Sub Close()
		Dispose()
	End Sub

	''' <summary>
	''' Disposes the store but leaves the field set. init_reader relies on the non-Nothing value to
	''' call Dispose, which then returns early because m_Disposed is already True.
	''' </summary>
	Protected Sub Cleanup()
		If dsDefault IsNot Nothing Then dsDefault.Dispose()
	End Sub

	''' <summary>
	''' Called only from init_reader, before the new store exists. Clearing m_Disposed here is what
	''' arms Dispose for the resources about to be opened.
	''' </summary>
	Private Sub Initialize()
		m_Disposed = False
		scmdbuf = ""
	End Sub
End Class
End Namespace
