' Checks the foreign-key references of the current client row and reloads that row from the Client
' table by its GUID. CheckIntegrityErrorsClient runs one lookup query per reference field that is
' not null and throws the matching not-found exception for the first value with no row. If every
' lookup passes, it throws a general ForeignKeyNotFoundException, so every path through it ends in
' an exception. GetByPrimaryKey copies all Client columns for rowClient's ClientGUID into
' rowClient, sets RcdFound11 to 1 or 0, and calls LoadClient with Gx_mode set to Select for that
' call. Both methods work on the shared rowClient, connDefault, dsDefault and resource managers,
' so rowClient must already hold the values to check or the key to look up.
Imports Deklarit.Data
Imports Deklarit.Utils
Imports mpbf
Imports MPLicense
Imports Deklarit.Security
Imports System.Resources
Imports System.Globalization
Imports System.Data.SqlServerCe
Imports System.Data.SqlClient
Imports System.Text


Namespace MPBF.SQLCE

	Partial Public Class ClientDataAdapter
		Implements System.Data.IDataAdapter, IClientDataAdapter

#Region "Variables"


#End Region

#Region "Check Integrity Errors Client"
		''' <summary>
		''' Check Integrity Errors Client
		''' </summary>
		''' <remarks></remarks>
		Private Sub CheckIntegrityErrorsClient()
			'  Occupation
			If Not rowClient.IsOccupationGUIDNull Then
				' Occupation, HealthFund, Ethnicity and MaritalStatus skip the query when the GUID
				' is Guid.Empty, so an empty value counts as "no reference" and never reaches the
				' database.
				If Not Guid.Empty.Equals(rowClient.OccupationGUID) Then

					Dim cmdForeignKey8 As ReadWriteCommand = connDefault.GetNewCommand("SELECT [OccupationGUID] FROM [Occupations] WHERE [OccupationGUID] = ? ", False)
					' The parameter is added only when the returned command has none, so a command
					' that already carries it is not given a duplicate; its value is then set at
					' position 0.
					If cmdForeignKey8.IdbCommand.Parameters.Count = 0 Then
						cmdForeignKey8.IdbCommand.Parameters.Add(New SqlCeParameter("OccupationGUID", SqlDbType.UniqueIdentifier))
					End If
					' The key is read from rowClient by column name; these GUID-only checks use
					' SetParameterGuid, while the checks without the outer empty test use
					' SetParameter.
					cmdForeignKey8.SetParameterGuid(0, rowClient("OccupationGUID"))
					' Only whether a row comes back matters; the selected column value is never
					' read.
					Dim r8 As IDataReader = cmdForeignKey8.FetchData()

					' The outer test already ruled out Guid.Empty, so here the exception is thrown
					' whenever no Occupations row matches.
					If Not cmdForeignKey8.HasMoreRows AndAlso Not Guid.Empty.Equals(rowClient.OccupationGUID) Then
						' The reader is closed before throwing so it is not left open on the error
						' path.
						r8.Close()
						' The message is the "inex" format string filled with the table's display
						' name from resourceManagerTables, formatted with the invariant culture so
						' the output does not depend on the machine's locale.
						Throw New OccupationsForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, _
					 resourceManager.GetString("inex"), _
					 resourceManagerTables.GetString("Occupations")))
					End If
					r8.Close()

				End If
			End If
			'  HealthFund
			If Not rowClient.IsHealthFundGUIDNull Then
				If Not Guid.Empty.Equals(rowClient.HealthFundGUID) Then

					' Same pattern as Occupation, but the display name passed to the message is
					' "Health Fund", which differs from the table name HealthFund.
					Dim cmdForeignKey3 As ReadWriteCommand = connDefault.GetNewCommand("SELECT [HealthFundGUID] FROM [HealthFund] WHERE [HealthFundGUID] = ? ", False)
					If cmdForeignKey3.IdbCommand.Parameters.Count = 0 Then
						cmdForeignKey3.IdbCommand.Parameters.Add(New SqlCeParameter("HealthFundGUID", SqlDbType.UniqueIdentifier))
					End If
					cmdForeignKey3.SetParameterGuid(0, rowClient("HealthFundGUID"))
					Dim r3 As IDataReader = cmdForeignKey3.FetchData()

					If Not cmdForeignKey3.HasMoreRows AndAlso Not Guid.Empty.Equals(rowClient.HealthFundGUID) Then
						r3.Close()
						Throw New HealthFundForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, _
					 resourceManager.GetString("inex"), _
					 resourceManagerTables.GetString("Health Fund")))
					End If
					r3.Close()

				End If
			End If
			'  Titles
			If Not rowClient.IsClientTitleGUIDNull Then

				' The alias only renames the result column to the client field's name; the check
				' itself still tests only that a row exists.
				Dim cmdForeignKey5 As ReadWriteCommand = connDefault.GetNewCommand("SELECT [TitleGUID] AS ClientTitleGUID FROM [Titles] WHERE [TitleGUID] = ? ", False)
				If cmdForeignKey5.IdbCommand.Parameters.Count = 0 Then
					cmdForeignKey5.IdbCommand.Parameters.Add(New SqlCeParameter("ClientTitleGUID", SqlDbType.UniqueIdentifier))
				End If
				cmdForeignKey5.SetParameter(0, rowClient("ClientTitleGUID"))
				Dim r5 As IDataReader = cmdForeignKey5.FetchData()

				' Titles has no outer empty test, so an empty GUID still runs the query but cannot
				' throw; for example, ClientTitleGUID = Guid.Empty with no matching Titles row
				' gives HasMoreRows False, the second operand is False, and no exception is
				' raised.
				If Not cmdForeignKey5.HasMoreRows AndAlso Not Guid.Empty.Equals(rowClient.ClientTitleGUID) Then
					r5.Close()
					Throw New TitlesForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, _
				 resourceManager.GetString("inex"), _
				 resourceManagerTables.GetString("Titles")))
				End If
				r5.Close()

			End If
			'  PaymentTypes
			If Not rowClient.IsPreferredPaymentTypeGUIDNull Then

				' Works like the Titles check: the query runs for any value that is not null, and
				' an empty GUID is exempt only in the throw condition.
				Dim cmdForeignKey4 As ReadWriteCommand = connDefault.GetNewCommand("SELECT [PaymentTypeGUID] AS PreferredPaymentTypeGUID FROM [PaymentTypes] WHERE [PaymentTypeGUID] = ? ", False)
				If cmdForeignKey4.IdbCommand.Parameters.Count = 0 Then
					cmdForeignKey4.IdbCommand.Parameters.Add(New SqlCeParameter("PreferredPaymentTypeGUID", SqlDbType.UniqueIdentifier))
				End If
				cmdForeignKey4.SetParameter(0, rowClient("PreferredPaymentTypeGUID"))
				Dim r4 As IDataReader = cmdForeignKey4.FetchData()

				If Not cmdForeignKey4.HasMoreRows AndAlso Not Guid.Empty.Equals(rowClient.PreferredPaymentTypeGUID) Then
					r4.Close()
					Throw New PaymentTypesForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, _
				 resourceManager.GetString("inex"), _
				 resourceManagerTables.GetString("Payment Types")))
				End If
				r4.Close()

			End If
			'  Users
			If Not rowClient.IsClientLastUpdatedByNull Then

				' User references are integer UserIDs, so the parameter is typed Int rather than
				' UniqueIdentifier.
				Dim cmdForeignKey7 As ReadWriteCommand = connDefault.GetNewCommand("SELECT [UserID] AS ClientLastUpdatedBy FROM [Users] WHERE [UserID] = ? ", False)
				If cmdForeignKey7.IdbCommand.Parameters.Count = 0 Then
					cmdForeignKey7.IdbCommand.Parameters.Add(New SqlCeParameter("ClientLastUpdatedBy", SqlDbType.Int))
				End If
				cmdForeignKey7.SetParameter(0, rowClient("ClientLastUpdatedBy"))
				Dim r7 As IDataReader = cmdForeignKey7.FetchData()

				' Zero is treated as "no user": ClientLastUpdatedBy = 0 with no Users row passes,
				' while 5 with no Users row throws.
				If Not cmdForeignKey7.HasMoreRows AndAlso 0 <> rowClient.ClientLastUpdatedBy Then
					r7.Close()
					Throw New UsersForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, _
				 resourceManager.GetString("inex"), _
				 resourceManagerTables.GetString("Users")))
				End If
				r7.Close()

			End If
			'  Users
			If Not rowClient.IsClientCreatedByNull Then

				' The same Users table is checked a second time for ClientCreatedBy; both checks
				' throw the same exception type and message, so the message alone does not tell
				' which field failed.
				Dim cmdForeignKey6 As ReadWriteCommand = connDefault.GetNewCommand("SELECT [UserID] AS ClientCreatedBy FROM [Users] WHERE [UserID] = ? ", False)
				If cmdForeignKey6.IdbCommand.Parameters.Count = 0 Then
					cmdForeignKey6.IdbCommand.Parameters.Add(New SqlCeParameter("ClientCreatedBy", SqlDbType.Int))
				End If
				cmdForeignKey6.SetParameter(0, rowClient("ClientCreatedBy"))
				Dim r6 As IDataReader = cmdForeignKey6.FetchData()

				' As with ClientLastUpdatedBy, 0 is exempt from the not-found error.
				If Not cmdForeignKey6.HasMoreRows AndAlso 0 <> rowClient.ClientCreatedBy Then
					r6.Close()
					Throw New UsersForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, _
				 resourceManager.GetString("inex"), _
				 resourceManagerTables.GetString("Users")))
				End If
				r6.Close()

			End If
			'  BenefitType
			If Not rowClient.IsBenefitTypeGUIDNull Then

				' BenefitType follows the Titles pattern: only null skips the query, and
				' Guid.Empty only suppresses the throw.
				Dim cmdForeignKey1 As ReadWriteCommand = connDefault.GetNewCommand("SELECT [BenefitTypeGUID] FROM [BenefitType] WHERE [BenefitTypeGUID] = ? ", False)
				If cmdForeignKey1.IdbCommand.Parameters.Count = 0 Then
					cmdForeignKey1.IdbCommand.Parameters.Add(New SqlCeParameter("BenefitTypeGUID", SqlDbType.UniqueIdentifier))
				End If
				cmdForeignKey1.SetParameter(0, rowClient("BenefitTypeGUID"))
				Dim r1 As IDataReader = cmdForeignKey1.FetchData()

				If Not cmdForeignKey1.HasMoreRows AndAlso Not Guid.Empty.Equals(rowClient.BenefitTypeGUID) Then
					r1.Close()
					Throw New BenefitTypeForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, _
				 resourceManager.GetString("inex"), _
				 resourceManagerTables.GetString("BenefitType")))
				End If
				r1.Close()

			End If
			'  ClientEntryType
			If Not rowClient.IsClientEntryTypeIDNull Then

				' ClientEntryType is keyed by an integer, and 0 is exempt in the throw condition
				' below.
				Dim cmdForeignKey2 As ReadWriteCommand = connDefault.GetNewCommand("SELECT [ClientEntryTypeID] FROM [ClientEntryType] WHERE [ClientEntryTypeID] = ? ", False)
				If cmdForeignKey2.IdbCommand.Parameters.Count = 0 Then
					cmdForeignKey2.IdbCommand.Parameters.Add(New SqlCeParameter("ClientEntryTypeID", SqlDbType.Int))
				End If
				cmdForeignKey2.SetParameter(0, rowClient("ClientEntryTypeID"))
				Dim r2 As IDataReader = cmdForeignKey2.FetchData()

				If Not cmdForeignKey2.HasMoreRows AndAlso 0 <> rowClient.ClientEntryTypeID Then
					r2.Close()
					Throw New ClientEntryTypeForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, _
				 resourceManager.GetString("inex"), _
				 resourceManagerTables.GetString("ClientEntryType")))
				End If
				r2.Close()

			End If
			'  Ethnicity
			If Not rowClient.IsEthnicityGUIDNull Then
				' Ethnicity returns to the double test, so an empty GUID never queries.
				If Not Guid.Empty.Equals(rowClient.EthnicityGUID) Then

					Dim cmdForeignKey9 As ReadWriteCommand = connDefault.GetNewCommand("SELECT [EthnicityGUID] FROM [Ethnicity] WHERE [EthnicityGUID] = ? ", False)
					If cmdForeignKey9.IdbCommand.Parameters.Count = 0 Then
						cmdForeignKey9.IdbCommand.Parameters.Add(New SqlCeParameter("EthnicityGUID", SqlDbType.UniqueIdentifier))
					End If
					cmdForeignKey9.SetParameterGuid(0, rowClient("EthnicityGUID"))
					Dim r9 As IDataReader = cmdForeignKey9.FetchData()

					If Not cmdForeignKey9.HasMoreRows AndAlso Not Guid.Empty.Equals(rowClient.EthnicityGUID) Then
						r9.Close()
						Throw New EthnicityForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, _
					 resourceManager.GetString("inex"), _
					 resourceManagerTables.GetString("Ethnicity")))
					End If
					r9.Close()

				End If
			End If
			'  MaritalStatus
			If Not rowClient.IsMaritalStatusGUIDNull Then
				' MaritalStatus uses the same double test as Ethnicity and Occupation.
				If Not Guid.Empty.Equals(rowClient.MaritalStatusGUID) Then

					Dim cmdForeignKey10 As ReadWriteCommand = connDefault.GetNewCommand("SELECT [MaritalStatusGUID] FROM [MaritalStatus] WHERE [MaritalStatusGUID] = ? ", False)
					If cmdForeignKey10.IdbCommand.Parameters.Count = 0 Then
						cmdForeignKey10.IdbCommand.Parameters.Add(New SqlCeParameter("MaritalStatusGUID", SqlDbType.UniqueIdentifier))
					End If
					cmdForeignKey10.SetParameterGuid(0, rowClient("MaritalStatusGUID"))
					Dim r10 As IDataReader = cmdForeignKey10.FetchData()

					If Not cmdForeignKey10.HasMoreRows AndAlso Not Guid.Empty.Equals(rowClient.MaritalStatusGUID) Then
						r10.Close()
						Throw New MaritalStatusForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, _
					 resourceManager.GetString("inex"), _
					 resourceManagerTables.GetString("MaritalStatus")))
					End If
					r10.Close()

				End If
			End If
			' Reached only when every reference above was null, exempt or found; the general
			' "refinterror" message is thrown in that case.
			Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))

		End Sub
#End Region

#Region "Get by primary key Client"
		''' <summary>
		''' Get by primary key Client
		''' </summary>
		''' <remarks></remarks>
		Private Sub GetByPrimaryKey()

			' The selected column order defines the reader ordinals 0 to 45 used below, so any
			' column added or moved here must be matched by the index in the copy block.
			Dim cmdSelect11 As ReadWriteCommand = connDefault.GetNewCommand("SELECT [ClientGUID], [AppointmentQtyOnLoad], [MailingList], [Deceased], [PrivacyFormSigned], [FirstName], [LastName], [DateOfBirth], [Notes], [HealthFundMemberID], [MedicareNo], [MedicareExpiry], [SMS_Reminder], [Email_Reminder], [Phone_Reminder], [ClientLastUpdated], [ClientCreated], [ClientPractitionerID], [OccupationDetails], [Gender], [ThirdPartyBillableGUID], [ClientCustomText1], [ClientCustomText2], [ClientCustomCheck1], [ClientCustomCheck2], [ClientCustomCheck3], [ClientCustomCheck4], [ClientCustomCheck5], [ClientCustomDate1], [ClientCustomDate2], [MedicareReferenceNumber], [MedicareDetailsLastVerifiedDate], [FriendlyClientID], [PreferredName], [RedFlag], [RedFlagNote], [ClientEntryTypeID], [OccupationGUID], [HealthFundGUID], [EthnicityGUID], [BenefitTypeGUID], [MaritalStatusGUID], [ClientLastUpdatedBy] AS ClientLastUpdatedBy, [ClientCreatedBy] AS ClientCreatedBy, [ClientTitleGUID] AS ClientTitleGUID, [PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID FROM [Client] WHERE [ClientGUID] = ? ", False)
			If cmdSelect11.IdbCommand.Parameters.Count = 0 Then
				cmdSelect11.IdbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
			End If
			' The lookup key comes from rowClient, so ClientGUID must be set on the row before
			' this is called.
			cmdSelect11.SetParameterGuid(0, rowClient("ClientGUID"))
			Dim dataReader As IDataReader = cmdSelect11.FetchData()


			' Only the first row is read; with ClientGUID as the only filter, a found record fills
			' every field below.
			If cmdSelect11.HasMoreRows Then
				' RcdFound11 records the outcome for other code in the adapter: 1 found, 0 not
				' found.
				RcdFound11 = 1

				' Each column keeps its own getter variant (plain or NE); when editing, a column
				' should keep the variant it has.
				rowClient("ClientGUID") = dsDefault.Db.GetGuidNE(dataReader, 0) 'Client GUID
				rowClient("AppointmentQtyOnLoad") = dsDefault.Db.GetInt32(dataReader, 1) 'Qty of Appointments
				rowClient("MailingList") = dsDefault.Db.GetBoolean(dataReader, 2) 'Mailing List
				rowClient("Deceased") = dsDefault.Db.GetBoolean(dataReader, 3) 'Deceased
				rowClient("PrivacyFormSigned") = dsDefault.Db.GetBoolean(dataReader, 4) 'Privacy Form Received
				' Only some text columns are right-trimmed (names, fund and Medicare identifiers,
				' custom texts); Notes, Gender, OccupationDetails, FriendlyClientID, PreferredName
				' and RedFlagNote are stored as read.
				rowClient("FirstName") = StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(dataReader, 5)) 'FirstName
				rowClient("LastName") = StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(dataReader, 6)) 'LastName
				rowClient("DateOfBirth") = dsDefault.Db.GetDateTime(dataReader, 7) 'Date Of Birth
				rowClient("Notes") = dsDefault.Db.GetString(dataReader, 8) 'Notes
				rowClient("HealthFundMemberID") = StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(dataReader, 9)) 'Health Fund Member ID
				rowClient("MedicareNo") = StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(dataReader, 10)) 'Medicare Number
				rowClient("MedicareExpiry") = StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(dataReader, 11)) 'Medicare Expiry
				rowClient("SMS_Reminder") = dsDefault.Db.GetBoolean(dataReader, 12) 'SMS Appointment Reminder
				rowClient("Email_Reminder") = dsDefault.Db.GetBoolean(dataReader, 13) 'Email Appointment Reminder
				rowClient("Phone_Reminder") = dsDefault.Db.GetBooleanNE(dataReader, 14) 'Phone Appointment Reminder
				rowClient("ClientLastUpdated") = dsDefault.Db.GetDateTime(dataReader, 15) 'Client Last Updated
				rowClient("ClientCreated") = dsDefault.Db.GetDateTime(dataReader, 16) 'Client Created
				rowClient("ClientPractitionerID") = dsDefault.Db.GetInt32(dataReader, 17) 'Client Practitioner ID
				rowClient("OccupationDetails") = dsDefault.Db.GetString(dataReader, 18) 'Occupation Free Text
				rowClient("Gender") = dsDefault.Db.GetString(dataReader, 19) 'Gender
				rowClient("ThirdPartyBillableGUID") = dsDefault.Db.GetGuid(dataReader, 20) 'Third Party Billable GUID
				rowClient("ClientCustomText1") = StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(dataReader, 21)) 'Custom Text 1
				rowClient("ClientCustomText2") = StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(dataReader, 22)) 'Custom Text 2
				rowClient("ClientCustomCheck1") = dsDefault.Db.GetBoolean(dataReader, 23) 'CustomCheck 1
				rowClient("ClientCustomCheck2") = dsDefault.Db.GetBoolean(dataReader, 24) 'CustomCheck 2
				rowClient("ClientCustomCheck3") = dsDefault.Db.GetBoolean(dataReader, 25) 'CustomCheck 3
				rowClient("ClientCustomCheck4") = dsDefault.Db.GetBoolean(dataReader, 26) 'CustomCheck 4
				rowClient("ClientCustomCheck5") = dsDefault.Db.GetBoolean(dataReader, 27) 'CustomCheck 5
				rowClient("ClientCustomDate1") = dsDefault.Db.GetDateTime(dataReader, 28) 'Custom Date 1
				rowClient("ClientCustomDate2") = dsDefault.Db.GetDateTime(dataReader, 29) 'Custom Date 2
				rowClient("MedicareReferenceNumber") = dsDefault.Db.GetInt32(dataReader, 30) 'Medicare Ref #
				rowClient("MedicareDetailsLastVerifiedDate") = dsDefault.Db.GetDateTime(dataReader, 31) 'Medicare Details Last Verified
				rowClient("FriendlyClientID") = dsDefault.Db.GetString(dataReader, 32) 'Friendly ClientID
				rowClient("PreferredName") = dsDefault.Db.GetString(dataReader, 33) 'Preferred Name
				rowClient("RedFlag") = dsDefault.Db.GetBoolean(dataReader, 34) 'Red flag
				rowClient("RedFlagNote") = dsDefault.Db.GetString(dataReader, 35) 'RedFlagNote
				rowClient("ClientEntryTypeID") = dsDefault.Db.GetInt32(dataReader, 36) 'ClientEntryTypeID
				rowClient("OccupationGUID") = dsDefault.Db.GetGuidNE(dataReader, 37) 'OccupationGUID
				rowClient("HealthFundGUID") = dsDefault.Db.GetGuidNE(dataReader, 38) 'HealthFundGUID
				rowClient("EthnicityGUID") = dsDefault.Db.GetGuidNE(dataReader, 39) 'EthnicityGUID
				rowClient("BenefitTypeGUID") = dsDefault.Db.GetGuid(dataReader, 40) 'BenefitTypeGUID
				rowClient("MaritalStatusGUID") = dsDefault.Db.GetGuidNE(dataReader, 41) 'MaritalStatusGUID
				' The aliased user and lookup columns at ordinals 42 to 45 are read back into the
				' same field names that the integrity checks above query.
				rowClient("ClientLastUpdatedBy") = dsDefault.Db.GetInt32(dataReader, 42) 'ClientLastUpdatedBy
				rowClient("ClientCreatedBy") = dsDefault.Db.GetInt32(dataReader, 43) 'ClientCreatedBy
				rowClient("ClientTitleGUID") = dsDefault.Db.GetGuid(dataReader, 44) 'ClientTitleGUID
				rowClient("PreferredPaymentTypeGUID") = dsDefault.Db.GetGuid(dataReader, 45) 'PreferredPaymentTypeGUID

				' Gx_mode is saved and set to Select so LoadClient runs in select mode, then the
				' saved mode is put back for the caller.
				sMode11 = Gx_mode
				Gx_mode = System.Data.StatementType.Select

				LoadClient()

				Gx_mode = sMode11
			Else
				' When no record matches, rowClient keeps whatever values it had, and LoadClient
				' is not called.
				RcdFound11 = 0

			End If
			' The reader is closed on both the found and not-found paths, after all values have
			' been copied out.
			dataReader.Close()
		End Sub
#End Region

	End Class

End Namespace
