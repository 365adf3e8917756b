' Saves one client row to the SQL Server Compact database, either with a parameterized UPDATE of
' every Client column or with a DELETE keyed by ClientGUID. Both paths work on the shared
' rowClient through connDefault. After the statement runs, each path sends any foreign-key failure
' to a check routine, logs the change, raises the client-updated event and ends with
' EndLevelClient. Delete first refreshes the row's derived fields and processes eight child
' levels, and only then deletes the parent record. The delete-error check looks at four
' referencing tables in turn and throws a typed exception for the first one that still holds rows
' for the client.
#Region "Option Statements"

Option Strict On
Option Explicit On

#End Region

#Region "Imports statements"

Imports System.Resources
Imports Deklarit.Utils
Imports Deklarit.Data

Imports System.Data.SqlServerCe

#End Region

Namespace MPBF.SQLCE

    Partial Public Class ClientDetailsDataAdapter
        Implements System.Data.IDataAdapter, IClientDetailsDataAdapter

#Region " Class Member Declarations "

#End Region

#Region "Method Declarations"

        ''' <summary>
        ''' CheckExtendedTableClient and AfterConfirmClient run before the command is built. The SQL
        ''' uses positional ? markers, so the parameters added below and the SetParameter indexes 0
        ''' to 45 must follow the SET column order exactly, with ClientGUID last for the WHERE
        ''' clause.
        ''' </summary>
        Private Sub UpdateClient()
            Dim cmd As ReadWriteCommand
            CheckExtendedTableClient()
            AfterConfirmClient()
            cmd = connDefault.GetNewCommand("UPDATE [Client] SET [MailingList]=?, [Deceased]=?, [PrivacyFormSigned]=?, [AppointmentQtyOnLoad]=?, [FriendlyClientID]=?, [FirstName]=?, [LastName]=?, [PreferredName]=?, " & _
                    "[DateOfBirth]=?, [Notes]=?, [HealthFundMemberID]=?, [MedicareNo]=?, [MedicareExpiry]=?, [SMS_Reminder]=?, [Email_Reminder]=?, [Phone_Reminder]=?, [ClientLastUpdated]=?, [ClientCreated]=?, [ClientPractitionerID]=?, [OccupationDetails]=?, [Gender]=?, " & _
                    "[ThirdPartyBillableGUID]=?, [ClientCustomText1]=?, [ClientCustomText2]=?, [ClientCustomCheck1]=?, [ClientCustomCheck2]=?, [ClientCustomCheck3]=?, [ClientCustomCheck4]=?, [ClientCustomCheck5]=?, [ClientCustomDate1]=?, [ClientCustomDate2]=?, [MedicareReferenceNumber]=?, [MedicareDetailsLastVerifiedDate]=?, [RedFlag]=?, " & _
                    "[RedFlagNote]=?, [ClientEntryTypeID]=?, [OccupationGUID]=?, [HealthFundGUID]=?, [EthnicityGUID]=?, [BenefitTypeGUID]=?, [MaritalStatusGUID]=?, [ClientLastUpdatedBy]=?, [ClientCreatedBy]=?, [ClientTitleGUID]=?, [PreferredPaymentTypeGUID]=?  WHERE [ClientGUID] = ?", False)
            ' Parameters are added only when the command has none, so a command that comes back
            ' with its parameters already in place does not get a second set.
            If cmd.IDbCommand.Parameters.Count = 0 Then
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("MailingList", SqlDbType.Bit))
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("Deceased", SqlDbType.Bit))
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("PrivacyFormSigned", SqlDbType.Bit))
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentQtyOnLoad", SqlDbType.Int))
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("FriendlyClientID", SqlDbType.NVarChar, 20))
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("FirstName", SqlDbType.NVarChar, 50))
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("LastName", SqlDbType.NVarChar, 50))
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("PreferredName", SqlDbType.NVarChar, 50))
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("DateOfBirth", SqlDbType.DateTime))
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("Notes", SqlDbType.NText))
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("HealthFundMemberID", SqlDbType.NChar, 20))
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("MedicareNo", SqlDbType.NChar, 20))
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("MedicareExpiry", SqlDbType.NVarChar, 20))
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("SMS_Reminder", SqlDbType.Bit))
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("Email_Reminder", SqlDbType.Bit))
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("Phone_Reminder", SqlDbType.Bit))
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("ClientLastUpdated", SqlDbType.DateTime))
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("ClientCreated", SqlDbType.DateTime))
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("ClientPractitionerID", SqlDbType.Int))
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("OccupationDetails", SqlDbType.NText))
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("Gender", SqlDbType.NVarChar, 1))
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("ThirdPartyBillableGUID", SqlDbType.UniqueIdentifier))
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("ClientCustomText1", SqlDbType.NVarChar, 200))
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("ClientCustomText2", SqlDbType.NVarChar, 200))
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("ClientCustomCheck1", SqlDbType.Bit))
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("ClientCustomCheck2", SqlDbType.Bit))
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("ClientCustomCheck3", SqlDbType.Bit))
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("ClientCustomCheck4", SqlDbType.Bit))
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("ClientCustomCheck5", SqlDbType.Bit))
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("ClientCustomDate1", SqlDbType.DateTime))
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("ClientCustomDate2", SqlDbType.DateTime))
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("MedicareReferenceNumber", SqlDbType.Int))
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("MedicareDetailsLastVerifiedDate", SqlDbType.DateTime))
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("RedFlag", SqlDbType.Bit))
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("RedFlagNote", SqlDbType.NVarChar, 600))
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("ClientEntryTypeID", SqlDbType.Int))
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("OccupationGUID", SqlDbType.UniqueIdentifier))
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("HealthFundGUID", SqlDbType.UniqueIdentifier))
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("EthnicityGUID", SqlDbType.UniqueIdentifier))
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("BenefitTypeGUID", SqlDbType.UniqueIdentifier))
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("MaritalStatusGUID", SqlDbType.UniqueIdentifier))
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("ClientLastUpdatedBy", SqlDbType.Int))
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("ClientCreatedBy", SqlDbType.Int))
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("ClientTitleGUID", SqlDbType.UniqueIdentifier))
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("PreferredPaymentTypeGUID", SqlDbType.UniqueIdentifier))
                ' ClientGUID is parameter 46 (index 45) and feeds only the WHERE clause, not a SET
                ' column.
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
            End If
            ' ORing ForeignKey into the mask keeps any flags already set and adds foreign-key
            ' errors, so the ForeignKeyError test after ExecuteStmt can see them.
            cmd.ErrorMask = cmd.ErrorMask Or ErrorMask.ForeignKey
            cmd.SetParameter(0, rowClient("MailingList"))
            cmd.SetParameter(1, rowClient("Deceased"))
            cmd.SetParameter(2, rowClient("PrivacyFormSigned"))
            cmd.SetParameter(3, rowClient("AppointmentQtyOnLoad"))
            cmd.SetParameter(4, rowClient("FriendlyClientID"))
            ' Only some text values are right-trimmed: the names, the fund and Medicare numbers,
            ' MedicareExpiry and the two custom texts. For example, "Smith   " is sent as "Smith".
            ' PreferredName, Notes, RedFlagNote and the rest are sent as stored.
            cmd.SetParameter(5, StringUtil.ObjectStringRightTrim(rowClient("FirstName")))
            cmd.SetParameter(6, StringUtil.ObjectStringRightTrim(rowClient("LastName")))
            cmd.SetParameter(7, rowClient("PreferredName"))
            ' DateOfBirth, ClientCreated, the custom dates and MedicareDetailsLastVerifiedDate use
            ' SetParameterDateObject, while ClientLastUpdated at index 16 uses
            ' SetParameterDateTimeObject. Keep each column's setter if you reorder columns.
            cmd.SetParameterDateObject(8, rowClient("DateOfBirth"))
            cmd.SetParameter(9, rowClient("Notes"))
            cmd.SetParameter(10, StringUtil.ObjectStringRightTrim(rowClient("HealthFundMemberID")))
            cmd.SetParameter(11, StringUtil.ObjectStringRightTrim(rowClient("MedicareNo")))
            cmd.SetParameter(12, StringUtil.ObjectStringRightTrim(rowClient("MedicareExpiry")))
            cmd.SetParameter(13, rowClient("SMS_Reminder"))
            cmd.SetParameter(14, rowClient("Email_Reminder"))
            cmd.SetParameter(15, rowClient("Phone_Reminder"))
            cmd.SetParameterDateTimeObject(16, rowClient("ClientLastUpdated"))
            cmd.SetParameterDateObject(17, rowClient("ClientCreated"))
            cmd.SetParameter(18, rowClient("ClientPractitionerID"))
            cmd.SetParameter(19, rowClient("OccupationDetails"))
            cmd.SetParameter(20, rowClient("Gender"))
            cmd.SetParameter(21, rowClient("ThirdPartyBillableGUID"))
            cmd.SetParameter(22, StringUtil.ObjectStringRightTrim(rowClient("ClientCustomText1")))
            cmd.SetParameter(23, StringUtil.ObjectStringRightTrim(rowClient("ClientCustomText2")))
            cmd.SetParameter(24, rowClient("ClientCustomCheck1"))
            cmd.SetParameter(25, rowClient("ClientCustomCheck2"))
            cmd.SetParameter(26, rowClient("ClientCustomCheck3"))
            cmd.SetParameter(27, rowClient("ClientCustomCheck4"))
            cmd.SetParameter(28, rowClient("ClientCustomCheck5"))
            cmd.SetParameterDateObject(29, rowClient("ClientCustomDate1"))
            cmd.SetParameterDateObject(30, rowClient("ClientCustomDate2"))
            cmd.SetParameter(31, rowClient("MedicareReferenceNumber"))
            cmd.SetParameterDateObject(32, rowClient("MedicareDetailsLastVerifiedDate"))
            cmd.SetParameter(33, rowClient("RedFlag"))
            cmd.SetParameter(34, rowClient("RedFlagNote"))
            cmd.SetParameter(35, rowClient("ClientEntryTypeID"))
            ' OccupationGUID, HealthFundGUID, EthnicityGUID, MaritalStatusGUID and the key use
            ' SetParameterGuid. ThirdPartyBillableGUID, BenefitTypeGUID, ClientTitleGUID and
            ' PreferredPaymentTypeGUID go through plain SetParameter.
            cmd.SetParameterGuid(36, rowClient("OccupationGUID"))
            cmd.SetParameterGuid(37, rowClient("HealthFundGUID"))
            cmd.SetParameterGuid(38, rowClient("EthnicityGUID"))
            cmd.SetParameter(39, rowClient("BenefitTypeGUID"))
            cmd.SetParameterGuid(40, rowClient("MaritalStatusGUID"))
            cmd.SetParameter(41, rowClient("ClientLastUpdatedBy"))
            cmd.SetParameter(42, rowClient("ClientCreatedBy"))
            cmd.SetParameter(43, rowClient("ClientTitleGUID"))
            cmd.SetParameter(44, rowClient("PreferredPaymentTypeGUID"))
            cmd.SetParameterGuid(45, rowClient("ClientGUID"))
            cmd.ExecuteStmt()
            ' When a foreign-key error is flagged, CheckIntegrityErrorsClient runs. Logging, the
            ' event and the level processing below still follow unless that routine throws.
            If cmd.ForeignKeyError Then
                CheckIntegrityErrorsClient()
            End If
            ' The log entry and the update event use the same rowClient just written, and
            ' ProcessLevelClient must run before EndLevelClient closes the level.
            Logger.Log("ClientDetails", "U", rowClient)
            OnClientUpdated(New ClientEventArgs(rowClient, StatementType.Update))
            ProcessLevelClient()
            EndLevelClient()
        End Sub

#Region " Delete method "

		''' <summary>
		''' Gx_mode is set to Delete first, so every routine called below runs in delete mode. The
		''' child levels from Referral through Address are processed before the Client DELETE, so
		''' dependents are handled before the parent record is removed.
		''' </summary>
		Private Sub Delete()
            Gx_mode = StatementType.Delete
			Me.OnDeleteControlsClient()
            ProcessNestedLevelReferral()
            ProcessNestedLevelPhone()
            ProcessNestedLevelEmail()
            ProcessNestedLevelContacts()
            ProcessNestedLevelClientsupplements()
            ProcessNestedLevelClientmedications()
            ProcessNestedLevelClientmedicalconditions()
            ProcessNestedLevelAddress()
            AfterConfirmClient()
            ' The delete is keyed on ClientGUID alone, bound at index 0 below.
            Dim cmd As ReadWriteCommand = connDefault.GetNewCommand("DELETE FROM [Client]  WHERE [ClientGUID] = ?", False)
            If cmd.IDbCommand.Parameters.Count = 0 Then
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
            End If
            cmd.ErrorMask = cmd.ErrorMask Or ErrorMask.ForeignKey
            cmd.SetParameterGuid(0, rowClient("ClientGUID"))
            cmd.ExecuteStmt()
            ' On a foreign-key failure, CheckDeleteErrorsClient looks for the blocking table and
            ' throws if one holds rows. A throw skips the log, the event and rowClient.Delete, so
            ' the in-memory row stays as it was.
            If cmd.ForeignKeyError Then
                Me.CheckDeleteErrorsClient()
            End If
            Logger.Log("ClientDetails", "D", rowClient)
            Me.OnClientUpdated(New ClientEventArgs(rowClient, StatementType.Delete))
            ' The DataRow is marked deleted only after the database statement and its error check
            ' have returned.
            rowClient.Delete()
            ' Gx_mode is saved in sMode11, forced to Delete for EndLevelClient, then restored.
            ' EndLevelClient therefore sees Delete whatever the earlier calls left in Gx_mode.
            sMode11 = Gx_mode
            Gx_mode = StatementType.Delete
            EndLevelClient()
            Gx_mode = sMode11
		End Sub

#End Region

#Region " OnDeleteControls method "

        ''' <summary>
        ''' Recomputes rowClient's derived fields: appointment statistics from lookups by
        ''' ClientGUID, name forms and age from its own columns, the title from the Titles table,
        ''' and the combined appointment count.
        ''' </summary>
        Private Sub OnDeleteControlsClient()
            rowClient.AppointmentsAttended = Me.GetAppointmentsAttended0(rowClient.ClientGUID)
            rowClient.LastAppointmentDate = Me.GetLastAppointmentDate0(rowClient.ClientGUID)
            rowClient.FirstAppointmentDate = Me.GetFirstAppointmentDate0(rowClient.ClientGUID)
            ' For example, FirstName "Ann" and LastName "Lee" give ClientLastFirstName "Lee, Ann"
            ' and ClientFirstLastName "Ann Lee".
            rowClient.ClientLastFirstName = rowClient.LastName & ", " & rowClient.FirstName
            rowClient.ClientFirstLastName = rowClient.FirstName & " " & rowClient.LastName
            ' ClientAge is set only when a date of birth exists; otherwise it keeps its previous
            ' value.
            If Not rowClient.IsDateOfBirthNull() Then
                rowClient.ClientAge = DateTimeUtil.Age(rowClient.DateOfBirth, DateTime.Now)
            End If
            ' With a title GUID, the text is read from Titles. If no row matches, ClientTitle
            ' keeps its previous value. Without a GUID, ClientTitle is set to DBNull.
            If Not rowClient.IsClientTitleGUIDNull() Then
                Dim cmd As ReadWriteCommand
                cmd = connDefault.GetNewCommand("SELECT [Title] AS ClientTitle FROM [Titles] WHERE [TitleGUID] = ? ", False)
                If cmd.IDbCommand.Parameters.Count = 0 Then
                    cmd.IDbCommand.Parameters.Add(New SqlCeParameter("ClientTitleGUID", SqlDbType.UniqueIdentifier))
                End If
                cmd.SetParameter(0, rowClient("ClientTitleGUID"))
                Dim reader As System.Data.IDataReader
                reader = cmd.FetchData()
                If cmd.HasMoreRows Then
                    rowClient("ClientTitle") = dsDefault.Db.GetString(reader, 0)
                End If
                ' The reader is closed whether or not a title row was found.
                reader.Close()
            Else
                rowClient("ClientTitle") = Convert.DBNull
            End If
            ' The count is the appointments attended plus the quantity recorded on load, for
            ' example 7 + 3 = 10. If either value is null, the sum is skipped and AppointmentQty
            ' keeps its previous value.
            If Not rowClient.IsAppointmentsAttendedNull AndAlso Not rowClient.IsAppointmentQtyOnLoadNull Then
                rowClient.AppointmentQty = rowClient.AppointmentsAttended + rowClient.AppointmentQtyOnLoad
            End If
        End Sub

#End Region

#Region " CheckDeleteErrors method "

        ''' <summary>
        ''' Probes GeneralLedger, ClientHistory, Appointments and AppointmentAlterations in that
        ''' order for any row carrying this ClientGUID; only whether a row exists is checked, not
        ''' how many. The first table with a match throws its own exception type, with the "del"
        ''' resource text formatted with the table's label. If no table matches, the method returns
        ''' normally.
        ''' </summary>
        Private Sub CheckDeleteErrorsClient()
            Dim reader As System.Data.IDataReader
            Dim readerAppointmentAlterations As System.Data.IDataReader
            Dim readerAppointments As System.Data.IDataReader
            Dim readerClientHistory As System.Data.IDataReader
            Dim cmdAppointmentAlterations As ReadWriteCommand
            Dim cmdAppointments As ReadWriteCommand
            Dim cmdClientHistory As ReadWriteCommand
            Dim cmd As ReadWriteCommand = connDefault.GetNewCommand("SELECT [GLGUID] FROM [GeneralLedger] WHERE [ClientGUID] = ? ", False)
            If cmd.IDbCommand.Parameters.Count = 0 Then
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
            End If
            cmd.SetParameterGuid(0, rowClient("ClientGUID"))
            reader = cmd.FetchData()
            If cmd.HasMoreRows Then
                ' The reader is closed before throwing so the exception does not leave it open.
                ' The same close-then-throw pattern repeats for each table below.
                reader.Close()
                Throw New GeneralLedgerInvalidDeleteException(String.Format(resourceManager.GetString("del"), "GeneralLedger"))
            Else
                reader.Close()
            End If
            cmdClientHistory = connDefault.GetNewCommand("SELECT [ClientHistoryGUID] FROM [ClientHistory] WHERE [ClientGUID] = ? ", False)
            If cmdClientHistory.IDbCommand.Parameters.Count = 0 Then
                cmdClientHistory.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
            End If
            cmdClientHistory.SetParameterGuid(0, rowClient("ClientGUID"))
            readerClientHistory = cmdClientHistory.FetchData()
            If cmdClientHistory.HasMoreRows Then
                readerClientHistory.Close()
                Throw New ClientHistoryInvalidDeleteException(String.Format(resourceManager.GetString("del"), "ClientHistory"))
            Else
                readerClientHistory.Close()
            End If
            cmdAppointments = connDefault.GetNewCommand("SELECT [AppointmentGUID] FROM [Appointments] WHERE [ClientGUID] = ? ", False)
            If cmdAppointments.IDbCommand.Parameters.Count = 0 Then
                cmdAppointments.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
            End If
            cmdAppointments.SetParameterGuid(0, rowClient("ClientGUID"))
            readerAppointments = cmdAppointments.FetchData()
            If cmdAppointments.HasMoreRows Then
                readerAppointments.Close()
                Throw New AppointmentsInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Appointments"))
            Else
                readerAppointments.Close()
            End If
            cmdAppointmentAlterations = connDefault.GetNewCommand("SELECT [AppointmentAlterationID] FROM [AppointmentAlterations] WHERE [ClientGUID] = ? ", False)
            If cmdAppointmentAlterations.IDbCommand.Parameters.Count = 0 Then
                cmdAppointmentAlterations.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
            End If
            cmdAppointmentAlterations.SetParameterGuid(0, rowClient("ClientGUID"))
            readerAppointmentAlterations = cmdAppointmentAlterations.FetchData()
            If cmdAppointmentAlterations.HasMoreRows Then
                readerAppointmentAlterations.Close()
                ' The label passed to the message is "Appointment Alterations" with a space,
                ' unlike the table name in the query.
                Throw New AppointmentAlterationsInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Appointment Alterations"))
            Else
                readerAppointmentAlterations.Close()
            End If
        End Sub

#End Region

#End Region

    End Class

End Namespace
