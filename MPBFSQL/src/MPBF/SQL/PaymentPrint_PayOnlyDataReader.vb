' Reads one general-ledger entry by its GUID, joined with its client, the user who created it and
' its payment type, and returns an open data reader over that row set. The constructor sets the
' default ordering to GLGUID ascending. Open rebuilds the data store, composes the SELECT from the
' optional filter text, the GLGUID test and the ORDER BY clause, then executes it. The caller must
' call Close or Dispose to release the reader, the connection and the data store. The Attribute
' enum indexes attributeNames, which OrderAttribute and GetAttributeName use to turn an attribute
' into a table-qualified column.
Imports System.Data
Imports Deklarit.Data

Namespace MPBF.SQL

    Public Class PaymentPrint_PayOnlyDataReader
        Implements IDisposable
        Public Enum Attribute
            GLGUID
            ClientGUID
            GLAmount
            GLTransactionDateTime
            GLPaymentTypeGUID
            PaymentType
            GLTransactionNotes
            GLEntryCreatedBy
            UserFirstname
            UserLastName
            GLLocationID
            GLID
            FriendlyClientID
        End Enum


        ''' <summary>
        ''' Indexed by the Attribute value, so its order must match the enum; for example,
        ''' Attribute.PaymentType (5) gives "T4.[PaymentType]". New String(12) allocates 13 slots,
        ''' one for each enum member.
        ''' </summary>
        Private Shared attributeNames As String() = New String(12) {"TM1.[GLGUID]", "TM1.[ClientGUID]", "TM1.[GLAmount]", "TM1.[GLTransactionDateTime]", "TM1.[GLPaymentTypeGUID]", "T4.[PaymentType]", "TM1.[GLTransactionNotes]", "TM1.[GLEntryCreatedBy]", "T3.[UserFirstname]", "T3.[UserLastName]", "TM1.[GLLocationID]", "TM1.[GLID]", "T2.[FriendlyClientID]"}
        Private filterCondition As String
        Private filterString As String
        Private filterStringCond As String
        Private orderString As String
        Private reverseOrderString As String
        Private orderArray As ArrayList
        Private scmdbuf As String
        Private m_WhereString As String
        Private m_Disposed As Boolean
        Private dsDefault As Deklarit.Data.DataStore
        Private connDefault As Deklarit.Data.ReadWriteConnection
        'SelectCommands
        Private cmGeneralLedgerSelect3 As Deklarit.Data.ReadWriteCommand
        Private GeneralLedgerSelect3 As System.Data.IDataReader


        Public Sub New()
            Init_order_Generalledger()
            ' With the default order, this yields " ORDER BY  TM1.[GLGUID]", and the reverse
            ' string adds " DESC".
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
        End Sub

        Private Sub init_reader()
            ' If an earlier Open created a store, its reader, connection and store are released
            ' before new ones are built.
            If dsDefault IsNot Nothing Then Dispose()
            Initialize()
            ' Recomputed here so that an Order assigned after construction is used by this Open.
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
            dsDefault = New DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
            ' Reset so that the next Dispose actually releases the store created here.
            m_Disposed = False
        End Sub
        ''' <summary>
        ''' When Filter was never set, filterString is Nothing and concatenates as an empty string,
        ''' so the WHERE clause holds only the GLGUID test. The first 13 selected columns follow the
        ''' Attribute enum order.
        ''' </summary>
        Public Function Open(ByVal gLGUID As System.Guid) As System.Data.IDataReader

            init_reader()
            'Instanciate the Connection
            connDefault = dsDefault.GetReadWriteConnection()

            'Making the Where clause from the passed criteria
            m_WhereString = " WHERE " & filterString & "  " & "TM1.[GLGUID] = @GLGUID"
            'Building the SelectCommand
            scmdbuf = "SELECT TM1.[GLGUID], TM1.[ClientGUID], TM1.[GLAmount], TM1.[GLTransactionDateTime], TM1.[GLPaymentTypeGUID], T4.[PaymentType], TM1.[GLTransactionNotes], TM1.[GLEntryCreatedBy], T3.[UserFirstname], T3.[UserLastName], TM1.[GLLocationID], TM1.[GLID], T2.[FriendlyClientID], T2.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, T2.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID, T2.[LastName], T2.[FirstName] FROM ((([GeneralLedger] TM1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = TM1.[ClientGUID]) LEFT JOIN [Users] T3 ON T3.[UserID] = TM1.[GLEntryCreatedBy]) LEFT JOIN [PaymentTypes] T4 ON T4.[PaymentTypeGUID] = TM1.[GLPaymentTypeGUID])" & m_WhereString & " " & orderString & "  "

            'Instanciate Commands
            cmGeneralLedgerSelect3 = connDefault.GetCommand(scmdbuf, False)

            'Instanciate the Parameters
            If cmGeneralLedgerSelect3.IDbCommand.Parameters.Count = 0 Then
                ' The single parameter sits at position 0, which is what SetParameter(0, ...)
                ' fills below.
                cmGeneralLedgerSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLGUID", DbType.Guid))
            End If

            'Setting the parameters
            cmGeneralLedgerSelect3.SetParameter(0, gLGUID)
            cmGeneralLedgerSelect3.ErrorMask = cmGeneralLedgerSelect3.ErrorMask Or ErrorMask.DisregardChanged
            'Executing command
            GeneralLedgerSelect3 = cmGeneralLedgerSelect3.ExecuteReader(CommandBehavior.CloseConnection)
            ' The reader is also kept in a field so that Dispose can close it. CloseConnection
            ' ties the connection's lifetime to this reader.
            Return GeneralLedgerSelect3


        End Function
        Public Sub Dispose() Implements IDisposable.Dispose
            ' This guard makes repeated Close or Dispose calls do nothing until init_reader clears
            ' the flag.
            If Not m_Disposed Then
                m_Disposed = True
                ' Dispose of managed resources
                Try
                    If GeneralLedgerSelect3 IsNot Nothing Then GeneralLedgerSelect3.Close()
                Finally
                    ' The nested Finally blocks still close the connection and run Cleanup even if
                    ' closing the reader throws.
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
                Return orderArray
            End Get
            Set(ByVal value As ArrayList)
                orderArray = value
            End Set
        End Property

        ''' <summary>
        ''' Example: for [GLGUID ascending, GLAmount descending], passing True gives " ORDER BY
        ''' TM1.[GLGUID],  TM1.[GLAmount] DESC", and passing False flips both directions. An empty
        ''' list gives "".
        ''' </summary>
        Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
            Dim orderItem As OrderAttribute

            Dim orderString As String = ""
            Dim orderByString As String = ""
            If ListOrder.Count > 0 Then
                orderByString = " ORDER BY "
            End If
            For Each orderItem In ListOrder
                ' An item whose direction matches the requested one is written without a suffix;
                ' any other item gets DESC.
                If (orderItem.OrderAttributeAscending = AscendingOrder) Then
                    orderString = orderString & orderByString & " " & orderItem.OrderAttributeString
                Else
                    orderString = orderString & orderByString & " " & orderItem.OrderAttributeString & " DESC"
                End If
                ' Every item after the first is joined with a comma instead of the ORDER BY
                ' keyword.
                orderByString = ", "

            Next
            Return orderString
        End Function

        Public Property Filter() As String
            Get
                Return filterCondition
            End Get
            Set(ByVal value As String)
                filterCondition = value
                ' The text produced by QueryHelper is placed directly after WHERE in Open, in
                ' front of the GLGUID test.
                filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
            End Set
        End Property

        Private Sub Init_order_Generalledger()

            Order = New ArrayList
            Order.Add(New OrderAttribute(PaymentPrint_PayOnlyDataReader.Attribute.GLGUID, True))
        End Sub

        Public Shared Function GetAttributeName(ByVal attr As Attribute) As String
            ' The enum value serves as the array index.
            Return DirectCast(attributeNames(attr), String)
        End Function

        Protected Sub Cleanup()

            ' Only the data store is released here; Dispose closes the reader and the connection
            ' first.
            If dsDefault IsNot Nothing Then dsDefault.Dispose()
        End Sub
        Private Sub Initialize()
            'SelectCommands
            'scmdbuf Is re-used by each ExecuteReader, scmdbuf is never Disposed
            m_Disposed = False
            ' Cleared so that Open builds the command text from scratch.
            scmdbuf = ""
            m_WhereString = ""
        End Sub

        ''' <summary>
        ''' One ORDER BY entry, holding the attribute, its direction and the qualified column name,
        ''' which is resolved once at construction.
        ''' </summary>
        Public Class OrderAttribute
            Public OrderAttributeName As Attribute
            Public OrderAttributeAscending As Boolean
            Public OrderAttributeString As String

            Public Sub New(ByVal attributeName As Attribute, ByVal ascending As Boolean)
                OrderAttributeName = attributeName
                OrderAttributeAscending = ascending
                OrderAttributeString = PaymentPrint_PayOnlyDataReader.attributeNames(OrderAttributeName)
            End Sub

            ''' <summary>
            ''' The direction defaults to ascending.
            ''' </summary>
            Public Sub New(ByVal attributeName As Attribute)
                OrderAttributeName = attributeName
                OrderAttributeAscending = True
                OrderAttributeString = PaymentPrint_PayOnlyDataReader.attributeNames(OrderAttributeName)
            End Sub
        End Class

    End Class

End Namespace
