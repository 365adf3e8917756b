' Inserts one client row into the Client table, bracketed by the table's validation and
' notification steps. InsertClient runs the extension checks and after-confirm step, obtains a
' parameterized INSERT over 46 columns, binds values from the shared rowClient by parameter
' position, and executes it. A duplicate key becomes an exception and a foreign key error goes to
' CheckIntegrityErrorsClient. If neither stops it, the row is logged, the client-updated event is
' raised as an insert, and the process and end level steps run. The method relies on the class
' fields rowClient, connDefault, dsDefault and resourceManager being set before it is called.
Option Strict On
Option Explicit On

Imports Deklarit.Utils
Imports Deklarit.Data
Imports System.Data.SqlTypes

Namespace MPBF.SQL


	Partial Public Class ClientDetailsDataAdapter


        ' row to be added

        ' default datastore

        ' resource manager

        ' default connection to be used

#Region "Insert..."

		''' <summary>
		''' Steps run in a fixed order: the checks and after-confirm run before anything reaches the
		''' database. The log entry, the ClientUpdated event and the process and end level steps
		''' come only after the statement has run. If the duplicate-key branch throws, none of those
		''' later steps run for this row.
		''' </summary>
		Private Sub InsertClient()

			' processing level Client
			' Read extension checkers for table Client
			CheckExtendedTableClient()
			' AfterConfirm level Client
			AfterConfirmClient()
			' Database level Client

			Dim cmd As ReadWriteCommand

            ' The column list and the VALUES placeholders are in the same order as the parameters
            ' added below and the indexes used when binding. For example, position 9 is
            ' @DateOfBirth and position 45 is @PreferredPaymentTypeGUID. A column added or moved
            ' here must be changed in all three places, or values land in the wrong columns.
            cmd = connDefault.GetCommand("INSERT INTO [Client] ([ClientGUID], [MailingList], [Deceased], [PrivacyFormSigned], [AppointmentQtyOnLoad], [FriendlyClientID], [FirstName], [LastName], [PreferredName], [DateOfBirth], [Notes], [HealthFundMemberID], [MedicareNo], [MedicareExpiry], [SMS_Reminder], [Email_Reminder], [Phone_Reminder], [ClientLastUpdated], [ClientCreated], [ClientPractitionerID], [OccupationDetails], [Gender], [ThirdPartyBillableGUID], [ClientCustomText1], [ClientCustomText2], [ClientCustomCheck1], [ClientCustomCheck2], [ClientCustomCheck3], [ClientCustomCheck4], [ClientCustomCheck5], [ClientCustomDate1], [ClientCustomDate2], [MedicareReferenceNumber], [MedicareDetailsLastVerifiedDate], [RedFlag], [RedFlagNote], [ClientEntryTypeID], [OccupationGUID], [HealthFundGUID], [EthnicityGUID], [BenefitTypeGUID], [MaritalStatusGUID], [ClientLastUpdatedBy], [ClientCreatedBy], [ClientTitleGUID], [PreferredPaymentTypeGUID]) VALUES (@ClientGUID, @MailingList, @Deceased, @PrivacyFormSigned, @AppointmentQtyOnLoad, @FriendlyClientID, @FirstName, @LastName, @PreferredName, @DateOfBirth, @Notes, @HealthFundMemberID, @MedicareNo, @MedicareExpiry, @SMS_Reminder, @Email_Reminder, @Phone_Reminder, @ClientLastUpdated, @ClientCreated, @ClientPractitionerID, @OccupationDetails, @Gender, @ThirdPartyBillableGUID, @ClientCustomText1, @ClientCustomText2, @ClientCustomCheck1, @ClientCustomCheck2, @ClientCustomCheck3, @ClientCustomCheck4, @ClientCustomCheck5, @ClientCustomDate1, @ClientCustomDate2, @MedicareReferenceNumber, @MedicareDetailsLastVerifiedDate, @RedFlag, @RedFlagNote, @ClientEntryTypeID, @OccupationGUID, @HealthFundGUID, @EthnicityGUID, @BenefitTypeGUID, @MaritalStatusGUID, @ClientLastUpdatedBy, @ClientCreatedBy, @ClientTitleGUID, @PreferredPaymentTypeGUID)", False)

            ' Parameters are added only when the command has none yet, so a command returned with
            ' its parameters already in place is reused as is. Adding them on every call would
            ' duplicate every parameter name.
            If cmd.IDbCommand.Parameters.Count = 0 Then
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", System.Data.DbType.Guid))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MailingList", System.Data.DbType.Boolean))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@Deceased", System.Data.DbType.Boolean))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PrivacyFormSigned", System.Data.DbType.Boolean))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentQtyOnLoad", System.Data.DbType.Int32))
                ' The sizes match the column widths: 20 for FriendlyClientID, 50 for the name
                ' fields, 200 for the custom texts, 1 for Gender and 600 for RedFlagNote. Notes
                ' and OccupationDetails are declared with no size.
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FriendlyClientID", System.Data.DbType.AnsiString, CType(20, Int32)))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FirstName", System.Data.DbType.AnsiString, CType(50, Int32)))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LastName", System.Data.DbType.AnsiString, CType(50, Int32)))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PreferredName", System.Data.DbType.AnsiString, CType(50, Int32)))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DateOfBirth", System.Data.DbType.Date))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@Notes", System.Data.DbType.AnsiString))
                ' HealthFundMemberID and MedicareNo are declared fixed-length, while
                ' MedicareExpiry is variable-length with the same size of 20. All three are
                ' right-trimmed before binding.
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@HealthFundMemberID", System.Data.DbType.AnsiStringFixedLength, CType(20, Int32)))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicareNo", System.Data.DbType.AnsiStringFixedLength, CType(20, Int32)))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicareExpiry", System.Data.DbType.AnsiString, CType(20, Int32)))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SMS_Reminder", System.Data.DbType.Boolean))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@Email_Reminder", System.Data.DbType.Boolean))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@Phone_Reminder", System.Data.DbType.Boolean))
                ' ClientLastUpdated is the only DateTime column. ClientCreated and the other dates
                ' are Date, and the binding calls below follow the same split.
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientLastUpdated", System.Data.DbType.DateTime))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientCreated", System.Data.DbType.Date))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientPractitionerID", System.Data.DbType.Int32))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@OccupationDetails", System.Data.DbType.AnsiString))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@Gender", System.Data.DbType.AnsiString, CType(1, Int32)))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ThirdPartyBillableGUID", System.Data.DbType.Guid))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientCustomText1", System.Data.DbType.AnsiString, CType(200, Int32)))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientCustomText2", System.Data.DbType.AnsiString, CType(200, Int32)))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientCustomCheck1", System.Data.DbType.Boolean))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientCustomCheck2", System.Data.DbType.Boolean))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientCustomCheck3", System.Data.DbType.Boolean))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientCustomCheck4", System.Data.DbType.Boolean))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientCustomCheck5", System.Data.DbType.Boolean))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientCustomDate1", System.Data.DbType.Date))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientCustomDate2", System.Data.DbType.Date))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicareReferenceNumber", System.Data.DbType.Int32))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicareDetailsLastVerifiedDate", System.Data.DbType.Date))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@RedFlag", System.Data.DbType.Boolean))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@RedFlagNote", System.Data.DbType.AnsiString, CType(600, Int32)))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientEntryTypeID", System.Data.DbType.Int32))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@OccupationGUID", System.Data.DbType.Guid))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@HealthFundGUID", System.Data.DbType.Guid))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@EthnicityGUID", System.Data.DbType.Guid))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@BenefitTypeGUID", System.Data.DbType.Guid))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MaritalStatusGUID", System.Data.DbType.Guid))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientLastUpdatedBy", System.Data.DbType.Int32))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientCreatedBy", System.Data.DbType.Int32))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientTitleGUID", System.Data.DbType.Guid))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PreferredPaymentTypeGUID", System.Data.DbType.Guid))
            End If
            ' OR-ing the flags keeps any bits already in the mask. With these two flags set, a
            ' duplicate key or a foreign key violation is read from DupKey and ForeignKeyError
            ' after ExecuteStmt instead of being reported some other way.
            cmd.ErrorMask = cmd.ErrorMask Or Deklarit.Data.ErrorMask.Duplicates_Handled_By_Before_Event
            cmd.ErrorMask = cmd.ErrorMask Or Deklarit.Data.ErrorMask.Foreign_Key_Errors_Handled_By_After_Event

            ' Each index here is the ordinal of the parameter added above, not a name lookup.
            ' ClientGUID, OccupationGUID, HealthFundGUID, EthnicityGUID and MaritalStatusGUID are
            ' bound with SetParameterGuid. ThirdPartyBillableGUID, BenefitTypeGUID,
            ' ClientTitleGUID and PreferredPaymentTypeGUID are bound with plain SetParameter.
            cmd.SetParameterGuid(0, rowClient.Item("ClientGUID"))
            cmd.SetParameter(1, rowClient.Item("MailingList"))
            cmd.SetParameter(2, rowClient.Item("Deceased"))
            cmd.SetParameter(3, rowClient.Item("PrivacyFormSigned"))
            cmd.SetParameter(4, rowClient.Item("AppointmentQtyOnLoad"))
            cmd.SetParameter(5, rowClient.Item("FriendlyClientID"))
            ' Names are passed through ObjectStringRightTrim, so a value such as "Smith   " is
            ' stored as "Smith". PreferredName at index 8 is bound without trimming.
            cmd.SetParameter(6, StringUtil.ObjectStringRightTrim(rowClient.Item("FirstName")))
            cmd.SetParameter(7, StringUtil.ObjectStringRightTrim(rowClient.Item("LastName")))
            cmd.SetParameter(8, rowClient.Item("PreferredName"))
            ' Date-only columns go through SetParameterDateObject, which matches their DbType.Date
            ' declarations. These are DateOfBirth, ClientCreated, ClientCustomDate1,
            ' ClientCustomDate2 and MedicareDetailsLastVerifiedDate.
            cmd.SetParameterDateObject(9, rowClient.Item("DateOfBirth"))
            cmd.SetParameter(10, rowClient.Item("Notes"))
            ' The two fixed-length identifiers and MedicareExpiry are trimmed before binding, so
            ' trailing spaces in the row are not written to the database.
            cmd.SetParameter(11, StringUtil.ObjectStringRightTrim(rowClient.Item("HealthFundMemberID")))
            cmd.SetParameter(12, StringUtil.ObjectStringRightTrim(rowClient.Item("MedicareNo")))
            cmd.SetParameter(13, StringUtil.ObjectStringRightTrim(rowClient.Item("MedicareExpiry")))
            cmd.SetParameter(14, rowClient.Item("SMS_Reminder"))
            cmd.SetParameter(15, rowClient.Item("Email_Reminder"))
            cmd.SetParameter(16, rowClient.Item("Phone_Reminder"))
            ' ClientLastUpdated keeps its time part by using SetParameterDateTimeObject, matching
            ' its DbType.DateTime declaration. ClientCreated, on the next line, is bound as a date
            ' only.
            cmd.SetParameterDateTimeObject(17, rowClient.Item("ClientLastUpdated"))
            cmd.SetParameterDateObject(18, rowClient.Item("ClientCreated"))
            cmd.SetParameter(19, rowClient.Item("ClientPractitionerID"))
            cmd.SetParameter(20, rowClient.Item("OccupationDetails"))
            cmd.SetParameter(21, rowClient.Item("Gender"))
            cmd.SetParameter(22, rowClient.Item("ThirdPartyBillableGUID"))
            ' Only the two custom text fields are trimmed among the custom columns. The checkboxes
            ' and dates that follow are bound directly.
            cmd.SetParameter(23, StringUtil.ObjectStringRightTrim(rowClient.Item("ClientCustomText1")))
            cmd.SetParameter(24, StringUtil.ObjectStringRightTrim(rowClient.Item("ClientCustomText2")))
            cmd.SetParameter(25, rowClient.Item("ClientCustomCheck1"))
            cmd.SetParameter(26, rowClient.Item("ClientCustomCheck2"))
            cmd.SetParameter(27, rowClient.Item("ClientCustomCheck3"))
            cmd.SetParameter(28, rowClient.Item("ClientCustomCheck4"))
            cmd.SetParameter(29, rowClient.Item("ClientCustomCheck5"))
            cmd.SetParameterDateObject(30, rowClient.Item("ClientCustomDate1"))
            cmd.SetParameterDateObject(31, rowClient.Item("ClientCustomDate2"))
            cmd.SetParameter(32, rowClient.Item("MedicareReferenceNumber"))
            cmd.SetParameterDateObject(33, rowClient.Item("MedicareDetailsLastVerifiedDate"))
            cmd.SetParameter(34, rowClient.Item("RedFlag"))
            cmd.SetParameter(35, rowClient.Item("RedFlagNote"))
            cmd.SetParameter(36, rowClient.Item("ClientEntryTypeID"))
            cmd.SetParameterGuid(37, rowClient.Item("OccupationGUID"))
            cmd.SetParameterGuid(38, rowClient.Item("HealthFundGUID"))
            cmd.SetParameterGuid(39, rowClient.Item("EthnicityGUID"))
            cmd.SetParameter(40, rowClient.Item("BenefitTypeGUID"))
            cmd.SetParameterGuid(41, rowClient.Item("MaritalStatusGUID"))
            cmd.SetParameter(42, rowClient.Item("ClientLastUpdatedBy"))
            cmd.SetParameter(43, rowClient.Item("ClientCreatedBy"))
            cmd.SetParameter(44, rowClient.Item("ClientTitleGUID"))
            cmd.SetParameter(45, rowClient.Item("PreferredPaymentTypeGUID"))
            ' After this call the command exposes DupKey and ForeignKeyError, which the two checks
            ' below depend on.
            cmd.ExecuteStmt()
            ' A duplicate key throws ClientDuplicateKeyException, using the "noupdate" message
            ' from the resource manager. Nothing after this point runs for the row, so no log
            ' entry or ClientUpdated event is produced.
            If cmd.DupKey Then
                Throw New ClientDuplicateKeyException(resourceManager.GetString("noupdate"))
            End If
            ' This branch is checked only after the duplicate-key case, so a row that raised both
            ' reaches only the exception above.
            If cmd.ForeignKeyError Then
                ' Which reference failed is worked out here rather than from the command itself.
                CheckIntegrityErrorsClient()
            End If

            ' Logging
            Logger.Log("ClientDetails", "I", rowClient)

			' AfterCommit level Client
			OnClientUpdated(New ClientEventArgs(rowClient, StatementType.Insert))
			' process level Client
			ProcessLevelClient()
			' end level Client
			EndLevelClient()
		End Sub

#End Region


	End Class

End Namespace
