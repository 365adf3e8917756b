' Reads client rows whose entry type is 3 from the Client table and hands them back as a
' forward-only data reader. Callers may set Filter and Order before calling Open. Open rebuilds
' the ORDER BY text from the current Order list, opens a fresh data store and connection, and runs
' the assembled SELECT. Dispose or Close then releases the reader, the connection and the store.
' The nested OrderAttribute class and the Attribute enum turn column choices into the bracketed
' column text that the ORDER BY clause uses.
Imports Deklarit.Data
Imports System.Data
Imports System.Data.SqlClient

Namespace MPBF.SQL
    Public Class dpThirdPartyBillersDataReader
        Implements IDisposable

#Region "Subclasses"
        ''' <summary>
        ''' Pairs a column choice with a sort direction and caches its SQL text. The text is looked
        ''' up in attributeNames by the enum's numeric value, so the enum and the array must stay in
        ''' the same order.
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

            Public Sub New(ByVal orderAttributeName As Attribute)
                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = true 'default ascending
                Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
            End Sub

        End Class


		#End Region

        ''' <summary>
        ''' Starts with a single ascending sort on ClientEntryTypeID. The order strings built here
        ''' are built again on every Open, so later changes to Order still take effect.
        ''' </summary>
        Public Sub New()
            Init_order_Client()

            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
        End Sub

        Private Sub init_reader()
            ' A reader that is opened again first releases its previous reader, connection and
            ' store.
            If dsDefault IsNot Nothing Then Dispose()
            Initialize()
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
            dsDefault = New DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

            ' This resets the guard set by Dispose, so the next Dispose really releases the new
            ' resources.
            m_Disposed = false
        End Sub

        'DESCRIPTION
        'Set cursor for Select: ClientSelect3
        'Get the data out of the cursor with the fetch methods:  
        ' FetchNext().
        Public Function Open() As IDataReader

            init_reader()
            connDefault = dsDefault.GetReadWriteConnection()
            ' The Filter text is inserted as-is ahead of the fixed condition. If Filter was never
            ' set, filterString is Nothing, which VB string concatenation treats as empty, giving
            ' " WHERE   TM1.[ClientEntryTypeID] = 3".
            m_WhereString = " WHERE " + filterString + "  TM1.[ClientEntryTypeID] = 3"
            Me.scmdbuf = "SELECT TM1.[ClientGUID], TM1.[FirstName], TM1.[LastName], TM1.[PreferredPaymentTypeGUID], TM1.[ClientEntryTypeID], TM1.[Notes] FROM [Client] TM1" + m_WhereString + " " + orderString + "  " 'end of statement
            cmClientSelect3 = connDefault.GetCommand(Me.scmdbuf, False)
            cmClientSelect3.ErrorMask = cmClientSelect3.ErrorMask Or Deklarit.Data.ErrorMask.RecordAlreadyDeleted
            ' With CloseConnection, closing the returned reader also closes its connection.
            ClientSelect3 = cmClientSelect3.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
            Return ClientSelect3
        End Function

        '===========

        Private m_Disposed As Boolean
        Private dsDefault As Deklarit.Data.DataStore
        Private connDefault As Deklarit.Data.ReadWriteConnection
        Private scmdbuf As String
        Private m_WhereString As String

        Private cmClientSelect3 As Deklarit.Data.ReadWriteCommand
        Private ClientSelect3 As System.Data.IDataReader


        Public Sub Dispose() Implements IDisposable.Dispose
            ' The flag makes repeated calls do nothing until Open runs again.
            If Not m_Disposed Then
                m_Disposed = True

                Try
                    If ClientSelect3 IsNot Nothing Then ClientSelect3.Close()
                Finally
                    ' The nested Finally blocks still close the connection and dispose the store
                    ' even if closing the reader throws.
                    Try
                        If connDefault IsNot Nothing Then connDefault.Close()
                        'objects with connection:
                    Finally
                        Cleanup()
                    End Try
                End Try

            End If
        End Sub

        'for backwards compatibility
        Public Sub Close()
            Me.Dispose()
        End Sub

        'get variable
        Public Property Order() As System.Collections.ArrayList
            Get
                Return orderArray
            End Get
            Set(ByVal Value As System.Collections.ArrayList)
                orderArray = Value
            End Set
        End Property

#Region " Helper Functions for Select "

        ' Helper functions for constructing orderStrings or  whereStrings

        Public Shared Function GetOrderString(ByVal ListOrder As System.Collections.ArrayList, ByVal AscendingOrder As Boolean) As String

            ' Example: given [FirstName ascending, LastName descending] and AscendingOrder True,
            ' the result is " ORDER BY  TM1.[FirstName],  TM1.[LastName] DESC". Passing False
            ' flips every direction. An empty list yields "", and a Nothing list throws at Count.
            Dim CurrentOrder As String = ""
            Dim ConnectString As String = ""


            If ListOrder.Count > 0 Then
                ConnectString = " ORDER BY "
            End If

            For Each CurrentOrderAttribute As OrderAttribute In ListOrder

                ' DESC is added whenever an entry's flag differs from the requested direction,
                ' which is what makes the reverse string a mirror of the forward one.
                If CurrentOrderAttribute.OrderAttributeAscending = AscendingOrder Then
                    CurrentOrder = CurrentOrder & ConnectString & " " & CurrentOrderAttribute.OrderAttributeString
                Else
                    CurrentOrder = CurrentOrder & ConnectString & " " & CurrentOrderAttribute.OrderAttributeString & " DESC"
                End If

                ' Only the first entry gets the ORDER BY prefix, and later entries are joined with
                ' commas.
                ConnectString = ", "

            Next

            Return CurrentOrder

        End Function

#End Region

        'The filter as set by the application.
        Public Property Filter() As String
            Get
                Return filterCondition
            End Get
            Set(ByVal Value As String)
                filterCondition = Value
                ' The raw condition is kept for the getter, while the derived text is what Open
                ' puts into the WHERE clause.
                filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
            End Set
        End Property

        'IDs used to keep the filter and orders of the different cursors separate
        Private filterCondition As String
        Private filterString As String
        Private filterStringCond As String

        Private orderString As String
        Private reverseOrderString As String
        Private orderArray As System.Collections.ArrayList

        ''' <summary>
        ''' Indexed by Attribute values 0 to 5. An out-of-range enum value throws
        ''' IndexOutOfRangeException.
        ''' </summary>
        Private Shared attributeNames() As String = {"TM1.[ClientGUID]", "TM1.[FirstName]", "TM1.[LastName]", "TM1.[PreferredPaymentTypeGUID]", "TM1.[ClientEntryTypeID]", "TM1.[Notes]"}

        Private Sub Init_order_Client()

            'ClientEntryTypeID
            'Setting the order string for each select statement
            'The ordering can be adjusted by the programmer.

            Order = New System.Collections.ArrayList
            Order.Add(New OrderAttribute(Attribute.ClientEntryTypeID, True))
        End Sub

        Public Enum Attribute
            ClientGUID
            FirstName
            LastName
            PreferredPaymentTypeGUID
            ClientEntryTypeID
            Notes
        End Enum

        Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
            ' This is the same lookup OrderAttribute uses, so it gives the column text without
            ' building a sort entry.
            GetAttributeName = attributeNames(attribute)
        End Function


        Protected Sub Cleanup()
            If dsDefault IsNot Nothing Then dsDefault.Dispose()
        End Sub


        ' ************************************************************************** 
        Private Sub Initialize()
            m_Disposed = False
            ' The buffers are cleared so that no SQL from a previous Open is carried over.
            scmdbuf = ""
            m_WhereString = ""
        End Sub
        ' ************************************************************************** 

    End Class

End Namespace
