' Fills the Consultation table of a dpDASSDataSet with the consultations whose appointment belongs
' to one client, by running a SELECT over Consultation inner-joined to Appointments and copying
' each row in. The typed Fill and FillPage overloads that take a client GUID reset per-call state,
' open a connection in Transaction when one is set, store the GUID as the fill parameter and call
' executePrivate. The overloads without a GUID reuse the one stored by an earlier call.
' GetRecordCount runs a matching COUNT(*) so callers can size pages, while Filter and Order shape
' the SQL text of both queries.
Option Explicit On
Option Strict On

Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlTypes
Imports System.Data.SqlServerCe
Imports System.Collections
Imports System.Resources
Imports System.Reflection
Imports System.Threading

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Logging

Imports Deklarit.Data
Imports MP
Imports MP.Generic
Imports MP.MPBF
Imports MP.Licence
Namespace MPBF.SQLCE
''' <summary>
''' Connection, readers, current row values and the target data set are all held in instance fields,
''' so one instance can run only one fill or count at a time.
''' </summary>
Public Class dpDASSDataAdapter
    Implements IDataAdapter
    Implements IdpDASSDataAdapter

    '
    ' DataAdapter Constructor.
    '
    Public Sub New()
        MyBase.New()

        ' The data store is created only here; Cleanup disposes it after each fill or count, and
        ' later calls use this same instance again.
        dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

        Init_order_Consultation()
        ' Order is empty at this point, so both strings are empty; Fill and FillPage rebuild them
        ' from whatever Order holds when they are called.
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)

    End Sub

    ''
    '' @version	4.3.5	Transaction handling
    '' @since	4.3.5
    ''
    Public Property Transaction() As IDbTransaction Implements IdpDASSDataAdapter.Transaction
        Get
            ' Fill, FillPage and GetRecordCount pass this value to GetReadWriteConnection. When it
            ' is Nothing, Initialize copies any ambient transaction from the thread's named data
            ' slot, and a value found there is kept for later calls.
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

    ''
    '' @version	2.5.2	Order Collection
    '' @since	2.5.2
    ''
    Public Property Order() As ArrayList Implements IdpDASSDataAdapter.Order
        Get
            ' Items are OrderAttribute objects; a change takes effect at the next Fill or
            ' FillPage, which rebuild the ORDER BY text.
            Return orderArray
        End Get
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property
    ''' <summary>
    ''' AscendingOrder False reverses each direction. Example: AppointmentDate descending alone
    ''' gives " ORDER BY  T2.[AppointmentDate] DESC" for True and " ORDER BY  T2.[AppointmentDate]"
    ''' for False; an empty list gives "".
    ''' </summary>
    Public Shared Function GetOrderString(ListOrder As ArrayList, AscendingOrder As Boolean) As String
        Dim strOrder As String = ""
        Dim kw As String = ""
        If ListOrder.Count > 0 Then
            kw = " ORDER BY "
        End If
        Dim F As OrderAttribute
        For Each F In ListOrder
            If F.OrderAttributeAscending = AscendingOrder Then
                strOrder = strOrder & kw & " " & F.OrderAttributeString
            Else
                strOrder = strOrder & kw & " " & F.OrderAttributeString & " DESC"
            End If
            kw = ", "
        Next
        Return strOrder
    End Function

    ''-
    '' Interface MissingMappingAction to be implemented:
    ''
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements IDataAdapter.MissingMappingAction
        Get
            ' The setter discards its value, so Passthrough is always reported.
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
        End Set
    End Property

    ''-
    '' Interface MissingSchemaAction to be implemented:
    ''
    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
        Get
            ' The setter is likewise ignored, so Ignore is always reported.
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
        End Set
    End Property

    ''-
    '' Interface TableMappings to be implemented:
    ''
    Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
        Get
            ' Each read returns a new, empty collection, so mappings added to it are not kept.
            TableMappings = New DataTableMappingCollection
        End Get
    End Property

    ''-
    '' Set the XSD schema for the DataSet (TableMappings)
    ''   - dataSet
    ''   - schemaType
    '' Returns the DataTable[s] which got the schema
    ''
    Public Overridable Function [FillSchema](ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
        ' Create a temporary array for tables
        Dim tableSchemas(dataSet.Tables.Count - 1) As DataTable
        ' Returns the tables the data set already has, without reading any schema from the
        ' database; a data set with no tables gives an empty array, because the upper bound Count
        ' - 1 is -1.
        dataSet.Tables.CopyTo(tableSchemas, 0)

        Return tableSchemas
    End Function

    ''' <summary>
    ''' Every call throws, so this adapter cannot save changes.
    ''' </summary>
    Public Overridable Function [Update](ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
        ' We are not implementing Update for the moment
        Throw New System.InvalidOperationException()
    End Function

    ''-
    '' @version	1.4.0	DataSet
    '' @since	1.4.0	DataSet
    ''
    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        ' Created on first use as a single ClientGUID parameter; slot 0 also remembers the client
        ' for the Fill and FillPage overloads that take no GUID.
        If Me.fillDataParameters Is Nothing Then
            Dim ClientGUID As New SqlCeParameter("ClientGUID", System.Data.SqlDbType.UniqueIdentifier)
            fillDataParameters = New SqlCeParameter() {ClientGUID}
        End If
        Return fillDataParameters
    End Function
    ''' <summary>
    ''' Makes sure the parameter array exists, then records the GUID in slot 0.
    ''' </summary>
    Private Sub SetFillParameters(ByVal clientGUID As System.Guid)

        If Me.fillDataParameters Is Nothing Then
            Me.GetFillParameters()
        End If
        fillDataParameters(0).Value = clientGUID

    End Sub

    ''-
    '' Fill the DataSet with maxRows
    ''	-	dataSet
    '' Returns the number of rows retrieved
    ''
    ''	@version	2.5.2	Order Collection
    ''	@since	2.5.2
    ''->
    Public Overridable Function [Fill](ByVal dataSet As dpDASSDataSet, ByVal clientGUID As System.Guid) As System.Int32 Implements IdpDASSDataAdapter.Fill

        ' Initialize resets the per-row fields and may adopt an ambient transaction, so it has to
        ' run before the connection is opened below.
        Initialize()

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        Me.dpDASSSet = dataSet

        ' Recording the GUID here lets the overloads without a GUID repeat this client later;
        ' av8ClientG is the value executePrivate binds to the query.
        SetFillParameters(clientGUID)
        ' Fill of dpDASSSet.Consultation
        av8ClientG = clientGUID
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        Try
            ' With startRow 0 nothing is skipped. The row counter starts at 0 and only grows, so
            ' it never equals -1, and every matching row is added.
            executePrivate(0, -1)
        Finally
            Cleanup()
        End Try
        ' The result is always 0, not a row count; the rows are in dataSet.Consultation.
        Return 0
    End Function

    ''-
    '' Fill the DataSet starting at startRow until maxRows
    ''	-	dataSet
    '' Returns the number of rows retrieved
    ''
    ''	@version	2.5.2	Order Collection
    ''	@since	2.5.2
    ''->
    Public Overridable Function [FillPage](ByVal dataSet As dpDASSDataSet, ByVal clientGUID As System.Guid, ByVal startRow As System.Int32, ByVal maxRows As System.Int32) As System.Int32 Implements IdpDASSDataAdapter.FillPage

        Initialize()

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        Me.dpDASSSet = dataSet

        SetFillParameters(clientGUID)
        ' Fill of dpDASSSet.Consultation

        av8ClientG = clientGUID
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        Try
            ' Example: startRow 20 and maxRows 10 skip the first 20 matching rows and add at most
            ' the next 10, rows 21 to 30 in the current order; maxRows 0 adds nothing.
            executePrivate(startRow, maxRows)
        Finally
            Cleanup()
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Initialize is not called here, so the count uses whatever Transaction is already set and
    ''' does not look for an ambient one.
    ''' </summary>
    Public Overridable Function GetRecordCount(ByVal clientGUID As System.Guid) As System.Int32 Implements IdpDASSDataAdapter.GetRecordCount

        Try
            SetFillParameters(clientGUID)
            Return GetInternalRecordCount(clientGUID)
        Finally
            Cleanup()
        End Try

    End Function
    Private Function GetInternalRecordCount(ByVal clientGUID As System.Guid) As System.Int32
        ' Get total number of rows if using paging
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)


        ' Filter and the client condition apply here, as in a fill.
        Dim m_WhereString As String = " WHERE " & Me.filterString & "  T2.[ClientGUID] = ?"
        ' The join, filter text and client condition are the same as in executePrivate, but there
        ' is no ORDER BY, so the count matches the rows a full Fill would add.
        scmdbuf = "SELECT COUNT(*)" & _
            " FROM ([Consultation] T1 INNER JOIN [Appointments] T2 ON T2.[AppointmentGUID] = T1.[AppointmentGUID])" & m_WhereString & "  "


        cmConsultationSelect1 = connDefault.GetNewCommand(scmdbuf, False)
        ' This check keeps at most one ClientGUID parameter on the command before SetParameter
        ' fills slot 0.
        If cmConsultationSelect1.IDbCommand.Parameters.Count = 0 Then
            cmConsultationSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
        End If
        cmConsultationSelect1.SetParameter(0, clientGUID)
        cmConsultationSelect1.ErrorMask = cmConsultationSelect1.ErrorMask Or ErrorMask.NoRowsAffected ' Change processing of No Rows Affected errors
        ConsultationSelect1 = cmConsultationSelect1.FetchData()

        ' A NULL result counts as 0.
        If ConsultationSelect1.IsDBNull(0) Then
            m_RecordCount = 0
        Else
            m_RecordCount = ConsultationSelect1.GetInt32(0)
        End If

        ConsultationSelect1.Close()

        Return m_RecordCount
    End Function

    ''' <summary>
    ''' A dpDASSDataSet is filled directly; any other data set gets a new typed set filled and
    ''' merged into it. Either way, the client GUID comes from the parameter stored by an earlier
    ''' call.
    ''' </summary>
    Public Overridable Function [Fill](ByVal dataSet As System.Data.DataSet) As System.Int32 Implements System.Data.IDataAdapter.Fill, IdpDASSDataAdapter.Fill

        Me.dpDASSSet = TryCast(dataSet, dpDASSDataSet)
        If Not Me.dpDASSSet Is Nothing Then
            Return Fill(Me.dpDASSSet)
        End If

        Me.dpDASSSet = New dpDASSDataSet
        Fill(Me.dpDASSSet)
        dataSet.Merge(Me.dpDASSSet)

        Return 0
    End Function

    ''-
    '' Fill the DataSet with maxRows
    ''   - dataSet
    ''	- startRow
    ''	- maxRows
    '' Returns the number of rows retrieved
    ''
    ''	@version	2.5.2	Order Collection
    ''	@since	2.5.2
    ''->
    Public Overridable Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As System.Int32, ByVal maxRows As System.Int32) As System.Int32 Implements IdpDASSDataAdapter.FillPage

        ' Routes the call the same way as Fill(DataSet), passing the paging values through.
        Me.dpDASSSet = TryCast(dataSet, dpDASSDataSet)

        If Not Me.dpDASSSet Is Nothing Then
            Return FillPage(Me.dpDASSSet, startRow, maxRows)
        End If

        Me.dpDASSSet = New dpDASSDataSet

        Call FillPage(Me.dpDASSSet, startRow, maxRows)
        dataSet.Merge(Me.dpDASSSet)

        Return 0

    End Function

    ''-
    '' Fill the DataSet
    ''	-	dataSet
    '' Returns the number of rows retrieved
    ''
    ''	@version	2.5.2	Order Collection
    ''	@since	2.5.2
    ''->
    Public Overridable Function [Fill](ByVal dataSet As dpDASSDataSet) As System.Int32 Implements IdpDASSDataAdapter.Fill
        ' The parameter array has to exist, and any overload that takes a client GUID creates it;
        ' otherwise ArgumentException is thrown. The stored value goes through its string form
        ' back into a Guid.
        If (Me.fillDataParameters IsNot Nothing) Then
            Fill(dataSet, New System.Guid(Me.fillDataParameters(0).Value.ToString()))
        Else
            Throw New System.ArgumentException
        End If


        Return 0
    End Function


    ''-
    '' Fill the DataSet starting at startRow until maxRows
    ''	-	dataSet
    '' Returns the number of rows retrieved
    ''
    ''	@version	2.5.2	Order Collection
    ''	@since	2.5.2
    ''->
    Public Overridable Function [FillPage](ByVal dataSet As dpDASSDataSet, ByVal startRow As System.Int32, ByVal maxRows As System.Int32) As System.Int32 Implements IdpDASSDataAdapter.FillPage
        ' As in the typed Fill, the client GUID stored by an earlier call is used again.
        If (Me.fillDataParameters IsNot Nothing) Then
            FillPage(dataSet, New System.Guid(Me.fillDataParameters(0).Value.ToString()), startRow, maxRows)
        Else
            Throw New System.ArgumentException
        End If


        Return 0
    End Function


    ''-
    '' Get the data from the table/procedure
    '' (Private method)
    ''	@version	2.6.0	Paging
    ''	@since	2.6.0
    ''->
    Public Sub executePrivate(ByVal startRow As Int32, ByVal maxRows As Int32)
        ' The filter text comes before the client condition, and the ? placeholder is bound by
        ' position to the single ClientGUID parameter set below.
        Me.m_WhereString = " WHERE " & Me.filterString & "  T2.[ClientGUID] = ?"
        scmdbuf = "SELECT T1.[ConsultationGUID], T2.[ClientGUID], T2.[AppointmentDate], T1.[CNumeric61], T1.[CNumeric62], T1.[CNumeric63], T1.[CNumeric64], T1.[CNumeric65], T1.[CNumeric66], T1.[AppointmentGUID]" & _
            " FROM ([Consultation] T1 INNER JOIN [Appointments] T2 ON T2.[AppointmentGUID] = T1.[AppointmentGUID])" & m_WhereString & " " & orderString & "  "


        cmConsultationSelect2 = connDefault.GetNewCommand(scmdbuf, False)
        If cmConsultationSelect2.IDbCommand.Parameters.Count = 0 Then
            cmConsultationSelect2.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
        End If
        cmConsultationSelect2.SetParameter(0, av8ClientG)
        cmConsultationSelect2.ErrorMask = cmConsultationSelect2.ErrorMask Or ErrorMask.NoRowsAffected ' Change processing of No Rows Affected errors
        ' Both loops below read columns before any Read, so they rely on FetchData leaving the
        ' reader on the first row and HasMoreRows saying whether that row exists.
        ConsultationSelect2 = cmConsultationSelect2.FetchData()

        ' Skip unused rows
        While cmConsultationSelect2.HasMoreRows AndAlso startRow > 0
            startRow -= 1
            cmConsultationSelect2.HasMoreRows = ConsultationSelect2.Read()
        End While

        ' For speed, MinValue will be used as an indicator of a newly added record
        ' Otherwise, action taken depends on datatype and column default value.

        Dim i As Int32 = 0

        ' Repeat for each physical database record
        While cmConsultationSelect2.HasMoreRows AndAlso i <> maxRows

            ' Each Get call also sets the matching IsNull flag, and the row assignments below turn
            ' a set flag into DBNull.
            m_ClientGUID = dsDefault.Db.GetGuidNE(ConsultationSelect2, 1, m__ClientGUIDIsNull)
            m_AppointmentDate = dsDefault.Db.GetDateTime(ConsultationSelect2, 2, m__AppointmentDateIsNull)
            m_CNumeric61 = dsDefault.Db.GetDecimalNE(ConsultationSelect2, 3, m__CNumeric61IsNull)
            m_CNumeric62 = dsDefault.Db.GetDecimalNE(ConsultationSelect2, 4, m__CNumeric62IsNull)
            m_CNumeric63 = dsDefault.Db.GetDecimalNE(ConsultationSelect2, 5, m__CNumeric63IsNull)
            m_CNumeric64 = dsDefault.Db.GetDecimalNE(ConsultationSelect2, 6, m__CNumeric64IsNull)
            m_CNumeric65 = dsDefault.Db.GetDecimalNE(ConsultationSelect2, 7, m__CNumeric65IsNull)
            m_CNumeric66 = dsDefault.Db.GetDecimalNE(ConsultationSelect2, 8, m__CNumeric66IsNull)
            m_AppointmentGUID = dsDefault.Db.GetGuidNE(ConsultationSelect2, 9, m__AppointmentGUIDIsNull)

            ' Fill the row for table dpDASSSet.Consultation with data
            m_ClientGUID = dsDefault.Db.GetGuidNE(ConsultationSelect2, 1, m__ClientGUIDIsNull)
            m_AppointmentDate = dsDefault.Db.GetDateTime(ConsultationSelect2, 2, m__AppointmentDateIsNull)

            ' A new row is built from the typed table so it has that table's columns before the
            ' values are copied in.
            Me.rowConsultation = dpDASSSet.Consultation.NewConsultationRow
            rowConsultation("ClientGUID") = IIf(m__ClientGUIDIsNull, Convert.DBNull, m_ClientGUID)
            rowConsultation("AppointmentDate") = IIf(m__AppointmentDateIsNull, Convert.DBNull, m_AppointmentDate)
            rowConsultation("CNumeric61") = IIf(m__CNumeric61IsNull, Convert.DBNull, m_CNumeric61)
            rowConsultation("CNumeric62") = IIf(m__CNumeric62IsNull, Convert.DBNull, m_CNumeric62)
            rowConsultation("CNumeric63") = IIf(m__CNumeric63IsNull, Convert.DBNull, m_CNumeric63)
            rowConsultation("CNumeric64") = IIf(m__CNumeric64IsNull, Convert.DBNull, m_CNumeric64)
            rowConsultation("CNumeric65") = IIf(m__CNumeric65IsNull, Convert.DBNull, m_CNumeric65)
            rowConsultation("CNumeric66") = IIf(m__CNumeric66IsNull, Convert.DBNull, m_CNumeric66)
            AddRowConsultation()

            i = i + 1
            cmConsultationSelect2.HasMoreRows = ConsultationSelect2.Read()


        End While

        ' The reader is closed before Cleanup disposes the data store.
        ConsultationSelect2.Close()

        Cleanup()
    End Sub


    Dim dsDefault As DataStore
    Dim connDefault As ReadWriteConnection
    Dim cmConsultationSelect1 As ReadWriteCommand
    Dim ConsultationSelect1 As IDataReader
    Dim cmConsultationSelect2 As ReadWriteCommand
    Dim ConsultationSelect2 As IDataReader


    ''' <summary>
    ''' There is no null check here; the constructor always sets dsDefault.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub
    Private Sub AddRowConsultation()
        Me.dpDASSSet.Consultation.AddConsultationRow(rowConsultation)
        ' AcceptChanges marks each loaded row as Unchanged, so the data set does not hold the
        ' fetched rows as pending inserts.
        rowConsultation.AcceptChanges()
    End Sub

    Private dpDASSSet As dpDASSDataSet
    Private daCurrentTransaction As IDbTransaction
    Private filterCondition As String

    Private filterString, filterStringCond As String

    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList
    ''' <summary>
    ''' Holds the single ClientGUID parameter; its value in slot 0 is the client the overloads
    ''' without a GUID will fill.
    ''' </summary>
    Private fillDataParameters() As SqlCeParameter
    Private rowConsultation As dpDASSDataSet.ConsultationRow

    Private m_RecordCount As Int32
    ''' <summary>
    ''' Each flag is set by the matching Get call in executePrivate; when it is true, that column is
    ''' written as DBNull.
    ''' </summary>
    Private m__ClientGUIDIsNull As Boolean
    Private m__AppointmentDateIsNull As Boolean
    Private m__CNumeric61IsNull As Boolean
    Private m__CNumeric62IsNull As Boolean
    Private m__CNumeric63IsNull As Boolean
    Private m__CNumeric64IsNull As Boolean
    Private m__CNumeric65IsNull As Boolean
    Private m__CNumeric66IsNull As Boolean
    Private m__AppointmentGUIDIsNull As Boolean

    ''' <summary>
    ''' These fields hold the current row's values between reading them and copying them into the
    ''' new row.
    ''' </summary>
    Private m_CNumeric61 As Decimal
    Private m_CNumeric62 As Decimal
    Private m_CNumeric63 As Decimal
    Private m_CNumeric64 As Decimal
    Private m_CNumeric65 As Decimal
    Private m_CNumeric66 As Decimal

    ''' <summary>
    ''' The client GUID bound to the select in executePrivate; Initialize resets it to Guid.Empty
    ''' and Fill or FillPage set it again.
    ''' </summary>
    Private av8ClientG As System.Guid
    Private scmdbuf As String
    Private m_WhereString As String
    Private m_AppointmentDate As Date
    Private m_ClientGUID As System.Guid
    Private m_AppointmentGUID As System.Guid

    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager


    ''-
    '' Names for corresponding attributes
    ''
    Public Enum Attribute
        ''' <summary>
        ''' Values index attributeNames by position; for example, CNumeric61 is 2, which gives
        ''' "T1.[CNumeric61]".
        ''' </summary>
        ClientGUID
        AppointmentDate
        CNumeric61
        CNumeric62
        CNumeric63
        CNumeric64
        CNumeric65
        CNumeric66
    End Enum
    ''' <summary>
    ''' The column text is looked up once, at construction; the one-argument constructor sorts
    ''' ascending.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String
        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = dpDASSDataAdapter.attributeNames(CInt(Me.OrderAttributeName))
        End Sub
        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = dpDASSDataAdapter.attributeNames(CInt(Me.OrderAttributeName))
        End Sub
    End Class

    ''-
    '' Property to get or set Filter condition
    ''
    ''	@version	3.0.4
    ''	@since	3.0.4
    ''
    Property Filter() As String Implements IdpDASSDataAdapter.Filter
        Get
            ' The derived filterString goes into the WHERE clause of both the count and the
            ' select, so paging and counting see the same rows.
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    ' ======================================================================
    ' =              General attributes definitions                        =
    ' ======================================================================
    ' Arrays for column names for each table, index array using Attribute constants



    Private Shared attributeNames As String() = {"T2.[ClientGUID]", "T2.[AppointmentDate]", "T1.[CNumeric61]", _
         "T1.[CNumeric62]", "T1.[CNumeric63]", "T1.[CNumeric64]", "T1.[CNumeric65]", "T1.[CNumeric66]"}
    ''-
    '' Initialize the default order
    ''
    Private Sub Init_order_Consultation()
        Order = New ArrayList
        'If you want to sort by the attributes, use:
        '   Order.Add(new orderAttribute(Attribute.attribute[, true|false])).
        'By default the sort is ascending but you can change it passing false
    End Sub

    ''-
    '' Get the attribute name for a given attribute
    ''
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        ' A value outside the enum's range indexes past the array and throws
        ' IndexOutOfRangeException.
        Return attributeNames(CInt(attribute))
    End Function


    ''' <summary>
    ''' Called at the start of each Fill and FillPage. It resets the bound GUID, SQL text, count and
    ''' every row value and null flag, so nothing carries over from the previous call.
    ''' </summary>
    Private Sub Initialize()

        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())

        av8ClientG = System.Guid.Empty
        scmdbuf = ""
        m_WhereString = ""
        m_RecordCount = 0


        m__ClientGUIDIsNull = False
        m_ClientGUID = System.Guid.Empty
        m__AppointmentDateIsNull = False
        m_AppointmentDate = Nothing
        m__CNumeric61IsNull = False
        m_CNumeric61 = 0
        m__CNumeric62IsNull = False
        m_CNumeric62 = 0
        m__CNumeric63IsNull = False
        m_CNumeric63 = 0
        m__CNumeric64IsNull = False
        m_CNumeric64 = 0
        m__CNumeric65IsNull = False
        m_CNumeric65 = 0
        m__CNumeric66IsNull = False
        m_CNumeric66 = 0
        m__AppointmentGUIDIsNull = False
        m_AppointmentGUID = System.Guid.Empty

        ' If a transaction is not yet active
        If Transaction Is Nothing Then
            ' Get any ambient transaction
            Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
            ' When absent, no need to set Transaction property
        End If
    End Sub

End Class
End Namespace
