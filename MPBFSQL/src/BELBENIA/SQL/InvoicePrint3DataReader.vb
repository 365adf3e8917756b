#Region "Options"
Option Explicit On
Option Strict On
#End Region

#Region "Imports"
Imports system.Collections
Imports System.Data
Imports Deklarit.Data
#End Region

Namespace MPBF.SQL

''' <summary>
''' Reads a non-parameterized dataset.  You can supply the where condition as a string but the attribute values are hardcoded.  
''' </summary>
''' <remarks>
''' The dataset generated can be displayed in a form, a datagrid etc.  If you use the SQL statement as is it will return as many record as you have.  
''' However, you may elect to add more conditions to the WHERE statement.   
''' Or you may want to just return a small number of records then click on a next button to show more data.  
''' It is easy to write your own SQL statement to get a page of data.&lt;br&gt;&lt;br&gt;
''' To use the reader you need to add a reference to the components project or copy the TBLReader.vb file into your project and 
''' change the Namespace statement to match the one used in your project.
''' There are several ways to implement this reader.  You can instantiate the Reader then call Fill with just the dataset.
''' In this case the data returned to the dataset will just be everything in the table (if you did not set up a where condition in the WHERE clause.
''' You may want to allow the user to perhaps select from one or more fields in a database, 
''' and only return those records that match that parameter.  
''' In this case the programmer will add a where condition to the variable 'm_whereString' based on the value(s) of the parameters 
''' selected by the user (or from some other selection mechanism.
''' If you have parameters you would like to use in your where condition you will need to call the add_parms method 
''' after you have instantiated the class.  You will need to supply the attribute name and an object containing the data to be used as a parameter.
''' </remarks>
Public Class InvoicePrint3DataReader
    Implements system.IDisposable

    ''' <summary> Allows the programmer to filter the result set of the SELECT statement </summary>
    Public Property Filter() As String
        Get
            Return filterCondition
        End Get

        Set(ByVal Value As String)
            filterCondition = Value
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    ''' <summary> The constructor for the class.  Sets the default order to be applied to the dataset.</summary>
    Public Sub New()
       Init_order_Address()
        orderString = GetOrderString(Me.[Order], True)
        reverseOrderString = GetOrderString(Me.[Order], False)

    End Sub
    ''' <summary> Allows you to set the order to be applied to the processing to the dataset. </summary>
    Public Property [Order]() As ArrayList 

        Get
            Return orderArray
        End Get

        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property
    Private orderArray As ArrayList
    ''' <summary> Get the order string based on the direction of the sort </summary>
    Public Overloads Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim currentAttribute As OrderAttribute
        Dim orderString As String = ""
        Dim orderSep As String = ""
        Dim orderIterator As IEnumerator

        If ListOrder.Count > 0 Then
            orderSep = " ORDER BY "
        End If
        'iterate and add order by
        Try
            orderIterator = ListOrder.GetEnumerator()
            While (orderIterator.MoveNext())
                currentAttribute = CType(orderIterator.Current, OrderAttribute)
                If currentAttribute.OrderAttributeAscending = AscendingOrder Then
                    orderString &= orderSep & " " & currentAttribute.OrderAttributeString
                Else
                    orderString &= orderSep & " " & currentAttribute.OrderAttributeString & " DESC"
                End If
                orderSep = ", "
            End While
        Finally
            If TypeOf orderIterator Is IDisposable Then
                TryCast(orderIterator, IDisposable).Dispose()
            End If
        End Try
        Return orderString
    End Function

    Private orderString As String
    Private reverseOrderString As String

    Private Sub init_reader()
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        orderString = GetOrderString(Me.[Order], True)
        reverseOrderString = GetOrderString(Me.[Order], False)
        dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
    End Sub
    ''' <summary> The attributes for the table</summary>
    Public Enum Attribute

        ClientGUID
        PostcodeGUID
        AddressTypeGUID
        AddressGUID
        AddressLine1
        AddressLine2
        AddressType
        Postcode
        Suburb
        StateID
        StateRegion

    End Enum
    ''' <summary>
    ''' Resets the working variables.
    ''' NOTE:  DOES NOT initialize the Order Array.
    ''' The Order array is created when an instance of the class is created and the order is set to default order.
    ''' </summary>
    Private Sub Initialize()

        m_Disposed = False
        ' Cursor:AddressSelect1
        scmdbuf = ""
        m_WhereString = ""

    End Sub

    Private m_WhereString As String
    Private scmdbuf As String
    Private m_Disposed As Boolean
    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection
    Private cmAddressSelect3 As ReadWriteCommand
    Private AddressSelect3 As System.Data.IDataReader
    Private Shared attributeNames As String() = {"TM1.[ClientGUID]", "TM1.[PostcodeGUID]", "TM1.[AddressTypeGUID]", "TM1.[AddressGUID]", "TM1.[AddressLine1]", "TM1.[AddressLine2]", "T2.[AddressType]", "T3.[Postcode]", "T3.[Suburb]", "T3.[StateID]", "T4.[StateRegion]"}
    ''' <summary> Defines the attributes that can be used as order field entries. </summary>
    Public Class OrderAttribute
        ''' <summary> Constructor </summary>
        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub
        ''' <summary> Constructor. Setname and Boolean are initilized. </summary>
        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String
    End Class


    Private Sub Init_order_Address()
        Me.[Order] = New ArrayList()
        Me.[Order].Add(New OrderAttribute(Attribute.ClientGUID, True))
    End Sub
    ''' <summary> Return the attribute name in the table </summary>
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function
    ''' <summary>
    ''' You call the open if you have parameters on which to build the where clause.
    ''' You can then call the fill methods.  The open takes no parameters, but you can pass parameters from the calling method to the 
    ''' open method as required.
    ''' If the ConnectionString Is the connection string used in the Web.config or App.Config file associated 
    ''' with the project where the Dataset will be used.
    ''' </summary>
    Public Function Open(ByVal clientGUID As System.Guid) As System.Data.IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection()
        m_WhereString = " WHERE " & filterString & "  TM1.[ClientGUID] = @ClientGUID"
        scmdbuf = "SELECT TM1.[ClientGUID], TM1.[PostcodeGUID], TM1.[AddressTypeGUID], TM1.[AddressGUID], TM1.[AddressLine1], TM1.[AddressLine2], T2.[AddressType], T3.[Postcode], T3.[Suburb], T3.[StateID], T4.[StateRegion] FROM ((([Address] TM1 INNER JOIN [AddressType] T2 ON T2.[AddressTypeGUID] = TM1.[AddressTypeGUID]) INNER JOIN [Postcode] T3 ON T3.[PostcodeGUID] = TM1.[PostcodeGUID]) INNER JOIN [StateRegion] T4 ON T4.[StateID] = T3.[StateID])" & m_WhereString & " " & orderString & "  "
        cmAddressSelect3 = connDefault.GetCommand(scmdbuf, False)

        If cmAddressSelect3.IDbCommand.Parameters.Count = 0 Then
            cmAddressSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", System.Data.DbType.Guid))
        End If

        cmAddressSelect3.SetParameter(0, clientGUID)
        cmAddressSelect3.ErrorMask = cmAddressSelect3.ErrorMask Or ErrorMask.ReturnNoErrors
        AddressSelect3 = cmAddressSelect3.ExecuteReader(CommandBehavior.CloseConnection)
        Return AddressSelect3
    End Function
    Public Sub Dispose() Implements system.IDisposable.Dispose
        If Not m_Disposed Then
            m_Disposed = True

            Try
                If AddressSelect3 IsNot Nothing Then AddressSelect3.Close()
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

    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

End Class

End Namespace
