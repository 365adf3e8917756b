Option Strict Off
Option Explicit On

Imports System.Collections.Generic
Imports System.Data.SqlClient
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Globalization
Imports Deklarit.Security
Imports Microsoft.Practices.EnterpriseLibrary.PolicyInjection


Namespace MPBF.SQL

Partial Public Class ClientDataAdapter
    Implements IDataAdapter, IClientDataAdapter


#Region " Declarations "

    ''' <summary>
    ''' Receives the loaded rows. InitializeMembers sets it to a new ClientDataSet, and each fill
    ''' method then replaces it with the caller's dataset so that loading writes straight into the
    ''' caller's tables. The count methods keep the new, unused set.
    ''' </summary>
    Private ClientSet As ClientDataSet
    ''' <summary>
    ''' Caller-supplied transaction, passed to every GetReadWriteConnection call in the fill and
    ''' count methods here. It persists across calls until the property is set again, and a value of
    ''' Nothing is passed on as Nothing.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction
    ''' <summary>
    ''' Detached row carrying the lookup value for the current fill. It is created with
    ''' NewClientRow, which does not add it to the Client table, and each fill method sets only the
    ''' one column it searches on.
    ''' </summary>
    Private rowClient As ClientDataSet.ClientRow
    ''' <summary>
    ''' Read only by Fill(dataSet). When the array exists and its first element has a non-Nothing
    ''' value, that value's text is parsed as a ClientGUID, and one client is loaded instead of all
    ''' clients.
    ''' </summary>
    Private fillDataParameters As System.Data.Common.DbParameter()

    ''' <summary>
    ''' Select list for the Client table under the alias TM1. The last four entries are aliased AS
    ''' their own names, so every result column carries its bare column name.
    ''' </summary>
    Private ReadOnly m_SelectString11 As String = "TM1.[ClientGUID], " & _
        "TM1.[AppointmentQtyOnLoad], TM1.[MailingList], TM1.[Deceased], " & _
        "TM1.[PrivacyFormSigned], TM1.[FirstName], TM1.[LastName], " & _
        "TM1.[DateOfBirth], TM1.[Notes], TM1.[HealthFundMemberID], " & _
        "TM1.[MedicareNo], TM1.[MedicareExpiry], TM1.[SMS_Reminder], " & _
        "TM1.[Email_Reminder], TM1.[Phone_Reminder], TM1.[ClientLastUpdated], " & _
        "TM1.[ClientCreated], TM1.[ClientPractitionerID], TM1.[OccupationDetails], " & _
        "TM1.[Gender], TM1.[ThirdPartyBillableGUID], TM1.[ClientCustomText1], " & _
        "TM1.[ClientCustomText2], TM1.[ClientCustomCheck1], TM1.[ClientCustomCheck2], " & _
        "TM1.[ClientCustomCheck3], TM1.[ClientCustomCheck4], TM1.[ClientCustomCheck5], " & _
        "TM1.[ClientCustomDate1], TM1.[ClientCustomDate2], TM1.[MedicareReferenceNumber], " & _
        "TM1.[MedicareDetailsLastVerifiedDate], TM1.[FriendlyClientID], " & _
        "TM1.[PreferredName], TM1.[RedFlag], TM1.[RedFlagNote], " & _
        "TM1.[ClientEntryTypeID], TM1.[OccupationGUID], TM1.[HealthFundGUID], " & _
        "TM1.[EthnicityGUID], TM1.[BenefitTypeGUID], TM1.[MaritalStatusGUID], " & _
        "TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, TM1.[ClientCreatedBy] AS ClientCreatedBy, " & _
        "TM1.[ClientTitleGUID] AS ClientTitleGUID, " & _
        "TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID"


    ''' <summary>
    ''' Found flag read by FillByClientGUID after loading. Zero makes that method return False and
    ''' makes Fill(dataSet, clientGUID) throw ClientNotFoundException.
    ''' </summary>
    Private RcdFound11 As Short
    Private IsModified As Short

    ''' <summary>
    ''' Shared result slot for the count helpers. Each helper overwrites it before returning it, so
    ''' it only reflects the last count run on this instance.
    ''' </summary>
    Private recordCount As Integer

    Private Gx_cnt As Integer

    Private scmdbuf As String
    Private m_WhereString As String

    Private X38Appoint As Date
    Private _Gxremove As Boolean
    Private _Condition As Boolean

    ''' <summary>
    ''' Rebuilt on every InitializeMembers call. It supplies the read-write connection and the typed
    ''' DbParameters that the count queries bind to; it is assigned nowhere else here.
    ''' </summary>
    Private dsDefault As Deklarit.Data.DataStore
    ''' <summary>
    ''' Source of the "inex" format string used for the not-found message in Fill.
    ''' </summary>
    Private resourceManager As System.Resources.ResourceManager
    ''' <summary>
    ''' Source of the text for the "Client" key, which is inserted into the not-found message.
    ''' </summary>
    Private resourceManagerTables As System.Resources.ResourceManager

    ''' <summary>
    ''' Connection fetched at the start of each fill and count call. The count helpers build their
    ''' commands from it.
    ''' </summary>
    Private connDefault As Deklarit.Data.ReadWriteConnection

    ''' <summary>
    ''' Commands and readers are paired by number. In the count helpers shown, pair 1 serves
    ''' MaritalStatusGUID, 2 BenefitTypeGUID, 3 ThirdPartyBillableGUID, 4 FirstName, 5 LastName, 6
    ''' EthnicityGUID and 7 HealthFundGUID.
    ''' </summary>
    Private cmClientSelect1 As Deklarit.Data.ReadWriteCommand
    Private ClientSelect1 As IDataReader

    Private cmClientSelect2 As Deklarit.Data.ReadWriteCommand
    Private ClientSelect2 As IDataReader

    Private cmClientSelect3 As Deklarit.Data.ReadWriteCommand
    Private ClientSelect3 As IDataReader

    Private cmClientSelect4 As Deklarit.Data.ReadWriteCommand
    Private ClientSelect4 As IDataReader

    Private cmClientSelect5 As Deklarit.Data.ReadWriteCommand
    Private ClientSelect5 As IDataReader

    Private cmClientSelect6 As Deklarit.Data.ReadWriteCommand
    Private ClientSelect6 As IDataReader

    Private cmClientSelect7 As Deklarit.Data.ReadWriteCommand
    Private ClientSelect7 As IDataReader

    Private cmClientSelect8 As Deklarit.Data.ReadWriteCommand
    Private ClientSelect8 As IDataReader

    Private cmClientSelect9 As Deklarit.Data.ReadWriteCommand
    Private ClientSelect9 As IDataReader

    Private cmClientSelect10 As Deklarit.Data.ReadWriteCommand
    Private ClientSelect10 As IDataReader

    Private cmClientSelect11 As Deklarit.Data.ReadWriteCommand
    Private ClientSelect11 As IDataReader

    Private cmClientSelect12 As Deklarit.Data.ReadWriteCommand
    Private ClientSelect12 As IDataReader

    Private cmClientSelect13 As Deklarit.Data.ReadWriteCommand
    Private ClientSelect13 As IDataReader

    Private cmClientSelect14 As Deklarit.Data.ReadWriteCommand
    Private ClientSelect14 As IDataReader

    Private cmClientSelect17 As Deklarit.Data.ReadWriteCommand
    Private ClientSelect17 As IDataReader

    Private Gx_mode As StatementType
    Private sMode11 As StatementType

    ''' <summary>
    ''' Typed as Object so each can hold DBNull.Value or a value of any column type. There is one
    ''' field for each select-list column except ClientGUID.
    ''' </summary>
    Private m__AppointmentQtyOnLoadOriginal As Object
    Private m__MailingListOriginal As Object
    Private m__DeceasedOriginal As Object
    Private m__PrivacyFormSignedOriginal As Object
    Private m__FirstNameOriginal As Object
    Private m__LastNameOriginal As Object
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
    Private m__FriendlyClientIDOriginal As Object
    Private m__PreferredNameOriginal As Object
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

#End Region
#Region " Initalize "

    ''' <summary>
    ''' Prepares per-call state. It is reached at the start of each public fill and count path, so
    ''' every operation works against a newly built DataStore bound to the configured connection
    ''' string and the DeklaritTransaction slot name.
    ''' </summary>
    Private Sub InitializeMembers()
        ClientSet = New ClientDataSet

        Me.Initialize()

        'Instantiate DeklaritDataStore
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler, _
                               "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

    End Sub

#End Region
#Region " Autogenerated methods "

    ''' <summary>
    ''' Setting this before a fill or count makes that call's connection come from
    ''' GetReadWriteConnection with this transaction. Read it back to find the transaction that
    ''' later calls will use.
    ''' </summary>
    Property Transaction() As System.Data.IDbTransaction Implements IClientDataAdapter.Transaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As System.Data.IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

    ''' <summary>
    ''' The getter reports Passthrough no matter what was assigned, because the setter stores
    ''' nothing.
    ''' </summary>
    Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
            'this is a dummy property implementation just to comply with the IDataAdapter interface.
        End Set
    End Property

    ''' <summary>
    ''' Reports Ignore on every read. Any assigned value is discarded.
    ''' </summary>
    Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
            'this is a dummy property implementation just to comply with the IDataAdapter interface.
        End Set
    End Property

    ''' <summary>
    ''' Builds a new, empty DataTableMappingCollection on each read. Mappings added through the
    ''' returned object are therefore not kept, and the next read returns another empty collection.
    ''' </summary>
    ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            Dim mappings As New System.Data.Common.DataTableMappingCollection
            Return mappings
        End Get
    End Property

    ''' <summary>
    ''' Reads no schema from the database and ignores schemaType. It returns the tables the dataset
    ''' already holds, copied into a new array: three tables give indices 0 to 2, and no tables
    ''' gives an upper bound of -1, which is a zero-length array. A dataSet of Nothing fails at the
    ''' Tables access.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
        Dim dummyArray(dataSet.Tables.Count - 1) As System.Data.DataTable
        dataSet.Tables.CopyTo(dummyArray, 0)
        Return dummyArray
    End Function

#End Region

#Region " Fill dataset "

    ''' <summary>
    ''' Takes the key from the record's ClientGUID column. CType to Guid throws InvalidCastException
    ''' when that column holds DBNull or a non-Guid value, and this happens before any database work
    ''' starts.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As ClientDataSet, ByVal dataRecord As System.Data.IDataRecord) As Integer
        Return Fill(dataSet, CType(dataRecord("ClientGUID"), Guid))
    End Function

    ''' <summary>
    ''' Same as the IDataRecord overload but reads the key from a DataRow. Reading the column of a
    ''' deleted row throws, and a DBNull key fails the Guid cast.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As ClientDataSet, ByVal dataRecord As DataRow) As Integer
        Return Fill(dataSet, CType(dataRecord("ClientGUID"), Guid))
    End Function

    ''' <summary>
    ''' Strict single-client load. It delegates to FillByClientGUID and turns a False result into
    ''' ClientNotFoundException. Callers who want a Boolean instead of an exception can call
    ''' FillByClientGUID directly. On success it returns 0, not a row count.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As ClientDataSet, ByVal clientGUID As Guid) As Integer Implements IClientDataAdapter.Fill

        If Not FillByClientGUID(dataSet, clientGUID) Then
            ' The message is formatted with the invariant culture: the "inex" resource is the
            ' format string and the "Client" resource text is its first argument.
            Throw New ClientNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Client")))
        Else
            Return 0
        End If

    End Function

    ''' <summary>
    ''' Without a usable first fill parameter, this loads every Client row. With one, it loads the
    ''' single client named by that parameter, and that path throws ClientNotFoundException when the
    ''' client is absent. It returns 0 in both cases.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As ClientDataSet) As Integer Implements IClientDataAdapter.Fill
        ' AndAlso keeps the element access from running when the array is Nothing. A parameter
        ' whose Value is Nothing also falls through to the load-all branch.
        If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
            ' The value is parsed from its ToString text. A boxed Guid renders in the hyphenated
            ' 36-character form that New Guid accepts, while other text throws FormatException.
            ' The Integer returned by that overload is discarded.
            Fill(dataSet, New Guid(fillDataParameters(0).Value.ToString))
        Else
            Try
                ' Initialisation sits inside the Try here, so Cleanup still runs if building the
                ' DataStore throws.
                InitializeMembers()

                'Open connection
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                Me.ClientSet = dataSet
                ' LoadChildClient receives start row 0 and maximum -1, the same pair the unpaged
                ' FillBy methods pass to their Load routines. No lookup row is prepared for this
                ' call.
                Me.LoadChildClient(0, -1)
                ' AcceptChanges commits every pending change in the whole dataset, including edits
                ' the caller made before this call. Loaded rows and earlier edits all end up
                ' Unchanged, so a later update would not treat them as inserts.
                dataSet.AcceptChanges()

            Finally
                ' Close connections if required
                Me.Cleanup()
            End Try
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Loads the client with clientGUID into dataSet and reports whether one was found, without
    ''' throwing for a missing client. Fill(dataSet, clientGUID) builds its exception on top of this
    ''' result.
    ''' </summary>
    Public Overridable Function FillByClientGUID(ByVal dataSet As ClientDataSet, ByVal clientGUID As Guid) As Boolean Implements IClientDataAdapter.FillByClientGUID
        InitializeMembers()

        'Open connection
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.ClientSet = dataSet
            ' The lookup row comes from the caller's Client table but is never added to it, so it
            ' does not appear among the loaded rows.
            Me.rowClient = Me.ClientSet.Client.NewClientRow
            Me.rowClient.ClientGUID = clientGUID

            Me.LoadByClientGUID(0, -1)
            dataSet.AcceptChanges()

        Finally
            ' Close connections if required
            Me.Cleanup()
        End Try
        ' RcdFound11 is read after Cleanup has run. Zero returns False, and any other value
        ' returns True.
        If RcdFound11 = 0 Then
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Loads the clients whose MaritalStatusGUID equals the argument. It returns 0 however many
    ''' rows were added, so use GetRecordCountByMaritalStatusGUID for a count.
    ''' </summary>
    Public Overridable Function FillByMaritalStatusGUID(ByVal dataSet As ClientDataSet, ByVal maritalStatusGUID As Guid) As Integer Implements IClientDataAdapter.FillByMaritalStatusGUID
        InitializeMembers()

        'Open connection
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.ClientSet = dataSet
            Me.rowClient = Me.ClientSet.Client.NewClientRow
            ' The search value reaches LoadByMaritalStatusGUID on rowClient, not as an argument,
            ' so it must be assigned before that call.
            Me.rowClient.MaritalStatusGUID = maritalStatusGUID

            Me.LoadByMaritalStatusGUID(0, -1)
            dataSet.AcceptChanges()

        Finally
            ' Close connections if required
            Me.Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Paged form of FillByMaritalStatusGUID. It differs only in passing startRow and maxRows to
    ''' LoadByMaritalStatusGUID instead of 0 and -1; neither value is range-checked here.
    ''' </summary>
    Public Overridable Function FillPageByMaritalStatusGUID(ByVal dataSet As ClientDataSet, ByVal maritalStatusGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDataAdapter.FillPageByMaritalStatusGUID
        InitializeMembers()

        'Open connection
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.ClientSet = dataSet
            Me.rowClient = Me.ClientSet.Client.NewClientRow
            Me.rowClient.MaritalStatusGUID = maritalStatusGUID

            Me.LoadByMaritalStatusGUID(startRow, maxRows)
            dataSet.AcceptChanges()

        Finally
            ' Close connections if required
            Me.Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Public count wrapper. It initialises, delegates to the internal helper, and runs Cleanup in
    ''' Finally whether the count succeeds or throws.
    ''' </summary>
    Public Overridable Function GetRecordCountByMaritalStatusGUID(ByVal maritalStatusGUID As Guid) As Integer Implements IClientDataAdapter.GetRecordCountByMaritalStatusGUID
        Try
            InitializeMembers()
            Return GetInternalRecordCountByMaritalStatusGUID(maritalStatusGUID)
        Finally
            ' Close connections if required
            Me.Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Runs one SELECT COUNT(*) for a MaritalStatusGUID and returns it. It opens its own connection
    ''' from dsDefault, which is only assigned in InitializeMembers, so the wrapper's call to
    ''' InitializeMembers must come first.
    ''' </summary>
    Private Function GetInternalRecordCountByMaritalStatusGUID(ByVal maritalStatusGUID As Guid) As Integer

        'Open connection
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        ' WITH (NOLOCK) reads without shared locks. Under concurrent writes, the count can include
        ' rows from uncommitted transactions, or skip or double-count rows being moved.
        Me.cmClientSelect1 = Me.connDefault.GetCommand( _
                    "SELECT COUNT(*) FROM [Client] WITH (NOLOCK) WHERE [MaritalStatusGUID] = @MaritalStatusGUID ", False)

        ' Adds the single GUID parameter only when the command has none, so a command that already
        ' carries it is not given a second one. The positional binding at index 0 below depends on
        ' this parameter being first.
        If cmClientSelect1.IDbCommand.Parameters.Count = 0 Then
            Me.cmClientSelect1.IDbCommand.Parameters.Add( _
                Me.dsDefault.GetDbParameter("@MaritalStatusGUID", DbType.Guid))
        End If

        ' Binds the GUID by position 0, not by the parameter's name.
        Me.cmClientSelect1.SetParameterGuid(0, maritalStatusGUID)
        ClientSelect1 = Me.cmClientSelect1.FetchData()

        ' The DBNull test runs before GetInt32 because reading a null column as Int32 throws. In
        ' that case the result is 0.
        If ClientSelect1.IsDBNull(0) Then
            recordCount = 0
        Else
            ' COUNT(*) returns an int in SQL Server, which matches GetInt32.
            recordCount = ClientSelect1.GetInt32(0)
        End If


        ' The reader is closed before returning. recordCount already holds the value, so nothing
        ' more is read from it.
        Me.ClientSelect1.Close()
        Return recordCount

    End Function

    ''' <summary>
    ''' Same pattern as FillByMaritalStatusGUID, keyed on BenefitTypeGUID. It returns 0 rather than
    ''' a row count.
    ''' </summary>
    Public Overridable Function FillByBenefitTypeGUID(ByVal dataSet As ClientDataSet, ByVal benefitTypeGUID As Guid) As Integer Implements IClientDataAdapter.FillByBenefitTypeGUID
        InitializeMembers()

        'Open connection
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.ClientSet = dataSet
            Me.rowClient = Me.ClientSet.Client.NewClientRow
            Me.rowClient.BenefitTypeGUID = benefitTypeGUID

            Me.LoadByBenefitTypeGUID(0, -1)
            dataSet.AcceptChanges()

        Finally
            ' Close connections if required
            Me.Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Paged variant that passes startRow and maxRows to LoadByBenefitTypeGUID unchanged, for
    ''' example 20 and 10 for the third page of ten rows.
    ''' </summary>
    Public Overridable Function FillPageByBenefitTypeGUID(ByVal dataSet As ClientDataSet, ByVal benefitTypeGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDataAdapter.FillPageByBenefitTypeGUID
        InitializeMembers()

        'Open connection
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.ClientSet = dataSet
            Me.rowClient = Me.ClientSet.Client.NewClientRow
            Me.rowClient.BenefitTypeGUID = benefitTypeGUID

            Me.LoadByBenefitTypeGUID(startRow, maxRows)
            dataSet.AcceptChanges()

        Finally
            ' Close connections if required
            Me.Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Count wrapper for BenefitTypeGUID. Cleanup runs in Finally after the helper returns or
    ''' throws.
    ''' </summary>
    Public Overridable Function GetRecordCountByBenefitTypeGUID(ByVal benefitTypeGUID As Guid) As Integer Implements IClientDataAdapter.GetRecordCountByBenefitTypeGUID
        Try
            InitializeMembers()
            Return GetInternalRecordCountByBenefitTypeGUID(benefitTypeGUID)
        Finally
            ' Close connections if required
            Me.Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Counts Client rows for one BenefitTypeGUID using command pair 2 and the shared recordCount
    ''' field.
    ''' </summary>
    Private Function GetInternalRecordCountByBenefitTypeGUID(ByVal benefitTypeGUID As Guid) As Integer

        'Open connection
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        Me.cmClientSelect2 = Me.connDefault.GetCommand( _
                    "SELECT COUNT(*) FROM [Client] WITH (NOLOCK) WHERE [BenefitTypeGUID] = @BenefitTypeGUID ", False)

        If cmClientSelect2.IDbCommand.Parameters.Count = 0 Then
            Me.cmClientSelect2.IDbCommand.Parameters.Add( _
                Me.dsDefault.GetDbParameter("@BenefitTypeGUID", DbType.Guid))
        End If

        ' The value goes through SetParameter at position 0. The parameter was declared above as
        ' DbType.Guid.
        Me.cmClientSelect2.SetParameter(0, benefitTypeGUID)
        ClientSelect2 = Me.cmClientSelect2.FetchData()

        If ClientSelect2.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = ClientSelect2.GetInt32(0)
        End If


        Me.ClientSelect2.Close()
        Return recordCount

    End Function

    ''' <summary>
    ''' Loads the clients linked to the given ThirdPartyBillableGUID. Any number of rows may be
    ''' added, and the method returns 0 whenever it completes.
    ''' </summary>
    Public Overridable Function FillByThirdPartyBillableGUID(ByVal dataSet As ClientDataSet, ByVal thirdPartyBillableGUID As Guid) As Integer Implements IClientDataAdapter.FillByThirdPartyBillableGUID
        InitializeMembers()

        'Open connection
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.ClientSet = dataSet
            Me.rowClient = Me.ClientSet.Client.NewClientRow
            Me.rowClient.ThirdPartyBillableGUID = thirdPartyBillableGUID

            Me.LoadByThirdPartyBillableGUID(0, -1)
            dataSet.AcceptChanges()

        Finally
            ' Close connections if required
            Me.Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Paged variant that passes startRow and maxRows to LoadByThirdPartyBillableGUID.
    ''' </summary>
    Public Overridable Function FillPageByThirdPartyBillableGUID(ByVal dataSet As ClientDataSet, ByVal thirdPartyBillableGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDataAdapter.FillPageByThirdPartyBillableGUID
        InitializeMembers()

        'Open connection
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.ClientSet = dataSet
            Me.rowClient = Me.ClientSet.Client.NewClientRow
            Me.rowClient.ThirdPartyBillableGUID = thirdPartyBillableGUID

            Me.LoadByThirdPartyBillableGUID(startRow, maxRows)
            dataSet.AcceptChanges()

        Finally
            ' Close connections if required
            Me.Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Count wrapper for ThirdPartyBillableGUID, with the same initialise, count and Cleanup order
    ''' as the others.
    ''' </summary>
    Public Overridable Function GetRecordCountByThirdPartyBillableGUID(ByVal thirdPartyBillableGUID As Guid) As Integer Implements IClientDataAdapter.GetRecordCountByThirdPartyBillableGUID
        Try
            InitializeMembers()
            Return GetInternalRecordCountByThirdPartyBillableGUID(thirdPartyBillableGUID)
        Finally
            ' Close connections if required
            Me.Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Counts Client rows for one ThirdPartyBillableGUID using command pair 3.
    ''' </summary>
    Private Function GetInternalRecordCountByThirdPartyBillableGUID(ByVal thirdPartyBillableGUID As Guid) As Integer

        'Open connection
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        ' Same NOLOCK count as the other helpers, so uncommitted inserts or deletes can appear in
        ' the result.
        Me.cmClientSelect3 = Me.connDefault.GetCommand( _
                    "SELECT COUNT(*) FROM [Client] WITH (NOLOCK) WHERE [ThirdPartyBillableGUID] = @ThirdPartyBillableGUID ", False)

        If cmClientSelect3.IDbCommand.Parameters.Count = 0 Then
            Me.cmClientSelect3.IDbCommand.Parameters.Add( _
                Me.dsDefault.GetDbParameter("@ThirdPartyBillableGUID", DbType.Guid))
        End If

        Me.cmClientSelect3.SetParameter(0, thirdPartyBillableGUID)
        ClientSelect3 = Me.cmClientSelect3.FetchData()

        If ClientSelect3.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = ClientSelect3.GetInt32(0)
        End If


        Me.ClientSelect3.Close()
        Return recordCount

    End Function

    ''' <summary>
    ''' Loads the clients whose FirstName equals the argument. firstName is stored on the lookup row
    ''' as given, while the matching count helper right-trims its argument before binding.
    ''' </summary>
    Public Overridable Function FillByFirstName(ByVal dataSet As ClientDataSet, ByVal firstName As String) As Integer Implements IClientDataAdapter.FillByFirstName
        InitializeMembers()

        'Open connection
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.ClientSet = dataSet
            Me.rowClient = Me.ClientSet.Client.NewClientRow
            Me.rowClient.FirstName = firstName

            Me.LoadByFirstName(0, -1)
            dataSet.AcceptChanges()

        Finally
            ' Close connections if required
            Me.Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Paged FirstName lookup. startRow and maxRows reach LoadByFirstName unchanged.
    ''' </summary>
    Public Overridable Function FillPageByFirstName(ByVal dataSet As ClientDataSet, ByVal firstName As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDataAdapter.FillPageByFirstName
        InitializeMembers()

        'Open connection
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.ClientSet = dataSet
            Me.rowClient = Me.ClientSet.Client.NewClientRow
            Me.rowClient.FirstName = firstName

            Me.LoadByFirstName(startRow, maxRows)
            dataSet.AcceptChanges()

        Finally
            ' Close connections if required
            Me.Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Count wrapper for FirstName. Cleanup runs in Finally.
    ''' </summary>
    Public Overridable Function GetRecordCountByFirstName(ByVal firstName As String) As Integer Implements IClientDataAdapter.GetRecordCountByFirstName
        Try
            InitializeMembers()
            Return GetInternalRecordCountByFirstName(firstName)
        Finally
            ' Close connections if required
            Me.Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Counts FirstName matches using command pair 4.
    ''' </summary>
    Private Function GetInternalRecordCountByFirstName(ByVal firstName As String) As Integer

        'Open connection
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        Me.cmClientSelect4 = Me.connDefault.GetCommand( _
                    "SELECT COUNT(*) FROM [Client] WITH (NOLOCK) WHERE [FirstName] = @FirstName ", False)

        If cmClientSelect4.IDbCommand.Parameters.Count = 0 Then
            ' AnsiString sends the value as non-Unicode text, and the parameter size is fixed at
            ' 50 characters.
            Me.cmClientSelect4.IDbCommand.Parameters.Add( _
                Me.dsDefault.GetDbParameter("@FirstName", DbType.AnsiString, 50))
        End If

        Me.cmClientSelect4.SetParameter(0, StringUtil.ObjectStringRightTrim(firstName))
        ClientSelect4 = Me.cmClientSelect4.FetchData()

        If ClientSelect4.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = ClientSelect4.GetInt32(0)
        End If


        Me.ClientSelect4.Close()
        Return recordCount

    End Function

    ''' <summary>
    ''' Loads the clients whose LastName equals the argument, following the same steps as
    ''' FillByFirstName. It returns 0.
    ''' </summary>
    Public Overridable Function FillByLastName(ByVal dataSet As ClientDataSet, ByVal lastName As String) As Integer Implements IClientDataAdapter.FillByLastName
        InitializeMembers()

        'Open connection
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.ClientSet = dataSet
            Me.rowClient = Me.ClientSet.Client.NewClientRow
            Me.rowClient.LastName = lastName

            Me.LoadByLastName(0, -1)
            dataSet.AcceptChanges()

        Finally
            ' Close connections if required
            Me.Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Paged LastName lookup. startRow and maxRows reach LoadByLastName unchanged.
    ''' </summary>
    Public Overridable Function FillPageByLastName(ByVal dataSet As ClientDataSet, ByVal lastName As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDataAdapter.FillPageByLastName
        InitializeMembers()

        'Open connection
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.ClientSet = dataSet
            Me.rowClient = Me.ClientSet.Client.NewClientRow
            Me.rowClient.LastName = lastName

            Me.LoadByLastName(startRow, maxRows)
            dataSet.AcceptChanges()

        Finally
            ' Close connections if required
            Me.Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Count wrapper for LastName. Cleanup runs in Finally.
    ''' </summary>
    Public Overridable Function GetRecordCountByLastName(ByVal lastName As String) As Integer Implements IClientDataAdapter.GetRecordCountByLastName
        Try
            InitializeMembers()
            Return GetInternalRecordCountByLastName(lastName)
        Finally
            ' Close connections if required
            Me.Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Counts LastName matches with the same AnsiString parameter of size 50 as the FirstName
    ''' helper, using command pair 5.
    ''' </summary>
    Private Function GetInternalRecordCountByLastName(ByVal lastName As String) As Integer

        'Open connection
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        Me.cmClientSelect5 = Me.connDefault.GetCommand( _
                    "SELECT COUNT(*) FROM [Client] WITH (NOLOCK) WHERE [LastName] = @LastName ", False)

        If cmClientSelect5.IDbCommand.Parameters.Count = 0 Then
            Me.cmClientSelect5.IDbCommand.Parameters.Add( _
                Me.dsDefault.GetDbParameter("@LastName", DbType.AnsiString, 50))
        End If

        Me.cmClientSelect5.SetParameter(0, StringUtil.ObjectStringRightTrim(lastName))
        ClientSelect5 = Me.cmClientSelect5.FetchData()

        If ClientSelect5.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = ClientSelect5.GetInt32(0)
        End If


        Me.ClientSelect5.Close()
        Return recordCount

    End Function

    ''' <summary>
    ''' Loads the clients with the given EthnicityGUID. It returns 0 regardless of how many rows
    ''' were added.
    ''' </summary>
    Public Overridable Function FillByEthnicityGUID(ByVal dataSet As ClientDataSet, ByVal ethnicityGUID As Guid) As Integer Implements IClientDataAdapter.FillByEthnicityGUID
        InitializeMembers()

        'Open connection
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.ClientSet = dataSet
            Me.rowClient = Me.ClientSet.Client.NewClientRow
            Me.rowClient.EthnicityGUID = ethnicityGUID

            Me.LoadByEthnicityGUID(0, -1)
            dataSet.AcceptChanges()

        Finally
            ' Close connections if required
            Me.Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Paged variant that passes startRow and maxRows to LoadByEthnicityGUID.
    ''' </summary>
    Public Overridable Function FillPageByEthnicityGUID(ByVal dataSet As ClientDataSet, ByVal ethnicityGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDataAdapter.FillPageByEthnicityGUID
        InitializeMembers()

        'Open connection
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.ClientSet = dataSet
            Me.rowClient = Me.ClientSet.Client.NewClientRow
            Me.rowClient.EthnicityGUID = ethnicityGUID

            Me.LoadByEthnicityGUID(startRow, maxRows)
            dataSet.AcceptChanges()

        Finally
            ' Close connections if required
            Me.Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Count wrapper for EthnicityGUID. Cleanup runs in Finally.
    ''' </summary>
    Public Overridable Function GetRecordCountByEthnicityGUID(ByVal ethnicityGUID As Guid) As Integer Implements IClientDataAdapter.GetRecordCountByEthnicityGUID
        Try
            InitializeMembers()
            Return GetInternalRecordCountByEthnicityGUID(ethnicityGUID)
        Finally
            ' Close connections if required
            Me.Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Counts Client rows for one EthnicityGUID using command pair 6.
    ''' </summary>
    Private Function GetInternalRecordCountByEthnicityGUID(ByVal ethnicityGUID As Guid) As Integer

        'Open connection
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        Me.cmClientSelect6 = Me.connDefault.GetCommand( _
                    "SELECT COUNT(*) FROM [Client] WITH (NOLOCK) WHERE [EthnicityGUID] = @EthnicityGUID ", False)

        If cmClientSelect6.IDbCommand.Parameters.Count = 0 Then
            Me.cmClientSelect6.IDbCommand.Parameters.Add( _
                Me.dsDefault.GetDbParameter("@EthnicityGUID", DbType.Guid))
        End If

        ' Bound through SetParameterGuid at position 0, the same way as the MaritalStatusGUID
        ' helper.
        Me.cmClientSelect6.SetParameterGuid(0, ethnicityGUID)
        ClientSelect6 = Me.cmClientSelect6.FetchData()

        If ClientSelect6.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = ClientSelect6.GetInt32(0)
        End If


        Me.ClientSelect6.Close()
        Return recordCount

    End Function

    ''' <summary>
    ''' Loads the clients with the given HealthFundGUID. It returns 0 regardless of how many rows
    ''' were added.
    ''' </summary>
    Public Overridable Function FillByHealthFundGUID(ByVal dataSet As ClientDataSet, ByVal healthFundGUID As Guid) As Integer Implements IClientDataAdapter.FillByHealthFundGUID
        InitializeMembers()

        'Open connection
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.ClientSet = dataSet
            Me.rowClient = Me.ClientSet.Client.NewClientRow
            Me.rowClient.HealthFundGUID = healthFundGUID

            Me.LoadByHealthFundGUID(0, -1)
            dataSet.AcceptChanges()

        Finally
            ' Close connections if required
            Me.Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Paged variant that passes startRow and maxRows to LoadByHealthFundGUID.
    ''' </summary>
    Public Overridable Function FillPageByHealthFundGUID(ByVal dataSet As ClientDataSet, ByVal healthFundGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDataAdapter.FillPageByHealthFundGUID
        InitializeMembers()

        'Open connection
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.ClientSet = dataSet
            Me.rowClient = Me.ClientSet.Client.NewClientRow
            Me.rowClient.HealthFundGUID = healthFundGUID

            Me.LoadByHealthFundGUID(startRow, maxRows)
            dataSet.AcceptChanges()

        Finally
            ' Close connections if required
            Me.Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Count wrapper for HealthFundGUID. Cleanup runs in Finally.
    ''' </summary>
    Public Overridable Function GetRecordCountByHealthFundGUID(ByVal healthFundGUID As Guid) As Integer Implements IClientDataAdapter.GetRecordCountByHealthFundGUID
        Try
            InitializeMembers()
            Return GetInternalRecordCountByHealthFundGUID(healthFundGUID)
        Finally
            ' Close connections if required
            Me.Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Counts Client rows for one HealthFundGUID using command pair 7.
    ''' </summary>
    Private Function GetInternalRecordCountByHealthFundGUID(ByVal healthFundGUID As Guid) As Integer

        'Open connection
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        Me.cmClientSelect7 = Me.connDefault.GetCommand( _
                    "SELECT COUNT(*) FROM [Client] WITH (NOLOCK) WHERE [HealthFundGUID] = @HealthFundGUID ", False)

        If cmClientSelect7.IDbCommand.Parameters.Count = 0 Then
            Me.cmClientSelect7.IDbCommand.Parameters.Add( _
                Me.dsDefault.GetDbParameter("@HealthFundGUID", DbType.Guid))
        End If

        Me.cmClientSelect7.SetParameterGuid(0, healthFundGUID)
        ClientSelect7 = Me.cmClientSelect7.FetchData()

        If ClientSelect7.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = ClientSelect7.GetInt32(0)
        End If


        Me.ClientSelect7.Close()
        Return recordCount

    End Function

    ''' <summary>
    ''' Loads the clients with the given PreferredPaymentTypeGUID. It returns 0 regardless of how
    ''' many rows were added.
    ''' </summary>
    Public Overridable Function FillByPreferredPaymentTypeGUID(ByVal dataSet As ClientDataSet, ByVal preferredPaymentTypeGUID As Guid) As Integer Implements IClientDataAdapter.FillByPreferredPaymentTypeGUID
        InitializeMembers()

        'Open connection
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.ClientSet = dataSet
            Me.rowClient = Me.ClientSet.Client.NewClientRow
            ' As in every FillBy method, only the search column is set on the lookup row before
            ' loading.
            Me.rowClient.PreferredPaymentTypeGUID = preferredPaymentTypeGUID

            Me.LoadByPreferredPaymentTypeGUID(0, -1)
            dataSet.AcceptChanges()

        Finally
            ' Close connections if required
            Me.Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Paged variant that passes startRow and maxRows to LoadByPreferredPaymentTypeGUID.
    ''' </summary>
    Public Overridable Function FillPageByPreferredPaymentTypeGUID(ByVal dataSet As ClientDataSet, ByVal preferredPaymentTypeGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDataAdapter.FillPageByPreferredPaymentTypeGUID
        InitializeMembers()

        'Open connection
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.ClientSet = dataSet
            Me.rowClient = Me.ClientSet.Client.NewClientRow
            Me.rowClient.PreferredPaymentTypeGUID = preferredPaymentTypeGUID

            Me.LoadByPreferredPaymentTypeGUID(startRow, maxRows)
            dataSet.AcceptChanges()

        Finally
            ' Close connections if required
            Me.Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Count wrapper for PreferredPaymentTypeGUID. It follows the same initialise, helper and
    ''' Cleanup order as the other count wrappers.
    ''' </summary>
    Public Overridable Function GetRecordCountByPreferredPaymentTypeGUID(ByVal preferredPaymentTypeGUID As Guid) As Integer Implements IClientDataAdapter.GetRecordCountByPreferredPaymentTypeGUID
        Try
            InitializeMembers()
            Return GetInternalRecordCountByPreferredPaymentTypeGUID(preferredPaymentTypeGUID)
        Finally
            ' Close connections if required
            Me.Cleanup()
        End Try
    End Function

#End Region


End Class

End Namespace
