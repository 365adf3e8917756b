' Reads one client by ClientGUID from a SQL Server Compact database, with the payment type, title,
' health fund and occupation names joined in. It loads that client into a typed dataset together
' with the client's phone, email and address rows. Every fill path ends in executePrivate. First,
' Fill and FillPage reset the per-row fields through Initialize, take a connection from the
' Deklarit data store under the current or thread-slot transaction, bind the key and rebuild the
' ORDER BY text from Order. They then run the query and dispose the store in Cleanup. The
' parameterless Fill and FillPage overloads reuse the key held in the array from
' GetFillParameters, and GetRecordCount runs a matching COUNT over the same joins and filter.
' Loaded rows are accepted as they are added, and Update always throws.
Option Strict Off
Option Explicit On

Imports System
Imports System.Collections
Imports System.Data
Imports Deklarit

Imports System.Data.SqlTypes
Imports System.Data.Common
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports System.Configuration

Namespace MPBF.SQLCE
''' <summary>
''' Satisfies IDataAdapter alongside its own interface. The mapping, schema and update members
''' return fixed values or throw, and the real work is the read path from Fill and FillPage into the
''' Client, Phone, Email and Address tables of the typed dataset.
''' </summary>
Public Class dpClientLetterDataDataAdapter
    Implements System.Data.IDataAdapter, IdpClientLetterDataDataAdapter

    ''' <summary>
    ''' Target dataset of the current fill; executePrivate and the AddRow methods write into it, so
    ''' it must be set before they run.
    ''' </summary>
    Private dpClientLetterDataSet As dpClientLetterDataDataSet
    ''' <summary>
    ''' Transaction under which connections are taken; when it is Nothing at fill time, Initialize
    ''' takes it from the thread's named data slot.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction
    ''' <summary>
    ''' Raw filter text as given to Filter; filterString holds the form that is spliced into both
    ''' WHERE clauses.
    ''' </summary>
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    ''' <summary>
    ''' ORDER BY text built from Order by GetOrderString, rebuilt at construction and before every
    ''' fill; reverseOrderString holds the same keys with each direction flipped.
    ''' </summary>
    Private orderString As String
    Private reverseOrderString As String
    ''' <summary>
    ''' List of OrderAttribute entries that drives the sort; it starts as ClientGUID ascending.
    ''' </summary>
    Private orderArray As ArrayList
    ''' <summary>
    ''' Single-element parameter array created lazily by GetFillParameters; its value carries the
    ''' client key from SetFillParameters to the parameterless Fill and FillPage overloads.
    ''' </summary>
    Private fillDataParameters As SqlCeParameter()

#Region "Attribute"
    ''' <summary>
    ''' Column expressions for ordering, indexed by the Attribute enum value, so position N must
    ''' match the enum member whose value is N. The aliases are those of the client query's joins:
    ''' T1 Client, T2 PaymentTypes, T3 Titles, T4 HealthFund, T5 Occupations.
    ''' </summary>
    Private Shared attributeNames() As String = { _
     "T1.[ClientGUID]", _
     "T1.[FirstName]", _
     "T1.[LastName]", _
     "T1.[Gender]", _
     "T1.[DateOfBirth]", _
     "T1.[Notes]", _
     "T1.[OccupationGUID]", _
     "T5.[Occupation]", _
     "T1.[HealthFundGUID]", _
     "T4.[HealthFund]", _
     "T1.[HealthFundMemberID]", _
     "T1.[MedicareNo]", _
     "T1.[MedicareExpiry]", _
     "T1.[SMS_Reminder]", _
     "T1.[Email_Reminder]", _
     "T1.[Phone_Reminder]", _
     "T1.[ClientTitleGUID]", _
     "T3.[Title]", _
     "T1.[PreferredPaymentTypeGUID]", _
     "T2.[PaymentType]", _
     "T1.[Deceased]", _
     "T1.[PrivacyFormSigned]", _
     "T1.[OccupationDetails]", _
     "T1.[FriendlyClientID]", _
     "T1.[PreferredName]" _
    }

    ''' <summary>
    ''' Each value is an index into attributeNames; for example ClientTitle = 17 selects T3.[Title].
    ''' Adding a member needs a matching array entry at the same position.
    ''' </summary>
    Public Enum Attribute
        ClientGUID = 0
        FirstName = 1
        LastName = 2
        Gender = 3
        DateOfBirth = 4
        Notes = 5
        OccupationGUID = 6
        Occupation = 7
        HealthFundGUID = 8
        HealthFund = 9
        HealthFundMemberID = 10
        MedicareNo = 11
        MedicareExpiry = 12
        SMS_Reminder = 13
        Email_Reminder = 14
        Phone_Reminder = 15
        ClientTitleGUID = 16
        ClientTitle = 17
        PreferredPaymentTypeGUID = 18
        PaymentType = 19
        Deceased = 20
        PrivacyFormSigned = 21
        OccupationDetails = 22
        FriendlyClientID = 23
        PreferredName = 24
    End Enum

    ''' <summary>
    ''' One sort key: the enum member, its direction, and the column expression looked up once at
    ''' construction.
    ''' </summary>
    Public Class OrderAttribute

        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        ''' <summary>
        ''' An Attribute value outside 0 to 24 makes the array lookup throw
        ''' IndexOutOfRangeException.
        ''' </summary>
        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

        ''' <summary>
        ''' Shorthand for an ascending key.
        ''' </summary>
        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

    End Class

#End Region 'Attribute

    ''' <summary>
    ''' Row currently being built; executePrivate creates it and the matching AddRow method adds it,
    ''' and each child row copies its ClientGUID from rowClient.
    ''' </summary>
    Private rowClient As dpClientLetterDataDataSet.ClientRow
    Private rowAddress As dpClientLetterDataDataSet.AddressRow
    Private rowEmail As dpClientLetterDataDataSet.EmailRow
    Private rowPhone As dpClientLetterDataDataSet.PhoneRow

    ''' <summary>
    ''' Result of the last GetInternalRecordCount call.
    ''' </summary>
    Private m_RecordCount As Integer
    ''' <summary>
    ''' Client key bound to the main select in executePrivate; Initialize resets it to Guid.Empty
    ''' and Fill or FillPage then sets it.
    ''' </summary>
    Private AV8ClientG As Guid
    ''' <summary>
    ''' Per-row scratch values read from the current reader row, each paired with an IsNull flag.
    ''' The getters receive the flag, and the row assignments read it to choose DBNull. Initialize
    ''' resets all of them before a fill.
    ''' </summary>
    Private m_ClientGUID As Guid
    Private m__ClientGUIDIsNull As Boolean
    Private m_ClientAge As Integer
    Private m_FirstName As String
    Private m__FirstNameIsNull As Boolean
    Private m_LastName As String
    Private m__LastNameIsNull As Boolean
    Private m_Gender As String
    Private m__GenderIsNull As Boolean
    Private m_DateOfBirth As Date
    Private m__DateOfBirthIsNull As Boolean
    Private m_Notes As String
    Private m__NotesIsNull As Boolean
    Private m_OccupationGUID As Guid
    Private m__OccupationGUIDIsNull As Boolean
    Private m_Occupation As String
    Private m__OccupationIsNull As Boolean
    Private m_HealthFundGUID As Guid
    Private m__HealthFundGUIDIsNull As Boolean
    Private m_HealthFund As String
    Private m__HealthFundIsNull As Boolean
    Private m_HealthFundMemberID As String
    Private m__HealthFundMemberIDIsNull As Boolean
    Private m_MedicareNo As String
    Private m__MedicareNoIsNull As Boolean
    Private m_MedicareExpiry As String
    Private m__MedicareExpiryIsNull As Boolean
    Private m_SMS_Reminder As Boolean
    Private m__SMS_ReminderIsNull As Boolean
    Private m_Email_Reminder As Boolean
    Private m__Email_ReminderIsNull As Boolean
    Private m_Phone_Reminder As Boolean
    Private m__Phone_ReminderIsNull As Boolean
    Private m_ClientTitleGUID As Guid
    Private m__ClientTitleGUIDIsNull As Boolean
    Private m_ClientTitle As String
    Private m__ClientTitleIsNull As Boolean
    Private m_PreferredPaymentTypeGUID As Guid
    Private m__PreferredPaymentTypeGUIDIsNull As Boolean
    Private m_PaymentType As String
    Private m__PaymentTypeIsNull As Boolean
    Private m_Deceased As Boolean
    Private m__DeceasedIsNull As Boolean
    Private m_PrivacyFormSigned As Boolean
    Private m__PrivacyFormSignedIsNull As Boolean
    Private m_OccupationDetails As String
    Private m__OccupationDetailsIsNull As Boolean
    Private m_FriendlyClientID As String
    Private m__FriendlyClientIDIsNull As Boolean
    Private m_PreferredName As String
    Private m__PreferredNameIsNull As Boolean
    ''' <summary>
    ''' The two name forms and the age are computed in executePrivate rather than read from the
    ''' database.
    ''' </summary>
    Private m_ClientLastFirstName As String
    Private m_ClientFirstLastName As String
    Private m_PhoneGUID As Guid
    Private m__PhoneGUIDIsNull As Boolean
    Private m_PhoneNo As String
    Private m__PhoneNoIsNull As Boolean
    Private m_PhoneExtension As String
    Private m__PhoneExtensionIsNull As Boolean
    Private m_PhoneType As String
    Private m__PhoneTypeIsNull As Boolean
    Private m_PrimaryPhone As Boolean
    Private m__PrimaryPhoneIsNull As Boolean
    Private m_PhoneTypeGUID As Guid
    Private m__PhoneTypeGUIDIsNull As Boolean
    Private m_EmailGUID As Guid
    Private m__EmailGUIDIsNull As Boolean
    Private m_EmailAddress As String
    Private m__EmailAddressIsNull As Boolean
    Private m_PrimaryEmail As Boolean
    Private m__PrimaryEmailIsNull As Boolean
    Private m_AddressGUID As Guid
    Private m__AddressGUIDIsNull As Boolean
    Private m_AddressLine1 As String
    Private m__AddressLine1IsNull As Boolean
    Private m_AddressLine2 As String
    Private m__AddressLine2IsNull As Boolean
    Private m_Postcode As String
    Private m__PostcodeIsNull As Boolean
    Private m_Suburb As String
    Private m__SuburbIsNull As Boolean
    Private m_StateRegion As String
    Private m__StateRegionIsNull As Boolean
    Private m_PostcodeGUID As Guid
    Private m__PostcodeGUIDIsNull As Boolean
    Private m_StateID As Integer
    Private m__StateIDIsNull As Boolean

    ''' <summary>
    ''' Deklarit data store that supplies connections; Cleanup disposes it at the end of each fill
    ''' or count.
    ''' </summary>
    Private dsDefault As Deklarit.Data.DataStore

    Public Sub New()

        MyBase.New()

        ' Builds the store with the SQL Server Compact handler, the configured connection string
        ' and the transaction slot name, so it can see the same transaction Initialize reads from
        ' the thread slot.
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler(), vellaLix.MPBF.SQLCE.Configuration.ConnectionString, vellaLix.MPBF.SQLCE.DeklaritTransaction.TransactionSlotName)

        ' INITIALIZATION FILTER AND ORDER:

        Me.Init_order_Client()

        ' With the default order this gives " ORDER BY  T1.[ClientGUID]", and the reverse string
        ' is the same with " DESC" appended.
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)

    End Sub

    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager
    ''' <summary>
    ''' SQL text most recently built, by executePrivate or GetInternalRecordCount.
    ''' </summary>
    Private scmdbuf As String
    Private m_WhereString As String

    ''' <summary>
    ''' Connection for the current operation, taken from dsDefault under the current transaction at
    ''' the start of each fill or count.
    ''' </summary>
    Private connDefault As Deklarit.Data.ReadWriteConnection

    ''' <summary>
    ''' Command and reader pairs: cmClientSelect1 counts, cmClientSelect2 selects the client, and
    ''' the other three fetch child rows per client. Each reader is closed after its loop.
    ''' </summary>
    Private cmClientSelect1 As Deklarit.Data.ReadWriteCommand
    Private ClientSelect1 As IDataReader
    Private cmClientSelect2 As Deklarit.Data.ReadWriteCommand
    Private ClientSelect2 As IDataReader
    Private cmPhoneSelect1 As Deklarit.Data.ReadWriteCommand
    Private PhoneSelect1 As IDataReader
    Private cmEmailSelect1 As Deklarit.Data.ReadWriteCommand
    Private EmailSelect1 As IDataReader
    Private cmAddressSelect1 As Deklarit.Data.ReadWriteCommand
    Private AddressSelect1 As IDataReader

    ''' <summary>
    ''' Setting this before a fill makes the connection join that transaction; leaving it Nothing
    ''' lets Initialize pick up the thread's transaction.
    ''' </summary>
    Public Overloads Property Transaction() As IDbTransaction Implements IdpClientLetterDataDataAdapter.Transaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal value As IDbTransaction)
            daCurrentTransaction = value
        End Set
    End Property

    ''' <summary>
    ''' Read at every Fill and FillPage, so changes take effect on the next fill. Entries must be
    ''' OrderAttribute objects, because GetOrderString iterates with that type and any other element
    ''' fails the cast.
    ''' </summary>
    Public Overloads Property Order() As ArrayList Implements IdpClientLetterDataDataAdapter.Order
        Get
            Return orderArray
        End Get
        Set(ByVal orderList As ArrayList)
            orderArray = orderList
        End Set
    End Property

    ''' <summary>
    ''' Builds the ORDER BY clause; an entry gets " DESC" when its direction differs from
    ''' AscendingOrder, so passing False flips every key. Example: ClientGUID ascending then
    ''' LastName descending, with True, give " ORDER BY  T1.[ClientGUID],  T1.[LastName] DESC"; with
    ''' False they give " ORDER BY  T1.[ClientGUID] DESC,  T1.[LastName]".
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, _
                                          ByVal AscendingOrder As Boolean) As String
        Dim Attr As OrderAttribute
        Dim strOrder As String = ""
        Dim separ As String = ""

        ' An empty list returns an empty string, so the query gets no ORDER BY at all; a list that
        ' is Nothing throws on Count.
        If ListOrder.Count > 0 Then separ = " ORDER BY "
        For Each Attr In ListOrder
            If Attr.OrderAttributeAscending = AscendingOrder Then
                strOrder = strOrder & separ & " " & Attr.OrderAttributeString
            Else
                strOrder = strOrder & separ & " " & Attr.OrderAttributeString & " DESC"
            End If
            ' Every key after the first is joined with a comma.
            separ = ", "
        Next

        Return strOrder
    End Function

    ''' <summary>
    ''' Always Passthrough; the setter discards the value.
    ''' </summary>
    Public Property MissingMappingAction() As MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
        End Set
    End Property

    ''' <summary>
    ''' Always Ignore; the setter discards the value.
    ''' </summary>
    Public Property MissingSchemaAction() As MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
        End Set
    End Property

    ''' <summary>
    ''' Returns a new, empty mapping collection on each call, so mappings added to it are not kept.
    ''' </summary>
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            TableMappings = New DataTableMappingCollection
        End Get
    End Property

    ''' <summary>
    ''' Adds no schema and ignores schemaType: it returns the tables already in the dataset, in
    ''' order, and an empty dataset gives an empty array.
    ''' </summary>
    Public Overridable Overloads Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
        Dim dataTables() As DataTable
        ReDim dataTables(dataSet.Tables.Count - 1)
        dataSet.Tables.CopyTo(dataTables, 0)
        Return dataTables
    End Function

    ''' <summary>
    ''' The adapter only reads; every Update call throws InvalidOperationException.
    ''' </summary>
    Public Overridable Overloads Function Update(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Update
        Throw New InvalidOperationException()
    End Function

    ''' <summary>
    ''' Creates the ClientGUID parameter on the first call and hands back the same array afterwards.
    ''' A value the caller assigns to element 0 is therefore what the parameterless Fill and
    ''' FillPage later read.
    ''' </summary>
    Public Overridable Overloads Function GetFillParameters() As IDataParameter() Implements IdpClientLetterDataDataAdapter.GetFillParameters
        If fillDataParameters Is Nothing Then
            Dim param_ClientGUID As New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier)
            fillDataParameters = New SqlCeParameter() {param_ClientGUID}
        End If
        Return fillDataParameters
    End Function

    ''' <summary>
    ''' Stores the key in element 0, creating the array first if it does not exist yet.
    ''' </summary>
    Private Overloads Sub SetFillParameters(ByVal clientGUID As Guid)
        If fillDataParameters Is Nothing Then
            GetFillParameters()
        End If
        fillDataParameters(0).Value = clientGUID
    End Sub

    ''' <summary>
    ''' Fills the typed dataset with the client whose ClientGUID matches, with no paging; returns 0
    ''' regardless of how many rows were added.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As dpClientLetterDataDataSet, _
                                               ByVal clientGUID As Guid) As Integer Implements IdpClientLetterDataDataAdapter.Fill
        ' Initialize must run first: it resets the scratch fields and may supply the transaction
        ' used for the connection on the next line.
        Initialize()
        Try
            connDefault = dsDefault.GetReadWriteConnection(Transaction)
            dpClientLetterDataSet = dataSet

            Me.SetFillParameters(clientGUID)
            AV8ClientG = clientGUID

            ' Rebuilt here so any change made to Order since construction is applied.
            orderString = GetOrderString(Me.Order, True)
            reverseOrderString = GetOrderString(Me.Order, False)

            ' startRow 0 skips nothing, and maxRows -1 can never equal the count of added rows, so
            ' no row limit applies.
            executePrivate(0, -1)
        Finally
            ' Finally disposes the data store even when the query throws.
            Cleanup()
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Same as Fill, but skips startRow rows and stops after maxRows, as traced in executePrivate;
    ''' it also returns 0.
    ''' </summary>
    Public Overridable Overloads Function FillPage(ByVal dataSet As dpClientLetterDataDataSet, _
                                                   ByVal clientGUID As Guid, _
                                                   ByVal startRow As Integer, _
                                                   ByVal maxRows As Integer) As Integer Implements IdpClientLetterDataDataAdapter.FillPage
        Initialize()
        Try
            connDefault = dsDefault.GetReadWriteConnection(Transaction)
            dpClientLetterDataSet = dataSet

            Me.SetFillParameters(clientGUID)
            AV8ClientG = clientGUID

            orderString = GetOrderString(Me.Order, True)
            reverseOrderString = GetOrderString(Me.Order, False)

            executePrivate(startRow, maxRows)
        Finally
            Cleanup()
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Counts client rows matching the key and the current Filter, ignoring paging and order; it
    ''' also stores the key in the fill parameter.
    ''' </summary>
    Public Overridable Overloads Function GetRecordCount(ByVal clientGUID As Guid) As Integer Implements IdpClientLetterDataDataAdapter.GetRecordCount
        Dim retValue As Integer

        Try
            SetFillParameters(clientGUID)

            retValue = GetInternalRecordCount(clientGUID)
        Finally
            Cleanup()
        End Try

        Return retValue
    End Function

    ''' <summary>
    ''' Runs SELECT COUNT(*) over the same joins and WHERE text as the main select, so the count
    ''' agrees with what executePrivate would read.
    ''' </summary>
    Private Function GetInternalRecordCount(ByVal clientGUID As Guid) As Integer

        ' Takes its own connection under the current transaction, since GetRecordCount calls this
        ' directly rather than through Fill.
        connDefault = dsDefault.GetReadWriteConnection(Transaction)

        ' The WHERE clause holds the Filter text and the ClientGUID condition, as in
        ' executePrivate.
        Dim strWhere As String = " WHERE " & filterString & "  T1.[ClientGUID]" & " = " & "?"

        scmdbuf = "SELECT COUNT(*) FROM " & _
                       "(((([Client] T1 LEFT JOIN [PaymentTypes] T2 ON T2.[PaymentTypeGUID] = T1.[PreferredPaymentTypeGUID]) LEFT JOIN [Titles] T3 ON T3.[TitleGUID] = T1.[ClientTitleGUID]) LEFT JOIN [HealthFund] T4 ON T4.[HealthFundGUID] = T1.[HealthFundGUID]) LEFT JOIN [Occupations] T5 ON T5.[OccupationGUID] = T1.[OccupationGUID])" & _
                       strWhere & "  "

        cmClientSelect1 = connDefault.GetNewCommand(scmdbuf, False)

        ' The parameter is added only when the command carries none, so the single ? placeholder
        ' gets exactly one value.
        If cmClientSelect1.IDbCommand.Parameters.Count = 0 Then
            cmClientSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
        End If
        ' Position 0 binds the one ? in the WHERE text.
        cmClientSelect1.SetParameter(0, clientGUID)

        ' The Or keeps the mask's existing flags and adds EndOfData.
        cmClientSelect1.ErrorMask = cmClientSelect1.ErrorMask Or Deklarit.Data.ErrorMask.EndOfData

        ClientSelect1 = cmClientSelect1.FetchData()
        ' A NULL count is reported as 0.
        If ClientSelect1.IsDBNull(0) Then
            m_RecordCount = 0
        Else
            m_RecordCount = ClientSelect1.GetInt32(0)
        End If
        ClientSelect1.Close()

        Return m_RecordCount

    End Function

    ''' <summary>
    ''' Accepts any DataSet. A typed one is filled in place; any other gets a new typed dataset,
    ''' filled and then merged in, which adds the typed tables and rows to the caller's dataset.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IdpClientLetterDataDataAdapter.Fill
        dpClientLetterDataSet = TryCast(dataSet, dpClientLetterDataDataSet)

        If Not dpClientLetterDataSet Is Nothing Then
            ' The variable's static type selects the typed single-argument overload, not this one,
            ' so there is no recursion. That overload needs the key already in the fill parameter,
            ' or it throws ArgumentException.
            Return Fill(dpClientLetterDataSet)
        Else
            dpClientLetterDataSet = New dpClientLetterDataDataSet
            Fill(dpClientLetterDataSet)
            dataSet.Merge(dpClientLetterDataSet)
            Return 0
        End If

    End Function

    Public Overridable Overloads Function FillPage(ByVal dataSet As DataSet, _
                                                   ByVal startRow As Integer, _
                                                   ByVal maxRows As Integer) As Integer Implements IdpClientLetterDataDataAdapter.FillPage

        ' Same dispatch as Fill(DataSet): typed datasets are paged in place, and any other dataset
        ' receives a merged copy.
        dpClientLetterDataSet = TryCast(dataSet, dpClientLetterDataDataSet)

        If Not dpClientLetterDataSet Is Nothing Then
            Return FillPage(dpClientLetterDataSet, startRow, maxRows)
        Else
            dpClientLetterDataSet = New dpClientLetterDataDataSet
            FillPage(dpClientLetterDataSet, startRow, maxRows)
            dataSet.Merge(dpClientLetterDataSet)
            Return 0
        End If

    End Function

    REM This method does not account for the fact that the dataset may already contains rows before fill

    '''<summary>
    ''' Fills the provided DataSet with items resulting from the Query defined in the DataAdapter in th Console.
    '''</summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As dpClientLetterDataDataSet) As Integer Implements IdpClientLetterDataDataAdapter.Fill
        ' Reuses the key held in the fill parameter, turning its value back into a Guid through
        ' its string form. Without a prior GetFillParameters or SetFillParameters, the array is
        ' Nothing and ArgumentException is thrown.
        If Not fillDataParameters Is Nothing Then
            Fill(dataSet, New Guid(fillDataParameters(0).Value.ToString))
        Else
            Throw New ArgumentException()
        End If
        Return 0
    End Function

    '''<summary>
    ''' Fills the provided DataSet with a page w/o starting item (startRow) with #maxRows items
    ''' resulting from the Query defined in the DataAdapter in th Console.
    '''</summary>
    Public Overridable Overloads Function FillPage(ByVal dataSet As dpClientLetterDataDataSet, _
                                                   ByVal startRow As Integer, _
                                                   ByVal maxRows As Integer) As Integer Implements IdpClientLetterDataDataAdapter.FillPage
        ' Page variant of the parameterless Fill, with the same rule for the key.
        If Not fillDataParameters Is Nothing Then
            FillPage(dataSet, New Guid(fillDataParameters(0).Value.ToString), startRow, maxRows)
        Else
            Throw New ArgumentException()
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Core read: builds and runs the client select and skips startRow rows. It copies the current
    ''' row's columns into a new Client row, then loads that client's phones, emails and addresses
    ''' with one query each. Callers set connDefault, dpClientLetterDataSet, AV8ClientG and the
    ''' order strings first.
    ''' </summary>
    Public Sub executePrivate(ByVal startRow As Integer, _
                              ByVal maxRows As Integer)

        ' With no filter set, filterString is Nothing, which & treats as empty, giving " WHERE
        ' T1.[ClientGUID] = ?". Filter text that is set lands verbatim just before the key
        ' condition, so it must read as a prefix to it.
        m_WhereString = " WHERE " & filterString & "  T1.[ClientGUID] = ?"

        ' Column order here must match the numeric indexes used by the getters below; for example,
        ' index 17 is T3.[Title], stored as ClientTitle.
        scmdbuf = "SELECT T1.[ClientGUID], T1.[FirstName], T1.[LastName], T1.[Gender], T1.[DateOfBirth], T1.[Notes], T1.[OccupationGUID], T5.[Occupation], T1.[HealthFundGUID], T4.[HealthFund], T1.[HealthFundMemberID], T1.[MedicareNo], T1.[MedicareExpiry], T1.[SMS_Reminder], T1.[Email_Reminder], T1.[Phone_Reminder], T1.[ClientTitleGUID] AS ClientTitleGUID, T3.[Title] AS ClientTitle, T1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID, T2.[PaymentType], T1.[Deceased], T1.[PrivacyFormSigned], T1.[OccupationDetails], T1.[FriendlyClientID], T1.[PreferredName] FROM (((([Client] T1 LEFT JOIN [PaymentTypes] T2 ON T2.[PaymentTypeGUID] = T1.[PreferredPaymentTypeGUID]) LEFT JOIN [Titles] T3 ON T3.[TitleGUID] = T1.[ClientTitleGUID]) LEFT JOIN [HealthFund] T4 ON T4.[HealthFundGUID] = T1.[HealthFundGUID]) LEFT JOIN [Occupations] T5 ON T5.[OccupationGUID] = T1.[OccupationGUID])" & _
                       m_WhereString & " " & _
                       orderString & _
                       "  "

        cmClientSelect2 = connDefault.GetNewCommand(scmdbuf, False)

        If cmClientSelect2.IDbCommand.Parameters.Count = 0 Then
            cmClientSelect2.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
        End If
        ' Binds the key stored by Fill or FillPage.
        cmClientSelect2.SetParameter(0, AV8ClientG)

        cmClientSelect2.ErrorMask = cmClientSelect2.ErrorMask Or Deklarit.Data.ErrorMask.EndOfData

        ClientSelect2 = cmClientSelect2.FetchData()

        ' paging variables
        While cmClientSelect2.HasMoreRows AndAlso startRow > 0
            ' Skips rows by reading past them. The loop body uses the row FetchData left current,
            ' so with startRow 2 two Reads move to the third row, and that row is the first
            ' loaded. If rows run out first, HasMoreRows turns False and nothing is loaded.
            startRow += -1
            cmClientSelect2.HasMoreRows = ClientSelect2.Read()
        End While

        Dim RecordCount As Integer = 0

        ' maxRows 0 stops before any row; -1 never matches the count, which starts at 0 and only
        ' rises.
        While cmClientSelect2.HasMoreRows AndAlso Not RecordCount = maxRows

            REM The record is read properly so transfert the values from the data reader to the DataRow

            m_ClientGUID = dsDefault.Db.GetGuidNE(ClientSelect2, 0, m__ClientGUIDIsNull)
            ' Trailing blanks are trimmed from the names, the member ID and the Medicare fields
            ' before they are stored.
            m_FirstName = CType(dsDefault.Db.GetString(ClientSelect2, 1, m__FirstNameIsNull), String).TrimEnd(" "c)
            m_LastName = CType(dsDefault.Db.GetString(ClientSelect2, 2, m__LastNameIsNull), String).TrimEnd(" "c)
            m_Gender = dsDefault.Db.GetString(ClientSelect2, 3, m__GenderIsNull)
            m_DateOfBirth = dsDefault.Db.GetDateTime(ClientSelect2, 4, m__DateOfBirthIsNull)
            m_Notes = dsDefault.Db.GetString(ClientSelect2, 5, m__NotesIsNull)
            m_OccupationGUID = dsDefault.Db.GetGuidNE(ClientSelect2, 6, m__OccupationGUIDIsNull)
            m_Occupation = dsDefault.Db.GetString(ClientSelect2, 7, m__OccupationIsNull)
            m_HealthFundGUID = dsDefault.Db.GetGuidNE(ClientSelect2, 8, m__HealthFundGUIDIsNull)
            m_HealthFund = dsDefault.Db.GetString(ClientSelect2, 9, m__HealthFundIsNull)
            m_HealthFundMemberID = CType(dsDefault.Db.GetString(ClientSelect2, 10, m__HealthFundMemberIDIsNull), String).TrimEnd(" "c)
            m_MedicareNo = CType(dsDefault.Db.GetString(ClientSelect2, 11, m__MedicareNoIsNull), String).TrimEnd(" "c)
            m_MedicareExpiry = CType(dsDefault.Db.GetString(ClientSelect2, 12, m__MedicareExpiryIsNull), String).TrimEnd(" "c)
            m_SMS_Reminder = dsDefault.Db.GetBoolean(ClientSelect2, 13, m__SMS_ReminderIsNull)
            m_Email_Reminder = dsDefault.Db.GetBoolean(ClientSelect2, 14, m__Email_ReminderIsNull)
            m_Phone_Reminder = dsDefault.Db.GetBooleanNE(ClientSelect2, 15, m__Phone_ReminderIsNull)
            m_ClientTitleGUID = dsDefault.Db.GetGuid(ClientSelect2, 16, m__ClientTitleGUIDIsNull)
            m_ClientTitle = dsDefault.Db.GetString(ClientSelect2, 17, m__ClientTitleIsNull)
            m_PreferredPaymentTypeGUID = dsDefault.Db.GetGuid(ClientSelect2, 18, m__PreferredPaymentTypeGUIDIsNull)
            m_PaymentType = dsDefault.Db.GetString(ClientSelect2, 19, m__PaymentTypeIsNull)
            m_Deceased = dsDefault.Db.GetBoolean(ClientSelect2, 20, m__DeceasedIsNull)
            m_PrivacyFormSigned = dsDefault.Db.GetBoolean(ClientSelect2, 21, m__PrivacyFormSignedIsNull)
            m_OccupationDetails = dsDefault.Db.GetString(ClientSelect2, 22, m__OccupationDetailsIsNull)
            m_FriendlyClientID = dsDefault.Db.GetString(ClientSelect2, 23, m__FriendlyClientIDIsNull)
            m_PreferredName = dsDefault.Db.GetString(ClientSelect2, 24, m__PreferredNameIsNull)
            m_PaymentType = dsDefault.Db.GetString(ClientSelect2, 19, m__PaymentTypeIsNull)
            m_ClientTitle = dsDefault.Db.GetString(ClientSelect2, 17, m__ClientTitleIsNull)
            m_HealthFund = dsDefault.Db.GetString(ClientSelect2, 9, m__HealthFundIsNull)
            m_Occupation = dsDefault.Db.GetString(ClientSelect2, 7, m__OccupationIsNull)

            ' For FirstName A and LastName B this gives "B, A" and "A B", built from the trimmed
            ' values.
            m_ClientLastFirstName = m_LastName & ", " & m_FirstName
            m_ClientFirstLastName = m_FirstName & " " & m_LastName
            ' Age comes from the date of birth and the current clock. With no date of birth,
            ' m_ClientAge keeps its prior value, which is 0 after Initialize, and the row gets
            ' that.
            If Not m__DateOfBirthIsNull Then
                m_ClientAge = Deklarit.Utils.DateTimeUtil.Age(m_DateOfBirth, Date.Now)
            End If

            ' NewClientRow gives a row with the table's schema that is not in the table until
            ' AddRowClient adds it.
            rowClient = dpClientLetterDataSet.Client.NewClientRow()

            ' Each column gets DBNull when its getter reported null, otherwise the read value; IIf
            ' evaluates both branches, but only one value is assigned.
            rowClient("ClientGUID") = IIf(m__ClientGUIDIsNull, System.Convert.DBNull, m_ClientGUID)
            rowClient("FirstName") = IIf(m__FirstNameIsNull, System.Convert.DBNull, m_FirstName)
            rowClient("LastName") = IIf(m__LastNameIsNull, System.Convert.DBNull, m_LastName)
            rowClient("Gender") = IIf(m__GenderIsNull, System.Convert.DBNull, m_Gender)
            ' The derived name and age columns are set through typed properties, with no null
            ' handling.
            rowClient.ClientFirstLastName = m_ClientFirstLastName
            rowClient.ClientLastFirstName = m_ClientLastFirstName
            rowClient("DateOfBirth") = IIf(m__DateOfBirthIsNull, System.Convert.DBNull, m_DateOfBirth)
            rowClient.ClientAge = m_ClientAge
            rowClient("Notes") = IIf(m__NotesIsNull, System.Convert.DBNull, m_Notes)
            rowClient("OccupationGUID") = IIf(m__OccupationGUIDIsNull, System.Convert.DBNull, m_OccupationGUID)
            rowClient("Occupation") = IIf(m__OccupationIsNull, System.Convert.DBNull, m_Occupation)
            rowClient("HealthFundGUID") = IIf(m__HealthFundGUIDIsNull, System.Convert.DBNull, m_HealthFundGUID)
            rowClient("HealthFund") = IIf(m__HealthFundIsNull, System.Convert.DBNull, m_HealthFund)
            rowClient("HealthFundMemberID") = IIf(m__HealthFundMemberIDIsNull, System.Convert.DBNull, m_HealthFundMemberID)
            rowClient("MedicareNo") = IIf(m__MedicareNoIsNull, System.Convert.DBNull, m_MedicareNo)
            rowClient("MedicareExpiry") = IIf(m__MedicareExpiryIsNull, System.Convert.DBNull, m_MedicareExpiry)
            rowClient("SMS_Reminder") = IIf(m__SMS_ReminderIsNull, System.Convert.DBNull, m_SMS_Reminder)
            rowClient("Email_Reminder") = IIf(m__Email_ReminderIsNull, System.Convert.DBNull, m_Email_Reminder)
            rowClient("Phone_Reminder") = IIf(m__Phone_ReminderIsNull, System.Convert.DBNull, m_Phone_Reminder)
            rowClient("ClientTitleGUID") = IIf(m__ClientTitleGUIDIsNull, System.Convert.DBNull, m_ClientTitleGUID)
            rowClient("ClientTitle") = IIf(m__ClientTitleIsNull, System.Convert.DBNull, m_ClientTitle)
            rowClient("PreferredPaymentTypeGUID") = IIf(m__PreferredPaymentTypeGUIDIsNull, System.Convert.DBNull, m_PreferredPaymentTypeGUID)
            rowClient("PaymentType") = IIf(m__PaymentTypeIsNull, System.Convert.DBNull, m_PaymentType)
            rowClient("Deceased") = IIf(m__DeceasedIsNull, System.Convert.DBNull, m_Deceased)
            rowClient("PrivacyFormSigned") = IIf(m__PrivacyFormSignedIsNull, System.Convert.DBNull, m_PrivacyFormSigned)
            rowClient("OccupationDetails") = IIf(m__OccupationDetailsIsNull, System.Convert.DBNull, m_OccupationDetails)
            rowClient("FriendlyClientID") = IIf(m__FriendlyClientIDIsNull, System.Convert.DBNull, m_FriendlyClientID)
            rowClient("PreferredName") = IIf(m__PreferredNameIsNull, System.Convert.DBNull, m_PreferredName)

            ' The client row is added and counted before its child rows are read.
            Me.AddRowClient()
            RecordCount += 1

            ' Phones come through an INNER JOIN on PhoneType, so a phone whose PhoneTypeGUID has
            ' no match there is not loaded.
            cmPhoneSelect1 = connDefault.GetNewCommand("SELECT T1.[ClientGUID], T1.[PhoneGUID], T1.[PhoneNo], T1.[PhoneExtension], T2.[PhoneType], T1.[PrimaryPhone], T1.[PhoneTypeGUID] FROM ([Phone] T1 INNER JOIN [PhoneType] T2 ON T2.[PhoneTypeGUID] = T1.[PhoneTypeGUID]) WHERE T1.[ClientGUID] = ? ORDER BY T1.[ClientGUID] ", False)


            If cmPhoneSelect1.IDbCommand.Parameters.Count = 0 Then
                cmPhoneSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
            End If
            ' Binds the key just read from the client row, together with its null flag.
            cmPhoneSelect1.SetParameterGuid(0, m_ClientGUID, m__ClientGUIDIsNull)

            cmPhoneSelect1.ErrorMask = cmPhoneSelect1.ErrorMask Or Deklarit.Data.ErrorMask.EndOfData

            PhoneSelect1 = cmPhoneSelect1.FetchData()

            While cmPhoneSelect1.HasMoreRows
                ' Column 0 is the ClientGUID already known, so reading starts at index 1.
                m_PhoneGUID = dsDefault.Db.GetGuidNE(PhoneSelect1, 1, m__PhoneGUIDIsNull)
                m_PhoneNo = dsDefault.Db.GetString(PhoneSelect1, 2, m__PhoneNoIsNull)
                m_PhoneExtension = dsDefault.Db.GetString(PhoneSelect1, 3, m__PhoneExtensionIsNull)
                m_PhoneType = dsDefault.Db.GetString(PhoneSelect1, 4, m__PhoneTypeIsNull)
                m_PrimaryPhone = dsDefault.Db.GetBoolean(PhoneSelect1, 5, m__PrimaryPhoneIsNull)
                m_PhoneTypeGUID = dsDefault.Db.GetGuidNE(PhoneSelect1, 6, m__PhoneTypeGUIDIsNull)
                m_PhoneType = dsDefault.Db.GetString(PhoneSelect1, 4, m__PhoneTypeIsNull)

                rowPhone = dpClientLetterDataSet.Phone.NewPhoneRow()

                rowPhone("PhoneGUID") = IIf(m__PhoneGUIDIsNull, System.Convert.DBNull, m_PhoneGUID)
                rowPhone("PhoneNo") = IIf(m__PhoneNoIsNull, System.Convert.DBNull, m_PhoneNo)
                rowPhone("PhoneExtension") = IIf(m__PhoneExtensionIsNull, System.Convert.DBNull, m_PhoneExtension)
                rowPhone("PhoneType") = IIf(m__PhoneTypeIsNull, System.Convert.DBNull, m_PhoneType)
                rowPhone("PrimaryPhone") = IIf(m__PrimaryPhoneIsNull, System.Convert.DBNull, m_PrimaryPhone)
                ' Each child row takes ClientGUID from the parent Client row, which ties it to
                ' that client in the dataset.
                rowPhone.ClientGUID = rowClient.ClientGUID

                Me.AddRowPhone()

                ' Read advances to the next row, and its result ends the loop when no row is left.
                cmPhoneSelect1.HasMoreRows = PhoneSelect1.Read()

            End While

            ' Closed before the next command runs on the same connection.
            PhoneSelect1.Close()

            ' Emails are read from the Email table alone, with no join, so every email row for the
            ' client is loaded.
            cmEmailSelect1 = connDefault.GetNewCommand("SELECT [ClientGUID], [EmailGUID], [EmailAddress], [PrimaryEmail] FROM [Email] WHERE [ClientGUID] = ? ORDER BY [ClientGUID] ", False)

            If cmEmailSelect1.IDbCommand.Parameters.Count = 0 Then
                cmEmailSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
            End If
            cmEmailSelect1.SetParameterGuid(0, m_ClientGUID, m__ClientGUIDIsNull)

            cmEmailSelect1.ErrorMask = cmEmailSelect1.ErrorMask Or Deklarit.Data.ErrorMask.EndOfData

            EmailSelect1 = cmEmailSelect1.FetchData()

            While cmEmailSelect1.HasMoreRows
                m_EmailGUID = dsDefault.Db.GetGuidNE(EmailSelect1, 1, m__EmailGUIDIsNull)
                m_EmailAddress = dsDefault.Db.GetStringNE(EmailSelect1, 2, m__EmailAddressIsNull)
                m_PrimaryEmail = dsDefault.Db.GetBoolean(EmailSelect1, 3, m__PrimaryEmailIsNull)

                rowEmail = dpClientLetterDataSet.Email.NewEmailRow()

                rowEmail("EmailGUID") = IIf(m__EmailGUIDIsNull, System.Convert.DBNull, m_EmailGUID)
                rowEmail("EmailAddress") = IIf(m__EmailAddressIsNull, System.Convert.DBNull, m_EmailAddress)
                rowEmail("PrimaryEmail") = IIf(m__PrimaryEmailIsNull, System.Convert.DBNull, m_PrimaryEmail)
                rowEmail.ClientGUID = rowClient.ClientGUID

                Me.AddRowEmail()

                cmEmailSelect1.HasMoreRows = EmailSelect1.Read()

            End While

            EmailSelect1.Close()

            ' Addresses need matching Postcode and StateRegion rows through INNER JOINs; an
            ' address without them is not loaded. Postcode, Suburb and StateRegion come from the
            ' joined tables.
            cmAddressSelect1 = connDefault.GetNewCommand("SELECT T1.[ClientGUID], T1.[AddressGUID], T1.[AddressLine1], T1.[AddressLine2], T2.[Postcode], T2.[Suburb], T3.[StateRegion], T1.[PostcodeGUID], T2.[StateID] FROM (([Address] T1 INNER JOIN [Postcode] T2 ON T2.[PostcodeGUID] = T1.[PostcodeGUID]) INNER JOIN [StateRegion] T3 ON T3.[StateID] = T2.[StateID]) WHERE T1.[ClientGUID] = ? ORDER BY T1.[ClientGUID] ", False)

            If cmAddressSelect1.IDbCommand.Parameters.Count = 0 Then
                cmAddressSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
            End If
            cmAddressSelect1.SetParameterGuid(0, m_ClientGUID, m__ClientGUIDIsNull)

            cmAddressSelect1.ErrorMask = cmAddressSelect1.ErrorMask Or Deklarit.Data.ErrorMask.EndOfData

            AddressSelect1 = cmAddressSelect1.FetchData()

            While cmAddressSelect1.HasMoreRows
                m_AddressGUID = dsDefault.Db.GetGuidNE(AddressSelect1, 1, m__AddressGUIDIsNull)
                m_AddressLine1 = dsDefault.Db.GetString(AddressSelect1, 2, m__AddressLine1IsNull)
                m_AddressLine2 = dsDefault.Db.GetString(AddressSelect1, 3, m__AddressLine2IsNull)
                m_Postcode = dsDefault.Db.GetString(AddressSelect1, 4, m__PostcodeIsNull)
                m_Suburb = dsDefault.Db.GetString(AddressSelect1, 5, m__SuburbIsNull)
                m_StateRegion = dsDefault.Db.GetString(AddressSelect1, 6, m__StateRegionIsNull)
                m_PostcodeGUID = dsDefault.Db.GetGuidNE(AddressSelect1, 7, m__PostcodeGUIDIsNull)
                m_StateID = dsDefault.Db.GetInt32(AddressSelect1, 8, m__StateIDIsNull)
                m_Postcode = dsDefault.Db.GetString(AddressSelect1, 4, m__PostcodeIsNull)
                m_Suburb = dsDefault.Db.GetString(AddressSelect1, 5, m__SuburbIsNull)
                m_StateID = dsDefault.Db.GetInt32(AddressSelect1, 8, m__StateIDIsNull)
                m_StateRegion = dsDefault.Db.GetString(AddressSelect1, 6, m__StateRegionIsNull)

                rowAddress = dpClientLetterDataSet.Address.NewAddressRow()

                rowAddress("AddressGUID") = IIf(m__AddressGUIDIsNull, System.Convert.DBNull, m_AddressGUID)
                rowAddress("AddressLine1") = IIf(m__AddressLine1IsNull, System.Convert.DBNull, m_AddressLine1)
                rowAddress("AddressLine2") = IIf(m__AddressLine2IsNull, System.Convert.DBNull, m_AddressLine2)
                rowAddress("Postcode") = IIf(m__PostcodeIsNull, System.Convert.DBNull, m_Postcode)
                rowAddress("Suburb") = IIf(m__SuburbIsNull, System.Convert.DBNull, m_Suburb)
                rowAddress("StateRegion") = IIf(m__StateRegionIsNull, System.Convert.DBNull, m_StateRegion)
                rowAddress.ClientGUID = rowClient.ClientGUID

                Me.AddRowAddress()

                cmAddressSelect1.HasMoreRows = AddressSelect1.Read()

            End While

            AddressSelect1.Close()

            ' Exit While leaves the client loop after the first row and its children, so each call
            ' adds at most one Client row and RecordCount never goes above 1.
            Exit While

        End While

        ClientSelect2.Close()
        Me.Cleanup()

    End Sub

    ''' <summary>
    ''' Disposes the data store; every Fill, FillPage and GetRecordCount path reaches this through
    ''' Finally.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub


    ''' <summary>
    ''' Adds the built row and accepts it, leaving it Unchanged so the dataset reports no pending
    ''' changes for loaded data.
    ''' </summary>
    Private Sub AddRowClient()
        dpClientLetterDataSet.Client.AddClientRow(rowClient)
        rowClient.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Setting the filter also rebuilds filterString with the Deklarit query helper; both the count
    ''' and the main select insert that text into their WHERE clause.
    ''' </summary>
    Public Property Filter() As String Implements IdpClientLetterDataDataAdapter.Filter
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    ''' <summary>
    ''' Default sort: ClientGUID ascending only.
    ''' </summary>
    Private Sub Init_order_Client()

        Order = New ArrayList()
        Order.Add(New OrderAttribute(Attribute.ClientGUID, True))
    End Sub

    ''' <summary>
    ''' Returns the column expression for an attribute; for example, Attribute.PaymentType gives
    ''' T2.[PaymentType]. Values outside the enum range throw IndexOutOfRangeException.
    ''' </summary>
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function


    ''' <summary>
    ''' Same add-and-accept step for address rows.
    ''' </summary>
    Private Sub AddRowAddress()
        dpClientLetterDataSet.Address.AddAddressRow(rowAddress)
        rowAddress.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Same add-and-accept step for email rows.
    ''' </summary>
    Private Sub AddRowEmail()
        dpClientLetterDataSet.Email.AddEmailRow(rowEmail)
        rowEmail.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Same add-and-accept step for phone rows.
    ''' </summary>
    Private Sub AddRowPhone()
        dpClientLetterDataSet.Phone.AddPhoneRow(rowPhone)
        rowPhone.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Resets every scratch value and null flag, so no data from an earlier fill carries into the
    ''' next rows, and loads the resource managers.
    ''' </summary>
    Private Sub Initialize()
        resourceManager = Deklarit.Utils.ResourceManager.Instance()
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
        AV8ClientG = Guid.Empty
        scmdbuf = ""
        m_WhereString = ""
        m_RecordCount = 0
        m__ClientGUIDIsNull = False
        m_ClientGUID = Guid.Empty
        m__FirstNameIsNull = False
        m_FirstName = ""
        m__LastNameIsNull = False
        m_LastName = ""
        m__GenderIsNull = False
        m_Gender = ""
        m__DateOfBirthIsNull = False
        m_DateOfBirth = Date.MinValue
        m__NotesIsNull = False
        m_Notes = ""
        m__OccupationGUIDIsNull = False
        m_OccupationGUID = Guid.Empty
        m__OccupationIsNull = False
        m_Occupation = ""
        m__HealthFundGUIDIsNull = False
        m_HealthFundGUID = Guid.Empty
        m__HealthFundIsNull = False
        m_HealthFund = ""
        m__HealthFundMemberIDIsNull = False
        m_HealthFundMemberID = ""
        m__MedicareNoIsNull = False
        m_MedicareNo = ""
        m__MedicareExpiryIsNull = False
        m_MedicareExpiry = ""
        m__SMS_ReminderIsNull = False
        m_SMS_Reminder = False
        m__Email_ReminderIsNull = False
        m_Email_Reminder = False
        m__Phone_ReminderIsNull = False
        m_Phone_Reminder = False
        m__ClientTitleGUIDIsNull = False
        m_ClientTitleGUID = Guid.Empty
        m__ClientTitleIsNull = False
        m_ClientTitle = ""
        m__PreferredPaymentTypeGUIDIsNull = False
        m_PreferredPaymentTypeGUID = Guid.Empty
        m__PaymentTypeIsNull = False
        m_PaymentType = ""
        m__DeceasedIsNull = False
        m_Deceased = False
        m__PrivacyFormSignedIsNull = False
        m_PrivacyFormSigned = False
        m__OccupationDetailsIsNull = False
        m_OccupationDetails = ""
        m__FriendlyClientIDIsNull = False
        m_FriendlyClientID = ""
        m__PreferredNameIsNull = False
        m_PreferredName = ""
        m_ClientLastFirstName = ""
        m_ClientFirstLastName = ""
        m_ClientAge = 0
        m__PhoneGUIDIsNull = False
        m_PhoneGUID = Guid.Empty
        m__PhoneNoIsNull = False
        m_PhoneNo = ""
        m__PhoneExtensionIsNull = False
        m_PhoneExtension = ""
        m__PhoneTypeIsNull = False
        m_PhoneType = ""
        m__PrimaryPhoneIsNull = False
        m_PrimaryPhone = False
        m__PhoneTypeGUIDIsNull = False
        m_PhoneTypeGUID = Guid.Empty
        m__EmailGUIDIsNull = False
        m_EmailGUID = Guid.Empty
        m__EmailAddressIsNull = False
        m_EmailAddress = ""
        m__PrimaryEmailIsNull = False
        m_PrimaryEmail = False
        m__AddressGUIDIsNull = False
        m_AddressGUID = Guid.Empty
        m__AddressLine1IsNull = False
        m_AddressLine1 = ""
        m__AddressLine2IsNull = False
        m_AddressLine2 = ""
        m__PostcodeIsNull = False
        m_Postcode = ""
        m__SuburbIsNull = False
        m_Suburb = ""
        m__StateRegionIsNull = False
        m_StateRegion = ""
        m__PostcodeGUIDIsNull = False
        m_PostcodeGUID = Guid.Empty
        m__StateIDIsNull = False
        m_StateID = 0

        ' Without an explicit transaction, the one stored in this thread's named data slot is
        ' used; data slots are per thread, so a transaction stored on another thread is not seen.
        If Me.Transaction Is Nothing Then
            Me.Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(vellaLix.MPBF.SQLCE.DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If
    End Sub

End Class
End Namespace
Namespace MPBF.SQLCE
End Namespace
