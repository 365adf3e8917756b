' Opens a forward-only reader over the same ledger and client join as the adapter, for one client
' and transaction type, sorted by Order and narrowed by Filter. Open releases any previous store,
' builds the SQL and returns the command's reader for the caller to consume. Dispose or Close then
' closes that reader, the connection and the data store. Filter and Order must be set before Open,
' because the SQL text is built there.
Imports System.Security
Imports System.Security.Cryptography
Imports Deklarit.Data
Imports Deklarit.Configuration

Namespace MPBF.SQLCE

Public Class dpClientInvoicesDataReader
	Implements IDisposable

    Enum Attribute
        ClientGUID
        GLGUID
        GLID
        GLTransactionDateTime
        GLAmount
        GLTransactionTypeID
        FriendlyClientID
    End Enum

    ''' <summary>
    ''' Uses the same column list and enum order as the adapter, and each Attribute value indexes
    ''' this array.
    ''' </summary>
    Private Shared attributeNames() As String = { _
    "T1.[ClientGUID]", _
    "T1.[GLGUID]", _
    "T1.[GLID]", _
    "T1.[GLTransactionDateTime]", _
    "T1.[GLAmount]", _
    "T1.[GLTransactionTypeID]", _
    "T2.[FriendlyClientID]" _
    }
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

	'/* Filter condition */
	Dim filterCondition As String
	Dim filterString, filterStringCond As String
	Dim orderString, reverseOrderString As String
	Dim orderArray As ArrayList

	Dim scmdbuf As String
	Dim m_WhereString As String
	''' <summary>
	''' Guards Dispose so that only the first call after each Open releases resources. init_reader
	''' and Initialize reset it.
	''' </summary>
	Dim m_Disposed As Boolean


	Public Sub New()

		Init_order_Generalledger()

		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)
	End Sub

	Dim dsDefault As DataStore
	Dim connDefault As ReadWriteConnection
	''' <summary>
	''' A second Open first disposes the previous reader, connection and store, then creates a new
	''' DataStore for this query.
	''' </summary>
	Private Sub init_reader()
		If dsDefault IsNot Nothing Then Dispose()
		Initialize()
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)
		dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		m_Disposed = False
	End Sub

	Dim cmGeneralLedgerSelect3 As ReadWriteCommand
	Dim GeneralLedgerSelect3 As IDataReader

	Public Function Open(ByVal clientGUID As Guid, ByVal gLTransactionTypeID As Int32) As IDataReader

		init_reader()
		connDefault = dsDefault.GetReadWriteConnection()

		' The Filter text goes between WHERE and the fixed positional client and type conditions.
		m_WhereString = " WHERE " + filterStringCond + "  T1.[ClientGUID] = ? and T1.[GLTransactionTypeID] = ?"

		'COMMAND STRING
		scmdbuf = "SELECT T1.[ClientGUID], T1.[GLGUID], T1.[GLID], T1.[GLTransactionDateTime], T1.[GLAmount], T1.[GLTransactionTypeID], T2.[FriendlyClientID] FROM ([GeneralLedger] T1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = T1.[ClientGUID])" + m_WhereString + " " + orderString + "  "

		cmGeneralLedgerSelect3 = connDefault.GetNewCommand(scmdbuf, False)
		cmGeneralLedgerSelect3.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
		cmGeneralLedgerSelect3.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("GLTransactionTypeID", SqlDbType.Int))
		cmGeneralLedgerSelect3.SetParameter(0, clientGUID)
		cmGeneralLedgerSelect3.SetParameter(1, gLTransactionTypeID)
		cmGeneralLedgerSelect3.ErrorMask = cmGeneralLedgerSelect3.ErrorMask Or Deklarit.Data.ErrorMask.SqlError

		' CloseConnection makes closing the returned reader also close its connection. The reader
		' stays open until the caller closes it or calls Dispose.
		GeneralLedgerSelect3 = cmGeneralLedgerSelect3.ExecuteReader(CommandBehavior.CloseConnection)

		Return GeneralLedgerSelect3
	End Function
	''' <summary>
	''' Each release runs in its own Finally, so the connection and store are still released if
	''' closing the reader throws. Later calls do nothing until the next Open.
	''' </summary>
	Public Sub Dispose() Implements IDisposable.Dispose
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
	Public Sub Close()

		Dispose()

	End Sub
	Public Property Order() As ArrayList
		Set(ByVal Value As ArrayList)
			orderArray = Value
		End Set
		Get
			Return orderArray
		End Get
	End Property

    ''' <summary>
    ''' Same logic as the adapter's version: passing False writes each key in the opposite
    ''' direction, and the default order gives ORDER BY T1.[GLTransactionDateTime] DESC.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String

        Dim ListAttribute As OrderAttribute
        Dim OrderString As String = ""
        Dim Separator As String = ""

        If (ListOrder.Count > 0) Then
            Separator = " ORDER BY "
        End If

        For Each ListAttribute In ListOrder
            If (ListAttribute.OrderAttributeAscending = AscendingOrder) Then
                OrderString = OrderString + Separator + " " + ListAttribute.OrderAttributeString
            Else
                OrderString = OrderString + Separator + " " + ListAttribute.OrderAttributeString + " DESC"
            End If
            Separator = ", "
        Next
        Return OrderString
    End Function

    ''' <summary>
    ''' Only affects readers opened after it is set.
    ''' </summary>
    Public Property Filter() As String
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            filterString = QueryHelper.GetFilterString(filterCondition)
            filterStringCond = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property
	Private Sub Init_order_Generalledger()

		Order = New ArrayList

		Order.Add(New OrderAttribute(Attribute.GLTransactionDateTime, False))
	End Sub
    Public Shared Function GetAttributeName(ByVal attribute As dpClientInvoicesDataReader.Attribute) As String

        Return attributeNames(attribute)

    End Function
	''' <summary>
	''' dsDefault is Nothing before the first Open, hence the check.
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
