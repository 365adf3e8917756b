' Writes one client's changes back to a SQL Server Compact database: UpdateClient rewrites every
' stored Client column of the row identified by ClientGUID, and Delete removes that row. Both work
' on the class-level rowClient and connDefault and follow the same order: a confirmation step,
' building a positional command, executing it with foreign-key errors flagged, a follow-up check
' when that flag is set, a Logger entry, an OnClientUpdated event and finally EndLevelClient.
' Delete first switches Gx_mode to Delete and fills the row's computed fields through
' OnDeleteControlsClient, so those values are present in what gets logged and raised.
Imports Deklarit.Data
Imports Deklarit.Utils
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports System.Data.SqlServerCe

Imports Deklarit
Imports vellaLix.MPBF.SQLCE.DekSQLCE
Imports vellaLix.MPBF


Namespace MPBF.SQLCE
	Partial Public Class ClientDataAdapter
		Implements IDataAdapter, IClientDataAdapter

#Region " Required Declarations "

#End Region 'Required Declarations

#Region " File Maintenance "

		''' <summary>
		''' Saves the current contents of rowClient over the existing database row with the same
		''' ClientGUID; the two checks run before the command is built, so the row they leave is
		''' what gets written.
		''' </summary>
		Private Sub UpdateClient()

			Call CheckExtendedTableClient()
			Call AfterConfirmClient()

			' The placeholders are unnamed and bound by position, so the parameter list and the
			' SetParameter indices below must follow this column order exactly, with ClientGUID
			' last for the WHERE clause.
			Dim cmdClient As ReadWriteCommand = _
				connDefault.GetNewCommand("UPDATE [Client] SET [AppointmentQtyOnLoad]=?, [MailingList]=?, [Deceased]=?, [PrivacyFormSigned]=?, [FirstName]=?, [LastName]=?, [DateOfBirth]=?, [Notes]=?, [HealthFundMemberID]=?, [MedicareNo]=?, [MedicareExpiry]=?, [SMS_Reminder]=?, [Email_Reminder]=?, [Phone_Reminder]=?, [ClientLastUpdated]=?, [ClientCreated]=?, [ClientPractitionerID]=?, [OccupationDetails]=?, [Gender]=?, [ThirdPartyBillableGUID]=?, [ClientCustomText1]=?, [ClientCustomText2]=?, [ClientCustomCheck1]=?, [ClientCustomCheck2]=?, [ClientCustomCheck3]=?, [ClientCustomCheck4]=?, [ClientCustomCheck5]=?, [ClientCustomDate1]=?, [ClientCustomDate2]=?, [MedicareReferenceNumber]=?, [MedicareDetailsLastVerifiedDate]=?, [FriendlyClientID]=?, [PreferredName]=?, [RedFlag]=?, [RedFlagNote]=?, [ClientEntryTypeID]=?, [OccupationGUID]=?, [HealthFundGUID]=?, [EthnicityGUID]=?, [BenefitTypeGUID]=?, [MaritalStatusGUID]=?, [ClientLastUpdatedBy]=?, [ClientCreatedBy]=?, [ClientTitleGUID]=?, [PreferredPaymentTypeGUID]=?  WHERE [ClientGUID] = ?", _
				False)

			' Add Parameters to Command Parameters collection
			If cmdClient.IDbCommand.Parameters.Count = 0 Then
				' Parameters are added only when the command has none yet, so a command that
				' already carries them is not given a second set; 46 are added, 45 for the SET
				' list and one for the key.
				cmdClient.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentQtyOnLoad", SqlDbType.Int))
				cmdClient.IDbCommand.Parameters.Add(New SqlCeParameter("MailingList", SqlDbType.Bit))
				cmdClient.IDbCommand.Parameters.Add(New SqlCeParameter("Deceased", SqlDbType.Bit))
				cmdClient.IDbCommand.Parameters.Add(New SqlCeParameter("PrivacyFormSigned", SqlDbType.Bit))
				cmdClient.IDbCommand.Parameters.Add(New SqlCeParameter("FirstName", SqlDbType.NVarChar, 50))
				cmdClient.IDbCommand.Parameters.Add(New SqlCeParameter("LastName", SqlDbType.NVarChar, 50))
				cmdClient.IDbCommand.Parameters.Add(New SqlCeParameter("DateOfBirth", SqlDbType.DateTime))
				cmdClient.IDbCommand.Parameters.Add(New SqlCeParameter("Notes", SqlDbType.NText))
				cmdClient.IDbCommand.Parameters.Add(New SqlCeParameter("HealthFundMemberID", SqlDbType.NChar, 20))
				cmdClient.IDbCommand.Parameters.Add(New SqlCeParameter("MedicareNo", SqlDbType.NChar, 20))
				cmdClient.IDbCommand.Parameters.Add(New SqlCeParameter("MedicareExpiry", SqlDbType.NVarChar, 20))
				cmdClient.IDbCommand.Parameters.Add(New SqlCeParameter("SMS_Reminder", SqlDbType.Bit))
				cmdClient.IDbCommand.Parameters.Add(New SqlCeParameter("Email_Reminder", SqlDbType.Bit))
				cmdClient.IDbCommand.Parameters.Add(New SqlCeParameter("Phone_Reminder", SqlDbType.Bit))
				cmdClient.IDbCommand.Parameters.Add(New SqlCeParameter("ClientLastUpdated", SqlDbType.DateTime))
				cmdClient.IDbCommand.Parameters.Add(New SqlCeParameter("ClientCreated", SqlDbType.DateTime))
				cmdClient.IDbCommand.Parameters.Add(New SqlCeParameter("ClientPractitionerID", SqlDbType.Int))
				cmdClient.IDbCommand.Parameters.Add(New SqlCeParameter("OccupationDetails", SqlDbType.NText))
				cmdClient.IDbCommand.Parameters.Add(New SqlCeParameter("Gender", SqlDbType.NVarChar, 1))
				cmdClient.IDbCommand.Parameters.Add(New SqlCeParameter("ThirdPartyBillableGUID", SqlDbType.UniqueIdentifier))
				cmdClient.IDbCommand.Parameters.Add(New SqlCeParameter("ClientCustomText1", SqlDbType.NVarChar, 200))
				cmdClient.IDbCommand.Parameters.Add(New SqlCeParameter("ClientCustomText2", SqlDbType.NVarChar, 200))
				cmdClient.IDbCommand.Parameters.Add(New SqlCeParameter("ClientCustomCheck1", SqlDbType.Bit))
				cmdClient.IDbCommand.Parameters.Add(New SqlCeParameter("ClientCustomCheck2", SqlDbType.Bit))
				cmdClient.IDbCommand.Parameters.Add(New SqlCeParameter("ClientCustomCheck3", SqlDbType.Bit))
				cmdClient.IDbCommand.Parameters.Add(New SqlCeParameter("ClientCustomCheck4", SqlDbType.Bit))
				cmdClient.IDbCommand.Parameters.Add(New SqlCeParameter("ClientCustomCheck5", SqlDbType.Bit))
				cmdClient.IDbCommand.Parameters.Add(New SqlCeParameter("ClientCustomDate1", SqlDbType.DateTime))
				cmdClient.IDbCommand.Parameters.Add(New SqlCeParameter("ClientCustomDate2", SqlDbType.DateTime))
				cmdClient.IDbCommand.Parameters.Add(New SqlCeParameter("MedicareReferenceNumber", SqlDbType.Int))
				cmdClient.IDbCommand.Parameters.Add(New SqlCeParameter("MedicareDetailsLastVerifiedDate", SqlDbType.DateTime))
				cmdClient.IDbCommand.Parameters.Add(New SqlCeParameter("FriendlyClientID", SqlDbType.NVarChar, 20))
				cmdClient.IDbCommand.Parameters.Add(New SqlCeParameter("PreferredName", SqlDbType.NVarChar, 50))
				cmdClient.IDbCommand.Parameters.Add(New SqlCeParameter("RedFlag", SqlDbType.Bit))
				cmdClient.IDbCommand.Parameters.Add(New SqlCeParameter("RedFlagNote", SqlDbType.NVarChar, 600))
				cmdClient.IDbCommand.Parameters.Add(New SqlCeParameter("ClientEntryTypeID", SqlDbType.Int))
				cmdClient.IDbCommand.Parameters.Add(New SqlCeParameter("OccupationGUID", SqlDbType.UniqueIdentifier))
				cmdClient.IDbCommand.Parameters.Add(New SqlCeParameter("HealthFundGUID", SqlDbType.UniqueIdentifier))
				cmdClient.IDbCommand.Parameters.Add(New SqlCeParameter("EthnicityGUID", SqlDbType.UniqueIdentifier))
				cmdClient.IDbCommand.Parameters.Add(New SqlCeParameter("BenefitTypeGUID", SqlDbType.UniqueIdentifier))
				cmdClient.IDbCommand.Parameters.Add(New SqlCeParameter("MaritalStatusGUID", SqlDbType.UniqueIdentifier))
				cmdClient.IDbCommand.Parameters.Add(New SqlCeParameter("ClientLastUpdatedBy", SqlDbType.Int))
				cmdClient.IDbCommand.Parameters.Add(New SqlCeParameter("ClientCreatedBy", SqlDbType.Int))
				cmdClient.IDbCommand.Parameters.Add(New SqlCeParameter("ClientTitleGUID", SqlDbType.UniqueIdentifier))
				cmdClient.IDbCommand.Parameters.Add(New SqlCeParameter("PreferredPaymentTypeGUID", SqlDbType.UniqueIdentifier))
				cmdClient.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
			End If

			' The ForeignKeyError bit is combined with Or so any bits already in the mask stay
			' set; the flag it controls is read after ExecuteStmt.
			cmdClient.ErrorMask = cmdClient.ErrorMask Or ErrorMask.ForeignKeyError

			' Set Parameters values
			cmdClient.SetParameter(0, rowClient("AppointmentQtyOnLoad"))
			cmdClient.SetParameter(1, rowClient("MailingList"))
			cmdClient.SetParameter(2, rowClient("Deceased"))
			cmdClient.SetParameter(3, rowClient("PrivacyFormSigned"))
			' Right-trimming drops trailing blanks before the write, so "Smith   " is stored as
			' "Smith"; FriendlyClientID, PreferredName and RedFlagNote are passed through without
			' trimming.
			cmdClient.SetParameter(4, StringUtil.ObjectStringRightTrim(rowClient("FirstName")))
			cmdClient.SetParameter(5, StringUtil.ObjectStringRightTrim(rowClient("LastName")))
			' Date columns use SetParameterDateObject, while ClientLastUpdated at index 14 is the
			' only value set through SetParameterDateTimeObject.
			cmdClient.SetParameterDateObject(6, rowClient("DateOfBirth"))
			cmdClient.SetParameter(7, rowClient("Notes"))
			cmdClient.SetParameter(8, StringUtil.ObjectStringRightTrim(rowClient("HealthFundMemberID")))
			cmdClient.SetParameter(9, StringUtil.ObjectStringRightTrim(rowClient("MedicareNo")))
			cmdClient.SetParameter(10, StringUtil.ObjectStringRightTrim(rowClient("MedicareExpiry")))
			cmdClient.SetParameter(11, rowClient("SMS_Reminder"))
			cmdClient.SetParameter(12, rowClient("Email_Reminder"))
			cmdClient.SetParameter(13, rowClient("Phone_Reminder"))
			cmdClient.SetParameterDateTimeObject(14, rowClient("ClientLastUpdated"))
			cmdClient.SetParameterDateObject(15, rowClient("ClientCreated"))
			cmdClient.SetParameter(16, rowClient("ClientPractitionerID"))
			cmdClient.SetParameter(17, rowClient("OccupationDetails"))
			cmdClient.SetParameter(18, rowClient("Gender"))
			cmdClient.SetParameter(19, rowClient("ThirdPartyBillableGUID"))
			cmdClient.SetParameter(20, StringUtil.ObjectStringRightTrim(rowClient("ClientCustomText1")))
			cmdClient.SetParameter(21, StringUtil.ObjectStringRightTrim(rowClient("ClientCustomText2")))
			cmdClient.SetParameter(22, rowClient("ClientCustomCheck1"))
			cmdClient.SetParameter(23, rowClient("ClientCustomCheck2"))
			cmdClient.SetParameter(24, rowClient("ClientCustomCheck3"))
			cmdClient.SetParameter(25, rowClient("ClientCustomCheck4"))
			cmdClient.SetParameter(26, rowClient("ClientCustomCheck5"))
			cmdClient.SetParameterDateObject(27, rowClient("ClientCustomDate1"))
			cmdClient.SetParameterDateObject(28, rowClient("ClientCustomDate2"))
			cmdClient.SetParameter(29, rowClient("MedicareReferenceNumber"))
			cmdClient.SetParameterDateObject(30, rowClient("MedicareDetailsLastVerifiedDate"))
			cmdClient.SetParameter(31, rowClient("FriendlyClientID"))
			cmdClient.SetParameter(32, rowClient("PreferredName"))
			cmdClient.SetParameter(33, rowClient("RedFlag"))
			cmdClient.SetParameter(34, rowClient("RedFlagNote"))
			cmdClient.SetParameter(35, rowClient("ClientEntryTypeID"))
			' OccupationGUID, HealthFundGUID, EthnicityGUID, MaritalStatusGUID and the key use
			' SetParameterGuid; the other GUID columns go through plain SetParameter.
			cmdClient.SetParameterGuid(36, rowClient("OccupationGUID"))
			cmdClient.SetParameterGuid(37, rowClient("HealthFundGUID"))
			cmdClient.SetParameterGuid(38, rowClient("EthnicityGUID"))
			cmdClient.SetParameter(39, rowClient("BenefitTypeGUID"))
			cmdClient.SetParameterGuid(40, rowClient("MaritalStatusGUID"))
			cmdClient.SetParameter(41, rowClient("ClientLastUpdatedBy"))
			cmdClient.SetParameter(42, rowClient("ClientCreatedBy"))
			cmdClient.SetParameter(43, rowClient("ClientTitleGUID"))
			cmdClient.SetParameter(44, rowClient("PreferredPaymentTypeGUID"))
			' Index 45 fills the WHERE placeholder, so only the row whose key matches rowClient's
			' ClientGUID is changed.
			cmdClient.SetParameterGuid(45, rowClient("ClientGUID"))

			' Execute Update command
			cmdClient.ExecuteStmt()

			' The integrity check runs only when execution raised the foreign-key flag; once it
			' returns, this method goes on to log and raise the event as for a clean update.
			If cmdClient.ForeignKeyError Then
				' Foreign Key Constraint Error has occured
				Call CheckIntegrityErrorsClient()
			End If

			' The "U" code marks an update in the log; the event is raised after logging, with the
			' same row and StatementType.Update.
			Logger.Log("Client", "U", rowClient)
			OnClientUpdated(New ClientEventArgs(rowClient, StatementType.Update))

			' EndLevelClient runs last, after the database write, the log entry and the event.
			Call EndLevelClient()

		End Sub

		''' <summary>
		''' Removes the client row keyed by ClientGUID from the database and then marks rowClient as
		''' deleted.
		''' </summary>
		Private Sub Delete()
			' The mode is set before the computed fields are filled, so code called from here on
			' sees a delete in progress.
			Gx_mode = StatementType.Delete
			Call OnDeleteControlsClient()

			Call AfterConfirmClient()

			' Only the key is bound; the row's other values play no part in which record is
			' removed.
			Dim cmdClient As ReadWriteCommand = connDefault.GetNewCommand("DELETE FROM [Client]  WHERE [ClientGUID] = ?", False)

			' Add Parameters to Command Parameters collection
			If cmdClient.IDbCommand.Parameters.Count = 0 Then
				cmdClient.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
			End If

			cmdClient.ErrorMask = cmdClient.ErrorMask Or ErrorMask.ForeignKeyError

			' Set Parameters values
			cmdClient.SetParameterGuid(0, rowClient("ClientGUID"))

			' Execute Delete command
			cmdClient.ExecuteStmt()

			' Unlike the update path, a foreign-key failure here is handed to
			' CheckDeleteErrorsClient.
			If cmdClient.ForeignKeyError Then
				' Foreign Key Constraint Error has occured
				Call CheckDeleteErrorsClient()
			End If

			' Logging and the event both happen before rowClient.Delete(), since a deleted
			' DataRow's current values can no longer be read.
			Logger.Log("Client", "D", rowClient)

			OnClientUpdated(New ClientEventArgs(rowClient, StatementType.Delete))

			' This marks the in-memory row as deleted; the database row was already removed by the
			' statement above.
			rowClient.Delete()
			' The current mode is saved in sMode11, forced to Delete for EndLevelClient and then
			' restored, so the mode after this call is what it was just before the save.
			sMode11 = Gx_mode
			Gx_mode = StatementType.Delete
			Call EndLevelClient()
			Gx_mode = sMode11
		End Sub

		''' <summary>
		''' Fills rowClient's derived fields from its stored values and from appointment lookups
		''' keyed by ClientGUID, so the deleted row carries them when it is logged and raised.
		''' </summary>
		Private Sub OnDeleteControlsClient()
			rowClient.AppointmentsCancelled = GetAppointmentsCancelled0(rowClient.ClientGUID)
			rowClient.AppointmentsAttended = GetAppointmentsAttended0(rowClient.ClientGUID)
			rowClient.LastAppointmentDate = GetLastAppointmentDate0(rowClient.ClientGUID)
			rowClient.FirstAppointmentDate = GetFirstAppointmentDate0(rowClient.ClientGUID)
			' With LastName "Smith" and FirstName "Ann" this gives "Smith, Ann" here and "Ann
			' Smith" on the next line.
			rowClient.ClientLastFirstName = rowClient.LastName & ", " & rowClient.FirstName
			rowClient.ClientFirstLastName = rowClient.FirstName & " " & rowClient.LastName
			' With no date of birth, ClientAge is left as it was rather than computed.
			If Not rowClient.IsDateOfBirthNull() Then
				rowClient.ClientAge = DateTimeUtil.Age(rowClient.DateOfBirth, DateTime.Now)
			End If
			' The total is only set when both parts are present, for example 4 attended plus 3 on
			' load gives 7; if either is null AppointmentQty keeps its previous value.
			If Not rowClient.IsAppointmentsAttendedNull() AndAlso Not rowClient.IsAppointmentQtyOnLoadNull() Then
				rowClient.AppointmentQty = rowClient.AppointmentsAttended + rowClient.AppointmentQtyOnLoad
			End If
		End Sub

#End Region 'File Maintenance

	End Class


End Namespace
