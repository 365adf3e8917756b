' Runs a SQL CE query that returns the appointments whose AppointmentInvoiced is 0, together with
' each one's item description and client details, and hands back a live IDataReader. A caller sets
' Order, a list of OrderAttribute, and Filter before calling Open. Open rebuilds the ORDER BY text
' from Order, creates a data store and connection, and runs the command. Dispose or Close then
' closes the reader, then the connection, then disposes the store, and each step runs even if an
' earlier one throws.
Namespace MPBF.SQLCE
Public Class dpAppointmentsNotInvoicedDataReader
    Implements IDisposable

    ''' <summary>
    ''' Each member's position indexes attributeNames, so the order of members here must match the
    ''' order of that array.
    ''' </summary>
    Public Enum Attribute
        AppointmentGUID
        ClientGUID
        AppointmentDate
        ItemDescription
        AppointmentGLGUID
        AppointmentInvoiced
        FriendlyClientID
        PreferredName
    End Enum
 

    ''' <summary>
    ''' One sort key for GetOrderString; the column text is looked up once, when the object is
    ''' built.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal orderAttributeName As Attribute, _
                           ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

        ''' <summary>
        ''' Sorts ascending by default.
        ''' </summary>
        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

    End Class
    Dim filterCondition As String
    Dim filterString As String
    Dim filterStringCond As String
    Dim orderString As String
    Dim reverseOrderString As String
    Private orderArray As ArrayList
    Private scmdbuf As String
    Private m_WhereString As String
    Private m_Disposed As Boolean
    Private dsDefault As Deklarit.Data.DataStore
    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmAppointmentsSelect3 As Deklarit.Data.ReadWriteCommand
    Private AppointmentsSelect3 As IDataReader

    ''' <summary>
    ''' Indexed by Attribute values, so the entries must stay in enum order.
    ''' </summary>
    Private Shared attributeNames As String() = New String() { _
        "T1.[AppointmentGUID]", _
        "T1.[ClientGUID]", _
        "T1.[AppointmentDate]", _
        "T2.[ItemDescription]", _
        "T1.[AppointmentGLGUID]", _
        "T1.[AppointmentInvoiced]", _
        "T3.[FriendlyClientID]", _
        "T3.[PreferredName]"}

    ''' <summary>
    ''' Order starts empty, so both order strings are empty here; Open computes them again from the
    ''' current Order.
    ''' </summary>
    Public Sub New()
        Init_order_Appointments()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub


    Private Sub init_reader()
        ' Calling Open a second time first releases the previous reader, connection and store.
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()

        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler, _
                      Configuration.ConnectionString, _
                      DeklaritTransaction.TransactionSlotName)
        m_Disposed = False

    End Sub


    Public Function Open() As IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection()

        ' If Filter was never set, filterString is Nothing and adds no text, which gives " WHERE
        ' T1.[AppointmentInvoiced] = 0".
        m_WhereString = " WHERE " + filterString + "  T1.[AppointmentInvoiced] = 0"

        ' Command AppointmentsSelect3
        scmdbuf = "SELECT " + _
            "T1.[AppointmentGUID], " + _
            "T1.[ClientGUID], " + _
            "T1.[AppointmentDate], " + _
            "T2.[ItemDescription], " + _
            "T1.[AppointmentGLGUID], " + _
            "T1.[AppointmentInvoiced], " + _
            "T3.[FriendlyClientID], " + _
            "T3.[PreferredName], " + _
            "T1.[AppointmentItemGUID] AS AppointmentItemGUID, " + _
            "T3.[LastName], " + _
            "T3.[FirstName] FROM (([Appointments] T1 LEFT JOIN [Items] T2 ON T2.[ItemGUID] = T1.[AppointmentItemGUID]) INNER JOIN [Client] T3 ON T3.[ClientGUID] = T1.[ClientGUID])" + m_WhereString + " " + orderString + "  "

        ' The LEFT JOIN keeps appointments that have no matching item, with ItemDescription null.
        ' The INNER JOIN drops appointments that have no matching client.
        cmAppointmentsSelect3 = connDefault.GetNewCommand(scmdbuf, False)
        cmAppointmentsSelect3.ErrorMask = cmAppointmentsSelect3.ErrorMask Or Deklarit.Data.ErrorMask.IgnoreRowDeleted
        ' CloseConnection makes closing the returned reader also close connDefault.
        AppointmentsSelect3 = cmAppointmentsSelect3.ExecuteReader(CommandBehavior.CloseConnection)
        Return AppointmentsSelect3
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose

        ' The flag makes a repeated Dispose or Close do nothing.
        If (Not m_Disposed) Then
            m_Disposed = True
            Try
                ' Close simple select Data Reader
                If AppointmentsSelect3 IsNot Nothing Then AppointmentsSelect3.Close()
            Finally
                Try
                    ' Close Connection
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
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property

    ''' <summary>
    ''' For [AppointmentDate ascending, PreferredName descending] with AscendingOrder True, the
    ''' result is " ORDER BY  T1.[AppointmentDate],  T3.[PreferredName] DESC". With False, DESC
    ''' moves to AppointmentDate instead. An empty list gives "".
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim Attr As OrderAttribute
        Dim Result As String = ""
        Dim IntraOrderString As String = ""

        If ListOrder.Count > 0 Then
            IntraOrderString = " ORDER BY "
        End If
        For Each Attr In ListOrder
            ' A key gets DESC when its own direction differs from the requested one, so False
            ' reverses every key.
            If Attr.OrderAttributeAscending = AscendingOrder Then
                Result = Result + IntraOrderString + " " + Attr.OrderAttributeString
            Else
                Result = Result + IntraOrderString + " " + Attr.OrderAttributeString + " DESC"
            End If
            IntraOrderString = ", "
        Next
        Return Result
    End Function

    ''' <summary>
    ''' The getter returns the raw condition, while the setter also caches the text from
    ''' QueryHelper.AddFilterString, which Open places just before the invoiced test.
    ''' </summary>
    Public Property Filter() As String
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    Private Sub Init_order_Appointments()
        Order = New ArrayList()
    End Sub

    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function


    ''' <summary>
    ''' Frees the data store; it runs last in Dispose, after the reader and connection are closed.
    ''' </summary>
    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' Resets the per-query state before each Open builds new SQL.
    ''' </summary>
    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
        m_WhereString = ""
    End Sub
End Class
End Namespace
