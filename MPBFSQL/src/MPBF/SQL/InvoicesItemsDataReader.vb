' Opens forward-only readers over InvoicesItems rows, each joined to its matching Items row,
' returning either every row or only the rows that match one of four GUID columns. Every Open
' method first calls init_reader, which releases anything a previous open left behind and builds a
' fresh DataStore. It then takes a connection, builds the SELECT, binds the single GUID parameter
' where there is one, and hands back the reader. The reader, command and connection stay in fields
' so that Close or Dispose can release them. As a result, one instance has at most one live reader
' at a time.
Imports System.Data.SqlClient
Imports Deklarit.Data
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports vellaLix.MPBF.DAL

Namespace MPBF.SQL

#Region "InvoicesItemsDataReader"

''' <summary>
''' This class is used to open a datareader with the contents of the table InvoicesItems  in a very flexible way.
''' </summary>
Public Class InvoicesItemsDataReader
    Implements IDisposable

    Private scmdbuf As String
    ''' <summary>
    ''' Guards Dispose so that the release work runs once per open; init_reader sets it back to
    ''' False for each new reader.
    ''' </summary>
    Private m_Disposed As Boolean
    ''' <summary>
    ''' Rebuilt on every open and disposed through Cleanup; it also supplies the connection and the
    ''' parameter objects.
    ''' </summary>
    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection

    Private cmInvoicesItemsSelect8 As ReadWriteCommand
    ''' <summary>
    ''' Holds the same reader that is returned to the caller, so Dispose can still close it if the
    ''' caller does not.
    ''' </summary>
    Private InvoicesItemsSelect8 As IDataReader

    ''' <summary>
    ''' The constructor of the DataReader class.
    ''' </summary>
    Public Sub New()
    End Sub

    Private Sub init_reader()
        ' A second open on the same instance first closes the earlier reader and connection and
        ' disposes the old store. Without this, replacing the fields would leave that connection
        ' open.
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        ' The store pairs the SQL Server 2005 handler with the configured connection string and
        ' the transaction slot name.
        dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

        ' Marks the instance live so that the next Dispose releases what this open creates.
        m_Disposed = False

    End Sub

    ''' <summary>
    ''' Returns every invoice item. The LEFT JOIN keeps items whose ItemGUID has no Items row, and
    ''' for those the Items columns (ConsultationTypeColour, AccountGUID) come back null. WITH
    ''' (NOLOCK) lets the read see uncommitted changes and not wait on locks.
    ''' </summary>
    Public Function Open() As IDataReader
        init_reader()
        'build connDefault
        connDefault = dsDefault.GetReadWriteConnection

        'build cmInvoicesItemsSelect8
        cmInvoicesItemsSelect8 = connDefault.GetCommand("SELECT TM1.[InvoiceItemGUID], TM1.[InvoiceItemSellPrice], TM1.[ItemDiscount], " & _
                        "TM1.[ItemGSTAmount], TM1.[ItemQuantity], TM1.[InvoiceItemCode], TM1.[InvoiceItemDescription], " & _
                        "T2.[ConsultationTypeColour], TM1.[GLGUID], TM1.[ItemGUID], T2.[AccountGUID], TM1.[InvoiceItemAppointmentGUID] AS InvoiceItemAppointmentGUID " & _
                        "FROM ([InvoicesItems] TM1 WITH (NOLOCK) LEFT JOIN [Items] T2 WITH (NOLOCK) ON T2.[ItemGUID] = TM1.[ItemGUID]) " & _
                        "ORDER BY TM1.[InvoiceItemGUID] ", False)

        'open InvoicesItemsSelect8
        InvoicesItemsSelect8 = cmInvoicesItemsSelect8.ExecuteReader(CommandBehavior.CloseConnection)

        ' Because of CommandBehavior.CloseConnection, closing the returned reader also closes its
        ' connection.
        Return InvoicesItemsSelect8

    End Function

    ''' <summary>
    ''' Same query as Open, restricted to rows whose InvoiceItemGUID equals the argument. The reader
    ''' is empty when nothing matches.
    ''' </summary>
    Public Function OpenByInvoiceItemGUID(ByVal invoiceItemGUID As System.Guid) As IDataReader
        init_reader()
        'build connDefault
        connDefault = dsDefault.GetReadWriteConnection

        'build cmInvoicesItemsSelect8
        cmInvoicesItemsSelect8 = connDefault.GetCommand("SELECT TM1.[InvoiceItemGUID], TM1.[InvoiceItemSellPrice], TM1.[ItemDiscount], " & _
                        "TM1.[ItemGSTAmount], TM1.[ItemQuantity], TM1.[InvoiceItemCode], TM1.[InvoiceItemDescription], " & _
                        "T2.[ConsultationTypeColour], TM1.[GLGUID], TM1.[ItemGUID], T2.[AccountGUID], TM1.[InvoiceItemAppointmentGUID] AS InvoiceItemAppointmentGUID " & _
                        "FROM ([InvoicesItems] TM1 WITH (NOLOCK) LEFT JOIN [Items] T2 WITH (NOLOCK) ON T2.[ItemGUID] = TM1.[ItemGUID]) " & _
                        "WHERE TM1.[InvoiceItemGUID] = @InvoiceItemGUID " & _
                        "ORDER BY TM1.[InvoiceItemGUID] ", False)

        'Add Parameter @InvoiceItemGUID to cmInvoicesItemsSelect8
        If cmInvoicesItemsSelect8.IDbCommand.Parameters.Count = 0 Then
            ' The parameter is added only when the command has none, so a command that already
            ' carries one does not get a duplicate.
            cmInvoicesItemsSelect8.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InvoiceItemGUID", DbType.Guid))
        End If
        ' The value is bound by position 0, so the parameter added above must be the command's
        ' first and only one.
        cmInvoicesItemsSelect8.SetParameterGuid(0, invoiceItemGUID)

        'open InvoicesItemsSelect8
        InvoicesItemsSelect8 = cmInvoicesItemsSelect8.ExecuteReader(CommandBehavior.CloseConnection)

        Return InvoicesItemsSelect8

    End Function

    ''' <summary>
    ''' Can return several rows, for example every item invoiced against one appointment, ordered by
    ''' InvoiceItemGUID.
    ''' </summary>
    Public Function OpenByInvoiceItemAppointmentGUID(ByVal invoiceItemAppointmentGUID As System.Guid) As IDataReader
        init_reader()
        'build connDefault
        connDefault = dsDefault.GetReadWriteConnection

        'build cmInvoicesItemsSelect8
        cmInvoicesItemsSelect8 = connDefault.GetCommand("SELECT TM1.[InvoiceItemGUID], TM1.[InvoiceItemSellPrice], TM1.[ItemDiscount], " & _
                        "TM1.[ItemGSTAmount], TM1.[ItemQuantity], TM1.[InvoiceItemCode], TM1.[InvoiceItemDescription], " & _
                        "T2.[ConsultationTypeColour], TM1.[GLGUID], TM1.[ItemGUID], T2.[AccountGUID], TM1.[InvoiceItemAppointmentGUID] AS InvoiceItemAppointmentGUID " & _
                        "FROM ([InvoicesItems] TM1 WITH (NOLOCK) LEFT JOIN [Items] T2 WITH (NOLOCK) ON T2.[ItemGUID] = TM1.[ItemGUID]) " & _
                        "WHERE TM1.[InvoiceItemAppointmentGUID] = @InvoiceItemAppointmentGUID " & _
                        "ORDER BY TM1.[InvoiceItemGUID] ", False)

        'Add Parameter @InvoiceItemAppointmentGUID to cmInvoicesItemsSelect8
        If cmInvoicesItemsSelect8.IDbCommand.Parameters.Count = 0 Then
            ' This name must match the placeholder in the WHERE clause, or the query fails with an
            ' undeclared variable.
            cmInvoicesItemsSelect8.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InvoiceItemAppointmentGUID", DbType.Guid))
        End If
        cmInvoicesItemsSelect8.SetParameterGuid(0, invoiceItemAppointmentGUID)

        'open InvoicesItemsSelect8
        InvoicesItemsSelect8 = cmInvoicesItemsSelect8.ExecuteReader(CommandBehavior.CloseConnection)

        Return InvoicesItemsSelect8

    End Function

    ''' <summary>
    ''' The filter is on TM1.ItemGUID, the same column the join uses. Matching rows therefore have
    ''' null Items columns only when no Items row has that GUID.
    ''' </summary>
    Public Function OpenByItemGUID(ByVal itemGUID As System.Guid) As IDataReader
        init_reader()
        'build connDefault
        connDefault = dsDefault.GetReadWriteConnection

        'build cmInvoicesItemsSelect8
        cmInvoicesItemsSelect8 = connDefault.GetCommand("SELECT TM1.[InvoiceItemGUID], TM1.[InvoiceItemSellPrice], TM1.[ItemDiscount], " & _
                        "TM1.[ItemGSTAmount], TM1.[ItemQuantity], TM1.[InvoiceItemCode], TM1.[InvoiceItemDescription], " & _
                        "T2.[ConsultationTypeColour], TM1.[GLGUID], TM1.[ItemGUID], T2.[AccountGUID], TM1.[InvoiceItemAppointmentGUID] AS InvoiceItemAppointmentGUID " & _
                        "FROM ([InvoicesItems] TM1 WITH (NOLOCK) LEFT JOIN [Items] T2 WITH (NOLOCK) ON T2.[ItemGUID] = TM1.[ItemGUID]) " & _
                        "WHERE TM1.[ItemGUID] = @ItemGUID " & _
                        "ORDER BY TM1.[InvoiceItemGUID] ", False)

        'Add Parameter @ItemGUID to cmInvoicesItemsSelect8
        If cmInvoicesItemsSelect8.IDbCommand.Parameters.Count = 0 Then
            cmInvoicesItemsSelect8.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ItemGUID", DbType.Guid))
        End If
        cmInvoicesItemsSelect8.SetParameterGuid(0, itemGUID)

        'open InvoicesItemsSelect8
        InvoicesItemsSelect8 = cmInvoicesItemsSelect8.ExecuteReader(CommandBehavior.CloseConnection)

        Return InvoicesItemsSelect8

    End Function

    ''' <summary>
    ''' Filters on the invoice item's GLGUID column; the join and ordering are the same as in the
    ''' other open methods.
    ''' </summary>
    Public Function OpenByGLGUID(ByVal gLGUID As System.Guid) As IDataReader
        init_reader()
        'build connDefault
        connDefault = dsDefault.GetReadWriteConnection

        'build cmInvoicesItemsSelect8
        cmInvoicesItemsSelect8 = connDefault.GetCommand("SELECT TM1.[InvoiceItemGUID], TM1.[InvoiceItemSellPrice], TM1.[ItemDiscount], " & _
                        "TM1.[ItemGSTAmount], TM1.[ItemQuantity], TM1.[InvoiceItemCode], TM1.[InvoiceItemDescription], " & _
                        "T2.[ConsultationTypeColour], TM1.[GLGUID], TM1.[ItemGUID], T2.[AccountGUID], TM1.[InvoiceItemAppointmentGUID] AS InvoiceItemAppointmentGUID " & _
                        "FROM ([InvoicesItems] TM1 WITH (NOLOCK) LEFT JOIN [Items] T2 WITH (NOLOCK) ON T2.[ItemGUID] = TM1.[ItemGUID]) " & _
                        "WHERE TM1.[GLGUID] = @GLGUID " & _
                        "ORDER BY TM1.[InvoiceItemGUID] ", False)

        'Add Parameter @GLGUID to cmInvoicesItemsSelect8
        If cmInvoicesItemsSelect8.IDbCommand.Parameters.Count = 0 Then
            cmInvoicesItemsSelect8.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLGUID", DbType.Guid))
        End If
        cmInvoicesItemsSelect8.SetParameterGuid(0, gLGUID)

        'open InvoicesItemsSelect8
        InvoicesItemsSelect8 = cmInvoicesItemsSelect8.ExecuteReader(CommandBehavior.CloseConnection)

        ' The caller reads from this reader. Calling Close on it, or Close or Dispose on this
        ' object, ends the query and frees the connection.
        Return InvoicesItemsSelect8

    End Function

    ''' <summary>
    ''' The Dispose method.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not m_Disposed Then
            ' The flag is set before closing anything, so an exception thrown while closing does
            ' not cause a second attempt on a later call.
            m_Disposed = True
            Try
                ' The nested Try/Finally blocks mean the connection is still closed, and the store
                ' still disposed, even if closing the reader throws.
                If InvoicesItemsSelect8 IsNot Nothing Then InvoicesItemsSelect8.Close()
            Finally
                Try
                    If connDefault IsNot Nothing Then connDefault.Close()
                Finally
                    ' The fields are not cleared here. A later init_reader therefore still sees
                    ' dsDefault set and calls Dispose, which does nothing because m_Disposed is
                    ' already True.
                    Cleanup()
                End Try
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The Close-method. Closes the connection to the database.
    ''' </summary>
    Public Sub Close()
        ' Close is the same as Dispose, so calling either one, or both, is fine.
        Dispose()
    End Sub

    ''' <summary>
    ''' This method cleans-up all private objects.
    ''' </summary>
    Protected Sub Cleanup()
        ' The null check covers Dispose being called before any open has created a store.
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

    Private Sub Initialize()
        ' Clears the flag before the new store is built, so the coming open starts as a live
        ' instance.
        m_Disposed = False
        scmdbuf = ""
    End Sub

End Class

#End Region

End Namespace
