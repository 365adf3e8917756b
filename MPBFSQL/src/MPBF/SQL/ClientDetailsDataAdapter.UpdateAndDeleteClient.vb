' Writes one client record, held in the shared rowClient row, to the Client table. UpdateClient
' runs the pre-update checks, binds every column to a fixed UPDATE statement and executes it. It
' then logs the change, raises OnClientUpdated and closes the level. Delete puts the adapter in
' delete mode, fills derived row values, runs the nested-level handlers and then issues the
' DELETE. When the database reports a foreign-key error, CheckDeleteErrorsClient probes the
' dependent tables so the failure surfaces as a specific exception. Both paths share connDefault,
' dsDefault, Gx_mode and rowClient, so the order of calls within each method matters.
Imports System.ComponentModel.Design
Imports System.Data.Common
Imports System.Data.SqlTypes
Imports System.Resources
Imports Deklarit.Data
Imports Deklarit.Enterprise
Imports Deklarit.Utils
Imports Deklarit.Utils.StringUtil
Imports Deklarit.Utils.DateTimeUtil
Imports Microsoft.Practices.EnterpriseLibrary.PolicyInjection
Imports vellaLix.MPBF

Namespace MPBF.SQL
    Partial Public Class ClientDetailsDataAdapter
        Implements IDataAdapter, IClientDetailsDataAdapter

        ''' <summary>
        ''' CheckExtendedTableClient and AfterConfirmClient run before any parameter is bound. Any
        ''' value they change in rowClient is therefore what gets written.
        ''' </summary>
        Private Sub UpdateClient()
            CheckExtendedTableClient()
            AfterConfirmClient()
            ' Update record in Client
            Dim UpdateCmd0 As Deklarit.Data.ReadWriteCommand
            ' Every column except ClientGUID appears in SET, and ClientGUID is only in WHERE. This
            ' statement can never change a client's key; it rewrites every other listed column
            ' from the row.
            UpdateCmd0 = connDefault.GetCommand("UPDATE [Client] SET [MailingList]=@MailingList, [Deceased]=@Deceased, [PrivacyFormSigned]=@PrivacyFormSigned, [AppointmentQtyOnLoad]=@AppointmentQtyOnLoad, [FriendlyClientID]=@FriendlyClientID, [FirstName]=@FirstName, [LastName]=@LastName, [PreferredName]=@PreferredName, [DateOfBirth]=@DateOfBirth, [Notes]=@Notes, [HealthFundMemberID]=@HealthFundMemberID, [MedicareNo]=@MedicareNo, [MedicareExpiry]=@MedicareExpiry, [SMS_Reminder]=@SMS_Reminder, [Email_Reminder]=@Email_Reminder, [Phone_Reminder]=@Phone_Reminder, [ClientLastUpdated]=@ClientLastUpdated, [ClientCreated]=@ClientCreated, [ClientPractitionerID]=@ClientPractitionerID, [OccupationDetails]=@OccupationDetails, [Gender]=@Gender, [ThirdPartyBillableGUID]=@ThirdPartyBillableGUID, [ClientCustomText1]=@ClientCustomText1, [ClientCustomText2]=@ClientCustomText2, [ClientCustomCheck1]=@ClientCustomCheck1, [ClientCustomCheck2]=@ClientCustomCheck2, [ClientCustomCheck3]=@ClientCustomCheck3, [ClientCustomCheck4]=@ClientCustomCheck4, [ClientCustomCheck5]=@ClientCustomCheck5, [ClientCustomDate1]=@ClientCustomDate1, [ClientCustomDate2]=@ClientCustomDate2, [MedicareReferenceNumber]=@MedicareReferenceNumber, [MedicareDetailsLastVerifiedDate]=@MedicareDetailsLastVerifiedDate, [RedFlag]=@RedFlag, [RedFlagNote]=@RedFlagNote, [ClientEntryTypeID]=@ClientEntryTypeID, [OccupationGUID]=@OccupationGUID, [HealthFundGUID]=@HealthFundGUID, [EthnicityGUID]=@EthnicityGUID, [BenefitTypeGUID]=@BenefitTypeGUID, [MaritalStatusGUID]=@MaritalStatusGUID, [ClientLastUpdatedBy]=@ClientLastUpdatedBy, [ClientCreatedBy]=@ClientCreatedBy, [ClientTitleGUID]=@ClientTitleGUID, [PreferredPaymentTypeGUID]=@PreferredPaymentTypeGUID  WHERE [ClientGUID] = @ClientGUID", False)
            ' Parameters are added only while the collection is empty. A command handed back with
            ' its parameters already in place is not given a second set.
            If UpdateCmd0.IDbCommand.Parameters.Count = 0 Then
                ' The order of these Add calls fixes the positional indices used by SetParameter
                ' below: MailingList is index 0 and ClientGUID, added 46th, is index 45. To add a
                ' column, insert its parameter at the matching position in both lists and shift
                ' the later indices.
                UpdateCmd0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MailingList", DbType.Boolean))
                UpdateCmd0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@Deceased", DbType.Boolean))
                UpdateCmd0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PrivacyFormSigned", DbType.Boolean))
                UpdateCmd0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentQtyOnLoad", DbType.Int32))
                ' String parameters carry column lengths, such as 20 for FriendlyClientID and 50
                ' for the name fields. Values are bound against these declared sizes.
                UpdateCmd0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FriendlyClientID", DbType.AnsiString, 20))
                UpdateCmd0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FirstName", DbType.AnsiString, 50))
                UpdateCmd0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LastName", DbType.AnsiString, 50))
                UpdateCmd0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PreferredName", DbType.AnsiString, 50))
                UpdateCmd0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DateOfBirth", DbType.Date))
                UpdateCmd0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@Notes", DbType.AnsiString))
                UpdateCmd0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@HealthFundMemberID", DbType.AnsiStringFixedLength, 20))
                UpdateCmd0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicareNo", DbType.AnsiStringFixedLength, 20))
                UpdateCmd0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicareExpiry", DbType.AnsiString, 20))
                UpdateCmd0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SMS_Reminder", DbType.Boolean))
                UpdateCmd0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@Email_Reminder", DbType.Boolean))
                UpdateCmd0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@Phone_Reminder", DbType.Boolean))
                ' ClientLastUpdated is declared as DateTime and keeps its time part. ClientCreated
                ' and the other date columns are declared as Date.
                UpdateCmd0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientLastUpdated", DbType.DateTime))
                UpdateCmd0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientCreated", DbType.Date))
                UpdateCmd0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientPractitionerID", DbType.Int32))
                UpdateCmd0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@OccupationDetails", DbType.AnsiString))
                UpdateCmd0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@Gender", DbType.AnsiString, 1))
                UpdateCmd0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ThirdPartyBillableGUID", DbType.Guid))
                UpdateCmd0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientCustomText1", DbType.AnsiString, 200))
                UpdateCmd0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientCustomText2", DbType.AnsiString, 200))
                UpdateCmd0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientCustomCheck1", DbType.Boolean))
                UpdateCmd0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientCustomCheck2", DbType.Boolean))
                UpdateCmd0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientCustomCheck3", DbType.Boolean))
                UpdateCmd0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientCustomCheck4", DbType.Boolean))
                UpdateCmd0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientCustomCheck5", DbType.Boolean))
                UpdateCmd0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientCustomDate1", DbType.Date))
                UpdateCmd0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientCustomDate2", DbType.Date))
                UpdateCmd0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicareReferenceNumber", DbType.Int32))
                UpdateCmd0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicareDetailsLastVerifiedDate", DbType.Date))
                UpdateCmd0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@RedFlag", DbType.Boolean))
                UpdateCmd0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@RedFlagNote", DbType.AnsiString, 600))
                UpdateCmd0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientEntryTypeID", DbType.Int32))
                UpdateCmd0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@OccupationGUID", DbType.Guid))
                UpdateCmd0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@HealthFundGUID", DbType.Guid))
                UpdateCmd0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@EthnicityGUID", DbType.Guid))
                UpdateCmd0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@BenefitTypeGUID", DbType.Guid))
                UpdateCmd0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MaritalStatusGUID", DbType.Guid))
                UpdateCmd0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientLastUpdatedBy", DbType.Int32))
                UpdateCmd0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientCreatedBy", DbType.Int32))
                UpdateCmd0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientTitleGUID", DbType.Guid))
                UpdateCmd0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PreferredPaymentTypeGUID", DbType.Guid))
                UpdateCmd0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
            End If
            ' Or adds the foreign-key bit to the existing mask and keeps any bits already set. The
            ' outcome is read from ForeignKeyError after the statement runs, rather than being
            ' handled here.
            UpdateCmd0.ErrorMask = UpdateCmd0.ErrorMask Or Deklarit.Data.ErrorMask.MaskForeignKey
            UpdateCmd0.SetParameter(0, rowClient("MailingList"))
            UpdateCmd0.SetParameter(1, rowClient("Deceased"))
            UpdateCmd0.SetParameter(2, rowClient("PrivacyFormSigned"))
            UpdateCmd0.SetParameter(3, rowClient("AppointmentQtyOnLoad"))
            UpdateCmd0.SetParameter(4, rowClient("FriendlyClientID"))
            ' Only FirstName, LastName, HealthFundMemberID, MedicareNo, MedicareExpiry and the two
            ' custom text fields pass through ObjectStringRightTrim. PreferredName, Notes,
            ' RedFlagNote and the other strings are bound as stored in the row.
            UpdateCmd0.SetParameter(5, ObjectStringRightTrim(rowClient("FirstName")))
            UpdateCmd0.SetParameter(6, ObjectStringRightTrim(rowClient("LastName")))
            UpdateCmd0.SetParameter(7, rowClient("PreferredName"))
            ' Date columns are bound with SetParameterDateObject, matching their DbType.Date
            ' declarations.
            UpdateCmd0.SetParameterDateObject(8, rowClient("DateOfBirth"))
            UpdateCmd0.SetParameter(9, rowClient("Notes"))
            UpdateCmd0.SetParameter(10, ObjectStringRightTrim(rowClient("HealthFundMemberID")))
            UpdateCmd0.SetParameter(11, ObjectStringRightTrim(rowClient("MedicareNo")))
            UpdateCmd0.SetParameter(12, ObjectStringRightTrim(rowClient("MedicareExpiry")))
            UpdateCmd0.SetParameter(13, rowClient("SMS_Reminder"))
            UpdateCmd0.SetParameter(14, rowClient("Email_Reminder"))
            UpdateCmd0.SetParameter(15, rowClient("Phone_Reminder"))
            ' ClientLastUpdated is the one value bound with SetParameterDateTimeObject, matching
            ' its DbType.DateTime declaration.
            UpdateCmd0.SetParameterDateTimeObject(16, rowClient("ClientLastUpdated"))
            UpdateCmd0.SetParameterDateObject(17, rowClient("ClientCreated"))
            UpdateCmd0.SetParameter(18, rowClient("ClientPractitionerID"))
            UpdateCmd0.SetParameter(19, rowClient("OccupationDetails"))
            UpdateCmd0.SetParameter(20, rowClient("Gender"))
            UpdateCmd0.SetParameter(21, rowClient("ThirdPartyBillableGUID"))
            UpdateCmd0.SetParameter(22, ObjectStringRightTrim(rowClient("ClientCustomText1")))
            UpdateCmd0.SetParameter(23, ObjectStringRightTrim(rowClient("ClientCustomText2")))
            UpdateCmd0.SetParameter(24, rowClient("ClientCustomCheck1"))
            UpdateCmd0.SetParameter(25, rowClient("ClientCustomCheck2"))
            UpdateCmd0.SetParameter(26, rowClient("ClientCustomCheck3"))
            UpdateCmd0.SetParameter(27, rowClient("ClientCustomCheck4"))
            UpdateCmd0.SetParameter(28, rowClient("ClientCustomCheck5"))
            UpdateCmd0.SetParameterDateObject(29, rowClient("ClientCustomDate1"))
            UpdateCmd0.SetParameterDateObject(30, rowClient("ClientCustomDate2"))
            UpdateCmd0.SetParameter(31, rowClient("MedicareReferenceNumber"))
            UpdateCmd0.SetParameterDateObject(32, rowClient("MedicareDetailsLastVerifiedDate"))
            UpdateCmd0.SetParameter(33, rowClient("RedFlag"))
            UpdateCmd0.SetParameter(34, rowClient("RedFlagNote"))
            UpdateCmd0.SetParameter(35, rowClient("ClientEntryTypeID"))
            UpdateCmd0.SetParameterGuid(36, rowClient("OccupationGUID"))
            UpdateCmd0.SetParameterGuid(37, rowClient("HealthFundGUID"))
            UpdateCmd0.SetParameterGuid(38, rowClient("EthnicityGUID"))
            UpdateCmd0.SetParameter(39, rowClient("BenefitTypeGUID"))
            UpdateCmd0.SetParameterGuid(40, rowClient("MaritalStatusGUID"))
            UpdateCmd0.SetParameter(41, rowClient("ClientLastUpdatedBy"))
            UpdateCmd0.SetParameter(42, rowClient("ClientCreatedBy"))
            UpdateCmd0.SetParameter(43, rowClient("ClientTitleGUID"))
            UpdateCmd0.SetParameter(44, rowClient("PreferredPaymentTypeGUID"))
            ' The key is bound last, at index 45, to match the @ClientGUID placeholder in the
            ' WHERE clause.
            UpdateCmd0.SetParameterGuid(45, rowClient("ClientGUID"))
            UpdateCmd0.ExecuteStmt()
            ' CheckIntegrityErrorsClient is consulted only when the statement reported a
            ' foreign-key error. If that call returns, logging and the event still follow.
            If UpdateCmd0.ForeignKeyError Then
                CheckIntegrityErrorsClient()
            End If
            ' End of Update command
            Logger.Log("ClientDetails", "U", rowClient)
            ' Subscribers receive the row together with StatementType.Update. Delete uses this
            ' same event with StatementType.Delete, so handlers must check the statement type.
            OnClientUpdated(New ClientEventArgs(rowClient, StatementType.Update))
            ' ProcessLevelClient runs before EndLevelClient, and both run after the event has been
            ' raised.
            ProcessLevelClient()
            EndLevelClient()
        End Sub

        ''' <summary>
        ''' Gx_mode is set first so every method called below sees delete mode. Derived values are
        ''' filled and the nested levels are processed before the parent DELETE is sent.
        ''' </summary>
        Private Sub Delete()
            Gx_mode = StatementType.Delete
            OnDeleteControlsClient()
            ' The nested levels are handled in this fixed order, Referral through Address, all
            ' before the Client row itself is deleted.
            ProcessNestedLevelReferral()
            ProcessNestedLevelPhone()
            ProcessNestedLevelEmail()
            ProcessNestedLevelContacts()
            ProcessNestedLevelClientsupplements()
            ProcessNestedLevelClientmedications()
            ProcessNestedLevelClientmedicalconditions()
            ProcessNestedLevelAddress()
            ' AfterConfirmClient runs after the nested levels and just before the DELETE
            ' statement, the same step UpdateClient takes before its UPDATE.
            AfterConfirmClient()
            Dim DeleteCmd0 As Deklarit.Data.ReadWriteCommand
            DeleteCmd0 = connDefault.GetCommand("DELETE FROM [Client]  WHERE [ClientGUID] = @ClientGUID", False)
            ' As in UpdateClient, the single key parameter is added only when the collection is
            ' empty.
            If DeleteCmd0.IDbCommand.Parameters.Count = 0 Then
                DeleteCmd0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
            End If
            ' The foreign-key bit is added to the mask here too, so a blocked delete is reported
            ' through ForeignKeyError.
            DeleteCmd0.ErrorMask = DeleteCmd0.ErrorMask Or Deklarit.Data.ErrorMask.MaskForeignKey
            DeleteCmd0.SetParameterGuid(0, rowClient("ClientGUID"))
            DeleteCmd0.ExecuteStmt()
            ' On a foreign-key error, CheckDeleteErrorsClient looks for the first dependent table
            ' that still holds rows for this client and throws the matching exception.
            If DeleteCmd0.ForeignKeyError Then
                CheckDeleteErrorsClient()
            End If
            ' Logging and the event run before rowClient.Delete, so they read the row's values
            ' before it is marked deleted.
            Logger.Log("ClientDetails", "D", rowClient)
            OnClientUpdated(New ClientEventArgs(rowClient, StatementType.Delete))
            ' The in-memory row is marked deleted only after the database DELETE, the foreign-key
            ' check, the log and the event have all completed.
            rowClient.Delete()
            ' The current Gx_mode is saved in sMode11 and delete mode is forced for
            ' EndLevelClient. The saved mode is then put back, so whatever mode was current before
            ' this call is what remains afterward.
            sMode11 = Gx_mode
            Gx_mode = StatementType.Delete
            EndLevelClient()
            Gx_mode = sMode11
        End Sub

        ''' <summary>
        ''' Fills the derived fields of rowClient before deletion, so the logged row and the event
        ''' carry them. The appointment counts and dates come from the three Get…0 queries keyed on
        ''' ClientGUID. The name fields are built from the row's own values: FirstName "Ann" and
        ''' LastName "Lee" give "Lee, Ann" and "Ann Lee".
        ''' </summary>
        Private Sub OnDeleteControlsClient()
            rowClient.AppointmentsAttended = GetAppointmentsAttended0(rowClient.ClientGUID)
            rowClient.LastAppointmentDate = GetLastAppointmentDate0(rowClient.ClientGUID)
            rowClient.FirstAppointmentDate = GetFirstAppointmentDate0(rowClient.ClientGUID)
            rowClient.ClientLastFirstName = rowClient.LastName + ", " + rowClient.FirstName
            rowClient.ClientFirstLastName = rowClient.FirstName + " " + rowClient.LastName
            ' Age is computed against the current moment only when DateOfBirth is set. Otherwise
            ' ClientAge keeps whatever value it already had.
            If Not rowClient.IsDateOfBirthNull Then rowClient.ClientAge = Deklarit.Utils.DateTimeUtil.Age(rowClient.DateOfBirth, Date.Now)
            ' When a title GUID is present its text is looked up in Titles. When the GUID has no
            ' matching row, ClientTitle is left unchanged rather than cleared.
            If Not rowClient.IsClientTitleGUIDNull Then
                Dim GetShared1 As Deklarit.Data.ReadWriteCommand
                ' WITH (NOLOCK) reads without waiting on locks, so this lookup can see uncommitted
                ' title data.
                GetShared1 = connDefault.GetCommand("SELECT [Title] AS ClientTitle FROM [Titles] WITH (NOLOCK) WHERE [TitleGUID] = @ClientTitleGUID ", False)
                If GetShared1.IDbCommand.Parameters.Count = 0 Then
                    GetShared1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientTitleGUID", DbType.Guid))
                End If
                GetShared1.SetParameter(0, rowClient("ClientTitleGUID"))
                Dim readerGetShared As IDataReader
                readerGetShared = GetShared1.FetchData()
                If GetShared1.HasMoreRows Then
                    rowClient("ClientTitle") = dsDefault.Db.GetString(readerGetShared, 0)
                End If
                ' The reader is closed whether or not a row was found.
                readerGetShared.Close()
            Else
                ' A null title GUID clears ClientTitle to DBNull.
                rowClient("ClientTitle") = Convert.DBNull
            End If
            ' AppointmentQty is the sum of attended appointments and the on-load count, set only
            ' when both are non-null. For example, 12 attended plus 3 on load gives 15; if either
            ' is null, AppointmentQty is left as it was.
            If Not rowClient.IsAppointmentsAttendedNull AndAlso Not rowClient.IsAppointmentQtyOnLoadNull Then rowClient.AppointmentQty = rowClient.AppointmentsAttended + rowClient.AppointmentQtyOnLoad
        End Sub

        ''' <summary>
        ''' Probes the dependent tables in a fixed order: GeneralLedger, ClientHistory,
        ''' Appointments, then AppointmentAlterations. The first table with any row for this
        ''' ClientGUID throws its own exception, so only one blocking table is ever reported. If
        ''' none match, the method returns normally and Delete continues to log and raise the event.
        ''' </summary>
        Private Sub CheckDeleteErrorsClient()
            ' Erros Check 
            Dim GetShared0 As Deklarit.Data.ReadWriteCommand
            ' TOP 1 is enough because the probe only needs to know whether any row exists, not how
            ' many there are.
            GetShared0 = connDefault.GetCommand("SELECT TOP 1 [GLGUID] FROM [GeneralLedger] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ", False)
            If GetShared0.IDbCommand.Parameters.Count = 0 Then
                GetShared0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
            End If
            GetShared0.SetParameterGuid(0, rowClient("ClientGUID"))
            Dim readerGetShared As IDataReader
            readerGetShared = GetShared0.FetchData()
            If GetShared0.HasMoreRows Then
                ' The reader is closed before Throw because the throw leaves the method and would
                ' skip the close on the next line.
                readerGetShared.Close()
                ' The message is the "del" resource string formatted with the table label as its
                ' first argument.
                Throw New GeneralLedgerInvalidDeleteException(String.Format(resourceManager.GetString("del"), "GeneralLedger"))
            End If
            readerGetShared.Close()
            Dim GetShared3 As Deklarit.Data.ReadWriteCommand
            GetShared3 = connDefault.GetCommand("SELECT TOP 1 [ClientHistoryGUID] FROM [ClientHistory] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ", False)
            If GetShared3.IDbCommand.Parameters.Count = 0 Then
                GetShared3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
            End If
            GetShared3.SetParameterGuid(0, rowClient("ClientGUID"))
            Dim readerGetShared2 As IDataReader
            readerGetShared2 = GetShared3.FetchData()
            If GetShared3.HasMoreRows Then
                readerGetShared2.Close()
                ' The second probe, reached only when GeneralLedger held no rows for this client.
                Throw New ClientHistoryInvalidDeleteException(String.Format(resourceManager.GetString("del"), "ClientHistory"))
            End If
            readerGetShared2.Close()
            Dim GetShared2 As Deklarit.Data.ReadWriteCommand
            GetShared2 = connDefault.GetCommand("SELECT TOP 1 [AppointmentGUID] FROM [Appointments] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ", False)
            If GetShared2.IDbCommand.Parameters.Count = 0 Then
                GetShared2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
            End If
            GetShared2.SetParameterGuid(0, rowClient("ClientGUID"))
            Dim readerGetShared1 As IDataReader
            readerGetShared1 = GetShared2.FetchData()
            If GetShared2.HasMoreRows Then
                readerGetShared1.Close()
                ' The third probe, reached only when neither GeneralLedger nor ClientHistory
                ' blocked the delete.
                Throw New AppointmentsInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Appointments"))
            End If
            readerGetShared1.Close()
            Dim GetShared As Deklarit.Data.ReadWriteCommand
            GetShared = connDefault.GetCommand("SELECT TOP 1 [AppointmentAlterationID] FROM [AppointmentAlterations] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ", False)
            If GetShared.IDbCommand.Parameters.Count = 0 Then
                GetShared.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
            End If
            GetShared.SetParameterGuid(0, rowClient("ClientGUID"))
            Dim readerGetShared0 As IDataReader
            readerGetShared0 = GetShared.FetchData()
            If GetShared.HasMoreRows Then
                readerGetShared0.Close()
                ' The label passed to the message is "Appointment Alterations", with a space,
                ' rather than the table name used in the query.
                Throw New AppointmentAlterationsInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Appointment Alterations"))
            End If
            ' Reaching this close means none of the four tables referenced the client, and the
            ' method ends without an exception.
            readerGetShared0.Close()
        End Sub

    End Class
End Namespace
