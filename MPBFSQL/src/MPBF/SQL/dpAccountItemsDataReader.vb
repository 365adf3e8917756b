' Runs a read-only SQL query that lists saleable items, each joined to its account name, and hands
' the caller a live data reader. Callers may set Filter and Order first, then call Open, and must
' call Dispose or Close when done. Open rebuilds the data store, the ORDER BY text and the SQL on
' every call. The Attribute enum and the attributeNames array share one index order, and
' OrderAttribute uses that order to map a column choice to its SQL text.
Imports mpbf.deklaritsqlutils
Imports vellaLix.deklaritsqllib.Utils
Imports vellaLix.Resources
Imports System.Data.Sql
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Resources


Namespace MPBF.SQL


    ''' <summary>
    ''' DataReader for Items attributes.
    ''' </summary>
    Public Class dpAccountItemsDataReader : Implements IDisposable

#Region " Declarations "

        Private dsDefault As DataStore

        Dim connDefault As ReadWriteConnection
        Dim cmItemsSelect3 As ReadWriteCommand
        Dim ItemsSelect3 As IDataReader
        Dim scmdbuf As String
        Dim m_WhereString As String
        Dim m_Disposed As Boolean

#End Region

#Region " Filter / Order Support Methods "

        Private filterCondition As String
        Private filterString As String
        Private filterStringCond As String
        Private orderString As String
        Private reverseOrderString As String
        Private orderArray As ArrayList

        ''' <summary>
        ''' Order starts as an empty list so the order strings built here and in Open come out empty
        ''' rather than failing.
        ''' </summary>
        Sub New()
            Me.Init_order_Items()
            orderString = GetOrderString(Me.Order, True)
            reverseOrderString = GetOrderString(Me.Order, False)
        End Sub

        ''' <summary>
        ''' Any reader from an earlier Open is closed first, so each instance holds at most one open
        ''' query. The order strings are rebuilt here, so Order changes made after construction
        ''' still apply.
        ''' </summary>
        Private Sub init_reader()
            If dsDefault IsNot Nothing Then Dispose()
            Me.Initialize()
            orderString = GetOrderString(Me.Order, True)
            reverseOrderString = GetOrderString(Me.Order, False)
            dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
            m_Disposed = False
        End Sub

        ''' <summary>
        ''' Gets the datareader for this reader.
        ''' This reader generates SQL in total.  
        ''' </summary>
        ''' <returns>IDataReader</returns>
        Public Function Open() As IDataReader

            Me.init_reader()
            Me.connDefault = dsDefault.GetReadWriteConnection()

            ' The filter text goes directly in front of the saleable test. If Filter was never
            ' set, filterString is Nothing and joins as an empty string, leaving just "WHERE
            ' TM1.[IsSaleable] = 1".
            m_WhereString = " WHERE " + filterString + "  TM1.[IsSaleable] = 1"

            Me.scmdbuf = "SELECT TM1.[AccountGUID], T2.[AccountName], TM1.[ItemGUID], TM1.[ItemCode], TM1.[ItemDescription], TM1.[ItemLongDescription], TM1.[ItemSellPrice], TM1.[GSTApplicable], TM1.[IsConsultationType], TM1.[IsSaleable], TM1.[SellPriceIncludesGST]" + _
                                        " FROM ([Items] TM1 LEFT JOIN [Account] T2 ON T2.[AccountGUID] = TM1.[AccountGUID])" + _
                                        m_WhereString + " " + _
                                        orderString + "  "

            Me.cmItemsSelect3 = Me.connDefault.GetCommand(scmdbuf, False)
            ' The LEFT JOIN yields a null AccountName for items with no matching account, so
            ' DBNull values must be tolerated when mapping.
            Me.cmItemsSelect3.ErrorMask = Me.cmItemsSelect3.ErrorMask Or ErrorMask.DS_CMD_TOLERATE_ERR_CANNOT_MAP_DBNULL_TO_TARGET
            ' With CloseConnection, closing the returned reader also closes its connection.
            Me.ItemsSelect3 = Me.cmItemsSelect3.ExecuteReader(CommandBehavior.CloseConnection)

            ' Return the datareader created
            Return Me.ItemsSelect3

        End Function

        ''' <summary>
        ''' Closes the reader and the connection and releases the data store.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            ' Release unmanaged resources.
            If Not (Me.m_Disposed) Then
                ' The flag is set before any release, so a second Dispose does nothing. The nested
                ' Finally blocks still close the connection and release the data store when an
                ' earlier close throws.
                Me.m_Disposed = True
                Try
                    If ItemsSelect3 IsNot Nothing Then ItemsSelect3.Close()
                Finally
                    Try
                        If Me.connDefault IsNot Nothing Then Me.connDefault.Close()
                    Finally
                        Me.Cleanup()
                    End Try
                End Try
            End If
        End Sub

        ''' <summary>
        ''' Calls Dispose, included for historical compatibility.
        ''' </summary>
        Public Sub Close()
            Dispose()
        End Sub

        Public Property Order() As ArrayList

            Get
                Return Me.orderArray
            End Get
            Set(ByVal Value As ArrayList)
                Me.orderArray = Value
            End Set
        End Property

        ''' <summary>
        ''' ListOrder must not be Nothing. Example: given [ItemCode ascending, ItemSellPrice
        ''' descending] and AscendingOrder True, this returns " ORDER BY  TM1.[ItemCode],
        ''' TM1.[ItemSellPrice] DESC". With AscendingOrder False, only ItemCode gets DESC. An empty
        ''' list returns "".
        ''' </summary>
        Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String

            Dim OrderAttributeItem As OrderAttribute
            Dim sOrderString As String = ""
            Dim Separator As String = ""

            If ListOrder.Count > 0 Then
                Separator = " ORDER BY "
            End If

            ' Get an enumerator.
            Dim myEnumerator As System.Collections.IEnumerator = ListOrder.GetEnumerator()

            ' Loop through the array until the enumerator
            ' reaches the end.
            While (myEnumerator.MoveNext())

                OrderAttributeItem = CType(myEnumerator.Current, OrderAttribute)

                If OrderAttributeItem.OrderAttributeAscending = AscendingOrder Then
                    sOrderString = sOrderString & Separator & " " & OrderAttributeItem.OrderAttributeString
                Else
                    sOrderString = sOrderString & Separator & " " & OrderAttributeItem.OrderAttributeString & " DESC"
                End If

                ' Only the first column gets the ORDER BY prefix, and each later column is
                ' preceded by a comma.
                Separator = ", "

            End While

            Return sOrderString

        End Function

        Public Property Filter() As String
            Get
                Return Me.filterCondition
            End Get
            Set(ByVal Value As String)
                ' The raw condition is kept for the getter, and the derived text is what Open
                ' places into the WHERE clause.
                Me.filterCondition = Value
                Me.filterString = QueryHelper.AddFilterString(Me.filterCondition)
            End Set
        End Property

        Private Sub Init_order_Items()
            Me.Order = New ArrayList
        End Sub

        ''' <summary>
        ''' Indexed by the Attribute enum value, so entries must stay in the same order as that
        ''' enum, with one entry per member.
        ''' </summary>
        Private Shared attributeNames() As String = {"TM1.[AccountGUID]", "T2.[AccountName]", "TM1.[ItemGUID]", "TM1.[ItemCode]", "TM1.[ItemDescription]", "TM1.[ItemLongDescription]", "TM1.[ItemSellPrice]", "TM1.[GSTApplicable]", "TM1.[IsConsultationType]", "TM1.[IsSaleable]", "TM1.[SellPriceIncludesGST]"}

        Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
            Return attributeNames(attribute)
        End Function

        Protected Overloads Sub Cleanup()

            If dsDefault IsNot Nothing Then dsDefault.Dispose()

        End Sub


        Public Class OrderAttribute

            Sub New(ByVal orderAttributeName As dpAccountItemsDataReader.Attribute, ByVal orderAttributeAscending As Boolean)

                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = orderAttributeAscending
                ' The column text is fixed at construction, so assigning OrderAttributeName
                ' afterwards does not change the generated ORDER BY.
                Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)

            End Sub

            Sub New(ByVal orderAttributeName As dpAccountItemsDataReader.Attribute)

                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = True
                Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)

            End Sub

            Public OrderAttributeName As dpAccountItemsDataReader.Attribute
            Public OrderAttributeAscending As Boolean
            Public OrderAttributeString As String

        End Class

        Public Enum Attribute
            AccountGUID
            AccountName
            ItemGUID
            ItemCode
            ItemDescription
            ItemLongDescription
            ItemSellPrice
            GSTApplicable
            IsConsultationType
            IsSaleable
            SellPriceIncludesGST
        End Enum

#End Region


        ''' <summary>
        ''' Clears the flag and the SQL buffers so each Open builds its statement from scratch.
        ''' </summary>
        Private Sub Initialize()
            m_Disposed = False
            scmdbuf = ""
            m_WhereString = ""
        End Sub

    End Class

End Namespace
