' Opens a forward-only reader over one client's addresses, each joined to its postcode, state
' region and address type. The constructor and init_reader turn the Order list into ORDER BY text
' through GetOrderString. Open then builds the SQL from the optional Filter text, binds the
' ClientGUID and returns the reader. Dispose closes the reader, then the connection, then the
' DataStore, and each step sits in a Finally so later steps still run if an earlier one throws.
' Open may be called again on the same instance, because init_reader first disposes whatever the
' previous call left open.
Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System
Imports System.Collections
Imports System.Configuration
Imports System.Data
Imports System.Data.SqlServerCe
Imports System.Resources


Namespace MPBF.SQLCE

    Public Class InvoicePrint9DataReader
        Implements IDisposable

        Private filterCondition As String
        Private filterString As String
        Private filterStringCond As String
        Private orderString As String
        Private reverseOrderString As String
        Private orderArray As ArrayList
        Private scmdbuf As String
        Private m_WhereString As String
        Private m_Disposed As Boolean

        Private dsDefault As DataStore
        Private connDefault As ReadWriteConnection
        Private cmAddressSelect3 As ReadWriteCommand
        Private AddressSelect3 As System.Data.IDataReader

        ''' <summary>
        ''' Each position matches an Attribute enum value, because GetAttributeName and
        ''' OrderAttribute use the enum value as an index. Entries must stay in the same order as
        ''' the enum.
        ''' </summary>
        Private Shared attributeNames() As String = New String() {
            "T1.[ClientGUID]",
            "T1.[AddressGUID]",
            "T1.[AddressLine1]",
            "T1.[AddressLine2]",
            "T1.[AddressTypeGUID]",
            "T4.[AddressType]",
            "T1.[PostcodeGUID]",
            "T2.[Suburb]",
            "T2.[Postcode]",
            "T2.[StateID]",
            "T3.[StateRegion]"
}


        ''' <summary>
        ''' With the default order of ClientGUID ascending, orderString becomes " ORDER BY
        ''' T1.[ClientGUID]" and reverseOrderString becomes " ORDER BY  T1.[ClientGUID] DESC".
        ''' </summary>
        Public Sub New()

            ' Initialize order strings, so they don't have to concat every time open is called
            Init_order_Address()
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)

        End Sub

        Private Sub init_reader()
            ' Disposing here releases the reader and connection from an earlier Open. Dispose sets
            ' m_Disposed to True, so Initialize and the assignment below reset it to allow a later
            ' Dispose to run again.
            If dsDefault IsNot Nothing Then Dispose()
            Initialize()

            ' These strings are rebuilt on every Open, so a change to Order made after
            ' construction takes effect on the next call.
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)

            dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

            m_Disposed = False
        End Sub

        Public Function Open(ByVal clientGUID As Guid) As System.Data.IDataReader
            init_reader()

            connDefault = dsDefault.GetReadWriteConnection

            ' filterString is Nothing until Filter is set, and it then concatenates as empty text,
            ' giving " WHERE   T1.[ClientGUID] = ?". Any filter text is spliced directly before
            ' the ClientGUID test.
            m_WhereString = " WHERE " & filterString & " " & " T1.[ClientGUID] = ?"
            scmdbuf = "SELECT " _
                    & "T1.[ClientGUID], " _
                    & "T1.[AddressGUID], " _
                    & "T1.[AddressLine1], " _
                    & "T1.[AddressLine2], " _
                    & "T1.[AddressTypeGUID], " _
                    & "T4.[AddressType], " _
                    & "T1.[PostcodeGUID], " _
                    & "T2.[Suburb], " _
                    & "T2.[Postcode], " _
                    & "T2.[StateID], " _
                    & "T3.[StateRegion] " _
                    & "FROM ((([Address] T1 INNER JOIN [Postcode] T2 ON T2.[PostcodeGUID] = T1.[PostcodeGUID]) INNER JOIN [StateRegion] T3 ON T3.[StateID] = T2.[StateID]) INNER JOIN [AddressType] T4 ON T4.[AddressTypeGUID] = T1.[AddressTypeGUID])" _
                    & m_WhereString & " " _
                    & orderString & "  "

            cmAddressSelect3 = connDefault.GetNewCommand(scmdbuf, False)

            ' The parameter is added only when the command has none, so a command that already
            ' carries it does not get a duplicate.
            If cmAddressSelect3.IDbCommand.Parameters.Count = 0 Then
                cmAddressSelect3.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
            End If

            cmAddressSelect3.SetParameter(0, clientGUID)

            cmAddressSelect3.ErrorMask = cmAddressSelect3.ErrorMask Or ErrorMask.IgnoreNoRows
            ' With CommandBehavior.CloseConnection, closing the returned reader also closes its
            ' connection. The caller owns the reader until it calls Close or Dispose.
            AddressSelect3 = cmAddressSelect3.ExecuteReader(CommandBehavior.CloseConnection)

            Return AddressSelect3
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            ' The flag makes repeated Close or Dispose calls do nothing after the first one.
            If Not (m_Disposed) Then
                'Put cleanup code in here :
                'Terminate other Connections

                m_Disposed = True
                Try
                    If AddressSelect3 IsNot Nothing Then AddressSelect3.Close()
                Finally
                    Try
                        If connDefault IsNot Nothing Then connDefault.Close()
                    Finally
                        Me.Cleanup()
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

        ''' <summary>
        ''' AscendingOrder sets which direction is written without a suffix. For example, with
        ''' ClientGUID ascending and Suburb descending, True gives " ORDER BY  T1.[ClientGUID],
        ''' T2.[Suburb] DESC" and False gives " ORDER BY  T1.[ClientGUID] DESC,  T2.[Suburb]". An
        ''' empty list returns "".
        ''' </summary>
        Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
            GetOrderString = "" ' Default fucntion return value

            Dim oAttribute As OrderAttribute
            Dim orderString As String = ""
            Dim orderStr As String = ""

            If ListOrder.Count > 0 Then
                orderStr = " ORDER BY "
            End If

            Dim oEnumerator As IEnumerator = ListOrder.GetEnumerator

            Do While oEnumerator.MoveNext
                oAttribute = CType(oEnumerator.Current, OrderAttribute)

                If oAttribute.OrderAttributeAscending = AscendingOrder Then
                    orderString = orderString & orderStr & " " & oAttribute.OrderAttributeString
                Else
                    orderString = orderString & orderStr & " " & oAttribute.OrderAttributeString & " DESC"
                End If

                ' After the first attribute, each later one is joined with a comma instead of the
                ' ORDER BY keyword.
                orderStr = ", "
            Loop

            Return orderString
        End Function

        Public Property Filter() As String
            Get
                Return filterCondition

            End Get
            Set(ByVal Value As String)
                filterCondition = Value
                ' Only the derived filterString reaches the query. filterCondition just keeps the
                ' raw text for the getter.
                filterString = QueryHelper.AddFilterString(filterCondition)
            End Set
        End Property

        Private Sub Init_order_Address()
            Order = New ArrayList
            Order.Add(New OrderAttribute(Attribute.ClientGUID, True))

        End Sub

        Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
            ' The enum value is used directly as the array index, so a value outside 0 to 10
            ' throws IndexOutOfRangeException.
            Return attributeNames(attribute)
        End Function

        Protected Sub Cleanup()
            If dsDefault IsNot Nothing Then dsDefault.Dispose()
        End Sub

        Private Sub Initialize()
            m_Disposed = False

            ' SQL Select Command

            scmdbuf = ""

            '.....Following is Added by Enterprise Library Tracking
            m_WhereString = ""
        End Sub

        Public Class OrderAttribute
            Public OrderAttributeName As Attribute
            Public OrderAttributeAscending As Boolean
            Public OrderAttributeString As String

            Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = orderAttributeAscending
                ' The column text is resolved once, when the attribute is built, and
                ' GetOrderString reads it later.
                Me.OrderAttributeString = InvoicePrint9DataReader.attributeNames(Me.OrderAttributeName)
            End Sub

            Public Sub New(ByVal orderAttributeName As Attribute)
                Me.OrderAttributeName = orderAttributeName
                ' The single-argument form always sorts ascending.
                Me.OrderAttributeAscending = True
                Me.OrderAttributeString = InvoicePrint9DataReader.attributeNames(Me.OrderAttributeName)
            End Sub
        End Class

        Public Enum Attribute
            ClientGUID = 0
            AddressGUID = 1
            AddressLine1 = 2
            AddressLine2 = 3
            AddressTypeGUID = 4
            AddressType = 5
            PostcodeGUID = 6
            Suburb = 7
            Postcode = 8
            StateID = 9
            StateRegion = 10
        End Enum

    End Class

End Namespace
