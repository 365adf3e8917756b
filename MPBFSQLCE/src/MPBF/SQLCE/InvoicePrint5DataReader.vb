' Opens a forward-only reader over the Appointments rows that belong to one referral GUID and are
' not cancelled, with an optional caller filter and sort. Filter and Order are set before Open.
' Open rebuilds the data store through init_reader, composes the SELECT from filterString and
' orderString, binds the GUID to the single positional placeholder and returns the live reader to
' the caller. Dispose, or Close, closes that reader and the connection and then disposes the data
' store. A later Open disposes any earlier state first, so one instance can be opened again.
Imports vellaLix.MPBF
Imports DeklaritTransaction

Namespace MPBF.SQLCE
    Public Class InvoicePrint5DataReader
        Implements System.IDisposable

        ''' <summary>
        ''' filterCondition keeps the raw text given to Filter, while filterString holds the SQL
        ''' fragment derived from it, which Open splices into the WHERE clause.
        ''' </summary>
        Private filterCondition As string
        Private filterString As string
        Private filterStringCond As string


        ' order related storage
        Private orderString As string
        Private reverseOrderString As string
        ''' <summary>
        ''' Holds OrderAttribute items. In this class the list starts empty, so the query has no
        ''' ORDER BY unless the caller adds entries.
        ''' </summary>
        Private orderArray As System.collections.ArrayList

        Private scmdbuf AS String
        Private m_WhereString As String

        Private m_Disposed As Boolean
        Private dsDefault As Deklarit.Data.DataStore
        Private connDefault As Deklarit.Data.ReadWriteConnection

        Private cmAppointmentsSelect4 As Deklarit.Data.ReadWriteCommand
        Private AppointmentsSelect4 As System.Data.IDataReader

        ''' <summary>
        ''' Indexed by the Attribute enum value, so the order of the names must match the order of
        ''' the enum members.
        ''' </summary>
        Shared Private attributeNames() as string = New String( 1) _
                {"[AppointmentReferralGUID]", _
                 "[AppointmentCancelled]"}

        Public Sub New()
            Init_order_Appointments()
            ' The Order list is still empty at this point, so both order strings start as "".
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
        End Sub

        Private Sub init_reader()
            ' Closes whatever an earlier Open left behind. Dispose does nothing if it already ran,
            ' and Initialize then clears m_Disposed so the new reader can be disposed later.
            If dsDefault IsNot Nothing Then Dispose()
            Initialize()

            ' The order strings are computed again here so that changes made to Order after
            ' construction are used by this Open.
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
            dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler(), _
                                             Configuration.ConnectionString, _
                                             DeklaritTransaction.TransactionSlotName)
            m_Disposed = False
        End Sub

        Public Function Open( _
                ByVal referralGUID As System.Guid _
        ) As System.Data.IDataReader
            init_reader()
            connDefault = dsDefault.GetReadWriteConnection()

            ' filterString goes directly in front of the fixed conditions. If Filter was never
            ' set, filterString is Nothing, which VB concatenation treats as empty, so the WHERE
            ' clause holds only the cancelled and referral tests.
            m_WhereString = " WHERE " & filterString & _
                            "  ([AppointmentCancelled] = 0) AND ([AppointmentReferralGUID] = ?)"
            scmdbuf = "SELECT [AppointmentGUID], [AppointmentReferralGUID], [AppointmentCancelled], [ClientGUID] FROM [Appointments]" & _
                    m_WhereString & " " & _
                    orderString & _
                    "  "

            cmAppointmentsSelect4 = connDefault.GetNewCommand(scmdbuf, False)
            ' The parameter is added only when the command has none, so a command that already
            ' carries it does not get a second one. SetParameter(0) then binds the GUID to the
            ' single ? by position.
            If (cmAppointmentsSelect4.IDbCommand.Parameters.Count = 0) Then
                cmAppointmentsSelect4.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ReferralGUID", System.Data.SqlDbType.UniqueIdentifier))
            End If
            cmAppointmentsSelect4.SetParameter(0, referralGUID)
            cmAppointmentsSelect4.ErrorMask = cmAppointmentsSelect4.ErrorMask Or Deklarit.Data.ErrorMask.RecordNotFound
            ' With CloseConnection, closing the returned reader also closes its connection. The
            ' caller reads from it until Dispose or Close.
            AppointmentsSelect4 = cmAppointmentsSelect4.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
            Open = AppointmentsSelect4
        End Function

        Public Sub Dispose() Implements System.IDisposable.Dispose
            ' The flag makes repeated calls harmless. The nested Finally blocks make sure the
            ' connection close and Cleanup still run if closing the reader throws.
            If (Not (m_Disposed)) Then
                m_Disposed = True
                Try
                    If AppointmentsSelect4 IsNot Nothing Then AppointmentsSelect4.Close()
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

        Property Order() as System.collections.ArrayList
            Get 
                Return orderArray                
            End Get
            Set (value As System.collections.ArrayList)
                orderArray = value
            End Set
        End Property

        ''' <summary>
        ''' Builds one clause from the list, marking an item DESC when its flag differs from
        ''' AscendingOrder. For example, [ReferralGUID asc, Cancelled desc] with True gives " ORDER
        ''' BY  [AppointmentReferralGUID],  [AppointmentCancelled] DESC". An empty list gives "".
        ''' </summary>
        shared public function GetOrderString(ListOrder As System.collections.ArrayList, AscendingOrder as boolean) As string
            Dim OrderResultString As string=""
            dim orderItem as OrderAttribute
            dim fragment as string = ""

            if(ListOrder.count > 0) then
                     fragment = " ORDER BY "
            end if


            Dim enumerator as System.collections.IEnumerator= ListOrder.GetEnumerator()
            While enumerator.MoveNext()
                 orderItem = ctype(enumerator.Current,OrderAttribute)
                 if(orderItem.OrderAttributeAscending = AscendingOrder) then
                     OrderResultString = OrderResultString & fragment & " " & orderItem.OrderAttributeString
                 else
                     OrderResultString = OrderResultString & fragment & " " & orderItem.OrderAttributeString & " DESC"
                 end if
                 ' Order sequence: add a comma.
                 fragment = ", "                
            End While
            return OrderResultString
        end function

        
        Property Filter() as string
            Get 
                Return filterCondition              
            End Get
            Set (value As String)
                filterCondition = value
                ' The SQL fragment is derived as soon as the value is set, so Filter must be
                ' assigned before Open for it to apply.
                filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
            End Set
        End Property

        Private Sub Init_order_Appointments()
            Order = New System.Collections.ArrayList
        End Sub

        shared Public Function GetAttributeName(attribute As InvoicePrint5DataReader.Attribute) As String
            ' The enum value is used directly as the array index. For example,
            ' AppointmentCancelled (1) returns "[AppointmentCancelled]".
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

        ''' <summary>
        ''' Resolves the bracketed column name once, when it is constructed. The single-argument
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

        Public Enum Attribute
            AppointmentReferralGUID
            AppointmentCancelled
        End Enum

    End Class
End Namespace
