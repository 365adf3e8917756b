' Loads Appointments rows (AppointmentGUID and ClientGUID) for one appointment Guid into the typed
' dpAppointmentClientsDataSet. It can load every row, a TOP-n first page, or a ROW_NUMBER window,
' and can also count matching rows. Each public Fill or FillPage runs Initialize, opens a
' connection tied to the current or thread-slot transaction, records the Guid in the fill
' parameters and in AV8Appoint, rebuilds the ORDER BY text from Order, and then calls
' executePrivate. Filter and Order are shared instance state that shapes every later query. The
' adapter does not support Update.
Imports System
Imports System.Data
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Runtime.InteropServices
Imports System.Resources
Imports System.Reflection
Imports vellaLix.BELBENIA
Namespace MPBF.SQL
Public Class dpAppointmentClientsDataAdapter
    Implements IDataAdapter
    Implements IdpAppointmentClientsDataAdapter

	''' <summary>
	''' One sort key. Its column expression is looked up in attributeNames by the enum's numeric
	''' value at construction, so the Attribute members must stay in the same order as that array.
	''' </summary>
	Public Class OrderAttribute
    	Public OrderAttributeName As Attribute
		Public OrderAttributeAscending As Boolean
		Public OrderAttributeString As String
		
		Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = orderAttributeAscending
			Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
		End Sub
		
		Public Sub New(ByVal orderAttributeName As Attribute)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = True
			Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
		End Sub

    End Class
    
	#Region "Member Variables"
	Dim dpAppointmentClientsSet As dpAppointmentClientsDataSet
	Dim daCurrentTransaction As IDbTransaction
	Dim filterCondition As String
    Dim filterString As String
	Dim filterStringCond As String
	Dim orderString As String
	Dim reverseOrderString As String
	Dim orderArray As ArrayList
    ''' <summary>
    ''' Lazily built single-element array whose slot 0 keeps the last appointment Guid, so the Fill
    ''' and FillPage overloads without a Guid can reuse it.
    ''' </summary>
    Dim fillDataParameters() As Data.Common.DbParameter
	Dim rowAppointments As dpAppointmentClientsDataSet.AppointmentsRow
	Dim m_RecordCount As Integer
	Dim scmdbuf As String
	Dim m_WhereString As String
    Dim sWhereSep As String
    ''' <summary>
    ''' Written by reference in GetGuidNE for each row read, telling executePrivate whether to store
    ''' DBNull instead of the Guid.
    ''' </summary>
    Dim m__AppointmentGUIDIsNull As Boolean
    Dim m__ClientGUIDIsNull As Boolean ' True if ClientGUID is null
    Dim AV8Appoint As Guid
	Dim m_AppointmentGUID As Guid
    Dim m_ClientGUID As Guid
	#End Region
    Dim dsDefault As DataStore
	Dim resourceManager As System.Resources.ResourceManager
	Dim resourceManagerTables As System.Resources.ResourceManager
	Dim connDefault As ReadWriteConnection
	Dim cmAppointmentsSelect1 As ReadWriteCommand
	Dim AppointmentsSelect1 As IDataReader    
	Dim cmAppointmentsSelect2 As ReadWriteCommand
	Dim AppointmentsSelect2 As IDataReader
	Public Sub New()
        ' The DataStore is built once per adapter for SQL Server through SqlClient, with the
        ' connection string from Configuration and the named transaction slot. The default sort is
        ' AppointmentGUID ascending.
        dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        Init_order_Appointments()
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)
	End Sub 
	
    Public Property Transaction() As System.Data.IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As System.Data.IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

    #Region "Order Constructs"
    Public Property Order() As ArrayList
        Get
            Return Me.orderArray
        End Get
        Set(ByVal Value As ArrayList)
            Me.orderArray = Value
        End Set
    End Property
    ''' <summary>
    ''' With Order holding AppointmentGUID ascending and ClientGUID descending, AscendingOrder True
    ''' gives " ORDER BY  TM1.[AppointmentGUID],  TM1.[ClientGUID] DESC", while False swaps which
    ''' key carries DESC. An empty list gives "".
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim SingleOrder As OrderAttribute
		Dim OrderString As String = ""
		Dim sOrderSeparator As String = ""
        If (ListOrder.Count > 0) Then
        	sOrderSeparator = " ORDER BY "
        End If
		For Each SingleOrder In ListOrder
			If SingleOrder.OrderAttributeAscending = AscendingOrder Then
				OrderString = OrderString + sOrderSeparator + " " + SingleOrder.OrderAttributeString
			Else
				' DESC is added whenever a key's flag differs from AscendingOrder, so passing
				' False inverts every key.
				OrderString = OrderString + sOrderSeparator + " " + SingleOrder.OrderAttributeString + " DESC"
			End If
			sOrderSeparator = ", "
		Next
		Return OrderString
	End Function

	Private Sub Init_order_Appointments()
		Order = New ArrayList
		Order.Add(New OrderAttribute(Attribute.AppointmentGUID, True))
	End Sub

    #End Region

    #Region "DBNetLink"
    ''' <summary>
    ''' Indexed by the Attribute enum value, so 0 gives the AppointmentGUID column and 1 gives the
    ''' ClientGUID column, both qualified with the TM1 alias the queries use.
    ''' </summary>
    Private Shared attributeNames() As String = {"TM1.[AppointmentGUID]", "TM1.[ClientGUID]"}

    #End Region

    #Region "Enumerations"
    Public Enum Attribute
    	AppointmentGUID
    	ClientGUID
    End Enum

	#End Region

	#Region "Properties"
   	''' <summary>
   	''' The setter discards its value, so this always reports Passthrough; MissingSchemaAction below
   	''' likewise always reports Ignore.
   	''' </summary>
   	Public Property MissingMappingAction() As MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
       Get 
		     Return System.Data.MissingMappingAction.Passthrough
       End Get
       Set(ByVal Value As System.Data.MissingMappingAction)
       End Set
   End Property
		     
   Public Property MissingSchemaAction() As MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
       Get 
		     Return System.Data.MissingSchemaAction.Ignore
       End Get
       Set(ByVal Value As System.Data.MissingSchemaAction)
       End Set
   End Property
   
   ''' <summary>
   ''' Each read returns a new empty collection, so mappings added to it are not kept.
   ''' </summary>
   Public ReadOnly Property TableMappings() As ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
       Get 
       	Dim dataTableMapping As Data.Common.DataTableMappingCollection
       	dataTableMapping = New Data.Common.DataTableMappingCollection
		Return dataTableMapping
       End Get
   End Property

    ''' <summary>
    ''' Returns the tables the DataSet already has, without adding schema; schemaType is not used.
    ''' </summary>
    Public Overridable Overloads Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
        Dim arrayDataTable(dataSet.Tables.Count - 1) As DataTable
        dataSet.Tables.CopyTo(arrayDataTable, 0)
        Return arrayDataTable
    End Function

    ''' <summary>
    ''' The adapter only reads, so any Update call throws.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Update
        Throw New InvalidOperationException
    End Function

    ''' <summary>
    ''' Builds the SqlClient parameter named AppointmentGUID only on first call and returns the same
    ''' cached array afterwards.
    ''' </summary>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        Dim DbProvFactory As System.Data.Common.DbProviderFactory

        If fillDataParameters Is Nothing Then
            DbProvFactory = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient")
            Dim appointmentGUIDParam As System.Data.Common.DbParameter = DbProvFactory.CreateParameter()

            appointmentGUIDParam.ParameterName = "AppointmentGUID"
            appointmentGUIDParam.DbType = System.Data.DbType.Guid

            Me.fillDataParameters = New System.Data.Common.DbParameter() {appointmentGUIDParam}
        End If
        Return fillDataParameters
    End Function

    Private Sub SetFillParameters(ByVal appointmentGUID As Guid)
        ' The array is built when needed, and the value is written on every call.
        If fillDataParameters Is Nothing Then
            GetFillParameters()
        End If
        Me.fillDataParameters(0).Value = appointmentGUID
    End Sub

	''' <summary>
	''' Loads every matching row. The Finally block disposes the DataStore even if the query throws.
	''' The return value is 0 whatever the number of rows loaded.
	''' </summary>
	Public Overridable Overloads Function Fill(ByVal dataSet As dpAppointmentClientsDataSet, ByVal appointmentGUID As Guid) As Integer Implements IdpAppointmentClientsDataAdapter.Fill
		Initialize()
		Try
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		dpAppointmentClientsSet = dataSet
        Me.SetFillParameters(appointmentGUID)
		AV8Appoint = appointmentGUID
		orderString = GetOrderString(Me.Order, True)
		reverseOrderString = GetOrderString(Me.Order, False)
            ' A maxRows of -1 selects the unpaged query and never stops the read loop early.
            executePrivate(0, -1)
		Finally
			Cleanup()
		End Try
		Return 0
	End Function

    Public Overridable Overloads Function FillPage(ByVal dataSet As dpAppointmentClientsDataSet, ByVal appointmentGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpAppointmentClientsDataAdapter.FillPage
        Initialize()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            dpAppointmentClientsSet = dataSet
            Me.SetFillParameters(appointmentGUID)
            AV8Appoint = appointmentGUID
            orderString = GetOrderString(Me.Order, True)
            reverseOrderString = GetOrderString(Me.Order, False)
            executePrivate(startRow, maxRows)
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

	Public Overridable Overloads Function GetRecordCount(ByVal appointmentGUID As Guid) As Integer Implements IdpAppointmentClientsDataAdapter.GetRecordCount
		Try
            Me.SetFillParameters(appointmentGUID)
            ' This path skips Initialize, so it uses whatever transaction the Transaction property
            ' already holds.
            Return GetInternalRecordCount(appointmentGUID)
		Finally
			Cleanup()
		End Try
	End Function
	Private Function GetInternalRecordCount(ByVal appointmentGUID As Guid) As Integer
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		' The count applies Filter and the TM1 alias in the same way as the rows Fill loads.
		Dim WhereStatement As String = " WHERE " + filterString + "  TM1.[AppointmentGUID] = @AppointmentGUID"
		scmdbuf = "SELECT COUNT(*) FROM [Appointments] TM1" + WhereStatement + "  "
		cmAppointmentsSelect1 = connDefault.GetCommand(scmdbuf, False)

		If cmAppointmentsSelect1.IDbCommand.Parameters.Count = 0 Then
			cmAppointmentsSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentGUID", DbType.Guid))
		End If
		cmAppointmentsSelect1.SetParameter(0, appointmentGUID)
		
		' NotFound is added to the error mask so an empty result is not raised as an error.
		cmAppointmentsSelect1.ErrorMask = cmAppointmentsSelect1.ErrorMask Or ErrorMask.NotFound
		AppointmentsSelect1 = cmAppointmentsSelect1.FetchData
		' A NULL first column is read as a count of 0; otherwise the integer COUNT(*) value is
		' returned.
		If AppointmentsSelect1.IsDBNull(0) Then
			m_RecordCount = 0
		Else
			m_RecordCount = AppointmentsSelect1.GetInt32(0)
        End If
        AppointmentsSelect1.Close()
        Return m_RecordCount
    End Function

    Public Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IdpAppointmentClientsDataAdapter.Fill
        ' TryCast gives Nothing when given a DataSet of another type.
        dpAppointmentClientsSet = TryCast(dataSet, dpAppointmentClientsDataSet)
		If Not dpAppointmentClientsSet Is Nothing Then
			Return Fill(dpAppointmentClientsSet)
		Else
			' For any other DataSet type, rows are loaded into a new typed set and then merged
			' into the caller's DataSet; the result is always 0 on this path.
			dpAppointmentClientsSet = New dpAppointmentClientsDataSet
			Fill(dpAppointmentClientsSet)
			dataSet.Merge(dpAppointmentClientsSet)
			Return 0
		End If
    End Function

    Public Overridable Overloads Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpAppointmentClientsDataAdapter.FillPage
        dpAppointmentClientsSet = TryCast(dataSet, dpAppointmentClientsDataSet)
        If Not dpAppointmentClientsSet Is Nothing Then
            Return FillPage(dpAppointmentClientsSet, startRow, maxRows)
        Else
            dpAppointmentClientsSet = New dpAppointmentClientsDataSet
            FillPage(dpAppointmentClientsSet, startRow, maxRows)
            dataSet.Merge(dpAppointmentClientsSet)
            Return 0
        End If
    End Function

	''' <summary>
	''' Reuses the Guid stored by an earlier Fill, FillPage or GetRecordCount; if no parameter array
	''' exists yet, this throws ArgumentException.
	''' </summary>
	Public Overridable Overloads Function Fill(ByVal dataSet As dpAppointmentClientsDataSet) As Integer Implements IdpAppointmentClientsDataAdapter.Fill
		If Not Me.fillDataParameters Is Nothing Then
            Me.Fill(dataSet, New Guid(Me.fillDataParameters(0).Value.ToString()))
        Else
            Throw New ArgumentException
		End If
		Return 0
	End Function

    Public Overridable Overloads Function FillPage(ByVal dataSet As dpAppointmentClientsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpAppointmentClientsDataAdapter.FillPage
        If Not Me.fillDataParameters Is Nothing Then
            Me.FillPage(dataSet, New Guid(Me.fillDataParameters(0).Value.ToString()), startRow, maxRows)
        Else
            Throw New ArgumentException
        End If
        Return 0
    End Function
    
	#End Region

	#Region "Methods"
	''' <summary>
	''' Builds the SELECT for the requested window, binds AV8Appoint, and copies each result row
	''' into the Appointments table. It expects connDefault, orderString and dpAppointmentClientsSet
	''' to be set by the caller.
	''' </summary>
	Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
		m_WhereString = " WHERE " + filterString + "  TM1.[AppointmentGUID] = @AppointmentGUID"


		Dim index As Integer
			' There are three cases: a negative maxRows loads all rows, startRow 0 uses TOP
			' maxRows, and any other start uses a ROW_NUMBER window over the same ORDER BY.
			If maxRows >= 0 Then
				If startRow = 0 Then
					Me.scmdbuf = "SELECT TOP " & maxRows.ToString & "  TM1.[AppointmentGUID], TM1.[ClientGUID]" + "  FROM [Appointments] TM1" + m_WhereString + "" + orderString + ""
				Else


                    If String.Compare(m_WhereString.TrimEnd(" "c), "".TrimEnd(" "c), False, System.Globalization.CultureInfo.CurrentCulture) = 0 Then
                        sWhereSep = " WHERE "
                    Else
                        sWhereSep = " AND "
                    End If
                    ' For startRow 20 and maxRows 10, the window keeps DK_PAGENUM BETWEEN 21 AND
                    ' 30, which is the 21st to 30th row in orderString order.
                    Me.scmdbuf = " SELECT * FROM ( SELECT  TM1.[AppointmentGUID], TM1.[ClientGUID], ROW_NUMBER() OVER " + " ( " + Me.orderString + " ) AS DK_PAGENUM " + " FROM [Appointments] TM1 " + Me.m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString + " AND " + (startRow + maxRows).ToString
				End If
			Else
				Me.scmdbuf = "SELECT TM1.[AppointmentGUID], TM1.[ClientGUID]" + " FROM [Appointments] TM1" + m_WhereString + "" + orderString + " "
			End If
		cmAppointmentsSelect2 = connDefault.GetCommand(scmdbuf, False)

		If cmAppointmentsSelect2.IDbCommand.Parameters.Count = 0 Then
			cmAppointmentsSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentGUID", DbType.Guid))
		End If
		cmAppointmentsSelect2.SetParameter(0, AV8Appoint)
		
		cmAppointmentsSelect2.ErrorMask = cmAppointmentsSelect2.ErrorMask Or ErrorMask.NotFound
		AppointmentsSelect2 = cmAppointmentsSelect2.FetchData
		index = 0
		' The loop stops after maxRows rows or when the reader runs out. With maxRows -1 the count
		' never matches, so all rows are read.
		While cmAppointmentsSelect2.HasMoreRows() And index <> maxRows
			m_AppointmentGUID = dsDefault.Db.GetGuidNE(AppointmentsSelect2, 0, m__AppointmentGUIDIsNull)
			m_ClientGUID = dsDefault.Db.GetGuidNE(AppointmentsSelect2, 1, m__ClientGUIDIsNull)
			rowAppointments = dpAppointmentClientsSet.Appointments.NewAppointmentsRow()
			' IIf evaluates both branches and returns an Object, so a null column becomes DBNull
			' in the row rather than Guid.Empty.
			rowAppointments.Item("AppointmentGUID") = IIf(m__AppointmentGUIDIsNull, Convert.DBNull, m_AppointmentGUID)
			rowAppointments.Item("ClientGUID") = IIf(m__ClientGUIDIsNull, Convert.DBNull, m_ClientGUID)
			AddRowAppointments()
			index = index + 1
			' HasMoreRows is set from each Read, which is what ends the loop.
			cmAppointmentsSelect2.HasMoreRows = AppointmentsSelect2.Read
		End While
		AppointmentsSelect2.Close()
		Cleanup()
	End Sub

	Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub
	
	Private Sub AddRowAppointments()
		dpAppointmentClientsSet.Appointments.AddAppointmentsRow(rowAppointments)
		' AcceptChanges leaves the loaded rows in the Unchanged state, so they do not show up as
		' pending inserts.
		rowAppointments.AcceptChanges()
	End Sub

	Public Property Filter() As String Implements IdpAppointmentClientsDataAdapter.Filter
		Get
			Return Me.filterCondition
		End Get
		Set(ByVal Value As String)
			Me.filterCondition = Value
            ' The raw condition is kept for the getter. The converted text is placed before the
            ' AppointmentGUID test in every WHERE clause; when Filter was never set, the Nothing
            ' string adds nothing there.
            Me.filterString = Deklarit.Data.QueryHelper.AddFilterString(Me.filterCondition)
        End Set
    End Property
    
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
    	Return attributeNames(attribute)
    End Function

	''' <summary>
	''' Resets per-call state so values from a previous fill cannot carry into the next one.
	''' </summary>
	Private Sub Initialize()
		resourceManager = Deklarit.Utils.ResourceManager.Instance
		resourceManagerTables = New System.Resources.ResourceManager("Tables", Assembly.GetExecutingAssembly())
		AV8Appoint = Guid.Empty
		scmdbuf = ""
		m_WhereString = ""
		m_RecordCount = 0
        sWhereSep = ""
        m__AppointmentGUIDIsNull = False
		m_AppointmentGUID = Guid.Empty
        m__ClientGUIDIsNull = False
        m_ClientGUID = Guid.Empty
        If Me.Transaction Is Nothing Then
            ' When no transaction was assigned, the one stored in the thread's named data slot is
            ' used, so fills join an ambient transaction if one is open.
            Me.Transaction = CType(Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If
    End Sub
	#End Region
End Class
End Namespace
