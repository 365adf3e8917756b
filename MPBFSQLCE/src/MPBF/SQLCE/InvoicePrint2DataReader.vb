' Reads one user's first and last name, email address, two qualification fields, ID and ABN from
' the Users table and hands back a live data reader over the result. The constructor builds a
' default ordering on UserID. Open rebuilds the data store, recomputes the ORDER BY text, combines
' the Filter fragment with a single positional UserID parameter and runs the query. The caller
' reads the returned reader, then calls Close or Dispose, which closes the reader, then the
' connection, then disposes the data store. Calling Open again first disposes whatever the
' previous call left open.
Imports Deklarit.Data
Imports DeKlaritLibrary
Imports System.Data.SqlServerCe
Imports System.Resources

Namespace MPBF.SQLCE
Public Class InvoicePrint2DataReader
    Implements IDisposable

    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As System.Collections.ArrayList
    Private scmdbuf As String
    Private m_WhereString As String
    Private m_Disposed As Boolean
    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection
    Private cmUsersSelect3 As ReadWriteCommand
    Private UsersSelect3 As IDataReader
    ''' <summary>
    ''' Column texts indexed by the Attribute enum's integer values, so their order must match that
    ''' enum (0 to 6).
    ''' </summary>
    Private Shared attributeNames() As String = {"[UserFirstname]", "[UserLastName]", "[UserEmailAddress]", "[PractitionerQualifications1]", "[PractitionerQualifications2]", "[UserID]", "[UserABN]"}

    Public Sub New()
        Init_order_Users()
        ' With the default list this gives " ORDER BY  [UserID]", and the reverse string gives "
        ' ORDER BY  [UserID] DESC".
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub

    Private Sub init_reader()
        ' A data store left by an earlier Open is disposed first, so its reader and connection are
        ' closed before new ones replace them.
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        ' Recomputed here so that an Order list assigned after construction affects the next
        ' query.
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        dsDefault = New DataStore(New SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        ' Cleared so that the next Dispose call runs its cleanup again instead of returning early.
        m_Disposed = False
    End Sub

    Function Open(ByVal userID As Integer) As IDataReader
        init_reader()

        connDefault = dsDefault.GetReadWriteConnection

        ' The Filter fragment sits ahead of the UserID test; when Filter was never set,
        ' filterString is Nothing and adds no text.
        m_WhereString = " WHERE " + filterString + "  [UserID] = ?"

        scmdbuf = "SELECT [UserFirstname], [UserLastName], [UserEmailAddress], [PractitionerQualifications1], " & _
            "[PractitionerQualifications2], [UserID], [UserABN] " & _
            "FROM [Users]" & m_WhereString & " " & orderString & "  "
        cmUsersSelect3 = connDefault.GetNewCommand(scmdbuf, False)

        ' The parameter is added only when the command has none, so the single ? is bound exactly
        ' once.
        If cmUsersSelect3.IDbCommand.Parameters.Count = 0 Then
            cmUsersSelect3.IDbCommand.Parameters.Add(New SqlCeParameter("UserID", SqlDbType.Int))
        End If

        cmUsersSelect3.SetParameter(0, userID)
        ' AllowNoRows lets a userID with no matching row give an empty result rather than an
        ' error.
        cmUsersSelect3.ErrorMask = cmUsersSelect3.ErrorMask Or ErrorMask.AllowNoRows

        ' CloseConnection ties the connection to the reader; the reader is also kept in
        ' UsersSelect3 so Dispose can close it.
        UsersSelect3 = cmUsersSelect3.ExecuteReader(CommandBehavior.CloseConnection)

        Return UsersSelect3
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The flag makes repeated Dispose or Close calls do nothing until init_reader clears it.
        If Not m_Disposed Then
            m_Disposed = True
            Try
                If UsersSelect3 IsNot Nothing Then UsersSelect3.Close()
            Finally
                ' The nested Finally blocks still close the connection and dispose the data store
                ' when closing the reader throws.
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

    'Ordering of the resultset
    Shadows Property Order() As System.Collections.ArrayList
        Get
            Return Me.orderArray
        End Get
        Set(ByVal Value As System.Collections.ArrayList)
            Me.orderArray = Value
        End Set
    End Property


    ''' <summary>
    ''' Example: if the list is [UserLastName] ascending then [UserFirstname] descending, True gives
    ''' " ORDER BY  [UserLastName],  [UserFirstname] DESC" and False gives " ORDER BY
    ''' [UserLastName] DESC,  [UserFirstname]". An empty list gives "".
    ''' </summary>
    Shared Function GetOrderString(ByVal ListOrder As System.Collections.ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim orderAttribute As OrderAttribute
        Dim Order As String = ""
        Dim SeparatorString As String = ""

        If ListOrder.Count > 0 Then
            SeparatorString = " ORDER BY "
        End If
        For Each orderAttribute In ListOrder


            ' A column is written plain when its flag equals AscendingOrder, otherwise with DESC,
            ' so False reverses every column.
            If orderAttribute.OrderAttributeAscending = AscendingOrder Then
                Order = Order & SeparatorString & " " & orderAttribute.OrderAttributeString

            Else
                Order = Order & SeparatorString & " " & orderAttribute.OrderAttributeString & " DESC"
            End If
            SeparatorString = ", "

        Next

        Return Order
    End Function

    Shadows Property Filter() As String

        ' Filtering of the resultset

        Get
            Return Me.filterCondition

        End Get

        Set(ByVal Value As String)

            Me.filterCondition = Value
            ' The raw condition and its SQL fragment are stored together; the fragment is used at
            ' the next Open.
            Me.filterString = QueryHelper.AddFilterString(filterCondition)

        End Set
    End Property


    Private Sub Init_order_Users()
        'Initialise the orderPropertyArray when using the autogenerated Constructor (Ordering on the PrimaryKey in ascending order)
        Order = New ArrayList
        Order.Add(New InvoicePrint2DataReader.OrderAttribute( _
           Attribute.UserID, True))

    End Sub

    Shared Function GetAttributeName(ByVal attribute As InvoicePrint2DataReader.Attribute) As String
        ' The enum value is used as an array index; a value outside 0 to 6 throws.
        Return attributeNames(attribute)
    End Function

    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
        m_WhereString = ""
    End Sub

    Class OrderAttribute
        
        'Represents an Attribute that can be used for ordering the Resultset

        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            ' The column text is resolved once at construction, so GetOrderString needs no lookup.
            Me.OrderAttributeString = attributeNames(OrderAttributeName)
        End Sub

        Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(OrderAttributeName)
        End Sub
    End Class

    Enum Attribute As Integer
        UserFirstname = 0
        UserLastName = 1
        UserEmailAddress = 2
        PractitionerQualifications1 = 3
        PractitionerQualifications2 = 4
        UserID = 5
        UserABN = 6
    End Enum

End Class
End Namespace
