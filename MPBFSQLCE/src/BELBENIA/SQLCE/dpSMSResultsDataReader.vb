' Builds and runs one SELECT over the Contacts table for rows whose ContactTypeID is 3, optionally
' matched on an exact ContactDate and ReminderAppointmentDate, and hands the caller a live
' IDataReader. The constructor fixes a default sort, and each Open call rebuilds the DataStore,
' connection and command before executing. The caller owns the returned reader: closing it also
' closes its connection, and Dispose or Close releases the reader, the connection and the
' DataStore in that order. Calling Open again on the same object first disposes whatever the
' previous Open left open.
Imports System.Data.SqlServerCe
Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Utils

Namespace MPBF.SQLCE
Public Class dpSMSResultsDataReader
    Implements IDisposable

    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    ''' <summary>
    ''' List of OrderAttribute items that GetOrderString turns into the ORDER BY clause; it is set
    ''' to a single ascending ContactTypeID entry in the constructor.
    ''' </summary>
    Private orderArray As ArrayList
    Private scmdbuf As String
    Private sWhereString As String
    Private dktmp_char2 As String
    ''' <summary>
    ''' Guards Dispose so its release steps run once per Open; init_reader sets it back to False.
    ''' </summary>
    Private m_Disposed As Boolean
    ''' <summary>
    ''' Created fresh by each Open and disposed by Cleanup; its presence is how init_reader knows an
    ''' earlier Open must be released first.
    ''' </summary>
    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection

    ' The list of the table attributes
    Private Shared attributeNames() As String = _
        {"[ContactGUID]", "[ClientGUID]", "[ContactTypeID]", "[ContactDate]", "[ContactTime]", "[MessageDetail]", "[LetterID]", "[SMSMsgID]", "[SMSSessionID]", "[SMSResult]", "[ReminderAppointmentDate]"}

    ''' <summary>
    ''' Each member's numeric value is used as an index into attributeNames, so the two must stay in
    ''' the same order.
    ''' </summary>
    Enum Attribute
        ContactGUID
        ClientGUID
        ContactTypeID
        ContactDate
        ContactTime
        MessageDetail
        LetterID
        SMSMsgID
        SMSSessionID
        SMSResult
        ReminderAppointmentDate
    End Enum

    ' The class for the the table's orders
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        ''' <summary>
        ''' Caches the bracketed column name at construction, so GetOrderString needs no lookup
        ''' later.
        ''' </summary>
        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = attributeNames(orderAttributeName)
        End Sub

        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(orderAttributeName)
        End Sub

    End Class

    ''' <summary>
    ''' Order strings are computed here and again in init_reader, so changes made to Order before
    ''' Open are picked up.
    ''' </summary>
    Public Sub New()
        Init_order_Contacts()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub

    ''' <summary>
    ''' If an earlier Open is still undisposed, its reader, connection and DataStore are closed
    ''' before new state is built; if it was already disposed, the Dispose call does nothing.
    ''' </summary>
    Private Sub init_reader()
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        ' Setup the implicit Deklarit.Data.DataStore from Default
        dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

        ' We are not disposed
        m_Disposed = False
    End Sub

#Region "Open"
    ' Returns the Contacts records correponding to the Contacts table corresponding to the filter condition.
    Function Open(ByVal contactDate As Date, ByVal reminderAppointmentDate As Date) As IDataReader
        ' Initialise the data reader
        init_reader()
        ' Get a Database Connection
        connDefault = dsDefault.GetReadWriteConnection()
        scmdbuf = "SELECT " + _
            "[ContactGUID], " + _
            "[ClientGUID], " + _
            "[ContactTypeID], " + _
            "[ContactDate], " + _
            "[ContactTime], " + _
            "[MessageDetail], " + _
            "[LetterID], " + _
            "[SMSMsgID], " + _
            "[SMSSessionID], " + _
            "[SMSResult], " + _
            "[ReminderAppointmentDate] FROM [Contacts]"
        ' The type condition is always present, so each optional condition below can simply start
        ' with " and".
        scmdbuf += " WHERE ([ContactTypeID] = 3)"

        sWhereString = ""

        ' A Date compared with Nothing is compared with the default Date value, so passing Nothing
        ' or that default leaves this column unfiltered. Dates later than 1 January 1753 are
        ' quoted as text from DToC; earlier ones are replaced by a fixed 1753-01-01 conversion
        ' expression.
        If Not (contactDate = Nothing) Then
            sWhereString += " and ([ContactDate] = " & IIf(contactDate > DateTimeUtil.YMDToD(1753, 1, 1), "'" & DateTimeUtil.DToC(contactDate, 0) & "'", "convert( DATETIME, '17530101', 112 )") & ")"
        End If

        If Not (reminderAppointmentDate = Nothing) Then
            sWhereString += " and ([ReminderAppointmentDate] = " & IIf(reminderAppointmentDate > DateTimeUtil.YMDToD(1753, 1, 1), "'" & DateTimeUtil.DToC(reminderAppointmentDate, 0) & "'", "convert( DATETIME, '17530101', 112 )") & ")"
        End If

        scmdbuf += sWhereString

        ' With the default order this appends " ORDER BY  [ContactTypeID]"; an empty Order list
        ' yields "" and no ORDER BY is added.
        If orderString.TrimEnd(" ") <> "".TrimEnd(" ") Then
            scmdbuf += orderString
        End If

        cmContactsSelect3 = connDefault.GetNewCommand(scmdbuf, False)
        cmContactsSelect3.ErrorMask = cmContactsSelect3.ErrorMask Or CType(1, ErrorMask)
        ' CloseConnection makes closing the returned reader close connDefault as well.
        ContactsSelect3 = cmContactsSelect3.ExecuteReader(CommandBehavior.CloseConnection)
        Return (ContactsSelect3)
    End Function

    Private cmContactsSelect3 As ReadWriteCommand
    Private ContactsSelect3 As IDataReader

#End Region

    'This section contains the explicited Dispose method
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        ' The flag is set before anything is closed, so a second Dispose does nothing even if the
        ' first one threw. The reader and connection fields are Nothing until Open, and are then
        ' skipped.
        If (m_Disposed = False) Then
            m_Disposed = True
            Try
                If ContactsSelect3 IsNot Nothing Then ContactsSelect3.Close()
            Finally
                Try
                    If connDefault IsNot Nothing Then connDefault.Close()
                Finally
                    ' Runs last, whether or not closing the reader or connection threw.
                    Cleanup()
                End Try
            End Try
        End If
    End Sub

    Public Sub Close()
        Dispose()
    End Sub

    ' This section contains the orders fonctions
    Public Property Order() As ArrayList
        Get
            Return Me.orderArray
        End Get
        Set(ByVal Value As ArrayList)
            Me.orderArray = Value
        End Set
    End Property

    ''' <summary>
    ''' Example for the list [ContactTypeID ascending, ContactDate descending] with AscendingOrder
    ''' True: " ORDER BY  [ContactTypeID],  [ContactDate] DESC". Passing False flips every
    ''' direction, so the same list gives " ORDER BY  [ContactTypeID] DESC,  [ContactDate]".
    ''' </summary>
    Public Overloads Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim Str As String = ""
        Dim StrList As String = ""
        Dim Or_att As OrderAttribute
        If ListOrder.Count > 0 Then
            StrList = " ORDER BY "
        End If

        For Each Or_att In ListOrder
            If Or_att.OrderAttributeAscending = AscendingOrder Then
                Str = Str & StrList & " " & Or_att.OrderAttributeString
            Else
                Str = Str & StrList & " " & Or_att.OrderAttributeString & " " & "DESC"
            End If
            ' After the first item the prefix becomes a comma, so only the first column carries
            ' ORDER BY.
            StrList = ", "
        Next
        Return Str
    End Function


    ' This section contains the orders initialisations
    Private Sub Init_order_Contacts()
        Me.Order = New ArrayList
        Order.Add(New OrderAttribute(Attribute.ContactTypeID, True))
    End Sub

    'gets the attributeName
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return (attributeNames(attribute))
    End Function

    Protected Sub Cleanup()
        ' Release the Database Connection and implicit Deklarit.Data.DataStore
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

    ' Initialise some member variables
    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
        sWhereString = ""
        dktmp_char2 = ""
    End Sub
End Class
End Namespace
