' Runs one read-only query over general-ledger rows joined to their client's first and last name,
' and hands the caller a live IDataReader. Open resets state through init_reader, then builds the
' SELECT: a required transaction-type condition, optional ID and GUID conditions, and the ORDER BY
' text derived from the Order list. It executes with CommandBehavior.CloseConnection. Dispose and
' Close release the reader, then the connection, then the datastore. The Attribute enum and
' attributeNames array turn sort keys into column text for GetOrderString and OrderAttribute.
Option Strict Off
Option Explicit On

Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Globalization
Imports System.Resources

	Namespace MPBF.SQL
	Public Class dpGLSearchDataReader
		Implements System.IDisposable

		Private filterCondition As String
		Private filterString As String
		Private filterStringCond As String
		Private orderString As String
		Private reverseOrderString As String
		''' <summary>
		''' List of OrderAttribute entries; it starts empty, and while it has no entries no ORDER BY
		''' is emitted.
		''' </summary>
		Private orderArray As ArrayList
		
		Public Enum Attribute
			GLGUID
			ClientGUID
			FirstName
			LastName
			GLAmount
			GLID
			GLTransactionDateTime
			GLTransactionTypeID
		End Enum
		''' <summary>
		''' Indexed by the Attribute enum's numeric value, so the entries must stay in the same
		''' order as the enum members; e.g. GLAmount (4) maps to TM1.[GLAmount].
		''' </summary>
		Private Shared attributeNames() As String = New [String]() {"TM1.[GLGUID]", "TM1.[ClientGUID]", "T2.[FirstName]", "T2.[LastName]", "TM1.[GLAmount]", "TM1.[GLID]", "TM1.[GLTransactionDateTime]", "TM1.[GLTransactionTypeID]"}
		
		Private scmdbuf As String
		Private sWhereString As String
		''' <summary>
		''' Guards Dispose so that a second call does nothing; init_reader sets it back to False so
		''' the next Open can be released again.
		''' </summary>
		Private m_Disposed As Boolean
	
'services references
		
		'datastore
		Private dsDefault As Deklarit.Data.DataStore
		
		Private connDefault As Deklarit.Data.ReadWriteConnection
		Private cmGeneralLedgerSelect3 As Deklarit.Data.ReadWriteCommand
		Private GeneralLedgerSelect3 As IDataReader


		Public Sub New()
			MyBase.New()
			Init_order_Generalledger
			orderString = GetOrderString(Order, True)
			reverseOrderString = GetOrderString(Order, False)
		End Sub

		Private Sub init_reader()
			' A reader left from an earlier Open is released first, so its connection and
			' datastore are closed before these fields are overwritten.
			If GeneralLedgerSelect3 IsNot Nothing Then
				Dispose()
			End If
			Initialize()

			' Recomputed here because Order may have been replaced or extended since construction,
			' so changes to Order take effect at the next Open.
			orderString = GetOrderString(Order, True)
			reverseOrderString = GetOrderString(Order, False)


			' A new datastore is created on each Open because Dispose disposes the previous one
			' through Cleanup.
			dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

			m_Disposed = False
		End Sub

Public Function Open(gLTransactionTypeID as Integer, gLID as Integer, gLGUID as System.Guid) as System.Data.IDataReader
			init_reader()
			
			connDefault = dsDefault.GetReadWriteConnection()
			
SCMDBuf = "SELECT TM1.[GLGUID], TM1.[ClientGUID], T2.[FirstName], T2.[LastName], TM1.[GLAmount], TM1.[GLID], TM1.[GLTransactionDateTime], TM1.[GLTransactionTypeID] FROM ([GeneralLedger] TM1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = TM1.[ClientGUID])"

			SCMDBuf = SCMDBuf + " WHERE (TM1.[GLTransactionTypeID] = " + StringUtil.Str (GLTransactionTypeID, 5, 0) + ")"
 SWHEREString = ""

			' A GLID of 0 (Nothing for Integer) means no ID filter, and Guid.Empty below means no
			' GUID filter; so Open(3, 0, Guid.Empty) filters on transaction type only.
			If GLID <> Nothing Then
				 SWhereString = SWHEREString + " and (TM1.[GLID] = " + StringUtil.Str (GLID, 5, 0) + ")" 
			End If

			If Not System.Guid.Empty.Equals (GLGUID) Then
				 SWhereString = SWHEREString + " and (TM1.[GLGUID] = '" + GLGUID.ToString + "')" 
			End If

			SCMDBuf = SCMDBuf + SWhereString
			' Appends the ORDER BY clause only when GetOrderString produced non-blank text, that
			' is, when Order has entries.
			if String.Compare(OrderString.TrimEnd(" "c), "".TrimEnd(" "c), False, CultureInfo.CurrentCulture) <> 0 Then
			 SCMDBuf = SCMDbuf + OrderString
 End If


			cmGeneralLedgerSelect3 = connDefault.GetCommand(SCMDBuf, False)
			cmGeneralLedgerSelect3.ErrorMask = cmGeneralLedgerSelect3.ErrorMask Or Deklarit.Data.ErrorMask.SuppressNone
			' CloseConnection ties the connection's lifetime to the returned reader: closing the
			' reader, whether the caller or Dispose does it, also closes the connection.
			GeneralLedgerSelect3 = cmGeneralLedgerSelect3.ExecuteReader(System.Data.CommandBehavior.CloseConnection)

				Return GeneralLedgerSelect3

		End Function

		Public Sub Dispose() Implements System.IDisposable.Dispose
			If Not (m_Disposed) Then
				m_Disposed = True
				' The nested Try/Finally blocks make each release step run even if an earlier
				' Close throws: reader first, then connection, then datastore.
				Try
					If GeneralLedgerSelect3 IsNot Nothing Then GeneralLedgerSelect3.Close ()
				Finally
					Try
						If connDefault IsNot Nothing Then connDefault.Close ()
					Finally
						Cleanup ()
					End Try
				End Try
			End If
		End Sub

		Public Sub Close()
			Dispose ()
		End Sub

		Public Property Order () As ArrayList
			Get
				Return orderArray
			End Get
			Set
				orderArray = Value
			End Set
		End Property

		''' <summary>
		''' AscendingOrder True keeps each entry's own direction and False flips it. For example,
		''' [LastName asc, GLAmount desc] gives " ORDER BY  T2.[LastName],  TM1.[GLAmount] DESC" for
		''' True and " ORDER BY  T2.[LastName] DESC,  TM1.[GLAmount]" for False. An empty list
		''' yields an empty string. The list must not be Nothing, and each entry must be an
		''' OrderAttribute or the CType fails.
		''' </summary>
		Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
			Dim Current As Object


			Dim myOrderAttribute As dpGLSearchDataReader.OrderAttribute

			Dim orderString As String = ""
			Dim OrderSeparator As String = ""

			If ListOrder.Count > 0 Then
				OrderSeparator = " ORDER BY "
			End If

			Dim i As System.Collections.IEnumerator = ListOrder.GetEnumerator
			While (i.MoveNext)
				Current = i.Current()
				myOrderAttribute = CType(Current, dpGLSearchDataReader.OrderAttribute)
				If myOrderAttribute.OrderAttributeAscending = AscendingOrder Then
					orderString = orderString + OrderSeparator + " " + myOrderAttribute.OrderAttributeString
				Else
					orderString = orderString + OrderSeparator + " " + myOrderAttribute.OrderAttributeString + " DESC"

				End If
				' After the first entry the separator becomes a comma, so ORDER BY appears only
				' once.
				OrderSeparator = ", "
			End While

			Return orderString

		End Function

		Private Sub Init_order_Generalledger ()

					Order = New Collections.ArrayList
		End Sub

		Public Shared Function GetAttributeName(ByVal attribute As dpGLSearchDataReader.Attribute) As String
			Return attributeNames(attribute)
		End Function

		Protected Sub Cleanup()
			If dsDefault IsNot Nothing Then dsDefault.Dispose ()
		End Sub

		Private Sub Initialize()
			m_Disposed = False
			scmdbuf = ""
 sWhereString = ""
		End Sub

		''' <summary>
		''' Sort key for the Order list; the column text is looked up from attributeNames once, when
		''' the entry is constructed.
		''' </summary>
		Public Class OrderAttribute
			' Public member variables.
			Public OrderAttributeName As dpGLSearchDataReader.Attribute
			Public OrderAttributeAscending As Boolean
			Public OrderAttributeString As String

			Public Sub New(ByVal orderAttributeName As dpGLSearchDataReader.Attribute, ByVal orderAttributeAscending As Boolean)
				' Automatically set attribute string from enumeration.
				Me.OrderAttributeName = orderAttributeName
				Me.OrderAttributeAscending = orderAttributeAscending
				Me.OrderAttributeString = dpGLSearchDataReader.attributeNames(OrderAttributeName)
			End Sub

			Public Sub New(ByVal orderAttributeName As dpGLSearchDataReader.Attribute)
				' Automatically use ascending order.
				Me.OrderAttributeName = orderAttributeName
				Me.OrderAttributeAscending = True
				Me.OrderAttributeString = dpGLSearchDataReader.attributeNames(OrderAttributeName)
			End Sub

		End Class

	End Class
	End Namespace
