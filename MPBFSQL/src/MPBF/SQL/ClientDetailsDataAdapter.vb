Option Explicit On
Option Strict On

Imports System.Configuration
Imports System.Text.RegularExpressions
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Data
Imports System.Data.Common
Imports System.Guid

Namespace MPBF.SQL
Partial Public Class ClientDetailsDataAdapter
    Implements System.Data.IDataAdapter
Implements vellaLix.MPBF.IClientDetailsDataAdapter

#Region "Events"

#End Region

#Region "Private fields"

    ''' <summary>
    ''' All per-call state lives in instance fields: the target dataset, key row, connection,
    ''' commands, readers and counters. Each call overwrites them, so one instance can serve only
    ''' one call at a time and must not be shared across concurrent callers.
    ''' </summary>
    Private ClientDetailsSet As ClientDetailsDataSet
    Private daCurrentTransaction As System.Data.IDbTransaction

    Private rowClientMedicalConditions As ClientDetailsDataSet.ClientMedicalConditionsRow
    Private rowClientSupplements As ClientDetailsDataSet.ClientSupplementsRow
    Private rowReferral As ClientDetailsDataSet.ReferralRow
    Private rowEmail As ClientDetailsDataSet.EmailRow
    Private rowPhone As ClientDetailsDataSet.PhoneRow
    Private rowAddress As ClientDetailsDataSet.AddressRow
    Private rowContacts As ClientDetailsDataSet.ContactsRow
    Private rowClientMedications As ClientDetailsDataSet.ClientMedicationsRow
    Private rowClient As ClientDetailsDataSet.ClientRow
    Private fillDataParameters() As DbParameter
    ''' <summary>
    ''' The column list is written against two table aliases, TM1 for the client table and T2 for
    ''' the title. Any statement built from it must define both aliases. Title comes back under the
    ''' name ClientTitle, and not as Title.
    ''' </summary>
    Private ReadOnly m_SelectString11 As String = "TM1.[ClientGUID], TM1.[MailingList], TM1.[Deceased], TM1.[PrivacyFormSigned], TM1.[AppointmentQtyOnLoad], TM1.[FriendlyClientID], TM1.[FirstName], TM1.[LastName], TM1.[PreferredName], TM1.[DateOfBirth], TM1.[Notes], TM1.[HealthFundMemberID], TM1.[MedicareNo], TM1.[MedicareExpiry], TM1.[SMS_Reminder], TM1.[Email_Reminder], TM1.[Phone_Reminder], T2.[Title] AS ClientTitle, TM1.[ClientLastUpdated], TM1.[ClientCreated], TM1.[ClientPractitionerID], TM1.[OccupationDetails], TM1.[Gender], TM1.[ThirdPartyBillableGUID], TM1.[ClientCustomText1], TM1.[ClientCustomText2], TM1.[ClientCustomCheck1], TM1.[ClientCustomCheck2], TM1.[ClientCustomCheck3], TM1.[ClientCustomCheck4], TM1.[ClientCustomCheck5], TM1.[ClientCustomDate1], TM1.[ClientCustomDate2], TM1.[MedicareReferenceNumber], TM1.[MedicareDetailsLastVerifiedDate], TM1.[RedFlag], TM1.[RedFlagNote], TM1.[ClientEntryTypeID], TM1.[OccupationGUID], TM1.[HealthFundGUID], TM1.[EthnicityGUID], TM1.[BenefitTypeGUID], TM1.[MaritalStatusGUID], TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, TM1.[ClientCreatedBy] AS ClientCreatedBy, TM1.[ClientTitleGUID] AS ClientTitleGUID, TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID"

    Private RcdFound11 As Short
    Private RcdFound22 As Short
    Private RcdFound24 As Short
    Private RcdFound60 As Short
    Private RcdFound32 As Short
    Private RcdFound54 As Short
    Private RcdFound3 As Short
    Private RcdFound26 As Short
    Private RcdFound23 As Short
    Private IsModified As Short
    Private recordCount As Integer
    Private Gx_cnt As Integer
    Private scmdbuf As String
    Private m_SubSelTopString22 As String
    Private m_WhereStringSub As String
    Private m_SubSelTopString24 As String
    Private m_SubSelTopString60 As String
    Private m_SubSelTopString32 As String
    Private m_SubSelTopString54 As String
    Private m_SubSelTopString3 As String
    Private m_SubSelTopString26 As String
    Private m_SubSelTopString23 As String
    Private m_WhereString As String
    Private X38Appoint As Date
    Private _Gxremove As Boolean
    Private _Gxremove167 As Boolean
    Private _Gxremove163 As Boolean
    Private _Gxremove148 As Boolean
    Private _Condition As Boolean
    Private _Gxremove144 As Boolean
    Private _Gxremove137 As Boolean
    Private _Gxremove130 As Boolean
    Private _Gxremove123 As Boolean
    Private _Gxremove119 As Boolean
    Private dsDefault As Deklarit.Data.DataStore
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager
    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmClientSelect1 As Deklarit.Data.ReadWriteCommand
    Private ClientSelect1 As System.Data.IDataReader
    Private cmClientSelect2 As Deklarit.Data.ReadWriteCommand
    Private ClientSelect2 As System.Data.IDataReader
    Private cmClientSelect3 As Deklarit.Data.ReadWriteCommand
    Private ClientSelect3 As System.Data.IDataReader
    Private cmClientSelect4 As Deklarit.Data.ReadWriteCommand
    Private ClientSelect4 As System.Data.IDataReader
    Private cmClientSelect5 As Deklarit.Data.ReadWriteCommand
    Private ClientSelect5 As System.Data.IDataReader
    Private cmClientSelect6 As Deklarit.Data.ReadWriteCommand
    Private ClientSelect6 As System.Data.IDataReader
    Private cmClientSelect7 As Deklarit.Data.ReadWriteCommand
    Private ClientSelect7 As System.Data.IDataReader
    Private cmClientSelect8 As Deklarit.Data.ReadWriteCommand
    Private ClientSelect8 As System.Data.IDataReader
    Private cmClientSelect9 As Deklarit.Data.ReadWriteCommand
    Private ClientSelect9 As System.Data.IDataReader
    Private cmClientSelect10 As Deklarit.Data.ReadWriteCommand
    Private ClientSelect10 As System.Data.IDataReader
    Private cmClientSelect11 As Deklarit.Data.ReadWriteCommand
    Private ClientSelect11 As System.Data.IDataReader
    Private cmClientSelect12 As Deklarit.Data.ReadWriteCommand
    Private ClientSelect12 As System.Data.IDataReader
    Private cmClientSelect13 As Deklarit.Data.ReadWriteCommand
    Private ClientSelect13 As System.Data.IDataReader
    Private cmClientSelect14 As Deklarit.Data.ReadWriteCommand
    Private ClientSelect14 As System.Data.IDataReader
    Private cmClientMedicalConditionsSelect2 As Deklarit.Data.ReadWriteCommand
    Private ClientMedicalConditionsSelect2 As System.Data.IDataReader
    Private cmClientSupplementsSelect2 As Deklarit.Data.ReadWriteCommand
    Private ClientSupplementsSelect2 As System.Data.IDataReader
    Private cmReferralSelect2 As Deklarit.Data.ReadWriteCommand
    Private ReferralSelect2 As System.Data.IDataReader
    Private cmEmailSelect2 As Deklarit.Data.ReadWriteCommand
    Private EmailSelect2 As System.Data.IDataReader
    Private cmPhoneSelect2 As Deklarit.Data.ReadWriteCommand
    Private PhoneSelect2 As System.Data.IDataReader
    Private cmAddressSelect2 As Deklarit.Data.ReadWriteCommand
    Private AddressSelect2 As System.Data.IDataReader
    Private cmContactsSelect2 As Deklarit.Data.ReadWriteCommand
    Private ContactsSelect2 As System.Data.IDataReader
    Private cmClientMedicationsSelect2 As Deklarit.Data.ReadWriteCommand
    Private ClientMedicationsSelect2 As System.Data.IDataReader
    Private cmClientSelect17 As Deklarit.Data.ReadWriteCommand
    Private ClientSelect17 As System.Data.IDataReader
    Private Gx_mode As System.Data.StatementType
    Private sMode22 As System.Data.StatementType
    Private sMode24 As System.Data.StatementType
    Private sMode60 As System.Data.StatementType
    Private sMode32 As System.Data.StatementType
    Private sMode54 As System.Data.StatementType
    Private sMode3 As System.Data.StatementType
    Private sMode26 As System.Data.StatementType
    Private sMode23 As System.Data.StatementType
    Private sMode11 As System.Data.StatementType
    Private m__ClientGUIDOriginal As Object
    Private m__MedicalConditionGUIDOriginal As Object
    Private m__SupplementQtyOriginal As Object
    Private m__SupplementGUIDOriginal As Object
    Private m__ReferralDetailsOriginal As Object
    Private m__ReferralDateOriginal As Object
    Private m__ReferralDurationMonthsOriginal As Object
    Private m__ReferralDurationNoOfVisitsOriginal As Object
    Private m__IsCurrentReferralOriginal As Object
    Private m__EAPReferralNumberOriginal As Object
    Private m__EAPReferralQtyUsedOriginal As Object
    Private m__ReferralATAPSNoOriginal As Object
    Private m__ReferralOrderNoOriginal As Object
    Private m__InsuranceTypeIDOriginal As Object
    Private m__ReferrerGUIDOriginal As Object
    Private m__ReferralReasonGUIDOriginal As Object
    Private m__PrimaryEmailOriginal As Object
    Private m__EmailAddressOriginal As Object
    Private m__PrimaryPhoneOriginal As Object
    Private m__PhoneNoOriginal As Object
    Private m__PhoneExtensionOriginal As Object
    Private m__PhoneNotesOriginal As Object
    Private m__PhoneTypeGUIDOriginal As Object
    Private m__AddressLine1Original As Object
    Private m__AddressLine2Original As Object
    Private m__AddressTypeGUIDOriginal As Object
    Private m__PostcodeGUIDOriginal As Object
    Private m__ContactDateOriginal As Object
    Private m__ContactTimeOriginal As Object
    Private m__MessageDetailOriginal As Object
    Private m__ContactTypeIDOriginal As Object
    Private m__LetterIDOriginal As Object
    Private m__MedicationNotesOriginal As Object
    Private m__MedicationGUIDOriginal As Object
    Private m__MailingListOriginal As Object
    Private m__DeceasedOriginal As Object
    Private m__PrivacyFormSignedOriginal As Object
    Private m__AppointmentQtyOnLoadOriginal As Object
    Private m__FriendlyClientIDOriginal As Object
    Private m__FirstNameOriginal As Object
    Private m__LastNameOriginal As Object
    Private m__PreferredNameOriginal As Object
    Private m__DateOfBirthOriginal As Object
    Private m__NotesOriginal As Object
    Private m__HealthFundMemberIDOriginal As Object
    Private m__MedicareNoOriginal As Object
    Private m__MedicareExpiryOriginal As Object
    Private m__SMS_ReminderOriginal As Object
    Private m__Email_ReminderOriginal As Object
    Private m__Phone_ReminderOriginal As Object
    Private m__ClientLastUpdatedOriginal As Object
    Private m__ClientCreatedOriginal As Object
    Private m__ClientPractitionerIDOriginal As Object
    Private m__OccupationDetailsOriginal As Object
    Private m__GenderOriginal As Object
    Private m__ThirdPartyBillableGUIDOriginal As Object
    Private m__ClientCustomText1Original As Object
    Private m__ClientCustomText2Original As Object
    Private m__ClientCustomCheck1Original As Object
    Private m__ClientCustomCheck2Original As Object
    Private m__ClientCustomCheck3Original As Object
    Private m__ClientCustomCheck4Original As Object
    Private m__ClientCustomCheck5Original As Object
    Private m__ClientCustomDate1Original As Object
    Private m__ClientCustomDate2Original As Object
    Private m__MedicareReferenceNumberOriginal As Object
    Private m__MedicareDetailsLastVerifiedDateOriginal As Object
    Private m__RedFlagOriginal As Object
    Private m__RedFlagNoteOriginal As Object
    Private m__ClientEntryTypeIDOriginal As Object
    Private m__OccupationGUIDOriginal As Object
    Private m__HealthFundGUIDOriginal As Object
    Private m__EthnicityGUIDOriginal As Object
    Private m__BenefitTypeGUIDOriginal As Object
    Private m__MaritalStatusGUIDOriginal As Object
    Private m__ClientLastUpdatedByOriginal As Object
    Private m__ClientCreatedByOriginal As Object
    Private m__ClientTitleGUIDOriginal As Object
    Private m__PreferredPaymentTypeGUIDOriginal As Object
    Private m_Command As Deklarit.Data.ReadWriteCommand

#End Region

#Region "IClientDetailsDataAdapter Initializer and Transaction Property"

    ''' <summary>
    ''' Initializes the required members
    ''' </summary>
    Private Sub InitializeMembers()
        ' Every public entry point calls this first, and each call replaces the dataset, the
        ' DataStore and whatever Initialize sets. Nothing from an earlier call carries over,
        ' except the Transaction value and fillDataParameters.
        Me.ClientDetailsSet = New ClientDetailsDataSet()
        Initialize()

        'Get our datastore instance
        dsDefault = New Deklarit.Data.DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    End Sub

    ''' <summary>
    ''' The active transaction used when communicating with the database.
    ''' </summary>
    Public Property Transaction() As System.Data.IDbTransaction Implements vellaLix.MPBF.IClientDetailsDataAdapter.Transaction
        Get
            ' The stored transaction is handed to GetReadWriteConnection by every fill and count
            ' call. Set it before those calls for them to take part in it.
            Return Me.daCurrentTransaction
        End Get
        Set(ByVal transaction As System.Data.IDbTransaction)
            ' The value is only stored here, with no check. It takes effect at the next call that
            ' opens a connection.
            Me.daCurrentTransaction = transaction
        End Set
    End Property
#End Region

#Region "DataAdapter Properties"

    ''' <summary>
    ''' Controls the action to take when you call the <see cref="Fill" /> or <see cref="Update" /> method and the table that is being filled or updated has columns that do not match the columns in the DataSet.
    ''' Currently only the default value (<see cref="MissingMappingAction.Passthrough" />) is supported.
    ''' </summary>
    ''' <value>A value that specifies whether extra columns will be added to the table. The default value is <see cref="MissingMappingAction.Passthrough" />.</value>
    ''' <returns>One of the <see cref="MissingMappingAction" /> values.</returns>
    Public Property MissingMappingAction() As MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            ' The setter discards its value, so this property always reads Passthrough whatever is
            ' assigned.
            Return MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As MissingMappingAction)
        End Set
    End Property

    ''' <summary>
    ''' Controls the action to take when you call the <see cref="Fill" /> or <see cref="Update" /> method and the table schema that is being updated has columns that do not match the columns in the DataSet.
    ''' Currently only the default value (<see cref="MissingSchemaAction.Ignore" />) is supported.
    ''' </summary>
    ''' <value>A value that specifies whether extra columns will be added to the table schema. The default value is <see cref="MissingSchemaAction.Ignore" />.</value>
    ''' <returns>One of the <see cref="MissingSchemaAction" /> values.</returns>
    Public Property MissingSchemaAction() As MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            ' The setter discards its value, so this property always reads Ignore whatever is
            ' assigned.
            Return MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As MissingSchemaAction)
        End Set
    End Property

    ''' <summary>
    ''' Contains a collection of <strong>DataTableMapping</strong> objects.
    ''' Currently a collection with no items is returned as no table mappings have yet been implemented.
    ''' </summary>
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            ' A new empty collection is built on every read. Mappings added to the returned object
            ' are not kept and have no effect on any fill.
            Dim retVal As New System.Data.Common.DataTableMappingCollection

            Return retVal
        End Get
    End Property

#End Region

#Region "Public FillSchema methods"
    ''' <summary>
    ''' Only accepts a parametre of type SchemaType = System.Data.SchemaType.Source and returns schema tables in a dummy way by copying the requested tables
    ''' as per the DataSet object passed in as a parametre
    ''' </summary>
    ''' <param name="dataSet">DataSet object of type System.Data.DataSet.</param>
    ''' <param name="schemaType">SchemaType enumeration of type System.Data.SchemaType</param>
    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
        ' Visual Basic sizes arrays by upper bound, so the bound is dataSet.Tables.Count - 1 and
        ' the array holds exactly Count elements. CopyTo fills every slot. schemaType is never read: the
        ' result comes only from tables already in dataSet, and no database call is made.
        Dim retVal(dataSet.Tables.Count - 1) As DataTable
        dataSet.Tables.CopyTo(retVal, 0)
        Return retVal
    End Function

#End Region

#Region "IClientDetailsDataAdapter Overloads for Client"

#Region "Public Fill Overloads for Client"

    ''' <summary>
    ''' Fill a typed dataset for the Client table (given an IDataRecord, with keys all pointing to valid data)
    ''' </summary>
    ''' <param name="dataSet">A <see cref="ClientDetailsDataSet" /> to fill.</param>
    ''' <param name="dataRecord">An <see cref="IDataRecord" /> for a Client record where the
    ''' Primary Key elements correspond to a valid record in the database.</param>
    Public Overridable Overloads Function Fill(ByVal dataSet As ClientDetailsDataSet, ByVal dataRecord As System.Data.IDataRecord) As Integer
        ' The record must expose a column named ClientGUID. A DBNull value there makes CType throw
        ' InvalidCastException before any database work starts.
        Return Fill(dataSet, CType(dataRecord("ClientGUID"), System.Guid))
    End Function

    ''' <summary>
    ''' Fill a typed dataset for the Client table (given a DataRow, with keys all pointing to valid data)
    ''' </summary>
    ''' <param name="dataSet">A <see cref="ClientDetailsDataSet" /> to fill.</param>
    ''' <param name="dataRecord">A <see cref="DataRow" /> for a Client record where the
    ''' Primary Key elements correspond to a valid record in the database.</param>
    Public Overridable Overloads Function Fill(ByVal dataSet As ClientDetailsDataSet, ByVal dataRecord As System.Data.DataRow) As Integer
        ' Same contract as the IDataRecord overload: the row needs a non-null ClientGUID column,
        ' and a missing row throws ClientNotFoundException.
        Return Fill(dataSet, CType(dataRecord("ClientGUID"), System.Guid))
    End Function

    ''' <summary>
    ''' Fill a typed dataset for the Client table (given the primary key)
    ''' </summary>
    ''' <param name="dataSet">A <see cref="ClientDetailsDataSet" /> to fill.</param>
    ''' <param name="clientGUID">A <see cref="System.Guid"></see> value for the 'ClientGUID'
    ''' column corresponding to a valid record in the database.</param>
    Public Overridable Overloads Function Fill(ByVal dataSet As ClientDetailsDataSet, ByVal clientGUID As System.Guid) As Integer Implements vellaLix.MPBF.IClientDetailsDataAdapter.Fill
        'For backward compatibility this method still throws a ClientNotFoundException if the record
        'wasn't already in the database. FillByClientGUID does not throw an exception when the record
        'isn't found.
        If Not FillByClientGUID(dataSet, clientGUID) Then
            Throw New ClientNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, _
                        resourceManager.GetString("inex"), _
                        resourceManagerTables.GetString("Client")))
        End If
        ' The return value carries no row count. Every Fill overload here returns 0 on success.
        ' Callers learn whether a row was found from the exception above, or from the Boolean
        ' result of FillByClientGUID.
        Return 0
    End Function

    Public Overridable Overloads Function Fill(ByVal dataSet As ClientDetailsDataSet) As Integer Implements vellaLix.MPBF.IClientDetailsDataAdapter.Fill
        ' When fillDataParameters and its Value are set, only its first entry is used. Its value's string form
        ' must parse as a Guid, or New Guid throws FormatException. The call goes through
        ' Fill(dataSet, Guid), which throws ClientNotFoundException when no row matches. Its
        ' return value is discarded.
        If fillDataParameters IsNot Nothing AndAlso fillDataParameters(0).Value IsNot Nothing Then
            Fill(dataSet, New Guid(fillDataParameters(0).Value.ToString))
        Else
            ' Unlike the keyed overloads, here InitializeMembers and the connection request sit
            ' inside the Try, so Cleanup runs even if they fail.
            Try
                InitializeMembers()

                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                ClientDetailsSet = dataSet

                ' With no key to filter on, the load uses startRow 0 and maxRows -1, the same pair
                ' every non-paged overload passes.
                LoadChildClient(0, -1)

                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
        End If

        Return 0
    End Function

#End Region

#Region "Public FillByClientGUID Functions for Client"

    ''' <summary>
    ''' Fill a typed dataset for the Client table (given the primary key) even though it may have been optimized
    ''' because it also happens to be a foreign key to another table as is the case with parent-child relationships
    ''' </summary>
    ''' <param name="dataSet">A <see cref="ClientDetailsDataSet" /> to fill.</param>
    ''' <param name="clientGUID">A <see cref="System.Guid"></see> value for the 'ClientGUID'
    ''' column corresponding to a valid record in the database.</param>
    ''' <returns><b>True</b> if the record could be filled.</returns>
    ''' <remarks>The <b>Byxxx</b> part of the method name indicates that this method fills your
    ''' typed <see cref="DataSet" /> with a Client record (given the primary key), even though
    ''' it may have been optimized because it also happens to be a foreign key to another table as is the case with
    ''' parent-child relationships.</remarks>
    Public Overridable Overloads Function FillByClientGUID(ByVal dataSet As ClientDetailsDataSet, ByVal clientGUID As System.Guid) As Boolean Implements vellaLix.MPBF.IClientDetailsDataAdapter.FillByClientGUID
        InitializeMembers()

        ' dsDefault is created inside InitializeMembers, so the connection can only be requested
        ' after it. On a first call made in the other order, dsDefault would still be Nothing.
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            ' This assignment must come after InitializeMembers, which points ClientDetailsSet at a
            ' new empty dataset. Swapping the order would load into that throwaway set instead of the
            ' caller's.
            ClientDetailsSet = dataSet

            ' The Load call below takes no key argument, so the search key travels in this field. The
            ' row is created from the Client table but is never added to it here. It only holds the
            ' key value set on the next line.
            rowClient = ClientDetailsSet.Client.NewClientRow
            rowClient.ClientGUID = clientGUID

            LoadByClientGUID(0, -1)
            ' AcceptChanges applies to the whole caller-supplied dataset. Loaded rows become
            ' Unchanged, so a later Update does not treat them as inserts. Any edits the caller
            ' had pending in dataSet before this call are accepted too, and are then no longer
            ' seen as changes.
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        ' RcdFound11 is set during the load and read only after Cleanup. Zero means no Client row
        ' matched the key, and the method reports that as False instead of throwing.
        If Me.RcdFound11 = 0 Then
            Return False
        Else
            Return True
        End If

    End Function

#End Region

#Region "Public FillByMaritalStatusGUID Functions for Client"

    ''' <summary>
    ''' Fill and return a dataset of client records, that match the key values provided by the 'MaritalStatusGUID' value.
    ''' </summary>
    ''' <param name="dataSet">A <see cref="ClientDetailsDataSet" /> to fill.</param>
    ''' <param name="maritalStatusGUID">The specified 'MaritalStatusGUID' value.</param>
    Public Overridable Overloads Function FillByMaritalStatusGUID(ByVal dataSet As ClientDetailsDataSet, ByVal maritalStatusGUID As System.Guid) As Integer Implements vellaLix.MPBF.IClientDetailsDataAdapter.FillByMaritalStatusGUID
        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            ClientDetailsSet = dataSet

            rowClient = ClientDetailsSet.Client.NewClientRow
            rowClient.MaritalStatusGUID = maritalStatusGUID

            ' This non-paged form uses startRow 0 and maxRows -1, as FillByClientGUID does.
            LoadByMaritalStatusGUID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        ' Returns 0 whether or not any client matched. Use GetRecordCountByMaritalStatusGUID to
        ' learn how many rows exist.
        Return 0
    End Function

    ''' <summary>
    ''' Fill and return a dataset of client records, that match the key values provided by the 'MaritalStatusGUID' value.
    ''' </summary>
    ''' <param name="dataSet">A <see cref="ClientDetailsDataSet" /> to fill.</param>
    ''' <param name="maritalStatusGUID">The specified 'MaritalStatusGUID' value.</param>
    ''' <param name="startRow">The given startRow, if only 5 rows should be returned, startRow would be 5.</param>
    ''' <param name="maxRows">The given maxRows, if only 5 rows should be returned, maxRows would be 5</param>
    Public Overridable Overloads Function FillPageByMaritalStatusGUID(ByVal dataSet As ClientDetailsDataSet, ByVal maritalStatusGUID As System.Guid, _
                                                                      ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDetailsDataAdapter.FillPageByMaritalStatusGUID
        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            ClientDetailsSet = dataSet

            rowClient = ClientDetailsSet.Client.NewClientRow
            rowClient.MaritalStatusGUID = maritalStatusGUID

            ' startRow and maxRows pass through unchecked. Pair this with
            ' GetRecordCountByMaritalStatusGUID to size the paging. For example, a count of 23
            ' with maxRows 10 needs three calls.
            LoadByMaritalStatusGUID(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try


        Return 0
    End Function

    ''' <summary>
    ''' Returns the number of client records that match the key values provided by the 'MaritalStatusGUID' value.
    ''' </summary>
    ''' <param name="maritalStatusGUID">The specified 'MaritalStatusGUID' value.</param>
    Public Overridable Overloads Function GetRecordCountByMaritalStatusGUID(ByVal maritalStatusGUID As System.Guid) As Integer Implements IClientDetailsDataAdapter.GetRecordCountByMaritalStatusGUID
        ' InitializeMembers sits inside the Try, so Cleanup runs even when setup fails. The count
        ' is evaluated before the Finally block runs.
        Try
            InitializeMembers()

            Return GetInternalRecordCountByMaritalStatusGUID(maritalStatusGUID)
        Finally
            Cleanup()
        End Try

    End Function

    Private Overloads Function GetInternalRecordCountByMaritalStatusGUID(ByVal maritalStatusGUID As System.Guid) As Integer

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        ' WITH (NOLOCK) reads without shared locks. The count can include rows from uncommitted
        ' transactions and may differ from what a fill run straight after returns.
        cmClientSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [Client] WITH (NOLOCK) WHERE [MaritalStatusGUID] = @MaritalStatusGUID ", False)
        ' The check keeps the parameter from being added a second time when the command already
        ' carries it.
        If cmClientSelect1.IDbCommand.Parameters.Count = 0 Then
            cmClientSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MaritalStatusGUID", DbType.Guid))
        End If
        cmClientSelect1.SetParameterGuid(0, maritalStatusGUID)

        ClientSelect1 = cmClientSelect1.FetchData

        ' A null result is reported as a count of 0.
        If ClientSelect1.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = CType(ClientSelect1.GetInt32(0), Integer)
        End If
        ' The reader is closed before returning so the connection is free for the next command on
        ' it.
        ClientSelect1.Close()

        Return recordCount
    End Function

#End Region

#Region "Public FillByBenefitTypeGUID Functions for Client"

    ''' <summary>
    ''' Fill and return a dataset of client records, that match the key values provided by the 'BenefitTypeGUID' value.
    ''' </summary>
    ''' <param name="dataSet">A <see cref="ClientDetailsDataSet" /> to fill.</param>
    ''' <param name="benefitTypeGUID">The specified 'BenefitTypeGUID' value.</param>
    Public Overridable Overloads Function FillByBenefitTypeGUID(ByVal dataSet As ClientDetailsDataSet, ByVal benefitTypeGUID As System.Guid) As Integer Implements vellaLix.MPBF.IClientDetailsDataAdapter.FillByBenefitTypeGUID
        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            ClientDetailsSet = dataSet

            rowClient = ClientDetailsSet.Client.NewClientRow
            rowClient.BenefitTypeGUID = benefitTypeGUID

            LoadByBenefitTypeGUID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        ' Returns 0 whether or not any client matched. Use GetRecordCountByBenefitTypeGUID for a
        ' count.
        Return 0
    End Function

    ''' <summary>
    ''' Fill and return a dataset of client records, that match the key values provided by the 'BenefitTypeGUID' value.
    ''' </summary>
    ''' <param name="dataSet">A <see cref="ClientDetailsDataSet" /> to fill.</param>
    ''' <param name="benefitTypeGUID">The specified 'BenefitTypeGUID' value.</param>
    ''' <param name="startRow">The given startRow, if only 5 rows should be returned, startRow would be 5.</param>
    ''' <param name="maxRows">The given maxRows, if only 5 rows should be returned, maxRows would be 5</param>
    Public Overridable Overloads Function FillPageByBenefitTypeGUID(ByVal dataSet As ClientDetailsDataSet, ByVal benefitTypeGUID As System.Guid, _
                                                                    ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDetailsDataAdapter.FillPageByBenefitTypeGUID
        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            ClientDetailsSet = dataSet

            rowClient = ClientDetailsSet.Client.NewClientRow
            rowClient.BenefitTypeGUID = benefitTypeGUID

            ' startRow and maxRows pass through unchecked. Use GetRecordCountByBenefitTypeGUID
            ' with the same key to know how many pages exist.
            LoadByBenefitTypeGUID(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Returns the number of client records that match the key values provided by the 'BenefitTypeGUID' value.
    ''' </summary>
    ''' <param name="benefitTypeGUID">The specified 'BenefitTypeGUID' value.</param>
    Public Overridable Overloads Function GetRecordCountByBenefitTypeGUID(ByVal benefitTypeGUID As System.Guid) As Integer Implements IClientDetailsDataAdapter.GetRecordCountByBenefitTypeGUID
        Try
            InitializeMembers()

            Return GetInternalRecordCountByBenefitTypeGUID(benefitTypeGUID)
        Finally
            Cleanup()
        End Try

    End Function

    Private Overloads Function GetInternalRecordCountByBenefitTypeGUID(ByVal benefitTypeGUID As System.Guid) As Integer

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        ' WITH (NOLOCK) reads without shared locks. The count can include uncommitted rows and may
        ' not match a later fill.
        cmClientSelect2 = connDefault.GetCommand("SELECT COUNT(*) FROM [Client] WITH (NOLOCK) WHERE [BenefitTypeGUID] = @BenefitTypeGUID ", False)
        ' Adds the parameter only when the command does not already carry it, so it is never added
        ' twice.
        If cmClientSelect2.IDbCommand.Parameters.Count = 0 Then
            cmClientSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@BenefitTypeGUID", DbType.Guid))
        End If
        cmClientSelect2.SetParameter(0, benefitTypeGUID)

        ClientSelect2 = cmClientSelect2.FetchData

        If ClientSelect2.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = CType(ClientSelect2.GetInt32(0), Integer)
        End If
        ClientSelect2.Close()

        Return recordCount
    End Function

#End Region

#Region "Public FillByThirdPartyBillableGUID Functions for Client"

    ''' <summary>
    ''' Fill and return a dataset of client records, that match the key values provided by the 'ThirdPartyBillableGUID' value.
    ''' </summary>
    ''' <param name="dataSet">A <see cref="ClientDetailsDataSet" /> to fill.</param>
    ''' <param name="thirdPartyBillableGUID">The specified 'ThirdPartyBillableGUID' value.</param>
    Public Overridable Overloads Function FillByThirdPartyBillableGUID(ByVal dataSet As ClientDetailsDataSet, ByVal thirdPartyBillableGUID As System.Guid) As Integer Implements vellaLix.MPBF.IClientDetailsDataAdapter.FillByThirdPartyBillableGUID
        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            ClientDetailsSet = dataSet

            rowClient = ClientDetailsSet.Client.NewClientRow
            rowClient.ThirdPartyBillableGUID = thirdPartyBillableGUID

            LoadByThirdPartyBillableGUID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        ' Returns 0 whether or not any client matched. Use GetRecordCountByThirdPartyBillableGUID
        ' for a count.
        Return 0
    End Function

    ''' <summary>
    ''' Fill and return a dataset of client records, that match the key values provided by the 'ThirdPartyBillableGUID' value.
    ''' </summary>
    ''' <param name="dataSet">A <see cref="ClientDetailsDataSet" /> to fill.</param>
    ''' <param name="thirdPartyBillableGUID">The specified 'ThirdPartyBillableGUID' value.</param>
    ''' <param name="startRow">The given startRow, if only 5 rows should be returned, startRow would be 5.</param>
    ''' <param name="maxRows">The given maxRows, if only 5 rows should be returned, maxRows would be 5</param>
    Public Overridable Overloads Function FillPageByThirdPartyBillableGUID(ByVal dataSet As ClientDetailsDataSet, ByVal thirdPartyBillableGUID As System.Guid, _
                                                                            ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDetailsDataAdapter.FillPageByThirdPartyBillableGUID
        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            ClientDetailsSet = dataSet

            rowClient = ClientDetailsSet.Client.NewClientRow
            rowClient.ThirdPartyBillableGUID = thirdPartyBillableGUID

            ' startRow and maxRows pass through unchecked. Use
            ' GetRecordCountByThirdPartyBillableGUID with the same key to know how many pages
            ' exist.
            LoadByThirdPartyBillableGUID(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Returns the number of client records that match the key values provided by the 'ThirdPartyBillableGUID' value.
    ''' </summary>
    ''' <param name="thirdPartyBillableGUID">The specified 'ThirdPartyBillableGUID' value.</param>
    Public Overridable Overloads Function GetRecordCountByThirdPartyBillableGUID(ByVal thirdPartyBillableGUID As System.Guid) As Integer Implements IClientDetailsDataAdapter.GetRecordCountByThirdPartyBillableGUID
        Try
            InitializeMembers()

            Return GetInternalRecordCountByThirdPartyBillableGUID(thirdPartyBillableGUID)
        Finally
            Cleanup()
        End Try

    End Function

    Private Overloads Function GetInternalRecordCountByThirdPartyBillableGUID(ByVal thirdPartyBillableGUID As System.Guid) As Integer

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        ' WITH (NOLOCK) reads without shared locks. The count can include uncommitted rows and may
        ' not match a later fill.
        cmClientSelect3 = connDefault.GetCommand("SELECT COUNT(*) FROM [Client] WITH (NOLOCK) WHERE [ThirdPartyBillableGUID] = @ThirdPartyBillableGUID ", False)
        ' Adds the parameter only when the command does not already carry it, so it is never added
        ' twice.
        If cmClientSelect3.IDbCommand.Parameters.Count = 0 Then
            cmClientSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ThirdPartyBillableGUID", DbType.Guid))
        End If
        cmClientSelect3.SetParameter(0, thirdPartyBillableGUID)

        ClientSelect3 = cmClientSelect3.FetchData

        If ClientSelect3.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = CType(ClientSelect3.GetInt32(0), Integer)
        End If
        ClientSelect3.Close()

        Return recordCount
    End Function

#End Region

#Region "Public FillByFirstName Functions for Client"

    ''' <summary>
    ''' Fill and return a dataset of client records, that match the key values provided by the 'FirstName' value.
    ''' </summary>
    ''' <param name="dataSet">A <see cref="ClientDetailsDataSet" /> to fill.</param>
    ''' <param name="firstName">The specified 'FirstName' value.</param>
    Public Overridable Overloads Function FillByFirstName(ByVal dataSet As ClientDetailsDataSet, ByVal firstName As System.String) As Integer Implements vellaLix.MPBF.IClientDetailsDataAdapter.FillByFirstName
        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            ClientDetailsSet = dataSet

            rowClient = ClientDetailsSet.Client.NewClientRow
            rowClient.FirstName = firstName

            LoadByFirstName(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        ' Returns 0 whether or not any client matched. Use GetRecordCountByFirstName for a count.
        Return 0
    End Function

    ''' <summary>
    ''' Fill and return a dataset of client records, that match the key values provided by the 'FirstName' value.
    ''' </summary>
    ''' <param name="dataSet">A <see cref="ClientDetailsDataSet" /> to fill.</param>
    ''' <param name="firstName">The specified 'FirstName' value.</param>
    ''' <param name="startRow">The given startRow, if only 5 rows should be returned, startRow would be 5.</param>
    ''' <param name="maxRows">The given maxRows, if only 5 rows should be returned, maxRows would be 5</param>
    Public Overridable Overloads Function FillPageByFirstName(ByVal dataSet As ClientDetailsDataSet, ByVal firstName As System.String, _
                                                              ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDetailsDataAdapter.FillPageByFirstName
        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            ClientDetailsSet = dataSet

            rowClient = ClientDetailsSet.Client.NewClientRow
            rowClient.FirstName = firstName

            ' startRow and maxRows pass through unchecked. Use GetRecordCountByFirstName with the
            ' same name to know how many pages exist.
            LoadByFirstName(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Returns the number of client records that match the key values provided by the 'FirstName' value.
    ''' </summary>
    ''' <param name="firstName">The specified 'FirstName' value.</param>
    Public Overridable Overloads Function GetRecordCountByFirstName(ByVal firstName As System.String) As Integer Implements IClientDetailsDataAdapter.GetRecordCountByFirstName
        Try
            InitializeMembers()

            Return GetInternalRecordCountByFirstName(firstName)
        Finally
            Cleanup()
        End Try

    End Function

    Private Overloads Function GetInternalRecordCountByFirstName(ByVal firstName As System.String) As Integer

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        ' This is an exact equality match, not a prefix or LIKE search. Whether letter case
        ' matters depends on the column collation. NOLOCK means uncommitted rows can be counted.
        cmClientSelect4 = connDefault.GetCommand("SELECT COUNT(*) FROM [Client] WITH (NOLOCK) WHERE [FirstName] = @FirstName ", False)
        If cmClientSelect4.IDbCommand.Parameters.Count = 0 Then
            ' The parameter is a non-Unicode string sized at 50, so the name is bound as ANSI
            ' text.
            cmClientSelect4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FirstName", DbType.AnsiString, 50))
        End If
        ' Trailing spaces are trimmed before binding. SQL Server string equality ignores trailing
        ' spaces anyway, so "Ann " and "Ann" count the same.
        cmClientSelect4.SetParameter(0, StringUtil.ObjectStringRightTrim(firstName))

        ClientSelect4 = cmClientSelect4.FetchData

        If ClientSelect4.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = CType(ClientSelect4.GetInt32(0), Integer)
        End If
        ClientSelect4.Close()

        Return recordCount
    End Function

#End Region

#Region "Public FillByLastName Functions for Client"

    ''' <summary>
    ''' Fill and return a dataset of client records, that match the key values provided by the 'LastName' value.
    ''' </summary>
    ''' <param name="dataSet">A <see cref="ClientDetailsDataSet" /> to fill.</param>
    ''' <param name="lastName">The specified 'LastName' value.</param>
    Public Overridable Overloads Function FillByLastName(ByVal dataSet As ClientDetailsDataSet, ByVal lastName As System.String) As Integer Implements vellaLix.MPBF.IClientDetailsDataAdapter.FillByLastName
        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            ClientDetailsSet = dataSet

            rowClient = ClientDetailsSet.Client.NewClientRow
            rowClient.LastName = lastName

            LoadByLastName(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        ' Returns 0 whether or not any client matched. Use GetRecordCountByLastName for a count.
        Return 0
    End Function

    ''' <summary>
    ''' Fill and return a dataset of client records, that match the key values provided by the 'LastName' value.
    ''' </summary>
    ''' <param name="dataSet">A <see cref="ClientDetailsDataSet" /> to fill.</param>
    ''' <param name="lastName">The specified 'LastName' value.</param>
    ''' <param name="startRow">The given startRow, if only 5 rows should be returned, startRow would be 5.</param>
    ''' <param name="maxRows">The given maxRows, if only 5 rows should be returned, maxRows would be 5</param>
    Public Overridable Overloads Function FillPageByLastName(ByVal dataSet As ClientDetailsDataSet, ByVal lastName As System.String, _
                                                             ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDetailsDataAdapter.FillPageByLastName
        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            ClientDetailsSet = dataSet

            rowClient = ClientDetailsSet.Client.NewClientRow
            rowClient.LastName = lastName

            ' startRow and maxRows pass through unchecked. Use GetRecordCountByLastName with the
            ' same name to know how many pages exist.
            LoadByLastName(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Returns the number of client records that match the key values provided by the 'LastName' value.
    ''' </summary>
    ''' <param name="lastName">The specified 'LastName' value.</param>
    Public Overridable Overloads Function GetRecordCountByLastName(ByVal lastName As System.String) As Integer Implements IClientDetailsDataAdapter.GetRecordCountByLastName
        Try
            InitializeMembers()

            Return GetInternalRecordCountByLastName(lastName)
        Finally
            Cleanup()
        End Try

    End Function

    Private Overloads Function GetInternalRecordCountByLastName(ByVal lastName As System.String) As Integer

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        ' This is an exact equality match, not a prefix or LIKE search. Whether letter case
        ' matters depends on the column collation. NOLOCK means uncommitted rows can be counted.
        cmClientSelect5 = connDefault.GetCommand("SELECT COUNT(*) FROM [Client] WITH (NOLOCK) WHERE [LastName] = @LastName ", False)
        If cmClientSelect5.IDbCommand.Parameters.Count = 0 Then
            ' The parameter is a non-Unicode string sized at 50, so the name is bound as ANSI
            ' text.
            cmClientSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LastName", DbType.AnsiString, 50))
        End If
        ' Trailing spaces are trimmed before binding, matching how the FirstName count treats its
        ' input.
        cmClientSelect5.SetParameter(0, StringUtil.ObjectStringRightTrim(lastName))

        ClientSelect5 = cmClientSelect5.FetchData

        If ClientSelect5.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = CType(ClientSelect5.GetInt32(0), Integer)
        End If
        ClientSelect5.Close()

        Return recordCount
    End Function

#End Region

#End Region

End Class
End Namespace
