' Checks a client row's references against their lookup tables, and loads a client record from the
' database by its ClientGUID. Both methods work on the shared rowClient row and run their queries
' through connDefault, with dsDefault supplying parameters and typed column readers.
' CheckIntegrityErrorsClient runs nine foreign-key rules in a fixed order, querying each
' referenced table for the key held in rowClient, and throws a table-specific exception for the
' first reference it cannot find. GetByPrimaryKey needs rowClient's ClientGUID to be set first. It
' copies every selected column of the matching Client record back into rowClient, records in
' RcdFound11 whether a record was found, and calls LoadClient while Gx_mode is temporarily Select.
Imports System.Data.SqlTypes
Imports System.Globalization
Imports System.Resources

Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports Microsoft.Practices.EnterpriseLibrary.PolicyInjection

Imports Deklarit.Data

Imports Deklarit.Utils
Imports Deklarit.Utils.StringUtil

Namespace MPBF.SQL

    Partial Public Class ClientDetailsDataAdapter
        Implements System.Data.IDataAdapter
        Implements IClientDetailsDataAdapter

#Region " Class Member Declarations "

#End Region

        ''' <summary>
        ''' Every path through this method ends in an exception. The first rule whose key is not
        ''' found throws its own lookup-specific exception. When all nine rules pass, a generic
        ''' ForeignKeyNotFoundException built from the refinterror resource is thrown. The rules run
        ''' in the order Occupations, HealthFund, PaymentTypes, last-updated user, creating user,
        ''' BenefitType, ClientEntryType, Ethnicity, MaritalStatus. When several references are bad,
        ''' the earliest one in that order decides which exception the caller sees. A null column
        ''' skips its rule entirely.
        ''' </summary>
        Private Sub CheckIntegrityErrorsClient()
            ' --- save foreign checks
            Dim prObjBenefitType As Deklarit.Data.ReadWriteCommand
            Dim prObjClientEntryType As Deklarit.Data.ReadWriteCommand
            Dim prObjEthnicity As Deklarit.Data.ReadWriteCommand
            Dim prObjHealthFund As Deklarit.Data.ReadWriteCommand
            Dim prObjMaritalStatus As Deklarit.Data.ReadWriteCommand
            Dim prObjOccupations As Deklarit.Data.ReadWriteCommand
            Dim prObjPaymentTypes As Deklarit.Data.ReadWriteCommand
            ' There are two separate commands against Users, one per user column, so each keeps
            ' its own parameter name: prObjUsers2 serves ClientLastUpdatedBy and prObjUsers1
            ' serves ClientCreatedBy.
            Dim prObjUsers1 As Deklarit.Data.ReadWriteCommand
            Dim prObjUsers2 As Deklarit.Data.ReadWriteCommand

            ' --- declare integrity rule FK_Client_Occupations variables --------------

            Dim RefFound_FK_Client_Occupations As Boolean
            ' Each rule keeps a reader and a found flag. The flag is read from the command's
            ' HasMoreRows straight after FetchData, and the reader has to be closed whichever way
            ' the rule ends.
            Dim Pointer_FK_Client_Occupations As System.Data.IDataReader
            ' --- declare integrity rule FK_Client_HealthFund variables --------------

            Dim RefFound_FK_Client_HealthFund As Boolean
            Dim Pointer_FK_Client_HealthFund As System.Data.IDataReader
            ' --- declare integrity rule FK_Client_PaymentTypes variables --------------

            Dim RefFound_FK_Client_PaymentTypes As Boolean
            Dim Pointer_FK_Client_PaymentTypes As System.Data.IDataReader
            ' --- declare integrity rule FK_Client_Users_ClientLastUpdatedBy variables --------------

            Dim RefFound_FK_Client_Users_ClientLastUpdatedBy As Boolean
            Dim Pointer_FK_Client_Users_ClientLastUpdatedBy As System.Data.IDataReader
            ' --- declare integrity rule FK_Client_Users_ClientCreatedBy variables --------------

            Dim RefFound_FK_Client_Users_ClientCreatedBy As Boolean
            Dim Pointer_FK_Client_Users_ClientCreatedBy As System.Data.IDataReader
            ' --- declare integrity rule FK_Client_BenefitType variables --------------

            Dim RefFound_FK_Client_BenefitType As Boolean
            Dim Pointer_FK_Client_BenefitType As System.Data.IDataReader
            ' --- declare integrity rule FK_Client_ClientEntryType variables --------------

            Dim RefFound_FK_Client_ClientEntryType As Boolean
            Dim Pointer_FK_Client_ClientEntryType As System.Data.IDataReader
            ' --- declare integrity rule FK_Client_Ethnicity variables --------------

            Dim RefFound_FK_Client_Ethnicity As Boolean
            Dim Pointer_FK_Client_Ethnicity As System.Data.IDataReader
            ' --- declare integrity rule FK_Client_MaritalStatus variables --------------

            Dim RefFound_FK_Client_MaritalStatus As Boolean
            Dim Pointer_FK_Client_MaritalStatus As System.Data.IDataReader

            ' --- Integrity rule FK_Client_Occupations : Occupations.Client on Occupations.PK = Client.OccupationGUID

            If Not Me.rowClient.IsOccupationGUIDNull Then
                ' An empty GUID is handled like a null here: no query runs, so Guid.Empty always
                ' passes this rule. HealthFund, Ethnicity and MaritalStatus follow the same
                ' pattern.
                If Not System.Guid.Empty.Equals(Me.rowClient.OccupationGUID) Then
                    ' NOLOCK lets the existence check read without taking shared locks, so it can
                    ' see rows that other transactions have not yet committed. Only the key column
                    ' is selected because the rule only needs to know whether a row exists.
                    prObjOccupations = connDefault.GetCommand("SELECT [OccupationGUID] FROM [Occupations] WITH (NOLOCK) WHERE [OccupationGUID] = @OccupationGUID ", False)
                    ' The parameter is added only when the command has none, so a command that
                    ' comes back with its parameter already attached does not gain a second one.
                    ' SetParameter index 0 on the next line relies on this being the only
                    ' parameter.
                    If prObjOccupations.IDbCommand.Parameters.Count = 0 Then prObjOccupations.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@OccupationGUID", System.Data.DbType.Guid))
                    prObjOccupations.SetParameterGuid(0, Me.rowClient("OccupationGUID"))
                    ' FetchData returns an open reader. Each branch below closes it before
                    ' throwing or before moving on to the next rule.
                    Pointer_FK_Client_Occupations = prObjOccupations.FetchData
                    RefFound_FK_Client_Occupations = prObjOccupations.HasMoreRows
                    If Not RefFound_FK_Client_Occupations Then
                        If Not System.Guid.Empty.Equals(Me.rowClient.OccupationGUID) Then
                            Pointer_FK_Client_Occupations.Close()
                            ' The message is the inex resource template formatted with this
                            ' table's display name from resourceManagerTables. The invariant
                            ' culture keeps the formatting independent of the current thread's
                            ' culture.
                            Throw New OccupationsForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), _
                                                resourceManagerTables.GetString("Occupations")))
                        End If
                    End If
                    ' This is reached only when the referenced row exists. The reader is closed
                    ' before the next rule opens its own query on connDefault.
                    Pointer_FK_Client_Occupations.Close()
                End If
            End If

            ' --- Integrity rule FK_Client_HealthFund : HealthFund.Client on HealthFund.PK = Client.HealthFundGUID

            If Not Me.rowClient.IsHealthFundGUIDNull Then
                ' Null or Guid.Empty in HealthFundGUID skips the HealthFund lookup altogether,
                ' exactly as for OccupationGUID.
                If Not System.Guid.Empty.Equals(Me.rowClient.HealthFundGUID) Then
                    prObjHealthFund = connDefault.GetCommand("SELECT [HealthFundGUID] FROM [HealthFund] WITH (NOLOCK) WHERE [HealthFundGUID] = @HealthFundGUID ", False)
                    If prObjHealthFund.IDbCommand.Parameters.Count = 0 Then prObjHealthFund.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@HealthFundGUID", System.Data.DbType.Guid))
                    prObjHealthFund.SetParameterGuid(0, Me.rowClient("HealthFundGUID"))
                    Pointer_FK_Client_HealthFund = prObjHealthFund.FetchData
                    RefFound_FK_Client_HealthFund = prObjHealthFund.HasMoreRows
                    If Not RefFound_FK_Client_HealthFund Then
                        If Not System.Guid.Empty.Equals(Me.rowClient.HealthFundGUID) Then
                            Pointer_FK_Client_HealthFund.Close()
                            Throw New HealthFundForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), _
                                                resourceManagerTables.GetString("Health Fund")))
                        End If
                    End If
                    Pointer_FK_Client_HealthFund.Close()
                End If
            End If

            ' --- Integrity rule FK_Client_PaymentTypes : PaymentTypes.Client on PaymentTypes.PK = Client.PreferredPaymentTypeGUID

            If Not Me.rowClient.IsPreferredPaymentTypeGUIDNull Then
                ' Unlike the Occupations and HealthFund rules, this one queries even for
                ' Guid.Empty and applies the empty check only afterwards, to decide whether a miss
                ' is an error. Example: Guid.Empty with no matching PaymentTypes row runs the
                ' query, finds nothing, and passes; any other GUID with no row throws
                ' PaymentTypesForeignKeyNotFoundException. The alias names the result column after
                ' the client's field, because the lookup table's key is PaymentTypeGUID.
                prObjPaymentTypes = connDefault.GetCommand("SELECT [PaymentTypeGUID] AS PreferredPaymentTypeGUID FROM [PaymentTypes] WITH (NOLOCK) WHERE [PaymentTypeGUID] = @PreferredPaymentTypeGUID ", False)
                If prObjPaymentTypes.IDbCommand.Parameters.Count = 0 Then prObjPaymentTypes.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PreferredPaymentTypeGUID", System.Data.DbType.Guid))
                ' The raw column object is passed through SetParameter here, whereas the rules
                ' that pre-filter Guid.Empty pass their value through SetParameterGuid.
                prObjPaymentTypes.SetParameter(0, Me.rowClient("PreferredPaymentTypeGUID"))
                Pointer_FK_Client_PaymentTypes = prObjPaymentTypes.FetchData
                RefFound_FK_Client_PaymentTypes = prObjPaymentTypes.HasMoreRows
                If Not RefFound_FK_Client_PaymentTypes Then
                    If Not System.Guid.Empty.Equals(Me.rowClient.PreferredPaymentTypeGUID) Then
                        Pointer_FK_Client_PaymentTypes.Close()
                        Throw New PaymentTypesForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), _
                                           resourceManagerTables.GetString("Payment Types")))
                    End If
                End If
                Pointer_FK_Client_PaymentTypes.Close()
            End If

            ' --- Integrity rule FK_Client_Users_ClientLastUpdatedBy : Users.Client_ClientLastUpdatedBy on Users.PK = Client.ClientLastUpdatedBy

            If Not Me.rowClient.IsClientLastUpdatedByNull Then
                ' User IDs are Int32 keys, and zero plays the role that Guid.Empty plays for GUID
                ' keys. Example: a ClientLastUpdatedBy of 0 with no Users row 0 passes, while 57
                ' with no Users row 57 throws UsersForeignKeyNotFoundException.
                prObjUsers2 = connDefault.GetCommand("SELECT [UserID] AS ClientLastUpdatedBy FROM [Users] WITH (NOLOCK) WHERE [UserID] = @ClientLastUpdatedBy ", False)
                If prObjUsers2.IDbCommand.Parameters.Count = 0 Then prObjUsers2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientLastUpdatedBy", System.Data.DbType.Int32))
                prObjUsers2.SetParameter(0, Me.rowClient("ClientLastUpdatedBy"))
                Pointer_FK_Client_Users_ClientLastUpdatedBy = prObjUsers2.FetchData
                RefFound_FK_Client_Users_ClientLastUpdatedBy = prObjUsers2.HasMoreRows
                If Not RefFound_FK_Client_Users_ClientLastUpdatedBy Then
                    If 0 <> Me.rowClient.ClientLastUpdatedBy Then
                        Pointer_FK_Client_Users_ClientLastUpdatedBy.Close()
                        Throw New UsersForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), _
                                           resourceManagerTables.GetString("Users")))
                    End If
                End If
                Pointer_FK_Client_Users_ClientLastUpdatedBy.Close()
            End If

            ' --- Integrity rule FK_Client_Users_ClientCreatedBy : Users.Client_ClientCreatedBy on Users.PK = Client.ClientCreatedBy

            If Not Me.rowClient.IsClientCreatedByNull Then
                ' The creating user is checked separately from the last-updated user, with its own
                ' command and parameter. Both rules throw the same
                ' UsersForeignKeyNotFoundException with the same Users table name, so the message
                ' does not say which of the two columns failed.
                prObjUsers1 = connDefault.GetCommand("SELECT [UserID] AS ClientCreatedBy FROM [Users] WITH (NOLOCK) WHERE [UserID] = @ClientCreatedBy ", False)
                If prObjUsers1.IDbCommand.Parameters.Count = 0 Then prObjUsers1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientCreatedBy", System.Data.DbType.Int32))
                prObjUsers1.SetParameter(0, Me.rowClient("ClientCreatedBy"))
                Pointer_FK_Client_Users_ClientCreatedBy = prObjUsers1.FetchData
                RefFound_FK_Client_Users_ClientCreatedBy = prObjUsers1.HasMoreRows
                If Not RefFound_FK_Client_Users_ClientCreatedBy Then
                    If 0 <> Me.rowClient.ClientCreatedBy Then
                        Pointer_FK_Client_Users_ClientCreatedBy.Close()
                        Throw New UsersForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), _
                                           resourceManagerTables.GetString("Users")))
                    End If
                End If
                Pointer_FK_Client_Users_ClientCreatedBy.Close()
            End If

            ' --- Integrity rule FK_Client_BenefitType : BenefitType.Client on BenefitType.PK = Client.BenefitTypeGUID

            If Not Me.rowClient.IsBenefitTypeGUIDNull Then
                ' As with PaymentTypes, BenefitType is queried even for Guid.Empty, and a miss is
                ' an error only when the GUID is not empty.
                prObjBenefitType = connDefault.GetCommand("SELECT [BenefitTypeGUID] FROM [BenefitType] WITH (NOLOCK) WHERE [BenefitTypeGUID] = @BenefitTypeGUID ", False)
                If prObjBenefitType.IDbCommand.Parameters.Count = 0 Then prObjBenefitType.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@BenefitTypeGUID", System.Data.DbType.Guid))
                prObjBenefitType.SetParameter(0, Me.rowClient("BenefitTypeGUID"))
                Pointer_FK_Client_BenefitType = prObjBenefitType.FetchData
                RefFound_FK_Client_BenefitType = prObjBenefitType.HasMoreRows
                If Not RefFound_FK_Client_BenefitType Then
                    If Not System.Guid.Empty.Equals(Me.rowClient.BenefitTypeGUID) Then
                        Pointer_FK_Client_BenefitType.Close()
                        Throw New BenefitTypeForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), _
                                               resourceManagerTables.GetString("BenefitType")))
                    End If
                End If
                Pointer_FK_Client_BenefitType.Close()
            End If

            ' --- Integrity rule FK_Client_ClientEntryType : ClientEntryType.Client on ClientEntryType.PK = Client.ClientEntryTypeID

            If Not Me.rowClient.IsClientEntryTypeIDNull Then
                ' ClientEntryTypeID is an Int32 key. As with the user columns, a value of 0 may
                ' have no matching ClientEntryType row without failing, while any other missing ID
                ' throws ClientEntryTypeForeignKeyNotFoundException.
                prObjClientEntryType = connDefault.GetCommand("SELECT [ClientEntryTypeID] FROM [ClientEntryType] WITH (NOLOCK) WHERE [ClientEntryTypeID] = @ClientEntryTypeID ", False)
                If prObjClientEntryType.IDbCommand.Parameters.Count = 0 Then prObjClientEntryType.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientEntryTypeID", System.Data.DbType.Int32))
                prObjClientEntryType.SetParameter(0, Me.rowClient("ClientEntryTypeID"))
                Pointer_FK_Client_ClientEntryType = prObjClientEntryType.FetchData
                RefFound_FK_Client_ClientEntryType = prObjClientEntryType.HasMoreRows
                If Not RefFound_FK_Client_ClientEntryType Then
                    If 0 <> Me.rowClient.ClientEntryTypeID Then
                        Pointer_FK_Client_ClientEntryType.Close()
                        Throw New ClientEntryTypeForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), _
                                           resourceManagerTables.GetString("ClientEntryType")))
                    End If
                End If
                Pointer_FK_Client_ClientEntryType.Close()
            End If

            ' --- Integrity rule FK_Client_Ethnicity : Ethnicity.Client on Ethnicity.PK = Client.EthnicityGUID

            If Not Me.rowClient.IsEthnicityGUIDNull Then
                ' A null or Guid.Empty EthnicityGUID skips the query, following the Occupations
                ' pattern.
                If Not System.Guid.Empty.Equals(Me.rowClient.EthnicityGUID) Then
                    prObjEthnicity = connDefault.GetCommand("SELECT [EthnicityGUID] FROM [Ethnicity] WITH (NOLOCK) WHERE [EthnicityGUID] = @EthnicityGUID ", False)
                    If prObjEthnicity.IDbCommand.Parameters.Count = 0 Then prObjEthnicity.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@EthnicityGUID", System.Data.DbType.Guid))
                    prObjEthnicity.SetParameterGuid(0, Me.rowClient("EthnicityGUID"))
                    Pointer_FK_Client_Ethnicity = prObjEthnicity.FetchData
                    RefFound_FK_Client_Ethnicity = prObjEthnicity.HasMoreRows
                    If Not RefFound_FK_Client_Ethnicity Then
                        If Not System.Guid.Empty.Equals(Me.rowClient.EthnicityGUID) Then
                            Pointer_FK_Client_Ethnicity.Close()
                            Throw New EthnicityForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), _
                                                resourceManagerTables.GetString("Ethnicity")))
                        End If
                    End If
                    Pointer_FK_Client_Ethnicity.Close()
                End If
            End If

            ' --- Integrity rule FK_Client_MaritalStatus : MaritalStatus.Client on MaritalStatus.PK = Client.MaritalStatusGUID

            If Not Me.rowClient.IsMaritalStatusGUIDNull Then
                ' MaritalStatus is the last rule in the order. A null or Guid.Empty key skips it
                ' without querying.
                If Not System.Guid.Empty.Equals(Me.rowClient.MaritalStatusGUID) Then
                    prObjMaritalStatus = connDefault.GetCommand("SELECT [MaritalStatusGUID] FROM [MaritalStatus] WITH (NOLOCK) WHERE [MaritalStatusGUID] = @MaritalStatusGUID ", False)
                    If prObjMaritalStatus.IDbCommand.Parameters.Count = 0 Then prObjMaritalStatus.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MaritalStatusGUID", System.Data.DbType.Guid))
                    prObjMaritalStatus.SetParameterGuid(0, Me.rowClient("MaritalStatusGUID"))
                    Pointer_FK_Client_MaritalStatus = prObjMaritalStatus.FetchData
                    RefFound_FK_Client_MaritalStatus = prObjMaritalStatus.HasMoreRows
                    If Not RefFound_FK_Client_MaritalStatus Then
                        If Not System.Guid.Empty.Equals(Me.rowClient.MaritalStatusGUID) Then
                            Pointer_FK_Client_MaritalStatus.Close()
                            Throw New MaritalStatusForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), _
                                                resourceManagerTables.GetString("MaritalStatus")))
                        End If
                    End If
                    ' After this close, control falls through to the generic exception, which is
                    ' thrown even when every rule has passed.
                    Pointer_FK_Client_MaritalStatus.Close()
                End If
            End If

            ' --- end of integrity rules

            Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))
        End Sub


        ''' <summary>
        ''' Looks up the Client record whose ClientGUID equals the one already in rowClient and, if
        ''' it is found, overwrites rowClient's columns with the stored values. RcdFound11 is set to
        ''' 1 or 0 so callers can tell a hit from a miss. On a miss, rowClient is left unchanged.
        ''' Only the first row returned is read.
        ''' </summary>
        Private Sub GetByPrimaryKey()
            Dim prObj As Deklarit.Data.ReadWriteCommand
            Dim Pointer As System.Data.IDataReader

            ' The column order of this SELECT is the contract for the reads below. Each value is
            ' fetched by ordinal, from 0 to 45, so inserting, removing or reordering a column here
            ' shifts every later index and puts values into the wrong fields. The aliases keep the
            ' result names equal to the client field names.
            prObj = connDefault.GetCommand("SELECT [ClientGUID], [MailingList], [Deceased], [PrivacyFormSigned], [AppointmentQtyOnLoad], [FriendlyClientID], [FirstName], [LastName], [PreferredName], [DateOfBirth], [Notes], [HealthFundMemberID], [MedicareNo], [MedicareExpiry], [SMS_Reminder], [Email_Reminder], [Phone_Reminder], [ClientLastUpdated], [ClientCreated], [ClientPractitionerID], [OccupationDetails], [Gender], [ThirdPartyBillableGUID], [ClientCustomText1], [ClientCustomText2], [ClientCustomCheck1], [ClientCustomCheck2], [ClientCustomCheck3], [ClientCustomCheck4], [ClientCustomCheck5], [ClientCustomDate1], [ClientCustomDate2], [MedicareReferenceNumber], [MedicareDetailsLastVerifiedDate], [RedFlag], [RedFlagNote], [ClientEntryTypeID], [OccupationGUID], [HealthFundGUID], [EthnicityGUID], [BenefitTypeGUID], [MaritalStatusGUID], [ClientLastUpdatedBy] AS ClientLastUpdatedBy, [ClientCreatedBy] AS ClientCreatedBy, [ClientTitleGUID] AS ClientTitleGUID, [PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID FROM [Client] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ", False)
            ' The parameter is added only when the command has none, so the single GUID parameter
            ' stays at index 0 for SetParameterGuid.
            If prObj.IDbCommand.Parameters.Count = 0 Then prObj.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", System.Data.DbType.Guid))
            ' ClientGUID must already be set in rowClient before this call. It is the only input
            ' to the lookup.
            prObj.SetParameterGuid(0, Me.rowClient("ClientGUID"))
            Pointer = prObj.FetchData
            ' HasMoreRows straight after FetchData tells whether the key matched a record. Only
            ' that first row is copied.
            If prObj.HasMoreRows Then
                RcdFound11 = 1
                ' Each value is copied by ordinal with a typed getter from dsDefault.Db. The
                ' getter paired with a column decides how that value is read, for example
                ' GetGuidNE rather than GetGuid, so keep each getter with its column when editing
                ' the list.
                Me.rowClient("ClientGUID") = dsDefault.Db.GetGuidNE(Pointer, 0)
                Me.rowClient("MailingList") = dsDefault.Db.GetBoolean(Pointer, 1)
                Me.rowClient("Deceased") = dsDefault.Db.GetBoolean(Pointer, 2)
                Me.rowClient("PrivacyFormSigned") = dsDefault.Db.GetBoolean(Pointer, 3)
                Me.rowClient("AppointmentQtyOnLoad") = dsDefault.Db.GetInt32(Pointer, 4)
                Me.rowClient("FriendlyClientID") = dsDefault.Db.GetString(Pointer, 5)
                ' FirstName and LastName, like HealthFundMemberID, MedicareNo, MedicareExpiry and
                ' the two custom text fields, pass through ObjectStringRightTrim. The other string
                ' columns, such as PreferredName, Notes and Gender, are stored exactly as read.
                Me.rowClient("FirstName") = Deklarit.Utils.StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(Pointer, 6))
                Me.rowClient("LastName") = Deklarit.Utils.StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(Pointer, 7))
                Me.rowClient("PreferredName") = dsDefault.Db.GetString(Pointer, 8)
                Me.rowClient("DateOfBirth") = dsDefault.Db.GetDateTime(Pointer, 9)
                Me.rowClient("Notes") = dsDefault.Db.GetString(Pointer, 10)
                Me.rowClient("HealthFundMemberID") = Deklarit.Utils.StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(Pointer, 11))
                Me.rowClient("MedicareNo") = Deklarit.Utils.StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(Pointer, 12))
                Me.rowClient("MedicareExpiry") = Deklarit.Utils.StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(Pointer, 13))
                Me.rowClient("SMS_Reminder") = dsDefault.Db.GetBoolean(Pointer, 14)
                Me.rowClient("Email_Reminder") = dsDefault.Db.GetBoolean(Pointer, 15)
                ' Phone_Reminder is the only boolean column read with GetBooleanNE; every other
                ' flag uses GetBoolean.
                Me.rowClient("Phone_Reminder") = dsDefault.Db.GetBooleanNE(Pointer, 16)
                Me.rowClient("ClientLastUpdated") = dsDefault.Db.GetDateTime(Pointer, 17)
                Me.rowClient("ClientCreated") = dsDefault.Db.GetDateTime(Pointer, 18)
                Me.rowClient("ClientPractitionerID") = dsDefault.Db.GetInt32(Pointer, 19)
                Me.rowClient("OccupationDetails") = dsDefault.Db.GetString(Pointer, 20)
                Me.rowClient("Gender") = dsDefault.Db.GetString(Pointer, 21)
                Me.rowClient("ThirdPartyBillableGUID") = dsDefault.Db.GetGuid(Pointer, 22)
                Me.rowClient("ClientCustomText1") = Deklarit.Utils.StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(Pointer, 23))
                Me.rowClient("ClientCustomText2") = Deklarit.Utils.StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(Pointer, 24))
                Me.rowClient("ClientCustomCheck1") = dsDefault.Db.GetBoolean(Pointer, 25)
                Me.rowClient("ClientCustomCheck2") = dsDefault.Db.GetBoolean(Pointer, 26)
                Me.rowClient("ClientCustomCheck3") = dsDefault.Db.GetBoolean(Pointer, 27)
                Me.rowClient("ClientCustomCheck4") = dsDefault.Db.GetBoolean(Pointer, 28)
                Me.rowClient("ClientCustomCheck5") = dsDefault.Db.GetBoolean(Pointer, 29)
                Me.rowClient("ClientCustomDate1") = dsDefault.Db.GetDateTime(Pointer, 30)
                Me.rowClient("ClientCustomDate2") = dsDefault.Db.GetDateTime(Pointer, 31)
                Me.rowClient("MedicareReferenceNumber") = dsDefault.Db.GetInt32(Pointer, 32)
                Me.rowClient("MedicareDetailsLastVerifiedDate") = dsDefault.Db.GetDateTime(Pointer, 33)
                Me.rowClient("RedFlag") = dsDefault.Db.GetBoolean(Pointer, 34)
                Me.rowClient("RedFlagNote") = dsDefault.Db.GetString(Pointer, 35)
                Me.rowClient("ClientEntryTypeID") = dsDefault.Db.GetInt32(Pointer, 36)
                ' OccupationGUID, HealthFundGUID, EthnicityGUID and MaritalStatusGUID are read
                ' with GetGuidNE. These are the same four columns whose integrity rules skip
                ' Guid.Empty before querying. BenefitTypeGUID, ThirdPartyBillableGUID,
                ' ClientTitleGUID and PreferredPaymentTypeGUID use GetGuid instead.
                Me.rowClient("OccupationGUID") = dsDefault.Db.GetGuidNE(Pointer, 37)
                Me.rowClient("HealthFundGUID") = dsDefault.Db.GetGuidNE(Pointer, 38)
                Me.rowClient("EthnicityGUID") = dsDefault.Db.GetGuidNE(Pointer, 39)
                Me.rowClient("BenefitTypeGUID") = dsDefault.Db.GetGuid(Pointer, 40)
                Me.rowClient("MaritalStatusGUID") = dsDefault.Db.GetGuidNE(Pointer, 41)
                ' The last four ordinals are the aliased columns. The two user IDs come back as
                ' Int32, matching the Int32 parameters used in the user integrity rules.
                Me.rowClient("ClientLastUpdatedBy") = dsDefault.Db.GetInt32(Pointer, 42)
                Me.rowClient("ClientCreatedBy") = dsDefault.Db.GetInt32(Pointer, 43)
                Me.rowClient("ClientTitleGUID") = dsDefault.Db.GetGuid(Pointer, 44)
                Me.rowClient("PreferredPaymentTypeGUID") = dsDefault.Db.GetGuid(Pointer, 45)
                ' Gx_mode is saved, set to Select for the LoadClient call, and then restored, so
                ' LoadClient runs in select mode whatever operation the adapter was performing.
                ' The caller sees its own mode again afterwards. If LoadClient throws, the
                ' restoring assignment is skipped and Gx_mode remains Select.
                sMode11 = Gx_mode
                Gx_mode = System.Data.StatementType.Select
                LoadClient()
                Gx_mode = sMode11
            Else
                ' No record matched this ClientGUID, so rowClient keeps its current values and
                ' LoadClient is not called.
                RcdFound11 = 0
            End If
            ' The reader is closed on both the found and not-found paths before returning.
            Pointer.Close()
        End Sub


    End Class


End Namespace
