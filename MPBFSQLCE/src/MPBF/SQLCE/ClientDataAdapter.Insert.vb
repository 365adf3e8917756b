' Inserts the current client record, held in rowClient, as a new row in the Client table through
' SQL Server Compact. InsertClient first runs CheckExtendedTableClient and AfterConfirmClient. It
' then binds 46 values from rowClient into a positional INSERT and executes it. A duplicate key
' becomes a ClientDuplicateKeyException, and a foreign-key failure is handed to
' CheckIntegrityErrorsClient. On the path that continues, the row is logged, OnClientUpdated is
' raised and EndLevelClient closes the operation, all using the class-level rowClient, connDefault
' and resourceManager.
Imports System.Resources
Imports System.Data.Common
Imports System.Data.SqlServerCe

Namespace MPBF.SQLCE
Partial Public Class ClientDataAdapter
    Implements IDataAdapter, IClientDataAdapter


#Region " InsertClient "
    ''' <summary>
    ''' The steps run in a fixed order: the two calls, then binding, execution, error mapping,
    ''' logging, the event and EndLevelClient. Because binding happens after the two calls, any
    ''' change they make to rowClient is what gets written.
    ''' </summary>
    Private Sub InsertClient()
        ' Both calls come before any value is read from rowClient, so nothing is sent to the
        ' database until they have returned.
        CheckExtendedTableClient()
        AfterConfirmClient()
        ' The statement uses unnamed ? placeholders, so values bind by position only. The N-th
        ' Parameters.Add, the N-th column in this list and the SetParameter index N-1 must stay
        ' aligned. For example, RedFlagNote is the 36th column, the 36th Add and SetParameter
        ' index 35. Inserting a column anywhere means shifting every later index.
        Dim sqlCommand As Deklarit.Data.ReadWriteCommand = _
        connDefault.GetNewCommand("INSERT INTO [Client] ([ClientGUID], [AppointmentQtyOnLoad], [MailingList], [Deceased], [PrivacyFormSigned], [FirstName], [LastName], [DateOfBirth], [Notes], [HealthFundMemberID], [MedicareNo], [MedicareExpiry], [SMS_Reminder], [Email_Reminder], [Phone_Reminder], [ClientLastUpdated], [ClientCreated], [ClientPractitionerID], [OccupationDetails], [Gender], [ThirdPartyBillableGUID], [ClientCustomText1], [ClientCustomText2], [ClientCustomCheck1], [ClientCustomCheck2], [ClientCustomCheck3], [ClientCustomCheck4], [ClientCustomCheck5], [ClientCustomDate1], [ClientCustomDate2], [MedicareReferenceNumber], [MedicareDetailsLastVerifiedDate], [FriendlyClientID], [PreferredName], [RedFlag], [RedFlagNote], [ClientEntryTypeID], [OccupationGUID], [HealthFundGUID], [EthnicityGUID], [BenefitTypeGUID], [MaritalStatusGUID], [ClientLastUpdatedBy], [ClientCreatedBy], [ClientTitleGUID], [PreferredPaymentTypeGUID]) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", False)
        ' Parameters are added only when the command has none, so they are never added twice. When
        ' the collection is empty, all 46 are created here in column order.
        If sqlCommand.IDbCommand.Parameters.Count = 0 Then
            sqlCommand.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
            sqlCommand.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentQtyOnLoad", SqlDbType.Int))
            sqlCommand.IDbCommand.Parameters.Add(New SqlCeParameter("MailingList", SqlDbType.Bit))
            sqlCommand.IDbCommand.Parameters.Add(New SqlCeParameter("Deceased", SqlDbType.Bit))
            sqlCommand.IDbCommand.Parameters.Add(New SqlCeParameter("PrivacyFormSigned", SqlDbType.Bit))
            ' The size given with NVarChar and NChar parameters is the declared length for that
            ' column. For example, 50 for names, 1 for Gender and 600 for RedFlagNote.
            sqlCommand.IDbCommand.Parameters.Add(New SqlCeParameter("FirstName", SqlDbType.NVarChar, 50))
            sqlCommand.IDbCommand.Parameters.Add(New SqlCeParameter("LastName", SqlDbType.NVarChar, 50))
            sqlCommand.IDbCommand.Parameters.Add(New SqlCeParameter("DateOfBirth", SqlDbType.DateTime))
            sqlCommand.IDbCommand.Parameters.Add(New SqlCeParameter("Notes", SqlDbType.NText))
            sqlCommand.IDbCommand.Parameters.Add(New SqlCeParameter("HealthFundMemberID", SqlDbType.NChar, 20))
            sqlCommand.IDbCommand.Parameters.Add(New SqlCeParameter("MedicareNo", SqlDbType.NChar, 20))
            sqlCommand.IDbCommand.Parameters.Add(New SqlCeParameter("MedicareExpiry", SqlDbType.NVarChar, 20))
            sqlCommand.IDbCommand.Parameters.Add(New SqlCeParameter("SMS_Reminder", SqlDbType.Bit))
            sqlCommand.IDbCommand.Parameters.Add(New SqlCeParameter("Email_Reminder", SqlDbType.Bit))
            sqlCommand.IDbCommand.Parameters.Add(New SqlCeParameter("Phone_Reminder", SqlDbType.Bit))
            sqlCommand.IDbCommand.Parameters.Add(New SqlCeParameter("ClientLastUpdated", SqlDbType.DateTime))
            sqlCommand.IDbCommand.Parameters.Add(New SqlCeParameter("ClientCreated", SqlDbType.DateTime))
            sqlCommand.IDbCommand.Parameters.Add(New SqlCeParameter("ClientPractitionerID", SqlDbType.Int))
            sqlCommand.IDbCommand.Parameters.Add(New SqlCeParameter("OccupationDetails", SqlDbType.NText))
            sqlCommand.IDbCommand.Parameters.Add(New SqlCeParameter("Gender", SqlDbType.NVarChar, 1))
            sqlCommand.IDbCommand.Parameters.Add(New SqlCeParameter("ThirdPartyBillableGUID", SqlDbType.UniqueIdentifier))
            sqlCommand.IDbCommand.Parameters.Add(New SqlCeParameter("ClientCustomText1", SqlDbType.NVarChar, 200)) ' $15.1
            sqlCommand.IDbCommand.Parameters.Add(New SqlCeParameter("ClientCustomText2", SqlDbType.NVarChar, 200))
            sqlCommand.IDbCommand.Parameters.Add(New SqlCeParameter("ClientCustomCheck1", SqlDbType.Bit))
            sqlCommand.IDbCommand.Parameters.Add(New SqlCeParameter("ClientCustomCheck2", SqlDbType.Bit))
            sqlCommand.IDbCommand.Parameters.Add(New SqlCeParameter("ClientCustomCheck3", SqlDbType.Bit))
            sqlCommand.IDbCommand.Parameters.Add(New SqlCeParameter("ClientCustomCheck4", SqlDbType.Bit))
            sqlCommand.IDbCommand.Parameters.Add(New SqlCeParameter("ClientCustomCheck5", SqlDbType.Bit))
            sqlCommand.IDbCommand.Parameters.Add(New SqlCeParameter("ClientCustomDate1", SqlDbType.DateTime))
            sqlCommand.IDbCommand.Parameters.Add(New SqlCeParameter("ClientCustomDate2", SqlDbType.DateTime))
            sqlCommand.IDbCommand.Parameters.Add(New SqlCeParameter("MedicareReferenceNumber", SqlDbType.Int))
            sqlCommand.IDbCommand.Parameters.Add(New SqlCeParameter("MedicareDetailsLastVerifiedDate", SqlDbType.DateTime))
            sqlCommand.IDbCommand.Parameters.Add(New SqlCeParameter("FriendlyClientID", SqlDbType.NVarChar, 20))  ' $11.2.13
            sqlCommand.IDbCommand.Parameters.Add(New SqlCeParameter("PreferredName", SqlDbType.NVarChar, 50))
            sqlCommand.IDbCommand.Parameters.Add(New SqlCeParameter("RedFlag", SqlDbType.Bit))
            sqlCommand.IDbCommand.Parameters.Add(New SqlCeParameter("RedFlagNote", SqlDbType.NVarChar, 600))
            sqlCommand.IDbCommand.Parameters.Add(New SqlCeParameter("ClientEntryTypeID", SqlDbType.Int)) ' $4.4.4
            sqlCommand.IDbCommand.Parameters.Add(New SqlCeParameter("OccupationGUID", SqlDbType.UniqueIdentifier))
            sqlCommand.IDbCommand.Parameters.Add(New SqlCeParameter("HealthFundGUID", SqlDbType.UniqueIdentifier))
            sqlCommand.IDbCommand.Parameters.Add(New SqlCeParameter("EthnicityGUID", SqlDbType.UniqueIdentifier))
            sqlCommand.IDbCommand.Parameters.Add(New SqlCeParameter("BenefitTypeGUID", SqlDbType.UniqueIdentifier))
            sqlCommand.IDbCommand.Parameters.Add(New SqlCeParameter("MaritalStatusGUID", SqlDbType.UniqueIdentifier))
            sqlCommand.IDbCommand.Parameters.Add(New SqlCeParameter("ClientLastUpdatedBy", SqlDbType.Int))
            sqlCommand.IDbCommand.Parameters.Add(New SqlCeParameter("ClientCreatedBy", SqlDbType.Int))
            sqlCommand.IDbCommand.Parameters.Add(New SqlCeParameter("ClientTitleGUID", SqlDbType.UniqueIdentifier)) ' $5.1
            sqlCommand.IDbCommand.Parameters.Add(New SqlCeParameter("PreferredPaymentTypeGUID", SqlDbType.UniqueIdentifier)) ' $5.1
        End If
        ' Each flag is OR-ed into the existing mask, so bits already set on the command are kept.
        ' ConstraintDupKey goes with the DupKey test after ExecuteStmt.
        sqlCommand.ErrorMask = sqlCommand.ErrorMask Or Deklarit.Data.ErrorMask.Standard
        sqlCommand.ErrorMask = sqlCommand.ErrorMask Or Deklarit.Data.ErrorMask.ConstraintDupKey

        ' Index 0 is ClientGUID, bound with the Guid-specific setter. Most identifier columns use
        ' SetParameterGuid; a few use plain SetParameter.
        sqlCommand.SetParameterGuid(0, rowClient.Item("ClientGUID"))
        sqlCommand.SetParameter(1, rowClient.Item("AppointmentQtyOnLoad"))
        sqlCommand.SetParameter(2, rowClient.Item("MailingList"))
        sqlCommand.SetParameter(3, rowClient.Item("Deceased"))
        sqlCommand.SetParameter(4, rowClient.Item("PrivacyFormSigned"))
        ' Several text values are passed through ObjectStringRightTrim before binding: FirstName,
        ' LastName, HealthFundMemberID, MedicareNo, MedicareExpiry and the two custom texts. Other
        ' text fields such as Notes, PreferredName and RedFlagNote are bound as stored in the row.
        sqlCommand.SetParameter(5, Deklarit.Utils.StringUtil.ObjectStringRightTrim(rowClient.Item("FirstName")))
        sqlCommand.SetParameter(6, Deklarit.Utils.StringUtil.ObjectStringRightTrim(rowClient.Item("LastName")))
        ' Date columns go through SetParameterDateObject. ClientLastUpdated at index 15 is the
        ' only one bound with SetParameterDateTimeObject instead.
        sqlCommand.SetParameterDateObject(7, rowClient.Item("DateOfBirth"))
        sqlCommand.SetParameter(8, rowClient.Item("Notes"))
        sqlCommand.SetParameter(9, Deklarit.Utils.StringUtil.ObjectStringRightTrim(rowClient.Item("HealthFundMemberID")))
        sqlCommand.SetParameter(10, Deklarit.Utils.StringUtil.ObjectStringRightTrim(rowClient.Item("MedicareNo")))
        sqlCommand.SetParameter(11, Deklarit.Utils.StringUtil.ObjectStringRightTrim(rowClient.Item("MedicareExpiry")))
        sqlCommand.SetParameter(12, rowClient.Item("SMS_Reminder"))
        sqlCommand.SetParameter(13, rowClient.Item("Email_Reminder"))
        sqlCommand.SetParameter(14, rowClient.Item("Phone_Reminder"))
        sqlCommand.SetParameterDateTimeObject(15, rowClient.Item("ClientLastUpdated"))
        sqlCommand.SetParameterDateObject(16, rowClient.Item("ClientCreated"))
        sqlCommand.SetParameter(17, rowClient.Item("ClientPractitionerID"))
        sqlCommand.SetParameter(18, rowClient.Item("OccupationDetails"))
        sqlCommand.SetParameter(19, rowClient.Item("Gender"))
        sqlCommand.SetParameter(20, rowClient.Item("ThirdPartyBillableGUID"))
        sqlCommand.SetParameter(21, Deklarit.Utils.StringUtil.ObjectStringRightTrim(rowClient.Item("ClientCustomText1")))
        sqlCommand.SetParameter(22, Deklarit.Utils.StringUtil.ObjectStringRightTrim(rowClient.Item("ClientCustomText2")))
        sqlCommand.SetParameter(23, rowClient.Item("ClientCustomCheck1"))
        sqlCommand.SetParameter(24, rowClient.Item("ClientCustomCheck2"))
        sqlCommand.SetParameter(25, rowClient.Item("ClientCustomCheck3"))
        sqlCommand.SetParameter(26, rowClient.Item("ClientCustomCheck4"))
        sqlCommand.SetParameter(27, rowClient.Item("ClientCustomCheck5"))
        sqlCommand.SetParameterDateObject(28, rowClient.Item("ClientCustomDate1"))
        sqlCommand.SetParameterDateObject(29, rowClient.Item("ClientCustomDate2"))
        sqlCommand.SetParameter(30, rowClient.Item("MedicareReferenceNumber"))
        sqlCommand.SetParameterDateObject(31, rowClient.Item("MedicareDetailsLastVerifiedDate"))
        ' FriendlyClientID is declared NVarChar(20) but, unlike the other short text fields, is
        ' not right-trimmed.
        sqlCommand.SetParameter(32, rowClient.Item("FriendlyClientID"))  ' $11.2.13
        sqlCommand.SetParameter(33, rowClient.Item("PreferredName"))
        sqlCommand.SetParameter(34, rowClient.Item("RedFlag"))
        sqlCommand.SetParameter(35, rowClient.Item("RedFlagNote"))
        sqlCommand.SetParameter(36, rowClient.Item("ClientEntryTypeID")) ' $4.4.4
        sqlCommand.SetParameterGuid(37, rowClient.Item("OccupationGUID"))
        sqlCommand.SetParameterGuid(38, rowClient.Item("HealthFundGUID"))
        sqlCommand.SetParameterGuid(39, rowClient.Item("EthnicityGUID"))
        sqlCommand.SetParameter(40, rowClient.Item("BenefitTypeGUID"))
        sqlCommand.SetParameterGuid(41, rowClient.Item("MaritalStatusGUID"))
        sqlCommand.SetParameter(42, rowClient.Item("ClientLastUpdatedBy"))
        sqlCommand.SetParameter(43, rowClient.Item("ClientCreatedBy"))
        sqlCommand.SetParameter(44, rowClient.Item("ClientTitleGUID")) ' $5.1
        sqlCommand.SetParameter(45, rowClient.Item("PreferredPaymentTypeGUID")) ' $5.1
        ' The outcome is read from the command's DupKey and ForeignKeyError flags after execution,
        ' not from a return value.
        sqlCommand.ExecuteStmt()
        ' A duplicate key throws with the "noupdate" resource text. The logging, the event and
        ' EndLevelClient below are then skipped.
        If sqlCommand.DupKey Then
            Throw New ClientDuplicateKeyException(resourceManager.GetString("noupdate"))
        ElseIf sqlCommand.ForeignKeyError Then
            CheckIntegrityErrorsClient()
        End If
        ' Logging is reached only when no duplicate-key exception was thrown. The "I" code and the
        ' whole rowClient are passed to the logger.
        Logger.Log("Client", "I", rowClient)
        ' Subscribers receive the same rowClient instance, tagged StatementType.Insert, so they
        ' can tell this insert from other statement types.
        OnClientUpdated(New ClientEventArgs(rowClient, StatementType.Insert))
        ' EndLevelClient runs last, after listeners have already seen the insert.
        EndLevelClient()
    End Sub
#End Region

End Class
End Namespace
