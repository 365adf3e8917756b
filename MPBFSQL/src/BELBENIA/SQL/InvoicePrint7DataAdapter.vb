' Fills the Client table of an InvoicePrint7DataSet with clients whose GUID matches a given value
' and whose ClientEntryTypeID is 4, narrowed by Filter and sorted by Order, and counts such rows.
' Each fill resets its state in Initialize, takes a connection from the DataStore within the
' current transaction, and stores the GUID both in the reusable fill parameter and in AV8GLThird.
' It then rebuilds the order strings and runs executePrivate, which composes a plain, TOP n or
' ROW_NUMBER-paged query and copies each row into the dataset as an unchanged row. The untyped
' IDataAdapter overloads route through the typed ones, the overloads without a GUID reuse the
' value stored by an earlier call, and updating is not supported.
Imports System
Imports System.Text
Imports System.Collections
Imports System.Configuration
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Threading
Imports Deklarit.Data
Imports Deklarit.Utils
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports vellaLix.BELBENIA
Imports System.Resources

Namespace MPBF.SQL
    Public Class InvoicePrint7DataAdapter
        Implements IDataAdapter
        Implements IInvoicePrint7DataAdapter
        ''' <summary>
        ''' Numeric values index attributeNames, so the enum and the array must keep the same order.
        ''' </summary>
        Public Enum Attribute
            ClientGUID
            FirstName
            LastName
            FriendlyClientID
        End Enum
        Private InvoicePrint7Set As InvoicePrint7DataSet
        Private daCurrentTransaction As IDbTransaction
        ''' <summary>
        ''' True when daCurrentTransaction came from the thread's named data slot rather than from
        ''' the Transaction setter; Initialize reloads it from the slot only in that case or when
        ''' none is set.
        ''' </summary>
        Private transactionFromSlot As Boolean
        Private filterCondition As String
        Private filterString As String
        Private filterStringCond As String
        Private orderString As String
        Private reverseOrderString As String
        Private orderArray As ArrayList
        ''' <summary>
        ''' A single-element array holding the GUID parameter. It keeps the last GUID passed, so the
        ''' GUID-less Fill and FillPage overloads can reuse it.
        ''' </summary>
        Private fillDataParameters As DbParameter()
        Private rowClient As InvoicePrint7DataSet.ClientRow
        Private m_RecordCount As Integer
        Private m_ClientEntryTypeID As Integer
        Private scmdbuf As String
        Private m_WhereString As String
        Private sWhereSep As String
        Private m__ClientGUIDIsNull As Boolean
        Private m__FirstNameIsNull As Boolean
        Private m__LastNameIsNull As Boolean
        Private m__FriendlyClientIDIsNull As Boolean
        Private m__ClientEntryTypeIDIsNull As Boolean
        Private m_FirstName As String
        Private m_LastName As String
        Private m_FriendlyClientID As String
        Private AV8GLThird As System.Guid
        Private m_ClientGUID As System.Guid
        Private dsDefault As DataStore
        Private resourceManager As System.Resources.ResourceManager
        Private resourceManagerTables As System.Resources.ResourceManager
        Private connDefault As ReadWriteConnection
        Private cmClientSelect1 As ReadWriteCommand
        Private ClientSelect1 As IDataReader
        Private cmClientSelect2 As ReadWriteCommand
        Private ClientSelect2 As IDataReader
        Private Shared attributeNames As String() = {
                "TM1.[ClientGUID]", _
                "TM1.[FirstName]", _
                "TM1.[LastName]", _
                "TM1.[FriendlyClientID]"}

        Public Class OrderAttribute
            Public OrderAttributeName As Attribute
            Public OrderAttributeAscending As Boolean
            Public OrderAttributeString As String
            Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = orderAttributeAscending
                Me.OrderAttributeString = InvoicePrint7DataAdapter.attributeNames(Me.OrderAttributeName)
            End Sub
            Public Sub New(ByVal orderAttributeName As Attribute)
                Me.New(orderAttributeName, True)
            End Sub
        End Class

        ''' <summary>
        ''' The DataStore is created once here rather than once per fill.
        ''' </summary>
        Public Sub New()
            Me.dsDefault = New DataStore(New SqlServer2005Handler(), _
               "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
            Me.Init_order_Client()
            Me.orderString = Me.GetOrderString(Me.Order, True)
            Me.reverseOrderString = Me.GetOrderString(Me.Order, False)
        End Sub
        Public Property Transaction() As IDbTransaction
            Get
                Return daCurrentTransaction
            End Get
            Set(Value As IDbTransaction)
                ' Setting any value, including Nothing, clears transactionFromSlot; with Nothing,
                ' the next Initialize falls back to the thread slot again.
                daCurrentTransaction = Value
                transactionFromSlot = False
            End Set
        End Property
        Public Property Order() As ArrayList
            Get
                Return orderArray
            End Get
            Set(ByVal Value As ArrayList)
                orderArray = Value
            End Set
        End Property
        ''' <summary>
        ''' Builds the ORDER BY clause, and False flips each key's direction. For the default single
        ''' ClientGUID-ascending key, True gives " ORDER BY  TM1.[ClientGUID]" and False gives "
        ''' ORDER BY  TM1.[ClientGUID] DESC". An empty list yields an empty string.
        ''' </summary>
        Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
            Dim strTempStringOrder As String = ""
            Dim strTempDelimiter As String = ""
            If (ListOrder.Count > 0) Then
                strTempDelimiter = " ORDER BY "
            End If
            Dim tempAttribute As OrderAttribute
            For Each tempAttribute In ListOrder
                If tempAttribute.OrderAttributeAscending = AscendingOrder Then
                    strTempStringOrder = strTempStringOrder & strTempDelimiter + " " + tempAttribute.OrderAttributeString
                Else
                    strTempStringOrder = strTempStringOrder & strTempDelimiter + " " + tempAttribute.OrderAttributeString + " DESC"
                End If
                strTempDelimiter = ", "
            Next
            Return strTempStringOrder
        End Function
        Public Property MissingMappingAction() As MissingMappingAction _
            Implements IDataAdapter.MissingMappingAction
            Get
                ' These are fixed values, and the setters ignore what they are given.
                Return System.Data.MissingMappingAction.Passthrough
            End Get
            Set(Value As MissingMappingAction)
                ' Not supported
            End Set
        End Property
        Public Property MissingSchemaAction() As MissingSchemaAction _
            Implements IDataAdapter.MissingSchemaAction
            Get
                Return System.Data.MissingSchemaAction.Ignore
            End Get
            Set(Value As MissingSchemaAction)
                ' Not supported
            End Set
        End Property
        Public ReadOnly Property TableMappings() As ITableMappingCollection _
            Implements IDataAdapter.TableMappings
            Get
                ' A new empty collection is returned on each read, so mappings added to it are not
                ' kept.
                Return New DataTableMappingCollection()
            End Get
        End Property
        Public Overridable Function FillSchema(dataSet As DataSet, schemaType As SchemaType) As DataTable() _
            Implements IInvoicePrint7DataAdapter.FillSchema
            ' Returns the tables already in the dataset without reading any schema from the
            ' database, and schemaType is ignored. An empty dataset gives a zero-length array.
            Dim tabResults(dataSet.Tables.Count - 1) As DataTable
            dataSet.Tables.CopyTo(tabResults, 0)
            Return tabResults
        End Function
        Public Overridable Function Update(dataSet As DataSet) As Integer _
            Implements IInvoicePrint7DataAdapter.Update
            ' The adapter is read-only, so any update attempt throws.
            Throw New InvalidOperationException
        End Function
        Public Overridable Function GetFillParameters() As IDataParameter() _
            Implements IInvoicePrint7DataAdapter.GetFillParameters
            ' The array is created lazily once and the same one is returned afterwards, so a value
            ' a caller sets on it is what the GUID-less Fill overloads read. Its name has no "@"
            ' prefix, unlike the SQL parameter.
            If fillDataParameters Is Nothing Then
                Dim dbProviderFactory As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
                Dim parameter As DbParameter = dbProviderFactory.CreateParameter
                parameter.ParameterName = "GLThirdPartyBillableGUID"
                parameter.DbType = DbType.Guid
                fillDataParameters = New DbParameter() {parameter}
            End If
            Return fillDataParameters
        End Function
        Private Sub SetFillParameters( _
                    ByVal gLThirdPartyBillableGUID As System.Guid)
            If fillDataParameters Is Nothing Then
                GetFillParameters()
            End If
            ' Overwrites the stored GUID, so later GUID-less overloads repeat this query.
            fillDataParameters(0).Value = gLThirdPartyBillableGUID
        End Sub
        Public Overridable Function Fill(dataSet As InvoicePrint7DataSet, _
          ByVal gLThirdPartyBillableGUID As System.Guid) As Integer Implements IInvoicePrint7DataAdapter.Fill
            ' Initialize runs first so that the transaction is resolved before the connection is
            ' requested.
            Me.Initialize()
            Try
                Me.connDefault = Me.dsDefault.GetReadWriteConnection(daCurrentTransaction)
                Me.InvoicePrint7Set = dataSet
                SetFillParameters(gLThirdPartyBillableGUID)
                Me.AV8GLThird = gLThirdPartyBillableGUID
                Me.orderString = Me.GetOrderString(Me.Order, True)
                Me.reverseOrderString = Me.GetOrderString(Me.Order, False)
                Me.executePrivate(0, -1)
            Finally
                Me.Cleanup()
            End Try
            ' Returns 0 rather than the number of rows loaded; rows are counted only inside
            ' executePrivate.
            Return 0
        End Function
        Public Overridable Function FillPage(dataSet As InvoicePrint7DataSet, _
            ByVal gLThirdPartyBillableGUID As System.Guid, startRow As Integer, _
            maxRows As Integer) As Integer Implements IInvoicePrint7DataAdapter.FillPage
            Me.Initialize()
            Try
                Me.connDefault = Me.dsDefault.GetReadWriteConnection(daCurrentTransaction)
                Me.InvoicePrint7Set = dataSet
                SetFillParameters(gLThirdPartyBillableGUID)
                Me.AV8GLThird = gLThirdPartyBillableGUID
                Me.orderString = Me.GetOrderString(Me.Order, True)
                Me.reverseOrderString = Me.GetOrderString(Me.Order, False)
                Me.executePrivate(startRow, maxRows)
            Finally
                Me.Cleanup()
            End Try
            Return 0
        End Function
        ''' <summary>
        ''' The count applies Filter and the GUID and ClientEntryTypeID conditions, as a fill does.
        ''' </summary>
        Public Overridable Function GetRecordCount(ByVal gLThirdPartyBillableGUID As System.Guid) As Integer Implements IInvoicePrint7DataAdapter.GetRecordCount
            Try
                ' Unlike Fill, this path does not call Initialize, so it uses whatever
                ' daCurrentTransaction already holds.
                SetFillParameters(gLThirdPartyBillableGUID)
                Return Me.GetInternalRecordCount(gLThirdPartyBillableGUID)
            Finally
                Me.Cleanup()
            End Try
        End Function
        Private Function GetInternalRecordCount(ByVal gLThirdPartyBillableGUID As System.Guid) As Integer
            Me.connDefault = Me.dsDefault.GetReadWriteConnection(daCurrentTransaction)
            Dim tempWHERE As String
            tempWHERE = " WHERE " + Me.filterString + "  (TM1.[ClientGUID] = @GLThirdPartyBillableGUID) AND (TM1.[ClientEntryTypeID] = 4)"
            scmdbuf = "SELECT COUNT(*) FROM [Client] TM1" + tempWHERE + "  "
            cmClientSelect1 = connDefault.GetCommand(scmdbuf, False)
            If cmClientSelect1.IDbCommand.Parameters.Count = 0 Then
                cmClientSelect1.IDbCommand.Parameters.Add( _
                    dsDefault.GetDbParameter("@GLThirdPartyBillableGUID", DbType.Guid))
            End If
            cmClientSelect1.SetParameter(0, gLThirdPartyBillableGUID)
            cmClientSelect1.ErrorMask = cmClientSelect1.ErrorMask Or ErrorMask.NoDataFound
            ClientSelect1 = cmClientSelect1.FetchData()
            ' COUNT(*) yields one row, and a DBNull there is treated as zero.
            If ClientSelect1.IsDBNull(0) Then
                m_RecordCount = 0
            Else
                m_RecordCount = ClientSelect1.GetInt32(0)
            End If
            ClientSelect1.Close()
            Return m_RecordCount
        End Function
        Public Overridable Function Fill(dataSet As DataSet) As Integer _
            Implements IDataAdapter.Fill, IInvoicePrint7DataAdapter.Fill
            If dataSet Is Nothing Then
                Throw New ArgumentNullException("dataSet")
            End If
            ' A typed dataset is filled directly. Any other dataset gets the rows of a temporary
            ' typed set through Merge, and the call returns 0.
            InvoicePrint7Set = TryCast(dataSet, InvoicePrint7DataSet)
            If Not InvoicePrint7Set Is Nothing Then
                Return Fill(InvoicePrint7Set)
            Else
                InvoicePrint7Set = New InvoicePrint7DataSet
                Fill(InvoicePrint7Set)
                dataSet.Merge(InvoicePrint7Set)
                Return 0
            End If
        End Function
        Public Overridable Function FillPage(dataSet As DataSet, _
            startRow As Integer, maxRows As Integer) As Integer _
            Implements IInvoicePrint7DataAdapter.FillPage
            If dataSet Is Nothing Then
                Throw New ArgumentNullException("dataSet")
            End If
            InvoicePrint7Set = TryCast(dataSet, InvoicePrint7DataSet)
            If Not InvoicePrint7Set Is Nothing Then
                Return FillPage(InvoicePrint7Set, startRow, maxRows)
            Else
                InvoicePrint7Set = New InvoicePrint7DataSet
                FillPage(InvoicePrint7Set, startRow, maxRows)
                dataSet.Merge(InvoicePrint7Set)
                Return 0
            End If
        End Function
        Public Overridable Function Fill(dataSet As InvoicePrint7DataSet) As Integer Implements IInvoicePrint7DataAdapter.Fill
            ' Parses the GUID back from the text of the stored parameter value. If neither a GUID
            ' overload nor GetFillParameters has run before, an ArgumentException is thrown.
            If Not fillDataParameters Is Nothing Then
                Fill(dataSet, New System.Guid(fillDataParameters(0).Value.ToString()))
            Else
                Throw New ArgumentException
            End If
            Return 0
        End Function
        Public Overridable Function FillPage(dataSet As InvoicePrint7DataSet, _
            startRow As Integer, maxRows As Integer) As Integer Implements IInvoicePrint7DataAdapter.FillPage
            If Not fillDataParameters Is Nothing Then
                FillPage(dataSet, New System.Guid(fillDataParameters(0).Value.ToString()), startRow, _
                    maxRows)
            Else
                Throw New ArgumentException
            End If
            Return 0
        End Function
        Public Sub executePrivate(startRow As Integer, maxRows As Integer)
            ' The filter's processed text comes first, followed by the GUID and entry-type
            ' conditions; both fill and count use this same condition text.
            m_WhereString = " WHERE " + Me.filterString + "  (TM1.[ClientGUID] = @GLThirdPartyBillableGUID) AND (TM1.[ClientEntryTypeID] = 4)"
            ' Chooses among three query forms. A maxRows below zero loads every match; startRow 0
            ' with maxRows 10 uses TOP 10; startRow 20 with maxRows 10 numbers the rows with
            ' ROW_NUMBER and keeps DK_PAGENUM 21 through 30.
            If maxRows >= 0 Then
                If (startRow = 0) Then
                    scmdbuf = "SELECT TOP " + maxRows.ToString() + "  TM1.[ClientGUID], TM1.[FirstName], TM1.[LastName]," +
                       " TM1.[FriendlyClientID], TM1.[ClientEntryTypeID] " +
                       " FROM [Client] TM1" + _
                       m_WhereString + "" + _
                       orderString + ""
                Else
                    If m_WhereString.TrimEnd(" "c) = "".TrimEnd(" "c) Then
                        sWhereSep = " WHERE "
                    Else
                        sWhereSep = " AND "
                    End If
                    ' Page boundaries follow the current Order, so with the default order the rows
                    ' are numbered by ClientGUID.
                    scmdbuf = " SELECT * FROM ( SELECT " +
                      " TM1.[ClientGUID], TM1.[FirstName], TM1.[LastName], TM1.[FriendlyClientID], TM1.[ClientEntryTypeID], " +
                      "ROW_NUMBER() OVER  ( " + orderString + " ) AS DK_PAGENUM  " +
                      " FROM [Client] TM1 " + _
                      m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
                End If
            Else
                scmdbuf = "SELECT TM1.[ClientGUID], TM1.[FirstName], TM1.[LastName]," +
                   " TM1.[FriendlyClientID], TM1.[ClientEntryTypeID]" +
                   " FROM [Client] TM1" + _
                   m_WhereString + "" + orderString + " "
            End If
            cmClientSelect2 = connDefault.GetCommand(scmdbuf, False)
            If cmClientSelect2.IDbCommand.Parameters.Count = 0 Then
                cmClientSelect2.IDbCommand.Parameters.Add( _
                    dsDefault.GetDbParameter("@GLThirdPartyBillableGUID", DbType.Guid))
            End If
            ' The command is bound to AV8GLThird, the value stored by the calling fill.
            cmClientSelect2.SetParameter(0, AV8GLThird)
            cmClientSelect2.ErrorMask = cmClientSelect2.ErrorMask Or ErrorMask.NoDataFound
            ClientSelect2 = cmClientSelect2.FetchData()
            Dim iCount As Integer = 0
            ' A maxRows of -1 never equals iCount, so the loop reads until the rows run out; a
            ' non-negative maxRows stops it after that many rows. The loop depends on HasMoreRows,
            ' which FetchData sets and each Read updates.
            While cmClientSelect2.HasMoreRows AndAlso iCount <> maxRows
                ' Each Get call sets its IsNull flag, which is later used to store DBNull in the
                ' row for a null column.
                m_ClientGUID = dsDefault.Db.GetGuidNE(ClientSelect2, 0, _
                    m__ClientGUIDIsNull)
                ' First and last names lose their trailing spaces, while FriendlyClientID is kept
                ' as read.
                m_FirstName = dsDefault.Db.GetString(ClientSelect2, 1, _
                    m__FirstNameIsNull).TrimEnd(" "c)
                m_LastName = dsDefault.Db.GetString(ClientSelect2, 2, _
                    m__LastNameIsNull).TrimEnd(" "c)
                m_FriendlyClientID = dsDefault.Db.GetString(ClientSelect2, 3, _
                    m__FriendlyClientIDIsNull)
                ' ClientEntryTypeID is read but not copied to the row, since the query already
                ' limits it to 4.
                m_ClientEntryTypeID = dsDefault.Db.GetInt32(ClientSelect2, 4, _
                    m__ClientEntryTypeIDIsNull)
                rowClient = InvoicePrint7Set.Client.NewClientRow
                rowClient.Item("ClientGUID") = IIf(m__ClientGUIDIsNull, Convert.DBNull, m_ClientGUID)
                rowClient.Item("FirstName") = IIf(m__FirstNameIsNull, Convert.DBNull, m_FirstName)
                rowClient.Item("LastName") = IIf(m__LastNameIsNull, Convert.DBNull, m_LastName)
                rowClient.Item("FriendlyClientID") = IIf(m__FriendlyClientIDIsNull, Convert.DBNull, m_FriendlyClientID)
                AddRowClient()
                iCount += 1
                cmClientSelect2.HasMoreRows = ClientSelect2.Read()
            End While
            ClientSelect2.Close()
            Me.Cleanup()
        End Sub
        Protected Sub Cleanup()
            dsDefault.Dispose()
        End Sub
        ''' <summary>
        ''' Adding the row and then calling AcceptChanges leaves each loaded row Unchanged, so the
        ''' dataset shows no pending inserts after a fill.
        ''' </summary>
        Private Sub AddRowClient()
            InvoicePrint7Set.Client.AddClientRow(rowClient)
            rowClient.AcceptChanges()
        End Sub
        Public Property Filter() As String _
            Implements IInvoicePrint7DataAdapter.Filter
            Get
                Return filterCondition
            End Get
            Set(Value As String)
                filterCondition = Value
                ' The processed filterString is what the fill and count queries place right after
                ' " WHERE ".
                filterString = QueryHelper.AddFilterString(filterCondition)
            End Set
        End Property
        Private Sub Init_order_Client()
            Me.Order = New ArrayList
            Me.Order.Add(New OrderAttribute(Attribute.ClientGUID, True))
        End Sub
        Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
            Return attributeNames(attribute)
        End Function
        ''' <summary>
        ''' Resets all per-fill state. AV8GLThird is cleared here, so the fills set it after this
        ''' call.
        ''' </summary>
        Private Sub Initialize()
            resourceManager = Deklarit.Utils.ResourceManager.Instance
            resourceManagerTables = New System.Resources.ResourceManager("Tables", _
                System.Reflection.Assembly.GetExecutingAssembly)
            AV8GLThird = System.Guid.Empty
            scmdbuf = ""
            m_WhereString = ""
            m_RecordCount = 0
            sWhereSep = ""
            m__ClientGUIDIsNull = False
            m_ClientGUID = System.Guid.Empty
            m__FirstNameIsNull = False
            m_FirstName = ""
            m__LastNameIsNull = False
            m_LastName = ""
            m__FriendlyClientIDIsNull = False
            m_FriendlyClientID = ""
            m__ClientEntryTypeIDIsNull = False
            m_ClientEntryTypeID = 0
            ' The thread-slot transaction is used when none was set or when the last one came from
            ' the slot, so a change to the slot between fills is picked up. A transaction set
            ' explicitly is kept.
            If Transaction Is Nothing OrElse transactionFromSlot Then
                daCurrentTransaction = DirectCast(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
                transactionFromSlot = True
            End If
        End Sub
    End Class
End Namespace
