' Reads address rows joined to their postcode, state region and client from SQL Server into the
' Address table of a typed dataset. Rows are filtered by client entry type, and also by address
' type when that GUID is not Guid.Empty. Each Fill or FillPage overload ends in the typed Fill or
' FillPage with explicit arguments. That method calls Initialize to reset the per-call fields and
' pick up the transaction, opens a connection, stores the filter values, and rebuilds the ORDER BY
' text from Order. executePrivate then builds the SQL text, with TOP or ROW_NUMBER paging when a
' page size is given, and copies each fetched row into the dataset. GetRecordCount runs a COUNT
' query with the same filters, and Cleanup disposes the data store at the end of every call.
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlTypes
Imports Deklarit.Utils
Imports Deklarit.UserException
Imports Deklarit.Data
Imports Deklarit.MPBFBase
Imports vellaLix.MPBF.DataSet
Imports System.ComponentModel

Namespace MPBF.SQL

''' <summary>
''' A read-only IDataAdapter: it fills datasets, and Update always throws.
''' </summary>
Public Class dpClientAddressExportDataAdapter
    Implements IDataAdapter, IdpClientAddressExportDataAdapter


#Region "Declarations"
'''<summary>
'''The instance of the data set.
'''</summary>
    Dim dpClientAddressExportSet As dpClientAddressExportDataSet

    'Transaction set externally
    Dim daCurrentTransaction As IDbTransaction
    Dim filterCondition As String
    Dim filterString As String                   'This string should contain the string for searching filtered records.
    Dim filterStringCond As String
    Dim orderString As String            'This string should contain the string for sort order.
    Dim reverseOrderString As String            'This string should contain the string for reverse sort order.
    Dim orderArray As ArrayList

    ''' <summary>
    ''' Created on first use, with index 0 holding the client entry type and index 1 the address
    ''' type GUID. The parameterless Fill and FillPage overloads read their filter values back from
    ''' here, so the last values stored carry over to later calls.
    ''' </summary>
    Dim fillDataParameters() As DbParameter


#End Region

    ''' <summary>
    ''' The row being built in the read loop of executePrivate, handed to AddRowAddress to be added.
    ''' </summary>
    Dim rowAddress As dpClientAddressExportDataSet.AddressRow
    ''' <summary>
    ''' Client entry type for the current fill, copied from the argument. Initialize resets it to 0
    ''' before each fill.
    ''' </summary>
    Private AV8ClientE As Integer
    Private m_RecordCount As Integer
    Private m_ClientEntryTypeID As Integer
    Private m_StateID As Integer
    Dim scmdbuf As String
    Dim sWhereString As String
    Dim m_WhereString As String
    Dim sDynOrderString As String
    Dim sDynRevOrderString As String
    Dim sWhereSep As String
    Private m_DateOfBirth As Date
    ''' <summary>
    ''' Each IsNull flag pairs with the value field of the same name. The flag passed with each
    ''' column read is the one the row assignment later checks to decide whether the dataset column
    ''' gets DBNull.
    ''' </summary>
    Private m__ClientGUIDIsNull As Boolean = False
    Private m__FriendlyClientIDIsNull As Boolean = False
    Private m__FirstNameIsNull As Boolean = False
    Private m__LastNameIsNull As Boolean = False
    Private m__DateOfBirthIsNull As Boolean = False
    Private m__GenderIsNull As Boolean = False
    Private m__MailingListIsNull As Boolean = False
    Private m_MailingList As Boolean
    Private m__ClientEntryTypeIDIsNull As Boolean = False
    Private m__ThirdPartyBillableGUIDIsNull As Boolean = False
    Private m__AddressLine1IsNull As Boolean = False
    Private m__AddressLine2IsNull As Boolean = False
    Private m__PostcodeIsNull As Boolean = False
    Private m__SuburbIsNull As Boolean = False
    Private m__StateRegionIsNull As Boolean = False
    Private m__AddressTypeGUIDIsNull As Boolean = False
    Private m__PreferredNameIsNull As Boolean = False
    Private m__PostcodeGUIDIsNull As Boolean = False
    Private m__StateIDIsNull As Boolean = False
    Private m_FriendlyClientID As String
    Private m_FirstName As String
    Private m_LastName As String
    Private m_Gender As String
    Private m_AddressLine1 As String
    Private m_AddressLine2 As String
    Private m_Postcode As String
    Private m_Suburb As String
    Private m_StateRegion As String
    Private m_PreferredName As String
    ''' <summary>
    ''' Address type GUID for the current fill. Guid.Empty means no address-type condition is added
    ''' to the query.
    ''' </summary>
    Private AV9Address As Guid
    Private m_ClientGUID As Guid
    Private m_ThirdPartyBillableGUID As Guid
    Private m_AddressTypeGUID As Guid
    Private m_PostcodeGUID As Guid
    '''<summary>
    '''The Database Connection.
    '''</summary>
    Private dsDefault As DataStore
    Private resourceManager As Resources.ResourceManager
    Private resourceManagerTables As Resources.ResourceManager


    ''' <summary>
    ''' Obtained afresh from dsDefault in each Fill, FillPage and count call, using whatever
    ''' transaction is current at that point.
    ''' </summary>
    Private connDefault As ReadWriteConnection


    ''' <summary>
    ''' Command and reader for the COUNT query in GetInternalRecordCount.
    ''' </summary>
    Private cmAddressSelect1 As ReadWriteCommand
    Private AddressSelect1 As IDataReader

    ''' <summary>
    ''' Command and reader for the row query in executePrivate.
    ''' </summary>
    Private cmAddressSelect2 As ReadWriteCommand
    Private AddressSelect2 As IDataReader

    ''' <summary>
    ''' Indexed by the position of each Attribute enum member, so this order must match the enum.
    ''' For example, Attribute.Postcode is 11, which gives "T2.[Postcode]". The aliases TM1, T2, T3
    ''' and T4 are those used in the row query of executePrivate.
    ''' </summary>
    Private Shared attributeNames() As String = { _
    "TM1.[ClientGUID]", _
    "T4.[FriendlyClientID]", _
    "T4.[FirstName]", _
    "T4.[LastName]", _
    "T4.[DateOfBirth]", _
    "T4.[Gender]", _
    "T4.[MailingList]", _
    "T4.[ClientEntryTypeID]", _
    "T4.[ThirdPartyBillableGUID]", _
    "TM1.[AddressLine1]", _
    "TM1.[AddressLine2]", _
    "T2.[Postcode]", _
    "T2.[Suburb]", _
    "T3.[StateRegion]", _
    "TM1.[AddressTypeGUID]", _
    "T4.[PreferredName]"}
#Region "Constructor"
    ''' <summary>
    ''' Creates the data store with the SQL Server handler, the configured connection string and the
    ''' transaction slot name. It starts Order as an empty list, so both order strings begin as "".
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'The DataStore variable
        dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

        Me.Init_order_Address()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub

#End Region

    ''' <summary>
    ''' When left as Nothing, Initialize fills this from the thread's transaction slot on the next
    ''' Fill or FillPage.
    ''' </summary>
    Public Property Transaction() As IDbTransaction Implements IdpClientAddressExportDataAdapter.Transaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal value As IDbTransaction)
            daCurrentTransaction = value
        End Set
    End Property
        
    ''' <summary>
    ''' A list of OrderAttribute. It is read on every Fill and FillPage to rebuild the ORDER BY
    ''' text, so changes take effect on the next call. If it is set to Nothing, GetOrderString
    ''' throws when it reads Count.
    ''' </summary>
    <CLSCompliantAttribute(False)> _
    Public Property Order() As ArrayList Implements IdpClientAddressExportDataAdapter.Order
        Get
            Return orderArray
        End Get

        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property

    ''' <summary>
    ''' Builds the ORDER BY text by joining the column expressions with ", ". For example, with
    ''' {LastName ascending, FirstName descending} and AscendingOrder True, the result is " ORDER BY
    ''' T4.[LastName],  T4.[FirstName] DESC". With False, LastName gets DESC and FirstName does not.
    ''' An empty list gives "".
    ''' </summary>
    <CLSCompliantAttribute(False)> _
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String

        Dim anOrder As OrderAttribute
        Dim topString As String = ""
        Dim orderByString As String = ""

        If ListOrder.Count > 0 Then
            orderByString = " ORDER BY "
        End If
        For Each anOrder In ListOrder
            ' An entry gets no DESC only when its own direction equals the requested one, so
            ' passing False reverses every entry.
            If anOrder.OrderAttributeAscending = AscendingOrder Then
                topString += orderByString & " " & anOrder.OrderAttributeString
            Else
                topString += orderByString & " " & anOrder.OrderAttributeString & " DESC"
            End If
            ' After the first entry, the ORDER BY prefix becomes a comma separator.
            orderByString = ", "
        Next
        Return topString
    End Function


    ''' <summary>
    ''' Always reports Passthrough; the setter discards what it is given.
    ''' </summary>
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal value As System.Data.MissingMappingAction)
            'Not used in this code.
        End Set
    End Property

    ''' <summary>
    ''' Always reports Ignore; the setter discards what it is given.
    ''' </summary>
    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal value As System.Data.MissingSchemaAction)
            'Not used in this code.
        End Set
    End Property

    ''' <summary>
    ''' Returns a new empty collection on every read, so any mapping added to it is lost.
    ''' </summary>
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements IDataAdapter.TableMappings
        Get
            Return New DataTableMappingCollection
        End Get
    End Property

    ''' <summary>
    ''' Returns the dataset's existing tables without reading any schema from the database;
    ''' schemaType is not looked at.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements IDataAdapter.FillSchema
        ' Implemented to keep the erp.net framework happy.
        Dim tables(dataSet.Tables.Count - 1) As DataTable
        dataSet.Tables.CopyTo(tables, 0)
        Return tables
    End Function
    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements IDataAdapter.Update
        Throw New InvalidOperationException
    End Function
    ''' <summary>
    ''' Creates the two SqlClient parameters through the provider factory the first time and then
    ''' returns the same cached array. A Value a caller sets on these objects is therefore what the
    ''' parameterless Fill and FillPage later use.
    ''' </summary>
    <CLSCompliantAttribute(False)> _
    Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
        If fillDataParameters Is Nothing Then
            Dim dbFactory As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")

            Dim parameterClientEntryTypeID As DbParameter = dbFactory.CreateParameter
            parameterClientEntryTypeID.ParameterName = "ClientEntryTypeID"
            parameterClientEntryTypeID.DbType = DbType.Int32
            Dim parameterAddressTypeGUID As DbParameter = dbFactory.CreateParameter
            parameterAddressTypeGUID.ParameterName = "AddressTypeGUID"
            parameterAddressTypeGUID.DbType = DbType.Guid

            fillDataParameters = New DbParameter() {parameterClientEntryTypeID, parameterAddressTypeGUID}
        End If
        Return fillDataParameters
    End Function
    ''' <summary>
    ''' Makes sure the parameter array exists, then stores both filter values. These are the values
    ''' the parameterless overloads and the address-type check in the query building read back.
    ''' </summary>
    Private Sub SetFillParameters(ByVal clientEntryTypeID As Integer, ByVal addressTypeGUID As Guid)
        If fillDataParameters Is Nothing Then
            GetFillParameters()
        End If
        fillDataParameters(0).Value = clientEntryTypeID
        fillDataParameters(1).Value = addressTypeGUID
    End Sub
    ''' <summary>
    ''' Order of steps: Initialize resets the fields and picks up the transaction, then the
    ''' connection is opened, the filters are stored and the order strings are rebuilt from the
    ''' current Order. Passing maxRows -1 selects the unpaged query. The method returns 0 whatever
    ''' the row count.
    ''' </summary>
    <CLSCompliantAttribute(False)> _
    Public Overridable Function Fill(ByVal dataSet As dpClientAddressExportDataSet, ByVal clientEntryTypeID As Integer, ByVal addressTypeGUID As Guid) As Integer Implements IdpClientAddressExportDataAdapter.Fill
        Me.Initialize()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            Me.dpClientAddressExportSet = dataSet
            SetFillParameters(clientEntryTypeID, addressTypeGUID)
            AV8ClientE = clientEntryTypeID
            AV9Address = addressTypeGUID

            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)

            ' A maxRows of -1 takes the unpaged branch, and the loop test Total <> -1 never stops
            ' reading early.
            Me.executePrivate(0, -1)
        Finally
            ' Disposes the data store even when the query throws; executePrivate has already
            ' called Cleanup on success.
            Me.Cleanup()
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' startRow is the number of rows to skip and maxRows the page size. For example, startRow 20
    ''' and maxRows 10 return rows 21 to 30 of the ordered result. Like Fill, it returns 0.
    ''' </summary>
    <CLSCompliantAttribute(False)> _
    Public Overridable Function FillPage(ByVal dataSet As dpClientAddressExportDataSet, ByVal clientEntryTypeID As Integer, ByVal addressTypeGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpClientAddressExportDataAdapter.FillPage
        Me.Initialize()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            Me.dpClientAddressExportSet = dataSet
            SetFillParameters(clientEntryTypeID, addressTypeGUID)
            AV8ClientE = clientEntryTypeID
            AV9Address = addressTypeGUID

            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)

            Me.executePrivate(startRow, maxRows)
        Finally
            Me.Cleanup()
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Stores the filters and counts the matching rows without calling Initialize, so it uses
    ''' whatever the Transaction property holds at that moment.
    ''' </summary>
    <CLSCompliantAttribute(False)> _
    Public Overridable Function GetRecordCount(ByVal clientEntryTypeID As Integer, ByVal addressTypeGUID As Guid) As Integer Implements IdpClientAddressExportDataAdapter.GetRecordCount
        Try
            SetFillParameters(clientEntryTypeID, addressTypeGUID)
            Return GetInternalRecordCount(clientEntryTypeID, addressTypeGUID)
        Finally
            Me.Cleanup()
        End Try

    End Function
    Private Function GetInternalRecordCount(ByVal clientEntryTypeID As Integer, ByVal addressTypeGUID As Guid) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        scmdbuf = "SELECT COUNT(*) FROM ((([Address] T1 INNER JOIN [Postcode] T2 ON T2.[PostcodeGUID] = T1.[PostcodeGUID]) INNER JOIN [StateRegion] T3 ON T3.[StateID] = T2.[StateID]) LEFT JOIN [Client] T4 ON T4.[ClientGUID] = T1.[ClientGUID])"
        ' The entry-type test is always applied. Because Client is left-joined, an address with no
        ' matching client has a NULL entry type, fails this test and is not counted.
        scmdbuf += " WHERE (T4.[ClientEntryTypeID] = " + StringUtil.Str(CDec(clientEntryTypeID), 5, 0) + ")"
        sWhereString = ""

        ' The address-type condition is added only when a stored value exists and the GUID is not
        ' Guid.Empty. Guid.Empty therefore counts every address type.
        If fillDataParameters(1).Value IsNot Nothing Then
            If Not System.Guid.Empty.Equals(addressTypeGUID) Then
                sWhereString += " and (T1.[AddressTypeGUID] = '" & addressTypeGUID.ToString & "')"
            End If
        End If

        scmdbuf += sWhereString
        cmAddressSelect1 = connDefault.GetCommand(scmdbuf, False)
        cmAddressSelect1.ErrorMask = cmAddressSelect1.ErrorMask Or ErrorMask.BROWSING
        AddressSelect1 = cmAddressSelect1.FetchData
        ' A DBNull count is turned into 0.
        If AddressSelect1.IsDBNull(0) Then
            m_RecordCount = 0
        Else
            m_RecordCount = AddressSelect1.GetInt32(0)
        End If
        AddressSelect1.Close()
        Return m_RecordCount
    End Function
    ''' <summary>
    ''' When a typed dataset is passed, the call is delegated to it. Otherwise a new typed set is
    ''' filled and merged into the caller's dataset, and Return Nothing gives 0 for an Integer.
    ''' </summary>
    <CLSCompliantAttribute(False)> _
    Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements IDataAdapter.Fill, IdpClientAddressExportDataAdapter.Fill
        dpClientAddressExportSet = TryCast(dataSet, dpClientAddressExportDataSet)
        Dim dataSetClientEntryTypeIDFound = (Not dpClientAddressExportSet Is Nothing)

        If dataSetClientEntryTypeIDFound Then
            Return Fill(dpClientAddressExportSet)
        Else
            dpClientAddressExportSet = New dpClientAddressExportDataSet()
            Fill(dpClientAddressExportSet)
            dataSet.Merge(dpClientAddressExportSet)
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Same delegation as the untyped Fill, but with paging arguments.
    ''' </summary>
    <CLSCompliantAttribute(False)> _
    Public Overridable Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpClientAddressExportDataAdapter.FillPage
        dpClientAddressExportSet = TryCast(dataSet, dpClientAddressExportDataSet)
        Dim dataSetClientEntryTypeIDFound = (Not dpClientAddressExportSet Is Nothing)

        If dataSetClientEntryTypeIDFound Then
            Return FillPage(dpClientAddressExportSet, startRow, maxRows)
        Else
            dpClientAddressExportSet = New dpClientAddressExportDataSet()
            FillPage(dpClientAddressExportSet, startRow, maxRows)
            dataSet.Merge(dpClientAddressExportSet)
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Uses the filter values last stored in the fill parameters. They are turned into text and
    ''' parsed back, so both Values must be set. It throws ArgumentException if the parameters were
    ''' never created.
    ''' </summary>
    <CLSCompliantAttribute(False)> _
    Public Overridable Function Fill(ByVal dataSet As dpClientAddressExportDataSet) As Integer Implements IdpClientAddressExportDataAdapter.Fill
        If Not fillDataParameters Is Nothing Then
            Me.Fill(dataSet, Int32.Parse(fillDataParameters(0).Value.ToString), New Guid(fillDataParameters(1).Value.ToString))

        Else
            Throw New ArgumentException
        End If
        Return 0
    End Function
    <CLSCompliantAttribute(False)> _
    Public Overridable Function FillPage(ByVal dataSet As dpClientAddressExportDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpClientAddressExportDataAdapter.FillPage
        If Not fillDataParameters Is Nothing Then
            Me.FillPage(dataSet, Int32.Parse(fillDataParameters(0).Value.ToString), New Guid(fillDataParameters(1).Value.ToString), startRow, maxRows)

        Else
            Throw New ArgumentException
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Builds the row query from AV8ClientE, AV9Address and the order strings, then copies up to
    ''' maxRows rows into the dataset. Callers must have set the connection, the dataset and the
    ''' fill parameters first, as Fill and FillPage do.
    ''' </summary>
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = ""
        ' As in the count query, rows whose left-joined client is missing drop out here because
        ' their entry type is NULL.
        m_WhereString += " WHERE (T4.[ClientEntryTypeID] = " + StringUtil.Str(CDec(AV8ClientE), 5, 0) + ")"
        sWhereString = ""

        ' Guid.Empty in AV9Address means no address-type condition, so every address type is
        ' returned.
        If fillDataParameters(1).Value IsNot Nothing Then
            If Not System.Guid.Empty.Equals(AV9Address) Then
                sWhereString += " and (TM1.[AddressTypeGUID] = '" & AV9Address.ToString & "')"
            End If
        End If

        m_WhereString += sWhereString
        sDynOrderString = ""
        sDynRevOrderString = ""

        ' The user ordering is used only when the order string is not blank after trimming
        ' trailing spaces.
        If String.Compare(orderString.TrimEnd(" "c), "".TrimEnd(" "c), False, System.Globalization.CultureInfo.CurrentCulture) <> 0 Then
            sDynOrderString += orderString
            sDynRevOrderString += reverseOrderString
        End If
        sWhereSep = ""
        If String.Compare(m_WhereString.TrimEnd(" "c), "".TrimEnd(" "c), False, System.Globalization.CultureInfo.CurrentCulture) <> 0 Then
            sWhereSep = " AND "
        Else
            sWhereSep = " WHERE "
        End If
        ' There are three shapes. A page from the start uses TOP, a later page uses ROW_NUMBER,
        ' and a negative maxRows reads everything, ordered only when Order is set.
        If (maxRows >= 0) Then
            If (startRow = 0) Then
                ' With no user order, it falls back to ordering by AddressGUID so the rows TOP
                ' picks are fixed. For example, maxRows 10 yields "SELECT TOP 10 ...".
                Me.scmdbuf = "SELECT TOP " + maxRows.ToString + "  TM1.[AddressGUID], TM1.[ClientGUID], T4.[FriendlyClientID], T4.[FirstName], T4.[LastName], T4.[DateOfBirth], T4.[Gender], T4.[MailingList], T4.[ClientEntryTypeID], T4.[ThirdPartyBillableGUID], TM1.[AddressLine1], TM1.[AddressLine2], T2.[Postcode], T2.[Suburb], T3.[StateRegion], TM1.[AddressTypeGUID], T4.[PreferredName], TM1.[PostcodeGUID], T2.[StateID] " + " FROM ((([Address] TM1 INNER JOIN [Postcode] T2 ON T2.[PostcodeGUID] = TM1.[PostcodeGUID]) INNER JOIN [StateRegion] T3 ON T3.[StateID] = T2.[StateID]) LEFT JOIN [Client] T4 ON T4.[ClientGUID] = TM1.[ClientGUID])" + m_WhereString + CStr(IIf((sDynOrderString.Length = 0), " ORDER BY TM1.[AddressGUID] ", sDynOrderString))
            Else
                ' ROW_NUMBER counts from 1 under the same ordering as the TOP branch, so pages
                ' line up. For example, startRow 20 and maxRows 10 give BETWEEN 21 AND 30.
                Me.scmdbuf = " SELECT * FROM ( " + "SELECT " + " TM1.[AddressGUID], TM1.[ClientGUID], T4.[FriendlyClientID], T4.[FirstName], T4.[LastName], T4.[DateOfBirth], T4.[Gender], T4.[MailingList], T4.[ClientEntryTypeID], T4.[ThirdPartyBillableGUID], TM1.[AddressLine1], TM1.[AddressLine2], T2.[Postcode], T2.[Suburb], T3.[StateRegion], TM1.[AddressTypeGUID], T4.[PreferredName], TM1.[PostcodeGUID], T2.[StateID]" + ", ROW_NUMBER() OVER " + " ( " + CStr(IIf((sDynOrderString.Length = 0), " ORDER BY TM1.[AddressGUID] ", sDynOrderString)) + " ) AS DK_PAGENUM  " + " FROM ((([Address] TM1 INNER JOIN [Postcode] T2 ON T2.[PostcodeGUID] = TM1.[PostcodeGUID]) INNER JOIN [StateRegion] T3 ON T3.[StateID] = T2.[StateID]) LEFT JOIN [Client] T4 ON T4.[ClientGUID] = TM1.[ClientGUID]) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString + " AND " + (startRow + maxRows).ToString
            End If
        Else

            ' The unpaged query gets no default order; sDynOrderString is empty unless Order has
            ' entries.
            scmdbuf = "SELECT TM1.[AddressGUID], TM1.[ClientGUID], T4.[FriendlyClientID], T4.[FirstName], T4.[LastName], T4.[DateOfBirth], T4.[Gender], T4.[MailingList], T4.[ClientEntryTypeID], T4.[ThirdPartyBillableGUID], TM1.[AddressLine1], TM1.[AddressLine2], T2.[Postcode], T2.[Suburb], T3.[StateRegion], TM1.[AddressTypeGUID], T4.[PreferredName], TM1.[PostcodeGUID], T2.[StateID]" + _
             " FROM ((([Address] TM1 INNER JOIN [Postcode] T2 ON T2.[PostcodeGUID] = TM1.[PostcodeGUID]) INNER JOIN [StateRegion] T3 ON T3.[StateID] = T2.[StateID]) LEFT JOIN [Client] T4 ON T4.[ClientGUID] = TM1.[ClientGUID])" + m_WhereString + sDynOrderString
        End If

        cmAddressSelect2 = connDefault.GetCommand(scmdbuf, False)
        cmAddressSelect2.ErrorMask = cmAddressSelect2.ErrorMask Or ErrorMask.BROWSING
        AddressSelect2 = cmAddressSelect2.FetchData
        Dim Total As Integer = 0
        ' Each pass reads the current row before calling Read, so the first row is taken as
        ' FetchData left it. The loop stops when the rows run out or when Total reaches maxRows.
        Do While (cmAddressSelect2.HasMoreRows AndAlso Total <> maxRows)

            ' Column indexes follow the SELECT list. AddressGUID at 0 is never read, and
            ' PostcodeGUID at 17 and StateID at 18 are read but not put in the row.
            m_ClientGUID = dsDefault.Db.GetGuidNE(AddressSelect2, 1, Me.m__ClientGUIDIsNull)

            m_FriendlyClientID = dsDefault.Db.GetString(AddressSelect2, 2, Me.m__FriendlyClientIDIsNull)

            ' Only first and last names have trailing spaces trimmed; the other strings are stored
            ' as read.
            m_FirstName = dsDefault.Db.GetString(AddressSelect2, 3, Me.m__FirstNameIsNull).TrimEnd(" "c)

            m_LastName = dsDefault.Db.GetString(AddressSelect2, 4, Me.m__LastNameIsNull).TrimEnd(" "c)

            m_DateOfBirth = dsDefault.Db.GetDateTime(AddressSelect2, 5, Me.m__DateOfBirthIsNull)

            m_Gender = dsDefault.Db.GetString(AddressSelect2, 6, Me.m__GenderIsNull)

            m_MailingList = dsDefault.Db.GetBoolean(AddressSelect2, 7, Me.m__MailingListIsNull)

            m_ClientEntryTypeID = dsDefault.Db.GetInt32(AddressSelect2, 8, Me.m__ClientEntryTypeIDIsNull)

            m_ThirdPartyBillableGUID = dsDefault.Db.GetGuid(AddressSelect2, 9, Me.m__ThirdPartyBillableGUIDIsNull)

            m_AddressLine1 = dsDefault.Db.GetString(AddressSelect2, 10, Me.m__AddressLine1IsNull)

            m_AddressLine2 = dsDefault.Db.GetString(AddressSelect2, 11, Me.m__AddressLine2IsNull)

            m_Postcode = dsDefault.Db.GetString(AddressSelect2, 12, Me.m__PostcodeIsNull)

            m_Suburb = dsDefault.Db.GetString(AddressSelect2, 13, Me.m__SuburbIsNull)

            m_StateRegion = dsDefault.Db.GetString(AddressSelect2, 14, Me.m__StateRegionIsNull)

            m_AddressTypeGUID = dsDefault.Db.GetGuid(AddressSelect2, 15, Me.m__AddressTypeGUIDIsNull)

            m_PreferredName = dsDefault.Db.GetString(AddressSelect2, 16, Me.m__PreferredNameIsNull)

            m_PostcodeGUID = dsDefault.Db.GetGuidNE(AddressSelect2, 17, Me.m__PostcodeGUIDIsNull)


            m_StateID = dsDefault.Db.GetInt32(AddressSelect2, 18, Me.m__StateIDIsNull)


            m_Postcode = dsDefault.Db.GetString(AddressSelect2, 12, Me.m__PostcodeIsNull)

            m_Suburb = dsDefault.Db.GetString(AddressSelect2, 13, Me.m__SuburbIsNull)

            m_StateID = dsDefault.Db.GetInt32(AddressSelect2, 18, Me.m__StateIDIsNull)

            m_StateRegion = dsDefault.Db.GetString(AddressSelect2, 14, Me.m__StateRegionIsNull)

            m_FriendlyClientID = dsDefault.Db.GetString(AddressSelect2, 2, Me.m__FriendlyClientIDIsNull)

            m_FirstName = dsDefault.Db.GetString(AddressSelect2, 3, Me.m__FirstNameIsNull).TrimEnd(" "c)

            m_LastName = dsDefault.Db.GetString(AddressSelect2, 4, Me.m__LastNameIsNull).TrimEnd(" "c)

            m_DateOfBirth = dsDefault.Db.GetDateTime(AddressSelect2, 5, Me.m__DateOfBirthIsNull)

            m_Gender = dsDefault.Db.GetString(AddressSelect2, 6, Me.m__GenderIsNull)

            m_MailingList = dsDefault.Db.GetBoolean(AddressSelect2, 7, Me.m__MailingListIsNull)

            m_ClientEntryTypeID = dsDefault.Db.GetInt32(AddressSelect2, 8, Me.m__ClientEntryTypeIDIsNull)

            m_ThirdPartyBillableGUID = dsDefault.Db.GetGuid(AddressSelect2, 9, Me.m__ThirdPartyBillableGUIDIsNull)

            m_PreferredName = dsDefault.Db.GetString(AddressSelect2, 16, Me.m__PreferredNameIsNull)

            ' Each column gets DBNull when its IsNull flag is set. IIf evaluates both branches, so
            ' the value field is boxed either way.
            rowAddress = dpClientAddressExportSet.Address.NewAddressRow()
            rowAddress("ClientGUID") = IIf(Me.m__ClientGUIDIsNull, Convert.DBNull, m_ClientGUID)
            rowAddress("FriendlyClientID") = IIf(Me.m__FriendlyClientIDIsNull, Convert.DBNull, m_FriendlyClientID)
            rowAddress("FirstName") = IIf(Me.m__FirstNameIsNull, Convert.DBNull, m_FirstName)
            rowAddress("LastName") = IIf(Me.m__LastNameIsNull, Convert.DBNull, m_LastName)
            rowAddress("DateOfBirth") = IIf(Me.m__DateOfBirthIsNull, Convert.DBNull, m_DateOfBirth)
            rowAddress("Gender") = IIf(Me.m__GenderIsNull, Convert.DBNull, m_Gender)
            rowAddress("MailingList") = IIf(Me.m__MailingListIsNull, Convert.DBNull, m_MailingList)
            rowAddress("ClientEntryTypeID") = IIf(Me.m__ClientEntryTypeIDIsNull, Convert.DBNull, m_ClientEntryTypeID)
            rowAddress("ThirdPartyBillableGUID") = IIf(Me.m__ThirdPartyBillableGUIDIsNull, Convert.DBNull, m_ThirdPartyBillableGUID)
            rowAddress("AddressLine1") = IIf(Me.m__AddressLine1IsNull, Convert.DBNull, m_AddressLine1)
            rowAddress("AddressLine2") = IIf(Me.m__AddressLine2IsNull, Convert.DBNull, m_AddressLine2)
            rowAddress("Postcode") = IIf(Me.m__PostcodeIsNull, Convert.DBNull, m_Postcode)
            rowAddress("Suburb") = IIf(Me.m__SuburbIsNull, Convert.DBNull, m_Suburb)
            rowAddress("StateRegion") = IIf(Me.m__StateRegionIsNull, Convert.DBNull, m_StateRegion)
            rowAddress("AddressTypeGUID") = IIf(Me.m__AddressTypeGUIDIsNull, Convert.DBNull, m_AddressTypeGUID)
            rowAddress("PreferredName") = IIf(Me.m__PreferredNameIsNull, Convert.DBNull, m_PreferredName)
            ' The row is added and accepted, so it ends up Unchanged and the dataset holds no
            ' pending inserts.
            Me.AddRowAddress()

            ' Counts the rows added, for the maxRows stop test.
            Total += 1
            cmAddressSelect2.HasMoreRows = (AddressSelect2.Read())
        Loop
        ' Closes the reader before disposing the data store.
        AddressSelect2.Close()
        Me.Cleanup()
    End Sub
    ''' <summary>
    ''' Disposes the data store. It is called at the end of executePrivate and in the Finally of
    ''' each Fill, FillPage and GetRecordCount.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub
    ''' <summary>
    ''' Adds the current rowAddress to the Address table and accepts it.
    ''' </summary>
    Private Sub AddRowAddress()
        dpClientAddressExportSet.Address.AddAddressRow(rowAddress)
        rowAddress.AcceptChanges()
    End Sub
    ''' <summary>
    ''' Starts ordering as an empty list, which leaves the default or no ORDER BY.
    ''' </summary>
    Private Sub Init_order_Address()
        Me.Order = New ArrayList()
    End Sub
    ''' <summary>
    ''' Each member's position indexes attributeNames, so a new member needs an entry at the same
    ''' position.
    ''' </summary>
    Public Enum Attribute
        ClientGUID
        FriendlyClientID
        FirstName
        LastName
        DateOfBirth
        Gender
        MailingList
        ClientEntryTypeID
        ThirdPartyBillableGUID
        AddressLine1
        AddressLine2
        Postcode
        Suburb
        StateRegion
        AddressTypeGUID
        PreferredName
    End Enum
    ''' <summary>
    ''' Returns the column expression for an attribute; a value outside the enum's range throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    <CLSCompliantAttribute(False)> _
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        GetAttributeName = attributeNames(attribute)
    End Function

    ''' <summary>
    ''' Resets every per-row and per-query field so values from a previous fill do not leak into
    ''' this one.
    ''' </summary>
    Private Sub Initialize()

        resourceManager = Deklarit.Utils.ResourceManager.Instance
        Me.resourceManagerTables = New Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)


        ' Cleared here and then overwritten with the arguments by Fill or FillPage.
        AV8ClientE = 0
        AV9Address = System.Guid.Empty


        scmdbuf = ""
        sWhereString = ""
        m_RecordCount = 0

        m_WhereString = ""
        sDynOrderString = ""
        sDynRevOrderString = ""
        sWhereSep = ""

        Me.m__ClientGUIDIsNull = False
        m_ClientGUID = System.Guid.Empty

        Me.m__FriendlyClientIDIsNull = False
        m_FriendlyClientID = ""

        Me.m__FirstNameIsNull = False
        m_FirstName = ""

        Me.m__LastNameIsNull = False
        m_LastName = ""

        Me.m__DateOfBirthIsNull = False
        m_DateOfBirth = DateTime.MinValue

        Me.m__GenderIsNull = False
        m_Gender = ""

        Me.m__MailingListIsNull = False
        m_MailingList = False

        Me.m__ClientEntryTypeIDIsNull = False
        m_ClientEntryTypeID = 0

        Me.m__ThirdPartyBillableGUIDIsNull = False
        m_ThirdPartyBillableGUID = System.Guid.Empty

        Me.m__AddressLine1IsNull = False
        m_AddressLine1 = ""

        Me.m__AddressLine2IsNull = False
        m_AddressLine2 = ""

        Me.m__PostcodeIsNull = False
        m_Postcode = ""

        Me.m__SuburbIsNull = False
        m_Suburb = ""

        Me.m__StateRegionIsNull = False
        m_StateRegion = ""

        Me.m__AddressTypeGUIDIsNull = False
        m_AddressTypeGUID = System.Guid.Empty

        Me.m__PreferredNameIsNull = False
        m_PreferredName = ""

        Me.m__PostcodeGUIDIsNull = False
        m_PostcodeGUID = System.Guid.Empty

        Me.m__StateIDIsNull = False
        m_StateID = 0

        ' If the Transaction property has not been explicitly set grab the current
        ' transaction from the thread. If there is no transaction, Me.Transaction will just be null
        If Me.Transaction Is Nothing Then
            ' Runs only while Transaction is Nothing, so a transaction set explicitly or taken
            ' once from the thread is kept for later fills.
            Me.Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If

    End Sub

    ''' <summary>
    ''' An ordering entry that resolves its column expression from attributeNames at construction.
    ''' For example, New(Attribute.Suburb, False) gives "T2.[Suburb]" sorted descending in the
    ''' ordering text.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
        End Sub

        ''' <summary>
        ''' Defaults to ascending order.
        ''' </summary>
        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
        End Sub

    End Class
End Class
End Namespace
