' Opens a forward-only reader over provider-detail rows joined to their health fund name, limited
' to one location and one user. The constructor sets a default ordering on LocationID. Each Open
' call rebuilds the DataStore, recomputes the ORDER BY text from Order, puts any Filter text in
' front of the fixed WHERE conditions and returns the live IDataReader to the caller. The caller
' reads the rows and then calls Close or Dispose, which closes the reader, then the connection,
' then the DataStore.
Imports Deklarit.Data
Imports DeKlaritLibrary

Namespace MPBF.SQL

    Public Class InvoicePrint4DataReader
        Implements IDisposable

#Region "Orders"
        ''' <summary>
        ''' Each member's value is its index into attributeNames, so the enum and the array must
        ''' stay in the same order.
        ''' </summary>
        Public Enum Attribute As Integer
            LocationID = 0
            UserID = 1
            ProviderDetailsGUID = 2
            HealthFundGUID = 3
            ProviderNumber = 4
            HealthFund = 5

        End Enum

        Private Shared attributeNames() As String = {"TM1.[LocationID]", "TM1.[UserID]", "TM1.[ProviderDetailsGUID]", "TM1.[HealthFundGUID]", "TM1.[ProviderNumber]", "T2.[HealthFund]"}

        ''' <summary>
        ''' The column text is cached when the object is built, so changing OrderAttributeName
        ''' afterwards does not update OrderAttributeString.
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
                OrderAttributeAscending = True

                OrderAttributeString = attributeNames(Me.OrderAttributeName)
            End Sub
        End Class

        ''' <summary>
        ''' init_reader recomputes both order strings, so changes made to Order after construction
        ''' still apply at the next Open.
        ''' </summary>
        Sub New()
            Init_order_Providerdetails()

            ' Read the ordering attributes
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
        End Sub
        Private Sub init_reader()
            ' A second Open on the same instance first releases the previous reader, connection
            ' and DataStore.
            If dsDefault IsNot Nothing Then Dispose()
            Initialize()

            ' Read the ordering attributes
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)

            dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
            m_Disposed = False
        End Sub
#End Region ' Orders

        Private filterCondition As String
        Private filterString As String
        Private filterStringCond As String

        ' that hold the ordering clauses for Providerdetails
        Private orderString As String
        Private reverseOrderString As String
        Private orderArray As ArrayList
        Private scmdbuf As String
        Private m_WhereString As String
        Private m_Disposed As Boolean = False

        Private dsDefault As DataStore
        Private connDefault As ReadWriteConnection
        Private cmProviderDetailsSelect3 As ReadWriteCommand
        Private ProviderDetailsSelect3 As IDataReader
        Public Function Open(ByVal locationID As Integer, ByVal userID As Integer) As IDataReader
            init_reader()
            connDefault = dsDefault.GetReadWriteConnection()
            ' filterString goes straight after WHERE. If Filter was never set it is Nothing, which
            ' concatenates as empty and leaves only the two fixed conditions.
            m_WhereString = " WHERE " & filterString & "  (TM1.[LocationID] = @LocationID) AND (TM1.[UserID] = @UserID)"

            Me.scmdbuf = "SELECT TM1.[LocationID], TM1.[UserID], TM1.[ProviderDetailsGUID], TM1.[HealthFundGUID], TM1.[ProviderNumber], T2.[HealthFund] FROM ([ProviderDetails] TM1 INNER JOIN [HealthFund] T2 ON T2.[HealthFundGUID] = TM1.[HealthFundGUID])" & m_WhereString & " " & Me.orderString & "  "
            cmProviderDetailsSelect3 = connDefault.GetCommand(scmdbuf, False)


            ' Parameters are added only to a command that has none and are then bound by position:
            ' index 0 is @LocationID and index 1 is @UserID.
            If cmProviderDetailsSelect3.IDbCommand.Parameters.Count = 0 Then
                cmProviderDetailsSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LocationID", DbType.Int32))
                cmProviderDetailsSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserID", DbType.Int32))
            End If

            cmProviderDetailsSelect3.SetParameter(0, locationID)
            cmProviderDetailsSelect3.SetParameter(1, userID)
            cmProviderDetailsSelect3.ErrorMask = cmProviderDetailsSelect3.ErrorMask Or ErrorMask.Lock
            ' CloseConnection makes closing the returned reader also close the connection. The
            ' reader is kept in a field so Dispose can close it if the caller has not.
            ProviderDetailsSelect3 = cmProviderDetailsSelect3.ExecuteReader(CommandBehavior.CloseConnection)
            Return ProviderDetailsSelect3
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Repeat calls do nothing until init_reader clears the flag again.
            If m_Disposed Then
                Return
            End If
            m_Disposed = True
            ' The nested Finally blocks make each release step run even if the step before it
            ' throws.
            Try
                If ProviderDetailsSelect3 IsNot Nothing Then ProviderDetailsSelect3.Close()
            Finally
                Try
                    If connDefault IsNot Nothing Then connDefault.Close()
                Finally
                    Cleanup()
                End Try
            End Try
        End Sub
        Public Overloads Sub Close()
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

        ' Function returning the ordering string
        Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
            ' Entries whose direction equals AscendingOrder are written plainly and the rest get
            ' DESC, so False flips every direction. Example: [LocationID asc, UserID desc] with
            ' True gives " ORDER BY  TM1.[LocationID],  TM1.[UserID] DESC". An empty list gives an
            ' empty string, and Nothing throws on Count.
            Dim oa As OrderAttribute
            Dim sOut As String = ""
            Dim sSep As String = ""

            If ListOrder.Count > 0 Then
                sSep = " ORDER BY "
            End If
            For Each oa In ListOrder
                If oa.OrderAttributeAscending = AscendingOrder Then
                    sOut &= sSep & " " & oa.OrderAttributeString
                Else
                    sOut &= sSep & " " & oa.OrderAttributeString & " DESC"
                End If
                sSep = ", "
            Next

            Return sOut
        End Function
        Public Property Filter() As String
            Get
                Return filterCondition
            End Get
            Set(ByVal Value As String)
                filterCondition = Value
                filterString = QueryHelper.AddFilterString(filterCondition)
            End Set
        End Property
        Private Sub Init_order_Providerdetails()
            Order = New ArrayList()

            Order.Add(New OrderAttribute(Attribute.LocationID, True))
        End Sub
        Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
            ' Values outside 0 to 5 throw IndexOutOfRangeException.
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


    End Class

End Namespace
