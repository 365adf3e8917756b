' Opens a forward-only reader over the Users table that returns the name, email, qualification, ID
' and ABN columns for one user ID. The constructor sets a default ascending sort on UserID. Each
' Open call rebuilds the data store and ORDER BY text from Order, then composes the SELECT from
' the Filter fragment and a @UserID parameter. Dispose closes the reader, then the connection,
' then disposes the data store, with each step in a finally so later steps still run if an earlier
' one throws.
Option Explicit On
Option Strict On

Imports Deklarit.Data
Namespace MPBF.SQL
Public Class InvoicePrint2DataReader
    Implements IDisposable


    ''' <summary>
    ''' Each member's numeric value indexes attributeNames, so the enum order must match that array
    ''' entry for entry.
    ''' </summary>
    Enum Attribute
        UserFirstname
        UserLastName
        UserEmailAddress
        PractitionerQualifications1
        PractitionerQualifications2
        UserID
        UserABN
    End Enum
    '*Code Start
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList
    '*Code End

    Sub New()
        MyBase.New()

        Init_order_Users()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)

    End Sub
    Private scmdbuf As String
    Private m_WhereString As String
    Private m_Disposed As Boolean

    ''' <summary>
    ''' Position i holds the column text for Attribute value i; GetAttributeName and OrderAttribute
    ''' look names up by CInt of the enum.
    ''' </summary>
    Private Shared attributeNames() As String = { _
        "TM1.[UserFirstname]", _
        "TM1.[UserLastName]", _
        "TM1.[UserEmailAddress]", _
        "TM1.[PractitionerQualifications1]", _
        "TM1.[PractitionerQualifications2]", _
        "TM1.[UserID]", _
        "TM1.[UserABN]"}

#Region "Shared connections/transactions"
    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection
#End Region 'Shared connections/transactions

#Region "Command fields"
    Private cmUsersSelect3 As ReadWriteCommand
#End Region 'Command fields

#Region "IDataReader"
    Private UsersSelect3 As IDataReader
#End Region 'IDataReader



    Private Sub init_reader()
        ' A store left by an earlier Open is released first, but Dispose only acts while
        ' m_Disposed is False.
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()

        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)

        dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

        ' Re-arms Dispose so it will close this new reader and connection.
        m_Disposed = False
    End Sub

    Public Function Open(ByVal userID As Int32) As IDataReader
        init_reader()

        connDefault = dsDefault.GetReadWriteConnection()
        ' The Filter fragment is placed directly before the UserID test with no separator added
        ' here; if Filter was never set, filterString is Nothing and concatenates as empty.
        m_WhereString = " WHERE " + filterString + "  " + "TM1.[UserID] = @UserID"
        '*Code Start
        scmdbuf = "SELECT TM1.[UserFirstname], TM1.[UserLastName], TM1.[UserEmailAddress], TM1.[PractitionerQualifications1], TM1.[PractitionerQualifications2], TM1.[UserID], TM1.[UserABN]" +
              " FROM [Users] TM1" +
                      m_WhereString +
              " " + orderString +
              "  "


        cmUsersSelect3 = connDefault.GetCommand(scmdbuf, False)
        ' The parameter is added only when the command has none, so @UserID is never duplicated
        ' and index 0 always refers to it.
        If cmUsersSelect3.IDbCommand.Parameters.Count = 0 Then
            cmUsersSelect3.IDbCommand.Parameters.Add( _
                dsDefault.GetDbParameter("@UserID", DbType.Int32))
        End If
        cmUsersSelect3.SetParameter(0, userID)
        '*Code End

        cmUsersSelect3.ErrorMask = cmUsersSelect3.ErrorMask Or Deklarit.Data.ErrorMask.NotFound
        ' CloseConnection makes closing the reader also close the connection; the caller owns this
        ' reader until Close or Dispose, or until the next Open disposes it.
        UsersSelect3 = cmUsersSelect3.ExecuteReader(CommandBehavior.CloseConnection)

        Return UsersSelect3

    End Function 'Open

#Region "Close and dispose"
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not m_Disposed Then
            m_Disposed = True

            Try
                If UsersSelect3 IsNot Nothing Then UsersSelect3.Close()
            Finally
                Try
                    If connDefault IsNot Nothing Then connDefault.Close()
                Finally
                    ' Runs in the innermost finally, so the data store is disposed even if closing
                    ' the reader or connection threw.
                    Cleanup()
                End Try
            End Try
        End If
    End Sub 'Dispose

    Public Sub Close()
        Dispose()
    End Sub 'Close
#End Region 'Close and dispose

#Region "Order"
    '<summary>
    'Property Order
    '<summary>
    Public Property Order() As ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal value As ArrayList)
            orderArray = value
        End Set
    End Property

    '<summary>
    'Function GetOrderString
    '<summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        ' Emits DESC for every item whose flag differs from AscendingOrder, so False yields the
        ' reversed sort. For example, [UserID ascending, UserLastName descending] with True gives
        ' " ORDER BY  TM1.[UserID],  TM1.[UserLastName] DESC", and with False gives " ORDER BY
        ' TM1.[UserID] DESC,  TM1.[UserLastName]". An empty list gives "".
        Dim tOrderAttribute As OrderAttribute
        Dim sOrderString = ""
        Dim sText = ""
        If ListOrder.Count > 0 Then
            sText = " ORDER BY "
        End If

        For Each tOrderAttribute In ListOrder
            If tOrderAttribute.OrderAttributeAscending = AscendingOrder Then
                sOrderString = String.Concat(sOrderString, sText, " ", tOrderAttribute.OrderAttributeString)
            Else
                sOrderString = sOrderString & sText & " " & tOrderAttribute.OrderAttributeString & " DESC"
            End If
            ' After the first item, the separator switches from the ORDER BY keyword to a comma.
            sText = ", "

        Next

        Return sOrderString
    End Function
    '<summary>
    'Property Filter
    '<summary>
    Public Property Filter() As String
        Get
            Return filterCondition
        End Get
        Set(ByVal value As String)
            filterCondition = value
            ' The fragment is computed when the property is set and takes effect at the next Open.
            filterString = QueryHelper.AddFilterString(filterCondition)

        End Set
    End Property

    '<summary>
    'Sub Init_order_Users
    '<summary>
    Private Sub Init_order_Users()

        Order = New ArrayList()
        ' The default sort is a single key, UserID ascending.
        Order.Add(New OrderAttribute(Attribute.UserID, True))

    End Sub


    '<summary>
    'Class OrderAttribute
    '<summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            ' Column text is resolved once, at construction.
            Me.OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
        End Sub

        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
        End Sub
    End Class

#End Region 'Order

#Region "Utility"
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String

        Return attributeNames(CInt(attribute))

    End Function 'GetAttributeName
#End Region 'Utility


#Region "Cleanup and initialize"
    ''' <summary>
    ''' dsDefault is not set to Nothing here, so a later init_reader still sees it and calls Dispose
    ''' before replacing it.
    ''' </summary>
    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub 'Cleanup


    Private Sub Initialize()
        m_Disposed = False

        ' Clears the SQL buffers so Open builds the text afresh each time.
        scmdbuf = ""
        m_WhereString = ""
    End Sub 'Initialize
#End Region 'Cleanup and initialize


End Class 'InvoicePrint2DataReader
End Namespace
