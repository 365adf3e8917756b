' Selects Client rows left-joined to Titles and hands the open result to the caller as an
' IDataReader. The public Open methods differ only in their WHERE clause and in how they bind its
' single value: no filter, a Guid column, a right-trimmed string column, or an Int32 column. Each
' one runs the same path: init_reader releases what the previous call left in the shared fields,
' then a connection is taken from the new store, the command is built, the value is bound at index
' 0 and the query runs. Because the store, connection, command and reader sit in instance fields,
' an instance serves one reader at a time, and the m_Disposed flag makes release happen once for
' each reader opened.
Option Strict On
Option Explicit On

#Const BIGFILES = 1
#Const STRICTNULL = 1

#Const MP_TRUNCATE_CHAR = 0

Imports Deklarit.Data
Imports Deklarit.Utils

Namespace MPBF.SQL
''' <summary>
''' Gives forward-only access to Client rows, each joined to its title. Each Open method creates its
''' own store, connection and command, then returns a live IDataReader. The caller reads the rows
''' and then calls Dispose or Close on this object, which releases the reader, the connection and
''' the store in that order.
''' </summary>
Public Class ClientDetailsDataReader
    Implements IDisposable

    Private scmdbuf As String

    ''' <summary>
    ''' True once Dispose has run for the current reader, so repeated Dispose or Close calls are
    ''' ignored until the next Open call.
    ''' </summary>
    Private m_Disposed As Boolean

    ''' <summary>
    ''' Replaced by each Open call and disposed in Cleanup.
    ''' </summary>
    Private dsDefault As DataStore
    ''' <summary>
    ''' Connection for the current reader; Dispose closes it.
    ''' </summary>
    Private connDefault As ReadWriteConnection

    ''' <summary>
    ''' Rebuilt by each Open method with that method's SQL text and single parameter.
    ''' </summary>
    Private cmClientSelect18 As ReadWriteCommand
    ''' <summary>
    ''' The reader handed to the caller; Dispose closes it.
    ''' </summary>
    Private ClientSelect18 As IDataReader

    ''' <summary>
    ''' Makes no connection; each Open method sets up its own store when called.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Every Open method calls this, so each call builds a new DataStore. The reader, connection
    ''' and store from an earlier Open call are released first, so Dispose releases the latest set.
    ''' </summary>
    Private Sub init_reader()
        ' On the first Open call dsDefault is Nothing and this step is skipped. On later calls it
        ' runs Dispose, which closes the previous reader and connection and disposes the previous
        ' store if the caller has not already done so. Cleanup leaves dsDefault set, so after a
        ' caller's own Close this line still calls Dispose, and the True flag makes that call
        ' return at once.
        If dsDefault IsNot Nothing Then Dispose()
        ' Runs after Dispose, not before it. Clearing the flag first would make Dispose act on a
        ' reader and store the caller had already closed, closing and disposing them a second
        ' time.
        Initialize()

        ' The store is where the connection in the next step comes from, and Cleanup disposes it.
        ' Configuration.ConnectionString and DeklaritTransaction.TransactionSlotName are read
        ' again on every Open call. The SQL Server handler and the System.Data.SqlClient provider
        ' name set the database type the commands run against.
        dsDefault = New DataStore(New SqlServer2005Handler(), _
                                  "System.Data.SqlClient", _
                                  Configuration.ConnectionString, _
                                  DeklaritTransaction.TransactionSlotName)

        ' Initialize has already cleared the flag. Together they leave it False, so Dispose does
        ' its work once for each reader opened, even on an instance that was disposed before.
        m_Disposed = False
    End Sub

    ''' <summary>
    ''' Returns every client with their title, in ClientGUID order. The call needs a matching
    ''' Dispose or Close on this instance.
    ''' </summary>
    Public Function Open() As IDataReader
        ' Must run first: it releases the set left by an earlier Open call and creates the store
        ' that the connection on the next line is taken from.
        init_reader()

        ' The connection comes from the store just built, so it belongs to this reader's set. If
        ' building the command or executing it throws, the connection stays in connDefault with
        ' the flag False, so a later Dispose or Close on this instance still closes it and
        ' disposes the store.
        connDefault = dsDefault.GetReadWriteConnection()

        ' The LEFT JOIN keeps a client whose ClientTitleGUID is null or matches no Titles row;
        ' ClientTitle is null for that client. WITH (NOLOCK) reads without shared locks, so rows
        ' can reflect changes other sessions have not committed. Every Open method selects the
        ' same columns in the same order, so keep the lists in step and each method returns the
        ' same row shape.
        cmClientSelect18 = connDefault.GetCommand( _
         "SELECT TM1.[ClientGUID], " & _
                "TM1.[MailingList], " & _
                "TM1.[Deceased], " & _
                "TM1.[PrivacyFormSigned], " & _
                "TM1.[AppointmentQtyOnLoad], " & _
                "TM1.[FriendlyClientID], " & _
                "TM1.[FirstName], " & _
                "TM1.[LastName], " & _
                "TM1.[PreferredName], " & _
                "TM1.[DateOfBirth], " & _
                "TM1.[Notes], " & _
                "TM1.[HealthFundMemberID], " & _
                "TM1.[MedicareNo], " & _
                "TM1.[MedicareExpiry], " & _
                "TM1.[SMS_Reminder], " & _
                "TM1.[Email_Reminder], " & _
                "TM1.[Phone_Reminder], " & _
                "T2.[Title] AS ClientTitle, " & _
                "TM1.[ClientLastUpdated], " & _
                "TM1.[ClientCreated], " & _
                "TM1.[ClientPractitionerID], " & _
                "TM1.[OccupationDetails], " & _
                "TM1.[Gender], " & _
                "TM1.[ThirdPartyBillableGUID], " & _
                "TM1.[ClientCustomText1], " & _
                "TM1.[ClientCustomText2], " & _
                "TM1.[ClientCustomCheck1], " & _
                "TM1.[ClientCustomCheck2], " & _
                "TM1.[ClientCustomCheck3], " & _
                "TM1.[ClientCustomCheck4], " & _
                "TM1.[ClientCustomCheck5], " & _
                "TM1.[ClientCustomDate1], " & _
                "TM1.[ClientCustomDate2], " & _
                "TM1.[MedicareReferenceNumber], " & _
                "TM1.[MedicareDetailsLastVerifiedDate], " & _
                "TM1.[RedFlag], " & _
                "TM1.[RedFlagNote], " & _
                "TM1.[ClientEntryTypeID], " & _
                "TM1.[OccupationGUID], " & _
                "TM1.[HealthFundGUID], " & _
                "TM1.[EthnicityGUID], " & _
                "TM1.[BenefitTypeGUID], " & _
                "TM1.[MaritalStatusGUID], " & _
                "TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, " & _
                "TM1.[ClientCreatedBy] AS ClientCreatedBy, " & _
                "TM1.[ClientTitleGUID] AS ClientTitleGUID, " & _
                "TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID " & _
           "FROM (" & _
                  "[Client] TM1 WITH (NOLOCK) " & _
                  "LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID]) " & _
          "ORDER BY TM1.[ClientGUID] ", False)

        ' CloseConnection ties the connection to the reader: closing the returned reader also
        ' closes the connection.
        ClientSelect18 = _
         cmClientSelect18.ExecuteReader(CommandBehavior.CloseConnection)

        ' The caller gets the same reader object this instance holds. Closing it directly and then
        ' disposing this instance both act on that one reader.
        Return ClientSelect18
    End Function

    ''' <summary>
    ''' Returns the clients whose ClientGUID equals clientGUID, in ClientGUID order, with the same
    ''' columns as Open.
    ''' </summary>
    Public Function OpenByClientGUID(ByVal clientGUID As Guid) As IDataReader
        ' After this call, a reader the caller got from an earlier Open on this instance is
        ' closed, unless the caller had already disposed this instance. It then builds a new
        ' store.
        init_reader()

        ' Each call takes its own connection from the fresh store, and
        ' CommandBehavior.CloseConnection ties that connection to the reader.
        connDefault = dsDefault.GetReadWriteConnection()

        ' The select list and join are the same as in Open, with one WHERE term added. Every row
        ' returned has the ClientGUID passed in, so the ORDER BY on that column sets no visible
        ' order among them.
        cmClientSelect18 = connDefault.GetCommand( _
         "SELECT TM1.[ClientGUID], " & _
                "TM1.[MailingList], " & _
                "TM1.[Deceased], " & _
                "TM1.[PrivacyFormSigned], " & _
                "TM1.[AppointmentQtyOnLoad], " & _
                "TM1.[FriendlyClientID], " & _
                "TM1.[FirstName], " & _
                "TM1.[LastName], " & _
                "TM1.[PreferredName], " & _
                "TM1.[DateOfBirth], " & _
                "TM1.[Notes], " & _
                "TM1.[HealthFundMemberID], " & _
                "TM1.[MedicareNo], " & _
                "TM1.[MedicareExpiry], " & _
                "TM1.[SMS_Reminder], " & _
                "TM1.[Email_Reminder], " & _
                "TM1.[Phone_Reminder], " & _
                "T2.[Title] AS ClientTitle, " & _
                "TM1.[ClientLastUpdated], " & _
                "TM1.[ClientCreated], " & _
                "TM1.[ClientPractitionerID], " & _
                "TM1.[OccupationDetails], " & _
                "TM1.[Gender], " & _
                "TM1.[ThirdPartyBillableGUID], " & _
                "TM1.[ClientCustomText1], " & _
                "TM1.[ClientCustomText2], " & _
                "TM1.[ClientCustomCheck1], " & _
                "TM1.[ClientCustomCheck2], " & _
                "TM1.[ClientCustomCheck3], " & _
                "TM1.[ClientCustomCheck4], " & _
                "TM1.[ClientCustomCheck5], " & _
                "TM1.[ClientCustomDate1], " & _
                "TM1.[ClientCustomDate2], " & _
                "TM1.[MedicareReferenceNumber], " & _
                "TM1.[MedicareDetailsLastVerifiedDate], " & _
                "TM1.[RedFlag], " & _
                "TM1.[RedFlagNote], " & _
                "TM1.[ClientEntryTypeID], " & _
                "TM1.[OccupationGUID], " & _
                "TM1.[HealthFundGUID], " & _
                "TM1.[EthnicityGUID], " & _
                "TM1.[BenefitTypeGUID], " & _
                "TM1.[MaritalStatusGUID], " & _
                "TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, " & _
                "TM1.[ClientCreatedBy] AS ClientCreatedBy, " & _
                "TM1.[ClientTitleGUID] AS ClientTitleGUID, " & _
                "TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID " & _
           "FROM (" & _
                  "[Client] TM1 WITH (NOLOCK) " & _
                  "LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID]) " & _
          "WHERE TM1.[ClientGUID] = @ClientGUID " & _
          "ORDER BY TM1.[ClientGUID] ", False)

        ' The parameter is added only when the command has none. @ClientGUID is then the only
        ' parameter and sits at index 0, which the next line relies on.
        If cmClientSelect18.IDbCommand.Parameters.Count = 0 Then
            ' Typed DbType.Guid to match the method's Guid argument. Its name has to match the
            ' @ClientGUID placeholder in the WHERE text, or the statement refers to a variable the
            ' command never declares.
            cmClientSelect18.IDbCommand.Parameters.Add( _
             dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
        End If

        ' Index 0 must match the position of @ClientGUID added above.
        cmClientSelect18.SetParameterGuid(0, clientGUID)

        ' If execution throws, the connection stays assigned to connDefault and the flag stays
        ' False, so a later Dispose or Close still releases the connection and the store. On
        ' success, the caller's Close on the reader also closes the connection.
        ClientSelect18 = _
         cmClientSelect18.ExecuteReader(CommandBehavior.CloseConnection)

        ' The reader stays usable only until this instance is disposed or closed, or another Open
        ' method is called on it, because each of these closes ClientSelect18.
        Return ClientSelect18
    End Function

    ''' <summary>
    ''' Returns the clients whose MaritalStatusGUID equals maritalStatusGUID, in ClientGUID order.
    ''' </summary>
    Public Function OpenByMaritalStatusGUID(ByVal maritalStatusGUID As Guid) As IDataReader
        ' Must come first: it closes any reader this instance returned earlier and creates the
        ' store that the next line draws from.
        init_reader()

        ' The fields overwritten here were already released by init_reader, so the earlier
        ' connection is not left open without a field that refers to it.
        connDefault = dsDefault.GetReadWriteConnection()

        ' Only the WHERE column differs from Open. A client whose MaritalStatusGUID is NULL never
        ' satisfies the equality under standard SQL null comparison, and a Guid argument cannot be
        ' Nothing, so this method cannot return clients that have no marital status.
        cmClientSelect18 = connDefault.GetCommand( _
         "SELECT TM1.[ClientGUID], " & _
                "TM1.[MailingList], " & _
                "TM1.[Deceased], " & _
                "TM1.[PrivacyFormSigned], " & _
                "TM1.[AppointmentQtyOnLoad], " & _
                "TM1.[FriendlyClientID], " & _
                "TM1.[FirstName], " & _
                "TM1.[LastName], " & _
                "TM1.[PreferredName], " & _
                "TM1.[DateOfBirth], " & _
                "TM1.[Notes], " & _
                "TM1.[HealthFundMemberID], " & _
                "TM1.[MedicareNo], " & _
                "TM1.[MedicareExpiry], " & _
                "TM1.[SMS_Reminder], " & _
                "TM1.[Email_Reminder], " & _
                "TM1.[Phone_Reminder], " & _
                "T2.[Title] AS ClientTitle, " & _
                "TM1.[ClientLastUpdated], " & _
                "TM1.[ClientCreated], " & _
                "TM1.[ClientPractitionerID], " & _
                "TM1.[OccupationDetails], " & _
                "TM1.[Gender], " & _
                "TM1.[ThirdPartyBillableGUID], " & _
                "TM1.[ClientCustomText1], " & _
                "TM1.[ClientCustomText2], " & _
                "TM1.[ClientCustomCheck1], " & _
                "TM1.[ClientCustomCheck2], " & _
                "TM1.[ClientCustomCheck3], " & _
                "TM1.[ClientCustomCheck4], " & _
                "TM1.[ClientCustomCheck5], " & _
                "TM1.[ClientCustomDate1], " & _
                "TM1.[ClientCustomDate2], " & _
                "TM1.[MedicareReferenceNumber], " & _
                "TM1.[MedicareDetailsLastVerifiedDate], " & _
                "TM1.[RedFlag], " & _
                "TM1.[RedFlagNote], " & _
                "TM1.[ClientEntryTypeID], " & _
                "TM1.[OccupationGUID], " & _
                "TM1.[HealthFundGUID], " & _
                "TM1.[EthnicityGUID], " & _
                "TM1.[BenefitTypeGUID], " & _
                "TM1.[MaritalStatusGUID], " & _
                "TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, " & _
                "TM1.[ClientCreatedBy] AS ClientCreatedBy, " & _
                "TM1.[ClientTitleGUID] AS ClientTitleGUID, " & _
                "TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID " & _
           "FROM (" & _
                  "[Client] TM1 WITH (NOLOCK) " & _
                  "LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID]) " & _
          "WHERE TM1.[MaritalStatusGUID] = @MaritalStatusGUID " & _
          "ORDER BY TM1.[ClientGUID] ", False)

        ' Added only to a command with no parameters, so @MaritalStatusGUID is the single
        ' parameter at index 0.
        If cmClientSelect18.IDbCommand.Parameters.Count = 0 Then
            ' Typed DbType.Guid. The name must match @MaritalStatusGUID in the WHERE text.
            cmClientSelect18.IDbCommand.Parameters.Add( _
             dsDefault.GetDbParameter("@MaritalStatusGUID", DbType.Guid))
        End If

        ' Binds the argument to the one parameter the command carries. Passing a GUID that is
        ' stored on three clients returns those three rows, sorted by their ClientGUID values.
        cmClientSelect18.SetParameterGuid(0, maritalStatusGUID)

        ' Closing the reader alone also closes the connection, but the store is disposed only by
        ' this instance's Dispose or Close or by the next Open call.
        ClientSelect18 = _
         cmClientSelect18.ExecuteReader(CommandBehavior.CloseConnection)

        ' Returns the object held in ClientSelect18, so the caller and this instance share one
        ' reader. The caller's Close, this instance's Dispose or Close, or the next Open call can
        ' each close it.
        Return ClientSelect18
    End Function

    ''' <summary>
    ''' Returns the clients whose BenefitTypeGUID equals benefitTypeGUID, in ClientGUID order.
    ''' </summary>
    Public Function OpenByBenefitTypeGUID(ByVal benefitTypeGUID As Guid) As IDataReader
        ' Releases the previous set and creates the store, in that order, before anything new is
        ' assigned to connDefault or cmClientSelect18.
        init_reader()

        ' The connection comes from the store just created, and Dispose closes it later.
        connDefault = dsDefault.GetReadWriteConnection()

        ' Filters on BenefitTypeGUID. The column list, join and ordering stay the same as in Open,
        ' so this method returns the same row shape. Rows whose BenefitTypeGUID is NULL are not
        ' returned, because equality with NULL is never true.
        cmClientSelect18 = connDefault.GetCommand( _
         "SELECT TM1.[ClientGUID], " & _
                "TM1.[MailingList], " & _
                "TM1.[Deceased], " & _
                "TM1.[PrivacyFormSigned], " & _
                "TM1.[AppointmentQtyOnLoad], " & _
                "TM1.[FriendlyClientID], " & _
                "TM1.[FirstName], " & _
                "TM1.[LastName], " & _
                "TM1.[PreferredName], " & _
                "TM1.[DateOfBirth], " & _
                "TM1.[Notes], " & _
                "TM1.[HealthFundMemberID], " & _
                "TM1.[MedicareNo], " & _
                "TM1.[MedicareExpiry], " & _
                "TM1.[SMS_Reminder], " & _
                "TM1.[Email_Reminder], " & _
                "TM1.[Phone_Reminder], " & _
                "T2.[Title] AS ClientTitle, " & _
                "TM1.[ClientLastUpdated], " & _
                "TM1.[ClientCreated], " & _
                "TM1.[ClientPractitionerID], " & _
                "TM1.[OccupationDetails], " & _
                "TM1.[Gender], " & _
                "TM1.[ThirdPartyBillableGUID], " & _
                "TM1.[ClientCustomText1], " & _
                "TM1.[ClientCustomText2], " & _
                "TM1.[ClientCustomCheck1], " & _
                "TM1.[ClientCustomCheck2], " & _
                "TM1.[ClientCustomCheck3], " & _
                "TM1.[ClientCustomCheck4], " & _
                "TM1.[ClientCustomCheck5], " & _
                "TM1.[ClientCustomDate1], " & _
                "TM1.[ClientCustomDate2], " & _
                "TM1.[MedicareReferenceNumber], " & _
                "TM1.[MedicareDetailsLastVerifiedDate], " & _
                "TM1.[RedFlag], " & _
                "TM1.[RedFlagNote], " & _
                "TM1.[ClientEntryTypeID], " & _
                "TM1.[OccupationGUID], " & _
                "TM1.[HealthFundGUID], " & _
                "TM1.[EthnicityGUID], " & _
                "TM1.[BenefitTypeGUID], " & _
                "TM1.[MaritalStatusGUID], " & _
                "TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, " & _
                "TM1.[ClientCreatedBy] AS ClientCreatedBy, " & _
                "TM1.[ClientTitleGUID] AS ClientTitleGUID, " & _
                "TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID " & _
           "FROM (" & _
                  "[Client] TM1 WITH (NOLOCK) " & _
                  "LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID]) " & _
          "WHERE TM1.[BenefitTypeGUID] = @BenefitTypeGUID " & _
          "ORDER BY TM1.[ClientGUID] ", False)

        ' Added only to a command with no parameters, so @BenefitTypeGUID is the single parameter
        ' at index 0.
        If cmClientSelect18.IDbCommand.Parameters.Count = 0 Then
            ' Typed DbType.Guid and named to match @BenefitTypeGUID in the WHERE clause.
            cmClientSelect18.IDbCommand.Parameters.Add( _
             dsDefault.GetDbParameter("@BenefitTypeGUID", DbType.Guid))
        End If

        ' Binds the Guid at index 0, the only parameter added above, using the same SetParameter
        ' call the string and Int32 methods use.
        cmClientSelect18.SetParameter(0, benefitTypeGUID)

        ' With CommandBehavior.CloseConnection, the connection closes when the returned reader is
        ' closed, whether the caller closes it or Dispose does.
        ClientSelect18 = _
         cmClientSelect18.ExecuteReader(CommandBehavior.CloseConnection)

        ' The caller reads the rows forward only. Calling another Open method on this instance
        ' before the caller has finished closes this reader.
        Return ClientSelect18
    End Function

    ''' <summary>
    ''' Returns the clients whose ThirdPartyBillableGUID equals thirdPartyBillableGUID, in
    ''' ClientGUID order.
    ''' </summary>
    Public Function OpenByThirdPartyBillableGUID(ByVal thirdPartyBillableGUID As Guid) As IDataReader
        ' Releases any reader, connection and store still held from an earlier call, then builds a
        ' new store, before this query is prepared.
        init_reader()

        ' A new connection for this reader, drawn from the store created by init_reader.
        connDefault = dsDefault.GetReadWriteConnection()

        ' Selects clients by ThirdPartyBillableGUID. That column is also in the select list, so
        ' each returned row shows the value it matched on. Clients with a NULL value in this
        ' column are not matched.
        cmClientSelect18 = connDefault.GetCommand( _
         "SELECT TM1.[ClientGUID], " & _
                "TM1.[MailingList], " & _
                "TM1.[Deceased], " & _
                "TM1.[PrivacyFormSigned], " & _
                "TM1.[AppointmentQtyOnLoad], " & _
                "TM1.[FriendlyClientID], " & _
                "TM1.[FirstName], " & _
                "TM1.[LastName], " & _
                "TM1.[PreferredName], " & _
                "TM1.[DateOfBirth], " & _
                "TM1.[Notes], " & _
                "TM1.[HealthFundMemberID], " & _
                "TM1.[MedicareNo], " & _
                "TM1.[MedicareExpiry], " & _
                "TM1.[SMS_Reminder], " & _
                "TM1.[Email_Reminder], " & _
                "TM1.[Phone_Reminder], " & _
                "T2.[Title] AS ClientTitle, " & _
                "TM1.[ClientLastUpdated], " & _
                "TM1.[ClientCreated], " & _
                "TM1.[ClientPractitionerID], " & _
                "TM1.[OccupationDetails], " & _
                "TM1.[Gender], " & _
                "TM1.[ThirdPartyBillableGUID], " & _
                "TM1.[ClientCustomText1], " & _
                "TM1.[ClientCustomText2], " & _
                "TM1.[ClientCustomCheck1], " & _
                "TM1.[ClientCustomCheck2], " & _
                "TM1.[ClientCustomCheck3], " & _
                "TM1.[ClientCustomCheck4], " & _
                "TM1.[ClientCustomCheck5], " & _
                "TM1.[ClientCustomDate1], " & _
                "TM1.[ClientCustomDate2], " & _
                "TM1.[MedicareReferenceNumber], " & _
                "TM1.[MedicareDetailsLastVerifiedDate], " & _
                "TM1.[RedFlag], " & _
                "TM1.[RedFlagNote], " & _
                "TM1.[ClientEntryTypeID], " & _
                "TM1.[OccupationGUID], " & _
                "TM1.[HealthFundGUID], " & _
                "TM1.[EthnicityGUID], " & _
                "TM1.[BenefitTypeGUID], " & _
                "TM1.[MaritalStatusGUID], " & _
                "TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, " & _
                "TM1.[ClientCreatedBy] AS ClientCreatedBy, " & _
                "TM1.[ClientTitleGUID] AS ClientTitleGUID, " & _
                "TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID " & _
           "FROM (" & _
                  "[Client] TM1 WITH (NOLOCK) " & _
                  "LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID]) " & _
          "WHERE TM1.[ThirdPartyBillableGUID] = @ThirdPartyBillableGUID " & _
          "ORDER BY TM1.[ClientGUID] ", False)

        ' Added only to a command with no parameters, so @ThirdPartyBillableGUID is the single
        ' parameter at index 0.
        If cmClientSelect18.IDbCommand.Parameters.Count = 0 Then
            ' Typed DbType.Guid. The name has to stay in step with @ThirdPartyBillableGUID in the
            ' WHERE text.
            cmClientSelect18.IDbCommand.Parameters.Add( _
             dsDefault.GetDbParameter("@ThirdPartyBillableGUID", DbType.Guid))
        End If

        ' The argument is bound at index 0, the position of the single parameter the command
        ' holds.
        cmClientSelect18.SetParameter(0, thirdPartyBillableGUID)

        ' Executes the query. If this throws, the connection stays referenced by connDefault, and
        ' a later Dispose or Close still closes it and disposes the store.
        ClientSelect18 = _
         cmClientSelect18.ExecuteReader(CommandBehavior.CloseConnection)

        ' The returned reader is the one Dispose closes, so the caller should finish reading
        ' before disposing this instance or calling another Open method on it.
        Return ClientSelect18
    End Function

    ''' <summary>
    ''' Returns the clients whose FirstName equals firstName once trailing spaces are removed, in
    ''' ClientGUID order.
    ''' </summary>
    Public Function OpenByFirstName(ByVal firstName As String) As IDataReader
        ' Releases what an earlier Open call left and creates a fresh store before the name query
        ' is built.
        init_reader()

        ' The connection comes from the new store and is closed together with the reader.
        connDefault = dsDefault.GetReadWriteConnection()

        ' Matches FirstName by exact equality on the bound value, with no wildcard or partial
        ' match, so "Ann" does not find "Anne". PreferredName is returned but not searched. Rows
        ' come back in ClientGUID order, not in name order.
        cmClientSelect18 = connDefault.GetCommand( _
         "SELECT TM1.[ClientGUID], " & _
                "TM1.[MailingList], " & _
                "TM1.[Deceased], " & _
                "TM1.[PrivacyFormSigned], " & _
                "TM1.[AppointmentQtyOnLoad], " & _
                "TM1.[FriendlyClientID], " & _
                "TM1.[FirstName], " & _
                "TM1.[LastName], " & _
                "TM1.[PreferredName], " & _
                "TM1.[DateOfBirth], " & _
                "TM1.[Notes], " & _
                "TM1.[HealthFundMemberID], " & _
                "TM1.[MedicareNo], " & _
                "TM1.[MedicareExpiry], " & _
                "TM1.[SMS_Reminder], " & _
                "TM1.[Email_Reminder], " & _
                "TM1.[Phone_Reminder], " & _
                "T2.[Title] AS ClientTitle, " & _
                "TM1.[ClientLastUpdated], " & _
                "TM1.[ClientCreated], " & _
                "TM1.[ClientPractitionerID], " & _
                "TM1.[OccupationDetails], " & _
                "TM1.[Gender], " & _
                "TM1.[ThirdPartyBillableGUID], " & _
                "TM1.[ClientCustomText1], " & _
                "TM1.[ClientCustomText2], " & _
                "TM1.[ClientCustomCheck1], " & _
                "TM1.[ClientCustomCheck2], " & _
                "TM1.[ClientCustomCheck3], " & _
                "TM1.[ClientCustomCheck4], " & _
                "TM1.[ClientCustomCheck5], " & _
                "TM1.[ClientCustomDate1], " & _
                "TM1.[ClientCustomDate2], " & _
                "TM1.[MedicareReferenceNumber], " & _
                "TM1.[MedicareDetailsLastVerifiedDate], " & _
                "TM1.[RedFlag], " & _
                "TM1.[RedFlagNote], " & _
                "TM1.[ClientEntryTypeID], " & _
                "TM1.[OccupationGUID], " & _
                "TM1.[HealthFundGUID], " & _
                "TM1.[EthnicityGUID], " & _
                "TM1.[BenefitTypeGUID], " & _
                "TM1.[MaritalStatusGUID], " & _
                "TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, " & _
                "TM1.[ClientCreatedBy] AS ClientCreatedBy, " & _
                "TM1.[ClientTitleGUID] AS ClientTitleGUID, " & _
                "TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID " & _
           "FROM (" & _
                  "[Client] TM1 WITH (NOLOCK) " & _
                  "LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID]) " & _
          "WHERE TM1.[FirstName] = @FirstName " & _
          "ORDER BY TM1.[ClientGUID] ", False)

        ' Declared as a non-Unicode string of size 50. It is added only to a command with no
        ' parameters, so it is the single parameter at index 0.
        If cmClientSelect18.IDbCommand.Parameters.Count = 0 Then
            ' The name must match the @FirstName placeholder in the WHERE clause.
            cmClientSelect18.IDbCommand.Parameters.Add( _
             dsDefault.GetDbParameter("@FirstName", _
                                      DbType.AnsiString, 50))
        End If

        ' Trailing spaces are removed before binding, so "Ann   " is sent as "Ann". Leading spaces
        ' are kept.
        cmClientSelect18.SetParameter(0, StringUtil.ObjectStringRightTrim(firstName))

        ' With CommandBehavior.CloseConnection, closing the reader also closes the connection. The
        ' store stays alive until this instance's Dispose or Close, or the next Open call.
        ClientSelect18 = _
         cmClientSelect18.ExecuteReader(CommandBehavior.CloseConnection)

        ' Two clients both named "Ann" come back as two rows, ordered by their ClientGUID values.
        Return ClientSelect18
    End Function

    ''' <summary>
    ''' Returns the clients whose LastName equals lastName once trailing spaces are removed, in
    ''' ClientGUID order.
    ''' </summary>
    Public Function OpenByLastName(ByVal lastName As String) As IDataReader
        ' Must come first so the earlier reader and store are released and a new store exists
        ' before the connection is requested.
        init_reader()

        ' The connection is taken from the store built by init_reader and ends up in connDefault,
        ' where Dispose can find it.
        connDefault = dsDefault.GetReadWriteConnection()

        ' Exact match on LastName only, so "Smith" does not find "Smith-Jones" or "Smithson". The
        ' ordering is by ClientGUID, so callers that need alphabetical output must sort the rows
        ' themselves.
        cmClientSelect18 = connDefault.GetCommand( _
         "SELECT TM1.[ClientGUID], " & _
                "TM1.[MailingList], " & _
                "TM1.[Deceased], " & _
                "TM1.[PrivacyFormSigned], " & _
                "TM1.[AppointmentQtyOnLoad], " & _
                "TM1.[FriendlyClientID], " & _
                "TM1.[FirstName], " & _
                "TM1.[LastName], " & _
                "TM1.[PreferredName], " & _
                "TM1.[DateOfBirth], " & _
                "TM1.[Notes], " & _
                "TM1.[HealthFundMemberID], " & _
                "TM1.[MedicareNo], " & _
                "TM1.[MedicareExpiry], " & _
                "TM1.[SMS_Reminder], " & _
                "TM1.[Email_Reminder], " & _
                "TM1.[Phone_Reminder], " & _
                "T2.[Title] AS ClientTitle, " & _
                "TM1.[ClientLastUpdated], " & _
                "TM1.[ClientCreated], " & _
                "TM1.[ClientPractitionerID], " & _
                "TM1.[OccupationDetails], " & _
                "TM1.[Gender], " & _
                "TM1.[ThirdPartyBillableGUID], " & _
                "TM1.[ClientCustomText1], " & _
                "TM1.[ClientCustomText2], " & _
                "TM1.[ClientCustomCheck1], " & _
                "TM1.[ClientCustomCheck2], " & _
                "TM1.[ClientCustomCheck3], " & _
                "TM1.[ClientCustomCheck4], " & _
                "TM1.[ClientCustomCheck5], " & _
                "TM1.[ClientCustomDate1], " & _
                "TM1.[ClientCustomDate2], " & _
                "TM1.[MedicareReferenceNumber], " & _
                "TM1.[MedicareDetailsLastVerifiedDate], " & _
                "TM1.[RedFlag], " & _
                "TM1.[RedFlagNote], " & _
                "TM1.[ClientEntryTypeID], " & _
                "TM1.[OccupationGUID], " & _
                "TM1.[HealthFundGUID], " & _
                "TM1.[EthnicityGUID], " & _
                "TM1.[BenefitTypeGUID], " & _
                "TM1.[MaritalStatusGUID], " & _
                "TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, " & _
                "TM1.[ClientCreatedBy] AS ClientCreatedBy, " & _
                "TM1.[ClientTitleGUID] AS ClientTitleGUID, " & _
                "TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID " & _
           "FROM (" & _
                  "[Client] TM1 WITH (NOLOCK) " & _
                  "LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID]) " & _
          "WHERE TM1.[LastName] = @LastName " & _
          "ORDER BY TM1.[ClientGUID] ", False)

        ' Declared as a non-Unicode string of size 50. It is added only to a command with no
        ' parameters, so it is the single parameter at index 0.
        If cmClientSelect18.IDbCommand.Parameters.Count = 0 Then
            ' The parameter name must stay in step with the @LastName placeholder in the WHERE
            ' text.
            cmClientSelect18.IDbCommand.Parameters.Add( _
             dsDefault.GetDbParameter("@LastName", _
                                      DbType.AnsiString, 50))
        End If

        ' Trailing spaces are removed before binding, so "Smith  " is sent as "Smith". Leading
        ' spaces are kept.
        cmClientSelect18.SetParameter(0, StringUtil.ObjectStringRightTrim(lastName))

        ' Runs the name query and ties the connection's lifetime to the reader it returns.
        ClientSelect18 = _
         cmClientSelect18.ExecuteReader(CommandBehavior.CloseConnection)

        ' The reader is shared with this instance, so a Dispose or Close here, or the next Open
        ' call, closes it under the caller.
        Return ClientSelect18
    End Function

    ''' <summary>
    ''' Returns the clients whose EthnicityGUID equals ethnicityGUID, in ClientGUID order.
    ''' </summary>
    Public Function OpenByEthnicityGUID(ByVal ethnicityGUID As Guid) As IDataReader
        ' Releases the previous reader, connection and store, then creates the store this query
        ' uses.
        init_reader()

        ' The connection is drawn from the new store and kept in connDefault so Dispose can close
        ' it.
        connDefault = dsDefault.GetReadWriteConnection()

        ' Filters on EthnicityGUID with the same columns, join and ordering as Open. Clients whose
        ' EthnicityGUID is NULL are not matched, and the Guid argument cannot express NULL.
        cmClientSelect18 = connDefault.GetCommand( _
         "SELECT TM1.[ClientGUID], " & _
                "TM1.[MailingList], " & _
                "TM1.[Deceased], " & _
                "TM1.[PrivacyFormSigned], " & _
                "TM1.[AppointmentQtyOnLoad], " & _
                "TM1.[FriendlyClientID], " & _
                "TM1.[FirstName], " & _
                "TM1.[LastName], " & _
                "TM1.[PreferredName], " & _
                "TM1.[DateOfBirth], " & _
                "TM1.[Notes], " & _
                "TM1.[HealthFundMemberID], " & _
                "TM1.[MedicareNo], " & _
                "TM1.[MedicareExpiry], " & _
                "TM1.[SMS_Reminder], " & _
                "TM1.[Email_Reminder], " & _
                "TM1.[Phone_Reminder], " & _
                "T2.[Title] AS ClientTitle, " & _
                "TM1.[ClientLastUpdated], " & _
                "TM1.[ClientCreated], " & _
                "TM1.[ClientPractitionerID], " & _
                "TM1.[OccupationDetails], " & _
                "TM1.[Gender], " & _
                "TM1.[ThirdPartyBillableGUID], " & _
                "TM1.[ClientCustomText1], " & _
                "TM1.[ClientCustomText2], " & _
                "TM1.[ClientCustomCheck1], " & _
                "TM1.[ClientCustomCheck2], " & _
                "TM1.[ClientCustomCheck3], " & _
                "TM1.[ClientCustomCheck4], " & _
                "TM1.[ClientCustomCheck5], " & _
                "TM1.[ClientCustomDate1], " & _
                "TM1.[ClientCustomDate2], " & _
                "TM1.[MedicareReferenceNumber], " & _
                "TM1.[MedicareDetailsLastVerifiedDate], " & _
                "TM1.[RedFlag], " & _
                "TM1.[RedFlagNote], " & _
                "TM1.[ClientEntryTypeID], " & _
                "TM1.[OccupationGUID], " & _
                "TM1.[HealthFundGUID], " & _
                "TM1.[EthnicityGUID], " & _
                "TM1.[BenefitTypeGUID], " & _
                "TM1.[MaritalStatusGUID], " & _
                "TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, " & _
                "TM1.[ClientCreatedBy] AS ClientCreatedBy, " & _
                "TM1.[ClientTitleGUID] AS ClientTitleGUID, " & _
                "TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID " & _
           "FROM (" & _
                  "[Client] TM1 WITH (NOLOCK) " & _
                  "LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID]) " & _
          "WHERE TM1.[EthnicityGUID] = @EthnicityGUID " & _
          "ORDER BY TM1.[ClientGUID] ", False)

        ' Added only to a command with no parameters, so @EthnicityGUID is the single parameter at
        ' index 0.
        If cmClientSelect18.IDbCommand.Parameters.Count = 0 Then
            ' Typed DbType.Guid and named to match @EthnicityGUID in the WHERE text.
            cmClientSelect18.IDbCommand.Parameters.Add( _
             dsDefault.GetDbParameter("@EthnicityGUID", DbType.Guid))
        End If

        ' Binds the argument at index 0, the only parameter the command carries.
        cmClientSelect18.SetParameterGuid(0, ethnicityGUID)

        ' If execution fails, connDefault and dsDefault still refer to this call's objects, and a
        ' later Dispose or Close releases them.
        ClientSelect18 = _
         cmClientSelect18.ExecuteReader(CommandBehavior.CloseConnection)

        ' The caller must finish reading before this instance is disposed or closed, or another
        ' Open method is called on it.
        Return ClientSelect18
    End Function

    ''' <summary>
    ''' Returns the clients whose HealthFundGUID equals healthFundGUID, in ClientGUID order.
    ''' </summary>
    Public Function OpenByHealthFundGUID(ByVal healthFundGUID As Guid) As IDataReader
        ' Releases whatever the previous Open call left, then builds the store that the connection
        ' below comes from.
        init_reader()

        ' The connection belongs to this reader's set and is closed by the reader's own Close or
        ' by Dispose.
        connDefault = dsDefault.GetReadWriteConnection()

        ' Selects the clients linked to one HealthFundGUID. HealthFundMemberID is returned but
        ' plays no part in the filter. A NULL HealthFundGUID never matches.
        cmClientSelect18 = connDefault.GetCommand( _
         "SELECT TM1.[ClientGUID], " & _
                "TM1.[MailingList], " & _
                "TM1.[Deceased], " & _
                "TM1.[PrivacyFormSigned], " & _
                "TM1.[AppointmentQtyOnLoad], " & _
                "TM1.[FriendlyClientID], " & _
                "TM1.[FirstName], " & _
                "TM1.[LastName], " & _
                "TM1.[PreferredName], " & _
                "TM1.[DateOfBirth], " & _
                "TM1.[Notes], " & _
                "TM1.[HealthFundMemberID], " & _
                "TM1.[MedicareNo], " & _
                "TM1.[MedicareExpiry], " & _
                "TM1.[SMS_Reminder], " & _
                "TM1.[Email_Reminder], " & _
                "TM1.[Phone_Reminder], " & _
                "T2.[Title] AS ClientTitle, " & _
                "TM1.[ClientLastUpdated], " & _
                "TM1.[ClientCreated], " & _
                "TM1.[ClientPractitionerID], " & _
                "TM1.[OccupationDetails], " & _
                "TM1.[Gender], " & _
                "TM1.[ThirdPartyBillableGUID], " & _
                "TM1.[ClientCustomText1], " & _
                "TM1.[ClientCustomText2], " & _
                "TM1.[ClientCustomCheck1], " & _
                "TM1.[ClientCustomCheck2], " & _
                "TM1.[ClientCustomCheck3], " & _
                "TM1.[ClientCustomCheck4], " & _
                "TM1.[ClientCustomCheck5], " & _
                "TM1.[ClientCustomDate1], " & _
                "TM1.[ClientCustomDate2], " & _
                "TM1.[MedicareReferenceNumber], " & _
                "TM1.[MedicareDetailsLastVerifiedDate], " & _
                "TM1.[RedFlag], " & _
                "TM1.[RedFlagNote], " & _
                "TM1.[ClientEntryTypeID], " & _
                "TM1.[OccupationGUID], " & _
                "TM1.[HealthFundGUID], " & _
                "TM1.[EthnicityGUID], " & _
                "TM1.[BenefitTypeGUID], " & _
                "TM1.[MaritalStatusGUID], " & _
                "TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, " & _
                "TM1.[ClientCreatedBy] AS ClientCreatedBy, " & _
                "TM1.[ClientTitleGUID] AS ClientTitleGUID, " & _
                "TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID " & _
           "FROM (" & _
                  "[Client] TM1 WITH (NOLOCK) " & _
                  "LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID]) " & _
          "WHERE TM1.[HealthFundGUID] = @HealthFundGUID " & _
          "ORDER BY TM1.[ClientGUID] ", False)

        ' Added only to a command with no parameters, so @HealthFundGUID is the single parameter
        ' at index 0.
        If cmClientSelect18.IDbCommand.Parameters.Count = 0 Then
            ' Typed DbType.Guid. The name must match @HealthFundGUID in the WHERE text.
            cmClientSelect18.IDbCommand.Parameters.Add( _
             dsDefault.GetDbParameter("@HealthFundGUID", DbType.Guid))
        End If

        ' Binds the argument to index 0, the position of the parameter added above.
        cmClientSelect18.SetParameterGuid(0, healthFundGUID)

        ' Runs the query with CommandBehavior.CloseConnection, so the connection closes as soon as
        ' the reader is closed.
        ClientSelect18 = _
         cmClientSelect18.ExecuteReader(CommandBehavior.CloseConnection)

        ' The reader is the same object Dispose closes, so the caller should finish reading before
        ' disposing this instance.
        Return ClientSelect18
    End Function

    ''' <summary>
    ''' Returns the clients whose PreferredPaymentTypeGUID equals preferredPaymentTypeGUID, in
    ''' ClientGUID order.
    ''' </summary>
    Public Function OpenByPreferredPaymentTypeGUID(ByVal preferredPaymentTypeGUID As Guid) As IDataReader
        ' Releases the previous set and builds a fresh store before the command for this filter is
        ' prepared.
        init_reader()

        ' A new connection for this call, taken from the store just built.
        connDefault = dsDefault.GetReadWriteConnection()

        ' Filters on PreferredPaymentTypeGUID, which the select list also returns under the same
        ' alias. Clients with a NULL value in this column are not returned.
        cmClientSelect18 = connDefault.GetCommand( _
         "SELECT TM1.[ClientGUID], " & _
                "TM1.[MailingList], " & _
                "TM1.[Deceased], " & _
                "TM1.[PrivacyFormSigned], " & _
                "TM1.[AppointmentQtyOnLoad], " & _
                "TM1.[FriendlyClientID], " & _
                "TM1.[FirstName], " & _
                "TM1.[LastName], " & _
                "TM1.[PreferredName], " & _
                "TM1.[DateOfBirth], " & _
                "TM1.[Notes], " & _
                "TM1.[HealthFundMemberID], " & _
                "TM1.[MedicareNo], " & _
                "TM1.[MedicareExpiry], " & _
                "TM1.[SMS_Reminder], " & _
                "TM1.[Email_Reminder], " & _
                "TM1.[Phone_Reminder], " & _
                "T2.[Title] AS ClientTitle, " & _
                "TM1.[ClientLastUpdated], " & _
                "TM1.[ClientCreated], " & _
                "TM1.[ClientPractitionerID], " & _
                "TM1.[OccupationDetails], " & _
                "TM1.[Gender], " & _
                "TM1.[ThirdPartyBillableGUID], " & _
                "TM1.[ClientCustomText1], " & _
                "TM1.[ClientCustomText2], " & _
                "TM1.[ClientCustomCheck1], " & _
                "TM1.[ClientCustomCheck2], " & _
                "TM1.[ClientCustomCheck3], " & _
                "TM1.[ClientCustomCheck4], " & _
                "TM1.[ClientCustomCheck5], " & _
                "TM1.[ClientCustomDate1], " & _
                "TM1.[ClientCustomDate2], " & _
                "TM1.[MedicareReferenceNumber], " & _
                "TM1.[MedicareDetailsLastVerifiedDate], " & _
                "TM1.[RedFlag], " & _
                "TM1.[RedFlagNote], " & _
                "TM1.[ClientEntryTypeID], " & _
                "TM1.[OccupationGUID], " & _
                "TM1.[HealthFundGUID], " & _
                "TM1.[EthnicityGUID], " & _
                "TM1.[BenefitTypeGUID], " & _
                "TM1.[MaritalStatusGUID], " & _
                "TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, " & _
                "TM1.[ClientCreatedBy] AS ClientCreatedBy, " & _
                "TM1.[ClientTitleGUID] AS ClientTitleGUID, " & _
                "TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID " & _
           "FROM (" & _
                  "[Client] TM1 WITH (NOLOCK) " & _
                  "LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID]) " & _
          "WHERE TM1.[PreferredPaymentTypeGUID] = @PreferredPaymentTypeGUID " & _
          "ORDER BY TM1.[ClientGUID] ", False)

        ' Added only to a command with no parameters, so @PreferredPaymentTypeGUID is the single
        ' parameter at index 0.
        If cmClientSelect18.IDbCommand.Parameters.Count = 0 Then
            ' Typed DbType.Guid and named to match @PreferredPaymentTypeGUID in the WHERE clause.
            cmClientSelect18.IDbCommand.Parameters.Add( _
             dsDefault.GetDbParameter("@PreferredPaymentTypeGUID", DbType.Guid))
        End If

        ' Binds the argument at index 0, using the same SetParameter call the Int32 methods use.
        cmClientSelect18.SetParameter(0, preferredPaymentTypeGUID)

        ' If this throws, the connection in connDefault stays open until a later Dispose or Close
        ' on this instance, or the next Open call, releases it.
        ClientSelect18 = _
         cmClientSelect18.ExecuteReader(CommandBehavior.CloseConnection)

        ' Rows arrive sorted by ClientGUID. The reader is closed by the next Open call on this
        ' instance.
        Return ClientSelect18
    End Function

    ''' <summary>
    ''' Returns the clients whose OccupationGUID equals occupationGUID, in ClientGUID order.
    ''' </summary>
    Public Function OpenByOccupationGUID(ByVal occupationGUID As Guid) As IDataReader
        ' Releases whatever the earlier call left, then creates the store this query draws its
        ' connection from.
        init_reader()

        ' The connection comes from the new store, and Dispose later closes it.
        connDefault = dsDefault.GetReadWriteConnection()

        ' Matches on OccupationGUID only. The free-text OccupationDetails column is returned but
        ' not searched, so a client whose occupation is recorded only as text is not found here.
        cmClientSelect18 = connDefault.GetCommand( _
         "SELECT TM1.[ClientGUID], " & _
                "TM1.[MailingList], " & _
                "TM1.[Deceased], " & _
                "TM1.[PrivacyFormSigned], " & _
                "TM1.[AppointmentQtyOnLoad], " & _
                "TM1.[FriendlyClientID], " & _
                "TM1.[FirstName], " & _
                "TM1.[LastName], " & _
                "TM1.[PreferredName], " & _
                "TM1.[DateOfBirth], " & _
                "TM1.[Notes], " & _
                "TM1.[HealthFundMemberID], " & _
                "TM1.[MedicareNo], " & _
                "TM1.[MedicareExpiry], " & _
                "TM1.[SMS_Reminder], " & _
                "TM1.[Email_Reminder], " & _
                "TM1.[Phone_Reminder], " & _
                "T2.[Title] AS ClientTitle, " & _
                "TM1.[ClientLastUpdated], " & _
                "TM1.[ClientCreated], " & _
                "TM1.[ClientPractitionerID], " & _
                "TM1.[OccupationDetails], " & _
                "TM1.[Gender], " & _
                "TM1.[ThirdPartyBillableGUID], " & _
                "TM1.[ClientCustomText1], " & _
                "TM1.[ClientCustomText2], " & _
                "TM1.[ClientCustomCheck1], " & _
                "TM1.[ClientCustomCheck2], " & _
                "TM1.[ClientCustomCheck3], " & _
                "TM1.[ClientCustomCheck4], " & _
                "TM1.[ClientCustomCheck5], " & _
                "TM1.[ClientCustomDate1], " & _
                "TM1.[ClientCustomDate2], " & _
                "TM1.[MedicareReferenceNumber], " & _
                "TM1.[MedicareDetailsLastVerifiedDate], " & _
                "TM1.[RedFlag], " & _
                "TM1.[RedFlagNote], " & _
                "TM1.[ClientEntryTypeID], " & _
                "TM1.[OccupationGUID], " & _
                "TM1.[HealthFundGUID], " & _
                "TM1.[EthnicityGUID], " & _
                "TM1.[BenefitTypeGUID], " & _
                "TM1.[MaritalStatusGUID], " & _
                "TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, " & _
                "TM1.[ClientCreatedBy] AS ClientCreatedBy, " & _
                "TM1.[ClientTitleGUID] AS ClientTitleGUID, " & _
                "TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID " & _
           "FROM (" & _
                  "[Client] TM1 WITH (NOLOCK) " & _
                  "LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID]) " & _
          "WHERE TM1.[OccupationGUID] = @OccupationGUID " & _
          "ORDER BY TM1.[ClientGUID] ", False)

        ' Added only to a command with no parameters, so @OccupationGUID is the single parameter
        ' at index 0.
        If cmClientSelect18.IDbCommand.Parameters.Count = 0 Then
            ' Typed DbType.Guid. The name must match @OccupationGUID in the WHERE text.
            cmClientSelect18.IDbCommand.Parameters.Add( _
             dsDefault.GetDbParameter("@OccupationGUID", DbType.Guid))
        End If

        ' Binds the argument to the single parameter at index 0.
        cmClientSelect18.SetParameterGuid(0, occupationGUID)

        ' Runs the query, and the connection closes when the returned reader is closed.
        ClientSelect18 = _
         cmClientSelect18.ExecuteReader(CommandBehavior.CloseConnection)

        ' Returns the shared reader. Disposing this instance or calling another Open method on it
        ' closes the reader.
        Return ClientSelect18
    End Function

    ''' <summary>
    ''' Returns the clients whose ClientTitleGUID equals clientTitleGUID, in ClientGUID order. These
    ''' rows all carry the same joined title.
    ''' </summary>
    Public Function OpenByClientTitleGUID(ByVal clientTitleGUID As Guid) As IDataReader
        ' Releases the previous reader, connection and store, then builds a new store for this
        ' query.
        init_reader()

        ' The connection is drawn from the new store and kept in connDefault for Dispose.
        connDefault = dsDefault.GetReadWriteConnection()

        ' The filter tests the client's own ClientTitleGUID, not T2.TitleGUID, so matching clients
        ' are returned even when no Titles row has that GUID. ClientTitle is then NULL on every
        ' one of those rows.
        cmClientSelect18 = connDefault.GetCommand( _
         "SELECT TM1.[ClientGUID], " & _
                "TM1.[MailingList], " & _
                "TM1.[Deceased], " & _
                "TM1.[PrivacyFormSigned], " & _
                "TM1.[AppointmentQtyOnLoad], " & _
                "TM1.[FriendlyClientID], " & _
                "TM1.[FirstName], " & _
                "TM1.[LastName], " & _
                "TM1.[PreferredName], " & _
                "TM1.[DateOfBirth], " & _
                "TM1.[Notes], " & _
                "TM1.[HealthFundMemberID], " & _
                "TM1.[MedicareNo], " & _
                "TM1.[MedicareExpiry], " & _
                "TM1.[SMS_Reminder], " & _
                "TM1.[Email_Reminder], " & _
                "TM1.[Phone_Reminder], " & _
                "T2.[Title] AS ClientTitle, " & _
                "TM1.[ClientLastUpdated], " & _
                "TM1.[ClientCreated], " & _
                "TM1.[ClientPractitionerID], " & _
                "TM1.[OccupationDetails], " & _
                "TM1.[Gender], " & _
                "TM1.[ThirdPartyBillableGUID], " & _
                "TM1.[ClientCustomText1], " & _
                "TM1.[ClientCustomText2], " & _
                "TM1.[ClientCustomCheck1], " & _
                "TM1.[ClientCustomCheck2], " & _
                "TM1.[ClientCustomCheck3], " & _
                "TM1.[ClientCustomCheck4], " & _
                "TM1.[ClientCustomCheck5], " & _
                "TM1.[ClientCustomDate1], " & _
                "TM1.[ClientCustomDate2], " & _
                "TM1.[MedicareReferenceNumber], " & _
                "TM1.[MedicareDetailsLastVerifiedDate], " & _
                "TM1.[RedFlag], " & _
                "TM1.[RedFlagNote], " & _
                "TM1.[ClientEntryTypeID], " & _
                "TM1.[OccupationGUID], " & _
                "TM1.[HealthFundGUID], " & _
                "TM1.[EthnicityGUID], " & _
                "TM1.[BenefitTypeGUID], " & _
                "TM1.[MaritalStatusGUID], " & _
                "TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, " & _
                "TM1.[ClientCreatedBy] AS ClientCreatedBy, " & _
                "TM1.[ClientTitleGUID] AS ClientTitleGUID, " & _
                "TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID " & _
           "FROM (" & _
                  "[Client] TM1 WITH (NOLOCK) " & _
                  "LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID]) " & _
          "WHERE TM1.[ClientTitleGUID] = @ClientTitleGUID " & _
          "ORDER BY TM1.[ClientGUID] ", False)

        ' Added only to a command with no parameters, so @ClientTitleGUID is the single parameter
        ' at index 0.
        If cmClientSelect18.IDbCommand.Parameters.Count = 0 Then
            ' Typed DbType.Guid and named to match @ClientTitleGUID in the WHERE text.
            cmClientSelect18.IDbCommand.Parameters.Add( _
             dsDefault.GetDbParameter("@ClientTitleGUID", DbType.Guid))
        End If

        ' Binds the argument at index 0, the only parameter the command holds.
        cmClientSelect18.SetParameter(0, clientTitleGUID)

        ' Executes with CommandBehavior.CloseConnection, so closing the reader also closes the
        ' connection.
        ClientSelect18 = _
         cmClientSelect18.ExecuteReader(CommandBehavior.CloseConnection)

        ' The reader stays open until the caller closes it, this instance is disposed or closed,
        ' or another Open method is called on this instance.
        Return ClientSelect18
    End Function

    ''' <summary>
    ''' Returns the clients whose integer ClientEntryTypeID equals clientEntryTypeID, in ClientGUID
    ''' order.
    ''' </summary>
    Public Function OpenByClientEntryTypeID(ByVal clientEntryTypeID As Int32) As IDataReader
        ' Releases the previous set and creates the store this integer-filtered query uses.
        init_reader()

        ' The connection comes from the store just created.
        connDefault = dsDefault.GetReadWriteConnection()

        ' Filters on the integer ClientEntryTypeID: an argument of 2 returns only the rows whose
        ' ClientEntryTypeID is 2, ordered by ClientGUID. Rows where the column is NULL are never
        ' matched, and an Int32 argument cannot express NULL.
        cmClientSelect18 = connDefault.GetCommand( _
         "SELECT TM1.[ClientGUID], " & _
                "TM1.[MailingList], " & _
                "TM1.[Deceased], " & _
                "TM1.[PrivacyFormSigned], " & _
                "TM1.[AppointmentQtyOnLoad], " & _
                "TM1.[FriendlyClientID], " & _
                "TM1.[FirstName], " & _
                "TM1.[LastName], " & _
                "TM1.[PreferredName], " & _
                "TM1.[DateOfBirth], " & _
                "TM1.[Notes], " & _
                "TM1.[HealthFundMemberID], " & _
                "TM1.[MedicareNo], " & _
                "TM1.[MedicareExpiry], " & _
                "TM1.[SMS_Reminder], " & _
                "TM1.[Email_Reminder], " & _
                "TM1.[Phone_Reminder], " & _
                "T2.[Title] AS ClientTitle, " & _
                "TM1.[ClientLastUpdated], " & _
                "TM1.[ClientCreated], " & _
                "TM1.[ClientPractitionerID], " & _
                "TM1.[OccupationDetails], " & _
                "TM1.[Gender], " & _
                "TM1.[ThirdPartyBillableGUID], " & _
                "TM1.[ClientCustomText1], " & _
                "TM1.[ClientCustomText2], " & _
                "TM1.[ClientCustomCheck1], " & _
                "TM1.[ClientCustomCheck2], " & _
                "TM1.[ClientCustomCheck3], " & _
                "TM1.[ClientCustomCheck4], " & _
                "TM1.[ClientCustomCheck5], " & _
                "TM1.[ClientCustomDate1], " & _
                "TM1.[ClientCustomDate2], " & _
                "TM1.[MedicareReferenceNumber], " & _
                "TM1.[MedicareDetailsLastVerifiedDate], " & _
                "TM1.[RedFlag], " & _
                "TM1.[RedFlagNote], " & _
                "TM1.[ClientEntryTypeID], " & _
                "TM1.[OccupationGUID], " & _
                "TM1.[HealthFundGUID], " & _
                "TM1.[EthnicityGUID], " & _
                "TM1.[BenefitTypeGUID], " & _
                "TM1.[MaritalStatusGUID], " & _
                "TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, " & _
                "TM1.[ClientCreatedBy] AS ClientCreatedBy, " & _
                "TM1.[ClientTitleGUID] AS ClientTitleGUID, " & _
                "TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID " & _
           "FROM (" & _
                  "[Client] TM1 WITH (NOLOCK) " & _
                  "LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID]) " & _
          "WHERE TM1.[ClientEntryTypeID] = @ClientEntryTypeID " & _
          "ORDER BY TM1.[ClientGUID] ", False)

        ' Bound as Int32 and added only to a command with no parameters, so it is the single
        ' parameter at index 0.
        If cmClientSelect18.IDbCommand.Parameters.Count = 0 Then
            ' Typed DbType.Int32 to match the method's argument. The name must stay in step with
            ' @ClientEntryTypeID in the WHERE text.
            cmClientSelect18.IDbCommand.Parameters.Add( _
             dsDefault.GetDbParameter("@ClientEntryTypeID", DbType.Int32))
        End If

        ' Binds the integer at index 0, the single parameter added above.
        cmClientSelect18.SetParameter(0, clientEntryTypeID)

        ' If execution throws, connDefault and dsDefault still hold this call's objects, and a
        ' later Dispose or Close releases them.
        ClientSelect18 = _
         cmClientSelect18.ExecuteReader(CommandBehavior.CloseConnection)

        ' The caller gets the reader this instance holds, so disposing this instance before
        ' reading is finished cuts the rows off.
        Return ClientSelect18
    End Function

    ''' <summary>
    ''' Returns the clients whose integer ClientCreatedBy equals clientCreatedBy, in ClientGUID
    ''' order.
    ''' </summary>
    Public Function OpenByClientCreatedBy(ByVal clientCreatedBy As Int32) As IDataReader
        ' Releases the previous reader, connection and store, then creates the store for this
        ' query.
        init_reader()

        ' A new connection for this reader, closed together with it.
        connDefault = dsDefault.GetReadWriteConnection()

        ' Filters on the integer ClientCreatedBy. The ClientCreated column is returned but is not
        ' part of the filter.
        cmClientSelect18 = connDefault.GetCommand( _
         "SELECT TM1.[ClientGUID], " & _
                "TM1.[MailingList], " & _
                "TM1.[Deceased], " & _
                "TM1.[PrivacyFormSigned], " & _
                "TM1.[AppointmentQtyOnLoad], " & _
                "TM1.[FriendlyClientID], " & _
                "TM1.[FirstName], " & _
                "TM1.[LastName], " & _
                "TM1.[PreferredName], " & _
                "TM1.[DateOfBirth], " & _
                "TM1.[Notes], " & _
                "TM1.[HealthFundMemberID], " & _
                "TM1.[MedicareNo], " & _
                "TM1.[MedicareExpiry], " & _
                "TM1.[SMS_Reminder], " & _
                "TM1.[Email_Reminder], " & _
                "TM1.[Phone_Reminder], " & _
                "T2.[Title] AS ClientTitle, " & _
                "TM1.[ClientLastUpdated], " & _
                "TM1.[ClientCreated], " & _
                "TM1.[ClientPractitionerID], " & _
                "TM1.[OccupationDetails], " & _
                "TM1.[Gender], " & _
                "TM1.[ThirdPartyBillableGUID], " & _
                "TM1.[ClientCustomText1], " & _
                "TM1.[ClientCustomText2], " & _
                "TM1.[ClientCustomCheck1], " & _
                "TM1.[ClientCustomCheck2], " & _
                "TM1.[ClientCustomCheck3], " & _
                "TM1.[ClientCustomCheck4], " & _
                "TM1.[ClientCustomCheck5], " & _
                "TM1.[ClientCustomDate1], " & _
                "TM1.[ClientCustomDate2], " & _
                "TM1.[MedicareReferenceNumber], " & _
                "TM1.[MedicareDetailsLastVerifiedDate], " & _
                "TM1.[RedFlag], " & _
                "TM1.[RedFlagNote], " & _
                "TM1.[ClientEntryTypeID], " & _
                "TM1.[OccupationGUID], " & _
                "TM1.[HealthFundGUID], " & _
                "TM1.[EthnicityGUID], " & _
                "TM1.[BenefitTypeGUID], " & _
                "TM1.[MaritalStatusGUID], " & _
                "TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, " & _
                "TM1.[ClientCreatedBy] AS ClientCreatedBy, " & _
                "TM1.[ClientTitleGUID] AS ClientTitleGUID, " & _
                "TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID " & _
           "FROM (" & _
                  "[Client] TM1 WITH (NOLOCK) " & _
                  "LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID]) " & _
          "WHERE TM1.[ClientCreatedBy] = @ClientCreatedBy " & _
          "ORDER BY TM1.[ClientGUID] ", False)

        ' Bound as Int32 and added only to a command with no parameters, so it is the single
        ' parameter at index 0.
        If cmClientSelect18.IDbCommand.Parameters.Count = 0 Then
            ' Typed DbType.Int32 and named to match @ClientCreatedBy in the WHERE clause.
            cmClientSelect18.IDbCommand.Parameters.Add( _
             dsDefault.GetDbParameter("@ClientCreatedBy", DbType.Int32))
        End If

        ' Binds the argument at index 0. An argument of 5 returns only the rows whose
        ' ClientCreatedBy is 5.
        cmClientSelect18.SetParameter(0, clientCreatedBy)

        ' With CommandBehavior.CloseConnection, the connection closes when the reader is closed.
        ClientSelect18 = _
         cmClientSelect18.ExecuteReader(CommandBehavior.CloseConnection)

        ' The reader is closed by the caller, by Dispose or Close, or by the next Open call on
        ' this instance.
        Return ClientSelect18
    End Function

    ''' <summary>
    ''' Returns the clients whose integer ClientLastUpdatedBy equals clientLastUpdatedBy, in
    ''' ClientGUID order.
    ''' </summary>
    Public Function OpenByClientLastUpdatedBy(ByVal clientLastUpdatedBy As Int32) As IDataReader
        ' Releases the previous set and builds a new store before this query is prepared.
        init_reader()

        ' The connection comes from the new store and is kept in connDefault for Dispose.
        connDefault = dsDefault.GetReadWriteConnection()

        ' Filters on the integer ClientLastUpdatedBy, not on the ClientLastUpdated column, which
        ' is returned unchanged. Rows where ClientLastUpdatedBy is NULL are not returned.
        cmClientSelect18 = connDefault.GetCommand( _
         "SELECT TM1.[ClientGUID], " & _
                "TM1.[MailingList], " & _
                "TM1.[Deceased], " & _
                "TM1.[PrivacyFormSigned], " & _
                "TM1.[AppointmentQtyOnLoad], " & _
                "TM1.[FriendlyClientID], " & _
                "TM1.[FirstName], " & _
                "TM1.[LastName], " & _
                "TM1.[PreferredName], " & _
                "TM1.[DateOfBirth], " & _
                "TM1.[Notes], " & _
                "TM1.[HealthFundMemberID], " & _
                "TM1.[MedicareNo], " & _
                "TM1.[MedicareExpiry], " & _
                "TM1.[SMS_Reminder], " & _
                "TM1.[Email_Reminder], " & _
                "TM1.[Phone_Reminder], " & _
                "T2.[Title] AS ClientTitle, " & _
                "TM1.[ClientLastUpdated], " & _
                "TM1.[ClientCreated], " & _
                "TM1.[ClientPractitionerID], " & _
                "TM1.[OccupationDetails], " & _
                "TM1.[Gender], " & _
                "TM1.[ThirdPartyBillableGUID], " & _
                "TM1.[ClientCustomText1], " & _
                "TM1.[ClientCustomText2], " & _
                "TM1.[ClientCustomCheck1], " & _
                "TM1.[ClientCustomCheck2], " & _
                "TM1.[ClientCustomCheck3], " & _
                "TM1.[ClientCustomCheck4], " & _
                "TM1.[ClientCustomCheck5], " & _
                "TM1.[ClientCustomDate1], " & _
                "TM1.[ClientCustomDate2], " & _
                "TM1.[MedicareReferenceNumber], " & _
                "TM1.[MedicareDetailsLastVerifiedDate], " & _
                "TM1.[RedFlag], " & _
                "TM1.[RedFlagNote], " & _
                "TM1.[ClientEntryTypeID], " & _
                "TM1.[OccupationGUID], " & _
                "TM1.[HealthFundGUID], " & _
                "TM1.[EthnicityGUID], " & _
                "TM1.[BenefitTypeGUID], " & _
                "TM1.[MaritalStatusGUID], " & _
                "TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, " & _
                "TM1.[ClientCreatedBy] AS ClientCreatedBy, " & _
                "TM1.[ClientTitleGUID] AS ClientTitleGUID, " & _
                "TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID " & _
           "FROM (" & _
                  "[Client] TM1 WITH (NOLOCK) " & _
                  "LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID]) " & _
          "WHERE TM1.[ClientLastUpdatedBy] = @ClientLastUpdatedBy " & _
          "ORDER BY TM1.[ClientGUID] ", False)

        ' Bound as Int32 and added only to a command with no parameters, so it is the single
        ' parameter at index 0.
        If cmClientSelect18.IDbCommand.Parameters.Count = 0 Then
            ' Typed DbType.Int32. The name must match @ClientLastUpdatedBy in the WHERE text.
            cmClientSelect18.IDbCommand.Parameters.Add( _
             dsDefault.GetDbParameter("@ClientLastUpdatedBy", DbType.Int32))
        End If

        ' Binds the integer at index 0, the only parameter the command carries.
        cmClientSelect18.SetParameter(0, clientLastUpdatedBy)

        ' Runs the query, tying the connection's lifetime to the returned reader.
        ClientSelect18 = _
         cmClientSelect18.ExecuteReader(CommandBehavior.CloseConnection)

        ' The caller should finish with the reader before disposing this instance or opening
        ' another reader on it.
        Return ClientSelect18
    End Function

    ''' <summary>
    ''' Sets the disposed flag before closing anything. A second call, including one made through
    ''' Close, then does nothing, so the reader, connection and store are never closed or disposed
    ''' twice.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' False after every Open call and True after the first Dispose that follows it.
        ' init_reader relies on this: when the caller has already closed this instance, its
        ' Dispose call finds True and does nothing.
        If Not m_Disposed Then
            ' Set before any release step, so if one of the steps below throws, a second call does
            ' not try to release the same objects again. The exception still reaches the caller
            ' once the Finally blocks have run.
            m_Disposed = True

            ' The nested Try/Finally blocks keep the release going after a failure. The connection
            ' close and the store cleanup still run if closing the reader throws, and the cleanup
            ' still runs if closing the connection throws.
            Try
                ' The reader is closed first because it is using the connection. If Open failed
                ' before the reader was assigned and no earlier reader exists, the field is
                ' Nothing and the step is skipped.
                If ClientSelect18 IsNot Nothing Then ClientSelect18.Close()
            Finally
                ' The inner Try makes sure Cleanup runs even when closing the connection throws.
                Try
                    ' The reader was opened with CommandBehavior.CloseConnection, so a successful
                    ' reader close has already closed this connection. This call still covers the
                    ' path where closing the reader failed.
                    If connDefault IsNot Nothing Then connDefault.Close()
                Finally
                    ' Runs last, after the reader and connection are closed, because the store
                    ' they came from is disposed here.
                    Cleanup()
                End Try
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same as Dispose, and does nothing after the first of either call.
    ''' </summary>
    Public Sub Close()
        ' Only forwards to Dispose, so the flag gives both calls a single release per reader.
        Dispose()
    End Sub

    ''' <summary>
    ''' Disposes the store created by the latest Open call.
    ''' </summary>
    Protected Sub Cleanup()
        ' Disposes the store without setting dsDefault to Nothing. The next init_reader therefore
        ' still sees a store and calls Dispose, and the flag decides whether that call releases
        ' anything.
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' Resets per-reader state at the start of every Open call.
    ''' </summary>
    Private Sub Initialize()
        ' Cleared here and again at the end of init_reader, so the reader about to be opened
        ' starts with Dispose armed.
        m_Disposed = False
        scmdbuf = ""
    End Sub

End Class
End Namespace
