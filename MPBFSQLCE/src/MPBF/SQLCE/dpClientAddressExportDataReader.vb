' Runs an export query over client addresses and returns a live IDataReader. Each address is
' joined to its postcode, that postcode's state or region, and the owning client. Open takes a
' client entry type and an optional address type, builds a fresh data store, rebuilds the ORDER BY
' text from Order, and executes SQL assembled as literal text. The reader, connection and store
' stay open until Close or Dispose is called.
#If TargetDBMS = "SQLSERVERCE" Then
#If TargetDBMS = "SQLSERVERCE" Then

Imports System
imports System.Data
Imports System.Data.SqlServerCe
imports Deklarit.Data
Imports Deklarit.Collections
Imports Deklarit.Exceptions
Imports Deklarit.Utils
Imports System.Resources

Namespace MPBF.SQLCE
    Public Class dpClientAddressExportDataReader
        Implements IDisposable

        ''' <summary>
        ''' Order starts empty, so these sort strings are empty; Open recomputes them, so entries
        ''' added to Order later still apply.
        ''' </summary>
        Public Sub New()
            Init_order_Address
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, false)
        End Sub

        Private filterCondition As String
        Private filterString As String
        Private filterStringCond As String

        Private orderString As String
        Private reverseOrderString As String
        Private orderArray As System.Collections.ArrayList

        Private scmdbuf As String
        Private sWhereString As String

        ''' <summary>
        ''' Set by Dispose so the reader, connection and store are released once; init_reader clears
        ''' it so the next Open's resources can be released too.
        ''' </summary>
        Private m_Disposed As Boolean
        Private dsDefault As Deklarit.Data.DataStore

        Private connDefault As Deklarit.Data.ReadWriteConnection
        Private cmAddressSelect3 As Deklarit.Data.ReadWriteCommand
        Private AddressSelect3 As IDataReader

        Public Enum Attribute
            ClientGUID
            FriendlyClientID
            FirstName
            LastName
            DateOfBirth
            Gender
            MailingList
            ClientEntryTypeID
            ThirdPartyBillableGUID
            AddressLine1
            AddressLine2
            Postcode
            Suburb
            StateRegion
            AddressTypeGUID
            PreferredName
        End Enum

        ''' <summary>
        ''' Indexed by the numeric Attribute value, so entries must stay in enum order; e.g.
        ''' Attribute.Postcode is 11 and maps to T2.[Postcode].
        ''' </summary>
        Private Shared attributeNames() As String = New String() { _
                "T1.[ClientGUID]" _
                , "T4.[FriendlyClientID]" _
                , "T4.[FirstName]" _
                , "T4.[LastName]" _
                , "T4.[DateOfBirth]" _
                , "T4.[Gender]" _
                , "T4.[MailingList]" _
                , "T4.[ClientEntryTypeID]" _
                , "T4.[ThirdPartyBillableGUID]" _
                , "T1.[AddressLine1]" _
                , "T1.[AddressLine2]" _
                , "T2.[Postcode]" _
                , "T2.[Suburb]" _
                , "T3.[StateRegion]" _
                , "T1.[AddressTypeGUID]" _
                , "T4.[PreferredName]" _
                } ' end attributeNames

        ''' <summary>
        ''' A store left from an earlier Open goes through Dispose first, which releases it only if
        ''' Dispose has not already run.
        ''' </summary>
        Private Sub init_reader()
            If dsDefault IsNot Nothing Then Dispose()
            Initialize()
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, false)

            dsDefault = New Deklarit.Data.DataStore(new Deklarit.Data.SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

            m_Disposed=False
        End Sub

        ''' <summary>
        ''' The caller reads the returned reader and must then call Close or Dispose on this object
        ''' to release the connection and store.
        ''' </summary>
        Public Function Open( ByVal clientEntryTypeID As Integer, ByVal addressTypeGUID As Guid) As IDataReader
            Dim res As IDataReader
            init_reader()            
            connDefault = dsDefault.GetReadWriteConnection()
            scmdbuf = "SELECT T1.[AddressGUID], T1.[ClientGUID], T4.[FriendlyClientID], T4.[FirstName], T4.[LastName], T4.[DateOfBirth], T4.[Gender], T4.[MailingList], T4.[ClientEntryTypeID], T4.[ThirdPartyBillableGUID], T1.[AddressLine1], T1.[AddressLine2], T2.[Postcode], T2.[Suburb], T3.[StateRegion], T1.[AddressTypeGUID], T4.[PreferredName], T1.[PostcodeGUID], T2.[StateID] FROM ((([Address] T1 INNER JOIN [Postcode] T2 ON T2.[PostcodeGUID] = T1.[PostcodeGUID]) INNER JOIN [StateRegion] T3 ON T3.[StateID] = T2.[StateID]) LEFT JOIN [Client] T4 ON T4.[ClientGUID] = T1.[ClientGUID])"
            ' The entry type is written into the SQL text through StringUtil.Str, not bound as a
            ' parameter. Because it tests a column of the LEFT JOINed Client table, addresses with
            ' no matching client have a null there and drop out.
            scmdbuf += " WHERE (T4.[ClientEntryTypeID] = " & StringUtil.Str(clientEntryTypeID, 5, 0) & ")"
            sWhereString = ""
            ' Guid.Empty means no address-type filter; any other value adds an equality test on
            ' the GUID's string form.
            If Not Guid.Empty.Equals(addressTypeGUID) Then
                sWhereString += " and (T1.[AddressTypeGUID] = '" + addressTypeGUID.ToString() + "')"
            End If
            scmdbuf += sWhereString
            ' Both sides are trimmed, so the sort is appended only when orderString is non-blank,
            ' that is when Order has at least one entry.
            If orderString.TrimEnd(" ") <> "".TrimEnd(" ") Then
                scmdbuf += orderString
            End If
            cmAddressSelect3 = connDefault.GetNewCommand(scmdbuf, False)
            cmAddressSelect3.ErrorMask = cmAddressSelect3.ErrorMask Or Deklarit.Data.ErrorMask.IgnoreNoRecord

            ' CloseConnection makes closing the reader close the connection as well; Dispose still
            ' closes both explicitly.
            AddressSelect3 = cmAddressSelect3.ExecuteReader(CommandBehavior.CloseConnection)
            res = AddressSelect3

            Return res
        End Function

        ''' <summary>
        ''' The nested Try/Finally blocks make the connection close and store cleanup run even when
        ''' closing the reader throws.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            If not m_Disposed then
                m_Disposed = True

                try
                    If AddressSelect3 IsNot Nothing Then AddressSelect3.Close()
                finally
                    try
                        If connDefault IsNot Nothing Then connDefault.Close()
                    finally
                        Cleanup
                    end try
                end try
            end if
        End Sub

        Public Sub Close()
            Dispose
        End Sub

        ''' <summary>
        ''' Read on every Open, so a new or changed list affects the next Open. It must not be
        ''' Nothing, since GetOrderString reads its Count.
        ''' </summary>
        Public Property Order As ArrayList
            get
                return orderArray
            end get
            set
                orderArray = value
            end set
        End Property

        Public class OrderAttribute
            Public OrderAttributeName As attribute
            Public OrderAttributeAscending As boolean
            Public OrderAttributeString As string
            Public Sub New(orderAttributeName As attribute, orderAttributeAscending As boolean)
                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = orderAttributeAscending
                Me.OrderAttributeString = attributeNames(CInt(OrderAttributeName))
            End Sub
            Public Sub New(orderAttributeName As attribute)
                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = True
                Me.OrderAttributeString = attributeNames(CInt(OrderAttributeName))
            End Sub
        End Class

        ''' <summary>
        ''' Returns an empty string for an empty list. With AscendingOrder True each entry keeps its
        ''' own direction; with False every direction flips. For [LastName ascending, Postcode
        ''' descending], True gives " ORDER BY  T4.[LastName],  T2.[Postcode] DESC" and False gives
        ''' " ORDER BY  T4.[LastName] DESC,  T2.[Postcode]".
        ''' </summary>
        Public Shared Function GetOrderString(ListOrder As System.Collections.ArrayList, AscendingOrder As Boolean) As String
            Dim res As String
            Dim retval As String
            Dim OrderAttribute As OrderAttribute
            Dim strWhereString As String
            retval = ""
            strWhereString = ""
            If ListOrder.Count > 0 Then
                strWhereString = " ORDER BY "
            End If
            For each OrderAttribute In ListOrder
                If OrderAttribute.OrderAttributeAscending = AscendingOrder Then
                    retval = retval + strWhereString + " " + OrderAttribute.OrderAttributeString
                    strWhereString = ", "
                Else
                    retval = retval + strWhereString + " " + OrderAttribute.OrderAttributeString + " DESC"
                    strWhereString = ", "
                End If
            Next OrderAttribute
            res = retval
            Return res
        End Function

        ''' <summary>
        ''' No default sort: no ORDER BY is added unless the caller fills Order.
        ''' </summary>
        Private Sub Init_order_Address()
            orderArray=new System.Collections.ArrayList
        End Sub


        Public Shared Function GetAttributeName(attribute As Attribute) As String
            Return attributeNames(CInt(attribute))
        End Function

        Protected Sub Cleanup()
            If dsDefault IsNot Nothing Then dsDefault.Dispose()
        End Sub

        Private Sub Initialize
            m_Disposed=False
            scmdbuf=""
            sWhereString=""
        End Sub

    End Class
End Namespace
#End If
#End If
