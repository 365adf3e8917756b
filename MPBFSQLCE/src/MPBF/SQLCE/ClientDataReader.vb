' Runs read-only queries against the Client table of a SQL Server Compact database and returns a
' forward-only IDataReader over the full client row. Every Open method takes the same path. First,
' init_reader releases whatever the previous call left and builds a fresh DataStore. Then a
' connection is taken from that store, and a command is built from the shared column list plus at
' most one WHERE equality on a single positional parameter. Finally the command is executed, and
' the reader is both returned and kept in a field. The instance owns that store, connection,
' command and reader, so a later Open, Dispose or Close on it closes the reader handed out before.
Option Strict Off
Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System
Imports System.Data
Imports System.Data.SqlServerCe
Imports Microsoft.VisualBasic

Namespace MPBF.SQLCE
  ''' <summary>
  ''' Holds one DataStore, connection, command and reader at a time, in private fields that every
  ''' Open method overwrites. The reader returned to the caller is the same object this class
  ''' closes, so the instance must stay alive and undisposed until the caller has finished reading.
  ''' Implementing IDisposable lets a Using block release the reader, connection and store together
  ''' in the right order.
  ''' </summary>
  Public Class ClientDataReader
      Implements IDisposable

#Region " Interface DataReader Code "

    Dim scmdbuf As String
    ''' <summary>
    ''' Guard that makes Dispose do its release work once for each opened set of objects. Dispose
    ''' sets it True before releasing anything. init_reader sets it back to False whenever a new
    ''' store is built, so the next Dispose again releases the newly created objects.
    ''' </summary>
    Private m_Disposed As Boolean

    ' *******************************************************************************************
    ' Open() may be augmented with 'WHERE' criteria. Add parameter values before executing the reader
    ' *******************************************************************************************
    Public Function Open() As IDataReader
      ' Releases any reader, connection and store still held from an earlier Open on this
      ' instance, then builds a fresh DataStore. Without this step the fields below would be
      ' overwritten while the old objects were still open, and this class would lose its only
      ' references to them.
      init_reader()
      ' The connection comes from the store just built, so it uses that store's connection string.
      ' Dispose closes it after the reader and before the store is disposed.
      connDefault = dsDefault.GetReadWriteConnection()
      ' Unfiltered query that returns every Client row as 46 columns ordered by ClientGUID. A
      ' caller reading by ordinal depends on this order: ordinal 0 is ClientGUID, 5 is FirstName
      ' and 45 is PreferredPaymentTypeGUID. The last four columns carry AS aliases equal to their
      ' own names, so reading them by name gives the same result. Every filtered Open method below
      ' repeats this list, so any column change has to be made in all of them together.
      cmClientSelect17 = connDefault.GetNewCommand(
      "SELECT " & _
        "TM1.[ClientGUID]," & _
        " TM1.[AppointmentQtyOnLoad]," & _
        " TM1.[MailingList]," & _
        " TM1.[Deceased]," & _
        " TM1.[PrivacyFormSigned]," & _
        " TM1.[FirstName]," & _
        " TM1.[LastName]," & _
        " TM1.[DateOfBirth]," & _
        " TM1.[Notes]," & _
        " TM1.[HealthFundMemberID]," & _
        " TM1.[MedicareNo]," & _
        " TM1.[MedicareExpiry]," & _
        " TM1.[SMS_Reminder]," & _
        " TM1.[Email_Reminder]," & _
        " TM1.[Phone_Reminder]," & _
        " TM1.[ClientLastUpdated]," & _
        " TM1.[ClientCreated]," & _
        " TM1.[ClientPractitionerID]," & _
        " TM1.[OccupationDetails]," & _
        " TM1.[Gender]," & _
        " TM1.[ThirdPartyBillableGUID]," & _
        " TM1.[ClientCustomText1]," & _
        " TM1.[ClientCustomText2]," & _
        " TM1.[ClientCustomCheck1]," & _
        " TM1.[ClientCustomCheck2]," & _
        " TM1.[ClientCustomCheck3]," & _
        " TM1.[ClientCustomCheck4]," & _
        " TM1.[ClientCustomCheck5]," & _
        " TM1.[ClientCustomDate1]," & _
        " TM1.[ClientCustomDate2]," & _
        " TM1.[MedicareReferenceNumber]," & _
        " TM1.[MedicareDetailsLastVerifiedDate]," & _
        " TM1.[FriendlyClientID]," & _
        " TM1.[PreferredName]," & _
        " TM1.[RedFlag]," & _
        " TM1.[RedFlagNote]," & _
        " TM1.[ClientEntryTypeID]," & _
        " TM1.[OccupationGUID]," & _
        " TM1.[HealthFundGUID]," & _
        " TM1.[EthnicityGUID]," & _
        " TM1.[BenefitTypeGUID]," & _
        " TM1.[MaritalStatusGUID]," & _
        " TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy," & _
        " TM1.[ClientCreatedBy] AS ClientCreatedBy," & _
        " TM1.[ClientTitleGUID] AS ClientTitleGUID," & _
        " TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID" & _
      " FROM [Client] TM1 ORDER BY TM1.[ClientGUID] ", False)

      ' CommandBehavior.CloseConnection ties the connection's lifetime to the reader, so closing
      ' the returned reader also closes the connection. The reader is also stored in
      ' ClientSelect17 so that Dispose can close it even if the caller never does.
      ClientSelect17 = cmClientSelect17.ExecuteReader(CommandBehavior.CloseConnection)
      ' The caller receives the very object held in ClientSelect17. Calling Dispose, Close or any
      ' Open method on this instance therefore closes the reader the caller may still be
      ' iterating.
      Open = ClientSelect17
    End Function

    ' *******************************************************************************************
    ' OpenByClientGUID() may be augmented with 'WHERE' criteria. Add parameter values before executing the reader
    ' *******************************************************************************************
    Public Function OpenByClientGUID(ByVal clientGUID As Guid) As IDataReader
      ' Same teardown and rebuild as Open: the previous reader, connection and store on this
      ' instance are released and a new DataStore is created before the ClientGUID query is
      ' prepared.
      init_reader()
      connDefault = dsDefault.GetReadWriteConnection()
      ' Same column list and ordering as Open, narrowed by an equality test on ClientGUID. The
      ' single ? is a positional placeholder, so its value is supplied by index 0 below; the
      ' parameter's name does not appear in the SQL text.
      cmClientSelect17 = connDefault.GetNewCommand(
      "SELECT " & _
        "TM1.[ClientGUID]," & _
        " TM1.[AppointmentQtyOnLoad]," & _
        " TM1.[MailingList]," & _
        " TM1.[Deceased]," & _
        " TM1.[PrivacyFormSigned]," & _
        " TM1.[FirstName]," & _
        " TM1.[LastName]," & _
        " TM1.[DateOfBirth]," & _
        " TM1.[Notes]," & _
        " TM1.[HealthFundMemberID]," & _
        " TM1.[MedicareNo]," & _
        " TM1.[MedicareExpiry]," & _
        " TM1.[SMS_Reminder]," & _
        " TM1.[Email_Reminder]," & _
        " TM1.[Phone_Reminder]," & _
        " TM1.[ClientLastUpdated]," & _
        " TM1.[ClientCreated]," & _
        " TM1.[ClientPractitionerID]," & _
        " TM1.[OccupationDetails]," & _
        " TM1.[Gender]," & _
        " TM1.[ThirdPartyBillableGUID]," & _
        " TM1.[ClientCustomText1]," & _
        " TM1.[ClientCustomText2]," & _
        " TM1.[ClientCustomCheck1]," & _
        " TM1.[ClientCustomCheck2]," & _
        " TM1.[ClientCustomCheck3]," & _
        " TM1.[ClientCustomCheck4]," & _
        " TM1.[ClientCustomCheck5]," & _
        " TM1.[ClientCustomDate1]," & _
        " TM1.[ClientCustomDate2]," & _
        " TM1.[MedicareReferenceNumber]," & _
        " TM1.[MedicareDetailsLastVerifiedDate]," & _
        " TM1.[FriendlyClientID]," & _
        " TM1.[PreferredName]," & _
        " TM1.[RedFlag]," & _
        " TM1.[RedFlagNote]," & _
        " TM1.[ClientEntryTypeID]," & _
        " TM1.[OccupationGUID]," & _
        " TM1.[HealthFundGUID]," & _
        " TM1.[EthnicityGUID]," & _
        " TM1.[BenefitTypeGUID]," & _
        " TM1.[MaritalStatusGUID]," & _
        " TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy," & _
        " TM1.[ClientCreatedBy] AS ClientCreatedBy," & _
        " TM1.[ClientTitleGUID] AS ClientTitleGUID," & _
        " TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID" & _
      " FROM [Client] TM1" & _
      " WHERE" & _
        " TM1.[ClientGUID] = ?" & _
      " ORDER BY TM1.[ClientGUID] ", False)

        ' Parameters.Count = 0 decides whether the UniqueIdentifier parameter still has to be
        ' created. If the command already carries one, only its value is replaced, which keeps
        ' exactly one parameter for the one placeholder.
        If cmClientSelect17.IDbCommand.Parameters.Count = 0 Then 'Only add new params on the first call
          ' Declared as SqlDbType.UniqueIdentifier to match the Guid argument. The name ClientGUID
          ' only labels the parameter; binding goes by position.
          cmClientSelect17.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
        End If
        ' Index 0 is the only parameter and lines up with the only ? in the WHERE clause. Adding a
        ' second filter would need both a second placeholder and a second Add before index 1 could
        ' be set.
        CType(cmClientSelect17, Command).SetParameterGuid(0, clientGUID)

        ' Executed with CloseConnection, like Open. If no client has this GUID, a reader is still
        ' returned; its first Read simply reports no row.
        ClientSelect17 = cmClientSelect17.ExecuteReader(CommandBehavior.CloseConnection)
        ' The returned reader is this instance's ClientSelect17, so it stays usable only until
        ' this object is disposed, closed or opened again.
        OpenByClientGUID = ClientSelect17
    End Function

    ' *******************************************************************************************
    ' OpenByMaritalStatusGUID() may be augmented with 'WHERE' criteria. Add parameter values before executing the reader
    ' *******************************************************************************************
    Public Function OpenByMaritalStatusGUID(ByVal maritalStatusGUID As Guid) As IDataReader
      ' Releases the previous reader, connection and store and builds a new DataStore, as every
      ' Open method does, before the marital status query.
      init_reader()
      connDefault = dsDefault.GetReadWriteConnection()
      ' Selects clients whose MaritalStatusGUID equals the argument, ordered by ClientGUID.
      ' Because the test is SQL equality, a row whose MaritalStatusGUID is NULL matches no
      ' argument at all, so clients without a marital status cannot be listed through this method.
      cmClientSelect17 = connDefault.GetNewCommand(
      "SELECT " & _
        "TM1.[ClientGUID]," & _
        " TM1.[AppointmentQtyOnLoad]," & _
        " TM1.[MailingList]," & _
        " TM1.[Deceased]," & _
        " TM1.[PrivacyFormSigned]," & _
        " TM1.[FirstName]," & _
        " TM1.[LastName]," & _
        " TM1.[DateOfBirth]," & _
        " TM1.[Notes]," & _
        " TM1.[HealthFundMemberID]," & _
        " TM1.[MedicareNo]," & _
        " TM1.[MedicareExpiry]," & _
        " TM1.[SMS_Reminder]," & _
        " TM1.[Email_Reminder]," & _
        " TM1.[Phone_Reminder]," & _
        " TM1.[ClientLastUpdated]," & _
        " TM1.[ClientCreated]," & _
        " TM1.[ClientPractitionerID]," & _
        " TM1.[OccupationDetails]," & _
        " TM1.[Gender]," & _
        " TM1.[ThirdPartyBillableGUID]," & _
        " TM1.[ClientCustomText1]," & _
        " TM1.[ClientCustomText2]," & _
        " TM1.[ClientCustomCheck1]," & _
        " TM1.[ClientCustomCheck2]," & _
        " TM1.[ClientCustomCheck3]," & _
        " TM1.[ClientCustomCheck4]," & _
        " TM1.[ClientCustomCheck5]," & _
        " TM1.[ClientCustomDate1]," & _
        " TM1.[ClientCustomDate2]," & _
        " TM1.[MedicareReferenceNumber]," & _
        " TM1.[MedicareDetailsLastVerifiedDate]," & _
        " TM1.[FriendlyClientID]," & _
        " TM1.[PreferredName]," & _
        " TM1.[RedFlag]," & _
        " TM1.[RedFlagNote]," & _
        " TM1.[ClientEntryTypeID]," & _
        " TM1.[OccupationGUID]," & _
        " TM1.[HealthFundGUID]," & _
        " TM1.[EthnicityGUID]," & _
        " TM1.[BenefitTypeGUID]," & _
        " TM1.[MaritalStatusGUID]," & _
        " TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy," & _
        " TM1.[ClientCreatedBy] AS ClientCreatedBy," & _
        " TM1.[ClientTitleGUID] AS ClientTitleGUID," & _
        " TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID" & _
      " FROM [Client] TM1" & _
      " WHERE" & _
        " TM1.[MaritalStatusGUID] = ?" & _
      " ORDER BY TM1.[ClientGUID] ", False)

        ' A command that already has its parameter skips the Add, so repeated calls never stack a
        ' second parameter against the single placeholder.
        If cmClientSelect17.IDbCommand.Parameters.Count = 0 Then 'Only add new params on the first call
          ' UniqueIdentifier matches both the Guid argument and the MaritalStatusGUID column
          ' compared in the WHERE clause.
          cmClientSelect17.IDbCommand.Parameters.Add(New SqlCeParameter("MaritalStatusGUID", SqlDbType.UniqueIdentifier))
        End If
        ' SetParameterGuid writes the marital status key into parameter 0, the one matched by the
        ' lone ? above.
        CType(cmClientSelect17, Command).SetParameterGuid(0, maritalStatusGUID)

        ' The connection closes when this reader closes. connDefault still refers to the
        ' connection so that Dispose can close it explicitly as well.
        ClientSelect17 = cmClientSelect17.ExecuteReader(CommandBehavior.CloseConnection)
        OpenByMaritalStatusGUID = ClientSelect17
    End Function

    ' *******************************************************************************************
    ' OpenByBenefitTypeGUID() may be augmented with 'WHERE' criteria. Add parameter values before executing the reader
    ' *******************************************************************************************
    Public Function OpenByBenefitTypeGUID(ByVal benefitTypeGUID As Guid) As IDataReader
      ' Same release-and-rebuild step as the other Open methods, run before the benefit type query
      ' is prepared.
      init_reader()
      connDefault = dsDefault.GetReadWriteConnection()
      ' Returns clients whose BenefitTypeGUID equals the argument, in ClientGUID order. A row with
      ' a NULL BenefitTypeGUID is never returned, whatever Guid is passed.
      cmClientSelect17 = connDefault.GetNewCommand(
      "SELECT " & _
        "TM1.[ClientGUID]," & _
        " TM1.[AppointmentQtyOnLoad]," & _
        " TM1.[MailingList]," & _
        " TM1.[Deceased]," & _
        " TM1.[PrivacyFormSigned]," & _
        " TM1.[FirstName]," & _
        " TM1.[LastName]," & _
        " TM1.[DateOfBirth]," & _
        " TM1.[Notes]," & _
        " TM1.[HealthFundMemberID]," & _
        " TM1.[MedicareNo]," & _
        " TM1.[MedicareExpiry]," & _
        " TM1.[SMS_Reminder]," & _
        " TM1.[Email_Reminder]," & _
        " TM1.[Phone_Reminder]," & _
        " TM1.[ClientLastUpdated]," & _
        " TM1.[ClientCreated]," & _
        " TM1.[ClientPractitionerID]," & _
        " TM1.[OccupationDetails]," & _
        " TM1.[Gender]," & _
        " TM1.[ThirdPartyBillableGUID]," & _
        " TM1.[ClientCustomText1]," & _
        " TM1.[ClientCustomText2]," & _
        " TM1.[ClientCustomCheck1]," & _
        " TM1.[ClientCustomCheck2]," & _
        " TM1.[ClientCustomCheck3]," & _
        " TM1.[ClientCustomCheck4]," & _
        " TM1.[ClientCustomCheck5]," & _
        " TM1.[ClientCustomDate1]," & _
        " TM1.[ClientCustomDate2]," & _
        " TM1.[MedicareReferenceNumber]," & _
        " TM1.[MedicareDetailsLastVerifiedDate]," & _
        " TM1.[FriendlyClientID]," & _
        " TM1.[PreferredName]," & _
        " TM1.[RedFlag]," & _
        " TM1.[RedFlagNote]," & _
        " TM1.[ClientEntryTypeID]," & _
        " TM1.[OccupationGUID]," & _
        " TM1.[HealthFundGUID]," & _
        " TM1.[EthnicityGUID]," & _
        " TM1.[BenefitTypeGUID]," & _
        " TM1.[MaritalStatusGUID]," & _
        " TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy," & _
        " TM1.[ClientCreatedBy] AS ClientCreatedBy," & _
        " TM1.[ClientTitleGUID] AS ClientTitleGUID," & _
        " TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID" & _
      " FROM [Client] TM1" & _
      " WHERE" & _
        " TM1.[BenefitTypeGUID] = ?" & _
      " ORDER BY TM1.[ClientGUID] ", False)

        ' The Add runs only when the command has no parameters yet, so exactly one parameter stays
        ' bound to the single ? in the WHERE clause.
        If cmClientSelect17.IDbCommand.Parameters.Count = 0 Then 'Only add new params on the first call
          cmClientSelect17.IDbCommand.Parameters.Add(New SqlCeParameter("BenefitTypeGUID", SqlDbType.UniqueIdentifier))
        End If
        ' Binds the Guid through the general SetParameter. The ClientGUID, MaritalStatusGUID,
        ' EthnicityGUID, HealthFundGUID and OccupationGUID filters use SetParameterGuid instead,
        ' while BenefitTypeGUID, ThirdPartyBillableGUID, PreferredPaymentTypeGUID and
        ' ClientTitleGUID use this form. The parameter itself is still declared as
        ' UniqueIdentifier in every case.
        CType(cmClientSelect17, Command).SetParameter(0, benefitTypeGUID)

        ' Executes with CloseConnection and keeps the reader in ClientSelect17, replacing the
        ' reference to any reader that init_reader has just closed.
        ClientSelect17 = cmClientSelect17.ExecuteReader(CommandBehavior.CloseConnection)
        OpenByBenefitTypeGUID = ClientSelect17
    End Function

    ' *******************************************************************************************
    ' OpenByThirdPartyBillableGUID() may be augmented with 'WHERE' criteria. Add parameter values before executing the reader
    ' *******************************************************************************************
    Public Function OpenByThirdPartyBillableGUID(ByVal thirdPartyBillableGUID As Guid) As IDataReader
      ' Every call first closes whatever this instance opened before, so a caller cannot keep two
      ' of these readers open from one ClientDataReader at the same time.
      init_reader()
      connDefault = dsDefault.GetReadWriteConnection()
      ' Same columns and ClientGUID ordering, filtered by equality on ThirdPartyBillableGUID. Rows
      ' where that column is NULL never match.
      cmClientSelect17 = connDefault.GetNewCommand(
      "SELECT " & _
        "TM1.[ClientGUID]," & _
        " TM1.[AppointmentQtyOnLoad]," & _
        " TM1.[MailingList]," & _
        " TM1.[Deceased]," & _
        " TM1.[PrivacyFormSigned]," & _
        " TM1.[FirstName]," & _
        " TM1.[LastName]," & _
        " TM1.[DateOfBirth]," & _
        " TM1.[Notes]," & _
        " TM1.[HealthFundMemberID]," & _
        " TM1.[MedicareNo]," & _
        " TM1.[MedicareExpiry]," & _
        " TM1.[SMS_Reminder]," & _
        " TM1.[Email_Reminder]," & _
        " TM1.[Phone_Reminder]," & _
        " TM1.[ClientLastUpdated]," & _
        " TM1.[ClientCreated]," & _
        " TM1.[ClientPractitionerID]," & _
        " TM1.[OccupationDetails]," & _
        " TM1.[Gender]," & _
        " TM1.[ThirdPartyBillableGUID]," & _
        " TM1.[ClientCustomText1]," & _
        " TM1.[ClientCustomText2]," & _
        " TM1.[ClientCustomCheck1]," & _
        " TM1.[ClientCustomCheck2]," & _
        " TM1.[ClientCustomCheck3]," & _
        " TM1.[ClientCustomCheck4]," & _
        " TM1.[ClientCustomCheck5]," & _
        " TM1.[ClientCustomDate1]," & _
        " TM1.[ClientCustomDate2]," & _
        " TM1.[MedicareReferenceNumber]," & _
        " TM1.[MedicareDetailsLastVerifiedDate]," & _
        " TM1.[FriendlyClientID]," & _
        " TM1.[PreferredName]," & _
        " TM1.[RedFlag]," & _
        " TM1.[RedFlagNote]," & _
        " TM1.[ClientEntryTypeID]," & _
        " TM1.[OccupationGUID]," & _
        " TM1.[HealthFundGUID]," & _
        " TM1.[EthnicityGUID]," & _
        " TM1.[BenefitTypeGUID]," & _
        " TM1.[MaritalStatusGUID]," & _
        " TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy," & _
        " TM1.[ClientCreatedBy] AS ClientCreatedBy," & _
        " TM1.[ClientTitleGUID] AS ClientTitleGUID," & _
        " TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID" & _
      " FROM [Client] TM1" & _
      " WHERE" & _
        " TM1.[ThirdPartyBillableGUID] = ?" & _
      " ORDER BY TM1.[ClientGUID] ", False)

        ' Creates the UniqueIdentifier parameter only when the command has none; later calls reuse
        ' it and overwrite its value.
        If cmClientSelect17.IDbCommand.Parameters.Count = 0 Then 'Only add new params on the first call
          cmClientSelect17.IDbCommand.Parameters.Add(New SqlCeParameter("ThirdPartyBillableGUID", SqlDbType.UniqueIdentifier))
        End If
        ' One of the Guid filters bound through SetParameter rather than SetParameterGuid; index 0
        ' still refers to the single placeholder.
        CType(cmClientSelect17, Command).SetParameter(0, thirdPartyBillableGUID)

        ' Opens the reader over the matching rows. An argument that matches nothing yields a
        ' reader with no rows, not Nothing and not an exception.
        ClientSelect17 = cmClientSelect17.ExecuteReader(CommandBehavior.CloseConnection)
        OpenByThirdPartyBillableGUID = ClientSelect17
    End Function

    ' *******************************************************************************************
    ' OpenByFirstName() may be augmented with 'WHERE' criteria. Add parameter values before executing the reader
    ' *******************************************************************************************
    Public Function OpenByFirstName(ByVal firstName As String) As IDataReader
      ' Same release-and-rebuild step as Open, so a previously returned reader is closed before
      ' the first name query is built.
      init_reader()
      connDefault = dsDefault.GetReadWriteConnection()
      ' Exact equality on FirstName with no wildcard, so partial names do not match. A row with a
      ' NULL FirstName is never returned.
      cmClientSelect17 = connDefault.GetNewCommand(
      "SELECT " & _
        "TM1.[ClientGUID]," & _
        " TM1.[AppointmentQtyOnLoad]," & _
        " TM1.[MailingList]," & _
        " TM1.[Deceased]," & _
        " TM1.[PrivacyFormSigned]," & _
        " TM1.[FirstName]," & _
        " TM1.[LastName]," & _
        " TM1.[DateOfBirth]," & _
        " TM1.[Notes]," & _
        " TM1.[HealthFundMemberID]," & _
        " TM1.[MedicareNo]," & _
        " TM1.[MedicareExpiry]," & _
        " TM1.[SMS_Reminder]," & _
        " TM1.[Email_Reminder]," & _
        " TM1.[Phone_Reminder]," & _
        " TM1.[ClientLastUpdated]," & _
        " TM1.[ClientCreated]," & _
        " TM1.[ClientPractitionerID]," & _
        " TM1.[OccupationDetails]," & _
        " TM1.[Gender]," & _
        " TM1.[ThirdPartyBillableGUID]," & _
        " TM1.[ClientCustomText1]," & _
        " TM1.[ClientCustomText2]," & _
        " TM1.[ClientCustomCheck1]," & _
        " TM1.[ClientCustomCheck2]," & _
        " TM1.[ClientCustomCheck3]," & _
        " TM1.[ClientCustomCheck4]," & _
        " TM1.[ClientCustomCheck5]," & _
        " TM1.[ClientCustomDate1]," & _
        " TM1.[ClientCustomDate2]," & _
        " TM1.[MedicareReferenceNumber]," & _
        " TM1.[MedicareDetailsLastVerifiedDate]," & _
        " TM1.[FriendlyClientID]," & _
        " TM1.[PreferredName]," & _
        " TM1.[RedFlag]," & _
        " TM1.[RedFlagNote]," & _
        " TM1.[ClientEntryTypeID]," & _
        " TM1.[OccupationGUID]," & _
        " TM1.[HealthFundGUID]," & _
        " TM1.[EthnicityGUID]," & _
        " TM1.[BenefitTypeGUID]," & _
        " TM1.[MaritalStatusGUID]," & _
        " TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy," & _
        " TM1.[ClientCreatedBy] AS ClientCreatedBy," & _
        " TM1.[ClientTitleGUID] AS ClientTitleGUID," & _
        " TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID" & _
      " FROM [Client] TM1" & _
      " WHERE" & _
        " TM1.[FirstName] = ?" & _
      " ORDER BY TM1.[ClientGUID] ", False)

        ' The name parameter is added only when the command has no parameters, keeping one value
        ' for the one placeholder.
        If cmClientSelect17.IDbCommand.Parameters.Count = 0 Then 'Only add new params on the first call
          ' NVarChar with size 50 is set only in this Add branch, so a command that reaches here
          ' with its parameter already present keeps whatever type and size it was first given.
          cmClientSelect17.IDbCommand.Parameters.Add(New SqlCeParameter("FirstName", SqlDbType.NVarChar, 50))
        End If
        ' Only the two name filters pass their argument through StringUtil.ObjectStringRightTrim
        ' before binding; the Guid and Integer filters bind the raw value.
        CType(cmClientSelect17, Command).SetParameter(0, StringUtil.ObjectStringRightTrim(firstName))

        ' The result is ordered by ClientGUID, not by name, so clients who share a first name come
        ' back in GUID order.
        ClientSelect17 = cmClientSelect17.ExecuteReader(CommandBehavior.CloseConnection)
        OpenByFirstName = ClientSelect17
    End Function

    ' *******************************************************************************************
    ' OpenByLastName() may be augmented with 'WHERE' criteria. Add parameter values before executing the reader
    ' *******************************************************************************************
    Public Function OpenByLastName(ByVal lastName As String) As IDataReader
      ' Releases the prior objects and builds a new DataStore before the last name query, exactly
      ' as the other Open methods do.
      init_reader()
      connDefault = dsDefault.GetReadWriteConnection()
      ' Exact match on LastName, ordered by ClientGUID. NULL last names never match, and no
      ' pattern matching is applied to the argument.
      cmClientSelect17 = connDefault.GetNewCommand(
      "SELECT " & _
        "TM1.[ClientGUID]," & _
        " TM1.[AppointmentQtyOnLoad]," & _
        " TM1.[MailingList]," & _
        " TM1.[Deceased]," & _
        " TM1.[PrivacyFormSigned]," & _
        " TM1.[FirstName]," & _
        " TM1.[LastName]," & _
        " TM1.[DateOfBirth]," & _
        " TM1.[Notes]," & _
        " TM1.[HealthFundMemberID]," & _
        " TM1.[MedicareNo]," & _
        " TM1.[MedicareExpiry]," & _
        " TM1.[SMS_Reminder]," & _
        " TM1.[Email_Reminder]," & _
        " TM1.[Phone_Reminder]," & _
        " TM1.[ClientLastUpdated]," & _
        " TM1.[ClientCreated]," & _
        " TM1.[ClientPractitionerID]," & _
        " TM1.[OccupationDetails]," & _
        " TM1.[Gender]," & _
        " TM1.[ThirdPartyBillableGUID]," & _
        " TM1.[ClientCustomText1]," & _
        " TM1.[ClientCustomText2]," & _
        " TM1.[ClientCustomCheck1]," & _
        " TM1.[ClientCustomCheck2]," & _
        " TM1.[ClientCustomCheck3]," & _
        " TM1.[ClientCustomCheck4]," & _
        " TM1.[ClientCustomCheck5]," & _
        " TM1.[ClientCustomDate1]," & _
        " TM1.[ClientCustomDate2]," & _
        " TM1.[MedicareReferenceNumber]," & _
        " TM1.[MedicareDetailsLastVerifiedDate]," & _
        " TM1.[FriendlyClientID]," & _
        " TM1.[PreferredName]," & _
        " TM1.[RedFlag]," & _
        " TM1.[RedFlagNote]," & _
        " TM1.[ClientEntryTypeID]," & _
        " TM1.[OccupationGUID]," & _
        " TM1.[HealthFundGUID]," & _
        " TM1.[EthnicityGUID]," & _
        " TM1.[BenefitTypeGUID]," & _
        " TM1.[MaritalStatusGUID]," & _
        " TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy," & _
        " TM1.[ClientCreatedBy] AS ClientCreatedBy," & _
        " TM1.[ClientTitleGUID] AS ClientTitleGUID," & _
        " TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID" & _
      " FROM [Client] TM1" & _
      " WHERE" & _
        " TM1.[LastName] = ?" & _
      " ORDER BY TM1.[ClientGUID] ", False)

        ' Adds the NVarChar parameter only on a command that has none, so the lone ? never has
        ' more than one value behind it.
        If cmClientSelect17.IDbCommand.Parameters.Count = 0 Then 'Only add new params on the first call
          ' Declared with a size of 50, the same as the FirstName parameter.
          cmClientSelect17.IDbCommand.Parameters.Add(New SqlCeParameter("LastName", SqlDbType.NVarChar, 50))
        End If
        ' The last name goes through StringUtil.ObjectStringRightTrim before it is written into
        ' parameter 0, just as the first name filter does.
        CType(cmClientSelect17, Command).SetParameter(0, StringUtil.ObjectStringRightTrim(lastName))

        ' CloseConnection means the caller's call to Close on this reader also releases the
        ' connection, and Dispose on this instance closes both.
        ClientSelect17 = cmClientSelect17.ExecuteReader(CommandBehavior.CloseConnection)
        OpenByLastName = ClientSelect17
    End Function

    ' *******************************************************************************************
    ' OpenByEthnicityGUID() may be augmented with 'WHERE' criteria. Add parameter values before executing the reader
    ' *******************************************************************************************
    Public Function OpenByEthnicityGUID(ByVal ethnicityGUID As Guid) As IDataReader
      ' Same first step as every Open method: release the old reader, connection and store, then
      ' build a new DataStore.
      init_reader()
      connDefault = dsDefault.GetReadWriteConnection()
      ' Clients whose EthnicityGUID equals the argument, in ClientGUID order. Rows with a NULL
      ' EthnicityGUID are excluded by the equality test.
      cmClientSelect17 = connDefault.GetNewCommand(
      "SELECT " & _
        "TM1.[ClientGUID]," & _
        " TM1.[AppointmentQtyOnLoad]," & _
        " TM1.[MailingList]," & _
        " TM1.[Deceased]," & _
        " TM1.[PrivacyFormSigned]," & _
        " TM1.[FirstName]," & _
        " TM1.[LastName]," & _
        " TM1.[DateOfBirth]," & _
        " TM1.[Notes]," & _
        " TM1.[HealthFundMemberID]," & _
        " TM1.[MedicareNo]," & _
        " TM1.[MedicareExpiry]," & _
        " TM1.[SMS_Reminder]," & _
        " TM1.[Email_Reminder]," & _
        " TM1.[Phone_Reminder]," & _
        " TM1.[ClientLastUpdated]," & _
        " TM1.[ClientCreated]," & _
        " TM1.[ClientPractitionerID]," & _
        " TM1.[OccupationDetails]," & _
        " TM1.[Gender]," & _
        " TM1.[ThirdPartyBillableGUID]," & _
        " TM1.[ClientCustomText1]," & _
        " TM1.[ClientCustomText2]," & _
        " TM1.[ClientCustomCheck1]," & _
        " TM1.[ClientCustomCheck2]," & _
        " TM1.[ClientCustomCheck3]," & _
        " TM1.[ClientCustomCheck4]," & _
        " TM1.[ClientCustomCheck5]," & _
        " TM1.[ClientCustomDate1]," & _
        " TM1.[ClientCustomDate2]," & _
        " TM1.[MedicareReferenceNumber]," & _
        " TM1.[MedicareDetailsLastVerifiedDate]," & _
        " TM1.[FriendlyClientID]," & _
        " TM1.[PreferredName]," & _
        " TM1.[RedFlag]," & _
        " TM1.[RedFlagNote]," & _
        " TM1.[ClientEntryTypeID]," & _
        " TM1.[OccupationGUID]," & _
        " TM1.[HealthFundGUID]," & _
        " TM1.[EthnicityGUID]," & _
        " TM1.[BenefitTypeGUID]," & _
        " TM1.[MaritalStatusGUID]," & _
        " TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy," & _
        " TM1.[ClientCreatedBy] AS ClientCreatedBy," & _
        " TM1.[ClientTitleGUID] AS ClientTitleGUID," & _
        " TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID" & _
      " FROM [Client] TM1" & _
      " WHERE" & _
        " TM1.[EthnicityGUID] = ?" & _
      " ORDER BY TM1.[ClientGUID] ", False)

        ' Skips the Add when a parameter already exists, so repeated calls keep a single
        ' UniqueIdentifier parameter.
        If cmClientSelect17.IDbCommand.Parameters.Count = 0 Then 'Only add new params on the first call
          cmClientSelect17.IDbCommand.Parameters.Add(New SqlCeParameter("EthnicityGUID", SqlDbType.UniqueIdentifier))
        End If
        ' Bound through SetParameterGuid at index 0, matching the only placeholder in the WHERE
        ' clause.
        CType(cmClientSelect17, Command).SetParameterGuid(0, ethnicityGUID)

        ' Stores and returns the reader. It remains owned by this instance, which closes it on
        ' Dispose, Close or the next Open.
        ClientSelect17 = cmClientSelect17.ExecuteReader(CommandBehavior.CloseConnection)
        OpenByEthnicityGUID = ClientSelect17
    End Function

    ' *******************************************************************************************
    ' OpenByHealthFundGUID() may be augmented with 'WHERE' criteria. Add parameter values before executing the reader
    ' *******************************************************************************************
    Public Function OpenByHealthFundGUID(ByVal healthFundGUID As Guid) As IDataReader
      ' Runs the shared teardown and rebuild so that the health fund query gets its own fresh
      ' store and connection.
      init_reader()
      connDefault = dsDefault.GetReadWriteConnection()
      ' Selects clients linked to one HealthFundGUID, ordered by ClientGUID. A client with a NULL
      ' HealthFundGUID cannot be found through this method.
      cmClientSelect17 = connDefault.GetNewCommand(
      "SELECT " & _
        "TM1.[ClientGUID]," & _
        " TM1.[AppointmentQtyOnLoad]," & _
        " TM1.[MailingList]," & _
        " TM1.[Deceased]," & _
        " TM1.[PrivacyFormSigned]," & _
        " TM1.[FirstName]," & _
        " TM1.[LastName]," & _
        " TM1.[DateOfBirth]," & _
        " TM1.[Notes]," & _
        " TM1.[HealthFundMemberID]," & _
        " TM1.[MedicareNo]," & _
        " TM1.[MedicareExpiry]," & _
        " TM1.[SMS_Reminder]," & _
        " TM1.[Email_Reminder]," & _
        " TM1.[Phone_Reminder]," & _
        " TM1.[ClientLastUpdated]," & _
        " TM1.[ClientCreated]," & _
        " TM1.[ClientPractitionerID]," & _
        " TM1.[OccupationDetails]," & _
        " TM1.[Gender]," & _
        " TM1.[ThirdPartyBillableGUID]," & _
        " TM1.[ClientCustomText1]," & _
        " TM1.[ClientCustomText2]," & _
        " TM1.[ClientCustomCheck1]," & _
        " TM1.[ClientCustomCheck2]," & _
        " TM1.[ClientCustomCheck3]," & _
        " TM1.[ClientCustomCheck4]," & _
        " TM1.[ClientCustomCheck5]," & _
        " TM1.[ClientCustomDate1]," & _
        " TM1.[ClientCustomDate2]," & _
        " TM1.[MedicareReferenceNumber]," & _
        " TM1.[MedicareDetailsLastVerifiedDate]," & _
        " TM1.[FriendlyClientID]," & _
        " TM1.[PreferredName]," & _
        " TM1.[RedFlag]," & _
        " TM1.[RedFlagNote]," & _
        " TM1.[ClientEntryTypeID]," & _
        " TM1.[OccupationGUID]," & _
        " TM1.[HealthFundGUID]," & _
        " TM1.[EthnicityGUID]," & _
        " TM1.[BenefitTypeGUID]," & _
        " TM1.[MaritalStatusGUID]," & _
        " TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy," & _
        " TM1.[ClientCreatedBy] AS ClientCreatedBy," & _
        " TM1.[ClientTitleGUID] AS ClientTitleGUID," & _
        " TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID" & _
      " FROM [Client] TM1" & _
      " WHERE" & _
        " TM1.[HealthFundGUID] = ?" & _
      " ORDER BY TM1.[ClientGUID] ", False)

        ' The count check keeps the parameter list at one entry, matching the single ? in the
        ' statement above.
        If cmClientSelect17.IDbCommand.Parameters.Count = 0 Then 'Only add new params on the first call
          cmClientSelect17.IDbCommand.Parameters.Add(New SqlCeParameter("HealthFundGUID", SqlDbType.UniqueIdentifier))
        End If
        ' Health fund key written through SetParameterGuid into parameter 0.
        CType(cmClientSelect17, Command).SetParameterGuid(0, healthFundGUID)

        ' Executed with CloseConnection. An unknown health fund key produces an empty reader.
        ClientSelect17 = cmClientSelect17.ExecuteReader(CommandBehavior.CloseConnection)
        OpenByHealthFundGUID = ClientSelect17
    End Function

    ' *******************************************************************************************
    ' OpenByPreferredPaymentTypeGUID() may be augmented with 'WHERE' criteria. Add parameter values before executing the reader
    ' *******************************************************************************************
    Public Function OpenByPreferredPaymentTypeGUID(ByVal preferredPaymentTypeGUID As Guid) As IDataReader
      ' Previous reader, connection and store are released, and a new store is built, before the
      ' preferred payment type query.
      init_reader()
      connDefault = dsDefault.GetReadWriteConnection()
      ' Equality on PreferredPaymentTypeGUID. This column carries an AS alias equal to its own
      ' name, and a row with NULL in it is never returned.
      cmClientSelect17 = connDefault.GetNewCommand(
      "SELECT " & _
        "TM1.[ClientGUID]," & _
        " TM1.[AppointmentQtyOnLoad]," & _
        " TM1.[MailingList]," & _
        " TM1.[Deceased]," & _
        " TM1.[PrivacyFormSigned]," & _
        " TM1.[FirstName]," & _
        " TM1.[LastName]," & _
        " TM1.[DateOfBirth]," & _
        " TM1.[Notes]," & _
        " TM1.[HealthFundMemberID]," & _
        " TM1.[MedicareNo]," & _
        " TM1.[MedicareExpiry]," & _
        " TM1.[SMS_Reminder]," & _
        " TM1.[Email_Reminder]," & _
        " TM1.[Phone_Reminder]," & _
        " TM1.[ClientLastUpdated]," & _
        " TM1.[ClientCreated]," & _
        " TM1.[ClientPractitionerID]," & _
        " TM1.[OccupationDetails]," & _
        " TM1.[Gender]," & _
        " TM1.[ThirdPartyBillableGUID]," & _
        " TM1.[ClientCustomText1]," & _
        " TM1.[ClientCustomText2]," & _
        " TM1.[ClientCustomCheck1]," & _
        " TM1.[ClientCustomCheck2]," & _
        " TM1.[ClientCustomCheck3]," & _
        " TM1.[ClientCustomCheck4]," & _
        " TM1.[ClientCustomCheck5]," & _
        " TM1.[ClientCustomDate1]," & _
        " TM1.[ClientCustomDate2]," & _
        " TM1.[MedicareReferenceNumber]," & _
        " TM1.[MedicareDetailsLastVerifiedDate]," & _
        " TM1.[FriendlyClientID]," & _
        " TM1.[PreferredName]," & _
        " TM1.[RedFlag]," & _
        " TM1.[RedFlagNote]," & _
        " TM1.[ClientEntryTypeID]," & _
        " TM1.[OccupationGUID]," & _
        " TM1.[HealthFundGUID]," & _
        " TM1.[EthnicityGUID]," & _
        " TM1.[BenefitTypeGUID]," & _
        " TM1.[MaritalStatusGUID]," & _
        " TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy," & _
        " TM1.[ClientCreatedBy] AS ClientCreatedBy," & _
        " TM1.[ClientTitleGUID] AS ClientTitleGUID," & _
        " TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID" & _
      " FROM [Client] TM1" & _
      " WHERE" & _
        " TM1.[PreferredPaymentTypeGUID] = ?" & _
      " ORDER BY TM1.[ClientGUID] ", False)

        ' The parameter is created only when the command has none, so it is never duplicated
        ' across calls.
        If cmClientSelect17.IDbCommand.Parameters.Count = 0 Then 'Only add new params on the first call
          cmClientSelect17.IDbCommand.Parameters.Add(New SqlCeParameter("PreferredPaymentTypeGUID", SqlDbType.UniqueIdentifier))
        End If
        ' Bound through SetParameter, like the benefit type, third-party billable and client title
        ' filters, rather than through SetParameterGuid.
        CType(cmClientSelect17, Command).SetParameter(0, preferredPaymentTypeGUID)

        ' Returns the reader kept in ClientSelect17; the caller should finish reading before
        ' making another call on this instance.
        ClientSelect17 = cmClientSelect17.ExecuteReader(CommandBehavior.CloseConnection)
        OpenByPreferredPaymentTypeGUID = ClientSelect17
    End Function

    ' *******************************************************************************************
    ' OpenByOccupationGUID() may be augmented with 'WHERE' criteria. Add parameter values before executing the reader
    ' *******************************************************************************************
    Public Function OpenByOccupationGUID(ByVal occupationGUID As Guid) As IDataReader
      ' Same release-and-rebuild step that every Open method begins with.
      init_reader()
      connDefault = dsDefault.GetReadWriteConnection()
      ' Clients whose OccupationGUID equals the argument, in ClientGUID order. Rows with a NULL
      ' OccupationGUID never match; the free-text OccupationDetails column plays no part in the
      ' filter.
      cmClientSelect17 = connDefault.GetNewCommand(
      "SELECT " & _
        "TM1.[ClientGUID]," & _
        " TM1.[AppointmentQtyOnLoad]," & _
        " TM1.[MailingList]," & _
        " TM1.[Deceased]," & _
        " TM1.[PrivacyFormSigned]," & _
        " TM1.[FirstName]," & _
        " TM1.[LastName]," & _
        " TM1.[DateOfBirth]," & _
        " TM1.[Notes]," & _
        " TM1.[HealthFundMemberID]," & _
        " TM1.[MedicareNo]," & _
        " TM1.[MedicareExpiry]," & _
        " TM1.[SMS_Reminder]," & _
        " TM1.[Email_Reminder]," & _
        " TM1.[Phone_Reminder]," & _
        " TM1.[ClientLastUpdated]," & _
        " TM1.[ClientCreated]," & _
        " TM1.[ClientPractitionerID]," & _
        " TM1.[OccupationDetails]," & _
        " TM1.[Gender]," & _
        " TM1.[ThirdPartyBillableGUID]," & _
        " TM1.[ClientCustomText1]," & _
        " TM1.[ClientCustomText2]," & _
        " TM1.[ClientCustomCheck1]," & _
        " TM1.[ClientCustomCheck2]," & _
        " TM1.[ClientCustomCheck3]," & _
        " TM1.[ClientCustomCheck4]," & _
        " TM1.[ClientCustomCheck5]," & _
        " TM1.[ClientCustomDate1]," & _
        " TM1.[ClientCustomDate2]," & _
        " TM1.[MedicareReferenceNumber]," & _
        " TM1.[MedicareDetailsLastVerifiedDate]," & _
        " TM1.[FriendlyClientID]," & _
        " TM1.[PreferredName]," & _
        " TM1.[RedFlag]," & _
        " TM1.[RedFlagNote]," & _
        " TM1.[ClientEntryTypeID]," & _
        " TM1.[OccupationGUID]," & _
        " TM1.[HealthFundGUID]," & _
        " TM1.[EthnicityGUID]," & _
        " TM1.[BenefitTypeGUID]," & _
        " TM1.[MaritalStatusGUID]," & _
        " TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy," & _
        " TM1.[ClientCreatedBy] AS ClientCreatedBy," & _
        " TM1.[ClientTitleGUID] AS ClientTitleGUID," & _
        " TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID" & _
      " FROM [Client] TM1" & _
      " WHERE" & _
        " TM1.[OccupationGUID] = ?" & _
      " ORDER BY TM1.[ClientGUID] ", False)

        ' One UniqueIdentifier parameter is added on a command that has none and reused otherwise.
        If cmClientSelect17.IDbCommand.Parameters.Count = 0 Then 'Only add new params on the first call
          cmClientSelect17.IDbCommand.Parameters.Add(New SqlCeParameter("OccupationGUID", SqlDbType.UniqueIdentifier))
        End If
        ' Occupation key set through SetParameterGuid at index 0.
        CType(cmClientSelect17, Command).SetParameterGuid(0, occupationGUID)

        ' Executes the filtered query and keeps the reader so that Dispose can close it.
        ClientSelect17 = cmClientSelect17.ExecuteReader(CommandBehavior.CloseConnection)
        OpenByOccupationGUID = ClientSelect17
    End Function

    ' *******************************************************************************************
    ' OpenByClientTitleGUID() may be augmented with 'WHERE' criteria. Add parameter values before executing the reader
    ' *******************************************************************************************
    Public Function OpenByClientTitleGUID(ByVal clientTitleGUID As Guid) As IDataReader
      ' Releases the objects left by any earlier Open and builds a fresh DataStore for the client
      ' title query.
      init_reader()
      connDefault = dsDefault.GetReadWriteConnection()
      ' Equality on ClientTitleGUID, which is selected under an alias equal to its own name. A
      ' NULL title matches no argument.
      cmClientSelect17 = connDefault.GetNewCommand(
      "SELECT " & _
        "TM1.[ClientGUID]," & _
        " TM1.[AppointmentQtyOnLoad]," & _
        " TM1.[MailingList]," & _
        " TM1.[Deceased]," & _
        " TM1.[PrivacyFormSigned]," & _
        " TM1.[FirstName]," & _
        " TM1.[LastName]," & _
        " TM1.[DateOfBirth]," & _
        " TM1.[Notes]," & _
        " TM1.[HealthFundMemberID]," & _
        " TM1.[MedicareNo]," & _
        " TM1.[MedicareExpiry]," & _
        " TM1.[SMS_Reminder]," & _
        " TM1.[Email_Reminder]," & _
        " TM1.[Phone_Reminder]," & _
        " TM1.[ClientLastUpdated]," & _
        " TM1.[ClientCreated]," & _
        " TM1.[ClientPractitionerID]," & _
        " TM1.[OccupationDetails]," & _
        " TM1.[Gender]," & _
        " TM1.[ThirdPartyBillableGUID]," & _
        " TM1.[ClientCustomText1]," & _
        " TM1.[ClientCustomText2]," & _
        " TM1.[ClientCustomCheck1]," & _
        " TM1.[ClientCustomCheck2]," & _
        " TM1.[ClientCustomCheck3]," & _
        " TM1.[ClientCustomCheck4]," & _
        " TM1.[ClientCustomCheck5]," & _
        " TM1.[ClientCustomDate1]," & _
        " TM1.[ClientCustomDate2]," & _
        " TM1.[MedicareReferenceNumber]," & _
        " TM1.[MedicareDetailsLastVerifiedDate]," & _
        " TM1.[FriendlyClientID]," & _
        " TM1.[PreferredName]," & _
        " TM1.[RedFlag]," & _
        " TM1.[RedFlagNote]," & _
        " TM1.[ClientEntryTypeID]," & _
        " TM1.[OccupationGUID]," & _
        " TM1.[HealthFundGUID]," & _
        " TM1.[EthnicityGUID]," & _
        " TM1.[BenefitTypeGUID]," & _
        " TM1.[MaritalStatusGUID]," & _
        " TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy," & _
        " TM1.[ClientCreatedBy] AS ClientCreatedBy," & _
        " TM1.[ClientTitleGUID] AS ClientTitleGUID," & _
        " TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID" & _
      " FROM [Client] TM1" & _
      " WHERE" & _
        " TM1.[ClientTitleGUID] = ?" & _
      " ORDER BY TM1.[ClientGUID] ", False)

        ' The Add is skipped when a parameter is already present, leaving exactly one value for
        ' the single placeholder.
        If cmClientSelect17.IDbCommand.Parameters.Count = 0 Then 'Only add new params on the first call
          cmClientSelect17.IDbCommand.Parameters.Add(New SqlCeParameter("ClientTitleGUID", SqlDbType.UniqueIdentifier))
        End If
        ' Bound through SetParameter rather than SetParameterGuid; the parameter was declared as
        ' UniqueIdentifier above.
        CType(cmClientSelect17, Command).SetParameter(0, clientTitleGUID)

        ' The connection closes with the reader because of CloseConnection, and Dispose closes it
        ' again through connDefault.
        ClientSelect17 = cmClientSelect17.ExecuteReader(CommandBehavior.CloseConnection)
        OpenByClientTitleGUID = ClientSelect17
    End Function

    ' *******************************************************************************************
    ' OpenByClientEntryTypeID() may be augmented with 'WHERE' criteria. Add parameter values before executing the reader
    ' *******************************************************************************************
    Public Function OpenByClientEntryTypeID(ByVal clientEntryTypeID As Integer) As IDataReader
      ' Same release of the previous reader, connection and store before the entry type query is
      ' built.
      init_reader()
      connDefault = dsDefault.GetReadWriteConnection()
      ' Integer equality on ClientEntryTypeID. For example, OpenByClientEntryTypeID(3) returns
      ' every client whose ClientEntryTypeID is 3, ordered by ClientGUID; rows with NULL there are
      ' never included.
      cmClientSelect17 = connDefault.GetNewCommand(
      "SELECT " & _
        "TM1.[ClientGUID]," & _
        " TM1.[AppointmentQtyOnLoad]," & _
        " TM1.[MailingList]," & _
        " TM1.[Deceased]," & _
        " TM1.[PrivacyFormSigned]," & _
        " TM1.[FirstName]," & _
        " TM1.[LastName]," & _
        " TM1.[DateOfBirth]," & _
        " TM1.[Notes]," & _
        " TM1.[HealthFundMemberID]," & _
        " TM1.[MedicareNo]," & _
        " TM1.[MedicareExpiry]," & _
        " TM1.[SMS_Reminder]," & _
        " TM1.[Email_Reminder]," & _
        " TM1.[Phone_Reminder]," & _
        " TM1.[ClientLastUpdated]," & _
        " TM1.[ClientCreated]," & _
        " TM1.[ClientPractitionerID]," & _
        " TM1.[OccupationDetails]," & _
        " TM1.[Gender]," & _
        " TM1.[ThirdPartyBillableGUID]," & _
        " TM1.[ClientCustomText1]," & _
        " TM1.[ClientCustomText2]," & _
        " TM1.[ClientCustomCheck1]," & _
        " TM1.[ClientCustomCheck2]," & _
        " TM1.[ClientCustomCheck3]," & _
        " TM1.[ClientCustomCheck4]," & _
        " TM1.[ClientCustomCheck5]," & _
        " TM1.[ClientCustomDate1]," & _
        " TM1.[ClientCustomDate2]," & _
        " TM1.[MedicareReferenceNumber]," & _
        " TM1.[MedicareDetailsLastVerifiedDate]," & _
        " TM1.[FriendlyClientID]," & _
        " TM1.[PreferredName]," & _
        " TM1.[RedFlag]," & _
        " TM1.[RedFlagNote]," & _
        " TM1.[ClientEntryTypeID]," & _
        " TM1.[OccupationGUID]," & _
        " TM1.[HealthFundGUID]," & _
        " TM1.[EthnicityGUID]," & _
        " TM1.[BenefitTypeGUID]," & _
        " TM1.[MaritalStatusGUID]," & _
        " TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy," & _
        " TM1.[ClientCreatedBy] AS ClientCreatedBy," & _
        " TM1.[ClientTitleGUID] AS ClientTitleGUID," & _
        " TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID" & _
      " FROM [Client] TM1" & _
      " WHERE" & _
        " TM1.[ClientEntryTypeID] = ?" & _
      " ORDER BY TM1.[ClientGUID] ", False)

        ' Adds the Int parameter only on a command with no parameters, so the single ? always has
        ' one value.
        If cmClientSelect17.IDbCommand.Parameters.Count = 0 Then 'Only add new params on the first call
          ' SqlDbType.Int matches the Integer argument, so no conversion is involved when the
          ' value is bound.
          cmClientSelect17.IDbCommand.Parameters.Add(New SqlCeParameter("ClientEntryTypeID", SqlDbType.Int))
        End If
        ' The raw Integer is written into parameter 0 with no trimming or conversion step.
        CType(cmClientSelect17, Command).SetParameter(0, clientEntryTypeID)

        ' Executes the query and returns the reader owned by this instance.
        ClientSelect17 = cmClientSelect17.ExecuteReader(CommandBehavior.CloseConnection)
        OpenByClientEntryTypeID = ClientSelect17
    End Function

    ' *******************************************************************************************
    ' OpenByClientCreatedBy() may be augmented with 'WHERE' criteria. Add parameter values before executing the reader
    ' *******************************************************************************************
    Public Function OpenByClientCreatedBy(ByVal clientCreatedBy As Integer) As IDataReader
      ' Releases what the previous call opened and builds a new store before filtering on the
      ' creating user.
      init_reader()
      connDefault = dsDefault.GetReadWriteConnection()
      ' Clients whose ClientCreatedBy equals the Integer argument, ordered by ClientGUID. The
      ' column is selected under an alias equal to its own name, so reading it by name works
      ' unchanged.
      cmClientSelect17 = connDefault.GetNewCommand(
      "SELECT " & _
        "TM1.[ClientGUID]," & _
        " TM1.[AppointmentQtyOnLoad]," & _
        " TM1.[MailingList]," & _
        " TM1.[Deceased]," & _
        " TM1.[PrivacyFormSigned]," & _
        " TM1.[FirstName]," & _
        " TM1.[LastName]," & _
        " TM1.[DateOfBirth]," & _
        " TM1.[Notes]," & _
        " TM1.[HealthFundMemberID]," & _
        " TM1.[MedicareNo]," & _
        " TM1.[MedicareExpiry]," & _
        " TM1.[SMS_Reminder]," & _
        " TM1.[Email_Reminder]," & _
        " TM1.[Phone_Reminder]," & _
        " TM1.[ClientLastUpdated]," & _
        " TM1.[ClientCreated]," & _
        " TM1.[ClientPractitionerID]," & _
        " TM1.[OccupationDetails]," & _
        " TM1.[Gender]," & _
        " TM1.[ThirdPartyBillableGUID]," & _
        " TM1.[ClientCustomText1]," & _
        " TM1.[ClientCustomText2]," & _
        " TM1.[ClientCustomCheck1]," & _
        " TM1.[ClientCustomCheck2]," & _
        " TM1.[ClientCustomCheck3]," & _
        " TM1.[ClientCustomCheck4]," & _
        " TM1.[ClientCustomCheck5]," & _
        " TM1.[ClientCustomDate1]," & _
        " TM1.[ClientCustomDate2]," & _
        " TM1.[MedicareReferenceNumber]," & _
        " TM1.[MedicareDetailsLastVerifiedDate]," & _
        " TM1.[FriendlyClientID]," & _
        " TM1.[PreferredName]," & _
        " TM1.[RedFlag]," & _
        " TM1.[RedFlagNote]," & _
        " TM1.[ClientEntryTypeID]," & _
        " TM1.[OccupationGUID]," & _
        " TM1.[HealthFundGUID]," & _
        " TM1.[EthnicityGUID]," & _
        " TM1.[BenefitTypeGUID]," & _
        " TM1.[MaritalStatusGUID]," & _
        " TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy," & _
        " TM1.[ClientCreatedBy] AS ClientCreatedBy," & _
        " TM1.[ClientTitleGUID] AS ClientTitleGUID," & _
        " TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID" & _
      " FROM [Client] TM1" & _
      " WHERE" & _
        " TM1.[ClientCreatedBy] = ?" & _
      " ORDER BY TM1.[ClientGUID] ", False)

        ' Creates the Int parameter only on a command with no parameters; otherwise only the value
        ' changes.
        If cmClientSelect17.IDbCommand.Parameters.Count = 0 Then 'Only add new params on the first call
          cmClientSelect17.IDbCommand.Parameters.Add(New SqlCeParameter("ClientCreatedBy", SqlDbType.Int))
        End If
        ' The creator value is bound to index 0, the only placeholder in the statement.
        CType(cmClientSelect17, Command).SetParameter(0, clientCreatedBy)

        ' Returned through ClientSelect17, so disposing this object closes the reader the caller
        ' receives.
        ClientSelect17 = cmClientSelect17.ExecuteReader(CommandBehavior.CloseConnection)
        OpenByClientCreatedBy = ClientSelect17
    End Function

    ' *******************************************************************************************
    ' OpenByClientLastUpdatedBy() may be augmented with 'WHERE' criteria. Add parameter values before executing the reader
    ' *******************************************************************************************
    Public Function OpenByClientLastUpdatedBy(ByVal clientLastUpdatedBy As Integer) As IDataReader
      ' Same teardown and fresh store as every other Open method, run before the last-updated-by
      ' query.
      init_reader()
      connDefault = dsDefault.GetReadWriteConnection()
      ' Integer equality on ClientLastUpdatedBy, ordered by ClientGUID. A row never updated by
      ' anyone recorded there, that is with NULL in the column, is not returned.
      cmClientSelect17 = connDefault.GetNewCommand(
      "SELECT " & _
        "TM1.[ClientGUID]," & _
        " TM1.[AppointmentQtyOnLoad]," & _
        " TM1.[MailingList]," & _
        " TM1.[Deceased]," & _
        " TM1.[PrivacyFormSigned]," & _
        " TM1.[FirstName]," & _
        " TM1.[LastName]," & _
        " TM1.[DateOfBirth]," & _
        " TM1.[Notes]," & _
        " TM1.[HealthFundMemberID]," & _
        " TM1.[MedicareNo]," & _
        " TM1.[MedicareExpiry]," & _
        " TM1.[SMS_Reminder]," & _
        " TM1.[Email_Reminder]," & _
        " TM1.[Phone_Reminder]," & _
        " TM1.[ClientLastUpdated]," & _
        " TM1.[ClientCreated]," & _
        " TM1.[ClientPractitionerID]," & _
        " TM1.[OccupationDetails]," & _
        " TM1.[Gender]," & _
        " TM1.[ThirdPartyBillableGUID]," & _
        " TM1.[ClientCustomText1]," & _
        " TM1.[ClientCustomText2]," & _
        " TM1.[ClientCustomCheck1]," & _
        " TM1.[ClientCustomCheck2]," & _
        " TM1.[ClientCustomCheck3]," & _
        " TM1.[ClientCustomCheck4]," & _
        " TM1.[ClientCustomCheck5]," & _
        " TM1.[ClientCustomDate1]," & _
        " TM1.[ClientCustomDate2]," & _
        " TM1.[MedicareReferenceNumber]," & _
        " TM1.[MedicareDetailsLastVerifiedDate]," & _
        " TM1.[FriendlyClientID]," & _
        " TM1.[PreferredName]," & _
        " TM1.[RedFlag]," & _
        " TM1.[RedFlagNote]," & _
        " TM1.[ClientEntryTypeID]," & _
        " TM1.[OccupationGUID]," & _
        " TM1.[HealthFundGUID]," & _
        " TM1.[EthnicityGUID]," & _
        " TM1.[BenefitTypeGUID]," & _
        " TM1.[MaritalStatusGUID]," & _
        " TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy," & _
        " TM1.[ClientCreatedBy] AS ClientCreatedBy," & _
        " TM1.[ClientTitleGUID] AS ClientTitleGUID," & _
        " TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID" & _
      " FROM [Client] TM1" & _
      " WHERE" & _
        " TM1.[ClientLastUpdatedBy] = ?" & _
      " ORDER BY TM1.[ClientGUID] ", False)

        ' Keeps the parameter count at one by adding the Int parameter only when none exists.
        If cmClientSelect17.IDbCommand.Parameters.Count = 0 Then 'Only add new params on the first call
          cmClientSelect17.IDbCommand.Parameters.Add(New SqlCeParameter("ClientLastUpdatedBy", SqlDbType.Int))
        End If
        ' Binds the user value to parameter 0 without conversion.
        CType(cmClientSelect17, Command).SetParameter(0, clientLastUpdatedBy)

        ' Final step shared by all Open methods: execute with CloseConnection, store the reader
        ' and hand the same object back.
        ClientSelect17 = cmClientSelect17.ExecuteReader(CommandBehavior.CloseConnection)
        OpenByClientLastUpdatedBy = ClientSelect17
    End Function

    ''' <summary>
    ''' Store built by init_reader on every Open. The connection is taken from it, and Cleanup
    ''' disposes it as the last release step in Dispose.
    ''' </summary>
    Private dsDefault As DataStore
    ''' <summary>
    ''' Connection for the current query. Dispose closes it after the reader and before the store.
    ''' </summary>
    Private connDefault As ReadWriteConnection
    ''' <summary>
    ''' Command rebuilt by each Open with that method's SQL. Its parameter, when the query has one,
    ''' sits at index 0.
    ''' </summary>
    Private cmClientSelect17 As ReadWriteCommand
    ''' <summary>
    ''' Reader most recently handed to a caller, kept so that Dispose can close it.
    ''' </summary>
    Private ClientSelect17 As IDataReader

    ' *******************************************************************************************
    ' *******************************************************************************************
    Public Sub Dispose() Implements IDisposable.Dispose
      ' After one pass, a second Dispose or Close does nothing until the next Open resets the
      ' flag. For example, Close followed by Dispose releases the objects only once.
      If Not Me.m_Disposed Then
        ' Set before any release step, so if a Close throws, the instance is still marked disposed
        ' and a retry does not run the closes again.
        Me.m_Disposed = True
        ' The nested Try/Finally blocks fix the release order as reader, then connection, then
        ' store, and make each later step run even when an earlier one throws. The earlier
        ' exception still propagates afterwards unless a later step throws its own.
        Try
          ' The reader goes first because it runs on the connection. With CloseConnection this may
          ' already close the connection, but the explicit connection close below still runs in
          ' every case.
          If ClientSelect17 IsNot Nothing Then ClientSelect17.Close() 'Call the default, parameterless close method.
        Finally
          Try
            ' The Nothing check covers Dispose or Close called on an instance that never reached
            ' GetReadWriteConnection. The connection is closed before the store that supplied it
            ' is disposed.
            If connDefault IsNot Nothing Then connDefault.Close()
          Finally

            ' Sits in the innermost Finally, so the store is disposed even if closing the reader
            ' or the connection throws.
            Cleanup()   'Cleanup can perform extra cleanup
          End Try
        End Try
      End If
    End Sub

    ' *******************************************************************************************
    ' *******************************************************************************************
    Public Sub Close()
      ' Close only forwards to Dispose, so a closed instance can be opened again; the next Open
      ' resets m_Disposed through init_reader.
      Dispose()
    End Sub

    ' *******************************************************************************************
    ' *******************************************************************************************
    Protected Sub Cleanup()
      ' The Nothing check lets Dispose run on an instance that was never opened. dsDefault stays
      ' assigned after disposal, which init_reader relies on when it decides whether to call
      ' Dispose.
      If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

#End Region

    ''' <summary>
    ''' Resets per-open state. It is called from init_reader after the previous objects are released
    ''' and before the new store is created.
    ''' </summary>
    Private Sub Initialize()
      ' Clearing the flag here means that a Dispose after this Open will release the new objects.
      m_Disposed = False

      scmdbuf = "" 'Reset commandbuffer
    End Sub

    ''' <summary>
    ''' Shared first step of every Open method. It must run before the method touches dsDefault,
    ''' because the connection, command and reader all come from the store created here.
    ''' </summary>
    Private Sub init_reader()
      ' dsDefault is never set back to Nothing, so once any store has been built this check is
      ' true. Dispose then either releases the previous objects or, when Close or Dispose already
      ' ran, does nothing because m_Disposed is still True.
      If dsDefault IsNot Nothing Then Dispose()
      ' Runs only after the old objects are released, so resetting the flag cannot leave an older
      ' reader or connection marked live.
      Initialize()
      ' Every Open method calls this, so each call builds a new DataStore from
      ' Configuration.ConnectionString. The fields then point only at the newest store,
      ' connection, command and reader; the previous set was disposed above.
      dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
      ' Clears the flag again once the new store exists, so the store, connection and reader
      ' opened by this call are released by the next Dispose or Close.
      m_Disposed = False
    End Sub

  End Class

End Namespace
