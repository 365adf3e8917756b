' Loads Client rows that match one client GUID into a typed InvoicePrint6DataSet, and also counts
' them, through the IDataAdapter shape. Every public Fill, FillPage and count call stores the GUID
' in a shared one-element parameter array. The GUID-taking fills then reset their per-call fields
' with Initialize, open a connection on the current transaction, rebuild the order strings and run
' executePrivate, which builds the SELECT, skips rows, copies rows into the data set and disposes
' the data store. The overloads without a GUID reuse the GUID stored by an earlier call, and
' untyped data sets are filled through a temporary typed set that is then merged.
Imports vellaLix.MPBF
Imports DeklaritTransaction

Imports System.ComponentModel


Namespace MPBF.SQLCE


    '**
    ' * Adapter
    ' *
    '/

    Public Class InvoicePrint6DataAdapter
        Implements System.Data.IDataAdapter, IInvoicePrint6DataAdapter

        ''' <summary>
        ''' Holds the target data set of the current fill. executePrivate adds rows to its Client
        ''' table.
        ''' </summary>
        Private InvoicePrint6Set As InvoicePrint6DataSet

        Protected daCurrentTransaction As System.Data.IDbTransaction

        Private filterCondition As String
        Private filterString As String
        Private filterStringCond As String

        ' order related storage
        Private orderString As String
        Private reverseOrderString As String
        Private orderArray As System.Collections.ArrayList

        ''' <summary>
        ''' Created lazily by GetFillParameters. Element 0 holds the last GUID passed in, and the
        ''' overloads without a GUID read it back.
        ''' </summary>
        Private fillDataParameters() As System.Data.SqlServerCe.SqlCeParameter

        Private rowClient As InvoicePrint6DataSet.ClientRow

        Private m_RecordCount As Integer
        Private scmdbuf As String
        Private m_WhereString As String

        ''' <summary>
        ''' Null flags and value buffers for the current row. Initialize resets them, and
        ''' executePrivate fills them for each row it reads.
        ''' </summary>
        Private m__ClientGUIDIsNull As Boolean
        Private m__FirstNameIsNull As Boolean
        Private m__LastNameIsNull As Boolean
        Private m__FriendlyClientIDIsNull As Boolean
        Private m_FirstName As String
        Private m_LastName As String
        Private m_FriendlyClientID As String
        Private m_ClientFirstLastName As String
        ''' <summary>
        ''' AV8GLRefer is the GUID that executePrivate binds into its query. Initialize resets it to
        ''' Guid.Empty, so each GUID-taking fill must assign it again.
        ''' </summary>
        Private AV8GLRefer As System.Guid
        Private m_ClientGUID As System.Guid

        Private dsDefault As Deklarit.Data.DataStore

        Private resourceManager As System.Resources.ResourceManager
        Private resourceManagerTables As System.Resources.ResourceManager
        Private connDefault As Deklarit.Data.ReadWriteConnection
        Private cmClientSelect1 As Deklarit.Data.ReadWriteCommand
        Private ClientSelect1 As System.Data.IDataReader 
         
        Private cmClientSelect2 As Deklarit.Data.ReadWriteCommand
        Private ClientSelect2 As System.Data.IDataReader

        ''' <summary>
        ''' Indexed by the Attribute enum value, so the order of the names must match the order of
        ''' the enum members.
        ''' </summary>
        Shared Private attributeNames() As String = New String(3) _
                {"[ClientGUID]", _
                 "[FirstName]", _
                 "[LastName]", _
                 "[FriendlyClientID]"}

        Public Sub New()
            ' The data store is created here in the constructor. Cleanup disposes it at the end of
            ' each fill or count.
            dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler(), _
                                             Configuration.ConnectionString, _
                                             DeklaritTransaction.TransactionSlotName)
            ' Applies the default ClientGUID ascending order, so orderString starts as " ORDER BY
            ' [ClientGUID]".
            Init_order_Client()
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
        End Sub

        '/** Set and get the current transaction. 
        Public Property Transaction() As System.Data.IDbTransaction
            Get
                ' If nothing has been assigned here, Initialize takes the transaction from the
                ' thread's named data slot before each GUID-taking fill.
                Return daCurrentTransaction
            End Get
            Set(ByVal value As System.Data.IDbTransaction)
                daCurrentTransaction = value
            End Set
        End Property

        Public Property Order() As System.Collections.ArrayList
            Get
                Return orderArray
            End Get
            Set(ByVal value As System.Collections.ArrayList)
                orderArray = value
            End Set
        End Property

        ''' <summary>
        ''' Marks an item DESC when its flag differs from AscendingOrder, and separates items with
        ''' commas. For example, [ClientGUID asc, LastName desc] with True gives " ORDER BY
        ''' [ClientGUID],  [LastName] DESC". An empty list gives "".
        ''' </summary>
        Public Shared Function GetOrderString(ByVal ListOrder As System.Collections.ArrayList, ByVal AscendingOrder As Boolean) As String
            Dim OrderResultString As String = ""
            Dim orderItem As OrderAttribute
            Dim fragment As String = ""

            If (ListOrder.Count > 0) Then
                fragment = " ORDER BY "
            End If


            Dim enumerator As System.Collections.IEnumerator = ListOrder.GetEnumerator()
            While enumerator.MoveNext()
                orderItem = CType(enumerator.Current, OrderAttribute)
                If (orderItem.OrderAttributeAscending = AscendingOrder) Then
                    OrderResultString = OrderResultString & fragment & " " & orderItem.OrderAttributeString
                Else
                    OrderResultString = OrderResultString & fragment & " " & orderItem.OrderAttributeString & " DESC"
                End If
                ' Order sequence: add a comma.
                fragment = ", "
            End While
            Return OrderResultString
        End Function

        '/** Get and set MissingMappingAction.
        Public Overloads Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
            Get
                ' Always reports Passthrough, and the setter ignores what it is given.
                Return System.Data.MissingMappingAction.Passthrough
            End Get
            Set(ByVal Value As System.Data.MissingMappingAction)
                ' do nothing
            End Set
        End Property

        '/** Get and set MissingSchemaAction.
        Public Overloads Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
            Get
                ' Always reports Ignore, and the setter ignores what it is given.
                Return System.Data.MissingSchemaAction.Ignore
            End Get
            Set(ByVal Value As System.Data.MissingSchemaAction)
                ' do nothing
            End Set
        End Property

        '/** Get TableMappings, always empty.
        Public Overloads ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
            Get
                Return New System.Data.Common.DataTableMappingCollection
            End Get
        End Property

        Public Overridable Overloads Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
            ' Returns the data set's existing tables without changing any schema. An empty data
            ' set gives a zero-length array, because the upper bound is -1.
            Dim arrayResults(dataSet.Tables.Count - 1) As System.Data.DataTable
            dataSet.Tables.CopyTo(arrayResults, 0)
            Return arrayResults
        End Function

        Public Overridable Overloads Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
            ' The adapter only reads, so Update always throws.
            Throw New System.InvalidOperationException
        End Function

        Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
            ' The array is built once, with one UniqueIdentifier parameter, and the same array is
            ' returned afterwards, so values written by SetFillParameters are visible to callers.
            If (fillDataParameters Is Nothing) Then
                Dim gLReferencedClientGUIDParm As New System.Data.SqlServerCe.SqlCeParameter("GLReferencedClientGUID", System.Data.SqlDbType.UniqueIdentifier)

                fillDataParameters = New System.Data.SqlServerCe.SqlCeParameter(0) {gLReferencedClientGUIDParm}
            End If
            Return fillDataParameters
        End Function


        ''' <summary>
        ''' Every call stores its GUID in the array, creating the array first when needed.
        ''' </summary>
        Private Sub SetFillParameters(ByVal gLReferencedClientGUID As System.Guid)

            If (fillDataParameters Is Nothing) Then
                GetFillParameters()
            End If
            fillDataParameters(0).Value = gLReferencedClientGUID
        End Sub


        Public Overridable Overloads Function Fill(ByVal dataSet As InvoicePrint6DataSet, _
                ByVal gLReferencedClientGUID As System.Guid _
        ) As Integer Implements IInvoicePrint6DataAdapter.Fill
            ' Initialize must run first, because it clears AV8GLRefer and may pick up the thread's
            ' transaction, which the connection below then uses.
            Initialize()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                InvoicePrint6Set = dataSet
                SetFillParameters(gLReferencedClientGUID)

                ' The GUID is kept both in the parameter array, for the overloads without a GUID,
                ' and in AV8GLRefer, which is what the query binds.
                AV8GLRefer = gLReferencedClientGUID
                ' The order strings are computed again so that changes made to Order after
                ' construction apply to this fill.
                orderString = GetOrderString(Order, True)
                reverseOrderString = GetOrderString(Order, False)


                ' A maxRows of -1 never equals the row counter, which starts at 0 and counts up,
                ' so no row cap applies.
                executePrivate(0, -1)

            Finally

                Cleanup()
            End Try
            ' Always returns 0, whatever number of rows was loaded.
            Return 0
        End Function


        Public Overridable Overloads Function FillPage( _
                ByVal dataSet As InvoicePrint6DataSet, _
                ByVal gLReferencedClientGUID As System.Guid,  _
                ByVal startRow As Integer, _
                ByVal maxRows As Integer _
        ) As Integer Implements IInvoicePrint6DataAdapter.FillPage
            Initialize()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                InvoicePrint6Set = dataSet
                SetFillParameters(gLReferencedClientGUID)

                AV8GLRefer = gLReferencedClientGUID
                orderString = GetOrderString(Order, True)
                reverseOrderString = GetOrderString(Order, False)


                ' startRow rows are skipped before any are copied, and maxRows caps the number
                ' copied. For example, startRow 2 reads past two rows first.
                executePrivate(startRow, maxRows)

            Finally

                Cleanup()

            End Try
            Return 0
        End Function

         
        ''' <summary>
        ''' Counts by ClientGUID and Filter, as Fill does.
        ''' </summary>
        Public Overridable Function GetRecordCount( _
                ByVal gLReferencedClientGUID As System.Guid _
        ) As Integer Implements IInvoicePrint6DataAdapter.GetRecordCount
            Try
                ' Unlike Fill, this path does not call Initialize, so it keeps whatever
                ' transaction and field state an earlier call left.
                SetFillParameters(gLReferencedClientGUID)
                GetRecordCount = GetInternalRecordCount(gLReferencedClientGUID)
            Finally
                Cleanup()
            End Try
        End Function
        
        Private Function GetInternalRecordCount( _
                ByVal gLReferencedClientGUID As System.Guid _
        ) As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            ' Same WHERE clause as executePrivate, but with no ORDER BY, since sorting does not
            ' change the count.
            Dim m_WhereString_1 As String = " WHERE " & filterString & "  [ClientGUID] = ?"
            scmdbuf = "SELECT COUNT(*) FROM [Client]" & _
                        m_WhereString_1 & "  "

            cmClientSelect1 = connDefault.GetNewCommand(scmdbuf, False)
            If (cmClientSelect1.IDbCommand.Parameters.Count = 0) Then
                cmClientSelect1.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("GLReferencedClientGUID", System.Data.SqlDbType.UniqueIdentifier))
            End If
            cmClientSelect1.SetParameter(0, gLReferencedClientGUID)
            cmClientSelect1.ErrorMask = cmClientSelect1.ErrorMask Or Deklarit.Data.ErrorMask.RecordNotFound
            ClientSelect1 = cmClientSelect1.FetchData()
          
            ' A DBNull count is reported as 0. The result is also kept in m_RecordCount.
            If (ClientSelect1.IsDBNull(0)) Then
                m_RecordCount = 0
            Else
                m_RecordCount = ClientSelect1.GetInt32(0)
            End If

            ClientSelect1.Close()
            Return m_RecordCount
        End Function

        Public Overridable Overloads Function Fill( _
                ByVal dataSet As System.Data.DataSet _
        ) As Integer Implements System.Data.IDataAdapter.Fill, IInvoicePrint6DataAdapter.Fill
            ' A typed data set is filled directly. Any other DataSet is given a new typed set,
            ' which is filled and then merged in, so the caller's set receives a Client table
            ' through Merge.
            InvoicePrint6Set = TryCast(dataSet, InvoicePrint6DataSet )
            If Not InvoicePrint6Set Is Nothing Then
                ' Passes on to the typed overload, which needs a GUID stored by an earlier call.
                Return Fill(InvoicePrint6Set)
            Else
                InvoicePrint6Set = New InvoicePrint6DataSet 
                Fill( InvoicePrint6Set)
                dataSet.Merge(InvoicePrint6Set)
                Return 0
            End If
        End Function
         
        Public Overridable Overloads Function FillPage( _
                 ByVal dataSet As System.Data.DataSet, _
                 ByVal startRow As Integer, _
                 ByVal maxRows As Integer _
         ) As Integer Implements IInvoicePrint6DataAdapter.FillPage
            ' Same typed-or-merge pattern as Fill(DataSet), with the paging arguments passed
            ' through.
            InvoicePrint6Set = TryCast(dataSet, InvoicePrint6DataSet )
            If Not InvoicePrint6Set Is Nothing Then
                Return FillPage( InvoicePrint6Set, startRow, maxRows)
            Else
                InvoicePrint6Set = New InvoicePrint6DataSet 
                FillPage(InvoicePrint6Set, startRow, maxRows)
                dataSet.Merge( InvoicePrint6Set)
                Return 0
            End If
        End Function


        Public Overridable Overloads Function Fill(dataSet As InvoicePrint6DataSet) As Integer Implements IInvoicePrint6DataAdapter.Fill
            ' Rebuilds the GUID from the parameter value stored by an earlier GUID-taking call. If
            ' no array was ever created, it throws ArgumentException.
            If not fillDataParameters Is Nothing Then
                Fill( dataSet, _
                        new System.Guid(fillDataParameters(0).Value.ToString()))
            Else
                Throw new ArgumentException()
            End If
            Return 0
        End Function


         
        Public Overridable Overloads Function FillPage( _
                 ByVal dataSet As  InvoicePrint6DataSet, _
                 ByVal startRow As Integer, _
                 ByVal maxRows As Integer _
         ) As Integer Implements IInvoicePrint6DataAdapter.FillPage

            ' Same reuse of the stored GUID as the typed Fill, with the paging arguments added.
            If not fillDataParameters Is Nothing Then
                FillPage( dataSet, _
                        new System.Guid(fillDataParameters(0).Value.ToString()), _
                        startRow, maxRows)
            Else
                Throw new ArgumentException()
            End If
            Return 0
        End Function

        Public Sub executePrivate(ByVal startRow As Integer, _
                ByVal maxRows As Integer)

            ' filterString goes directly in front of the fixed condition. If Filter was never set,
            ' Nothing concatenates as empty, so the clause tests ClientGUID alone.
            m_WhereString = " WHERE " & filterString & _
                "  [ClientGUID] = ?"
            scmdbuf = "SELECT [ClientGUID], [FirstName], [LastName], [FriendlyClientID] FROM [Client]" & _
                m_WhereString & " " & _
                orderString & _
            "  "
            cmClientSelect2 = connDefault.GetNewCommand(scmdbuf, False)
            ' The parameter is added only when the command has none, and it is then bound by
            ' position to the single ?.
            If (cmClientSelect2.IDbCommand.Parameters.Count = 0) Then
                cmClientSelect2.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("GLReferencedClientGUID", System.Data.SqlDbType.UniqueIdentifier))
            End If
            cmClientSelect2.SetParameter(0, AV8GLRefer)
            cmClientSelect2.ErrorMask = cmClientSelect2.ErrorMask Or Deklarit.Data.ErrorMask.RecordNotFound
            ClientSelect2 = cmClientSelect2.FetchData()

            ' To "fast-forward" to the desired starting row.
            While (cmClientSelect2.HasMoreRows AndAlso startRow > 0)
                startRow = (startRow - 1)
                cmClientSelect2.HasMoreRows = ClientSelect2.Read()
            End While


            Dim numRows As Integer = 0
            ' A maxRows of 0 lets no rows through. A negative value is never reached by the
            ' counter, so it sets no limit.
            While (cmClientSelect2.HasMoreRows AndAlso ((numRows <> maxRows)))
                ' The ordinals 0 to 3 follow the SELECT column order, so changing the column list
                ' means changing these indexes too.
                m_ClientGUID = dsDefault.Db.GetGuidNE(ClientSelect2, 0, m__ClientGUIDIsNull)
                ' FirstName and LastName lose their trailing spaces. FriendlyClientID is kept as
                ' it is.
                m_FirstName = dsDefault.Db.GetString(ClientSelect2, 1, m__FirstNameIsNull).TrimEnd(New Char() {" "c})
                m_LastName = dsDefault.Db.GetString(ClientSelect2, 2, m__LastNameIsNull).TrimEnd(New Char() {" "c})
                m_FriendlyClientID = dsDefault.Db.GetString(ClientSelect2, 3, m__FriendlyClientIDIsNull)
                ' Built from the trimmed parts. For example, "Ann  " and "Lee" become "Ann Lee".
                m_ClientFirstLastName = m_FirstName & " " & m_LastName

                rowClient = InvoicePrint6Set.Client.NewClientRow()
                ' Each column whose null flag is set is stored as DBNull instead of the buffered
                ' value.
                rowClient("ClientGUID") = IIf(m__ClientGUIDIsNull, DBNull.Value, m_ClientGUID)
                rowClient("FirstName") = IIf(m__FirstNameIsNull, DBNull.Value, m_FirstName)
                rowClient("LastName") = IIf(m__LastNameIsNull, DBNull.Value, m_LastName)
                rowClient.ClientFirstLastName = m_ClientFirstLastName
                rowClient("FriendlyClientID") = IIf(m__FriendlyClientIDIsNull, DBNull.Value, m_FriendlyClientID)
                AddRowClient()
                numRows = (numRows + 1)
                Exit While
            End While

            ClientSelect2.Close()
            Cleanup()
        End Sub


        Protected Sub Cleanup()
            dsDefault.Dispose()
        End Sub
		
 
        Private Sub AddRowClient()
            InvoicePrint6Set.Client.AddClientRow(rowClient)
            ' AcceptChanges marks the row Unchanged, so the loaded rows do not appear as pending
            ' inserts in the data set.
            rowClient.AcceptChanges()
        End Sub

 
        Public Property Filter() As String Implements IInvoicePrint6DataAdapter.Filter
            Get
                Return filterCondition
            End Get
            Set(Value As String)
                filterCondition = Value
                ' The SQL fragment is derived as soon as the value is set, so Filter must be
                ' assigned before a fill or count for it to apply.
                filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
            End Set
        End Property

        Private Sub Init_order_Client()
            Order = New System.Collections.ArrayList
            Order.Add(New InvoicePrint6DataAdapter.OrderAttribute(InvoicePrint6DataAdapter.Attribute.ClientGUID, True))
        End Sub

        Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String 
            ' The enum value is used directly as the index. For example, LastName (2) returns
            ' "[LastName]".
            Return attributeNames(attribute)
        End Function

        Private Sub Initialize()
            resourceManager = Deklarit.Utils.ResourceManager.Instance
            resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)
            AV8GLRefer = System.Guid.Empty
            scmdbuf = ""
            m_WhereString = ""
            m_RecordCount = 0
            m__ClientGUIDIsNull = False
            m_ClientGUID = System.Guid.Empty
            m__FirstNameIsNull = False
            m_FirstName = ""
            m__LastNameIsNull = False
            m_LastName = ""
            m__FriendlyClientIDIsNull = False
            m_FriendlyClientID = ""
            m_ClientFirstLastName = ""

            ' Only an unset transaction is replaced, so a transaction given by the caller, or one
            ' picked up earlier, stays for later calls.
            If (Transaction Is Nothing) Then
                Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
            End If
        End Sub

        ''' <summary>
        ''' Resolves the bracketed column name when it is constructed. The single-argument
        ''' constructor defaults to ascending order.
        ''' </summary>
        Public Class OrderAttribute
            Public OrderAttributeName As Attribute
            Public OrderAttributeAscending As Boolean
            Public OrderAttributeString As String

            Public Sub New(ByVal attributeName As Attribute, ByVal ascending As Boolean)
                Me.OrderAttributeName = attributeName
                Me.OrderAttributeAscending = ascending
                Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
            End Sub

            Public Sub New(ByVal attributeName As Attribute)
                Me.OrderAttributeName = attributeName
                Me.OrderAttributeAscending = True
                Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
            End Sub
        End Class

        Public Enum Attribute
            ClientGUID
            FirstName
            LastName
            FriendlyClientID
        End Enum
    End Class

  
End Namespace
