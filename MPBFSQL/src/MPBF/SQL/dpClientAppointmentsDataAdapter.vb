' Fills the Appointments table of a dpClientAppointmentsDataSet with one client's appointments,
' either in full or as a page, and can count the rows that match. Each appointment is joined to
' the client's FriendlyClientID and PreferredName. Fill and FillPage store the client Guid in a
' fill parameter and reset per-call state through Initialize. They then open a connection under
' the current transaction and pass control to executePrivate. executePrivate builds a plain, TOP n
' or ROW_NUMBER-windowed SELECT, binds @ClientGUID, copies each row into the dataset and releases
' the DataStore. The overloads without a Guid reuse the Guid kept in fillDataParameters, and the
' untyped DataSet overloads fill a typed set and merge it into the caller's set.
Option Strict Off

Imports System
Imports System.Collections
Imports System.Data
Imports System.Data.Common
Imports System.Resources
Imports System.Threading
Imports Deklarit.Data
Imports Deklarit.Utils
Imports Microsoft.VisualBasic
Imports System.Reflection
Imports System.Data.SqlTypes
Imports System.Data.SqlClient

Namespace MPBF.SQL
Public Class dpClientAppointmentsDataAdapter
    Implements IDataAdapter
    Implements IdpClientAppointmentsDataAdapter

    Sub New()
        ' Created once per adapter instance and used by every fill and count call on it.
        dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        ' Starts Order with AppointmentStartTime descending, so both order strings are non-empty
        ' from construction on.
        Init_order_Appointments()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub

    Public Enum Attribute
        ClientGUID
        AppointmentGUID
        AppointmentStartTime
        AppointmentCancelled
        AppointmentGLGUID
        FriendlyClientID
        PreferredName
    End Enum

    ''' <summary>
    ''' This transaction is handed to GetReadWriteConnection; when it is left unset, Initialize
    ''' takes one from the thread's named data slot before each fill.
    ''' </summary>
    Public Property Transaction() As IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property



    Private daCurrentTransaction As IDbTransaction
    Private dpClientAppointmentsSet As dpClientAppointmentsDataSet
    Private filterCondition As String
    ''' <summary>
    ''' The setter also stores the QueryHelper result in filterString, which the count and fill
    ''' queries place right after WHERE and before the ClientGUID condition.
    ''' </summary>
    Public Property Filter() As String Implements IdpClientAppointmentsDataAdapter.Filter
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList
    ''' <summary>
    ''' Single-parameter array created on first use; it holds the client Guid from the latest Fill,
    ''' FillPage or GetRecordCount call, and the Guid-less overloads read it back.
    ''' </summary>
    Private fillDataParameters() As DbParameter
    Private rowAppointments As dpClientAppointmentsDataSet.AppointmentsRow
    Private m_RecordCount As Integer
    Private scmdbuf As String
    Private m_WhereString As String
    Private sWhereSep As String
    Private m_AppointmentStartTime As DateTime
    ''' <summary>
    ''' Each IsNull flag is set by the matching reader call in executePrivate and decides whether
    ''' that column is stored as DBNull.
    ''' </summary>
    Private m__ClientGUIDIsNull As Boolean
    Private m__AppointmentGUIDIsNull As Boolean
    Private m__AppointmentStartTimeIsNull As Boolean
    Private m__AppointmentCancelledIsNull As Boolean
    Private m_AppointmentCancelled As Boolean
    Private m__AppointmentGLGUIDIsNull As Boolean
    Private m__FriendlyClientIDIsNull As Boolean
    Private m__PreferredNameIsNull As Boolean
    Private m_FriendlyClientID As String
    Private m_PreferredName As String

    Public Property Order() As ArrayList
        Get
            Return Me.orderArray
        End Get
        Set(ByVal Value As ArrayList)
            Me.orderArray = Value
        End Set
    End Property

    Public Shared Function GetOrderString(ByVal ListOrder as ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim osReturn as String = ""
        Dim sOrderCondition As String = ""
        If  ListOrder.Count > 0 Then
            sOrderCondition = " ORDER BY "
        End If

        Dim oa As OrderAttribute
        For Each oa In ListOrder
            If oa.OrderAttributeAscending = AscendingOrder Then
                osReturn = osReturn & sOrderCondition & " " & oa.OrderAttributeString
            Else
                osReturn = osReturn & sOrderCondition & " " & oa.OrderAttributeString & " DESC"
            End If
            sOrderCondition = ", "
        Next
        Return osReturn
    End Function

    'Start Implementation
    '-----------------------------
    ' IDataAdapter Implementation
    '-----------------------------

  Public Property MissingMappingAction() As MissingMappingAction _
    Implements IDataAdapter.MissingMappingAction
    Get
      ' The getter always returns Passthrough and the setter discards any value;
      ' MissingSchemaAction below behaves the same way with Ignore.
      Return System.Data.MissingMappingAction.Passthrough
    End Get
    Set(ByVal Value As MissingMappingAction)
    End Set
  End Property

  Public Property MissingSchemaAction() As MissingSchemaAction _
    Implements IDataAdapter.MissingSchemaAction
    Get
      Return System.Data.MissingSchemaAction.Ignore
    End Get
    Set(ByVal Value As MissingSchemaAction)
    End Set
  End Property

  Public ReadOnly Property TableMappings() As ITableMappingCollection _
    Implements IDataAdapter.TableMappings
    Get
      'Returns an empty collection
      Return new DataTableMappingCollection()
    End Get
  End Property

  ''' <summary>
  ''' Returns the dataset's existing tables without reading any schema from the database; schemaType
  ''' is not used.
  ''' </summary>
  Public Overridable Function FillSchema(ByVal dataSet As DataSet, _
    ByVal schemaType As SchemaType) As DataTable() _
    Implements IDataAdapter.FillSchema

    'Normally you would need to be more specific if not filling all
    'tables or using more complex schema operations. There is usually
    'one table for each DAO.
    Dim aReturnTables(dataSet.Tables.Count - 1) As DataTable
    ' An empty dataset gives a zero-length array, because the upper bound Count - 1 is -1.
    dataSet.Tables.CopyTo(aReturnTables, 0)
    Return aReturnTables
  End Function

  ''' <summary>
  ''' Always throws, so this adapter only reads.
  ''' </summary>
  Public Overridable Function Update(ByVal dataSet As DataSet) As Integer _
    Implements IDataAdapter.Update
    'It makes no sense to try to update all tables in a dataset using
    'a data access object. This should be implemented using multiple
    'objects and distributed transactions.
    Throw New InvalidOperationException
  End Function

  Public Overridable Function GetFillParameters() As IDataParameter() _
    Implements IDataAdapter.GetFillParameters
    ' The parameter is created once through the SqlClient provider factory and then reused, with
    ' only its Value changing between calls.
    If fillDataParameters Is Nothing Then
      Dim dbf As DbProviderFactory = _
        DbProviderFactories.GetFactory("System.Data.SqlClient")
      Dim dbp As DbParameter = dbf.CreateParameter()
      dbp.ParameterName = "ClientGUID"
      dbp.DbType = System.Data.DbType.Guid


      fillDataParameters = New DbParameter() {dbp}
    End If
    Return fillDataParameters
  End Function

  Private Sub SetFillParameters(ByVal clientGUID As System.Guid)
    Dim param As DbParameter
    If fillDataParameters Is Nothing Then
      GetFillParameters()
    End If
    ' Slot 0 is the only entry GetFillParameters creates.
    param = fillDataParameters(0)
    param.Value = clientGUID

  End Sub

    Private AV8ClientG As System.Guid
    Private m_ClientGUID As System.Guid
    Private m_AppointmentGUID As System.Guid
    Private m_AppointmentGLGUID As System.Guid

  Public Overridable Function Fill(ByVal dataSet As dpClientAppointmentsDataSet, _
    ByVal clientGUID As System.Guid) As Integer Implements IdpClientAppointmentsDataAdapter.Fill


    ' Runs before the connection is requested, so Transaction has already been taken from the
    ' thread slot if it was unset, and the row buffers and query text are back at their defaults.
    Initialize()

    Try
      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

      dpClientAppointmentsSet = dataSet
      SetFillParameters(clientGUID)

      'Simple where conditions
          AV8ClientG = ClientGUID

          ' The order strings are rebuilt on every fill, so changes made to Order after
          ' construction take effect here.
          orderString = GetOrderString(Order, True)
          reverseOrderString = GetOrderString(Order, False)
      ' startRow 0 with maxRows -1 selects the unpaged query, and the read loop's rowsFilled <>
      ' maxRows test never stops it early, so every matching row is read.
      executePrivate(0,-1)

    Finally
      Cleanup()
    End Try
    ' Returns 0 however many rows were added.
    Return 0
  End Function

  Public Overridable Function FillPage(ByVal dataSet As dpClientAppointmentsDataSet, _
    ByVal clientGUID As System.Guid, ByVal startRow As Integer, _
    ByVal maxRows As Integer) As Integer Implements IdpClientAppointmentsDataAdapter.FillPage

    Initialize()

    Try
      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
      dpClientAppointmentsSet = dataSet
      SetFillParameters(clientGUID)

       AV8ClientG = ClientGUID

          orderString = GetOrderString(Order, True)
          reverseOrderString = GetOrderString(Order, False)
      ' The same steps as Fill, except that startRow and maxRows choose the paged SQL in
      ' executePrivate.
      executePrivate(startRow,maxRows)

    Finally
      Cleanup()
    End Try
    Return 0
  End Function

  ' GetRecordCount
  Public Overridable Function GetRecordCount(  ByVal clientGUID As System.Guid) As Integer Implements IdpClientAppointmentsDataAdapter.GetRecordCount
    Dim v_return As Integer
    Try
      ' Also records the Guid, so a later Guid-less Fill or FillPage uses this client.
      SetFillParameters(clientGUID)
      v_return = GetInternalRecordCount(clientGUID)
    Finally
      ' Disposes the DataStore after the count, whether or not the query succeeded.
      Cleanup()
    End Try
    Return v_return
  End Function

  Private cmAppointmentsSelect1 As ReadWriteCommand
  Private AppointmentsSelect1 As IDataReader

  ' GetRecordCount
  Private Function GetInternalRecordCount(  ByVal clientGUID As System.Guid) As Integer
    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
    ' Uses the same WHERE text as executePrivate, so the count covers the same rows that a full
    ' Fill returns.
    Dim sWhere As String = " WHERE " + filterString + "  TM1.[ClientGUID] = @ClientGUID"

    scmdbuf = "SELECT COUNT(*) FROM ([Appointments] TM1 INNER JOIN " & _
            "[Client] T2 ON T2.[ClientGUID] = " & _
            "TM1.[ClientGUID])" & sWhere & "  "

    cmAppointmentsSelect1 = connDefault.GetCommand(scmdbuf, false)

    ' Adds @ClientGUID only when the command carries no parameters yet, so the command never ends
    ' up holding two.
    If cmAppointmentsSelect1.IDbCommand.Parameters.Count = 0 Then
      cmAppointmentsSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", System.Data.DbType.Guid))
    End If
    cmAppointmentsSelect1.SetParameter(0,clientGUID)

    cmAppointmentsSelect1.ErrorMask = cmAppointmentsSelect1.ErrorMask Or ErrorMask.Throw
    AppointmentsSelect1 = cmAppointmentsSelect1.FetchData()
    ' A NULL in the first column is read as 0; otherwise the count is read as an Int32.
    If AppointmentsSelect1.IsDBNull (0) Then
        m_RecordCount = 0
    Else
        m_RecordCount = AppointmentsSelect1.GetInt32(0)
    End If
    AppointmentsSelect1.Close
    Return m_RecordCount
  End Function

  Public Overridable Function Fill(ByVal [dataSet] As DataSet) As Integer _
    Implements IDataAdapter.Fill, IdpClientAppointmentsDataAdapter.Fill
    ' A typed set is filled directly. Any other DataSet gets a new typed set, which is filled and
    ' then merged in. Both paths return 0.
    dpClientAppointmentsSet = TryCast([dataSet],  dpClientAppointmentsDataSet )
    If Not dpClientAppointmentsSet Is Nothing Then
      ' Goes through the Guid-less typed overload, so a client Guid must already have been stored
      ' by an earlier Guid-taking call.
      Return Fill(dpClientAppointmentsSet)
    Else
      dpClientAppointmentsSet = new  dpClientAppointmentsDataSet ()
      Fill(dpClientAppointmentsSet)
      [dataSet].Merge(dpClientAppointmentsSet)
      Return 0
    End If
  End Function

  Public Overridable Function FillPage(ByVal [dataSet] As DataSet, _
    ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpClientAppointmentsDataAdapter.FillPage
    dpClientAppointmentsSet = TryCast([dataSet],  dpClientAppointmentsDataSet )
    If Not dpClientAppointmentsSet Is Nothing Then
      Return FillPage(dpClientAppointmentsSet, startRow, maxRows)
    Else
      dpClientAppointmentsSet = new  dpClientAppointmentsDataSet()
      FillPage(dpClientAppointmentsSet, startRow, maxRows)
      [dataSet].Merge(dpClientAppointmentsSet)
      Return 0
    End If
  End Function

  Public Overridable Function Fill(ByVal dataSet As dpClientAppointmentsDataSet) As Integer Implements IdpClientAppointmentsDataAdapter.Fill
    ' Without a stored parameter this throws ArgumentException; otherwise the stored value is
    ' turned into text and parsed back into a Guid.
    If ( Not (fillDataParameters Is Nothing) ) Then
        Fill(dataSet, New System.Guid(fillDataParameters(0).Value.ToString))
    Else
      Throw New ArgumentException()
    End If
    Return 0
  End Function

  Public Overridable Function FillPage(ByVal dataSet As dpClientAppointmentsDataSet, _
    ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpClientAppointmentsDataAdapter.FillPage
    ' The same Guid reuse as the Guid-less Fill, but with the page bounds passed through.
    If ( Not (fillDataParameters Is Nothing) ) Then
      FillPage(dataSet, new System.Guid(fillDataParameters(0).Value.ToString), startRow, maxRows)
    Else
      Throw New ArgumentException()
    End If
    Return 0
  End Function

    Private AppointmentsSelect2 As IDataReader
    Private cmAppointmentsSelect2 As ReadWriteCommand

    ''' <summary>
    ''' Expects Fill or FillPage to have opened connDefault and set AV8ClientG, orderString and
    ''' dpClientAppointmentsSet first.
    ''' </summary>
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)

        m_WhereString = " WHERE " + filterString + "  TM1.[ClientGUID] = @ClientGUID"

    'Page query
        If maxRows >= 0 Then
            ' The first page only needs TOP n; for example, maxRows 10 with the default order
            ' gives SELECT TOP 10 ... ORDER BY  TM1.[AppointmentStartTime] DESC.
            If startRow = 0 Then
                scmdbuf = "SELECT TOP " + maxRows.ToString + "  " & _
                    "TM1.[ClientGUID], " & _
                    "TM1.[AppointmentGUID], " & _
                    "TM1.[AppointmentStartTime], " & _
                    "TM1.[AppointmentCancelled], " & _
                    "TM1.[AppointmentGLGUID], " & _
                    "T2.[FriendlyClientID], " & _
                    "T2.[PreferredName] " & _
                    " FROM ([Appointments] TM1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = TM1.[ClientGUID])" & m_WhereString & "" & orderString & ""
            Else
                ' we already have a where clause
                If m_WhereString.TrimEnd(" "c) = "".TrimEnd(" "c) Then
                    sWhereSep = " WHERE "
                Else
                    sWhereSep = " AND "
                End If
                ' Later pages number rows with ROW_NUMBER over the same ORDER BY and keep the
                ' 1-based window from startRow+1 to startRow+maxRows. For example, startRow 20
                ' with maxRows 10 keeps DK_PAGENUM 21 through 30. SQL Server requires an ORDER BY
                ' inside OVER, so Order must not be empty on this path.
                scmdbuf = " " &  _
                    "SELECT * FROM ( " & _
                    "SELECT  " & _
                    "TM1.[ClientGUID], " & _
                    "TM1.[AppointmentGUID], " & _
                    "TM1.[AppointmentStartTime], " & _
                    "TM1.[AppointmentCancelled], " & _
                    "TM1.[AppointmentGLGUID], " & _
                    "T2.[FriendlyClientID], " & _
                    "T2.[PreferredName], " & _
                    "ROW_NUMBER() OVER " & _
                    " ( " & orderString & " )" & _
                    " AS DK_PAGENUM " & _
                    "  FROM ([Appointments] TM1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = TM1.[ClientGUID]) " & m_WhereString & _
                    " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString & " AND " & (startRow + maxRows).ToString
            End If
        Else
            ' A negative maxRows means no paging: all matching rows are returned in Order's order.
            scmdbuf = "SELECT TM1.[ClientGUID], " & _
                "TM1.[AppointmentGUID], " & _
                "TM1.[AppointmentStartTime], " & _
                "TM1.[AppointmentCancelled], " & _
                "TM1.[AppointmentGLGUID], " & _
                "T2.[FriendlyClientID], " & _
                "T2.[PreferredName] " & _
                "FROM ([Appointments] TM1 INNER JOIN " & _
                "[Client] T2 ON T2.[ClientGUID] = " & _
                "TM1.[ClientGUID])" & m_WhereString & "" & orderString & " "
        End If
        cmAppointmentsSelect2 = connDefault.GetCommand(scmdbuf, false)

        ' The same guard against adding a second @ClientGUID as in GetInternalRecordCount.
        If cmAppointmentsSelect2.IDbCommand.Parameters.Count = 0 Then
            cmAppointmentsSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", System.Data.DbType.Guid))
        End If
        ' Binds the Guid that Fill or FillPage copied into AV8ClientG.
        cmAppointmentsSelect2.SetParameter(0, AV8ClientG)

        cmAppointmentsSelect2.ErrorMask = cmAppointmentsSelect2.ErrorMask Or ErrorMask.Throw
        ' The loop reads the current row before it calls Read, so when HasMoreRows is true the
        ' reader is already on its first row.
        AppointmentsSelect2 = cmAppointmentsSelect2.FetchData()
        Dim rowsFilled As Integer = 0
        ' rowsFilled <> maxRows caps a page at maxRows rows, and with maxRows -1 the cap is never
        ' reached; for the ROW_NUMBER query the SQL window already limits the count.
        Do While cmAppointmentsSelect2.HasMoreRows AndAlso rowsFilled <> maxRows
            ' Ordinals 0 to 6 follow the SELECT list order, and each call also sets the matching
            ' IsNull flag.
            m_ClientGUID = dsDefault.Db.GetGuidNE(AppointmentsSelect2, 0, m__ClientGUIDIsNull)
            m_AppointmentGUID = dsDefault.Db.GetGuidNE(AppointmentsSelect2, 1, m__AppointmentGUIDIsNull)
            m_AppointmentStartTime = dsDefault.Db.GetDateTime(AppointmentsSelect2, 2, m__AppointmentStartTimeIsNull)
            m_AppointmentCancelled = dsDefault.Db.GetBoolean(AppointmentsSelect2, 3, m__AppointmentCancelledIsNull)
            m_AppointmentGLGUID = dsDefault.Db.GetGuidNE(AppointmentsSelect2, 4, m__AppointmentGLGUIDIsNull)
            m_FriendlyClientID = dsDefault.Db.GetString(AppointmentsSelect2, 5, m__FriendlyClientIDIsNull)
            m_PreferredName = dsDefault.Db.GetString(AppointmentsSelect2, 6, m__PreferredNameIsNull)

            m_FriendlyClientID = dsDefault.Db.GetString(AppointmentsSelect2, 5, m__FriendlyClientIDIsNull)
            m_PreferredName = dsDefault.Db.GetString(AppointmentsSelect2, 6, m__PreferredNameIsNull)


            ' Values flagged as null are stored as DBNull; IIf evaluates both branches, which
            ' costs nothing here because both are plain values.
            rowAppointments = dpClientAppointmentsSet.Appointments.NewAppointmentsRow
            rowAppointments("ClientGUID") = IIf(m__ClientGUIDIsNull, System.Convert.DBNull, m_ClientGUID)
            rowAppointments("AppointmentGUID") = IIf(m__AppointmentGUIDIsNull, System.Convert.DBNull, m_AppointmentGUID)
            rowAppointments("AppointmentStartTime") = IIf(m__AppointmentStartTimeIsNull, System.Convert.DBNull, m_AppointmentStartTime)
            rowAppointments("AppointmentCancelled") = IIf(m__AppointmentCancelledIsNull, System.Convert.DBNull, m_AppointmentCancelled)
            rowAppointments("AppointmentGLGUID") = IIf(m__AppointmentGLGUIDIsNull, System.Convert.DBNull, m_AppointmentGLGUID)
            rowAppointments("FriendlyClientID") = IIf(m__FriendlyClientIDIsNull, System.Convert.DBNull, m_FriendlyClientID)
            rowAppointments("PreferredName") = IIf(m__PreferredNameIsNull, System.Convert.DBNull, m_PreferredName)
            ' AddRowAppointments accepts each row at once, so filled rows end up Unchanged rather
            ' than Added.
            AddRowAppointments()
            rowsFilled = rowsFilled + 1
            ' Read's result becomes the loop condition for the next pass.
            cmAppointmentsSelect2.HasMoreRows = AppointmentsSelect2.Read()
        loop
        ' Closes the reader, then disposes the DataStore; Fill and FillPage call Cleanup again in
        ' their Finally blocks.
        AppointmentsSelect2.Close()
        Cleanup()
    End Sub

    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection

    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub
    Private Sub AddRowAppointments()
        dpClientAppointmentsSet.Appointments.AddAppointmentsRow(rowAppointments)
        rowAppointments.AcceptChanges()
    End Sub
#Region "  static string attributeNames [7]"
    ''' <summary>
    ''' Qualified column text indexed by Attribute; the entries must stay in enum order.
    ''' </summary>
    Private Shared attributeNames() As String = New String() { _
        "TM1.[ClientGUID]", _
        "TM1.[AppointmentGUID]", _
        "TM1.[AppointmentStartTime]", _
        "TM1.[AppointmentCancelled]", _
        "TM1.[AppointmentGLGUID]", _
        "T2.[FriendlyClientID]", _
        "T2.[PreferredName]" _
    }
#End Region
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager


    ''' <summary>
    ''' The default order puts the latest appointment start time first.
    ''' </summary>
    Private Sub Init_order_Appointments()
        Order = New ArrayList()
        Order.Add(New OrderAttribute (Attribute.AppointmentStartTime, False ) )
    End Sub

    ''' <summary>
    ''' One ORDER BY term, with its column text looked up from attributeNames when it is
    ''' constructed; the one-argument form sorts ascending.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String
        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = attributeNames(CType(Me.OrderAttributeName, System.Int32))
        End Sub
        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(CType(Me.OrderAttributeName, System.Int32))
        End Sub
    End Class

    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(CType(attribute, System.Int32))
    End Function

    ''' <summary>
    ''' Puts the query text, the client Guid and every row buffer and null flag back to their
    ''' defaults before each fill.
    ''' </summary>
    Private Sub Initialize()
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager ("Tables", Assembly.GetExecutingAssembly)

        AV8ClientG = System.Guid.Empty

        scmdbuf = ""
        m_WhereString = ""
        m_RecordCount = 0
        sWhereSep = ""
        m__ClientGUIDIsNull = False
        m_ClientGUID = System.Guid.Empty
        m__AppointmentGUIDIsNull = False
        m_AppointmentGUID = System.Guid.Empty
        m__AppointmentStartTimeIsNull = False
        m_AppointmentStartTime = DateTime.MinValue
        m__AppointmentCancelledIsNull = False
        m_AppointmentCancelled = False
        m__AppointmentGLGUIDIsNull = False
        m_AppointmentGLGUID = System.Guid.Empty
        m__FriendlyClientIDIsNull = False
        m_FriendlyClientID = ""
        m__PreferredNameIsNull = False
        m_PreferredName = ""
        ' A Transaction that was set explicitly is kept; otherwise the one stored in the thread's
        ' named data slot is used, and that may be Nothing.
        If Transaction Is Nothing Then Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
    End Sub
    'End Implementation
End Class
End Namespace
