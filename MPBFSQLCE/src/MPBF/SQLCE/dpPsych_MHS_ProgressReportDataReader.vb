' Builds and runs a read-only query over appointments joined to their location, client and client
' ethnicity, and returns an open data reader for a date range. Callers may set Filter and Order
' before Open, which turns them into WHERE and ORDER BY text, binds the two dates and executes the
' query. The reader, connection and data store stay in fields until Dispose or Close releases them
' in that order. The class exists only when CONFIG is not "Web".
#If CONFIG <> "Web" Then
Imports Deklarit.Data
Imports System.Data.SqlServerCe
#End If

Namespace MPBF.SQLCE
#If CONFIG <> "Web" Then


'This class contains the following enumerators:
'	Attribute
'This class contains the following methods:
'	dpPsych_MHS_ProgressReportDataReader()
'	Open()
'	Dispose()
'	Close()
'	GetOrderString()
'	Order
'	Filter
'	GetAttributeName()

Public Class dpPsych_MHS_ProgressReportDataReader
	Implements IDisposable


  Public Class OrderAttribute
    Public OrderAttributeName As Attribute
    Public OrderAttributeAscending As Boolean
    Public OrderAttributeString As String

    Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
      Me.OrderAttributeName = orderAttributeName
      Me.OrderAttributeAscending = orderAttributeAscending
      ' The enum value is used as an index into attributeNames, so Gender (2) maps to
      ' "T3.[Gender]" and Location (4) to "T2.[Location]".
      Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
    End Sub

    Public Sub New(ByVal orderAttributeName As Attribute)
      Me.OrderAttributeName = orderAttributeName
      Me.OrderAttributeAscending = True
      Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
    End Sub
  End Class

  ''' <summary>
  ''' Each member's position must match its entry in attributeNames; reordering one without the
  ''' other sorts by the wrong column.
  ''' </summary>
  Public Enum Attribute

    AppointmentGUID

    ClientGUID

    Gender

    Ethnicity

    Location

  End Enum

  Private filterCondition As String
  Private filterString As String
  Private filterStringCond As String
  Private orderString As String
  Private reverseOrderString As String
  Private orderArray As ArrayList
  Private scmdbuf As String
  Private m_WhereString As String
  Private m_Disposed As Boolean

  ''' <summary>
  ''' Aliases match the query in Open: T1 Appointments, T2 Locations, T3 Client, T4 Ethnicity.
  ''' </summary>
  Private Shared attributeNames() As String = {"T1.[AppointmentGUID]", "T1.[ClientGUID]", "T3.[Gender]", "T4.[Ethnicity]", "T2.[Location]"}

  Private dsDefault As DataStore
  Private connDefault As ReadWriteConnection
  Private cmAppointmentsSelect3 As ReadWriteCommand
  Private AppointmentsSelect3 As IDataReader

  Public Sub New()
    Me.Init_order_Appointments()
    ' The list is still empty here, so both strings are ""; init_reader recomputes them so an
    ' Order set later takes effect.
    Me.orderString = Me.GetOrderString(Me.Order, True)
    Me.reverseOrderString = Me.GetOrderString(Me.Order, False)


  End Sub

  Private Sub init_reader()
    ' A store left from an earlier Open is released first; Initialize then clears m_Disposed so
    ' the next Dispose runs again.
    If dsDefault IsNot Nothing Then Dispose()
    Me.Initialize()
    Me.orderString = Me.GetOrderString(Me.Order, True)
    Me.reverseOrderString = Me.GetOrderString(Me.Order, False)

    dsDefault = New DataStore(New SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    m_Disposed = False

  End Sub

  Public Function Open(ByVal startDate As DateTime, _
    ByVal endDate As DateTime) As IDataReader
    init_reader()
    connDefault = dsDefault.GetReadWriteConnection()


    Dim selectStart As DateTime

    Dim selectEnd As DateTime

    ' Begin SQLSELECTREADER_SUBSTITUTION 

    m_WhereString = " WHERE " & Me.filterString & "  ( ( T1.[AppointmentDate] >= ? and T1.[AppointmentDate] <= ?) or T1.[TypeID] = 1 )"


    ' The inner joins drop appointments without a matching location or client, while the LEFT JOIN
    ' keeps clients with no ethnicity, giving a null Ethnicity.
    scmdbuf = _
    "SELECT T1.[AppointmentGUID], T1.[ClientGUID], T3.[Gender], T4.[Ethnicity], " + _
    "T2.[Location], T3.[EthnicityGUID], T1.[LabelID] AS LabelID, " + _
    "T1.[TypeID], T1.[AppointmentDate], T3.[DateOfBirth], T3.[LastName], T3.[FirstName] FROM ((([Appointments] T1 " + _
    "INNER JOIN [Locations] T2 ON T2.[LocationID] = T1.[LabelID]) " + _
    "INNER JOIN [Client] T3 ON T3.[ClientGUID] = T1.[ClientGUID]) LEFT JOIN" + _
    " [Ethnicity] T4 ON T4.[EthnicityGUID] = T3.[EthnicityGUID])" + m_WhereString + " " + _
    Me.orderString + "  "

    ' End  SQLSELECTREADER_SUBSTITUTION 

    cmAppointmentsSelect3 = connDefault.GetNewCommand(scmdbuf, False)

    ' Initialize the command. 
    If cmAppointmentsSelect3.IDbCommand.Parameters.Count = 0 Then
      ' The "?" markers are positional, so the start date must be parameter 0 and the end date
      ' parameter 1.
      cmAppointmentsSelect3.IDbCommand.Parameters.Add(New SqlCeParameter( _
       "StartDate", System.Data.SqlDbType.DateTime))
      cmAppointmentsSelect3.IDbCommand.Parameters.Add(New SqlCeParameter( _
       "EndDate", System.Data.SqlDbType.DateTime))
    End If

    selectStart = startDate
    cmAppointmentsSelect3.SetParameterDateObject(0, selectStart)
    selectEnd = endDate
    cmAppointmentsSelect3.SetParameterDateObject(1, selectEnd)


     
    cmAppointmentsSelect3.ErrorMask = cmAppointmentsSelect3.ErrorMask Or ErrorMask.Lock

    ' Execute the Select statement using a DataReader. 
    AppointmentsSelect3 = cmAppointmentsSelect3.ExecuteReader(CommandBehavior.CloseConnection)
    Return AppointmentsSelect3


  End Function 'Open

  Public Sub Dispose() _
   Implements IDisposable.Dispose

    ' The flag turns repeated Dispose or Close calls into no-ops until the next Open.
    If Not m_Disposed Then
      m_Disposed = True

      ' The nested Finally blocks make the connection close and Cleanup run even if closing the
      ' reader throws.
      Try
        ' Close the db objects 
        If AppointmentsSelect3 IsNot Nothing Then AppointmentsSelect3.Close()

      Finally
        Try
          ' Close the connection, commiting the Transaction. 
          If connDefault IsNot Nothing Then connDefault.Close()
        Finally
          Cleanup()
        End Try
      End Try

    End If 'Disposed

  End Sub

  Public Sub Close()
    Me.Dispose()
  End Sub

  Public Property [Order]() As ArrayList
    Get
      Return orderArray
    End Get
    Set(ByVal orderList As ArrayList)
      orderArray = orderList
    End Set
  End Property

  ''' <summary>
  ''' With [Gender ascending, Location descending] and True this returns " ORDER BY  T3.[Gender],
  ''' T2.[Location] DESC"; with False the DESC flags swap, giving the reverse order. An empty list
  ''' returns "".
  ''' </summary>
  Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, _
   ByVal AscendingOrder As Boolean) As String

    Dim Order As OrderAttribute = Nothing
    Dim AttributeOrderString As String = ""
    Dim orderSeparator As String = ""

    If (ListOrder.Count > 0) Then
      orderSeparator = " ORDER BY "
    End If

    For Each Order In ListOrder

      If (Order.OrderAttributeAscending = AscendingOrder) Then
        AttributeOrderString = AttributeOrderString _
         & orderSeparator & " " & Order.OrderAttributeString
      Else
        AttributeOrderString = AttributeOrderString _
         & orderSeparator & " " & Order.OrderAttributeString & " DESC"
      End If

      orderSeparator = ", "
    Next

    GetOrderString = AttributeOrderString

  End Function

  Public Property [Filter]() As String
    Get
      Return filterCondition
    End Get
    Set(ByVal filterCondition As String)
      Me.filterCondition = filterCondition
      ' The raw condition is kept for the getter, and the derived string is what Open places in
      ' front of the date condition.
      Me.filterString = QueryHelper.AddFilterString(filterCondition)
    End Set
  End Property

  Private Sub Init_order_Appointments()
    Me.Order = New ArrayList

  End Sub

  Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String

    GetAttributeName = attributeNames(attribute)

  End Function

  ''' <summary>
  ''' Only the data store is disposed here; the reader and connection are closed beforehand by
  ''' Dispose.
  ''' </summary>
  Protected Sub Cleanup()
    If dsDefault IsNot Nothing Then dsDefault.Dispose()
  End Sub 'Cleanup 


  Private Sub Initialize()
    m_Disposed = False

    scmdbuf = ""
    m_WhereString = ""

  End Sub

End Class


#End If
End Namespace
