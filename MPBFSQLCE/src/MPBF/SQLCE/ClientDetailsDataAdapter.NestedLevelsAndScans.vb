' Saves the pending changes of one client's child rows and builds filtered reads of the Client
' table. ProcessLevelClient walks eight child tables in a fixed order. For each changed row that
' belongs to the current rowClient, it reads the row into working fields and dispatches to an
' Insert, Delete or Update routine, signalling which one through Gx_mode. Each ScanBy routine
' filters Client, left-joined to Titles, on one column, binds that column's value from rowClient,
' and hands the result in ClientSelect16 to ScanLoadClient. All routines share the per-table row
' fields, rowClient, Gx_mode, m_WhereString and cmClientSelect16, so rowClient must already point
' at the client being saved or scanned.
Imports System
Imports System.Data
Imports System.Data.SqlServerCe
Imports Microsoft.VisualBasic
Imports MPBF.SQLCE.DataFieldUserMethods
Imports Deklarit.Utils
Imports Deklarit.Data

Imports Microsoft.Practices.EnterpriseLibrary.Security
Namespace MPBF.SQLCE
        ''' <summary>
''' Adapter class for Deklarit .Net Application Framework: 'Client Details' business object definition
''' </summary>
''' <remarks>
''' Implements IClientDetailsDataAdapter for SQL Server Compact
''' </remarks>
Partial Public Class ClientDetailsDataAdapter
	Implements IDataAdapter, IClientDetailsDataAdapter

	#Region "class ClientDetailsDataSet"
	#End Region

	#Region "class ClientMedicalConditions Row"
	#End Region

	#Region "class ClientSupplements Row"
	#End Region

	#Region "class Referral Row"
	#End Region

	#Region "class Email Row"
	#End Region

	#Region "class Phone Row"
	#End Region

	#Region "class Address Row"
	#End Region

	#Region "class Contacts Row"
	#End Region

	#Region "class ClientMedications Row"
	#End Region

	#Region "class Client Row"
	#End Region

#Region "SELECT ClientMedicalConditions ADO command setup"
#End Region

#Region "SELECT ClientSupplements ADO command setup"
#End Region

#Region "SELECT Referral ADO command setup"
#End Region

#Region "SELECT Email ADO command setup"
#End Region

#Region "SELECT Phone ADO command setup"
#End Region

#Region "SELECT Address ADO command setup"
#End Region

#Region "SELECT Contacts ADO command setup"
#End Region

#Region "SELECT ClientMedications ADO command setup"
#End Region

#Region "SELECT Client ADO command setup"
#End Region

	''' <summary>
	''' Sends every changed ClientMedications row of the current client to the database. Rows of
	''' other clients in the same data set are skipped, so the same table can be walked once per
	''' client. The field rowClientMedications is left pointing at the last row visited.
	''' </summary>
	Private Sub ProcessNestedLevelClientmedications()
		Dim currentRow As DataRow
		Dim belongsToClient As Boolean
		For Each currentRow In ClientDetailsSet.ClientMedications
			rowClientMedications = CType(currentRow, ClientDetailsDataSet.ClientMedicationsRow)
			' Unchanged rows are skipped before any column is read, so an unmodified data set
			' issues no statements.
			If Deklarit.Data.Helpers.IsRowChanged(rowClientMedications) Then
				' ADO.NET throws when the current version of a deleted row is read, so a deleted
				' row's owner is taken from its Original version instead.
				If rowClientMedications.RowState <> DataRowState.Deleted Then
					belongsToClient = rowClientMedications.ClientGUID.Equals(rowClient.ClientGUID)
				Else
					belongsToClient = rowClientMedications("ClientGUID", DataRowVersion.Original).Equals(rowClient.ClientGUID)
				End If
				' Example: a row with ClientGUID A while rowClient holds A is written; a row with
				' B is left for the pass that saves client B.
				If belongsToClient Then
					ReadRowClientmedications()
					' An Added row is always inserted, whatever the removal flag says. Otherwise
					' the removal flag, as it stands after ReadRowClientmedications has run, picks
					' Delete over Update.
					If rowClientMedications.RowState = DataRowState.Added Then
						' Gx_mode is set before each call so the called routine knows which
						' statement it is running; ProcessLevelClient restores the caller's mode
						' afterwards.
						Gx_mode = StatementType.Insert
						InsertClientmedications()
					ElseIf _Gxremove119 Then
						Gx_mode = StatementType.Delete
						DeleteClientmedications()
					Else
						Gx_mode = StatementType.Update
						UpdateClientmedications()
					End If
				End If
			End If
		Next
	End Sub

	''' <summary>
	''' Does the same ownership check and dispatch as the medications pass for Contacts rows, with
	''' an extra date and time normalisation step first.
	''' </summary>
	Private Sub ProcessNestedLevelContacts()
		Dim currentRow As DataRow
		Dim belongsToClient As Boolean
		For Each currentRow In ClientDetailsSet.Contacts
			rowContacts = CType(currentRow, ClientDetailsDataSet.ContactsRow)
			If Deklarit.Data.Helpers.IsRowChanged(rowContacts) Then
				If rowContacts.RowState <> DataRowState.Deleted Then
					' ContactDate has its time part reset and ContactTime its milliseconds reset
					' before the write, so the stored values carry only the intended precision.
					' Deleted rows are excluded because their current values cannot be written.
					rowContacts("ContactDate") = DateTimeUtil.ResetTimeObject(rowContacts("ContactDate"))
					rowContacts("ContactTime") = DateTimeUtil.ResetMillisecondsObject(rowContacts("ContactTime"))
				End If
				' The ownership test repeats the Deleted check separately from the normalisation,
				' so a deleted contact is still matched by its Original ClientGUID.
				If rowContacts.RowState <> DataRowState.Deleted Then
					belongsToClient = rowContacts.ClientGUID.Equals(rowClient.ClientGUID)
				Else
					belongsToClient = rowContacts("ClientGUID", DataRowVersion.Original).Equals(rowClient.ClientGUID)
				End If
				If belongsToClient Then
					ReadRowContacts()
					If rowContacts.RowState = DataRowState.Added Then
						Gx_mode = StatementType.Insert
						InsertContacts()
					ElseIf _Gxremove123 Then
						Gx_mode = StatementType.Delete
						DeleteContacts()
					Else
						Gx_mode = StatementType.Update
						UpdateContacts()
					End If
				End If
			End If
		Next
	End Sub

	''' <summary>
	''' Saves changed Address rows of the current client, using the same skip, ownership and
	''' Insert/Delete/Update rules as the other child passes.
	''' </summary>
	Private Sub ProcessNestedLevelAddress()
		Dim currentRow As DataRow
		Dim belongsToClient As Boolean
		For Each currentRow In ClientDetailsSet.Address
			rowAddress = CType(currentRow, ClientDetailsDataSet.AddressRow)
			If Deklarit.Data.Helpers.IsRowChanged(rowAddress) Then
				If rowAddress.RowState <> DataRowState.Deleted Then
					belongsToClient = rowAddress.ClientGUID.Equals(rowClient.ClientGUID)
				Else
					belongsToClient = rowAddress("ClientGUID", DataRowVersion.Original).Equals(rowClient.ClientGUID)
				End If
				If belongsToClient Then
					ReadRowAddress()
					If rowAddress.RowState = DataRowState.Added Then
						Gx_mode = StatementType.Insert
						InsertAddress()
					ElseIf _Gxremove130 Then
						Gx_mode = StatementType.Delete
						DeleteAddress()
					Else
						Gx_mode = StatementType.Update
						UpdateAddress()
					End If
				End If
			End If
		Next
	End Sub

	''' <summary>
	''' Saves changed Phone rows that belong to rowClient, matching deleted rows by their Original
	''' ClientGUID.
	''' </summary>
	Private Sub ProcessNestedLevelPhone()
		Dim currentRow As DataRow
		Dim belongsToClient As Boolean
		For Each currentRow In ClientDetailsSet.Phone
			rowPhone = CType(currentRow, ClientDetailsDataSet.PhoneRow)
			If Deklarit.Data.Helpers.IsRowChanged(rowPhone) Then
				If rowPhone.RowState <> DataRowState.Deleted Then
					belongsToClient = rowPhone.ClientGUID.Equals(rowClient.ClientGUID)
				Else
					belongsToClient = rowPhone("ClientGUID", DataRowVersion.Original).Equals(rowClient.ClientGUID)
				End If
				If belongsToClient Then
					ReadRowPhone()
					If rowPhone.RowState = DataRowState.Added Then
						Gx_mode = StatementType.Insert
						InsertPhone()
					ElseIf _Gxremove137 Then
						Gx_mode = StatementType.Delete
						DeletePhone()
					Else
						Gx_mode = StatementType.Update
						UpdatePhone()
					End If
				End If
			End If
		Next
	End Sub

	''' <summary>
	''' Saves changed Email rows that belong to rowClient, with the same per-row dispatch as the
	''' other child tables.
	''' </summary>
	Private Sub ProcessNestedLevelEmail()
		Dim currentRow As DataRow
		Dim belongsToClient As Boolean
		For Each currentRow In ClientDetailsSet.Email
			rowEmail = CType(currentRow, ClientDetailsDataSet.EmailRow)
			If Deklarit.Data.Helpers.IsRowChanged(rowEmail) Then
				If rowEmail.RowState <> DataRowState.Deleted Then
					belongsToClient = rowEmail.ClientGUID.Equals(rowClient.ClientGUID)
				Else
					belongsToClient = rowEmail("ClientGUID", DataRowVersion.Original).Equals(rowClient.ClientGUID)
				End If
				If belongsToClient Then
					ReadRowEmail()
					If rowEmail.RowState = DataRowState.Added Then
						Gx_mode = StatementType.Insert
						InsertEmail()
					ElseIf _Gxremove144 Then
						Gx_mode = StatementType.Delete
						DeleteEmail()
					Else
						Gx_mode = StatementType.Update
						UpdateEmail()
					End If
				End If
			End If
		Next
	End Sub

	''' <summary>
	''' Saves changed Referral rows of the current client after normalising their date column.
	''' </summary>
	Private Sub ProcessNestedLevelReferral()
		Dim currentRow As DataRow
		Dim belongsToClient As Boolean
		For Each currentRow In ClientDetailsSet.Referral
			rowReferral = CType(currentRow, ClientDetailsDataSet.ReferralRow)
			If Deklarit.Data.Helpers.IsRowChanged(rowReferral) Then
				If rowReferral.RowState <> DataRowState.Deleted Then
					' ReferralDate has its time part reset before the row is written. Unlike
					' Contacts, no time-of-day column is adjusted here.
					rowReferral("ReferralDate") = DateTimeUtil.ResetTimeObject(rowReferral("ReferralDate"))
				End If
				If rowReferral.RowState <> DataRowState.Deleted Then
					belongsToClient = rowReferral.ClientGUID.Equals(rowClient.ClientGUID)
				Else
					belongsToClient = rowReferral("ClientGUID", DataRowVersion.Original).Equals(rowClient.ClientGUID)
				End If
				If belongsToClient Then
					ReadRowReferral()
					If rowReferral.RowState = DataRowState.Added Then
						Gx_mode = StatementType.Insert
						InsertReferral()
					ElseIf _Gxremove148 Then
						Gx_mode = StatementType.Delete
						DeleteReferral()
					Else
						Gx_mode = StatementType.Update
						UpdateReferral()
					End If
				End If
			End If
		Next
	End Sub

	''' <summary>
	''' Saves changed ClientSupplements rows that belong to rowClient.
	''' </summary>
	Private Sub ProcessNestedLevelClientsupplements()
		Dim currentRow As DataRow
		Dim belongsToClient As Boolean
		For Each currentRow In ClientDetailsSet.ClientSupplements
			rowClientSupplements = CType(currentRow, ClientDetailsDataSet.ClientSupplementsRow)
			If Deklarit.Data.Helpers.IsRowChanged(rowClientSupplements) Then
				If rowClientSupplements.RowState <> DataRowState.Deleted Then
					belongsToClient = rowClientSupplements.ClientGUID.Equals(rowClient.ClientGUID)
				Else
					belongsToClient = rowClientSupplements("ClientGUID", DataRowVersion.Original).Equals(rowClient.ClientGUID)
				End If
				If belongsToClient Then
					ReadRowClientsupplements()
					If rowClientSupplements.RowState = DataRowState.Added Then
						Gx_mode = StatementType.Insert
						InsertClientsupplements()
					ElseIf _Gxremove163 Then
						Gx_mode = StatementType.Delete
						DeleteClientsupplements()
					Else
						Gx_mode = StatementType.Update
						UpdateClientsupplements()
					End If
				End If
			End If
		Next
	End Sub

	''' <summary>
	''' Saves changed ClientMedicalConditions rows of the current client. This is the last child
	''' table handled by ProcessLevelClient.
	''' </summary>
	Private Sub ProcessNestedLevelClientmedicalconditions()
		Dim currentRow As DataRow
		Dim belongsToClient As Boolean
		For Each currentRow In ClientDetailsSet.ClientMedicalConditions
			rowClientMedicalConditions = CType(currentRow, ClientDetailsDataSet.ClientMedicalConditionsRow)
			If Deklarit.Data.Helpers.IsRowChanged(rowClientMedicalConditions) Then
				If rowClientMedicalConditions.RowState <> DataRowState.Deleted Then
					belongsToClient = rowClientMedicalConditions.ClientGUID.Equals(rowClient.ClientGUID)
				Else
					belongsToClient = rowClientMedicalConditions("ClientGUID", DataRowVersion.Original).Equals(rowClient.ClientGUID)
				End If
				If belongsToClient Then
					ReadRowClientmedicalconditions()
					If rowClientMedicalConditions.RowState = DataRowState.Added Then
						Gx_mode = StatementType.Insert
						InsertClientmedicalconditions()
					ElseIf _Gxremove167 Then
						Gx_mode = StatementType.Delete
						DeleteClientmedicalconditions()
					Else
						Gx_mode = StatementType.Update
						UpdateClientmedicalconditions()
					End If
				End If
			End If
		Next
	End Sub

	''' <summary>
	''' Runs all eight child passes for the client in rowClient, in the order the calls appear. This
	''' order sets the order of statements sent to the database, so reordering it changes which
	''' child table is written first.
	''' </summary>
	Private Sub ProcessLevelClient()
		' Each child pass overwrites Gx_mode for every row it writes, so the client-level mode is
		' saved here and restored after all passes finish.
		sMode11 = Gx_mode
		ProcessNestedLevelClientmedications()
		ProcessNestedLevelContacts()
		ProcessNestedLevelAddress()
		ProcessNestedLevelPhone()
		ProcessNestedLevelEmail()
		ProcessNestedLevelReferral()
		ProcessNestedLevelClientsupplements()
		ProcessNestedLevelClientmedicalconditions()
		' Without this restore, the caller would see the mode of the last child row written
		' instead of its own. For example, it would see Update after saving a condition, even
		' while it was inserting the client.
		Gx_mode = sMode11
	End Sub

	''' <summary>
	''' Clears IsModified once the client level has been handled, so the next client starts
	''' unmodified.
	''' </summary>
	Private Sub EndLevelClient()
		IsModified = 0
	End Sub

	''' <summary>
	''' Reads the Client rows whose ClientGUID equals the one in rowClient and loads them through
	''' ScanLoadClient.
	''' </summary>
	Private Sub ScanByClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
		' The WHERE clause is kept in the shared m_WhereString field, so it stays set to this
		' filter after the scan returns.
		m_WhereString = " WHERE TM1.[ClientGUID] = ?"
		Dim sqlText As String
		' The LEFT JOIN keeps clients that have no matching Titles row; their title columns come
		' back as nulls. Ordering by ClientGUID gives a stable row order.
		sqlText = "SELECT " & m_SelectString11 & "  FROM ([Client] TM1 LEFT JOIN [Titles] T2 ON T2.[TitleGUID] = TM1.[ClientTitleGUID])" & m_WhereString & "  ORDER BY TM1.[ClientGUID] "
		cmClientSelect16 = connDefault.GetNewCommand(sqlText, False)
		' The parameter is added only when the command has none. A command that already carries
		' one keeps it, and only its value is replaced below.
		If cmClientSelect16.IDbCommand.Parameters.Count = 0 Then
			cmClientSelect16.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
		End If
		' The single placeholder is bound by position 0, so the WHERE clause must contain exactly
		' this one ? marker.
		cmClientSelect16.SetParameterGuid(0, rowClient("ClientGUID"))
		ClientSelect16 = cmClientSelect16.FetchData()
		' The found-record counter is reset before ScanLoadClient consumes ClientSelect16, so an
		' earlier scan's result cannot carry over.
		RcdFound11 = 0
		ScanLoadClient()
	End Sub

	''' <summary>
	''' Binds the current client's ClientGUID to position 0 of a command supplied by the caller. The
	''' parameter is created only when the command has no parameters yet, so repeated calls do not
	''' stack duplicates.
	''' </summary>
	Private Sub SetParametersClientGUIDClient(ByVal m_Command As Deklarit.Data.ReadWriteCommand)
		If m_Command.IDbCommand.Parameters.Count = 0 Then
			m_Command.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
		End If
		m_Command.SetParameterGuid(0, rowClient("ClientGUID"))
	End Sub

	''' <summary>
	''' Reads every client that shares rowClient's MaritalStatusGUID. The SELECT list, join and
	''' ordering match the other scans; only the filter column differs.
	''' </summary>
	Private Sub ScanByMaritalStatusGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
		m_WhereString = " WHERE TM1.[MaritalStatusGUID] = ?"
		Dim sqlText As String
		sqlText = "SELECT " & m_SelectString11 & "  FROM ([Client] TM1 LEFT JOIN [Titles] T2 ON T2.[TitleGUID] = TM1.[ClientTitleGUID])" & m_WhereString & "  ORDER BY TM1.[ClientGUID] "
		cmClientSelect16 = connDefault.GetNewCommand(sqlText, False)
		If cmClientSelect16.IDbCommand.Parameters.Count = 0 Then
			cmClientSelect16.IDbCommand.Parameters.Add(New SqlCeParameter("MaritalStatusGUID", SqlDbType.UniqueIdentifier))
		End If
		cmClientSelect16.SetParameterGuid(0, rowClient("MaritalStatusGUID"))
		ClientSelect16 = cmClientSelect16.FetchData()
		RcdFound11 = 0
		ScanLoadClient()
	End Sub

	''' <summary>
	''' Binds rowClient's MaritalStatusGUID as the only positional parameter of a caller-supplied
	''' command.
	''' </summary>
	Private Sub SetParametersMaritalStatusGUIDClient(ByVal m_Command As Deklarit.Data.ReadWriteCommand)
		If m_Command.IDbCommand.Parameters.Count = 0 Then
			m_Command.IDbCommand.Parameters.Add(New SqlCeParameter("MaritalStatusGUID", SqlDbType.UniqueIdentifier))
		End If
		m_Command.SetParameterGuid(0, rowClient("MaritalStatusGUID"))
	End Sub

	''' <summary>
	''' Reads the clients that have rowClient's BenefitTypeGUID. The value is bound with
	''' SetParameter rather than SetParameterGuid.
	''' </summary>
	Private Sub ScanByBenefitTypeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
		m_WhereString = " WHERE TM1.[BenefitTypeGUID] = ?"
		Dim sqlText As String
		sqlText = "SELECT " & m_SelectString11 & "  FROM ([Client] TM1 LEFT JOIN [Titles] T2 ON T2.[TitleGUID] = TM1.[ClientTitleGUID])" & m_WhereString & "  ORDER BY TM1.[ClientGUID] "
		cmClientSelect16 = connDefault.GetNewCommand(sqlText, False)
		If cmClientSelect16.IDbCommand.Parameters.Count = 0 Then
			cmClientSelect16.IDbCommand.Parameters.Add(New SqlCeParameter("BenefitTypeGUID", SqlDbType.UniqueIdentifier))
		End If
		cmClientSelect16.SetParameter(0, rowClient("BenefitTypeGUID"))
		ClientSelect16 = cmClientSelect16.FetchData()
		RcdFound11 = 0
		ScanLoadClient()
	End Sub

	''' <summary>
	''' Binds rowClient's BenefitTypeGUID at position 0, creating the UniqueIdentifier parameter
	''' only on first use of the command.
	''' </summary>
	Private Sub SetParametersBenefitTypeGUIDClient(ByVal m_Command As Deklarit.Data.ReadWriteCommand)
		If m_Command.IDbCommand.Parameters.Count = 0 Then
			m_Command.IDbCommand.Parameters.Add(New SqlCeParameter("BenefitTypeGUID", SqlDbType.UniqueIdentifier))
		End If
		m_Command.SetParameter(0, rowClient("BenefitTypeGUID"))
	End Sub

	''' <summary>
	''' Reads the clients that share rowClient's ThirdPartyBillableGUID and passes them to
	''' ScanLoadClient.
	''' </summary>
	Private Sub ScanByThirdPartyBillableGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
		m_WhereString = " WHERE TM1.[ThirdPartyBillableGUID] = ?"
		Dim sqlText As String
		sqlText = "SELECT " & m_SelectString11 & "  FROM ([Client] TM1 LEFT JOIN [Titles] T2 ON T2.[TitleGUID] = TM1.[ClientTitleGUID])" & m_WhereString & "  ORDER BY TM1.[ClientGUID] "
		cmClientSelect16 = connDefault.GetNewCommand(sqlText, False)
		If cmClientSelect16.IDbCommand.Parameters.Count = 0 Then
			cmClientSelect16.IDbCommand.Parameters.Add(New SqlCeParameter("ThirdPartyBillableGUID", SqlDbType.UniqueIdentifier))
		End If
		cmClientSelect16.SetParameter(0, rowClient("ThirdPartyBillableGUID"))
		ClientSelect16 = cmClientSelect16.FetchData()
		RcdFound11 = 0
		ScanLoadClient()
	End Sub

	''' <summary>
	''' Binds rowClient's ThirdPartyBillableGUID to a caller-supplied command with the same add-once
	''' rule.
	''' </summary>
	Private Sub SetParametersThirdPartyBillableGUIDClient(ByVal m_Command As Deklarit.Data.ReadWriteCommand)
		If m_Command.IDbCommand.Parameters.Count = 0 Then
			m_Command.IDbCommand.Parameters.Add(New SqlCeParameter("ThirdPartyBillableGUID", SqlDbType.UniqueIdentifier))
		End If
		m_Command.SetParameter(0, rowClient("ThirdPartyBillableGUID"))
	End Sub

	''' <summary>
	''' Reads the clients whose FirstName exactly equals the right-trimmed FirstName of rowClient.
	''' </summary>
	Private Sub ScanByFirstName(ByVal startRow As Integer, ByVal maxRows As Integer)
		m_WhereString = " WHERE TM1.[FirstName] = ?"
		Dim sqlText As String
		sqlText = "SELECT " & m_SelectString11 & "  FROM ([Client] TM1 LEFT JOIN [Titles] T2 ON T2.[TitleGUID] = TM1.[ClientTitleGUID])" & m_WhereString & "  ORDER BY TM1.[ClientGUID] "
		cmClientSelect16 = connDefault.GetNewCommand(sqlText, False)
		If cmClientSelect16.IDbCommand.Parameters.Count = 0 Then
			' The parameter is declared as NVarChar with a size of 50, so the value is sent as a
			' Unicode string of up to 50 characters.
			cmClientSelect16.IDbCommand.Parameters.Add(New SqlCeParameter("FirstName", SqlDbType.NVarChar, 50))
		End If
		' Trailing spaces are stripped before binding. For example, "Ann  " in the row is sent as
		' "Ann" and matches a stored "Ann".
		cmClientSelect16.SetParameter(0, StringUtil.ObjectStringRightTrim(rowClient("FirstName")))
		ClientSelect16 = cmClientSelect16.FetchData()
		RcdFound11 = 0
		ScanLoadClient()
	End Sub

	''' <summary>
	''' Binds the right-trimmed FirstName of rowClient to position 0 of a caller-supplied command.
	''' </summary>
	Private Sub SetParametersFirstNameClient(ByVal m_Command As Deklarit.Data.ReadWriteCommand)
		If m_Command.IDbCommand.Parameters.Count = 0 Then
			m_Command.IDbCommand.Parameters.Add(New SqlCeParameter("FirstName", SqlDbType.NVarChar, 50))
		End If
		m_Command.SetParameter(0, StringUtil.ObjectStringRightTrim(rowClient("FirstName")))
	End Sub

	''' <summary>
	''' Reads the clients whose LastName equals rowClient's LastName after its trailing spaces are
	''' trimmed.
	''' </summary>
	Private Sub ScanByLastName(ByVal startRow As Integer, ByVal maxRows As Integer)
		m_WhereString = " WHERE TM1.[LastName] = ?"
		Dim sqlText As String
		sqlText = "SELECT " & m_SelectString11 & "  FROM ([Client] TM1 LEFT JOIN [Titles] T2 ON T2.[TitleGUID] = TM1.[ClientTitleGUID])" & m_WhereString & "  ORDER BY TM1.[ClientGUID] "
		cmClientSelect16 = connDefault.GetNewCommand(sqlText, False)
		If cmClientSelect16.IDbCommand.Parameters.Count = 0 Then
			cmClientSelect16.IDbCommand.Parameters.Add(New SqlCeParameter("LastName", SqlDbType.NVarChar, 50))
		End If
		cmClientSelect16.SetParameter(0, StringUtil.ObjectStringRightTrim(rowClient("LastName")))
		ClientSelect16 = cmClientSelect16.FetchData()
		RcdFound11 = 0
		ScanLoadClient()
	End Sub

	''' <summary>
	''' Binds the trimmed LastName as an NVarChar(50) parameter. The parameter is added only when
	''' the command has none.
	''' </summary>
	Private Sub SetParametersLastNameClient(ByVal m_Command As Deklarit.Data.ReadWriteCommand)
		If m_Command.IDbCommand.Parameters.Count = 0 Then
			m_Command.IDbCommand.Parameters.Add(New SqlCeParameter("LastName", SqlDbType.NVarChar, 50))
		End If
		m_Command.SetParameter(0, StringUtil.ObjectStringRightTrim(rowClient("LastName")))
	End Sub

	''' <summary>
	''' Reads the clients with the same EthnicityGUID as rowClient, ordered by ClientGUID.
	''' </summary>
	Private Sub ScanByEthnicityGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
		m_WhereString = " WHERE TM1.[EthnicityGUID] = ?"
		Dim sqlText As String
		sqlText = "SELECT " & m_SelectString11 & "  FROM ([Client] TM1 LEFT JOIN [Titles] T2 ON T2.[TitleGUID] = TM1.[ClientTitleGUID])" & m_WhereString & "  ORDER BY TM1.[ClientGUID] "
		cmClientSelect16 = connDefault.GetNewCommand(sqlText, False)
		If cmClientSelect16.IDbCommand.Parameters.Count = 0 Then
			cmClientSelect16.IDbCommand.Parameters.Add(New SqlCeParameter("EthnicityGUID", SqlDbType.UniqueIdentifier))
		End If
		cmClientSelect16.SetParameterGuid(0, rowClient("EthnicityGUID"))
		ClientSelect16 = cmClientSelect16.FetchData()
		RcdFound11 = 0
		ScanLoadClient()
	End Sub

	''' <summary>
	''' Binds rowClient's EthnicityGUID through SetParameterGuid at position 0.
	''' </summary>
	Private Sub SetParametersEthnicityGUIDClient(ByVal m_Command As Deklarit.Data.ReadWriteCommand)
		If m_Command.IDbCommand.Parameters.Count = 0 Then
			m_Command.IDbCommand.Parameters.Add(New SqlCeParameter("EthnicityGUID", SqlDbType.UniqueIdentifier))
		End If
		m_Command.SetParameterGuid(0, rowClient("EthnicityGUID"))
	End Sub

	''' <summary>
	''' Reads the clients belonging to rowClient's HealthFundGUID and loads them through
	''' ScanLoadClient.
	''' </summary>
	Private Sub ScanByHealthFundGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
		m_WhereString = " WHERE TM1.[HealthFundGUID] = ?"
		Dim sqlText As String
		sqlText = "SELECT " & m_SelectString11 & "  FROM ([Client] TM1 LEFT JOIN [Titles] T2 ON T2.[TitleGUID] = TM1.[ClientTitleGUID])" & m_WhereString & "  ORDER BY TM1.[ClientGUID] "
		cmClientSelect16 = connDefault.GetNewCommand(sqlText, False)
		If cmClientSelect16.IDbCommand.Parameters.Count = 0 Then
			cmClientSelect16.IDbCommand.Parameters.Add(New SqlCeParameter("HealthFundGUID", SqlDbType.UniqueIdentifier))
		End If
		cmClientSelect16.SetParameterGuid(0, rowClient("HealthFundGUID"))
		ClientSelect16 = cmClientSelect16.FetchData()
		RcdFound11 = 0
		ScanLoadClient()
	End Sub

	''' <summary>
	''' Binds rowClient's HealthFundGUID as the command's single positional parameter.
	''' </summary>
	Private Sub SetParametersHealthFundGUIDClient(ByVal m_Command As Deklarit.Data.ReadWriteCommand)
		If m_Command.IDbCommand.Parameters.Count = 0 Then
			m_Command.IDbCommand.Parameters.Add(New SqlCeParameter("HealthFundGUID", SqlDbType.UniqueIdentifier))
		End If
		m_Command.SetParameterGuid(0, rowClient("HealthFundGUID"))
	End Sub

	''' <summary>
	''' Reads the clients whose PreferredPaymentTypeGUID matches rowClient's. Like the other scans,
	''' it rebuilds the command text and resets RcdFound11 before loading.
	''' </summary>
	Private Sub ScanByPreferredPaymentTypeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
		m_WhereString = " WHERE TM1.[PreferredPaymentTypeGUID] = ?"
		Dim sqlText As String
		sqlText = "SELECT " & m_SelectString11 & "  FROM ([Client] TM1 LEFT JOIN [Titles] T2 ON T2.[TitleGUID] = TM1.[ClientTitleGUID])" & m_WhereString & "  ORDER BY TM1.[ClientGUID] "
		cmClientSelect16 = connDefault.GetNewCommand(sqlText, False)
		If cmClientSelect16.IDbCommand.Parameters.Count = 0 Then
			cmClientSelect16.IDbCommand.Parameters.Add(New SqlCeParameter("PreferredPaymentTypeGUID", SqlDbType.UniqueIdentifier))
		End If
		cmClientSelect16.SetParameter(0, rowClient("PreferredPaymentTypeGUID"))
		ClientSelect16 = cmClientSelect16.FetchData()
		RcdFound11 = 0
		ScanLoadClient()
	End Sub

    End Class
End Namespace
