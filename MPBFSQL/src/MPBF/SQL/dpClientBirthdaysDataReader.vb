' Builds and runs a SQL Server query that returns living clients whose date of birth falls within
' a month/day window, ignoring the year. Open first disposes any earlier reader, data store and
' connection, then makes a new DataStore and connection and assembles the SELECT. It adds a WHERE
' clause chosen by whether the window stays inside one month, then appends an ORDER BY built from
' the Order list. The caller reads the returned IDataReader and then calls Close or Dispose, which
' releases the reader, the connection and the data store in that order.
Imports Deklarit.Data
Imports Deklarit.Utils

Imports vellaLix.MPBF.SQL
Imports mpbf.clientide

Namespace MPBF.SQL

  Public Class dpClientBirthdaysDataReader
    Implements IDisposable


    ''' <summary>
    ''' Positions match the Attribute enum, which is used as an index here, so a new attribute must
    ''' go in both at the same position; these are also the first six columns of the SELECT in Open.
    ''' </summary>
    Private Shared attributeNames() As String = _
       { _
       "TM1.[ClientGUID]", _
       "TM1.[DateOfBirth]", _
       "TM1.[Deceased]", _
       "TM1.[ClientPractitionerID]", _
       "TM1.[FriendlyClientID]", _
       "TM1.[PreferredName]" _
       }

    Public Enum Attribute
      ClientGUID
      DateOfBirth
      Deceased
      ClientPractitionerID
      FriendlyClientID
      PreferredName
    End Enum

    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String


    Public Class OrderAttribute
      Public OrderAttributeName As Attribute
      Public OrderAttributeAscending As Boolean
      Public OrderAttributeString As String


      Public Sub New(ByVal orderAttributeName As Attribute, _
                    ByVal orderAttributeAscending As Boolean)
        Me.OrderAttributeName = orderAttributeName
        Me.OrderAttributeAscending = orderAttributeAscending
        ' The enum value indexes attributeNames, so DateOfBirth (1) yields "TM1.[DateOfBirth]".
        Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
      End Sub

      Public Sub New(ByVal orderAttributeName As Attribute)
        Me.OrderAttributeName = orderAttributeName
        Me.OrderAttributeAscending = True
        Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
      End Sub
    End Class

      Private orderArray As ArrayList

    Private scmdbuf As String

    Private sWhereString As String

    ''' <summary>
    ''' Set first in Dispose so repeated Close or Dispose calls release nothing twice; init_reader
    ''' clears it again.
    ''' </summary>
    Private m_Disposed As Boolean

    Private dsDefault As DataStore

    Private connDefault As ReadWriteConnection

    Private cmClientSelect3 As ReadWriteCommand

    Private ClientSelect3 As IDataReader

    Public Sub New()
      MyBase.New()

      Init_order_Client()
      ' Order was just set to an empty list, so both strings start empty; init_reader rebuilds
      ' them, so an Order assigned before Open still applies.
      orderString = GetOrderString(Order, True)
      reverseOrderString = GetOrderString(Order, False)


    End Sub

    Private Sub init_reader()
      ' Runs before Initialize so any earlier reader and connection are closed; Initialize then
      ' clears m_Disposed for the new set of resources.
      If dsDefault IsNot Nothing Then Dispose()
      Initialize()
      orderString = GetOrderString(Order, True)
      reverseOrderString = GetOrderString(Order, False)
      dsDefault = New DataStore( _
        New SqlServer2005Handler(), _
        "System.Data.SqlClient", _
        Configuration.ConnectionString, _
        DeklaritTransaction.TransactionSlotName _
      )
      m_Disposed = False
    End Sub

    Public Function Open(ByVal startMonth As Integer, ByVal startDay As Integer, ByVal endMonth As Integer, ByVal endDay As Integer) As IDataReader
      init_reader()
      Dim Result As IDataReader
      connDefault = dsDefault.GetReadWriteConnection()


      scmdbuf = "SELECT TM1.[ClientGUID], TM1.[DateOfBirth], TM1.[Deceased], TM1.[ClientPractitionerID], TM1.[FriendlyClientID], TM1.[PreferredName], TM1.[AppointmentQtyOnLoad], TM1.[LastName], TM1.[FirstName] FROM [Client] TM1"
      sWhereString = ""

      ' Here the MONTH tests repeat one value, so only the DAY bounds filter; a startDay greater
      ' than endDay matches no rows.
      If startMonth = endMonth Then
        'if orders between june 14 and june 30
        If "".TrimEnd(" ") <> sWhereString.TrimEnd(" ") Then
          sWhereString = sWhereString & " and (TM1.[Deceased] = 0 and ( MONTH(TM1.[DateOfBirth]) = " & StringUtil.Str(startMonth, 5, 0) & " and MONTH(TM1.[DateOfBirth]) = " & StringUtil.Str(endMonth, 5, 0) & " and DAY(TM1.[DateOfBirth]) >= " & StringUtil.Str(startDay, 5, 0) & " and DAY(TM1.[DateOfBirth]) <= " & StringUtil.Str(endDay, 5, 0) & "))"
        Else
          sWhereString = sWhereString & " (TM1.[Deceased] = 0 and ( MONTH(TM1.[DateOfBirth]) = " & StringUtil.Str(startMonth, 5, 0) & " and MONTH(TM1.[DateOfBirth]) = " & StringUtil.Str(endMonth, 5, 0) & " and DAY(TM1.[DateOfBirth]) >= " & StringUtil.Str(startDay, 5, 0) & " and DAY(TM1.[DateOfBirth]) <= " & StringUtil.Str(endDay, 5, 0) & "))"
        End If
      End If
      ' Month span: matches start-month days from startDay onward, months strictly between, or
      ' end-month days up to endDay. For June 14 to July 2 that is June 14..31 or July 1..2; a
      ' range past year end (December to January) wraps around.
      If startMonth <> endMonth Then
        'if orders between june 14 and july 2
        Dim monthJoin As String = " and "
        ' With start 12 and end 2, the middle test becomes MONTH > 12 or MONTH < 2, which matches
        ' January; with 6 and 8 it stays "and" and matches July only.
        If startMonth > endMonth Then monthJoin = " or "
        If "".TrimEnd(" ") <> sWhereString.TrimEnd(" ") Then
          sWhereString = sWhereString & " and (TM1.[Deceased] = 0 and ( ( MONTH(TM1.[DateOfBirth]) = " & StringUtil.Str(startMonth, 5, 0) & " and DAY(TM1.[DateOfBirth]) >= " & StringUtil.Str(startDay, 5, 0) & ") or ( MONTH(TM1.[DateOfBirth]) > " & StringUtil.Str(startMonth, 5, 0) & monthJoin & "MONTH(TM1.[DateOfBirth]) < " & StringUtil.Str(endMonth, 5, 0) & ") or ( MONTH(TM1.[DateOfBirth]) = " & StringUtil.Str(endMonth, 5, 0) & " and DAY(TM1.[DateOfBirth]) <= " & StringUtil.Str(endDay, 5, 0) & ")))"
        Else
          sWhereString = sWhereString & " (TM1.[Deceased] = 0 and ( ( MONTH(TM1.[DateOfBirth]) = " & StringUtil.Str(startMonth, 5, 0) & " and DAY(TM1.[DateOfBirth]) >= " & StringUtil.Str(startDay, 5, 0) & ") or ( MONTH(TM1.[DateOfBirth]) > " & StringUtil.Str(startMonth, 5, 0) & monthJoin & "MONTH(TM1.[DateOfBirth]) < " & StringUtil.Str(endMonth, 5, 0) & ") or ( MONTH(TM1.[DateOfBirth]) = " & StringUtil.Str(endMonth, 5, 0) & " and DAY(TM1.[DateOfBirth]) <= " & StringUtil.Str(endDay, 5, 0) & ")))"
        End If
      End If
      If "".TrimEnd(" ") <> sWhereString.TrimEnd(" ") Then
        scmdbuf = scmdbuf & " WHERE " & sWhereString
      End If
      ' The ORDER BY text already starts with a space, so it is appended directly after the FROM
      ' or WHERE text.
      If orderString.TrimEnd(" ") <> "".TrimEnd(" ") Then
        scmdbuf = scmdbuf & orderString
      End If

      cmClientSelect3 = connDefault.GetCommand(scmdbuf, False)
      cmClientSelect3.ErrorMask = cmClientSelect3.ErrorMask Or _
        ErrorMask.ReturnOnNoRows
      ' CloseConnection ties the connection's lifetime to the reader, so a caller who closes only
      ' the reader also closes the connection.
      ClientSelect3 = cmClientSelect3.ExecuteReader( _
        CommandBehavior.CloseConnection _
        )
      Result = ClientSelect3
      Return Result
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
      If m_Disposed = False Then
        m_Disposed = True
        ' The nested Finally blocks make sure the connection close and Cleanup still run if
        ' closing the reader throws.
        Try
          If ClientSelect3 IsNot Nothing Then ClientSelect3.Close()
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
      Get
        Return orderArray
      End Get
      Set(ByVal myArray As ArrayList)
        orderArray = myArray
      End Set
    End Property

    ''' <summary>
    ''' A flag equal to AscendingOrder leaves the column without DESC; otherwise DESC is added, so
    ''' the False call reverses every term. For [DateOfBirth ascending, PreferredName descending]
    ''' the True call yields " ORDER BY  TM1.[DateOfBirth],  TM1.[PreferredName] DESC", and the
    ''' False call puts DESC on DateOfBirth only.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, _
                                          ByVal AscendingOrder As Boolean _
                                         ) As String
      Dim order_Attr As OrderAttribute
      Dim OrderStr As String = ""
      Dim SeparatorString As String = ""
      ' An empty list gets no ORDER BY keyword and returns an empty string, which Open then skips.
      If ListOrder.Count > 0 Then SeparatorString = " ORDER BY "

      For Each order_Attr In ListOrder
        If order_Attr.OrderAttributeAscending = AscendingOrder Then
          OrderStr = OrderStr & SeparatorString & _
          " " & order_Attr.OrderAttributeString
        Else
          OrderStr = OrderStr & SeparatorString & _
            " " & order_Attr.OrderAttributeString & " DESC"
        End If
        ' After the first item the prefix becomes a comma, so the keyword appears just once.
        SeparatorString = ", "
      Next
      Return OrderStr
    End Function

    Private Sub Init_order_Client()
      Order = New ArrayList()
    End Sub

    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
      Return attributeNames(attribute)
    End Function

    Protected Sub Cleanup()
      If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

    Private Sub Initialize()
      m_Disposed = False
      scmdbuf = ""
      sWhereString = ""
    End Sub

   End Class

End Namespace
