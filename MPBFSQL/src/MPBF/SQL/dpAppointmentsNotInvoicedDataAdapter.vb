' Loads appointments that are not invoiced and are dated in the past into a typed dataset, joining
' each one to its client and, where one exists, to its item. The caller sets Filter, Order and
' Transaction, then calls Fill for all rows or FillPage for a slice. Both of those reset state
' with Initialize, open a connection on the shared data store, rebuild the ORDER BY text and hand
' off to executePrivate. executePrivate builds the SELECT, reads each row into the per-column
' fields and copies them into a new Appointments row. GetRecordCount runs a COUNT(*) with the same
' joins and WHERE clause, and FillPage also uses it to size a page. Every public fill or count
' path ends by disposing the data store created in the constructor.
Imports vellaLix.MPBF.DO.Common

Namespace MPBF.SQL

Public Class dpAppointmentsNotInvoicedDataAdapter

Implements System.Data.IDataAdapter

    Implements IdpAppointmentsNotInvoicedDataAdapter


    ''' <summary>
    ''' The typed dataset that receives rows; Fill and FillPage set it before executePrivate runs.
    ''' </summary>
    Private dpAppointmentsNotInvoicedSet As dpAppointmentsNotInvoicedDataSet




    ''' <summary>
    ''' Passed to every GetReadWriteConnection call; Initialize fills it from the thread's
    ''' transaction slot when the caller left it Nothing.
    ''' </summary>
    Private daCurrentTransaction As System.Data.IDbTransaction


    ''' <summary>
    ''' The caller's filter text as given; filterString holds the translated form that the queries
    ''' actually use.
    ''' </summary>
    Private filterCondition As String

    Private filterString As String

    Private filterStringCond As String


    Private orderString As String

    Private reverseOrderString As String

    Private orderArray As System.Collections.ArrayList

    ''' <summary>
    ''' Built once on the first GetFillParameters call and then returned as the same empty array.
    ''' </summary>
    Private fillDataParameters() As System.Data.Common.DbParameter

    Private rowAppointments As dpAppointmentsNotInvoicedDataSet.AppointmentsRow

    ''' <summary>
    ''' Row count from the last GetInternalRecordCount; when that query yields NULL the count is
    ''' stored as 0.
    ''' </summary>
    Private m_RecordCount As Integer

    ''' <summary>
    ''' Rows left for the requested page after startRow; zero makes executePrivate return without
    ''' querying rows.
    ''' </summary>
    Private m_TopRowCount As Integer

    Private scmdbuf As String

    Private m_WhereString As String

    ''' <summary>
    ''' Connector placed between the shared WHERE text and the NOT IN clause of the paging query.
    ''' </summary>
    Private sWhereSep As String


    Private m_AppointmentDate As System.DateTime


    ''' <summary>
    ''' Each IsNull flag is written by the matching reader call in executePrivate and decides
    ''' whether the dataset column gets DBNull.
    ''' </summary>
    Private m__AppointmentGUIDIsNull As Boolean

    Private m__ClientGUIDIsNull As Boolean

    Private m__AppointmentDateIsNull As Boolean

    Private m__ItemDescriptionIsNull As Boolean

    Private m__AppointmentGLGUIDIsNull As Boolean

    Private m__AppointmentInvoicedIsNull As Boolean

    Private m_AppointmentInvoiced As Boolean


    Private m__FriendlyClientIDIsNull As Boolean

    Private m__PreferredNameIsNull As Boolean

    Private m__AppointmentItemGUIDIsNull As Boolean

    Private m__LastNameIsNull As Boolean

    Private m__FirstNameIsNull As Boolean

    Private m_ItemDescription As String

    Private m_FriendlyClientID As String

    Private m_PreferredName As String

    Private m_LastName As String

    Private m_FirstName As String

    ''' <summary>
    ''' Both combined names stay empty unless the client's first and last names are both non-null.
    ''' </summary>
    Private m_ClientLastFirstName As String

    Private m_ClientFirstLastName As String


    Private m_AppointmentGUID As System.Guid


    Private m_ClientGUID As System.Guid


    Private m_AppointmentGLGUID As System.Guid


    Private m_AppointmentItemGUID As System.Guid

    Private dsDefault As Deklarit.Data.DataStore

    Private resourceManager As System.Resources.ResourceManager

    Private resourceManagerTables As System.Resources.ResourceManager

    Private connDefault As Deklarit.Data.ReadWriteConnection

    Private cmAppointmentsSelect1 As Deklarit.Data.ReadWriteCommand

    Private AppointmentsSelect1 As System.Data.IDataReader

    Private cmAppointmentsSelect2 As Deklarit.Data.ReadWriteCommand

    Private AppointmentsSelect2 As System.Data.IDataReader


    Public Sub New()
        MyBase.New()

        ' The data store uses the SQL Server handler and the configured connection string, and it
        ' is bound to the named transaction slot.
        Me.dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), _
                                                   "System.Data.SqlClient", _
                                                   vellaLix.MPBF.SQL.Configuration.ConnectionString, _
                                                   DeklaritTransaction.TransactionSlotName)

        ' Order starts as an empty list, so queries carry no ORDER BY until the caller adds
        ' OrderAttribute items.
        Me.Init_order_Appointments()

        Me.orderString = GetOrderString(Me.Order, True)
        Me.reverseOrderString = GetOrderString(Me.Order, False)

    End Sub


    Public Property Transaction() As System.Data.IDbTransaction
        Get
            Transaction = Me.daCurrentTransaction
        End Get
        Set(ByVal Value As System.Data.IDbTransaction)
            Me.daCurrentTransaction = Value
        End Set
    End Property

    Public Property Order() As System.Collections.ArrayList
        Get
            Order = Me.orderArray
        End Get
        Set(ByVal Value As System.Collections.ArrayList)
            Me.orderArray = Value
        End Set
    End Property


    ''' <summary>
    ''' Each attribute keeps its own direction when AscendingOrder is True, and every direction
    ''' flips when it is False. For example, [AppointmentDate ascending] gives " ORDER BY
    ''' TM1.[AppointmentDate]" for True and the same text ending in " DESC" for False. ListOrder
    ''' must not be Nothing, and each item must be an OrderAttribute.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As System.Collections.ArrayList, ByVal AscendingOrder As Boolean) As String

        Dim strOrderCondition As OrderAttribute

        Dim orderAttr As String = ""
        Dim orderClause As String = ""

        If ListOrder.Count > 0 Then
            orderClause = " ORDER BY "
        End If
        For Each strOrderCondition In ListOrder
            If strOrderCondition.OrderAttributeAscending = AscendingOrder Then
                orderAttr = orderAttr + orderClause + " " + strOrderCondition.OrderAttributeString
            Else
                orderAttr = orderAttr + orderClause + " " + strOrderCondition.OrderAttributeString + " DESC"
            End If
            ' After the first attribute, later ones are joined with a comma instead of the ORDER
            ' BY keyword.
            orderClause = ", "
        Next strOrderCondition

        GetOrderString = orderAttr

    End Function

#Region " IDataAdapter implementation "

    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            ' The getter always reports Passthrough, and the setter discards whatever value it is
            ' given.
            MissingMappingAction = System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)

        End Set
    End Property

    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            MissingSchemaAction = System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)

        End Set
    End Property

    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            ' A new, empty mapping collection is returned on every call, so mappings added to it
            ' are not kept.
            Dim dm As New System.Data.Common.DataTableMappingCollection()
            TableMappings = dm
        End Get
    End Property

    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
        ' Returns the dataset's existing tables without altering their schema; a dataset with no
        ' tables gives a zero-length array.
        Dim dts(dataSet.Tables.Count - 1) As System.Data.DataTable
        dataSet.Tables.CopyTo(dts, 0)
        FillSchema = dts
    End Function

    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
        ' The adapter only reads data; any attempt to write changes back raises
        ' InvalidOperationException.
        Throw (New System.InvalidOperationException())
    End Function

    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        If fillDataParameters Is Nothing Then
            Dim dbf As System.Data.Common.DbProviderFactory = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient")
            ' ReDim to -1 makes a zero-length array, so callers see no fill parameters.
            ReDim Me.fillDataParameters(-1)


        End If
        GetFillParameters = Me.fillDataParameters
    End Function

    Public Overridable Overloads Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IdpAppointmentsNotInvoicedDataAdapter.Fill
        ' A typed dataset is filled directly. Any other DataSet gets a new typed set filled and
        ' then merged into it, and in that case the return value is 0.
        Me.dpAppointmentsNotInvoicedSet = TryCast(dataSet, dpAppointmentsNotInvoicedDataSet)
        If Not (Me.dpAppointmentsNotInvoicedSet Is Nothing) Then
            Fill = Fill(Me.dpAppointmentsNotInvoicedSet)
        Else
            Me.dpAppointmentsNotInvoicedSet = New dpAppointmentsNotInvoicedDataSet()
            Fill(Me.dpAppointmentsNotInvoicedSet)
            dataSet.Merge(Me.dpAppointmentsNotInvoicedSet)
            Fill = 0
        End If
    End Function

    Public Overloads Overridable Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpAppointmentsNotInvoicedDataAdapter.FillPage
        Me.dpAppointmentsNotInvoicedSet = TryCast(dataSet, dpAppointmentsNotInvoicedDataSet)
        If Not (Me.dpAppointmentsNotInvoicedSet Is Nothing) Then
            FillPage = FillPage(Me.dpAppointmentsNotInvoicedSet, startRow, maxRows)
        Else
            Me.dpAppointmentsNotInvoicedSet = New dpAppointmentsNotInvoicedDataSet()
            FillPage(Me.dpAppointmentsNotInvoicedSet, startRow, maxRows)
            dataSet.Merge(Me.dpAppointmentsNotInvoicedSet)
            FillPage = 0
        End If
    End Function


#End Region

    ''' <summary>
    ''' Returns 0 whatever the number of rows added; the count is only visible through the dataset's
    ''' Appointments table.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As dpAppointmentsNotInvoicedDataSet) As Integer Implements IdpAppointmentsNotInvoicedDataAdapter.Fill

        Initialize()
        Try
            ' The connection joins the current transaction when one is set or was found in the
            ' thread slot by Initialize.
            Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

            Me.dpAppointmentsNotInvoicedSet = dataSet
            Me.rowAppointments = dpAppointmentsNotInvoicedSet.Appointments.NewAppointmentsRow()



            ' The order strings are rebuilt on each fill, so changes made to Order after
            ' construction take effect.
            Me.orderString = GetOrderString(Me.Order, True)

            Me.reverseOrderString = GetOrderString(Me.Order, False)

            ' startRow 0 and maxRows -1 select the unpaged query and let the read loop run until
            ' the rows run out.
            executePrivate(0, -1)
        Finally
            ' The Finally disposes the data store even when the query or row copying throws.
            Cleanup()
        End Try

        Return 0


    End Function


    Public Overridable Overloads Function FillPage(ByVal dataSet As dpAppointmentsNotInvoicedDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpAppointmentsNotInvoicedDataAdapter.FillPage

        ' Initialize must run before the query so that per-row fields and null flags from an
        ' earlier fill do not leak into this one.
        Initialize()
        Try
            Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

            Me.dpAppointmentsNotInvoicedSet = dataSet
            Me.rowAppointments = dpAppointmentsNotInvoicedSet.Appointments.NewAppointmentsRow()

            Me.orderString = GetOrderString(Me.Order, True)

            Me.reverseOrderString = GetOrderString(Me.Order, False)

            ' startRow is a zero-based count of rows to skip, and maxRows is the page size.
            executePrivate(startRow, maxRows)
        Finally
            Cleanup()
        End Try

        Return 0

    End Function


    Public Overridable Function GetRecordCount() As Integer Implements IdpAppointmentsNotInvoicedDataAdapter.GetRecordCount

        Try
            ' The count uses the same filter, joins and SQL conditions as executePrivate. It does
            ' not apply the later in-memory check on today's date, so it can exceed the rows a
            ' fill adds.
            GetRecordCount = Me.GetInternalRecordCount()
        Finally
            Cleanup()
        End Try

    End Function

    Private Function GetInternalRecordCount() As Integer

        Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)


        ' The translated filter is inserted as-is between WHERE and the fixed conditions: not
        ' invoiced and dated before the server's current time.
        Dim sstmtOrStoredProc As String = " WHERE " + Me.filterString + "  (TM1.[AppointmentInvoiced] = 0) AND (TM1.[AppointmentDate] < GETDATE())"

        Me.scmdbuf = "SELECT COUNT(*) FROM (([Appointments] TM1 LEFT JOIN [Items] T2 ON T2.[ItemGUID] = TM1.[AppointmentItemGUID]) INNER JOIN [Client] T3 ON T3.[ClientGUID] = TM1.[ClientGUID])" + sstmtOrStoredProc + "  "


        Me.cmAppointmentsSelect1 = Me.connDefault.GetCommand(Me.scmdbuf, False)

        Me.cmAppointmentsSelect1.ErrorMask = Me.cmAppointmentsSelect1.ErrorMask Or Deklarit.Data.ErrorMask.RecordNotFound
        Me.AppointmentsSelect1 = cmAppointmentsSelect1.FetchData()


        ' A NULL result is treated as a count of 0.
        If Me.AppointmentsSelect1.IsDBNull(0) Then
            Me.m_RecordCount = System.Convert.ToInt32(0)
        Else
            Me.m_RecordCount = Me.AppointmentsSelect1.GetInt32(0)
        End If
        Me.AppointmentsSelect1.Close()
        GetInternalRecordCount = Me.m_RecordCount

    End Function

    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)

        Dim iUpperBnd As Integer

        ' The same WHERE text feeds every query form below, including both subqueries of the
        ' paging query.
        Me.m_WhereString = " WHERE " + Me.filterString + "  (TM1.[AppointmentInvoiced] = 0) AND (TM1.[AppointmentDate] < GETDATE())"

        ' A negative maxRows means no paging; zero or more selects one of the two paged forms.
        If maxRows >= 0 Then
            If startRow = 0 Then
                ' The first page needs no skipping, so TOP maxRows over the ordered rows is
                ' enough.
                Me.scmdbuf = "SELECT TOP " + maxRows.ToString() + "  TM1.[AppointmentGUID], TM1.[ClientGUID], TM1.[AppointmentDate], T2.[ItemDescription], TM1.[AppointmentGLGUID], TM1.[AppointmentInvoiced], T3.[FriendlyClientID], T3.[PreferredName], TM1.[AppointmentItemGUID] AS AppointmentItemGUID, T3.[LastName], T3.[FirstName] FROM (([Appointments] TM1 LEFT JOIN [Items] T2 ON T2.[ItemGUID] = TM1.[AppointmentItemGUID]) INNER JOIN [Client] T3 ON T3.[ClientGUID] = TM1.[ClientGUID])" + Me.m_WhereString + "" + Me.orderString + ""

            Else
                ' m_WhereString always starts with " WHERE " here, so it never matches the empty
                ' string and the connector becomes " AND ".
                If Me.m_WhereString.TrimEnd(" ").CompareTo(System.String.Empty.TrimEnd(" ")) = 0 Then
                    Me.sWhereSep = " WHERE "
                Else
                    Me.sWhereSep = " AND "
                End If

                iUpperBnd = Me.GetInternalRecordCount()
                ' Rows left for the page, worked through: with a count of 25, startRow 20 and
                ' maxRows 10, 25 < 30 but 25 >= 20, which gives 5. With a count of 15 the result
                ' is 0, and the method returns before querying.
                Me.m_TopRowCount = System.Convert.ToInt32(IIf((iUpperBnd >= startRow + maxRows), maxRows, IIf(iUpperBnd >= startRow, iUpperBnd - startRow, 0)))

                If Me.m_TopRowCount = 0 Then
                    Return
                End If

                ' The innermost TOP startRow subquery lists the GUIDs to skip, the middle TOP
                ' maxRows picks the next GUIDs not among them, and the outer query fetches full
                ' rows for those GUIDs. With startRow 20 and maxRows 10 it returns ordered rows 21
                ' to 30. Pages line up only when Order gives the rows a stable sequence.
                Me.scmdbuf = "SELECT TM1.[AppointmentGUID], TM1.[ClientGUID], TM1.[AppointmentDate], T2.[ItemDescription], TM1.[AppointmentGLGUID], TM1.[AppointmentInvoiced], T3.[FriendlyClientID], T3.[PreferredName], TM1.[AppointmentItemGUID] AS AppointmentItemGUID, T3.[LastName], T3.[FirstName] FROM (([Appointments] TM1 LEFT JOIN [Items] T2 ON T2.[ItemGUID] = TM1.[AppointmentItemGUID]) INNER JOIN [Client] T3 ON T3.[ClientGUID] = TM1.[ClientGUID]) WHERE TM1.[AppointmentGUID] IN ( SELECT TOP " + maxRows.ToString() + " TM1.[AppointmentGUID]  FROM (([Appointments] TM1 LEFT JOIN [Items] T2 ON T2.[ItemGUID] = TM1.[AppointmentItemGUID]) INNER JOIN [Client] T3 ON T3.[ClientGUID] = TM1.[ClientGUID])" + Me.m_WhereString + "" + Me.sWhereSep + "TM1.[AppointmentGUID] NOT IN ( SELECT TOP " + startRow.ToString() + " TM1.[AppointmentGUID]  FROM (([Appointments] TM1 LEFT JOIN [Items] T2 ON T2.[ItemGUID] = TM1.[AppointmentItemGUID]) INNER JOIN [Client] T3 ON T3.[ClientGUID] = TM1.[ClientGUID])" + Me.m_WhereString + "" + Me.orderString + ")" + Me.orderString + ")" + Me.orderString + ""

            End If
        Else
            Me.scmdbuf = "SELECT TM1.[AppointmentGUID], TM1.[ClientGUID], TM1.[AppointmentDate], T2.[ItemDescription], TM1.[AppointmentGLGUID], TM1.[AppointmentInvoiced], T3.[FriendlyClientID], T3.[PreferredName], TM1.[AppointmentItemGUID] AS AppointmentItemGUID, T3.[LastName], T3.[FirstName] FROM (([Appointments] TM1 LEFT JOIN [Items] T2 ON T2.[ItemGUID] = TM1.[AppointmentItemGUID]) INNER JOIN [Client] T3 ON T3.[ClientGUID] = TM1.[ClientGUID])" + Me.m_WhereString + "" + Me.orderString + " "

        End If
        Me.cmAppointmentsSelect2 = Me.connDefault.GetCommand(Me.scmdbuf, False)

        Me.cmAppointmentsSelect2.ErrorMask = Me.cmAppointmentsSelect2.ErrorMask Or Deklarit.Data.ErrorMask.RecordNotFound
        Me.AppointmentsSelect2 = cmAppointmentsSelect2.FetchData()
        Dim iIterations As Integer = 0
        ' iIterations counts rows added, not rows read; maxRows -1 never equals it, so in that
        ' case every fetched row is read.
        While (Me.cmAppointmentsSelect2.HasMoreRows AndAlso (iIterations <> maxRows))

            Me.m_AppointmentGUID = Me.dsDefault.Db.GetGuidNE(Me.AppointmentsSelect2, 0, Me.m__AppointmentGUIDIsNull)
            Me.m_ClientGUID = Me.dsDefault.Db.GetGuidNE(Me.AppointmentsSelect2, 1, Me.m__ClientGUIDIsNull)
            Me.m_AppointmentDate = Me.dsDefault.Db.GetDateTime(Me.AppointmentsSelect2, 2, Me.m__AppointmentDateIsNull)
            Me.m_ItemDescription = Me.dsDefault.Db.GetStringNE(Me.AppointmentsSelect2, 3, Me.m__ItemDescriptionIsNull)
            Me.m_AppointmentGLGUID = Me.dsDefault.Db.GetGuidNE(Me.AppointmentsSelect2, 4, Me.m__AppointmentGLGUIDIsNull)
            Me.m_AppointmentInvoiced = Me.dsDefault.Db.GetBoolean(Me.AppointmentsSelect2, 5, Me.m__AppointmentInvoicedIsNull)
            Me.m_FriendlyClientID = Me.dsDefault.Db.GetString(Me.AppointmentsSelect2, 6, Me.m__FriendlyClientIDIsNull)
            Me.m_PreferredName = Me.dsDefault.Db.GetString(Me.AppointmentsSelect2, 7, Me.m__PreferredNameIsNull)
            Me.m_AppointmentItemGUID = Me.dsDefault.Db.GetGuid(Me.AppointmentsSelect2, 8, Me.m__AppointmentItemGUIDIsNull)
            ' Trailing spaces are trimmed from both name parts before they are joined into the
            ' combined names.
            Me.m_LastName = Me.dsDefault.Db.GetString(Me.AppointmentsSelect2, 9, Me.m__LastNameIsNull).TrimEnd(" ")
            Me.m_FirstName = Me.dsDefault.Db.GetString(Me.AppointmentsSelect2, 10, Me.m__FirstNameIsNull).TrimEnd(" ")

            Me.m_ItemDescription = Me.dsDefault.Db.GetStringNE(Me.AppointmentsSelect2, 3, Me.m__ItemDescriptionIsNull)
            Me.m_FriendlyClientID = Me.dsDefault.Db.GetString(Me.AppointmentsSelect2, 6, Me.m__FriendlyClientIDIsNull)
            Me.m_PreferredName = Me.dsDefault.Db.GetString(Me.AppointmentsSelect2, 7, Me.m__PreferredNameIsNull)
            Me.m_LastName = Me.dsDefault.Db.GetString(Me.AppointmentsSelect2, 9, Me.m__LastNameIsNull).TrimEnd(" ")
            Me.m_FirstName = Me.dsDefault.Db.GetString(Me.AppointmentsSelect2, 10, Me.m__FirstNameIsNull).TrimEnd(" ")

            ' Only rows dated before today are added. A row dated earlier today passes the SQL
            ' GETDATE() test but is skipped here and does not count toward the page.
            If m_AppointmentDate < System.DateTime.Today Then

                Me.m_ClientLastFirstName = ""
                Me.m_ClientFirstLastName = ""
                ' Each combined name is set only when both name parts are non-null; otherwise it
                ' stays the empty string set above.
                If Not Me.m__LastNameIsNull AndAlso Not Me.m__FirstNameIsNull Then
                    Me.m_ClientLastFirstName = Me.m_LastName + ", " + Me.m_FirstName
                End If
                If Not Me.m__FirstNameIsNull AndAlso Not Me.m__LastNameIsNull Then
                    Me.m_ClientFirstLastName = Me.m_FirstName + " " + Me.m_LastName
                End If

                ' A fresh row is created for each added record, so earlier rows already in the
                ' table are not overwritten.
                Me.rowAppointments = Me.dpAppointmentsNotInvoicedSet.Appointments.NewAppointmentsRow()

                ' A null flag from the reader makes the column DBNull instead of the field's reset
                ' value, such as Guid.Empty.
                Me.rowAppointments.Item("AppointmentGUID") = IIf(Me.m__AppointmentGUIDIsNull, System.Convert.DBNull, Me.m_AppointmentGUID)
                Me.rowAppointments.Item("ClientGUID") = IIf(Me.m__ClientGUIDIsNull, System.Convert.DBNull, Me.m_ClientGUID)

                Me.rowAppointments.ClientFirstLastName = CStr(Me.m_ClientFirstLastName)
                Me.rowAppointments.ClientLastFirstName = CStr(Me.m_ClientLastFirstName)

                Me.rowAppointments.Item("AppointmentDate") = IIf(Me.m__AppointmentDateIsNull, System.Convert.DBNull, Me.m_AppointmentDate)
                Me.rowAppointments.Item("ItemDescription") = IIf(Me.m__ItemDescriptionIsNull, System.Convert.DBNull, Me.m_ItemDescription)
                Me.rowAppointments.Item("AppointmentGLGUID") = IIf(Me.m__AppointmentGLGUIDIsNull, System.Convert.DBNull, Me.m_AppointmentGLGUID)
                Me.rowAppointments.Item("AppointmentInvoiced") = IIf(Me.m__AppointmentInvoicedIsNull, System.Convert.DBNull, Me.m_AppointmentInvoiced)
                Me.rowAppointments.Item("FriendlyClientID") = IIf(Me.m__FriendlyClientIDIsNull, System.Convert.DBNull, Me.m_FriendlyClientID)
                Me.rowAppointments.Item("PreferredName") = IIf(Me.m__PreferredNameIsNull, System.Convert.DBNull, Me.m_PreferredName)


                Me.AddRowAppointments()
                iIterations = iIterations + 1

            End If
            ' The next read result drives the loop, so the reader moves forward whether or not the
            ' current row was added.
            Me.cmAppointmentsSelect2.HasMoreRows = Me.AppointmentsSelect2.Read()
        End While
        Me.AppointmentsSelect2.Close()
        Cleanup()

    End Sub

    Protected Sub Cleanup()
        ' Disposes the data store created in the constructor; every fill and count path calls this
        ' on the way out.
        Me.dsDefault.Dispose()
    End Sub


    Private Sub AddRowAppointments()
        ' AcceptChanges marks the new row Unchanged, so the dataset holds no pending inserts for
        ' these rows.
        Me.dpAppointmentsNotInvoicedSet.Appointments.AddAppointmentsRow(Me.rowAppointments)
        Me.rowAppointments.AcceptChanges()
    End Sub


    Public Property Filter() As String Implements IdpAppointmentsNotInvoicedDataAdapter.Filter
        Get
            Filter = Me.filterCondition
        End Get
        Set(ByVal Value As String)
            Me.filterCondition = Value
            ' The translation happens once here, and the queries only read filterString.
            Me.filterString = Deklarit.Data.QueryHelper.AddFilterString(Me.filterCondition)
        End Set
    End Property


    Private Sub Init_order_Appointments()

        Me.Order = New System.Collections.ArrayList()

    End Sub

    ''' <summary>
    ''' Entry n is the column for Attribute value n, and both run in the same order from
    ''' AppointmentGUID to PreferredName. A new enum member needs its column at the same position.
    ''' </summary>
    Private Shared attributeNames As String() = _
             {"TM1.[AppointmentGUID]", "TM1.[ClientGUID]", "TM1.[AppointmentDate]", "T2.[ItemDescription]", "TM1.[AppointmentGLGUID]", "TM1.[AppointmentInvoiced]", "T3.[FriendlyClientID]", "T3.[PreferredName]"}


    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String

        ' A value outside the eight enum members indexes past the array and throws.
        GetAttributeName = dpAppointmentsNotInvoicedDataAdapter.attributeNames(attribute)

    End Function


    ''' <summary>
    ''' Members carry no explicit values, so they number from 0 in declaration order, matching
    ''' positions in attributeNames.
    ''' </summary>
    Enum Attribute

        AppointmentGUID

        ClientGUID

        AppointmentDate

        ItemDescription

        AppointmentGLGUID

        AppointmentInvoiced

        FriendlyClientID

        PreferredName


    End Enum


    Private Sub Initialize()

        ' Resets all per-query state; Fill and FillPage call it first, while GetRecordCount does
        ' not.
        Me.resourceManager = Deklarit.Utils.ResourceManager.Instance
        Me.resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)

        Me.scmdbuf = ""
        Me.m_WhereString = ""

        Me.m_RecordCount = 0
        Me.sWhereSep = ""
        Me.m_TopRowCount = 0

        ' Every null flag is cleared and every value is returned to its empty default before rows
        ' are read.
        Me.m__AppointmentGUIDIsNull = False
        Me.m_AppointmentGUID = System.Guid.Empty

        Me.m__ClientGUIDIsNull = False
        Me.m_ClientGUID = System.Guid.Empty

        Me.m__AppointmentDateIsNull = False
        Me.m_AppointmentDate = System.DateTime.MinValue

        Me.m__ItemDescriptionIsNull = False
        Me.m_ItemDescription = ""

        Me.m__AppointmentGLGUIDIsNull = False
        Me.m_AppointmentGLGUID = System.Guid.Empty

        Me.m__AppointmentInvoicedIsNull = False
        Me.m_AppointmentInvoiced = False

        Me.m__FriendlyClientIDIsNull = False
        Me.m_FriendlyClientID = ""

        Me.m__PreferredNameIsNull = False
        Me.m_PreferredName = ""

        Me.m__AppointmentItemGUIDIsNull = False
        Me.m_AppointmentItemGUID = System.Guid.Empty

        Me.m__LastNameIsNull = False
        Me.m_LastName = ""

        Me.m__FirstNameIsNull = False
        Me.m_FirstName = ""


        Me.m_ClientLastFirstName = ""
        Me.m_ClientFirstLastName = ""

        If Me.Transaction Is Nothing Then
            ' Takes whatever object is stored in the thread's named transaction slot, which is
            ' Nothing if none was stored.
            Me.Transaction = Threading.Thread.GetData(Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
        End If

    End Sub

    Public Class OrderAttribute

        Public OrderAttributeName As Attribute

        Public OrderAttributeAscending As Boolean

        Public OrderAttributeString As String

        Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)

            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            ' The column expression is fixed when the OrderAttribute is created, through the
            ' shared attributeNames table.
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)

        End Sub

        Sub New(ByVal orderAttributeName As Attribute)

            Me.OrderAttributeName = orderAttributeName
            ' The one-argument form always sorts ascending.
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)

        End Sub

    End Class


End Class


End Namespace
