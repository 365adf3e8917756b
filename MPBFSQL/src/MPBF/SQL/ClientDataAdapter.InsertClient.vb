' Writes one new Client record from the in-memory row rowClient into the Client table. Validation
' and confirmation hooks run first. Then one parameterised INSERT is built or reused from
' connDefault, its 46 positional parameters are filled from rowClient, and it runs with
' duplicate-key and foreign-key failures reported as flags on the command instead of being raised.
' Those flags are then turned into a ClientDuplicateKeyException or an integrity check. A
' successful insert is logged, announced through OnClientUpdated, and closed with EndLevelClient.
' The method shares rowClient, connDefault, dsDefault and resourceManager with the rest of the
' partial class, and it depends on their being set before it is called.
Option Explicit On

Imports DeKlarit.EnterpriseLibrary.Security.Data
Imports System.Security.Principal
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports Deklarit.Data
Imports Deklarit.Utils
Imports Deklarit.Utils.StringUtil
Imports System.Resources

Namespace MPBF.SQL
    Partial Public Class ClientDataAdapter
        Implements System.Data.IDataAdapter
        Implements IClientDataAdapter

#Region "chunkInsert"

#Region "function InsertClient"
        ''' <summary>
        ''' The order of steps matters: the checks come first, then the values are bound and the
        ''' statement runs, then errors are translated, and the log entry and event come last. If
        ''' any earlier step raises, nothing after it happens, so no log entry or Client event is
        ''' produced for a failed insert.
        ''' </summary>
        Private Sub InsertClient()

            ' This runs before any SQL is built or executed, so if it raises, the Client table is
            ' left untouched.
            CheckOptimisticConcurrencyClient()

            CheckExtendedTableClient()

            ' This is called before any value is read from rowClient, so whatever it sets on the
            ' row is what gets written by the INSERT below.
            AfterConfirmClient()

            ' Values are matched to parameters by position, not by name. The column list, the
            ' VALUES list, the Add calls below and the SetParameter indices must all stay in the
            ' same order. When adding or removing a column, change all four together.
            Dim cmd As ReadWriteCommand = connDefault.GetCommand("INSERT INTO [Client] ([ClientGUID], [AppointmentQtyOnLoad], [MailingList], [Deceased], [PrivacyFormSigned], [FirstName], [LastName], [DateOfBirth], [Notes], [HealthFundMemberID], [MedicareNo], [MedicareExpiry], [SMS_Reminder], [Email_Reminder], [Phone_Reminder], [ClientLastUpdated], [ClientCreated], [ClientPractitionerID], [OccupationDetails], [Gender], [ThirdPartyBillableGUID], [ClientCustomText1], [ClientCustomText2], [ClientCustomCheck1], [ClientCustomCheck2], [ClientCustomCheck3], [ClientCustomCheck4], [ClientCustomCheck5], [ClientCustomDate1], [ClientCustomDate2], [MedicareReferenceNumber], [MedicareDetailsLastVerifiedDate], [FriendlyClientID], [PreferredName], [RedFlag], [RedFlagNote], [ClientEntryTypeID], [OccupationGUID], [HealthFundGUID], [EthnicityGUID], [BenefitTypeGUID], [MaritalStatusGUID], [ClientLastUpdatedBy], [ClientCreatedBy], [ClientTitleGUID], [PreferredPaymentTypeGUID]) VALUES (@ClientGUID, @AppointmentQtyOnLoad, @MailingList, @Deceased, @PrivacyFormSigned, @FirstName, @LastName, @DateOfBirth, @Notes, @HealthFundMemberID, @MedicareNo, @MedicareExpiry, @SMS_Reminder, @Email_Reminder, @Phone_Reminder, @ClientLastUpdated, @ClientCreated, @ClientPractitionerID, @OccupationDetails, @Gender, @ThirdPartyBillableGUID, @ClientCustomText1, @ClientCustomText2, @ClientCustomCheck1, @ClientCustomCheck2, @ClientCustomCheck3, @ClientCustomCheck4, @ClientCustomCheck5, @ClientCustomDate1, @ClientCustomDate2, @MedicareReferenceNumber, @MedicareDetailsLastVerifiedDate, @FriendlyClientID, @PreferredName, @RedFlag, @RedFlagNote, @ClientEntryTypeID, @OccupationGUID, @HealthFundGUID, @EthnicityGUID, @BenefitTypeGUID, @MaritalStatusGUID, @ClientLastUpdatedBy, @ClientCreatedBy, @ClientTitleGUID, @PreferredPaymentTypeGUID)", False)
            ' GetCommand can hand back a command whose parameter collection is already filled.
            ' Parameters are added only while the collection is empty, so reusing the command does
            ' not add them a second time. The order of Add fixes each index; for example,
            ' @FirstName is the sixth one added, so it is set as index 5.
            If cmd.IDbCommand.Parameters.Count = 0 Then
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentQtyOnLoad", DbType.Int32))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MailingList", DbType.Boolean))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@Deceased", DbType.Boolean))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PrivacyFormSigned", DbType.Boolean))
                ' AnsiString with a size of 50 declares a non-Unicode text parameter of at most 50
                ' characters. Other names and custom text fields below use the sizes 50, 200 or
                ' 600 in the same way.
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FirstName", DbType.AnsiString, 50))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LastName", DbType.AnsiString, 50))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DateOfBirth", DbType.Date))
                ' No size is given for Notes, and none for OccupationDetails further down, so
                ' these text parameters are declared without a length limit here.
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@Notes", DbType.AnsiString))
                ' HealthFundMemberID and MedicareNo are fixed-length 20 ANSI parameters. Their
                ' values pass through StringUtil.ObjectStringRightTrim when they are bound below.
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@HealthFundMemberID", DbType.AnsiStringFixedLength, 20))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicareNo", DbType.AnsiStringFixedLength, 20))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicareExpiry", DbType.AnsiString, 20))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SMS_Reminder", DbType.Boolean))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@Email_Reminder", DbType.Boolean))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@Phone_Reminder", DbType.Boolean))
                ' ClientLastUpdated is the only parameter declared as DateTime. ClientCreated,
                ' DateOfBirth and the other date columns are declared as Date.
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientLastUpdated", DbType.DateTime))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientCreated", DbType.Date))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientPractitionerID", DbType.Int32))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@OccupationDetails", DbType.AnsiString))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@Gender", DbType.AnsiString, 1))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ThirdPartyBillableGUID", DbType.Guid))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientCustomText1", DbType.AnsiString, 200))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientCustomText2", DbType.AnsiString, 200))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientCustomCheck1", DbType.Boolean))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientCustomCheck2", DbType.Boolean))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientCustomCheck3", DbType.Boolean))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientCustomCheck4", DbType.Boolean))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientCustomCheck5", DbType.Boolean))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientCustomDate1", DbType.Date))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientCustomDate2", DbType.Date))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicareReferenceNumber", DbType.Int32))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicareDetailsLastVerifiedDate", DbType.Date))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FriendlyClientID", DbType.AnsiString, 20))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PreferredName", DbType.AnsiString, 50))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@RedFlag", DbType.Boolean))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@RedFlagNote", DbType.AnsiString, 600))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientEntryTypeID", DbType.Int32))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@OccupationGUID", DbType.Guid))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@HealthFundGUID", DbType.Guid))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@EthnicityGUID", DbType.Guid))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@BenefitTypeGUID", DbType.Guid))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MaritalStatusGUID", DbType.Guid))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientLastUpdatedBy", DbType.Int32))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientCreatedBy", DbType.Int32))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientTitleGUID", DbType.Guid))
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PreferredPaymentTypeGUID", DbType.Guid))
            End If
            ' ErrorMask.DupKey is turned on to prevent the DeKlarit DataStore 
            ' from throwing an unhandled exception
            cmd.ErrorMask = cmd.ErrorMask Or ErrorMask.DupKey
            ' With ForeignKey added to the mask, a reference to a missing lookup row does not
            ' raise inside ExecuteStmt. It sets cmd.ForeignKeyError, which is checked after the
            ' statement runs.
            cmd.ErrorMask = cmd.ErrorMask Or ErrorMask.ForeignKey
            ' Index 0 is the ClientGUID primary key. A duplicate value here is what sets
            ' cmd.DupKey once the statement has run.
            cmd.SetParameterGuid(0, rowClient.Item("ClientGUID"))
            cmd.SetParameter(1, rowClient.Item("AppointmentQtyOnLoad"))
            cmd.SetParameter(2, rowClient.Item("MailingList"))
            cmd.SetParameter(3, rowClient.Item("Deceased"))
            cmd.SetParameter(4, rowClient.Item("PrivacyFormSigned"))
            ' FirstName and LastName go through StringUtil.ObjectStringRightTrim before binding.
            ' Other text columns, such as Notes, OccupationDetails and PreferredName, are bound
            ' straight from the row.
            cmd.SetParameter(5, StringUtil.ObjectStringRightTrim(rowClient.Item("FirstName")))
            cmd.SetParameter(6, StringUtil.ObjectStringRightTrim(rowClient.Item("LastName")))
            ' Date columns are bound with SetParameterDateObject, which matches their DbType.Date
            ' declarations. Index 7 is DateOfBirth, the eighth parameter added above.
            cmd.SetParameterDateObject(7, rowClient.Item("DateOfBirth"))
            cmd.SetParameter(8, rowClient.Item("Notes"))
            cmd.SetParameter(9, StringUtil.ObjectStringRightTrim(rowClient.Item("HealthFundMemberID")))
            cmd.SetParameter(10, StringUtil.ObjectStringRightTrim(rowClient.Item("MedicareNo")))
            cmd.SetParameter(11, StringUtil.ObjectStringRightTrim(rowClient.Item("MedicareExpiry")))
            cmd.SetParameter(12, rowClient.Item("SMS_Reminder"))
            cmd.SetParameter(13, rowClient.Item("Email_Reminder"))
            cmd.SetParameter(14, rowClient.Item("Phone_Reminder"))
            ' Index 15 uses SetParameterDateTimeObject to match the DateTime type of
            ' @ClientLastUpdated. Index 16, ClientCreated, goes back to the Date binder.
            cmd.SetParameterDateTimeObject(15, rowClient.Item("ClientLastUpdated"))
            cmd.SetParameterDateObject(16, rowClient.Item("ClientCreated"))
            cmd.SetParameter(17, rowClient.Item("ClientPractitionerID"))
            cmd.SetParameter(18, rowClient.Item("OccupationDetails"))
            cmd.SetParameter(19, rowClient.Item("Gender"))
            cmd.SetParameter(20, rowClient.Item("ThirdPartyBillableGUID"))
            cmd.SetParameter(21, StringUtil.ObjectStringRightTrim(rowClient.Item("ClientCustomText1")))
            cmd.SetParameter(22, StringUtil.ObjectStringRightTrim(rowClient.Item("ClientCustomText2")))
            cmd.SetParameter(23, rowClient.Item("ClientCustomCheck1"))
            cmd.SetParameter(24, rowClient.Item("ClientCustomCheck2"))
            cmd.SetParameter(25, rowClient.Item("ClientCustomCheck3"))
            cmd.SetParameter(26, rowClient.Item("ClientCustomCheck4"))
            cmd.SetParameter(27, rowClient.Item("ClientCustomCheck5"))
            cmd.SetParameterDateObject(28, rowClient.Item("ClientCustomDate1"))
            cmd.SetParameterDateObject(29, rowClient.Item("ClientCustomDate2"))
            cmd.SetParameter(30, rowClient.Item("MedicareReferenceNumber"))
            cmd.SetParameterDateObject(31, rowClient.Item("MedicareDetailsLastVerifiedDate"))
            cmd.SetParameter(32, rowClient.Item("FriendlyClientID"))
            cmd.SetParameter(33, rowClient.Item("PreferredName"))
            cmd.SetParameter(34, rowClient.Item("RedFlag"))
            cmd.SetParameter(35, rowClient.Item("RedFlagNote"))
            cmd.SetParameter(36, rowClient.Item("ClientEntryTypeID"))
            ' The lookup GUIDs at indices 37 to 41 refer to other tables. If a value does not
            ' match a row there, the insert ends in the ForeignKeyError path rather than in an
            ' exception from ExecuteStmt.
            cmd.SetParameterGuid(37, rowClient.Item("OccupationGUID"))
            cmd.SetParameterGuid(38, rowClient.Item("HealthFundGUID"))
            cmd.SetParameterGuid(39, rowClient.Item("EthnicityGUID"))
            cmd.SetParameter(40, rowClient.Item("BenefitTypeGUID"))
            cmd.SetParameterGuid(41, rowClient.Item("MaritalStatusGUID"))
            cmd.SetParameter(42, rowClient.Item("ClientLastUpdatedBy"))
            cmd.SetParameter(43, rowClient.Item("ClientCreatedBy"))
            cmd.SetParameter(44, rowClient.Item("ClientTitleGUID"))
            cmd.SetParameter(45, rowClient.Item("PreferredPaymentTypeGUID"))

            ' The statement runs once for this row. Because of the error mask set above, a
            ' duplicate key or a foreign-key violation comes back as a flag on cmd instead of an
            ' exception.
            cmd.ExecuteStmt()

            ' A duplicate key is turned into a ClientDuplicateKeyException whose message comes
            ' from the "noupdate" resource. Throwing here skips the log entry, the event and
            ' EndLevelClient.
            If cmd.DupKey Then
                Throw New ClientDuplicateKeyException(resourceManager.GetString("noupdate"))
            End If

            ' Foreign-key failures are passed to CheckIntegrityErrorsClient. If that method
            ' returns without raising, the code carries on to log the row and raise the event as
            ' if the insert had succeeded.
            If cmd.ForeignKeyError Then
                CheckIntegrityErrorsClient()
            End If

            ' The "I" tag records this entry in the Client log as an insert. The whole row is
            ' passed along with it.
            Logger.Log("Client", "I", rowClient)

            ' StatementType.Insert lets subscribers of the shared Client event tell this call
            ' apart from other statement types. The event fires before EndLevelClient runs.
            OnClientUpdated(New ClientEventArgs(rowClient, StatementType.Insert))
            ' EndLevelClient is called last, after the row has been written, logged and announced.
            EndLevelClient()

        End Sub

#End Region

#End Region

    End Class
End Namespace
