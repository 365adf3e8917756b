' Reads consultation data from SQL Server through a DataStore, building the SELECT text at run
' time. The reader class returns a live IDataReader over saleable consultation-type items joined
' to their account, and the caller must release it through Close or Dispose. The adapter class
' fills the Consultation table of a dpDASSDataSet for one client GUID, either in full or one page
' at a time, and can count the matching rows first. Both classes place an optional Filter string
' and an ORDER BY clause, built from their Order list, into the SQL. Each Attribute enum value is
' turned into a column name by its position in a shared name array.
Imports System
Imports System.Collections
Imports System.Reflection
Imports System.Runtime.Remoting.Messaging
Imports System.Threading

Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient

Imports Deklarit.Data
Imports vellaLix.MPBF

Namespace MPBF.SQL
''' <summary>
''' Holds one open query at a time. Open builds a fresh DataStore, connection and command. The
''' reader it returns stays valid until Dispose closes the reader, then the connection, then the
''' store.
''' </summary>
Public Class dpConsultationItemsDataReader
    Implements IDisposable

    ''' <summary>
    ''' filterCondition keeps the caller's raw text for the Filter getter. filterString is what
    ''' QueryHelper.AddFilterString made of it, and it is the text that actually goes into the WHERE
    ''' clause.
    ''' </summary>
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String

    Private orderString As String
    Private reverseOrderString As String

    Private orderArray As ArrayList

    Private scmdbuf As String
    Private m_WhereString As String

    Private m_Disposed As Boolean

    ''' <summary>
    ''' Created anew by init_reader on each Open, so each query has its own store; Cleanup disposes
    ''' it.
    ''' </summary>
    Dim dsDefault As DataStore
    Dim connDefault As ReadWriteConnection
    Dim cmItemsSelect3 As ReadWriteCommand
    Dim ItemsSelect3 As IDataReader

    ''' <summary>
    ''' Indexed by the Attribute enum value, so these names must stay in the same order as the enum
    ''' members. A new column has to be added at the same position in both.
    ''' </summary>
    Private Shared attributeNames() As String = { _
                                            "TM1.[ItemGUID]",  _
                                            "TM1.[ItemCode]",  _
                                            "TM1.[ItemDescription]",  _
                                            "TM1.[DefaultConsultationDuration]",  _
                                            "T2.[AccountName]",  _
                                            "TM1.[ConsultationTypeColour]",  _
                                            "T2.[AccountColour]"  _
                                         }

    Public Enum Attribute
        ItemGUID
        ItemCode
        ItemDescription
        DefaultConsultationDuration
        AccountName
        ConsultationTypeColour
        AccountColour
    End Enum

    ''' <summary>
    ''' One ORDER BY term. Its column text is looked up once, at construction, from attributeNames.
    ''' For example, New OrderAttribute(Attribute.AccountName, False) stores T2.[AccountName] with a
    ''' descending flag.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = attributeNames(OrderAttributeName)
        End Sub

        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(OrderAttributeName)
        End Sub
    End Class

    ''' <summary>
    ''' Order starts as an empty list, so both order strings are empty. Open issues no ORDER BY
    ''' unless the caller fills Order first.
    ''' </summary>
    Public Sub New()
        Init_order_Items()
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)
    End Sub

    ''' <summary>
    ''' Runs at the start of every Open. A store left from an earlier Open is disposed first;
    ''' Dispose does nothing if it already ran. The order strings are rebuilt from the current
    ''' Order, so later edits to Order take effect. m_Disposed is cleared so the next Dispose
    ''' releases the new resources.
    ''' </summary>
    Private Sub init_reader()
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)
        dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
    End Sub
    Public Function Open() As IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection()

        ' filterString goes verbatim between WHERE and the fixed conditions. An unset filter is
        ' Nothing, which string concatenation treats as empty, so the clause is then just the two
        ' fixed conditions.
        m_WhereString = " WHERE " + filterString + "  TM1.[IsConsultationType] = 1 and TM1.[IsSaleable] = 1"
        ' The select list begins with the seven attributeNames columns in enum order, so reader
        ' ordinals 0 to 6 match Attribute values; AccountGUID, IsSaleable and IsConsultationType
        ' follow at 7 to 9. The LEFT JOIN keeps items with no matching account, and their account
        ' columns come back as DBNull.
        scmdbuf = "SELECT TM1.[ItemGUID], TM1.[ItemCode], TM1.[ItemDescription], TM1.[DefaultConsultationDuration], T2.[AccountName], TM1.[ConsultationTypeColour], T2.[AccountColour], TM1.[AccountGUID], TM1.[IsSaleable], TM1.[IsConsultationType] FROM ([Items] TM1 LEFT JOIN [Account] T2 ON T2.[AccountGUID] = TM1.[AccountGUID])" & m_WhereString & " " & orderString & "  "
        cmItemsSelect3 = connDefault.GetCommand(scmdbuf, False)
        cmItemsSelect3.ErrorMask = cmItemsSelect3.ErrorMask Or ErrorMask.RecordNotFound
        ' CloseConnection makes closing the returned reader close its connection too. The caller
        ' still owns this object and should call Close or Dispose so the DataStore is released.
        ItemsSelect3 = cmItemsSelect3.ExecuteReader(CommandBehavior.CloseConnection)
        Return ItemsSelect3
    End Function

    ''' <summary>
    ''' m_Disposed makes repeated calls do nothing. The nested Finally blocks still close the
    ''' connection and dispose the store if closing the reader throws.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not m_Disposed Then
            m_Disposed = True
            Try
                If ItemsSelect3 IsNot Nothing Then ItemsSelect3.Close()
            Finally
                Try
                    If connDefault IsNot Nothing Then connDefault.Close()
                Finally
                    Cleanup()
                End Try
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same as Dispose, so the object can be closed like a reader.
    ''' </summary>
    Public Sub Close()
        Me.Dispose()
    End Sub

    Public Property Order() As ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property

    ''' <summary>
    ''' Builds an ORDER BY clause from OrderAttribute items. A term gets no suffix when its own
    ''' ascending flag equals AscendingOrder and gets DESC otherwise, so passing False flips every
    ''' term. Example: AccountName ascending and ItemCode descending give " ORDER BY
    ''' T2.[AccountName],  TM1.[ItemCode] DESC" for True, and " ORDER BY  T2.[AccountName] DESC,
    ''' TM1.[ItemCode]" for False. An empty list gives an empty string.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim orderString As String = ""
        Dim separator As String = ""
        Dim orderAttr As OrderAttribute

        If (ListOrder.Count > 0) Then
            separator = " ORDER BY "
        End If

        For Each orderAttr In ListOrder
            If (orderAttr.OrderAttributeAscending = AscendingOrder) Then
                orderString = orderString + separator + " " + orderAttr.OrderAttributeString
            Else
                orderString = orderString + separator + " " + orderAttr.OrderAttributeString + " DESC"
            End If
            separator = ", "
        Next orderAttr

        Return orderString
    End Function

    ''' <summary>
    ''' Setting Filter stores the raw text and its converted form together. Open reads the converted
    ''' form when it builds the query, so set Filter before calling Open.
    ''' </summary>
    Public Property Filter() As String
        Set(ByVal Value As String)
            filterCondition = Value
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
        Get
            Return filterCondition
        End Get
    End Property

    Private Sub Init_order_Items()
        Me.Order = New ArrayList()

    End Sub

    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function

    ''' <summary>
    ''' Disposes only the store; Dispose closes the reader and the connection before this runs.
    ''' </summary>
    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub
    ''' <summary>
    ''' Clears the SQL text of the previous query; init_reader calls it before creating the new
    ''' store.
    ''' </summary>
    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
        m_WhereString = ""
    End Sub

End Class

''' <summary>
''' Fills the Consultation table for one client. Each public fill runs Initialize and takes a
''' connection from the shared DataStore under the current transaction. It records the client GUID
''' both in fillDataParameters and in AV8ClientG and rebuilds the order strings. executePrivate then
''' runs the SELECT and copies the rows, and Cleanup disposes the DataStore afterwards.
''' </summary>
Public Class dpDASSDataAdapter
    Implements IDataAdapter
    Implements IdpDASSDataAdapter

    Dim dpDASSSet As dpDASSDataSet
    Dim daCurrentTransaction As IDbTransaction

    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String

    Private orderString As String
    Private reverseOrderString As String

    Private orderArray As ArrayList
    ''' <summary>
    ''' Holds the single ClientGUID parameter. The overloads that take no client read it back from
    ''' here, so it is how a client set by an earlier call is remembered.
    ''' </summary>
    Private fillDataParameters() As DbParameter

    Dim rowConsultation As dpDASSDataSet.ConsultationRow

    ''' <summary>
    ''' Result of the most recent COUNT query.
    ''' </summary>
    Dim m_RecordCount As Integer

    ''' <summary>
    ''' Number of rows the requested page can still supply; it is only tested for zero, to skip the
    ''' paged query.
    ''' </summary>
    Dim m_TopRowCount As Integer

    ''' <summary>
    ''' Per-row buffers: executePrivate reads each column into one of these together with its IsNull
    ''' flag, then writes either DBNull or the value into the new row.
    ''' </summary>
    Dim m_CNumeric61 As Decimal
    Dim m_CNumeric62 As Decimal
    Dim m_CNumeric63 As Decimal
    Dim m_CNumeric64 As Decimal
    Dim m_CNumeric65 As Decimal
    Dim m_CNumeric66 As Decimal

    Dim scmdbuf As String
    Dim m_WhereString As String
    Dim sWhereSep As String

    Dim m_AppointmentDate As Date
    Dim m__ClientGUIDIsNull As Boolean
    Dim m__AppointmentDateIsNull As Boolean
    Dim m__CNumeric61IsNull As Boolean
    Dim m__CNumeric62IsNull As Boolean
    Dim m__CNumeric63IsNull As Boolean
    Dim m__CNumeric64IsNull As Boolean
    Dim m__CNumeric65IsNull As Boolean
    Dim m__CNumeric66IsNull As Boolean
    Dim m__AppointmentGUIDIsNull As Boolean

    Dim AV8ClientG As Guid

    Dim m_ClientGUID As Guid
    Dim m_AppointmentGUID As Guid


    ''' <summary>
    ''' Created once in the constructor and shared by every fill and count call; Cleanup disposes it
    ''' at the end of each call.
    ''' </summary>
    Dim dsDefault As DataStore
    Dim resourceManager As System.Resources.ResourceManager
    Dim resourceManagerTables As System.Resources.ResourceManager
    Dim connDefault As ReadWriteConnection
    Dim cmConsultationSelect1 As ReadWriteCommand
    Dim ConsultationSelect1 As IDataReader

    Dim cmConsultationSelect2 As ReadWriteCommand
    Dim ConsultationSelect2 As IDataReader

    ''' <summary>
    ''' Same positional rule as the reader's array: each name's index equals its Attribute value.
    ''' </summary>
    Private Shared attributeNames() As String = { _
                                            "T2.[ClientGUID]",  _
                                            "T2.[AppointmentDate]",  _
                                            "TM1.[CNumeric61]",  _
                                            "TM1.[CNumeric62]",  _
                                            "TM1.[CNumeric63]",  _
                                            "TM1.[CNumeric64]",  _
                                            "TM1.[CNumeric65]",  _
                                            "TM1.[CNumeric66]"  _
                                         }

    Public Enum Attribute
        ClientGUID
        AppointmentDate
        CNumeric61
        CNumeric62
        CNumeric63
        CNumeric64
        CNumeric65
        CNumeric66
    End Enum

    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = attributeNames(OrderAttributeName)
        End Sub

        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(OrderAttributeName)
        End Sub
    End Class

    ''' <summary>
    ''' Order starts empty, so no ORDER BY is produced until the caller adds OrderAttribute items.
    ''' </summary>
    Public Sub New()
        dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        Init_order_Consultation()
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)
    End Sub

    ''' <summary>
    ''' When this is left as Nothing, Initialize takes the transaction stored in the thread's named
    ''' data slot, if there is one, before each fill.
    ''' </summary>
    Public Property Transaction() As IDbTransaction Implements IdpDASSDataAdapter.Transaction
        Set(ByVal Value As IDbTransaction)
            daCurrentTransaction = Value
        End Set
        Get
            Return daCurrentTransaction
        End Get
    End Property

    Public Property Order() As ArrayList Implements IdpDASSDataAdapter.Order
        Get
            Return orderArray
        End Get
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property

    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim orderString As String = ""
        Dim separator As String = ""
        Dim orderAttr As OrderAttribute

        If (ListOrder.Count > 0) Then
            separator = " ORDER BY "
        End If

        For Each orderAttr In ListOrder
            If (orderAttr.OrderAttributeAscending = AscendingOrder) Then
                orderString = orderString + separator + " " + orderAttr.OrderAttributeString
            Else
                orderString = orderString + separator + " " + orderAttr.OrderAttributeString + " DESC"
            End If
            separator = ", "
        Next orderAttr

        Return orderString
    End Function

    ''' <summary>
    ''' Fixed at Passthrough, and the setter ignores its value, because rows are written straight
    ''' into the typed table by column name.
    ''' </summary>
    Public Property MissingMappingAction() As MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As MissingMappingAction)
        End Set
    End Property

    ''' <summary>
    ''' Always Ignore; the setter discards its value.
    ''' </summary>
    Public Property MissingSchemaAction() As MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As MissingSchemaAction)
        End Set
    End Property

    ''' <summary>
    ''' Returns a new empty collection on each access, so mappings a caller adds are not kept.
    ''' </summary>
    Public ReadOnly Property TableMappings() As ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            Return New DataTableMappingCollection
        End Get
    End Property

    ''' <summary>
    ''' Adds no schema; it returns the tables already in the DataSet, copied into an array of the
    ''' same length. An empty DataSet gives an empty array, because the upper bound is Count - 1 =
    ''' -1.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
        Dim tables(dataSet.Tables.Count - 1) As DataTable
        dataSet.Tables.CopyTo(tables, 0)
        Return tables
    End Function

    ''' <summary>
    ''' The adapter is read-only, so any attempt to update throws.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Update
        Throw New InvalidOperationException
    End Function

    ''' <summary>
    ''' Creates the single ClientGUID parameter once, through the SqlClient provider factory. Later
    ''' calls return the same array, so a value set through it carries over to later fills.
    ''' </summary>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        If (fillDataParameters Is Nothing) Then
            Dim factory As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
            Dim param0 As DbParameter = factory.CreateParameter()
            param0.ParameterName = "ClientGUID"
            param0.DbType = DbType.Guid
            fillDataParameters = New DbParameter() { param0 }
        End If

        Return fillDataParameters
    End Function

    ''' <summary>
    ''' Makes sure the parameter array exists, then stores the client so the Fill overloads that
    ''' take no client can reuse it.
    ''' </summary>
    Private Sub SetFillParameters(ByVal clientGUID As Guid)
        If (fillDataParameters Is Nothing) Then
            GetFillParameters()
        End If
        fillDataParameters(0).Value = clientGUID
    End Sub

    ''' <summary>
    ''' Full fill for one client. executePrivate(0, -1) takes the unpaged branch and reads every
    ''' row, because the loop counter never equals -1. The Finally runs Cleanup even if the query
    ''' fails. The return value is always 0, not the row count.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As dpDASSDataSet, ByVal clientGUID As Guid) As Integer Implements IdpDASSDataAdapter.Fill
        Initialize()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            dpDASSSet = dataSet
            SetFillParameters(clientGUID)
            AV8ClientG = clientGUID

            orderString = GetOrderString(Me.Order, True)
            reverseOrderString = GetOrderString(Me.Order, False)



            executePrivate(0, -1)
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Same steps as Fill, but passes the page bounds through: startRow is a zero-based number of
    ''' rows to skip and maxRows is the page size.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As dpDASSDataSet, ByVal clientGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpDASSDataAdapter.FillPage
        Initialize()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            dpDASSSet = dataSet
            SetFillParameters(clientGUID)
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
    ''' Counts the client's matching rows with the current Filter applied. It does not run
    ''' Initialize, and the store is disposed afterwards.
    ''' </summary>
    Public Overridable Function GetRecordCount(ByVal clientGUID As Guid) As Integer Implements IdpDASSDataAdapter.GetRecordCount
        Try
            SetFillParameters(clientGUID)

            GetRecordCount = GetInternalRecordCount(clientGUID)

        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Shared by GetRecordCount and the paging branch of executePrivate. It takes a connection and
    ''' runs SELECT COUNT(*) over the same join and WHERE text as the data query. The result is
    ''' stored in m_RecordCount, and a DBNull result is read as 0.
    ''' </summary>
    Private Function GetInternalRecordCount(ByVal clientGUID As Guid) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        Dim sWhere As String
        sWhere = " WHERE " + filterString + "  T2.[ClientGUID] = @ClientGUID"
        scmdbuf = "SELECT COUNT(*) FROM ([Consultation] TM1 INNER JOIN [Appointments] T2 ON T2.[AppointmentGUID] = TM1.[AppointmentGUID])" + sWhere & "  "
        cmConsultationSelect1 = connDefault.GetCommand(scmdbuf, False)
        ' The parameter is added only when the command has none, so SetParameter with ordinal 0
        ' binds @ClientGUID.
        If (cmConsultationSelect1.IDbCommand.Parameters.Count = 0) Then
            cmConsultationSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
        End If
        cmConsultationSelect1.SetParameter(0, clientGUID)
        cmConsultationSelect1.ErrorMask = cmConsultationSelect1.ErrorMask Or ErrorMask.RecordNotFound
        ConsultationSelect1 = cmConsultationSelect1.FetchData()
        If (ConsultationSelect1.IsDBNull(0)) Then
            m_RecordCount = 0
        Else
            m_RecordCount = ConsultationSelect1.GetInt32(0)
        End If
        ' The reader is closed as soon as the single value has been read.
        ConsultationSelect1.Close()
        Return m_RecordCount
    End Function

    ''' <summary>
    ''' A typed dpDASSDataSet is filled directly. Any other DataSet gets a temporary typed set,
    ''' which is filled and then merged into it. Both paths go through Fill(dpDASSDataSet), which
    ''' needs a client already stored in fillDataParameters.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IdpDASSDataAdapter.Fill
        dpDASSSet = TryCast(dataSet, dpDASSDataSet)
        If (Not dpDASSSet Is Nothing) Then
            Return Fill(dpDASSSet)
        Else
            dpDASSSet = New dpDASSDataSet()
            Fill(dpDASSSet)
            dataSet.Merge(dpDASSSet)
        End If

        Return 0
    End Function

    ''' <summary>
    ''' Same typed-or-merge dispatch as Fill(DataSet), applied to one page.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpDASSDataAdapter.FillPage
        dpDASSSet = TryCast(dataSet, dpDASSDataSet)
        If (Not dpDASSSet Is Nothing) Then
            Return FillPage(dpDASSSet, startRow, maxRows)
        Else
            dpDASSSet = New dpDASSDataSet()
            FillPage(dpDASSSet, startRow, maxRows)
            dataSet.Merge(dpDASSSet)
        End If

        Return 0
    End Function

    ''' <summary>
    ''' Reuses the stored client by rebuilding a Guid from the text of the parameter value. If the
    ''' parameter array does not exist yet it throws ArgumentException, so an earlier fill, count or
    ''' GetFillParameters call must have set a client.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As dpDASSDataSet) As Integer Implements IdpDASSDataAdapter.Fill
        If (Not fillDataParameters Is Nothing) Then
            Fill(dataSet, New Guid(fillDataParameters(0).Value.ToString()))
        Else
            Throw New ArgumentException
        End If

        Return 0
    End Function

    ''' <summary>
    ''' Paged counterpart, with the same requirement on fillDataParameters.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As dpDASSDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpDASSDataAdapter.FillPage
        If (Not fillDataParameters Is Nothing) Then
            FillPage(dataSet, New Guid(fillDataParameters(0).Value.ToString()), startRow, maxRows)
        Else
            Throw New ArgumentException
        End If

        Return 0
    End Function


''' <summary>
''' Builds one of three SELECT forms, runs it and copies the rows into dpDASSSet.Consultation. A
''' negative maxRows means no limit; startRow zero uses TOP; a later page uses nested TOP and NOT IN
''' subqueries. The caller must set connDefault, dpDASSSet, AV8ClientG and orderString beforehand.
''' </summary>
Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)

        ' Every branch filters on @ClientGUID, which is bound to AV8ClientG further down.
        m_WhereString = " WHERE " + filterString + "  T2.[ClientGUID] = @ClientGUID"

        If (maxRows >= 0) Then
            If (startRow = 0) Then
            ' First page: TOP maxRows in the current order, so maxRows 10 returns at most rows 1
            ' to 10.
            scmdbuf = "SELECT TOP " & maxRows.ToString & "  TM1.[ConsultationGUID], T2.[ClientGUID], T2.[AppointmentDate], TM1.[CNumeric61], TM1.[CNumeric62], TM1.[CNumeric63], TM1.[CNumeric64], TM1.[CNumeric65], TM1.[CNumeric66], TM1.[AppointmentGUID] FROM ([Consultation] TM1 INNER JOIN [Appointments] T2 ON T2.[AppointmentGUID] = TM1.[AppointmentGUID])" & m_WhereString & "" & orderString & ""
            Else
                ' m_WhereString always begins with WHERE at this point, so the AND separator is
                ' the one chosen.
                If (m_WhereString.TrimEnd(" "c) = "".TrimEnd(" "c)) Then
                sWhereSep = " WHERE "
            Else
                sWhereSep = " AND "
            End If
                Dim TotalRowCount As Integer
                ' Counts first so that a page past the end can stop before the data query runs.
                TotalRowCount = GetInternalRecordCount(AV8ClientG)

                ' Works out how many rows this page can still hold. With 40 matching rows,
                ' startRow 20 and maxRows 10, the test 40 >= 30 holds and the result is 10. With
                ' 25 rows, 25 >= 30 fails and 25 >= 20 holds, giving 5. With startRow 30 both
                ' tests fail and the result is 0.
                m_TopRowCount = CInt(IIf(TotalRowCount >= startRow + maxRows, maxRows, IIf(TotalRowCount >= startRow, TotalRowCount - startRow, 0)))


            ' A page past the end returns here before any query runs or any row is added; the
            ' caller's Finally still runs Cleanup.
            If (m_TopRowCount = 0) Then
                Exit Sub
            End If
            ' Skips startRow rows by excluding the first startRow ConsultationGUIDs in the current
            ' order, takes the next maxRows GUIDs, then orders the outer result again. For
            ' example, startRow 20 and maxRows 10 select rows 21 to 30 of the ordered set.
            scmdbuf = "SELECT TM1.[ConsultationGUID], T2.[ClientGUID], T2.[AppointmentDate], TM1.[CNumeric61], TM1.[CNumeric62], TM1.[CNumeric63], TM1.[CNumeric64], TM1.[CNumeric65], TM1.[CNumeric66], TM1.[AppointmentGUID] FROM ([Consultation] TM1 INNER JOIN [Appointments] T2 ON T2.[AppointmentGUID] = TM1.[AppointmentGUID]) WHERE TM1.[ConsultationGUID] IN ( SELECT TOP " & maxRows.ToString & " TM1.[ConsultationGUID]  FROM ([Consultation] TM1 INNER JOIN [Appointments] T2 ON T2.[AppointmentGUID] = TM1.[AppointmentGUID])" & m_WhereString & "" & sWhereSep & "TM1.[ConsultationGUID] NOT IN ( SELECT TOP " & startRow.ToString & " TM1.[ConsultationGUID]  FROM ([Consultation] TM1 INNER JOIN [Appointments] T2 ON T2.[AppointmentGUID] = TM1.[AppointmentGUID])" & m_WhereString & "" & orderString & ")" & orderString & ")" & orderString & ""

            End If
        Else
        ' Unpaged: every matching row, in the current order.
        scmdbuf = "SELECT TM1.[ConsultationGUID], T2.[ClientGUID], T2.[AppointmentDate], TM1.[CNumeric61], TM1.[CNumeric62], TM1.[CNumeric63], TM1.[CNumeric64], TM1.[CNumeric65], TM1.[CNumeric66], TM1.[AppointmentGUID] FROM ([Consultation] TM1 INNER JOIN [Appointments] T2 ON T2.[AppointmentGUID] = TM1.[AppointmentGUID])" & m_WhereString & "" + orderString + " " + ""
        End If
        cmConsultationSelect2 = connDefault.GetCommand(scmdbuf, False)


        ' Added only when missing, so ordinal 0 used by SetParameter below is @ClientGUID.
        If (cmConsultationSelect2.IDbCommand.Parameters.Count = 0) Then
            cmConsultationSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
        End If
        cmConsultationSelect2.SetParameter(0, AV8ClientG)
        cmConsultationSelect2.ErrorMask = cmConsultationSelect2.ErrorMask Or ErrorMask.RecordNotFound
        ConsultationSelect2 = cmConsultationSelect2.FetchData()

        Dim count As Integer = 0
        ' The loop reads the current row before calling Read, so it depends on FetchData having
        ' positioned the reader and set HasMoreRows. The count check stops at maxRows; with
        ' maxRows -1 it never matches, so all rows are read.
        While (cmConsultationSelect2.HasMoreRows AndAlso count <> maxRows)


        ' Ordinals follow the select list: 1 is ClientGUID, 2 AppointmentDate, 3 to 8 the CNumeric
        ' columns, 9 AppointmentGUID.
        m_ClientGUID = dsDefault.Db.GetGuidNE(ConsultationSelect2, 1, m__ClientGUIDIsNull)
        m_AppointmentDate = dsDefault.Db.GetDateTime(ConsultationSelect2, 2, m__AppointmentDateIsNull)
        m_CNumeric61 = dsDefault.Db.GetDecimalNE(ConsultationSelect2, 3, m__CNumeric61IsNull)
        m_CNumeric62 = dsDefault.Db.GetDecimalNE(ConsultationSelect2, 4, m__CNumeric62IsNull)
        m_CNumeric63 = dsDefault.Db.GetDecimalNE(ConsultationSelect2, 5, m__CNumeric63IsNull)
        m_CNumeric64 = dsDefault.Db.GetDecimalNE(ConsultationSelect2, 6, m__CNumeric64IsNull)
        m_CNumeric65 = dsDefault.Db.GetDecimalNE(ConsultationSelect2, 7, m__CNumeric65IsNull)
        m_CNumeric66 = dsDefault.Db.GetDecimalNE(ConsultationSelect2, 8, m__CNumeric66IsNull)
        m_AppointmentGUID = dsDefault.Db.GetGuidNE(ConsultationSelect2, 9, m__AppointmentGUIDIsNull)
        m_ClientGUID = dsDefault.Db.GetGuidNE(ConsultationSelect2, 1, m__ClientGUIDIsNull)
        m_AppointmentDate = dsDefault.Db.GetDateTime(ConsultationSelect2, 2, m__AppointmentDateIsNull)
        ' A new row is created for each record and filled by column name.
        rowConsultation = dpDASSSet.Consultation.NewConsultationRow()

        ' IIf turns a NULL column into DBNull, so the typed row stores a database null rather than
        ' the buffer's default value.
        rowConsultation("ClientGUID") = IIf(m__ClientGUIDIsNull, Convert.DBNull, m_ClientGUID)
        rowConsultation("AppointmentDate") = IIf(m__AppointmentDateIsNull, Convert.DBNull, m_AppointmentDate)
        rowConsultation("CNumeric61") = IIf(m__CNumeric61IsNull, Convert.DBNull, m_CNumeric61)
        rowConsultation("CNumeric62") = IIf(m__CNumeric62IsNull, Convert.DBNull, m_CNumeric62)
        rowConsultation("CNumeric63") = IIf(m__CNumeric63IsNull, Convert.DBNull, m_CNumeric63)
        rowConsultation("CNumeric64") = IIf(m__CNumeric64IsNull, Convert.DBNull, m_CNumeric64)
        rowConsultation("CNumeric65") = IIf(m__CNumeric65IsNull, Convert.DBNull, m_CNumeric65)
        rowConsultation("CNumeric66") = IIf(m__CNumeric66IsNull, Convert.DBNull, m_CNumeric66)

        AddRowConsultation()
            count = count + 1
            cmConsultationSelect2.HasMoreRows = ConsultationSelect2.Read()
        End While
        ' The reader and the DataStore are released here, and again by the caller's Finally.
        ConsultationSelect2.Close()
        Cleanup()
    End Sub


    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub
    ''' <summary>
    ''' AcceptChanges marks the row Unchanged, so the filled table does not report these rows as
    ''' pending inserts.
    ''' </summary>
    Private Sub AddRowConsultation()
            dpDASSSet.Consultation.AddConsultationRow(rowConsultation)
        rowConsultation.AcceptChanges()
    End Sub

    ''' <summary>
    ''' The converted filter text is used by both the count query and the data query.
    ''' </summary>
    Public Property Filter() As String Implements IdpDASSDataAdapter.Filter
        Set(ByVal Value As String)
            filterCondition = Value
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
        Get
            Return filterCondition
        End Get
    End Property

    Private Sub Init_order_Consultation()
        Me.Order = New ArrayList()

              End Sub

    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function

    ''' <summary>
    ''' Resets the query text and per-row buffers before a fill, so values from a previous call do
    ''' not carry into it. It clears AV8ClientG until the caller sets it, and adopts the thread's
    ''' stored transaction when none has been assigned.
    ''' </summary>
    Private Sub Initialize()
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", Assembly.GetExecutingAssembly())

        AV8ClientG = Guid.Empty

        scmdbuf = ""
        m_WhereString = ""
    m_RecordCount = 0
    sWhereSep = ""
    m_TopRowCount = 0

    m__ClientGUIDIsNull = False
    m_ClientGUID = Guid.Empty
    m__AppointmentDateIsNull = False
    m_AppointmentDate = DateTime.MinValue
    m__CNumeric61IsNull = False
    m_CNumeric61 = Nothing
    m__CNumeric62IsNull = False
    m_CNumeric62 = Nothing
    m__CNumeric63IsNull = False
    m_CNumeric63 = Nothing
    m__CNumeric64IsNull = False
    m_CNumeric64 = Nothing
    m__CNumeric65IsNull = False
    m_CNumeric65 = Nothing
    m__CNumeric66IsNull = False
    m_CNumeric66 = Nothing
    m__AppointmentGUIDIsNull = False
    m_AppointmentGUID = Guid.Empty
        If (Transaction Is Nothing) Then
            Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If

    End Sub

End Class

End Namespace
