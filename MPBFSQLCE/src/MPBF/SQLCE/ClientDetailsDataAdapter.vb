' Loads client records and their related detail tables from a SQL Server Compact database into a
' typed ClientDetailsDataSet, and counts clients that match a single column value. Each public
' entry point follows the same sequence: InitializeMembers builds a fresh DataStore, a connection
' is taken for the current Transaction, the caller's dataset replaces the working one, a Load
' routine runs, AcceptChanges is called, and Cleanup runs in a Finally block. The lookup value
' reaches the Load routines through the shared rowClient field, not as an argument, and
' FillByClientGUID reads its found flag back from RcdFound11. The IDataAdapter mapping members
' return fixed values. Option Strict Off permits the implicit Object-to-Guid conversions used when
' keys are read from records.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.SqlServerCe
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Globalization
Imports System.Resources


Namespace MPBF.SQLCE
Partial Public Class ClientDetailsDataAdapter
    Implements System.Data.IDataAdapter
    Implements IClientDetailsDataAdapter


#Region "Variables"
	''' <summary>
	''' Working dataset for the Load routines. InitializeMembers replaces it with a new empty
	''' ClientDetailsDataSet, so each Fill method must assign the caller's dataset after
	''' InitializeMembers has run, not before.
	''' </summary>
	Private ClientDetailsSet As ClientDetailsDataSet
	''' <summary>
	''' Set through the Transaction property and handed to every GetReadWriteConnection call in this
	''' class, so fills and counts run against the transaction the caller supplies.
	''' </summary>
	Private daCurrentTransaction As IDbTransaction

	Private rowClientMedicalConditions As ClientDetailsDataSet.ClientMedicalConditionsRow
	Private rowClientSupplements As ClientDetailsDataSet.ClientSupplementsRow
	Private rowReferral As ClientDetailsDataSet.ReferralRow
	Private rowEmail As ClientDetailsDataSet.EmailRow
	Private rowPhone As ClientDetailsDataSet.PhoneRow
	Private rowAddress As ClientDetailsDataSet.AddressRow
	Private rowContacts As ClientDetailsDataSet.ContactsRow
	Private rowClientMedications As ClientDetailsDataSet.ClientMedicationsRow
	Private rowClient As ClientDetailsDataSet.ClientRow
	''' <summary>
	''' Only the first element is read, by the parameterless-key Fill overload. When it holds a
	''' value, that value's string form is parsed as a Guid and a single client is loaded instead of
	''' the full table.
	''' </summary>
	Private fillDataParameters As SqlCeParameter()
    ''' <summary>
    ''' Select list with TM1 and T2 table aliases; T2's Title column is returned as ClientTitle. Any
    ''' query that uses this list must alias its tables with the same names.
    ''' </summary>
    Private ReadOnly m_SelectString11 As String = "TM1.[ClientGUID], TM1.[MailingList], TM1.[Deceased], TM1.[PrivacyFormSigned], TM1.[AppointmentQtyOnLoad], TM1.[FriendlyClientID], TM1.[FirstName], TM1.[LastName], TM1.[PreferredName], TM1.[DateOfBirth], TM1.[Notes], TM1.[HealthFundMemberID], TM1.[MedicareNo], TM1.[MedicareExpiry], TM1.[SMS_Reminder], TM1.[Email_Reminder], TM1.[Phone_Reminder], T2.[Title] AS ClientTitle, TM1.[ClientLastUpdated], TM1.[ClientCreated], TM1.[ClientPractitionerID], TM1.[OccupationDetails], TM1.[Gender], TM1.[ThirdPartyBillableGUID], TM1.[ClientCustomText1], TM1.[ClientCustomText2], TM1.[ClientCustomCheck1], TM1.[ClientCustomCheck2], TM1.[ClientCustomCheck3], TM1.[ClientCustomCheck4], TM1.[ClientCustomCheck5], TM1.[ClientCustomDate1], TM1.[ClientCustomDate2], TM1.[MedicareReferenceNumber], TM1.[MedicareDetailsLastVerifiedDate], TM1.[RedFlag], TM1.[RedFlagNote], TM1.[ClientEntryTypeID], TM1.[OccupationGUID], TM1.[HealthFundGUID], TM1.[EthnicityGUID], TM1.[BenefitTypeGUID], TM1.[MaritalStatusGUID], TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, TM1.[ClientCreatedBy] AS ClientCreatedBy, TM1.[ClientTitleGUID] AS ClientTitleGUID, TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID"

	Public Event ClientMedicalConditionsUpdated As ClientMedicalConditionsUpdateEventHandler

	''' <summary>
	''' Flag set by the load code. FillByClientGUID turns it into its result: zero means no client
	''' was found, and any other value means one was.
	''' </summary>
	Private RcdFound11 As Short
	Private RcdFound22 As Short
	Private RcdFound24 As Short
	Private RcdFound60 As Short
	Private RcdFound32 As Short
	Private RcdFound54 As Short
	Private RcdFound3 As Short
	Private RcdFound26 As Short
	Private RcdFound23 As Short
	Private IsModified As Short
	Private recordCount As Integer
	Private Gx_cnt As Integer

    Dim scmdbuf As String
    Dim m_WhereString As String
    Private X38Appoint As Date
    Private _Gxremove As Boolean
    Private _Gxremove167 As Boolean
    Private _Gxremove163 As Boolean
    Private _Gxremove148 As Boolean
    Private _Gxremove144 As Boolean
    Private _Gxremove137 As Boolean
    Private _Gxremove130 As Boolean
    Private _Gxremove123 As Boolean
    Private _Gxremove119 As Boolean

	''' <summary>
	''' Created anew on each InitializeMembers call with the SQL Server Compact handler, the
	''' configured connection string and the transaction slot name, so no DataStore carries over
	''' between calls.
	''' </summary>
	Private dsDefault As DataStore

	Private resourceManager As ResourceManager
	Private resourceManagerTables As ResourceManager

	''' <summary>
	''' Assigned at the start of each public method from dsDefault, using the current transaction.
	''' </summary>
	Private connDefault As ReadWriteConnection

	''' <summary>
	''' Each command field is paired with the reader field below it. The count methods close their
	''' reader once they have read the single value from it.
	''' </summary>
	Private cmClientSelect1 As ReadWriteCommand
	Private ClientSelect1 As IDataReader

	Private cmClientSelect2 As ReadWriteCommand
	Private ClientSelect2 As IDataReader

	Private cmClientSelect3 As ReadWriteCommand
	Private ClientSelect3 As IDataReader

	Private cmClientSelect4 As ReadWriteCommand
	Private ClientSelect4 As IDataReader

	Private cmClientSelect5 As ReadWriteCommand
	Private ClientSelect5 As IDataReader

	Private cmClientSelect6 As ReadWriteCommand
	Private ClientSelect6 As IDataReader

	Private cmClientSelect7 As ReadWriteCommand
	Private ClientSelect7 As IDataReader

	Private cmClientSelect8 As ReadWriteCommand
	Private ClientSelect8 As IDataReader

	Private cmClientSelect9 As ReadWriteCommand
	Private ClientSelect9 As IDataReader

	Private cmClientSelect10 As ReadWriteCommand
	Private ClientSelect10 As IDataReader

	Private cmClientSelect11 As ReadWriteCommand
	Private ClientSelect11 As IDataReader

	Private cmClientSelect12 As ReadWriteCommand
	Private ClientSelect12 As IDataReader

	Private cmClientSelect13 As ReadWriteCommand
	Private ClientSelect13 As IDataReader

	Private cmClientSelect14 As ReadWriteCommand
	Private ClientSelect14 As IDataReader

	Private cmClientMedicalConditionsSelect1 As ReadWriteCommand
	Private ClientMedicalConditionsSelect1 As IDataReader

	Private cmClientSupplementsSelect1 As ReadWriteCommand
	Private ClientSupplementsSelect1 As IDataReader

	Private cmReferralSelect1 As ReadWriteCommand
	Private ReferralSelect1 As IDataReader

	Private cmEmailSelect1 As ReadWriteCommand
	Private EmailSelect1 As IDataReader

	Private cmPhoneSelect1 As ReadWriteCommand
	Private PhoneSelect1 As IDataReader

	Private cmAddressSelect1 As ReadWriteCommand
	Private AddressSelect1 As IDataReader

	Private cmContactsSelect1 As ReadWriteCommand
	Private ContactsSelect1 As IDataReader

	Private cmClientMedicationsSelect1 As ReadWriteCommand
	Private ClientMedicationsSelect1 As IDataReader

	Private cmClientSelect16 As ReadWriteCommand
	Private ClientSelect16 As IDataReader
	Private Gx_mode As StatementType
	Private sMode22 As StatementType
	Private sMode24 As StatementType
	Private sMode60 As StatementType
	Private sMode32 As StatementType
	Private sMode54 As StatementType
	Private sMode3 As StatementType
	Private sMode26 As StatementType
	Private sMode23 As StatementType
	Private sMode11 As StatementType
#End Region

#Region "Initialize"
	''' <summary>
	''' Resets the per-call state before any database work. The order matters: the dataset is
	''' replaced first, then Initialize runs, then the DataStore is built.
	''' </summary>
	Private Sub InitializeMembers()
		ClientDetailsSet = New ClientDetailsDataSet
		Initialize()
        dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
	End Sub
#End Region


#Region "Implementation of IDataAdapter"
	''' <summary>
	''' Stores the transaction only. The value takes effect the next time a method obtains a
	''' connection, not on a connection that is already open.
	''' </summary>
	Property Transaction() As IDbTransaction Implements IClientDetailsDataAdapter.Transaction
		Get
			Transaction = daCurrentTransaction
		End Get
		Set(ByVal Value As IDbTransaction)
			daCurrentTransaction = Value
		End Set
	End Property

	''' <summary>
	''' The getter always returns Passthrough, and the setter discards its value, so callers cannot
	''' change this behaviour.
	''' </summary>
	Property MissingMappingAction() As MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
		Get
			Return System.Data.MissingMappingAction.Passthrough
		End Get
		Set(ByVal Value As System.Data.MissingMappingAction)

		End Set
	End Property

	''' <summary>
	''' The getter always returns Ignore, and the setter discards its value.
	''' </summary>
	Property MissingSchemaAction() As MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
		Get
			Return System.Data.MissingSchemaAction.Ignore
		End Get
		Set(ByVal Value As System.Data.MissingSchemaAction)

		End Set
	End Property


	''' <summary>
	''' Returns a new, empty collection on every call, so any mapping a caller adds is lost and has
	''' no effect on fills.
	''' </summary>
	ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
		Get
			Return New System.Data.Common.DataTableMappingCollection
		End Get
	End Property


	''' <summary>
	''' Does not touch the database and ignores schemaType. It copies the tables already in the
	''' dataset into an array, so a dataset with no tables gives a zero-length array because the
	''' upper bound is -1.
	''' </summary>
	Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
		Dim dt(dataSet.Tables.Count - 1) As DataTable

		dataSet.Tables.CopyTo(dt, 0)

		Return dt
	End Function

	''' <summary>
	''' Reads the key from the record's ClientGUID column. Under Option Strict Off the Object is
	''' converted to Guid implicitly, so a value that is not a Guid fails here before any query
	''' runs.
	''' </summary>
	Public Overridable Overloads Function Fill(ByVal dataSet As ClientDetailsDataSet, ByVal dataRecord As IDataRecord) As Integer
		Dim clientGUID As Guid

		clientGUID = dataRecord.Item("ClientGUID")

		Return Fill(dataSet, clientGUID)
	End Function

	''' <summary>
	''' Same as the IDataRecord overload, but reads the ClientGUID column of a DataRow.
	''' </summary>
	Public Overridable Overloads Function Fill(ByVal dataSet As ClientDetailsDataSet, ByVal dataRecord As System.Data.DataRow) As Integer
		Dim clientGUID As Guid

		clientGUID = dataRecord.Item("ClientGUID")

		Return Fill(dataSet, clientGUID)
	End Function

	''' <summary>
	''' Strict single-client load. A missing client raises ClientNotFoundException with a message
	''' built from resource strings, formatted with the invariant culture. A successful load always
	''' returns 0, not a row count.
	''' </summary>
	Public Overridable Overloads Function Fill(ByVal dataSet As ClientDetailsDataSet, ByVal clientGUID As Guid) As Integer Implements IClientDetailsDataAdapter.Fill
		' FillByClientGUID has already run InitializeMembers and Cleanup by this point, so only
		' the resource managers are used in the throw below.
		If FillByClientGUID(dataSet, clientGUID) = False Then
			Throw New ClientNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Client")))
		End If

		Return 0
	End Function

	''' <summary>
	''' With no usable first entry in fillDataParameters, loads every client through
	''' LoadChildClient. The arguments 0 and -1 are the same start and limit that the non-paged Fill
	''' methods pass.
	''' </summary>
	Public Overridable Overloads Function Fill(ByVal dataSet As ClientDetailsDataSet) As Integer Implements IClientDetailsDataAdapter.Fill

		' Both checks are needed: the array may be Nothing, and its first parameter may have no
		' value. Either case falls through to the full load.
		If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
			' Parsing goes through ToString, so a parameter holding a Guid or its string form both
			' work. Text that is not in Guid format makes the Guid constructor throw, and a
			' missing client throws ClientNotFoundException.
			Fill(dataSet, New Guid(fillDataParameters(0).Value.ToString))
			Return 0
		End If

        Try
            InitializeMembers()
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            ' Must follow InitializeMembers, which would otherwise replace the caller's dataset
            ' with its own empty one.
            ClientDetailsSet = dataSet

            LoadChildClient(0, -1)
            ' Marks all loaded rows as Unchanged, so the dataset holds no pending changes after
            ' the fill.
            dataSet.AcceptChanges()
        Finally
            ' Runs even when the load throws, so per-call resources are released on failure too.
            Cleanup()
        End Try

		Return 0
	End Function
#End Region


#Region "FillMethods"
	''' <summary>
	''' Returns True when the client exists. The key is not passed to LoadByClientGUID directly; it
	''' is placed on rowClient, which the load routine reads from the shared field.
	''' </summary>
	Public Overridable Function FillByClientGUID(ByVal dataSet As ClientDetailsDataSet, ByVal clientGUID As Guid) As Boolean Implements IClientDetailsDataAdapter.FillByClientGUID
		' Runs outside the Try block, so Cleanup does not run if initialization itself fails.
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

			ClientDetailsSet = dataSet
			' NewClientRow creates a detached row that is never added to the Client table. It
			' serves only as a holder for the filter value.
			rowClient = ClientDetailsSet.Client.NewClientRow
			rowClient.ClientGUID = clientGUID
			' Start row 0 and limit -1 are the values every non-paged Fill passes; the paged
			' variants pass the caller's startRow and maxRows in their place.
			LoadByClientGUID(0, -1)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try

		' RcdFound11 is set during the load and is still readable after Cleanup. For example, a
		' key with no matching row leaves it at 0, so the method returns False.
		If RcdFound11 = 0 Then Return False Else Return True
	End Function

	''' <summary>
	''' Loads all clients whose MaritalStatusGUID equals the argument. The return value is always 0,
	''' whatever the number of rows loaded.
	''' </summary>
	Public Overridable Function FillByMaritalStatusGUID(ByVal dataSet As ClientDetailsDataSet, ByVal maritalStatusGUID As Guid) As Integer Implements IClientDetailsDataAdapter.FillByMaritalStatusGUID
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

			ClientDetailsSet = dataSet
			rowClient = ClientDetailsSet.Client.NewClientRow
			rowClient.MaritalStatusGUID = maritalStatusGUID
			LoadByMaritalStatusGUID(0, -1)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try

		Return 0
	End Function

	''' <summary>
	''' Paged form of FillByMaritalStatusGUID. startRow and maxRows go to the load routine
	''' unchanged, with no range check here.
	''' </summary>
	Public Overridable Function FillPageByMaritalStatusGUID(ByVal dataSet As ClientDetailsDataSet, ByVal maritalStatusGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDetailsDataAdapter.FillPageByMaritalStatusGUID
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

			ClientDetailsSet = dataSet
			rowClient = ClientDetailsSet.Client.NewClientRow
			rowClient.MaritalStatusGUID = maritalStatusGUID
			LoadByMaritalStatusGUID(startRow, maxRows)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try

		Return 0
	End Function

	''' <summary>
	''' Wraps the internal count so that setup and Cleanup surround it; the Finally block still runs
	''' after the Return.
	''' </summary>
	Public Overridable Function GetRecordCountByMaritalStatusGUID(ByVal maritalStatusGUID As Guid) As Integer Implements IClientDetailsDataAdapter.GetRecordCountByMaritalStatusGUID
		Try
			InitializeMembers()
			Return GetInternalRecordCountByMaritalStatusGUID(maritalStatusGUID)
		Finally
			Cleanup()
		End Try
	End Function

	''' <summary>
	''' Counts matching Client rows with a single COUNT query and returns the value. The result is
	''' also left in the recordCount field.
	''' </summary>
	Private Function GetInternalRecordCountByMaritalStatusGUID(ByVal maritalStatusGUID As Guid) As Integer
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

		' SQL Server Compact binds the ? placeholder by position, so the parameter added below
		' must be at index 0.
		cmClientSelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Client] WHERE [MaritalStatusGUID] = ? ", False)

		' Adds the parameter only when the command has none, so a command that already carries one
		' does not get a second, out-of-position parameter.
		If cmClientSelect1.IDbCommand.Parameters.Count = 0 Then
            cmClientSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("MaritalStatusGUID", SqlDbType.UniqueIdentifier))
		End If
		' The marital status count binds through SetParameterGuid, while the other counts use
		' SetParameter.
		cmClientSelect1.SetParameterGuid(0, maritalStatusGUID)
		ClientSelect1 = cmClientSelect1.FetchData
		' A NULL result is treated as zero, so the method returns 0 rather than throwing in that
		' case.
		If ClientSelect1.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = ClientSelect1.GetInt32(0)
		End If
		' Closes the reader before returning, so no open reader is left on the connection when
		' Cleanup runs.
		ClientSelect1.Close()

		Return recordCount
	End Function

	Public Overridable Function FillByBenefitTypeGUID(ByVal dataSet As ClientDetailsDataSet, ByVal benefitTypeGUID As Guid) As Integer Implements IClientDetailsDataAdapter.FillByBenefitTypeGUID
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

			ClientDetailsSet = dataSet
			rowClient = ClientDetailsSet.Client.NewClientRow
			rowClient.BenefitTypeGUID = benefitTypeGUID
			LoadByBenefitTypeGUID(0, -1)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try

		Return 0
	End Function

	Public Overridable Function FillPageByBenefitTypeGUID(ByVal dataSet As ClientDetailsDataSet, ByVal benefitTypeGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDetailsDataAdapter.FillPageByBenefitTypeGUID
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

			ClientDetailsSet = dataSet
			rowClient = ClientDetailsSet.Client.NewClientRow
			rowClient.BenefitTypeGUID = benefitTypeGUID
			LoadByBenefitTypeGUID(startRow, maxRows)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try

		Return 0
	End Function

	Public Overridable Function GetRecordCountByBenefitTypeGUID(ByVal benefitTypeGUID As Guid) As Integer Implements IClientDetailsDataAdapter.GetRecordCountByBenefitTypeGUID
		Try
			InitializeMembers()
			Return GetInternalRecordCountByBenefitTypeGUID(benefitTypeGUID)
		Finally
			Cleanup()
		End Try
	End Function

	Private Function GetInternalRecordCountByBenefitTypeGUID(ByVal benefitTypeGUID As Guid) As Integer
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

		cmClientSelect2 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Client] WHERE [BenefitTypeGUID] = ? ", False)

		If cmClientSelect2.IDbCommand.Parameters.Count = 0 Then
            cmClientSelect2.IDbCommand.Parameters.Add(New SqlCeParameter("BenefitTypeGUID", SqlDbType.UniqueIdentifier))
		End If
		' Binds the Guid through the general SetParameter call to the single positional
		' placeholder.
		cmClientSelect2.SetParameter(0, benefitTypeGUID)
		ClientSelect2 = cmClientSelect2.FetchData
		If ClientSelect2.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = ClientSelect2.GetInt32(0)
		End If
		ClientSelect2.Close()

		Return recordCount
	End Function

	Public Overridable Function FillByThirdPartyBillableGUID(ByVal dataSet As ClientDetailsDataSet, ByVal thirdPartyBillableGUID As Guid) As Integer Implements IClientDetailsDataAdapter.FillByThirdPartyBillableGUID
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

			ClientDetailsSet = dataSet
			rowClient = ClientDetailsSet.Client.NewClientRow
			rowClient.ThirdPartyBillableGUID = thirdPartyBillableGUID
			LoadByThirdPartyBillableGUID(0, -1)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try

		Return 0
	End Function

	Public Overridable Function FillPageByThirdPartyBillableGUID(ByVal dataSet As ClientDetailsDataSet, ByVal thirdPartyBillableGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDetailsDataAdapter.FillPageByThirdPartyBillableGUID
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

			ClientDetailsSet = dataSet
			rowClient = ClientDetailsSet.Client.NewClientRow
			rowClient.ThirdPartyBillableGUID = thirdPartyBillableGUID
			LoadByThirdPartyBillableGUID(startRow, maxRows)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try

		Return 0
	End Function

	Public Overridable Function GetRecordCountByThirdPartyBillableGUID(ByVal thirdPartyBillableGUID As Guid) As Integer Implements IClientDetailsDataAdapter.GetRecordCountByThirdPartyBillableGUID
		Try
			InitializeMembers()
			Return GetInternalRecordCountByThirdPartyBillableGUID(thirdPartyBillableGUID)
		Finally
			Cleanup()
		End Try
	End Function

	Private Function GetInternalRecordCountByThirdPartyBillableGUID(ByVal thirdPartyBillableGUID As Guid) As Integer
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

		cmClientSelect3 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Client] WHERE [ThirdPartyBillableGUID] = ? ", False)

		If cmClientSelect3.IDbCommand.Parameters.Count = 0 Then
            cmClientSelect3.IDbCommand.Parameters.Add(New SqlCeParameter("ThirdPartyBillableGUID", SqlDbType.UniqueIdentifier))
		End If
		cmClientSelect3.SetParameter(0, thirdPartyBillableGUID)
		ClientSelect3 = cmClientSelect3.FetchData
		If ClientSelect3.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = ClientSelect3.GetInt32(0)
		End If
		ClientSelect3.Close()

		Return recordCount
	End Function

	''' <summary>
	''' Loads all clients whose FirstName matches. The name is placed on the detached rowClient for
	''' LoadByFirstName to read, and the method always returns 0.
	''' </summary>
	Public Overridable Function FillByFirstName(ByVal dataSet As ClientDetailsDataSet, ByVal firstName As String) As Integer Implements IClientDetailsDataAdapter.FillByFirstName
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

			ClientDetailsSet = dataSet
			rowClient = ClientDetailsSet.Client.NewClientRow
			rowClient.FirstName = firstName
			LoadByFirstName(0, -1)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try

		Return 0
	End Function

	Public Overridable Function FillPageByFirstName(ByVal dataSet As ClientDetailsDataSet, ByVal firstName As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDetailsDataAdapter.FillPageByFirstName
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

			ClientDetailsSet = dataSet
			rowClient = ClientDetailsSet.Client.NewClientRow
			rowClient.FirstName = firstName
			LoadByFirstName(startRow, maxRows)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try

		Return 0
	End Function

	Public Overridable Function GetRecordCountByFirstName(ByVal firstName As String) As Integer Implements IClientDetailsDataAdapter.GetRecordCountByFirstName
		Try
			InitializeMembers()
			Return GetInternalRecordCountByFirstName(firstName)
		Finally
			Cleanup()
		End Try
	End Function

	''' <summary>
	''' Counts clients by first name. The parameter is declared NVarChar with a size of 50.
	''' </summary>
	Private Function GetInternalRecordCountByFirstName(ByVal firstName As String) As Integer
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

		cmClientSelect4 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Client] WHERE [FirstName] = ? ", False)

		If cmClientSelect4.IDbCommand.Parameters.Count = 0 Then
			cmClientSelect4.IDbCommand.Parameters.Add(New SqlCeParameter("FirstName", SqlDbType.NVarChar, 50))
		End If
		' The argument goes through StringUtil.ObjectStringRightTrim before binding, so the bound
		' value can differ from what the caller passed.
		cmClientSelect4.SetParameter(0, StringUtil.ObjectStringRightTrim(firstName))
		ClientSelect4 = cmClientSelect4.FetchData
		If ClientSelect4.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = ClientSelect4.GetInt32(0)
		End If
		ClientSelect4.Close()

		Return recordCount
	End Function

	''' <summary>
	''' Same pattern as FillByFirstName, keyed on LastName through rowClient.
	''' </summary>
	Public Overridable Function FillByLastName(ByVal dataSet As ClientDetailsDataSet, ByVal lastName As String) As Integer Implements IClientDetailsDataAdapter.FillByLastName
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

			ClientDetailsSet = dataSet
			rowClient = ClientDetailsSet.Client.NewClientRow
			rowClient.LastName = lastName
			LoadByLastName(0, -1)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try

		Return 0
	End Function

	Public Overridable Function FillPageByLastName(ByVal dataSet As ClientDetailsDataSet, ByVal lastName As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDetailsDataAdapter.FillPageByLastName
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

			ClientDetailsSet = dataSet
			rowClient = ClientDetailsSet.Client.NewClientRow
			rowClient.LastName = lastName
			LoadByLastName(startRow, maxRows)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try

		Return 0
	End Function

	Public Overridable Function GetRecordCountByLastName(ByVal lastName As String) As Integer Implements IClientDetailsDataAdapter.GetRecordCountByLastName
		Try
			InitializeMembers()
			Return GetInternalRecordCountByLastName(lastName)
		Finally
			Cleanup()
		End Try
	End Function

	Private Function GetInternalRecordCountByLastName(ByVal lastName As String) As Integer
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

		cmClientSelect5 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Client] WHERE [LastName] = ? ", False)

		If cmClientSelect5.IDbCommand.Parameters.Count = 0 Then
			cmClientSelect5.IDbCommand.Parameters.Add(New SqlCeParameter("LastName", SqlDbType.NVarChar, 50))
		End If
		cmClientSelect5.SetParameter(0, StringUtil.ObjectStringRightTrim(lastName))
		ClientSelect5 = cmClientSelect5.FetchData
		If ClientSelect5.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = ClientSelect5.GetInt32(0)
		End If
		ClientSelect5.Close()

		Return recordCount
	End Function

	''' <summary>
	''' Loads all clients whose EthnicityGUID matches, by the same rowClient hand-off. The return
	''' value is always 0.
	''' </summary>
	Public Overridable Function FillByEthnicityGUID(ByVal dataSet As ClientDetailsDataSet, ByVal ethnicityGUID As Guid) As Integer Implements IClientDetailsDataAdapter.FillByEthnicityGUID
		InitializeMembers()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

			ClientDetailsSet = dataSet
			rowClient = ClientDetailsSet.Client.NewClientRow
			rowClient.EthnicityGUID = ethnicityGUID
			LoadByEthnicityGUID(0, -1)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try

		Return 0
	End Function
#End Region


#Region "Searches"
    Dim m_Command As ReadWriteCommand
#End Region

#Region "Properties"
    ''' <summary>
    ''' Each field is typed Object, so it can hold DBNull or Nothing as well as a column value.
    ''' </summary>
    Private m__ClientGUIDOriginal As Object
    Private m__MedicalConditionGUIDOriginal As Object
    Private m__SupplementQtyOriginal As Object
    Private m__SupplementGUIDOriginal As Object
    Private m__ReferralDetailsOriginal As Object
    Private m__ReferralDateOriginal As Object
    Private m__ReferralDurationMonthsOriginal As Object
    Private m__ReferralDurationNoOfVisitsOriginal As Object
    Private m__IsCurrentReferralOriginal As Object
    Private m__EAPReferralNumberOriginal As Object
    Private m__EAPReferralQtyUsedOriginal As Object
    Private m__ReferralATAPSNoOriginal As Object
    Private m__ReferralOrderNoOriginal As Object
    Private m__InsuranceTypeIDOriginal As Object
    Private m__ReferrerGUIDOriginal As Object
    Private m__ReferralReasonGUIDOriginal As Object
    Private m__PrimaryEmailOriginal As Object
    Private m__EmailAddressOriginal As Object
    Private m__PrimaryPhoneOriginal As Object
    Private m__PhoneNoOriginal As Object
    Private m__PhoneExtensionOriginal As Object
    Private m__PhoneNotesOriginal As Object
    Private m__PhoneTypeGUIDOriginal As Object
    Private m__AddressLine1Original As Object
    Private m__AddressLine2Original As Object
    Private m__AddressTypeGUIDOriginal As Object
    Private m__PostcodeGUIDOriginal As Object
    Private m__ContactDateOriginal As Object
    Private m__ContactTimeOriginal As Object
    Private m__MessageDetailOriginal As Object
    Private m__ContactTypeIDOriginal As Object
    Private m__LetterIDOriginal As Object
    Private m__MedicationNotesOriginal As Object
    Private m__MedicationGUIDOriginal As Object
    Private m__MailingListOriginal As Object
    Private m__DeceasedOriginal As Object
    Private m__PrivacyFormSignedOriginal As Object
    Private m__AppointmentQtyOnLoadOriginal As Object
    Private m__FriendlyClientIDOriginal As Object
    Private m__FirstNameOriginal As Object
    Private m__LastNameOriginal As Object
    Private m__PreferredNameOriginal As Object
    Private m__DateOfBirthOriginal As Object
    Private m__NotesOriginal As Object
    Private m__HealthFundMemberIDOriginal As Object
    Private m__MedicareNoOriginal As Object
    Private m__MedicareExpiryOriginal As Object
    Private m__SMS_ReminderOriginal As Object
    Private m__Email_ReminderOriginal As Object
    Private m__Phone_ReminderOriginal As Object
    Private m__ClientLastUpdatedOriginal As Object
    Private m__ClientCreatedOriginal As Object
    Private m__ClientPractitionerIDOriginal As Object
    Private m__OccupationDetailsOriginal As Object
    Private m__GenderOriginal As Object
    Private m__ThirdPartyBillableGUIDOriginal As Object
    Private m__ClientCustomText1Original As Object
    Private m__ClientCustomText2Original As Object
    Private m__ClientCustomCheck1Original As Object
    Private m__ClientCustomCheck2Original As Object
    Private m__ClientCustomCheck3Original As Object
    Private m__ClientCustomCheck4Original As Object
    Private m__ClientCustomCheck5Original As Object
    Private m__ClientCustomDate1Original As Object
    Private m__ClientCustomDate2Original As Object
    Private m__MedicareReferenceNumberOriginal As Object
    Private m__MedicareDetailsLastVerifiedDateOriginal As Object
    Private m__RedFlagOriginal As Object
    Private m__RedFlagNoteOriginal As Object
    Private m__ClientEntryTypeIDOriginal As Object
    Private m__OccupationGUIDOriginal As Object
    Private m__HealthFundGUIDOriginal As Object
    Private m__EthnicityGUIDOriginal As Object
    Private m__BenefitTypeGUIDOriginal As Object
    Private m__MaritalStatusGUIDOriginal As Object
    Private m__ClientLastUpdatedByOriginal As Object
    Private m__ClientCreatedByOriginal As Object
    Private m__ClientTitleGUIDOriginal As Object
    Private m__PreferredPaymentTypeGUIDOriginal As Object
#End Region

End Class
End Namespace
