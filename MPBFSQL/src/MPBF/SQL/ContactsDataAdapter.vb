' Loads rows of the SQL Server Contacts table into a typed ContactsDataSet and writes its pending
' changes back. Each fill, count and update path first runs InitializeMembers to get a fresh
' DataStore, takes a connection bound to the current transaction, and ends with Cleanup disposing
' that store. Fills put the filter key into a detached template row. A Scan method then builds the
' SELECT (TOP, a ROW_NUMBER window or all rows), and LoadDataContacts copies each record into
' rowContacts and appends it. Update writes every changed row inside one database transaction,
' after validation, an optimistic-concurrency check and the ContactsUpdating event. Because
' rowContacts, Gx_mode, RcdFound26 and the readers live in fields, one instance serves one call at
' a time.
Imports Microsoft.VisualBasic
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Resources
Imports System.Reflection
Imports System.Text
Imports System.Threading

Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Utils

Imports Deklarit.EnterpriseLibrary.Security

Namespace MPBF.SQL

#Region "DataAdapter"

''' <summary>
''' Represents a set of data commands and a database connection
''' that are used to fill data to a Contacts and update a SQL Server database.
''' </summary>
Public Class ContactsDataAdapter
    Implements IDataAdapter, IContactsDataAdapter

    ''' <summary>
    ''' Primary wrapper dataset for the Contacts table.
    ''' The value of the ContactsSet field is set by the Fill method.
    ''' This field is typically used in Update calls.
    ''' </summary>
    Private ContactsSet As ContactsDataSet

    ''' <summary>
    ''' Returns the current DBMS transaction or null if there is no current
    ''' transaction.
    ''' </summary>
    Public Property Transaction() As IDbTransaction _
        Implements IContactsDataAdapter.Transaction
        Get
            ' GetReadWriteConnection receives this value on every fill, count and update, so a
            ' transaction set here before a call enlists that call in it; when it is Nothing,
            ' Initialize looks in the thread's named data slot instead.
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As IDbTransaction)
            ' Setting Nothing here lets the next Initialize pick up whatever transaction is stored
            ' in the thread slot.
            daCurrentTransaction = Value
        End Set
    End Property

    ''' <summary>
    ''' The current transaction.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction

    ''' <summary>
    ''' The current row of the Contacts table.
    ''' </summary>
    Private rowContacts As ContactsDataSet.ContactsRow

    ''' <summary>
    ''' The parameters of the SELECT statement that is used to fetch data to the Contacts table.
    ''' </summary>
    Private fillDataParameters() As DbParameter

    ''' <summary>
    ''' The string "TM1.[ContactGUID], TM1.[ContactDate], TM1.[ContactTime], TM1.[MessageDetail], TM1.[SMSMsgID], TM1.[SMSSessionID], TM1.[SMSResult], TM1.[DocumentLocation], TM1.[TimeElapsed], TM1.[ReminderAppointmentDate], TM1.[ClientGUID], TM1.[ContactTypeID], TM1.[LetterID]".
    ''' </summary>
    Private Readonly m_SelectString26 As String = _
    "TM1.[ContactGUID], TM1.[ContactDate], TM1.[ContactTime], TM1.[MessageDetail], TM1.[SMSMsgID], " & _
         "TM1.[SMSSessionID], TM1.[SMSResult], TM1.[DocumentLocation], TM1.[TimeElapsed], " & _
         "TM1.[ReminderAppointmentDate], TM1.[ClientGUID], TM1.[ContactTypeID], TM1.[LetterID]"

    ''' <summary>
    ''' Indicates whether a record was found (1) or not (0).
    ''' </summary>
    Private RcdFound26 As Short

    ''' <summary>
    ''' The SQL statement that is currently built.
    ''' </summary>
    Private scmdbuf As String

    ''' <summary>
    ''' Indicates whether the current row is to be deleted.
    ''' </summary>
    Private _Gxremove As Boolean

    ''' <summary>
    ''' The default data store.
    ''' </summary>
    Private dsDefault As DataStore

    ''' <summary>
    ''' The connection of the default data store.
    ''' </summary>
    Private connDefault As ReadWriteConnection

    ''' <summary>
    ''' Initializes the DataSets and the DataStore.
    ''' </summary>
    Private Sub InitializeMembers()

        ' A fresh ContactsDataSet is created on each call, but every fill and update path replaces
        ' it with the caller's dataset before loading or writing, so this instance only stands in
        ' until then.
        ContactsSet = New ContactsDataSet()
        ' Initialize resets the per-call fields, loads the resource managers that error messages
        ' use, and fetches a transaction from the thread slot when none was set, ready for the
        ' connection obtained later.
        Initialize()

        ' A new DataStore is built for every call from the SqlClient provider name, the configured
        ' connection string and the transaction slot name; Cleanup disposes it, so it must not be
        ' kept across calls.
        dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", _
                                  Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

    End Sub

    '''<exclude/>
    Public Overridable Function FillSchema( _
        ByVal dataSet As System.Data.DataSet, _
        ByVal schemaType As System.Data.SchemaType) As DataTable() _
        Implements IDataAdapter.FillSchema
        ' FillSchema never touches the database and ignores schemaType: it returns the tables the
        ' dataset already holds; for a dataset with no tables the upper bound is -1, which gives
        ' an empty array.
        Dim allDataTables As DataTable() = New DataTable(dataSet.Tables.Count - 1) {}

        dataSet.Tables.CopyTo(allDataTables, 0)
        Return allDataTables
    End Function

    '''<exclude/>
    Public Property MissingMappingAction() As System.Data.MissingMappingAction _
        Implements IDataAdapter.MissingMappingAction
        Get
            ' Mapping behaviour is fixed: the getter always answers Passthrough and the setter
            ' discards whatever value is assigned.
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
        End Set
    End Property

    '''<exclude/>
    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction _
        Implements IDataAdapter.MissingSchemaAction
        Get
            ' Likewise fixed at Ignore; assignments are silently dropped.
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
        End Set
    End Property

    '''<exclude/>
    Public ReadOnly Property TableMappings() As ITableMappingCollection _
        Implements IDataAdapter.TableMappings
        Get
            Dim ctm As ITableMappingCollection
            ' A new, empty collection is returned on every read, so mappings a caller adds are not
            ' kept, and no fill in this adapter consults them.
            Dim dtm As New DataTableMappingCollection()
            ctm = dtm
            Return ctm
        End Get
    End Property

    ''' <summary>
    ''' Fills the DataSet with data from a table.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As ContactsDataSet, ByVal dataRecord As IDataRecord) As Integer
        ' The key comes from the record's ContactGUID column; the cast fails if that column is
        ' DBNull or not a Guid, and an unknown key surfaces as ContactsNotFoundException from the
        ' Guid overload.
        Return Fill(dataSet, CType(dataRecord("ContactGUID"), Guid))
    End Function

    ''' <summary>
    ''' Fills the DataSet with data from a table.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As ContactsDataSet, ByVal dataRecord As DataRow) As Integer
        ' Same as the IDataRecord overload, reading the key from a DataRow column named
        ' ContactGUID.
        Return Fill(dataSet, CType(dataRecord("ContactGUID"), Guid))
    End Function

    ''' <summary>
    ''' Fills the DataSet with data from a table.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As ContactsDataSet, ByVal contactGUID As Guid) As Integer Implements IContactsDataAdapter.Fill
        ' FillByContactGUID reports through its Boolean whether any row was loaded; False is
        ' turned into ContactsNotFoundException, whose message is the 'inex' resource text
        ' formatted with the localized Contacts table name.
        If Not FillByContactGUID(dataSet, contactGUID) Then
            Throw New ContactsNotFoundException(String.Format(Globalization.CultureInfo.InvariantCulture, _
                                                                resourceManager.GetString("inex"), _
                                                                resourceManagerTables.GetString("Contacts")))
        Else
            ' Success returns 0, not a row count; callers must look at the dataset to see what was
            ' loaded.
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Fills the DataSet with data from a table.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As ContactsDataSet) As Integer Implements IContactsDataAdapter.Fill

        ' Once GetFillParameters has been called, this overload loads the single contact
        ' whose GUID is the parameter's Value, which must be a GUID string, or New Guid fails.
        ' An unset Value loads every contact.
        If (fillDataParameters IsNot Nothing) AndAlso Not fillDataParameters(0).Value Is Nothing Then
            ' This branch hands off to the single-contact overload, which runs its own
            ' InitializeMembers and Cleanup and throws ContactsNotFoundException for an unknown
            ' GUID.
            Fill(dataSet, New Guid(fillDataParameters(0).Value.ToString))
        Else
            Try
                InitializeMembers()
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                ContactsSet = dataSet

                ' Passing 0 and -1 makes ScanStartContacts build a plain SELECT with no WHERE
                ' clause, so every contact is loaded in ContactGUID order.
                LoadChildContacts(0, -1)

                ' AcceptChanges marks the freshly loaded rows as unchanged, so the dataset starts
                ' without pending changes.
                dataSet.AcceptChanges()

            Finally
                ' Cleanup runs even when the load throws, disposing the DataStore created by
                ' InitializeMembers.
                Me.Cleanup()
            End Try
        End If
        Return 0

    End Function

    ''' <summary>
    ''' Fills the DataSet with data from a table.
    ''' </summary>
    Public Overridable Function FillByContactGUID(ByVal dataSet As ContactsDataSet, ByVal contactGUID As Guid) As Boolean Implements IContactsDataAdapter.FillByContactGUID

        ' Initialize the DataSets and DataStore 

        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ContactsSet = dataSet
            ' This detached row is never added as it stands: it carries the key for the WHERE
            ' parameter, then ScanLoadContacts overwrites it with the first record and
            ' LoadRowContacts adds it.
            rowContacts = ContactsSet.Contacts.NewContactsRow()

            rowContacts.ContactGUID = contactGUID

            LoadByContactGUID(0, -1)

            ' Accept changes - the DataSet was just filled with data.
            dataSet.AcceptChanges()

        Finally
            Me.Cleanup()
        End Try

        ' LoadDataContacts leaves RcdFound26 at 1 whenever at least one row was added, so True
        ' means the contact was found; the field is read after Cleanup, which does not touch it.
        If RcdFound26 = 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Fills the DataSet with data from a table.
    ''' </summary>
    Public Overridable Function FillByClientGUID(ByVal dataSet As ContactsDataSet, ByVal clientGUID As Guid) As Integer Implements IContactsDataAdapter.FillByClientGUID
        ' Initialize the DataSets and DataStore 

        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ContactsSet = dataSet
            rowContacts = ContactsSet.Contacts.NewContactsRow()

            ' Only ClientGUID on the template row matters: ScanByClientGUID binds it to
            ' @ClientGUID and sends no other column of this row.
            rowContacts.ClientGUID = clientGUID
            ' Start 0 and maximum -1 ask for every matching row, unpaged.
            LoadByClientGUID(0, -1)

            ' Accept changes - the DataSet was just filled with data.
            dataSet.AcceptChanges()

        Finally
            Me.Cleanup()
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Fills the DataSet with a page of data from a table.
    ''' </summary>
    Public Overridable Function FillPageByClientGUID(ByVal dataSet As ContactsDataSet, ByVal clientGUID As Guid, _
            ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IContactsDataAdapter.FillPageByClientGUID
        ' Initialize the DataSets and DataStore 

        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ContactsSet = dataSet
            rowContacts = ContactsSet.Contacts.NewContactsRow()

            rowContacts.ClientGUID = clientGUID
            ' startRow counts rows to skip and maxRows caps the page: startRow 20 with maxRows 10
            ' returns rows numbered 21 to 30 in ContactGUID order, while startRow 0 with maxRows
            ' 10 becomes SELECT TOP 10.
            LoadByClientGUID(startRow, maxRows)

            ' Accept changes - the DataSet was just filled with data.
            dataSet.AcceptChanges()

        Finally
            Me.Cleanup()
        End Try

        ' Returns 0 whatever the page size; GetRecordCountByClientGUID supplies the total needed
        ' to compute page counts.
        Return 0
    End Function

    ''' <summary>
    ''' Gets the record count of a table.
    ''' </summary>
    Public Overridable Function GetRecordCountByClientGUID(ByVal clientGUID As Guid) As Integer Implements IContactsDataAdapter.GetRecordCountByClientGUID

        Try
            InitializeMembers()
            ' InitializeMembers must come first because the count query needs the fresh DataStore;
            ' the Finally disposes it even when the query fails.
            Return GetInternalRecordCountByClientGUID(clientGUID)
        Finally
            Me.Cleanup()
        End Try

    End Function

    ''' <summary>
    ''' The data command that is used to get the record count of the Contacts table.
    ''' This field holds the SELECT statement.
    ''' </summary>
    Private cmContactsSelect1 As ReadWriteCommand

    ''' <summary>
    ''' The DataReader that is used to get the record count from the Contacts table.
    ''' </summary>
    Private ContactsSelect1 As IDataReader

    ''' <summary>
    ''' Used as temporary storage for getting the record count from the Contacts table.
    ''' </summary>
    Private recordCount As Integer

    ''' <summary>
    ''' Gets the record count of a table.
    ''' </summary>
    Private Function GetInternalRecordCountByClientGUID(ByVal clientGUID As Guid) As Integer

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        ' WITH (NOLOCK) reads without shared locks, so the count can include rows other
        ' transactions have not committed and can differ from what a later fill returns.
        cmContactsSelect1 = connDefault.GetCommand( _
        "SELECT COUNT(*) FROM [Contacts] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ", _
        False)

        ' The parameter is added only when the command comes back without one, so a command that
        ' already carries @ClientGUID keeps it and only its value is set below.
        If cmContactsSelect1.IDbCommand.Parameters.Count = 0 Then
            cmContactsSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter( _
                    "@ClientGUID", System.Data.DbType.Guid))
        End If

        ' Index 0 is the single @ClientGUID parameter; SetParameterGuid is used because the
        ' parameter was declared with DbType.Guid.
        cmContactsSelect1.SetParameterGuid(0, clientGUID)
        ContactsSelect1 = cmContactsSelect1.FetchData()

        ' COUNT(*) yields one non-null row, so in practice the value is read with GetInt32; the
        ' DBNull test just maps an absent value to 0.
        If ContactsSelect1.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = ContactsSelect1.GetInt32(0)
        End If

        ' The reader is closed before returning so the connection is free for the next command on
        ' it.
        ContactsSelect1.Close()

        Return recordCount

    End Function

    ''' <summary>
    ''' Fills the DataSet with data from a table.
    ''' </summary>
    Public Overridable Function FillByContactTypeID(ByVal dataSet As ContactsDataSet, ByVal contactTypeID As Int32) As Integer Implements IContactsDataAdapter.FillByContactTypeID
        ' Initialize the DataSets and DataStore 

        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ContactsSet = dataSet
            rowContacts = ContactsSet.Contacts.NewContactsRow()

            ' The ContactTypeID on the template row is the only value ScanByContactTypeID binds.
            rowContacts.ContactTypeID = contactTypeID
            LoadByContactTypeID(0, -1)

            ' Accept changes - the DataSet was just filled with data.
            dataSet.AcceptChanges()

        Finally
            Me.Cleanup()
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Fills the DataSet with a page of data from a table.
    ''' </summary>
    Public Overridable Function FillPageByContactTypeID(ByVal dataSet As ContactsDataSet, ByVal contactTypeID As Int32, _
            ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IContactsDataAdapter.FillPageByContactTypeID
        ' Initialize the DataSets and DataStore 

        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ContactsSet = dataSet
            rowContacts = ContactsSet.Contacts.NewContactsRow()

            rowContacts.ContactTypeID = contactTypeID
            ' Paging follows the same rules as the ClientGUID page: skip startRow rows, then take
            ' at most maxRows, ordered by ContactGUID.
            LoadByContactTypeID(startRow, maxRows)

            ' Accept changes - the DataSet was just filled with data.
            dataSet.AcceptChanges()

        Finally
            Me.Cleanup()
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Gets the record count of a table.
    ''' </summary>
    Public Overridable Function GetRecordCountByContactTypeID(ByVal contactTypeID As Int32) As Integer Implements IContactsDataAdapter.GetRecordCountByContactTypeID

        Try
            InitializeMembers()
            ' Same pattern as the ClientGUID count: a fresh store, the count, then Cleanup in
            ' Finally.
            Return GetInternalRecordCountByContactTypeID(contactTypeID)
        Finally
            Me.Cleanup()
        End Try

    End Function

    ''' <summary>
    ''' The data command that is used to get the record count of the Contacts table.
    ''' This field holds the SELECT statement.
    ''' </summary>
    Private cmContactsSelect2 As ReadWriteCommand

    ''' <summary>
    ''' The DataReader that is used to get the record count from the Contacts table.
    ''' </summary>
    Private ContactsSelect2 As IDataReader

    ''' <summary>
    ''' Gets the record count of a table.
    ''' </summary>
    Private Function GetInternalRecordCountByContactTypeID(ByVal contactTypeID As Int32) As Integer

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        cmContactsSelect2 = connDefault.GetCommand( _
        "SELECT COUNT(*) FROM [Contacts] WITH (NOLOCK) WHERE [ContactTypeID] = @ContactTypeID ", _
        False)

        If cmContactsSelect2.IDbCommand.Parameters.Count = 0 Then
            cmContactsSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter( _
                    "@ContactTypeID", System.Data.DbType.Int32))
        End If

        ' SetParameter rather than SetParameterGuid, since @ContactTypeID was added as an Int32
        ' parameter.
        cmContactsSelect2.SetParameter(0, contactTypeID)
        ContactsSelect2 = cmContactsSelect2.FetchData()

        If ContactsSelect2.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = ContactsSelect2.GetInt32(0)
        End If

        ContactsSelect2.Close()

        Return recordCount

    End Function

    ''' <summary>
    ''' Fills the DataSet with data from a table.
    ''' </summary>
    Public Overridable Function FillByLetterID(ByVal dataSet As ContactsDataSet, ByVal letterID As Int32) As Integer Implements IContactsDataAdapter.FillByLetterID
        ' Initialize the DataSets and DataStore 

        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ContactsSet = dataSet
            rowContacts = ContactsSet.Contacts.NewContactsRow()

            ' LetterID on the template row is what ScanByLetterID binds to @LetterID.
            rowContacts.LetterID = letterID
            LoadByLetterID(0, -1)

            ' Accept changes - the DataSet was just filled with data.
            dataSet.AcceptChanges()

        Finally
            Me.Cleanup()
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Fills the DataSet with a page of data from a table.
    ''' </summary>
    Public Overridable Function FillPageByLetterID(ByVal dataSet As ContactsDataSet, ByVal letterID As Int32, _
            ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IContactsDataAdapter.FillPageByLetterID
        ' Initialize the DataSets and DataStore 

        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ContactsSet = dataSet
            rowContacts = ContactsSet.Contacts.NewContactsRow()

            rowContacts.LetterID = letterID
            ' startRow and maxRows go straight to ScanByLetterID, which turns them into TOP or a
            ' ROW_NUMBER range.
            LoadByLetterID(startRow, maxRows)

            ' Accept changes - the DataSet was just filled with data.
            dataSet.AcceptChanges()

        Finally
            Me.Cleanup()
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Gets the record count of a table.
    ''' </summary>
    Public Overridable Function GetRecordCountByLetterID(ByVal letterID As Int32) As Integer Implements IContactsDataAdapter.GetRecordCountByLetterID

        Try
            InitializeMembers()
            Return GetInternalRecordCountByLetterID(letterID)
        Finally
            Me.Cleanup()
        End Try

    End Function

    ''' <summary>
    ''' The data command that is used to get the record count of the Contacts table.
    ''' This field holds the SELECT statement.
    ''' </summary>
    Private cmContactsSelect3 As ReadWriteCommand

    ''' <summary>
    ''' The DataReader that is used to get the record count from the Contacts table.
    ''' </summary>
    Private ContactsSelect3 As IDataReader

    ''' <summary>
    ''' Gets the record count of a table.
    ''' </summary>
    Private Function GetInternalRecordCountByLetterID(ByVal letterID As Int32) As Integer

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        cmContactsSelect3 = connDefault.GetCommand( _
        "SELECT COUNT(*) FROM [Contacts] WITH (NOLOCK) WHERE [LetterID] = @LetterID ", _
        False)

        If cmContactsSelect3.IDbCommand.Parameters.Count = 0 Then
            cmContactsSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter( _
                    "@LetterID", System.Data.DbType.Int32))
        End If

        ' @LetterID is an Int32 parameter, so the plain SetParameter is used.
        cmContactsSelect3.SetParameter(0, letterID)
        ContactsSelect3 = cmContactsSelect3.FetchData()

        If ContactsSelect3.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = ContactsSelect3.GetInt32(0)
        End If

        ContactsSelect3.Close()

        Return recordCount

    End Function

    '''<exclude/>
    Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer _
        Implements System.Data.IDataAdapter.Fill, IContactsDataAdapter.Fill
        ' If the dataset is an ContactsDataSet, fill it directly
        ' Otherwise, use a temporary ContactsDataSet, then
        ' merge the result to the generic dataset,
        ' to support polymorphic arguments.

        ContactsSet = TryCast(dataSet, ContactsDataSet)
        ' A typed dataset is filled in place through the ContactsDataSet overload, which also
        ' honours a GUID set through GetFillParameters.
        If ContactsSet IsNot Nothing Then
            Return Fill(ContactsSet)
        Else
            ' Any other DataSet is filled through a temporary ContactsDataSet, and Merge then
            ' copies its tables and rows into the caller's dataset.
            ContactsSet = New ContactsDataSet()
            ' This call can take the fillDataParameters branch as well, so a set parameter limits
            ' the merged data to one contact.
            Fill(ContactsSet)
            dataSet.Merge(ContactsSet)
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Fills the DataSet with a page of data from a table.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As ContactsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IContactsDataAdapter.FillPage
        ' Initialize the DataSets and DataStore 

        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ContactsSet = dataSet
            ' The same TOP or ROW_NUMBER rules apply as for the filtered pages, only without a
            ' WHERE clause.
            LoadChildContacts(startRow, maxRows)

            ' Accept changes - the DataSet was just filled with data.
            dataSet.AcceptChanges()

        Finally
            Me.Cleanup()
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Gets the record count of a table.
    ''' </summary>
    Public Overridable Function GetRecordCount() As Integer Implements IContactsDataAdapter.GetRecordCount

        Try
            InitializeMembers()
            ' Counts the whole table; the total pairs with FillPage for paging over all contacts.
            Return GetInternalRecordCount()
        Finally
            Me.Cleanup()
        End Try

    End Function

    ''' <summary>
    ''' The data command that is used to get the record count of the Contacts table.
    ''' This field holds the SELECT statement.
    ''' </summary>
    Private cmContactsSelect4 As ReadWriteCommand

    ''' <summary>
    ''' The DataReader that is used to get the record count from the Contacts table.
    ''' </summary>
    Private ContactsSelect4 As IDataReader

    ''' <summary>
    ''' Gets the record count of a table.
    ''' </summary>
    Private Function GetInternalRecordCount() As Integer

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        cmContactsSelect4 = connDefault.GetCommand( _
        "SELECT COUNT(*) FROM [Contacts] WITH (NOLOCK) ", _
        False)

        ContactsSelect4 = cmContactsSelect4.FetchData()

        If ContactsSelect4.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = ContactsSelect4.GetInt32(0)
        End If

        ContactsSelect4.Close()

        Return recordCount

    End Function

    ''' <summary>
    ''' Gets the parameters of the SELECT statement used to fill the DataSet.
    ''' </summary>
    Public Overridable Function GetFillParameters() As IDataParameter() _
        Implements IDataAdapter.GetFillParameters
        ' The parameter array is created once and cached, so every call returns the same array,
        ' and a Value a caller sets on element 0 persists until this adapter is discarded;
        ' Fill(ContactsDataSet) reads it.
        If fillDataParameters Is Nothing Then
            ' DbProviderFactories resolves the SqlClient factory by its invariant name; the lookup
            ' throws if that provider is not registered.
            Dim dpf As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
            Dim param As DbParameter = dpf.CreateParameter()

            ' The name has no @ prefix because the parameter is never attached to a command: Fill
            ' only reads its Value, converts it with ToString and parses it as a Guid.
            param.ParameterName = "ContactGUID"
            param.DbType = System.Data.DbType.Guid

            Me.fillDataParameters = New DbParameter() {param}
        End If
        Return Me.fillDataParameters
    End Function

    '''<exclude/>
    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update, IContactsDataAdapter.Update

        ' Initialize the DataSets and DataStore 

        InitializeMembers()

        ' TryCast yields Nothing for any dataset that is not a ContactsDataSet, which sends
        ' control to the ArgumentException branch, so untyped datasets cannot be written here.
        ContactsSet = TryCast(dataSet, ContactsDataSet)
        ' The connection is obtained before the type check, and both branches end with Cleanup.
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        If ContactsSet IsNot Nothing Then
            Try
                ' All inserts, updates and deletes of one call share this transaction, so the
                ' first failure undoes every row already written.
                connDefault.BeginTransaction()
                Dim cnt As ContactsDataSet.ContactsRow
                For Each cnt In ContactsSet.Contacts
                    rowContacts = cnt
                    ' Only rows Helpers.IsRowChanged accepts are sent; the rest cost no database
                    ' access.
                    If Helpers.IsRowChanged(rowContacts) Then
                        ' ReadRowContacts sets Gx_mode, the original-value fields and _Gxremove,
                        ' which the write methods below depend on; for a deleted row it also
                        ' replaces rowContacts with a copy.
                        Me.ReadRowContacts()
                        ' Added rows are inserted; any other changed row is deleted when
                        ' ReadRowContacts flagged it through _Gxremove, and updated otherwise.
                        If (rowContacts.RowState = System.Data.DataRowState.Added) Then
                            InsertContacts()
                        Else
                            If Me._Gxremove Then
                                Me.Delete()
                            Else
                                Me.UpdateContacts()
                            End If
                        End If
                    End If
                Next

                ' Commit comes only after every changed row was written, and AcceptChanges only
                ' after the commit, so a failed commit leaves the dataset's changes pending.
                connDefault.Commit()
                dataSet.AcceptChanges()

            Catch e As Exception
                ' Rollback undoes every statement of this call; AcceptChanges has not run, so the
                ' dataset still holds its changes, and the exception is rethrown to the caller.
                connDefault.Rollback()
                Throw e
            Finally
                Me.Cleanup()
            End Try

        Else
            ' This branch lies outside the Try whose Finally disposes the store, so Cleanup is
            ' called by hand before the 'nulldset' ArgumentException.
            Me.Cleanup()
            Throw New ArgumentException(resourceManager.GetString("nulldset"))
        End If
        Return 0
    End Function

    Private Sub LoadRowContacts()
        ' The current rowContacts is attached to the Contacts table; LoadDataContacts then creates
        ' a fresh row so the attached one is not overwritten by the next read.
        AddRowContacts()
    End Sub

    Private Sub ReadRowContacts()
        ' The mode is derived from the row's state; CheckOptimisticConcurrencyContacts returns
        ' early when it is Insert, and Delete sets its own mode anyway.
        Gx_mode = Utils.Mode.FromRowState(rowContacts.RowState)

        ' ADO.NET does not allow reading the current values of a deleted DataRow, so the date and
        ' time adjustment runs only for rows that still have them.
        If rowContacts.RowState <> System.Data.DataRowState.Deleted Then
            ' These assignments change the row itself, so INSERT and UPDATE later send the values
            ' DateTimeUtil returns rather than the ones originally set.
            rowContacts("ContactDate") = DateTimeUtil.ResetTimeObject(rowContacts("ContactDate"))
            rowContacts("ContactTime") = DateTimeUtil.ResetMillisecondsObject(rowContacts("ContactTime"))
            rowContacts("ReminderAppointmentDate") = DateTimeUtil.ResetTimeObject(rowContacts("ReminderAppointmentDate"))

        End If

        If rowContacts.RowState <> System.Data.DataRowState.Added Then
            ' For modified and deleted rows the values as last accepted are kept for the
            ' concurrency check; ContactGUID gets no copy because it is the lookup key of that
            ' check.
            m__ContactDateOriginal = rowContacts("ContactDate", DataRowVersion.Original)
            m__ContactTimeOriginal = rowContacts("ContactTime", DataRowVersion.Original)
            m__MessageDetailOriginal = rowContacts("MessageDetail", DataRowVersion.Original)
            m__SMSMsgIDOriginal = rowContacts("SMSMsgID", DataRowVersion.Original)
            m__SMSSessionIDOriginal = rowContacts("SMSSessionID", DataRowVersion.Original)
            m__SMSResultOriginal = rowContacts("SMSResult", DataRowVersion.Original)
            m__DocumentLocationOriginal = rowContacts("DocumentLocation", DataRowVersion.Original)
            m__TimeElapsedOriginal = rowContacts("TimeElapsed", DataRowVersion.Original)
            m__ReminderAppointmentDateOriginal = rowContacts("ReminderAppointmentDate", DataRowVersion.Original)
            m__ClientGUIDOriginal = rowContacts("ClientGUID", DataRowVersion.Original)
            m__ContactTypeIDOriginal = rowContacts("ContactTypeID", DataRowVersion.Original)
            m__LetterIDOriginal = rowContacts("LetterID", DataRowVersion.Original)
        Else
            ' Added rows have no Original version, and ADO.NET throws when one is requested, so
            ' their current values stand in as originals.
            m__ContactDateOriginal = rowContacts("ContactDate")
            m__ContactTimeOriginal = rowContacts("ContactTime")
            m__MessageDetailOriginal = rowContacts("MessageDetail")
            m__SMSMsgIDOriginal = rowContacts("SMSMsgID")
            m__SMSSessionIDOriginal = rowContacts("SMSSessionID")
            m__SMSResultOriginal = rowContacts("SMSResult")
            m__DocumentLocationOriginal = rowContacts("DocumentLocation")
            m__TimeElapsedOriginal = rowContacts("TimeElapsed")
            m__ReminderAppointmentDateOriginal = rowContacts("ReminderAppointmentDate")
            m__ClientGUIDOriginal = rowContacts("ClientGUID")
            m__ContactTypeIDOriginal = rowContacts("ContactTypeID")
            m__LetterIDOriginal = rowContacts("LetterID")
        End If

        ' _Gxremove is captured before the row is swapped below, so Update can still route the row
        ' to Delete.
        _Gxremove = (rowContacts.RowState = System.Data.DataRowState.Deleted)
        If _Gxremove Then
            ' Later steps read columns through the default version, which a deleted row no longer
            ' offers; the row returned by CloneOriginalDataRow takes its place, and its
            ' ContactGUID drives the concurrency check and the DELETE.
            rowContacts = DirectCast(DataSetUtil.CloneOriginalDataRow(rowContacts), ContactsDataSet.ContactsRow)
        End If
    End Sub

    Private Sub CheckExtendedTableContacts()
        ' SMSResult may be null; otherwise its integer must be a defined SMSResultCode member, so
        ' any number not declared in that enum raises SMSResultInvalidValue before anything is
        ' written.
        If Not rowContacts.IsSMSResultNull AndAlso Not System.Enum.IsDefined(GetType(SMSResultCode), CType(rowContacts("SMSResult"), Integer)) Then
            Throw New SMSResultInvalidValue("Invalid SMS Result Value")
        End If
        Dim dummyGuid As Guid = guid.Empty

        ' A ContactGUID equal to Guid.Empty is rejected before any write; the message formats the
        ' 'notnullempty' resource text with the field label.
        If dummyGuid.Equals(rowContacts.ContactGUID) Then
            Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Contact GUID"))
        End If
        dummyGuid = guid.Empty
        ' ClientGUID gets the same Guid.Empty rejection as ContactGUID; this check does not look
        ' up the Client table, which only happens after a reported foreign-key error.
        If dummyGuid.Equals(rowContacts.ClientGUID) Then
            Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Client GUID"))
        End If
    End Sub

    ''' <summary>
    ''' Runs only after the database reported a foreign-key error, to find which parent is missing:
    ''' Client, then ContactTypes, then Letters when LetterID is set. The first missing parent
    ''' raises its own exception; if all are found, control falls through to the generic
    ''' ForeignKeyNotFoundException, so this method always ends by throwing.
    ''' </summary>
    Private Sub CheckIntegrityErrorsContacts()

        Dim cmRefSelect1 As ReadWriteCommand
        Dim dr1 As IDataReader

        cmRefSelect1 = connDefault.GetCommand( _
        "SELECT [ClientGUID] FROM [Client] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ", _
        False)
        If cmRefSelect1.IDbCommand.Parameters.Count = 0 Then
            cmRefSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter( _
                    "@ClientGUID", System.Data.DbType.Guid))
        End If
        ' The lookup uses the row's current ClientGUID, the same value the failed statement tried
        ' to write.
        cmRefSelect1.SetParameterGuid(0, rowContacts("ClientGUID"))

        dr1 = cmRefSelect1.FetchData()
        ' HasMoreRows tells whether the parent row exists; the reader is closed on both branches
        ' before the next command runs on the connection.
        If Not cmRefSelect1.HasMoreRows Then
            dr1.Close()
            Throw New ClientForeignKeyNotFoundException( _
                   String.Format(Globalization.CultureInfo.InvariantCulture, _
                                 resourceManager.GetString("inex"), _
                                 resourceManagerTables.GetString("Client")))
        Else
            dr1.Close()
        End If

        Dim cmRefSelect2 As ReadWriteCommand
        Dim dr2 As IDataReader

        cmRefSelect2 = connDefault.GetCommand( _
        "SELECT [ContactTypeID] FROM [ContactTypes] WITH (NOLOCK) WHERE [ContactTypeID] = @ContactTypeID ", _
        False)
        If cmRefSelect2.IDbCommand.Parameters.Count = 0 Then
            cmRefSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter( _
                    "@ContactTypeID", System.Data.DbType.Int32))
        End If
        ' ContactTypeID is checked whether or not the Client lookup found its row, since reaching
        ' here means the Client row was found.
        cmRefSelect2.SetParameter(0, rowContacts("ContactTypeID"))

        dr2 = cmRefSelect2.FetchData()
        If Not cmRefSelect2.HasMoreRows Then
            dr2.Close()
            Throw New ContactTypesForeignKeyNotFoundException( _
                   String.Format(Globalization.CultureInfo.InvariantCulture, _
                                 resourceManager.GetString("inex"), _
                                 resourceManagerTables.GetString("Contact Types")))
        Else
            dr2.Close()
        End If

        ' LetterID is optional: a null value skips the Letters lookup entirely.
        If Not rowContacts.IsLetterIDNull Then
            Dim cmRefSelect3 As ReadWriteCommand
            Dim dr3 As IDataReader

            cmRefSelect3 = connDefault.GetCommand( _
            "SELECT [LetterID] FROM [Letters] WITH (NOLOCK) WHERE [LetterID] = @LetterID ", _
            False)
            If cmRefSelect3.IDbCommand.Parameters.Count = 0 Then
                cmRefSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter( _
                        "@LetterID", System.Data.DbType.Int32))
            End If
            cmRefSelect3.SetParameter(0, rowContacts("LetterID"))

            dr3 = cmRefSelect3.FetchData()
            If Not cmRefSelect3.HasMoreRows Then
                ' A LetterID of 0 without a Letters row is let through without an exception,
                ' whereas any other missing id raises LettersForeignKeyNotFoundException.
                If Not 0 = rowContacts.LetterID Then
                    dr3.Close()
                    Throw New LettersForeignKeyNotFoundException( _
                           String.Format(Globalization.CultureInfo.InvariantCulture, _
                                         resourceManager.GetString("inex"), _
                                         resourceManagerTables.GetString("Letters")))
                Else
                    dr3.Close()
                End If
            Else
                dr3.Close()
            End If
        End If

        ' Abort update process if invalid reference found
        Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))

    End Sub

    ''' <summary>
    ''' Looks up the contact whose ContactGUID is on rowContacts and copies every column back into
    ''' that row, setting RcdFound26 to 1 on a hit and 0 otherwise.
    ''' </summary>
    Private Sub GetByPrimaryKey()

        ' Initialize the SELECT command

        Dim cmGetByPK As ReadWriteCommand
        cmGetByPK = connDefault.GetCommand( _
        "SELECT [ContactGUID], [ContactDate], [ContactTime], [MessageDetail], " & _
        "[SMSMsgID], [SMSSessionID], [SMSResult], [DocumentLocation], [TimeElapsed], " & _
        "[ReminderAppointmentDate], [ClientGUID], [ContactTypeID], [LetterID] " & _
        "FROM [Contacts] WITH (NOLOCK) WHERE [ContactGUID] = @ContactGUID ", _
        False)

        ' Define the parameters of SELECT command

        If cmGetByPK.IDbCommand.Parameters.Count = 0 Then
            cmGetByPK.IDbCommand.Parameters.Add(dsDefault.GetDbParameter( _
                    "@ContactGUID", System.Data.DbType.Guid))
        End If
        cmGetByPK.SetParameterGuid(0, rowContacts("ContactGUID"))

        Dim dr As IDataReader = cmGetByPK.FetchData()

        If cmGetByPK.HasMoreRows Then
            ' Key found, copy return values to user's buffers

            RcdFound26 = 1

            ' Ordinals 0 to 12 follow the SELECT list; reordering that list requires renumbering
            ' these reads.
            rowContacts("ContactGUID") = dsDefault.Db.GetGuidNE(dr, 0)
            rowContacts("ContactDate") = dsDefault.Db.GetDateTime(dr, 1)
            rowContacts("ContactTime") = dsDefault.Db.GetDateTime(dr, 2)
            rowContacts("MessageDetail") = dsDefault.Db.GetString(dr, 3)
            rowContacts("SMSMsgID") = dsDefault.Db.GetString(dr, 4)
            rowContacts("SMSSessionID") = dsDefault.Db.GetString(dr, 5)
            rowContacts("SMSResult") = dsDefault.Db.GetInt32(dr, 6)
            rowContacts("DocumentLocation") = dsDefault.Db.GetString(dr, 7)
            rowContacts("TimeElapsed") = dsDefault.Db.GetString(dr, 8)
            rowContacts("ReminderAppointmentDate") = dsDefault.Db.GetDateTime(dr, 9)
            rowContacts("ClientGUID") = dsDefault.Db.GetGuidNE(dr, 10)
            rowContacts("ContactTypeID") = dsDefault.Db.GetInt32(dr, 11)
            rowContacts("LetterID") = dsDefault.Db.GetInt32(dr, 12)

            ' Gx_mode is saved, set to Select and restored, so on return it holds the value it had
            ' on entry.
            sMode26 = Gx_mode
            Gx_mode = System.Data.StatementType.Select
            Gx_mode = sMode26

        Else
            ' Key not found
            RcdFound26 = 0

        End If

        dr.Close()

    End Sub

#Region "Concurrency Control"

    ''' <summary>
    ''' Carries the comparison result across the three If blocks of the concurrency check; once
    ''' True, OrElse skips every further read from the reader.
    ''' </summary>
    Private _Condition As Boolean

    Private Sub CheckOptimisticConcurrencyContacts()

        ' New rows have nothing in the database to compare against.
        If Gx_mode = System.Data.StatementType.Insert Then
            Return
        End If

        ' Initialize the command

        Dim cmConcurrency As ReadWriteCommand
        ' UPDLOCK keeps an update lock on the row until the surrounding transaction ends, so no
        ' other writer can change it between this comparison and the UPDATE or DELETE that
        ' follows.
        cmConcurrency = connDefault.GetCommand( _
"SELECT [ContactGUID], [ContactDate], [ContactTime], [MessageDetail], [SMSMsgID], [SMSSessionID], " & _
            "[SMSResult], [DocumentLocation], [TimeElapsed], [ReminderAppointmentDate], [ClientGUID], " & _
            "[ContactTypeID], [LetterID] FROM [Contacts] WITH (UPDLOCK) WHERE [ContactGUID] = @ContactGUID ", _
            False)

        ' Define the command parameters

        If cmConcurrency.IDbCommand.Parameters.Count = 0 Then
            cmConcurrency.IDbCommand.Parameters.Add(dsDefault.GetDbParameter( _
                    "@ContactGUID", System.Data.DbType.Guid))
        End If
        cmConcurrency.SetParameterGuid(0, rowContacts("ContactGUID"))

        Dim dr As IDataReader = cmConcurrency.FetchData()

        ' Check for deadlocks

        If cmConcurrency.Locked Then
            ' cmConcurrency.Locked signals that the row could not be locked; the reader is closed
            ' before ContactsDataLockedException is raised with the 'lock' text.
            dr.Close()
            Throw New ContactsDataLockedException( _
                   String.Format(Globalization.CultureInfo.InvariantCulture, _
                                 resourceManager.GetString("lock"), _
                                 resourceManagerTables.GetString("Contacts")))
        End If

        ' Initialize own comparison flag

        _Condition = False

        ' Compare old and new values; a record that is no longer found counts as changed
        If Not cmConcurrency.HasMoreRows OrElse _
           Not DateTimeUtil.ObjectDateEquals(m__ContactDateOriginal, dsDefault.Db.GetDateTime(dr, 1)) OrElse _
           Not DateTimeUtil.ObjectDateTimeEquals(m__ContactTimeOriginal, dsDefault.Db.GetDateTime(dr, 2)) OrElse _
           Not StringUtil.ObjectStringEquals(m__MessageDetailOriginal, dsDefault.Db.GetString(dr, 3)) OrElse _
           Not StringUtil.ObjectStringEquals(m__SMSMsgIDOriginal, dsDefault.Db.GetString(dr, 4)) OrElse _
           Not StringUtil.ObjectStringEquals(m__SMSSessionIDOriginal, dsDefault.Db.GetString(dr, 5)) Then
            ' A vanished row sets _Condition through the first operand, so the later blocks read
            ' nothing from an empty reader. For example, if another session changed SMSResult from
            ' 1 to 2 after the fill, the stored original 1 differs from the 2 read back and the
            ' last block throws.
            _Condition = True
        End If

        ' Dates are compared with ObjectDateEquals, ContactTime with ObjectDateTimeEquals and
        ' strings with ObjectStringEquals, the same split as the Date, DateTime and AnsiString
        ' parameter types used for writing.
        If _Condition OrElse _
           Not m__SMSResultOriginal.Equals(dsDefault.Db.GetInt32(dr, 6)) OrElse _
           Not StringUtil.ObjectStringEquals(m__DocumentLocationOriginal, dsDefault.Db.GetString(dr, 7)) OrElse _
           Not StringUtil.ObjectStringEquals(m__TimeElapsedOriginal, dsDefault.Db.GetString(dr, 8)) OrElse _
           Not DateTimeUtil.ObjectDateEquals(m__ReminderAppointmentDateOriginal, dsDefault.Db.GetDateTime(dr, 9)) OrElse _
           Not m__ClientGUIDOriginal.Equals(dsDefault.Db.GetGuidNE(dr, 10)) Then
            _Condition = True
        End If

        ' Only this last block throws; the three statements together act as one long OrElse over
        ' all twelve columns plus the row's existence.
        If _Condition OrElse _
           Not m__ContactTypeIDOriginal.Equals(dsDefault.Db.GetInt32(dr, 11)) OrElse _
           Not m__LetterIDOriginal.Equals(dsDefault.Db.GetInt32(dr, 12)) Then
            dr.Close()
            Throw New ContactsDataChangedException( _
                   String.Format(Globalization.CultureInfo.InvariantCulture, _
                                 resourceManager.GetString("waschg"), _
                                 resourceManagerTables.GetString("Contacts")))
        End If
        ' On a match the reader is closed and the write goes ahead, still under the update lock
        ' taken above.
        dr.Close()

    End Sub
#End Region

    ''' <summary>
    ''' The concurrency check (returning early in Insert mode), the domain checks and the
    ''' ContactsUpdating event all run before the INSERT, so a failed check or a throwing handler
    ''' stops the row before anything is written.
    ''' </summary>
    Private Sub InsertContacts()
        CheckOptimisticConcurrencyContacts()
        CheckExtendedTableContacts()
        AfterConfirmContacts()

        Dim cmInsert As ReadWriteCommand

        ' The thirteen parameters are bound by position: the Add order below and the SetParameter
        ' indexes 0 to 12 must both follow this column list, and a new column needs all three
        ' changed together.
        cmInsert = connDefault.GetCommand( _
        "INSERT INTO [Contacts] ([ContactGUID], [ContactDate], [ContactTime], [MessageDetail], [SMSMsgID], " & _
        "[SMSSessionID], [SMSResult], [DocumentLocation], [TimeElapsed], [ReminderAppointmentDate], [ClientGUID], " & _
        "[ContactTypeID], [LetterID]) " & _
        "VALUES (@ContactGUID, @ContactDate, @ContactTime, @MessageDetail, @SMSMsgID, @SMSSessionID, " & _
        "@SMSResult, @DocumentLocation, @TimeElapsed, @ReminderAppointmentDate, @ClientGUID, @ContactTypeID, @LetterID)", _
        False)

        If cmInsert.IDbCommand.Parameters.Count = 0 Then
            ' Create and define INSERT command parameters

            cmInsert.IDbCommand.Parameters.Add( _
                    dsDefault.GetDbParameter("@ContactGUID", System.Data.DbType.Guid))

            ' ContactDate and ReminderAppointmentDate travel as Date and ContactTime as DateTime,
            ' matching the adjustments ReadRowContacts applied.
            cmInsert.IDbCommand.Parameters.Add( _
                    dsDefault.GetDbParameter("@ContactDate", System.Data.DbType.Date))

            cmInsert.IDbCommand.Parameters.Add( _
                    dsDefault.GetDbParameter("@ContactTime", System.Data.DbType.DateTime))

            cmInsert.IDbCommand.Parameters.Add( _
                    dsDefault.GetDbParameter("@MessageDetail", System.Data.DbType.AnsiString))

            ' The sizes 50, 200 and 20 passed to GetDbParameter set the lengths of the AnsiString
            ' parameters for SMSMsgID, SMSSessionID, DocumentLocation and TimeElapsed.
            cmInsert.IDbCommand.Parameters.Add( _
                    dsDefault.GetDbParameter("@SMSMsgID", System.Data.DbType.AnsiString, 50))

            cmInsert.IDbCommand.Parameters.Add( _
                    dsDefault.GetDbParameter("@SMSSessionID", System.Data.DbType.AnsiString, 50))

            cmInsert.IDbCommand.Parameters.Add( _
                    dsDefault.GetDbParameter("@SMSResult", System.Data.DbType.Int32))

            cmInsert.IDbCommand.Parameters.Add( _
                    dsDefault.GetDbParameter("@DocumentLocation", System.Data.DbType.AnsiString, 200))

            cmInsert.IDbCommand.Parameters.Add( _
                    dsDefault.GetDbParameter("@TimeElapsed", System.Data.DbType.AnsiString, 20))

            cmInsert.IDbCommand.Parameters.Add( _
                    dsDefault.GetDbParameter("@ReminderAppointmentDate", System.Data.DbType.Date))

            cmInsert.IDbCommand.Parameters.Add( _
                    dsDefault.GetDbParameter("@ClientGUID", System.Data.DbType.Guid))

            cmInsert.IDbCommand.Parameters.Add( _
                    dsDefault.GetDbParameter("@ContactTypeID", System.Data.DbType.Int32))

            cmInsert.IDbCommand.Parameters.Add( _
                    dsDefault.GetDbParameter("@LetterID", System.Data.DbType.Int32))

        End If

        ' The deadlock, duplicate-row and foreign-key bits are added before execution; DupKey and
        ' ForeignKeyError are tested right after ExecuteStmt.
        cmInsert.ErrorMask = cmInsert.ErrorMask Or ErrorMask.DeadlockError
        cmInsert.ErrorMask = cmInsert.ErrorMask Or ErrorMask.DuplicateRow
        cmInsert.ErrorMask = cmInsert.ErrorMask Or ErrorMask.ForeignKey

        ' Index 0 is ContactGUID, set with SetParameterGuid to match its Guid declaration; the
        ' other values follow the INSERT column order.
        cmInsert.SetParameterGuid(0, rowContacts("ContactGUID"))

        cmInsert.SetParameterDateObject(1, rowContacts("ContactDate"))

        cmInsert.SetParameterDateTimeObject(2, rowContacts("ContactTime"))

        cmInsert.SetParameter(3, rowContacts("MessageDetail"))

        cmInsert.SetParameter(4, rowContacts("SMSMsgID"))

        cmInsert.SetParameter(5, rowContacts("SMSSessionID"))

        cmInsert.SetParameter(6, rowContacts("SMSResult"))

        cmInsert.SetParameter(7, rowContacts("DocumentLocation"))

        cmInsert.SetParameter(8, rowContacts("TimeElapsed"))

        cmInsert.SetParameterDateObject(9, rowContacts("ReminderAppointmentDate"))

        cmInsert.SetParameterGuid(10, rowContacts("ClientGUID"))

        cmInsert.SetParameter(11, rowContacts("ContactTypeID"))

        cmInsert.SetParameter(12, rowContacts("LetterID"))

        ' Call an error handler to test whether there was a runtime error
        ' and if there was, determine the error type
        ' and the recovery method

        cmInsert.ExecuteStmt()

        ' An existing ContactGUID raises ContactsDuplicateKeyException with the 'noupdate' text;
        ' inside Update that leads to a rollback.
        If cmInsert.DupKey Then
            Throw New ContactsDuplicateKeyException( _
                         resourceManager.GetString("noupdate"))
        End If

        ' A foreign-key failure is handed to CheckIntegrityErrorsContacts, which always throws, so
        ' ContactsUpdated is not raised for this row.
        If cmInsert.ForeignKeyError Then
            CheckIntegrityErrorsContacts()
        End If

        ' Raised only after the INSERT succeeded; the transaction is still open, so an exception
        ' from a handler rolls this row back together with the others.
        OnContactsUpdated(New ContactsEventArgs(rowContacts, System.Data.StatementType.Insert))

        ' EndLevelContacts only resets IsModified to 0.
        EndLevelContacts()

    End Sub

    ''' <summary>
    ''' Same sequence as InsertContacts, except that the stored originals are compared with the
    ''' locked database row before writing, unless Gx_mode is Insert.
    ''' </summary>
    Private Sub UpdateContacts()
        CheckOptimisticConcurrencyContacts()
        CheckExtendedTableContacts()
        AfterConfirmContacts()

        Dim cmUpdate As ReadWriteCommand
        ' ContactGUID is not in the SET list, so the key cannot change through this path; it is
        ' the last parameter, bound at index 12 for the WHERE clause.
        cmUpdate = connDefault.GetCommand( _
        "UPDATE [Contacts] SET [ContactDate]=@ContactDate, " & _
        "[ContactTime]=@ContactTime, [MessageDetail]=@MessageDetail, " & _
        "[SMSMsgID]=@SMSMsgID, [SMSSessionID]=@SMSSessionID, [SMSResult]=@SMSResult, " & _
        "[DocumentLocation]=@DocumentLocation, [TimeElapsed]=@TimeElapsed, " & _
        "[ReminderAppointmentDate]=@ReminderAppointmentDate, " & _
        "[ClientGUID]=@ClientGUID, [ContactTypeID]=@ContactTypeID, [LetterID]=@LetterID " & _
        " WHERE [ContactGUID] = @ContactGUID", False)

        If cmUpdate.IDbCommand.Parameters.Count = 0 Then
            ' Define DBMS Parameters
            cmUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter( _
                    "@ContactDate", System.Data.DbType.Date))

            cmUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter( _
                    "@ContactTime", System.Data.DbType.DateTime))

            cmUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter( _
                    "@MessageDetail", System.Data.DbType.AnsiString))

            cmUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter( _
                    "@SMSMsgID", System.Data.DbType.AnsiString, 50))

            cmUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter( _
                    "@SMSSessionID", System.Data.DbType.AnsiString, 50))

            cmUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter( _
                    "@SMSResult", System.Data.DbType.Int32))

            cmUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter( _
                    "@DocumentLocation", System.Data.DbType.AnsiString, 200))

            cmUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter( _
                    "@TimeElapsed", System.Data.DbType.AnsiString, 20))

            cmUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter( _
                    "@ReminderAppointmentDate", System.Data.DbType.Date))

            cmUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter( _
                    "@ClientGUID", System.Data.DbType.Guid))

            cmUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter( _
                    "@ContactTypeID", System.Data.DbType.Int32))

            cmUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter( _
                    "@LetterID", System.Data.DbType.Int32))

            cmUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter( _
                    "@ContactGUID", System.Data.DbType.Guid))

        End If

        ' There is no DuplicateRow bit here, matching the absence of a DupKey test after
        ' execution.
        cmUpdate.ErrorMask = cmUpdate.ErrorMask Or ErrorMask.DeadlockError
        cmUpdate.ErrorMask = cmUpdate.ErrorMask Or ErrorMask.ForeignKey
        ' Set DBMS Parameters

        cmUpdate.SetParameterDateObject(0, rowContacts("ContactDate"))

        cmUpdate.SetParameterDateTimeObject(1, rowContacts("ContactTime"))

        cmUpdate.SetParameter(2, rowContacts("MessageDetail"))

        cmUpdate.SetParameter(3, rowContacts("SMSMsgID"))

        cmUpdate.SetParameter(4, rowContacts("SMSSessionID"))

        cmUpdate.SetParameter(5, rowContacts("SMSResult"))

        cmUpdate.SetParameter(6, rowContacts("DocumentLocation"))

        cmUpdate.SetParameter(7, rowContacts("TimeElapsed"))

        cmUpdate.SetParameterDateObject(8, rowContacts("ReminderAppointmentDate"))

        cmUpdate.SetParameterGuid(9, rowContacts("ClientGUID"))

        cmUpdate.SetParameter(10, rowContacts("ContactTypeID"))

        cmUpdate.SetParameter(11, rowContacts("LetterID"))

        ' Index 12 is the WHERE key and must stay last, after the twelve SET parameters, to match
        ' the Add order above.
        cmUpdate.SetParameterGuid(12, rowContacts("ContactGUID"))

        ' Call an error handler to test whether there was a runtime error
        ' and if there was, determine the error type
        ' and the recovery method

        cmUpdate.ExecuteStmt()

        ' As with INSERT, a foreign-key error is examined by CheckIntegrityErrorsContacts, which
        ' always throws.
        If cmUpdate.ForeignKeyError Then
            CheckIntegrityErrorsContacts()
        End If

        OnContactsUpdated(New ContactsEventArgs(rowContacts, System.Data.StatementType.Update))

        EndLevelContacts()
    End Sub

    ''' <summary>
    ''' Gx_mode is forced to Delete before the check so the optimistic comparison always runs; no
    ''' domain validation is done for rows being removed.
    ''' </summary>
    Private Sub Delete()
        Gx_mode = System.Data.StatementType.Delete
        CheckOptimisticConcurrencyContacts()
        AfterConfirmContacts()
        Dim cmDelete As ReadWriteCommand

        cmDelete = connDefault.GetCommand( _
        "DELETE FROM [Contacts] " & _
        " WHERE [ContactGUID] = @ContactGUID", False)

        If cmDelete.IDbCommand.Parameters.Count = 0 Then
            cmDelete.IDbCommand.Parameters.Add(dsDefault.GetDbParameter( _
                    "@ContactGUID", System.Data.DbType.Guid))
        End If

        cmDelete.ErrorMask = cmDelete.ErrorMask Or ErrorMask.DeadlockError

        ' The key comes from the copy made in ReadRowContacts, that is the original ContactGUID of
        ' the deleted row.
        cmDelete.SetParameterGuid(0, rowContacts("ContactGUID"))

        cmDelete.ExecuteStmt()

        ' Listeners get the row before rowContacts.Delete() changes its state.
        OnContactsUpdated(New ContactsEventArgs(rowContacts, System.Data.StatementType.Delete))

        ' This deletes the row held in rowContacts, which for rows arriving through Update is the
        ' copy from ReadRowContacts, not the dataset row being iterated.
        rowContacts.Delete()

        ' Gx_mode is saved and put back around EndLevelContacts, so it stays Delete when this
        ' method returns.
        sMode26 = Gx_mode
        Gx_mode = System.Data.StatementType.Delete

        EndLevelContacts()

        Gx_mode = sMode26
    End Sub

    Private IsModified As Short

    Private Sub EndLevelContacts()
        ' IsModified is set here and in Initialize only; nothing in this adapter reads it.
        IsModified = 0
    End Sub

    ''' <summary>
    ''' Each Scan method picks one of three SELECT shapes from maxRows and startRow, binds its key,
    ''' opens ContactsSelect7 and hands over to LoadDataContacts; a negative maxRows means all rows.
    ''' </summary>
    Private Sub ScanByContactGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

        m_WhereString = " WHERE TM1.[ContactGUID] = @ContactGUID"
        If maxRows >= 0 Then
            If startRow = 0 Then
                ' Optimize for the case where we start from the first DataTable row
                scmdbuf = "SELECT TOP " & maxRows.ToString() & _
                          "  " & m_SelectString26 & _
                          "  FROM [Contacts] TM1 WITH (NOLOCK)" & _
                          m_WhereString & _
                          " ORDER BY TM1.[ContactGUID]"
            Else
                ' ROW_NUMBER numbers the filtered rows by ContactGUID, and the outer WHERE keeps
                ' positions startRow+1 to startRow+maxRows; startRow 5 with maxRows 5 gives
                ' BETWEEN 6 AND 10, and maxRows 0 gives an empty range.
                scmdbuf = " SELECT * FROM ( SELECT  " & _
                          m_SelectString26 & _
                          ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ContactGUID] ) AS DK_PAGENUM   " & _
                              "FROM [Contacts] TM1 WITH (NOLOCK) " & _
                              m_WhereString & _
                              " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & _
                              (startRow + 1).ToString() & _
                              " AND " & _
                              (startRow + maxRows).ToString()
            End If
        Else
            ' Used if the calling method requires all DataTable rows
            scmdbuf = "SELECT " & _
                      m_SelectString26 & _
                      " FROM [Contacts] TM1 WITH (NOLOCK)" & _
                      m_WhereString & _
                      " ORDER BY TM1.[ContactGUID] "
        End If

        ' The SQL text varies from call to call because the page bounds are spliced in as integer
        ' literals; only the key travels as a parameter.
        cmContactsSelect7 = connDefault.GetCommand(scmdbuf, _
                False)

        If cmContactsSelect7.IDbCommand.Parameters.Count = 0 Then
            cmContactsSelect7.IDbCommand.Parameters.Add(dsDefault.GetDbParameter( _
            "@ContactGUID", System.Data.DbType.Guid))
        End If

        cmContactsSelect7.SetParameterGuid(0, rowContacts("ContactGUID"))

        ContactsSelect7 = cmContactsSelect7.FetchData()

        ' RcdFound26 is cleared before ScanLoadContacts looks at the first row, so a query with no
        ' rows leaves it at 0.
        RcdFound26 = 0

        ' ScanLoadContacts copies the first record, if any, into the template row;
        ' LoadDataContacts then adds it and reads on.
        ScanLoadContacts()

        LoadDataContacts(maxRows)

    End Sub

    ''' <summary>
    ''' The data command that is used to fetch data to the Contacts table. 
    ''' This field holds the SELECT statement.
    ''' </summary>
    Private cmContactsSelect7 As ReadWriteCommand

    ''' <summary>
    ''' The DataReader that is used to fetch records to the Contacts table. 
    ''' </summary>
    Private ContactsSelect7 As IDataReader

    ''' <summary>
    ''' The current interpreter mode.
    ''' </summary>
    Private Gx_mode As System.Data.StatementType

    ''' <summary>
    ''' Temporary storage for the current interpreter mode.
    ''' </summary>
    Private sMode26 As System.Data.StatementType

    ''' <summary>
    ''' Temporary storage for the "previous value" of attribute "ContactDate".
    ''' </summary>
    Private m__ContactDateOriginal As Object

    ''' <summary>
    ''' Temporary storage for the "previous value" of attribute "ContactTime".
    ''' </summary>
    Private m__ContactTimeOriginal As Object

    ''' <summary>
    ''' Temporary storage for the "previous value" of attribute "MessageDetail".
    ''' </summary>
    Private m__MessageDetailOriginal As Object

    ''' <summary>
    ''' Temporary storage for the "previous value" of attribute "SMSMsgID".
    ''' </summary>
    Private m__SMSMsgIDOriginal As Object

    ''' <summary>
    ''' Temporary storage for the "previous value" of attribute "SMSSessionID".
    ''' </summary>
    Private m__SMSSessionIDOriginal As Object

    ''' <summary>
    ''' Temporary storage for the "previous value" of attribute "SMSResult".
    ''' </summary>
    Private m__SMSResultOriginal As Object

    ''' <summary>
    ''' Temporary storage for the "previous value" of attribute "DocumentLocation".
    ''' </summary>
    Private m__DocumentLocationOriginal As Object

    ''' <summary>
    ''' Temporary storage for the "previous value" of attribute "TimeElapsed".
    ''' </summary>
    Private m__TimeElapsedOriginal As Object

    ''' <summary>
    ''' Temporary storage for the "previous value" of attribute "ReminderAppointmentDate".
    ''' </summary>
    Private m__ReminderAppointmentDateOriginal As Object

    ''' <summary>
    ''' Temporary storage for the "previous value" of attribute "ClientGUID".
    ''' </summary>
    Private m__ClientGUIDOriginal As Object

    ''' <summary>
    ''' Temporary storage for the "previous value" of attribute "ContactTypeID".
    ''' </summary>
    Private m__ContactTypeIDOriginal As Object

    ''' <summary>
    ''' Temporary storage for the "previous value" of attribute "LetterID".
    ''' </summary>
    Private m__LetterIDOriginal As Object

    ''' <summary>
    ''' The WHERE clause of the current SELECT statement.
    ''' </summary>
    Private m_WhereString As String

    ''' <summary>
    ''' Same three query shapes as ScanByContactGUID, filtered on ClientGUID and still ordered by
    ''' ContactGUID.
    ''' </summary>
    Private Sub ScanByClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

        m_WhereString = " WHERE TM1.[ClientGUID] = @ClientGUID"
        If maxRows >= 0 Then
            If startRow = 0 Then
                ' Optimize for the case where we start from the first DataTable row
                scmdbuf = "SELECT TOP " & maxRows.ToString() & _
                          "  " & m_SelectString26 & _
                          "  FROM [Contacts] TM1 WITH (NOLOCK)" & _
                          m_WhereString & _
                          " ORDER BY TM1.[ContactGUID]"
            Else
                scmdbuf = " SELECT * FROM ( SELECT  " & _
                          m_SelectString26 & _
                          ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ContactGUID] ) AS DK_PAGENUM   " & _
                              "FROM [Contacts] TM1 WITH (NOLOCK) " & _
                              m_WhereString & _
                              " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & _
                              (startRow + 1).ToString() & _
                              " AND " & _
                              (startRow + maxRows).ToString()
            End If
        Else
            ' Used if the calling method requires all DataTable rows
            scmdbuf = "SELECT " & _
                      m_SelectString26 & _
                      " FROM [Contacts] TM1 WITH (NOLOCK)" & _
                      m_WhereString & _
                      " ORDER BY TM1.[ContactGUID] "
        End If

        cmContactsSelect7 = connDefault.GetCommand(scmdbuf, _
                False)

        If cmContactsSelect7.IDbCommand.Parameters.Count = 0 Then
            cmContactsSelect7.IDbCommand.Parameters.Add(dsDefault.GetDbParameter( _
            "@ClientGUID", System.Data.DbType.Guid))
        End If

        ' The key is read from the template row that FillByClientGUID or FillPageByClientGUID
        ' prepared.
        cmContactsSelect7.SetParameterGuid(0, rowContacts("ClientGUID"))

        ContactsSelect7 = cmContactsSelect7.FetchData()

        RcdFound26 = 0

        ScanLoadContacts()

        LoadDataContacts(maxRows)

    End Sub

    ''' <summary>
    ''' Same shapes again, filtered on the Int32 ContactTypeID.
    ''' </summary>
    Private Sub ScanByContactTypeID(ByVal startRow As Integer, ByVal maxRows As Integer)

        m_WhereString = " WHERE TM1.[ContactTypeID] = @ContactTypeID"
        If maxRows >= 0 Then
            If startRow = 0 Then
                ' Optimize for the case where we start from the first DataTable row
                scmdbuf = "SELECT TOP " & maxRows.ToString() & _
                          "  " & m_SelectString26 & _
                          "  FROM [Contacts] TM1 WITH (NOLOCK)" & _
                          m_WhereString & _
                          " ORDER BY TM1.[ContactGUID]"
            Else
                scmdbuf = " SELECT * FROM ( SELECT  " & _
                          m_SelectString26 & _
                          ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ContactGUID] ) AS DK_PAGENUM   " & _
                              "FROM [Contacts] TM1 WITH (NOLOCK) " & _
                              m_WhereString & _
                              " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & _
                              (startRow + 1).ToString() & _
                              " AND " & _
                              (startRow + maxRows).ToString()
            End If
        Else
            ' Used if the calling method requires all DataTable rows
            scmdbuf = "SELECT " & _
                      m_SelectString26 & _
                      " FROM [Contacts] TM1 WITH (NOLOCK)" & _
                      m_WhereString & _
                      " ORDER BY TM1.[ContactGUID] "
        End If

        cmContactsSelect7 = connDefault.GetCommand(scmdbuf, _
                False)

        If cmContactsSelect7.IDbCommand.Parameters.Count = 0 Then
            cmContactsSelect7.IDbCommand.Parameters.Add(dsDefault.GetDbParameter( _
            "@ContactTypeID", System.Data.DbType.Int32))
        End If

        cmContactsSelect7.SetParameter(0, rowContacts("ContactTypeID"))

        ContactsSelect7 = cmContactsSelect7.FetchData()

        RcdFound26 = 0

        ScanLoadContacts()

        LoadDataContacts(maxRows)

    End Sub

    ''' <summary>
    ''' Same shapes, filtered on LetterID; NULL LetterIDs never match the equality and are never
    ''' returned here.
    ''' </summary>
    Private Sub ScanByLetterID(ByVal startRow As Integer, ByVal maxRows As Integer)

        m_WhereString = " WHERE TM1.[LetterID] = @LetterID"
        If maxRows >= 0 Then
            If startRow = 0 Then
                ' Optimize for the case where we start from the first DataTable row
                scmdbuf = "SELECT TOP " & maxRows.ToString() & _
                          "  " & m_SelectString26 & _
                          "  FROM [Contacts] TM1 WITH (NOLOCK)" & _
                          m_WhereString & _
                          " ORDER BY TM1.[ContactGUID]"
            Else
                scmdbuf = " SELECT * FROM ( SELECT  " & _
                          m_SelectString26 & _
                          ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ContactGUID] ) AS DK_PAGENUM   " & _
                              "FROM [Contacts] TM1 WITH (NOLOCK) " & _
                              m_WhereString & _
                              " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & _
                              (startRow + 1).ToString() & _
                              " AND " & _
                              (startRow + maxRows).ToString()
            End If
        Else
            ' Used if the calling method requires all DataTable rows
            scmdbuf = "SELECT " & _
                      m_SelectString26 & _
                      " FROM [Contacts] TM1 WITH (NOLOCK)" & _
                      m_WhereString & _
                      " ORDER BY TM1.[ContactGUID] "
        End If

        cmContactsSelect7 = connDefault.GetCommand(scmdbuf, _
                False)

        If cmContactsSelect7.IDbCommand.Parameters.Count = 0 Then
            cmContactsSelect7.IDbCommand.Parameters.Add(dsDefault.GetDbParameter( _
            "@LetterID", System.Data.DbType.Int32))
        End If

        cmContactsSelect7.SetParameter(0, rowContacts("LetterID"))

        ContactsSelect7 = cmContactsSelect7.FetchData()

        RcdFound26 = 0

        ScanLoadContacts()

        LoadDataContacts(maxRows)

    End Sub

    ''' <summary>
    ''' With an empty WHERE string the same three shapes cover the whole table, and no parameter is
    ''' bound.
    ''' </summary>
    Private Sub ScanStartContacts(ByVal startRow As Integer, ByVal maxRows As Integer)

        m_WhereString = ""
        If maxRows >= 0 Then
            If startRow = 0 Then
                ' Optimize for the case where we start from the first DataTable row
                scmdbuf = "SELECT TOP " & maxRows.ToString() & _
                          "  " & m_SelectString26 & _
                          "  FROM [Contacts] TM1 WITH (NOLOCK)" & _
                          m_WhereString & _
                          " ORDER BY TM1.[ContactGUID]"
            Else
                scmdbuf = " SELECT * FROM ( SELECT  " & _
                          m_SelectString26 & _
                          ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ContactGUID] ) AS DK_PAGENUM   " & _
                              "FROM [Contacts] TM1 WITH (NOLOCK) " & _
                              m_WhereString & _
                              " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & _
                              (startRow + 1).ToString() & _
                              " AND " & _
                              (startRow + maxRows).ToString()
            End If
        Else
            ' Used if the calling method requires all DataTable rows
            scmdbuf = "SELECT " & _
                      m_SelectString26 & _
                      " FROM [Contacts] TM1 WITH (NOLOCK)" & _
                      m_WhereString & _
                      " ORDER BY TM1.[ContactGUID] "
        End If

        cmContactsSelect7 = connDefault.GetCommand(scmdbuf, _
                False)

        ContactsSelect7 = cmContactsSelect7.FetchData()

        RcdFound26 = 0

        ScanLoadContacts()

        LoadDataContacts(maxRows)

    End Sub

    ''' <summary>
    ''' Advances the shared reader, stores in HasMoreRows whether a row is there, and loads it into
    ''' the fresh rowContacts.
    ''' </summary>
    Private Sub ScanNextContacts()
        cmContactsSelect7.HasMoreRows = ContactsSelect7.Read()
        RcdFound26 = 0

        ScanLoadContacts()

    End Sub

    ''' <summary>
    ''' Gx_mode becomes Select on every read and stays so until ReadRowContacts or Delete sets a
    ''' write mode.
    ''' </summary>
    Private Sub ScanLoadContacts()
        Gx_mode = System.Data.StatementType.Select
        If cmContactsSelect7.HasMoreRows Then
            RcdFound26 = 1

            ' Ordinals 0 to 12 follow the column order of m_SelectString26, which the paged query
            ' keeps first, ahead of DK_PAGENUM.
            rowContacts("ContactGUID") = dsDefault.Db.GetGuidNE(ContactsSelect7, 0)
            rowContacts("ContactDate") = dsDefault.Db.GetDateTime(ContactsSelect7, 1)
            rowContacts("ContactTime") = dsDefault.Db.GetDateTime(ContactsSelect7, 2)
            rowContacts("MessageDetail") = dsDefault.Db.GetString(ContactsSelect7, 3)
            rowContacts("SMSMsgID") = dsDefault.Db.GetString(ContactsSelect7, 4)
            rowContacts("SMSSessionID") = dsDefault.Db.GetString(ContactsSelect7, 5)
            rowContacts("SMSResult") = dsDefault.Db.GetInt32(ContactsSelect7, 6)
            rowContacts("DocumentLocation") = dsDefault.Db.GetString(ContactsSelect7, 7)
            rowContacts("TimeElapsed") = dsDefault.Db.GetString(ContactsSelect7, 8)
            rowContacts("ReminderAppointmentDate") = dsDefault.Db.GetDateTime(ContactsSelect7, 9)
            rowContacts("ClientGUID") = dsDefault.Db.GetGuidNE(ContactsSelect7, 10)
            rowContacts("ContactTypeID") = dsDefault.Db.GetInt32(ContactsSelect7, 11)
            rowContacts("LetterID") = dsDefault.Db.GetInt32(ContactsSelect7, 12)

        End If
    End Sub

    Private Sub ScanEndContacts()

        ' Closes the reader after loading; LoadDataContacts calls it whether or not any row was
        ' found.
        ContactsSelect7.Close()

    End Sub

    Private Sub AfterConfirmContacts()

        ' Raised before each write with the live row and the mode; the row's values are read into
        ' the parameters afterwards, so changes a handler makes to them are what gets written.
        OnContactsUpdating(New ContactsEventArgs(rowContacts, Gx_mode))

    End Sub

    Private Sub CreateNewRowContacts()
        rowContacts = ContactsSet.Contacts.NewContactsRow()
    End Sub

    ''' <summary>
    ''' Creates the empty row that ScanStartContacts fills, since the unfiltered path gets no
    ''' template row from its caller.
    ''' </summary>
    Private Sub LoadChildContacts(ByVal startRow As Integer, ByVal maxRows As Integer)

        CreateNewRowContacts()

        ' EnforceConstraints is captured before loading and written back afterwards, leaving it as
        ' the caller had it.
        Dim enfConstraints As Boolean = ContactsSet.EnforceConstraints

        ' BeginLoadData suspends notifications, index upkeep and constraints while rows are added;
        ' EndLoadData restores them and throws if the loaded rows break a constraint.
        ContactsSet.Contacts.BeginLoadData()
        ScanStartContacts(startRow, maxRows)
        ContactsSet.Contacts.EndLoadData()

        ContactsSet.EnforceConstraints = enfConstraints

    End Sub

    ''' <summary>
    ''' counter against maxRows caps the rows added; with maxRows -1 the test counter &lt;&gt;
    ''' maxRows never fails, so reading stops only when the reader runs out.
    ''' </summary>
    Private Sub LoadDataContacts(ByVal maxRows As Integer)

        Dim counter As Integer = 0
        If RcdFound26 = 0 Then
            ' No rows to be loaded
        Else
            ' The first record is copied into rowContacts a second time; it is the same record the
            ' Scan method just read, so nothing is skipped.
            ScanLoadContacts()
            ' With three matching rows and maxRows 2, rows one and two are added, counter reaches
            ' 2 and the loop stops with the third unread; ScanEndContacts then closes the reader.
            While RcdFound26 <> 0 AndAlso counter <> maxRows
                counter += 1
                LoadRowContacts()
                ' A fresh detached row is needed before the next read, or ScanLoadContacts would
                ' overwrite the row just added.
                CreateNewRowContacts()

                ScanNextContacts()
            End While
        End If

        ' When the reader ran out, the last ScanNextContacts left RcdFound26 at 0, so it is set
        ' back to 1 to report that rows were loaded; FillByContactGUID depends on this.
        If counter > 0 Then
            ' At least one row was loaded, even though the last read found no more rows
            RcdFound26 = 1
        End If

        ScanEndContacts()

        If ContactsSet.Contacts.Count > 0 Then
            ' rowContacts ends as the last row of the table rather than the unused detached row;
            ' that row may predate this fill when the caller's dataset already held contacts.
            rowContacts = ContactsSet.Contacts(ContactsSet.Contacts.Count - 1)
        End If

    End Sub

    ''' <summary>
    ''' Unlike LoadChildContacts, no row is created here, because the caller has already put the key
    ''' into rowContacts.
    ''' </summary>
    Private Sub LoadByContactGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

        ' Load a DataTable
        Dim enfConstraints As Boolean = ContactsSet.EnforceConstraints

        ContactsSet.Contacts.BeginLoadData()
        ScanByContactGUID(startRow, maxRows)
        ContactsSet.Contacts.EndLoadData()

        ContactsSet.EnforceConstraints = enfConstraints

        If ContactsSet.Contacts.Count > 0 Then
            rowContacts = ContactsSet.Contacts(ContactsSet.Contacts.Count - 1)
        End If

    End Sub

    ''' <summary>
    ''' Same wrapper around ScanByLetterID: constraints saved, load bracketed by BeginLoadData and
    ''' EndLoadData, then restored.
    ''' </summary>
    Private Sub LoadByLetterID(ByVal startRow As Integer, ByVal maxRows As Integer)

        ' Load a DataTable
        Dim enfConstraints As Boolean = ContactsSet.EnforceConstraints

        ContactsSet.Contacts.BeginLoadData()
        ScanByLetterID(startRow, maxRows)
        ContactsSet.Contacts.EndLoadData()

        ContactsSet.EnforceConstraints = enfConstraints

        If ContactsSet.Contacts.Count > 0 Then
            rowContacts = ContactsSet.Contacts(ContactsSet.Contacts.Count - 1)
        End If

    End Sub

    ''' <summary>
    ''' Same wrapper around ScanByContactTypeID.
    ''' </summary>
    Private Sub LoadByContactTypeID(ByVal startRow As Integer, ByVal maxRows As Integer)

        ' Load a DataTable
        Dim enfConstraints As Boolean = ContactsSet.EnforceConstraints

        ContactsSet.Contacts.BeginLoadData()
        ScanByContactTypeID(startRow, maxRows)
        ContactsSet.Contacts.EndLoadData()

        ContactsSet.EnforceConstraints = enfConstraints

        If ContactsSet.Contacts.Count > 0 Then
            rowContacts = ContactsSet.Contacts(ContactsSet.Contacts.Count - 1)
        End If

    End Sub

    ''' <summary>
    ''' Same wrapper around ScanByClientGUID.
    ''' </summary>
    Private Sub LoadByClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

        ' Load a DataTable
        Dim enfConstraints As Boolean = ContactsSet.EnforceConstraints

        ContactsSet.Contacts.BeginLoadData()
        ScanByClientGUID(startRow, maxRows)
        ContactsSet.Contacts.EndLoadData()

        ContactsSet.EnforceConstraints = enfConstraints

        If ContactsSet.Contacts.Count > 0 Then
            rowContacts = ContactsSet.Contacts(ContactsSet.Contacts.Count - 1)
        End If
    End Sub

    Private Sub AddRowContacts()
        ' AddContactsRow attaches the detached row to the table; after this the object belongs to
        ' the dataset and must not be reused for another record.
        ContactsSet.Contacts.AddContactsRow(rowContacts)
    End Sub

#Region "Events"

    '''<exclude/>
    Public Class ContactsEventArgs
        Inherits EventArgs

        Private m_statementType As System.Data.StatementType
        Private m_dataRow As ContactsDataSet.ContactsRow

        ''' <summary>
        ''' Keeps a reference to the live row rather than a copy, so handlers see current values and
        ''' changes they make reach the row itself.
        ''' </summary>
        Public Sub New(ByVal row As ContactsDataSet.ContactsRow, ByVal statementType As System.Data.StatementType)
            m_dataRow = row
            m_statementType = statementType
        End Sub

        Public ReadOnly Property StatementType() As System.Data.StatementType
            Get
                Return m_statementType
            End Get
        End Property

        ''' <summary>
        ''' Setting Row replaces only this argument's reference; the adapter keeps writing from its
        ''' own rowContacts.
        ''' </summary>
        Public Property Row() As ContactsDataSet.ContactsRow
            Get
                Return m_dataRow
            End Get
            Set(ByVal value As ContactsDataSet.ContactsRow)
                m_dataRow = value
            End Set
        End Property

    End Class

    '''<exclude/>
    Public Delegate Sub ContactsUpdateEventHandler(ByVal sender As Object, ByVal e As ContactsEventArgs)

    '''<exclude/>
    Public Event ContactsUpdated As ContactsUpdateEventHandler

    ''' <summary>
    ''' Shadows hides any inherited member of the same name; RaiseEvent does nothing when no handler
    ''' is attached.
    ''' </summary>
    Private Shadows Sub OnContactsUpdated(ByVal e As ContactsEventArgs)
        RaiseEvent ContactsUpdated(Me, e)
    End Sub

    '''<exclude/>
    Public Event ContactsUpdating As ContactsUpdateEventHandler

    ''' <summary>
    ''' Raised from AfterConfirmContacts before every INSERT, UPDATE and DELETE.
    ''' </summary>
    Private Shadows Sub OnContactsUpdating(ByVal e As ContactsEventArgs)
        RaiseEvent ContactsUpdating(Me, e)
    End Sub

#End Region

#Region "Cleanup and Initialize"

    Protected Sub Cleanup()

        ' Called from the Finally of every fill, count and update path; the next call's
        ' InitializeMembers builds a new DataStore.
        dsDefault.Dispose()

    End Sub

    ''' <summary>
    ''' The current resource manager
    ''' </summary>
    Private resourceManager As System.Resources.ResourceManager

    ''' <summary>
    ''' The resource manager for the names of the tables
    ''' </summary>
    Private resourceManagerTables As System.Resources.ResourceManager

    ''' <summary>
    ''' Initializes the object's members.
    ''' </summary>
    Private Sub Initialize()

        ' Initialize the ResourceManager
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        ' Table names for error messages are looked up in the 'Tables' resources of this assembly
        ' when a message is formatted.
        resourceManagerTables = New System.Resources.ResourceManager("Tables", Reflection.Assembly.GetExecutingAssembly())

        ' Initialize global variables

        Me.RcdFound26 = 0

        Me.scmdbuf = ""
        Me.recordCount = 0

        Me._Gxremove = False
        ' Each original-value field starts as a plain new Object that ReadRowContacts overwrites
        ' before any concurrency comparison uses it.
        Me.m__ContactDateOriginal = New Object()
        Me.m__ContactTimeOriginal = New Object()
        Me.m__MessageDetailOriginal = New Object()
        Me.m__SMSMsgIDOriginal = New Object()
        Me.m__SMSSessionIDOriginal = New Object()
        Me.m__SMSResultOriginal = New Object()
        Me.m__DocumentLocationOriginal = New Object()
        Me.m__TimeElapsedOriginal = New Object()
        Me.m__ReminderAppointmentDateOriginal = New Object()
        Me.m__ClientGUIDOriginal = New Object()
        Me.m__ContactTypeIDOriginal = New Object()
        Me.m__LetterIDOriginal = New Object()

        Me._Condition = False

        Me.IsModified = 0
        Me.m_WhereString = ""

        ' The thread slot is consulted only when no transaction is set; whatever it holds,
        ' possibly Nothing, is kept in daCurrentTransaction for this and later calls.
        If Me.Transaction Is Nothing Then
            Me.Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If
    End Sub

#End Region

#Region "Exceptions"

#Region "No record"
    ''' <summary>
    ''' Thrown by Fill when no contact has the requested GUID; like every nested exception here it
    ''' offers the four usual constructors, the protected one serving deserialization.
    ''' </summary>
    <System.SerializableAttribute()> _
    Public Class ContactsNotFoundException
        Inherits Deklarit.DataNotFoundException

        Public Sub New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
            ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub

    End Class
#End Region

#Region "Domain violations"
    ''' <summary>
    ''' Raised by CheckExtendedTableContacts for a non-null SMSResult that SMSResultCode does not
    ''' define.
    ''' </summary>
    <System.SerializableAttribute()> _
    Public Class SMSResultInvalidValue
        Inherits Deklarit.UserException

        Public Sub New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
            ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub

    End Class
#End Region

#Region "Reference violations"
    ''' <summary>
    ''' Raised when the ClientGUID of a written row has no row in Client.
    ''' </summary>
    <System.SerializableAttribute()> _
    Public Class ClientForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException

        Public Sub New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
            ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub

    End Class

    ''' <summary>
    ''' Raised when the ContactTypeID of a written row has no row in ContactTypes.
    ''' </summary>
    <System.SerializableAttribute()> _
    Public Class ContactTypesForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException

        Public Sub New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
            ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub

    End Class

    ''' <summary>
    ''' Raised when a non-zero LetterID has no row in Letters.
    ''' </summary>
    <System.SerializableAttribute()> _
    Public Class LettersForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException

        Public Sub New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
            ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub

    End Class

    ''' <summary>
    ''' Inside this adapter the simple name ForeignKeyNotFoundException resolves to this nested
    ''' class, hence the namespace-qualified base; CheckIntegrityErrorsContacts throws it when no
    ''' specific parent is missing.
    ''' </summary>
    <System.SerializableAttribute()> _
    Public Class ForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException

        Public Sub New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
            ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub

    End Class
#End Region

#Region "Concurrency errors"
    ''' <summary>
    ''' Raised when the concurrency read reports the row as locked.
    ''' </summary>
    <System.SerializableAttribute()> _
    Public Class ContactsDataLockedException
        Inherits Deklarit.DataLockedException

        Public Sub New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
            ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub

    End Class

    ''' <summary>
    ''' Raised when the row is gone or any compared column differs from the value stored in
    ''' ReadRowContacts.
    ''' </summary>
    <System.SerializableAttribute()> _
    Public Class ContactsDataChangedException
        Inherits Deklarit.DataChangedException

        Public Sub New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
            ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub

    End Class
#End Region

#Region "Duplicate key violations"
    ''' <summary>
    ''' Raised when an INSERT reports a duplicate ContactGUID.
    ''' </summary>
    <System.SerializableAttribute()> _
    Public Class ContactsDuplicateKeyException
        Inherits Deklarit.DuplicateKeyException

        Public Sub New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
            ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub

    End Class
#End Region

#End Region

End Class

#End Region

End Namespace
