' Reads consultation rows for a single client by joining the Consultation and Appointments tables,
' and loads them into the Consultation table of a typed diet-charts DataSet, either all at once or
' one page at a time. The typed Fill and FillPage overloads each take a connection, store the
' client GUID in a shared parameter, rebuild the ORDER BY text from Order, and then call
' executePrivate. executePrivate builds the SQL, binds @ClientGUID, reads each record into
' per-column buffers and null flags, and copies them into a new row. Initialize has to run before
' each fill, because it resets those buffers and picks up an ambient transaction from a thread
' data slot. Only reading is supported, since Update always throws.
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Collections
Imports Deklarit.Data
Imports System.Data.SqlClient
Imports System.Configuration
Imports System.Resources
Imports System.Reflection

Namespace MPBF.SQL
''' <summary>
''' Query text, commands, readers, the target DataSet and the client GUID are all kept in instance
''' fields, so two calls on the same instance that overlap will overwrite each other's state.
''' </summary>
Public Class dpDietChartsDataAdapter
    Implements IDataAdapter
    Implements IdpDietChartsDataAdapter

    'Instance of this DataAdapter's DataSet
    Private dpDietChartsSet As dpDietChartsDataSet

    'Deklarit transaction object if requested
    Private daCurrentTransaction As IDbTransaction

    'Conditions if any
    Private filterCondition As String
    ''' <summary>
    ''' Set only through the Filter property, and placed right before the client condition with
    ''' nothing added between them, so any non-empty value has to supply its own connector.
    ''' </summary>
    Private filterString As String
    Private filterStringCond As String

    'Ordering
    Private orderString As String
    ''' <summary>
    ''' Built from the same Order list with every direction flipped: descending items get no DESC
    ''' and ascending ones get DESC.
    ''' </summary>
    Private reverseOrderString As String
    ''' <summary>
    ''' A list of OrderAttribute items; when it is empty, GetOrderString returns "" and the queries
    ''' have no ORDER BY.
    ''' </summary>
    Private orderArray As ArrayList

    'Whether this DataAdapter's standard Fill action can be used
    Private fillDataParameters() As DbParameter

    'Row for most resent access
    Private rowConsultation As dpDietChartsDataSet.ConsultationRow

    'The default literals
    Private m_RecordCount As Integer
    ''' <summary>
    ''' The number of rows the requested page can actually return, worked out from the total count
    ''' in executePrivate; 0 ends the fill early.
    ''' </summary>
    Private m_TopRowCount As Integer
    '==============================
    Private m_CNumeric1 As Decimal
    Private m_CNumeric2 As Decimal
    Private m_CNumeric3 As Decimal
    Private m_CNumeric4 As Decimal
    Private m_CNumeric5 As Decimal
    Private m_CNumeric6 As Decimal
    Private m_CNumeric7 As Decimal
    Private m_CNumeric8 As Decimal
    Private m_CNumeric9 As Decimal

    'Standard columns for sub selects
    '================================
    Private Shared attributeNames() As String = _
      { _
        "T2.[ClientGUID]", _
        "TM1.[AppointmentGUID]", _
        "T2.[AppointmentDate]", _
        "TM1.[ConsultationGUID]", _
        "TM1.[CNumeric1]", _
        "TM1.[CNumeric2]", _
        "TM1.[CNumeric3]", _
        "TM1.[CNumeric4]", _
        "TM1.[CNumeric5]", _
        "TM1.[CNumeric6]", _
        "TM1.[CNumeric7]", _
        "TM1.[CNumeric8]", _
        "TM1.[CNumeric9]" _
      }

    ''' <summary>
    ''' Each member's ordinal is used as an index into attributeNames, so both lists have to keep
    ''' the same order.
    ''' </summary>
    Public Enum Attribute
        '================================
        ClientGUID
        AppointmentGUID
        AppointmentDate
        ConsultationGUID
        CNumeric1
        CNumeric2
        CNumeric3
        CNumeric4
        CNumeric5
        CNumeric6
        CNumeric7
        CNumeric8
        CNumeric9
    End Enum

    'Command objects for DML: 
    '========================
    Private scmdbuf As String
    Private cmConsultationSelect1 As ReadWriteCommand
    ''' <summary>
    ''' The reader for the COUNT(*) query; GetInternalRecordCount closes it once it has read the
    ''' single value.
    ''' </summary>
    Private ConsultationSelect1 As IDataReader
    Private m_WhereString As String
    Private cmConsultationSelect2 As ReadWriteCommand
    ''' <summary>
    ''' The reader for the row query; executePrivate walks it and closes it when the loop ends.
    ''' </summary>
    Private ConsultationSelect2 As IDataReader
    ''' <summary>
    ''' The connector used between the page query's WHERE clause and its NOT IN condition.
    ''' </summary>
    Private sWhereSep As String

    'The ranged literals
    '===================
    Private m_AppointmentDate As Date
    '==============================

    'The default buffers
    '===================
    Private m__ClientGUIDIsNull As Boolean
    Private m__AppointmentGUIDIsNull As Boolean
    Private m__AppointmentDateIsNull As Boolean
    Private m__ConsultationGUIDIsNull As Boolean
    Private m__CNumeric1IsNull As Boolean
    Private m__CNumeric2IsNull As Boolean
    Private m__CNumeric3IsNull As Boolean
    Private m__CNumeric4IsNull As Boolean
    Private m__CNumeric5IsNull As Boolean
    Private m__CNumeric6IsNull As Boolean
    Private m__CNumeric7IsNull As Boolean
    Private m__CNumeric8IsNull As Boolean
    Private m__CNumeric9IsNull As Boolean

    'ClientGUID on OrderByClientGUIDList 
    Private AV8ClientG As Guid
    'ClientGUID on Consultation 
    'AppointmentGUID on Consultation 
    'AppointmentDate on Consultation 
    'ConsultationGUID on Consultation 
    Private m_ClientGUID As Guid
    ''' <summary>
    ''' These fields, with their IsNull flags, hold the current record's values between reading it
    ''' and copying it into a DataRow.
    ''' </summary>
    Private m_AppointmentGUID As Guid
    Private m_ConsultationGUID As Guid

    'Deklarit data store
    '===================
    Private dsDefault As New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager
    '==============================
    Private connDefault As ReadWriteConnection
    '==============================

    'Constructor 
    '===========
    Public Sub New()
        ' Starts with an empty Order, so both order strings below come out empty until Order is
        ' filled and a Fill call rebuilds them.
        MyBase.New()
        Init_order_Consultation()

        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)

    End Sub

    ' ------------------------------------------------------------------------------------------
    ' Adds a DbTransaction to current IDataAdapter
    '
    Public Property Transaction() As IDbTransaction
        Get
            Return daCurrentTransaction
        End Get

        Set(ByVal Value As IDbTransaction)
            daCurrentTransaction = Value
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
    ''' ListOrder must not be Nothing. Example: [ClientGUID ascending, AppointmentDate descending]
    ''' with AscendingOrder True gives " ORDER BY  T2.[ClientGUID],  T2.[AppointmentDate] DESC";
    ''' with False it gives " ORDER BY  T2.[ClientGUID] DESC,  T2.[AppointmentDate]".
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim listItem As OrderAttribute
        Dim ReturnValue As String = ""
        Dim separator As String = ""
        If ListOrder.Count > 0 Then
            separator = " ORDER BY "
        End If
        For Each listItem In ListOrder
            If listItem.OrderAttributeAscending = AscendingOrder Then
                ReturnValue = ReturnValue & separator & " " & listItem.OrderAttributeString
            Else
                ReturnValue = ReturnValue & separator & " " & listItem.OrderAttributeString & " DESC"
            End If
            ' Every item after the first is joined with a comma, not with a second ORDER BY.
            separator = ", "
        Next
        Return ReturnValue
    End Function

    ''' <summary>
    ''' Always reports Passthrough, and the setter discards whatever is assigned.
    ''' </summary>
    Public Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get

        Set(ByVal Value As MissingMappingAction)

        End Set
    End Property

    Public Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get

        Set(ByVal Value As MissingSchemaAction)

        End Set
    End Property

    ''' <summary>
    ''' A new empty collection is returned on every read, so mappings added through it do not
    ''' persist.
    ''' </summary>
    Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
        Get
            Dim dataTableMappingCollection As New DataTableMappingCollection()
            Return dataTableMappingCollection
        End Get
    End Property

    ''' <summary>
    ''' Nothing is queried and schemaType is ignored; the result is the tables the DataSet already
    ''' holds, copied into an array.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
        Dim dataTables(dataSet.Tables.Count - 1) As DataTable
        dataSet.Tables.CopyTo(dataTables, 0)
        Return dataTables
    End Function

    'DataTable Update is not supported in this DataAdapter
    Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update
        Throw New InvalidOperationException()
    End Function

    ''' <summary>
    ''' The one-element array is created on first use and then reused, so a value put into it here
    ''' is what the parameterless Fill and FillPage overloads read later.
    ''' </summary>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
        If fillDataParameters Is Nothing Then
            Dim provider As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
            Dim clientGUIDParameter As DbParameter = provider.CreateParameter()
            clientGUIDParameter.ParameterName = "ClientGUID"
            clientGUIDParameter.DbType = System.Data.DbType.Guid

            fillDataParameters = New DbParameter() {clientGUIDParameter}
        End If

        Return fillDataParameters

    End Function

    ''' <summary>
    ''' Makes sure the parameter array exists before writing the GUID into slot 0.
    ''' </summary>
    Private Sub SetFillParameters(ByVal clientGUID As Guid)
        If fillDataParameters Is Nothing Then
            GetFillParameters()
        End If
        fillDataParameters(0).Value = clientGUID
    End Sub

    ''' <summary>
    ''' Always returns 0, not the number of rows loaded. Initialize clears AV8ClientG, so the GUID
    ''' has to be assigned again afterwards, as done below.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As dpDietChartsDataSet, ByVal clientGUID As Guid) As Integer Implements IdpDietChartsDataAdapter.Fill
        Initialize()
        'Get a connection object
        Try
            ' Uses the transaction set explicitly or taken from the thread slot by Initialize.
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            'Fill into dataSet
            dpDietChartsSet = dataSet

            'Fill fillDataParameters
            SetFillParameters(clientGUID)

            'Assign value to MembersVariable for Parameter Binding
            AV8ClientG = clientGUID

            'Get Order strings
            orderString = GetOrderString(Me.Order, True)
            reverseOrderString = GetOrderString(Me.Order, False)

            ' A maxRows of -1 takes the unpaged branch, and the read loop's count never reaches
            ' it, so every matching row is loaded.
            executePrivate(0, -1)

        Finally
            ' Clean up
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Works like Fill except that startRow and maxRows are passed on; returns 0 whatever the page
    ''' size.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As dpDietChartsDataSet, ByVal clientGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpDietChartsDataAdapter.FillPage
        Initialize()
        'Get a connection object
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            'Fill into dataSet 
            dpDietChartsSet = dataSet

            'Fill fillDataParameters
            SetFillParameters(clientGUID)

            'Assign value to MembersVariable for Parameter Binding
            AV8ClientG = clientGUID

            'Get Order strings
            orderString = GetOrderString(Me.Order, True)
            reverseOrderString = GetOrderString(Me.Order, False)

            executePrivate(startRow, maxRows)

        Finally
            ' Clean up
            Cleanup()
        End Try
        Return 0

    End Function

    ''' <summary>
    ''' Initialize is not called here, so the count runs with whatever Transaction and Filter are
    ''' already set on the instance.
    ''' </summary>
    Public Overridable Function GetRecordCount(ByVal clientGUID As Guid) As Integer Implements IdpDietChartsDataAdapter.GetRecordCount
        Try
            SetFillParameters(clientGUID)
            Return GetInternalRecordCount(clientGUID)
        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Uses the same join and WHERE clause as the row query, so the paging arithmetic counts
    ''' exactly the rows the page query can see.
    ''' </summary>
    Private Function GetInternalRecordCount(ByVal clientGUID As Guid) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        Dim appID As String
        Dim CBufWh1 As String
        CBufWh1 = " WHERE " & filterString & "  T2.[ClientGUID] = @ClientGUID"
        scmdbuf = "SELECT COUNT(*) FROM (" & _
              "[Consultation] TM1 " & _
              "INNER JOIN [Appointments] T2 ON T2.[AppointmentGUID] = TM1.[AppointmentGUID])" & _
              CBufWh1 & "  "
        cmConsultationSelect1 = connDefault.GetCommand(scmdbuf, False)

        appID = "@ClientGUID"
        If cmConsultationSelect1.IDbCommand.Parameters.Count = 0 Then
            cmConsultationSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter(appID, DbType.Guid))
        End If
        cmConsultationSelect1.SetParameter(0, clientGUID)
        cmConsultationSelect1.ErrorMask = cmConsultationSelect1.ErrorMask Or ErrorMask.MR_Standard
        ConsultationSelect1 = cmConsultationSelect1.FetchData
        ' A null count is treated as zero rows.
        If ConsultationSelect1.IsDBNull(0) Then
            m_RecordCount = 0
        Else
            m_RecordCount = ConsultationSelect1.GetInt32(0)
        End If
        ConsultationSelect1.Close()

        Return m_RecordCount

    End Function

    'This Fill is required by the IDataAdapter interface, but is 
    'hidden by the IDataAdapter interface. Use the overloaded 
    'public Fill instead.
    Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IdpDietChartsDataAdapter.Fill
        'If types match, talk directly to the DataSet
        dpDietChartsSet = TryCast(dataSet, dpDietChartsDataSet)
        ' A typed DataSet goes straight to the overload that reuses the stored client GUID.
        If Not (dpDietChartsSet Is Nothing) Then
            Return Me.Fill(dpDietChartsSet)
        End If

        'If types mismatch, then fill a temp DataSet and merge it into the arg
        dpDietChartsSet = New dpDietChartsDataSet()
        ' Any other DataSet is first filled as a temporary typed set, then merged into the
        ' caller's set.
        Me.Fill(dpDietChartsSet)
        dataSet.Merge(dpDietChartsSet)
        Return 0
    End Function

    Public Overridable Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpDietChartsDataAdapter.FillPage
        'If types match, talk directly to the DataSet
        dpDietChartsSet = TryCast(dataSet, dpDietChartsDataSet)
        If Not (dpDietChartsSet Is Nothing) Then
            ' A matching typed set is filled in place; otherwise the page is built in a temporary
            ' set and merged.
            Return FillPage(dpDietChartsSet, startRow, maxRows)
        Else
            'If types mismatch, then fill a temp DataSet and merge it into the arg
            dpDietChartsSet = New dpDietChartsDataSet()
            FillPage(dpDietChartsSet, startRow, maxRows)
            dataSet.Merge(dpDietChartsSet)
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Reuses the client GUID from an earlier fill or one placed in GetFillParameters; before
    ''' either has happened it throws ArgumentException. The stored value is converted through its
    ''' string form to rebuild the Guid.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As dpDietChartsDataSet) As Integer Implements IdpDietChartsDataAdapter.Fill
        If Not (fillDataParameters Is Nothing) Then
            Me.Fill(dataSet, New Guid(fillDataParameters(0).Value.ToString()))
        Else
            Throw New ArgumentException()
        End If
        Return 0
    End Function

    Public Overridable Function FillPage(ByVal dataSet As dpDietChartsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpDietChartsDataAdapter.FillPage
        If Not (fillDataParameters Is Nothing) Then
            Me.FillPage(dataSet, New Guid(fillDataParameters(0).Value.ToString()), startRow, maxRows)
        Else
            Throw New ArgumentException()
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Chooses one of three query shapes: unpaged when maxRows is negative, a plain TOP when the
    ''' page starts at row 0, and nested TOP/NOT IN subqueries for later pages.
    ''' </summary>
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim appID As String
        Dim CBufWh2 As String
        Dim recordCount As Integer
        m_WhereString = " WHERE " & filterString & "  T2.[ClientGUID] = @ClientGUID"
        '-----
        If maxRows >= 0 Then
            ' The first page needs no skipping, so TOP maxRows with the usual ordering is enough.
            If startRow = 0 Then
                '------
                scmdbuf = "SELECT TOP " & _
                          maxRows.ToString & _
                          "  T2.[ClientGUID], TM1.[AppointmentGUID], T2.[AppointmentDate], TM1.[ConsultationGUID], TM1.[CNumeric1], TM1.[CNumeric2], TM1.[CNumeric3], TM1.[CNumeric4], TM1.[CNumeric5], TM1.[CNumeric6], TM1.[CNumeric7], TM1.[CNumeric8], TM1.[CNumeric9] " & _
                          "FROM (" & _
                          "[Consultation] TM1 " & _
                          "INNER JOIN [Appointments] T2 ON T2.[AppointmentGUID] = TM1.[AppointmentGUID])" & _
                          m_WhereString & "" & _
                          orderString & _
                          ""
            Else
                ' m_WhereString always begins with " WHERE " and is never empty, so this
                ' comparison fails and sWhereSep always becomes " AND ".
                CBufWh2 = m_WhereString.TrimEnd(Chr(32))
                If String.Compare(CBufWh2, "".TrimEnd(Chr(32)), False, System.Globalization.CultureInfo.CurrentCulture) = 0 Then
                    sWhereSep = " WHERE "
                Else
                    sWhereSep = " AND "
                End If
                '------
                recordCount = GetInternalRecordCount(AV8ClientG)
                ' Example: with 25 matching rows, startRow 20 and maxRows 10, 25 is not at least
                ' 30 but is at least 20, so 5 rows remain; with 15 rows the result is 0.
                m_TopRowCount = IIf(recordCount >= (startRow + maxRows), maxRows, IIf(recordCount >= startRow, recordCount - startRow, 0))
                ' A page that starts past the last row returns before any row query is run; the
                ' callers' Finally blocks still call Cleanup.
                If m_TopRowCount = 0 Then Exit Sub
                ' The innermost query picks the first startRow ConsultationGUIDs to skip, the
                ' middle query takes the next maxRows GUIDs outside that set, and the outer query
                ' fetches the full rows for them. This depends on ConsultationGUID identifying a
                ' row, and on orderString giving the same order at every level.
                scmdbuf = "SELECT T2.[ClientGUID], TM1.[AppointmentGUID], T2.[AppointmentDate], TM1.[ConsultationGUID], TM1.[CNumeric1], TM1.[CNumeric2], TM1.[CNumeric3], TM1.[CNumeric4], TM1.[CNumeric5], TM1.[CNumeric6], TM1.[CNumeric7], TM1.[CNumeric8], TM1.[CNumeric9] " & _
                          "FROM ([Consultation] TM1 INNER JOIN [Appointments] T2 ON T2.[AppointmentGUID] = TM1.[AppointmentGUID])" & _
                          " WHERE TM1.[ConsultationGUID] IN ( SELECT TOP " & _
                          maxRows.ToString & _
                          " TM1.[ConsultationGUID]  FROM ([Consultation] TM1 INNER JOIN [Appointments] T2 ON T2.[AppointmentGUID] = TM1.[AppointmentGUID])" & _
                          m_WhereString & "" & _
                          sWhereSep & _
                          "TM1.[ConsultationGUID] NOT IN ( SELECT TOP " & _
                          startRow.ToString & _
                          " TM1.[ConsultationGUID]  FROM ([Consultation] TM1 INNER JOIN [Appointments] T2 ON T2.[AppointmentGUID] = TM1.[AppointmentGUID])" & _
                          m_WhereString & "" & _
                          orderString & _
                          ")" & _
                          orderString & _
                          ")" & _
                          orderString & _
                          ""
            End If
        Else
            ' Unpaged: all rows for the client, sorted by orderString when it is not empty.
            scmdbuf = "SELECT T2.[ClientGUID], TM1.[AppointmentGUID], T2.[AppointmentDate], TM1.[ConsultationGUID], TM1.[CNumeric1], TM1.[CNumeric2], TM1.[CNumeric3], TM1.[CNumeric4], TM1.[CNumeric5], TM1.[CNumeric6], TM1.[CNumeric7], TM1.[CNumeric8], TM1.[CNumeric9] " & _
                      "FROM (" & _
                      "[Consultation] TM1 " & _
                      "INNER JOIN [Appointments] T2 ON T2.[AppointmentGUID] = TM1.[AppointmentGUID])" & _
                      m_WhereString & "" & _
                      orderString & " "
        End If
        cmConsultationSelect2 = connDefault.GetCommand(scmdbuf, False)

        '-----
        appID = "@ClientGUID"
        ' The single @ClientGUID parameter is added only when the command has none, then bound by
        ' position 0.
        If cmConsultationSelect2.IDbCommand.Parameters.Count = 0 Then
            cmConsultationSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter(appID, DbType.Guid))
        End If
        cmConsultationSelect2.SetParameter(0, AV8ClientG)
        '-----
        cmConsultationSelect2.ErrorMask = cmConsultationSelect2.ErrorMask Or ErrorMask.MR_Standard
        ' The loop reads column values before its first Read call, so the reader returned here is
        ' treated as already on the first row, with HasMoreRows set.
        ConsultationSelect2 = cmConsultationSelect2.FetchData

        ' Populate the DataSet object
        Dim i As Integer = 0
        ' With maxRows at -1, i never equals it and the loop runs until the reader is exhausted;
        ' on a page, it stops after maxRows rows.
        While cmConsultationSelect2.HasMoreRows AndAlso (i <> maxRows)
            ' Each getter returns the column value and sets the matching IsNull flag, which
            ' decides below whether the row gets the value or DBNull.
            m_ClientGUID = dsDefault.Db.GetGuidNE(ConsultationSelect2, 0, m__ClientGUIDIsNull)
            m_AppointmentGUID = dsDefault.Db.GetGuidNE(ConsultationSelect2, 1, m__AppointmentGUIDIsNull)
            m_AppointmentDate = dsDefault.Db.GetDateTime(ConsultationSelect2, 2, m__AppointmentDateIsNull)
            m_ConsultationGUID = dsDefault.Db.GetGuidNE(ConsultationSelect2, 3, m__ConsultationGUIDIsNull)
            m_CNumeric1 = dsDefault.Db.GetDecimalNE(ConsultationSelect2, 4, m__CNumeric1IsNull)
            m_CNumeric2 = dsDefault.Db.GetDecimalNE(ConsultationSelect2, 5, m__CNumeric2IsNull)
            m_CNumeric3 = dsDefault.Db.GetDecimalNE(ConsultationSelect2, 6, m__CNumeric3IsNull)
            m_CNumeric4 = dsDefault.Db.GetDecimalNE(ConsultationSelect2, 7, m__CNumeric4IsNull)
            m_CNumeric5 = dsDefault.Db.GetDecimalNE(ConsultationSelect2, 8, m__CNumeric5IsNull)
            m_CNumeric6 = dsDefault.Db.GetDecimalNE(ConsultationSelect2, 9, m__CNumeric6IsNull)
            m_CNumeric7 = dsDefault.Db.GetDecimalNE(ConsultationSelect2, 10, m__CNumeric7IsNull)
            m_CNumeric8 = dsDefault.Db.GetDecimalNE(ConsultationSelect2, 11, m__CNumeric8IsNull)
            m_CNumeric9 = dsDefault.Db.GetDecimalNE(ConsultationSelect2, 12, m__CNumeric9IsNull)
            m_ClientGUID = dsDefault.Db.GetGuidNE(ConsultationSelect2, 0, m__ClientGUIDIsNull)
            m_AppointmentDate = dsDefault.Db.GetDateTime(ConsultationSelect2, 2, m__AppointmentDateIsNull)
            ' Each flagged column is stored as DBNull.Value instead of the type's default, such as
            ' Guid.Empty or 0.
            rowConsultation = dpDietChartsSet.Consultation.NewConsultationRow
            rowConsultation.Item("ClientGUID") = IIf(m__ClientGUIDIsNull, Convert.DBNull, m_ClientGUID)
            rowConsultation.Item("AppointmentGUID") = IIf(m__AppointmentGUIDIsNull, Convert.DBNull, m_AppointmentGUID)
            rowConsultation.Item("AppointmentDate") = IIf(m__AppointmentDateIsNull, Convert.DBNull, m_AppointmentDate)
            rowConsultation.Item("ConsultationGUID") = IIf(m__ConsultationGUIDIsNull, Convert.DBNull, m_ConsultationGUID)
            rowConsultation.Item("CNumeric1") = IIf(m__CNumeric1IsNull, Convert.DBNull, m_CNumeric1)
            rowConsultation.Item("CNumeric2") = IIf(m__CNumeric2IsNull, Convert.DBNull, m_CNumeric2)
            rowConsultation.Item("CNumeric3") = IIf(m__CNumeric3IsNull, Convert.DBNull, m_CNumeric3)
            rowConsultation.Item("CNumeric4") = IIf(m__CNumeric4IsNull, Convert.DBNull, m_CNumeric4)
            rowConsultation.Item("CNumeric5") = IIf(m__CNumeric5IsNull, Convert.DBNull, m_CNumeric5)
            rowConsultation.Item("CNumeric6") = IIf(m__CNumeric6IsNull, Convert.DBNull, m_CNumeric6)
            rowConsultation.Item("CNumeric7") = IIf(m__CNumeric7IsNull, Convert.DBNull, m_CNumeric7)
            rowConsultation.Item("CNumeric8") = IIf(m__CNumeric8IsNull, Convert.DBNull, m_CNumeric8)
            rowConsultation.Item("CNumeric9") = IIf(m__CNumeric9IsNull, Convert.DBNull, m_CNumeric9)
            ' Adds the row to the Consultation table and marks it unchanged.
            AddRowConsultation()

            i += 1
            cmConsultationSelect2.HasMoreRows = ConsultationSelect2.Read()
        End While

        ' Closing the reader and disposing the data store here means the callers' Finally blocks
        ' call Cleanup a second time.
        ConsultationSelect2.Close()
        Cleanup()

    End Sub

    ''' <summary>
    ''' Disposes the data store that holds the connection; fill and count calls use it from their
    ''' Finally blocks.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' AcceptChanges leaves the loaded rows Unchanged, so they do not show up as pending inserts
    ''' when the DataSet's changes are read.
    ''' </summary>
    Private Sub AddRowConsultation()
        dpDietChartsSet.Consultation.AddConsultationRow(rowConsultation)
        rowConsultation.AcceptChanges()
    End Sub

    ''' <summary>
    ''' The setter also rebuilds filterString, which the next count or fill puts into its WHERE
    ''' clause; the getter returns the raw condition.
    ''' </summary>
    Public Property Filter() As String Implements IdpDietChartsDataAdapter.Filter
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    ''' <summary>
    ''' An empty list means the queries are unsorted until callers add OrderAttribute items.
    ''' </summary>
    Private Sub Init_order_Consultation()
        Order = New ArrayList()
    End Sub

    ''' <summary>
    ''' Returns the qualified SQL column text at the enum member's ordinal, for example
    ''' "T2.[AppointmentDate]" for AppointmentDate.
    ''' </summary>
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function

    ''' <summary>
    ''' Clears every record buffer and null flag so that no values are left over from a previous
    ''' fill.
    ''' </summary>
    Private Sub Initialize()
        ' Instantiate the ResourceManager instance
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)

        'ClientGUID on OrderByClientGUIDList
        AV8ClientG = Guid.Empty
        scmdbuf = ""
        m_WhereString = ""
        m_RecordCount = 0
        sWhereSep = ""
        m_TopRowCount = 0
        m__ClientGUIDIsNull = False
        m_ClientGUID = Guid.Empty

        m__AppointmentGUIDIsNull = False
        m_AppointmentGUID = Guid.Empty

        m__AppointmentDateIsNull = False
        m_AppointmentDate = Date.MinValue

        m__ConsultationGUIDIsNull = False
        m_ConsultationGUID = Guid.Empty

        m__CNumeric1IsNull = False
        m_CNumeric1 = 0
        m__CNumeric2IsNull = False
        m_CNumeric2 = 0
        m__CNumeric3IsNull = False
        m_CNumeric3 = 0
        m__CNumeric4IsNull = False
        m_CNumeric4 = 0
        m__CNumeric5IsNull = False
        m_CNumeric5 = 0
        m__CNumeric6IsNull = False
        m_CNumeric6 = 0
        m__CNumeric7IsNull = False
        m_CNumeric7 = 0
        m__CNumeric8IsNull = False
        m_CNumeric8 = 0
        m__CNumeric9IsNull = False
        m_CNumeric9 = 0

        ' The thread-slot transaction is only taken when none has been set; once assigned it stays
        ' on the adapter for later calls.
        If Transaction Is Nothing Then
            Transaction = System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
        End If
    End Sub

    ''' <summary>
    ''' One entry in the Order list, holding a column, its direction and the SQL column text looked
    ''' up from attributeNames when the entry is created.
    ''' </summary>
    Public Class OrderAttribute

        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        ' Constructors that must be used when instantiating an instance of 
        ' the OrderAttribute class. Sets the sort order for this specific attribute.
        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)

            MyBase.New()

            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)

        End Sub

        ''' <summary>
        ''' A column given without a direction sorts ascending.
        ''' </summary>
        Public Sub New(ByVal orderAttributeName As Attribute)
            MyBase.New()

            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)

        End Sub

    End Class

End Class
End Namespace
