' Inserts the client held in rowClient into the Client table through connDefault.
' CheckExtendedTableClient and AfterConfirmClient run first. The method then builds a positional
' INSERT with 46 placeholders, binds each column from rowClient by index, and executes it. A
' duplicate key ends the method with ClientDuplicateKeyException, and a foreign-key failure goes
' to CheckIntegrityErrorsClient. After that, the row is logged, subscribers are notified with
' StatementType.Insert, and ProcessLevelClient and EndLevelClient close the level, in that order.
Option Strict Off
Imports System.Data.SqlServerCe
Imports Deklarit
Imports Deklarit.Utils
Imports System.Resources
Imports Deklarit.Data
Imports Microsoft.Practices.EnterpriseLibrary
Imports Microsoft.Practices.EnterpriseLibrary.PolicyInjection
Imports Deklarit.EnterpriseLibrary.Security
Namespace MPBF.SQLCE
Partial Public Class ClientDetailsDataAdapter
    Implements System.Data.IDataAdapter, IClientDetailsDataAdapter


#Region "InsertClient"
    ''' <summary>
    ''' Takes no arguments and reads everything from the class field rowClient, so that field must
    ''' already hold the row to insert when this is called.
    ''' </summary>
    Private Sub InsertClient()

        ' These two calls come before the command is built, so whatever they do happens ahead of
        ' the INSERT and before any value is read from rowClient.
        CheckExtendedTableClient()
        AfterConfirmClient()


        ' The placeholders are positional, so values match by index, not by name. The column list,
        ' the Parameters.Add sequence and the SetParameter indexes 0 to 45 must stay in the same
        ' order. Adding or moving a column means changing all three together.
        Dim cmd As ReadWriteCommand = connDefault.GetNewCommand("INSERT INTO [Client] ([ClientGUID], [MailingList], [Deceased], [PrivacyFormSigned], [AppointmentQtyOnLoad], [FriendlyClientID], [FirstName], [LastName], [PreferredName], [DateOfBirth], [Notes], [HealthFundMemberID], [MedicareNo], [MedicareExpiry], [SMS_Reminder], [Email_Reminder], [Phone_Reminder], [ClientLastUpdated], [ClientCreated], [ClientPractitionerID], [OccupationDetails], [Gender], [ThirdPartyBillableGUID], [ClientCustomText1], [ClientCustomText2], [ClientCustomCheck1], [ClientCustomCheck2], [ClientCustomCheck3], [ClientCustomCheck4], [ClientCustomCheck5], [ClientCustomDate1], [ClientCustomDate2], [MedicareReferenceNumber], [MedicareDetailsLastVerifiedDate], [RedFlag], [RedFlagNote], [ClientEntryTypeID], [OccupationGUID], [HealthFundGUID], [EthnicityGUID], [BenefitTypeGUID], [MaritalStatusGUID], [ClientLastUpdatedBy], [ClientCreatedBy], [ClientTitleGUID], [PreferredPaymentTypeGUID]) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", False)
        ' Parameters are added only when the command has none. If the returned command already
        ' carries them, a second set is not appended, which would shift every positional binding.
        If (cmd.IDbCommand.Parameters.Count = 0) Then
            cmd.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
            cmd.IDbCommand.Parameters.Add(New SqlCeParameter("MailingList", SqlDbType.Bit))
            cmd.IDbCommand.Parameters.Add(New SqlCeParameter("Deceased", SqlDbType.Bit))
            cmd.IDbCommand.Parameters.Add(New SqlCeParameter("PrivacyFormSigned", SqlDbType.Bit))
            cmd.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentQtyOnLoad", SqlDbType.Int))
            ' The third argument is the declared length: FriendlyClientID is NVarChar of 20, names
            ' are 50, the custom texts 200 and RedFlagNote 600.
            cmd.IDbCommand.Parameters.Add(New SqlCeParameter("FriendlyClientID", SqlDbType.NVarChar, 20))
            cmd.IDbCommand.Parameters.Add(New SqlCeParameter("FirstName", SqlDbType.NVarChar, 50))
            cmd.IDbCommand.Parameters.Add(New SqlCeParameter("LastName", SqlDbType.NVarChar, 50))
            cmd.IDbCommand.Parameters.Add(New SqlCeParameter("PreferredName", SqlDbType.NVarChar, 50))
            cmd.IDbCommand.Parameters.Add(New SqlCeParameter("DateOfBirth", SqlDbType.DateTime))
            ' Notes and OccupationDetails are NText and take no length, unlike the other string
            ' columns.
            cmd.IDbCommand.Parameters.Add(New SqlCeParameter("Notes", SqlDbType.NText))
            ' HealthFundMemberID and MedicareNo are fixed-length NChar, while MedicareExpiry is
            ' NVarChar even though it is also sized 20.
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
        End If
        ' Adds the duplicate-key and foreign-key bits to the mask. These are the two outcomes read
        ' back through DupKey and ForeignKeyError after ExecuteStmt.
        cmd.ErrorMask = cmd.ErrorMask Or ErrorMask.DuplicateKeyError
        cmd.ErrorMask = cmd.ErrorMask Or ErrorMask.ForeignKeyError
        ' Index 0 binds to the first placeholder, ClientGUID, which is the column that can raise
        ' the duplicate-key case.
        cmd.SetParameterGuid(0, rowClient("ClientGUID"))
        cmd.SetParameter(1, rowClient("MailingList"))
        cmd.SetParameter(2, rowClient("Deceased"))
        cmd.SetParameter(3, rowClient("PrivacyFormSigned"))
        cmd.SetParameter(4, rowClient("AppointmentQtyOnLoad"))
        cmd.SetParameter(5, rowClient("FriendlyClientID"))
        ' First and last names lose trailing whitespace before binding; for example "Smith   " is
        ' stored as "Smith". PreferredName at index 8 is passed as is.
        cmd.SetParameter(6, StringUtil.ObjectStringRightTrim(rowClient("FirstName")))
        cmd.SetParameter(7, StringUtil.ObjectStringRightTrim(rowClient("LastName")))
        cmd.SetParameter(8, rowClient("PreferredName"))
        ' Date columns go through SetParameterDateObject. Only ClientLastUpdated at index 17 uses
        ' SetParameterDateTimeObject, even though ClientCreated is declared with the same DateTime
        ' type.
        cmd.SetParameterDateObject(9, rowClient("DateOfBirth"))
        cmd.SetParameter(10, rowClient("Notes"))
        ' The fixed-length NChar identifiers and MedicareExpiry are right-trimmed, so a padded
        ' value read back from an NChar column is bound without its trailing spaces.
        cmd.SetParameter(11, StringUtil.ObjectStringRightTrim(rowClient("HealthFundMemberID")))
        cmd.SetParameter(12, StringUtil.ObjectStringRightTrim(rowClient("MedicareNo")))
        cmd.SetParameter(13, StringUtil.ObjectStringRightTrim(rowClient("MedicareExpiry")))
        cmd.SetParameter(14, rowClient("SMS_Reminder"))
        cmd.SetParameter(15, rowClient("Email_Reminder"))
        cmd.SetParameter(16, rowClient("Phone_Reminder"))
        cmd.SetParameterDateTimeObject(17, rowClient("ClientLastUpdated"))
        cmd.SetParameterDateObject(18, rowClient("ClientCreated"))
        cmd.SetParameter(19, rowClient("ClientPractitionerID"))
        cmd.SetParameter(20, rowClient("OccupationDetails"))
        cmd.SetParameter(21, rowClient("Gender"))
        cmd.SetParameter(22, rowClient("ThirdPartyBillableGUID"))
        ' The two custom text columns are also right-trimmed. The custom check and date columns
        ' that follow are bound unchanged.
        cmd.SetParameter(23, StringUtil.ObjectStringRightTrim(rowClient("ClientCustomText1")))
        cmd.SetParameter(24, StringUtil.ObjectStringRightTrim(rowClient("ClientCustomText2")))
        cmd.SetParameter(25, rowClient("ClientCustomCheck1"))
        cmd.SetParameter(26, rowClient("ClientCustomCheck2"))
        cmd.SetParameter(27, rowClient("ClientCustomCheck3"))
        cmd.SetParameter(28, rowClient("ClientCustomCheck4"))
        cmd.SetParameter(29, rowClient("ClientCustomCheck5"))
        cmd.SetParameterDateObject(30, rowClient("ClientCustomDate1"))
        cmd.SetParameterDateObject(31, rowClient("ClientCustomDate2"))
        cmd.SetParameter(32, rowClient("MedicareReferenceNumber"))
        cmd.SetParameterDateObject(33, rowClient("MedicareDetailsLastVerifiedDate"))
        cmd.SetParameter(34, rowClient("RedFlag"))
        cmd.SetParameter(35, rowClient("RedFlagNote"))
        cmd.SetParameter(36, rowClient("ClientEntryTypeID"))
        ' OccupationGUID, HealthFundGUID, EthnicityGUID and MaritalStatusGUID use
        ' SetParameterGuid. BenefitTypeGUID, ClientTitleGUID and PreferredPaymentTypeGUID use
        ' SetParameter with the same UniqueIdentifier type.
        cmd.SetParameterGuid(37, rowClient("OccupationGUID"))
        cmd.SetParameterGuid(38, rowClient("HealthFundGUID"))
        cmd.SetParameterGuid(39, rowClient("EthnicityGUID"))
        cmd.SetParameter(40, rowClient("BenefitTypeGUID"))
        cmd.SetParameterGuid(41, rowClient("MaritalStatusGUID"))
        cmd.SetParameter(42, rowClient("ClientLastUpdatedBy"))
        cmd.SetParameter(43, rowClient("ClientCreatedBy"))
        cmd.SetParameter(44, rowClient("ClientTitleGUID"))
        cmd.SetParameter(45, rowClient("PreferredPaymentTypeGUID"))
        ' Executes the single INSERT. The error flags tested next are set by this call.
        cmd.ExecuteStmt()
        ' A duplicate key ends the method here with the "noupdate" resource message. Nothing is
        ' logged, no event is raised and the level-closing calls do not run.
        If cmd.DupKey Then
            Throw New ClientDuplicateKeyException(resourceManager.GetString("noupdate"))
        End If
        ' A foreign-key failure is handed to CheckIntegrityErrorsClient instead of throwing here.
        ' If that method returns normally, execution carries on to logging and notification.
        If cmd.ForeignKeyError Then
            CheckIntegrityErrorsClient()
        End If
        ' Logs the inserted row under "ClientDetails" with the code "I". This is reached only
        ' after the duplicate-key check has passed.
        Logger.Log("ClientDetails", "I", rowClient)
        ' Subscribers receive the same rowClient instance that was written, tagged as an insert,
        ' before the level is processed and ended.
        OnClientUpdated(New ClientEventArgs(rowClient, StatementType.Insert))
        ' ProcessLevelClient runs before EndLevelClient, and both run only after the insert has
        ' gone through and the event has been raised.
        ProcessLevelClient()
        EndLevelClient()
    End Sub

#End Region

End Class
End Namespace
