' Writes one client row back to the [Client] table: UpdateClient issues a parameterized UPDATE of
' 45 columns keyed on ClientGUID, and Delete issues a DELETE keyed on the same column. Both work
' on the shared rowClient and follow the same order: run the class's check routines, get a command
' from connDefault, bind values from rowClient, execute, hand a foreign-key error to a check
' routine, then log, raise OnClientUpdated and call EndLevelClient. Delete also fills rowClient's
' derived appointment, name, age and count fields through OnDeleteControlsClient before its
' statement runs. It marks the row deleted only after logging and the event. The shared Gx_mode
' field is set to Delete for the whole delete path, while UpdateClient leaves it as the caller set
' it.
Imports Deklarit.Data
Imports Deklarit.Utils
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports Microsoft.Practices.EnterpriseLibrary.PolicyInjection

Namespace MPBF.SQL
    Partial Public Class ClientDataAdapter
        Implements System.Data.IDataAdapter, IClientDataAdapter

#Region " Standard Update Routines "

        ''' <summary>
        ''' Processes the Update statement
        ''' </summary>
        Private Sub UpdateClient()

            ' These calls run in this order and all finish before any SQL is prepared.
            ' AfterConfirmClient is the last step before the write, as it also is in Delete, where
            ' OnDeleteControlsClient takes the place of CheckExtendedTableClient.
            CheckOptimisticConcurrencyClient()

            CheckExtendedTableClient()

            AfterConfirmClient()

            ' The SET list and the parameter list below must name the same 46 placeholders, with
            ' @ClientGUID last, because values are later bound by position rather than by name.
            Dim cmdClients As ReadWriteCommand = connDefault.GetCommand( _
                "UPDATE [Client] SET [AppointmentQtyOnLoad]=@AppointmentQtyOnLoad, [MailingList]=@MailingList, [Deceased]=@Deceased, [PrivacyFormSigned]=@PrivacyFormSigned, [FirstName]=@FirstName, " & _
                "[LastName]=@LastName, [DateOfBirth]=@DateOfBirth, [Notes]=@Notes, [HealthFundMemberID]=@HealthFundMemberID, [MedicareNo]=@MedicareNo, [MedicareExpiry]=@MedicareExpiry, " & _
                "[SMS_Reminder]=@SMS_Reminder, [Email_Reminder]=@Email_Reminder, [Phone_Reminder]=@Phone_Reminder, [ClientLastUpdated]=@ClientLastUpdated, " & _
                "[ClientCreated]=@ClientCreated, [ClientPractitionerID]=@ClientPractitionerID, [OccupationDetails]=@OccupationDetails, [Gender]=@Gender, " & _
                "[ThirdPartyBillableGUID]=@ThirdPartyBillableGUID, [ClientCustomText1]=@ClientCustomText1, [ClientCustomText2]=@ClientCustomText2, [ClientCustomCheck1]=@ClientCustomCheck1, " & _
                "[ClientCustomCheck2]=@ClientCustomCheck2, [ClientCustomCheck3]=@ClientCustomCheck3, [ClientCustomCheck4]=@ClientCustomCheck4, " & _
                "[ClientCustomCheck5]=@ClientCustomCheck5, [ClientCustomDate1]=@ClientCustomDate1, [ClientCustomDate2]=@ClientCustomDate2, " & _
                "[MedicareReferenceNumber]=@MedicareReferenceNumber, [MedicareDetailsLastVerifiedDate]=@MedicareDetailsLastVerifiedDate, " & _
                "[FriendlyClientID]=@FriendlyClientID, [PreferredName]=@PreferredName, [RedFlag]=@RedFlag, [RedFlagNote]=@RedFlagNote, [ClientEntryTypeID]=@ClientEntryTypeID, " & _
                "[OccupationGUID]=@OccupationGUID, [HealthFundGUID]=@HealthFundGUID, [EthnicityGUID]=@EthnicityGUID, [BenefitTypeGUID]=@BenefitTypeGUID, [MaritalStatusGUID]=@MaritalStatusGUID, " & _
                "[ClientLastUpdatedBy]=@ClientLastUpdatedBy, [ClientCreatedBy]=@ClientCreatedBy, " & _
                "[ClientTitleGUID]=@ClientTitleGUID, [PreferredPaymentTypeGUID]=@PreferredPaymentTypeGUID  " & _
                "WHERE [ClientGUID] = @ClientGUID", False)

            ' Parameters are added only when the command has none, so a command that comes back
            ' from connDefault already carrying them is reused without duplicates. The Add order
            ' fixes each index: @AppointmentQtyOnLoad is 0, @FirstName is 4 and @ClientGUID is 45.
            ' Inserting a parameter anywhere but the end shifts every later SetParameter index.
            If cmdClients.IDbCommand.Parameters.Count = 0 Then
                cmdClients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentQtyOnLoad", DbType.Int32))
                cmdClients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MailingList", DbType.Boolean))
                cmdClients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@Deceased", DbType.Boolean))
                cmdClients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PrivacyFormSigned", DbType.Boolean))
                ' Sizes such as 50 here, 600 for @RedFlagNote and 1 for @Gender are given on the
                ' parameter, while @Notes and @OccupationDetails are created without a size.
                cmdClients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FirstName", DbType.AnsiString, 50))
                cmdClients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LastName", DbType.AnsiString, 50))
                cmdClients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DateOfBirth", DbType.Date))
                cmdClients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@Notes", DbType.AnsiString))
                cmdClients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@HealthFundMemberID", DbType.AnsiStringFixedLength, 20))
                cmdClients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicareNo", DbType.AnsiStringFixedLength, 20))
                cmdClients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicareExpiry", DbType.AnsiString, 20))
                cmdClients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SMS_Reminder", DbType.Boolean))
                cmdClients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@Email_Reminder", DbType.Boolean))
                cmdClients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@Phone_Reminder", DbType.Boolean))
                ' @ClientLastUpdated is the only DateTime parameter and is bound with
                ' SetParameterDateTimeObject. The other date parameters use DbType.Date and are
                ' bound with SetParameterDateObject.
                cmdClients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientLastUpdated", DbType.DateTime))
                cmdClients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientCreated", DbType.Date))
                cmdClients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientPractitionerID", DbType.Int32))
                cmdClients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@OccupationDetails", DbType.AnsiString))
                cmdClients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@Gender", DbType.AnsiString, 1))
                cmdClients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ThirdPartyBillableGUID", DbType.Guid))
                cmdClients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientCustomText1", DbType.AnsiString, 200))
                cmdClients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientCustomText2", DbType.AnsiString, 200))
                cmdClients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientCustomCheck1", DbType.Boolean))
                cmdClients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientCustomCheck2", DbType.Boolean))
                cmdClients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientCustomCheck3", DbType.Boolean))
                cmdClients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientCustomCheck4", DbType.Boolean))
                cmdClients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientCustomCheck5", DbType.Boolean))
                cmdClients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientCustomDate1", DbType.Date))
                cmdClients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientCustomDate2", DbType.Date))
                cmdClients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicareReferenceNumber", DbType.Int32))
                cmdClients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicareDetailsLastVerifiedDate", DbType.Date))
                cmdClients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FriendlyClientID", DbType.AnsiString, 20))
                cmdClients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PreferredName", DbType.AnsiString, 50))
                cmdClients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@RedFlag", DbType.Boolean))
                cmdClients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@RedFlagNote", DbType.AnsiString, 600))
                cmdClients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientEntryTypeID", DbType.Int32))
                cmdClients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@OccupationGUID", DbType.Guid))
                cmdClients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@HealthFundGUID", DbType.Guid))
                cmdClients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@EthnicityGUID", DbType.Guid))
                cmdClients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@BenefitTypeGUID", DbType.Guid))
                cmdClients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MaritalStatusGUID", DbType.Guid))
                cmdClients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientLastUpdatedBy", DbType.Int32))
                cmdClients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientCreatedBy", DbType.Int32))
                cmdClients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientTitleGUID", DbType.Guid))
                cmdClients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PreferredPaymentTypeGUID", DbType.Guid))
                cmdClients.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
            End If

            ' ORs the value 2 into ErrorMask, keeping any bits already set. Delete sets the same
            ' value, and both methods read ForeignKeyError right after ExecuteStmt.
            cmdClients.ErrorMask = cmdClients.ErrorMask Or 2

            ' Each value is read from a named column of rowClient and bound by index, so each
            ' index must match the Add order above.
            cmdClients.SetParameter(0, rowClient("AppointmentQtyOnLoad"))
            cmdClients.SetParameter(1, rowClient("MailingList"))
            cmdClients.SetParameter(2, rowClient("Deceased"))
            cmdClients.SetParameter(3, rowClient("PrivacyFormSigned"))
            ' Only FirstName, LastName, HealthFundMemberID, MedicareNo, MedicareExpiry and the two
            ' custom text columns go through StringUtil.ObjectStringRightTrim. FriendlyClientID,
            ' PreferredName, RedFlagNote, Notes and OccupationDetails are passed as read from the
            ' row.
            cmdClients.SetParameter(4, StringUtil.ObjectStringRightTrim(rowClient("FirstName")))
            cmdClients.SetParameter(5, StringUtil.ObjectStringRightTrim(rowClient("LastName")))
            cmdClients.SetParameterDateObject(6, rowClient("DateOfBirth"))
            cmdClients.SetParameter(7, rowClient("Notes"))
            cmdClients.SetParameter(8, StringUtil.ObjectStringRightTrim(rowClient("HealthFundMemberID")))
            cmdClients.SetParameter(9, StringUtil.ObjectStringRightTrim(rowClient("MedicareNo")))
            cmdClients.SetParameter(10, StringUtil.ObjectStringRightTrim(rowClient("MedicareExpiry")))
            cmdClients.SetParameter(11, rowClient("SMS_Reminder"))
            cmdClients.SetParameter(12, rowClient("Email_Reminder"))
            cmdClients.SetParameter(13, rowClient("Phone_Reminder"))
            cmdClients.SetParameterDateTimeObject(14, rowClient("ClientLastUpdated"))
            cmdClients.SetParameterDateObject(15, rowClient("ClientCreated"))
            cmdClients.SetParameter(16, rowClient("ClientPractitionerID"))
            cmdClients.SetParameter(17, rowClient("OccupationDetails"))
            cmdClients.SetParameter(18, rowClient("Gender"))
            cmdClients.SetParameter(19, rowClient("ThirdPartyBillableGUID"))
            cmdClients.SetParameter(20, StringUtil.ObjectStringRightTrim(rowClient("ClientCustomText1")))
            cmdClients.SetParameter(21, StringUtil.ObjectStringRightTrim(rowClient("ClientCustomText2")))
            cmdClients.SetParameter(22, rowClient("ClientCustomCheck1"))
            cmdClients.SetParameter(23, rowClient("ClientCustomCheck2"))
            cmdClients.SetParameter(24, rowClient("ClientCustomCheck3"))
            cmdClients.SetParameter(25, rowClient("ClientCustomCheck4"))
            cmdClients.SetParameter(26, rowClient("ClientCustomCheck5"))
            cmdClients.SetParameterDateObject(27, rowClient("ClientCustomDate1"))
            cmdClients.SetParameterDateObject(28, rowClient("ClientCustomDate2"))
            cmdClients.SetParameter(29, rowClient("MedicareReferenceNumber"))
            cmdClients.SetParameterDateObject(30, rowClient("MedicareDetailsLastVerifiedDate"))
            cmdClients.SetParameter(31, rowClient("FriendlyClientID"))
            cmdClients.SetParameter(32, rowClient("PreferredName"))
            cmdClients.SetParameter(33, rowClient("RedFlag"))
            cmdClients.SetParameter(34, rowClient("RedFlagNote"))
            cmdClients.SetParameter(35, rowClient("ClientEntryTypeID"))
            ' SetParameterGuid binds indexes 36, 37, 38, 40 and 45. The Guid parameters at 19, 39,
            ' 43 and 44 go through plain SetParameter.
            cmdClients.SetParameterGuid(36, rowClient("OccupationGUID"))
            cmdClients.SetParameterGuid(37, rowClient("HealthFundGUID"))
            cmdClients.SetParameterGuid(38, rowClient("EthnicityGUID"))
            cmdClients.SetParameter(39, rowClient("BenefitTypeGUID"))
            cmdClients.SetParameterGuid(40, rowClient("MaritalStatusGUID"))
            cmdClients.SetParameter(41, rowClient("ClientLastUpdatedBy"))
            cmdClients.SetParameter(42, rowClient("ClientCreatedBy"))
            cmdClients.SetParameter(43, rowClient("ClientTitleGUID"))
            cmdClients.SetParameter(44, rowClient("PreferredPaymentTypeGUID"))
            ' ClientGUID, at index 45, feeds only the WHERE clause and is not among the SET
            ' columns, so it selects the rows to change without being changed itself.
            cmdClients.SetParameterGuid(45, rowClient("ClientGUID"))
            cmdClients.ExecuteStmt()

            ' ForeignKeyError is read only after execution. CheckIntegrityErrorsClient runs only
            ' when it is set; otherwise control goes straight to logging.
            If cmdClients.ForeignKeyError Then

                CheckIntegrityErrorsClient()

            End If

            ' Logging, the event and EndLevelClient come after the statement and any integrity
            ' check, so they run only if those steps return normally.
            Logger.Log("Client", "U", rowClient)

            ' The event carries StatementType.Update here. Delete raises the same event with
            ' StatementType.Delete, so handlers must tell the two apart by that value.
            OnClientUpdated(New ClientEventArgs(rowClient, StatementType.Update))

            EndLevelClient()

        End Sub

#End Region

#Region " Standard Delete Routines "

        Private Sub Delete()

            ' Gx_mode is set before any check, so the checks below see delete mode here, whereas
            ' in UpdateClient they see whatever mode the caller left.
            Gx_mode = StatementType.Delete

            CheckOptimisticConcurrencyClient()

            ' Refreshes rowClient's derived fields from the database and the row's own values
            ' while the row still exists.
            OnDeleteControlsClient()

            AfterConfirmClient()

            Dim cmdClient As ReadWriteCommand = connDefault.GetCommand( _
                "DELETE FROM [Client]  WHERE [ClientGUID] = @ClientGUID", False)

            ' As in UpdateClient, the single parameter is added only to a command that has none,
            ' so a reused command keeps @ClientGUID at index 0.
            If cmdClient.IDbCommand.Parameters.Count = 0 Then
                cmdClient.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
            End If

            cmdClient.ErrorMask = cmdClient.ErrorMask Or 2

            cmdClient.SetParameterGuid(0, Me.rowClient("ClientGUID"))
            cmdClient.ExecuteStmt()

            If cmdClient.ForeignKeyError Then

                CheckDeleteErrorsClient()

            End If

            ' Logging and OnClientUpdated both read rowClient, so they must come before
            ' rowClient.Delete() below.
            Logger.Log("Client", "D", rowClient)

            OnClientUpdated(New ClientEventArgs(rowClient, StatementType.Delete))

            ' The row is marked deleted in memory only after the database DELETE has executed and
            ' any foreign-key error has been handled.
            rowClient.Delete()

            ' Gx_mode is saved in sMode11, forced to Delete for EndLevelClient and then restored.
            ' After Delete returns, the caller sees whatever value the earlier calls left in
            ' Gx_mode.
            sMode11 = Gx_mode

            Gx_mode = StatementType.Delete

            EndLevelClient()

            Gx_mode = sMode11

        End Sub

#End Region

        ''' <summary>
        ''' Computes rowClient's derived fields: four appointment figures fetched by ClientGUID, two
        ''' display names, the age and the total appointment count. Each assignment replaces the
        ''' value the row held before.
        ''' </summary>
        Private Sub OnDeleteControlsClient()

            rowClient.AppointmentsCancelled = GetAppointmentsCancelled0(rowClient.ClientGUID)
            rowClient.AppointmentsAttended = GetAppointmentsAttended0(rowClient.ClientGUID)
            rowClient.LastAppointmentDate = GetLastAppointmentDate0(rowClient.ClientGUID)
            rowClient.FirstAppointmentDate = GetFirstAppointmentDate0(rowClient.ClientGUID)

            ' For example, LastName "Smith" and FirstName "Jo" give "Smith, Jo" and "Jo Smith".
            rowClient.ClientLastFirstName = rowClient.LastName & ", " & rowClient.FirstName
            rowClient.ClientFirstLastName = rowClient.FirstName & " " & rowClient.LastName

            ' Age is worked out against the current clock, and only when DateOfBirth is present.
            ' Otherwise ClientAge keeps its earlier value.
            If Not rowClient.IsDateOfBirthNull Then
                rowClient.ClientAge = DateTimeUtil.Age(rowClient.DateOfBirth, Date.Now)
            End If

            ' The total is set only when both parts are non-null. For example, 3 attended plus 2
            ' on load gives 5. If either part is null, AppointmentQty is left unchanged, and
            ' AppointmentsAttended here is the value just refreshed above.
            If Not rowClient.IsAppointmentsAttendedNull AndAlso Not rowClient.IsAppointmentQtyOnLoadNull Then
                rowClient.AppointmentQty = rowClient.AppointmentsAttended + rowClient.AppointmentQtyOnLoad
            End If

        End Sub
    End Class

End Namespace
