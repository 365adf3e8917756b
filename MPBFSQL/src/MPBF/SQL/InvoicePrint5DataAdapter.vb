' Loads the non-cancelled appointments of one referral into a typed InvoicePrint5DataSet, either
' all at once or one page at a time, and gives each row the client's earliest appointment date.
' Fill and FillPage reset per-call state, take a connection on the current or thread-slot
' transaction, build the ORDER BY text and hand over to executePrivate. executePrivate builds the
' SELECT, runs one extra MIN query per row through GetFirstAppointmentDate0 and adds each row
' already accepted. The untyped overloads either read the referral from the single fill parameter
' or merge a temporary typed set into the caller's DataSet. Writing back is not supported.
Imports Deklarit.Data
Imports DeKlaritLibrary

Namespace MPBF.SQL

    Public Class InvoicePrint5DataAdapter
        Implements System.Data.IDataAdapter, IInvoicePrint5DataAdapter

#Region "Orders"
        ''' <summary>
        ''' Each value indexes attributeNames, so the enum and the array must keep the same order.
        ''' </summary>
        Public Enum Attribute As Integer
            AppointmentReferralGUID = 0
            AppointmentCancelled = 1
        End Enum

        Private Shared attributeNames() As String = {"TM1.[AppointmentReferralGUID]", "TM1.[AppointmentCancelled]"}

        ''' <summary>
        ''' The column text is cached when the object is built, so changing OrderAttributeName
        ''' afterwards does not update OrderAttributeString.
        ''' </summary>
        Public Class OrderAttribute
            Public OrderAttributeName As Attribute
            Public OrderAttributeAscending As Boolean

            Public OrderAttributeString As String
            Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = orderAttributeAscending

                OrderAttributeString = attributeNames(Me.OrderAttributeName)
            End Sub
            Public Sub New(ByVal orderAttributeName As Attribute)
                Me.OrderAttributeName = orderAttributeName
                OrderAttributeAscending = True

                OrderAttributeString = attributeNames(Me.OrderAttributeName)
            End Sub
        End Class

        ' Default constructor
        Sub New()
            ' The DataStore is created once per adapter, and Cleanup disposes it after fills and
            ' counts.
            dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
            Init_order_Appointments()

            ' Read the ordering attributes
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
        End Sub

        ' Transaction Property
        Public Property Transaction() As System.Data.IDbTransaction
            Get
                ' When this is left Nothing, Initialize fills it from the thread's named data
                ' slot, so fills join a transaction stored on the thread.
                Return daCurrentTransaction
            End Get
            Set(ByVal Value As System.Data.IDbTransaction)
                daCurrentTransaction = Value
            End Set
        End Property

#End Region ' Orders

        ' Dataset to update
        Private InvoicePrint5Set As InvoicePrint5DataSet

        ' Transaction on which operations will be performed
        Private daCurrentTransaction As IDbTransaction

        ' Definition of filter condition for all the select-statements
        Private filterCondition As String

        ''' <summary>
        ''' Filter text converted by QueryHelper and placed directly after WHERE in both the count
        ''' query and the row query. Nothing concatenates as empty.
        ''' </summary>
        Private filterString As String
        Private filterStringCond As String

        ' that hold the ordering clauses for Appointments
        Private orderString As String
        Private reverseOrderString As String
        Private orderArray As ArrayList
        Private scmdbuf As String
        Private m_WhereString As String
        ''' <summary>
        ''' Joins the NOT IN paging condition to the WHERE clause of the page query.
        ''' </summary>
        Private sWhereSep As String

        ''' <summary>
        ''' Holds a single ReferralGUID parameter, created on first use. The untyped Fill and
        ''' FillPage overloads read the referral back from its Value.
        ''' </summary>
        Private fillDataParameters() As System.Data.Common.DbParameter

        ' New row for the returned resultset

        ' Appointments Row
        Private rowAppointments As InvoicePrint5DataSet.AppointmentsRow

        ' The total number of rows satifying the where condition
        Private m_RecordCount As Integer

        ' Number of rows to be selected as TOP N
        Private m_TopRowCount As Integer

        ''' <summary>
        ''' Result of the latest MIN(AppointmentDate) lookup, or Date.MinValue when the client has
        ''' no date.
        ''' </summary>
        Private X38Appoint As Date
        ''' <summary>
        ''' Null flags written by the Db reader helpers for the current row. executePrivate turns a
        ''' set flag into DBNull in the new row.
        ''' </summary>
        Private m__AppointmentReferralGUIDIsNull As Boolean
        Private m_AppointmentReferralGUID As Guid
        Private m__AppointmentCancelledIsNull As Boolean
        Private m_AppointmentCancelled As Boolean
        Private m__ClientGUIDIsNull As Boolean
        Private m_ClientGUID As Guid
        Private m_FirstAppointmentDate As Date

        ' Definition of parameter class for SELECT
        Private AV8Referra As Guid

        Private dsDefault As DataStore
        Private resourceManager As Resources.ResourceManager
        Private resourceManagerTables As Resources.ResourceManager
        Private connDefault As ReadWriteConnection
        ''' <summary>
        ''' Command 1 counts the matching rows, command 2 reads the appointment rows and command 3
        ''' looks up each client's first appointment date.
        ''' </summary>
        Private cmAppointmentsSelect1 As ReadWriteCommand
        Private AppointmentsSelect1 As IDataReader
        Private cmAppointmentsSelect2 As ReadWriteCommand
        Private AppointmentsSelect2 As IDataReader
        Private cmAppointmentsSelect3 As ReadWriteCommand
        Private AppointmentsSelect3 As IDataReader

        Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema

            ' Returns a copy of the tables the dataset already has. schemaType is ignored and no
            ' schema is added.
            Dim dt(dataSet.Tables.Count - 1) As DataTable

            dataSet.Tables.CopyTo(dt, 0)

            Return dt

        End Function

        Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Update
            ' The adapter is read-only. Rows are accepted as they are added, so a fill leaves no
            ' pending changes in the dataset.
            Throw New InvalidOperationException()
        End Function


        Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
            ' The parameter is named without an @ and has no Value until SetFillParameters or the
            ' caller sets one. The same array is returned on every later call.
            If fillDataParameters Is Nothing Then
                Dim factory As System.Data.Common.DbProviderFactory = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient")

                Dim parm As System.Data.Common.DbParameter = factory.CreateParameter()
                parm.ParameterName = "ReferralGUID"
                parm.DbType = DbType.Guid

                fillDataParameters = New System.Data.Common.DbParameter() {parm}
            End If
            Return fillDataParameters
        End Function

        Private Sub SetFillParameters(ByVal referralGUID As Guid)
            If fillDataParameters Is Nothing Then
                GetFillParameters()
            End If
            fillDataParameters(0).Value = referralGUID
        End Sub

        Public Overridable Function Fill(ByVal dataSet As InvoicePrint5DataSet, ByVal referralGUID As Guid) As Integer Implements IInvoicePrint5DataAdapter.Fill
            ' Initialize resets the per-call fields and may take the thread's transaction, which
            ' the connection then uses.
            Initialize()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                InvoicePrint5Set = dataSet
                SetFillParameters(referralGUID)
                AV8Referra = referralGUID

                ' Read the ordering attributes
                orderString = GetOrderString(Order, True)
                reverseOrderString = GetOrderString(Order, False)
                ' Start row 0 with maxRows -1 selects every matching row, with no TOP and no limit
                ' in the read loop. The method returns 0, not the row count.
                executePrivate(0, -1)
            Finally
                Cleanup()
            End Try
            Return 0
        End Function

        Public Overridable Function FillPage(ByVal dataSet As InvoicePrint5DataSet, ByVal referralGUID As Guid, _
                                                  ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IInvoicePrint5DataAdapter.FillPage
            Initialize()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                InvoicePrint5Set = dataSet
                SetFillParameters(referralGUID)
                AV8Referra = referralGUID

                ' Read the ordering attributes
                orderString = GetOrderString(Order, True)
                reverseOrderString = GetOrderString(Order, False)
                ' Cleanup runs in Finally whether executePrivate finished normally, exited early
                ' or threw.
                executePrivate(startRow, maxRows)
            Finally
                Cleanup()
            End Try
            Return 0
        End Function

        Private Sub Initialize()
            resourceManager = Deklarit.Utils.ResourceManager.Instance
            resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)

            AV8Referra = Guid.Empty
            scmdbuf = ""
            m_WhereString = ""
            m_RecordCount = 0
            sWhereSep = ""
            m_TopRowCount = 0
            ' reset boolean fields for new row being read
            m__AppointmentReferralGUIDIsNull = False
            m_AppointmentReferralGUID = Guid.Empty
            m__AppointmentCancelledIsNull = False
            m_AppointmentCancelled = False
            m__ClientGUIDIsNull = False
            m_ClientGUID = Guid.Empty

            m_FirstAppointmentDate = Date.MinValue
            X38Appoint = Date.MinValue

            ' Only an unset Transaction is taken from the thread slot. A transaction set through
            ' the property is kept across calls.
            If Transaction Is Nothing Then
                Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
            End If

        End Sub

        Public Overridable Function GetRecordCount(ByVal referralGUID As Guid) As Integer Implements IInvoicePrint5DataAdapter.GetRecordCount
            ' This does not call Initialize, so a Transaction that is still unset is not taken
            ' from the thread slot here.
            Try
                SetFillParameters(referralGUID)

                Return GetInternalRecordCount(referralGUID)
            Finally
                Cleanup()
            End Try
        End Function

        Private Function GetInternalRecordCount(ByVal referralGUID As Guid) As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Dim whereString As String
            ' The count uses Filter and the fixed conditions, as the fill does.
            whereString = " WHERE " & filterString & "  (TM1.[AppointmentCancelled] = 0) AND (TM1.[AppointmentReferralGUID] = @ReferralGUID)"

            scmdbuf = "SELECT COUNT(*) FROM [Appointments] TM1" & whereString & "  "
            cmAppointmentsSelect1 = connDefault.GetCommand(scmdbuf, False)

            If cmAppointmentsSelect1.IDbCommand.Parameters.Count = 0 Then
                cmAppointmentsSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralGUID", DbType.Guid))
            End If

            cmAppointmentsSelect1.SetParameter(0, referralGUID)

            cmAppointmentsSelect1.ErrorMask = cmAppointmentsSelect1.ErrorMask Or ErrorMask.Lock
            AppointmentsSelect1 = cmAppointmentsSelect1.FetchData

            ' A NULL count is read as 0. The result is also kept in m_RecordCount.
            If AppointmentsSelect1.IsDBNull(0) Then
                m_RecordCount = 0
            Else
                m_RecordCount = AppointmentsSelect1.GetInt32(0)
            End If

            AppointmentsSelect1.Close()
            Return m_RecordCount
        End Function

        Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IInvoicePrint5DataAdapter.Fill
            ' A typed set is filled directly. Any other DataSet receives the rows by Merge from a
            ' freshly filled typed set.
            InvoicePrint5Set = TryCast(dataSet, InvoicePrint5DataSet)

            If Not InvoicePrint5Set Is Nothing Then
                Return Fill(InvoicePrint5Set)
            Else
                InvoicePrint5Set = New InvoicePrint5DataSet()
                Fill(InvoicePrint5Set)
                dataSet.Merge(InvoicePrint5Set)
            End If

            Return 0

        End Function

        Public Overridable Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IInvoicePrint5DataAdapter.FillPage
            InvoicePrint5Set = TryCast(dataSet, InvoicePrint5DataSet)

            If Not InvoicePrint5Set Is Nothing Then
                Return FillPage(InvoicePrint5Set, startRow, maxRows)
            Else
                InvoicePrint5Set = New InvoicePrint5DataSet()
                FillPage(InvoicePrint5Set, startRow, maxRows)
                dataSet.Merge(InvoicePrint5Set)
            End If
            Return 0
        End Function
        Public Overridable Function Fill(ByVal dataSet As InvoicePrint5DataSet) As Integer Implements IInvoicePrint5DataAdapter.Fill
            ' The referral is parsed from the string form of fillDataParameters(0).Value.
            ' GetFillParameters must therefore have been called and its Value set to a Guid. With
            ' no parameter array, an ArgumentException is thrown.
            If Not fillDataParameters Is Nothing Then
                'fill parmater is in use
                Fill(dataSet, New Guid(fillDataParameters(0).Value.ToString()))
            Else
                Throw New System.ArgumentException()
            End If
            Return 0
        End Function

        Public Overridable Function FillPage(ByVal dataSet As InvoicePrint5DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IInvoicePrint5DataAdapter.FillPage
            ' Same rule as Fill: the referral must already be stored in the fill parameter.
            If Not fillDataParameters Is Nothing Then
                'fill parmater is in use
                FillPage(dataSet, New Guid(fillDataParameters(0).Value.ToString()), startRow, maxRows)
            Else
                Throw New System.ArgumentException()
            End If

            Return 0
        End Function

        Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
            ' Filter text comes first, then the fixed rule: the appointment is not cancelled and
            ' its referral matches @ReferralGUID.
            m_WhereString = " WHERE " & filterString & "  (TM1.[AppointmentCancelled] = 0) AND (TM1.[AppointmentReferralGUID] = @ReferralGUID)"

            ' There are three query shapes. A negative maxRows reads all rows. maxRows of 0 or
            ' more with startRow 0 uses TOP maxRows. A later page nests TOP and NOT IN subqueries.
            If maxRows >= 0 Then
                If startRow = 0 Then
                    Me.scmdbuf = "SELECT TOP " & maxRows.ToString() & "  TM1.[AppointmentGUID], TM1.[AppointmentReferralGUID], TM1.[AppointmentCancelled], TM1.[ClientGUID] FROM [Appointments] TM1" & Me.m_WhereString & "" & Me.orderString & ""
                Else

                    ' m_WhereString always starts with WHERE here, so it never equals the empty
                    ' string and the separator becomes AND.
                    If String.Compare(m_WhereString.TrimEnd(" "c), "".TrimEnd(" "c), False, System.Globalization.CultureInfo.CurrentCulture) = 0 Then
                        sWhereSep = " WHERE "
                    Else
                        sWhereSep = " AND "
                    End If

                    Dim recordCount As Integer
                    recordCount = GetInternalRecordCount(AV8Referra)

                    ' Rows left for the page: with recordCount 25, startRow 20 and maxRows 10 this
                    ' is 5. With recordCount 35 it is 10. With recordCount 15 it is 0. The TOP in
                    ' the query below still uses maxRows.
                    m_TopRowCount = CInt(IIf(recordCount >= (startRow + maxRows), maxRows, IIf(recordCount >= startRow, recordCount - startRow, 0)))

                    ' Exit Sub skips the Cleanup at the end of this method, but the calling Fill
                    ' or FillPage still runs Cleanup. The page query that follows takes the first
                    ' maxRows matching rows that are not among the first startRow, both ranked by
                    ' orderString.
                    If m_TopRowCount = 0 Then
                        Exit Sub
                    End If

                    ' startRow > 0
                    Me.scmdbuf = "SELECT TM1.[AppointmentGUID], TM1.[AppointmentReferralGUID], TM1.[AppointmentCancelled], TM1.[ClientGUID] FROM [Appointments] TM1 WHERE TM1.[AppointmentGUID] IN ( SELECT TOP " & maxRows.ToString() & " TM1.[AppointmentGUID]  FROM [Appointments] TM1" & Me.m_WhereString & "" & Me.sWhereSep & "TM1.[AppointmentGUID] NOT IN ( SELECT TOP " & startRow.ToString() & " TM1.[AppointmentGUID]  FROM [Appointments] TM1" & Me.m_WhereString & "" & Me.orderString & ")" & Me.orderString & ")" & Me.orderString & ""
                End If
            Else
                ' With no page size every matching row is read. The J <> maxRows check never stops
                ' the loop because J starts at 0 and only grows.
                Me.scmdbuf = "SELECT TM1.[AppointmentGUID], TM1.[AppointmentReferralGUID], TM1.[AppointmentCancelled], TM1.[ClientGUID] FROM [Appointments] TM1" & Me.m_WhereString & "" & Me.orderString & " "
            End If

            cmAppointmentsSelect2 = connDefault.GetCommand(scmdbuf, False)

            If cmAppointmentsSelect2.IDbCommand.Parameters.Count = 0 Then
                cmAppointmentsSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralGUID", DbType.Guid))
            End If

            ' The value is bound from AV8Referra rather than from an argument, so Fill or FillPage
            ' must have set that field first.
            cmAppointmentsSelect2.SetParameter(0, AV8Referra)

            cmAppointmentsSelect2.ErrorMask = cmAppointmentsSelect2.ErrorMask Or ErrorMask.Lock
            AppointmentsSelect2 = cmAppointmentsSelect2.FetchData()
            Dim J As Integer = 0
            ' The body reads the current row before calling Read, so FetchData has to leave the
            ' reader on the first row with HasMoreRows set. J caps the rows at maxRows when
            ' maxRows is 0 or more, and 0 reads no rows.
            While cmAppointmentsSelect2.HasMoreRows AndAlso J <> maxRows
                ' Column 0, AppointmentGUID, is selected only for paging and is not copied into
                ' the row.
                m_AppointmentReferralGUID = dsDefault.Db.GetGuidNE(AppointmentsSelect2, 1, m__AppointmentReferralGUIDIsNull)
                m_AppointmentCancelled = dsDefault.Db.GetBoolean(AppointmentsSelect2, 2, m__AppointmentCancelledIsNull)
                m_ClientGUID = dsDefault.Db.GetGuidNE(AppointmentsSelect2, 3, m__ClientGUIDIsNull)
                ' One extra MIN query runs per appointment. It overwrites m_WhereString and
                ' scmdbuf, which the loop does not read again.
                m_FirstAppointmentDate = GetFirstAppointmentDate0(m_ClientGUID)

                rowAppointments = InvoicePrint5Set.Appointments.NewAppointmentsRow()
                ' Simple Update
                ' AppointmentReferralGUID
                ' AppointmentCancelled

                rowAppointments("AppointmentReferralGUID") = IIf(Me.m__AppointmentReferralGUIDIsNull, System.Convert.DBNull, m_AppointmentReferralGUID)

                rowAppointments("AppointmentCancelled") = IIf(Me.m__AppointmentCancelledIsNull, System.Convert.DBNull, m_AppointmentCancelled)

                ' Date.MinValue marks a client with no appointment date.
                rowAppointments.FirstAppointmentDate = m_FirstAppointmentDate

                AddRowAppointments()
                ' increment the row counter
                J += 1

                cmAppointmentsSelect2.HasMoreRows = AppointmentsSelect2.Read()
            End While

            ' Close the IDataReader
            AppointmentsSelect2.Close()
            Cleanup()

        End Sub

        Protected Function GetFirstAppointmentDate0(ByVal clientGUID As Guid) As Date
            ' Reset first so that a query returning no row yields Date.MinValue.
            X38Appoint = Date.MinValue

            ' Covers every appointment of the client, cancelled or not and under any referral,
            ' because neither the fixed conditions nor Filter are added here.
            m_WhereString = " WHERE [ClientGUID] = @ClientGUID"

            scmdbuf = "SELECT MIN([AppointmentDate]) FROM [Appointments]" & m_WhereString & "  "
            cmAppointmentsSelect3 = connDefault.GetCommand(scmdbuf, False)

            If cmAppointmentsSelect3.IDbCommand.Parameters.Count = 0 Then
                cmAppointmentsSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
            End If

            cmAppointmentsSelect3.SetParameterGuid(0, clientGUID)

            cmAppointmentsSelect3.ErrorMask = cmAppointmentsSelect3.ErrorMask Or ErrorMask.Lock
            AppointmentsSelect3 = cmAppointmentsSelect3.FetchData()

            If cmAppointmentsSelect3.HasMoreRows Then
                ' Take only the first row

                If AppointmentsSelect3.IsDBNull(0) Then
                    X38Appoint = Date.MinValue
                Else
                    X38Appoint = AppointmentsSelect3.GetDateTime(0)
                End If

            End If

            ' Close the IDataReader
            AppointmentsSelect3.Close()
            Return X38Appoint
        End Function

        Protected Sub Cleanup()
            ' Called at the end of executePrivate and from the Finally blocks of the fill and
            ' count methods.
            dsDefault.Dispose()
        End Sub

        Private Sub AddRowAppointments()
            ' AcceptChanges marks each added row Unchanged, so the filled set shows no pending
            ' inserts.
            InvoicePrint5Set.Appointments.AddAppointmentsRow(rowAppointments)
            rowAppointments.AcceptChanges()
        End Sub
        Public Property Filter() As String Implements IInvoicePrint5DataAdapter.Filter
            Get
                Return filterCondition
            End Get
            Set(ByVal Value As String)
                filterCondition = Value
                ' Takes effect at the next fill or count, since both rebuild their WHERE text from
                ' filterString.
                filterString = QueryHelper.AddFilterString(filterCondition)
            End Set
        End Property
        Private Sub Init_order_Appointments()
            ' The list starts empty, so by default GetOrderString returns an empty string and no
            ' query gets an ORDER BY clause.
            Order = New ArrayList()

        End Sub

        ' Function returning the ordering string
        Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
            ' Entries whose direction equals AscendingOrder are written plainly and the rest get
            ' DESC. Example: [AppointmentCancelled asc, AppointmentReferralGUID desc] with True
            ' gives " ORDER BY  TM1.[AppointmentCancelled],  TM1.[AppointmentReferralGUID] DESC".
            ' With False the two directions swap.
            Dim oa As OrderAttribute
            Dim sOut As String = ""
            Dim sSep As String = ""

            If ListOrder.Count > 0 Then
                sSep = " ORDER BY "
            End If
            For Each oa In ListOrder
                If oa.OrderAttributeAscending = AscendingOrder Then
                    sOut &= sSep & " " & oa.OrderAttributeString
                Else
                    sOut &= sSep & " " & oa.OrderAttributeString & " DESC"
                End If
                sSep = ", "
            Next

            Return sOut
        End Function


        Public Property Order() As ArrayList
            Get
                Return orderArray
            End Get
            Set(ByVal Value As ArrayList)
                ' Assigning Nothing makes the next Fill or FillPage throw when GetOrderString
                ' reads Count.
                orderArray = Value

            End Set
        End Property

        Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
            ' Values other than 0 and 1 throw IndexOutOfRangeException.
            Return attributeNames(attribute)
        End Function

#Region "IDataAdapter Members"

        Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
            Get
                ' Always Passthrough. The setter discards whatever is assigned.
                Return System.Data.MissingMappingAction.Passthrough
            End Get
            Set(ByVal value As System.Data.MissingMappingAction)

            End Set
        End Property

        Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
            Get
                ' Always Ignore. Assignments are discarded.
                Return System.Data.MissingSchemaAction.Ignore
            End Get
            Set(ByVal value As System.Data.MissingSchemaAction)

            End Set
        End Property


        Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
            Get
                ' A new empty collection is returned on every read, so mappings added to it are
                ' not kept and the fills do not consult them.
                Dim mappings As New System.Data.Common.DataTableMappingCollection()

                Return mappings
            End Get
        End Property

#End Region
    End Class


End Namespace
