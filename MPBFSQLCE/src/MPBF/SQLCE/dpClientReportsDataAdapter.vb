Imports System.Data.Common
Imports System.Data.SqlServerCe
Imports Deklarit.Attributes
Imports Deklarit.Data
Imports Deklarit.Utils
Imports Deklarit.Pattern
Imports vellaLix.MPBF.SQLCE
Imports vellaLix.MPBF.Entities
Imports vellaLix.MPBF

Namespace MPBF.SQLCE
	''' <summary>
	''' Represents a DataAdapter
	''' </summary>
	''' <remarks>
	''' This DataAdapter holds the logic to
	''' Read the data from your model into DataTables
	''' from your dataSource
	''' </remarks>
	Public Class dpClientReportsDataAdapter
		Implements System.Data.IDataAdapter, IdpClientReportsDataAdapter
		
		
		'''<summary>Constructor with initialization of the Order lists</summary>
		Public Sub New()
			Me.dsDefault = New DataStore(New SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
			Init_order_Client()
			' With the default order this gives " ORDER BY  T1.[ClientEntryTypeID]", and the
			' reverse string is the same with " DESC" appended.
			Me.orderString = dpClientReportsDataAdapter.GetOrderString(Me.Order,true)
			Me.reverseOrderString = dpClientReportsDataAdapter.GetOrderString(Me.Order,false)
		End Sub
		
		'INTERNAL VARIABLES
		Private dpClientReportsSet As dpClientReportsDataSet
		Private daCurrentTransaction As System.Data.IDbTransaction

		''' <summary>
		''' Used condition for Filter ex: x = 2 But Not T1.y = 3
		''' </summary>
		''' <remarks>This filter condition doesn't contain the where clause</remarks>
		Private filterCondition As String
		
		''' <summary>
		''' Used string for Filter ex: x = 2 But Not T1.y = 3
		''' </summary>
		''' <remarks>This string is not used if filterCondition is used </remarks>
		Private filterString As String

		Private filterStringCond As String
		
		''' <summary>
		''' Order string used to sort the attribute :
		''' Example: ORDER BY table.att1 ASC,CAST(table.att2 AS INT) DESC
		''' </summary>
		Private orderString As String
		
		''' <summary>Reverse Order string</summary>
		Private reverseOrderString As String
		
		''' <summary>
		''' This holds OrderAttribute items only; GetOrderString converts every element to that
		''' type.
		''' </summary>
		Private orderArray As ArrayList

		Private fillDataParameters() As System.Data.SqlServerCe.SqlCeParameter
		
		''' <summary>
		''' Represents a Client
		''' </summary>
		Private rowClient As dpClientReportsDataSet.ClientRow
		
		''' <summary>
		''' Represents a ReferralReason
		''' </summary>
		Private rowReferralReason As dpClientReportsDataSet.ReferralReasonRow
		
		''' <summary>
		''' Represents a Supplements
		''' </summary>
		Private rowSupplements As dpClientReportsDataSet.SupplementsRow
		
		''' <summary>
		''' Represents a MedicalConditions
		''' </summary>
		Private rowMedicalConditions As dpClientReportsDataSet.MedicalConditionsRow
		
		''' <summary>
		''' Represents a Medications
		''' </summary>
		Private rowMedications As dpClientReportsDataSet.MedicationsRow
		
		Private m_RecordCount As Integer

		Private m_ClientEntryTypeID As Integer

		Private m_ClientAge As Integer 

		Private scmdbuf As String

		Private m_WhereString As String

		Private m_DateOfBirth As Date

		''' <summary>
		''' Each flag pairs with the m_ field of the same name and is consulted when building the
		''' row.
		''' </summary>
		Private m__ClientGUIDIsNull As Boolean

		Private m__FirstNameIsNull As Boolean

		Private m__LastNameIsNull As Boolean

		Private m__GenderIsNull As Boolean

		Private m__EthnicityIsNull As Boolean

		Private m__FriendlyClientIDIsNull As Boolean

		Private m__PreferredNameIsNull As Boolean

		Private m__EthnicityGUIDIsNull As Boolean

		Private m__DeceasedIsNull As Boolean

		Private m_Deceased As Boolean

		Private m__ClientEntryTypeIDIsNull As Boolean

		Private m__DateOfBirthIsNull As Boolean

		Private m__MedicationIsNull As Boolean 

		Private m__MedicalConditionDescriptionIsNull As Boolean 

		Private m__SupplementDescriptionIsNull As Boolean 

		Private m__ReferralReasonIsNull As Boolean 

		Private m_FirstName As String

		Private m_LastName As String

		Private m_Gender As String

		Private m_Ethnicity As String

		Private m_FriendlyClientID As String

		Private m_PreferredName As String

		Private m_Medication As String

		Private m_MedicalConditionDescription As String

		Private m_SupplementDescription As String

		Private m_ReferralReason As String

		Private m_ClientGUID As System.Guid

		Private m_EthnicityGUID As System.Guid

		Private dsDefault As DataStore 
		Private resourceManager As System.Resources.ResourceManager 
		Private resourceManagerTables As System.Resources.ResourceManager 
		Private connDefault As ReadWriteConnection 
		Private cmClientSelect1 As ReadWriteCommand 
		''' <summary>
		''' Each ReadWriteCommand has its own reader field; the child readers are closed before the
		''' client reader advances.
		''' </summary>
		Private ClientSelect1 As System.Data.IDataReader 
		Private cmClientSelect2 As ReadWriteCommand 
		Private ClientSelect2 As System.Data.IDataReader 
		Private cmMedicationsSelect1 As ReadWriteCommand 
		Private MedicationsSelect1 As System.Data.IDataReader 
		Private cmMedicalConditionsSelect1 As ReadWriteCommand 
		Private MedicalConditionsSelect1 As System.Data.IDataReader 
		Private cmSupplementsSelect1 As ReadWriteCommand 
		Private SupplementsSelect1 As System.Data.IDataReader 
		Private cmReferralReasonSelect1 As ReadWriteCommand 
		Private ReferralReasonSelect1 As System.Data.IDataReader 
		
		''' <summary>
		''' Nested Enumeration  to set the Order Attribute
		''' </summary>
		Public Enum Attribute
			ClientEntryTypeID
			 ClientGUID 
			 FirstName 
			 LastName 
			 Gender 
			 Ethnicity 
			 FriendlyClientID 
			 PreferredName
		End Enum
		
		''' <summary>
		''' Nested class used to set the Order Attribute
		''' </summary>
		Public Class OrderAttribute
			Public OrderAttributeName As Attribute
			Public OrderAttributeAscending As Boolean
			Public OrderAttributeString As String
			
			Public Sub New(ByVal orderAttributeName As Attribute,ByVal orderAttributeAscending As Boolean)
				Me.OrderAttributeName = orderAttributeName
				Me.OrderAttributeAscending = orderAttributeAscending
				Me.OrderAttributeString = attributeNames(orderAttributeName)
			End Sub

			Public Sub New(ByVal orderAttributeName As Attribute)
				Me.OrderAttributeName = orderAttributeName
				Me.OrderAttributeAscending = true
				Me.OrderAttributeString = attributeNames(orderAttributeName)
			End Sub
		End Class
		
		'''<summary>Sets the List of attributeNames for sorting</summary>
		Private Shared attributeNames() As String = {"T1.[ClientEntryTypeID]","T1.[ClientGUID]","T1.[FirstName]","T1.[LastName]","T1.[Gender]","T2.[Ethnicity]","T1.[FriendlyClientID]","T1.[PreferredName]"}
		
		
		'''<summary>
		''' Returns the list of Order
		''' </summary>
		Public Property Order() As ArrayList
			Get
				Return orderArray
			End Get
			Set
				' The list is stored by reference, so later changes the caller makes to it are
				' picked up by the next fill.
				orderArray = Value
			End Set
		End Property
		
		''' <summary>
		''' Gets the Name of an attribute of the Client entity
		''' based on the value of the ClientEntity.Attribute Enumerator
		''' </summary>
		Public Shared Function GetAttributeName(ByVal attribute As dpClientReportsDataAdapter.Attribute) As String
			' Only defined Attribute values are valid here; any other integer throws
			' IndexOutOfRangeException.
			Return attributeNames(attribute)
		End Function
		
		'''<summary>
		''' Method that will set the proper string for the order
		'''</summary>
		''' <remarks>
		''' Sort the ArrayList of Order and add the given string in the good
		''' order
		''' </remarks>
		Public Shared Function GetOrderString(Byval ListOrder As ArrayList,Byval AscendingOrder As Boolean) As String
			Dim attributeOrder As OrderAttribute
			Dim orderString As String = ""
			Dim orderStringComa As String = ""
			' An empty list produces an empty string, and the query is then issued with no ORDER
			' BY.
			If (ListOrder.Count > 0) Then
				orderStringComa = " ORDER BY "
			End If

			' Each element is converted to OrderAttribute, so an element of any other type throws
			' InvalidCastException.
			For Each attributeOrder In ListOrder
				' A key is written without a suffix when its direction matches AscendingOrder, and
				' with DESC otherwise, so passing false flips every key. For example, [LastName
				' asc, FirstName desc] gives " ORDER BY  T1.[LastName],  T1.[FirstName] DESC" for
				' true and " ORDER BY  T1.[LastName] DESC,  T1.[FirstName]" for false.
				If  (attributeOrder.OrderAttributeAscending = AscendingOrder) Then
					orderString = orderString & orderStringComa & " " & attributeOrder.OrderAttributeString
				Else
					orderString = orderString & orderStringComa & " " & attributeOrder.OrderAttributeString & " DESC"
				End If
				orderStringComa = ", "
			Next
			Return orderString
		End Function

		'''<summary>This is used to initialize the Client Order Array</summary>
		Private Sub Init_order_Client()
			' The default sort is a single ascending key on ClientEntryTypeID.
			Me.Order = New ArrayList
			Me.Order.Add(New dpClientReportsDataAdapter.OrderAttribute(dpClientReportsDataAdapter.Attribute.ClientEntryTypeID,True))
	End Sub

#Region "Methods Required For IDataAdapter"

		'''<summary>
		'''Standard implementation of System.Data.IDataAdapter.MissingMappingAction
		'''</summary>
		Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
			Get
				' The setter ignores its value, and this property always reports Passthrough.
				Return System.Data.MissingMappingAction.Passthrough
			End Get
			Set(ByVal Value As System.Data.MissingMappingAction)
			End Set
		End Property

		'''<summary>
		'''Standard implementation of System.Data.IDataAdapter.MissingSchemaAction
		'''</summary>
		Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
			Get
				' The setter ignores its value, and this property always reports Ignore.
				Return System.Data.MissingSchemaAction.Ignore
			End Get
			Set(ByVal Value As System.Data.MissingSchemaAction)
			End Set
		End Property

		'''<summary>
		'''Standard implementation of System.Data.IDataAdapter.TableMappings
		'''</summary>
		Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
			Get
				' A new empty collection is returned on every call, so nothing added to it is
				' kept.
				Return New DataTableMappingCollection()
			End Get
		End Property

		''' <summary>
		''' Create the schema in the dataSet
		''' </summary>
		Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As System.Data.SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
			Dim tables(dataSet.Tables.Count - 1) As DataTable
			dataSet.Tables.CopyTo(tables, 0)
			Return tables
		End Function

		'''<summary>
		'''Standard implementation of System.Data.IDataAdapter.Update
		'''</summary>
		Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Update
			' This adapter only reads, so Update always throws.
			Throw New InvalidOperationException()
		End Function

		'''<summary>
		'''Standard implementation of System.Data.IDataAdapter.GetFillParameters
		'''</summary>
		Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
			If fillDataParameters Is Nothing Then
				' An upper bound of -1 gives a zero-length array, which is created once and then
				' reused.
				fillDataParameters = New System.Data.SqlServerCe.SqlCeParameter(-1) {}
			End If
			Return fillDataParameters
		End Function

		''' <summary>
		''' Implementation of IDataAdapter.Fill 
		''' </summary>
		''' <remarks>
		''' Fills the given one DataTable into the dataset
		''' 
		''' Please note that you can't use this Fill method for more than
		''' one DataTable - use the Fill method of the Transaction class
		''' for that purpose
		''' </remarks>
		Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IdpClientReportsDataAdapter.Fill
			Me.dpClientReportsSet = TryCast(dataSet, dpClientReportsDataSet)
			If Not Me.dpClientReportsSet Is Nothing Then
				Return Fill(Me.dpClientReportsSet)
			Else
				Me.dpClientReportsSet = New dpClientReportsDataSet()
				Fill(Me.dpClientReportsSet)
				dataSet.Merge(Me.dpClientReportsSet)
				Return 0
			End If
		End Function

		''' <summary>
		''' Paged Fill of the given dataset
		''' </summary>
		Public Overridable Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpClientReportsDataAdapter.FillPage
			Me.dpClientReportsSet = TryCast(dataSet, dpClientReportsDataSet)
			If Not Me.dpClientReportsSet Is Nothing Then
				Return FillPage(Me.dpClientReportsSet, startRow, maxRows)
			Else
				Me.dpClientReportsSet = New dpClientReportsDataSet()
				FillPage(Me.dpClientReportsSet, startRow, maxRows)
				dataSet.Merge(Me.dpClientReportsSet)
				Return 0
			End If
		End Function
		
#End Region
		
		''' <summary>
		''' Standard Fill method that starts off the processing 
		''' for the filling of the dataSet
		''' </summary>
		Public Overridable Function Fill(ByVal dataSet As dpClientReportsDataSet) As Integer Implements IdpClientReportsDataAdapter.Fill
			Initialize()
			' Initialize must run before this line so that Transaction has already fallen back to
			' the thread slot when the connection is requested.
			Try
				Me.connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				Me.dpClientReportsSet = dataSet
				Me.rowClient = Me.dpClientReportsSet.Client.NewClientRow()
				' The order strings are rebuilt on every fill, so changes made to Order after
				' construction take effect on the next fill.
				Me.orderString = dpClientReportsDataAdapter.GetOrderString(Me.Order,true)
				Me.reverseOrderString = dpClientReportsDataAdapter.GetOrderString(Me.Order,false)
				' Passing 0 and -1 means nothing is skipped and there is no row limit.
				executePrivate(0,-1)
			Finally
				' The data store is disposed even when executePrivate throws.
				Cleanup()
			End Try
			' Fill always returns 0, whatever the number of rows loaded; use GetRecordCount to get
			' a count.
			Return 0 'Fill method is void, returning an integer is just a workaroung because typed datasets don't allow void return type
		End Function
		
		''' <summary>
		''' Standard Paged Fill method that starts off the processing 
		''' for the filling of the dataSet
		''' </summary>
		Public Overridable Function FillPage(ByVal dataSet As dpClientReportsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpClientReportsDataAdapter.FillPage
			Initialize()
			Try
				Me.connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				Me.dpClientReportsSet = dataSet
				Me.rowClient = Me.dpClientReportsSet.Client.NewClientRow()
				Me.orderString = dpClientReportsDataAdapter.GetOrderString(Me.Order,true)
				Me.reverseOrderString = dpClientReportsDataAdapter.GetOrderString(Me.Order,false)
				executePrivate(startRow,maxRows)
			Finally
				Cleanup()
			End Try
			Return 0 'Fill method is void, returning an integer is just a workaroung because typed datasets don't allow void return type
		End Function
		
		''' <summary>
		''' Gets the total number of records in the
		''' Table if we want to add paging
		''' </summary>
		Public Overridable Function GetRecordCount() As Integer Implements IdpClientReportsDataAdapter.GetRecordCount
			Dim returnRecordCount As Integer 
			
			Try
				returnRecordCount = GetInternalRecordCount()
			Finally
				' The data store is disposed after counting, including when the count throws.
				Cleanup()
			End Try

			Return returnRecordCount
		End Function
		
		Private Function GetInternalRecordCount() As Integer 
			Me.connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			
			' These are the same Filter text and fixed conditions executePrivate uses: entry type 1
			' and not deceased. ORDER BY is left out, since ordering does not change a count.
			Dim WhereString As String = " WHERE " & filterString & "  (T1.[ClientEntryTypeID] = 1) AND (T1.[Deceased] = 0)"
			Me.scmdbuf = "SELECT COUNT(*) FROM ([Client] T1 LEFT JOIN [Ethnicity] T2 ON T2.[EthnicityGUID] = T1.[EthnicityGUID])" +  WhereString + "  " 
			Me.cmClientSelect1 = Me.connDefault.GetNewCommand(Me.scmdbuf, false)
			Me.cmClientSelect1.ErrorMask = Me.cmClientSelect1.ErrorMask Or ErrorMask.ReadingData
			Me.ClientSelect1 = Me.cmClientSelect1.FetchData() 
			' A NULL in the first column is treated as a count of 0 rather than being read as an
			' Int32.
			If ClientSelect1.IsDBNull(0) Then
				Me.m_RecordCount = 0  
			Else
				Me.m_RecordCount = Me.ClientSelect1.GetInt32(0)	
			End If
			ClientSelect1.Close()
			' Assigning to the function name sets the value that is returned.
			GetInternalRecordCount = Me.m_RecordCount
		End Function
		
		'''<summary>
		''' Method used to fill the List
		''' This Method should have the necessary logic to create
		''' the associate object and fill the List
		''' <param name="startRow">Index of the first page the client wants</param>
		''' <param name="maxRows">Number of rows the page wants</param>
		''' </summary>
		Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
				
			' filterString is placed straight in front of the fixed conditions and nothing is
			' inserted between them, so it must end with its own connective. When no Filter was
			' set it is Nothing, which & turns into an empty string, leaving only the fixed
			' conditions.
			Me.m_WhereString = " WHERE " & filterString & "  (T1.[ClientEntryTypeID] = 1) AND (T1.[Deceased] = 0)" 

			' The column positions 0 to 10 in this select list are the ordinals read below, so
			' they must stay in step. Because of the LEFT JOIN, Ethnicity is NULL for a client
			' with no matching EthnicityGUID.
			Me.scmdbuf = "SELECT T1.[ClientGUID], T1.[FirstName], T1.[LastName], T1.[Gender], T2.[Ethnicity], T1.[FriendlyClientID], T1.[PreferredName], T1.[EthnicityGUID], T1.[Deceased], T1.[ClientEntryTypeID], T1.[DateOfBirth] FROM ([Client] T1 LEFT JOIN [Ethnicity] T2 ON T2.[EthnicityGUID] = T1.[EthnicityGUID])" +  Me.m_WhereString + " " + Me.orderString + "  " 
			Me.cmClientSelect2 = Me.connDefault.GetNewCommand(Me.scmdbuf, false)
			Me.cmClientSelect2.ErrorMask = Me.cmClientSelect2.ErrorMask Or ErrorMask.ReadingData
			Me.ClientSelect2 = Me.cmClientSelect2.FetchData() 
			
			' We need to skip the first 'startRow' rows and then use only maxRows
			' number of records if they are more than the number of rows
			While Me.cmClientSelect2.HasMoreRows AndAlso startRow > 0
				startRow = startRow - 1
				Me.cmClientSelect2.HasMoreRows = Me.ClientSelect2.Read()
			End While	
			
			Dim i As Integer 
					
			' i counts the client rows already added. Since i starts at 0 and only grows, maxRows
			' -1 never matches and every remaining row is read, while maxRows 0 stops before the
			' first row.
			While Me.cmClientSelect2.HasMoreRows AndAlso Not i = maxRows
				Me.m_ClientGUID = Me.dsDefault.Db.GetGuidNE(Me.ClientSelect2,0, Me.m__ClientGUIDIsNull)
				' Only first and last names have trailing spaces removed; the other strings are
				' kept exactly as stored.
				Me.m_FirstName = Me.dsDefault.Db.GetString(Me.ClientSelect2,1, Me.m__FirstNameIsNull).TrimEnd(" "c)
				Me.m_LastName = Me.dsDefault.Db.GetString(Me.ClientSelect2,2, Me.m__LastNameIsNull).TrimEnd(" "c)
				Me.m_Gender = Me.dsDefault.Db.GetString(Me.ClientSelect2,3, Me.m__GenderIsNull)
				Me.m_Ethnicity = Me.dsDefault.Db.GetString(Me.ClientSelect2,4, Me.m__EthnicityIsNull)
				Me.m_FriendlyClientID = Me.dsDefault.Db.GetString(Me.ClientSelect2,5, Me.m__FriendlyClientIDIsNull)
				Me.m_PreferredName = Me.dsDefault.Db.GetString(Me.ClientSelect2,6, Me.m__PreferredNameIsNull)
				Me.m_EthnicityGUID = Me.dsDefault.Db.GetGuidNE(Me.ClientSelect2,7, Me.m__EthnicityGUIDIsNull)
				Me.m_Deceased = Me.dsDefault.Db.GetBoolean(Me.ClientSelect2,8, Me.m__DeceasedIsNull)
				Me.m_ClientEntryTypeID = Me.dsDefault.Db.GetInt32(Me.ClientSelect2,9, Me.m__ClientEntryTypeIDIsNull)
				Me.m_DateOfBirth = Me.dsDefault.Db.GetDateTime(Me.ClientSelect2,10, Me.m__DateOfBirthIsNull)
				Me.m_Ethnicity = Me.dsDefault.Db.GetString(Me.ClientSelect2,4, Me.m__EthnicityIsNull)
				' Age is measured against the current time, so the same data can give different
				' ages on different days.
				If not m__DateOfBirthIsNull Then
					Me.m_ClientAge = DateTimeUtil.Age(Me.m_DateOfBirth, System.DateTime.Now)
				Else
					Me.m_ClientAge = 0
				End If


				Me.rowClient = Me.dpClientReportsSet.Client.NewClientRow()
				' Each m__...IsNull flag decides whether DBNull or the read value goes into the
				' row. IIf evaluates both branches before choosing one.
				Me.rowClient("ClientGUID") = IIf(Me.m__ClientGUIDIsNull, DBNull.Value, Me.m_ClientGUID)
				Me.rowClient("FirstName") = IIf(Me.m__FirstNameIsNull, DBNull.Value, Me.m_FirstName)
				Me.rowClient("LastName") = IIf(Me.m__LastNameIsNull, DBNull.Value, Me.m_LastName)
				Me.rowClient.ClientAge = Me.m_ClientAge
				Me.rowClient("Gender") = IIf(Me.m__GenderIsNull, DBNull.Value, Me.m_Gender)
				Me.rowClient("Ethnicity") = IIf(Me.m__EthnicityIsNull, DBNull.Value, Me.m_Ethnicity)
				Me.rowClient("FriendlyClientID") = IIf(Me.m__FriendlyClientIDIsNull, DBNull.Value, Me.m_FriendlyClientID)
				Me.rowClient("PreferredName") = IIf(Me.m__PreferredNameIsNull, DBNull.Value, Me.m_PreferredName)


				AddRowClient()
				
				i = i + 1

				If i = 1 Then
				Me.cmMedicationsSelect1 = Me.connDefault.GetNewCommand("SELECT [MedicationGUID], [Medication] FROM [Medications] ", false)
				Me.cmMedicationsSelect1.ErrorMask = Me.cmMedicationsSelect1.ErrorMask Or ErrorMask.ReadingData
				Me.MedicationsSelect1 = Me.cmMedicationsSelect1.FetchData() 
				While Me.cmMedicationsSelect1.HasMoreRows
						
					Me.m_Medication = Me.dsDefault.Db.GetString(Me.MedicationsSelect1,1, Me.m__MedicationIsNull)


					Me.rowMedications = Me.dpClientReportsSet.Medications.NewMedicationsRow()
					Me.rowMedications("Medication") = IIf(Me.m__MedicationIsNull, DBNull.Value, Me.m_Medication)
					AddRowMedications()
						
					Me.cmMedicationsSelect1.HasMoreRows = Me.MedicationsSelect1.Read()
				End While
				MedicationsSelect1.Close()

				Me.cmMedicalConditionsSelect1 = Me.connDefault.GetNewCommand("SELECT [MedicalConditionGUID], [MedicalConditionDescription] FROM [MedicalConditions] ", false)
				Me.cmMedicalConditionsSelect1.ErrorMask = Me.cmMedicalConditionsSelect1.ErrorMask Or ErrorMask.ReadingData
				Me.MedicalConditionsSelect1 = Me.cmMedicalConditionsSelect1.FetchData() 
				While Me.cmMedicalConditionsSelect1.HasMoreRows
						
					Me.m_MedicalConditionDescription = Me.dsDefault.Db.GetString(Me.MedicalConditionsSelect1,1, Me.m__MedicalConditionDescriptionIsNull)


					Me.rowMedicalConditions = Me.dpClientReportsSet.MedicalConditions.NewMedicalConditionsRow()
					Me.rowMedicalConditions("MedicalConditionDescription") = IIf(Me.m__MedicalConditionDescriptionIsNull, DBNull.Value, Me.m_MedicalConditionDescription)
					AddRowMedicalconditions()
						
					Me.cmMedicalConditionsSelect1.HasMoreRows = Me.MedicalConditionsSelect1.Read()
				End While
				MedicalConditionsSelect1.Close()

				Me.cmSupplementsSelect1 = Me.connDefault.GetNewCommand("SELECT [SupplementGUID], [SupplementDescription] FROM [Supplements] ", false)
				Me.cmSupplementsSelect1.ErrorMask = Me.cmSupplementsSelect1.ErrorMask Or ErrorMask.ReadingData
				Me.SupplementsSelect1 = Me.cmSupplementsSelect1.FetchData() 
				While Me.cmSupplementsSelect1.HasMoreRows
						
					Me.m_SupplementDescription = Me.dsDefault.Db.GetString(Me.SupplementsSelect1,1, Me.m__SupplementDescriptionIsNull)


					Me.rowSupplements = Me.dpClientReportsSet.Supplements.NewSupplementsRow()
					Me.rowSupplements("SupplementDescription") = IIf(Me.m__SupplementDescriptionIsNull, DBNull.Value, Me.m_SupplementDescription)
					AddRowSupplements()
						
					Me.cmSupplementsSelect1.HasMoreRows = Me.SupplementsSelect1.Read()
				End While
				SupplementsSelect1.Close()

				Me.cmReferralReasonSelect1 = Me.connDefault.GetNewCommand("SELECT [ReferralReasonGUID], [ReferralReason] FROM [ReferralReason] ", false)
				Me.cmReferralReasonSelect1.ErrorMask = Me.cmReferralReasonSelect1.ErrorMask Or ErrorMask.ReadingData
				Me.ReferralReasonSelect1 = Me.cmReferralReasonSelect1.FetchData() 
				While Me.cmReferralReasonSelect1.HasMoreRows
						
					Me.m_ReferralReason = Me.dsDefault.Db.GetString(Me.ReferralReasonSelect1,1, Me.m__ReferralReasonIsNull)


					Me.rowReferralReason = Me.dpClientReportsSet.ReferralReason.NewReferralReasonRow()
					Me.rowReferralReason("ReferralReason") = IIf(Me.m__ReferralReasonIsNull, DBNull.Value, Me.m_ReferralReason)
					AddRowReferralreason()
						
					Me.cmReferralReasonSelect1.HasMoreRows = Me.ReferralReasonSelect1.Read()
				End While
				ReferralReasonSelect1.Close()
				End If
				' The client reader is advanced only after the child lists for the current row
				' have been read, so the loop test sees the next client.
				Me.cmClientSelect2.HasMoreRows = Me.ClientSelect2.Read()	
			End While	
			ClientSelect2.Close()
				
			Cleanup()
		End Sub
	
		''' <summary>Standard Cleanup Method</summary>
		Protected Sub Cleanup()
			dsDefault.Dispose()
		End Sub
		
		''' <summary>Add the current row to the dataSet</summary>
		Private Sub AddRowClient()
			Me.dpClientReportsSet.Client.AddClientRow(Me.rowClient)
			' AcceptChanges marks the row Unchanged, so the filled dataset carries no pending
			' inserts.
			Me.rowClient.AcceptChanges()
		End Sub
		
		'''<summary>Represents a property called Filter</summary>
		Public Property Filter() As String Implements IdpClientReportsDataAdapter.Filter
			Get
				Return filterCondition
			End Get
			Set
				filterCondition = Value
				' The getter returns the raw condition, while queries use the derived
				' filterString.
				filterString = QueryHelper.AddFilterString(filterCondition)
			End Set
		End Property
		
		
		'''<summary>Add the Referral Reason row</summary>
		Private Sub AddRowReferralreason()
			Me.dpClientReportsSet.ReferralReason.AddReferralReasonRow(rowReferralReason)
			Me.rowReferralReason.AcceptChanges()
		End Sub
		
		'''<summary>Add the Supplements row</summary>
		Private Sub AddRowSupplements()
			Me.dpClientReportsSet.Supplements.AddSupplementsRow(rowSupplements)
			Me.rowSupplements.AcceptChanges()
		End Sub
		
		'''<summary>Add the Medical Conditions row</summary>
		Private Sub AddRowMedicalconditions()
			Me.dpClientReportsSet.MedicalConditions.AddMedicalConditionsRow(rowMedicalConditions)
			Me.rowMedicalConditions.AcceptChanges()
		End Sub
		
		'''<summary>Add the Medications row</summary>
		Private Sub AddRowMedications()
			Me.dpClientReportsSet.Medications.AddMedicationsRow(rowMedications)
			Me.rowMedications.AcceptChanges()
		End Sub

		Private Sub Initialize()
			'Init of the resource managers
			Me.resourceManager = Deklarit.Utils.ResourceManager.Instance
			Me.resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
	
			'Init scmdbuf, where and record count
			Me.scmdbuf = ""
			Me.m_WhereString = ""
			' The record count starts from zero on each fill.
			Me.m_RecordCount = 0

			' Every read value and null flag is reset so nothing from an earlier fill carries into
			' this one.
			Me.m__ClientGUIDIsNull = False
			'Init of the members for the class Client and attribute Primary Keys
			Me.m_ClientGUID = System.Guid.Empty
			Me.m__FirstNameIsNull = False
			'Init of the members for the class Client and attribute FirstName
			Me.m_FirstName = ""
			Me.m__LastNameIsNull = False
			'Init of the members for the class Client and attribute LastName
			Me.m_LastName = ""
			Me.m__GenderIsNull = False
			'Init of the members for the class Client and attribute Gender
			Me.m_Gender = ""
			Me.m__EthnicityIsNull = False
			'Init of the members for the class Client and attribute Ethnicity
			Me.m_Ethnicity = ""
			Me.m__FriendlyClientIDIsNull = False
			'Init of the members for the class Client and attribute FriendlyClientID
			Me.m_FriendlyClientID = ""
			Me.m__PreferredNameIsNull = False
			'Init of the members for the class Client and attribute PreferredName
			Me.m_PreferredName = ""
			Me.m__EthnicityGUIDIsNull = False
			'Init of the members for the class Client and attribute Foreign Keys
			Me.m_EthnicityGUID = System.Guid.Empty
			Me.m__DeceasedIsNull = False
			'Init of the members for the class Client and attribute Deceased
			Me.m_Deceased = False
			Me.m__ClientEntryTypeIDIsNull = False
			'Init of the members for the class Client and attribute ClientEntryTypeID
			Me.m_ClientEntryTypeID = 0
			Me.m__DateOfBirthIsNull = False
			'Init of the members for the class Client and attribute DateOfBirth
			Me.m_DateOfBirth = System.DateTime.MinValue
			Me.m_ClientAge = 0
			Me.m__MedicationIsNull = False
			Me.m_Medication = ""
			Me.m__MedicalConditionDescriptionIsNull = False
			Me.m_MedicalConditionDescription = ""
			Me.m__SupplementDescriptionIsNull = False
			Me.m_SupplementDescription = ""
			Me.m__ReferralReasonIsNull = False
			Me.m_ReferralReason = ""

			' An explicitly set Transaction takes precedence. Otherwise the value in the thread's
			' named data slot is used, under the same slot name given to DataStore in the
			' constructor. If that slot is empty, Transaction stays Nothing.
			If Me.Transaction Is Nothing Then
				Me.Transaction = DirectCast(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)),System.Data.IDbTransaction)
			End If
		End Sub
		
		''' <summary>
		''' 	Done automatically by the Accessors Writer Component
		''' </summary>
		Public Property Transaction() As System.Data.IDbTransaction
			Get
				Return daCurrentTransaction
			End Get
			Set
				daCurrentTransaction = Value
			End Set
		End Property
	
	End Class
	
End Namespace
