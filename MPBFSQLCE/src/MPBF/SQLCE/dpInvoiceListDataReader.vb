#Region " Imports "

Imports System
Imports System.Data
Imports Deklarit.Data

#End Region

Namespace MPBF.SQLCE

	''' <summary>
	''' DataReader class for table(s): GeneralLedger, 
	''' </summary>
	Public Class dpInvoiceListDataReader
		Implements IDisposable

		''' <summary>
		''' Attribute Names
		''' </summary>
		Enum Attribute
			GLGUID
			GLID
		End Enum

		''' <summary>
		''' Entries are indexed by the Attribute enum value, so their order must match the enum:
		''' GLGUID at 0 and GLID at 1.
		''' </summary>
		Private Shared attributeNames() As String = _
		 New String() { _
		 "[GLGUID]", _
		 "[GLID]" _
		 }	
		''' <summary>
		''' Inner Class to support Order Statements
		''' </summary>
		Public Class OrderAttribute

			Public OrderAttributeName As dpInvoiceListDataReader.Attribute
			Public OrderAttributeAscending As Boolean
			Public OrderAttributeString As String

			''' <summary>
			''' Constructor, Set required values 
			''' </summary>
			Public Sub New(ByVal orderAttrName As dpInvoiceListDataReader.Attribute, _
					ByVal orderAttrAscending As Boolean)
				OrderAttributeName = orderAttrName
				OrderAttributeAscending = orderAttrAscending
				OrderAttributeString = attributeNames(OrderAttributeName)
			End Sub

			''' <summary>
			''' Constructor, default Ascending for Order Statement
			''' </summary>
			Public Sub New(ByVal orderAttrName As dpInvoiceListDataReader.Attribute)
				OrderAttributeName = orderAttrName
				OrderAttributeAscending = True
				OrderAttributeString = attributeNames(OrderAttributeName)
			End Sub

		End Class

		''' <summary>
		''' Attributes  
		''' </summary>
		Dim filterCondition As String
		Dim filterString As String
		Dim filterStringCond As String
		Dim orderString As String
		Dim reverseOrderString As String
		Dim orderArray As ArrayList
		Private scmdbuf As String
		Private m_WhereString As String
		Private m_Disposed As Boolean
		Private dsDefault As DataStore
		Private connDefault As ReadWriteConnection
		Private cmGeneralLedgerSelect3 As ReadWriteCommand
		Private GeneralLedgerSelect3 As IDataReader
#Region " Constructor "

		''' <remarks>
		''' Constructor, 
		''' </remarks>
		Public Sub New()
			MyBase.New()
			Init_order_Generalledger()
			orderString = GetOrderString(Order, True)
			reverseOrderString = GetOrderString(Order, False)
		End Sub

#End Region

		''' <remarks>
		''' Open, the Datareader
		''' </remarks>
		Private Sub init_reader()
			If dsDefault IsNot Nothing Then Dispose()
			' A new DataStore is created on every Open, and Dispose releases it again through
			' Cleanup.
			Initialize()
			orderString = GetOrderString(Order, True)
			reverseOrderString = GetOrderString(Order, False)
			dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

			m_Disposed = False
		End Sub

		''' <remarks>
		''' Ordering the DataReader
		''' After Calling the method Open, the DataReader is ready to be
		''' read. The rows are retrieved from the Datasource, in the order
		''' belonging to the attribute OrderAttribute and OrderAttributeAscending.
		''' 
		''' If OrderAttribute was not set, the DataSource will default.
		''' </remarks>
		Public Function Open() As IDataReader
			init_reader()

			' No transaction is passed when the connection is taken here.
			connDefault = dsDefault.GetReadWriteConnection

			' Filter and Order must be set before Open, because the clause is built from them
			' here.
			m_WhereString = " WHERE " & filterString & "  [GLTransactionTypeID] = 2"
			scmdbuf = "SELECT [GLGUID], [GLID], [GLTransactionTypeID] FROM [GeneralLedger]" & m_WhereString & " " & orderString & "  "

			cmGeneralLedgerSelect3 = connDefault.GetNewCommand(scmdbuf, False)
			cmGeneralLedgerSelect3.ErrorMask = cmGeneralLedgerSelect3.ErrorMask Or ErrorMask.Read_NoData
			' With CloseConnection, closing the returned reader also closes its connection.
			GeneralLedgerSelect3 = cmGeneralLedgerSelect3.ExecuteReader(CommandBehavior.CloseConnection)

			' The caller reads rows from the returned reader. Close or Dispose on this object
			' closes that reader, the connection and the store.
			Open = GeneralLedgerSelect3
		End Function

		''' <remarks>
		''' Dispose, IDisposable
		''' </remarks>
		Public Sub Dispose() Implements IDisposable.Dispose
			' The flag makes repeated Close or Dispose calls do nothing. The nested Finally blocks
			' still close the connection and run Cleanup when an earlier close throws.
			If Not m_Disposed Then
				m_Disposed = True
				Try
					If GeneralLedgerSelect3 IsNot Nothing Then GeneralLedgerSelect3.Close()
				Finally
					Try
						If connDefault IsNot Nothing Then connDefault.Close()
					Finally
						Cleanup()
					End Try
				End Try
			End If
		End Sub

		''' <remarks>
		''' Close
		''' </remarks>
		Public Sub Close()
			Dispose()
		End Sub

		''' <summary>
		''' Order 
		''' An option to let the DataReader create an ORDER statement.
		''' </summary>
		Public Property Order() As ArrayList
			Get
				Return orderArray
			End Get
			Set(ByVal Value As ArrayList)
				orderArray = Value
			End Set
		End Property

		''' <summary>
		''' Same as the adapter's builder. False inverts each direction, and an empty list gives "".
		''' </summary>
		Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
			Dim retValue As String
			Dim orderAttr As dpInvoiceListDataReader.OrderAttribute
			retValue = ""

			Dim prefix As String = ""
			If ListOrder.Count > 0 Then
				prefix = " ORDER BY "
			End If

			For Each orderAttr In ListOrder
				If orderAttr.OrderAttributeAscending = AscendingOrder Then
					retValue &= prefix & " " & orderAttr.OrderAttributeString
				Else
					retValue &= prefix & " " & orderAttr.OrderAttributeString & " DESC"
				End If
				prefix = ", "
			Next
			GetOrderString = retValue

		End Function

		''' <summary>
		''' Filter Property
		''' A filter as a string can be used
		''' </summary>
		Public Property Filter() As String
			Get
				Filter = filterCondition
			End Get
			Set(ByVal Value As String)
				filterCondition = Value
				filterString = QueryHelper.AddFilterString(filterCondition)
			End Set
		End Property

		Private Sub Init_order_Generalledger()
			Order = New ArrayList()
		End Sub

		Public Shared Function GetAttributeName(ByVal attr As Attribute) As String
			Return attributeNames(attr)
		End Function

		''' <summary>
		''' Close 
		''' Deallocate resources (do not use the Object anymore after calling Dispose)
		''' </summary>
		Protected Sub Cleanup()
			If dsDefault IsNot Nothing Then dsDefault.Dispose()
		End Sub

		Private Sub Initialize()
			m_Disposed = False
			scmdbuf = ""
			m_WhereString = ""
		End Sub

	End Class

End Namespace
