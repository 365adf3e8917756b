' Reads rows of the MaintenanceItems table, either all of them or those matching one ID, always
' ordered by MaintenanceItemID and read WITH (NOLOCK). Each Open call first releases whatever an
' earlier call left open, then builds a fresh DataStore, connection and command and returns a live
' reader. The caller reads from that reader and then calls Dispose or Close, which releases the
' reader, connection and store in that order.
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports System.Data

Namespace MPBF.SQL
Public Class MaintenanceItemsDataReader 
    Implements IDisposable



    Private scmdbuf As String
    Private m_Disposed As Boolean
    Private dsDefault As Deklarit.Data.DataStore
    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmMaintenanceItemsSelect5 As Deklarit.Data.ReadWriteCommand
    Private MaintenanceItemsSelect5 As IDataReader


    Private Sub init_reader()
        ' Releases any reader, connection and store from an earlier Open; on first use the fields
        ' are Nothing, so only the null checks run.
        Dispose()
        ' Clears the flag Dispose just set, so a later Dispose still releases the new store.
        Initialize()
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", vellaLix.MPBF.SQL.Configuration.ConnectionString, vellaLix.MPBF.SQL.DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
    End Sub


    Public Function Open() As IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection()
        cmMaintenanceItemsSelect5 = connDefault.GetCommand("SELECT TM1.[MaintenanceItemID], TM1.[MaintenanceItemDescription], TM1.[AppComponent], TM1.[MaintenanceItemDescriptionLong] FROM [MaintenanceItems] TM1 WITH (NOLOCK) ORDER BY TM1.[MaintenanceItemID] ", False)
        ' With CloseConnection, closing the returned reader also closes its connection.
        MaintenanceItemsSelect5 = cmMaintenanceItemsSelect5.ExecuteReader(CommandBehavior.CloseConnection)
        Return MaintenanceItemsSelect5
    End Function


    Public Function OpenByMaintenanceItemID(
            ByVal maintenanceItemID As Int32
            ) As IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection()
        cmMaintenanceItemsSelect5 = connDefault.GetCommand("SELECT TM1.[MaintenanceItemID], TM1.[MaintenanceItemDescription], TM1.[AppComponent], TM1.[MaintenanceItemDescriptionLong] FROM [MaintenanceItems] TM1 WITH (NOLOCK) WHERE TM1.[MaintenanceItemID] = @MaintenanceItemID ORDER BY TM1.[MaintenanceItemID] ", False)
        ' The parameter is added only when the command has none, so a command that already carries
        ' it does not get a duplicate.
        If cmMaintenanceItemsSelect5.IDbCommand.Parameters.Count = 0 Then
            cmMaintenanceItemsSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MaintenanceItemID", DbType.Int32))
        End If
        ' Position 0 is the @MaintenanceItemID parameter added above.
        cmMaintenanceItemsSelect5.SetParameter(0, maintenanceItemID)
        MaintenanceItemsSelect5 = cmMaintenanceItemsSelect5.ExecuteReader(CommandBehavior.CloseConnection)
        Return MaintenanceItemsSelect5
    End Function


#Region "IDisposable"

    Public Sub Dispose() Implements IDisposable.Dispose

        ' The flag makes repeated Dispose or Close calls do nothing.
        If Not m_Disposed Then
            m_Disposed = True
            ' The nested Finally blocks still close the connection and dispose the store if
            ' closing the reader throws.
            Try
                If MaintenanceItemsSelect5 IsNot Nothing Then MaintenanceItemsSelect5.Close()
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
    ''' Classes that require cleanup code should implement the Cleanup method.
    ''' </summary>
    Protected Sub Cleanup()
        ' Release all references here
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

#End Region


#Region "Private Methods"
    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
    End Sub
#End Region

End Class
End Namespace
