' Two private helpers of the partial ClientDataAdapter work on the shared rowClient row through
' the connDefault connection and the dsDefault data store. One finds out which foreign key of the
' client row has no parent. It probes each non-null key against its parent table with a single-row
' SELECT, throws a table-specific exception for the first missing parent, and throws a general one
' if every parent exists. The other reloads a client by its ClientGUID, copies every column into
' rowClient by ordinal, records in RcdFound11 whether the row existed, and runs LoadClient under a
' temporary Select mode. Both get commands from connDefault.GetCommand, add the single parameter
' only when the command has none, and close the reader before leaving.
#Region " Imports "

Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Resources
Imports System.Globalization

#End Region ' Imports

Namespace MPBF.SQL

	Partial Public Class ClientDataAdapter
		Implements IDataAdapter, IClientDataAdapter

#Region " Member Variables "

		' the default DataStore
		'----------------------------------------------------------
#End Region ' Member Variables

		'----------------------------------------------------------

		Private Sub CheckIntegrityErrorsClient()
			' Checks ten foreign keys in a fixed order: Occupations, HealthFund, Titles,
			' PaymentTypes, Users twice, BenefitType, ClientEntryType, Ethnicity, MaritalStatus.
			' The first missing parent decides which exception is thrown. The method never returns
			' normally: when every check passes, it ends with the general
			' ForeignKeyNotFoundException.
			Dim cmd As Deklarit.Data.ReadWriteCommand
			Dim dr As IDataReader
			' A null column references nothing, so it is skipped without touching the database.
			If Not rowClient.IsOccupationGUIDNull Then
				' For this key an empty GUID also counts as no reference, so no query is sent at
				' all.
				If Not (System.Guid.Empty).Equals(rowClient.OccupationGUID) Then
					' WITH (NOLOCK) reads the parent table without taking shared locks, so a
					' parent row that is not yet committed can still count as present.
					cmd = Me.connDefault.GetCommand("SELECT [OccupationGUID] FROM [Occupations] WITH (NOLOCK) WHERE [OccupationGUID] = @OccupationGUID ", False)
					' The parameter is added only when the command has none, so a command that
					' already carries it is not given a second one. The value is then set by
					' position.
					If cmd.IDbCommand.Parameters.Count = 0 Then
						cmd.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@OccupationGUID", System.Data.DbType.Guid))
					End If
					' Index 0 is valid because each lookup command holds exactly one parameter.
					cmd.SetParameterGuid(0, rowClient.Item("OccupationGUID"))
					dr = cmd.FetchData()
					' HasMoreRows being false after FetchData means no row in the parent table has
					' this key.
					If Not cmd.HasMoreRows Then
						If Not (System.Guid.Empty).Equals(rowClient.OccupationGUID) Then
							' The reader is closed before throwing so it does not stay open once
							' the exception leaves the method.
							dr.Close()
							' The message uses the "inex" resource as a format string, filled with
							' the table's display name from resourceManagerTables.
							' InvariantCulture keeps the formatting independent of the current
							' culture.
							Throw New OccupationsForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, Me.resourceManager.GetString("inex"), Me.resourceManagerTables.GetString("Occupations")))
						End If
					End If
					' Closed on the success path too, before cmd and dr are reused for the next
					' key.
					dr.Close()
				End If
			End If
			' Same pattern as Occupations: null or empty GUID skips the lookup, and a missing row
			' throws the HealthFund exception.
			If Not rowClient.IsHealthFundGUIDNull Then
				If Not (System.Guid.Empty).Equals(rowClient.HealthFundGUID) Then
					cmd = Me.connDefault.GetCommand("SELECT [HealthFundGUID] FROM [HealthFund] WITH (NOLOCK) WHERE [HealthFundGUID] = @HealthFundGUID ", False)
					If cmd.IDbCommand.Parameters.Count = 0 Then
						cmd.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@HealthFundGUID", System.Data.DbType.Guid))
					End If
					cmd.SetParameterGuid(0, rowClient.Item("HealthFundGUID"))
					dr = cmd.FetchData()
					If Not cmd.HasMoreRows Then
						If Not (System.Guid.Empty).Equals(rowClient.HealthFundGUID) Then
							dr.Close()
							Throw New HealthFundForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, Me.resourceManager.GetString("inex"), Me.resourceManagerTables.GetString("Health Fund")))
						End If
					End If
					dr.Close()
				End If
			End If
			' Unlike the Occupation and HealthFund checks, an empty ClientTitleGUID is still sent
			' to the database. Only the throw is suppressed for it below, so an empty GUID with no
			' matching Titles row passes.
			If Not rowClient.IsClientTitleGUIDNull Then
				cmd = Me.connDefault.GetCommand("SELECT [TitleGUID] AS ClientTitleGUID FROM [Titles] WITH (NOLOCK) WHERE [TitleGUID] = @ClientTitleGUID ", False)
				If cmd.IDbCommand.Parameters.Count = 0 Then
					cmd.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ClientTitleGUID", System.Data.DbType.Guid))
				End If
				' Here the value goes through SetParameter rather than SetParameterGuid, although
				' the parameter was declared as DbType.Guid.
				cmd.SetParameter(0, rowClient.Item("ClientTitleGUID"))
				dr = cmd.FetchData()
				If Not cmd.HasMoreRows Then
					If Not (System.Guid.Empty).Equals(rowClient.ClientTitleGUID) Then
						dr.Close()
						Throw New TitlesForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, Me.resourceManager.GetString("inex"), Me.resourceManagerTables.GetString("Titles")))
					End If
				End If
				dr.Close()
			End If
			' Same query-then-filter approach as Titles. A missing PaymentTypes row is an error
			' only when the GUID is not empty.
			If Not rowClient.IsPreferredPaymentTypeGUIDNull Then
				cmd = Me.connDefault.GetCommand("SELECT [PaymentTypeGUID] AS PreferredPaymentTypeGUID FROM [PaymentTypes] WITH (NOLOCK) WHERE [PaymentTypeGUID] = @PreferredPaymentTypeGUID ", False)
				If cmd.IDbCommand.Parameters.Count = 0 Then
					cmd.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@PreferredPaymentTypeGUID", System.Data.DbType.Guid))
				End If
				cmd.SetParameter(0, rowClient.Item("PreferredPaymentTypeGUID"))
				dr = cmd.FetchData()
				If Not cmd.HasMoreRows Then
					If Not (System.Guid.Empty).Equals(rowClient.PreferredPaymentTypeGUID) Then
						dr.Close()
						Throw New PaymentTypesForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, Me.resourceManager.GetString("inex"), Me.resourceManagerTables.GetString("Payment Types")))
					End If
				End If
				dr.Close()
			End If
			' For integer keys, 0 plays the role of the empty GUID. For example,
			' ClientLastUpdatedBy = 0 with no user 0 passes, while 5 with no user 5 throws
			' UsersForeignKeyNotFoundException.
			If Not rowClient.IsClientLastUpdatedByNull Then
				cmd = Me.connDefault.GetCommand("SELECT [UserID] AS ClientLastUpdatedBy FROM [Users] WITH (NOLOCK) WHERE [UserID] = @ClientLastUpdatedBy ", False)
				If cmd.IDbCommand.Parameters.Count = 0 Then
					cmd.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ClientLastUpdatedBy", System.Data.DbType.Int32))
				End If
				cmd.SetParameter(0, rowClient.Item("ClientLastUpdatedBy"))
				dr = cmd.FetchData()
				If Not cmd.HasMoreRows Then
					If Not (0).Equals(rowClient.ClientLastUpdatedBy) Then
						dr.Close()
						Throw New UsersForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, Me.resourceManager.GetString("inex"), Me.resourceManagerTables.GetString("Users")))
					End If
				End If
				dr.Close()
			End If
			' This second Users check throws the same exception type with the same message as the
			' one above. The exception alone therefore does not tell which of the two columns
			' failed.
			If Not rowClient.IsClientCreatedByNull Then
				cmd = Me.connDefault.GetCommand("SELECT [UserID] AS ClientCreatedBy FROM [Users] WITH (NOLOCK) WHERE [UserID] = @ClientCreatedBy ", False)
				If cmd.IDbCommand.Parameters.Count = 0 Then
					cmd.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ClientCreatedBy", System.Data.DbType.Int32))
				End If
				cmd.SetParameter(0, rowClient.Item("ClientCreatedBy"))
				dr = cmd.FetchData()
				If Not cmd.HasMoreRows Then
					If Not (0).Equals(rowClient.ClientCreatedBy) Then
						dr.Close()
						Throw New UsersForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, Me.resourceManager.GetString("inex"), Me.resourceManagerTables.GetString("Users")))
					End If
				End If
				dr.Close()
			End If
			' BenefitType is queried even for an empty GUID, and only a non-empty GUID without a
			' match throws.
			If Not rowClient.IsBenefitTypeGUIDNull Then
				cmd = Me.connDefault.GetCommand("SELECT [BenefitTypeGUID] FROM [BenefitType] WITH (NOLOCK) WHERE [BenefitTypeGUID] = @BenefitTypeGUID ", False)
				If cmd.IDbCommand.Parameters.Count = 0 Then
					cmd.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@BenefitTypeGUID", System.Data.DbType.Guid))
				End If
				cmd.SetParameter(0, rowClient.Item("BenefitTypeGUID"))
				dr = cmd.FetchData()
				If Not cmd.HasMoreRows Then
					If Not (System.Guid.Empty).Equals(rowClient.BenefitTypeGUID) Then
						dr.Close()
						Throw New BenefitTypeForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, Me.resourceManager.GetString("inex"), Me.resourceManagerTables.GetString("BenefitType")))
					End If
				End If
				dr.Close()
			End If
			' Integer key again, so 0 with no matching ClientEntryType row is accepted rather than
			' reported.
			If Not rowClient.IsClientEntryTypeIDNull Then
				cmd = Me.connDefault.GetCommand("SELECT [ClientEntryTypeID] FROM [ClientEntryType] WITH (NOLOCK) WHERE [ClientEntryTypeID] = @ClientEntryTypeID ", False)
				If cmd.IDbCommand.Parameters.Count = 0 Then
					cmd.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ClientEntryTypeID", System.Data.DbType.Int32))
				End If
				cmd.SetParameter(0, rowClient.Item("ClientEntryTypeID"))
				dr = cmd.FetchData()
				If Not cmd.HasMoreRows Then
					If Not (0).Equals(rowClient.ClientEntryTypeID) Then
						dr.Close()
						Throw New ClientEntryTypeForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, Me.resourceManager.GetString("inex"), Me.resourceManagerTables.GetString("ClientEntryType")))
					End If
				End If
				dr.Close()
			End If
			' Ethnicity follows the Occupation pattern, skipping the query entirely for an empty
			' GUID.
			If Not rowClient.IsEthnicityGUIDNull Then
				If Not (System.Guid.Empty).Equals(rowClient.EthnicityGUID) Then
					cmd = Me.connDefault.GetCommand("SELECT [EthnicityGUID] FROM [Ethnicity] WITH (NOLOCK) WHERE [EthnicityGUID] = @EthnicityGUID ", False)
					If cmd.IDbCommand.Parameters.Count = 0 Then
						cmd.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@EthnicityGUID", System.Data.DbType.Guid))
					End If
					cmd.SetParameterGuid(0, rowClient.Item("EthnicityGUID"))
					dr = cmd.FetchData()
					If Not cmd.HasMoreRows Then
						If Not (System.Guid.Empty).Equals(rowClient.EthnicityGUID) Then
							dr.Close()
							Throw New EthnicityForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, Me.resourceManager.GetString("inex"), Me.resourceManagerTables.GetString("Ethnicity")))
						End If
					End If
					dr.Close()
				End If
			End If
			' Last check in the order. If MaritalStatus also passes, control falls through to the
			' unconditional general exception.
			If Not rowClient.IsMaritalStatusGUIDNull Then
				If Not (System.Guid.Empty).Equals(rowClient.MaritalStatusGUID) Then
					cmd = Me.connDefault.GetCommand("SELECT [MaritalStatusGUID] FROM [MaritalStatus] WITH (NOLOCK) WHERE [MaritalStatusGUID] = @MaritalStatusGUID ", False)
					If cmd.IDbCommand.Parameters.Count = 0 Then
						cmd.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@MaritalStatusGUID", System.Data.DbType.Guid))
					End If
					cmd.SetParameterGuid(0, rowClient.Item("MaritalStatusGUID"))
					dr = cmd.FetchData()
					If Not cmd.HasMoreRows Then
						If Not (System.Guid.Empty).Equals(rowClient.MaritalStatusGUID) Then
							dr.Close()
							Throw New MaritalStatusForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, Me.resourceManager.GetString("inex"), Me.resourceManagerTables.GetString("MaritalStatus")))
						End If
					End If
					dr.Close()
				End If
			End If

			' No (further) integrity errors, we still need to throw a general one
			Throw New ForeignKeyNotFoundException(Me.resourceManager.GetString("refinterror"))
		End Sub

		'----------------------------------------------------------

		Private Sub GetByPrimaryKey()
			' Looks up the Client row whose ClientGUID equals rowClient's current ClientGUID. It
			' sets RcdFound11 to 1 or 0, and on a hit it overwrites rowClient with the stored
			' values before calling LoadClient.
			Dim cmd As Deklarit.Data.ReadWriteCommand
			Dim dr As IDataReader

			' The reads below take values by ordinal 0 to 45. Adding, removing or reordering a
			' column in this SELECT means renumbering every read after it.
			cmd = Me.connDefault.GetCommand("SELECT [ClientGUID], [AppointmentQtyOnLoad], [MailingList], [Deceased], [PrivacyFormSigned], [FirstName], [LastName], [DateOfBirth], [Notes], [HealthFundMemberID], [MedicareNo], [MedicareExpiry], [SMS_Reminder], [Email_Reminder], [Phone_Reminder], [ClientLastUpdated], [ClientCreated], [ClientPractitionerID], [OccupationDetails], [Gender], [ThirdPartyBillableGUID], [ClientCustomText1], [ClientCustomText2], [ClientCustomCheck1], [ClientCustomCheck2], [ClientCustomCheck3], [ClientCustomCheck4], [ClientCustomCheck5], [ClientCustomDate1], [ClientCustomDate2], [MedicareReferenceNumber], [MedicareDetailsLastVerifiedDate], [FriendlyClientID], [PreferredName], [RedFlag], [RedFlagNote], [ClientEntryTypeID], [OccupationGUID], [HealthFundGUID], [EthnicityGUID], [BenefitTypeGUID], [MaritalStatusGUID], [ClientLastUpdatedBy] AS ClientLastUpdatedBy, [ClientCreatedBy] AS ClientCreatedBy, [ClientTitleGUID] AS ClientTitleGUID, [PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID FROM [Client] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ", False)
			If cmd.IDbCommand.Parameters.Count = 0 Then
				cmd.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ClientGUID", System.Data.DbType.Guid))
			End If
			' The key is read from rowClient, so the caller must have placed the ClientGUID there
			' before calling.
			cmd.SetParameterGuid(0, rowClient.Item("ClientGUID"))
			dr = cmd.FetchData()
			If cmd.HasMoreRows Then
				' RcdFound11 is 1 when the key matched and 0 when it did not.
				Me.RcdFound11 = 1
				' Even the key column is written back from the database, so rowClient ends up
				' holding exactly the stored row.
				rowClient.Item("ClientGUID") = dsDefault.Db.GetGuidNE(dr, 0)
				rowClient.Item("AppointmentQtyOnLoad") = dsDefault.Db.GetInt32(dr, 1)
				rowClient.Item("MailingList") = dsDefault.Db.GetBoolean(dr, 2)
				rowClient.Item("Deceased") = dsDefault.Db.GetBoolean(dr, 3)
				rowClient.Item("PrivacyFormSigned") = dsDefault.Db.GetBoolean(dr, 4)
				' Fixed-width name and identifier fields go through ObjectStringRightTrim. Notes,
				' Gender, PreferredName and RedFlagNote are stored exactly as read.
				rowClient.Item("FirstName") = Deklarit.Utils.StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(dr, 5))
				rowClient.Item("LastName") = Deklarit.Utils.StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(dr, 6))
				rowClient.Item("DateOfBirth") = dsDefault.Db.GetDateTime(dr, 7)
				rowClient.Item("Notes") = dsDefault.Db.GetString(dr, 8)
				rowClient.Item("HealthFundMemberID") = Deklarit.Utils.StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(dr, 9))
				rowClient.Item("MedicareNo") = Deklarit.Utils.StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(dr, 10))
				rowClient.Item("MedicareExpiry") = Deklarit.Utils.StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(dr, 11))
				rowClient.Item("SMS_Reminder") = dsDefault.Db.GetBoolean(dr, 12)
				rowClient.Item("Email_Reminder") = dsDefault.Db.GetBoolean(dr, 13)
				' Phone_Reminder is read with GetBooleanNE, while the other reminder flags use
				' GetBoolean.
				rowClient.Item("Phone_Reminder") = dsDefault.Db.GetBooleanNE(dr, 14)
				rowClient.Item("ClientLastUpdated") = dsDefault.Db.GetDateTime(dr, 15)
				rowClient.Item("ClientCreated") = dsDefault.Db.GetDateTime(dr, 16)
				rowClient.Item("ClientPractitionerID") = dsDefault.Db.GetInt32(dr, 17)
				rowClient.Item("OccupationDetails") = dsDefault.Db.GetString(dr, 18)
				rowClient.Item("Gender") = dsDefault.Db.GetString(dr, 19)
				rowClient.Item("ThirdPartyBillableGUID") = dsDefault.Db.GetGuid(dr, 20)
				rowClient.Item("ClientCustomText1") = Deklarit.Utils.StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(dr, 21))
				rowClient.Item("ClientCustomText2") = Deklarit.Utils.StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(dr, 22))
				rowClient.Item("ClientCustomCheck1") = dsDefault.Db.GetBoolean(dr, 23)
				rowClient.Item("ClientCustomCheck2") = dsDefault.Db.GetBoolean(dr, 24)
				rowClient.Item("ClientCustomCheck3") = dsDefault.Db.GetBoolean(dr, 25)
				rowClient.Item("ClientCustomCheck4") = dsDefault.Db.GetBoolean(dr, 26)
				rowClient.Item("ClientCustomCheck5") = dsDefault.Db.GetBoolean(dr, 27)
				rowClient.Item("ClientCustomDate1") = dsDefault.Db.GetDateTime(dr, 28)
				rowClient.Item("ClientCustomDate2") = dsDefault.Db.GetDateTime(dr, 29)
				rowClient.Item("MedicareReferenceNumber") = dsDefault.Db.GetInt32(dr, 30)
				rowClient.Item("MedicareDetailsLastVerifiedDate") = dsDefault.Db.GetDateTime(dr, 31)
				rowClient.Item("FriendlyClientID") = dsDefault.Db.GetString(dr, 32)
				rowClient.Item("PreferredName") = dsDefault.Db.GetString(dr, 33)
				rowClient.Item("RedFlag") = dsDefault.Db.GetBoolean(dr, 34)
				rowClient.Item("RedFlagNote") = dsDefault.Db.GetString(dr, 35)
				rowClient.Item("ClientEntryTypeID") = dsDefault.Db.GetInt32(dr, 36)
				' These foreign keys are the same columns that CheckIntegrityErrorsClient
				' validates, read back in SELECT order 36 to 45.
				rowClient.Item("OccupationGUID") = dsDefault.Db.GetGuidNE(dr, 37)
				rowClient.Item("HealthFundGUID") = dsDefault.Db.GetGuidNE(dr, 38)
				rowClient.Item("EthnicityGUID") = dsDefault.Db.GetGuidNE(dr, 39)
				rowClient.Item("BenefitTypeGUID") = dsDefault.Db.GetGuid(dr, 40)
				rowClient.Item("MaritalStatusGUID") = dsDefault.Db.GetGuidNE(dr, 41)
				rowClient.Item("ClientLastUpdatedBy") = dsDefault.Db.GetInt32(dr, 42)
				rowClient.Item("ClientCreatedBy") = dsDefault.Db.GetInt32(dr, 43)
				rowClient.Item("ClientTitleGUID") = dsDefault.Db.GetGuid(dr, 44)
				rowClient.Item("PreferredPaymentTypeGUID") = dsDefault.Db.GetGuid(dr, 45)
				' The caller's Gx_mode is saved to sMode11 so LoadClient can run in Select mode
				' and the original mode can be put back afterwards.
				Me.sMode11 = Me.Gx_mode
				Me.Gx_mode = StatementType.Select
				' LoadClient runs while dr is still open, since the reader is closed only at the
				' end.
				LoadClient()
				' The mode is restored so the caller continues in the mode it had before the
				' lookup.
				Me.Gx_mode = Me.sMode11
			Else
				' On a miss rowClient keeps the values it already had, including the key that was
				' searched for.
				Me.RcdFound11 = 0

			End If
			' One Close covers both the found and not-found branches.
			dr.Close()
		End Sub
		'----------------------------------------------------------

	End Class

End Namespace
