' Loads one client's addresses into the Address table of an InvoicePrint9DataSet from a four-table
' join of Address, Postcode, StateRegion and AddressType, filtered on ClientGUID, optionally
' narrowed by a caller-set filter, and sorted by the Order list. Every Fill and FillPage overload
' ends in the typed overload that takes a client GUID. That overload calls Initialize, gets a
' connection bound to the current transaction, stores the GUID, rebuilds the ORDER BY text and
' hands off to executePrivate. executePrivate reads each row into per-column fields and appends
' it. GetRecordCount runs the same join as a COUNT(*), and paging skips and caps rows on the
' client side.
Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System
Imports System.Collections
Imports System.ComponentModel
Imports System.Configuration
Imports System.Data
Imports System.Data.SqlClient
Imports System.Reflection
Imports System.Resources
Imports System.Threading

Namespace MPBF.SQL
    ''' <summary>
    ''' Serves both the general IDataAdapter contract and the typed IInvoicePrint9DataAdapter. Apart
    ''' from Fill, the IDataAdapter members are fixed: mappings pass through, schema is ignored and
    ''' Update throws.
    ''' </summary>
    Public Class InvoicePrint9DataAdapter
        Implements IDataAdapter
        Implements IInvoicePrint9DataAdapter

        ''' <summary>
        ''' Target dataset, assigned at the start of each fill; executePrivate and AddRowAddress
        ''' write new rows into its Address table.
        ''' </summary>
        Private InvoicePrint9Set As InvoicePrint9DataSet
        '.....ID= 9
        Private daCurrentTransaction As IDbTransaction
        ''' <summary>
        ''' Raw filter text as given to the Filter property, returned unchanged by its getter.
        ''' </summary>
        Private filterCondition As String
        ''' <summary>
        ''' Converted filter, spliced verbatim between WHERE and the ClientGUID condition in both
        ''' queries. When no filter was set it is Nothing, which concatenates as empty, so the WHERE
        ''' clause holds only the ClientGUID test.
        ''' </summary>
        Private filterString As String
        Private filterStringCond As String

        ''' <summary>
        ''' ORDER BY clause built from Order using each attribute's own direction; recomputed in the
        ''' constructor and on every typed fill.
        ''' </summary>
        Private orderString As String
        ''' <summary>
        ''' Same list with every direction flipped, since GetOrderString is called with False.
        ''' </summary>
        Private reverseOrderString As String
        ''' <summary>
        ''' Backing list of OrderAttribute objects for the Order property.
        ''' </summary>
        Private orderArray As ArrayList
        Private fillDataParameters() As SqlParameter
        ''' <summary>
        ''' Row currently being built in executePrivate, handed to AddRowAddress once all columns
        ''' are set.
        ''' </summary>
        Private rowAddress As InvoicePrint9DataSet.AddressRow

        ''' <summary>
        ''' Result of the last COUNT(*) query, set by GetInternalRecordCount.
        ''' </summary>
        Private m_RecordCount As Integer '....Enterprise Library Tracking
        ''' <summary>
        ''' StateID column of the current row; reset to 0 by Initialize.
        ''' </summary>
        Private m_StateID As Integer

        ' SQL Buffer
        Private scmdbuf As String '....Enterprise Library Tracking
        ''' <summary>
        ''' Set by executePrivate. GetInternalRecordCount builds a local of the same name, so a
        ''' count never changes this field.
        ''' </summary>
        Private m_WhereString As String '....Enterprise Library Tracking

        ' Fill variables
        Private m__ClientGUIDIsNull As Boolean '     Null Indicator for Client GUID
        ''' <summary>
        ''' Each IsNull flag is set by the matching Db getter for the current row, and decides
        ''' whether executePrivate writes DBNull or the value field into the new row.
        ''' </summary>
        Private m__AddressGUIDIsNull As Boolean '     Null Indicator for Address GUID
        Private m__AddressLine1IsNull As Boolean '     Null Indicator for Address Line 1
        Private m__AddressLine2IsNull As Boolean '     Null Indicator for Address Line 2
        Private m__AddressTypeGUIDIsNull As Boolean '     Null Indicator for Address Type GUID
        Private m__AddressTypeIsNull As Boolean '     Null Indicator for Address Type
        Private m__PostcodeGUIDIsNull As Boolean '     Null Indicator for Postcode GUID
        Private m__SuburbIsNull As Boolean '     Null Indicator for Suburb
        Private m__PostcodeIsNull As Boolean '     Null Indicator for Postcode
        Private m__StateIDIsNull As Boolean '     Null Indicator for State ID
        Private m__StateRegionIsNull As Boolean '     Null Indicator for State Region

        ''' <summary>
        ''' Column values of the current row. When a column is null, the matching flag makes its
        ''' value field be ignored.
        ''' </summary>
        Private m_AddressLine1 As String
        Private m_AddressLine2 As String
        Private m_AddressType As String
        Private m_Suburb As String
        Private m_Postcode As String
        Private m_StateRegion As String

        ' Client GUID for this adapter
        Private AV8ClientG As Guid
        ''' <summary>
        ''' AV8ClientG above is reset to Guid.Empty by Initialize and then set by the typed fills;
        ''' executePrivate binds that field, not fillDataParameters, to the query.
        ''' </summary>
        Private m_ClientGUID As Guid '....variable for Client GUID
        Private m_AddressGUID As Guid '....variable for Address GUID
        Private m_AddressTypeGUID As Guid '....variable for Address Type GUID
        Private m_PostcodeGUID As Guid '....variable for Postcode GUID

        ''' <summary>
        ''' Created once per adapter with the SQL Server 2005 handler, the SqlClient provider, the
        ''' configured connection string and the transaction slot name. Cleanup disposes it after
        ''' each fill or count, and the same instance is asked for a connection again on the next
        ''' call.
        ''' </summary>
        Private dsDefault As New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        ''' <summary>
        ''' Both resource managers are assigned in Initialize.
        ''' </summary>
        Private m_ResourceManager As System.Resources.ResourceManager
        Private resourceManagerTables As System.Resources.ResourceManager
        ''' <summary>
        ''' Obtained from dsDefault on each fill or count, bound to daCurrentTransaction.
        ''' </summary>
        Private connDefault As ReadWriteConnection

        ''' <summary>
        ''' Command and reader for the COUNT(*) query.
        ''' </summary>
        Private cmAddressSelect1 As ReadWriteCommand
        Private AddressSelect1 As System.Data.IDataReader
        ''' <summary>
        ''' Command and reader for the row query.
        ''' </summary>
        Private cmAddressSelect2 As ReadWriteCommand
        Private AddressSelect2 As System.Data.IDataReader

        ''' <summary>
        ''' Indexed by the Attribute enum, so its order must match the enum values and the column
        ''' order of the SELECT; for example Attribute.Suburb = 7 gives "T2.[Suburb]".
        ''' </summary>
        Private Shared attributeNames() As String = New String() {
            "T1.[ClientGUID]",
            "T1.[AddressGUID]",
            "T1.[AddressLine1]",
            "T1.[AddressLine2]",
            "T1.[AddressTypeGUID]",
            "T4.[AddressType]",
            "T1.[PostcodeGUID]",
            "T2.[Suburb]",
            "T2.[Postcode]",
            "T2.[StateID]",
            "T3.[StateRegion]"
}

        ''' <summary>
        ''' Default order is ClientGUID ascending, so orderString starts as " ORDER BY
        ''' T1.[ClientGUID]" and reverseOrderString as the same text ending in " DESC".
        ''' </summary>
        Public Sub New()
            '.....Order Creation
            Init_order_Address()
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
        End Sub

        ''' <summary>
        ''' If left Nothing, Initialize fills it from the thread's named data slot; a value assigned
        ''' here takes precedence and is kept across calls.
        ''' </summary>
        Public Property Transaction() As IDbTransaction
            Get
                Transaction = daCurrentTransaction
            End Get
            Set(ByVal Value As IDbTransaction)
                daCurrentTransaction = Value
            End Set
        End Property

        ''' <summary>
        ''' Replacing the list takes effect on the next typed fill, because the order strings are
        ''' recomputed there.
        ''' </summary>
        Public Property Order() As ArrayList
            Get
                Order = orderArray
            End Get
            Set(ByVal Value As ArrayList)
                orderArray = Value
            End Set
        End Property

        ''' <summary>
        ''' Adds DESC to an attribute whenever its direction differs from AscendingOrder. For
        ''' [ClientGUID ascending, Suburb descending] with True the result is " ORDER BY
        ''' T1.[ClientGUID],  T2.[Suburb] DESC"; with False it is " ORDER BY  T1.[ClientGUID] DESC,
        ''' T2.[Suburb]". ListOrder must not be Nothing.
        ''' </summary>
        Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
            GetOrderString = "" ' Default fucntion return value

            Dim oAttribute As OrderAttribute
            Dim orderString As String = ""
            Dim orderStr As String = ""

            ' An empty list yields an empty string, so the query then has no ORDER BY at all.
            If ListOrder.Count > 0 Then
                orderStr = " ORDER BY "
            End If

            Dim oEnumerator As IEnumerator = ListOrder.GetEnumerator

            Do While oEnumerator.MoveNext
                oAttribute = CType(oEnumerator.Current, OrderAttribute)

                If oAttribute.OrderAttributeAscending = AscendingOrder Then
                    orderString = orderString & orderStr & " " & oAttribute.OrderAttributeString
                Else
                    orderString = orderString & orderStr & " " & oAttribute.OrderAttributeString & " DESC"
                End If

                ' After the first attribute, the prefix becomes a comma separator.
                orderStr = ", "
            Loop

            Return orderString
        End Function

        ''' <summary>
        ''' The getter always reports Passthrough; assignments are discarded.
        ''' </summary>
        Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements IDataAdapter.MissingMappingAction
            Get
                Return System.Data.MissingMappingAction.Passthrough
            End Get
            Set(ByVal Value As System.Data.MissingMappingAction)
            End Set
        End Property

        ''' <summary>
        ''' The getter always reports Ignore; assignments are discarded.
        ''' </summary>
        Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
            Get
                Return System.Data.MissingSchemaAction.Ignore
            End Get
            Set(ByVal Value As System.Data.MissingSchemaAction)
            End Set
        End Property

        Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements IDataAdapter.TableMappings
            Get
                ' A new empty collection is returned on every call, so anything added to it is not
                ' kept.
                Dim tableMappingsDefault As New System.Data.Common.DataTableMappingCollection

                Return tableMappingsDefault
            End Get
        End Property

        'Used to Create the Table Schema
        Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As DataTable() Implements IDataAdapter.FillSchema
            ' Does not build a schema. It returns the dataset's existing tables as an array, and
            ' an empty dataset gives a zero-length array; schemaType is not used.
            Dim newDataTables(dataSet.Tables.Count - 1) As DataTable
            dataSet.Tables.CopyTo(newDataTables, 0)
            Return newDataTables
        End Function

        'Never Called
        Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements IDataAdapter.Update
            ' Always throws, so this adapter only reads.
            Throw New InvalidOperationException
        End Function

        'Returns The Fill Clause Parameters
        'Data Adapter uses the Client GUID

        Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements IDataAdapter.GetFillParameters
            ' Built on the first call only. The value stays unset until SetFillParameters assigns
            ' it.
            If fillDataParameters Is Nothing Then
                Dim clientGUIDParam As New SqlParameter("@ClientGUID", SqlDbType.UniqueIdentifier)

                fillDataParameters = New SqlParameter() {
                    clientGUIDParam
                }
            End If
            Return fillDataParameters
        End Function

        'Setting the Fill Parameter Variables
        Private Sub SetFillParameters(ByVal clientGUID As Guid)
            If fillDataParameters Is Nothing Then
                GetFillParameters()
            End If
            ' Stores the GUID so later calls to the overloads without a GUID reuse it.
            fillDataParameters(0).Value = clientGUID
        End Sub

        'Called by the Business Facade
        Public Overridable Overloads Function Fill(ByVal dataSet As InvoicePrint9DataSet, ByVal clientGUID As Guid) As Integer Implements IInvoicePrint9DataAdapter.Fill
            ' Initialize runs first so that a transaction found in the thread slot is in place
            ' before the connection is requested.
            Initialize()

            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                InvoicePrint9Set = dataSet

                'set the variables for the Fill statement

                'variables for data adapter

                SetFillParameters(clientGUID)

                ' Stored Variables
                AV8ClientG = clientGUID

                ' Recomputed so that Order changes made since construction apply to this query.
                orderString = GetOrderString(Order, True)
                reverseOrderString = GetOrderString(Order, False)

                'execute the select statement
                Me.executePrivate(0, -1)
            Finally
                ' Runs even if the query throws, so dsDefault is disposed on every path.
                Me.Cleanup()
            End Try

            ' The return value is always 0, not the number of rows added.
            Return 0

        End Function

        ''' <summary>
        ''' startRow is the number of leading rows skipped and maxRows the cap; for example 20 and
        ''' 10 load the 21st to 30th rows in ORDER BY order.
        ''' </summary>
        Public Overridable Overloads Function FillPage(ByVal dataSet As InvoicePrint9DataSet, ByVal clientGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IInvoicePrint9DataAdapter.FillPage
            Initialize()

            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                InvoicePrint9Set = dataSet

                ' Set local members
                SetFillParameters(clientGUID)

                ' Stored Variables
                AV8ClientG = clientGUID

                orderString = GetOrderString(Order, True)
                reverseOrderString = GetOrderString(Order, False)

                ' Execute the Select Statement
                Me.executePrivate(startRow, maxRows)
            Finally
                Me.Cleanup()
            End Try

            Return 0
        End Function

        ''' <summary>
        ''' Does not call Initialize, so the transaction is whatever the Transaction property
        ''' already holds. The count applies the same filter and join as the row query, so it
        ''' matches an unpaged fill.
        ''' </summary>
        Public Overridable Function GetRecordCount(ByVal clientGUID As Guid) As Integer Implements IInvoicePrint9DataAdapter.GetRecordCount
            Try
                ' Set local members
                SetFillParameters(clientGUID)
                Return Me.GetInternalRecordCount(clientGUID)
            Finally
                Me.Cleanup()
            End Try
        End Function

        Private Function GetInternalRecordCount(ByVal clientGUID As Guid) As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ' Local variable with the same name as the field; the COUNT query has no ORDER BY.
            Dim m_WhereString As String = " WHERE " & filterString & " " & " T1.[ClientGUID] = @ClientGUID"
            scmdbuf = "SELECT COUNT(*) FROM ((([Address] T1 INNER JOIN [Postcode] T2 ON T2.[PostcodeGUID] = T1.[PostcodeGUID]) INNER JOIN [StateRegion] T3 ON T3.[StateID] = T2.[StateID]) INNER JOIN [AddressType] T4 ON T4.[AddressTypeGUID] = T1.[AddressTypeGUID])" _
                & m_WhereString & "  "

            cmAddressSelect1 = connDefault.GetNewCommand(scmdbuf, False)
            ' The parameter is added only if the new command has none, and is then set by index 0.
            If cmAddressSelect1.IDbCommand.Parameters.Count = 0 Then
                cmAddressSelect1.IDbCommand.Parameters.Add(New SqlParameter("@ClientGUID", SqlDbType.UniqueIdentifier))
            End If

            cmAddressSelect1.SetParameter(0, clientGUID)

            ' IgnoreNoRows keeps an empty result from raising an error. COUNT(*) returns one row,
            ' and the DBNull check maps a null result to 0.
            cmAddressSelect1.ErrorMask = cmAddressSelect1.ErrorMask Or ErrorMask.IgnoreNoRows
            AddressSelect1 = cmAddressSelect1.FetchData()
            If AddressSelect1.IsDBNull(0) Then
                m_RecordCount = 0
            Else
                m_RecordCount = AddressSelect1.GetInt32(0)
            End If

            AddressSelect1.Close()

            Return m_RecordCount
        End Function

        'Called by the .NET Framework
        Public Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IInvoicePrint9DataAdapter.Fill
            ' A typed dataset goes straight to the typed overload. Otherwise a fresh typed set is
            ' filled and merged into the caller's dataset. Both routes need a GUID stored by an
            ' earlier typed fill, or the overload below throws ArgumentException.
            InvoicePrint9Set = TryCast(dataSet, InvoicePrint9DataSet)

            If Not (InvoicePrint9Set Is Nothing) Then
                Return Fill(InvoicePrint9Set)

            Else
                InvoicePrint9Set = New InvoicePrint9DataSet
                Me.Fill(InvoicePrint9Set)

                ' Merge copies the loaded Address table into the untyped dataset.
                dataSet.Merge(InvoicePrint9Set)
                Return 0
            End If

        End Function

        '.NET Framework Calls This
        Public Overridable Overloads Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IInvoicePrint9DataAdapter.FillPage
            ' Same routing as Fill(DataSet), but keeps the caller's paging window.
            InvoicePrint9Set = TryCast(dataSet, InvoicePrint9DataSet)

            If Not (InvoicePrint9Set Is Nothing) Then
                Return FillPage(InvoicePrint9Set, startRow, maxRows)

            Else

                InvoicePrint9Set = New InvoicePrint9DataSet
                Me.FillPage(InvoicePrint9Set, startRow, maxRows)
                dataSet.Merge(InvoicePrint9Set)
                Return 0
            End If

        End Function

        'Called when there are 0 parameters on a fill clause
        Public Overridable Overloads Function Fill(ByVal dataSet As InvoicePrint9DataSet) As Integer Implements IInvoicePrint9DataAdapter.Fill
            ' Reuses the GUID from the last typed fill or count, parsed back from the parameter
            ' value's text.
            If Not (fillDataParameters Is Nothing) Then
                Me.Fill(dataSet, New Guid(fillDataParameters(0).Value.ToString))
            Else
                Throw New ArgumentException
            End If
            Return 0
        End Function

        Public Overridable Overloads Function FillPage(ByVal dataSet As InvoicePrint9DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IInvoicePrint9DataAdapter.FillPage
            ' Same reuse of the stored GUID as Fill above.
            If Not (fillDataParameters Is Nothing) Then
                Me.FillPage(dataSet, New Guid(fillDataParameters(0).Value.ToString), startRow, maxRows)
            Else
                Throw New ArgumentException
            End If
            Return 0
        End Function

        ''' <summary>
        ''' Needs connDefault, InvoicePrint9Set, AV8ClientG and orderString already set by the
        ''' calling fill.
        ''' </summary>
        Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = " WHERE " & filterString & " " & " T1.[ClientGUID] = @ClientGUID"
            scmdbuf = "SELECT " _
                    & "T1.[ClientGUID], " _
                    & "T1.[AddressGUID], " _
                    & "T1.[AddressLine1], " _
                    & "T1.[AddressLine2], " _
                    & "T1.[AddressTypeGUID], " _
                    & "T4.[AddressType], " _
                    & "T1.[PostcodeGUID], " _
                    & "T2.[Suburb], " _
                    & "T2.[Postcode], " _
                    & "T2.[StateID], " _
                    & "T3.[StateRegion] " _
                    & "FROM ((([Address] T1 INNER JOIN [Postcode] T2 ON T2.[PostcodeGUID] = T1.[PostcodeGUID]) INNER JOIN [StateRegion] T3 ON T3.[StateID] = T2.[StateID]) INNER JOIN [AddressType] T4 ON T4.[AddressTypeGUID] = T1.[AddressTypeGUID])" _
                    & m_WhereString & " " _
                    & orderString & "  "

            ' A new command is built on each call because the SQL text changes with the filter and
            ' order.
            cmAddressSelect2 = connDefault.GetNewCommand(scmdbuf, False)
            If cmAddressSelect2.IDbCommand.Parameters.Count = 0 Then
                cmAddressSelect2.IDbCommand.Parameters.Add(New SqlParameter("@ClientGUID", SqlDbType.UniqueIdentifier))
            End If

            cmAddressSelect2.SetParameter(0, AV8ClientG)

            cmAddressSelect2.ErrorMask = cmAddressSelect2.ErrorMask Or ErrorMask.IgnoreNoRows
            ' The loops below treat HasMoreRows as describing the row the reader is positioned on,
            ' and write each Read result back into it.
            AddressSelect2 = cmAddressSelect2.FetchData()

            ' Consumes startRow rows without copying them; for example startRow 3 skips three
            ' rows. If the result has fewer rows, nothing is added.
            While cmAddressSelect2.HasMoreRows AndAlso startRow > 0
                startRow = startRow - 1

                cmAddressSelect2.HasMoreRows = AddressSelect2.Read
            End While

            Dim rowCount As Integer = 0
            ' maxRows 0 copies nothing, and any negative value never equals rowCount, so all
            ' remaining rows are copied; maxRows 10 stops after ten rows.
            While cmAddressSelect2.HasMoreRows AndAlso rowCount <> maxRows
                ' Columns are read by ordinal, matching the SELECT list and attributeNames order;
                ' each getter also sets the column's null flag.
                m_ClientGUID = dsDefault.Db.GetGuidNE(AddressSelect2, 0, m__ClientGUIDIsNull)
                m_AddressGUID = dsDefault.Db.GetGuidNE(AddressSelect2, 1, m__AddressGUIDIsNull)
                m_AddressLine1 = dsDefault.Db.GetString(AddressSelect2, 2, m__AddressLine1IsNull)
                m_AddressLine2 = dsDefault.Db.GetString(AddressSelect2, 3, m__AddressLine2IsNull)
                m_AddressTypeGUID = dsDefault.Db.GetGuid(AddressSelect2, 4, m__AddressTypeGUIDIsNull)
                m_AddressType = dsDefault.Db.GetString(AddressSelect2, 5, m__AddressTypeIsNull)
                m_PostcodeGUID = dsDefault.Db.GetGuidNE(AddressSelect2, 6, m__PostcodeGUIDIsNull)
                m_Suburb = dsDefault.Db.GetString(AddressSelect2, 7, m__SuburbIsNull)
                m_Postcode = dsDefault.Db.GetString(AddressSelect2, 8, m__PostcodeIsNull)
                m_StateID = dsDefault.Db.GetInt32(AddressSelect2, 9, m__StateIDIsNull)
                m_StateRegion = dsDefault.Db.GetString(AddressSelect2, 10, m__StateRegionIsNull)
                m_Suburb = dsDefault.Db.GetString(AddressSelect2, 7, m__SuburbIsNull)
                m_Postcode = dsDefault.Db.GetString(AddressSelect2, 8, m__PostcodeIsNull)
                m_StateID = dsDefault.Db.GetInt32(AddressSelect2, 9, m__StateIDIsNull)
                m_StateRegion = dsDefault.Db.GetString(AddressSelect2, 10, m__StateRegionIsNull)
                m_AddressType = dsDefault.Db.GetString(AddressSelect2, 5, m__AddressTypeIsNull)

                ' NewAddressRow gives a detached row with the table's schema; it joins the table
                ' only in AddRowAddress.
                rowAddress = InvoicePrint9Set.Address.NewAddressRow

                ' A set null flag writes DBNull; otherwise the value field read above is written.
                rowAddress("ClientGUID") = IIf(m__ClientGUIDIsNull, Convert.DBNull, m_ClientGUID)
                rowAddress("AddressGUID") = IIf(m__AddressGUIDIsNull, Convert.DBNull, m_AddressGUID)
                rowAddress("AddressLine1") = IIf(m__AddressLine1IsNull, Convert.DBNull, m_AddressLine1)
                rowAddress("AddressLine2") = IIf(m__AddressLine2IsNull, Convert.DBNull, m_AddressLine2)
                rowAddress("AddressTypeGUID") = IIf(m__AddressTypeGUIDIsNull, Convert.DBNull, m_AddressTypeGUID)
                rowAddress("AddressType") = IIf(m__AddressTypeIsNull, Convert.DBNull, m_AddressType)
                rowAddress("PostcodeGUID") = IIf(m__PostcodeGUIDIsNull, Convert.DBNull, m_PostcodeGUID)
                rowAddress("Suburb") = IIf(m__SuburbIsNull, Convert.DBNull, m_Suburb)
                rowAddress("Postcode") = IIf(m__PostcodeIsNull, Convert.DBNull, m_Postcode)
                rowAddress("StateID") = IIf(m__StateIDIsNull, Convert.DBNull, m_StateID)
                rowAddress("StateRegion") = IIf(m__StateRegionIsNull, Convert.DBNull, m_StateRegion)
                AddRowAddress()

                rowCount = rowCount + 1
                cmAddressSelect2.HasMoreRows = AddressSelect2.Read
            End While

            ' The reader is closed before Cleanup disposes the data store.
            AddressSelect2.Close()


            Me.Cleanup()
        End Sub

        ''' <summary>
        ''' Disposes dsDefault. It is called from executePrivate and from the Finally blocks of the
        ''' fills and of the count.
        ''' </summary>
        Protected Sub Cleanup()
            dsDefault.Dispose()
        End Sub


        ''' <summary>
        ''' AcceptChanges marks the added row Unchanged, so loaded rows do not show up as pending
        ''' inserts in the dataset.
        ''' </summary>
        Private Sub AddRowAddress()
            InvoicePrint9Set.Address.AddAddressRow(rowAddress)
            rowAddress.AcceptChanges()
        End Sub

        '....Implements Interface IInvoicePrint9DataAdapter
        Public Property Filter() As String Implements IInvoicePrint9DataAdapter.Filter
            Get
                Return filterCondition

            End Get
            Set(ByVal Value As String)
                ' The raw text is stored and converted once; the converted form is used on the
                ' next fill or count.
                filterCondition = Value
                filterString = QueryHelper.AddFilterString(filterCondition)
            End Set
        End Property

        ''' <summary>
        ''' Default is a single key, ClientGUID ascending, stored through the Order property.
        ''' </summary>
        Private Sub Init_order_Address()
            Order = New ArrayList
            Order.Add(New OrderAttribute(Attribute.ClientGUID, True))

        End Sub

        Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
            ' The enum value is used as an array index, so a value outside 0 to 10 throws
            ' IndexOutOfRangeException.
            Return attributeNames(attribute)
        End Function

        ''' <summary>
        ''' Resets the per-row fields and the stored client GUID before each typed fill.
        ''' GetRecordCount does not call it.
        ''' </summary>
        Private Sub Initialize()
            m_ResourceManager = Deklarit.Utils.ResourceManager.Instance
            resourceManagerTables = New System.Resources.ResourceManager("Tables", Assembly.GetExecutingAssembly())

            ' Stored Variables
            AV8ClientG = Guid.Empty

            ' SQL Select Command

            scmdbuf = ""

            '.....Following is Added by Enterprise Library Tracking
            m_WhereString = ""
            m_RecordCount = 0

            ' Null initialization of variables
            m__ClientGUIDIsNull = False
            m_ClientGUID = Guid.Empty
            m__AddressGUIDIsNull = False
            m_AddressGUID = Guid.Empty
            m__AddressLine1IsNull = False
            m_AddressLine1 = ""
            m__AddressLine2IsNull = False
            m_AddressLine2 = ""
            m__AddressTypeGUIDIsNull = False
            m_AddressTypeGUID = Guid.Empty
            m__AddressTypeIsNull = False
            m_AddressType = ""
            m__PostcodeGUIDIsNull = False
            m_PostcodeGUID = Guid.Empty
            m__SuburbIsNull = False
            m_Suburb = ""
            m__PostcodeIsNull = False
            m_Postcode = ""
            m__StateIDIsNull = False
            m_StateID = 0
            m__StateRegionIsNull = False
            m_StateRegion = ""

            ' Only when no transaction is assigned, it reads the one stored in the thread's named
            ' slot.
            If Transaction Is Nothing Then

                Transaction = DirectCast(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
            End If
        End Sub

        ''' <summary>
        ''' Captures the SQL column expression when constructed, so GetOrderString does not look it
        ''' up again.
        ''' </summary>
        Public Class OrderAttribute
            Public OrderAttributeName As Attribute
            Public OrderAttributeAscending As Boolean
            Public OrderAttributeString As String

            Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = orderAttributeAscending
                ' Looks up the column expression by enum index in attributeNames.
                Me.OrderAttributeString = InvoicePrint9DataAdapter.attributeNames(Me.OrderAttributeName)

            End Sub

            ''' <summary>
            ''' With no direction given, the attribute sorts ascending.
            ''' </summary>
            Public Sub New(ByVal orderAttributeName As Attribute)
                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = True
                Me.OrderAttributeString = InvoicePrint9DataAdapter.attributeNames(Me.OrderAttributeName)

            End Sub
        End Class

        ''' <summary>
        ''' Values are both indices into attributeNames and column ordinals in the SELECT, so all
        ''' three must stay in the same order.
        ''' </summary>
        Public Enum Attribute
            ClientGUID = 0
            AddressGUID = 1
            AddressLine1 = 2
            AddressLine2 = 3
            AddressTypeGUID = 4
            AddressType = 5
            PostcodeGUID = 6
            Suburb = 7
            Postcode = 8
            StateID = 9
            StateRegion = 10
        End Enum


    End Class

End Namespace
