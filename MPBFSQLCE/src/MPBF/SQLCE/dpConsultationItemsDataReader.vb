' Runs a SELECT over items that are both consultation types and saleable, left-joined to their
' account, and returns the open data reader to the caller. Order and Filter are set before Open,
' which rebuilds the ORDER BY text, creates a fresh data store and connection, and runs the query.
' The caller reads rows and then calls Close or Dispose, which closes the reader, then the
' connection, then disposes the data store.
Option Strict On
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Collections
Imports System.Resources

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Logging

Imports Deklarit.Data
Imports MP
Imports MP.Generic
Imports MP.MPBF

Namespace MPBF.SQLCE
Public Class dpConsultationItemsDataReader
    Implements IDisposable
    ''' <summary>
    ''' Order starts empty, so the sort text stays empty until columns are added and Open rebuilds
    ''' it.
    ''' </summary>
    Public Sub New()
        Init_order_Items()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub

    ''' <summary>
    ''' A data store left from an earlier Open is released first; Dispose does nothing if it already
    ''' ran. The flag is then cleared so the next Dispose does its work again.
    ''' </summary>
    Private Sub init_reader()
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
    End Sub
    Public Function Open() As IDataReader
        init_reader()

        connDefault = dsDefault.GetReadWriteConnection()

        ' Filter text, if set, sits directly before the fixed consultation-type and saleable
        ' conditions; with no filter set it adds nothing.
        m_WhereString = " WHERE " + filterString + "  T1.[IsConsultationType] = 1 and T1.[IsSaleable] = 1"

        scmdbuf = "SELECT T1.[ItemGUID], T1.[ItemCode], T1.[ItemDescription], T1.[DefaultConsultationDuration], T2.[AccountName], T1.[ConsultationTypeColour], T2.[AccountColour], T1.[AccountGUID], T1.[IsSaleable], T1.[IsConsultationType]" & _
            " FROM ([Items] T1 LEFT JOIN [Account] T2 ON T2.[AccountGUID] = T1.[AccountGUID])" & m_WhereString & " " & orderString & "  "


        cmItemsSelect3 = connDefault.GetNewCommand(scmdbuf, False)
        cmItemsSelect3.ErrorMask = cmItemsSelect3.ErrorMask Or ErrorMask.NoRowsAffected ' Change processing of No Rows Affected errors
        ' With CloseConnection, closing the returned reader also closes its connection; the reader
        ' stays open after Open returns.
        ItemsSelect3 = cmItemsSelect3.ExecuteReader(System.Data.CommandBehavior.CloseConnection)

        Return ItemsSelect3
    End Function
    ''' <summary>
    ''' The nested Try/Finally blocks still close the connection and dispose the data store when an
    ''' earlier close throws; m_Disposed makes repeat calls do nothing until the next Open.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not m_Disposed Then
            m_Disposed = True
            Try
                If ItemsSelect3 IsNot Nothing Then ItemsSelect3.Close()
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

    ''' <summary>
    ''' Each value indexes attributeNames, so the two must keep the same order.
    ''' </summary>
    Public Enum Attribute
        ItemGUID
        ItemCode
        ItemDescription
        DefaultConsultationDuration
        AccountName
        ConsultationTypeColour
        AccountColour
    End Enum
    Public Property Order() As System.Collections.ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal Value As System.Collections.ArrayList)
            orderArray = Value
        End Set
    End Property
    ''' <summary>
    ''' AscendingOrder False reverses every direction. Example: ItemCode ascending plus AccountName
    ''' descending give " ORDER BY  T1.[ItemCode],  T2.[AccountName] DESC" for True and " ORDER BY
    ''' T1.[ItemCode] DESC,  T2.[AccountName]" for False; an empty list gives "". ListOrder must not
    ''' be Nothing.
    ''' </summary>
    Public Shared Function GetOrderString(ListOrder As ArrayList, AscendingOrder As Boolean) As String
        Dim strOrder As String = ""
        Dim kw As String = ""
        If ListOrder.Count > 0 Then
            kw = " ORDER BY "
        End If
        Dim F As OrderAttribute
        For Each F In ListOrder
            If F.OrderAttributeAscending = AscendingOrder Then
                strOrder = strOrder & kw & " " & F.OrderAttributeString
            Else
                strOrder = strOrder & kw & " " & F.OrderAttributeString & " DESC"
            End If
            kw = ", "
        Next
        Return strOrder
    End Function

    ''' <summary>
    ''' The column text is looked up once, at construction; the one-argument constructor sorts
    ''' ascending.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String
        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = dpConsultationItemsDataReader.attributeNames(CInt(Me.OrderAttributeName))
        End Sub
        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = dpConsultationItemsDataReader.attributeNames(CInt(Me.OrderAttributeName))
        End Sub
    End Class

    ''' <summary>
    ''' Open puts the derived filterString into the WHERE clause; the raw condition is kept only for
    ''' the getter.
    ''' </summary>
    Public Property Filter() As String
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    ''' <summary>
    ''' Column names use the query's aliases, T1 for Items and T2 for Account.
    ''' </summary>
    Private Shared attributeNames As String() = {"T1.[ItemGUID]", "T1.[ItemCode]", "T1.[ItemDescription]", "T1.[DefaultConsultationDuration]", "T2.[AccountName]", "T1.[ConsultationTypeColour]", "T2.[AccountColour]"}

    Private Sub Init_order_Items()
        Order = New ArrayList
    End Sub

    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(CInt(attribute))
    End Function

    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub
    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
        m_WhereString = ""
    End Sub
    Private filterCondition As String
    Private filterString, filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList

    Private scmdbuf As String
    Private m_WhereString As String
    Private m_Disposed As Boolean

    Dim dsDefault As DataStore
    Dim connDefault As ReadWriteConnection
    Dim cmItemsSelect3 As ReadWriteCommand
    Dim ItemsSelect3 As IDataReader

End Class
End Namespace
