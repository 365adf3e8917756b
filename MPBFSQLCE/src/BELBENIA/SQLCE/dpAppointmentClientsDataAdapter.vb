' Loads rows of the Appointments table for one appointment key into a typed
' dpAppointmentClientsDataSet, through a Deklarit data store over SQL Server CE, while meeting the
' System.Data.IDataAdapter contract. Fill and FillPage reset the working fields, take a connection
' bound to the current transaction, store the key both in the fill parameter array and in
' AV8Appoint, rebuild the ORDER BY strings from Order, and then call executePrivate.
' executePrivate builds the SELECT from Filter, the key and the order, skips startRow rows and
' copies rows into the Appointments table. Overloads without a key reuse the key left in
' fillDataParameters, and overloads taking a plain DataSet fill a fresh typed set and merge it in.
' GetRecordCount runs a matching COUNT(*), while Update always throws and the mapping and schema
' members return fixed values.
Imports System.Resources
Imports Deklarit.Data
Imports Deklarit.Data.SqlTypes

Namespace MPBF.SQLCE
Public Class dpAppointmentClientsDataAdapter
	Implements System.Data.IDataAdapter, IdpAppointmentClientsDataAdapter

    Dim dpAppointmentClientsSet As dpAppointmentClientsDataSet
    Dim daCurrentTransaction As System.Data.IDbTransaction

    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As System.Collections.ArrayList

    ''' <summary>
    ''' One-element parameter array whose Value keeps the last appointment key between calls, so the
    ''' keyless Fill and FillPage overloads can reuse it.
    ''' </summary>
    Private fillDataParameters() As System.Data.SqlServerCe.SqlCeParameter
    Private rowAppointments As dpAppointmentClientsDataSet.AppointmentsRow
    Private m_RecordCount As Integer
    Private scmdbuf As String
    Private m_WhereString As String
    ''' <summary>
    ''' Null flags for the two columns of the current row; executePrivate reads them to decide
    ''' whether a cell gets DBNull or the Guid.
    ''' </summary>
    Private m__AppointmentGUIDIsNull As Boolean
    Private m__ClientGUIDIsNull As Boolean
    ''' <summary>
    ''' Key that executePrivate binds to the query; Fill and FillPage copy their appointmentGUID
    ''' here before calling it.
    ''' </summary>
    Dim AV8Appoint As Guid
    Private m_AppointmentGUID As Guid
    Private m_ClientGUID As Guid

    Dim dsDefault As Deklarit.Data.DataStore
    Dim resourceManager As System.Resources.ResourceManager
    Dim resourceManagerTables As System.Resources.ResourceManager


    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmAppointmentsSelect1 As Deklarit.Data.ReadWriteCommand
    Private AppointmentsSelect1 As System.Data.IDataReader
    Private cmAppointmentsSelect2 As Deklarit.Data.ReadWriteCommand
    Private AppointmentsSelect2 As System.Data.IDataReader

#Region "COMMON SECTION"
    ' INITIALIZE BLOCK 
    '''  DataAdapter constructor
    Public Sub New()
		MyBase.New()
        ' The data store is created only in the constructor, while Cleanup disposes it at the end
        ' of Fill, FillPage and GetRecordCount.
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler(), vellaLix.MPBF.SQLCE.Configuration.ConnectionString, vellaLix.MPBF.SQLCE.DeklaritTransaction.TransactionSlotName)
        Init_order_Appointments()
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)
    End Sub

    '''  Transaction property
    Public Property Transaction() As System.Data.IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As System.Data.IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

    '''  Set the sort order.
    Public Property Order() As System.Collections.ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal Value As System.Collections.ArrayList)
            orderArray = Value
        End Set
    End Property

    ''' <summary>
    ''' Each item whose ascending flag equals AscendingOrder is written bare and any other item gets
    ''' DESC, so passing False flips every direction. With the default order, True gives " ORDER BY
    ''' [AppointmentGUID]" and False gives " ORDER BY  [AppointmentGUID] DESC"; an empty list gives
    ''' "", and an item that is not an OrderAttribute throws InvalidCastException.
    ''' </summary>
    Public Shared Shadows Function GetOrderString(ByVal ListOrder As System.Collections.ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim ItemOrder As dpAppointmentClientsDataAdapter.OrderAttribute
        Dim StringOrder As String = ""
        Dim Comma As String = ""
        If ListOrder.Count > 0 Then
            Comma = " ORDER BY "
        End If
        For Each ItemOrder In ListOrder
            If (ItemOrder.OrderAttributeAscending = AscendingOrder) Then
                StringOrder = StringOrder + Comma + " " + ItemOrder.OrderAttributeString
            Else
                StringOrder = StringOrder + Comma + " " + ItemOrder.OrderAttributeString + " DESC"
            End If
            Comma = ", "
        Next ItemOrder
        Return StringOrder
    End Function

    '''  Unmapped property
	Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
		Get
			' The setter ignores its value, so the getter always reports Passthrough.
			Return System.Data.MissingMappingAction.Passthrough
		End Get
		Set(ByVal Value As System.Data.MissingMappingAction)
			' unsupported
		End Set
	End Property

	'''  Unmapped property
	Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
		Get
			Return System.Data.MissingSchemaAction.Ignore
		End Get
		Set(ByVal Value As System.Data.MissingSchemaAction)
			' unsupported
		End Set
	End Property

	'''  Unmapped property
	Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
		Get
			' A new empty collection is returned on every read, so mappings added to it are not
			' kept.
			Return New System.Data.Common.DataTableMappingCollection()
		End Get
	End Property

    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
        ' unsupported
        Dim dt(dataSet.Tables.Count - 1) As System.Data.DataTable
        dataSet.Tables.CopyTo(dt, 0)
        Return dt
    End Function

    '''  Use this function to update with the generated DataSet.
    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
        ' Saving changes is not supported through this adapter; any call throws.
        Throw New System.InvalidOperationException
    End Function

    '''  Get the parameters that are supposed to fill all entities.
    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        ' These fill parameters are used to fill the top level entity and are assigned to that entity.
        ' The nested entities will use the generated Data Adapter.
        If (fillDataParameters Is Nothing) Then
            Dim p0 As System.Data.SqlServerCe.SqlCeParameter = New System.Data.SqlServerCe.SqlCeParameter("AppointmentGUID", System.Data.SqlDbType.UniqueIdentifier)
            fillDataParameters = New System.Data.SqlServerCe.SqlCeParameter() {p0}
        End If
        Return fillDataParameters
    End Function

    Private Sub SetFillParameters(ByVal appointmentGUID As System.Guid)
        If (fillDataParameters Is Nothing) Then
            GetFillParameters()
        End If
        ' Storing the key here is what lets a later Fill(dataSet) or FillPage(dataSet, startRow,
        ' maxRows) run again with the same appointment.
        fillDataParameters(0).Value = appointmentGUID
    End Sub

    '''  Fill the DataSet using default values for DataParameters in the SELECT statement.
    Public Overridable Function Fill(ByVal dataSet As dpAppointmentClientsDataSet, ByVal appointmentGUID As System.Guid) As Integer Implements IdpAppointmentClientsDataAdapter.Fill
        ' Initialize must run first: it clears the row fields and, when Transaction is Nothing,
        ' loads it from the thread slot that the next line passes to the connection.
        Initialize()

        ' set the connection using the transaction (can change during process)
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            dpAppointmentClientsSet = dataSet
            ' Set the values for DataParameters
            SetFillParameters(appointmentGUID)

            ' executePrivate binds AV8Appoint, not fillDataParameters, so this assignment decides
            ' which appointment is queried.
            AV8Appoint = appointmentGUID

            ' set the sort and open the main loop
            orderString = GetOrderString(Me.Order, True)
            reverseOrderString = GetOrderString(Me.Order, False)
            ' main loop - and capture if there is an error
            ' Start 0 and max -1: count never equals -1, so the loop condition sets no row limit.
            Me.executePrivate(0, -1)

        Finally
            ' Runs even when the query throws; on success executePrivate has already called
            ' Cleanup, so the store's Dispose is reached twice.
            Cleanup()
        End Try
        Return 0
    End Function

	Public Overridable Function FillPage(ByVal dataSet As dpAppointmentClientsDataSet, ByVal appointmentGUID As System.Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpAppointmentClientsDataAdapter.FillPage
		Initialize()

		' set the connection using the transaction (can change during process)
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

			dpAppointmentClientsSet = dataSet
			' Set the values for DataParameters
			SetFillParameters(appointmentGUID)

			AV8Appoint = appointmentGUID

			' set the sort and open the main loop
			orderString = GetOrderString(Me.Order, True)
			reverseOrderString = GetOrderString(Me.Order, False)
			' main loop - and capture if there is an error
			Me.executePrivate(startRow, maxRows)

		Finally
			Cleanup()
		End Try
		Return 0
	End Function


	Public Overridable Function GetRecordCount(ByVal appointmentGUID As System.Guid) As Integer Implements IdpAppointmentClientsDataAdapter.GetRecordCount
		' Set the values for DataParameters
		Dim res As Integer
		Try
			' Unlike Fill, no Initialize runs here, so the count uses whatever Transaction already
			' holds, possibly Nothing.
			SetFillParameters(appointmentGUID)
			res = GetInternalRecordCount(appointmentGUID)
		Finally
			Cleanup()
		End Try
		Return res
	End Function

	Private Function GetInternalRecordCount(ByVal appointmentGUID As System.Guid) As Integer
        ' set the connection using the transaction (can change during process)
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

		' The count applies Filter as Fill does, and ignores Order.
		Dim m_WhereString As String = " WHERE " + filterString + "  [AppointmentGUID] = ?"
		scmdbuf = "SELECT COUNT(*) FROM [Appointments]" + m_WhereString + "  "

        cmAppointmentsSelect1 = connDefault.GetNewCommand(scmdbuf, False)

		If cmAppointmentsSelect1.IDbCommand.Parameters.Count = 0 Then
            ' The single positional ? needs exactly one parameter; it is added only when the
            ' command has none, and then its value is set by index 0.
            cmAppointmentsSelect1.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("AppointmentGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
        cmAppointmentsSelect1.SetParameter(0, appointmentGUID)
        cmAppointmentsSelect1.ErrorMask = cmAppointmentsSelect1.ErrorMask Or ErrorMask.EM_HasMoreRows

		AppointmentsSelect1 = cmAppointmentsSelect1.FetchData

		' COUNT(*) comes back in column 0; a DBNull result is treated as 0 rows.
		If AppointmentsSelect1.IsDBNull(0) Then m_RecordCount = 0 Else m_RecordCount = AppointmentsSelect1.GetInt32(0)
		AppointmentsSelect1.Close()
		Return m_RecordCount
	End Function

	'''  Fill the DataSet as a GenericDataSet using default values for DataParameters in the SELECT statement.
	Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IdpAppointmentClientsDataAdapter.Fill
   		' TryCast gives Nothing instead of throwing when the data set is not the typed one, which
   		' selects the merge branch below.
   		dpAppointmentClientsSet = TryCast(dataSet, dpAppointmentClientsDataSet)
        If IsNothing(dpAppointmentClientsSet) = False Then
            Return Fill(dpAppointmentClientsSet)
        Else
            ' A plain DataSet is filled by loading a fresh typed set and merging it, so the
            ' caller's set gains the Appointments table and its rows; the return value is 0 in
            ' both branches.
            dpAppointmentClientsSet = New dpAppointmentClientsDataSet()
            Fill(dpAppointmentClientsSet)
            dataSet.Merge(dpAppointmentClientsSet)
            Return 0
        End If
	End Function

    Public Overridable Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpAppointmentClientsDataAdapter.FillPage
  		dpAppointmentClientsSet = TryCast(dataSet, dpAppointmentClientsDataSet)
        If IsNothing(dpAppointmentClientsSet) = False Then
            Return FillPage(dpAppointmentClientsSet, startRow, maxRows)
        Else
            dpAppointmentClientsSet = New dpAppointmentClientsDataSet()
            FillPage(dpAppointmentClientsSet, startRow, maxRows)
            dataSet.Merge(dpAppointmentClientsSet)
            Return 0
        End If
	End Function

	Public Overridable Function Fill(ByVal dataSet As dpAppointmentClientsDataSet) As Integer Implements IdpAppointmentClientsDataAdapter.Fill
		' Needs a key stored by an earlier keyed Fill, FillPage or GetRecordCount; the stored
		' Value is turned back into a Guid through its string form. Without that array the call
		' throws ArgumentException.
		If Not fillDataParameters Is Nothing Then
			Fill(dataSet, New System.Guid(fillDataParameters(0).Value.ToString()))
		Else
			Throw New System.ArgumentException
		End If
		Return 0
	End Function

	Public Overridable Function FillPage(ByVal dataSet As dpAppointmentClientsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpAppointmentClientsDataAdapter.FillPage
		If Not fillDataParameters Is Nothing Then
			FillPage(dataSet, New System.Guid(fillDataParameters(0).Value.ToString()), startRow, maxRows)
		Else
			Throw New System.ArgumentException
		End If
		Return 0
	End Function

	Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
		m_WhereString = " WHERE " + filterString + "  [AppointmentGUID] = ?"
		scmdbuf = "SELECT [AppointmentGUID], [ClientGUID] FROM [Appointments]" + m_WhereString + " " + orderString + "  "
        cmAppointmentsSelect2 = connDefault.GetNewCommand(scmdbuf, False)

		If cmAppointmentsSelect2.IDbCommand.Parameters.Count = 0 Then
            cmAppointmentsSelect2.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("AppointmentGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
		cmAppointmentsSelect2.SetParameter(0, AV8Appoint)
        cmAppointmentsSelect2.ErrorMask = cmAppointmentsSelect2.ErrorMask Or ErrorMask.EM_HasMoreRows

		' FetchData returns the open reader, and the command's HasMoreRows flag drives both loops
		' below.
		AppointmentsSelect2 = cmAppointmentsSelect2.FetchData

		' Each pass moves the reader one row with Read, so startRow = 2 calls Read twice before
		' any row is copied; a startRow of 0 or below skips nothing.
		While cmAppointmentsSelect2.HasMoreRows AndAlso (startRow > 0)
			startRow = startRow - 1
			cmAppointmentsSelect2.HasMoreRows = AppointmentsSelect2.Read
		End While

		Dim count As Integer = 0
		While cmAppointmentsSelect2.HasMoreRows AndAlso (count <> maxRows)
			' Column 0 is AppointmentGUID and column 1 is ClientGUID, matching the SELECT list
			' built above.
			m_AppointmentGUID = dsDefault.Db.GetGuidNE(AppointmentsSelect2, 0, m__AppointmentGUIDIsNull)
			m_ClientGUID = dsDefault.Db.GetGuidNE(AppointmentsSelect2, 1, m__ClientGUIDIsNull)

			rowAppointments = dpAppointmentClientsSet.Appointments.NewAppointmentsRow()
			' IIf returns Object, so the same cell can receive DBNull or the Guid; a null column
			' becomes DBNull in the row.
			rowAppointments("AppointmentGUID") = IIf(m__AppointmentGUIDIsNull, System.Convert.DBNull, m_AppointmentGUID)
			rowAppointments("ClientGUID") = IIf(m__ClientGUIDIsNull, System.Convert.DBNull, m_ClientGUID)

			AddRowAppointments
			count = count + 1

			' This code is inserted to loop only once over the same code
			Exit While
		End While

		AppointmentsSelect2.Close()
		' Releases the data store once the row has been copied; Fill and FillPage also call
		' Cleanup in their Finally blocks.
		Cleanup()

	End Sub

    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

	Private Sub AddRowAppointments()
        dpAppointmentClientsSet.Appointments.AddAppointmentsRow(rowAppointments)
        ' AcceptChanges leaves the loaded row Unchanged, so the data set does not report it as a
        ' pending insert.
        rowAppointments.AcceptChanges()
	End Sub

	''''''' Properties
	'
	'''  Set the filter.
	Public Property Filter() As String Implements IdpAppointmentClientsDataAdapter.Filter
		Get
			Return filterCondition
		End Get
		Set(ByVal Value As String)
			Me.filterCondition = Value
			Me.filterString = Deklarit.Data.QueryHelper.AddFilterString(Me.filterCondition)
		End Set
	End Property

	Private Sub Init_order_Appointments()
		' Default sort is AppointmentGUID ascending; assigning Order replaces the list, and Fill
		' rebuilds the ORDER BY from it on each call.
		Me.Order = New System.Collections.ArrayList()
		Me.Order.Add(New OrderAttribute(Attribute.AppointmentGUID, True))
	End Sub

	''''''' Classes and Enumerations
	'''  Attributes in Appointments
    Public Class OrderAttribute
        Public OrderAttributeName As dpAppointmentClientsDataAdapter.Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal attributeName As Attribute, ByVal ascending As Boolean)
            OrderAttributeName = attributeName
            OrderAttributeAscending = ascending
            ' attributeNames is indexed by the enum's numeric value, so an attribute maps to its
            ' bracketed column name, for example ClientGUID (1) to "[ClientGUID]".
            OrderAttributeString = attributeNames(OrderAttributeName)
        End Sub

        Public Sub New(ByVal attributeName As Attribute)
            OrderAttributeName = attributeName
            OrderAttributeAscending = True
            OrderAttributeString = attributeNames(OrderAttributeName)
        End Sub
    End Class

    Public Enum Attribute
        AppointmentGUID
        ClientGUID
    End Enum
    ''' <summary>
    ''' Entries must stay in the same order as the Attribute enum, because the enum value is used
    ''' directly as the index.
    ''' </summary>
    Private Shared attributeNames() As String = New String() {"[AppointmentGUID]", "[ClientGUID]"}
    '''  Get the attribute name.
    Public Shared Function GetAttributeName(ByVal attributeItem As Attribute) As String
        Return attributeNames(attributeItem)
    End Function

    Private Sub Initialize()
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
        AV8Appoint = System.Guid.Empty
        scmdbuf = ""
        m_WhereString = ""
        m_RecordCount = 0
        m__AppointmentGUIDIsNull = False
        m_AppointmentGUID = System.Guid.Empty
        m__ClientGUIDIsNull = False
        m_ClientGUID = System.Guid.Empty

        If Transaction Is Nothing Then
            ' Once taken from the thread's named slot, the transaction is stored in the property,
            ' so later calls keep using it even if the slot changes; a Transaction set explicitly
            ' is never replaced here.
            Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(vellaLix.MPBF.SQLCE.DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
        End If
    End Sub
#End Region

End Class
End Namespace
