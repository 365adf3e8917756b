' Runs a read-only query that joins general-ledger entries to their clients over a date range and
' returns the open data reader to the caller. Each Open first calls init_reader, which closes any
' earlier reader and connection, recomputes the ORDER BY text from the Order list and creates a
' new DataStore; then it builds and runs the SQL. The returned reader and its connection stay open
' until that reader is closed or Close or Dispose runs on this object. For sorting to apply,
' OrderAttribute items must be added to Order before Open.
Imports System.Data.SqlServerCe
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Security.Principal
Imports Deklarit.EnterpriseLibrary.Security
Imports DeklaritLibrary
Imports Microsoft.Practices.EnterpriseLibrary.PolicyInjection
Imports DeklaritLibrarySqlServerCe


Namespace MPBF.SQLCE

Public Class dpTransactionsByStartDateEndDateDataReader
  Implements System.IDisposable

#Region "Kill Class Members"
	
	Private filterCondition as String
	Private filterString as String
	Private filterStringCond as String 
	Private orderString as String
	Private reverseOrderString as String
	Private orderArray as System.Collections.ArrayList

#End Region
#Region "Declarations"

	Private scmdbuf as String

	Private dktmp_char3 as String
	Private dktmp_char4 as String

	Private sWhereString as String

#End Region

  Private m_Disposed As Boolean = False

  Private dsDefault As DataStore
#Region "Attributes"
  Private connDefault As ReadWriteConnection
  Private cmGeneralLedgerSelect3 As ReadWriteCommand
  Private GeneralLedgerSelect3 As System.Data.IDataReader

#End Region

#Region "Attribute Names"
  'Attribute name list
  Private Shared attributeNames As String() = New String() {"T1.[GLGUID]", "T1.[GLID]", "T1.[ClientGUID]", _
     "T1.[GLTransactionDateTime]", "T1.[GLTransactionTypeID]", "T1.[GLAmount]", "T1.[GLTransactionNotes]", _
     "T1.[GLPaymentTypeGUID]", "T2.[FriendlyClientID]"}

  ''' <summary>
  ''' Returns the attribute name for the specific enumration
  ''' </summary>
  ''' <param name="attribute">Attribute of the file</param>
  ''' <returns><code>String</code></returns>
  Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
    ' The enum value is used directly as an array index, so the Attribute members must stay in the
    ' same order as attributeNames; a value outside 0 to 8 throws IndexOutOfRangeException.
    Return attributeNames(attribute)
  End Function

#End Region

#Region "Inner classes and Enumerations"
  ''' <summary>
  ''' One sort key for the Order list. Its column text is looked up in attributeNames when it is
  ''' constructed, so GetOrderString only has to join the stored strings.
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

    ''' <summary>
    ''' The single-argument form always sorts ascending.
    ''' </summary>
    Public Sub New(ByVal orderAttributeName As Attribute)
      Me.OrderAttributeName = orderAttributeName
      Me.OrderAttributeAscending = True
      Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
    End Sub
  End Class

  Public Enum Attribute
    GLGUID = 0
    GLID = 1
    ClientGUID = 2
    GLTransactionDateTime = 3
    GLTransactionTypeID = 4
    GLAmount = 5
    GLTransactionNotes = 6
    GLPaymentTypeGUID = 7
    FriendlyClientID = 8

  End Enum
#End Region

#Region "Constructors"

  ''' <summary>
  ''' Order starts empty, so both order strings are empty and no ORDER BY is added until items are
  ''' put in Order.
  ''' </summary>
  Public Sub New()
    Init_order_Generalledger()

    Me.orderString = GetOrderString(Me.Order, True)
    Me.reverseOrderString = GetOrderString(Me.Order, False)
  End Sub

#End Region

#Region "Private Methods"
  ''' <summary>
  ''' A DataStore left from an earlier Open means a reader may still be open, so Dispose closes it
  ''' before the state is reset. The order strings are recomputed here so that items added to Order
  ''' after construction take effect. m_Disposed is cleared again because Dispose has set it.
  ''' </summary>
  Private Sub init_reader()
    If dsDefault IsNot Nothing Then Dispose()

    Initialize()

    Me.orderString = GetOrderString(Me.Order, True)
    Me.reverseOrderString = GetOrderString(Me.Order, False)

    dsDefault = New DataStore(New Deklarit.Data.SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    m_Disposed = False
  End Sub
  Public Function Open(ByVal startDate As Date, ByVal endDate As Date, ByVal transactionTypeID As TransactionType) As System.Data.IDataReader
    init_reader()

    connDefault = dsDefault.GetReadWriteConnection()

    scmdbuf = "SELECT T1.[GLGUID], T1.[GLID], T1.[ClientGUID], T1.[GLTransactionDateTime], T1.[GLTransactionTypeID], T1.[GLAmount], T1.[GLTransactionNotes], T1.[GLPaymentTypeGUID]" _
     & ", T2.[FriendlyClientID] FROM ([GeneralLedger] T1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = T1.[ClientGUID])"

    ' A bound later than 1753-01-01 is written as a quoted literal formatted by DateTimeUtil.TToC;
    ' otherwise the convert expression for 1753-01-01 is used. For example, an unset Date (year 1)
    ' passed as startDate turns into that 1753 date.
    scmdbuf = scmdbuf & " WHERE (T1.[GLTransactionDateTime] >= " & CStr(IIf((startDate > DateTimeUtil.YMDToD(1753, 1, 1)), "'" & DateTimeUtil.TToC(startDate, 10, 8) & "'", "convert( DATETIME, '17530101', 112 )")) & " and T1.[GLTransactionDateTime] <= " & CStr(IIf((endDate > DateTimeUtil.YMDToD(1753, 1, 1)), "'" & DateTimeUtil.TToC(endDate, 10, 8) & "'", "convert( DATETIME, '17530101', 112 )")) & ")"

    sWhereString = ""
    ' A transactionTypeID of zero means no type filter; any other value adds an equality test on
    ' the type column.
    If transactionTypeID <> 0 Then
      sWhereString = sWhereString & " and (T1.[GLTransactionTypeID] = " & StringUtil.Str(transactionTypeID, 5, 0) & ")"
    End If

    scmdbuf = scmdbuf & sWhereString

    ' This is appended only when Order holds at least one item.
    If (Me.orderString.TrimEnd(" "c) <> "".TrimEnd(" "c)) Then
      scmdbuf = scmdbuf & Me.orderString
    End If

    cmGeneralLedgerSelect3 = connDefault.GetNewCommand(scmdbuf)
    cmGeneralLedgerSelect3.ErrorMask = cmGeneralLedgerSelect3.ErrorMask Or ErrorMask.Lock
    ' CloseConnection ties the connection to the returned reader, so closing that reader also
    ' closes the connection.
    GeneralLedgerSelect3 = cmGeneralLedgerSelect3.ExecuteReader(CommandBehavior.CloseConnection)

    Return GeneralLedgerSelect3
  End Function

  ''' <summary>
  ''' Repeated calls return at once. The nested Finally blocks make the connection close and Cleanup
  ''' run even if closing the reader throws.
  ''' </summary>
  Public Sub Dispose() Implements IDisposable.Dispose
    If (m_Disposed) Then
      Return
    End If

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
  End Sub
  Public Sub Close()
    Me.Dispose()
  End Sub
  ''' <summary>
  ''' Returns the attribute by which this adapter sorts.
  ''' </summary>
  ''' <value>
  ''' Possible values:
  ''' Attribute.GLGUID, Attribute.GLID, Attribute.ClientGUID, Attribute.GLTransactionDateTime, Attribute.GLTransactionTypeID, Attribute.GLAmount, Attribute.GLTransactionNotes, Attribute.GLPaymentTypeGUID, Attribute.FriendlyClientID
  ''' </value>
  Public Property Order() As System.Collections.ArrayList
    Get
      Return orderArray
    End Get
    Set(ByVal Value As System.Collections.ArrayList)
      orderArray = Value
    End Set
  End Property

  ''' <summary>
  ''' AscendingOrder True keeps each item's own direction and False inverts it. Example: items GLID
  ''' ascending and GLAmount descending give " ORDER BY  T1.[GLID],  T1.[GLAmount] DESC" for True
  ''' and " ORDER BY  T1.[GLID] DESC,  T1.[GLAmount]" for False. An empty list returns an empty
  ''' string, and a Nothing list throws on Count.
  ''' </summary>
  Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
    Dim strRet As String = ""
    Dim anAtt As OrderAttribute
    Dim s As String = ""

    If ListOrder.Count > 0 Then
      s = " ORDER BY "
    End If

    For Each anAtt In ListOrder
      If (anAtt.OrderAttributeAscending = AscendingOrder) Then
        strRet = strRet & s & " " & anAtt.OrderAttributeString

      Else
        strRet = strRet & s & " " & anAtt.OrderAttributeString & " DESC"
      End If
      s = ", "
    Next

    Return strRet
  End Function


#End Region

#Region "Class Private members"

  Private Sub Init_order_Generalledger()
    Order = New System.Collections.ArrayList()
  End Sub

#End Region
  ''' <summary>
  ''' Disposes the DataStore. Dispose calls this last, after the reader and the connection are
  ''' closed.
  ''' </summary>
  Protected Sub Cleanup()
    If dsDefault IsNot Nothing Then dsDefault.Dispose()
  End Sub

  ''' <summary>
  ''' Resets the scratch strings and the disposed flag before a new query is built.
  ''' </summary>
  Private Sub Initialize()
    m_Disposed = False

    scmdbuf = ""

    dktmp_char3 = ""
    dktmp_char4 = ""

    sWhereString = ""

  End Sub

End Class
End Namespace
