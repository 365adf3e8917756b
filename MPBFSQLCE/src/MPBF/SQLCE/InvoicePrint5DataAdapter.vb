Option Strict Off
Option Explicit On 


Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports Deklarit.Data
Imports System.Data.SqlServerCe
Imports vellaLix.DL.SQLCE
Imports MpLic.Lic
Imports System
Imports System.Security.Cryptography

Namespace MPBF.SQLCE

''' <summary>
''' Read-only adapter that loads a referral's appointments that were not cancelled into
''' InvoicePrint5DataSet. It adds each client's earliest appointment date to every row. Update is
''' not supported.
''' </summary>
Public Class InvoicePrint5DataAdapter : Implements  System.Data.IDataAdapter, IInvoicePrint5DataAdapter

  Private InvoicePrint5Set As vellaLix.MPBF.InvoicePrint5DataSet	' Reference to our strongly typed dataset

	Public Enum Attribute
	  AppointmentReferralGUID
	  AppointmentCancelled
	End Enum

	Public Class OrderAttribute
		Public OrderAttributeName As Attribute
		Public OrderAttributeAscending As Boolean
		Public OrderAttributeString As String

		Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = orderAttributeAscending
			' attributeNames is indexed by the enum value, so the Attribute members must stay in
			' step with it.
			Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
		End Sub
		Public Sub New(ByVal orderAttributeName As Attribute)
			Me.new(orderAttributeName,true)
		End Sub
	End Class

#Region "Init Order"
	Public Sub New ()
				dsDefault		= new DataStore (new SqlCeHandler (), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

		' Order starts empty, so by default the query has no ORDER BY and rows come back in
		' whatever order the database returns them.
		Init_order_Appointments()
		orderString = GetOrderString(Me.Order, True)
		reverseOrderString = GetOrderString(Me.Order, False)
	End Sub

#End Region

#Region "Fields"
		' Transaction
		Private daCurrentTransaction As System.Data.IDbTransaction
	
	''' <summary>
	''' Gets or sets the active database transaction. 
	''' </summary>
	Public Property Transaction() As System.Data.IDbTransaction
		Get
			Return daCurrentTransaction
		End Get
		Set(Value As System.Data.IDbTransaction)
			daCurrentTransaction = Value
		End Set
	End Property


	Private filterCondition As String
	Private filterString As String
	Private filterStringCond As String

	Private orderString As String ' for executing query
	Private reverseOrderString As String ' for fetching previous record
	Private orderArray As ArrayList ' actual array of attributes
	Private fillDataParameters() as SqlCeParameter
	Private rowAppointments As vellaLix.MPBF.InvoicePrint5DataSet.AppointmentsRow
	Private m_RecordCount As Integer
	Private scmdbuf As String

	Private m_WhereString As String
	Private m_FirstAppointmentDate as Date
	Private X38Appoint as Date
	Private m__AppointmentReferralGUIDIsNull as Boolean
	Private m__AppointmentCancelledIsNull as Boolean
	Private m_AppointmentCancelled as Boolean
	Private m__ClientGUIDIsNull as Boolean
	Private AV8Referra as Guid
	Private m_AppointmentReferralGUID as Guid
	Private m_ClientGUID as Guid

	
	' DataStore
		Private dsDefault			As DataStore
		Private resourceManager as System.Resources.ResourceManager
		Private resourceManagerTables as System.Resources.ResourceManager
	' Data Connections
		Private connDefault			As ReadWriteConnection
	' Commands & DataReaders
		Private cmAppointmentsSelect1			As ReadWriteCommand
		Private AppointmentsSelect1			As System.Data.IDataReader
		Private cmAppointmentsSelect2			As ReadWriteCommand
		Private AppointmentsSelect2			As System.Data.IDataReader
		Private cmAppointmentsSelect3			As ReadWriteCommand
		Private AppointmentsSelect3			As System.Data.IDataReader
#End Region

	''' <summary>
	''' No table alias is used because the appointment queries read only the Appointments table.
	''' </summary>
	Private Shared attributeNames As String()=New String (){ _
		"[AppointmentReferralGUID]", _
		"[AppointmentCancelled]"}

	''' <summary>
	''' Gets or sets the order attribute
	''' </summary>
	Public Property Order() As ArrayList
		Get 
			Return Me.orderArray
		End Get
		Set(ByVal Value As ArrayList)
			Me.orderArray = Value
		End Set
	End Property

#Region "Unique Methods"
	''' <summary>
	''' An empty list gives an empty string. Passing False flips each attribute's direction so that
	''' the order can be read in reverse.
	''' </summary>
	Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal  AscendingOrder As Boolean) As String

		Dim Desc As String = ""
		Dim strAnd As String = ""
		If (ListOrder.Count > 0) Then
			strAnd = " ORDER BY "
		End If
		Dim nextOrderAttribute As OrderAttribute
		For Each nextOrderAttribute In ListOrder
			If (nextOrderAttribute.OrderAttributeAscending = AscendingOrder) Then
				Desc = Desc & _
					strAnd & " " & _
					nextOrderAttribute.OrderAttributeString
			Else
				Desc = Desc & _
					strAnd & " " & _
					nextOrderAttribute.OrderAttributeString & _
					" DESC"
			End If
			strAnd = ", "
		Next

		Return (Desc)
	End Function


	Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
		Get
			' The setter discards assigned values, so this always returns Passthrough.
			Return (System.Data.MissingMappingAction.Passthrough)
		End Get
		Set(ByVal Value As System.Data.MissingMappingAction)
			' We don't use this. Maybe we should.
		End Set
	End Property

	Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
		Get
			Return (System.Data.MissingSchemaAction.Ignore)
		End Get
		Set(ByVal Value As System.Data.MissingSchemaAction)
			' We don't use this. Maybe we should.
		End Set
	End Property

	Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
		Get
			' A new empty collection is returned on every call, so mappings added to it are not
			' kept.
			Return (New System.Data.Common.DataTableMappingCollection())
		End Get
	End Property

	Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
		Dim MyDataTableArray(dataSet.Tables.Count - 1) As System.Data.DataTable

		dataSet.Tables.CopyTo(MyDataTableArray, 0)

		Return (MyDataTableArray)
	End Function

	''' <summary>
	''' Writing back is not supported, and every call throws.
	''' </summary>
	Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
		' We raise an error if anyone tried to use this method
		Throw New System.InvalidOperationException()
	End Function

	Public Overridable Function GetFillParameters() As  System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
    ' The array is created once and then reused. Its only slot holds the referral GUID that the
    ' parameterless Fill and FillPage overloads read back.
    If fillDataParameters Is Nothing Then
					Dim MyParam0 As New SqlCeParameter("ReferralGUID", SqlDbType.uniqueidentifier)
				fillDataParameters = new SqlCeParameter() {MyParam0}

		End If
    Return fillDataParameters
	End Function

	Private Sub SetFillParameters(ByVal referralGUID As System.Guid)
		If (fillDataParameters Is Nothing) Then
				GetFillParameters()
		End If
		fillDataParameters(0).Value = referralGUID
	End Sub

	''' <summary>
	''' Fill Method
	''' This method should be useful for most situations but for special cases with 
	''' large amounts of record you may want to use the overloaded method providing
	''' pagination parameters. Your DataSource may decide not to implement the pagination
	''' and will always return all the matching records.
	''' </summary>
	''' <param name="dataSet">The DataSet into which records should be inserted</param>
	''' <param name="referralGUID"></param>
  Public Overridable Overloads Function Fill ( ByVal dataSet As vellaLix.MPBF.InvoicePrint5DataSet _
, ByVal referralGUID As System.Guid) As Integer Implements IInvoicePrint5DataAdapter.Fill


        ' Initialize resets AV8Referra to Guid.Empty, so it must run before the referral is
        ' assigned below.
        Call Initialize()

        ' Uses the adapter's transaction if one was set. Otherwise Initialize has already taken
        ' one from the thread's named data slot.
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

		' Set our dataSet reference because private sub do not need it as an argument
			Me.InvoicePrint5Set = dataSet

			Call SetFillParameters(referralGUID)
			Me.AV8Referra = referralGUID

			orderString = GetOrderString(Me.Order, True)
			reverseOrderString = GetOrderString(Me.Order, False)

			' startRow 0 with maxRows -1 reads every row, because rowCount never equals -1.
			Call  Me.executePrivate(0, -1)

		Finally
			' Cleanup runs even if the query throws. Fill always returns 0, not the number of rows
			' loaded.
			Call Me.Cleanup()
		End Try
		Return 0
  End Function


  ''' <summary>
  ''' FillPage Method
  ''' This method should be useful for most situations but for special cases with 
  ''' large amounts of record you may want to use the overloaded method providing
  ''' pagination parameters. Your DataSource may decide not to implement the pagination
  ''' and will always return all the matching records.
  ''' </summary>
  ''' <param name="dataSet">The DataSet into which records should be inserted</param>
			''' <param name="referralGUID"></param>
  ''' <param name="startRow">The first row that should be returned by the SELECT</param>
  ''' <param name="maxRows">The maximum number of rows to be returned by the SELECT</param>
  Public Overridable Overloads Function FillPage  ( _
     ByVal dataSet As vellaLix.MPBF.InvoicePrint5DataSet _
 , ByVal referralGUID As Guid _
, ByVal startRow As Integer _
, ByVal  maxRows As Integer) As Integer Implements IInvoicePrint5DataAdapter.FillPage


    Call Initialize()

		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

		' Set our dataSet reference because private sub do not need it as an argument
			Me.InvoicePrint5Set = dataSet

			Call SetFillParameters(referralGUID)
			Me.AV8Referra = referralGUID

			orderString = GetOrderString(Me.Order, True)
			reverseOrderString = GetOrderString(Me.Order, False)
			' Rows are skipped and then taken in query order. For example, startRow 20 with
			' maxRows 10 loads rows 21 to 30.
			Call  Me.executePrivate(startRow, maxRows)

		Finally
			Call Me.Cleanup()
		End Try
		Return 0

  End Function


	'''<summary>
	'''This method will not work correctly if you have PopulateObjects set to True because the Select gets all attributes
	'''</summary>
  Public Overridable Function GetRecordCount(ByVal referralGUID As System.GUID) As Integer Implements IInvoicePrint5DataAdapter.GetRecordCount
    Try
            SetFillParameters(referralGUID)
            Return (GetInternalRecordCount(referralGUID))
    Finally
      Call Me.Cleanup()
    End Try
  End Function

  ''' <summary>
  ''' Returns the number of records matching the Filter for this adapter.
  ''' </summary>
  ''' <returns>The number of records</returns>
  Private Function GetInternalRecordCount ( ByVal referralGUID As System.GUID) As Integer

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

		' The count uses the same Filter and fixed conditions as the fill, so it matches the
		' number of rows a filtered fill loads.
		Dim whereString As String = " WHERE " & filterString & "  ([AppointmentCancelled] = 0) AND ([AppointmentReferralGUID] = ?)"

		scmdbuf = "SELECT COUNT(*) FROM [Appointments]" + whereString + "  " 
		cmAppointmentsSelect1 = connDefault.GetNewCommand(scmdbuf, false)
		If (cmAppointmentsSelect1.IDbCommand.Parameters.Count = 0) Then
					cmAppointmentsSelect1.IDbCommand.Parameters.Add(new SqlCeParameter ("ReferralGUID", SqlDbType.uniqueidentifier))
		End If
		cmAppointmentsSelect1.SetParameter(0, referralGUID)

		cmAppointmentsSelect1.ErrorMask = CType(cmAppointmentsSelect1.ErrorMask Or ErrorMask.UniqueKeyViolated, ErrorMask)

		AppointmentsSelect1 = cmAppointmentsSelect1.FetchData()


		' A null result counts as zero.
		If AppointmentsSelect1.IsDBNull(0) Then
			m_RecordCount	= 0
		Else
			m_RecordCount	= AppointmentsSelect1.GetInt32(0)
		End If

		AppointmentsSelect1.Close()

		Return m_RecordCount

  End Function

	''' <summary>
	''' Fill Method
	''' </summary>
	''' <param name="dataSet">The DataSet into which records should be inserted</param>
	Public Overridable Overloads Function Fill ( _
			 ByVal dataSet As DataSet ) As Integer _
			 Implements System.Data.IDataAdapter.Fill, IInvoicePrint5DataAdapter.Fill
		' A dataset of another type is filled through a temporary typed set and then merged into
		' it. In that case the return value is 0.
		Me.InvoicePrint5Set = TryCast(dataSet, vellaLix.MPBF.InvoicePrint5DataSet)
		If Not Me.InvoicePrint5Set Is Nothing Then
			Return (Me.Fill(Me.InvoicePrint5Set))
		Else
			Me.InvoicePrint5Set = New vellaLix.MPBF.InvoicePrint5DataSet()
			Call Me.Fill(Me.InvoicePrint5Set)
			dataSet.Merge(Me.InvoicePrint5Set)
			Return (0)
		End If
	End Function


	''' <summary>
	''' FillPage Method
	''' </summary>
	''' <param name="dataSet">The DataSet into which records should be inserted</param>
	''' <param name="startRow">The first row that should be returned by the SELECT</param>
	''' <param name="maxRows">The maximum number of rows to be returned by the SELECT</param>
	Public Overridable Overloads Function FillPage ( _
			 ByVal dataSet As DataSet _
	,  ByVal startRow As Integer _
,  ByVal maxRows As Integer ) As Integer Implements IInvoicePrint5DataAdapter.FillPage
			 
			 
		Me.InvoicePrint5Set = TryCast(dataSet, vellaLix.MPBF.InvoicePrint5DataSet)
		If Not Me.InvoicePrint5Set Is Nothing Then
			Return (Me.FillPage(Me.InvoicePrint5Set, _
					startRow, _
					maxRows))
		Else
			Me.InvoicePrint5Set = New vellaLix.MPBF.InvoicePrint5DataSet()
			Call Me.FillPage(Me.InvoicePrint5Set, startRow, maxRows)
			dataSet.Merge(Me.InvoicePrint5Set)
			Return (0)
		End If
	End Function
		
	'''<summary>
	'''Fills an InvoicePrint5DataSet with all records in the Appointments table.
	'''</summary>
	Public Overridable Overloads Function Fill _
	 ( ByVal dataSet As vellaLix.MPBF.InvoicePrint5DataSet ) As Integer Implements IInvoicePrint5DataAdapter.Fill
	' The referral GUID comes from the stored fill parameter. ArgumentException is thrown only
	' when that parameter array has not been created yet.
	If (Not (fillDataParameters) Is Nothing) Then
		Call Me.Fill(dataSet, New System.Guid(fillDataParameters(0).Value.ToString()))
	Else
		Throw New ArgumentException()
	End If
	Return (0)
	End Function  
#End Region

#Region "Overriden Propeties & Methods"

	Public Overridable Overloads Function FillPage _
		   ( ByVal dataSet As vellaLix.MPBF.InvoicePrint5DataSet _
		   , ByVal startRow As Integer _
		   , ByVal  maxRows As Integer) As Integer Implements IInvoicePrint5DataAdapter.FillPage
	 If (Not (fillDataParameters) Is Nothing) Then
		  Call Me.FillPage(dataSet, New System.Guid(fillDataParameters(0).Value.ToString()), startRow, maxRows)
	 Else
		  Throw New ArgumentException()
	 End If
	Return (0)
	End Function 
	
  Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)


	 ' Cancelled appointments are always excluded, whatever Filter adds in front.
	 m_WhereString = " WHERE " & filterString & "  ([AppointmentCancelled] = 0) AND ([AppointmentReferralGUID] = ?)"

		scmdbuf  = "SELECT [AppointmentGUID], [AppointmentReferralGUID], [AppointmentCancelled], [ClientGUID] FROM [Appointments]" & m_WhereString  & " " & orderString & "  " 
		cmAppointmentsSelect2		= connDefault.GetNewCommand(scmdbuf, false)
		If (cmAppointmentsSelect2.IDbCommand.Parameters.Count = 0) Then

					cmAppointmentsSelect2.IDbCommand.Parameters.Add(new SqlCeParameter ("ReferralGUID", SqlDbType.uniqueidentifier))
		End If
					' AV8Referra is set by Fill or FillPage just before this runs.
					cmAppointmentsSelect2.SetParameter(0, Me.AV8Referra)

		cmAppointmentsSelect2.ErrorMask = CType(cmAppointmentsSelect2.ErrorMask Or ErrorMask.UniqueKeyViolated, ErrorMask)

		AppointmentsSelect2		= cmAppointmentsSelect2.FetchData()
		' Skipping is done by reading and discarding rows, so the database still returns every row
		' before startRow.
		While ((cmAppointmentsSelect2.HasMoreRows) AndAlso startRow > 0)
			startRow							= startRow - 1
			cmAppointmentsSelect2.HasMoreRows		= AppointmentsSelect2.Read()
		End While

		Dim rowCount As Integer = 0

		' A negative maxRows is never equalled by rowCount, so it means no limit.
		While  (cmAppointmentsSelect2.HasMoreRows) AndAlso rowCount <> maxRows
			m_AppointmentReferralGUID		= dsDefault.Db.GetGuidNE(AppointmentsSelect2,1, m__AppointmentReferralGUIDIsNull)
			m_AppointmentCancelled		= dsDefault.Db.GetBoolean(AppointmentsSelect2,2, m__AppointmentCancelledIsNull)
			m_ClientGUID		= dsDefault.Db.GetGuidNE(AppointmentsSelect2,3, m__ClientGUIDIsNull)
			' This runs one extra query per appointment, so 50 appointments cost 51 queries.
			m_FirstAppointmentDate		= GetFirstAppointmentDate0(m_ClientGUID)

		rowAppointments = Me.InvoicePrint5Set.Appointments.NewAppointmentsRow()
		' The null flags set by the Db getters decide whether the column gets DBNull or the value
		' that was read.
		rowAppointments("AppointmentReferralGUID") = IIf(m__AppointmentReferralGUIDIsNull, Convert.DBNull, m_AppointmentReferralGUID)
		rowAppointments("AppointmentCancelled") = IIf(m__AppointmentCancelledIsNull, Convert.DBNull, m_AppointmentCancelled)
		rowAppointments.FirstAppointmentDate = m_FirstAppointmentDate
			Call Me.AddRowAppointments()
			rowCount = rowCount + 1
			cmAppointmentsSelect2.HasMoreRows		= AppointmentsSelect2.Read()
		End While
		AppointmentsSelect2.Close()
		Cleanup()
	End Sub
	''' <summary>
	''' Earliest AppointmentDate over all of the client's appointments, including cancelled ones and
	''' those under other referrals, because only ClientGUID is tested. Returns Date.MinValue when
	''' the client has no dated appointment.
	''' </summary>
	Protected Function GetFirstAppointmentDate0(ByVal clientGUID As System.Guid) As Date
		X38Appoint = Date.MinValue

	 m_WhereString = " WHERE [ClientGUID] = ?"

		scmdbuf  = "SELECT MIN([AppointmentDate]) FROM [Appointments]" & m_WhereString  & "  " 
		cmAppointmentsSelect3		= connDefault.GetNewCommand(scmdbuf, false)
		If (cmAppointmentsSelect3.IDbCommand.Parameters.Count = 0) Then

					cmAppointmentsSelect3.IDbCommand.Parameters.Add(new SqlCeParameter ("ClientGUID", SqlDbType.uniqueidentifier))
		End If
					cmAppointmentsSelect3.SetParameterGuid(0, clientGUID)

		cmAppointmentsSelect3.ErrorMask = CType(cmAppointmentsSelect3.ErrorMask Or ErrorMask.UniqueKeyViolated, ErrorMask)

		AppointmentsSelect3		= cmAppointmentsSelect3.FetchData()
		If (cmAppointmentsSelect3.HasMoreRows) Then

				If AppointmentsSelect3.IsDBNull(0) Then
					X38Appoint	= Date.MinValue
				Else
					X38Appoint	= AppointmentsSelect3.GetDateTime(0)
				End If
		End If
		AppointmentsSelect3.Close()
		Return (X38Appoint)
	End Function

	Protected Sub Cleanup()
				  dsDefault.Dispose()
	End Sub

	Private Sub AddRowAppointments()
		Me.InvoicePrint5Set.Appointments.AddAppointmentsRow(rowAppointments)
	  ' AcceptChanges marks the row Unchanged, so loaded rows do not show as pending inserts in
	  ' the dataset.
	  rowAppointments.AcceptChanges()
	End Sub

	'''<summary>
	'''Gets or sets the selection filter.
	''' You only put the condition and the filter string is generated automatically
	'''</summary>
	Public Property [Filter]() As String Implements IInvoicePrint5DataAdapter.Filter
		Get 
			Return Me.filterCondition
		End Get
		Set(Value as String)
			Me.filterCondition  = Value
			' The getter returns the raw condition, while the generated text is what
			' executePrivate puts into the WHERE clause.
			Me.filterString = QueryHelper.AddFilterString(Me.filterCondition)
		End Set
	End Property

	Private Sub Init_order_Appointments()
		Me.Order = New ArrayList()
	End Sub

	 Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
    Return (attributeNames(CInt(attribute)))
  End Function


	Private Sub Initialize()
		resourceManager			= Deklarit.Utils.ResourceManager.Instance
		resourceManagerTables	= New System.Resources.ResourceManager("Tables", _
			System.Reflection.Assembly.GetExecutingAssembly() _
		)
		AV8Referra		= System.Guid.Empty
		scmdbuf = ""

		m_WhereString = ""
		m_RecordCount = 0
		m__AppointmentReferralGUIDIsNull		= false
		m_AppointmentReferralGUID		= System.Guid.Empty
		m__AppointmentCancelledIsNull		= false
		m_AppointmentCancelled		= false
		m__ClientGUIDIsNull		= false
		m_ClientGUID		= System.Guid.Empty
		m_FirstAppointmentDate		= DateTime.MinValue
		X38Appoint		= DateTime.MinValue
		If (Me.Transaction Is Nothing) Then
			' With no transaction assigned, the one stored on the current thread under
			' DeklaritTransaction.TransactionSlotName is used. It is Nothing if that slot is
			' empty.
			Me.Transaction	= CType(Threading.Thread.GetData(Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
		End If

	End Sub
	
#End Region

End Class
End Namespace
