' Streams consultation rows for one client by joining Consultation to Appointments and returning a
' live data reader. A caller sets Filter and Order first, then calls Open. Open rebuilds the data
' store and builds the SELECT from the filter text, the fixed client condition and the ORDER BY
' text, then returns the reader. The reader owns the connection, and Dispose or Close releases the
' reader, the connection and the data store in that order. Each Open first releases whatever the
' previous Open left behind.
Imports Deklarit.Data

Namespace MPBF.SQL
Public Class dpHonosDataReader
    Implements IDisposable

    Private filterCondition, filterString, filterStringCond As String
    Private orderString, reverseOrderString As String
    Private orderArray As ArrayList
    Private scmdbuf As String
    Private m_WhereString As String
    Private m_Disposed As Boolean
    Private dsDefault As Deklarit.Data.DataStore
    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmConsultationSelect3 As Deklarit.Data.ReadWriteCommand
    Private ConsultationSelect3 As IDataReader
    ''' <summary>
    ''' Order starts as an empty list, so orderString stays empty until Order is filled and Open
    ''' recomputes it.
    ''' </summary>
    Public Sub New()
        Init_order_Consultation()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub

    ''' <summary>
    ''' A data store left from an earlier Open is released through Dispose first, which does nothing
    ''' if Dispose already ran.
    ''' </summary>
    Private Sub init_reader()
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
    End Sub
    Public Function Open(ByVal clientGUID As Guid) As IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection()
        ' filterString is placed straight between WHERE and the client condition, so the statement
        ' only parses if it is empty or ends with a connective such as AND.
        m_WhereString = " WHERE " & filterString & "  T2.[ClientGUID] = @ClientGUID"
        scmdbuf = "SELECT TM1.[ConsultationGUID], T2.[ClientGUID], T2.[AppointmentDate], TM1.[CNumeric20], TM1.[AppointmentGUID] FROM ([Consultation] TM1 INNER JOIN [Appointments] T2 ON T2.[AppointmentGUID] = TM1.[AppointmentGUID])" & m_WhereString & " " & orderString & "  "
        cmConsultationSelect3 = connDefault.GetCommand(scmdbuf, False)
        ' The parameter is added only when the command has none, so a command that already carries
        ' @ClientGUID does not get a second one; SetParameter then fills it by position 0.
        If cmConsultationSelect3.IDbCommand.Parameters.Count = 0 Then
            cmConsultationSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
        End If
        cmConsultationSelect3.SetParameter(0, clientGUID)
        cmConsultationSelect3.ErrorMask = cmConsultationSelect3.ErrorMask Or ErrorMask.EOF
        ' CloseConnection ties the connection to the returned reader, so closing the reader also
        ' closes the connection.
        ConsultationSelect3 = cmConsultationSelect3.ExecuteReader(CommandBehavior.CloseConnection)
        Open = ConsultationSelect3
    End Function
    ''' <summary>
    ''' The nested Try/Finally blocks make the connection close and the store cleanup run even when
    ''' closing the reader throws; the flag turns repeat calls into no-ops until the next Open
    ''' resets it.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If m_Disposed Then Return
        m_Disposed = True
        Try
            If ConsultationSelect3 IsNot Nothing Then ConsultationSelect3.Close()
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

    Public Property Order() As ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property
    ''' <summary>
    ''' Each attribute is written bare when its ascending flag equals AscendingOrder and with DESC
    ''' otherwise, so passing False flips every direction. Example: AppointmentDate ascending then
    ''' CNumeric20 descending gives " ORDER BY  T2.[AppointmentDate],  TM1.[CNumeric20] DESC" for
    ''' True. An empty list gives an empty string, and a list that is Nothing throws.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim OrderString As String = ""
        Dim separatorOrder As String = ""
        If ListOrder.Count > 0 Then separatorOrder = " ORDER BY "
        Dim oneOrderAttribute As OrderAttribute
        For Each oneOrderAttribute In ListOrder
            '' Check the order of the attribute required
            If oneOrderAttribute.OrderAttributeAscending = AscendingOrder Then
                OrderString = OrderString & separatorOrder & " " & oneOrderAttribute.OrderAttributeString
            Else
                OrderString = OrderString & separatorOrder & " " & oneOrderAttribute.OrderAttributeString & " DESC"
            End If
            separatorOrder = ", "
        Next
        GetOrderString = OrderString
    End Function
    Public Property Filter() As String
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            ' Only the query form reaches the SQL, and only at the next Open.
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property
    Private Sub Init_order_Consultation()
        Order = New ArrayList
    End Sub
    ''' <summary>
    ''' Indexed by the Attribute enum value, so entries must keep the enum's order: ClientGUID is 0,
    ''' AppointmentDate 1, CNumeric20 2.
    ''' </summary>
    Private Shared attributeNames As String() = New String() {"T2.[ClientGUID]", "T2.[AppointmentDate]", "TM1.[CNumeric20]"}
    Public Enum Attribute
        ClientGUID
        AppointmentDate
        CNumeric20
    End Enum
    ''' <summary>
    ''' One ORDER BY entry. The column text is looked up once in the constructor, and the
    ''' one-argument constructor sorts ascending.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String
        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub
        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub
    End Class
    Public Shared Function GetAttributeName(ByVal attribute As dpHonosDataReader.Attribute) As String
        GetAttributeName = attributeNames(attribute)
    End Function
    ''' <summary>
    ''' The field stays set after disposal, which is why init_reader still sees it and routes
    ''' through Dispose.
    ''' </summary>
    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub
    Private Sub Initialize()
        '' Reset the Disposed flag
        m_Disposed = False

        scmdbuf = ""
        m_WhereString = ""
    End Sub

End Class
End Namespace
