' Opens a reader over the Users row matching a given user ID, returning its ID, password, printer
' defaults, email, access and admin flags and name columns. A caller may set Filter and Order
' first. Open then creates a new DataStore and connection and builds the SELECT from the filter
' prefix, the @UserID condition and the ORDER BY clause from GetOrderString. The returned
' IDataReader depends on this object: Dispose or Close shuts the reader, then the connection, then
' the store. OrderAttribute and the Attribute enum map sortable columns to qualified SQL names
' through the shared attributeNames array.
Imports Deklarit.Data
Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Data.Common
Imports System.Collections
Imports Deklarit
Namespace MPBF.SQL
    Public Class dpUserPasswordDataReader
        Implements IDisposable
#Region " Textual loop in template Common\SQL\DAL\dpDataReader.vm "
#Region " Filter "
        'with SelectSpec
        Private filterCondition As String
        ''' <summary>
        ''' Value derived from filterCondition by the Filter setter; it stays Nothing until Filter
        ''' is assigned, and VB concatenation then treats it as an empty string.
        ''' </summary>
        Private filterString As String
        Private filterStringCond As String
        'with SelectSpec
        'with SelectSpec
        'without "WhereCols"
#Region " Textual loop in template Common\SQL\DAL\dpDataReaderOrder.vm "
#Region " Order "
        Private orderString As String
        Private reverseOrderString As String
        Private orderArray As arraylist
        ' to support transform to c#
        Private scmdbuf As String
        Private m_WhereString As String
        Private m_Disposed As Boolean
        Public Sub New()
            Init_order_Users()
            ' Order strings are built here for the default UserID ordering and rebuilt in
            ' init_reader, so a later change to Order takes effect on the next Open.
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
        End Sub
#End Region
#End Region
#End Region
#End Region
#Region " Textual loop in template Common\SQL\DAL\dpDataReader.vm "
        Private Sub init_reader()
            ' Calling Open again without disposing first releases the earlier reader, connection
            ' and store. If they were already disposed, m_Disposed makes this call do nothing.
            If dsDefault IsNot Nothing Then Dispose()
            Initialize()
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
            dsDefault = New DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", _
                Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
            m_Disposed = False
        End Sub
        Private dsDefault As DataStore
        Private connDefault As ReadWriteConnection
        Private cmUsersSelect3 As ReadWriteCommand
        Private UsersSelect3 As IDataReader
        Public Function Open(ByVal userID As Int32) As IDataReader
            init_reader()
            connDefault = dsDefault.GetReadWriteConnection
            'with SelectSpec
            'without "WhereCols"
            m_WhereString = " WHERE " + filterString + "  TM1.[UserID] = @UserID"
            'with SelectSpec
            scmdbuf = "SELECT TM1.[UserID], TM1.[UserPassword], TM1.[DefaultA4Printer], TM1.[DefaultLabelPrinter], TM1.[UserEmailAddress], TM1.[MustChangePasswordAtLogin], TM1.[AccessLevelID], TM1.[IsAdmin], TM1.[UserLastName], TM1.[UserFirstname] FROM [Users] TM1" + m_WhereString + " " + orderString + "  "
            cmUsersSelect3 = connDefault.GetCommand(scmdbuf, False)
            'with SelectSpec
            'without "WhereCols"
            If cmUsersSelect3.IDbCommand.Parameters.Count = 0 Then
                cmUsersSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserID", DbType.Int32))
            End If
            'without "WhereCols"
            'with SelectSpec
            cmUsersSelect3.SetParameter(0, userID)
            ' Sets the NoRecord flag while keeping every flag already in the mask.
            cmUsersSelect3.ErrorMask = cmUsersSelect3.ErrorMask Or Deklarit.Data.ErrorMask.NoRecord
            ' CloseConnection ties the connection's lifetime to the returned reader, so a caller
            ' that just closes the reader also closes the connection.
            UsersSelect3 = cmUsersSelect3.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
            Return UsersSelect3
        End Function
        Public Sub Dispose() Implements IDisposable.Dispose
            ' The flag is set before any cleanup, so repeated Dispose or Close calls do nothing;
            ' the nested Finally blocks still close the connection and dispose the store if an
            ' earlier step throws.
            If Not m_Disposed Then
                m_Disposed = True
                Try
                    If UsersSelect3 IsNot Nothing Then UsersSelect3.Close()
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
#End Region
#Region " Textual loop in template Common\SQL\DAL\dpDataReaderOrder.vm "
#Region " Order "
        Public Property Order() As arraylist
            Get
                Return orderArray
            End Get
            Set(ByVal oList As arraylist)
                orderArray = oList
            End Set
        End Property
        ''' <summary>
        ''' ListOrder must not be Nothing, and each item must be an OrderAttribute. An empty list
        ''' gives "". For [UserID ascending, IsAdmin descending] with AscendingOrder True, the
        ''' result is " ORDER BY  TM1.[UserID],  TM1.[IsAdmin] DESC". With False, the DESC moves to
        ''' UserID.
        ''' </summary>
        Public Shared Function GetOrderString(ByVal ListOrder As Arraylist, ByVal AscendingOrder As Boolean) As String
            Dim sOrderString As String = ""
            Dim sSeparator As String = ""
            Dim oItem As OrderAttribute
            GetOrderString = ""
            If (ListOrder.Count > 0) Then sSeparator = " ORDER BY "
            Dim OrderingAttributeEnumerator As IEnumerator
            OrderingAttributeEnumerator = ListOrder.GetEnumerator()
            While OrderingAttributeEnumerator.MoveNext()
                oItem = OrderingAttributeEnumerator.Current
                ' An item matching the requested direction keeps plain ordering, and any other
                ' item gets DESC. This lets one list yield both the normal and the reversed
                ' clause.
                If oItem.OrderAttributeAscending = AscendingOrder Then
                    sOrderString = sOrderString + sSeparator + " " + oItem.OrderAttributeString
                Else
                    sOrderString = sOrderString + sSeparator + " " + oItem.OrderAttributeString + " DESC"
                End If
                sSeparator = ", "
            End While
            Return sOrderString
        End Function
#End Region
#End Region
#Region " Textual loop in template Common\SQL\DAL\dpDataReader.vm "
#Region " Filter "
        Public Property Filter() As String
            Get
                Return filterCondition
            End Get
            Set(ByVal iFilter As String)
                filterCondition = iFilter
                ' Keeps the raw condition for the getter and stores the derived form that Open
                ' inserts into the WHERE clause.
                filterString = QueryHelper.AddFilterString(filterCondition)
            End Set
        End Property
        Private Sub Init_order_Users()
            Order = New ArrayList
            Order.Add(New dpUserPasswordDataReader.OrderAttribute(dpUserPasswordDataReader.Attribute.UserID, True))
        End Sub
#End Region
#End Region
        ''' <summary>
        ''' The enum value indexes attributeNames directly, so any value outside 0 to 7 throws.
        ''' </summary>
        Public Shared Function GetAttributeName(ByVal attribute As dpUserPasswordDataReader.Attribute) As String
            Return attributeNames(attribute)
        End Function
        Protected Sub Cleanup()
            If dsDefault IsNot Nothing Then dsDefault.Dispose()
            'no connection
            'no callCount
        End Sub
        Private Sub Initialize()
            m_Disposed = False
            scmdbuf = ""
            m_WhereString = ""
        End Sub
        Public Class OrderAttribute
            Public OrderAttributeName As Attribute
            Public OrderAttributeAscending As Boolean
            Public OrderAttributeString As String
            Public Sub New(ByVal orderAttributeName As Attribute, ByVal ascOrDesc As Boolean)
                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = ascOrDesc
                ' The qualified column name is resolved once here, and GetOrderString reuses it as
                ' the ordering text.
                Me.OrderAttributeString = attributeNames(OrderAttributeName)
            End Sub
            Public Sub New(ByVal orderAttributeName As Attribute)
                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = True
                Me.OrderAttributeString = attributeNames(OrderAttributeName)
            End Sub
        End Class
        ''' <summary>
        ''' Values double as indexes into attributeNames, so both must keep the same order.
        ''' UserLastName and UserFirstname are selected but have no member here, so they can't be
        ''' used for ordering.
        ''' </summary>
        Public Enum Attribute As Int32
            UserID = 0
            UserPassword = 1
            DefaultA4Printer = 2
            DefaultLabelPrinter = 3
            UserEmailAddress = 4
            MustChangePasswordAtLogin = 5
            AccessLevelID = 6
            IsAdmin = 7
        End Enum
        Private Shared attributeNames() As String = {"TM1.[UserID]", "TM1.[UserPassword]", _
                                                     "TM1.[DefaultA4Printer]", "TM1.[DefaultLabelPrinter]", "TM1.[UserEmailAddress]", _
                                                     "TM1.[MustChangePasswordAtLogin]", "TM1.[AccessLevelID]", "TM1.[IsAdmin]"}
    End Class
End Namespace
