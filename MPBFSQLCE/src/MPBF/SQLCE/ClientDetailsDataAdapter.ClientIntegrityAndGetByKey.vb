' Checks that a client row's reference columns point at existing lookup rows, and loads one client
' row by its GUID, using SQL Server Compact through Deklarit's command wrappers. Both methods work
' on the shared rowClient row and the connDefault connection. CheckIntegrityErrorsClient queries
' one lookup table per reference column and throws a table-specific exception for the first
' dangling value. If every check passes, it throws a generic one, so it never returns normally.
' GetByPrimaryKey copies the matching database row into rowClient, records whether it was found in
' RcdFound11, and runs LoadClient in Select mode before restoring the caller's Gx_mode.
Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Data.SqlServerCe
Imports System.Globalization
Imports System.Resources
Imports Deklarit
Imports Deklarit.Collections
Imports Deklarit.Data
Imports Deklarit.Data.SqlServerCe
Imports vellaLix.MPBF


Namespace MPBF.SQLCE

Partial Public Class ClientDetailsDataAdapter
	Implements IDataAdapter, IClientDetailsDataAdapter

#Region "FKNotFoundException"

    ''' <summary>
    ''' Checks each reference column of rowClient in a fixed order: Occupations, HealthFund,
    ''' PaymentTypes, Users (last updated by), Users (created by), BenefitType, ClientEntryType,
    ''' Ethnicity, MaritalStatus. Each check runs a single-key SELECT against the lookup table. An
    ''' empty result means the value is dangling, and the check closes the reader and throws that
    ''' table's ForeignKeyNotFoundException. Only the first failing column is reported. When nothing
    ''' fails, the method still ends by throwing, so every path out of it is an exception.
    ''' </summary>
    Private Sub CheckIntegrityErrorsClient() 
            Dim rdrOccupations As IDataReader
            ' A null column is not checked at all. A Guid.Empty value is also skipped before any
            ' query is built, so neither value can raise an error here.
            If Not rowClient.IsOccupationGUIDNull Then
         If rowClient.OccupationGUID.Equals(Guid.Empty) = False  Then
            Dim cmdOccupations As ReadWriteCommand = connDefault.GetNewCommand("SELECT [OccupationGUID] FROM [Occupations] WHERE [OccupationGUID] = ? ", False)
            ' Adds the positional parameter only when the command has none, so a command that
            ' already carries it does not get a second one bound to the single "?".
            If cmdOccupations.IDbCommand.Parameters.Count = 0 Then
               cmdOccupations.IDbCommand.Parameters.Add(new SqlCeParameter ("OccupationGUID", SqlDbType.UniqueIdentifier))
            End If
            ' Binds the value as a GUID, matching the UniqueIdentifier parameter added above.
            cmdOccupations.SetParameterGuid(0,rowClient("OccupationGUID"))
            rdrOccupations = cmdOccupations.FetchData()
            ' HasMoreRows is false when the lookup table has no row with this key, which is the
            ' only case that can raise the Occupations error.
            If Not cmdOccupations.HasMoreRows Then
               If rowClient.OccupationGUID.Equals(Guid.Empty) = False Then
                ' The reader is closed before throwing because the throw skips the Close call
                ' further down.
                rdrOccupations.Close()
                  Throw New OccupationsForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Occupations")))
               End If
            End If
            rdrOccupations.Close()
         End If
            End If
            ' Handled the same way as Occupations: null and Guid.Empty skip the query, and a
            ' missing HealthFund row throws HealthFundForeignKeyNotFoundException.
            Dim rdrHealthFund As IDataReader
            If Not rowClient.IsHealthFundGUIDNull Then
         If rowClient.HealthFundGUID.Equals(Guid.Empty) = False Then
            Dim cmdHealthFund As ReadWriteCommand = connDefault.GetNewCommand("SELECT [HealthFundGUID] FROM [HealthFund] WHERE [HealthFundGUID] = ? ", False)
            If cmdHealthFund.IDbCommand.Parameters.Count = 0 Then
               cmdHealthFund.IDbCommand.Parameters.Add(new SqlCeParameter ("HealthFundGUID", SqlDbType.UniqueIdentifier))
            End If
            cmdHealthFund.SetParameterGuid(0,rowClient("HealthFundGUID"))
            rdrHealthFund = cmdHealthFund.FetchData()
            If Not cmdHealthFund.HasMoreRows Then
               If rowClient.HealthFundGUID.Equals(Guid.Empty) = False Then
                rdrHealthFund.Close()
                  Throw New HealthFundForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Health Fund")))
               End If
            End If
            rdrHealthFund.Close()
         End If
           End If
			' Unlike the blocks above, Guid.Empty does not skip the query here. The lookup still
			' runs, and the Empty test decides only whether a missing row is an error.
			Dim rdrPaymentTypes As IDataReader
            If Not rowClient.IsPreferredPaymentTypeGUIDNull Then
                ' The key is aliased to the client column's name. Only the row count matters to
                ' the check, not the value read back.
                Dim cmdPaymentTypes As ReadWriteCommand = connDefault.GetNewCommand("SELECT [PaymentTypeGUID] AS PreferredPaymentTypeGUID FROM [PaymentTypes] WHERE [PaymentTypeGUID] = ? ", False)
                If cmdPaymentTypes.IDbCommand.Parameters.Count = 0 Then
                    cmdPaymentTypes.IDbCommand.Parameters.Add(new SqlCeParameter ("PreferredPaymentTypeGUID", SqlDbType.UniqueIdentifier))
                End If
                ' Uses the untyped SetParameter rather than SetParameterGuid, so the value is
                ' passed to the UniqueIdentifier parameter as the row holds it.
                cmdPaymentTypes.SetParameter(0,rowClient("PreferredPaymentTypeGUID"))
                rdrPaymentTypes = cmdPaymentTypes.FetchData()
                If Not cmdPaymentTypes.HasMoreRows Then
                    ' An Empty GUID with no matching PaymentTypes row is accepted, and any other
                    ' unmatched GUID throws.
                    If rowClient.PreferredPaymentTypeGUID.Equals(Guid.Empty) = False Then
                    rdrPaymentTypes.Close()
                        Throw New PaymentTypesForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Payment Types")))
                    End If
                End If
                rdrPaymentTypes.Close()
            End If
            Dim rdrUsersCL As IDataReader
            ' Integer user IDs use 0 in place of Guid.Empty. For example, ClientLastUpdatedBy = 0
            ' with no UserID 0 passes, while 17 with no UserID 17 throws.
            If Not rowClient.IsClientLastUpdatedByNull Then
                Dim cmdUsersCL As ReadWriteCommand = connDefault.GetNewCommand("SELECT [UserID] AS ClientLastUpdatedBy FROM [Users] WHERE [UserID] = ? ", False)
                If cmdUsersCL.IDbCommand.Parameters.Count = 0 Then
                    cmdUsersCL.IDbCommand.Parameters.Add(new SqlCeParameter ("ClientLastUpdatedBy", SqlDbType.Int))
                End If
                cmdUsersCL.SetParameter(0,rowClient("ClientLastUpdatedBy"))
                rdrUsersCL = cmdUsersCL.FetchData()
                If Not cmdUsersCL.HasMoreRows Then
					If 0 <> rowClient.ClientLastUpdatedBy Then
						rdrUsersCL.Close()
						Throw New UsersForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Users")))
					End If
                End If
                rdrUsersCL.Close()
            End If
            Dim rdrUsersCC As IDataReader
            ' Checked exactly like ClientLastUpdatedBy and throws the same
            ' UsersForeignKeyNotFoundException type, so the exception alone does not say which of
            ' the two user columns failed.
            If Not rowClient.IsClientCreatedByNull Then
                Dim cmdUsersCC As ReadWriteCommand = connDefault.GetNewCommand("SELECT [UserID] AS ClientCreatedBy FROM [Users] WHERE [UserID] = ? ", False)
                If cmdUsersCC.IDbCommand.Parameters.Count = 0 Then
                    cmdUsersCC.IDbCommand.Parameters.Add(new SqlCeParameter ("ClientCreatedBy", SqlDbType.Int))
                End If
                cmdUsersCC.SetParameter(0,rowClient("ClientCreatedBy"))
                rdrUsersCC = cmdUsersCC.FetchData()
                If Not cmdUsersCC.HasMoreRows Then
					If 0 <> rowClient.ClientCreatedBy Then
						rdrUsersCC.Close()
						Throw New UsersForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Users")))
					End If
                End If
                rdrUsersCC.Close()
            End If
            Dim rdrBenefitType As IDataReader
            ' Follows the PaymentTypes pattern: the query runs even for Guid.Empty, and only a
            ' non-Empty unmatched GUID throws.
            If Not rowClient.IsBenefitTypeGUIDNull Then
                Dim cmdBenefitType As ReadWriteCommand = connDefault.GetNewCommand("SELECT [BenefitTypeGUID] FROM [BenefitType] WHERE [BenefitTypeGUID] = ? ", False)
                If cmdBenefitType.IDbCommand.Parameters.Count = 0 Then
                    cmdBenefitType.IDbCommand.Parameters.Add(new SqlCeParameter ("BenefitTypeGUID", SqlDbType.UniqueIdentifier))
                End If
                cmdBenefitType.SetParameter(0,rowClient("BenefitTypeGUID"))
                rdrBenefitType = cmdBenefitType.FetchData()
                If Not cmdBenefitType.HasMoreRows Then
					If rowClient.BenefitTypeGUID.Equals(Guid.Empty) = False Then
						rdrBenefitType.Close()
						Throw New BenefitTypeForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("BenefitType")))
					End If
                End If
                rdrBenefitType.Close()
            End If
            Dim rdrClientEntryType As IDataReader
            ' Integer key with the same rule as the user columns: 0 with no matching row is
            ' accepted, and any other unmatched ID throws
            ' ClientEntryTypeForeignKeyNotFoundException.
            If Not rowClient.IsClientEntryTypeIDNull Then
                Dim cmdClientEntryType As ReadWriteCommand = connDefault.GetNewCommand("SELECT [ClientEntryTypeID] FROM [ClientEntryType] WHERE [ClientEntryTypeID] = ? ", False)
                If cmdClientEntryType.IDbCommand.Parameters.Count = 0 Then
                    cmdClientEntryType.IDbCommand.Parameters.Add(new SqlCeParameter ("ClientEntryTypeID", SqlDbType.Int))
                End If
                cmdClientEntryType.SetParameter(0,rowClient("ClientEntryTypeID"))
                rdrClientEntryType = cmdClientEntryType.FetchData()
                If Not cmdClientEntryType.HasMoreRows Then
					If 0 <> rowClient.ClientEntryTypeID Then
						rdrClientEntryType.Close()
						Throw New ClientEntryTypeForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("ClientEntryType")))
					End If
                End If
                rdrClientEntryType.Close()
            End If
            Dim rdrEthnicity As IDataReader
            ' Follows the Occupations pattern: null or Guid.Empty skips the query, and a non-Empty
            ' GUID missing from Ethnicity throws.
            If Not rowClient.IsEthnicityGUIDNull Then
	         If rowClient.EthnicityGUID.Equals(Guid.Empty) = False Then
	            Dim cmdEthnicity As ReadWriteCommand = connDefault.GetNewCommand("SELECT [EthnicityGUID] FROM [Ethnicity] WHERE [EthnicityGUID] = ? ", False)
	            If cmdEthnicity.IDbCommand.Parameters.Count = 0 Then
	               cmdEthnicity.IDbCommand.Parameters.Add(new SqlCeParameter ("EthnicityGUID", SqlDbType.UniqueIdentifier))
	            End If
	            cmdEthnicity.SetParameterGuid(0,rowClient("EthnicityGUID"))
	            rdrEthnicity = cmdEthnicity.FetchData()
	            If Not cmdEthnicity.HasMoreRows Then
	               If rowClient.EthnicityGUID.Equals(Guid.Empty) = False Then
	                rdrEthnicity.Close()
	                  Throw New EthnicityForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Ethnicity")))
	               End If
	            End If
	            rdrEthnicity.Close()
	         End If
            End If
            ' Same pattern as Ethnicity, against the MaritalStatus table.
            Dim rdrMaritalStatus As IDataReader
            If Not rowClient.IsMaritalStatusGUIDNull Then
	         If rowClient.MaritalStatusGUID.Equals(Guid.Empty) = False Then
	            Dim cmdMaritalStatus As ReadWriteCommand = connDefault.GetNewCommand("SELECT [MaritalStatusGUID] FROM [MaritalStatus] WHERE [MaritalStatusGUID] = ? ", False)
	            If cmdMaritalStatus.IDbCommand.Parameters.Count = 0 Then
	               cmdMaritalStatus.IDbCommand.Parameters.Add(new SqlCeParameter ("MaritalStatusGUID", SqlDbType.UniqueIdentifier))
	            End If
	            cmdMaritalStatus.SetParameterGuid(0,rowClient("MaritalStatusGUID"))
	            rdrMaritalStatus = cmdMaritalStatus.FetchData()
	            If Not cmdMaritalStatus.HasMoreRows Then
	               If rowClient.MaritalStatusGUID.Equals(Guid.Empty) = False Then
	                rdrMaritalStatus.Close()
	                  Throw New MaritalStatusForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("MaritalStatus")))
	               End If
	            End If
	            rdrMaritalStatus.Close()
	         End If
            End If
        
         ' Reached only when every checked column is null, zero or Empty, or has a matching row.
         ' The generic exception with the "refinterror" resource text is thrown in that case.
         Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))
    End Sub

#End Region

#Region "GetByPrimaryKey"

    ''' <summary>
    ''' Reads the Client row whose ClientGUID equals rowClient's ClientGUID and copies every
    ''' selected column back into rowClient. RcdFound11 becomes 1 when the row exists and 0 when it
    ''' does not. When no row exists, rowClient's fields are left untouched.
    ''' </summary>
    Private Sub GetByPrimaryKey() 
        Dim rdr11 As IDataReader

        ' The column order in this SELECT is what the ordinal reads below depend on. Index 0 is
        ' ClientGUID and index 45 is PreferredPaymentTypeGUID, 46 columns in all. A new column
        ' must be appended here and read at index 46.
        Dim cmd11 As ReadWriteCommand = connDefault.GetNewCommand("SELECT [ClientGUID], [MailingList], [Deceased], [PrivacyFormSigned], [AppointmentQtyOnLoad], [FriendlyClientID], [FirstName], [LastName], [PreferredName], [DateOfBirth], [Notes], [HealthFundMemberID], [MedicareNo], [MedicareExpiry], [SMS_Reminder], [Email_Reminder], [Phone_Reminder], [ClientLastUpdated], [ClientCreated], [ClientPractitionerID], [OccupationDetails], [Gender], [ThirdPartyBillableGUID], [ClientCustomText1], [ClientCustomText2], [ClientCustomCheck1], [ClientCustomCheck2], [ClientCustomCheck3], [ClientCustomCheck4], [ClientCustomCheck5], [ClientCustomDate1], [ClientCustomDate2], [MedicareReferenceNumber], [MedicareDetailsLastVerifiedDate], [RedFlag], [RedFlagNote], [ClientEntryTypeID], [OccupationGUID], [HealthFundGUID], [EthnicityGUID], [BenefitTypeGUID], [MaritalStatusGUID], [ClientLastUpdatedBy] AS ClientLastUpdatedBy, [ClientCreatedBy] AS ClientCreatedBy, [ClientTitleGUID] AS ClientTitleGUID, [PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID FROM [Client] WHERE [ClientGUID] = ? ", False)
        ' Adds the single ClientGUID parameter only if the command does not already carry one.
        If cmd11.IDbCommand.Parameters.Count = 0 Then	
			cmd11.IDbCommand.Parameters.Add(new SqlCeParameter ("ClientGUID", SqlDbType.UniqueIdentifier))
		End If
		cmd11.SetParameterGuid(0, rowClient("ClientGUID"))

        rdr11 = cmd11.FetchData()

        ' A row is treated as found when the reader reports at least one row, and only that first
        ' row is copied.
        If cmd11.HasMoreRows Then

            RcdFound11 = 1

            ' Each value is read by ordinal through the dataset's Db helper, so an index must
            ' match its position in the SELECT list. For example, index 42 is ClientLastUpdatedBy.
            rowClient("ClientGUID") = dsDefault.Db.GetGuidNE(rdr11, 0)
            rowClient("MailingList") = dsDefault.Db.GetBoolean(rdr11, 1)
            rowClient("Deceased") = dsDefault.Db.GetBoolean(rdr11, 2)
            rowClient("PrivacyFormSigned") = dsDefault.Db.GetBoolean(rdr11, 3)
            rowClient("AppointmentQtyOnLoad") = dsDefault.Db.GetInt32(rdr11, 4)
            rowClient("FriendlyClientID") = dsDefault.Db.GetString(rdr11, 5)
            ' Names, fund and Medicare identifiers, and the custom text fields are right-trimmed
            ' with ObjectStringRightTrim, so trailing padding from the store does not reach
            ' rowClient. The other strings are copied as read.
            rowClient("FirstName") = Deklarit.Utils.StringUtil.ObjectStringRightTrim( dsDefault.Db.GetString(rdr11, 6))
            rowClient("LastName") = Deklarit.Utils.StringUtil.ObjectStringRightTrim( dsDefault.Db.GetString(rdr11, 7))
            rowClient("PreferredName") = dsDefault.Db.GetString(rdr11, 8)
            rowClient("DateOfBirth") = dsDefault.Db.GetDateTime(rdr11, 9)
            rowClient("Notes") = dsDefault.Db.GetString(rdr11, 10)
            rowClient("HealthFundMemberID") = Deklarit.Utils.StringUtil.ObjectStringRightTrim( dsDefault.Db.GetString(rdr11, 11))
            rowClient("MedicareNo") = Deklarit.Utils.StringUtil.ObjectStringRightTrim( dsDefault.Db.GetString(rdr11, 12))
            rowClient("MedicareExpiry") = Deklarit.Utils.StringUtil.ObjectStringRightTrim( dsDefault.Db.GetString(rdr11, 13))
            rowClient("SMS_Reminder") = dsDefault.Db.GetBoolean(rdr11, 14)
            rowClient("Email_Reminder") = dsDefault.Db.GetBoolean(rdr11, 15)
            rowClient("Phone_Reminder") = dsDefault.Db.GetBooleanNE(rdr11, 16)
            rowClient("ClientLastUpdated") = dsDefault.Db.GetDateTime(rdr11, 17)
            rowClient("ClientCreated") = dsDefault.Db.GetDateTime(rdr11, 18)
            rowClient("ClientPractitionerID") = dsDefault.Db.GetInt32(rdr11, 19)
            rowClient("OccupationDetails") = dsDefault.Db.GetString(rdr11, 20)
            rowClient("Gender") = dsDefault.Db.GetString(rdr11, 21)
            rowClient("ThirdPartyBillableGUID") = dsDefault.Db.GetGuid(rdr11, 22)
            rowClient("ClientCustomText1") = Deklarit.Utils.StringUtil.ObjectStringRightTrim( dsDefault.Db.GetString(rdr11, 23))
            rowClient("ClientCustomText2") = Deklarit.Utils.StringUtil.ObjectStringRightTrim( dsDefault.Db.GetString(rdr11, 24))
            rowClient("ClientCustomCheck1") = dsDefault.Db.GetBoolean(rdr11, 25)
            rowClient("ClientCustomCheck2") = dsDefault.Db.GetBoolean(rdr11, 26)
            rowClient("ClientCustomCheck3") = dsDefault.Db.GetBoolean(rdr11, 27)
            rowClient("ClientCustomCheck4") = dsDefault.Db.GetBoolean(rdr11, 28)
            rowClient("ClientCustomCheck5") = dsDefault.Db.GetBoolean(rdr11, 29)
            rowClient("ClientCustomDate1") = dsDefault.Db.GetDateTime(rdr11, 30)
            rowClient("ClientCustomDate2") = dsDefault.Db.GetDateTime(rdr11, 31)
            rowClient("MedicareReferenceNumber") = dsDefault.Db.GetInt32(rdr11, 32)
            rowClient("MedicareDetailsLastVerifiedDate") = dsDefault.Db.GetDateTime(rdr11, 33)
            rowClient("RedFlag") = dsDefault.Db.GetBoolean(rdr11, 34)
            rowClient("RedFlagNote") = dsDefault.Db.GetString(rdr11, 35)
            rowClient("ClientEntryTypeID") = dsDefault.Db.GetInt32(rdr11, 36)
            rowClient("OccupationGUID") = dsDefault.Db.GetGuidNE(rdr11, 37)
            rowClient("HealthFundGUID") = dsDefault.Db.GetGuidNE(rdr11, 38)
            rowClient("EthnicityGUID") = dsDefault.Db.GetGuidNE(rdr11, 39)
            rowClient("BenefitTypeGUID") = dsDefault.Db.GetGuid(rdr11, 40)
            rowClient("MaritalStatusGUID") = dsDefault.Db.GetGuidNE(rdr11, 41)
            rowClient("ClientLastUpdatedBy") = dsDefault.Db.GetInt32(rdr11, 42)
            rowClient("ClientCreatedBy") = dsDefault.Db.GetInt32(rdr11, 43)
            rowClient("ClientTitleGUID") = dsDefault.Db.GetGuid(rdr11, 44)
            rowClient("PreferredPaymentTypeGUID") = dsDefault.Db.GetGuid(rdr11, 45)
            ' Saves the caller's mode and switches to Select so that LoadClient runs as a plain
            ' read. The saved mode is restored immediately after, so an update or delete in
            ' progress keeps its own mode.
            sMode11 = Gx_mode
            Gx_mode = StatementType.Select
            LoadClient()
            Gx_mode = sMode11

        Else

            ' Marks the key as absent. Callers read RcdFound11 to tell a missing client from a
            ' found one.
            RcdFound11 = 0

        End If

        ' Closes the reader on both the found and not-found paths. An exception from a column read
        ' before this point leaves it open.
        rdr11.Close()

    End Sub

#End Region


End Class

End Namespace
