' Opens forward-only readers over the Client table in SQL Server, with one public method per
' filter column, and every reader has the same 46-column row shape ordered by ClientGUID. Each
' Open method follows one fixed path. First init_reader releases whatever the instance opened
' before and builds a fresh DataStore. Then a connection and a command are taken from that store,
' at most one typed parameter is bound, and ExecuteReader hands back a reader that the instance
' also keeps in ClientSelect18. The instance owns the store, connection and reader it last opened,
' and Dispose or Close releases them in the order reader, connection, store.
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports Deklarit.Data
Imports Deklarit.Utils
Imports Deklarit.Enterprise.Transactions
Imports vellaLix.Server.Replication.Publisher
Imports vellaLix.MPBF
Imports vellaLix.MPBF.SQL
Imports vellaLix.MPBF.ut

Namespace MPBF.SQL
''' <summary>
''' Implements IDisposable so a caller can release the database resources with Using. On a fresh
''' instance Dispose only sets the guard flag, because every field it checks is still Nothing.
''' </summary>
Public Class ClientDataReader
    Implements IDisposable
    Private scmdbuf As String
    ''' <summary>
    ''' Guard that lets Dispose run its release steps once per opened set. Dispose sets it to True
    ''' before releasing anything, and init_reader and Initialize set it back to False for each new
    ''' Open.
    ''' </summary>
    Private m_Disposed As Boolean
    ''' <summary>
    ''' Data store created anew by each Open call. Cleanup disposes it but leaves the reference in
    ''' place, and init_reader takes that non-Nothing reference as the sign that an earlier set may
    ''' need releasing.
    ''' </summary>
    Private dsDefault As DataStore
    ''' <summary>
    ''' Connection taken from dsDefault by the most recent Open; Dispose closes it after the reader.
    ''' </summary>
    Private connDefault As ReadWriteConnection
    ''' <summary>
    ''' Command built for the most recent query. The filtered Open methods expect its single
    ''' parameter at index 0.
    ''' </summary>
    Private cmClientSelect18 As ReadWriteCommand
    ''' <summary>
    ''' The reader most recently returned to a caller. Dispose closes this same object, so a
    ''' caller's reader stops working once this instance is disposed or reopened.
    ''' </summary>
    Private ClientSelect18 As IDataReader

    ''' <summary>
    ''' Does no work; no database resource exists until one of the Open methods runs.
    ''' </summary>
    Public Sub New()
    End Sub

    Private Sub init_reader()
        ' On the first Open dsDefault is Nothing and nothing is released. On a later Open this
        ' Dispose closes the previous reader and connection and disposes the previous store. If
        ' the caller has already disposed the instance, m_Disposed is True and Dispose returns at
        ' once, so nothing is closed twice.
        If dsDefault IsNot Nothing Then Dispose()
        ' The order matters: Dispose leaves m_Disposed True, and resetting it only after that call
        ' lets the Dispose for the new set run its release steps instead of stopping at the guard.
        Initialize()
        ' Selects the SQL Server handler that the new DataStore is built around.
        Dim handler As Deklarit.Data.IDbmsHandler = New Deklarit.Data.SqlServer2005Handler
        ' The store is built from the SqlClient provider name, Configuration.ConnectionString and
        ' the transaction slot name from DeklaritTransaction. The connection string is therefore
        ' read again on every Open.
        Me.dsDefault = New DataStore(handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        Me.m_Disposed = False
    End Sub

    REM  Sets up a datareader based on the following command. The caller is responsible for all 
    REM  iteration over the datareader and closing it. The caller must also dispose the
    REM  datareader.
    Public Function Open() As IDataReader
        ' Each Open call releases the earlier set, builds a new data store and then overwrites
        ' connDefault, cmClientSelect18 and ClientSelect18, so use one instance of this class per
        ' open reader.
        init_reader()
        ' Takes the connection the command will run on. Open binds no parameter, so its reader
        ' covers every row of Client.
        Me.connDefault = dsDefault.GetReadWriteConnection()
        ' Every Open method shares this select list, and it fixes the column ordinals a caller may
        ' read by: ClientGUID is ordinal 0, FirstName 5, LastName 6 and PreferredPaymentTypeGUID
        ' 45, for 46 columns in all. WITH (NOLOCK) reads without taking shared locks, so rows from
        ' uncommitted transactions can appear.
        Me.cmClientSelect18 = connDefault.GetCommand("SELECT TM1.[ClientGUID], TM1.[AppointmentQtyOnLoad], TM1.[MailingList], TM1.[Deceased], TM1.[PrivacyFormSigned], TM1.[FirstName], TM1.[LastName], TM1.[DateOfBirth], TM1.[Notes], TM1.[HealthFundMemberID], TM1.[MedicareNo], TM1.[MedicareExpiry], TM1.[SMS_Reminder], TM1.[Email_Reminder], TM1.[Phone_Reminder], TM1.[ClientLastUpdated], TM1.[ClientCreated], TM1.[ClientPractitionerID], TM1.[OccupationDetails], TM1.[Gender], TM1.[ThirdPartyBillableGUID], TM1.[ClientCustomText1], TM1.[ClientCustomText2], TM1.[ClientCustomCheck1], TM1.[ClientCustomCheck2], TM1.[ClientCustomCheck3], TM1.[ClientCustomCheck4], TM1.[ClientCustomCheck5], TM1.[ClientCustomDate1], TM1.[ClientCustomDate2], TM1.[MedicareReferenceNumber], TM1.[MedicareDetailsLastVerifiedDate], TM1.[FriendlyClientID], TM1.[PreferredName], TM1.[RedFlag], TM1.[RedFlagNote], TM1.[ClientEntryTypeID], TM1.[OccupationGUID], TM1.[HealthFundGUID], TM1.[EthnicityGUID], TM1.[BenefitTypeGUID], TM1.[MaritalStatusGUID], TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, TM1.[ClientCreatedBy] AS ClientCreatedBy, TM1.[ClientTitleGUID] AS ClientTitleGUID, TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID FROM [Client] TM1 WITH (NOLOCK) ORDER BY TM1.[ClientGUID] ", False)

        ' CommandBehavior.CloseConnection asks that closing the reader also close its connection.
        ' A caller that only closes the returned reader therefore still frees the connection,
        ' while Dispose closes connDefault as well.
        Me.ClientSelect18 = cmClientSelect18.ExecuteReader(CommandBehavior.CloseConnection)
        ' The returned reader is the same object held in ClientSelect18, so the caller and this
        ' instance share one reader.
        Return Me.ClientSelect18
    End Function

    REM  Sets up a datareader based on the following command. The caller is responsible for all 
    REM  iteration over the datareader and closing it. The caller must also dispose the
    REM  datareader.
    Public Function OpenByClientGUID(ByVal clientGUID As System.Guid) As IDataReader
        ' Returns rows whose ClientGUID equals the argument, still passed through the ORDER BY on
        ' ClientGUID. A GUID with no match yields a reader whose first Read returns False.
        init_reader()
        Me.connDefault = dsDefault.GetReadWriteConnection()
        ' The @ClientGUID placeholder must match the name given to the parameter added below,
        ' since SqlClient binds parameters by name.
        Me.cmClientSelect18 = connDefault.GetCommand("SELECT TM1.[ClientGUID], TM1.[AppointmentQtyOnLoad], TM1.[MailingList], TM1.[Deceased], TM1.[PrivacyFormSigned], TM1.[FirstName], TM1.[LastName], TM1.[DateOfBirth], TM1.[Notes], TM1.[HealthFundMemberID], TM1.[MedicareNo], TM1.[MedicareExpiry], TM1.[SMS_Reminder], TM1.[Email_Reminder], TM1.[Phone_Reminder], TM1.[ClientLastUpdated], TM1.[ClientCreated], TM1.[ClientPractitionerID], TM1.[OccupationDetails], TM1.[Gender], TM1.[ThirdPartyBillableGUID], TM1.[ClientCustomText1], TM1.[ClientCustomText2], TM1.[ClientCustomCheck1], TM1.[ClientCustomCheck2], TM1.[ClientCustomCheck3], TM1.[ClientCustomCheck4], TM1.[ClientCustomCheck5], TM1.[ClientCustomDate1], TM1.[ClientCustomDate2], TM1.[MedicareReferenceNumber], TM1.[MedicareDetailsLastVerifiedDate], TM1.[FriendlyClientID], TM1.[PreferredName], TM1.[RedFlag], TM1.[RedFlagNote], TM1.[ClientEntryTypeID], TM1.[OccupationGUID], TM1.[HealthFundGUID], TM1.[EthnicityGUID], TM1.[BenefitTypeGUID], TM1.[MaritalStatusGUID], TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, TM1.[ClientCreatedBy] AS ClientCreatedBy, TM1.[ClientTitleGUID] AS ClientTitleGUID, TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID FROM [Client] TM1 WITH (NOLOCK) WHERE TM1.[ClientGUID] = @ClientGUID ORDER BY TM1.[ClientGUID] ", False)

        ' Adds the parameter only when the command has none. If GetCommand returns a command that
        ' already carries one, no second parameter is added and index 0 still refers to the
        ' existing one.
        If (Me.cmClientSelect18.IDbCommand.Parameters.Count = 0) Then
            Me.cmClientSelect18.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
        End If

        ' Binds the GUID to parameter 0, the only parameter this query uses.
        Me.cmClientSelect18.SetParameterGuid(0, clientGUID)

        Me.ClientSelect18 = cmClientSelect18.ExecuteReader(CommandBehavior.CloseConnection)
        Return Me.ClientSelect18
    End Function

    REM  Sets up a datareader based on the following command. The caller is responsible for all 
    REM  iteration over the datareader and closing it. The caller must also dispose the
    REM  datareader.
    Public Function OpenByMaritalStatusGUID(ByVal maritalStatusGUID As System.Guid) As IDataReader
        ' Returns clients whose MaritalStatusGUID equals the argument. Under SQL equality, rows
        ' whose MaritalStatusGUID is NULL never match any GUID passed here, so such clients can
        ' only be read through Open or another filter.
        init_reader()
        Me.connDefault = dsDefault.GetReadWriteConnection()
        Me.cmClientSelect18 = connDefault.GetCommand("SELECT TM1.[ClientGUID], TM1.[AppointmentQtyOnLoad], TM1.[MailingList], TM1.[Deceased], TM1.[PrivacyFormSigned], TM1.[FirstName], TM1.[LastName], TM1.[DateOfBirth], TM1.[Notes], TM1.[HealthFundMemberID], TM1.[MedicareNo], TM1.[MedicareExpiry], TM1.[SMS_Reminder], TM1.[Email_Reminder], TM1.[Phone_Reminder], TM1.[ClientLastUpdated], TM1.[ClientCreated], TM1.[ClientPractitionerID], TM1.[OccupationDetails], TM1.[Gender], TM1.[ThirdPartyBillableGUID], TM1.[ClientCustomText1], TM1.[ClientCustomText2], TM1.[ClientCustomCheck1], TM1.[ClientCustomCheck2], TM1.[ClientCustomCheck3], TM1.[ClientCustomCheck4], TM1.[ClientCustomCheck5], TM1.[ClientCustomDate1], TM1.[ClientCustomDate2], TM1.[MedicareReferenceNumber], TM1.[MedicareDetailsLastVerifiedDate], TM1.[FriendlyClientID], TM1.[PreferredName], TM1.[RedFlag], TM1.[RedFlagNote], TM1.[ClientEntryTypeID], TM1.[OccupationGUID], TM1.[HealthFundGUID], TM1.[EthnicityGUID], TM1.[BenefitTypeGUID], TM1.[MaritalStatusGUID], TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, TM1.[ClientCreatedBy] AS ClientCreatedBy, TM1.[ClientTitleGUID] AS ClientTitleGUID, TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID FROM [Client] TM1 WITH (NOLOCK) WHERE TM1.[MaritalStatusGUID] = @MaritalStatusGUID ORDER BY TM1.[ClientGUID] ", False)

        If (Me.cmClientSelect18.IDbCommand.Parameters.Count = 0) Then
            ' Declared as DbType.Guid, matching the System.Guid argument bound below.
            Me.cmClientSelect18.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MaritalStatusGUID", DbType.Guid))
        End If

        Me.cmClientSelect18.SetParameterGuid(0, maritalStatusGUID)

        Me.ClientSelect18 = cmClientSelect18.ExecuteReader(CommandBehavior.CloseConnection)
        Return Me.ClientSelect18
    End Function

    REM  Sets up a datareader based on the following command. The caller is responsible for all 
    REM  iteration over the datareader and closing it. The caller must also dispose the
    REM  datareader.
    Public Function OpenByBenefitTypeGUID(ByVal benefitTypeGUID As System.Guid) As IDataReader
        ' Returns clients whose BenefitTypeGUID equals the argument, in the order SQL Server sorts
        ' ClientGUID values. For example, two matching clients come back as two rows, ordered by
        ' their ClientGUID.
        init_reader()
        Me.connDefault = dsDefault.GetReadWriteConnection()
        Me.cmClientSelect18 = connDefault.GetCommand("SELECT TM1.[ClientGUID], TM1.[AppointmentQtyOnLoad], TM1.[MailingList], TM1.[Deceased], TM1.[PrivacyFormSigned], TM1.[FirstName], TM1.[LastName], TM1.[DateOfBirth], TM1.[Notes], TM1.[HealthFundMemberID], TM1.[MedicareNo], TM1.[MedicareExpiry], TM1.[SMS_Reminder], TM1.[Email_Reminder], TM1.[Phone_Reminder], TM1.[ClientLastUpdated], TM1.[ClientCreated], TM1.[ClientPractitionerID], TM1.[OccupationDetails], TM1.[Gender], TM1.[ThirdPartyBillableGUID], TM1.[ClientCustomText1], TM1.[ClientCustomText2], TM1.[ClientCustomCheck1], TM1.[ClientCustomCheck2], TM1.[ClientCustomCheck3], TM1.[ClientCustomCheck4], TM1.[ClientCustomCheck5], TM1.[ClientCustomDate1], TM1.[ClientCustomDate2], TM1.[MedicareReferenceNumber], TM1.[MedicareDetailsLastVerifiedDate], TM1.[FriendlyClientID], TM1.[PreferredName], TM1.[RedFlag], TM1.[RedFlagNote], TM1.[ClientEntryTypeID], TM1.[OccupationGUID], TM1.[HealthFundGUID], TM1.[EthnicityGUID], TM1.[BenefitTypeGUID], TM1.[MaritalStatusGUID], TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, TM1.[ClientCreatedBy] AS ClientCreatedBy, TM1.[ClientTitleGUID] AS ClientTitleGUID, TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID FROM [Client] TM1 WITH (NOLOCK) WHERE TM1.[BenefitTypeGUID] = @BenefitTypeGUID ORDER BY TM1.[ClientGUID] ", False)

        If (Me.cmClientSelect18.IDbCommand.Parameters.Count = 0) Then
            Me.cmClientSelect18.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@BenefitTypeGUID", DbType.Guid))
        End If

        ' Binds the argument through SetParameter at index 0, the position held by the parameter
        ' added just above or already on the command.
        Me.cmClientSelect18.SetParameter(0, benefitTypeGUID)

        Me.ClientSelect18 = cmClientSelect18.ExecuteReader(CommandBehavior.CloseConnection)
        Return Me.ClientSelect18
    End Function

    REM  Sets up a datareader based on the following command. The caller is responsible for all 
    REM  iteration over the datareader and closing it. The caller must also dispose the
    REM  datareader.
    Public Function OpenByThirdPartyBillableGUID(ByVal thirdPartyBillableGUID As System.Guid) As IDataReader
        ' Returns clients linked to one ThirdPartyBillableGUID value. init_reader closes any
        ' reader an earlier Open returned before this query runs, even if the query then fails.
        init_reader()
        Me.connDefault = dsDefault.GetReadWriteConnection()
        Me.cmClientSelect18 = connDefault.GetCommand("SELECT TM1.[ClientGUID], TM1.[AppointmentQtyOnLoad], TM1.[MailingList], TM1.[Deceased], TM1.[PrivacyFormSigned], TM1.[FirstName], TM1.[LastName], TM1.[DateOfBirth], TM1.[Notes], TM1.[HealthFundMemberID], TM1.[MedicareNo], TM1.[MedicareExpiry], TM1.[SMS_Reminder], TM1.[Email_Reminder], TM1.[Phone_Reminder], TM1.[ClientLastUpdated], TM1.[ClientCreated], TM1.[ClientPractitionerID], TM1.[OccupationDetails], TM1.[Gender], TM1.[ThirdPartyBillableGUID], TM1.[ClientCustomText1], TM1.[ClientCustomText2], TM1.[ClientCustomCheck1], TM1.[ClientCustomCheck2], TM1.[ClientCustomCheck3], TM1.[ClientCustomCheck4], TM1.[ClientCustomCheck5], TM1.[ClientCustomDate1], TM1.[ClientCustomDate2], TM1.[MedicareReferenceNumber], TM1.[MedicareDetailsLastVerifiedDate], TM1.[FriendlyClientID], TM1.[PreferredName], TM1.[RedFlag], TM1.[RedFlagNote], TM1.[ClientEntryTypeID], TM1.[OccupationGUID], TM1.[HealthFundGUID], TM1.[EthnicityGUID], TM1.[BenefitTypeGUID], TM1.[MaritalStatusGUID], TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, TM1.[ClientCreatedBy] AS ClientCreatedBy, TM1.[ClientTitleGUID] AS ClientTitleGUID, TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID FROM [Client] TM1 WITH (NOLOCK) WHERE TM1.[ThirdPartyBillableGUID] = @ThirdPartyBillableGUID ORDER BY TM1.[ClientGUID] ", False)

        If (Me.cmClientSelect18.IDbCommand.Parameters.Count = 0) Then
            ' The parameter name here must match @ThirdPartyBillableGUID in the WHERE clause.
            Me.cmClientSelect18.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ThirdPartyBillableGUID", DbType.Guid))
        End If

        Me.cmClientSelect18.SetParameter(0, thirdPartyBillableGUID)

        ' If ExecuteReader throws, the new connection and store stay referenced by this instance,
        ' and Dispose or the next Open releases them.
        Me.ClientSelect18 = cmClientSelect18.ExecuteReader(CommandBehavior.CloseConnection)
        Return Me.ClientSelect18
    End Function

    REM  Sets up a datareader based on the following command. The caller is responsible for all 
    REM  iteration over the datareader and closing it. The caller must also dispose the
    REM  datareader.
    Public Function OpenByFirstName(ByVal firstName As String) As IDataReader
        ' Matches FirstName exactly using SQL equality. Whether the match ignores case depends on
        ' the column's collation, not on this code.
        init_reader()
        Me.connDefault = dsDefault.GetReadWriteConnection()
        Me.cmClientSelect18 = connDefault.GetCommand("SELECT TM1.[ClientGUID], TM1.[AppointmentQtyOnLoad], TM1.[MailingList], TM1.[Deceased], TM1.[PrivacyFormSigned], TM1.[FirstName], TM1.[LastName], TM1.[DateOfBirth], TM1.[Notes], TM1.[HealthFundMemberID], TM1.[MedicareNo], TM1.[MedicareExpiry], TM1.[SMS_Reminder], TM1.[Email_Reminder], TM1.[Phone_Reminder], TM1.[ClientLastUpdated], TM1.[ClientCreated], TM1.[ClientPractitionerID], TM1.[OccupationDetails], TM1.[Gender], TM1.[ThirdPartyBillableGUID], TM1.[ClientCustomText1], TM1.[ClientCustomText2], TM1.[ClientCustomCheck1], TM1.[ClientCustomCheck2], TM1.[ClientCustomCheck3], TM1.[ClientCustomCheck4], TM1.[ClientCustomCheck5], TM1.[ClientCustomDate1], TM1.[ClientCustomDate2], TM1.[MedicareReferenceNumber], TM1.[MedicareDetailsLastVerifiedDate], TM1.[FriendlyClientID], TM1.[PreferredName], TM1.[RedFlag], TM1.[RedFlagNote], TM1.[ClientEntryTypeID], TM1.[OccupationGUID], TM1.[HealthFundGUID], TM1.[EthnicityGUID], TM1.[BenefitTypeGUID], TM1.[MaritalStatusGUID], TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, TM1.[ClientCreatedBy] AS ClientCreatedBy, TM1.[ClientTitleGUID] AS ClientTitleGUID, TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID FROM [Client] TM1 WITH (NOLOCK) WHERE TM1.[FirstName] = @FirstName ORDER BY TM1.[ClientGUID] ", False)

        If (Me.cmClientSelect18.IDbCommand.Parameters.Count = 0) Then
            ' Declared as DbType.AnsiString with size 50, a non-Unicode string, unlike the Guid
            ' and Int32 parameters of the other filters.
            Me.cmClientSelect18.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FirstName", DbType.AnsiString, 50))
        End If

        ' The argument passes through StringUtil.ObjectStringRightTrim before binding, so the
        ' value compared is that function's result rather than the raw string.
        Me.cmClientSelect18.SetParameter(0, StringUtil.ObjectStringRightTrim(firstName))

        Me.ClientSelect18 = cmClientSelect18.ExecuteReader(CommandBehavior.CloseConnection)
        Return Me.ClientSelect18
    End Function

    REM  Sets up a datareader based on the following command. The caller is responsible for all 
    REM  iteration over the datareader and closing it. The caller must also dispose the
    REM  datareader.
    Public Function OpenByLastName(ByVal lastName As String) As IDataReader
        ' Same path as OpenByFirstName, with LastName as the filter column. A caller that wants a
        ' full-name match must check FirstName (ordinal 5) on each returned row itself.
        init_reader()
        Me.connDefault = dsDefault.GetReadWriteConnection()
        Me.cmClientSelect18 = connDefault.GetCommand("SELECT TM1.[ClientGUID], TM1.[AppointmentQtyOnLoad], TM1.[MailingList], TM1.[Deceased], TM1.[PrivacyFormSigned], TM1.[FirstName], TM1.[LastName], TM1.[DateOfBirth], TM1.[Notes], TM1.[HealthFundMemberID], TM1.[MedicareNo], TM1.[MedicareExpiry], TM1.[SMS_Reminder], TM1.[Email_Reminder], TM1.[Phone_Reminder], TM1.[ClientLastUpdated], TM1.[ClientCreated], TM1.[ClientPractitionerID], TM1.[OccupationDetails], TM1.[Gender], TM1.[ThirdPartyBillableGUID], TM1.[ClientCustomText1], TM1.[ClientCustomText2], TM1.[ClientCustomCheck1], TM1.[ClientCustomCheck2], TM1.[ClientCustomCheck3], TM1.[ClientCustomCheck4], TM1.[ClientCustomCheck5], TM1.[ClientCustomDate1], TM1.[ClientCustomDate2], TM1.[MedicareReferenceNumber], TM1.[MedicareDetailsLastVerifiedDate], TM1.[FriendlyClientID], TM1.[PreferredName], TM1.[RedFlag], TM1.[RedFlagNote], TM1.[ClientEntryTypeID], TM1.[OccupationGUID], TM1.[HealthFundGUID], TM1.[EthnicityGUID], TM1.[BenefitTypeGUID], TM1.[MaritalStatusGUID], TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, TM1.[ClientCreatedBy] AS ClientCreatedBy, TM1.[ClientTitleGUID] AS ClientTitleGUID, TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID FROM [Client] TM1 WITH (NOLOCK) WHERE TM1.[LastName] = @LastName ORDER BY TM1.[ClientGUID] ", False)

        If (Me.cmClientSelect18.IDbCommand.Parameters.Count = 0) Then
            ' Same AnsiString size-50 declaration as the FirstName filter, named to match
            ' @LastName in the query.
            Me.cmClientSelect18.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LastName", DbType.AnsiString, 50))
        End If

        ' Like the FirstName filter, the value is passed through StringUtil.ObjectStringRightTrim
        ' before it is bound.
        Me.cmClientSelect18.SetParameter(0, StringUtil.ObjectStringRightTrim(lastName))

        Me.ClientSelect18 = cmClientSelect18.ExecuteReader(CommandBehavior.CloseConnection)
        Return Me.ClientSelect18
    End Function

    REM  Sets up a datareader based on the following command. The caller is responsible for all 
    REM  iteration over the datareader and closing it. The caller must also dispose the
    REM  datareader.
    Public Function OpenByEthnicityGUID(ByVal ethnicityGUID As System.Guid) As IDataReader
        ' Returns clients whose EthnicityGUID equals the argument; the value is bound below
        ' through SetParameterGuid.
        init_reader()
        Me.connDefault = dsDefault.GetReadWriteConnection()
        Me.cmClientSelect18 = connDefault.GetCommand("SELECT TM1.[ClientGUID], TM1.[AppointmentQtyOnLoad], TM1.[MailingList], TM1.[Deceased], TM1.[PrivacyFormSigned], TM1.[FirstName], TM1.[LastName], TM1.[DateOfBirth], TM1.[Notes], TM1.[HealthFundMemberID], TM1.[MedicareNo], TM1.[MedicareExpiry], TM1.[SMS_Reminder], TM1.[Email_Reminder], TM1.[Phone_Reminder], TM1.[ClientLastUpdated], TM1.[ClientCreated], TM1.[ClientPractitionerID], TM1.[OccupationDetails], TM1.[Gender], TM1.[ThirdPartyBillableGUID], TM1.[ClientCustomText1], TM1.[ClientCustomText2], TM1.[ClientCustomCheck1], TM1.[ClientCustomCheck2], TM1.[ClientCustomCheck3], TM1.[ClientCustomCheck4], TM1.[ClientCustomCheck5], TM1.[ClientCustomDate1], TM1.[ClientCustomDate2], TM1.[MedicareReferenceNumber], TM1.[MedicareDetailsLastVerifiedDate], TM1.[FriendlyClientID], TM1.[PreferredName], TM1.[RedFlag], TM1.[RedFlagNote], TM1.[ClientEntryTypeID], TM1.[OccupationGUID], TM1.[HealthFundGUID], TM1.[EthnicityGUID], TM1.[BenefitTypeGUID], TM1.[MaritalStatusGUID], TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, TM1.[ClientCreatedBy] AS ClientCreatedBy, TM1.[ClientTitleGUID] AS ClientTitleGUID, TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID FROM [Client] TM1 WITH (NOLOCK) WHERE TM1.[EthnicityGUID] = @EthnicityGUID ORDER BY TM1.[ClientGUID] ", False)

        If (Me.cmClientSelect18.IDbCommand.Parameters.Count = 0) Then
            Me.cmClientSelect18.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@EthnicityGUID", DbType.Guid))
        End If

        Me.cmClientSelect18.SetParameterGuid(0, ethnicityGUID)

        Me.ClientSelect18 = cmClientSelect18.ExecuteReader(CommandBehavior.CloseConnection)
        Return Me.ClientSelect18
    End Function

    REM  Sets up a datareader based on the following command. The caller is responsible for all 
    REM  iteration over the datareader and closing it. The caller must also dispose the
    REM  datareader.
    Public Function OpenByHealthFundGUID(ByVal healthFundGUID As System.Guid) As IDataReader
        ' Filters on HealthFundGUID only; the HealthFundMemberID column is returned but plays no
        ' part in the match.
        init_reader()
        Me.connDefault = dsDefault.GetReadWriteConnection()
        Me.cmClientSelect18 = connDefault.GetCommand("SELECT TM1.[ClientGUID], TM1.[AppointmentQtyOnLoad], TM1.[MailingList], TM1.[Deceased], TM1.[PrivacyFormSigned], TM1.[FirstName], TM1.[LastName], TM1.[DateOfBirth], TM1.[Notes], TM1.[HealthFundMemberID], TM1.[MedicareNo], TM1.[MedicareExpiry], TM1.[SMS_Reminder], TM1.[Email_Reminder], TM1.[Phone_Reminder], TM1.[ClientLastUpdated], TM1.[ClientCreated], TM1.[ClientPractitionerID], TM1.[OccupationDetails], TM1.[Gender], TM1.[ThirdPartyBillableGUID], TM1.[ClientCustomText1], TM1.[ClientCustomText2], TM1.[ClientCustomCheck1], TM1.[ClientCustomCheck2], TM1.[ClientCustomCheck3], TM1.[ClientCustomCheck4], TM1.[ClientCustomCheck5], TM1.[ClientCustomDate1], TM1.[ClientCustomDate2], TM1.[MedicareReferenceNumber], TM1.[MedicareDetailsLastVerifiedDate], TM1.[FriendlyClientID], TM1.[PreferredName], TM1.[RedFlag], TM1.[RedFlagNote], TM1.[ClientEntryTypeID], TM1.[OccupationGUID], TM1.[HealthFundGUID], TM1.[EthnicityGUID], TM1.[BenefitTypeGUID], TM1.[MaritalStatusGUID], TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, TM1.[ClientCreatedBy] AS ClientCreatedBy, TM1.[ClientTitleGUID] AS ClientTitleGUID, TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID FROM [Client] TM1 WITH (NOLOCK) WHERE TM1.[HealthFundGUID] = @HealthFundGUID ORDER BY TM1.[ClientGUID] ", False)

        If (Me.cmClientSelect18.IDbCommand.Parameters.Count = 0) Then
            Me.cmClientSelect18.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@HealthFundGUID", DbType.Guid))
        End If

        Me.cmClientSelect18.SetParameterGuid(0, healthFundGUID)

        Me.ClientSelect18 = cmClientSelect18.ExecuteReader(CommandBehavior.CloseConnection)
        Return Me.ClientSelect18
    End Function

    REM  Sets up a datareader based on the following command. The caller is responsible for all 
    REM  iteration over the datareader and closing it. The caller must also dispose the
    REM  datareader.
    Public Function OpenByPreferredPaymentTypeGUID(ByVal preferredPaymentTypeGUID As System.Guid) As IDataReader
        ' Returns clients whose PreferredPaymentTypeGUID equals the argument. That column comes
        ' last in the select list, at ordinal 45.
        init_reader()
        Me.connDefault = dsDefault.GetReadWriteConnection()
        Me.cmClientSelect18 = connDefault.GetCommand("SELECT TM1.[ClientGUID], TM1.[AppointmentQtyOnLoad], TM1.[MailingList], TM1.[Deceased], TM1.[PrivacyFormSigned], TM1.[FirstName], TM1.[LastName], TM1.[DateOfBirth], TM1.[Notes], TM1.[HealthFundMemberID], TM1.[MedicareNo], TM1.[MedicareExpiry], TM1.[SMS_Reminder], TM1.[Email_Reminder], TM1.[Phone_Reminder], TM1.[ClientLastUpdated], TM1.[ClientCreated], TM1.[ClientPractitionerID], TM1.[OccupationDetails], TM1.[Gender], TM1.[ThirdPartyBillableGUID], TM1.[ClientCustomText1], TM1.[ClientCustomText2], TM1.[ClientCustomCheck1], TM1.[ClientCustomCheck2], TM1.[ClientCustomCheck3], TM1.[ClientCustomCheck4], TM1.[ClientCustomCheck5], TM1.[ClientCustomDate1], TM1.[ClientCustomDate2], TM1.[MedicareReferenceNumber], TM1.[MedicareDetailsLastVerifiedDate], TM1.[FriendlyClientID], TM1.[PreferredName], TM1.[RedFlag], TM1.[RedFlagNote], TM1.[ClientEntryTypeID], TM1.[OccupationGUID], TM1.[HealthFundGUID], TM1.[EthnicityGUID], TM1.[BenefitTypeGUID], TM1.[MaritalStatusGUID], TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, TM1.[ClientCreatedBy] AS ClientCreatedBy, TM1.[ClientTitleGUID] AS ClientTitleGUID, TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID FROM [Client] TM1 WITH (NOLOCK) WHERE TM1.[PreferredPaymentTypeGUID] = @PreferredPaymentTypeGUID ORDER BY TM1.[ClientGUID] ", False)

        If (Me.cmClientSelect18.IDbCommand.Parameters.Count = 0) Then
            Me.cmClientSelect18.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PreferredPaymentTypeGUID", DbType.Guid))
        End If

        ' Binds the GUID at index 0 through SetParameter.
        Me.cmClientSelect18.SetParameter(0, preferredPaymentTypeGUID)

        Me.ClientSelect18 = cmClientSelect18.ExecuteReader(CommandBehavior.CloseConnection)
        Return Me.ClientSelect18
    End Function

    REM  Sets up a datareader based on the following command. The caller is responsible for all 
    REM  iteration over the datareader and closing it. The caller must also dispose the
    REM  datareader.
    Public Function OpenByOccupationGUID(ByVal occupationGUID As System.Guid) As IDataReader
        ' Filters on OccupationGUID only; the OccupationDetails column (ordinal 18) is returned
        ' but plays no part in the match.
        init_reader()
        Me.connDefault = dsDefault.GetReadWriteConnection()
        Me.cmClientSelect18 = connDefault.GetCommand("SELECT TM1.[ClientGUID], TM1.[AppointmentQtyOnLoad], TM1.[MailingList], TM1.[Deceased], TM1.[PrivacyFormSigned], TM1.[FirstName], TM1.[LastName], TM1.[DateOfBirth], TM1.[Notes], TM1.[HealthFundMemberID], TM1.[MedicareNo], TM1.[MedicareExpiry], TM1.[SMS_Reminder], TM1.[Email_Reminder], TM1.[Phone_Reminder], TM1.[ClientLastUpdated], TM1.[ClientCreated], TM1.[ClientPractitionerID], TM1.[OccupationDetails], TM1.[Gender], TM1.[ThirdPartyBillableGUID], TM1.[ClientCustomText1], TM1.[ClientCustomText2], TM1.[ClientCustomCheck1], TM1.[ClientCustomCheck2], TM1.[ClientCustomCheck3], TM1.[ClientCustomCheck4], TM1.[ClientCustomCheck5], TM1.[ClientCustomDate1], TM1.[ClientCustomDate2], TM1.[MedicareReferenceNumber], TM1.[MedicareDetailsLastVerifiedDate], TM1.[FriendlyClientID], TM1.[PreferredName], TM1.[RedFlag], TM1.[RedFlagNote], TM1.[ClientEntryTypeID], TM1.[OccupationGUID], TM1.[HealthFundGUID], TM1.[EthnicityGUID], TM1.[BenefitTypeGUID], TM1.[MaritalStatusGUID], TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, TM1.[ClientCreatedBy] AS ClientCreatedBy, TM1.[ClientTitleGUID] AS ClientTitleGUID, TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID FROM [Client] TM1 WITH (NOLOCK) WHERE TM1.[OccupationGUID] = @OccupationGUID ORDER BY TM1.[ClientGUID] ", False)

        If (Me.cmClientSelect18.IDbCommand.Parameters.Count = 0) Then
            Me.cmClientSelect18.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@OccupationGUID", DbType.Guid))
        End If

        Me.cmClientSelect18.SetParameterGuid(0, occupationGUID)

        Me.ClientSelect18 = cmClientSelect18.ExecuteReader(CommandBehavior.CloseConnection)
        Return Me.ClientSelect18
    End Function

    REM  Sets up a datareader based on the following command. The caller is responsible for all 
    REM  iteration over the datareader and closing it. The caller must also dispose the
    REM  datareader.
    Public Function OpenByClientTitleGUID(ByVal clientTitleGUID As System.Guid) As IDataReader
        ' Returns clients whose ClientTitleGUID equals the argument; that column is read back at
        ' ordinal 44 under the alias ClientTitleGUID.
        init_reader()
        Me.connDefault = dsDefault.GetReadWriteConnection()
        Me.cmClientSelect18 = connDefault.GetCommand("SELECT TM1.[ClientGUID], TM1.[AppointmentQtyOnLoad], TM1.[MailingList], TM1.[Deceased], TM1.[PrivacyFormSigned], TM1.[FirstName], TM1.[LastName], TM1.[DateOfBirth], TM1.[Notes], TM1.[HealthFundMemberID], TM1.[MedicareNo], TM1.[MedicareExpiry], TM1.[SMS_Reminder], TM1.[Email_Reminder], TM1.[Phone_Reminder], TM1.[ClientLastUpdated], TM1.[ClientCreated], TM1.[ClientPractitionerID], TM1.[OccupationDetails], TM1.[Gender], TM1.[ThirdPartyBillableGUID], TM1.[ClientCustomText1], TM1.[ClientCustomText2], TM1.[ClientCustomCheck1], TM1.[ClientCustomCheck2], TM1.[ClientCustomCheck3], TM1.[ClientCustomCheck4], TM1.[ClientCustomCheck5], TM1.[ClientCustomDate1], TM1.[ClientCustomDate2], TM1.[MedicareReferenceNumber], TM1.[MedicareDetailsLastVerifiedDate], TM1.[FriendlyClientID], TM1.[PreferredName], TM1.[RedFlag], TM1.[RedFlagNote], TM1.[ClientEntryTypeID], TM1.[OccupationGUID], TM1.[HealthFundGUID], TM1.[EthnicityGUID], TM1.[BenefitTypeGUID], TM1.[MaritalStatusGUID], TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, TM1.[ClientCreatedBy] AS ClientCreatedBy, TM1.[ClientTitleGUID] AS ClientTitleGUID, TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID FROM [Client] TM1 WITH (NOLOCK) WHERE TM1.[ClientTitleGUID] = @ClientTitleGUID ORDER BY TM1.[ClientGUID] ", False)

        If (Me.cmClientSelect18.IDbCommand.Parameters.Count = 0) Then
            Me.cmClientSelect18.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientTitleGUID", DbType.Guid))
        End If

        Me.cmClientSelect18.SetParameter(0, clientTitleGUID)

        Me.ClientSelect18 = cmClientSelect18.ExecuteReader(CommandBehavior.CloseConnection)
        Return Me.ClientSelect18
    End Function

    REM  Sets up a datareader based on the following command. The caller is responsible for all 
    REM  iteration over the datareader and closing it. The caller must also dispose the
    REM  datareader.
    Public Function OpenByClientEntryTypeID(ByVal clientEntryTypeID As Integer) As IDataReader
        ' Integer filter. For example, OpenByClientEntryTypeID(3) binds 3 as a DbType.Int32
        ' parameter and returns every client whose ClientEntryTypeID is 3, in ClientGUID order.
        init_reader()
        Me.connDefault = dsDefault.GetReadWriteConnection()
        Me.cmClientSelect18 = connDefault.GetCommand("SELECT TM1.[ClientGUID], TM1.[AppointmentQtyOnLoad], TM1.[MailingList], TM1.[Deceased], TM1.[PrivacyFormSigned], TM1.[FirstName], TM1.[LastName], TM1.[DateOfBirth], TM1.[Notes], TM1.[HealthFundMemberID], TM1.[MedicareNo], TM1.[MedicareExpiry], TM1.[SMS_Reminder], TM1.[Email_Reminder], TM1.[Phone_Reminder], TM1.[ClientLastUpdated], TM1.[ClientCreated], TM1.[ClientPractitionerID], TM1.[OccupationDetails], TM1.[Gender], TM1.[ThirdPartyBillableGUID], TM1.[ClientCustomText1], TM1.[ClientCustomText2], TM1.[ClientCustomCheck1], TM1.[ClientCustomCheck2], TM1.[ClientCustomCheck3], TM1.[ClientCustomCheck4], TM1.[ClientCustomCheck5], TM1.[ClientCustomDate1], TM1.[ClientCustomDate2], TM1.[MedicareReferenceNumber], TM1.[MedicareDetailsLastVerifiedDate], TM1.[FriendlyClientID], TM1.[PreferredName], TM1.[RedFlag], TM1.[RedFlagNote], TM1.[ClientEntryTypeID], TM1.[OccupationGUID], TM1.[HealthFundGUID], TM1.[EthnicityGUID], TM1.[BenefitTypeGUID], TM1.[MaritalStatusGUID], TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, TM1.[ClientCreatedBy] AS ClientCreatedBy, TM1.[ClientTitleGUID] AS ClientTitleGUID, TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID FROM [Client] TM1 WITH (NOLOCK) WHERE TM1.[ClientEntryTypeID] = @ClientEntryTypeID ORDER BY TM1.[ClientGUID] ", False)

        If (Me.cmClientSelect18.IDbCommand.Parameters.Count = 0) Then
            ' Int32 matches the Integer argument, so the value is bound without any conversion.
            Me.cmClientSelect18.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientEntryTypeID", DbType.Int32))
        End If

        Me.cmClientSelect18.SetParameter(0, clientEntryTypeID)

        Me.ClientSelect18 = cmClientSelect18.ExecuteReader(CommandBehavior.CloseConnection)
        Return Me.ClientSelect18
    End Function

    REM  Sets up a datareader based on the following command. The caller is responsible for all 
    REM  iteration over the datareader and closing it. The caller must also dispose the
    REM  datareader.
    Public Function OpenByClientCreatedBy(ByVal clientCreatedBy As Integer) As IDataReader
        ' Returns clients whose ClientCreatedBy equals the Integer argument; that column is read
        ' back at ordinal 43.
        init_reader()
        Me.connDefault = dsDefault.GetReadWriteConnection()
        Me.cmClientSelect18 = connDefault.GetCommand("SELECT TM1.[ClientGUID], TM1.[AppointmentQtyOnLoad], TM1.[MailingList], TM1.[Deceased], TM1.[PrivacyFormSigned], TM1.[FirstName], TM1.[LastName], TM1.[DateOfBirth], TM1.[Notes], TM1.[HealthFundMemberID], TM1.[MedicareNo], TM1.[MedicareExpiry], TM1.[SMS_Reminder], TM1.[Email_Reminder], TM1.[Phone_Reminder], TM1.[ClientLastUpdated], TM1.[ClientCreated], TM1.[ClientPractitionerID], TM1.[OccupationDetails], TM1.[Gender], TM1.[ThirdPartyBillableGUID], TM1.[ClientCustomText1], TM1.[ClientCustomText2], TM1.[ClientCustomCheck1], TM1.[ClientCustomCheck2], TM1.[ClientCustomCheck3], TM1.[ClientCustomCheck4], TM1.[ClientCustomCheck5], TM1.[ClientCustomDate1], TM1.[ClientCustomDate2], TM1.[MedicareReferenceNumber], TM1.[MedicareDetailsLastVerifiedDate], TM1.[FriendlyClientID], TM1.[PreferredName], TM1.[RedFlag], TM1.[RedFlagNote], TM1.[ClientEntryTypeID], TM1.[OccupationGUID], TM1.[HealthFundGUID], TM1.[EthnicityGUID], TM1.[BenefitTypeGUID], TM1.[MaritalStatusGUID], TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, TM1.[ClientCreatedBy] AS ClientCreatedBy, TM1.[ClientTitleGUID] AS ClientTitleGUID, TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID FROM [Client] TM1 WITH (NOLOCK) WHERE TM1.[ClientCreatedBy] = @ClientCreatedBy ORDER BY TM1.[ClientGUID] ", False)

        If (Me.cmClientSelect18.IDbCommand.Parameters.Count = 0) Then
            Me.cmClientSelect18.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientCreatedBy", DbType.Int32))
        End If

        Me.cmClientSelect18.SetParameter(0, clientCreatedBy)

        Me.ClientSelect18 = cmClientSelect18.ExecuteReader(CommandBehavior.CloseConnection)
        Return Me.ClientSelect18
    End Function

    REM  Sets up a datareader based on the following command. The caller is responsible for all 
    REM  iteration over the datareader and closing it. The caller must also dispose the
    REM  datareader.
    Public Function OpenByClientLastUpdatedBy(ByVal clientLastUpdatedBy As Integer) As IDataReader
        ' Returns clients whose ClientLastUpdatedBy equals the Integer argument; that column is
        ' read back at ordinal 42.
        init_reader()
        Me.connDefault = dsDefault.GetReadWriteConnection()
        Me.cmClientSelect18 = connDefault.GetCommand("SELECT TM1.[ClientGUID], TM1.[AppointmentQtyOnLoad], TM1.[MailingList], TM1.[Deceased], TM1.[PrivacyFormSigned], TM1.[FirstName], TM1.[LastName], TM1.[DateOfBirth], TM1.[Notes], TM1.[HealthFundMemberID], TM1.[MedicareNo], TM1.[MedicareExpiry], TM1.[SMS_Reminder], TM1.[Email_Reminder], TM1.[Phone_Reminder], TM1.[ClientLastUpdated], TM1.[ClientCreated], TM1.[ClientPractitionerID], TM1.[OccupationDetails], TM1.[Gender], TM1.[ThirdPartyBillableGUID], TM1.[ClientCustomText1], TM1.[ClientCustomText2], TM1.[ClientCustomCheck1], TM1.[ClientCustomCheck2], TM1.[ClientCustomCheck3], TM1.[ClientCustomCheck4], TM1.[ClientCustomCheck5], TM1.[ClientCustomDate1], TM1.[ClientCustomDate2], TM1.[MedicareReferenceNumber], TM1.[MedicareDetailsLastVerifiedDate], TM1.[FriendlyClientID], TM1.[PreferredName], TM1.[RedFlag], TM1.[RedFlagNote], TM1.[ClientEntryTypeID], TM1.[OccupationGUID], TM1.[HealthFundGUID], TM1.[EthnicityGUID], TM1.[BenefitTypeGUID], TM1.[MaritalStatusGUID], TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, TM1.[ClientCreatedBy] AS ClientCreatedBy, TM1.[ClientTitleGUID] AS ClientTitleGUID, TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID FROM [Client] TM1 WITH (NOLOCK) WHERE TM1.[ClientLastUpdatedBy] = @ClientLastUpdatedBy ORDER BY TM1.[ClientGUID] ", False)

        If (Me.cmClientSelect18.IDbCommand.Parameters.Count = 0) Then
            Me.cmClientSelect18.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientLastUpdatedBy", DbType.Int32))
        End If

        Me.cmClientSelect18.SetParameter(0, clientLastUpdatedBy)

        Me.ClientSelect18 = cmClientSelect18.ExecuteReader(CommandBehavior.CloseConnection)
        Return Me.ClientSelect18
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Returns at once on a second call. Close followed by Dispose, or a Using block around an
        ' instance already closed, therefore releases nothing twice.
        If Me.m_Disposed Then
            Exit Sub
        End If
        ' Set before any release step, so if closing the reader or connection throws, later
        ' Dispose calls still stop at the guard instead of retrying.
        Me.m_Disposed = True

        ' The nested Try/Finally blocks keep the order reader, connection, store and make each
        ' later step run even when an earlier Close throws. The exception itself still reaches the
        ' caller.
        Try
            ' The reader is closed first to release its hold on the connection. Because it was
            ' opened with CommandBehavior.CloseConnection, this may already close the connection.
            If Me.ClientSelect18 IsNot Nothing Then Me.ClientSelect18.Close()
        Finally
            Try
                ' Closes connDefault explicitly as well, which covers the case where ExecuteReader
                ' threw and no reader holds the connection.
                If Me.connDefault IsNot Nothing Then Me.connDefault.Close()
            Finally
                ' Runs last, after the reader and connection are closed, so the store is disposed
                ' only once nothing drawn from it is still in use.
                Me.Cleanup()
            End Try
        End Try
    End Sub

    REM  Provide Close wrapper since Microsoft DataReaders implement
    REM  Close rather than Dispose.
    Public Sub Close()
        ' Forwards to Dispose, so Close and Dispose are interchangeable and share the m_Disposed
        ' guard.
        Me.Dispose()
    End Sub

    Protected Sub Cleanup()
        ' Disposes the store but keeps the reference, which init_reader later sees as non-Nothing
        ' and treats as an earlier set.
        If Me.dsDefault IsNot Nothing Then Me.dsDefault.Dispose()
    End Sub

    Private Sub Initialize()
        ' Clears the guard so that the next Dispose will release the set that the coming Open
        ' creates.
        Me.m_Disposed = False
        Me.scmdbuf = ""
    End Sub

End Class

End Namespace
