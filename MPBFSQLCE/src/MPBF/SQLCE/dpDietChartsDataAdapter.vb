' Reads a client's consultations, each joined to its appointment, from a SQL Server Compact
' database into the Consultation table of a typed dpDietChartsDataSet. Each Fill or FillPage call
' resets the scratch state with Initialize, opens a connection that joins the current transaction,
' stores the client GUID, rebuilds the ORDER BY text from Order, and runs executePrivate.
' executePrivate builds one parameterized SELECT from the Filter text, the client condition and
' the order text, skips and copies rows through per-column scratch fields, then disposes the data
' store. GetRecordCount runs a matching COUNT query, and the overloads without a GUID reuse the
' one stored in the fill parameters.
Imports System.Data
Imports System.Resources
Imports Deklarit.Utils
Imports Deklarit.Data
Imports MPBF
Imports Deklarit.DeklaritException
Imports System.Data.SqlServerCe

Namespace MPBF.SQLCE
''' <summary>
''' Typed, read-only data adapter: Update always throws, and rows come from SELECT queries only.
''' </summary>
Public Class dpDietChartsDataAdapter
    Implements IdpDietChartsDataAdapter
    Implements IDataAdapter


    '    ' member variables
    Private dpDietChartsSet As dpDietChartsDataSet
    ''' <summary>
    ''' Passed to GetReadWriteConnection so the queries run inside the caller's transaction;
    ''' Initialize fills it from the thread's transaction slot when nothing was assigned.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction
    ''' <summary>
    ''' Raw text given to Filter, returned unchanged by the getter.
    ''' </summary>
    Private filterCondition As String
    ''' <summary>
    ''' Filter text after QueryHelper.AddFilterString, spliced straight in front of the client
    ''' condition in both WHERE clauses.
    ''' </summary>
    Private filterString As String
    Private filterStringCond As String
    ''' <summary>
    ''' ORDER BY text built from Order; it is empty while Order holds no entries.
    ''' </summary>
    Private orderString As String
    ''' <summary>
    ''' Same attributes with every direction flipped; it is rebuilt on every fill but no query shown
    ''' here reads it.
    ''' </summary>
    Private reverseOrderString As String
    Private orderArray As ArrayList
    ''' <summary>
    ''' Holds a single ClientGUID parameter; its Value is the GUID that the no-GUID Fill and
    ''' FillPage overloads read back.
    ''' </summary>
    Private fillDataParameters() As SqlCeParameter
    ''' <summary>
    ''' Row being built for the current reader record before it is added to the data set.
    ''' </summary>
    Private rowConsultation As dpDietChartsDataSet.ConsultationRow
    Private m_RecordCount As Integer
    ''' <summary>
    ''' Scratch values for the current record, overwritten for each row and reset to zero by
    ''' Initialize.
    ''' </summary>
    Private m_CNumeric1 As [Decimal]
    Private m_CNumeric2 As [Decimal]
    Private m_CNumeric3 As [Decimal]
    Private m_CNumeric4 As [Decimal]
    Private m_CNumeric5 As [Decimal]
    Private m_CNumeric6 As [Decimal]
    Private m_CNumeric7 As [Decimal]
    Private m_CNumeric8 As [Decimal]
    Private m_CNumeric9 As [Decimal]



    ' members for method Consultation-list
    Private scmdbuf As String
    ''' <summary>
    ''' WHERE clause of the last executePrivate query.
    ''' </summary>
    Private m_WhereString As String
    Private m_AppointmentDate As DateTime
    ''' <summary>
    ''' Null flags set by the Db getters for each column of the current record; they decide whether
    ''' a row column gets DBNull.
    ''' </summary>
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
    ''' <summary>
    ''' Client GUID bound to the SELECT parameter in executePrivate, copied from the Fill or
    ''' FillPage argument.
    ''' </summary>
    Private AV8ClientG As Guid
    Private m_ClientGUID As Guid
    Private m_AppointmentGUID As Guid
    Private m_ConsultationGUID As Guid
    ''' <summary>
    ''' Data store for the SQL Server Compact handler, built once in the constructor and disposed by
    ''' Cleanup after each query.
    ''' </summary>
    Private dsDefault As DataStore
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager
    Private connDefault As ReadWriteConnection
    ''' <summary>
    ''' Command and reader for the COUNT query; the Select2 pair below serves the row query.
    ''' </summary>
    Private cmConsultationSelect1 As ReadWriteCommand
    Private ConsultationSelect1 As IDataReader
    Private cmConsultationSelect2 As ReadWriteCommand
    Private ConsultationSelect2 As IDataReader


    ' Class constructor
    Public Sub New()


        ' initialize members
        dsDefault = New DataStore(New SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

        ' order members
        Init_order_Consultation()

        ' order string
        Me.orderString = GetOrderString(Me.Order, True)
        ' Order starts as an empty list, so both strings are empty and rows come back in no
        ' defined order until entries are added.
        Me.reverseOrderString = GetOrderString(Me.Order, False)
    End Sub

    ' transaction
    Public Property Transaction As IDbTransaction
        Get
            ' The property is a plain pass-through; the thread-slot fallback lives in Initialize.
            Transaction = daCurrentTransaction
        End Get
        Set(ByVal Value As IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property


    ' order
    Public Property Order As ArrayList
        Get
            ' The list is read by reference, so adding OrderAttribute entries to it changes the
            ' order of the next fill.
            Order = orderArray
        End Get
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property


    ' get the order string
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String

        ' Init
        Dim oda As OrderAttribute
        ' Each entry adds the separator, a space and the column text; the first separator is ORDER
        ' BY and later ones are commas, and an empty list gives "".
        Dim orderStringTemp As String = ""
        Dim separator As String = ""
        ' Example: ClientGUID ascending then AppointmentDate descending, with AscendingOrder True,
        ' gives " ORDER BY  T2.[ClientGUID],  T2.[AppointmentDate] DESC".
        If ListOrder.Count > 0 Then
            separator = " ORDER BY "
        End If

        ' parsing
        For Each oda In ListOrder
            ' An entry stays ascending only when its flag equals AscendingOrder, so passing False
            ' flips every direction: in the example above ClientGUID gets DESC and AppointmentDate
            ' does not.
            If oda.OrderAttributeAscending = AscendingOrder Then
                orderStringTemp += separator + " " + oda.OrderAttributeString
            Else
                orderStringTemp += separator + " " + oda.OrderAttributeString + " DESC"
            End If
            separator = ", "
        Next

        ' ok
        GetOrderString = orderStringTemp
    End Function


    ' IDataAdapter implementation
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            ' Fixed value; the setter ignores what it is given, and the setter below does the
            ' same.
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)

        End Set
    End Property
    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)

        End Set
    End Property
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            ' A new, empty collection is returned on every read; no mappings are applied when
            ' filling.
            TableMappings = New System.Data.Common.DataTableMappingCollection()
        End Get
    End Property
    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
        ' Returns the tables the data set already holds; nothing is read from the database and
        ' schemaType is not used.
        Dim tables(dataSet.Tables.Count - 1) As DataTable

        dataSet.Tables.CopyTo(tables, 0)
        FillSchema = tables
    End Function
    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
        Throw New InvalidOperationException()
    End Function
    ''' <summary>
    ''' Creates the parameter on first use without a value; SetFillParameters assigns the GUID
    ''' afterwards.
    ''' </summary>
    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        ' create SqlParameter objects
        If (Me.fillDataParameters Is Nothing) Then

            Dim p_ClientGUID As New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier)


            Me.fillDataParameters = New SqlCeParameter() {p_ClientGUID}

        End If

        Return Me.fillDataParameters
    End Function
    ''' <summary>
    ''' Keeps the GUID in the parameter array so a later Fill or FillPage without a GUID can reuse
    ''' it.
    ''' </summary>
    Private Sub SetFillParameters(ByVal clientGUID As Guid)
        ' create SqlParameter objects
        If (Me.fillDataParameters Is Nothing) Then
            GetFillParameters()

        End If
        ' set parameters
        Me.fillDataParameters(0).Value = clientGUID
    End Sub
    ''' <summary>
    ''' Returns 0 in every case rather than the number of rows added.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As dpDietChartsDataSet, ByVal clientGUID As Guid) As Integer Implements IdpDietChartsDataAdapter.Fill

        ' Init
        Initialize()
        Try
            ' The connection must be obtained before executePrivate, which builds its command on
            ' connDefault.
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            Me.dpDietChartsSet = dataSet

            ' set parameters
            SetFillParameters(clientGUID)
            Me.AV8ClientG = clientGUID

            ' order string
            Me.orderString = GetOrderString(Me.Order, True)
            Me.reverseOrderString = GetOrderString(Me.Order, False)


            ' Finally disposes the data store even if the query throws. executePrivate has already
            ' called Cleanup on the normal path.
            ' open the cursor
            executePrivate(0, -1)

        Finally
            Cleanup()
        End Try

        Return 0
    End Function
    ''' <summary>
    ''' Same steps as Fill, but startRow and maxRows pass through to executePrivate for paging.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As dpDietChartsDataSet, ByVal clientGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpDietChartsDataAdapter.FillPage

        ' Init
        Initialize()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            Me.dpDietChartsSet = dataSet

            ' set parameters
            SetFillParameters(clientGUID)
            Me.AV8ClientG = clientGUID

            ' order string
            Me.orderString = GetOrderString(Me.Order, True)
            Me.reverseOrderString = GetOrderString(Me.Order, False)


            ' open the cursor
            executePrivate(startRow, maxRows)

        Finally
            Cleanup()
        End Try

        Return 0
    End Function
    ''' <summary>
    ''' Counts without Initialize, so it relies on the transaction and filter already held by the
    ''' adapter.
    ''' </summary>
    Public Overridable Function GetRecordCount(ByVal clientGUID As Guid) As Integer Implements IdpDietChartsDataAdapter.GetRecordCount
        ' set parameters
        Try
            SetFillParameters(clientGUID)
            ' The GUID is stored first so a later no-GUID Fill uses the same client.
            GetRecordCount = GetInternalRecordCount(clientGUID)
        Finally
            Cleanup()

        End Try

    End Function
    Private Function GetInternalRecordCount(ByVal clientGUID As Guid) As Integer

        ' Init
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        ' The count uses Filter and the client condition, so this counts every consultation of
        ' the client that passes the Filter.
        Dim localFilter As String = " WHERE " + Me.filterString + "  T2.[ClientGUID] = ?"

        ' sql command
        scmdbuf = "SELECT COUNT(*) FROM ([Consultation] T1 " + _
	"INNER JOIN [Appointments] T2 ON T2.[AppointmentGUID] = T1.[AppointmentGUID])" + localFilter + "  "

        ' prepare the command
        cmConsultationSelect1 = connDefault.GetNewCommand(scmdbuf, False)

        ' parameters
        If cmConsultationSelect1.IDbCommand.Parameters.Count = 0 Then
            ' The parameter is added only when the command has none, so a command handed back with
            ' its parameter already in place is not given a second one.
            cmConsultationSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", System.Data.SqlDbType.UniqueIdentifier))

        End If
        cmConsultationSelect1.SetParameter(0, clientGUID)


        ' execute the command
        cmConsultationSelect1.ErrorMask = cmConsultationSelect1.ErrorMask Or ErrorMask.NoErrorOnNoDataFound
        ' The error mask lets a query with no match return without raising an error.
        ConsultationSelect1 = cmConsultationSelect1.FetchData()

        ' set fields
        If ConsultationSelect1.IsDBNull(0) Then
            ' A DBNull count is read as 0.
            m_RecordCount = 0
        Else
            m_RecordCount = ConsultationSelect1.GetInt32(0)
        End If

        ' close the cursor
        ConsultationSelect1.Close()

        ' ok
        Return m_RecordCount
    End Function
    ''' <summary>
    ''' A typed set is filled directly; any other DataSet is filled through a new typed set that is
    ''' then merged into it.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IdpDietChartsDataAdapter.Fill
        ' Init
        Me.dpDietChartsSet = TryCast(dataSet, dpDietChartsDataSet)

        If Me.dpDietChartsSet IsNot Nothing Then
            ' we were given the correct DataSet type
            Return Fill(Me.dpDietChartsSet)
        Else
            ' The user gave us a different type of DataSet - copy the data from our
            ' dataset into the one that was passed in.
            Me.dpDietChartsSet = New dpDietChartsDataSet()
            ' Uses the stored GUID, so SetFillParameters must have run before, through a GUID
            ' overload or GetRecordCount.
            Fill(Me.dpDietChartsSet)

            dataSet.Merge(Me.dpDietChartsSet)

            Return 0
        End If
    End Function
    Public Overridable Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpDietChartsDataAdapter.FillPage
        ' Init
        Me.dpDietChartsSet = TryCast(dataSet, dpDietChartsDataSet)

        If Me.dpDietChartsSet IsNot Nothing Then
            ' we were given the correct DataSet type
            Return FillPage(Me.dpDietChartsSet, startRow, maxRows)
        Else
            ' The user gave us a different type of DataSet - copy the data from our
            ' dataset into the one that was passed in.
            Me.dpDietChartsSet = New dpDietChartsDataSet()
            FillPage(Me.dpDietChartsSet, startRow, maxRows)

            dataSet.Merge(Me.dpDietChartsSet)

            Return 0
        End If
    End Function
    Public Overridable Function Fill(ByVal dataSet As dpDietChartsDataSet) As Integer Implements IdpDietChartsDataAdapter.Fill
        ' Check for parameters; if we have none, the user is supposed
        ' to call the overload that actually takes in SqlParameters
        If (Me.fillDataParameters IsNot Nothing) Then
            ' The GUID is rebuilt from the parameter's string form; with no parameter array yet,
            ' ArgumentException is thrown.
            Fill(dataSet, New Guid(Me.fillDataParameters(0).Value.ToString))
        Else
            Throw New ArgumentException()
        End If
        Return 0
    End Function
    Public Overridable Function FillPage(ByVal dataSet As dpDietChartsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpDietChartsDataAdapter.FillPage

        ' Check for parameters; if we have none, the user is supposed
        ' to call the overload that actually takes in SqlParameters
        If (Me.fillDataParameters IsNot Nothing) Then
            ' Same stored-GUID lookup as Fill, with paging values passed on.
            FillPage(dataSet, New Guid(Me.fillDataParameters(0).Value.ToString), startRow, maxRows)
        Else
            Throw New ArgumentException()
        End If
        Return 0
    End Function


    ' ************************************************************************************
    ' execution of the internal query
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)

        ' In the table model, the local filter is added InsideQuery for Oracle compatibility
        m_WhereString = " WHERE " + Me.filterString + "  T2.[ClientGUID] = ?"

        ' sql command
        scmdbuf = "SELECT T2.[ClientGUID], T1.[AppointmentGUID], T2.[AppointmentDate], T1.[ConsultationGUID], T1.[CNumeric1], T1.[CNumeric2], T1.[CNumeric3], T1.[CNumeric4], T1.[CNumeric5], T1.[CNumeric6], T1.[CNumeric7], T1.[CNumeric8], T1.[CNumeric9] FROM ([Consultation] T1 " + _
	"INNER JOIN [Appointments] T2 ON T2.[AppointmentGUID] = T1.[AppointmentGUID])" + m_WhereString + " " + Me.orderString + "  "

        ' prepare the command
        cmConsultationSelect2 = connDefault.GetNewCommand(scmdbuf, False)

        ' parameters
        If cmConsultationSelect2.IDbCommand.Parameters.Count = 0 Then
            cmConsultationSelect2.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", System.Data.SqlDbType.UniqueIdentifier))

        End If
        cmConsultationSelect2.SetParameter(0, AV8ClientG)


        ' execute the command
        cmConsultationSelect2.ErrorMask = cmConsultationSelect2.ErrorMask Or ErrorMask.NoErrorOnNoDataFound
        ConsultationSelect2 = cmConsultationSelect2.FetchData()

        ' set fields
        While cmConsultationSelect2.HasMoreRows AndAlso startRow > 0
            startRow -= 1
            cmConsultationSelect2.HasMoreRows = ConsultationSelect2.Read
        End While

        Dim counter As Integer = 0
        ' counter starts at 0 and only grows, so maxRows -1 never stops the loop and every
        ' remaining row is read, while maxRows 0 adds none. Example: startRow 10 and maxRows 5
        ' copy the 11th to 15th rows.
        While cmConsultationSelect2.HasMoreRows AndAlso counter <> maxRows
            ' Column indexes follow the SELECT list: 0 ClientGUID, 1 AppointmentGUID, 2
            ' AppointmentDate, 3 ConsultationGUID, 4 to 12 CNumeric1 to CNumeric9.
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
            rowConsultation = Me.dpDietChartsSet.Consultation.NewConsultationRow

            ' set columns
            rowConsultation("ClientGUID") = IIf(m__ClientGUIDIsNull, Convert.DBNull, m_ClientGUID)
            rowConsultation("AppointmentGUID") = IIf(m__AppointmentGUIDIsNull, Convert.DBNull, m_AppointmentGUID)
            rowConsultation("AppointmentDate") = IIf(m__AppointmentDateIsNull, Convert.DBNull, m_AppointmentDate)
            rowConsultation("ConsultationGUID") = IIf(m__ConsultationGUIDIsNull, Convert.DBNull, m_ConsultationGUID)
            rowConsultation("CNumeric1") = IIf(m__CNumeric1IsNull, Convert.DBNull, m_CNumeric1)
            rowConsultation("CNumeric2") = IIf(m__CNumeric2IsNull, Convert.DBNull, m_CNumeric2)
            rowConsultation("CNumeric3") = IIf(m__CNumeric3IsNull, Convert.DBNull, m_CNumeric3)
            rowConsultation("CNumeric4") = IIf(m__CNumeric4IsNull, Convert.DBNull, m_CNumeric4)
            rowConsultation("CNumeric5") = IIf(m__CNumeric5IsNull, Convert.DBNull, m_CNumeric5)
            rowConsultation("CNumeric6") = IIf(m__CNumeric6IsNull, Convert.DBNull, m_CNumeric6)
            rowConsultation("CNumeric7") = IIf(m__CNumeric7IsNull, Convert.DBNull, m_CNumeric7)
            rowConsultation("CNumeric8") = IIf(m__CNumeric8IsNull, Convert.DBNull, m_CNumeric8)
            rowConsultation("CNumeric9") = IIf(m__CNumeric9IsNull, Convert.DBNull, m_CNumeric9)

            ' fill the row
            AddRowConsultation()
            counter += 1


            ' Advances after the row is stored so the loop test sees whether another record
            ' exists.
            cmConsultationSelect2.HasMoreRows = ConsultationSelect2.Read
        End While

        ' close the cursor
        ConsultationSelect2.Close()

        ' The data store is disposed here on the normal path; the callers' Finally blocks call
        ' Cleanup again.
        Cleanup()
    End Sub

    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

    ' ************************************************************************************
    ' adds a row in the dataset
    Private Sub AddRowConsultation()
        ' fill the row
        Me.dpDietChartsSet.Consultation.AddConsultationRow(rowConsultation)
        ' Marks the row Unchanged, so loaded rows do not show as pending inserts in the data set.
        rowConsultation.AcceptChanges()
    End Sub


    ' filter condition
    Public Property Filter() As String Implements IdpDietChartsDataAdapter.Filter
        Get
            Filter = filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            ' The converted form is what both queries embed; the raw text is kept only for the
            ' getter.
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property


    ' ************************************************************************************
    ' Loads the order for entity Consultation
    Private Sub Init_order_Consultation()
        ' Assigned through the Order property, leaving an empty list for callers to fill with
        ' OrderAttribute entries.
        Order = New ArrayList()
    End Sub

    ''' <summary>
    ''' Column text indexed by Attribute value, so its order must match the enum:
    ''' Attribute.CNumeric1 is 4 and maps to "T1.[CNumeric1]".
    ''' </summary>
    Private Shared attributeNames() As String = New [String]() {"T2.[ClientGUID]", "T1.[AppointmentGUID]", "T2.[AppointmentDate]", "T1.[ConsultationGUID]", "T1.[CNumeric1]", "T1.[CNumeric2]", "T1.[CNumeric3]", "T1.[CNumeric4]", "T1.[CNumeric5]", "T1.[CNumeric6]", "T1.[CNumeric7]", "T1.[CNumeric8]", "T1.[CNumeric9]"}

    ' ************************************************************************************
    ' Get the attribute name in the work convention
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        ' The enum value is used directly as the array index.
        GetAttributeName = attributeNames(attribute)
    End Function


    ' ************************************************************************************
    ' Initialize data member
    Private Sub Initialize()

        ' Resets every scratch field so values from an earlier fill do not leak into this one.
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
        AV8ClientG = Guid.Empty
        scmdbuf = ""
        m_WhereString = ""
        m_RecordCount = 0
        m__ClientGUIDIsNull = False
        m_ClientGUID = System.Guid.Empty
        m__AppointmentGUIDIsNull = False
        m_AppointmentGUID = System.Guid.Empty
        m__AppointmentDateIsNull = False
        m_AppointmentDate = New DateTime
        m__ConsultationGUIDIsNull = False
        m_ConsultationGUID = System.Guid.Empty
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

        ' Only fills an unset transaction, so one assigned by the caller takes precedence over the
        ' thread slot.
        If Transaction Is Nothing Then Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)

    End Sub

    ' order attribute class
    Public Class OrderAttribute

        '  Members
        Public OrderAttributeName As Attribute
        ''' <summary>
        ''' True gives ascending in the normal ORDER BY string, False gives DESC.
        ''' </summary>
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String


        '  OrderAttribute class constructor
        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            ' Column text is resolved once here, when the attribute is given, and GetOrderString
            ' uses it as stored.
            Me.OrderAttributeString = dpDietChartsDataAdapter.attributeNames(Me.OrderAttributeName)
        End Sub

        '  OrderAttribute class constructor
        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            ' Without a direction the attribute sorts ascending.
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = dpDietChartsDataAdapter.attributeNames(Me.OrderAttributeName)
        End Sub

    End Class


    ' enumeration of the attribute of the table
    Public Enum Attribute

        ''' <summary>
        ''' Values 0 to 12 follow the SELECT column order and the attributeNames array; reordering
        ''' them changes what each index refers to.
        ''' </summary>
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

End Class
End Namespace
