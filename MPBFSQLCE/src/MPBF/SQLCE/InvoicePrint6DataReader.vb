' Opens a forward-only reader over the Client rows that match one client GUID, with an optional
' caller filter and a sort that defaults to ClientGUID ascending. Filter and Order are set before
' Open. Open rebuilds the data store through init_reader, composes the SELECT from filterString
' and orderString, binds the GUID to the single positional placeholder and returns the live
' reader. Dispose, or Close, closes that reader and the connection and disposes the data store. A
' later Open clears any earlier state first.
Imports vellaLix.MPBF
Imports DeklaritTransaction



Namespace MPBF.SQLCE


   
    Public Class InvoicePrint6DataReader
        Implements System.IDisposable

        ''' <summary>
        ''' filterCondition keeps the raw text given to Filter, while filterString is the derived
        ''' fragment that Open places in the WHERE clause.
        ''' </summary>
        Private filterCondition As String
        Private filterString As String
        Private filterStringCond As String

        ' order related storage
        Private orderString As String
        Private reverseOrderString As String
        Private orderArray As System.Collections.ArrayList

        Private scmdbuf As String
        Private m_WhereString As String

        Private m_Disposed As Boolean
        Private dsDefault As Deklarit.Data.DataStore
        Private connDefault As Deklarit.Data.ReadWriteConnection

        Private cmClientSelect3 As Deklarit.Data.ReadWriteCommand
        Private ClientSelect3 As System.Data.IDataReader

        ''' <summary>
        ''' Indexed by the Attribute enum value, so the order of the names must match the order of
        ''' the enum members.
        ''' </summary>
        Shared Private attributeNames() As String = New String(3) _
                {"[ClientGUID]", _
                 "[FirstName]", _
                 "[LastName]", _
                 "[FriendlyClientID]"}

        Public Sub New()
            Init_order_Client()
            ' With the default list, orderString becomes " ORDER BY  [ClientGUID]" and
            ' reverseOrderString becomes " ORDER BY  [ClientGUID] DESC".
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
        End Sub

        Private Sub init_reader()
            ' Closes whatever an earlier Open left behind. Dispose does nothing if it already ran,
            ' and Initialize then clears m_Disposed so the new reader can be disposed later.
            If dsDefault IsNot Nothing Then Dispose()
            Initialize()

            ' The order strings are computed again so that changes made to Order after
            ' construction are used by this Open.
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
            dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler(), _
                                             Configuration.ConnectionString, _
                                             DeklaritTransaction.TransactionSlotName)
            m_Disposed = False
        End Sub

		'**
		' * Execution 
		' *
		' */
        Public Function Open( _
                ByVal gLReferencedClientGUID As System.Guid _
        ) As System.Data.IDataReader
            init_reader()
            connDefault = dsDefault.GetReadWriteConnection()

            ' If Filter was never set, filterString is Nothing, which concatenates as empty,
            ' leaving the ClientGUID test alone.
            m_WhereString = " WHERE " & filterString & _
                            "  [ClientGUID] = ?"
            scmdbuf = "SELECT [ClientGUID], [FirstName], [LastName], [FriendlyClientID] FROM [Client]" & _
                    m_WhereString & " " & _
                    orderString & _
                    "  "

            cmClientSelect3 = connDefault.GetNewCommand(scmdbuf, False)
            ' The parameter is added only when the command has none. SetParameter(0) then binds
            ' the GUID to the single ? by position.
            If (cmClientSelect3.IDbCommand.Parameters.Count = 0) Then
                cmClientSelect3.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("GLReferencedClientGUID", System.Data.SqlDbType.UniqueIdentifier))
            End If
            cmClientSelect3.SetParameter(0, gLReferencedClientGUID)
            cmClientSelect3.ErrorMask = cmClientSelect3.ErrorMask Or Deklarit.Data.ErrorMask.RecordNotFound
            ' With CloseConnection, closing the returned reader also closes its connection. The
            ' caller owns the reader until Dispose or Close.
            ClientSelect3 = cmClientSelect3.ExecuteReader(CommandBehavior.CloseConnection)
            Open = ClientSelect3
        End Function

        Public Sub Dispose() Implements System.IDisposable.Dispose
            ' The flag makes repeated calls harmless. The nested Finally blocks still close the
            ' connection and dispose the store if closing the reader throws.
            If (Not (m_Disposed)) Then
                m_Disposed = True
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

        Public Property Order() As System.Collections.ArrayList
            Get
                Return orderArray
            End Get
            Set(ByVal value As System.Collections.ArrayList)
                orderArray = value
            End Set
        End Property

        ''' <summary>
        ''' Marks an item DESC when its flag differs from AscendingOrder, and separates items with
        ''' commas. For example, [FirstName asc, LastName asc] with False gives " ORDER BY
        ''' [FirstName] DESC,  [LastName] DESC".
        ''' </summary>
        Public Shared Function GetOrderString(ByVal ListOrder As System.Collections.ArrayList, ByVal AscendingOrder As Boolean) As String
            Dim OrderResultString As String = ""
            Dim orderItem As OrderAttribute
            Dim fragment As String = ""

            If (ListOrder.Count > 0) Then
                fragment = " ORDER BY "
            End If


            Dim enumerator As System.Collections.IEnumerator = ListOrder.GetEnumerator()
            While enumerator.MoveNext()
                orderItem = CType(enumerator.Current, OrderAttribute)
                If (orderItem.OrderAttributeAscending = AscendingOrder) Then
                    OrderResultString = OrderResultString & fragment & " " & orderItem.OrderAttributeString
                Else
                    OrderResultString = OrderResultString & fragment & " " & orderItem.OrderAttributeString & " DESC"
                End If
                ' Order sequence: add a comma.
                fragment = ", "
            End While
            Return OrderResultString
        End Function

        Public Property Filter() As String
            Get
                Return filterCondition
            End Get
            Set(ByVal value As String)
                filterCondition = value
                ' The fragment is derived as soon as the value is set, so Filter must be assigned
                ' before Open.
                filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
            End Set
        End Property

        Private Sub Init_order_Client()
            Order = New System.Collections.ArrayList
            Order.Add(New InvoicePrint6DataReader.OrderAttribute(InvoicePrint6DataReader.Attribute.ClientGUID, True))
        End Sub

        Public Shared Function GetAttributeName( _
                ByVal attribute As InvoicePrint6DataReader.Attribute _
        ) As String
            ' The enum value is used directly as the index. For example, FriendlyClientID (3)
            ' returns "[FriendlyClientID]".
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

        Public Enum Attribute
            ClientGUID
            FirstName
            LastName
            FriendlyClientID
        End Enum

        ''' <summary>
        ''' Resolves the bracketed column name when it is constructed. The single-argument
        ''' constructor defaults to ascending order.
        ''' </summary>
        Public Class OrderAttribute
            Public OrderAttributeName As Attribute
            Public OrderAttributeAscending As Boolean
            Public OrderAttributeString As String

            Public Sub New(ByVal attributeName As Attribute, ByVal ascending As Boolean)
                Me.OrderAttributeName = attributeName
                Me.OrderAttributeAscending = ascending
                Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
            End Sub

            Public Sub New(ByVal attributeName As Attribute)
                Me.OrderAttributeName = attributeName
                Me.OrderAttributeAscending = True
                Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
            End Sub
        End Class
    End Class
End Namespace
