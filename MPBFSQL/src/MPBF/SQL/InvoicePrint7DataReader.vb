' Opens a forward-only reader over Client rows whose ClientGUID equals a given GUID and whose
' ClientEntryTypeID is 4, returning the four columns in attributeNames plus the type ID.
' Construction sets a default order of ClientGUID ascending. Each Open recreates the data store,
' turns the Order list into an ORDER BY clause through GetOrderString, puts the Filter text before
' the fixed WHERE conditions and runs the command. The reader, connection and store stay in fields
' so Dispose or Close can release them, and a later Open first releases whatever the previous one
' left.
Imports System.Runtime.InteropServices
Imports Deklarit.Data
Imports Deklarit.Utils

Namespace MPBF.SQL

    Public Class InvoicePrint7DataReader
        Implements System.IDisposable

        ''' <summary>
        ''' Each value is used as an index into attributeNames, so a member's number must match the
        ''' position of its column in that array.
        ''' </summary>
        Enum Attribute
            ClientGUID = 0
            FirstName = 1
            LastName = 2
            FriendlyClientID = 3
        End Enum

        ''' <summary>
        ''' One sort key: the SQL column looked up in attributeNames by the enum value, plus an
        ''' ascending flag that GetOrderString compares against its AscendingOrder argument.
        ''' </summary>
        Class OrderAttribute
            Public OrderAttributeName As Attribute
            Public OrderAttributeAscending As Boolean
            Public OrderAttributeString As String

            Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
                MyBase.New()
                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = orderAttributeAscending
                Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
            End Sub

            Sub New(ByVal orderAttributeName As Attribute)
                MyBase.New()
                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = True
                Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
            End Sub
        End Class 'OrderAttribute

        Private filterCondition, filterString, filterStringCond As String
        Private orderString, reverseOrderString As String 'memo last orderstring in order to be able to generate request for reverse order stream 
        Private orderArray As ArrayList

        Public Sub New()
            MyBase.New()
            Init_order_Client()
            ' Open recomputes both strings, so changes made to Order after construction take
            ' effect on the next Open.
            orderString = GetOrderString(Order, True)
            'memo last orderstring in order to be able to generate request for reverse order stream 
            reverseOrderString = GetOrderString(Order, False)
        End Sub

        Private Sub init_reader()
            ' On a reopen this closes the previous reader and connection and disposes the old
            ' store. Dispose does nothing if m_Disposed is already True, so an earlier explicit
            ' Dispose is not repeated.
            If dsDefault IsNot Nothing Then Dispose()
            Initialize()
            orderString = GetOrderString(Order, True)
            'memo last orderstring in order to be able to generate request for reverse order stream 
            reverseOrderString = GetOrderString(Order, False)
            dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
            m_Disposed = False
        End Sub

        Private m_WhereString As String

        Public Function Open(ByVal gLThirdPartyBillableGUID As System.Guid) As IDataReader
            init_reader()
            connDefault = dsDefault.GetReadWriteConnection
            ' The filter text is joined straight onto the fixed conditions with no separator, so
            ' filterString has to supply its own connector. If Filter was never set, filterString
            ' is Nothing, which VB concatenation treats as an empty string.
            m_WhereString = " WHERE " & filterString & "  (TM1.[ClientGUID] = @GLThirdPartyBillableGUID) AND (TM1.[ClientEntryTypeID] = 4)"
            scmdbuf = "SELECT TM1.[ClientGUID], TM1.[FirstName], TM1.[LastName], TM1.[FriendlyClientID], TM1.[ClientEntryTypeID] FROM [Client] TM1" & m_WhereString & " " & orderString & "  "
            cmClientSelect3 = connDefault.GetCommand(scmdbuf, False)
            ' The parameter is added only when the command has none, so a command that already
            ' carries it does not get a second one.
            If (cmClientSelect3.IDbCommand.Parameters.Count = 0) Then
                Call cmClientSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLThirdPartyBillableGUID", DbType.Guid))
            End If
            cmClientSelect3.SetParameter(0, gLThirdPartyBillableGUID)
            cmClientSelect3.ErrorMask = (cmClientSelect3.ErrorMask Or Deklarit.Data.ErrorMask.NoRowsAffectedIsNotAnError)
            ' CloseConnection makes closing the returned reader also close its connection. The
            ' caller owns the reader until Dispose or Close.
            ClientSelect3 = cmClientSelect3.ExecuteReader(CommandBehavior.CloseConnection)
            Return ClientSelect3
        End Function

        Private scmdbuf As String

        Private m_Disposed As Boolean

        Dim dsDefault As Deklarit.Data.DataStore
        Dim connDefault As Deklarit.Data.ReadWriteConnection
        Dim cmClientSelect3 As Deklarit.Data.ReadWriteCommand
        Dim ClientSelect3 As System.Data.IDataReader

        ''' <summary>
        ''' Nested Finally blocks ensure the connection is closed and the store cleaned up even if
        ''' closing the reader throws. Setting the flag first makes a repeated call a no-op.
        ''' </summary>
        Public Sub Dispose() Implements System.IDisposable.Dispose
            If Not m_Disposed Then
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

        Public Property Order() As ArrayList

            Get
                Order = orderArray
            End Get

            Set(ByVal Value As ArrayList)
                orderArray = Value
            End Set
        End Property

        ' handle the orderArray;  return the orderstring 

        Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
            Dim CurrentString As String = ""
            Dim Current1 As OrderAttribute
            Dim CurrentConcat As String = ""
            ' An empty list yields an empty string, so the query has no ORDER BY. ListOrder must
            ' not be Nothing, and every item must be an OrderAttribute or the CType throws.
            If ListOrder.Count > 0 Then
                CurrentConcat = " ORDER BY "
            End If
            Dim elem As IEnumerator = Nothing
            Try
                elem = ListOrder.GetEnumerator
                While elem.MoveNext
                    Current1 = CType(elem.Current, OrderAttribute)

                    ' A key is written DESC when its flag differs from AscendingOrder, so passing
                    ' False reverses every key. For example, [LastName ascending, FirstName
                    ' descending] with True gives " ORDER BY  TM1.[LastName],  TM1.[FirstName]
                    ' DESC".
                    If Current1.OrderAttributeAscending = AscendingOrder Then
                        CurrentString = CurrentString & CurrentConcat & " " & Current1.OrderAttributeString
                    Else
                        CurrentString = CurrentString & CurrentConcat & " " & Current1.OrderAttributeString & " DESC"
                    End If

                    CurrentConcat = ", "
                End While
            Finally
                If TypeOf elem Is IDisposable Then
                    TryCast(elem, IDisposable).Dispose()
                End If
            End Try
            Return CurrentString
        End Function

        ' handle the filter

        Public Property Filter() As String

            Get
                Filter = filterCondition
            End Get

            Set(ByVal Value As String)
                filterCondition = Value
                ' save condition
                ' translate condition into SQL string
                filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
            End Set
        End Property

        ' initialize the default order of the class

        Private Sub Init_order_Client()
            ' clean list
            Order = New ArrayList
            ' if no order are specified, insert orders with the key if any
            Call Order.Add(New OrderAttribute(Attribute.ClientGUID, True))
        End Sub

        ''' <summary>
        ''' An Attribute value outside 0–3 indexes past attributeNames and throws
        ''' IndexOutOfRangeException.
        ''' </summary>
        Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
            ' translate a value of enum Attribute to a string
            Return (attributeNames(CType(attribute, Integer)))
        End Function

        ' name of attribute in sql (in TM1 query)
        Private Shared attributeNames() As String = New String() {"TM1.[ClientGUID]", "TM1.[FirstName]", "TM1.[LastName]", "TM1.[FriendlyClientID]"}

        ''' <summary>
        ''' The store is disposed but the field is left set, so the next Open still sees it and
        ''' calls Dispose first.
        ''' </summary>
        Protected Sub Cleanup()
            ' Dispose the datastores
            If dsDefault IsNot Nothing Then dsDefault.Dispose()
        End Sub

        ' perform variables initialization (called by Open)

        Private Sub Initialize()
            m_Disposed = False
            scmdbuf = ""
            m_WhereString = ""
        End Sub

    End Class

End Namespace
